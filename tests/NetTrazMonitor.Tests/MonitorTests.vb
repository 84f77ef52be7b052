''' <summary>
''' NetTrazMonitor: the log tab, the watch of the sales RTA folder, refresh and configuration.
''' </summary>
Public Class MonitorTests
    ''' <summary>
    ''' A fresh temp folder for each test instance. The trailing slash matters because file names
    ''' are appended to it by concatenation.
    ''' </summary>
    Private ReadOnly raiz As String = Path.Combine(Path.GetTempPath(), "monitor-" & Guid.NewGuid.ToString("N")) & "/"
    ''' <summary>
    ''' The log sits in the monitor's program folder, where the form reads it on start and on
    ''' refresh.
    ''' </summary>
    Private ReadOnly log As String = Path.Combine(NetTrazMonitor.My.MyProject.Application.Info.DirectoryPath, "log.txt")

    ''' <summary>
    ''' Runs before each test. It points the watched RTA folder at the empty temp folder and
    ''' overwrites the log with one known line, which the first test looks for.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(raiz)
        NetTrazMonitor.My.MySettings.Default.setCarpetaVentasRTA = raiz
        File.WriteAllText(log, "Log: linea de NetTraz" & vbCrLf)
    End Sub

    Private Sub subInvocar(ByVal _objeto As Object, ByVal _metodo As String)
        ' Handlers are private, so reflection finds them by name and calls them with a null sender
        ' and EventArgs.Empty. A wrong name leaves GetMethod returning Nothing, and the call
        ' fails.
        _objeto.GetType().GetMethod(_metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(_objeto, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs the action, closing the message boxes that it opens, and returns how many there were.
    ''' </summary>
    Private Function fcnMensajes(ByVal _accion As Action) As Integer
        ' Counted from inside the tick handler through the closure.
        Dim _cerrados As Integer
        ' Timer ticks are handled only while a message loop runs, which a modal message box
        ' provides. That lets the handler close each box the action opens, so the action can go
        ' on.
        Dim _reloj As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler _reloj.Tick, Sub()
                                    For Each _forma As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name.Contains("MessageBox")).ToList()
                                        _forma.Close()
                                        _cerrados += 1
                                    Next
                                End Sub
        _accion()
        ' Disposed at once so no later tick closes boxes from another step.
        _reloj.Dispose()
        Return _cerrados
    End Function

    <Fact>
    Public Sub Inicio_MuestraElLogYCadaRtaNuevaEsUnaLineaConSuIcono()
        Dim _forma As New frmPrincipal
        _forma.Show()
        _forma.Timer.Enabled = False
        ' Showing the form loads the log text written by the constructor.
        Assert.Contains("linea de NetTraz", _forma.rtbTexto.Text)

        ' The pause keeps each new file's write time apart from the earlier ones.
        Threading.Thread.Sleep(20)
        File.WriteAllText(raiz & "a.RTA", "APROBADO,1234" & vbLf & "No se registraron errores." & vbLf)
        subInvocar(_forma, "Timer_Tick")
        ' Each new answer is added as the last row, with ImageIndex 0 for APROBADO. Its text is
        ' the file name in brackets, followed by the file's lines joined by spaces.
        Dim _ultima As ListViewItem = _forma.listEstado.Items(_forma.listEstado.Items.Count - 1)
        Assert.Equal(0, _ultima.ImageIndex)
        Assert.Contains("[a.RTA] APROBADO,1234 No se registraron errores.", _ultima.SubItems(1).Text)

        Threading.Thread.Sleep(20)
        ' An ERROR answer gets ImageIndex 1, and a file without the .RTA extension is not listed.
        File.WriteAllText(raiz & "b.RTA", "ERROR,0" & vbLf & "9 - ya fue dispensado" & vbLf)
        File.WriteAllText(raiz & "b.txt", "no es una respuesta")
        subInvocar(_forma, "Timer_Tick")
        Assert.Equal(1, _forma.listEstado.Items(_forma.listEstado.Items.Count - 1).ImageIndex)
        Assert.DoesNotContain(_forma.listEstado.Items.Cast(Of ListViewItem), Function(i) i.SubItems(1).Text.Contains("b.txt"))

        File.AppendAllText(log, "Log: otra linea" & vbCrLf)
        ' Refresh rereads the log, so the appended line appears.
        _forma.tsbRefrescar.PerformClick()
        Assert.Contains("otra linea", _forma.rtbTexto.Text)

        ' The manual is looked for in the additional-files folder: when it is missing one message
        ' box appears, and when it is present none does.
        NetTrazMonitor.My.MySettings.Default.SetCarpetaAdicionales = raiz
        Assert.Equal(1, fcnMensajes(Sub() subInvocar(_forma, "tsbInstructivo_Click")))
        File.WriteAllText(raiz & "Manual del usuario NetTraz.pdf", "%PDF-1.4")
        Assert.Equal(0, fcnMensajes(Sub() subInvocar(_forma, "tsbInstructivo_Click")))
        _forma.tsbSalir.PerformClick()
        Assert.True(_forma.IsDisposed)
    End Sub

    <Fact>
    Public Sub Vigilancia_NingunaRtaNuevaSePierdeYUnErrorEsUnaLinea()
        Dim _forma As New frmPrincipal
        _forma.Show()
        _forma.Timer.Enabled = False
        ' Several answers between two ticks are all read, whatever order the folder lists them in.
        For Each _nombre As String In {"e", "d", "c", "b", "a"}
            Threading.Thread.Sleep(20)
            File.WriteAllText(raiz & _nombre & ".RTA", "APROBADO," & _nombre)
        Next
        subInvocar(_forma, "Timer_Tick")
        ' The list started empty, so five rows mean each file was read once.
        Assert.Equal(5, _forma.listEstado.Items.Count)

        ' One answer gone and a new one come between two ticks: the new one is still read.
        File.Delete(raiz & "a.RTA")
        Threading.Thread.Sleep(20)
        File.WriteAllText(raiz & "f.RTA", "ERROR,0")
        subInvocar(_forma, "Timer_Tick")
        ' Row 5 is the new f.RTA, right after the first five.
        Assert.StartsWith("[f.RTA]", _forma.listEstado.Items(5).SubItems(1).Text)

        ' A folder that is gone is an error line, not a stop.
        NetTrazMonitor.My.MySettings.Default.setCarpetaVentasRTA = raiz & "no-existe/"
        subInvocar(_forma, "Timer_Tick")
        Assert.Equal(1, _forma.listEstado.Items(6).ImageIndex)
        _forma.Close()
    End Sub

    <Fact>
    Public Sub Configuracion_MuestraYGuardaLasCarpetas()
        Dim _forma As New frmConfiguracion
        _forma.Show()
        ' The configuration form shows setCarpetaVentasRTA, which the constructor set, in
        ' txtCarpetaVentasOUT.
        Assert.Equal(raiz, _forma.txtCarpetaVentasOUT.Text)
        _forma.txtCarpetaVentasOUT.Text = raiz & "OTRA/"
        ' Saving confirms with one message box and writes the box's text back to
        ' setCarpetaVentasRTA.
        Assert.Equal(1, fcnMensajes(Sub() _forma.tsbotonGuardar.PerformClick()))
        Assert.Equal(raiz & "OTRA/", NetTrazMonitor.My.MySettings.Default.setCarpetaVentasRTA)
        _forma.Close()
    End Sub

End Class
