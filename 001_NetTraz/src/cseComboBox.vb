' Fills WinForms ComboBox and ListView controls from Firebird queries, ODBC data sources, the
' registry list of DSNs and comma-separated text files, and builds DataTables from such files.
' Some Firebird loaders reuse the shared objConexion field, opening it on entry and closing it in
' Finally. The others create their own connection in a Using block from the same
' My.Settings.setConexionDAT string. The file readers call the inherited subCargarArchivo, then
' read and close the inherited fArchivoAleer reader, and failures reach the caller as a plain
' Exception carrying the original exception's full text.
Imports FirebirdSql.Data.FirebirdClient
Public Class cseComboBox
    Inherits NetTraz.cseArchivos

    Dim Conexion As New FirebirdSql.Data.FirebirdClient.FbConnection
    ''' <summary>
    ''' Each method that opens this connection closes it in Finally, so it stays closed between
    ''' calls, and two such calls must not run at the same time on one instance.
    ''' </summary>
    Public objConexion As New FbConnection(My.Settings.setConexionDAT)

#Region "Cargar Datos"

    ''' <summary>
    ''' Binds the first result table and uses its first column both as the shown text and as
    ''' SelectedValue. For example, "select nom_planos from osmaplanesos" shows the names and
    ''' returns them too, and any extra columns are ignored.
    ''' </summary>
    Public Sub pCargarComboBox(ByVal ComboBox As ComboBox, ByVal sql As String)

        Try
            objConexion.Open()

            Dim objComando As New FirebirdSql.Data.FirebirdClient.FbCommand(sql, objConexion)
            Dim objAdaptador As New FirebirdSql.Data.FirebirdClient.FbDataAdapter(objComando)
            Dim objDataSet As New DataSet

            objAdaptador.Fill(objDataSet)

            ComboBox.DataSource = objDataSet.Tables(0)
            ComboBox.DisplayMember = objDataSet.Tables(0).Columns(0).Caption.ToString
            ComboBox.ValueMember = objDataSet.Tables(0).Columns(0).Caption.ToString
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
            ' The state is checked because the failure may have come from Open itself, leaving
            ' nothing to close.
            If objConexion.State = ConnectionState.Open Then
                objConexion.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Appends one item per line without clearing the items already there, so loading twice lists
    ''' the file twice, and blank lines become blank items. A missing file raises an exception
    ''' rather than leaving the list empty.
    ''' </summary>
    Public Sub subCargarComboboxDesdeArchivo(ByVal _path_archivo As String, ByVal _nombre_archivo As String, ByVal ComboBox As ComboBox)

        Dim _linea As String = Nothing
        Dim Stream As IO.StreamReader = Nothing

        Try

            ' Path and name are joined with no separator, so _path_archivo must end in a
            ' backslash, as fcnDevolverCarpetaSeleccionada returns it.
            If System.IO.File.Exists(_path_archivo + _nombre_archivo) Then
                Dim _StreamLoad As New IO.StreamReader(_path_archivo + _nombre_archivo)
                Stream = _StreamLoad

                Do While Not Stream.EndOfStream
                    _linea = Stream.ReadLine
                    ComboBox.Items.Add(_linea)
                Loop
            Else
                Throw New System.Exception("El archivo de error no puede cargarse..")
            End If

        Catch ex As Exception
            If Stream IsNot Nothing Then Stream.Close()
            Throw New System.Exception(ex.ToString)
        Finally
            _linea = Nothing
            If Stream IsNot Nothing Then Stream.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Shows the second column and keeps the first as SelectedValue. For example, "select
    ''' cod_planos, nom_planos ..." shows the names and returns the codes, so the query must return
    ''' at least two columns or Columns(1) throws.
    ''' </summary>
    Public Sub pCargarComboBoxDos(ByVal ComboBox As ComboBox, ByVal sql As String)

        Try
            objConexion.Open()

            Dim objComando As New FirebirdSql.Data.FirebirdClient.FbCommand(sql, objConexion)
            Dim objAdaptador As New FirebirdSql.Data.FirebirdClient.FbDataAdapter(objComando)
            Dim objDataSet As New DataSet

            objAdaptador.Fill(objDataSet)

            ComboBox.DataSource = objDataSet.Tables(0)
            ComboBox.DisplayMember = objDataSet.Tables(0).Columns(1).Caption.ToString
            ComboBox.ValueMember = objDataSet.Tables(0).Columns(0).Caption.ToString
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
            If objConexion.State = ConnectionState.Open Then
                objConexion.Close()
            End If
        End Try

    End Sub

    Public Sub pCargar_lvGeneral(ByRef lvGeneral As ListView, ByVal _texto As String)

        Try
            Using _conexion As New FbConnection(My.Settings.setConexionDAT)
                _conexion.Open()

                Dim comando As New FbCommand

                ' The outer join lists only the plans with no osmalimites row, and DISTINCT drops
                ' the repeats; with osmalimites empty every matching plan is listed.
                Dim _sql As String = "Select distinct osmaplanesos.cod_planos, osmaplanesos.nom_planos " + _
                    "from osmaplanesos left join osmalimites on (osmaplanesos.cod_planos = osmalimites.cod_planos) " + _
                    "Where osmalimites.cod_planos is null and (osmaplanesos.cod_planos like @texto1 or " + _
                             "osmaplanesos.nom_planos like @texto2)"

                With comando
                    .CommandType = CommandType.Text
                    .CommandText = _sql
                    .Connection = _conexion
                    ' Both parameters get the same pattern with % on each side. So _texto "12"
                    ' becomes "%12%" and matches any code or name containing 12, while an empty
                    ' _texto gives "%%", which matches every non-null value.
                    .Parameters.AddWithValue("@texto1", "%" + _texto + "%")
                    .Parameters.AddWithValue("@texto2", "%" + _texto + "%")
                End With

                Dim _adapter As New FbDataAdapter
                Dim dataset As New DataSet
                _adapter.SelectCommand = comando
                _adapter.Fill(dataset, "osmaplanesos")

                With lvGeneral
                    .Items.Clear()
                    .Columns.Clear()
                    .View = View.Details
                    .GridLines = True
                    .FullRowSelect = True

                    Dim _ancho As Integer

                    ' The headers come from the query result: the first column (the code) is 100
                    ' pixels wide and every later one is 400.
                    For i = 0 To dataset.Tables("osmaplanesos").Columns.Count - 1

                        If i = 0 Then
                            _ancho = 100
                        Else
                            _ancho = 400
                        End If
                        .Columns.Add(dataset.Tables("osmaplanesos").Columns(i).Caption, _ancho)
                    Next

                End With

                'Cargo los items en el listview
                Dim _datatable As DataTable

                _datatable = dataset.Tables("osmaplanesos")

                For _row = 0 To _datatable.Rows.Count - 1
                    ' The first column becomes the item text and the rest become subitems, in the
                    ' same order as the headers built above. ToString turns DBNull into an empty
                    ' string.
                    Dim lvi As New ListViewItem(_datatable.Rows(_row).Item(0).ToString)

                    For _column = 1 To _datatable.Columns.Count - 1
                        lvi.SubItems.Add(_datatable.Rows(_row).Item(_column).ToString)
                    Next

                    lvGeneral.Items.Add(lvi)

                Next

            End Using

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try

    End Sub

#End Region

#Region "Cargar DNS"

    ''' <summary>
    ''' Appends the name of each machine-wide ODBC data source, since each value name under that key
    ''' is a DSN name. If any key in the chain is absent, OpenSubKey returns Nothing, the next call
    ''' throws, and the caller gets an exception.
    ''' </summary>
    Public Sub pCargarDSN(ByVal cbxCombo As ComboBox)

        Dim Registry As Microsoft.Win32.RegistryKey
        Dim _itemDSN As String

        Try

            Registry = (Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("ODBC").OpenSubKey("ODBC.INI").OpenSubKey("ODBC Data Sources"))

            For Each _itemDSN In Registry.GetValueNames()
                cbxCombo.Items.Add(_itemDSN)
            Next _itemDSN

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Queries through ODBC with the given DSN name and binds the result like pCargarComboBoxDos,
    ''' showing the second column and keeping the first as SelectedValue. Fill opens and closes
    ''' myODBCConnection itself.
    ''' </summary>
    Public Sub pCargarComboBoxDSN(ByVal ComboBox As ComboBox, ByVal sql As String, ByVal _dsn As String)

        Try

            Dim myODBCConnection As New Odbc.OdbcConnection("DSN=" + _dsn)

            objConexion.Open()

            Dim objComando As New System.Data.Odbc.OdbcCommand(sql, myODBCConnection)
            Dim objAdaptador As New System.Data.Odbc.OdbcDataAdapter(objComando)
            Dim objDataSet As New DataSet

            objAdaptador.Fill(objDataSet)

            ComboBox.DataSource = objDataSet.Tables(0)
            ComboBox.DisplayMember = objDataSet.Tables(0).Columns(1).Caption.ToString
            ComboBox.ValueMember = objDataSet.Tables(0).Columns(0).Caption.ToString
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
            If objConexion.State = ConnectionState.Open Then
                objConexion.Close()
            End If
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Builds one code, barcode and description row per line and advances the progress bar once per
    ''' line. Each line needs at least ten comma fields, since fields 0, 9 and 2 are used:
    ''' "A,B,C,D,E,F,G,H,I,J" gives A, J and C. A shorter line throws an index error, which ends the
    ''' load.
    ''' </summary>
    Public Function fcnCargarProductosEnLista(ByVal _archivo As String, ByVal _progressbar As ToolStripProgressBar) As DataTable

        subCargarArchivo(_archivo)

        Dim _cantidadleida As Long = 0
        Dim _renglon As Integer = 1
        Dim _linea As String = Nothing

        Dim oDatatable As New DataTable

        oDatatable.Columns.Add("codigo")
        oDatatable.Columns.Add("codigo_barras")
        oDatatable.Columns.Add("descripcion")

        _cantidadleida = 0

        _progressbar.Minimum = 0

        If System.IO.File.Exists(_archivo) Then

            ' The file is read once here only to count its lines for Maximum, and then read again
            ' through fArchivoAleer.
            _progressbar.Maximum = System.IO.File.ReadAllLines(_archivo).Length

        Else
            Throw New System.Exception("No se encontro el archivo: " + _archivo)
        End If

        Try
            Do While Not fArchivoAleer.EndOfStream

                _linea = fArchivoAleer.ReadLine

                ' The cap keeps Value from going past Maximum, which the bar rejects, for example
                ' when Value still holds a count from an earlier load.
                If _progressbar.Value < _progressbar.Maximum Then _progressbar.Value = _progressbar.Value + 1

                Dim fila As DataRow 'Declaramos la variable fila
                fila = oDatatable.NewRow 'Creamos una nueva fila
                ' Split breaks on every comma and ignores quoting, so a description that contains
                ' a comma shifts every later field.
                fila("codigo") = Split(_linea, ",")(0)
                fila("codigo_barras") = Split(_linea, ",")(9)
                fila("descripcion") = Split(_linea, ",")(2)
                oDatatable.Rows.Add(fila) 'Ingresamos la nueva fila
                ' The rows are marked Unchanged, so the returned table has no pending additions.
                oDatatable.AcceptChanges()
            Loop

            Return oDatatable

        Catch ex As Exception
            Throw New System.Exception(ex.ToString)
        Finally
            fArchivoAleer.Close()
        End Try

    End Function

    ''' <summary>
    ''' Follows the same flow as fcnCargarProductosEnLista, but maps fields 0 to 10 of each line, in
    ''' order, onto the eleven columns. Every line therefore needs at least eleven fields, and any
    ''' beyond that are ignored. All values are kept as text.
    ''' </summary>
    Public Function fcnCargarProductosConStock(ByVal _archivo As String, ByVal _progressbar As ToolStripProgressBar) As DataTable

        subCargarArchivo(_archivo)

        Dim _cantidadleida As Long = 0
        Dim _renglon As Integer = 1
        Dim _linea As String = Nothing

        Dim oDatatable As New DataTable

        oDatatable.Columns.Add("nro_comprobante")
        oDatatable.Columns.Add("nro_remito")
        oDatatable.Columns.Add("fecha_hora")
        oDatatable.Columns.Add("codigo")
        oDatatable.Columns.Add("descripcion")
        oDatatable.Columns.Add("gtin")
        oDatatable.Columns.Add("numeroserial")
        oDatatable.Columns.Add("gln_origen")
        oDatatable.Columns.Add("can_stock")
        oDatatable.Columns.Add("fec_vencimiento")
        oDatatable.Columns.Add("cod_lote")

        _cantidadleida = 0

        _progressbar.Minimum = 0

        If System.IO.File.Exists(_archivo) Then

            _progressbar.Maximum = System.IO.File.ReadAllLines(_archivo).Length

        Else
            Throw New System.Exception("No se encontro el archivo: " + _archivo)
        End If

        Try
            Do While Not fArchivoAleer.EndOfStream

                _linea = fArchivoAleer.ReadLine

                If _progressbar.Value < _progressbar.Maximum Then _progressbar.Value = _progressbar.Value + 1

                Dim fila As DataRow 'Declaramos la variable fila
                fila = oDatatable.NewRow 'Creamos una nueva fila
                fila("nro_comprobante") = Split(_linea, ",")(0)
                fila("nro_remito") = Split(_linea, ",")(1)
                fila("fecha_hora") = Split(_linea, ",")(2)
                fila("codigo") = Split(_linea, ",")(3)
                fila("descripcion") = Split(_linea, ",")(4)
                fila("gtin") = Split(_linea, ",")(5)
                fila("numeroserial") = Split(_linea, ",")(6)
                fila("gln_origen") = Split(_linea, ",")(7)
                fila("can_stock") = Split(_linea, ",")(8)
                fila("fec_vencimiento") = Split(_linea, ",")(9)
                fila("cod_lote") = Split(_linea, ",")(10)
                oDatatable.Rows.Add(fila) 'Ingresamos la nueva fila
                oDatatable.AcceptChanges()
            Loop

            Return oDatatable

        Catch ex As Exception
            Throw New System.Exception(ex.ToString)
        Finally
            fArchivoAleer.Close()
        End Try

    End Function

    ''' <summary>
    ''' Loads suppliers from a comma file or from a Firebird query, then binds the combo box to show
    ''' des_proveedor and return cod_proveedor. In the file, fields 0 to 3 are code, name, CUIT and
    ''' GLN. A query must return columns with exactly those two names, because a missing name makes
    ''' Columns return Nothing and the binding throws.
    ''' </summary>
    Public Function fcnCargarProveedores(ByVal _desdearchivo As Boolean, ByVal _combobox As ComboBox, Optional ByVal _archivo As String = Nothing, Optional ByVal _sql As String = Nothing) As DataTable

        Dim _linea As String = Nothing

        Dim _datatable As New DataTable

        Try
            If _desdearchivo Then

                _datatable.Columns.Add("cod_proveedor")
                _datatable.Columns.Add("des_proveedor")
                _datatable.Columns.Add("nro_cuit")
                _datatable.Columns.Add("gln")

                subCargarArchivo(_archivo)

                Do While Not fArchivoAleer.EndOfStream

                    _linea = fArchivoAleer.ReadLine

                    Dim fila As DataRow 'Declaramos la variable fila
                    fila = _datatable.NewRow 'Creamos una nueva fila
                    fila("cod_proveedor") = Split(_linea, ",")(0)
                    fila("des_proveedor") = Split(_linea, ",")(1)
                    fila("nro_cuit") = Split(_linea, ",")(2)
                    fila("gln") = Split(_linea, ",")(3)

                    _datatable.Rows.Add(fila) 'Ingresamos la nueva fila
                    _datatable.AcceptChanges()
                Loop

            Else

                Using _conexion As New FbConnection(My.Settings.setConexionDAT)
                    _conexion.Open()

                    Dim _adapter As New FbDataAdapter(_sql, _conexion)
                    _datatable.Clear()
                    _adapter.Fill(_datatable)
                End Using

            End If

            _combobox.DataSource = _datatable
            _combobox.DisplayMember = _datatable.Columns("des_proveedor").ToString
            _combobox.ValueMember = _datatable.Columns("cod_proveedor").ToString

            Return _datatable

        Catch ex As Exception
            Throw New System.Exception(ex.ToString)
        Finally
            ' Only the file branch called subCargarArchivo, so only that branch closes the reader.
            If _desdearchivo Then fArchivoAleer.Close()
        End Try


    End Function

    ''' <summary>
    ''' Return inside Using still disposes the connection. The filled DataTable keeps its rows
    ''' without it.
    ''' </summary>
    Public Function fcnDataTable(ByVal _sql As String) As DataTable

        Dim _datatable As New DataTable
        Try
            Using _conexion As New FbConnection(My.Settings.setConexionDAT)
                _conexion.Open()

                Dim _adapter As New FbDataAdapter(_sql, _conexion)
                _datatable.Clear()
                _adapter.Fill(_datatable)

                Return _datatable

            End Using

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try

    End Function


End Class
