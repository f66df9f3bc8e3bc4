// Stand-in for the Focus NF-e web API (v2, received NF-e), a small HTTP server on this machine
// that keeps what it is sent. Every call needs Basic authentication with the token. Under
// {prefixo}nfes_recebidas/{chave}: POST .../manifesto {"tipo":...} records the manifest, GET gives
// the invoice's record as its 44-digit key spells it (issuer, model, series, number) with the
// manifest, GET ....xml its XML once a manifest is recorded. Start: mono FocusNFe.exe PREFIXO
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace FocusNFe
{
    public partial class ServidorFocusNFe : IDisposable
    {
        private readonly HttpListener listener = new HttpListener();
        private readonly string prefixo;

        /// <summary>The manifests received, by key.</summary>
        public readonly Dictionary<string, string> Manifestos = new Dictionary<string, string>();

        /// <summary>Each call received: method, path, token and body.</summary>
        public readonly List<string> Requisicoes = new List<string>();

        public ServidorFocusNFe(string prefixo)
        {
            this.prefixo = prefixo;
            listener.Prefixes.Add(prefixo);
            listener.Start();
            new Thread(Atende) { IsBackground = true }.Start();
        }

        public static void Main(string[] args)
        {
            if (args.Length < 1)
            {
                Console.WriteLine("uso: mono FocusNFe.exe http://127.0.0.1:PORTA/v2/");
                return;
            }
            new ServidorFocusNFe(args[0]);
            Console.WriteLine("Focus NF-e (stand-in) em " + args[0]);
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
                HttpListenerRequest pedido = contexto.Request;
                string corpo = new StreamReader(pedido.InputStream, Encoding.UTF8).ReadToEnd();
                string caminho = pedido.Url.AbsolutePath.Substring(new Uri(prefixo).AbsolutePath.Length);
                string token = Token(pedido.Headers["Authorization"]);
                int status;
                string tipo = "application/json";
                string resposta;
                lock (Requisicoes)
                {
                    Requisicoes.Add(pedido.HttpMethod + " " + caminho + " " + token + " " + corpo);
                    resposta = ListaRecebidos(contexto, caminho, token, out status, ref tipo) ?? Responde(pedido.HttpMethod, caminho, token, corpo, out status, ref tipo);
                }
                byte[] bytes = Encoding.UTF8.GetBytes(resposta);
                contexto.Response.StatusCode = status;
                contexto.Response.ContentType = tipo + "; charset=utf-8";
                contexto.Response.OutputStream.Write(bytes, 0, bytes.Length);
                contexto.Response.Close();
            }
        }

        private static string Token(string autorizacao)
        {
            if (autorizacao == null || !autorizacao.StartsWith("Basic "))
                return "";
            try
            {
                return Encoding.ASCII.GetString(Convert.FromBase64String(autorizacao.Substring(6)));
            }
            catch (FormatException)
            {
                return "";
            }
        }

        private string Responde(string metodo, string caminho, string token, string corpo, out int status, ref string tipo)
        {
            string[] partes = caminho.Split('/');
            // Any non-empty Basic user passes here, while the real Focus NF-e API answers only to
            // a token of an account it knows.
            if (token.Length == 0)
                return Erro(out status, 401, "nao_autorizado", "Informe o token por autenticação Basic");
            if (partes[0] != "nfes_recebidas" || partes.Length < 2)
                return Erro(out status, 404, "nao_encontrado", "Caminho não encontrado: " + caminho);
            bool xml = partes[1].EndsWith(".xml");
            string chave = xml ? partes[1].Substring(0, partes[1].Length - 4) : partes[1];
            if (chave.Length != 44 || !chave.All(char.IsDigit))
                return Erro(out status, 404, "nao_encontrado", "NF-e recebida não encontrada: " + chave);
            string manifesto;
            Manifestos.TryGetValue(chave, out manifesto);
            status = 200;
            if (metodo == "POST" && partes.Length == 3 && partes[2] == "manifesto")
            {
                string pedido = null;
                try
                {
                    pedido = (string)JObject.Parse(corpo)["tipo"];
                }
                catch (JsonException) { }
                if (string.IsNullOrEmpty(pedido))
                    return Erro(out status, 400, "requisicao_invalida", "Informe o tipo do manifesto");
                Manifestos[chave] = pedido;
                return JsonConvert.SerializeObject(new { chave_nfe = chave, tipo = pedido, status = "registrado" });
            }
            if (metodo != "GET" || partes.Length != 2)
                return Erro(out status, 404, "nao_encontrado", "Caminho não encontrado: " + caminho);
            // The record is built from the key's digits alone, so it lacks the values, names and
            // items the real API gives from the invoice it holds.
            if (!xml)
                return JsonConvert.SerializeObject(new
                {
                    chave_nfe = chave,
                    cnpj_emitente = chave.Substring(6, 14),
                    modelo = chave.Substring(20, 2),
                    serie = int.Parse(chave.Substring(22, 3)),
                    numero = int.Parse(chave.Substring(25, 9)),
                    manifestacao_destinatario = manifesto
                });
            if (manifesto == null)
                return Erro(out status, 404, "nao_encontrado", "O XML da NF-e " + chave + " só é dado depois do manifesto");
            tipo = "application/xml";
            // This is a bare nfeProc with only the key's fields and no signature or protNFe,
            // unlike the real service, which returns the received invoice's authorised XML in
            // full.
            return "<nfeProc xmlns=\"http://www.portalfiscal.inf.br/nfe\" versao=\"4.00\"><NFe><infNFe Id=\"NFe" + chave +
                   "\" versao=\"4.00\"><ide><cUF>" + chave.Substring(0, 2) + "</cUF><mod>" + chave.Substring(20, 2) + "</mod><serie>" +
                   int.Parse(chave.Substring(22, 3)) + "</serie><nNF>" + int.Parse(chave.Substring(25, 9)) + "</nNF></ide><emit><CNPJ>" +
                   chave.Substring(6, 14) + "</CNPJ></emit></infNFe></NFe></nfeProc>";
        }

        private static string Erro(out int status, int codigoHttp, string codigo, string mensagem)
        {
            status = codigoHttp;
            return JsonConvert.SerializeObject(new { codigo, mensagem });
        }
    }
}
