// Stand-in for the Focus NF-e web API (v2): the lists of documents received, NF-e and CT-e, and
// their DANFE/DACTE. The documents issued to a CNPJ are those of Recebidos (read at start from
// recebidos.json in the current folder, where there is one): each one's version grows whenever
// its manifest changes, an NF-e is complete once a manifest is recorded. GET nfes_recebidas and
// ctes_recebidas take cnpj and versao (the documents changed after it) or pendente_ciencia (the
// NF-e without a manifest); {chave}.pdf redirects to the file, served without the token.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace FocusNFe
{
    public partial class ServidorFocusNFe
    {
        /// <summary>
        /// The documents received: tipo ("nfe" or "cte"), chave, cnpj_destinatario,
        /// nome_emitente, documento_emitente, valor_total, data_emissao, situacao.
        /// </summary>
        public readonly List<JObject> Recebidos = File.Exists("recebidos.json")
            ? JArray.Parse(File.ReadAllText("recebidos.json")).Cast<JObject>().ToList() : new List<JObject>();

        private long ultimaVersao;

        private string ListaRecebidos(HttpListenerContext contexto, string caminho, string token, out int status, ref string tipo)
        {
            status = 200;
            string[] partes = caminho.Split('/');
            if (partes.Length == 2 && partes[0] == "arquivos" && partes[1].EndsWith(".pdf"))
            {
                JObject arquivo = Recebidos.FirstOrDefault(d => (string)d["chave"] + ".pdf" == partes[1]);
                if (arquivo == null)
                    return null;
                tipo = "application/pdf";
                return Pdf(((string)arquivo["tipo"] == "cte" ? "DACTE " : "DANFE ") + arquivo["chave"] + " " + arquivo["nome_emitente"]);
            }
            if (partes[0] != "nfes_recebidas" && partes[0] != "ctes_recebidas")
                return null;
            string documento = partes[0] == "nfes_recebidas" ? "nfe" : "cte";
            if (partes.Length == 2 && partes[1].EndsWith(".pdf"))
            {
                if (token.Length == 0)
                {
                    contexto.Response.AddHeader("WWW-Authenticate", "Basic realm=\"Focus NFe\"");
                    status = 401;
                    return "";
                }
                status = 302;
                contexto.Response.RedirectLocation = prefixo + "arquivos/" + partes[1];
                return "";
            }
            if (partes.Length != 1 || token.Length == 0)
                return null;
            var consulta = System.Web.HttpUtility.ParseQueryString(contexto.Request.Url.Query);
            long versao;
            long.TryParse(consulta["versao"], out versao);
            bool pendentes = consulta.AllKeys.Contains("pendente_ciencia") || (consulta.GetValues(null) ?? new string[0]).Contains("pendente_ciencia");
            var lista = new JArray();
            foreach (JObject d in Recebidos.Where(d => (string)d["tipo"] == documento && (string)d["cnpj_destinatario"] == consulta["cnpj"]))
            {
                string manifesto;
                Manifestos.TryGetValue((string)d["chave"], out manifesto);
                if (d["versao"] == null || (string)d["manifestacao_destinatario"] != manifesto)
                {
                    d["manifestacao_destinatario"] = manifesto;
                    d["versao"] = ++ultimaVersao;
                }
                if (pendentes ? manifesto != null : (long)d["versao"] <= versao)
                    continue;
                var item = new JObject
                {
                    ["nome_emitente"] = d["nome_emitente"], ["documento_emitente"] = d["documento_emitente"],
                    [documento == "nfe" ? "chave_nfe" : "chave"] = d["chave"], ["valor_total"] = d["valor_total"],
                    ["data_emissao"] = d["data_emissao"], ["situacao"] = d["situacao"] ?? (documento == "nfe" ? "autorizada" : "autorizado"), ["versao"] = d["versao"].ToString()
                };
                if (documento == "nfe")
                {
                    item["manifestacao_destinatario"] = manifesto;
                    item["nfe_completa"] = manifesto != null;
                }
                lista.Add(item);
            }
            return lista.ToString(Formatting.None);
        }

        /// <summary>A one-page PDF that writes the text.</summary>
        private static string Pdf(string texto)
        {
            string conteudo = "BT /F1 12 Tf 40 800 Td (" + texto.Replace("(", "").Replace(")", "") + ") Tj ET";
            string[] objetos =
            {
                "<< /Type /Catalog /Pages 2 0 R >>",
                "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
                "<< /Length " + conteudo.Length + " >>\nstream\n" + conteudo + "\nendstream",
                "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"
            };
            var pdf = new StringBuilder("%PDF-1.4\n");
            var posicoes = new List<int>();
            for (int i = 0; i < objetos.Length; i++)
            {
                posicoes.Add(pdf.Length);
                pdf.Append(i + 1).Append(" 0 obj\n").Append(objetos[i]).Append("\nendobj\n");
            }
            int xref = pdf.Length;
            pdf.Append("xref\n0 ").Append(objetos.Length + 1).Append("\n0000000000 65535 f \n");
            foreach (int posicao in posicoes)
                pdf.Append(posicao.ToString("D10")).Append(" 00000 n \n");
            pdf.Append("trailer\n<< /Size ").Append(objetos.Length + 1).Append(" /Root 1 0 R >>\nstartxref\n").Append(xref).Append("\n%%EOF\n");
            return pdf.ToString();
        }
    }
}
