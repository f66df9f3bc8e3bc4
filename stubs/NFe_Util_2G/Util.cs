// Stand-in for NFe_Util_2G.Util, the NF-e component's main class (COM), with the members the
// project calls. Certificates come from the current user's X509 store (My), as the component takes
// them from the Windows store: a name finds the certificate whose subject holds it, no name takes
// the first one (where the component lets the user pick). Its CNPJ is the digits after ':' in the
// subject's CN, as e-CNPJ certificates write it. The GNRE calls go by HTTP to the GNRE service
// stand-in (stubs/Gnre) at the url given, or else at the setting UrlGnre of the program's config.
using System;
using System.Configuration;
using System.Linq;
using System.Net;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml.Linq;

namespace NFe_Util_2G
{
    public partial class Util
    {
        private static readonly XNamespace Gnre = "http://www.gnre.pe.gov.br";

        /// <summary>
        /// Fills the data of the certificate named (or of the first one when no name is given) and
        /// returns 0; 6004 when there is none, 6005 when it is out of its validity, with the reason
        /// in status.
        /// </summary>
        public int PegaDadosCertificado(ref string nome, ref string status, ref string titular, ref string cnpj,
            ref string dataInicio, ref string dataFim, ref string hash, ref string serie)
        {
            X509Certificate2 certificado = Certificado(nome);
            if (certificado == null)
            {
                status = "Certificado não encontrado: " + nome;
                return 6004;
            }
            string cn = certificado.GetNameInfo(X509NameType.SimpleName, false);
            nome = cn;
            titular = cn.Split(':')[0];
            cnpj = Regex.Replace(cn.Substring(cn.IndexOf(':') + 1), "[^0-9]", "");
            dataInicio = certificado.NotBefore.ToString("dd/MM/yyyy");
            dataFim = certificado.NotAfter.ToString("dd/MM/yyyy");
            hash = certificado.Thumbprint;
            serie = certificado.SerialNumber;
            if (DateTime.Now < certificado.NotBefore || DateTime.Now > certificado.NotAfter)
            {
                status = "Certificado fora da validade: " + dataInicio + " a " + dataFim;
                return 6005;
            }
            status = "Certificado válido até " + dataFim;
            return 0;
        }

        /// <summary>
        /// Sends a GNRE lot to the service and returns its code (100: received, with the protocol
        /// to fetch it by), or 6004 when the certificate named is not in the store.
        /// </summary>
        public int EnviaGNRE(int ambiente, string certificado, string versao, ref string xml, ref string retornoWS,
            ref string resultado, ref string protocolo, ref string motivo, ref string retorno, string proxy, string url, string licenca)
        {
            if (string.IsNullOrEmpty(certificado) || Certificado(certificado) == null)
            {
                resultado = motivo = "Certificado não encontrado: " + certificado;
                return 6004;
            }
            int codigo = Chama(url, "lote?ambiente=" + ambiente + "&versao=" + versao, xml, ref retornoWS, ref resultado);
            XElement recibo = Elemento(retornoWS, "protocolo");
            protocolo = recibo == null ? "" : recibo.Value;
            motivo = resultado;
            retorno = codigo.ToString();
            return codigo;
        }

        /// <summary>
        /// Fetches the result of a lot by its protocol: codRetorno 401 while it is processed, 402
        /// with the guides (and their PDF, base64 in pdfGuias, when the version asks for PDF).
        /// </summary>
        public int BuscaGNRE(int ambiente, string certificado, string versao, ref string dados, ref string retornoWS,
            string protocolo, ref int codRetorno, ref string resultado, string proxy, string url, string licenca)
        {
            codRetorno = Chama(url, "lote/" + Uri.EscapeDataString(protocolo) + "?ambiente=" + ambiente + "&versao=" + versao, null, ref retornoWS, ref resultado);
            dados = retornoWS;
            return codRetorno;
        }

        private static X509Certificate2 Certificado(string nome)
        {
            var store = new X509Store(StoreName.My, StoreLocation.CurrentUser);
            store.Open(OpenFlags.ReadOnly);
            try
            {
                return store.Certificates.Cast<X509Certificate2>().FirstOrDefault(c =>
                    string.IsNullOrEmpty(nome) || c.Subject.IndexOf(nome, StringComparison.OrdinalIgnoreCase) >= 0);
            }
            finally
            {
                store.Close();
            }
        }

        /// <summary>Posts the body (or gets, without one) and returns the reply's codigo.</summary>
        private static int Chama(string url, string caminho, string corpo, ref string retornoWS, ref string resultado)
        {
            string endereco = string.IsNullOrEmpty(url) ? ConfigurationManager.AppSettings["UrlGnre"] : url;
            try
            {
                using (var client = new WebClient { Encoding = Encoding.UTF8 })
                {
                    client.Headers[HttpRequestHeader.ContentType] = "text/xml; charset=utf-8";
                    retornoWS = corpo == null ? client.DownloadString(endereco + caminho) : client.UploadString(endereco + caminho, corpo);
                }
            }
            catch (Exception erro)
            {
                resultado = erro.Message;
                return 0;
            }
            XElement descricao = Elemento(retornoWS, "descricao");
            resultado = descricao == null ? "" : descricao.Value;
            XElement codigo = Elemento(retornoWS, "codigo");
            return codigo == null ? 0 : Convert.ToInt32(codigo.Value);
        }

        private static XElement Elemento(string xml, string nome)
        {
            try
            {
                return XDocument.Parse(xml).Descendants(Gnre + nome).FirstOrDefault();
            }
            catch
            {
                return null;
            }
        }
    }
}
