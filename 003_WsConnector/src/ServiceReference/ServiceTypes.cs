// Service types of IWebService: the message contracts that wrap each operation and the XmlSerializer
// data types that they carry, in the service's namespace with unqualified child elements.
using System.Xml.Schema;
using System.Xml.Serialization;
using System.ServiceModel;

namespace WsConnector.ServiceReference {
    [MessageContract(WrapperName="sendMedicamentos", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentos {
        /// <summary>
        /// Order fixes each member's position inside the wrapper element, so arg0 is written before
        /// arg1 and arg2 whatever the field order is. Changing an Order value changes the message
        /// the service receives. Naming the array's XmlElement flattens it: each medicamentosDTO
        /// becomes its own arg0 element directly under the wrapper, with no enclosing list element.
        /// A null or empty array therefore writes no arg0 at all.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement("arg0", Form=XmlSchemaForm.Unqualified)]
        public medicamentosDTO[] arg0;
        /// <summary>
        /// With no explicit name, the element takes the field name, arg1. The example's typed send
        /// calls pass the agent GLN and agent password right after the array, matching arg1 and
        /// arg2.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=1)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg1;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=2)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg2;

        /// <summary>
        /// Deserialization uses the parameterless constructor to create the object before it fills
        /// the fields, so this constructor must stay even where a typed one exists.
        /// </summary>
        public sendMedicamentos() {
        }

        /// <summary>
        /// Assigns each argument to the field of the same name with no checks. A null string is
        /// left out of the XML rather than sent as an empty element.
        /// </summary>
        public sendMedicamentos(medicamentosDTO[] arg0, string arg1, string arg2) {
            this.arg0 = arg0;
            this.arg1 = arg1;
            this.arg2 = arg2;
        }
    }

    [MessageContract(WrapperName="sendMedicamentosResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentosResponse {
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendMedicamentosFraccion", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentosFraccion {
        /// <summary>
        /// Same layout as sendMedicamentos, but typed as the fraction subtype, so each arg0 element
        /// also carries cantidad.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement("arg0", Form=XmlSchemaForm.Unqualified)]
        public medicamentosDTOFraccion[] arg0;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=1)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg1;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=2)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg2;

        /// <summary>
        /// Only a parameterless constructor is declared, so arg0 to arg2 must be set field by
        /// field.
        /// </summary>
        public sendMedicamentosFraccion() {
        }
    }

    [MessageContract(WrapperName="sendMedicamentosFraccionResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentosFraccionResponse {
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendMedicamentosDHSerie", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentosDHSerie {
        /// <summary>
        /// Each arg0 element is one medicamentosDTODHSerie. Its range bounds travel as strings
        /// beside the inherited numero_serial, which the example leaves unset, so that element is
        /// omitted.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement("arg0", Form=XmlSchemaForm.Unqualified)]
        public medicamentosDTODHSerie[] arg0;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=1)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg1;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=2)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg2;

        public sendMedicamentosDHSerie() {
        }
    }

