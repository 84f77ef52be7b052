''' <summary>
''' Lists the approved sales kept in the sales BKP folder and cancels the selected one. The handler
''' reads the transaction number from the sale's RTA file and passes it, with both folders, to
''' fcnCancelarValidacion. It then rebuilds the list from the folder whether or not the cancellation
''' worked, so a renamed sale drops out.
''' </summary>
Public Class frmCancelar
    Private objFunciones As New cseFunciones
    Private objValidar As New cseValidar
    Private objLog As New cseLog

    Private Sub frmCancelar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objFunciones.fcnBuscarArchivos(My.Settings.setCarpetaVentasBKP, "*", ".in", listArchivos)
    End Sub

    ''' <summary>
    ''' Cancels the chosen approved sale with the transaction number of its RTA file; on success
    ''' fcnCancelarValidacion renames both files to &lt;base&gt;_&lt;transaction&gt;.CAN.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' With nothing selected it stops before any RTA file is read; level 1 shows as the error
        ' icon in the status list.
        If listArchivos.SelectedItems.Count = 0 Then
            objLog.fcnMostrarEstado(listEstado, "Debe seleccionar un comprobante..", 1)
            Exit Sub
        End If
        Dim _nombre As String = listArchivos.SelectedItems(0).Text
        Try
            ' fcnLeerTransaccionRTA runs before the cancellation, so a missing or unreadable RTA
            ' throws here and cancels nothing.
            objValidar.fcnCancelarValidacion(My.Settings.setCarpetaVentasBKP, _nombre, objValidar.fcnLeerTransaccionRTA(_nombre), My.Settings.setCarpetaVentasRTA, listEstado)
        Catch ex As Exception
            objLog.fcnMostrarEstado(listEstado, ex.ToString, 1)
        End Try
        objFunciones.fcnBuscarArchivos(My.Settings.setCarpetaVentasBKP, "*", ".in", listArchivos)
    End Sub

End Class
