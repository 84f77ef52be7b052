''' <summary>
''' The rules the screens and files rest on: header and detail parsing, file naming, origin and
''' destination by event, and the CSV loaders.
''' </summary>
Public Class ReglasTests
    ''' <summary>
    ''' Each test gets its own prepared folder tree and its own cseValidar, because xUnit builds a
    ''' new instance per test.
    ''' </summary>
    Private ReadOnly raiz As String = fcnPrepararCarpetas()
    Private ReadOnly validar As New cseValidar

    <Fact>
    Public Sub Venta_CorrientesIntercambiaRemitoYFacturaYBuscaLaObraSocial()
        ' The sale header holds date and time, a type, two document numbers, the obra social code,
        ' the member number, then further fields. The detail line starts with a code before the
        ' serial.
        File.WriteAllText(raiz & "IN/r.in", "15/12/2026 10:30,REM,100,200,OS1,555,A,B,1,M,D,2,C,1,L,P" & vbLf & "1234,SER,31/12/2030,07791234567890,L1" & vbLf)
        ' The code is matched against the first column and replaced by the third, so OS1 maps to
        ' 900 even though OS0 comes first.
        File.WriteAllText(raiz & "ADIC/OS.CSV", "OS0,OTRA,800,A" & vbLf & "OS1,OBRA,900,A" & vbLf)
        Dim _obras As List(Of csePropiedades) = validar.fcnLeerObrasSociales(raiz & "ADIC/OS.CSV")

        ' With SetUsuarioCorrientes at N, the fourth header field is the invoice and the third the
        ' remito: 200 and 100.
        Ajustes.SetUsuarioCorrientes = "N"
        Dim _unidad = validar.fcnCargarMedicamentos(raiz & "IN/", "r.in", _obras).Single()
        Assert.Equal("200", _unidad.n_factura)
        Assert.Equal("100", _unidad.n_remito)
        Assert.Equal("900", _unidad.id_obra_social)
        Assert.Equal("555", _unidad.nro_asociado)
        ' The first field splits at the space into date and time, and this sale gets event 111.
        Assert.Equal("15/12/2026", _unidad.f_evento)
        Assert.Equal("10:30", _unidad.h_evento)
        Assert.Equal("SER", _unidad.numero_serial)
        Assert.Equal("111", _unidad.id_evento)

        ' At S the two numbers swap places.
        Ajustes.SetUsuarioCorrientes = "S"
        _unidad = validar.fcnCargarMedicamentos(raiz & "IN/", "r.in", _obras).Single()
        Assert.Equal("100", _unidad.n_factura)
        Assert.Equal("200", _unidad.n_remito)
    End Sub

    <Fact>
    Public Sub Evento_LaCabeceraDaLasPartesYElDetalleEmpiezaEnElSerial()
        ' The event header is date and time, two fields, Farmacia, a number, Socio, a number and
        ' the event id. The sixth field becomes gln_destino.
        File.WriteAllText(raiz & "IN/e.co", "15/12/2026 10:30,7,8," & Farmacia & ",20000000001," & Socio & ",30000000007,105" & vbLf & "SER,31/12/2030,07791234567890,L1" & vbLf)
        ' Unlike a sale, an event detail line starts at the serial, followed by expiry and GTIN.
        Dim _unidad = validar.fcnCargarMedicamentosEventosDesdeArchivo(raiz & "IN/", "e.co").Single()
        Assert.Equal(Socio, _unidad.gln_destino)
        Assert.Equal("105", _unidad.id_evento)
        Assert.Equal("SER", _unidad.numero_serial)
        Assert.Equal("07791234567890", _unidad.gtin)

        ' A short header with a serial-only detail makes loading throw, and the file is deleted
        ' from IN as well.
        File.WriteAllText(raiz & "IN/m.co", "15/12/2026 10:30,7,8" & vbLf & "SER" & vbLf)
        Assert.ThrowsAny(Of Exception)(Function() validar.fcnCargarMedicamentosEventosDesdeArchivo(raiz & "IN/", "m.co"))
        Assert.False(File.Exists(raiz & "IN/m.co"))
    End Sub

    <Fact>
    Public Sub NombresDeArchivoYOrigenDestinoPorEvento()
        ' Without a GLN, the name is the event padded to three digits, the second argument, the
        ' date without slashes and the time without the colon: 098 + 12 + 15122026 + 1030.
        Assert.Equal("09812151220261030", validar.fcnDevolverNombreArchivoEvento("98", Nothing, "12", "15/12/2026", "10:30"))
        ' When a GLN is given, it takes the place of the date and time: 105 + 12 + Socio.
        Assert.Equal("10512" & Socio, validar.fcnDevolverNombreArchivoEvento("105", Socio, "12", "15/12/2026", "10:30"))
        ' Each event id maps to an array of three letters; 999 gets F, P, R.
        Assert.Equal(New String() {"P", "F", "S"}, validar.fcnOrigenDestino("100"))
        Assert.Equal(New String() {"F", "N", "R"}, validar.fcnOrigenDestino("110"))
        Assert.Equal(New String() {"F", "F", "R"}, validar.fcnOrigenDestino("104"))
        Assert.Equal(New String() {"F", "P", "R"}, validar.fcnOrigenDestino("999"))
    End Sub

    <Fact>
    Public Sub CargadoresCSV_FallanConUnaLineaCorta()
        Dim _combo As New cseComboBox
        ' A product line has ten fields, and the third is the description.
        File.WriteAllText(raiz & "ADIC/productos.csv", "1234,X,IBUPROFENO,3,4,5,6,7,8,7791234567890" & vbLf)
        Assert.Equal("IBUPROFENO", _combo.fcnCargarProductosEnLista(raiz & "ADIC/productos.csv", New ToolStripProgressBar).Rows(0)("descripcion"))
        ' One three-field line makes the whole load throw, not just skip that row.
        File.AppendAllText(raiz & "ADIC/productos.csv", "1235,Y,CORTA" & vbLf)
        Assert.ThrowsAny(Of Exception)(Function() _combo.fcnCargarProductosEnLista(raiz & "ADIC/productos.csv", New ToolStripProgressBar))

        ' The stock loader throws on this line.
        File.WriteAllText(raiz & "ADIC/stock.csv", "1,0,15/12/2026,1234,IBU,07791234567890,SER,779,1,31/12/2030" & vbLf)
        Assert.ThrowsAny(Of Exception)(Function() _combo.fcnCargarProductosConStock(raiz & "ADIC/stock.csv", New ToolStripProgressBar))

        ' A supplier line with only two fields makes the load throw.
        File.AppendAllText(raiz & "ADIC/PROVEEDORES.CSV", "2,SIN GLN" & vbLf)
        Assert.ThrowsAny(Of Exception)(Function() _combo.fcnCargarProveedores(True, New ComboBox, raiz & "ADIC/PROVEEDORES.CSV"))

        ' An obra social line needs four fields, so with two the read fails.
        File.WriteAllText(raiz & "ADIC/OS.CSV", "OS1,OBRA" & vbLf)
        Assert.ThrowsAny(Of Exception)(Function() validar.fcnLeerObrasSociales(raiz & "ADIC/OS.CSV"))
    End Sub

End Class
