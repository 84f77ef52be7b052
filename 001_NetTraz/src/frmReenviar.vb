''' <summary>
''' Lists the files in the sales RDO folder and moves the checked ones back to the sales IN folder
''' under the same name, with one status line each. The whole loop sits in one Try, so a failed move
''' stops the files after it while those already moved stay moved. The list is then rebuilt from the
''' folder.
''' </summary>
Public Class frmReenviar
    Private objFunciones As New cseFunciones
    Private objArchivos As New cseArchivos
    Private objLog As New cseLog

    Private Sub frmReenviar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objFunciones.fcnBuscarArchivos(My.Settings.SetCarpetaVentasRDO, "*", "", listArchivos)
    End Sub

    ''' <summary>
    ''' Moves the checked files back to the sales IN folder, where the main window's poll validates
    ''' them again.
    ''' </summary>
    Private Sub btnReenviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReenviar.Click
        If listArchivos.CheckedItems.Count = 0 Then
            objLog.fcnMostrarEstado(listEstado, "Debe seleccionar al menos un comprobante..", 1)
            Exit Sub
        End If
        Try
            For Each _item As ListViewItem In listArchivos.CheckedItems
                ' True is passed on every move; files reach IN unchanged, so the poll reads them
                ' as it read them the first time.
                objArchivos.fcnMoverArchivo(My.Settings.SetCarpetaVentasRDO & _item.Text, My.Settings.setCarpetaVentasIN & _item.Text, True)
                objLog.fcnMostrarEstado(listEstado, _item.Text & " - Reenviado.", 0)
            Next
        Catch ex As Exception
            objLog.fcnMostrarEstado(listEstado, ex.ToString, 1)
        End Try
        objFunciones.fcnBuscarArchivos(My.Settings.SetCarpetaVentasRDO, "*", "", listArchivos)
    End Sub

End Class
