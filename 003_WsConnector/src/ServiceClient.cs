/*
 * Wraps a SOAP service over WCF with one method per operation. Each public method calls GetClient,
 * which builds a custom HTTPS binding with a WS-Security username token, stores a new
 * ChannelFactory in the factory field and returns a channel from it. The method then builds the
 * request object from its arguments and sends it. Two credential pairs travel: WsUser and WsPass
 * from the constructor go into the security header, while the usr and pass arguments go into each
 * request body.
 */
using System;
using System.Net;
using System.Net.Security;
using System.ServiceModel;
using System.Text;
using System.Security.Cryptography.X509Certificates;
using System.ServiceModel.Channels;

using WsConnector.ServiceReference;

namespace WsConnector
{
    /// <summary>
    /// Each operation builds a fresh binding, channel factory and channel through GetClient, so a
    /// changed endpoint or credential only takes effect through a new instance; the factory, and
    /// with it the channel, is released when the operation ends.
    /// </summary>
    public class ServiceClient
    {
        private String EndPointAddr = "";
        private String WsUser = "";
        private String WsPass = "";
        /// <summary>
        /// Overwritten by every GetClient call. Each operation's finally block aborts whatever
        /// factory this field holds at that moment, which is the one created by the latest
        /// GetClient on this instance.
        /// </summary>
        private ChannelFactory<IWebService> factory;

        /// <summary>
        /// These values are read only when GetClient runs. The address must be a valid absolute
        /// URI, or the EndpointAddress built there throws.
        /// </summary>
        public ServiceClient(String EndPointAddr, String WsUser , String WsPass)
        {
            this.EndPointAddr = EndPointAddr;
            this.WsUser = WsUser;
            this.WsPass = WsPass;
        }

        /// <summary>
        /// Sends the medicine array together with usr and pass in the message body. The header
        /// credentials come from the factory that GetClient set up. The result is the service's
        /// response object, unchanged.
        /// </summary>
        public ServiceReference.sendMedicamentosResponse SendMedicamentos(ServiceReference.medicamentosDTO[] medicamentos, string usr, string pass)
        {
            ServiceReference.IWebService ep = GetClient();
            try
            {
                ServiceReference.sendMedicamentos request = new ServiceReference.sendMedicamentos(medicamentos, usr, pass);
                return ep.sendMedicamentos(request);
            }
            catch(Exception ex)
            {
                throw ex;
            }
            finally
            {
                factory.Abort();
            }
        }

        /**
         * Auth basada en WSSecurity
         * Recordar setear WsUser y WsPass acorde a los datos en el momento de la inicializacion del constructor
         * */
        public ServiceReference.sendCancelacTransaccResponse SendCancelacTransac(long idTransaccion, string usr, string pass)
        {
            ServiceReference.IWebService ep = GetClient();
            try
            {
                // The arguments are passed in the order the request class's constructor expects.
                // That order differs between operations; here the id comes first, while in
                // SendAlertaTransac the ids come last.
                ServiceReference.sendCancelacTransacc request = new ServiceReference.sendCancelacTransacc(idTransaccion, usr, pass);
                return ep.sendCancelacTransacc(request);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                factory.Abort();
            }
        }

        /// <summary>
        /// Sends several transaction ids in one request, unlike SendCancelacTransac, which takes a
        /// single id.
        /// </summary>
        public ServiceReference.sendAlertaTransaccResponse SendAlertaTransac(long[] idTransaccion, string usr, string pass)
        {
            ServiceReference.IWebService ep = GetClient();
            try
            {
                ServiceReference.sendAlertaTransacc request = new ServiceReference.sendAlertaTransacc(usr, pass,idTransaccion) ;
                return ep.sendAlertaTransacc(request);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                factory.Abort();
            }
        }

        public ServiceReference.getTransaccionesNoConfirmadasResponse getTransaccionesNoConfirmadas(long idTransaccion, string usr, string pass, 
            String GLNInformador, String GLNOrigen, String GLNDestino, String GTIN, long idEvento, String fechaOpeDesde, String fechaOpeHasta, 
            String fechaTranDesde, String fechaTranHasta, String fechaVencimientoDesde, String fechaVencimientoHasta, long nroRemito, long nroFactura,
            long estadoTransaccion)
        {
            ServiceReference.IWebService ep = GetClient();
            try
            {
                // Every filter argument is forwarded as given; this method applies no defaults or
                // checks. The dates are plain strings, so their format is whatever the service
                // accepts.
                ServiceReference.getTransaccionesNoConfirmadas request = new ServiceReference.getTransaccionesNoConfirmadas(usr, pass, idTransaccion, GLNInformador,
                    GLNOrigen, GLNDestino, GTIN, idEvento, fechaOpeDesde, fechaOpeHasta, fechaTranDesde, fechaTranHasta,
                    fechaVencimientoDesde, fechaVencimientoHasta, nroRemito, nroFactura, estadoTransaccion);
                return ep.getTransaccionesNoConfirmadas(request);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                factory.Abort();
            }
        }

