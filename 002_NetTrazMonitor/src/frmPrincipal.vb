Imports System.IO
Imports System.Threading
Public Class frmPrincipal

#Region "Variables Globales"

    Private WithEvents mNotifyIcon As New NotifyIcon
    ''' <summary>
    ''' The folder's file list at the last scan. It starts empty, so the first tick scans the folder
    ''' as soon as it holds any file.
    ''' </summary>
    Dim _archivos_carpeta As String = ""
    Dim objFunciones As New cseFunciones
    Dim objArchivos As New cseArchivos
    Dim objLog As New cseLog
    Dim objPrincipal As csePrincipal
#End Region

    Private Sub frmPrincipal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing removes the tray icon on close instead of leaving it there.
        mNotifyIcon.Dispose()
    End Sub

    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        objPrincipal = New csePrincipal
        mNotifyIcon.Icon = Me.Icon
        mNotifyIcon.Visible = True
        rtbTexto.Text = objPrincipal.fcnCargarLog(My.Application.Info.DirectoryPath & "\log.txt")
    End Sub

    Private Sub mNotifyIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mNotifyIcon.Click
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub frmPrincipal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Select Case Me.WindowState
            Case FormWindowState.Minimized
                ' Minimizing hides the form. Only a tray icon click shows it again.
                Me.Visible = False
                mNotifyIcon.Visible = True
        End Select
    End Sub

    '------------------------------
    ' Salir del Sistema
    '------------------------------
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbConfigurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbConfigurar.Click
        frmConfiguracion.Show()
    End Sub

#Region " MetodosPrincipales "

    '-----------------------------------------------------
    ' Evento que se lanza cada N tiempo
    ' para procesar archivos RTA
    '-----------------------------------------------------
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Dim strArchivo As String
        Dim infoArchivo As FileInfo
        Try
            '-------------------------------------------------
            ' Solo procesar si cambia la lista de archivos
            '-------------------------------------------------
            Dim _archivos As String = String.Join("|", Directory.GetFiles(My.Settings.setCarpetaVentasRTA))
            If _archivos <> _archivos_carpeta Then
                _archivos_carpeta = _archivos
                Dim _marca As DateTime = _FechaCreacion
                '---------------------------------------------
                ' Recorrer la carpeta
                ' Buscar Archivos RTA
                '---------------------------------------------
                For Each strArchivo In System.IO.Directory.GetFiles(My.Settings.setCarpetaVentasRTA)
                    infoArchivo = New FileInfo(strArchivo)
                    ' Lowercasing the extension lets ".RTA" match too.
                    If infoArchivo.Extension.ToLower = ".rta" Then
                        ' Only .rta files created after the newest one of the scans before pass,
                        ' whatever order the folder lists them in. The mark starts at form
                        ' creation, so files already there at startup are never processed.
                        If infoArchivo.CreationTime > _marca Then
                            ' Moving the mark forward to the newest file stops the same files from
                            ' being processed again on later scans.
                            If infoArchivo.CreationTime > _FechaCreacion Then _FechaCreacion = infoArchivo.CreationTime
                            objPrincipal.fcnBuscarEstadoTransaccion(My.Settings.setCarpetaVentasRTA & infoArchivo.Name, listEstado)
                            ' The log is reloaded after each processed file so the Log tab shows
                            ' its result.
                            rtbTexto.Text = objPrincipal.fcnCargarLog(My.Application.Info.DirectoryPath & "\log.txt")
                        End If
                    Else
                    End If
                Next
            End If

        Catch ex As Exception
            objLog.fcnMostrarEstado(listEstado, ex.ToString, 1)
        Finally
        End Try
    End Sub

#End Region

    Private Sub tsbInstructivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbInstructivo.Click
        Dim objProcessStartInfo As New System.Diagnostics.ProcessStartInfo

        Try
            With objProcessStartInfo
                ' Shell execute opens the PDF with its associated viewer; on Unix, where Mono's shell
                ' execute tries to run the document itself, xdg-open opens it. Any failure is shown
                ' in a message box.
                .UseShellExecute = True
                .FileName = My.Settings.SetCarpetaAdicionales & "Manual del usuario NetTraz.pdf"
                If Environment.OSVersion.Platform = PlatformID.Unix AndAlso IO.File.Exists(.FileName) Then objProcessStartInfo = New System.Diagnostics.ProcessStartInfo("xdg-open", """" & .FileName & """")
            End With

            System.Diagnostics.Process.Start(objProcessStartInfo)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try

    End Sub

    Private Sub tsbRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefrescar.Click
        rtbTexto.Text = objPrincipal.fcnCargarLog(My.Application.Info.DirectoryPath & "\log.txt")
    End Sub

    Dim _FechaCreacion As DateTime = Now
End Class
