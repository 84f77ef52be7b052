Imports WsConnector
Imports WsConnector.ServiceReference

''' <summary>
''' The screens without database: configuration, events, reception, file cancellation and resend.
''' </summary>
Public Class PantallasTests
    ''' <summary>
    ''' Folders without the database; xUnit builds a new instance for each test, so each test gets
    ''' fresh ones.
    ''' </summary>
    Private ReadOnly raiz As String = fcnPrepararCarpetas()

    ''' <summary>
    ''' Leaves an approved sale as the main poll would. It validates a new file in IN against the
    ''' service, moves it to BKP, and returns the transaction number read from its RTA.
    ''' </summary>
    Private Function fcnVentaAprobada(ByVal _nombre As String) As Long
        File.WriteAllText(raiz & "IN/" & _nombre, fcnVenta(fcnSerial()))
        Assert.True(New cseValidar().fcnValidar(Ajustes.setCarpetaVentasIN, _nombre, Nothing, New ListView))
        File.Move(raiz & "IN/" & _nombre, raiz & "BKP/" & _nombre)
        Return New cseValidar().fcnLeerTransaccionRTA(_nombre)
    End Function

    <Fact>
    Public Sub Configuracion_MuestraYGuardaLosAjustes()
        Dim _forma As New frmConfiguracion
        _forma.Show()
        ' The screen shows what fcnPrepararCarpetas set: the service address, the sales RTA folder
        ' in the sales OUT box, and terminal unchecked because SetEsTerminal is "N".
        Assert.Equal(Servicio, _forma.txtWS.Text)
        Assert.Equal(raiz & "RTA/", _forma.txtCarpetaVentasOUT.Text)
        Assert.False(_forma.chkEsTerminal.Checked)

        _forma.txtGLNOrigen.Text = "1112223334445"
        ' The purchases OUT box is stored in setCarpetaEventosRTA, as the assert below shows.
        _forma.txtCarpetaComprasOUT.Text = raiz & "OTRA/"
        _forma.chkEsTerminal.Checked = True
        Using _cerrador As New cseCerrarMensajes
            ' Saving ends in exactly one message box.
            _forma.tsbotonGuardar.PerformClick()
            Assert.Equal(1, _cerrador.Cerrados)
        End Using
        Assert.Equal("1112223334445", Ajustes.setGLNorigen)
        Assert.Equal(raiz & "OTRA/", Ajustes.setCarpetaEventosRTA)
        ' The checked terminal box is stored as "S".
        Assert.Equal("S", Ajustes.SetEsTerminal)
        _forma.Close()
    End Sub

    <Fact>
    Public Sub Eventos_ElProductoElegidoSeValidaYQuedanBKPyRTA()
        ' Two products, so the "IBUP" search below has one to leave out.
        File.WriteAllText(raiz & "ADIC/productos.csv", "1234,X,IBUPROFENO 400,3,4,5,6,7,8,07791234567890" & vbLf & "5678,X,AMOXICILINA,3,4,5,6,7,8,07790000000001" & vbLf)
        ' This must be the default instance, because frmProductos writes its choice into
        ' frmEventos.dgPrincipal.
        Dim _eventos As frmEventos = NetTraz.My.MyProject.Forms.frmEventos
        _eventos.Show()
        Assert.Equal(Socio, _eventos.txtGLNDestino.Text)
        Using _cerrador As New cseCerrarMensajes
            ' Sending from the empty form ends in exactly one message box.
            _eventos.tsbEnviar.PerformClick()
            Assert.Equal(1, _cerrador.Cerrados)
        End Using
        ' Event 105 is chosen by the code at the start of its combo text, and choosing it enables
        ' the destination group.
        _eventos.cboxEventos.SelectedIndex = _eventos.cboxEventos.Items.Cast(Of String).ToList().FindIndex(Function(e) e.StartsWith("105,"))
        Assert.True(_eventos.gboxDestino.Enabled)

        _eventos.txtProducto.Text = "IBUP"
        ' Enter, character 13, in the product box opens the picker with only the matching row.
        subInvocar(_eventos, "txtProducto_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Dim _productos As frmProductos = NetTraz.My.MyProject.Forms.frmProductos
        Assert.Equal(1, _productos.dgPrincipal.Rows.Count)
        _productos.dgPrincipal.CurrentCell = _productos.dgPrincipal.Rows(0).Cells(0)
        ' Enter in the picker fills row 0 of the events grid and moves frmEventos.i to 1. This
        ' list has no serial column, so serial, expiry and lot are typed below.
        subInvocar(_productos, "dgPrincipal_KeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal(1, _eventos.i)
        Assert.Equal("IBUPROFENO 400", _eventos.dgPrincipal.Item("descripcionproducto", 0).Value)
        Assert.Equal("07791234567890", _eventos.dgPrincipal.Item("Gtin", 0).Value)

        _eventos.dgPrincipal.Item("NumeroSerial", 0).Value = fcnSerial()
        _eventos.dgPrincipal.Item("FechaVencimiento", 0).Value = "31/12/2030"
        _eventos.dgPrincipal.Item("Lote", 0).Value = "L1"
        ' What tsbEnviar sends for event 105 (origin F, destination P) once the user confirms.
        Assert.True(New cseValidar().fcnValidarEventos(Farmacia, "20000000001", Socio, "30000000007", "77", "0", Format(Now, "dd/MM/yyyy"), "10:30", _eventos.dgPrincipal, "105", _eventos.listEstado, -1, Socio))
        ' The backup and response files are named from event, invoice and destination GLN: "105" &
        ' "77" & Socio.
        Assert.True(File.Exists(raiz & "EVBKP/10577" & Socio & ".BKP"))
        Assert.StartsWith("APROBADO,", File.ReadAllLines(raiz & "EVRTA/10577" & Socio & ".RTA")(0))
        ' With the invoice box left empty, the delivery note names the event and the files are kept.
        _eventos.dgPrincipal.Item("NumeroSerial", 0).Value = fcnSerial()
        Assert.True(New cseValidar().fcnValidarEventos(Farmacia, "20000000001", Socio, "30000000007", "", "5", Format(Now, "dd/MM/yyyy"), "10:30", _eventos.dgPrincipal, "105", _eventos.listEstado, -1, Socio))
        Assert.Contains("Fact./Remito: 5 ", _eventos.listEstado.Items(_eventos.listEstado.Items.Count - 1).SubItems(1).Text)
        ' With no invoice, the names carry only event and GLN.
        Assert.True(File.Exists(raiz & "EVBKP/105" & Socio & ".BKP"))
        Assert.StartsWith("APROBADO,", File.ReadAllLines(raiz & "EVRTA/105" & Socio & ".RTA")(0))
        _eventos.Close()
    End Sub

    <Fact>
    Public Sub Recepcion_BuscaConfirmaYAlertaLoQueEnviaElSocio()
        Dim _confirmar As String = fcnSerial(), _alertar As String = fcnSerial()
        Dim _socio As New ServiceClient(Servicio, "testwservice", "testwservicepass")
        ' The partner's account sends two units to this pharmacy, so reception has something to
        ' list.
        Dim _unidades = {_confirmar, _alertar}.Select(Function(s) New medicamentosDTO With {.gtin = "07791234567890", .numero_serial = s, .lote = "L1",
            .vencimiento = "31/12/2030", .id_evento = "1", .f_evento = Format(Now, "dd/MM/yyyy"), .h_evento = "09:00", .gln_origen = Socio, .gln_destino = Farmacia, .n_factura = "88"}).ToArray()
        Assert.True(_socio.SendMedicamentos(_unidades, Socio, "2").return.resultado)

        Dim _forma As New frmRecepcion
        _forma.Show()
        Assert.Equal(Socio, _forma.txtGLNDestino.Text)
        _forma.dtFechaTransDesde.Checked = True
        _forma.btnBuscar.PerformClick()
        ' Finds a row by serial, or Nothing when it is absent, which the later Assert.Null calls
        ' rely on.
        Dim Fila = Function(s As String) _forma.dgPrincipal.Rows.Cast(Of DataGridViewRow).SingleOrDefault(Function(r) CStr(r.Cells("nro_serial").Value) = s)
        ' Units nobody has acted on are listed as INFORMADA.
        Assert.Equal("INFORMADA", Fila(_alertar).Cells("estado").Value)
        _forma.btnSeleccionar.PerformClick()
        Assert.True(_forma.dgPrincipal.Rows.Cast(Of DataGridViewRow).All(Function(r) CBool(r.Cells("check").Value)))
        _forma.btnDesSeleccionar.PerformClick()
        Assert.False(_forma.dgPrincipal.Rows.Cast(Of DataGridViewRow).Any(Function(r) CBool(r.Cells("check").Value)))

        Fila(_confirmar).Cells("check").Value = True
        ' An origin name with a comma checks the quoting in the COF file.
        Fila(_confirmar).Cells("razon_social_origen").Value = "DROGUERIA SUR, S.A."
        Using _cerrador As New cseCerrarMensajes
            _forma.btnConfirmar.PerformClick()
            Assert.Equal(1, _cerrador.Cerrados)
        End Using
        ' The confirmed row turns GreenYellow, and Single() requires exactly one .COF file in the
        ' events RTA folder.
        Assert.Equal(Color.GreenYellow, Fila(_confirmar).DefaultCellStyle.BackColor)
        Dim _cof As String = File.ReadAllText(Directory.GetFiles(raiz & "EVRTA", "*.COF").Single())
        Assert.Contains(_confirmar, _cof)
        ' A name holding a comma stays one field.
        Assert.Contains(",""DROGUERIA SUR, S.A."",", _cof)

        Fila(_confirmar).Cells("check").Value = False
        Fila(_alertar).Cells("check").Value = True
        Using _cerrador As New cseCerrarMensajes
            _forma.btnAlertar.PerformClick()
        End Using
        ' Alerting writes one .ALT file naming the unit.
        Assert.Contains(_alertar, File.ReadAllText(Directory.GetFiles(raiz & "EVRTA", "*.ALT").Single()))

        _forma.btnBuscar.PerformClick()
        ' After confirmation the unit drops out of the list.
        Assert.Null(Fila(_confirmar))
        ' "Informada" lists the units not alerted; "Alertada" the alerted ones.
        Assert.Null(Fila(_alertar))
        _forma.rbAlertada.Checked = True
        _forma.btnBuscar.PerformClick()
        Assert.Equal("ALERTADA", Fila(_alertar).Cells("estado").Value)

        ' With no destination GLN, the search ends in exactly one message box.
        _forma.txtGLNDestino.Text = ""
        Using _cerrador As New cseCerrarMensajes
            _forma.btnBuscar.PerformClick()
            Assert.Equal(1, _cerrador.Cerrados)
        End Using
        _forma.Close()
    End Sub

    <Fact>
    Public Sub CancelarArchivo_RenombraVentaYRtaConLaTransaccionDeCancelacion()
        fcnVentaAprobada("v.in")
        Dim _forma As New frmCancelar
        _forma.Show()
        ' Cancelling with nothing selected logs an error as the first status entry.
        _forma.btnCancelar.PerformClick()
        Assert.Equal(1, _forma.listEstado.Items(0).ImageIndex)

        _forma.listArchivos.Items(0).Selected = True
        _forma.btnCancelar.PerformClick()
        ' The sale becomes v_<transaction>.CAN in BKP, its RTA gets the same name in RTA, and the
        ' list is left empty.
        Dim _cancelada As String = Path.GetFileName(Directory.GetFiles(raiz & "BKP", "v_*.CAN").Single())
        Assert.True(File.Exists(raiz & "RTA/" & _cancelada))
        Assert.False(File.Exists(raiz & "BKP/v.in"))
        Assert.Equal(0, _forma.listArchivos.Items.Count)
        _forma.Close()
    End Sub

    <Fact>
    Public Sub Reenviar_DevuelveLosRechazadosAINoAvisaQueNoHay()
        Dim _principal As New frmPrincipal
        _principal.Show()
        ' The timer is off, so only the explicit Timer_Tick below polls IN.
        _principal.Timer.Enabled = False
        Using _cerrador As New cseCerrarMensajes
            ' With RDO empty, Reenviar ends in exactly one message box.
            _principal.tsbReenviar.PerformClick()
            Assert.Equal(1, _cerrador.Cerrados)
        End Using

        File.WriteAllText(raiz & "RDO/r.in", fcnVenta(fcnSerial()))
        Dim _forma As New frmReenviar
        _forma.Show()
        _forma.btnReenviar.PerformClick()
        ' Resending with nothing checked logs an error first.
        Assert.Equal(1, _forma.listEstado.Items(0).ImageIndex)
        _forma.listArchivos.Items(0).Checked = True
        _forma.btnReenviar.PerformClick()
        Assert.True(File.Exists(raiz & "IN/r.in"))

        ' One poll validates the resent file and moves it into BKP.
        subInvocar(_principal, "Timer_Tick")
        Assert.True(File.Exists(raiz & "BKP/r.in"))
        _forma.Close()
        _principal.Close()
    End Sub

End Class