    [MessageContract(WrapperName="sendMedicamentosDHSerieResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentosDHSerieResponse {
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendCancelacTransacc", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendCancelacTransacc {
        /// <summary>
        /// arg0 is a long, so it is always written, as 0 when it was never set. There is no
        /// Specified flag that could leave it out.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long arg0;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=1)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg1;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=2)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg2;

        public sendCancelacTransacc() {
        }

        public sendCancelacTransacc(long arg0, string arg1, string arg2) {
            this.arg0 = arg0;
            this.arg1 = arg1;
            this.arg2 = arg2;
        }
    }

    [MessageContract(WrapperName="sendCancelacTransaccResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendCancelacTransaccResponse {
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendCancelacTransaccParcial", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendCancelacTransaccParcial {
        /// <summary>
        /// The transaction number, as a long. The example parses it from the string
        /// codigoTransaccion of the range reply and sends 0 when that value was null.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long arg0;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=1)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg1;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=2)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg2;
        /// <summary>
        /// arg3 and arg4 come after the credentials. The example sends the range's GTIN here and
        /// its first serial in arg4.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=3)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg3;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=4)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg4;

        public sendCancelacTransaccParcial() {
        }
    }

    [MessageContract(WrapperName="sendCancelacTransaccParcialResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendCancelacTransaccParcialResponse {
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendAlertaTransacc", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendAlertaTransacc {
        /// <summary>
        /// Unlike the send contracts, the array comes last here: two strings at Order 0 and 1, then
        /// the ids.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg0;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=1)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg1;
        /// <summary>
        /// Each id becomes its own arg2 element holding the number. The ids listed in
        /// transaccionPlainWS._id_transaccion are strings, so they must be parsed to long before
        /// they go here.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=2)]
        [XmlElement("arg2", Form=XmlSchemaForm.Unqualified)]
        public long[] arg2;

        public sendAlertaTransacc() {
        }

        public sendAlertaTransacc(string arg0, string arg1, long[] arg2) {
            this.arg0 = arg0;
            this.arg1 = arg1;
            this.arg2 = arg2;
        }
    }

    [MessageContract(WrapperName="sendAlertaTransaccResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendAlertaTransaccResponse {
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendConfirmaTransacc", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendConfirmaTransacc {
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg0;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=1)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg1;
        /// <summary>
        /// Each confirmacionTransaccionDTO becomes a separate arg2 element. The id inside it is
        /// written only when its p_ids_transacSpecified flag is true.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=2)]
        [XmlElement("arg2", Form=XmlSchemaForm.Unqualified)]
        public confirmacionTransaccionDTO[] arg2;

        public sendConfirmaTransacc() {
        }

        public sendConfirmaTransacc(string arg0, string arg1, confirmacionTransaccionDTO[] arg2) {
            this.arg0 = arg0;
            this.arg1 = arg1;
            this.arg2 = arg2;
        }
    }

    [MessageContract(WrapperName="sendConfirmaTransaccResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendConfirmaTransaccResponse {
        /// <summary>
        /// Confirmations answer with webServiceConfirmResult instead of webServiceResult, so the
        /// number to read is id_transac_asociada, not codigoTransaccion.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public webServiceConfirmResult @return;
    }

    [MessageContract(WrapperName="getTransaccionesNoConfirmadas", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class getTransaccionesNoConfirmadas {
        /// <summary>
        /// Seventeen members, written in Order 0 to 16. The long members (arg2, arg7, arg14, arg15
        /// and arg16) always go out as numbers, even when unset. A null string member is left out.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg0;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=1)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg1;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=2)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long arg2;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=3)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg3;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=4)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg4;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=5)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg5;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=6)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg6;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=7)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long arg7;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=8)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg8;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=9)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg9;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=10)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg10;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=11)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg11;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=12)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg12;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=13)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg13;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=14)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long arg14;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=15)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long arg15;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=16)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long arg16;

        public getTransaccionesNoConfirmadas() {
        }

        /// <summary>
        /// Assigns every argument to the field with the same index. Many of the parameters are
        /// strings, so two swapped arguments still compile and are sent without any error; the
        /// index is the only guide to which value lands where.
        /// </summary>
        public getTransaccionesNoConfirmadas(string arg0, string arg1, long arg2, string arg3, string arg4, string arg5, string arg6, long arg7, string arg8, string arg9, string arg10, string arg11, string arg12, string arg13, long arg14, long arg15, long arg16) {
            this.arg0 = arg0;
            this.arg1 = arg1;
            this.arg2 = arg2;
            this.arg3 = arg3;
            this.arg4 = arg4;
            this.arg5 = arg5;
            this.arg6 = arg6;
            this.arg7 = arg7;
            this.arg8 = arg8;
            this.arg9 = arg9;
            this.arg10 = arg10;
            this.arg11 = arg11;
            this.arg12 = arg12;
            this.arg13 = arg13;
            this.arg14 = arg14;
            this.arg15 = arg15;
            this.arg16 = arg16;
        }
    }

    [MessageContract(WrapperName="getTransaccionesNoConfirmadasResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class getTransaccionesNoConfirmadasResponse {
        /// <summary>
        /// Both query operations reply with transaccionesNoConfirmadasWSResult, whose list holds
        /// one transaccionPlainWS for each entry.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public transaccionesNoConfirmadasWSResult @return;
    }

    [MessageContract(WrapperName="getEnviosPropiosAlertados", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class getEnviosPropiosAlertados {
        /// <summary>
        /// Has the same types at Order 0 to 15 as getTransaccionesNoConfirmadas, but no arg16. The
        /// example's typed call supplies -1 for each long position and null for each string after
        /// the first two. The null strings are omitted from the request, while the -1 values are
        /// sent.
        /// </summary>
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg0;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=1)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg1;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=2)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long arg2;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=3)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg3;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=4)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg4;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=5)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg5;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=6)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg6;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=7)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long arg7;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=8)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg8;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=9)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg9;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=10)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg10;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=11)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg11;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=12)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg12;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=13)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string arg13;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=14)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long arg14;
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=15)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long arg15;

        /// <summary>
        /// Only a parameterless constructor is declared, so the sixteen fields are set one by one.
        /// </summary>
        public getEnviosPropiosAlertados() {
        }
    }

    [MessageContract(WrapperName="getEnviosPropiosAlertadosResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class getEnviosPropiosAlertadosResponse {
        [MessageBodyMember(Namespace="http://business.mywebservice.inssjp.com/", Order=0)]
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public transaccionesNoConfirmadasWSResult @return;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class medicamentosDTO {
        /// <summary>
        /// Every field is a string, so no date, time or number format is checked before sending.
        /// The example writes f_evento and vencimiento as dd/MM/yyyy and h_evento as HH:mm. A field
        /// left null is omitted.
        /// </summary>
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string f_evento;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string h_evento;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string gln_origen;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string cuit_origen;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string gln_destino;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string cuit_destino;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string n_factura;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string n_remito;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string numero_serial;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string vencimiento;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string gtin;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string lote;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string id_evento;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string id_obra_social;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string nro_asociado;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class medicamentosDTOFraccion : medicamentosDTO {
        /// <summary>
        /// An int, so cantidad is always written, as 0 when unset. The serializer writes it after
        /// the fields inherited from medicamentosDTO.
        /// </summary>
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public int cantidad;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class medicamentosDTODHSerie : medicamentosDTO {
        /// <summary>
        /// Both bounds are strings, so nothing here checks that desde is not above hasta. The
        /// example builds them with equal length, differing only in the last digit.
        /// </summary>
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string desde_numero_serial;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string hasta_numero_serial;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class webServiceError {
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _c_error;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _d_error;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class webServiceResult {
        /// <summary>
        /// A string, not a number. A caller that passes it back as a long, as the example does for
        /// a cancellation, must parse it and decide what to send when it is null.
        /// </summary>
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string codigoTransaccion;
        /// <summary>
        /// An array with an unnamed XmlElement, so each error is a repeated errores element
        /// directly inside return. Readers should treat null as no errors, as the example's Show
        /// does.
        /// </summary>
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public webServiceError[] errores;
        /// <summary>
        /// A bool, so a reply without a resultado element reads as false.
        /// </summary>
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public bool resultado;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class webServiceConfirmResult {
        /// <summary>
        /// Same shape as webServiceResult, except that the returned number is named
        /// id_transac_asociada.
        /// </summary>
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string id_transac_asociada;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public webServiceError[] errores;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public bool resultado;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class confirmacionTransaccionDTO {
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string f_operacion;
        /// <summary>
        /// A value type paired with the flag below. XmlSerializer writes p_ids_transac only when
        /// p_ids_transacSpecified is true, and sets that flag when it reads the element. Setting
        /// the id alone therefore sends an entry without an id.
        /// </summary>
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long p_ids_transac;
        /// <summary>
        /// XmlIgnore keeps the flag itself out of the XML. The serializer reads it only through the
        /// Specified naming convention.
        /// </summary>
        [XmlIgnore]
        public bool p_ids_transacSpecified;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class transaccionesNoConfirmadasWSResult {
        /// <summary>
        /// Each entry is one repeated list element with no wrapper. The example treats a null list
        /// as zero entries.
        /// </summary>
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public transaccionPlainWS[] list;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class transaccionPlainWS {
        /// <summary>
        /// Every member except _id_estado is a string. The ids and dates come back as text and must
        /// be parsed before they are used in the long-typed request fields.
        /// </summary>
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _f_evento;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _f_transaccion;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _gln_origen;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _gtin;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _id_detalle_evento;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _id_transaccion;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _id_transaccion_global;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _lote;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _n_factura;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _n_remito;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _nombre;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _numero_serial;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _razon_social_origen;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string _vencimiento;
        /// <summary>
        /// A long, so a reply without _id_estado reads as 0.
        /// </summary>
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long _id_estado;
    }

}
