' Lets the user find traceability vouchers and cancel one. On load, supplier rows fill
' cbxProveedores and are kept in dtProveedores, so choosing a supplier copies its GLN and CUIT
' into the destination boxes. Searching fills the master grid by destination GLN, date range,
' sales or events mode, and voucher type and number, then shows the detail of the current master
' row. Sending asks for confirmation and passes the current row's transaction, branch and voucher
' id to cseValidar, with the sales or events folders from settings. Errors while selecting or
' sending are reported through objLog into listEstado.
Imports System.Windows.Forms

Imports System.Data
Imports System.Data.SqlClient

Imports FirebirdSql.Data.FirebirdClient

Public Class frmCancelarEventos
    ''' <summary>
    ''' Supplier rows the combo was filled from; the selection handler searches them by
    ''' cod_proveedor.
    ''' </summary>
    Dim dtProveedores As New DataTable
    Dim objComboBox As New cseComboBox
    Dim objSQL As New cseSQL
    Dim objLog As New cseLog

    Private Sub frmCancelarEventos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strSQL As String
        strSQL = "Select cod_proveedor, des_proveedor, nro_cuit, gln FROM comaproveedor"

        dtProveedores = objComboBox.fcnCargarProveedores(False, cbxProveedores, Nothing, strSQL)
        ' Binding the combo showed its first partner before dtProveedores was set, so its GLN and
        ' CUIT are filled now.
        cbxProveedores_SelectedValueChanged(Nothing, Nothing)

    End Sub

    Private Sub tsbBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBuscar.Click
        ' Set to 1 when sales is checked and 0 otherwise, then passed to fcnBuscarEventos as the
        ' mode flag.
        Dim bVentas As Integer
        If rbVentas.Checked Then
            bVentas = 1
        Else
            bVentas = 0
        End If

        dgMaestro.DataSource = objSQL.fcnBuscarEventos(txtGLNDestino.Text.Trim, dtFechaDesde.Value, dtFechaHasta.Value, listEstado, bVentas, txtTipoCpbt.Text.Trim, txtNumeroCpbt.Text.Trim)
        ' Rebinding changes the current master row, so the detail is refreshed here rather than
        ' waiting for a click.
        Call BuscarDetalle()

    End Sub

    Private Sub cbxProveedores_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxProveedores.SelectedValueChanged

        Try

            ' The scan compares codes as strings and stops at the first match. If nothing matches,
            ' the GLN and CUIT boxes keep their previous text.
            If dtProveedores.Rows.Count > 0 Then
                For Each row As DataRow In dtProveedores.Rows
                    If row("cod_proveedor").ToString = CStr(cbxProveedores.SelectedValue) Then
                        txtGLNDestino.Text = row("gln").ToString
                        txtCUITDestino.Text = row("nro_cuit").ToString
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            Call objLog.fcnMostrarEstado(listEstado, ex.ToString, 1)
        End Try

    End Sub

    Private Sub dgMaestro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgMaestro.Click
        Call BuscarDetalle()

    End Sub

    ''' <summary>
    ''' Loads detail rows for the current master row's id_comprobante. An empty master grid unbinds
    ''' and clears the detail, so no stale rows stay on screen.
    ''' </summary>
    Sub BuscarDetalle()
        If dgMaestro.Rows.Count > 0 Then
            dgDetalle.DataSource = objSQL.fcnBuscarEventosDetalle(CDbl(dgMaestro.CurrentRow.Cells("id_comprobante").Value))
        Else
            dgDetalle.DataSource = Nothing
            dgDetalle.Rows.Clear()
        End If

    End Sub

    Private Sub tsbEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEnviar.Click

        Dim objValidar As New cseValidar
        Dim vOrigenDestino As String = Nothing
        Dim intPosi As Integer = Nothing

        Dim bVenta As Integer = 0

        Try

            ' Only Yes goes on; No and Cancel both leave without calling cseValidar.
            If MessageBox.Show("¿Esta seguro que desea realizar la cancelación del Cpbt: " & CDbl(dgMaestro.CurrentRow.Cells("nro_comprobante").Value), "NetTraz", MessageBoxButtons.YesNoCancel) = DialogResult.Yes Then
                If rbVentas.Checked Then
                    bVenta = 1
                    ' A sales cancellation always sends bVenta 1, together with the sales backup
                    ' and response folders.
                    objValidar.fcnCancelarValidacion(My.Settings.setCarpetaVentasBKP, "", CLng(dgMaestro.CurrentRow.Cells.Item("nro_transaccion").Value), My.Settings.setCarpetaVentasRTA, listEstado, CInt(dgMaestro.CurrentRow.Cells("nro_sucursal").Value), dgDetalle, CDbl(dgMaestro.CurrentRow.Cells("id_comprobante").Value), bVenta)
                Else
                    ' Only the element at index 2 of the event's origin/destination code sets
                    ' bVenta: S gives -1, R gives 1 and N gives 0. Indexes 0 and 1 are ignored. A
                    ' shorter code, or any other value at index 2, leaves bVenta at 0.
                    For intPosi = 0 To objValidar.fcnOrigenDestino(CStr(dgMaestro.CurrentRow.Cells.Item("id_evento").Value)).Length - 1
                        vOrigenDestino = objValidar.fcnOrigenDestino(CStr(dgMaestro.CurrentRow.Cells.Item("id_evento").Value))(intPosi)

                        Select Case intPosi
                            Case 0
                            Case 1
                            Case 2
                                Select Case vOrigenDestino
                                    Case "S"
                                        bVenta = -1
                                    Case "R"
                                        bVenta = 1
                                    Case "N"
                                        bVenta = 0
                                End Select

                        End Select
                    Next
                    ' This is the same call as for sales, but it uses the events folders and the
                    ' bVenta derived above.
                    objValidar.fcnCancelarValidacion(My.Settings.SetCarpetaEventosBKP, "", CLng(dgMaestro.CurrentRow.Cells.Item("nro_transaccion").Value), My.Settings.setCarpetaEventosRTA, listEstado, CInt(dgMaestro.CurrentRow.Cells("nro_sucursal").Value), dgDetalle, CDbl(dgMaestro.CurrentRow.Cells("id_comprobante").Value), bVenta)
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            Call objLog.fcnMostrarEstado(listEstado, ex.ToString, 1)
        End Try

    End Sub

    Private Sub rbVentas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVentas.CheckedChanged
        ' Only one filter group is enabled at a time, following the sales or events choice.
        If rbVentas.Checked Then
            gbVentas.Enabled = True
            gbEventos.Enabled = False
        Else
            gbVentas.Enabled = False
            gbEventos.Enabled = True
        End If
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub dgMaestro_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgMaestro.CellContentClick

    End Sub
End Class
