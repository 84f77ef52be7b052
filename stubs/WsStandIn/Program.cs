// STAND-IN: a small working replacement for the traceability web service that WsConnector calls.
// It is not the real service: it answers the nine SOAP 1.1 operations of IWebService over HTTPS,
// checks the WS-Security username token and the agents of agentes.csv, and keeps every
// transaction in memory, so all is lost when it stops.
// Usage: dotnet WsStandIn.dll --urls https://127.0.0.1:8443 (WS_USER, WS_PASS, WS_AGENTES set).
using System.Globalization;
using System.Xml.Linq;

var app = WebApplication.Create(args);
var servicio = new Servicio(Environment.GetEnvironmentVariable("WS_USER"), Environment.GetEnvironmentVariable("WS_PASS"),
    Environment.GetEnvironmentVariable("WS_AGENTES") ?? Path.Combine(AppContext.BaseDirectory, "agentes.csv"));
app.MapPost("/{**ruta}", async (HttpContext ctx) =>
{
    var pedido = await XDocument.LoadAsync(ctx.Request.Body, LoadOptions.None, ctx.RequestAborted);
    var (codigo, respuesta) = servicio.Atender(pedido);
    ctx.Response.StatusCode = codigo;
    ctx.Response.ContentType = "text/xml; charset=utf-8";
    await ctx.Response.WriteAsync(respuesta.ToString(SaveOptions.DisableFormatting));
});
app.Run();

class Unidad
{
    public long Id, Global, Evento, Asociada; public int Estado = 1;   // 1 informed, 3 alerted; Asociada: the confirmation's number
    public bool Confirmada, Cancelada;
    public string Informador, Origen, Destino, Gtin, Serial, Lote, Vencimiento, FEvento, Factura, Remito;
    public DateTime FTransaccion;
}

class Servicio
{
    static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
    static readonly XNamespace Ns = "http://business.mywebservice.inssjp.com/";
    static readonly XNamespace Wsse = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd";
    readonly string usuario, clave;
    readonly Dictionary<string, string[]> agentes = new();
    readonly List<Unidad> unidades = new();
    long ultimoNumero = 1000;

    public Servicio(string usuario, string clave, string archivoAgentes)
    {
        this.usuario = usuario; this.clave = clave;
        foreach (var linea in File.ReadAllLines(archivoAgentes).Where(l => l.Trim() != ""))
            agentes[linea.Split(',')[0]] = linea.Split(',');
    }

    public (int, XDocument) Atender(XDocument pedido)
    {
        var token = pedido.Descendants(Wsse + "UsernameToken").FirstOrDefault();
        if (token == null || (string)token.Element(Wsse + "Username") != usuario || (string)token.Element(Wsse + "Password") != clave)
            return (500, Sobre(new XElement(Soap + "Fault", new XElement("faultcode", "S:Client"),
                new XElement("faultstring", "Usuario o contraseña del servicio inválidos"))));
        var op = pedido.Descendants(Soap + "Body").Single().Elements().First();
        string Arg(int n) => op.Element("arg" + n)?.Value ?? "";
        long Num(int n) => long.TryParse(Arg(n), out var v) ? v : -1;
        var nombre = op.Name.LocalName;
        bool conArrayPrimero = nombre.StartsWith("sendMedicamentos") || nombre.StartsWith("sendCancelac");
        string gln = conArrayPrimero ? Arg(1) : Arg(0), pass = conArrayPrimero ? Arg(2) : Arg(1);
        XElement resultado;
        if (!agentes.TryGetValue(gln, out var agente) || agente[1] != pass)
            resultado = Resultado(null, new[] { ("1", "Usuario o contraseña del agente inválidos") });
        else
            lock (unidades)
                resultado = nombre switch
                {
                    "sendMedicamentos" or "sendMedicamentosFraccion" or "sendMedicamentosDHSerie" => Informar(gln, op.Elements("arg0")),
                    "sendCancelacTransacc" => Cancelar(gln, Num(0), u => true),
                    "sendCancelacTransaccParcial" => Cancelar(gln, Num(0), u => u.Gtin == Arg(3) && u.Serial == Arg(4)),
                    "sendConfirmaTransacc" => Confirmar(gln, op.Elements("arg2").Select(d => ((long?)d.Element("p_ids_transac") ?? -1, (string)d.Element("f_operacion")))),
                    "sendAlertaTransacc" => Alertar(gln, op.Elements("arg2").Select(e => (long)e)),
                    "getTransaccionesNoConfirmadas" => Listar(unidades.Where(u => u.Destino == gln && !u.Confirmada && !u.Cancelada
                        && Filtro(Arg(3), u.Informador) && Filtro(Arg(4), u.Origen) && Filtro(Arg(5), u.Destino) && Filtro(Arg(6), u.Gtin)
                        && (Num(7) == -1 || Num(7) == u.Evento) && Fechas(Arg(8), Arg(9), u.FEvento) && Fechas(Arg(10), Arg(11), u.FTransaccion.ToString("dd/MM/yyyy"))
                        && Fechas(Arg(12), Arg(13), u.Vencimiento) && (Num(14) == -1 || Arg(14) == u.Remito) && (Num(15) == -1 || Arg(15) == u.Factura)
                        && (Num(16) == -1 || Num(16) == u.Estado))),   // the state asked for: 1 informed, 3 alerted
                    "getEnviosPropiosAlertados" => Listar(unidades.Where(u => u.Informador == gln && u.Estado == 3)),
                    _ => null
                };
        if (resultado == null)
            return (500, Sobre(new XElement(Soap + "Fault", new XElement("faultcode", "S:Client"), new XElement("faultstring", "Operación desconocida: " + nombre))));
        return (200, Sobre(new XElement(Ns + (nombre + "Response"), new XAttribute(XNamespace.Xmlns + "ns2", Ns), resultado)));
    }

