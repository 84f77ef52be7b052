// Service types of IWebService: the message contracts that wrap each operation and the XmlSerializer
// data types that they carry, in the service's namespace with unqualified child elements.
using System.Xml.Schema;
using System.Xml.Serialization;
using System.ServiceModel;

namespace WsConnector.ServiceReference {
    [MessageContract(WrapperName="sendMedicamentos", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentos {
        [MessageBodyMember(Namespace="", Order=0)]
        [XmlElement("arg0")]
        public medicamentosDTO[] arg0;
        [MessageBodyMember(Namespace="", Order=1)]
        public string arg1;
        [MessageBodyMember(Namespace="", Order=2)]
        public string arg2;

        public sendMedicamentos() {
        }

        public sendMedicamentos(medicamentosDTO[] arg0, string arg1, string arg2) {
            this.arg0 = arg0;
            this.arg1 = arg1;
            this.arg2 = arg2;
        }
    }

    [MessageContract(WrapperName="sendMedicamentosResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentosResponse {
        [MessageBodyMember(Namespace="", Order=0)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendMedicamentosFraccion", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentosFraccion {
        [MessageBodyMember(Namespace="", Order=0)]
        [XmlElement("arg0")]
        public medicamentosDTOFraccion[] arg0;
        [MessageBodyMember(Namespace="", Order=1)]
        public string arg1;
        [MessageBodyMember(Namespace="", Order=2)]
        public string arg2;

        public sendMedicamentosFraccion() {
        }
    }

    [MessageContract(WrapperName="sendMedicamentosFraccionResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentosFraccionResponse {
        [MessageBodyMember(Namespace="", Order=0)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendMedicamentosDHSerie", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentosDHSerie {
        [MessageBodyMember(Namespace="", Order=0)]
        [XmlElement("arg0")]
        public medicamentosDTODHSerie[] arg0;
        [MessageBodyMember(Namespace="", Order=1)]
        public string arg1;
        [MessageBodyMember(Namespace="", Order=2)]
        public string arg2;

        public sendMedicamentosDHSerie() {
        }
    }

    [MessageContract(WrapperName="sendMedicamentosDHSerieResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendMedicamentosDHSerieResponse {
        [MessageBodyMember(Namespace="", Order=0)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendCancelacTransacc", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendCancelacTransacc {
        [MessageBodyMember(Namespace="", Order=0)]
        public long arg0;
        [MessageBodyMember(Namespace="", Order=1)]
        public string arg1;
        [MessageBodyMember(Namespace="", Order=2)]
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
        [MessageBodyMember(Namespace="", Order=0)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendCancelacTransaccParcial", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendCancelacTransaccParcial {
        [MessageBodyMember(Namespace="", Order=0)]
        public long arg0;
        [MessageBodyMember(Namespace="", Order=1)]
        public string arg1;
        [MessageBodyMember(Namespace="", Order=2)]
        public string arg2;
        [MessageBodyMember(Namespace="", Order=3)]
        public string arg3;
        [MessageBodyMember(Namespace="", Order=4)]
        public string arg4;

        public sendCancelacTransaccParcial() {
        }
    }

    [MessageContract(WrapperName="sendCancelacTransaccParcialResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendCancelacTransaccParcialResponse {
        [MessageBodyMember(Namespace="", Order=0)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendAlertaTransacc", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendAlertaTransacc {
        [MessageBodyMember(Namespace="", Order=0)]
        public string arg0;
        [MessageBodyMember(Namespace="", Order=1)]
        public string arg1;
        [MessageBodyMember(Namespace="", Order=2)]
        [XmlElement("arg2")]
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
        [MessageBodyMember(Namespace="", Order=0)]
        public webServiceResult @return;
    }

    [MessageContract(WrapperName="sendConfirmaTransacc", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class sendConfirmaTransacc {
        [MessageBodyMember(Namespace="", Order=0)]
        public string arg0;
        [MessageBodyMember(Namespace="", Order=1)]
        public string arg1;
        [MessageBodyMember(Namespace="", Order=2)]
        [XmlElement("arg2")]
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
        [MessageBodyMember(Namespace="", Order=0)]
        public webServiceConfirmResult @return;
    }

    [MessageContract(WrapperName="getTransaccionesNoConfirmadas", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class getTransaccionesNoConfirmadas {
        [MessageBodyMember(Namespace="", Order=0)]
        public string arg0;
        [MessageBodyMember(Namespace="", Order=1)]
        public string arg1;
        [MessageBodyMember(Namespace="", Order=2)]
        public long arg2;
        [MessageBodyMember(Namespace="", Order=3)]
        public string arg3;
        [MessageBodyMember(Namespace="", Order=4)]
        public string arg4;
        [MessageBodyMember(Namespace="", Order=5)]
        public string arg5;
        [MessageBodyMember(Namespace="", Order=6)]
        public string arg6;
        [MessageBodyMember(Namespace="", Order=7)]
        public long arg7;
        [MessageBodyMember(Namespace="", Order=8)]
        public string arg8;
        [MessageBodyMember(Namespace="", Order=9)]
        public string arg9;
        [MessageBodyMember(Namespace="", Order=10)]
        public string arg10;
        [MessageBodyMember(Namespace="", Order=11)]
        public string arg11;
        [MessageBodyMember(Namespace="", Order=12)]
        public string arg12;
        [MessageBodyMember(Namespace="", Order=13)]
        public string arg13;
        [MessageBodyMember(Namespace="", Order=14)]
        public long arg14;
        [MessageBodyMember(Namespace="", Order=15)]
        public long arg15;
        [MessageBodyMember(Namespace="", Order=16)]
        public long arg16;

        public getTransaccionesNoConfirmadas() {
        }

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
        [MessageBodyMember(Namespace="", Order=0)]
        public transaccionesNoConfirmadasWSResult @return;
    }

    [MessageContract(WrapperName="getEnviosPropiosAlertados", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class getEnviosPropiosAlertados {
        [MessageBodyMember(Namespace="", Order=0)]
        public string arg0;
        [MessageBodyMember(Namespace="", Order=1)]
        public string arg1;
        [MessageBodyMember(Namespace="", Order=2)]
        public long arg2;
        [MessageBodyMember(Namespace="", Order=3)]
        public string arg3;
        [MessageBodyMember(Namespace="", Order=4)]
        public string arg4;
        [MessageBodyMember(Namespace="", Order=5)]
        public string arg5;
        [MessageBodyMember(Namespace="", Order=6)]
        public string arg6;
        [MessageBodyMember(Namespace="", Order=7)]
        public long arg7;
        [MessageBodyMember(Namespace="", Order=8)]
        public string arg8;
        [MessageBodyMember(Namespace="", Order=9)]
        public string arg9;
        [MessageBodyMember(Namespace="", Order=10)]
        public string arg10;
        [MessageBodyMember(Namespace="", Order=11)]
        public string arg11;
        [MessageBodyMember(Namespace="", Order=12)]
        public string arg12;
        [MessageBodyMember(Namespace="", Order=13)]
        public string arg13;
        [MessageBodyMember(Namespace="", Order=14)]
        public long arg14;
        [MessageBodyMember(Namespace="", Order=15)]
        public long arg15;

        public getEnviosPropiosAlertados() {
        }
    }

    [MessageContract(WrapperName="getEnviosPropiosAlertadosResponse", WrapperNamespace="http://business.mywebservice.inssjp.com/", IsWrapped=true)]
    public partial class getEnviosPropiosAlertadosResponse {
        [MessageBodyMember(Namespace="", Order=0)]
        public transaccionesNoConfirmadasWSResult @return;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class medicamentosDTO {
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
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public int cantidad;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class medicamentosDTODHSerie : medicamentosDTO {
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
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public string codigoTransaccion;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public webServiceError[] errores;
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public bool resultado;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class webServiceConfirmResult {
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
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long p_ids_transac;
        [XmlIgnore]
        public bool p_ids_transacSpecified;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class transaccionesNoConfirmadasWSResult {
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public transaccionPlainWS[] list;
    }

    [XmlType(Namespace="http://business.mywebservice.inssjp.com/")]
    public partial class transaccionPlainWS {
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
        [XmlElement(Form=XmlSchemaForm.Unqualified)]
        public long _id_estado;
    }

}
