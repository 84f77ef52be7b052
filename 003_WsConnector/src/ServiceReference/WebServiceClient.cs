/*
 * Wraps a SOAP service contract, IWebService, in a WCF client: each remote operation has two
 * members that work as a pair. The public overload copies its positional arguments into a request
 * wrapper, calls the explicit interface member through a cast to IWebService, and unwraps the
 * @return field of the response. The explicit member only hands the wrapper to base.Channel, which
 * does the network call. All instances share connection state through ClientBase, so the endpoint
 * is fixed by whichever constructor is used. Warning 1591 (missing XML doc comment) is switched
 * off for the file and restored after the namespace.
 */
#pragma warning disable 1591

namespace WsConnector.ServiceReference {
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    public class WebServiceClient : System.ServiceModel.ClientBase<IWebService>, IWebService {

        /// <summary>
        /// With no arguments, ClientBase looks up the endpoint for IWebService in the application's
        /// configuration file.
        /// </summary>
        public WebServiceClient() {
        }

        /// <summary>
        /// Selects a named endpoint element from configuration, keeping its binding and address.
        /// </summary>
        public WebServiceClient(string endpointConfigurationName) :
                base(endpointConfigurationName) {
        }

        /// <summary>
        /// Keeps the binding of the named configured endpoint but replaces its address with the
        /// given URI string.
        /// </summary>
        public WebServiceClient(string endpointConfigurationName, string remoteAddress) :
                base(endpointConfigurationName, remoteAddress) {
        }

        /// <summary>
        /// Same as the string overload, but takes an already built EndpointAddress.
        /// </summary>
        public WebServiceClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) :
                base(endpointConfigurationName, remoteAddress) {
        }

