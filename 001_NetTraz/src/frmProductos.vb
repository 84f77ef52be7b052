Public Class frmProductos

    ''' <summary>
    ''' Adds the chosen product as row frmEventos.i of the events grid and moves the counter on.
    ''' Serial, expiry and lot come only from the lists that carry them (stock lists); otherwise the
    ''' user types them in the events grid.
    ''' </summary>
    Private Sub subElegirProducto()

        If dgPrincipal.CurrentRow Is Nothing Then Exit Sub

        Dim _producto As DataRowView = CType(dgPrincipal.CurrentRow.DataBoundItem, DataRowView)
        Dim _columnas As DataColumnCollection = _producto.Row.Table.Columns

        With frmEventos.dgPrincipal
            .Rows.Add()
            .Item("cod_alfabeta", frmEventos.i).Value = _producto("codigo")
            .Item("descripcionproducto", frmEventos.i).Value = _producto("descripcion")
            If _columnas.Contains("gtin") Then
                .Item("Gtin", frmEventos.i).Value = _producto("gtin")
            Else
                .Item("Gtin", frmEventos.i).Value = _producto("codigo_barras")
            End If
            If _columnas.Contains("numeroserial") Then
                .Item("NumeroSerial", frmEventos.i).Value = _producto("numeroserial")
                .Item("FechaVencimiento", frmEventos.i).Value = _producto("fec_vencimiento")
                .Item("Lote", frmEventos.i).Value = _producto("cod_lote")
            End If
        End With

        frmEventos.i += 1
        Me.Close()

    End Sub

    Private Sub dgPrincipal_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPrincipal.CellDoubleClick
        subElegirProducto()
    End Sub

    Private Sub dgPrincipal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPrincipal.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            subElegirProducto()
        End If
    End Sub

End Class
