' Turns medicine sale and event records into arrays of medicamentosDTO and sends them to the
' traceability web service through WsConnector.ServiceClient, then reports each outcome to a
' ListView, optional SQL tables and RTA response files. The records come either from
' comma-separated files or from a grid. In the file-based Cargar functions, the first line is a
' header whose values are copied onto every item DTO, and each later line is one item. The Validar
' functions call a Cargar function, send the array, read the webServiceResult and write the
' result. Cancellation, confirmation and alert calls use the same settings-based credentials,
' while the Leer functions parse lookup lists, RTA files and GS1 DataMatrix strings. File readers
' open their file with the inherited subCargarArchivo, read it through fArchivoAleer and close it
' in Finally.
Imports WsConnector

''' <summary>
''' The inherited subCargarArchivo, fArchivoAleer, fcnRenombrarArchivo and fcnEliminarArchivo back
''' the file methods; because fArchivoAleer and fLinea are single fields, each reading method
''' assumes no other read is running on the same instance.
''' </summary>
Public Class cseValidar
    Inherits cseArchivos

    Private objFunciones As New cseFunciones
    Private objPropiedades As csePropiedades
    ''' <summary>
    ''' Scratch DTO that the loaders reassign to a new object on every line or row; the arrays keep
    ''' references to each one, so it must not be reused between iterations.
    ''' </summary>
    Private objMedicamento As ServiceReference.medicamentosDTO
    Private objLog As New cseLog
    Private objArchivo As cseArchivos
    ''' <summary>
    ''' Holds the code from the latest service result, converted from the string codigoTransaccion;
    ''' every Validar and Cancelar method sets it to 0 when no code comes back, and it is written
    ''' after the state in each RTA line.
    ''' </summary>
    Private _codigo_transaccion As Long = 0

    ''' <summary>
    ''' Holds the line just read; each loop reads into it before splitting it on commas.
    ''' </summary>
    Protected fLinea As String
    Protected fPrimerLinea As String

    ''' <summary>
    ''' Settings are read once, when the instance is built; DirWS, UserWS and PassWS build each
    ''' ServiceClient, while UserAgente and PassAgente travel with every service call.
    ''' </summary>
    Private DirWS As String = My.Settings.setDireccionWS
    Private UserAgente As String = My.Settings.setUsuarioAgente
    Private PassAgente As String = My.Settings.setPasswordAgente
    Private UserWS As String = My.Settings.setUsuarioWS
    Private PassWS As String = My.Settings.setPasswordWS

    ''' <summary>
    ''' Returns one csePropiedades per line. Entry 0 carries the header fields and every later entry
    ''' carries one item's fields, so callers tell them apart by position: a header plus three items
    ''' gives four entries.
    ''' </summary>
    Public Function fcnLeerComprobante(_archivo As String) As List(Of csePropiedades)

        Dim ListaRetorno As New List(Of csePropiedades)
        Dim Cont As Integer

        subCargarArchivo(_archivo)

        Cont = 1

        Try
            While Not fArchivoAleer.EndOfStream

                'Creamos un objeto para guardar la linea del archivo.
                objPropiedades = New csePropiedades

                ' Cont is 1 only for the first line, which is the header.
                If Cont = 1 Then

                    fLinea = fArchivoAleer.ReadLine()

                    ' The header has sixteen columns. Column 0 is kept whole, date and time
                    ' together. A line with fewer columns raises IndexOutOfRangeException, which
                    ' the Catch below rewraps.
                    objPropiedades.fh_evento = Split(fLinea, ",")(0)
                    objPropiedades.tipo_ticket = Split(fLinea, ",")(1)
                    objPropiedades.n_factura = Split(fLinea, ",")(2)
                    objPropiedades.n_remito = Split(fLinea, ",")(3)
                    objPropiedades.cod_obrasocial = Split(fLinea, ",")(4)
                    objPropiedades.numero = Split(fLinea, ",")(5)
                    objPropiedades.apellido = Split(fLinea, ",")(6)
                    objPropiedades.nombres = Split(fLinea, ",")(7)
                    objPropiedades.telefono = Split(fLinea, ",")(8)
                    objPropiedades.sexo = Split(fLinea, ",")(9)
                    objPropiedades.tipo_documento = Split(fLinea, ",")(10)
                    objPropiedades.n_documento = Split(fLinea, ",")(11)
                    objPropiedades.direccion = Split(fLinea, ",")(12)
                    objPropiedades.dpto = Split(fLinea, ",")(13)
                    objPropiedades.localidad = Split(fLinea, ",")(14)
                    objPropiedades.provincia = Split(fLinea, ",")(15)
                Else

                    fLinea = fArchivoAleer.ReadLine()

                    ' Item lines have five columns; CInt throws for a non-numeric alfabeta code,
                    ' failing the whole read.
                    objPropiedades.codigo_alfabeta = CInt(Split(fLinea, ",")(0))
                    objPropiedades.numero_serial = Split(fLinea, ",")(1)
                    objPropiedades.vencimiento = Split(fLinea, ",")(2)
                    objPropiedades.gtin = Split(fLinea, ",")(3)
                    objPropiedades.lote = Split(fLinea, ",")(4)

                End If

                Cont += 1

                'Agregamos la linea a la ñista.
                ListaRetorno.Add(objPropiedades)

            End While

            Return ListaRetorno


        Catch ex As Exception
            ' The new exception's message is the full ToString of the original, including its
            ' stack trace, but its type becomes plain Exception.
            Throw New Exception(ex.ToString)
        Finally
            ' Finally closes the reader after success or failure, including after the Return value
            ' has been built.
            fArchivoAleer.Close()
        End Try

    End Function

    ''' <summary>
    ''' Confirms a single transaction: its id and the operation date go into a one-element array of
    ''' confirmacionTransaccionDTO.
    ''' </summary>
    Public Function fcnConfirmarTransaccion(oNroTransaccionIndividual As Long, oFechaOperacion As String) As ServiceReference.sendConfirmaTransaccResponse

        Dim oServicio As New WsConnector.ServiceClient(DirWS, UserWS, PassWS)
        ' An upper bound of -1 gives a zero-length array; the ReDim Preserve below raises UBound
        ' from -1 to 0, so index 0 exists when it is assigned.
        Dim oConfirmacion(-1) As ServiceReference.confirmacionTransaccionDTO
        Dim oConfirmacionTransacDTO As New ServiceReference.confirmacionTransaccionDTO

        oConfirmacionTransacDTO.p_ids_transac = oNroTransaccionIndividual
        oConfirmacionTransacDTO.f_operacion = oFechaOperacion
        ' In XmlSerializer proxies, a value field with a matching Specified flag is serialized
        ' only when the flag is True; without it the id would not be sent.
        oConfirmacionTransacDTO.p_ids_transacSpecified = True

        ReDim Preserve oConfirmacion(UBound(oConfirmacion) + 1)
        oConfirmacion(0) = oConfirmacionTransacDTO

        Return oServicio.sendConfirmaTransac(oConfirmacion, UserAgente, PassAgente)

    End Function

    ''' <summary>
    ''' Sends an alert for one transaction; Dim with upper bound 0 makes a one-element array, and
    ''' only the inner webServiceResult is returned.
    ''' </summary>
    Public Function fcnAlertarTransaccion(oNroTransaccionIndividual As Long) As ServiceReference.webServiceResult

        Dim oServicio As New WsConnector.ServiceClient(DirWS, UserWS, PassWS)
        Dim oNumTransaccion(0) As Long

        oNumTransaccion(0) = oNroTransaccionIndividual

        Return oServicio.SendAlertaTransac(oNumTransaccion, UserAgente, PassAgente).return

    End Function

    ''' <summary>
    ''' Sends a sales file and records the outcome. It returns True only when the service gives a
    ''' transaction code, reports success and lists no errors, or when it reports success with no
    ''' errors and no code.
    ''' </summary>
    Public Function fcnValidar(_path_archivo As String, _nombre_archivo As String, objListaObrasSociales As List(Of csePropiedades), _listview As ListView) As Boolean

        Dim Errores As String = ""
        Dim Estado As String = ""
        Dim bRetorno As Boolean = False

        Dim oSQL As New cseSQL

        ' Reset first so that a send that returns no code leaves 0 in the RTA line rather than an
        ' earlier call's code.
        _codigo_transaccion = 0

        Try

            Dim ServicioClient As New WsConnector.ServiceClient(DirWS, UserWS, PassWS)
            Dim objMedicamentoResponse As ServiceReference.sendMedicamentosResponse
            Dim objMedicamentoResult As ServiceReference.webServiceResult
            ' fcnCargarMedicamentos parses the file and, on a parse error, renames it with _ERROR
            ' and throws before any service call is made.
            objMedicamentoResponse = ServicioClient.SendMedicamentos(fcnCargarMedicamentos(_path_archivo, _nombre_archivo, objListaObrasSociales), UserAgente, PassAgente)
            objMedicamentoResult = objMedicamentoResponse.return

            ' Approval needs both a non-empty code and resultado True; And evaluates both sides.
            ' The implicit conversion of the code to Long throws on a non-numeric code, and that
            ' exception reaches the outer Catch.
            If objMedicamentoResult.codigoTransaccion <> "" And objMedicamentoResult.resultado = True Then

                _codigo_transaccion = objMedicamentoResult.codigoTransaccion
                objLog.fcnMostrarEstado(_listview, _nombre_archivo & " - Tran." & _codigo_transaccion, 0)

                Estado = "APROBADO"
                bRetorno = True

                ' The database step runs only when the setting is exactly "S".
                If My.Settings.SetUsaBaseDeDatos = "S" Then

                    ' A database failure does not undo the approval: the file is renamed with
                    ' _ERROR_BD, the exception text is shown at level 1, and Estado stays APROBADO
                    ' unless errors below change it.
                    Try
                        oSQL.insSQLEventosProductosVentas(_path_archivo & _nombre_archivo, _codigo_transaccion, _listview)
                    Catch ex As Exception
                        fcnRenombrarArchivo(_path_archivo & _nombre_archivo, _nombre_archivo & "_ERROR_BD")
                        objLog.fcnMostrarEstado(_listview, ex.ToString, 1)
                    End Try

                End If

            Else

                _codigo_transaccion = 0

            End If

            ' Returned errors override an approval. With code 555 and one error, Estado becomes
            ' ERROR and the RTA line reads "ERROR,555", followed by the error text.
            If Not objMedicamentoResult.errores Is Nothing Then
                For Each Fila As ServiceReference.webServiceError In objMedicamentoResult.errores
                    Errores &= Fila._c_error.ToString & " - " & Fila._d_error.ToString & vbNewLine
                Next
                objLog.fcnMostrarEstado(_listview, _nombre_archivo & " - " & Errores, 1)
                Estado = "ERROR"
                bRetorno = False
            Else
                ' When there are no errors and resultado is True but no code came back, Estado
                ' stays empty and the RTA line becomes ",0".
                If objMedicamentoResult.resultado = True Then
                    Errores = "No se registraron errores."
                    bRetorno = True
                Else
                    objLog.fcnMostrarEstado(_listview, _nombre_archivo & " - Error en el archivo", 1)
                    Estado = "ERROR"
                    bRetorno = False
                End If

            End If

            ' The RTA name is the part of the file name before its first dot plus ".RTA", in the
            ' sales RTA folder. "V001.TXT" gives "V001.RTA", the name that fcnLeerTransaccionRTA
            ' reads back.
            objLog.fcnEscribirArchivo(My.Settings.setCarpetaVentasRTA & Split(_nombre_archivo, ".")(0) & ".RTA", Estado & "," & _codigo_transaccion, Errores)

            Return bRetorno

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Builds the sales DTO array from a file. The header line supplies the date, time, factura,
    ''' remito, obra social code and associate number. Each later line becomes one DTO; a file with
    ''' only a header, or an empty file, returns an empty array.
    ''' </summary>
    Public Function fcnCargarMedicamentos(_path_archivo As String, _nombre_archivo As String, Optional objListaObrasSociales As List(Of csePropiedades) = Nothing) As ServiceReference.medicamentosDTO()

        ' Counts the lines read plus one, so the value 1 marks the header.
        Dim CantidadDeRegistros As Integer = 1
        Dim Vector As Integer
        Dim _fecha_evento As String = Nothing
        Dim _hora_evento As String = Nothing
        Dim _gln_origen As String = Nothing
        Dim _cuit_origen As String = Nothing
        Dim _nro_factura As String = Nothing
        Dim _nro_remito As String = Nothing
        Dim _cod_obrasocial As String = Nothing
        Dim _id_obrasocial As String = Nothing
        Dim _nro_asociado As String = Nothing
        Dim ReDimArray() As ServiceReference.medicamentosDTO = {}

        subCargarArchivo(_path_archivo & _nombre_archivo)

        Try

            While Not fArchivoAleer.EndOfStream

                'Creamos un objeto para guardar la linea del archivo.
                objMedicamento = New ServiceReference.medicamentosDTO

                If CantidadDeRegistros = 1 Then

                    fLinea = fArchivoAleer.ReadLine()
                    ' The origin GLN and CUIT come from settings, not from the file.
                    _gln_origen = My.Settings.setGLNorigen
                    _cuit_origen = My.Settings.setCUITorigen
                    ' Assumes column 0 is fixed-width: "DD/MM/YYYY HH:MM" gives "DD/MM/YYYY" from
                    ' the left 10 characters and "HH:MM" from the right 5.
                    _fecha_evento = Left(Split(fLinea, ",")(0), 10).Trim()
                    _hora_evento = Right(Split(fLinea, ",")(0), 5).Trim()

                    ' Only when SetUsuarioCorrientes is "N" and column 1 starts with "RE" do
                    ' columns 2 and 3 swap roles. With type "REM", "0001" and "0002", the remito
                    ' is "0001" and the factura "0002"; in every other case column 2 is the
                    ' factura.
                    If My.Settings.SetUsuarioCorrientes = "N" Then
                        If Mid(Split(fLinea, ",")(1).Trim, 1, 2) = "RE" Then
                            _nro_factura = Split(fLinea, ",")(3).Trim
                            _nro_remito = Split(fLinea, ",")(2).Trim
                        Else
                            _nro_factura = Split(fLinea, ",")(2).Trim
                            _nro_remito = Split(fLinea, ",")(3).Trim
                        End If
                    Else
                        _nro_factura = Split(fLinea, ",")(2).Trim
                        _nro_remito = Split(fLinea, ",")(3).Trim
                    End If

                    _cod_obrasocial = Split(fLinea, ",")(4).Trim

                    _nro_asociado = Split(fLinea, ",")(5).Trim

                    '---------------------------------------------------------------------

                    'Recupera el ID de Traz. de la Lista Cargada 
                    If _cod_obrasocial <> "" Then

                        ' Linear search in which the first matching code wins. The list values are
                        ' compared as they stand against the trimmed header code. An empty code, a
                        ' Nothing list or no match leaves _id_obrasocial Nothing for every DTO.
                        If Not objListaObrasSociales Is Nothing Then

                            For Each obrasocial In objListaObrasSociales

                                If obrasocial.cod_obrasocial = _cod_obrasocial Then

                                    _id_obrasocial = obrasocial.id_trazabilidad

                                    Exit For

                                End If

                            Next

                        End If


                    End If

                    '-------------------------------------------------------------------

                Else

                    fLinea = fArchivoAleer.ReadLine()

                    ' Item column 0 is read past and not sent; every DTO repeats the header's
                    ' date, time, factura, remito and obra social values.
                    objMedicamento.gln_origen = _gln_origen
                    objMedicamento.cuit_origen = _cuit_origen
                    objMedicamento.f_evento = _fecha_evento
                    objMedicamento.h_evento = _hora_evento
                    objMedicamento.n_factura = _nro_factura
                    objMedicamento.n_remito = _nro_remito
                    objMedicamento.numero_serial = Split(fLinea, ",")(1).Trim
                    objMedicamento.vencimiento = Split(fLinea, ",")(2).Trim
                    objMedicamento.gtin = Split(fLinea, ",")(3).Trim
                    objMedicamento.lote = Split(fLinea, ",")(4).Trim
                    objMedicamento.id_obra_social = _id_obrasocial
                    objMedicamento.nro_asociado = _nro_asociado
                    ' Sales always go out with event id "111", whatever the header's type column
                    ' says.
                    objMedicamento.id_evento = "111"

                    ' The array grows by one for each item line; Vector always equals the new
                    ' upper bound, so it indexes the new slot.
                    ReDim Preserve ReDimArray(UBound(ReDimArray) + 1)
                    ReDimArray(Vector) = objMedicamento
                    Vector += 1
                End If

                CantidadDeRegistros += 1

            End While

            Return ReDimArray

        Catch ex As Exception

            ' The reader is closed before the rename because the file is still open at this point;
            ' Finally closes it again and disposes it afterwards.
            fArchivoAleer.Close()
            ' The suffix is appended after the extension: "V001.TXT" becomes "V001.TXT_ERROR".
            fcnRenombrarArchivo(_path_archivo & _nombre_archivo, _nombre_archivo & "_ERROR")
            Throw New Exception(ex.ToString)

        Finally

            ' Finally also runs after a successful Return, so the reader is released on every
            ' path.
            fArchivoAleer.Close()
            fArchivoAleer.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Builds an event DTO array from a file. Its header has eight columns: date and time, factura,
    ''' remito, origin GLN and CUIT, destination GLN and CUIT, and event id. Item lines have four:
    ''' serial, expiry, GTIN and lot.
    ''' </summary>
    Public Function fcnCargarMedicamentosEventosDesdeArchivo(_path_archivo As String, _nombre_archivo As String, Optional objListaObrasSociales As List(Of csePropiedades) = Nothing) As ServiceReference.medicamentosDTO()

        Dim CantidadDeRegistros As Integer = 1
        Dim Vector As Integer
        Dim _fecha_evento As String = Nothing
        Dim _hora_evento As String = Nothing
        Dim _gln_origen As String = Nothing
        Dim _cuit_origen As String = Nothing
        Dim _gln_destino As String = Nothing
        Dim _cuit_destino As String = Nothing
        Dim _nro_factura As String = Nothing
        Dim _nro_remito As String = Nothing
        Dim _id_evento As String = Nothing
        Dim ReDimArray() As ServiceReference.medicamentosDTO = {}

        subCargarArchivo(_path_archivo & _nombre_archivo)

        Try

            While Not fArchivoAleer.EndOfStream

                'Creamos un objeto para guardar la linea del archivo.
                objMedicamento = New ServiceReference.medicamentosDTO

                If CantidadDeRegistros = 1 Then

                    fLinea = fArchivoAleer.ReadLine()

                    ' Same fixed-width split as the sales loader; the header line that
                    ' fcnValidarEventos builds in paramTranDevol has this same column order.
                    _fecha_evento = Left(Split(fLinea, ",")(0), 10).Trim()
                    _hora_evento = Right(Split(fLinea, ",")(0), 5).Trim()
                    _nro_factura = Split(fLinea, ",")(1).Trim
                    _nro_remito = Split(fLinea, ",")(2).Trim
                    _gln_origen = Split(fLinea, ",")(3).Trim
                    _cuit_origen = Split(fLinea, ",")(4).Trim
                    _gln_destino = Split(fLinea, ",")(5).Trim
                    _cuit_destino = Split(fLinea, ",")(6).Trim
                    ' The event id comes from the header and applies to every item, unlike the
                    ' fixed "111" for sales.
                    _id_evento = Split(fLinea, ",")(7).Trim

                Else

                    fLinea = fArchivoAleer.ReadLine()

                    objMedicamento.gln_origen = _gln_origen
                    objMedicamento.cuit_origen = _cuit_origen
                    objMedicamento.gln_destino = _gln_destino
                    objMedicamento.cuit_destino = _cuit_destino
                    objMedicamento.f_evento = _fecha_evento
                    objMedicamento.h_evento = _hora_evento
                    objMedicamento.n_factura = _nro_factura
                    objMedicamento.n_remito = _nro_remito
                    ' Event item lines have no leading code column, so the serial is column 0 here
                    ' rather than 1 as in sales files.
                    objMedicamento.numero_serial = Split(fLinea, ",")(0).Trim
                    objMedicamento.vencimiento = Split(fLinea, ",")(1).Trim
                    objMedicamento.gtin = Split(fLinea, ",")(2).Trim
                    objMedicamento.lote = Split(fLinea, ",")(3).Trim
                    objMedicamento.id_evento = _id_evento

                    ReDim Preserve ReDimArray(UBound(ReDimArray) + 1)
                    ReDimArray(Vector) = objMedicamento
                    Vector += 1
                End If

                CantidadDeRegistros += 1

            End While

            Return ReDimArray

        Catch ex As Exception

            ' On a parse failure the event file is closed and deleted, not renamed as the
            ' dispensing loader does.
            fArchivoAleer.Close()
            fcnEliminarArchivo(_path_archivo & _nombre_archivo)
            Throw New Exception(ex.ToString)

        Finally
            fArchivoAleer.Close()
            fArchivoAleer.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Reads a sales file the same way as fcnCargarMedicamentos, except that header values are not
    ''' trimmed, so spaces around commas stay in the factura and remito, and no obra social is
    ''' looked up.
    ''' </summary>
    Public Function fcnCargarComprobante(_nombre_archivo As String) As Boolean

        ' The file is opened before Try, so a failure to open it is not handled by this method's
        ' Catch.
        subCargarArchivo(_nombre_archivo)

        Dim CantidadDeRegistros As Integer = 1
        Dim Vector As Integer
        Dim _fecha_evento As String = ""
        Dim _hora_evento As String = ""
        Dim _gln_origen As String = ""
        Dim _cuit_origen As String = ""
        Dim _nro_factura As String = ""
        Dim _nro_remito As String = ""

        Dim ReDimArray() As ServiceReference.medicamentosDTO = {}

        Try

            While Not fArchivoAleer.EndOfStream

                'Creamos un objeto para guardar la linea del archivo.
                objMedicamento = New WsConnector.ServiceReference.medicamentosDTO

                If CantidadDeRegistros = 1 Then
                    fLinea = fArchivoAleer.ReadLine()
                    _gln_origen = My.Settings.setGLNorigen
                    _cuit_origen = My.Settings.setCUITorigen
                    _fecha_evento = Left(Split(fLinea, ",")(0), 10)
                    _hora_evento = Right(Split(fLinea, ",")(0), 5)
                    _nro_factura = Split(fLinea, ",")(2)
                    _nro_remito = Split(fLinea, ",")(3)

                Else
                    fLinea = fArchivoAleer.ReadLine()

                    objMedicamento.gln_origen = _gln_origen
                    objMedicamento.cuit_origen = _cuit_origen
                    objMedicamento.f_evento = _fecha_evento
                    objMedicamento.h_evento = _hora_evento
                    objMedicamento.n_factura = _nro_factura
                    objMedicamento.n_remito = _nro_remito
                    objMedicamento.numero_serial = Split(fLinea, ",")(1).Trim
                    objMedicamento.vencimiento = Split(fLinea, ",")(2).Trim
                    objMedicamento.gtin = Split(fLinea, ",")(3).Trim
                    objMedicamento.lote = Split(fLinea, ",")(4).Trim
                    objMedicamento.id_evento = "111"

                    ReDim Preserve ReDimArray(UBound(ReDimArray) + 1)
                    ReDimArray(Vector) = objMedicamento
                    Vector += 1
                End If

                CantidadDeRegistros += 1

            End While

        Catch ex As Exception
            fArchivoAleer.Close()
            Throw New Exception(ex.ToString)
        Finally
            fArchivoAleer.Close()
        End Try

    End Function

    ''' <summary>
    ''' Every line is a record, with no header skipped: code, description, traceability id and
    ''' state. fcnCargarMedicamentos matches cod_obrasocial from this list and sends the matching
    ''' id_trazabilidad.
    ''' </summary>
    Public Function fcnLeerObrasSociales(_archivo As String) As List(Of csePropiedades)

        Dim ListaRetorno As New List(Of csePropiedades)
        Dim Cont As Integer

        subCargarArchivo(_archivo)

        Cont = 1

        Try
            While Not fArchivoAleer.EndOfStream

                'Creamos un objeto para guardar la linea del archivo.
                objPropiedades = New csePropiedades

                fLinea = fArchivoAleer.ReadLine()


                objPropiedades.cod_obrasocial = Split(fLinea, ",")(0)
                objPropiedades.descripcion = Split(fLinea, ",")(1)
                objPropiedades.id_trazabilidad = Split(fLinea, ",")(2)
                objPropiedades.estado = Split(fLinea, ",")(3)

                Cont += 1

                'Agregamos la linea a la ñista.
                ListaRetorno.Add(objPropiedades)

            End While

            Return ListaRetorno

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
            fArchivoAleer.Close()
        End Try

    End Function

    ''' <summary>
    ''' Every line is a record with five columns: code, description, destination GLN, destination
    ''' CUIT and state.
    ''' </summary>
    Public Function fcnLeerProveedores(_archivo As String) As List(Of csePropiedades)

        Dim ListaRetorno As New List(Of csePropiedades)
        Dim Cont As Integer

        subCargarArchivo(_archivo)

        Cont = 1

        Try
            While Not fArchivoAleer.EndOfStream

                'Creamos un objeto para guardar la linea del archivo.
                objPropiedades = New csePropiedades

                fLinea = fArchivoAleer.ReadLine()

                objPropiedades.cod_proveedor = Split(fLinea, ",")(0)
                objPropiedades.descripcion = Split(fLinea, ",")(1)
                objPropiedades.gln_destino = Split(fLinea, ",")(2)
                objPropiedades.cuit_destino = Split(fLinea, ",")(3)
                objPropiedades.estado = Split(fLinea, ",")(4)

                Cont += 1

                'Agregamos la linea a la ñista.
                ListaRetorno.Add(objPropiedades)

            End While

            Return ListaRetorno

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
            fArchivoAleer.Close()
        End Try

    End Function

    ''' <summary>
    ''' Sends the grid's rows as one event and records the outcome. On approval, a BKP file is
    ''' written with a header line plus the grid, and optional database rows are added; an RTA file
    ''' is written on every path that does not throw. _gln_proveedor affects only those file names.
    ''' </summary>
    Public Function fcnValidarEventos(_gln_origen As String,
                                                   _cuit_origen As String,
                                                   _gln_destino As String,
                                                   _cuit_destino As String,
                                                   _nro_factura As String,
                                                   _nro_remito As String,
                                                   _f_evento As String,
                                                  _h_evento As String,
                                                   _dgPrincipal As DataGridView,
                                                   _id_evento As String,
                                                   _lvEstado As ListView,
                                                   _accion_evento As Integer,
                                                   _gln_proveedor As String) As Boolean

        Dim Errores As String = ""
        Dim Estado As String = ""
        Dim bRetorno As Boolean = False
        Dim oSQL As New cseSQL
        Dim paramTranDevol As String
        _codigo_transaccion = 0

        ' Drawn once per call, from 1 to 9999, and appended before the extension of the BKP and
        ' RTA names whenever a file with the plain name already exists.
        Dim objRnd As New Random
        Dim numRandom As Integer = objRnd.Next(1, 10000)

        Try

            Dim ServicioClient As New WsConnector.ServiceClient(DirWS, UserWS, PassWS)
            Dim objMedicamentoResponse As ServiceReference.sendMedicamentosResponse
            Dim objMedicamentoResult As ServiceReference.webServiceResult

            ' fcnCargarMedicamentosEventos builds one DTO per grid row; an empty grid sends an
            ' empty array.
            objMedicamentoResponse = ServicioClient.SendMedicamentos(fcnCargarMedicamentosEventos(_gln_origen,
                                                                                                      _cuit_origen,
                                                                                                      _gln_destino,
                                                                                                      _cuit_destino,
                                                                                                      _nro_factura,
                                                                                                      _nro_remito,
                                                                                                      _f_evento,
                                                                                                      _h_evento,
                                                                                                      _dgPrincipal,
                                                                                                      _id_evento), UserAgente, PassAgente)
            objMedicamentoResult = objMedicamentoResponse.return

            If objMedicamentoResult.codigoTransaccion <> "" And objMedicamentoResult.resultado = True Then

                _codigo_transaccion = objMedicamentoResult.codigoTransaccion

                ' When the factura is 0, the remito is shown in its place. Val reads an empty or
                ' non-numeric factura as 0.
                objLog.fcnMostrarEstado(_lvEstado, "Id. Evento: " & _id_evento & " Fact./Remito: " & If(Val(_nro_factura) = 0, _nro_remito, _nro_factura) & " Tran. Nº: " & _codigo_transaccion, 0)

                Estado = "APROBADO"
                bRetorno = True

                ' Same field order as the header read by fcnCargarMedicamentosEventosDesdeArchivo.
                ' The trailing comma only adds an empty ninth field, which that reader ignores.
                paramTranDevol = _f_evento & " " & _h_evento & "," & _nro_factura & "," & _nro_remito & "," & _gln_origen & "," & _cuit_origen & "," & _gln_destino & "," & _cuit_destino & "," & _id_evento & ","

                ' If "<name>.BKP" already exists, the new file is written as "<name>42.BKP" when
                ' numRandom is 42.
                If System.IO.File.Exists(My.Settings.SetCarpetaEventosBKP & fcnDevolverNombreArchivoEvento(_id_evento, _gln_proveedor, _nro_factura, _f_evento, _h_evento) & ".BKP") Then
                    objLog.fcnEscribirArchivoEventosBKP(My.Settings.SetCarpetaEventosBKP & fcnDevolverNombreArchivoEvento(_id_evento, _gln_proveedor, _nro_factura, _f_evento, _h_evento) & numRandom & ".BKP", paramTranDevol, _dgPrincipal)
                Else
                    objLog.fcnEscribirArchivoEventosBKP(My.Settings.SetCarpetaEventosBKP & fcnDevolverNombreArchivoEvento(_id_evento, _gln_proveedor, _nro_factura, _f_evento, _h_evento) & ".BKP", paramTranDevol, _dgPrincipal)
                End If


                ' Unlike fcnValidar, a database error here is not caught locally: it propagates to
                ' the outer Catch after the BKP file exists and before any RTA file is written.
                If My.Settings.SetUsaBaseDeDatos = "S" Then
                    oSQL.insSQLEventosProductos(_gln_origen, _cuit_origen, _gln_destino, _cuit_destino, _nro_factura, _nro_remito, _f_evento, _h_evento, _id_evento, _codigo_transaccion, _dgPrincipal, _lvEstado, _accion_evento)
                End If

            Else

                _codigo_transaccion = 0

            End If

            ' Returned errors turn an approval into ERROR, exactly as in fcnValidar.
            If Not objMedicamentoResult.errores Is Nothing Then
                For Each Fila As ServiceReference.webServiceError In objMedicamentoResult.errores
                    Errores &= Fila._c_error.ToString & " - " & Fila._d_error.ToString & vbNewLine
                Next

                objLog.fcnMostrarEstado(_lvEstado, "Id. Evento: " & _id_evento & " Fact./Remito: " & If(Val(_nro_factura) = 0, _nro_remito, _nro_factura) & " Error: " & Errores, 1)
                Estado = "ERROR"
                bRetorno = False
            Else
                ' When resultado is False with no error list, a "no response" message is logged;
                ' when it is True without a code, Estado stays empty.
                If objMedicamentoResult.resultado = False Then
                    objLog.fcnMostrarEstado(_lvEstado, "Id. Evento: " & _id_evento & " Fact./Remito: " & If(Val(_nro_factura) = 0, _nro_remito, _nro_factura) & " No se recibio respuesta del WS.", 1)
                    Estado = "ERROR"
                    bRetorno = False
                Else
                    Errores = "No se registraron errores."
                    bRetorno = True
                End If
            End If

            ' Uses the same existence check and random suffix as the BKP name, so both files of
            ' one call share the number.
            If System.IO.File.Exists(My.Settings.setCarpetaEventosRTA & fcnDevolverNombreArchivoEvento(_id_evento, _gln_proveedor, _nro_factura, _f_evento, _h_evento) & ".RTA") Then
                objLog.fcnEscribirArchivo(My.Settings.setCarpetaEventosRTA & fcnDevolverNombreArchivoEvento(_id_evento, _gln_proveedor, _nro_factura, _f_evento, _h_evento) & numRandom & ".RTA", Estado & "," & _codigo_transaccion, Errores)
            Else
                objLog.fcnEscribirArchivo(My.Settings.setCarpetaEventosRTA & fcnDevolverNombreArchivoEvento(_id_evento, _gln_proveedor, _nro_factura, _f_evento, _h_evento) & ".RTA", Estado & "," & _codigo_transaccion, Errores)
            End If

            Return bRetorno

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' File-based counterpart of fcnValidarEventos. It has no database step, and its RTA goes to
    ''' the events RTA folder, named after the file's stem. If parsing fails, the loader deletes the
    ''' input file before this method's Catch sees the error.
    ''' </summary>
    Public Function fcnValidarEventosDesdeArchivo(_path_archivo As String, _nombre_archivo As String, _listview As ListView) As Boolean


        Dim Errores As String = ""
        Dim Estado As String = ""
        Dim bRetorno As Boolean = False
        Dim oSQL As New cseSQL
        _codigo_transaccion = 0


        Try

            Dim ServicioClient As New WsConnector.ServiceClient(DirWS, UserWS, PassWS)
            Dim objMedicamentoResponse As ServiceReference.sendMedicamentosResponse
            Dim objMedicamentoResult As ServiceReference.webServiceResult

            objMedicamentoResponse = ServicioClient.SendMedicamentos(fcnCargarMedicamentosEventosDesdeArchivo(_path_archivo, _nombre_archivo), UserAgente, PassAgente)
            objMedicamentoResult = objMedicamentoResponse.return

            If objMedicamentoResult.codigoTransaccion <> "" And objMedicamentoResult.resultado = True Then

                _codigo_transaccion = objMedicamentoResult.codigoTransaccion
                objLog.fcnMostrarEstado(_listview, _nombre_archivo & " - Tran." & _codigo_transaccion, 0)
                Estado = "APROBADO"
                bRetorno = True

            Else

                _codigo_transaccion = 0

            End If

            If Not objMedicamentoResult.errores Is Nothing Then
                For Each Fila As ServiceReference.webServiceError In objMedicamentoResult.errores
                    Errores &= Fila._c_error.ToString & " - " & Fila._d_error.ToString & vbNewLine
                Next
                objLog.fcnMostrarEstado(_listview, _nombre_archivo & " - " & Errores, 1)
                Estado = "ERROR"
                bRetorno = False
            Else
                If objMedicamentoResult.resultado = True Then
                    Errores = "No se registraron errores."
                    bRetorno = True
                Else
                    objLog.fcnMostrarEstado(_listview, _nombre_archivo & " - Error en el archivo", 1)
                    Estado = "ERROR"
                    bRetorno = False
                End If

            End If

            objLog.fcnEscribirArchivo(My.Settings.setCarpetaEventosRTA & Split(_nombre_archivo, ".")(0) & ".RTA", Estado & "," & _codigo_transaccion, Errores)

            Return bRetorno

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Maps each grid row, in order, to one DTO that carries the shared header parameters. The cell
    ''' values supply the serial, GTIN, expiry and lot.
    ''' </summary>
    Public Function fcnCargarMedicamentosEventos(_gln_origen As String,
                                                   _cuit_origen As String,
                                                   _gln_destino As String,
                                                   _cuit_destino As String,
                                                   _nro_factura As String,
                                                   _nro_remito As String,
                                                   _f_evento As String,
                                                  _h_evento As String,
                                                   _dgPrincipal As DataGridView,
                                                   _id_evento As String) As ServiceReference.medicamentosDTO()

        Dim CantidadDeRegistros As Integer = 1
        Dim Vector As Integer
        Dim varSerial As String = Nothing
        Dim varGtin As String = Nothing
        Dim varVencimiento As String = Nothing
        Dim varLote As String = Nothing
        Dim ReDimArray() As ServiceReference.medicamentosDTO = {}

        Try

            With _dgPrincipal

                'Creamos un objeto para guardar la linea del archivo.
                For i As Integer = 0 To .RowCount - 1

                    objMedicamento = New ServiceReference.medicamentosDTO

                    ' Rows(i).Cells finds the column whatever the case of its name, which the grids that
                    ' reach here spell differently; Mono's Item(name, row) only finds an exact match.
                    varSerial = objFunciones.fcnDevolverNothing(.Rows(i).Cells("numeroserial").Value)
                    varGtin = objFunciones.fcnDevolverNothing(.Rows(i).Cells("gtin").Value)

                    ' An empty expiry cell sends Nothing. Otherwise the value goes through CDate
                    ' and is sent as dd/MM/yyyy, so a text cell must hold a date that CDate
                    ' accepts under the current culture.
                    If (.Rows(i).Cells("fechavencimiento").Value Is Nothing) Then
                        varVencimiento = Nothing
                    Else
                        varVencimiento = Format(CDate(.Rows(i).Cells("fechavencimiento").Value), "dd/MM/yyyy")
                    End If
                    If (.Rows(i).Cells("lote").Value Is Nothing) Then
                        varLote = Nothing
                    Else
                        varLote = .Rows(i).Cells("lote").Value.ToString
                    End If

                    objMedicamento.gln_origen = _gln_origen
                    objMedicamento.cuit_origen = _cuit_origen
                    objMedicamento.f_evento = _f_evento
                    objMedicamento.h_evento = _h_evento
                    objMedicamento.n_factura = _nro_factura
                    objMedicamento.n_remito = _nro_remito
                    objMedicamento.gln_destino = _gln_destino
                    objMedicamento.cuit_destino = _cuit_destino
                    objMedicamento.numero_serial = varSerial
                    objMedicamento.vencimiento = varVencimiento
                    objMedicamento.gtin = varGtin
                    objMedicamento.lote = varLote
                    objMedicamento.id_evento = _id_evento


                    ReDim Preserve ReDimArray(UBound(ReDimArray) + 1)
                    ReDimArray(Vector) = objMedicamento
                    Vector += 1

                Next

                Return ReDimArray


            End With


        Catch ex As Exception
            ' Any cell or conversion error is rewrapped with its full text; nothing has been sent
            ' yet at this point.
            Throw New Exception(ex.ToString)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Builds the base name of the BKP and RTA files: the event id passed through
    ''' fcnCompletarCadenaIzq with 3 and "0"c, then the factura. Without a supplier GLN, the date
    ''' and time follow with "/" and ":" removed, so "0001", "DD/MM/YYYY" and "HH:MM" add
    ''' "0001DDMMYYYYHHMM". With one, the GLN follows the factura instead.
    ''' </summary>
    Public Function fcnDevolverNombreArchivoEvento(_id_evento As String, _gln_proveedor As String, _nro_factura As String, _f_evento As String, _h_evento As String) As String

        If _gln_proveedor Is Nothing Then
            Return objFunciones.fcnCompletarCadenaIzq(_id_evento, 3, "0"c) & _nro_factura & Replace(_f_evento, "/", "") & Replace(_h_evento, ":", "")
        Else
            Return objFunciones.fcnCompletarCadenaIzq(_id_evento, 3, "0"c) & _nro_factura & _gln_proveedor
        End If

    End Function

    ''' <summary>
    ''' Returns a new three-letter array for origin, destination and result. Ids are matched as
    ''' exact strings, so "0100" does not match "100". Any id not listed, such as "111", keeps the
    ''' default F, P, R; "100" gives P, F, S and "110" gives F, N, R.
    ''' </summary>
    Public Function fcnOrigenDestino(_id_evento As String) As String()

        'origen, destino, resultado

        Dim _varOrigen(2) As String
        _varOrigen(0) = "F"
        _varOrigen(1) = "P"
        _varOrigen(2) = "R"

        Select Case _id_evento
            Case "98" 'orinal, factura, recepcion e instalacion
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "99"
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "100"
                _varOrigen(0) = "P"
                _varOrigen(1) = "F"
                _varOrigen(2) = "S"
            Case "101"
                _varOrigen(0) = "P"
                _varOrigen(1) = "F"
                _varOrigen(2) = "S"
            Case "102"
                _varOrigen(0) = "P"
                _varOrigen(1) = "F"
                _varOrigen(2) = "S"
            Case "103"
                _varOrigen(0) = "P"
                _varOrigen(1) = "F"
                _varOrigen(2) = "S"
            Case "104"                  'afecta stock
                _varOrigen(0) = "F"
                _varOrigen(1) = "F"
                _varOrigen(2) = "R"
            Case "105"
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "106"
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "107"                                  'Transferencia/traslado        
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "108"
                _varOrigen(0) = "P"
                _varOrigen(1) = "F"
                _varOrigen(2) = "S"
            Case "109"
                _varOrigen(0) = "P"
                _varOrigen(1) = "F"
                _varOrigen(2) = "S"
            Case "110" 'Robo - Hurto
                _varOrigen(0) = "F"
                _varOrigen(1) = "N"
                _varOrigen(2) = "R"
            Case "112"      'ajustes de inventario que afectan el stock de medicamentos
                _varOrigen(0) = "F"
                _varOrigen(1) = "N"
                _varOrigen(2) = "R"
            Case "113"
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "114"
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "115"
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "116"
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "117"          'Recupero de bienes y servicios
                _varOrigen(0) = "P"
                _varOrigen(1) = "F"
                _varOrigen(2) = "S"
            Case "118"          'Recupero de bienes y servicios
                _varOrigen(0) = "P"
                _varOrigen(1) = "F"
                _varOrigen(2) = "S"
            Case "119"
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "120"
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "121"
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "122"
                _varOrigen(0) = "F"
                _varOrigen(1) = "P"
                _varOrigen(2) = "R"
            Case "123"
                _varOrigen(0) = "P"
                _varOrigen(1) = "F"
                _varOrigen(2) = "S"
            Case "124"
                _varOrigen(0) = "P"
                _varOrigen(1) = "F"
                _varOrigen(2) = "S"
            Case "125"
                _varOrigen(0) = "F"
                _varOrigen(1) = "N"
                _varOrigen(2) = "R"
            Case "126"
                _varOrigen(0) = "F"
                _varOrigen(1) = "N"
                _varOrigen(2) = "R"
            Case "277"
                _varOrigen(0) = "P"
                _varOrigen(1) = "F"
                _varOrigen(2) = "S"
        End Select

        Return _varOrigen


    End Function

    ''' <summary>
    ''' Cancels one transaction by its code. When a code comes back, the cancellation is recorded
    ''' either in the database or by renaming the input and RTA files. The ListView gets the result;
    ''' no RTA file is written here.
    ''' </summary>
    Public Function fcnCancelarValidacion(_path_archivo As String, _nombre_archivo As String, _cod_transaccion As Long, _carpetarespuesta As String, _listview As ListView, Optional _nrosucursal As Integer = 0, Optional _dgdetalle As DataGridView = Nothing, Optional _id_comprobante As Double = 0, Optional _accion_evento As Integer = 0) As Boolean

        Dim Errores As String = ""
        Dim Estado As String = ""
        Dim bRetorno As Boolean = False
        Dim oSQL As New cseSQL

        _codigo_transaccion = 0

        Try

            Dim servicioClient As New WsConnector.ServiceClient(DirWS, UserWS, PassWS)
            Dim Respuesta As ServiceReference.sendCancelacTransaccResponse
            Dim objResultado As ServiceReference.webServiceResult

            ' The service receives only the code and the agent credentials; the file name matters
            ' only for messages and renames.
            Respuesta = servicioClient.SendCancelacTransac(_cod_transaccion, UserAgente, PassAgente)
            objResultado = Respuesta.return

            ' Cancellation counts as done whenever a transaction code comes back, and only then;
            ' resultado is not checked here.
            If objResultado.codigoTransaccion <> "" Then

                _codigo_transaccion = objResultado.codigoTransaccion
                objLog.fcnMostrarEstado(_listview, "Comprobante: " & _nombre_archivo & " Tran. " & _codigo_transaccion, 0)

                Estado = "APROBADO"
                bRetorno = True

                ' With the database on, the optional grid, branch number, voucher id and action go
                ' to insSQLEventosProductosCancelados. Otherwise both files are renamed:
                ' "V001.TXT" with code 123 becomes "V001_123.CAN".
                If My.Settings.SetUsaBaseDeDatos = "S" Then

                    oSQL.insSQLEventosProductosCancelados(_nrosucursal, _id_comprobante, _codigo_transaccion, _dgdetalle, _listview, _accion_evento)

                Else

                    objLog.fcnRenombrarArchivo(_path_archivo & _nombre_archivo, Split(_nombre_archivo, ".")(0) & "_" & _codigo_transaccion & ".CAN")
                    objLog.fcnRenombrarArchivo(_carpetarespuesta & Split(_nombre_archivo, ".")(0) & ".RTA", Split(_nombre_archivo, ".")(0) & "_" & _codigo_transaccion & ".CAN")

                End If

            Else

                _codigo_transaccion = 0

            End If

            ' A returned error list makes the result False even when a cancellation code came
            ' back.
            If Not objResultado.errores Is Nothing Then
                For Each Fila As ServiceReference.webServiceError In objResultado.errores
                    Errores &= Fila._c_error.ToString & " - " & Fila._d_error.ToString & vbNewLine
                Next
                objLog.fcnMostrarEstado(_listview, Errores, 1)
                Estado = "ERROR"
                bRetorno = False
            ElseIf _codigo_transaccion <> 0 Then
                Errores = "No se registraron errores."
                bRetorno = True
            Else
                ' Neither a transaction code nor errors came back, so nothing was cancelled.
                Estado = "ERROR"
            End If

            Return bRetorno

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Cancels the transaction whose number is the whole content of the given file, then writes an
    ''' RTA in the sales RTA folder named after the file's stem.
    ''' </summary>
    Public Function fcnCancelarValidacionDesdeArchivo(_path_archivo As String, _nombre_archivo As String, _listview As ListView) As Boolean

        Dim Errores As String = ""
        Dim Estado As String = ""
        Dim bRetorno As Boolean = False
        Dim oSQL As New cseSQL

        Try

            Dim servicioClient As New WsConnector.ServiceClient(DirWS, UserWS, PassWS)
            Dim Respuesta As ServiceReference.sendCancelacTransaccResponse
            Dim objResultado As ServiceReference.webServiceResult



            ' The file text, trimmed, must be a single number; CLng throws on empty or non-numeric
            ' text, and that is rewrapped below before any service call.
            Respuesta = servicioClient.SendCancelacTransac(CLng(fcnLeerArchivoCompleto(_path_archivo, _nombre_archivo)), UserAgente, PassAgente)

            objResultado = Respuesta.return

            If objResultado.codigoTransaccion <> "" Then

                _codigo_transaccion = objResultado.codigoTransaccion
                objLog.fcnMostrarEstado(_listview, "Transacción Cancelada Nº: " & _nombre_archivo & " Tran. " & _codigo_transaccion, 0)

                Estado = "APROBADO"
                bRetorno = True

            Else

                _codigo_transaccion = 0

            End If

            If Not objResultado.errores Is Nothing Then
                For Each Fila As ServiceReference.webServiceError In objResultado.errores
                    Errores &= Fila._c_error.ToString & " - " & Fila._d_error.ToString & vbNewLine
                Next
                objLog.fcnMostrarEstado(_listview, Errores, 1)
                Estado = "ERROR"
                bRetorno = False
            ElseIf _codigo_transaccion <> 0 Then
                Errores = "No se registraron errores."
                bRetorno = True
            Else
                ' Neither a transaction code nor errors came back, so nothing was cancelled.
                Estado = "ERROR"
            End If

            objLog.fcnEscribirArchivo(My.Settings.setCarpetaVentasRTA & Split(_nombre_archivo, ".")(0) & ".RTA", Estado & "," & _codigo_transaccion, Errores)

            Return bRetorno

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Reads the transaction number from the sale's RTA file, whose first line is "APROBADO,&lt;number&gt;".
    ''' </summary>
    Public Function fcnLeerTransaccionRTA(_nombre_archivo As String) As Long
        ' Uses the same stem-plus-".RTA" name that fcnValidar writes. A missing file or a line
        ' with no comma throws; nothing is caught here.
        Return CLng(Split(IO.File.ReadAllLines(My.Settings.setCarpetaVentasRTA & Split(_nombre_archivo, ".")(0) & ".RTA")(0), ",")(1))
    End Function

    ''' <summary>
    ''' Returns the whole file with surrounding whitespace trimmed. Errors are rethrown with the
    ''' message only, so the original stack trace is not kept in the new exception.
    ''' </summary>
    Public Function fcnLeerArchivoCompleto(_path_archivo As String, _nombre_archivo As String) As String

        Try

            subCargarArchivo(_path_archivo & _nombre_archivo)
            Return fArchivoAleer.ReadToEnd.Trim

        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            fArchivoAleer.Close()
        End Try

    End Function

    ''' <summary>
    ''' Splits a GS1 DataMatrix string into GTIN, expiry, lot and serial by application identifier:
    ''' 01 is the 14-digit GTIN, 17 is a six-digit expiry, 10 is the lot and 21 the serial. Results
    ''' come back through the ByRef arguments, and a field whose identifier is absent keeps its
    ''' incoming value.
    ''' </summary>
    Public Function fcnLeerDatamatrix(_codigo As String, ByRef _gtin As String, ByRef _vencimiento As String, ByRef _lote As String, ByRef _numeroserie As String) As Boolean

        Dim iCont As Integer = 0
        Dim varCaracter As String


        ' Length picks the layout. Under 30 characters, the lot is a fixed 10 characters and the
        ' serial takes the rest; at 30 or more, the serial is a fixed 10 and the lot takes the
        ' rest.
        If _codigo.Length < 30 Then

            ' Ends when the string is used up or after four passes. An unrecognised prefix removes
            ' nothing, so the four-pass cap is what ends the loop then. For "01" + 14 digits +
            ' "21ABC123", pass 1 takes the GTIN and pass 2 the serial "ABC123".
            Do While Not _codigo Is Nothing

                iCont += 1

                varCaracter = Mid(_codigo, 1, 2)

                Select Case varCaracter

                    Case "01"
                        _gtin = Mid(_codigo, 3, 14)
                        ' Remove takes the identifier plus the 14 digits; it throws when fewer
                        ' than 16 characters remain.
                        _codigo = _codigo.Remove(0, 16)

                    Case "17"
                        ' The six digits after the identifier go through fcnDevolverFechaDDMMYYYY,
                        ' and eight characters are removed in all.
                        _vencimiento = objFunciones.fcnDevolverFechaDDMMYYYY(Mid(_codigo, 3, 6))
                        _codigo = _codigo.Remove(0, 8)

                    Case "10"
                        _lote = Mid(_codigo, 3, 10)
                        _codigo = _codigo.Remove(0, 12)

                    Case "21"
                        ' A count equal to the length makes Mid return everything from the third
                        ' character to the end.
                        _numeroserie = Mid(_codigo, 3, _codigo.Length)
                        _codigo = _codigo.Remove(0, _codigo.Length)

                End Select

                ' Setting Nothing is what ends the loop; an empty string would otherwise keep it
                ' running.
                If _codigo = "" Then
                    _codigo = Nothing
                ElseIf iCont = 4 Then
                    _codigo = Nothing
                End If

            Loop

        Else

            Do While Not _codigo Is Nothing

                iCont += 1

                Select Case Mid(_codigo, 1, 2)

                    Case "01"
                        _gtin = Mid(_codigo, 3, 14)
                        _codigo = _codigo.Remove(0, 16)


                    Case "17"
                        _vencimiento = objFunciones.fcnDevolverFechaDDMMYYYY(Mid(_codigo, 3, 6))
                        _codigo = _codigo.Remove(0, 8)

                    Case "10"
                        ' In long codes the lot takes everything after its identifier, so any
                        ' field after the lot is consumed with it.
                        _lote = Mid(_codigo, 3, _codigo.Length)
                        _codigo = _codigo.Remove(0, _codigo.Length)

                    Case "21"
                        ' In long codes the serial is fixed at 10 characters, and Remove drops 12,
                        ' identifier included.
                        _numeroserie = Mid(_codigo, 3, 10)
                        _codigo = _codigo.Remove(0, 12)

                End Select

                If _codigo = "" Then
                    _codigo = Nothing
                ElseIf iCont = 4 Then
                    _codigo = Nothing
                End If

            Loop

        End If

    End Function

    ''' <summary>
    ''' There is no pass limit here. Any character that does not start 01, 10, 17 or 21 is dropped
    ''' one at a time, so the string always shrinks and the loop always ends. The expiry is skipped,
    ''' not returned, and so is the lot, up to the group separator (Chr(29)) that ends it; without
    ''' one, only its AI is dropped and its characters then go one at a time.
    ''' </summary>
    Public Function fcnLeerDatamatrixGenerico(_codigo As String, ByRef _gtin As String, ByRef _numeroserie As String) As Boolean

        Dim iCont As Integer = 0


        Do While Not _codigo Is Nothing

            iCont += 1

            Select Case Mid(_codigo, 1, 2)

                Case "01"
                    _gtin = Mid(_codigo, 3, 14)
                    ' The 14 characters after the identifier are the GTIN; the identifier plus
                    ' GTIN are removed together.
                    _codigo = _codigo.Remove(0, 16)

                Case "17"
                    _codigo = _codigo.Remove(0, 8)

                Case "10"
                    ' The separator's index plus one removes the identifier, the lot and the
                    ' separator. "10AB12", then Chr(29), then "21XYZ" leaves "21XYZ", so the next
                    ' pass reads serial "XYZ".
                    _codigo = _codigo.Remove(0, If(_codigo.IndexOf(Chr(29)) > 0, _codigo.IndexOf(Chr(29)) + 1, 2))

                Case "21"
                    _numeroserie = Mid(_codigo, 3, _codigo.Length)
                    ' The serial takes everything after its identifier, so any field after it is
                    ' kept inside the serial.
                    _codigo = _codigo.Remove(0, _codigo.Length)

                Case Else
                    ' Only one character is dropped, so a stray prefix such as a leading separator
                    ' costs one pass before matching resumes.
                    _codigo = _codigo.Remove(0, 1)

            End Select

            If _codigo = "" Then
                _codigo = Nothing
            End If

        Loop


    End Function

End Class
