// Stand-in for MDFe_Util.Util, the MDF-e component's main class (COM), with the members the
// project calls. It reads the manifest it is given and answers as a plain stand-in for the MDF-e
// service (version 3.00): a manifest whose XML can't be read, whose key (infMDFe Id) is not 44
// digits of model 58 with its check digit, or whose issuer's CNPJ is not the key's, is refused
// (cStat 225, 253, 207); any other is authorised (100), with a protocol number derived from its
// key, and the manifest comes back inside mdfeProc.
using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace MDFe_Util
{
    public class Util
    {
        private static readonly XNamespace Mdfe = "http://www.portalfiscal.inf.br/mdfe";

        /// <summary>Sends the manifest of the file named and returns its mdfeProc (empty when refused).</summary>
        public string EnviaMDFeSincrono(string siglaWS, string arquivo, string certificado, string versao, out string xmlEnviado,
            out string xmotivo, out int cstat, out string mensagem, out string protocolo, out string numeroProtocolo,
            out string dataProtocolo, out string recibo, string proxy, string usuario, string senha, string licenca)
        {
            xmlEnviado = File.Exists(arquivo) ? File.ReadAllText(arquivo) : "";
            recibo = "";
            return Responde(xmlEnviado, versao, out xmotivo, out cstat, out mensagem, out protocolo, out numeroProtocolo, out dataProtocolo);
        }

        /// <summary>Answers for a receipt: the manifest signed and sent under it is judged as a send would be.</summary>
        public string BuscaMDFe(string siglaWS, int tpAmb, string certificado, string versao, string recibo, string xmlAssinado,
            out string mensagem, out string cstatTexto, out int cstat, out string xmotivo, out string protocolo,
            out string numeroProtocolo, out string dataProtocolo, string proxy, string usuario, string senha)
        {
            string retorno = Responde(xmlAssinado ?? "", versao, out xmotivo, out cstat, out mensagem, out protocolo, out numeroProtocolo, out dataProtocolo);
            cstatTexto = cstat.ToString();
            return retorno;
        }

        private static string Responde(string xml, string versao, out string xmotivo, out int cstat, out string mensagem,
            out string protocolo, out string numeroProtocolo, out string dataProtocolo)
        {
            protocolo = numeroProtocolo = dataProtocolo = "";
            XElement mdfe;
            try
            {
                mdfe = XDocument.Parse(xml).Descendants(Mdfe + "MDFe").First();
            }
            catch (Exception)
            {
                return Recusa(225, "Rejeição: Falha no Schema XML do MDF-e", out xmotivo, out cstat, out mensagem);
            }
            XElement inf = mdfe.Element(Mdfe + "infMDFe");
            string chave = ((string)inf?.Attribute("Id") ?? "").Replace("MDFe", "");
            if (chave.Length != 44 || !chave.All(char.IsDigit) || chave.Substring(20, 2) != "58" || Digito(chave.Substring(0, 43)) != chave[43] - '0')
                return Recusa(253, "Rejeição: Dígito verificador da chave de acesso inválido", out xmotivo, out cstat, out mensagem);
            if ((string)inf.Element(Mdfe + "emit")?.Element(Mdfe + "CNPJ") != chave.Substring(6, 14))
                return Recusa(207, "Rejeição: CNPJ do emitente inválido", out xmotivo, out cstat, out mensagem);
            cstat = 100;
            xmotivo = mensagem = "Autorizado o uso do MDF-e";
            numeroProtocolo = "9" + chave.Substring(0, 2) + chave.Substring(34, 9) + chave.Substring(43);
            dataProtocolo = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:sszzz");
            protocolo = "<protMDFe versao=\"" + versao + "\"><infProt><chMDFe>" + chave + "</chMDFe><dhRecbto>" + dataProtocolo +
                        "</dhRecbto><nProt>" + numeroProtocolo + "</nProt><cStat>100</cStat><xMotivo>" + xmotivo + "</xMotivo></infProt></protMDFe>";
            return "<mdfeProc xmlns=\"http://www.portalfiscal.inf.br/mdfe\" versao=\"" + versao + "\">" + mdfe.ToString(SaveOptions.DisableFormatting) + protocolo + "</mdfeProc>";
        }

        private static string Recusa(int codigo, string motivo, out string xmotivo, out int cstat, out string mensagem)
        {
            cstat = codigo;
            xmotivo = mensagem = motivo;
            return "";
        }

        /// <summary>The key's check digit: modulus 11 with weights 2 to 9 from the right.</summary>
        private static int Digito(string chave43)
        {
            int soma = 0, peso = 2;
            for (int i = chave43.Length - 1; i >= 0; i--)
            {
                soma += (chave43[i] - '0') * peso;
                peso = peso == 9 ? 2 : peso + 1;
            }
            int resto = soma % 11;
            return resto < 2 ? 0 : 11 - resto;
        }
    }
}
