''' <summary>
''' The data set that frmRecepcion binds: the service's unconfirmed transactions in
''' tablaNoConfirmadas, one column per grid column. observaciones holds the service's error list.
''' cod_alfabeta stays empty, since the service does not send it.
''' </summary>
Public Class dtNoConfirmados
    Inherits DataSet

    Public ReadOnly tablaNoConfirmadas As New DataTable("tablaNoConfirmadas")

    Public Sub New()
        Me.DataSetName = "dtNoConfirmados"
        For Each _columna As String In New String() {"id_transaccion_global", "id_transaccion", "id_transaccion_validada", "f_evento", "f_transaccion", "gtin", "lote", "nro_serial", "nombre", "id_detalle_evento", "gln_origen", "razon_social_origen", "n_factura", "n_remito", "f_vencimiento", "estado", "cod_alfabeta"}
            tablaNoConfirmadas.Columns.Add(_columna)
        Next
        tablaNoConfirmadas.Columns.Add("observaciones", GetType(Object))
        Me.Tables.Add(tablaNoConfirmadas)
    End Sub

End Class
