' Records drug traceability vouchers and their serialized product units in a Firebird database,
' keeps per-lot stock counts in step, and reads those records back. Three write paths share the
' objConexion field and build one command per call: a sales import from a comma-separated file, an
' event booking from a grid of units, and the cancellation of a voucher. Each write opens the
' connection, runs all its statements in one transaction and closes the connection in Finally. The
' header id taken from the GEN_VTMACOMPROBEMITIDO generator ties a header row in
' vtmacomprobtrazabilidad to its rows in prmaeventosproducto, and fcnBuscarEventosDetalle later
' fetches lines by that id for a header found by fcnBuscarEventos. fcnBuscarSucursal supplies the
' branch number that keys the rows and stock updates.
Imports System.data
Imports FirebirdSql.Data.FirebirdClient
Public Class cseSQL
    Inherits cseArchivos
    Dim Conexion As New FirebirdSql.Data.FirebirdClient.FbConnection
    Private objFunciones As New cseFunciones
    ''' <summary>
    ''' Shared by the three write methods: each opens it, begins its transaction on it and closes it
    ''' in Finally, so one write must finish before another on the same instance can open it again.
    ''' </summary>
    Private objConexion As New FirebirdSql.Data.FirebirdClient.FbConnection(My.Settings.setConexionDAT)

    ''' <summary>
    ''' Imports one sale file, where the first line is the voucher header and each later line is one
    ''' serialized unit sold. It rejects the header if the branch already has a voucher of the same
    ''' type and number. Otherwise it writes the header row and adds the buyer to MKMACLIENTE when
    ''' no client has that document. Then, for each unit, it writes a product line and takes one off
    ''' that lot's stock, all in one transaction that is committed only after the last line.
    ''' </summary>
    Public Function insSQLEventosProductosVentas(ByVal _nombre_archivo As String, _
                                      ByVal _nro_transaccion As Long, _
                                      ByVal lvEstado As ListView) As Boolean
        Dim _objConexiones As New cseConexionesDB
        Dim _objTransaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing
        Dim _objComando As New FirebirdSql.Data.FirebirdClient.FbCommand
        _objComando.Connection = objConexion
        _objComando.CommandType = CommandType.Text
        Dim nro_sucursal As Integer
        ' i counts the lines read and starts at 1, so the first pass takes the header branch and
        ' every later pass takes the unit branch.
        Dim i As Integer = 1
        ' Holds the header id drawn on the header line; every unit line after it reuses this id as
        ' id_comprobante.
        Dim evento As Long
        Dim tipo As String = Nothing
        Dim line As String = Nothing
        Dim mod_bd_client As Integer = 0
        ' Read through its own connection before objConexion is opened.
        nro_sucursal = fcnBuscarSucursal()

        Dim log As New cseLog
        Try
            Dim consulta As String
            objConexion.Open()
            _objTransaccion = objConexion.BeginTransaction()
            _objComando.Connection = objConexion
            _objComando.Transaction = _objTransaccion
            ' Opens the file into the inherited reader fArchivoAleer, which the loop reads line by
            ' line and Finally closes.
            subCargarArchivo(_nombre_archivo)
            Do While Not fArchivoAleer.EndOfStream
                If i = 1 Then
                    line = fArchivoAleer.ReadLine()
                    ' Header fields are comma separated: 0 date and time, 1 voucher type, 2
                    ' voucher number, 3 delivery note, 6 surname, 7 first names, 8 phones, 9 sex,
                    ' 10 document type letter, 11 document number, 12 address, 13 dto, 14
                    ' locality. Split runs on the raw line, so a comma inside any field shifts
                    ' every later index.
                    _objComando.CommandText = "SELECT COUNT (NRO_COMPROBANTE) FROM VTMACOMPROBTRAZABILIDAD WHERE NRO_SUCURSAL = " & nro_sucursal & " AND TIP_COMPROBANTE = @tip_comprobante AND NRO_COMPROBANTE = @nro_comprobante"
                    _objComando.Parameters.Clear()
                    _objComando.Parameters.Add("@tip_comprobante", Split(line, ",")(1).Trim)
                    _objComando.Parameters.Add("@nro_comprobante", Split(line, ",")(2).Trim)
                    ' A match throws a bare Exception, which the second Catch wraps with the Error
                    ' inesperado prefix; nothing has been written at this point.
                    If CInt(_objComando.ExecuteScalar) > 0 Then
                        log.fcnMostrarEstado(lvEstado, "Comprobante duplicado.", 1)
                        Throw New Exception
                    End If
                    _objComando.Parameters.Clear()
                    ' Gen_ID adds 1 to the generator and returns the new value, so 500 becomes
                    ' 501, which is this header's id. Firebird does not roll generators back, so
                    ' an import that fails later still uses up the number.
                    _objComando.CommandText = "Select Gen_ID(GEN_VTMACOMPROBEMITIDO,1) from rdb$database"
                    evento = _objComando.ExecuteScalar
                    ' Maps the document type letter in field 10: L gives LC, C gives CI, and U,
                    ' any other letter or an empty field gives U. The same code goes into
                    ' tipo_documento and is the key for the client lookup below.
                    Select Case Split(line, ",")(10).Trim
                        Case "U"
                            tipo = "U"
                        Case "L"
                            tipo = "LC"
                        Case "C"
                            tipo = "CI"
                        Case Else
                            tipo = "U"
                    End Select

                    'Tabla de comprob trazabilidad
                    consulta = "INSERT INTO vtmacomprobtrazabilidad ( "
                    consulta &= "nro_sucursal, "
                    consulta &= "tip_comprobante, "
                    consulta &= "nro_comprobante, "
                    consulta &= "nro_remito, "
                    consulta &= "nro_transaccion, "
                    consulta &= "apellido, "
                    consulta &= "nombres, "
                    consulta &= "telefonos, "
                    consulta &= "sexo, "
                    consulta &= "tipo_documento, "
                    consulta &= "nro_documento, "
                    consulta &= "direccion, "
                    consulta &= "dto, "
                    consulta &= "localidad, "
                    consulta &= "fecha_hora, "
                    consulta &= "gln_origen, "
                    consulta &= "cuit_origen, "
                    consulta &= "id_evento, "
                    consulta &= "id_comprobante) "
                    consulta &= "VALUES ("
                    ' Branch, transaction number, document type, event id and header id are
                    ' written into the statement text, while the other values go in as parameters;
                    ' nro_transaccion is quoted as a string literal.
                    consulta &= nro_sucursal & "," & vbCrLf
                    consulta &= "@tip_comprobante," & vbCrLf
                    consulta &= "@nro_comprobante," & vbCrLf
                    consulta &= "@nro_remito," & vbCrLf
                    consulta &= "'" & _nro_transaccion & "'," & vbCrLf
                    consulta &= "@apellido," & vbCrLf
                    consulta &= "@nombres," & vbCrLf
                    consulta &= "@telefonos," & vbCrLf
                    consulta &= "@sexo," & vbCrLf
                    consulta &= "'" & tipo & "'," & vbCrLf
                    consulta &= "@nro_documento," & vbCrLf
                    consulta &= "@direccion," & vbCrLf
                    consulta &= "@dto," & vbCrLf
                    consulta &= "@localidad," & vbCrLf
                    consulta &= "@fecha_hora," & vbCrLf
                    consulta &= "@gln_origen," & vbCrLf
                    consulta &= "@cuit_origen," & vbCrLf
                    ' id_evento is the fixed text 111 for sale headers and for each of their unit
                    ' lines further down.
                    consulta &= "'111', " & vbCrLf
                    consulta &= evento & " ) " & vbCrLf
                    _objComando.CommandText = consulta
                    _objComando.Parameters.Clear()
                    _objComando.Parameters.Add("@tip_comprobante", fcnValorNull(Split(line, ",")(1).Trim))
                    _objComando.Parameters.Add("@nro_comprobante", objFunciones.fcnDevolverCero(Split(line, ",")(2)))
                    _objComando.Parameters.Add("@nro_remito", objFunciones.fcnDevolverCero(Split(line, ",")(3)))
                    ' Dots are stripped and the result is cut to 40 characters, so J.R. becomes
                    ' JR. Surname and first names are not trimmed, unlike most other fields.
                    _objComando.Parameters.Add("@apellido", fcnValorNull(Mid(Replace(Split(line, ",")(6), ".", ""), 1, 40)))
                    _objComando.Parameters.Add("@nombres", fcnValorNull(Mid(Replace(Split(line, ",")(7), ".", ""), 1, 40)))
                    _objComando.Parameters.Add("@telefonos", fcnValorNull(Split(line, ",")(8).Trim))
                    _objComando.Parameters.Add("@sexo", fcnValorNull(Split(line, ",")(9).Trim))
                    _objComando.Parameters.Add("@nro_documento", fcnValorNull(Split(line, ",")(11).Trim))
                    _objComando.Parameters.Add("@direccion", fcnValorNull(Split(line, ",")(12).Trim))
                    _objComando.Parameters.Add("@dto", fcnValorNull(Split(line, ",")(13).Trim))
                    _objComando.Parameters.Add("@localidad", fcnValorNull(Split(line, ",")(14).Trim))
                    ' The first ten characters of field 0 are read as a date in the current
                    ' culture and rewritten as yyyy-MM-dd, and the last five are appended as the
                    ' time. The field must therefore start with the date and end with an hh:mm
                    ' time.
                    _objComando.Parameters.Add("@fecha_hora", Format(CDate(Mid(Split(line, ",")(0), 1, 10)), "yyyy-MM-dd") & " " & Right(Split(line, ",")(0), 5))
                    ' The origin GLN and CUIT come from application settings, not from the file.
                    _objComando.Parameters.Add("@gln_origen", fcnValorNull(My.Settings.setGLNorigen))
                    _objComando.Parameters.Add("@cuit_origen", fcnValorNull(My.Settings.setCUITorigen))
                    _objComando.ExecuteNonQuery()
                    ' Looks the buyer up by document type and number; an existing client is left
                    ' untouched.
                    _objComando.CommandText = "Select count(cod_cliente) from MKMACLIENTE where cod_tipdoc = @cod_tipdoc and nro_doc = @nro_doc"
                    _objComando.Parameters.Clear()
                    _objComando.Parameters.Add("@cod_tipdoc", tipo)
                    _objComando.Parameters.Add("@nro_doc", fcnValorNull(Split(line, ",")(11).Trim))
                    If CInt(_objComando.ExecuteScalar) > 0 Then

                    Else
                        _objComando.Parameters.Clear()
                        ' The new client code is the highest existing code plus one, ignoring
                        ' 999999. With 41 as the top code the buyer gets 42, and with no other
                        ' clients MAX yields NULL and the buyer gets 1.
                        _objComando.CommandText = "select max(cod_cliente) from MKMACLIENTE where cod_cliente <> '999999'"
                        If _objComando.ExecuteScalar Is DBNull.Value Then
                            mod_bd_client = 1
                        Else
                            mod_bd_client = CInt(_objComando.ExecuteScalar) + 1
                        End If
                        'Tabla de clientes
                        consulta = "INSERT INTO mkmacliente ("
                        consulta &= "cod_cliente, "
                        consulta &= "nom_cliente, "
                        consulta &= "cod_tipdoc, "
                        consulta &= "nro_doc, "
                        consulta &= "des_direccion, "
                        consulta &= "des_localidad, "
                        consulta &= "des_telefono, "
                        consulta &= "mar_sexo) "
                        consulta &= "VALUES("
                        consulta &= mod_bd_client & "," & vbCrLf
                        consulta &= "@nom_cliente," & vbCrLf
                        consulta &= "'" & tipo & "'," & vbCrLf
                        consulta &= "@nro_doc," & vbCrLf
                        consulta &= "@des_direccion," & vbCrLf
                        consulta &= "@des_localidad," & vbCrLf
                        consulta &= "@des_telefono," & vbCrLf
                        consulta &= "@mar_sexo)" & vbCrLf
                        _objComando.CommandText = consulta
                        _objComando.Parameters.Clear()
                        ' The client name joins surname and first names with a space, drops dots
                        ' and keeps 40 characters, the same cut used for the header's name
                        ' columns.
                        _objComando.Parameters.Add("@nom_cliente", fcnValorNull(Mid(Replace(Split(line, ",")(6) & " " & Split(line, ",")(7), ".", ""), 1, 40)))
                        _objComando.Parameters.Add("@nro_doc", fcnValorNull(Split(line, ",")(11).Trim))
                        _objComando.Parameters.Add("@des_direccion", fcnValorNull(Split(line, ",")(12).Trim))
                        _objComando.Parameters.Add("@des_localidad", fcnValorNull(Split(line, ",")(14).Trim))
                        _objComando.Parameters.Add("@des_telefono", fcnValorNull(Split(line, ",")(8).Trim))
                        _objComando.Parameters.Add("@mar_sexo", fcnValorNull(Split(line, ",")(9).Trim))
                        _objComando.ExecuteNonQuery()
                    End If
                Else
                    ' On unit lines, field 0 feeds cod_alfabeta, field 1 feeds nro_serie and field
                    ' 3 feeds gtin; the argument order in the call below maps them onto the three
                    ' lot parameters.
                    line = fArchivoAleer.ReadLine()
                    'Tabla de Lineas de eventos
                    consulta = "INSERT INTO prmaeventosproducto ("
                    consulta &= "nro_sucursal, "
                    consulta &= "cod_alfabeta, "
                    consulta &= "gtin, "
                    consulta &= "nro_serie, "
                    consulta &= "id_evento, "
                    consulta &= "nro_transaccion, "
                    consulta &= "id_comprobante ) "
                    consulta &= "VALUES("
                    consulta &= nro_sucursal & "," & vbCrLf
                    consulta &= "@cod_alfabeta," & vbCrLf
                    consulta &= "@gtin," & vbCrLf
                    consulta &= "@nro_serie," & vbCrLf
                    consulta &= "'111'," & vbCrLf
                    consulta &= "'" & _nro_transaccion & "'," & vbCrLf
                    consulta &= evento & ")" & vbCrLf
                    _objComando.CommandText = consulta
                    subAgregarParametrosLote(_objComando, Split(line, ",")(0).Trim, Split(line, ",")(3).Trim, Split(line, ",")(1).Trim)
                    _objComando.ExecuteNonQuery()
                    'Tabla de Stock
                    consulta = "UPDATE prmalotes SET " & vbCrLf
                    consulta &= "can_stock =  can_stock - 1 " & vbCrLf
                    consulta &= "WHERE nro_sucursal = " & nro_sucursal & " and cod_alfabeta = @cod_alfabeta and gtin = @gtin and nro_serie = @nro_serie"
                    _objComando.CommandText = consulta
                    _objComando.ExecuteNonQuery()
                End If
                i = i + 1
            Loop
            ' Committed only once the file is exhausted; a file holding just a header still
            ' commits the header and client rows.
            _objTransaccion.Commit()
        Catch ex As FirebirdSql.Data.FirebirdClient.FbException
            ' Only a Firebird error rolls back here, once a transaction was begun; the message
            ' keeps the provider's full text.
            If _objTransaccion IsNot Nothing Then _objTransaccion.Rollback()
            Throw New Exception(ex.ToString())
        Catch ex As Exception
            Throw New Exception("Error inesperado: " & ex.ToString)
        Finally
            ' Closing here also frees objConexion for the next write call on this instance.
            objConexion.Close()
            fArchivoAleer.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the branch number of a row marked both active and installed, and with several such
    ''' rows, the first one the server returns. With no such row, ExecuteScalar yields Nothing and
    ''' CInt turns it into 0. It uses its own connection, so it works while objConexion is closed.
    ''' </summary>
    Public Function fcnBuscarSucursal() As Integer
        Dim _objConexiones As New FirebirdSql.Data.FirebirdClient.FbConnection(My.Settings.setConexionDAT)
        Dim _objComando As New FirebirdSql.Data.FirebirdClient.FbCommand
        _objComando.Connection = _objConexiones
        _objComando.CommandType = CommandType.Text
        _objComando.CommandText = "SELECT nro_sucursal FROM sumasucursal where mar_activa = 'S' and mar_instalacion = 'S'"
        Try
            _objConexiones.Open()
            Return CInt(_objComando.ExecuteScalar())
        Catch ex As FirebirdSql.Data.FirebirdClient.FbException
            Throw New Exception(ex.ToString)
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
            _objConexiones.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns DBNull when cseFunciones.fcnDevolverNull gives text that reads NULL once trimmed and
    ''' uppercased; otherwise it returns the input unchanged and untrimmed. The result feeds command
    ''' parameters, so such values are stored as database NULL.
    ''' </summary>
    Private Function fcnValorNull(ByVal valor As String) As Object
        If objFunciones.fcnDevolverNull(valor).ToString.Trim.ToUpper = "NULL" Then
            Return DBNull.Value
        End If
        Return valor
    End Function
    Private Sub subAgregarParametrosLote(ByVal _objComando As FirebirdSql.Data.FirebirdClient.FbCommand, ByVal cod_alfabeta As String, _
                                         ByVal gtin As String, ByVal nro_serie As String)
        _objComando.Parameters.Clear()
        _objComando.Parameters.Add("@cod_alfabeta", cod_alfabeta)
        _objComando.Parameters.Add("@gtin", gtin)
        _objComando.Parameters.Add("@nro_serie", nro_serie)
    End Sub
    ''' <summary>
    ''' Books one traceability event for the units listed in dgPrincipal, or only for _fila when
    ''' given. It writes a header row with origin and destination, then for each unit a product line
    ''' plus a change of _accion_evento to its lot's stock. A lot row that does not exist yet is
    ''' created with can_stock set to that value, so -1 creates a row holding -1. Everything runs in
    ''' one transaction on objConexion.
    ''' </summary>
    Public Function insSQLEventosProductos(ByVal gln_origen As String, _
                                         ByVal cuit_origen As String, _
                                         ByVal gln_destino As String, _
                                         ByVal cuit_destino As String, _
                                         ByVal nro_factura As String, _
                                         ByVal nro_remito As String, _
                                         ByVal f_evento As String, _
                                         ByVal h_evento As String, _
                                         ByVal id_evento As String, _
                                         ByVal nro_transaccion As Long, _
                                         ByVal dgPrincipal As DataGridView, _
                                         ByVal lvEstado As ListView, _
                                         ByVal _accion_evento As Integer, _
                                         Optional ByVal _fila As DataGridViewRow = Nothing) As Boolean
        Dim _objConexiones As New cseConexionesDB
        Dim _objTransaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing
        Dim _objComando As New FirebirdSql.Data.FirebirdClient.FbCommand
        _objComando.Connection = objConexion
        _objComando.CommandType = CommandType.Text
        Dim nro_sucursal As Integer = fcnBuscarSucursal()
        Dim i As Integer = 1
        Dim evento As Long
        Dim line As String = Nothing
        Dim tipo As String = Nothing
        Try
            objConexion.Open()

            _objTransaccion = objConexion.BeginTransaction()
            _objComando.Connection = objConexion
            _objComando.Transaction = _objTransaccion

            ' The new generator value is this event's header id and is stamped as id_comprobante
            ' on every product line below.
            _objComando.CommandText = "Select Gen_ID(GEN_VTMACOMPROBEMITIDO,1) from rdb$database"
            evento = _objComando.ExecuteScalar

            'Tabla de comprob trazabilidad
            Dim consulta As String = "INSERT INTO vtmacomprobtrazabilidad ( "
            consulta &= "nro_sucursal, "
            consulta &= "tip_comprobante, "
            consulta &= "nro_comprobante, "
            consulta &= "nro_remito, "
            consulta &= "nro_transaccion, "
            consulta &= "fecha_hora, "
            consulta &= "id_evento, "
            consulta &= "gln_origen, "
            consulta &= "cuit_origen, "
            consulta &= "gln_destino, "
            consulta &= "cuit_destino, "
            consulta &= "id_comprobante ) "
            consulta &= "VALUES ( "
            consulta &= nro_sucursal & "," & vbCrLf
            ' tip_comprobante is not a parameter: the helper's result is spliced into the
            ' statement text. fcnBuscarEventos tells event headers from sale headers by whether
            ' this column is NULL.
            consulta &= objFunciones.fcnDevolverNull("") & "," & vbCrLf
            consulta &= "@nro_comprobante," & vbCrLf
            consulta &= "@nro_remito," & vbCrLf
            consulta &= "'" & nro_transaccion & "'," & vbCrLf
            consulta &= "@fecha_hora," & vbCrLf
            consulta &= "@id_evento," & vbCrLf
            consulta &= "@gln_origen," & vbCrLf
            consulta &= "@cuit_origen," & vbCrLf
            consulta &= "@gln_destino," & vbCrLf
            consulta &= "@cuit_destino," & vbCrLf
            consulta &= evento & " ) " & vbCrLf
            _objComando.CommandText = consulta
            _objComando.Parameters.Clear()
            _objComando.Parameters.Add("@nro_comprobante", objFunciones.fcnDevolverCero(nro_factura))
            _objComando.Parameters.Add("@nro_remito", objFunciones.fcnDevolverCero(nro_remito))
            ' f_evento is parsed by CDate in the current culture and rewritten as yyyy-MM-dd, and
            ' h_evento is appended exactly as given.
            _objComando.Parameters.Add("@fecha_hora", Format(CDate(f_evento), "yyyy-MM-dd") & " " & h_evento)
            _objComando.Parameters.Add("@id_evento", id_evento)
            _objComando.Parameters.Add("@gln_origen", fcnValorNull(gln_origen))
            _objComando.Parameters.Add("@cuit_origen", fcnValorNull(cuit_origen))
            _objComando.Parameters.Add("@gln_destino", fcnValorNull(gln_destino))
            _objComando.Parameters.Add("@cuit_destino", fcnValorNull(cuit_destino))
            _objComando.ExecuteNonQuery()
            With dgPrincipal
                ' i is reused as the row index. Rows are compared with _fila by reference, so
                ' _fila has to be a row object of dgPrincipal itself.
                For i = 0 To .RowCount - 1
                    ' With a row given, only that row's unit is booked.
                    If _fila IsNot Nothing AndAlso .Rows(i) IsNot _fila Then Continue For
                    'Tabla de Lineas de eventos
                    consulta = "INSERT INTO prmaeventosproducto ( "
                    consulta &= "nro_sucursal, "
                    consulta &= "cod_alfabeta, "
                    consulta &= "gtin, "
                    consulta &= "nro_serie, "
                    consulta &= "id_evento, "
                    consulta &= "nro_transaccion, "
                    consulta &= "id_comprobante ) "
                    consulta &= "VALUES("
                    consulta &= nro_sucursal & "," & vbCrLf
                    consulta &= "@cod_alfabeta," & vbCrLf
                    consulta &= "@gtin," & vbCrLf
                    consulta &= "@nro_serie," & vbCrLf
                    consulta &= "@id_evento," & vbCrLf
                    consulta &= "'" & nro_transaccion & "'," & vbCrLf
                    consulta &= evento & ")" & vbCrLf
                    _objComando.CommandText = consulta
                    ' Rows(i).Cells finds the column whatever the case of its name, which the grids that
                    ' reach here spell differently; Mono's Item(name, row) only finds an exact match.
                    subAgregarParametrosLote(_objComando, .Rows(i).Cells("cod_alfabeta").Value.ToString, .Rows(i).Cells("gtin").Value.ToString, .Rows(i).Cells("NumeroSerial").Value.ToString)
                    ' Added after subAgregarParametrosLote, because its Clear would otherwise drop
                    ' it.
                    _objComando.Parameters.Add("@id_evento", id_evento)
                    _objComando.ExecuteNonQuery()
                    'Tabla de Stock
                    _objComando.CommandText = "SELECT COUNT (cod_alfabeta) FROM prmalotes  WHERE nro_sucursal = " & nro_sucursal & " and cod_alfabeta = @cod_alfabeta and gtin = @gtin and nro_serie = @nro_serie"
                    subAgregarParametrosLote(_objComando, .Rows(i).Cells("cod_alfabeta").Value.ToString, .Rows(i).Cells("gtin").Value.ToString, .Rows(i).Cells("NumeroSerial").Value.ToString)
                    If CInt(_objComando.ExecuteScalar) > 0 Then
                        'Stock existe, hay q actualizar
                        consulta = "UPDATE prmalotes SET " & vbCrLf
                        ' _accion_evento is written into the statement text, so a lot with
                        ' can_stock 5 and an event of -1 ends at 4.
                        consulta &= "can_stock =  can_stock + " & _accion_evento & vbCrLf
                        consulta &= "WHERE nro_sucursal = " & nro_sucursal & " and cod_alfabeta = @cod_alfabeta and gtin = @gtin and nro_serie = @nro_serie"
                        _objComando.CommandText = consulta
                        _objComando.ExecuteNonQuery()
                    Else
                        'Stock noexiste hay q insertar
                        subAgregarParametrosLote(_objComando, .Rows(i).Cells("cod_alfabeta").Value.ToString, .Rows(i).Cells("gtin").Value.ToString, .Rows(i).Cells("NumeroSerial").Value.ToString)
                        consulta = "INSERT INTO prmalotes ( "
                        consulta &= "nro_sucursal, "
                        consulta &= "cod_alfabeta, "
                        consulta &= "cod_lote, "
                        consulta &= "fec_vencimiento, "
                        consulta &= "gtin, "
                        consulta &= "nro_serie, "
                        consulta &= "can_stock ) "
                        consulta &= "VALUES("
                        consulta &= nro_sucursal & "," & vbCrLf
                        consulta &= "@cod_alfabeta," & vbCrLf
                        ' Lot and expiry go in as literal NULL when the cell holds Nothing, and as
                        ' parameters otherwise; the expiry text is parsed by CDate and rewritten
                        ' as yyyy-MM-dd.
                        If .Rows(i).Cells("lote").Value Is Nothing Then
                            consulta &= "NULL," & vbCrLf
                        Else
                            consulta &= "@cod_lote," & vbCrLf
                            _objComando.Parameters.Add("@cod_lote", .Rows(i).Cells("lote").Value.ToString)
                        End If
                        If .Rows(i).Cells("fechavencimiento").Value Is Nothing Then
                            consulta &= "NULL," & vbCrLf
                        Else
                            consulta &= "@fec_vencimiento," & vbCrLf
                            _objComando.Parameters.Add("@fec_vencimiento", Format(CDate(.Rows(i).Cells("fechavencimiento").Value.ToString), "yyyy-MM-dd"))
                        End If

                        consulta &= "@gtin," & vbCrLf
                        consulta &= "@nro_serie," & vbCrLf
                        ' A newly created lot starts with the event quantity as its stock.
                        consulta &= _accion_evento & ")" & vbCrLf
                        _objComando.CommandText = consulta
                        _objComando.ExecuteNonQuery()
                    End If
                Next
            End With
            _objTransaccion.Commit()
        Catch ex As FirebirdSql.Data.FirebirdClient.FbException
            If _objTransaccion IsNot Nothing Then _objTransaccion.Rollback()
            Throw New Exception(ex.ToString())
        Catch ex As Exception
            Throw New Exception("Error inesperado: " & ex.ToString)
        Finally
            objConexion.Close()
        End Try
    End Function

    ''' <summary>
    ''' Lists non-cancelled headers whose FECHA_HORA lies in the range, in one of two modes. With
    ''' _buscoventas true it returns sale headers (tip_comprobante set) whose type and number
    ''' contain the given texts, so empty texts let every such sale through. Otherwise it returns
    ''' event headers (tip_comprobante NULL) whose origin or destination GLN matches _gln. Each call
    ''' fills a new DataTable.
    ''' </summary>
    Public Function fcnBuscarEventos(ByVal _gln As String, _
                                     ByVal _fecha_desde As Date, _
                                     ByVal _fecha_hasta As Date, _
                                     ByVal _listEstado As ListView, _
                                     ByVal _buscoventas As Boolean, _
                                     ByVal _tipocomprobante As String, _
                                     ByVal _nrocomprobante As String) As DataTable

        ' The range runs from midnight on the first day to 23:59:59 on the last, so both whole
        ' days are inside it.
        Dim desde As String = _fecha_desde.ToString("yyyy-MM-dd 00:00:00")
        Dim hasta As String = _fecha_hasta.ToString("yyyy-MM-dd 23:59:59")
        Dim tblEventos As New DataTable

        ' The Using block closes the connection even when Fill throws, and the table is returned
        ' from inside it.
        Using _Conexion As New FirebirdSql.Data.FirebirdClient.FbConnection(My.Settings.setConexionDAT)
            _Conexion.Open()
            ' Query Ventas
            If _buscoventas Then
                ' Single quotes in the search texts are doubled before splicing so they stay
                ' inside the SQL string literals, and each text is wrapped in % for a contains
                ' match.
                Dim adapterVentas As New FirebirdSql.Data.FirebirdClient.FbDataAdapter( _
                    " SELECT  " & _
                    "VTMACOMPROBTRAZABILIDAD.NRO_SUCURSAL, " & _
                    " VTMACOMPROBTRAZABILIDAD.TIP_COMPROBANTE, " & _
                    " VTMACOMPROBTRAZABILIDAD.NRO_COMPROBANTE, " & _
                    " VTMACOMPROBTRAZABILIDAD.NRO_REMITO, " & _
                    " VTMACOMPROBTRAZABILIDAD.NRO_TRANSACCION, " & _
                    " VTMACOMPROBTRAZABILIDAD.FECHA_HORA, " & _
                    " VTMACOMPROBTRAZABILIDAD.ID_EVENTO, " & _
                    " VTMACOMPROBTRAZABILIDAD.GLN_ORIGEN, " & _
                    " VTMACOMPROBTRAZABILIDAD.GLN_DESTINO, " & _
                    " VTMACOMPROBTRAZABILIDAD.ID_COMPROBANTE  " & _
                    "FROM VTMACOMPROBTRAZABILIDAD  " & _
                    " WHERE (VTMACOMPROBTRAZABILIDAD.tip_comprobante like '%" & Replace(_tipocomprobante, "'", "''") & "%' and VTMACOMPROBTRAZABILIDAD.nro_comprobante LIKE '%" & Replace(_nrocomprobante, "'", "''") & "%') and VTMACOMPROBTRAZABILIDAD.FECHA_HORA BETWEEN '" & desde & "' and '" & hasta & "' and mar_anulado = 'N'  and tip_comprobante is not NULL", _Conexion)
                adapterVentas.Fill(tblEventos)
            Else
                ' The GLN is compared with LIKE but no wildcards are added, so it must match
                ' exactly unless _gln itself holds % or _.
                Dim adapterEventos As New FirebirdSql.Data.FirebirdClient.FbDataAdapter( _
                    " SELECT  " & _
                    "VTMACOMPROBTRAZABILIDAD.NRO_SUCURSAL, " & _
                    " VTMACOMPROBTRAZABILIDAD.TIP_COMPROBANTE, " & _
                    " VTMACOMPROBTRAZABILIDAD.NRO_COMPROBANTE, " & _
                    " VTMACOMPROBTRAZABILIDAD.NRO_REMITO, " & _
                    " VTMACOMPROBTRAZABILIDAD.NRO_TRANSACCION, " & _
                    " VTMACOMPROBTRAZABILIDAD.FECHA_HORA, " & _
                    " VTMACOMPROBTRAZABILIDAD.ID_EVENTO, " & _
                    " VTMACOMPROBTRAZABILIDAD.GLN_ORIGEN, " & _
                    " VTMACOMPROBTRAZABILIDAD.GLN_DESTINO, " & _
                    " VTMACOMPROBTRAZABILIDAD.ID_COMPROBANTE  " & _
                    "FROM VTMACOMPROBTRAZABILIDAD  " & _
                    " WHERE (VTMACOMPROBTRAZABILIDAD.gln_origen like '" & Replace(_gln, "'", "''") & "' or VTMACOMPROBTRAZABILIDAD.gln_destino like '" & Replace(_gln, "'", "''") & "') and VTMACOMPROBTRAZABILIDAD.FECHA_HORA BETWEEN '" & desde & "' and '" & hasta & "' and mar_anulado = 'N' and tip_comprobante is NULL ", _Conexion)
                adapterEventos.Fill(tblEventos)
            End If

            Return tblEventos
        End Using
    End Function

    ''' <summary>
    ''' Returns every product line stamped with the given header id. Cancelled lines are included,
    ''' since no mar_anulado filter applies. The id is spliced into the text as a number.
    ''' </summary>
    Public Function fcnBuscarEventosDetalle(ByVal id_comprobante As Double) As DataTable
        Dim tblDetalle As New DataTable
        Using _Conexion As New FirebirdSql.Data.FirebirdClient.FbConnection(My.Settings.setConexionDAT)
            _Conexion.Open()
            Dim adapter As New FirebirdSql.Data.FirebirdClient.FbDataAdapter( _
                " SELECT " & _
                " PRMAEVENTOSPRODUCTO.NRO_SUCURSAL, " & _
                "PRMAEVENTOSPRODUCTO.COD_ALFABETA , " & _
                "PRMAEVENTOSPRODUCTO.GTIN, " & _
                " PRMAEVENTOSPRODUCTO.NRO_SERIE, " & _
                " PRMAEVENTOSPRODUCTO.ID_EVENTO, " & _
                " PRMAEVENTOSPRODUCTO.NRO_TRANSACCION , " & _
                " PRMAEVENTOSPRODUCTO.ID_COMPROBANTE  " & _
                "FROM PRMAEVENTOSPRODUCTO  " & _
                " WHERE PRMAEVENTOSPRODUCTO.id_comprobante = " & id_comprobante, _Conexion)
            adapter.Fill(tblDetalle)
            Return tblDetalle
        End Using
    End Function
    ''' <summary>
    ''' Cancels one voucher: it marks the header and its product lines as annulled, with
    ''' nro_transaccion as the cancelling transaction, then changes the stock of each unit in
    ''' dgdetalle by accion_evento. A unit whose lot row is missing is skipped rather than created,
    ''' unlike in insSQLEventosProductos. All updates share one transaction.
    ''' </summary>
    Public Function insSQLEventosProductosCancelados(ByVal _nro_sucursal As Integer, ByVal id_comprobante As Double, _
                                        ByVal nro_transaccion As Long, ByVal dgdetalle As DataGridView, ByVal lvEstado As ListView, _
                                        ByVal accion_evento As Integer) As Boolean
        Dim _objConexiones As New cseConexionesDB
        Dim _objTransaccion As FirebirdSql.Data.FirebirdClient.FbTransaction = Nothing
        Dim _objComando As New FirebirdSql.Data.FirebirdClient.FbCommand
        _objComando.Connection = objConexion
        _objComando.CommandType = CommandType.Text
        Dim i As Integer

        Try
            objConexion.Open()

            _objTransaccion = objConexion.BeginTransaction()
            _objComando.Connection = objConexion
            _objComando.Transaction = _objTransaccion

            'Tabla de comprob trazabilidad
            Dim consulta As String = "UPDATE vtmacomprobtrazabilidad SET " & vbCrLf
            consulta &= "mar_anulado = 'S'," & vbCrLf
            consulta &= "nro_transaccion_can = " & nro_transaccion & vbCrLf
            ' The header is found by branch and header id together, so both must come from the
            ' voucher being cancelled.
            consulta &= "WHERE nro_sucursal = " & _nro_sucursal & " and id_comprobante = " & id_comprobante
            _objComando.CommandText = consulta
            _objComando.ExecuteNonQuery()
            With dgdetalle
                For i = 0 To .RowCount - 1
                    'Tabla de Lineas de eventos
                    consulta = "UPDATE prmaeventosproducto SET " & vbCrLf
                    ' This UPDATE covers every line of the voucher, not just row i, so repeating
                    ' it for each row gives the same result; with an empty grid only the header is
                    ' marked.
                    consulta &= "mar_anulado = 'S'," & vbCrLf
                    consulta &= "nro_transaccion_can = " & nro_transaccion & vbCrLf
                    consulta &= "WHERE nro_sucursal = " & _nro_sucursal & " and id_comprobante = " & id_comprobante
                    ' Cleared so the lot parameters of the previous row are not sent with this
                    ' statement.
                    _objComando.Parameters.Clear()
                    _objComando.CommandText = consulta
                    _objComando.ExecuteNonQuery()
                    'Tabla de Stock
                    _objComando.CommandText = "SELECT COUNT (cod_alfabeta) FROM prmalotes WHERE nro_sucursal = " & _nro_sucursal & " and cod_alfabeta = @cod_alfabeta and gtin = @gtin and nro_serie = @nro_serie"
                    ' This grid names the serial column nro_serie, matching the column returned by
                    ' fcnBuscarEventosDetalle, whereas the booking grid uses NumeroSerial.
                    subAgregarParametrosLote(_objComando, .Rows(i).Cells("cod_alfabeta").Value.ToString, .Rows(i).Cells("gtin").Value.ToString, .Rows(i).Cells("nro_serie").Value.ToString)
                    If CInt(_objComando.ExecuteScalar) > 0 Then
                        'Stock existe, hay q actualizar
                        consulta = "UPDATE prmalotes SET " & vbCrLf
                        ' With can_stock 0 and accion_evento 1, the lot ends at 1.
                        consulta &= "can_stock =  can_stock + " & accion_evento & vbCrLf
                        consulta &= "WHERE nro_sucursal = " & _nro_sucursal & " and cod_alfabeta = @cod_alfabeta and gtin = @gtin and nro_serie = @nro_serie"
                        _objComando.CommandText = consulta
                        _objComando.ExecuteNonQuery()
                    Else
                        'No hacemos nada
                    End If
                Next
            End With
            ' One commit covers the header mark, the line marks and every stock change together.
            _objTransaccion.Commit()
        Catch ex As FirebirdSql.Data.FirebirdClient.FbException
            If _objTransaccion IsNot Nothing Then _objTransaccion.Rollback()
            Throw New Exception(ex.ToString())
        Catch ex As Exception
            Throw New Exception("Error inesperado: " & ex.ToString)
        Finally
            objConexion.Close()
        End Try
    End Function
End Class
