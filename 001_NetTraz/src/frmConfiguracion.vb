' Edits the program's persisted configuration: on load every setting is copied into a text box or
' check box, the browse buttons fill folder boxes through a shared helper and the form's single
' folder dialog, and the save button writes every control back. Load and save must stay mirrored,
' since some boxes map to differently named settings: the sales OUT box uses the VentasRTA
' setting, and the purchases boxes use the Eventos settings. Check boxes are stored as the strings
' "S" and "N".
Imports System.Windows.Forms

Public Class frmConfiguracion
    ''' <summary>
    ''' Shared helper behind every browse button; each call hands it the same folderPrincipal
    ''' dialog, so the dialog's state carries over between buttons.
    ''' </summary>
    Private objFunciones As New cseFunciones
    '''''<summary>
    '''''Método que permite abrir un cuadro de dialogo para la búsqueda de carpetas
    '''''</summary>
    '''''<remarks>
    '''''</remarks>

    Private Sub btnVentasIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVentasIN.Click
        ' Every browse handler follows this pattern: whatever string the helper returns replaces
        ' the matching text box's content.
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
            ' Values are trimmed only when written, so the setting loses leading and trailing
            ' spaces while the text box keeps them until the form is reopened.
            My.Settings.SetCodigoCliente = Me.txtCodigoCliente.Text.Trim
            My.Settings.SetNombreCliente = Me.txtNombreCliente.Text.Trim
            My.Settings.setGLNorigen = Me.txtGLNOrigen.Text.Trim
            My.Settings.setCUITorigen = Me.txtCUITOrigen.Text.Trim
            ' A checked box becomes "S" and an unchecked one "N"; Load treats only "S" as checked,
            ' so a stored "s", "" or any other value reads back as unchecked.
            My.Settings.SetUsaBaseDeDatos = If(Me.chkUsaBaseDatos.Checked, "S", "N")
            My.Settings.SetUsuarioCorrientes = If(Me.chkUsuarioCorrientes.Checked, "S", "N")
            My.Settings.SetEsTerminal = If(Me.chkEsTerminal.Checked, "S", "N")
            My.Settings.SetEsSoloValidador = If(Me.chkEsSoloValidador.Checked, "S", "N")
            My.Settings.setCarpetaVentasIN = Me.txtCarpetaVentasIN.Text.Trim
            My.Settings.setCarpetaVentasRTA = Me.txtCarpetaVentasOUT.Text.Trim
            My.Settings.setCarpetaVentasBKP = Me.txtCarpetaVentasBKP.Text.Trim
            My.Settings.setCarpetaEventosRTA = Me.txtCarpetaComprasOUT.Text.Trim
            My.Settings.SetCarpetaEventosBKP = Me.txtCarpetaComprasBKP.Text.Trim
            My.Settings.SetCarpetaAdicionales = Me.txtCarpetaAdicionales.Text.Trim
            My.Settings.SetCarpetaVentasRDO = Me.txtCarpetaVentasRDO.Text.Trim

            My.Settings.setDireccionWS = Me.txtWS.Text.Trim
            My.Settings.setUsuarioWS = Me.txtUsuarioWS.Text.Trim
            ' Both passwords are trimmed like every other field, so a password entered as " abc "
            ' is kept as "abc".
            My.Settings.setPasswordWS = Me.txtPasswordWS.Text.Trim
            My.Settings.setUsuarioAgente = Me.txtUsuarioAgente.Text.Trim
            My.Settings.setPasswordAgente = Me.txtPasswordAgente.Text.Trim
            MsgBox("Cambios Guardados", MsgBoxStyle.Exclamation)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the save mapping; a setting added to one handler must be added to the other.
    ''' </summary>
    Private Sub frmConfiguracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.txtCodigoCliente.Text = My.Settings.SetCodigoCliente
            Me.txtNombreCliente.Text = My.Settings.SetNombreCliente
            Me.txtGLNOrigen.Text = My.Settings.setGLNorigen
            Me.txtCUITOrigen.Text = My.Settings.setCUITorigen
            ' This If/Else block and the three after it rebuild each check box from its "S"/"N"
            ' string.
            If My.Settings.SetUsaBaseDeDatos = "S" Then
                Me.chkUsaBaseDatos.Checked = True
            Else
                Me.chkUsaBaseDatos.Checked = False
            End If
            If My.Settings.SetUsuarioCorrientes = "S" Then
                Me.chkUsuarioCorrientes.Checked = True
            Else
                Me.chkUsuarioCorrientes.Checked = False
            End If
            If My.Settings.SetEsTerminal = "S" Then
                Me.chkEsTerminal.Checked = True
            Else
                Me.chkEsTerminal.Checked = False
            End If
            If My.Settings.SetEsSoloValidador = "S" Then
                Me.chkEsSoloValidador.Checked = True
            Else
                Me.chkEsSoloValidador.Checked = False
            End If

            Me.txtCarpetaVentasIN.Text = My.Settings.setCarpetaVentasIN
            Me.txtCarpetaVentasOUT.Text = My.Settings.setCarpetaVentasRTA
            Me.txtCarpetaVentasBKP.Text = My.Settings.setCarpetaVentasBKP
            Me.txtCarpetaComprasOUT.Text = My.Settings.setCarpetaEventosRTA
            Me.txtCarpetaComprasBKP.Text = My.Settings.SetCarpetaEventosBKP
            Me.txtCarpetaAdicionales.Text = My.Settings.SetCarpetaAdicionales
            Me.txtCarpetaVentasRDO.Text = My.Settings.SetCarpetaVentasRDO
            Me.txtWS.Text = My.Settings.setDireccionWS
            Me.txtUsuarioWS.Text = My.Settings.setUsuarioWS
            Me.txtPasswordWS.Text = My.Settings.setPasswordWS
            Me.txtUsuarioAgente.Text = My.Settings.setUsuarioAgente
            Me.txtPasswordAgente.Text = My.Settings.setPasswordAgente
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub tsbotonSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbotonSalir.Click
        ' Closes without saving, so edits not saved with the save button are discarded.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler serves the btnVentasRDO button and fills the box for the
    ''' VentasRDO folder setting.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVentasRDO.Click
        Me.txtCarpetaVentasRDO.Text = objFunciones.fcnDevolverCarpetaSeleccionada(Me.folderPrincipal)
    End Sub
End Class
