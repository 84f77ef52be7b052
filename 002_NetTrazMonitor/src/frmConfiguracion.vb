''' <summary>
''' Lets the user view and edit seven folder paths kept in application settings. On load, each text
''' box is filled from its setting. Each browse button passes the shared folderPrincipal dialog to
''' the helper and writes the returned path into its box. Saving trims every box and assigns it back
''' to the matching setting. Errors in load or save are shown in a message box rather than raised.
''' </summary>
Public Class frmConfiguracion

    ''' <summary>
    ''' One helper instance is shared by every browse handler for the form's lifetime.
    ''' </summary>
    Dim objFunciones As New cseFunciones

    Private Sub btnVentasIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVentasIN.Click
        ' The helper's return value overwrites whatever was typed in the box, whatever it returns.
        Me.txtCarpetaVentasIN.Text = objFunciones.fcnDevolverCarpetaSeleccionada(Me.folderPrincipal)
    End Sub

    Private Sub btnVentasOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVentasOUT.Click
        Me.txtCarpetaVentasOUT.Text = objFunciones.fcnDevolverCarpetaSeleccionada(Me.folderPrincipal)
    End Sub

    Private Sub btnVentasBKP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVentasBKP.Click
        Me.txtCarpetaVentasBKP.Text = objFunciones.fcnDevolverCarpetaSeleccionada(Me.folderPrincipal)
    End Sub

    Private Sub btnComprasOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComprasOUT.Click
        Me.txtCarpetaComprasOUT.Text = objFunciones.fcnDevolverCarpetaSeleccionada(Me.folderPrincipal)
    End Sub

    Private Sub btnComprasBKP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComprasBKP.Click
        Me.txtCarpetaComprasBKP.Text = objFunciones.fcnDevolverCarpetaSeleccionada(Me.folderPrincipal)
    End Sub

    Private Sub btnAdicionales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdicionales.Click
        Me.txtCarpetaAdicionales.Text = objFunciones.fcnDevolverCarpetaSeleccionada(Me.folderPrincipal)
    End Sub

    Private Sub tsbotonGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbotonGuardar.Click
        Try
            My.Settings.setCarpetaVentasIN = Me.txtCarpetaVentasIN.Text.Trim
            ' The OUT box is stored under the RTA setting, and the load handler reads it back the
            ' same way, so both handlers must change together.
            My.Settings.setCarpetaVentasRTA = Me.txtCarpetaVentasOUT.Text.Trim
            My.Settings.setCarpetaVentasBKP = Me.txtCarpetaVentasBKP.Text.Trim

            ' The Compras boxes map to the Eventos settings, not to settings named Compras.
            My.Settings.setCarpetaEventosRTA = Me.txtCarpetaComprasOUT.Text.Trim()
            My.Settings.SetCarpetaEventosBKP = Me.txtCarpetaComprasBKP.Text.Trim()

            My.Settings.SetCarpetaAdicionales = Me.txtCarpetaAdicionales.Text.Trim

            ' If an earlier assignment throws, this one and the confirmation message are skipped.
            My.Settings.setCarpetaVentasRDO = Me.txtCarpetaVentasRDO.Text.Trim()


            MsgBox("Cambios Guardados", MsgBoxStyle.Exclamation)

        Catch ex As Exception
            ' ex.ToString includes the exception type, message and stack trace.
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub frmConfiguracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' This mirrors the save mapping, but values are shown untrimmed as stored.
            Me.txtCarpetaVentasIN.Text = My.Settings.setCarpetaVentasIN
            Me.txtCarpetaVentasOUT.Text = My.Settings.setCarpetaVentasRTA
            Me.txtCarpetaVentasBKP.Text = My.Settings.setCarpetaVentasBKP


            Me.txtCarpetaComprasOUT.Text = My.Settings.setCarpetaEventosRTA
            Me.txtCarpetaComprasBKP.Text = My.Settings.SetCarpetaEventosBKP

            Me.txtCarpetaAdicionales.Text = My.Settings.SetCarpetaAdicionales

            Me.txtCarpetaVentasRDO.Text = My.Settings.setCarpetaVentasRDO

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub tsbotonSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbotonSalir.Click
        ' Edits not yet saved with the save button are not written to settings.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to btnVentasRDO through its Handles clause.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVentasRDO.Click
        Me.txtCarpetaVentasRDO.Text = objFunciones.fcnDevolverCarpetaSeleccionada(Me.folderPrincipal)

    End Sub
End Class
