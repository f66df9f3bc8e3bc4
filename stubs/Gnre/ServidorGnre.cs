// Stand-in for the GNRE web service (the interstate tax guides), a small HTTP server on this
// machine that keeps each lot it is sent. POST {prefixo}lote takes a TLote_GNRE and answers codigo
// 100 with a protocol (101 when the body is no lot); GET {prefixo}lote/{protocolo} checks its guides
// and answers 402 with them and, when the version asks for PDF, their PDF in pdfGuias (base64),
// 403 with the faults of a guide, 404 for a protocol it never gave. Start: mono Gnre.exe PREFIXO
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml.Linq;

namespace Gnre
{
    public class ServidorGnre : IDisposable
    {
        private static readonly XNamespace Ns = "http://www.gnre.pe.gov.br";
        private readonly HttpListener listener = new HttpListener();
        private int sequencia;

        /// <summary>The lots received, by protocol.</summary>
        public readonly Dictionary<string, XDocument> Lotes = new Dictionary<string, XDocument>();

        public ServidorGnre(string prefixo)
        {
            listener.Prefixes.Add(prefixo);
            listener.Start();
            new Thread(Atende) { IsBackground = true }.Start();
        }

        public static void Main(string[] args)
        {
            if (args.Length < 1)
            {
                Console.WriteLine("uso: mono Gnre.exe http://127.0.0.1:PORTA/gnre/");
                return;
            }
            new ServidorGnre(args[0]);
            Console.WriteLine("GNRE (stand-in) em " + args[0]);
            Thread.Sleep(Timeout.Infinite);
        }

        public void Dispose()
        {
            listener.Close();
        }

        private void Atende()
        {
            while (listener.IsListening)
            {
                HttpListenerContext contexto;
                try
                {
                    contexto = listener.GetContext();
                }
                catch (Exception)
                {
                    return;
                }
                string resposta;
                lock (Lotes)
                {
                    string caminho = contexto.Request.Url.AbsolutePath;
                    // A plain POST or GET with no SOAP envelope and no client certificate is
                    // enough here, whereas the real GNRE web service is called by SOAP over TLS
                    // with the taxpayer's certificate; any method but POST is read as a result
                    // query.
                    resposta = contexto.Request.HttpMethod == "POST"
                        ? Recebe(new StreamReader(contexto.Request.InputStream, Encoding.UTF8).ReadToEnd())
                        : Resultado(caminho.Substring(caminho.LastIndexOf('/') + 1), contexto.Request.QueryString["versao"] ?? "");
                }
                byte[] corpo = Encoding.UTF8.GetBytes(resposta);
                contexto.Response.ContentType = "text/xml; charset=utf-8";
                contexto.Response.OutputStream.Write(corpo, 0, corpo.Length);
                contexto.Response.Close();
            }
        }

        private string Recebe(string xml)
        {
            XDocument lote;
            try
            {
                lote = XDocument.Parse(xml);
            }
            catch (Exception erro)
            {
                return Retorno("retornoLote", 101, "Lote rejeitado: " + erro.Message);
            }
            if (lote.Root.Name != Ns + "TLote_GNRE")
                return Retorno("retornoLote", 101, "Lote rejeitado: o elemento raiz não é TLote_GNRE");
            string protocolo = DateTime.Now.ToString("yyMMdd") + (++sequencia).ToString("D6");
            Lotes[protocolo] = lote;
            return Retorno("retornoLote", 100, "Lote recebido com sucesso", new XElement(Ns + "protocolo", protocolo));
        }

