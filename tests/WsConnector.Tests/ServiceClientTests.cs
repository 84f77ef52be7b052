/*
 * Exercises ServiceClient end to end against a running web service, checking the webServiceResult
 * flags, transaction codes and error lists it returns. Each test builds medicamentosDTO units with
 * fresh serials and sends them as the pharmacy or partner GLN. Tests chain calls: a dispensation's
 * transaction code feeds cancellation, and partner shipments are listed as pending before being
 * alerted or confirmed. The last test runs Program.Main and reads its console output.
 */
using System;
using System.Linq;
using System.ServiceModel;
using WsConnector;
using WsConnector.ServiceReference;
using Xunit;

// Against the web-service stand-in that `run.sh test` starts (NETTRAZ_TEST_WS).
public class ServiceClientTests
{
    /// <summary>
    /// Falls back to a localhost address when the environment variable is unset.
    /// </summary>
    static readonly string Address = Environment.GetEnvironmentVariable("NETTRAZ_TEST_WS") ?? "https://localhost:8443/WebService";
    const string Pharmacy = "9999999999956", Partner = "7799999999991";
    /// <summary>
    /// xUnit creates a new class instance per test, so each test gets its own client with the valid
    /// web-service credentials.
    /// </summary>
    readonly ServiceClient client = new ServiceClient(Address, "testwservice", "testwservicepass");

    /// <summary>
    /// Defaults describe a shipment from Partner to Pharmacy with event "111", dated today as
    /// dd/MM/yyyy.
    /// </summary>
    static medicamentosDTO Unit(string serial, string origin = Partner, string destination = Pharmacy, string evento = "111") =>
        new medicamentosDTO { gtin = "07791234567890", numero_serial = serial, lote = "L1", vencimiento = "31/12/2030", id_evento = evento,
            f_evento = DateTime.Now.ToString("dd/MM/yyyy"), h_evento = "10:00", gln_origen = origin, gln_destino = destination, n_factura = "77" };

    /// <summary>
    /// "S" plus the first 12 hex digits of a new GUID, so repeated runs send serials the service
    /// has not yet recorded.
    /// </summary>
    static string NewSerial() => "S" + Guid.NewGuid().ToString("N").Substring(0, 12);

    [Fact]
    public void SendMedicamentos_ApprovesAUnitOnceAndRefusesTheSameSerialAgain()
    {
        string serial = NewSerial();
        // Pharmacy as origin with a null destination, sent with agent password "1", acts as a
        // dispensation.
        webServiceResult first = client.SendMedicamentos(new[] { Unit(serial, Pharmacy, null) }, Pharmacy, "1").@return;
        Assert.True(first.resultado);
        Assert.NotEmpty(first.codigoTransaccion);
        Assert.Null(first.errores);

        webServiceResult again = client.SendMedicamentos(new[] { Unit(serial, Pharmacy, null) }, Pharmacy, "1").@return;
        Assert.False(again.resultado);
        Assert.Null(again.codigoTransaccion);
        // Matches the service's own message text, so a change in its wording breaks this check.
        Assert.Contains("ya fue dispensado", again.errores.Single()._d_error);
        // Each call leaves a single certificate check behind, not one more every time.
        Assert.Single(System.Net.ServicePointManager.ServerCertificateValidationCallback.GetInvocationList());
    }

    [Fact]
    public void WrongPasswords_AWrongWsPasswordIsAFaultAndAWrongAgentPasswordAnError()
    {
        var wrongWs = new ServiceClient(Address, "testwservice", "wrong");
        // A wrong web-service password surfaces as a SOAP fault, while the wrong agent password
        // "bad" below comes back as an ordinary result with error code "1".
        Assert.Throws<FaultException>(() => wrongWs.SendMedicamentos(new[] { Unit(NewSerial()) }, Pharmacy, "1"));

        webServiceResult result = client.SendMedicamentos(new[] { Unit(NewSerial()) }, Pharmacy, "bad").@return;
        Assert.False(result.resultado);
        Assert.Equal("1", result.errores.Single()._c_error);
    }

