Public Class frmProcesarPendienteDB
    Private objFunciones As New cseFunciones
    Private objArchivos As New cseArchivos
    Private objValidar As New cseValidar
    Private objLog As New cseLog

    Private Sub frmProcesarPendienteDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objFunciones.fcnBuscarArchivos(My.Settings.setCarpetaVentasIN, "*", "_ERROR_BD", listArchivos)
    End Sub

    ''' <summary>
    ''' Stores each checked sale that the service approved but the database did not, with the
    ''' transaction number of its RTA file, then moves it to the sales BKP folder under its original
    ''' name.
    ''' </summary>
    Private Sub btnProcesar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcesar.Click
        Dim objSQL As New cseSQL
        If listArchivos.CheckedItems.Count = 0 Then
            objLog.fcnMostrarEstado(listEstado, "Debe seleccionar al menos un comprobante..", 1)
            Exit Sub
        End If
        For Each _item As ListViewItem In listArchivos.CheckedItems
            Try
                Dim _transaccion As Long = objValidar.fcnLeerTransaccionRTA(_item.Text)
                objSQL.insSQLEventosProductosVentas(My.Settings.setCarpetaVentasIN & _item.Text, _transaccion, listEstado)
                objArchivos.fcnMoverArchivo(My.Settings.setCarpetaVentasIN & _item.Text, My.Settings.setCarpetaVentasBKP & Replace(_item.Text, "_ERROR_BD", ""), True)
                objLog.fcnMostrarEstado(listEstado, _item.Text & " - Tran." & _transaccion, 0)
            Catch ex As Exception
                objLog.fcnMostrarEstado(listEstado, ex.ToString, 1)
            End Try
        Next
        objFunciones.fcnBuscarArchivos(My.Settings.setCarpetaVentasIN, "*", "_ERROR_BD", listArchivos)
    End Sub

End Class
