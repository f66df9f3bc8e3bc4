// The SOAP client of the PDV's web service WSOPaf (PrincipalService): it sends a DAV or a
// pre-sale as the XML text that Form1 builds and gives back the service's answer.
using System.Web.Services;
using System.Web.Services.Description;
using System.Web.Services.Protocols;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace webservice.WebReference
{
    [WebServiceBinding(Name = "PrincipalServicePortBinding", Namespace = PrincipalService.Namespace)]
    public class PrincipalService : SoapHttpClientProtocol
    {
        public const string Namespace = "http://wsopaf/";

        public PrincipalService()
        {
            Url = "http://127.0.0.1:8080/WSOPaf";
        }

        [SoapDocumentMethod("", RequestNamespace = Namespace, ResponseNamespace = Namespace, Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        [return: XmlElement("return", Form = XmlSchemaForm.Unqualified)]
        public string gravarDav([XmlElement(Form = XmlSchemaForm.Unqualified)] string xml)
        {
            return (string)Invoke("gravarDav", new object[] { xml })[0];
        }

        [SoapDocumentMethod("", RequestNamespace = Namespace, ResponseNamespace = Namespace, Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        [return: XmlElement("return", Form = XmlSchemaForm.Unqualified)]
        public string gravarPv([XmlElement(Form = XmlSchemaForm.Unqualified)] string xml)
        {
            return (string)Invoke("gravarPv", new object[] { xml })[0];
        }
    }
}