    [Fact]
    public void SendCancelacTransac_CancelsOwnTransactionOnce()
    {
        string serial = NewSerial();
        // The returned transaction code is a string and must parse as a long to be cancelled.
        long number = long.Parse(client.SendMedicamentos(new[] { Unit(serial, Pharmacy, null) }, Pharmacy, "1").@return.codigoTransaccion);

        webServiceResult cancelled = client.SendCancelacTransac(number, Pharmacy, "1").@return;
        Assert.NotEmpty(cancelled.codigoTransaccion);
        Assert.NotNull(client.SendCancelacTransac(number, Pharmacy, "1").@return.errores);
        // A cancelled dispensation frees the serial.
        Assert.True(client.SendMedicamentos(new[] { Unit(serial, Pharmacy, null) }, Pharmacy, "1").@return.resultado);
    }

    [Fact]
    public void Reception_ListsPartnerShipmentsThenAlertsAndConfirmsThem()
    {
        string alertSerial = NewSerial(), confirmSerial = NewSerial();
        // The partner acts as agent here, with its own password "2", sending event "1" to
        // Pharmacy.
        Assert.True(client.SendMedicamentos(new[] { Unit(alertSerial, evento: "1"), Unit(confirmSerial, evento: "1") }, Partner, "2").@return.resultado);
        // Unused filters are passed as -1 or null; results are narrowed to this test's two serials
        // because other pending shipments may be listed.
        transaccionPlainWS[] Pending() => client.getTransaccionesNoConfirmadas(-1, Pharmacy, "1", null, Partner, Pharmacy, null, -1,
            null, null, null, null, null, null, -1, -1, -1).@return.list.Where(u => u._numero_serial == alertSerial || u._numero_serial == confirmSerial).ToArray();

        transaccionPlainWS[] pending = Pending();
        Assert.Equal(2, pending.Length);
        long alertId = long.Parse(pending.Single(u => u._numero_serial == alertSerial)._id_transaccion);
        long confirmId = long.Parse(pending.Single(u => u._numero_serial == confirmSerial)._id_transaccion);

        Assert.NotEmpty(client.SendAlertaTransac(new[] { alertId }, Pharmacy, "1").@return.codigoTransaccion);
        // The Specified flag must be true, or the id is left out of the request.
        webServiceConfirmResult confirmed = client.sendConfirmaTransac(new[] { new confirmacionTransaccionDTO { p_ids_transac = confirmId, p_ids_transacSpecified = true,
            f_operacion = DateTime.Now.ToString("dd/MM/yyyy") } }, Pharmacy, "1").@return;
        Assert.True(confirmed.resultado);
        Assert.NotEmpty(confirmed.id_transac_asociada);

        transaccionPlainWS[] after = Pending();
        Assert.Equal(alertSerial, after.Single()._numero_serial);
        // The alerted shipment stays listed with state 3, while the confirmed one drops out.
        Assert.Equal(3, after.Single()._id_estado);
        // Confirming an id that is no longer pending is an error.
        Assert.False(client.sendConfirmaTransac(new[] { new confirmacionTransaccionDTO { p_ids_transac = confirmId, p_ids_transacSpecified = true,
            f_operacion = DateTime.Now.ToString("dd/MM/yyyy") } }, Pharmacy, "1").@return.resultado);
    }

    [Fact]
    public void WebServiceClient_ExampleOperationsReachTheService()
    {
        var output = new System.IO.StringWriter();
        // Console output is swapped to capture Main's prints; finally restores an auto-flushing
        // stdout writer even when Main throws.
        Console.SetOut(output);
        try { Program.Main(new[] { Address, "testwservice", "testwservicepass", Partner, "2" }); }
        finally { Console.SetOut(new System.IO.StreamWriter(Console.OpenStandardOutput()) { AutoFlush = true }); }
        string text = output.ToString();
        Assert.Contains("sendMedicamentosFraccion: resultado=True", text);
        Assert.Contains("sendMedicamentosDHSerie: resultado=True", text);
        Assert.Contains("sendCancelacTransaccParcial: resultado=True", text);
        Assert.Contains("getEnviosPropiosAlertados:", text);
    }
}
