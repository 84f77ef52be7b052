''' <summary>
''' The main window: start flags, the poll of the sales IN folder, manual, tray and the log.
''' </summary>
Public Class PrincipalTests
    ''' <summary>
    ''' Built again for each test, since xUnit creates a new class instance per test. Every path
    ''' below is raiz joined to a subfolder name, so it must end in a separator.
    ''' </summary>
    Private ReadOnly raiz As String = fcnPrepararCarpetas()

    ''' <summary>
    ''' Turning Timer off after Show stops the form from polling on its own. A dropped file is then
    ''' handled only when a test calls Timer_Tick, so each assertion sees one known pass.
    ''' </summary>
    Private Function fcnPrincipal() As frmPrincipal
        Dim _forma As New frmPrincipal
        _forma.Show()
        _forma.Timer.Enabled = False
        Return _forma
    End Function

    ''' <summary>
    ''' Writes the file straight into the sales IN folder and runs one poll at once. The extension
    ''' of _nombre picks the handling, as the .in, .can and .co cases below show.
    ''' </summary>
    Private Sub subSoltar(ByVal _forma As frmPrincipal, ByVal _nombre As String, ByVal _contenido As String)
        File.WriteAllText(Ajustes.setCarpetaVentasIN & _nombre, _contenido)
        subInvocar(_forma, "Timer_Tick")
    End Sub

    <Fact>
    Public Sub Inicio_LasBanderasActuanYLeeOSyLosAjustesSobrevivenAlReinicio()
        ' The third CSV field becomes id_trazabilidad, so this line is read back below as 900.
        File.WriteAllText(raiz & "ADIC/OS.CSV", "OS1,OBRA SOCIAL,900,A" & vbLf)
        Ajustes.SetEsTerminal = "S" : Ajustes.SetEsSoloValidador = "S" : Ajustes.SetUsaBaseDeDatos = "S"
        Dim _forma As New frmPrincipal
        _forma.Show()
        ' With all three flags at S, showing the form leaves the timer off, hides the event and
        ' cancel buttons, shows the database button and builds a three-column list.
        Assert.False(_forma.Timer.Enabled)
        Assert.False(_forma.tsdEventos.Visible)
        Assert.False(_forma.tsdCancelar.Visible)
        Assert.True(_forma.tsdBaseDeDatos.Visible)
        Assert.Equal(3, _forma.listPrincipal.Columns.Count)
        ' objListaObrasSociales is private, so it is read through reflection.
        Dim _obras = CType(GetType(frmPrincipal).GetField("objListaObrasSociales", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(_forma), List(Of csePropiedades))
        Assert.Equal("900", _obras.Single().id_trazabilidad)
        _forma.Close()

        ' With the flags at N, the two button visibilities are reversed.
        Ajustes.SetEsTerminal = "N" : Ajustes.SetEsSoloValidador = "N" : Ajustes.SetUsaBaseDeDatos = "N"
        _forma = fcnPrincipal()
        Assert.True(_forma.tsdEventos.Visible)
        Assert.False(_forma.tsdBaseDeDatos.Visible)
        _forma.Close()

        ' Appending raiz makes the name unique to this run, so a value saved earlier can't make
        ' the check pass. A fresh MySettings instance must load the value that Save stored.
        Ajustes.SetNombreCliente = "FARMACIA " & raiz
        Ajustes.Save()
        Assert.Equal("FARMACIA " & raiz, New NetTraz.My.MySettings().SetNombreCliente)
        ' A setting the program never changed keeps its default.
        Assert.Equal("FWDAT", New NetTraz.My.MySettings().setConexionDBDSN)
    End Sub

    <Fact>
    Public Sub Venta_AprobadaVaABKPRechazadaARDOyMalFormadaSeRenombra()
        Dim _forma As frmPrincipal = fcnPrincipal()
        Dim _serial As String = fcnSerial()

        ' An approved sale moves to BKP, and its answer goes to RTA under the same base name. The
        ' first answer line is APROBADO followed by a positive transaction number.
        subSoltar(_forma, "a.in", fcnVenta(_serial))
        Assert.True(File.Exists(raiz & "BKP/a.in"))
        Dim _rta() As String = File.ReadAllLines(raiz & "RTA/a.RTA")
        Assert.StartsWith("APROBADO,", _rta(0))
        Assert.True(CLng(Split(_rta(0), ",")(1)) > 0)

        ' Sending the same serial again is rejected: the file goes to RDO and the answer is
        ' ERROR,0, with the reason on the second line.
        subSoltar(_forma, "b.in", fcnVenta(_serial))
        Assert.True(File.Exists(raiz & "RDO/b.in"))
        _rta = File.ReadAllLines(raiz & "RTA/b.RTA")
        Assert.Equal("ERROR,0", _rta(0))
        Assert.Contains("ya fue dispensado", _rta(1))

        ' A detail line that can't be parsed leaves the file in IN, renamed with an _ERROR suffix,
        ' and adds a status row with ImageIndex 1.
        subSoltar(_forma, "c.in", "15/12/2026 10:30,FA,1,0,,5,A,B,1,M,D,2,C,1,L,P" & vbLf & "no es un codigo" & vbLf)
        Assert.True(File.Exists(raiz & "IN/c.in_ERROR"))
        Assert.Contains(_forma.listEstado.Items.Cast(Of ListViewItem), Function(i) i.ImageIndex = 1)
        _forma.Close()
    End Sub

    <Fact>
    Public Sub Cancelacion_CancelaLaTransaccionEscribeSuRtaYBorraElArchivo()
        Dim _forma As frmPrincipal = fcnPrincipal()
        subSoltar(_forma, "v.in", fcnVenta(fcnSerial()))
        ' The transaction number is the second field of the sale's first answer line, and it is
        ' the whole content of the .can file.
        Dim _transaccion As String = Split(File.ReadAllLines(raiz & "RTA/v.RTA")(0), ",")(1)

        ' A cancel file is deleted from IN whatever the outcome. Cancelling the same transaction a
        ' second time answers ERROR,0.
        subSoltar(_forma, "x.can", _transaccion)
        Assert.False(File.Exists(raiz & "IN/x.can"))
        Assert.StartsWith("APROBADO,", File.ReadAllLines(raiz & "RTA/x.RTA")(0))

        subSoltar(_forma, "y.can", _transaccion)
        Assert.False(File.Exists(raiz & "IN/y.can"))
        Assert.Equal("ERROR,0", File.ReadAllLines(raiz & "RTA/y.RTA")(0))
        _forma.Close()
    End Sub

    <Fact>
    Public Sub Evento_AprobadoVaAEventosBKPyRechazadoSeBorra()
        Dim _forma As frmPrincipal = fcnPrincipal()
        ' The event header holds the current date and time, two fields, Farmacia and Socio each
        ' followed by an eleven-digit number, and event 105 last.
        Dim _cabecera As String = Format(Now, "dd/MM/yyyy HH:mm") & ",77,0," & Farmacia & ",20000000001," & Socio & ",30000000007,105" & vbLf

        ' Each detail line is serial, expiry, GTIN and lot. With a 14-digit GTIN the event is
        ' approved, the file is backed up to EVBKP and the answer is written to EVRTA.
        subSoltar(_forma, "e.co", _cabecera & fcnSerial() & ",31/12/2030,07791234567890,L1" & vbLf)
        Assert.True(File.Exists(raiz & "EVBKP/e.co"))
        Assert.StartsWith("APROBADO,", File.ReadAllLines(raiz & "EVRTA/e.RTA")(0))

        ' A three-digit GTIN is rejected: the file is deleted rather than moved, and only the
        ' ERROR,0 answer remains.
        subSoltar(_forma, "r.co", _cabecera & fcnSerial() & ",31/12/2030,123,L1" & vbLf)
        Assert.False(File.Exists(raiz & "IN/r.co"))
        Assert.False(File.Exists(raiz & "EVBKP/r.co"))
        Assert.Equal("ERROR,0", File.ReadAllLines(raiz & "EVRTA/r.RTA")(0))
        _forma.Close()
    End Sub

    <Fact>
    Public Sub ManualBandejaYSalida()
        Dim _forma As frmPrincipal = fcnPrincipal()
        Using _cerrador As New cseCerrarMensajes
            ' With no manual in ADIC, the click shows one message box, which the closer counts.
            subInvocar(_forma, "tsbInstructivo_Click")
            Assert.Equal(1, _cerrador.Cerrados)
            ' With the manual there, the viewer is started and no error is shown.
            File.WriteAllText(raiz & "ADIC/Manual del usuario NetTraz.pdf", "%PDF-1.4")
            subInvocar(_forma, "tsbInstructivo_Click")
            Assert.Equal(1, _cerrador.Cerrados)
        End Using

        ' Without a window manager the window can't be minimized here: it is hidden as Resize does.
        _forma.Visible = False
        ' A tray-icon click brings the hidden window back, visible and in Normal state.
        subInvocar(_forma, "mNotifyIcon_Click")
        Assert.True(_forma.Visible)
        Assert.Equal(FormWindowState.Normal, _forma.WindowState)

        ' Salir closes the form for good, so it ends up disposed.
        _forma.tsbSalir.PerformClick()
        Assert.True(_forma.IsDisposed)
    End Sub

    <Fact>
    Public Sub Log_SeRenombraConLaFechaAlPasar300000Bytes()
        ' The log lives beside the program. The rotated copy is named with today's date in
        ' yyyyMMdd form, followed by _log.txt.
        Dim _log As String = Path.Combine(NetTraz.My.MyProject.Application.Info.DirectoryPath, "log.txt")
        Dim _viejo As String = Path.Combine(NetTraz.My.MyProject.Application.Info.DirectoryPath, Format(Now, "yyyyMMdd") & "_log.txt")
        ' A copy left from an earlier run is removed, so the size check reads only this rotation.
        File.Delete(_viejo)
        ' A log of exactly 300000 bytes is already enough to trigger the rename on the next write.
        File.WriteAllText(_log, New String("x"c, 300000))

        Assert.True(New cseLog().fcnMostrarEstado("primera linea"))
        ' The renamed copy keeps the old 300000 bytes, and log.txt starts over holding only the
        ' new line, well under 1000 bytes.
        Assert.Equal(300000, New FileInfo(_viejo).Length)
        Assert.Contains("primera linea", File.ReadAllText(_log))
        Assert.True(New FileInfo(_log).Length < 1000)
        File.Delete(_viejo)
    End Sub

End Class