        private string Resultado(string protocolo, string versao)
        {
            XDocument lote;
            // Each lot is judged when it is queried and never reported as still in processing,
            // unlike the real service, which processes lots apart from receiving them.
            if (!Lotes.TryGetValue(protocolo, out lote))
                return Retorno("resultadoLote", 404, "Protocolo não encontrado: " + protocolo);
            var linhas = new List<string> { "GNRE - Guia Nacional de Recolhimento de Tributos Estaduais", "Protocolo " + protocolo };
            var faltas = new List<string>();
            int numero = 0;
            foreach (XElement guia in lote.Descendants(Ns + "TDadosGNRE"))
            {
                numero++;
                string uf = Valor(guia, "ufFavorecida");
                string cnpj = Valor(guia.Element(Ns + "contribuinteEmitente"), "CNPJ");
                decimal total;
                if (uf.Length != 2) faltas.Add("guia " + numero + ": ufFavorecida");
                if (cnpj.Length != 14 || !cnpj.All(char.IsDigit)) faltas.Add("guia " + numero + ": CNPJ do emitente");
                // Only the state's length, the issuer's CNPJ and a positive total are checked; the
                // real service also validates the lot against its schema and the guides' other
                // rules.
                if (!decimal.TryParse(Valor(guia, "valorGNRE"), NumberStyles.Number, CultureInfo.InvariantCulture, out total) || total <= 0)
                    faltas.Add("guia " + numero + ": valorGNRE");
                linhas.Add("");
                linhas.Add("Guia " + numero + " - UF favorecida " + uf + " - receita " + Valor(guia, "receita"));
                linhas.Add("Emitente: " + cnpj + " " + Valor(guia.Element(Ns + "contribuinteEmitente"), "razaoSocial"));
                XElement destinatario = guia.Descendants(Ns + "contribuinteDestinatario").FirstOrDefault();
                if (destinatario != null)
                    linhas.Add("Destinatário: " + Valor(destinatario, "CNPJ") + Valor(destinatario, "CPF") + " " + Valor(destinatario, "IE") + " " + Valor(destinatario, "razaoSocial"));
                foreach (XElement origem in guia.Descendants(Ns + "documentoOrigem"))
                    linhas.Add("Documento de origem (tipo " + (string)origem.Attribute("tipo") + "): " + origem.Value);
                XElement referencia = guia.Descendants(Ns + "referencia").FirstOrDefault();
                if (referencia != null)
                    linhas.Add("Referência: " + Valor(referencia, "mes") + "/" + Valor(referencia, "ano"));
                foreach (XElement valor in guia.Descendants(Ns + "item").Elements(Ns + "valor"))
                    linhas.Add("Valor (tipo " + (string)valor.Attribute("tipo") + "): " + valor.Value);
                linhas.Add("Vencimento " + Valor(guia, "dataVencimento") + " - total " + Valor(guia, "valorGNRE"));
            }
            if (numero == 0) faltas.Add("o lote não tem guias");
            if (faltas.Count > 0)
                return Retorno("resultadoLote", 403, "Guias rejeitadas: " + string.Join("; ", faltas), new XElement(Ns + "protocolo", protocolo));
            return Retorno("resultadoLote", 402, "Lote processado", new XElement(Ns + "protocolo", protocolo),
                new XElement(Ns + "guias", lote.Descendants(Ns + "TDadosGNRE")),
                versao.EndsWith("PDF") ? new XElement(Ns + "pdfGuias", Convert.ToBase64String(Pdf(linhas))) : null);
        }

        private static string Valor(XElement pai, string nome)
        {
            XElement elemento = pai == null ? null : pai.Descendants(Ns + nome).FirstOrDefault();
            return elemento == null ? "" : elemento.Value.Trim();
        }

        private static string Retorno(string raiz, int codigo, string descricao, params object[] resto)
        {
            return new XDocument(new XElement(Ns + raiz, new XElement(Ns + "codigo", codigo),
                new XElement(Ns + "descricao", descricao), resto)).ToString();
        }

        /// <summary>A one-page PDF that lists the lines in Helvetica.</summary>
        private static byte[] Pdf(List<string> linhas)
        {
            var texto = new StringBuilder("BT /F1 10 Tf 40 800 Td 14 TL\n");
            foreach (string linha in linhas)
                texto.Append("(" + linha.Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)") + ") '\n");
            texto.Append("ET");
            Encoding latin1 = Encoding.GetEncoding("ISO-8859-1");
            string[] objetos =
            {
                "<< /Type /Catalog /Pages 2 0 R >>",
                "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 4 0 R >> >> /Contents 5 0 R >>",
                "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>",
                "<< /Length " + latin1.GetByteCount(texto.ToString()) + " >>\nstream\n" + texto + "\nendstream"
            };
            var pdf = new StringBuilder("%PDF-1.4\n");
            var posicoes = new List<int>();
            for (int i = 0; i < objetos.Length; i++)
            {
                posicoes.Add(latin1.GetByteCount(pdf.ToString()));
                pdf.Append(i + 1 + " 0 obj\n" + objetos[i] + "\nendobj\n");
            }
            int xref = latin1.GetByteCount(pdf.ToString());
            pdf.Append("xref\n0 " + (objetos.Length + 1) + "\n0000000000 65535 f \n");
            foreach (int posicao in posicoes)
                pdf.Append(posicao.ToString("D10") + " 00000 n \n");
            pdf.Append("trailer\n<< /Size " + (objetos.Length + 1) + " /Root 1 0 R >>\nstartxref\n" + xref + "\n%%EOF\n");
            return latin1.GetBytes(pdf.ToString());
        }
    }
}