    static XDocument Sobre(XElement cuerpo) =>
        new XDocument(new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "S", Soap), new XElement(Soap + "Body", cuerpo)));

    static XElement Resultado(long? numero, IEnumerable<(string, string)> errores, string numeroNombre = "codigoTransaccion") =>
        new XElement("return", numero == null ? null : new XElement(numeroNombre, numero),
            errores.Select(e => new XElement("errores", new XElement("_c_error", e.Item1), new XElement("_d_error", e.Item2))),
            new XElement("resultado", numero != null ? "true" : "false"));

    static bool Filtro(string valor, string campo) => valor == "" || valor == "-1" || valor == campo;

    static bool Fecha(string texto, out DateTime fecha) =>
        DateTime.TryParseExact(texto, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, out fecha);

    static bool Fechas(string desde, string hasta, string valor)
    {
        if (!Fecha(valor, out var f)) return desde == "" && hasta == "";
        return (!Fecha(desde, out var d) || f >= d) && (!Fecha(hasta, out var h) || f <= h);
    }

    XElement Informar(string gln, IEnumerable<XElement> items)
    {
        var errores = new List<(string, string)>();
        var nuevas = new List<Unidad>();
        foreach (var item in items)
        {
            string Campo(string n) => (string)item.Element(n) ?? "";
            var series = new List<string>();
            if (Campo("desde_numero_serial") != "" && long.TryParse(Campo("desde_numero_serial"), out var desde) && long.TryParse(Campo("hasta_numero_serial"), out var hasta))
                for (var s = desde; s <= hasta && series.Count < 1000; s++) series.Add(s.ToString());
            else series.Add(Campo("numero_serial"));
            foreach (var serial in series)
            {
                var prefijo = $"GTIN {Campo("gtin")} serie {serial}: ";
                var antes = errores.Count;
                if (Campo("gtin").Length != 14 || !Campo("gtin").All(char.IsDigit)) errores.Add(("3", prefijo + "GTIN inválido"));
                if (serial == "") errores.Add(("4", prefijo + "falta el número de serie"));
                if (!long.TryParse(Campo("id_evento"), out var evento)) errores.Add(("5", prefijo + "evento inválido"));
                if (!Fecha(Campo("f_evento"), out _)) errores.Add(("6", prefijo + "fecha de evento inválida (dd/MM/yyyy)"));
                if (!DateTime.TryParseExact(Campo("h_evento"), "HH:mm", CultureInfo.InvariantCulture, DateTimeStyles.None, out _)) errores.Add(("7", prefijo + "hora de evento inválida (HH:mm)"));
                if (Campo("gln_origen") == "") errores.Add(("8", prefijo + "falta el GLN de origen"));
                if (evento == 111 && unidades.Concat(nuevas).Any(u => u.Evento == 111 && !u.Cancelada && u.Gtin == Campo("gtin") && u.Serial == serial))
                    errores.Add(("9", prefijo + "el producto ya fue dispensado"));
                if (errores.Count == antes)
                    nuevas.Add(new Unidad
                    {
                        Informador = gln, Origen = Campo("gln_origen"), Destino = Campo("gln_destino"), Gtin = Campo("gtin"), Serial = serial,
                        Lote = Campo("lote"), Vencimiento = Campo("vencimiento"), Evento = evento, FEvento = Campo("f_evento"),
                        Factura = Campo("n_factura"), Remito = Campo("n_remito"), FTransaccion = DateTime.Today
                    });
            }
        }
        if (errores.Count > 0 || nuevas.Count == 0)
            return Resultado(null, errores.Count > 0 ? errores : new List<(string, string)> { ("2", "No se informaron productos") });
        var numero = ++ultimoNumero;
        foreach (var u in nuevas) { u.Global = numero; u.Id = ++ultimoNumero; unidades.Add(u); }
        return Resultado(numero, errores);
    }

    XElement Cancelar(string gln, long numero, Func<Unidad, bool> cuales)
    {
        var propias = unidades.Where(u => u.Global == numero && u.Informador == gln && !u.Cancelada && cuales(u)).ToList();
        var confirmadas = unidades.Where(u => u.Confirmada && u.Asociada == numero && u.Destino == gln && cuales(u)).ToList();
        if (propias.Count + confirmadas.Count == 0)
            return Resultado(null, new[] { ("10", $"La transacción {numero} no existe o ya fue cancelada") });
        propias.ForEach(u => u.Cancelada = true);
        confirmadas.ForEach(u => { u.Confirmada = false; u.Asociada = 0; });   // a cancelled confirmation leaves the units pending again
        return Resultado(++ultimoNumero, Array.Empty<(string, string)>());
    }

    XElement Confirmar(string gln, IEnumerable<(long, string)> pedidos)
    {
        var errores = new List<(string, string)>();
        long? asociada = null;
        foreach (var (id, fecha) in pedidos)
        {
            var u = unidades.FirstOrDefault(x => x.Id == id && x.Destino == gln && !x.Confirmada && !x.Cancelada);
            if (u == null) errores.Add(("11", $"La transacción {id} no existe o no está pendiente para el agente"));
            else if (!Fecha(fecha, out _)) errores.Add(("6", $"Fecha de operación inválida para {id} (dd/MM/yyyy)"));
            else { u.Confirmada = true; asociada = u.Asociada = ++ultimoNumero; }
        }
        return Resultado(errores.Count == 0 ? asociada : null, errores, "id_transac_asociada");
    }

    XElement Alertar(string gln, IEnumerable<long> ids)
    {
        var errores = new List<(string, string)>();
        foreach (var id in ids)
        {
            var u = unidades.FirstOrDefault(x => x.Id == id && x.Destino == gln && !x.Confirmada && !x.Cancelada);
            if (u == null) errores.Add(("11", $"La transacción {id} no existe o no está pendiente para el agente"));
            else u.Estado = 3;
        }
        return Resultado(errores.Count == 0 ? ++ultimoNumero : null, errores);
    }

    XElement Listar(IEnumerable<Unidad> lista) =>
        new XElement("return", lista.Select(u => new XElement("list",
            new XElement("_f_evento", u.FEvento), new XElement("_f_transaccion", u.FTransaccion.ToString("dd/MM/yyyy")),
            new XElement("_gln_origen", u.Origen), new XElement("_gtin", u.Gtin), new XElement("_id_detalle_evento", u.Evento),
            new XElement("_id_transaccion", u.Id), new XElement("_id_transaccion_global", u.Global), new XElement("_lote", u.Lote),
            new XElement("_n_factura", u.Factura), new XElement("_n_remito", u.Remito),
            new XElement("_nombre", "Producto " + u.Gtin), new XElement("_numero_serial", u.Serial),
            new XElement("_razon_social_origen", agentes.TryGetValue(u.Origen, out var a) && a.Length > 3 ? a[3] : u.Origen),
            new XElement("_vencimiento", u.Vencimiento), new XElement("_id_estado", u.Estado))));
}
