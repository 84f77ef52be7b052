// Example: WebServiceClient built from a binding and an address, calling the four typed operations
// that no program of the suite calls.
// Usage: mono WsConnectorExample.exe <address> <ws user> <ws password> <agent GLN> <agent password>
using System;
using System.ServiceModel;
using WsConnector;
using WsConnector.ServiceReference;

/// <summary>
/// Runs four service operations once against the address and credentials given on the command line,
/// and prints each reply. Main builds the client on the multi-factor binding and sets the service
/// user on its credentials. It then sends one fractioned unit, a serial range, a partial
/// cancellation and a query for its own alerted shipments. The cancellation must follow the range
/// call, because it reuses that reply's transaction code and the range's GTIN and first serial.
/// </summary>
public class Program
{
    /// <summary>
    /// A null errores array is treated as empty, so a reply without errors prints only its summary
    /// line.
    /// </summary>
    static void Show(string operation, webServiceResult result)
    {
        Console.WriteLine("{0}: resultado={1} transaccion={2}", operation, result.resultado, result.codigoTransaccion);
        foreach (webServiceError error in result.errores ?? new webServiceError[0])
            Console.WriteLine("  error {0}: {1}", error._c_error, error._d_error);
    }

    public static void Main(string[] args)
    {
        var client = new WebServiceClient(ServiceClient.CreateMultiFactorAuthenticationBinding(), new EndpointAddress(args[0]));
        client.ClientCredentials.UserName.UserName = args[1];
        client.ClientCredentials.UserName.Password = args[2];
        string user = args[3], pass = args[4];
        string today = DateTime.Now.ToString("dd/MM/yyyy"), now = DateTime.Now.ToString("HH:mm");
        // Ticks differ on each run, so each run sends different serials.
        string serial = DateTime.Now.Ticks.ToString();

        var fraction = new medicamentosDTOFraccion { gtin = "07791234567890", numero_serial = serial, lote = "L1", vencimiento = "31/12/2030",
            id_evento = "111", f_evento = today, h_evento = now, gln_origen = user, cantidad = 1 };
        Show("sendMedicamentosFraccion", client.sendMedicamentosFraccion(new[] { fraction }, user, pass));

        // hasta keeps desde's digits but sets the last one to 9: serial 12345 gives 112345 to
        // 112349, five serials, and a serial ending in 9 gives a range of one.
        var range = new medicamentosDTODHSerie { gtin = "07791234567890", desde_numero_serial = "1" + serial, hasta_numero_serial = "1" + serial.Substring(0, serial.Length - 1) + "9",
            lote = "L1", vencimiento = "31/12/2030", id_evento = "111", f_evento = today, h_evento = now, gln_origen = user };
        webServiceResult sent = client.sendMedicamentosDHSerie(new[] { range }, user, pass);
        Show("sendMedicamentosDHSerie", sent);

        // A null codigoTransaccion becomes 0, and a non-numeric one makes long.Parse throw.
        Show("sendCancelacTransaccParcial", client.sendCancelacTransaccParcial(long.Parse(sent.codigoTransaccion ?? "0"), user, pass, range.gtin, range.desde_numero_serial));

        transaccionesNoConfirmadasWSResult alerted = client.getEnviosPropiosAlertados(user, pass, -1, null, null, null, null, -1, null, null, null, null, null, null, -1, -1);
        Console.WriteLine("getEnviosPropiosAlertados: {0} unidades alertadas", alerted.list == null ? 0 : alerted.list.Length);
        foreach (transaccionPlainWS unit in alerted.list ?? new transaccionPlainWS[0])
            Console.WriteLine("  {0} {1} serie {2} -> alertada", unit._id_transaccion, unit._gtin, unit._numero_serial);
        client.Close();
    }
}
