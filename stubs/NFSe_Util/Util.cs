// Stand-in for NFSe_Util.Util, the NFS-e component's main class (COM), with the members the project
// calls. It builds the RPS lot from the services' text and answers as a plain stand-in for the
// city's NFS-e service, from what it was sent: a lot without RPS is refused, a received lot is
// processed (situation 4) and its protocol is derived from the lot.
using System;
using System.Linq;
using System.Security.Cryptography;
using System.Text;

namespace NFSe_Util
{
    public class Util
    {
        private const string Ns = "http://www.abrasf.org.br/nfse.xsd";

        /// <summary>
        /// The lot of RPS: one Rps a non-empty line of the services' text. 5800 when built, 5801 when
        /// there is no RPS.
        /// </summary>
        public string geraLoteRPS(string registros, string numeroLote, string certificado, string codigoMunicipio, ref int resultado, ref string retorno,
            ref string erro, string licenca)
        {
            var rps = (registros ?? "").Split(new[] { '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries);
            if (rps.Length == 0)
            {
                resultado = 5801;
                erro = retorno = "Lote sem RPS";
                return "";
            }
            resultado = 5800;
            retorno = "Lote " + numeroLote + " com " + rps.Length + " RPS";
            return "<EnviarLoteRpsEnvio xmlns=\"" + Ns + "\"><LoteRps Id=\"L" + numeroLote + "\"><NumeroLote>" + numeroLote + "</NumeroLote><CodigoMunicipio>"
                + codigoMunicipio + "</CodigoMunicipio><QuantidadeRps>" + rps.Length + "</QuantidadeRps><ListaRps>"
                + string.Concat(rps.Select(r => "<Rps>" + System.Security.SecurityElement.Escape(r) + "</Rps>")) + "</ListaRps></LoteRps></EnviarLoteRpsEnvio>";
        }

        private static string Protocolo(string texto)
        {
            using (var sha = SHA1.Create())
                return (BitConverter.ToUInt64(sha.ComputeHash(Encoding.UTF8.GetBytes(texto)), 0) % 1000000000000000UL).ToString("000000000000000");
        }

        /// <summary>Receives the lot: 5000 with its number, date and protocol; 5001 for an empty lot.</summary>
        public string EnviaLoteRPS(string codigoMunicipio, string certificado, int ambiente, string versao, ref string xmlLote, ref int resultado, ref string numeroProtocolo,
            string cnpj, ref string lote, ref string dataRecebimento, ref string protocolo, ref string retorno, string proxy, string usuario, string senha, string licenca)
        {
            int inicio = (xmlLote ?? "").IndexOf("<NumeroLote>", StringComparison.Ordinal);
            if (inicio < 0)
            {
                resultado = 5001;
                retorno = "Lote RPS vazio";
                return "";
            }
            lote = xmlLote.Substring(inicio + 12, xmlLote.IndexOf("</NumeroLote>", StringComparison.Ordinal) - inicio - 12);
            protocolo = numeroProtocolo = Protocolo(cnpj + lote);
            dataRecebimento = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss");
            resultado = 5000;
            retorno = "";
            return "<EnviarLoteRpsResposta xmlns=\"" + Ns + "\"><NumeroLote>" + lote + "</NumeroLote><DataRecebimento>" + dataRecebimento
                + "</DataRecebimento><Protocolo>" + protocolo + "</Protocolo></EnviarLoteRpsResposta>";
        }

        /// <summary>The situation of a received lot: 4 (processed) for a protocol, "" without one.</summary>
        public void ConsultaSituacaoLoteRPS(string codigoMunicipio, string certificado, int ambiente, string versao, ref string numeroProtocolo, ref int resultado,
            ref string erro, string cnpj, string inscricaoMunicipal, string protocolo, ref string retorno, ref string dataRecebimento, ref string situacao,
            string proxy, string usuario, string senha, string licenca)
        {
            situacao = string.IsNullOrEmpty(protocolo) ? "" : "4";
            resultado = situacao == "" ? 5001 : 5000;
            erro = situacao == "" ? "Protocolo não informado" : "";
        }

        /// <summary>The NFS-e of a processed lot: 5000 with the answer; 5001 without a protocol.</summary>
        public string ConsultaLoteRPS(string codigoMunicipio, string certificado, int ambiente, string versao, ref string numeroProtocolo, ref int resultado,
            ref string erro, string cnpj, string inscricaoMunicipal, string protocolo, ref string retorno, string proxy, string usuario, string senha, string licenca)
        {
            resultado = string.IsNullOrEmpty(protocolo) ? 5001 : 5000;
            erro = resultado == 5000 ? "" : "Protocolo não informado";
            return resultado == 5000 ? "<ConsultarLoteRpsResposta xmlns=\"" + Ns + "\"><Protocolo>" + protocolo + "</Protocolo><ListaNfse><Numero>"
                + Protocolo(protocolo).Substring(0, 8) + "</Numero></ListaNfse></ConsultarLoteRpsResposta>" : "";
        }
    }
}
