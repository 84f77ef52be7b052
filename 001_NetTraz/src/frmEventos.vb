' Lets the user choose a traceability event, a partner and invoice/remito numbers, look up
' products that open in frmProductos, and send the products in dgPrincipal for validation. On load
' it fills the event combo from EVENTOS.CSV, and fills the supplier table and the shared product
' table mdPrincipal.dtProductosPublica either from the database or from CSV files, as
' SetUsaBaseDeDatos decides. Each event entry is a comma-separated string: field 0 is the event
' code used by every handler, and field 2 names the partner group and enables gboxDestino. The
' product search builds either a RowFilter or a SQL query, chosen by event code, and
' tsbEnviar_Click turns the event's origin, destination and cancel codes into GLN and CUIT values
' before calling fcnValidarEventos. The public counter i is zeroed whenever the grid is cleared
' and decremented when rows are removed.
Imports System.Data.SqlClient
Imports Utilidades.cseLog
Imports System.Data.OleDb.OleDbConnection
Imports FirebirdSql.Data.FirebirdClient
Public Class frmEventos

    Dim objComboBox As New cseComboBox
    Dim objLog As New cseLog
    ''' <summary>
    ''' Supplier rows with cod_proveedor, gln and nro_cuit, read by
    ''' cbxProveedores_SelectedValueChanged; empty until the form load fills it.
    ''' </summary>
    Dim dtProveedores As New DataTable
    Public i As Integer = 0
    ''' <summary>
    ''' Filled only on the CSV path with SetUsuarioCorrientes = "S", and replaced on each search for
    ''' a non-master event.
    ''' </summary>
    Dim dtProductoConStock As New DataTable

    ''' <summary>
    ''' WHERE clause of the latest database search; every query branch rebuilds it before use, so no
    ''' earlier value is carried over.
    ''' </summary>
    Private _sqlwhere As String = Nothing

    ''' <summary>
    ''' Doubles single quotes so a value placed inside a SQL or RowFilter literal cannot end it
    ''' early, e.g. O'NEIL becomes O''NEIL.
    ''' </summary>
    Private Function fcnEscaparComillas(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub frmEventos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'Carga el Formulario de Eventos..
        Try
            objComboBox.subCargarComboboxDesdeArchivo(My.Settings.SetCarpetaAdicionales, "EVENTOS.CSV", cboxEventos)
            If My.Settings.SetUsaBaseDeDatos = "S" Then

                ' Database mode: the query must return cod_proveedor, gln and nro_cuit, because
                ' the supplier change handler reads those columns by name.
                dtProveedores = objComboBox.fcnCargarProveedores(False, cbxProveedores, Nothing, "Select cod_proveedor, des_proveedor, nro_cuit, gln FROM comaproveedor")

                '*********** CARGO EL Grid de productos
                If mdPrincipal.dtProductosPublica.Rows.Count <= 0 Then
                    ' The product table is shared through mdPrincipal and loaded only when it is
                    ' still empty. It keeps only traceable drugs (ES_TRAZABLE = 'S') and aliases
                    ' the columns to codigo, codigo_barras and descripcion, the names the row
                    ' filters in txtProducto_KeyPress use.
                    Try
                        mdPrincipal.dtProductosPublica = objComboBox.fcnDataTable("SELECT  cod_alfabeta as codigo, cod_barraspri as codigo_barras, nom_largo as descripcion FROM PRMAPRODUCTO INNER JOIN PRMAMONODROGA ON (PRMAPRODUCTO.cod_droga = PRMAMONODROGA.cod_droga) WHERE PRMAMONODROGA.ES_TRAZABLE = 'S'")
                        
                    Catch ex As Exception
                        objLog.fcnMostrarEstado(listEstado, ex.ToString, 1)
                        ' Sending is disabled when the product list could not be loaded, so no
                        ' event can be validated without it.
                        tsbEnviar.Enabled = False
                    End Try
                Else
                End If
            Else
                If mdPrincipal.dtProductosPublica.Rows.Count <= 0 Then
                    Try
                        ' CSV mode reads productos.csv from the additional-files folder and
                        ' reports progress on the main form's bar.
                        mdPrincipal.dtProductosPublica = objComboBox.fcnCargarProductosEnLista(My.Settings.SetCarpetaAdicionales & "productos.csv", frmPrincipal.tsbProgressBar)
                    Catch ex As Exception
                        objLog.fcnMostrarEstado(listEstado, ex.ToString, 1)
                        tsbEnviar.Enabled = False
                    End Try
                Else
                End If

                ' CSV mode: the True flag and the file path replace the SQL text used in database
                ' mode.
                dtProveedores = objComboBox.fcnCargarProveedores(True, cbxProveedores, My.Settings.SetCarpetaAdicionales & "PROVEEDORES.CSV", Nothing)

            End If
            ' Binding the combo showed its first partner before dtProveedores was set, so its GLN and
            ' CUIT are filled now.
            cbxProveedores_SelectedValueChanged(Nothing, Nothing)

            ' Resets the shared progress bar's minimum after the CSV loads may have used it.
            frmPrincipal.tsbProgressBar.Minimum = 0

        Catch ex As Exception
            ' Any load error is shown in a message box and the form stays open with whatever was
            ' loaded.
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Validates the event: checks the inputs, asks for confirmation, resolves origin and
    ''' destination, then calls fcnValidarEventos and clears the grid if it succeeds.
    ''' </summary>
    Private Sub tsbEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEnviar.Click

        Dim cseValidar As New cseValidar() 'Operacion que me devuelve un true o false para saber si el store pudo insertar el MOVIMIENTO
        Dim tipoDestinosF, GLNDestinoOrigenF, CUITDestinoOrigenF, GLNDestinoOrigenD, CUITDestinoOrigenD, GLNDestinoInventario As String
        Dim marAnulado As Integer
        Dim indice As Integer

        tipoDestinosF = Nothing
        GLNDestinoOrigenF = Nothing
        CUITDestinoOrigenF = Nothing
        GLNDestinoOrigenD = Nothing
        CUITDestinoOrigenD = Nothing
        marAnulado = 0
        GLNDestinoInventario = Nothing

        Try
            ' Split of an empty combo text returns one empty element, so index 0 is always present
            ' here.
            If Split(cboxEventos.Text, ",")(0) = "" Then
                MsgBox("Debe seleccionar un evento.!", MsgBoxStyle.Exclamation)
                Return
            End If

            ' Rejected only when both numbers are zero; one non-zero number is enough.
            If txtNroFactura.Value = 0 And txtNroRemito.Value = 0 Then
                MsgBox("Los 2 números de identificación de la factura no pueden ser ceros.!", MsgBoxStyle.Exclamation)
                Return
            End If

            ' Only Yes continues; No and Cancel both leave without sending.
            If MessageBox.Show("¿Esta seguro que desea realizar la validación del Cpbt: " & txtNroFactura.Text.Trim & "?", "NetTraz", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then


                'Separar las cadenas para obtener si es proveedor u otro eleme=nto..
                For indice = 0 To cseValidar.fcnOrigenDestino(Split(cboxEventos.Text, ",")(0)).Length - 1
                    ' fcnOrigenDestino is called again for each position. Position 0 is the
                    ' origin, 1 the destination and 2 the cancel mark. For a sequence P, F, N the
                    ' origin is the partner text boxes, the destination is this site's GLN and
                    ' CUIT from settings, and marAnulado stays 0.
                    tipoDestinosF = cseValidar.fcnOrigenDestino(Split(cboxEventos.Text, ",")(0))(indice)

                    Select Case indice
                        Case 0 'Origen
                            Select Case tipoDestinosF
                                Case "F"
                                    ' "F" takes this site's own GLN and CUIT from settings, "P"
                                    ' takes the partner boxes, and "N" leaves them Nothing. Any
                                    ' other code keeps the value set at the start.
                                    GLNDestinoOrigenF = My.Settings.setGLNorigen.Trim
                                    CUITDestinoOrigenF = My.Settings.setCUITorigen.Trim
                                Case "P"
                                    GLNDestinoOrigenF = txtGLNDestino.Text.Trim
                                    CUITDestinoOrigenF = txtCUITDestino.Text.Trim
                                Case "N"
                                    GLNDestinoOrigenF = Nothing
                                    CUITDestinoOrigenF = Nothing
                            End Select

                        Case 1 'Destino
                            Select Case tipoDestinosF
                                Case "P"
                                    GLNDestinoOrigenD = txtGLNDestino.Text.Trim
                                    CUITDestinoOrigenD = txtCUITDestino.Text.Trim
                                Case "F"
                                    GLNDestinoOrigenD = My.Settings.setGLNorigen.Trim
                                    CUITDestinoOrigenD = My.Settings.setCUITorigen.Trim
                                Case "N"
                                    GLNDestinoOrigenD = Nothing
                                    CUITDestinoOrigenD = Nothing
                            End Select

                        Case 2 'Anulación
                            Select Case tipoDestinosF
                                Case "S"
                                    ' "S" marks a cancellation as 1, "R" marks it as -1, and "N"
                                    ' sets 0. Any other code leaves the initial 0.
                                    marAnulado = 1
                                Case "R"
                                    marAnulado = -1
                                Case "N"
                                    marAnulado = 0
                            End Select

                    End Select
                Next

                ' The inventory GLN is sent only when the partner group is enabled, which depends
                ' on field 2 of the chosen event.
                If Not gboxDestino.Enabled Then
                    GLNDestinoInventario = Nothing
                Else
                    GLNDestinoInventario = txtGLNDestino.Text.Trim
                End If

                ' The current date and time go in as "dd/MM/yyyy" and "HH:mm" strings. The whole
                ' grid is passed so the validator reads the products from it.
                If cseValidar.fcnValidarEventos(GLNDestinoOrigenF, CUITDestinoOrigenF, GLNDestinoOrigenD, CUITDestinoOrigenD, txtNroFactura.Text, txtNroRemito.Text, Format(Now, "dd/MM/yyyy"), Format(Now, "HH:mm"), dgPrincipal, Split(cboxEventos.Text, ",")(0), listEstado, marAnulado, GLNDestinoInventario) = True Then

                    ' Yes keeps the invoice and remito numbers for the next batch; No also resets
                    ' them to 0.
                    If MessageBox.Show("¿Desea validar más productos con la misma factura?", "NetTraz", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        dgPrincipal.Rows.Clear()
                        i = 0

                        txtProducto.Focus()
                    Else
                        dgPrincipal.Rows.Clear()
                        i = 0
                        txtNroFactura.Text = 0
                        txtNroRemito.Text = 0
                        txtProducto.Focus()
                    End If
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            objLog.fcnMostrarEstado(listEstado, ex.ToString, 1)
        End Try

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        'Salida del Formulario...
        Me.Close()

    End Sub

    ''' <summary>
    ''' Field 2 of the event text labels and enables the partner group. The text is indexed at 2, so
    ''' every event entry needs at least three comma fields.
    ''' </summary>
    Private Sub cboxEventos_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboxEventos.SelectedIndexChanged

        'Asigno el tipo de evento..
        'Si hay nombre de proveedor solo este podrá cambiado..

        If Split(cboxEventos.Text, ",")(2) <> "" Then
            gboxDestino.Text = Split(cboxEventos.Text, ",")(2)
            gboxDestino.Enabled = True

        Else
            gboxDestino.Text = ""
            gboxDestino.Enabled = False
        End If

        ' Products picked for the previous event do not carry over to the new one.
        dgPrincipal.Rows.Clear()
        i = 0

    End Sub

    Private Sub dgPrincipal_RowsRemoved(sender As System.Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgPrincipal.RowsRemoved
        ' Keeps the counter in step with each removed row.
        i = i - 1
    End Sub

    Private Sub txtProducto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtProducto.KeyPress
        'Si Presiona enter..
        Try

            If e.KeyChar = Convert.ToChar(Keys.Enter) Then

                ' In VB an empty string equals Nothing, so an empty event code is caught here.
                If Split(cboxEventos.Text, ",")(0) = Nothing Then
                    MsgBox("Debe Seleccionar un Evento..!", MsgBoxStyle.Critical)
                    Return
                End If
                'Buscando por Código de barras..
                If IsNumeric(txtProducto.Text) Then
                    ' Only numeric text of exactly 13 characters filters by barcode. Numeric text
                    ' of any other length leaves the previous RowFilter as it was.
                    If txtProducto.Text.Count = 13 Then
                        mdPrincipal.dtProductosPublica.DefaultView.RowFilter = String.Format("codigo_barras like '%{0}%'", UCase(txtProducto.Text.Trim))
                    End If
                Else
                    ' Non-numeric text is matched anywhere in the upper-cased description.
                    mdPrincipal.dtProductosPublica.DefaultView.RowFilter = String.Format("descripcion Like '%{0}%'", fcnEscaparComillas(UCase(txtProducto.Text.Trim)))
                End If

                If My.Settings.SetUsaBaseDeDatos = "S" Then

                    Select Case Split(cboxEventos.Text, ",")(0)
                        'Si lo que esta validando es ABM de proveedor, cuando modifica o crear, solo le muestra..
                        Case "100", "101", "102", "103", "108", "109", "117", "118", "123", "124", "277"
                            ' Master-data events show the whole traceable product list and need no
                            ' stock.
                            frmProductos.dgPrincipal.DataSource = mdPrincipal.dtProductosPublica
                            'Si lo que esta validando es una Devolucion al proveedor o ingreso de prov..
                        Case "110", "112", "125", "126"
                            'Validar solo si existe el producto en stock para la seleccion del proveedor..
                            _sqlwhere = "where nom_largo like '%" & fcnEscaparComillas(UCase(txtProducto.Text.Trim())) & "%' and can_stock > 0 and vtmacomprobtrazabilidad.mar_anulado = 'N' and vtmacomprobtrazabilidad.gln_origen <> " & My.Settings.setGLNorigen
                            ' Returns and supplier intakes list lots with stock from non-cancelled
                            ' vouchers whose origin is not this site's GLN, so only goods received
                            ' from others appear.
                            frmProductos.dgPrincipal.DataSource = objComboBox.fcnDataTable("Select prmaeventosproducto.nro_sucursal, vtmacomprobtrazabilidad.nro_comprobante, vtmacomprobtrazabilidad.nro_remito, vtmacomprobtrazabilidad.fecha_hora, prmaeventosproducto.cod_alfabeta as codigo, prmaproducto.nom_largo descripcion, prmaeventosproducto.gtin, prmaeventosproducto.nro_serie as numeroserial, vtmacomprobtrazabilidad.gln_origen,prmalotes.can_stock, prmalotes.fec_vencimiento, prmalotes.cod_lote from vtmacomprobtrazabilidad inner join prmaeventosproducto  on (vtmacomprobtrazabilidad.id_comprobante = prmaeventosproducto.id_comprobante) inner join prmalotes on (prmaeventosproducto.nro_sucursal = prmalotes.nro_sucursal and prmaeventosproducto.cod_alfabeta = prmalotes.cod_alfabeta and prmaeventosproducto.nro_serie = prmalotes.nro_serie and prmaeventosproducto.gtin = prmalotes.gtin) inner join prmaproducto on (prmaproducto.cod_alfabeta = prmaeventosproducto.cod_alfabeta) " & _sqlwhere)
                            'Si lo que esta validando es venta..
                        Case Else
                            ' Other events search by barcode when the text has 13 characters and
                            ' by description otherwise.
                            If txtProducto.Text.Length = 13 Then
                                If dgPrincipal.RowCount() > 1 Then
                                    ' Once the grid holds more than one row, the search is
                                    ' narrowed to the exact partner GLN and the current invoice
                                    ' number. Before that, a partial GLN match is used.
                                    _sqlwhere = "where cod_barraspri like '%" & fcnEscaparComillas(UCase(txtProducto.Text.Trim())) & "%' and can_stock > 0  and vtmacomprobtrazabilidad.mar_anulado = 'N' and vtmacomprobtrazabilidad.gln_origen = '" & fcnEscaparComillas(txtGLNDestino.Text.Trim) & "' and vtmacomprobtrazabilidad.nro_comprobante = " & txtNroFactura.Value
                                Else
                                    _sqlwhere = "where cod_barraspri like '%" & fcnEscaparComillas(UCase(txtProducto.Text.Trim())) & "%' and can_stock > 0  and vtmacomprobtrazabilidad.mar_anulado = 'N' and vtmacomprobtrazabilidad.gln_origen like '%" & fcnEscaparComillas(txtGLNDestino.Text.Trim) & "%'"
                                End If
                            Else
                                If dgPrincipal.RowCount() > 1 Then
                                    _sqlwhere = "where nom_largo like '%" & fcnEscaparComillas(UCase(txtProducto.Text.Trim())) & "%' and can_stock > 0 and vtmacomprobtrazabilidad.mar_anulado = 'N' and vtmacomprobtrazabilidad.gln_origen = '" & fcnEscaparComillas(txtGLNDestino.Text.Trim) & "' and vtmacomprobtrazabilidad.nro_comprobante = " & txtNroFactura.Value
                                Else
                                    _sqlwhere = "where nom_largo like '%" & fcnEscaparComillas(UCase(txtProducto.Text.Trim())) & "%' and can_stock > 0 and vtmacomprobtrazabilidad.mar_anulado = 'N' and vtmacomprobtrazabilidad.gln_origen like '%" & fcnEscaparComillas(txtGLNDestino.Text.Trim) & "%'"
                                End If
                            End If

                            ' Same column list as the return query, so frmProductos gets the same
                            ' layout in both cases.
                            frmProductos.dgPrincipal.DataSource = objComboBox.fcnDataTable("Select prmaeventosproducto.nro_sucursal, vtmacomprobtrazabilidad.nro_comprobante, vtmacomprobtrazabilidad.nro_remito, vtmacomprobtrazabilidad.fecha_hora, prmaeventosproducto.cod_alfabeta as codigo, prmaproducto.nom_largo descripcion, prmaeventosproducto.gtin, prmaeventosproducto.nro_serie as numeroserial, vtmacomprobtrazabilidad.gln_origen,prmalotes.can_stock, prmalotes.fec_vencimiento, prmalotes.cod_lote from vtmacomprobtrazabilidad inner join prmaeventosproducto on (vtmacomprobtrazabilidad.id_comprobante = prmaeventosproducto.id_comprobante) inner join prmalotes on (prmaeventosproducto.nro_sucursal = prmalotes.nro_sucursal and prmaeventosproducto.cod_alfabeta = prmalotes.cod_alfabeta and prmaeventosproducto.nro_serie = prmalotes.nro_serie and prmaeventosproducto.gtin = prmalotes.gtin) inner join prmaproducto on (prmaproducto.cod_alfabeta = prmaeventosproducto.cod_alfabeta) " & _sqlwhere)

                    End Select

                Else

                    ' CSV mode: with SetUsuarioCorrientes = "S", non-master events reload
                    ' productosconstock.csv on every search. Without it, the shared product list
                    ' is always used.
                    If My.Settings.SetUsuarioCorrientes = "S" Then

                        Dim pnEvento As String = Split(cboxEventos.Text, ",")(0)
                        Select Case pnEvento

                            Case "100", "101", "102", "103", "108", "109", "117", "118", "123", "124", "277" 'Validaciones de maestros= Proveedor, Producto, Medicos, etc..
                                frmProductos.dgPrincipal.DataSource = mdPrincipal.dtProductosPublica
                            Case Else
                                dtProductoConStock = objComboBox.fcnCargarProductosConStock(My.Settings.SetCarpetaAdicionales & "productosconstock.csv", frmPrincipal.tsbProgressBar)
                                frmProductos.dgPrincipal.DataSource = dtProductoConStock
                        End Select
                    Else
                        frmProductos.dgPrincipal.DataSource = mdPrincipal.dtProductosPublica
                    End If

                End If


                ' Sizes rows and columns to their content so long descriptions show in full.
                frmProductos.dgPrincipal.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                frmProductos.dgPrincipal.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

                ' Opens the default frmProductos instance without blocking, so the same instance
                ' is reused by later searches.
                frmProductos.Show()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try


    End Sub

    ''' <summary>
    ''' Scans dtProveedores for the row whose cod_proveedor matches the selected value as text, and
    ''' copies its GLN and CUIT into the partner boxes. If no row matches, the boxes keep their
    ''' previous values. The load handler calls this directly with Nothing arguments.
    ''' </summary>
    Private Sub cbxProveedores_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cbxProveedores.SelectedValueChanged
        'Botengo la digrafia del codigo de cliente cargado en el combox..

        If dtProveedores.Rows.Count > 0 Then
            For Each Fila As DataRow In dtProveedores.Rows

                If Fila("cod_proveedor").ToString = CStr(cbxProveedores.SelectedValue) Then
                    txtGLNDestino.Text = Fila("gln").ToString
                    txtCUITDestino.Text = Fila("nro_cuit").ToString
                    Exit For
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Empty handler; the GLN and CUIT are filled in SelectedValueChanged.
    ''' </summary>
    Private Sub cbxProveedores_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbxProveedores.SelectedIndexChanged
    End Sub
End Class