        /// <summary>
        /// Must run before a request is sent. It sets the process-wide certificate callback and
        /// protocol list, then creates the factory that the caller's finally block aborts.
        /// </summary>
        private ServiceReference.IWebService GetClient()
        {
            Binding binding = CreateMultiFactorAuthenticationBinding();

            EndpointAddress endpointAddr = new EndpointAddress(EndPointAddr);

            IWebService clientEP = ChannelFactory<IWebService>.CreateChannel(binding, endpointAddr);
            // Not the channel that makes the call: aborting it also releases the factory that
            // CreateChannel opened for it.
            ((IClientChannel)clientEP).Abort();
            // ServicePointManager is process-wide, so the handler is removed before it is added and
            // stays there once; it applies to every HTTPS connection in the AppDomain, not only
            // this service.
            ServicePointManager.ServerCertificateValidationCallback -= new RemoteCertificateValidationCallback(customCertificateValidation);
            ServicePointManager.ServerCertificateValidationCallback += new RemoteCertificateValidationCallback(customCertificateValidation);
            // This is assigned again on every call and is process-wide. It allows TLS 1.0, 1.1 and
            // 1.2 for all ServicePointManager connections.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls;

            factory = new ChannelFactory<IWebService>(binding, EndPointAddr);

            // These fill the WS-Security UserName token that the security binding element adds to
            // each message header.
            factory.Credentials.UserName.UserName = WsUser;
            factory.Credentials.UserName.Password = WsPass;

            return factory.CreateChannel();
        }

        /// <summary>
        /// The transport element is added last, because a WCF CustomBinding requires the transport
        /// to close the stack. The user name and password are protected only by HTTPS; there is no
        /// message-level signing.
        /// </summary>
        public static Binding CreateMultiFactorAuthenticationBinding()
        {
            // Configuración TLS /SSL
            HttpsTransportBindingElement transport = new HttpsTransportBindingElement();

            // Configurar binding
            CustomBinding binding = new CustomBinding();
            binding.Name = "myCustomBinding";
            TransportSecurityBindingElement sec = SecurityBindingElement.CreateUserNameOverTransportBindingElement();

            // With this off, no Timestamp element is written into the security header.
            sec.IncludeTimestamp = false;
            sec.MessageSecurityVersion = MessageSecurityVersion.WSSecurity11WSTrust13WSSecureConversation13WSSecurityPolicy12;
            sec.SecurityHeaderLayout = SecurityHeaderLayout.Strict;
            // Without key derivation, no derived keys are used for the message security.
            sec.SetKeyDerivation(false);
            TextMessageEncodingBindingElement encoding = new TextMessageEncodingBindingElement(MessageVersion.Soap11, Encoding.UTF8);
           
            encoding.ReaderQuotas.MaxDepth = 32;
            // String content has no practical length cap. Arrays are still capped at 16384
            // elements and nesting at a depth of 32, so larger replies fail to deserialize.
            encoding.ReaderQuotas.MaxStringContentLength = int.MaxValue;
            encoding.ReaderQuotas.MaxArrayLength = 16384;
            encoding.ReaderQuotas.MaxBytesPerRead = 4096;
            encoding.ReaderQuotas.MaxNameTableCharCount = 16384;

            //add the encoding
            binding.Elements.Add(encoding);

            // Add the custom binding elements
            binding.Elements.Add(sec);
            binding.Elements.Add(transport);

            // Return the custom binding
            return binding;
        }

        private static bool customCertificateValidation(object sender, X509Certificate cert, X509Chain chain, SslPolicyErrors error)
        {
            // Returns true only when the platform reports no policy error. For example, a name
            // mismatch yields RemoteCertificateNameMismatch, so the connection is rejected.
            return error == SslPolicyErrors.None;
        }

        /// <summary>
        /// Sends the confirmation array with usr and pass in the same way as the other operations.
        /// The channel comes from GetClient and the factory is aborted afterwards.
        /// </summary>
        public ServiceReference.sendConfirmaTransaccResponse sendConfirmaTransac(confirmacionTransaccionDTO[] confirmacionTransac, string usr, string pass)
        {
            ServiceReference.IWebService ep = GetClient();
            try
            {
                ServiceReference.sendConfirmaTransacc request = new ServiceReference.sendConfirmaTransacc(usr, pass , confirmacionTransac);
                return ep.sendConfirmaTransacc(request);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                factory.Abort();
            }
        }

    }
}
