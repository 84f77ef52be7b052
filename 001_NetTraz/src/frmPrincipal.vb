''' <summary>
''' Watches an incoming sales folder on a timer and routes each file by extension: sales for
''' validation, cancellations, and event confirmations. The outcome is shown in the status list and
''' as a tray balloon. Startup settings decide whether polling runs at all, which toolbar buttons
''' show, and whether the health-insurer list from OS.CSV is loaded for validation. The tray icon
''' lives for the whole life of the form. Minimizing the form hides it and clicking the icon brings
''' it back. The toolbar buttons open the other forms of the program.
''' </summary>
Public Class frmPrincipal
    Private objListaObrasSociales As List(Of csePropiedades)
    ''' <summary>
    ''' Holds the file count of the incoming folder, compared on each tick to decide whether to scan
    ''' it.
    ''' </summary>
    Private _tamano_carpeta As Long = 0
    Private objFunciones As New cseFunciones
    Private objArchivos As New cseArchivos
    Private objLog As New cseLog
    Private objvalidar As New cseValidar
    Private WithEvents mNotifyIcon As New NotifyIcon

    Private Sub frmPrincipal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mNotifyIcon.Dispose()
    End Sub

    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Only the exact value "S" marks a terminal, which never polls the folder; any other value
        ' turns polling on.
        If My.Settings.SetEsTerminal = "S" Then
            Timer.Enabled = False
        Else
            Timer.Enabled = True
        End If


        ' A validator-only install hides the events and cancellation buttons along with the
        ' separator between them.
        If My.Settings.SetEsSoloValidador = "S" Then
            tsdEventos.Visible = False
            tsdCancelar.Visible = False
            ToolStripSeparator1.Visible = False
        Else
            tsdEventos.Visible = True
            tsdCancelar.Visible = True
            ToolStripSeparator1.Visible = True
        End If

        With listPrincipal
            .View = View.Details
            .Columns.Add("Archivo ", 200)
            .Columns.Add("Tipo de modificación", 200)
            .Columns.Add("Fecha", 200)
        End With

        ' Folder settings are joined to file names with no separator, so they must end with one.
        ' If OS.CSV is absent, the list stays Nothing and is passed that way to every sale
        ' validation.
        If System.IO.File.Exists(My.Settings.SetCarpetaAdicionales & "OS.CSV") Then
            objListaObrasSociales = objvalidar.fcnLeerObrasSociales(My.Settings.SetCarpetaAdicionales & "OS.CSV")
        End If

        If My.Settings.SetUsaBaseDeDatos = "S" Then
            tsdBaseDeDatos.Visible = True
        Else
            tsdBaseDeDatos.Visible = False
        End If

        ' The tray icon reuses the form's icon and stays visible from load until the form closes.
        With mNotifyIcon
            .Icon = Me.Icon
        End With

        mNotifyIcon.Visible = True

    End Sub

    ''' <summary>
    ''' Public, so other code can log a change: it adds a row of path, change type and current time,
    ''' then shows a five-second balloon titled with the change type.
    ''' </summary>
    Public Sub subNotificarCambio(ByVal Path As String, ByVal tipo As String)

        Dim item As New ListViewItem(Path)
        With item
            .SubItems.Add(tipo)
            .SubItems.Add(Date.Now.ToString)
            listPrincipal.Items.Add(item)
        End With

        With mNotifyIcon
            .ShowBalloonTip(5000, tipo, Path, ToolTipIcon.Info)
        End With

    End Sub

    Private Sub mNotifyIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mNotifyIcon.Click
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
    End Sub


    ''' <summary>
    ''' Minimizing hides the form from the taskbar, leaving the tray icon as the way back; the click
    ''' handler above restores it.
    ''' </summary>
    Private Sub frmPrincipal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Select Case Me.WindowState
            Case FormWindowState.Minimized
                Me.Visible = False
                mNotifyIcon.Visible = True
        End Select
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbConfigurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbConfigurar.Click
        frmConfiguracion.Show()
    End Sub


    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

        Try
            ' The Finally block always resets the count to zero. So with, for example, three files
            ' waiting, 3 <> 0 starts a scan on every tick; only an empty folder (0 = 0) skips the
            ' scan.
            If System.IO.Directory.GetFiles(My.Settings.setCarpetaVentasIN).Length <> _tamano_carpeta Then

                _tamano_carpeta = System.IO.Directory.GetFiles(My.Settings.setCarpetaVentasIN).Length

                Dim strPath As String
                For Each strPath In System.IO.Directory.GetFiles(My.Settings.setCarpetaVentasIN)

                    Dim fcontent As IO.FileInfo = New System.IO.FileInfo(strPath)

                    ' Lowercasing makes ".IN" and ".in" take the same branch.
                    Select Case fcontent.Extension.ToLower
                        Case ".in" 'VALIDACION
                            ' Approved sales go to the backup folder. Rejected ones go to the
                            ' rejected folder, which the resend button checks.
                            If objvalidar.fcnValidar(My.Settings.setCarpetaVentasIN, fcontent.Name, objListaObrasSociales, listEstado) Then
                                objArchivos.fcnMoverArchivo(My.Settings.setCarpetaVentasIN & fcontent.Name, My.Settings.setCarpetaVentasBKP & fcontent.Name, True)
                                With mNotifyIcon
                                    .ShowBalloonTip(5000, "TRANSACCIÓN APROBADA..", fcontent.Name, ToolTipIcon.Info)
                                End With
                            Else
                                objArchivos.fcnMoverArchivo(My.Settings.setCarpetaVentasIN & fcontent.Name, My.Settings.SetCarpetaVentasRDO & fcontent.Name, True)
                                With mNotifyIcon
                                    .ShowBalloonTip(5000, "TRANSACCIÓN RECHAZADA..", fcontent.Name, ToolTipIcon.Error)
                                End With
                            End If

                        ' A cancellation file is removed from the folder whether or not it is
                        ' approved; only the balloon differs.
                        Case ".can" 'CANCELACION
                            If objvalidar.fcnCancelarValidacionDesdeArchivo(My.Settings.setCarpetaVentasIN, fcontent.Name, listEstado) Then
                                objArchivos.fcnEliminarArchivo(My.Settings.setCarpetaVentasIN & "\" & fcontent.Name)
                                With mNotifyIcon
                                    .ShowBalloonTip(5000, "CANCELACIÓN APROBADA..", fcontent.Name, ToolTipIcon.Info)
                                End With
                            Else
                                objArchivos.fcnEliminarArchivo(My.Settings.setCarpetaVentasIN & fcontent.Name)
                                With mNotifyIcon
                                    .ShowBalloonTip(5000, "CANCELACIÓN RECHAZADA..", fcontent.Name, ToolTipIcon.Error)
                                End With
                            End If

                        ' Approved confirmations are moved to the events backup folder, while
                        ' rejected ones are deleted.
                        Case ".co" 'CONFIRMACION
                            If objvalidar.fcnValidarEventosDesdeArchivo(My.Settings.setCarpetaVentasIN, fcontent.Name, listEstado) Then
                                objArchivos.fcnMoverArchivo(My.Settings.setCarpetaVentasIN & fcontent.Name, My.Settings.SetCarpetaEventosBKP & fcontent.Name, True)
                                With mNotifyIcon
                                    .ShowBalloonTip(5000, "EVENTO APROBADO..", fcontent.Name, ToolTipIcon.Info)
                                End With
                            Else
                                objArchivos.fcnEliminarArchivo(My.Settings.setCarpetaVentasIN & fcontent.Name)
                                With mNotifyIcon
                                    .ShowBalloonTip(5000, "EVENTO RECHAZADO..", fcontent.Name, ToolTipIcon.Error)
                                End With
                            End If

                        ' Files with other extensions stay in the folder untouched and are met
                        ' again on each scan.
                        Case Else
                            _tamano_carpeta = 0
                    End Select

                Next

                _tamano_carpeta = 0
            End If
        Catch ex As Exception
            ' An exception stops the loop at the failing file, so the files after it wait for a
            ' later tick. The full exception text goes to the status list.
            objLog.fcnMostrarEstado(listEstado, ex.ToString, 1)
            mNotifyIcon.ShowBalloonTip(5000, "ERROR INTERNO..", "REVISE EL MONITOR NETTRAZ..", ToolTipIcon.Error)
        Finally
            ' Also after a failed file, so the folder is scanned again on the next tick.
            _tamano_carpeta = 0
        End Try

    End Sub

    Private Sub tsbReenviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbReenviar.Click

        ' The resend form opens only when the rejected folder holds at least one file.
        If System.IO.Directory.GetFiles(My.Settings.SetCarpetaVentasRDO).Length > 0 Then
            frmReenviar.Show()
        Else
            MsgBox("No hay Comprobantes rechazados..", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub tbsEventos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tsbProgressBar.Visible = True
        frmEventos.Show()

        tsbProgressBar.Visible = False
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmCancelar.Show()
    End Sub

    Private Sub CancelarTicket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarTicket.Click
        ' With a database, cancellations go through the event-cancellation form instead of the
        ' plain cancellation form.
        If My.Settings.SetUsaBaseDeDatos = "S" Then
            frmCancelarEventos.Show()
        Else
            frmCancelar.Show()
        End If

    End Sub

    Private Sub tsBaseDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBaseDatos.Click
        frmBaseDatos.Show()
    End Sub

    Private Sub tsProcesarPendientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsProcesarPendientes.Click
        frmProcesarPendienteDB.Show()
    End Sub

    Private Sub tsbInstructivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbInstructivo.Click
        Dim psi As New System.Diagnostics.ProcessStartInfo
        Try
            ' Shell execute opens the PDF in the program associated with that file type; on Unix,
            ' where Mono's shell execute tries to run the document itself, xdg-open opens it.
            psi.UseShellExecute = True
            psi.FileName = My.Settings.SetCarpetaAdicionales & "Manual del usuario NetTraz.pdf"
            ' On Unix the start info is rebuilt to run xdg-open, but only when the manual exists.
            ' The path is quoted because the file name contains spaces.
            If Environment.OSVersion.Platform = PlatformID.Unix AndAlso IO.File.Exists(psi.FileName) Then psi = New System.Diagnostics.ProcessStartInfo("xdg-open", """" & psi.FileName & """")
            System.Diagnostics.Process.Start(psi)
        Catch ex As Exception
            ' Any failure to open the manual, such as a missing file or no viewer, is shown in
            ' full in a message box.
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub listPrincipal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listPrincipal.SelectedIndexChanged

    End Sub

    Private Sub Eventos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Eventos.Click
        ' Show returns without waiting for the events form to close, so the bar is hidden again
        ' within this same handler.
        tsbProgressBar.Visible = True
        frmEventos.Show()

        tsbProgressBar.Visible = False
    End Sub

    Private Sub Confirmacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Confirmacion.Click
        ' Opens the reception form for confirmations, which the toolbar shows independently of the
        ' validator-only setting.
        frmRecepcion.Show()
    End Sub

    Private Sub BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

    End Sub
End Class
