Imports WsConnector
Imports WsConnector.ServiceReference

''' <summary>
''' The screens and files with the Firebird database on (NETTRAZ_TEST_DB, started by `run.sh test`).
''' </summary>
Public Class BaseDatosTests
    ''' <summary>
    ''' Fresh folders with SetUsaBaseDeDatos set to "S", so the screens also read and write the
    ''' Firebird database.
    ''' </summary>
    Private ReadOnly raiz As String = fcnPrepararCarpetas(True)
    ''' <summary>
    ''' A random number from 100000 to 999998, since Random.Next excludes its upper bound. It serves
    ''' as invoice number and customer document and keeps each test's rows apart in the shared
    ''' database.
    ''' </summary>
    Private ReadOnly factura As String = CStr(New Random().Next(100000, 999999))

    ''' <summary>
    ''' Upserts the branch, drug, product 1234 with its GTIN, and supplier 1 carrying Socio's GLN.
    ''' UPDATE OR INSERT ... MATCHING lets each test instance run this again without duplicating
    ''' rows.
    ''' </summary>
    Public Sub New()
        fcnConsultar("UPDATE OR INSERT INTO SUMASUCURSAL (NRO_SUCURSAL) VALUES (1) MATCHING (NRO_SUCURSAL)")
        fcnConsultar("UPDATE OR INSERT INTO PRMAMONODROGA (COD_DROGA) VALUES (1) MATCHING (COD_DROGA)")
        fcnConsultar("UPDATE OR INSERT INTO PRMAPRODUCTO VALUES ('1234', '07791234567890', 'IBUPROFENO 400', 1) MATCHING (COD_ALFABETA)")
        fcnConsultar("UPDATE OR INSERT INTO COMAPROVEEDOR VALUES ('1', 'DROGUERIA DE PRUEBA', '30000000007', @p0) MATCHING (COD_PROVEEDOR)", Socio)
    End Sub

    ''' <summary>
    ''' Returns Nothing when no lot row holds that serial.
    ''' </summary>
    Private Function fcnStock(ByVal _serial As String) As Object
        Return fcnConsultar("SELECT CAN_STOCK FROM PRMALOTES WHERE NRO_SERIE = @p0", _serial)
    End Function

    <Fact>
    Public Sub Venta_SeGuardaConClienteLineasYStockYSeCancelaDesdeLaPantalla()
        Dim _serial As String = fcnSerial()
        ' One unit in stock for product 1234 under this serial, so the sale can take it from 1 to
        ' 0.
        fcnConsultar("INSERT INTO PRMALOTES VALUES (1, '1234', 'L001', '2030-12-31', '07791234567890', @p0, 1)", _serial)
        Dim _principal As New frmPrincipal
        _principal.Show()
        ' The timer is off, so only the explicit Timer_Tick calls poll the IN folder.
        _principal.Timer.Enabled = False
        ' The customer's document is the invoice number itself, and ",M,D," becomes ",M,L," in the
        ' customer fields.
        File.WriteAllText(raiz & "IN/a.in", fcnVenta(_serial, factura, factura).Replace(",M,D,", ",M,L,"))
        subInvocar(_principal, "Timer_Tick")
        Assert.True(File.Exists(raiz & "BKP/a.in"))
        Assert.Equal("PEREZ", fcnConsultar("SELECT APELLIDO FROM VTMACOMPROBTRAZABILIDAD WHERE NRO_COMPROBANTE = @p0", factura))
        ' A second sale to the same customer adds no customer.
        File.WriteAllText(raiz & "IN/c.in", fcnVenta(fcnSerial(), CStr(CLng(factura) + 1), factura).Replace(",M,D,", ",M,L,"))
        subInvocar(_principal, "Timer_Tick")
        ' The L written into the file is stored as document type LC.
        Assert.Equal("LC", fcnConsultar("SELECT TIPO_DOCUMENTO FROM VTMACOMPROBTRAZABILIDAD WHERE NRO_COMPROBANTE = @p0", factura))
        Assert.Equal(1, fcnConsultar("SELECT COUNT(*) FROM MKMACLIENTE WHERE NRO_DOC = @p0", factura))
        ' The sale is stored as event 111 for the serial, and the lot's stock drops from 1 to 0.
        Assert.Equal(1, fcnConsultar("SELECT COUNT(*) FROM PRMAEVENTOSPRODUCTO WHERE NRO_SERIE = @p0 AND ID_EVENTO = 111", _serial))
        Assert.Equal(0, fcnStock(_serial))

        ' A third sale reuses the first invoice number with a serial that has no lot. The service
        ' approves it, but the database step does not, so the file stays in IN with _ERROR_BD
        ' appended.
        File.WriteAllText(raiz & "IN/b.in", fcnVenta(fcnSerial(), factura))
        subInvocar(_principal, "Timer_Tick")
        Assert.True(File.Exists(raiz & "IN/b.in_ERROR_BD"))
        Assert.StartsWith("APROBADO,", File.ReadAllLines(raiz & "RTA/b.RTA")(0))
        _principal.Close()

        Dim _cancelar As New frmCancelarEventos
        _cancelar.Show()
        ' The cancel screen starts with Socio as destination GLN.
        Assert.Equal(Socio, _cancelar.txtGLNDestino.Text)
        _cancelar.rbVentas.Checked = True
        _cancelar.txtTipoCpbt.Text = "FA"
        _cancelar.txtNumeroCpbt.Text = factura
        _cancelar.tsbBuscar.PerformClick()
        ' Searching by FA and the invoice finds only the first stored sale; the third sale never
        ' reached the database.
        Assert.Equal(1, _cancelar.dgMaestro.Rows.Count)
        Assert.Equal(_serial, _cancelar.dgDetalle.Rows(0).Cells("nro_serie").Value)
        Dim _fila As DataGridViewRow = _cancelar.dgMaestro.CurrentRow
        ' What tsbEnviar does for a sale once the user confirms.
        Assert.True(New cseValidar().fcnCancelarValidacion(Ajustes.setCarpetaVentasBKP, "", CLng(_fila.Cells("nro_transaccion").Value), Ajustes.setCarpetaVentasRTA, _cancelar.listEstado,
            CInt(_fila.Cells("nro_sucursal").Value), _cancelar.dgDetalle, CDbl(_fila.Cells("id_comprobante").Value), 1))
        ' The cancellation marks both the voucher and the unit's event as annulled and puts the
        ' unit back in stock, 0 to 1.
        Assert.Equal("S", fcnConsultar("SELECT MAR_ANULADO FROM VTMACOMPROBTRAZABILIDAD WHERE NRO_COMPROBANTE = @p0", factura))
        Assert.Equal("S", fcnConsultar("SELECT MAR_ANULADO FROM PRMAEVENTOSPRODUCTO WHERE NRO_SERIE = @p0", _serial))
        Assert.Equal(1, fcnStock(_serial))
        _cancelar.tsbBuscar.PerformClick()
        ' Annulled vouchers no longer come up in the search.
        Assert.Equal(0, _cancelar.dgMaestro.Rows.Count)
        _cancelar.Close()
    End Sub

    <Fact>
    Public Sub ProcesarPendiente_GuardaLaVentaConLaTransaccionDeSuRta()
        ' A sale the service approved but the database did not store; its RTA carries transaction
        ' 4242 after APROBADO.
        File.WriteAllText(raiz & "IN/p.in_ERROR_BD", fcnVenta(fcnSerial(), factura))
        File.WriteAllText(raiz & "RTA/p.RTA", "APROBADO,4242" & vbLf & "No se registraron errores." & vbLf)
        Dim _forma As New frmProcesarPendienteDB
        _forma.Show()
        ' Processing with nothing checked writes one error entry (icon 1) first.
        _forma.btnProcesar.PerformClick()
        Assert.Equal(1, _forma.listEstado.Items(0).ImageIndex)

        _forma.listArchivos.Items(0).Checked = True
        _forma.btnProcesar.PerformClick()
        ' The file lands in BKP without the _ERROR_BD suffix and is stored with 4242 taken from
        ' the RTA.
        Assert.True(File.Exists(raiz & "BKP/p.in"))
        Assert.Equal(4242L, fcnConsultar("SELECT NRO_TRANSACCION FROM VTMACOMPROBTRAZABILIDAD WHERE NRO_COMPROBANTE = @p0", factura))
        _forma.Close()
    End Sub

    <Fact>
    Public Sub BaseDatos_ProbarPintaVerdeORojoYGuardar()
        Dim _forma As New frmBaseDatos
        _forma.Show()
        Assert.Equal(Ajustes.setConexionDAT, _forma.txtConexion.Text)
        _forma.btnProbar.PerformClick()
        ' A connection string that opens paints the box GreenYellow.
        Assert.Equal(Color.GreenYellow, _forma.txtConexion.BackColor)

        ' A path that does not exist makes the test fail and paints the box Red, yet Guardar still
        ' stores that string.
        Dim _mala As String = Ajustes.setConexionDAT.Replace("Database=", "Database=/no/existe")
        _forma.txtConexion.Text = _mala
        _forma.btnProbar.PerformClick()
        Assert.Equal(Color.Red, _forma.txtConexion.BackColor)
        _forma.btnGuardar.PerformClick()
        Assert.Equal(_mala, Ajustes.setConexionDAT)
        _forma.Close()
    End Sub

    <Fact>
    Public Sub EventosConBase_ListaProductosDeLaBaseYMueveStock()
        Dim _serial As String = fcnSerial()
        ' This must be the default instance, because frmProductos writes into
        ' frmEventos.dgPrincipal.
        Dim _eventos As frmEventos = NetTraz.My.MyProject.Forms.frmEventos
        _eventos.Show()
        ' Showing the form fills the shared product list from the database, including the product
        ' the constructor upserted.
        Assert.Contains(NetTraz.mdPrincipal.dtProductosPublica.Rows.Cast(Of DataRow), Function(r) CStr(r("descripcion")) = "IBUPROFENO 400")
        _eventos.cboxEventos.SelectedIndex = _eventos.cboxEventos.Items.Cast(Of String).ToList().FindIndex(Function(e) e.StartsWith("101,"))
        _eventos.txtProducto.Text = "IBUP"
        subInvocar(_eventos, "txtProducto_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Dim _productos As frmProductos = NetTraz.My.MyProject.Forms.frmProductos
        _productos.dgPrincipal.CurrentCell = _productos.dgPrincipal.Rows(0).Cells(0)
        subInvocar(_productos, "dgPrincipal_CellDoubleClick", New DataGridViewCellEventArgs(0, 0))
        ' Serial, expiry and lot are typed as the user would type them.
        _eventos.dgPrincipal.Item("NumeroSerial", 0).Value = _serial
        _eventos.dgPrincipal.Item("FechaVencimiento", 0).Value = "31/12/2030"
        _eventos.dgPrincipal.Item("Lote", 0).Value = "L9"
        ' Event 101 comes from the partner (P) to this pharmacy (F) and adds stock (S).
        Assert.True(New cseValidar().fcnValidarEventos(Socio, "30000000007", Farmacia, "20000000001", factura, "0", Format(Now, "dd/MM/yyyy"), "11:00", _eventos.dgPrincipal, "101", _eventos.listEstado, 1, Socio))
        ' The voucher keeps Socio as origin, and the new serial now has a lot with one unit.
        Assert.Equal(Socio, fcnConsultar("SELECT GLN_ORIGEN FROM VTMACOMPROBTRAZABILIDAD WHERE NRO_COMPROBANTE = @p0 AND ID_EVENTO = 101", factura))
        Assert.Equal(1, fcnStock(_serial))
        _eventos.Close()
    End Sub

    <Fact>
    Public Sub RecepcionConBase_CadaUnidadConfirmadaSeRegistraUnaVezYSeCancela()
        Dim _seriales() As String = {fcnSerial(), fcnSerial(), fcnSerial()}
        Dim _unidades = _seriales.Select(Function(s) New medicamentosDTO With {.gtin = "07791234567890", .numero_serial = s, .lote = "L1", .vencimiento = "31/12/2030",
            .id_evento = "1", .f_evento = Format(Now, "dd/MM/yyyy"), .h_evento = "09:00", .gln_origen = Socio, .gln_destino = Farmacia, .n_factura = factura}).ToArray()
        ' Three units sent to this pharmacy straight through the service under the partner's
        ' account; only the first two are confirmed below.
        Assert.True(New ServiceClient(Servicio, "testwservice", "testwservicepass").SendMedicamentos(_unidades, Socio, "2").return.resultado)

        Dim _forma As New frmRecepcion
        _forma.Show()
        _forma.dtFechaTransDesde.Checked = True
        _forma.btnBuscar.PerformClick()
        For Each _serial As String In _seriales.Take(2)
            _forma.dgPrincipal.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("nro_serial").Value) = _serial).Cells("check").Value = True
        Next
        ' Confirming opens message boxes, and the closer shuts each one so the click returns.
        Using _cerrador As New cseCerrarMensajes
            _forma.btnConfirmar.PerformClick()
        End Using
        For Each _serial As String In _seriales.Take(2)
            ' Each confirmed unit gets exactly one event 101 and one unit of stock.
            Assert.Equal(1, fcnConsultar("SELECT COUNT(*) FROM PRMAEVENTOSPRODUCTO WHERE NRO_SERIE = @p0 AND ID_EVENTO = 101", _serial))
            Assert.Equal(1, fcnStock(_serial))
        Next
        ' The unchecked unit left no event rows at all.
        Assert.Equal(0, fcnConsultar("SELECT COUNT(*) FROM PRMAEVENTOSPRODUCTO WHERE NRO_SERIE = @p0", _seriales(2)))

        ' Cancelling the first unit's voucher (event 101, "S") annuls it, takes its stock back down
        ' and leaves the unit pending again; the second voucher stays as it was.
        Dim _cancelar As New frmCancelarEventos
        _cancelar.Show()
        _cancelar.rbEventos.Checked = True
        _cancelar.tsbBuscar.PerformClick()
        ' The first unit's voucher is picked by its id, because the search may list other vouchers
        ' from the shared database.
        Dim _comprobante As Object = fcnConsultar("SELECT ID_COMPROBANTE FROM PRMAEVENTOSPRODUCTO WHERE NRO_SERIE = @p0", _seriales(0))
        _cancelar.dgMaestro.CurrentCell = _cancelar.dgMaestro.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("id_comprobante").Value.Equals(_comprobante)).Cells(0)
        ' Runs the master grid's click handler once the current cell is on that voucher.
        subInvocar(_cancelar, "dgMaestro_Click")
        ' Answers Yes to the confirmation that tsbEnviar asks for.
        Using _cerrador As New cseCerrarMensajes With {.Respuesta = DialogResult.Yes}
            _cancelar.tsbEnviar.PerformClick()
        End Using
        ' No status entry carries the error icon.
        Assert.Equal(0, _cancelar.listEstado.Items.Cast(Of ListViewItem).Count(Function(i) i.ImageIndex = 1))
        Assert.Equal("S", fcnConsultar("SELECT MAR_ANULADO FROM PRMAEVENTOSPRODUCTO WHERE NRO_SERIE = @p0 AND NRO_TRANSACCION_CAN > 0", _seriales(0)))
        Assert.Equal(0, fcnStock(_seriales(0)))
        Assert.Equal("N", fcnConsultar("SELECT MAR_ANULADO FROM PRMAEVENTOSPRODUCTO WHERE NRO_SERIE = @p0", _seriales(1)))
        Assert.Equal(1, fcnStock(_seriales(1)))
        _cancelar.Close()
        _forma.btnBuscar.PerformClick()
        ' After a new search, reception lists the first unit again.
        Assert.Contains(_forma.dgPrincipal.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("nro_serial").Value) = _seriales(0))
        _forma.Close()
    End Sub

End Class