        /// <summary>
        /// Needs no configuration file at all, since both binding and address are supplied in code.
        /// </summary>
        public WebServiceClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) :
                base(binding, remoteAddress) {
        }

        /// <summary>
        /// EditorBrowsable Advanced hides this wrapper-based member from normal IntelliSense
        /// listings, steering callers to the flat overload below.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        WsConnector.ServiceReference.sendMedicamentosFraccionResponse WsConnector.ServiceReference.IWebService.sendMedicamentosFraccion(WsConnector.ServiceReference.sendMedicamentosFraccion request) {
            // base.Channel is the WCF proxy for IWebService; nothing here catches exceptions, so
            // communication, fault and timeout exceptions reach the caller unchanged.
            return base.Channel.sendMedicamentosFraccion(request);
        }

        public WsConnector.ServiceReference.webServiceResult sendMedicamentosFraccion(WsConnector.ServiceReference.medicamentosDTOFraccion[] arg0, string arg1, string arg2) {
            // The wrapper's fields are positional: arg0, arg1 and arg2 here must match the
            // service's parameter order, so reordering these assignments changes what the server
            // receives.
            WsConnector.ServiceReference.sendMedicamentosFraccion inValue = new WsConnector.ServiceReference.sendMedicamentosFraccion();
            inValue.arg0 = arg0;
            inValue.arg1 = arg1;
            inValue.arg2 = arg2;
            // Casting this to IWebService is what routes the call to the explicit member above;
            // calling sendMedicamentosFraccion by name on the class would pick this same overload
            // instead.
            WsConnector.ServiceReference.sendMedicamentosFraccionResponse retVal = ((WsConnector.ServiceReference.IWebService)(this)).sendMedicamentosFraccion(inValue);
            // The response is dereferenced without a null check, so a null reply from the channel
            // would throw NullReferenceException here.
            return retVal.@return;
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        WsConnector.ServiceReference.sendConfirmaTransaccResponse WsConnector.ServiceReference.IWebService.sendConfirmaTransacc(WsConnector.ServiceReference.sendConfirmaTransacc request) {
            return base.Channel.sendConfirmaTransacc(request);
        }

        /// <summary>
        /// Unlike the other send operations, the array comes last here and the result type is
        /// webServiceConfirmResult rather than webServiceResult.
        /// </summary>
        public WsConnector.ServiceReference.webServiceConfirmResult sendConfirmaTransacc(string arg0, string arg1, WsConnector.ServiceReference.confirmacionTransaccionDTO[] arg2) {
            WsConnector.ServiceReference.sendConfirmaTransacc inValue = new WsConnector.ServiceReference.sendConfirmaTransacc();
            inValue.arg0 = arg0;
            inValue.arg1 = arg1;
            inValue.arg2 = arg2;
            // Follows the same cast-then-unwrap path as every other overload in the class.
            WsConnector.ServiceReference.sendConfirmaTransaccResponse retVal = ((WsConnector.ServiceReference.IWebService)(this)).sendConfirmaTransacc(inValue);
            return retVal.@return;
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        WsConnector.ServiceReference.sendCancelacTransaccResponse WsConnector.ServiceReference.IWebService.sendCancelacTransacc(WsConnector.ServiceReference.sendCancelacTransacc request) {
            return base.Channel.sendCancelacTransacc(request);
        }

        /// <summary>
        /// Takes a long as its first argument, copied as is into arg0 of the wrapper.
        /// </summary>
        public WsConnector.ServiceReference.webServiceResult sendCancelacTransacc(long arg0, string arg1, string arg2) {
            WsConnector.ServiceReference.sendCancelacTransacc inValue = new WsConnector.ServiceReference.sendCancelacTransacc();
            inValue.arg0 = arg0;
            inValue.arg1 = arg1;
            inValue.arg2 = arg2;
            // Goes through the explicit sendCancelacTransacc member, so any change to channel
            // handling there also affects this overload.
            WsConnector.ServiceReference.sendCancelacTransaccResponse retVal = ((WsConnector.ServiceReference.IWebService)(this)).sendCancelacTransacc(inValue);
            return retVal.@return;
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        WsConnector.ServiceReference.getTransaccionesNoConfirmadasResponse WsConnector.ServiceReference.IWebService.getTransaccionesNoConfirmadas(WsConnector.ServiceReference.getTransaccionesNoConfirmadas request) {
            return base.Channel.getTransaccionesNoConfirmadas(request);
        }

        /// <summary>
        /// Seventeen positional arguments are copied one to one into arg0 through arg16; strings
        /// and longs are interleaved, so mixing up two long positions still compiles.
        /// </summary>
        public WsConnector.ServiceReference.transaccionesNoConfirmadasWSResult getTransaccionesNoConfirmadas(string arg0, string arg1, long arg2, string arg3, string arg4, string arg5, string arg6, long arg7, string arg8, string arg9, string arg10, string arg11, string arg12, string arg13, long arg14, long arg15, long arg16) {
            WsConnector.ServiceReference.getTransaccionesNoConfirmadas inValue = new WsConnector.ServiceReference.getTransaccionesNoConfirmadas();
            inValue.arg0 = arg0;
            inValue.arg1 = arg1;
            inValue.arg2 = arg2;
            inValue.arg3 = arg3;
            inValue.arg4 = arg4;
            inValue.arg5 = arg5;
            inValue.arg6 = arg6;
            inValue.arg7 = arg7;
            inValue.arg8 = arg8;
            inValue.arg9 = arg9;
            inValue.arg10 = arg10;
            inValue.arg11 = arg11;
            inValue.arg12 = arg12;
            inValue.arg13 = arg13;
            inValue.arg14 = arg14;
            inValue.arg15 = arg15;
            inValue.arg16 = arg16;
            // The result comes back as transaccionesNoConfirmadasWSResult, the same type that
            // getEnviosPropiosAlertados returns.
            WsConnector.ServiceReference.getTransaccionesNoConfirmadasResponse retVal = ((WsConnector.ServiceReference.IWebService)(this)).getTransaccionesNoConfirmadas(inValue);
            return retVal.@return;
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        WsConnector.ServiceReference.sendAlertaTransaccResponse WsConnector.ServiceReference.IWebService.sendAlertaTransacc(WsConnector.ServiceReference.sendAlertaTransacc request) {
            return base.Channel.sendAlertaTransacc(request);
        }

        /// <summary>
        /// The long array is placed in arg2 of the wrapper as is; an empty array or null is
        /// forwarded without any check.
        /// </summary>
        public WsConnector.ServiceReference.webServiceResult sendAlertaTransacc(string arg0, string arg1, long[] arg2) {
            WsConnector.ServiceReference.sendAlertaTransacc inValue = new WsConnector.ServiceReference.sendAlertaTransacc();
            inValue.arg0 = arg0;
            inValue.arg1 = arg1;
            inValue.arg2 = arg2;
            WsConnector.ServiceReference.sendAlertaTransaccResponse retVal = ((WsConnector.ServiceReference.IWebService)(this)).sendAlertaTransacc(inValue);
            // Returns the @return field of the reply, a webServiceResult.
            return retVal.@return;
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        WsConnector.ServiceReference.sendMedicamentosResponse WsConnector.ServiceReference.IWebService.sendMedicamentos(WsConnector.ServiceReference.sendMedicamentos request) {
            return base.Channel.sendMedicamentos(request);
        }

        /// <summary>
        /// Same shape as sendMedicamentosFraccion, but the array holds medicamentosDTO elements.
        /// </summary>
        public WsConnector.ServiceReference.webServiceResult sendMedicamentos(WsConnector.ServiceReference.medicamentosDTO[] arg0, string arg1, string arg2) {
            WsConnector.ServiceReference.sendMedicamentos inValue = new WsConnector.ServiceReference.sendMedicamentos();
            inValue.arg0 = arg0;
            inValue.arg1 = arg1;
            inValue.arg2 = arg2;
            WsConnector.ServiceReference.sendMedicamentosResponse retVal = ((WsConnector.ServiceReference.IWebService)(this)).sendMedicamentos(inValue);
            return retVal.@return;
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        WsConnector.ServiceReference.getEnviosPropiosAlertadosResponse WsConnector.ServiceReference.IWebService.getEnviosPropiosAlertados(WsConnector.ServiceReference.getEnviosPropiosAlertados request) {
            return base.Channel.getEnviosPropiosAlertados(request);
        }

        /// <summary>
        /// Has the same argument layout as getTransaccionesNoConfirmadas minus its last long, so it
        /// takes sixteen values, arg0 through arg15.
        /// </summary>
        public WsConnector.ServiceReference.transaccionesNoConfirmadasWSResult getEnviosPropiosAlertados(string arg0, string arg1, long arg2, string arg3, string arg4, string arg5, string arg6, long arg7, string arg8, string arg9, string arg10, string arg11, string arg12, string arg13, long arg14, long arg15) {
            WsConnector.ServiceReference.getEnviosPropiosAlertados inValue = new WsConnector.ServiceReference.getEnviosPropiosAlertados();
            inValue.arg0 = arg0;
            inValue.arg1 = arg1;
            inValue.arg2 = arg2;
            inValue.arg3 = arg3;
            inValue.arg4 = arg4;
            inValue.arg5 = arg5;
            inValue.arg6 = arg6;
            inValue.arg7 = arg7;
            inValue.arg8 = arg8;
            inValue.arg9 = arg9;
            inValue.arg10 = arg10;
            inValue.arg11 = arg11;
            inValue.arg12 = arg12;
            inValue.arg13 = arg13;
            inValue.arg14 = arg14;
            inValue.arg15 = arg15;
            // Sends the filled wrapper through the explicit interface member and, like the others,
            // returns the unwrapped @return value.
            WsConnector.ServiceReference.getEnviosPropiosAlertadosResponse retVal = ((WsConnector.ServiceReference.IWebService)(this)).getEnviosPropiosAlertados(inValue);
            return retVal.@return;
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        WsConnector.ServiceReference.sendCancelacTransaccParcialResponse WsConnector.ServiceReference.IWebService.sendCancelacTransaccParcial(WsConnector.ServiceReference.sendCancelacTransaccParcial request) {
            return base.Channel.sendCancelacTransaccParcial(request);
        }

        /// <summary>
        /// Takes five arguments: a long in arg0 followed by four strings in arg1 through arg4.
        /// </summary>
        public WsConnector.ServiceReference.webServiceResult sendCancelacTransaccParcial(long arg0, string arg1, string arg2, string arg3, string arg4) {
            WsConnector.ServiceReference.sendCancelacTransaccParcial inValue = new WsConnector.ServiceReference.sendCancelacTransaccParcial();
            inValue.arg0 = arg0;
            inValue.arg1 = arg1;
            inValue.arg2 = arg2;
            inValue.arg3 = arg3;
            inValue.arg4 = arg4;
            // Sends through the explicit sendCancelacTransaccParcial member and returns its
            // webServiceResult.
            WsConnector.ServiceReference.sendCancelacTransaccParcialResponse retVal = ((WsConnector.ServiceReference.IWebService)(this)).sendCancelacTransaccParcial(inValue);
            return retVal.@return;
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        WsConnector.ServiceReference.sendMedicamentosDHSerieResponse WsConnector.ServiceReference.IWebService.sendMedicamentosDHSerie(WsConnector.ServiceReference.sendMedicamentosDHSerie request) {
            return base.Channel.sendMedicamentosDHSerie(request);
        }

        /// <summary>
        /// Same shape as the other medicamentos sends, with medicamentosDTODHSerie elements in
        /// arg0.
        /// </summary>
        public WsConnector.ServiceReference.webServiceResult sendMedicamentosDHSerie(WsConnector.ServiceReference.medicamentosDTODHSerie[] arg0, string arg1, string arg2) {
            WsConnector.ServiceReference.sendMedicamentosDHSerie inValue = new WsConnector.ServiceReference.sendMedicamentosDHSerie();
            inValue.arg0 = arg0;
            inValue.arg1 = arg1;
            inValue.arg2 = arg2;
            WsConnector.ServiceReference.sendMedicamentosDHSerieResponse retVal = ((WsConnector.ServiceReference.IWebService)(this)).sendMedicamentosDHSerie(inValue);
            // Like every overload here, returns only the unwrapped @return value and does not
            // expose the full response wrapper to the caller.
            return retVal.@return;
        }
    }
}
#pragma warning restore 1591
