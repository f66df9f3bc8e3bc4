// Stand-in for the web APIs of 043's sales integrations, as one local HTTP server
// (http://127.0.0.1:<port>/) that keeps, in memory, every record it is sent and answers reads from
// them in each API's reply shape:
//   /[version-test/]api/1.1/obj/<type>/[id]  the "Sales" data API: GET with ?constraints=[{key,
//        constraint_type "equals", value}] -> {response:{cursor,results,remaining,count}}; GET id ->
//        {response:record}; POST -> {status,id} (the record gets _id); PATCH id merges; DELETE id;
//        a field sent empty ("" or null) is dropped, as the service leaves empty fields out.
//   /bling/Api/v2/pedido/<numero>/json/ and /bling/Api/v2/pedidos/json/?filters=dataEmissao[d TO d]
//        -> {retorno:{pedidos:[{pedido}]}}; POST /bling/Api/v2/pedido/ adds an order.
//   /monetizze/transactions -> {status,dados,recordCount,pages}; POST adds a sale.
//   /lojaintegrada/pedido/ -> {objects}; /lojaintegrada/produto/<id> and /produto/sku/<sku> -> the
//        product; POST to either collection adds.
//   /magazord/pedido -> {status,data:{items,...}}; POST adds.
// Every request other than GET is also appended to <folder>/requests.log when a folder is given.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace SalesApi
{
    /// <summary>
    /// One background thread takes requests one at a time and answers them from in-memory lists
    /// keyed by collection name. Those lists are shared under a lock with Colecao, so its callers
    /// see and change the same records the HTTP side serves. Unlike the real services, it checks no
    /// key or token, keeps nothing once the process ends, and answers every list in a single page
    /// with fixed paging fields.
    /// </summary>
    public class Servidor : IDisposable
    {
        private readonly HttpListener ouvinte = new HttpListener();
        private readonly Dictionary<string, List<JObject>> colecoes = new Dictionary<string, List<JObject>>(StringComparer.OrdinalIgnoreCase);
        private readonly string pasta;
        private long ultimoId = 1600000000000;

        public Servidor(int porta, string pasta)
        {
            this.pasta = pasta;
            if (pasta != null)
                Directory.CreateDirectory(pasta);
            ouvinte.Prefixes.Add("http://127.0.0.1:" + porta + "/");
            ouvinte.Start();
            new Thread(Atende) { IsBackground = true }.Start();
        }

        /// <summary>The records a collection holds (e.g. "sales/pedido", "bling/pedido", "monetizze/transactions").</summary>
        public List<JObject> Colecao(string nome)
        {
            lock (colecoes)
            {
                if (!colecoes.TryGetValue(nome, out var lista))
                    colecoes[nome] = lista = new List<JObject>();
                return lista;
            }
        }

        private void Atende()
        {
            while (ouvinte.IsListening)
            {
                HttpListenerContext contexto;
                try
                {
                    contexto = ouvinte.GetContext();
                }
                catch
                {
                    return;
                }
                try
                {
                    Responde(contexto);
                }
                catch (Exception ex)
                {
                    Envia(contexto.Response, 500, new JObject { ["erro"] = ex.Message });
                }
            }
        }

        private void Responde(HttpListenerContext contexto)
        {
            var pedido = contexto.Request;
            string metodo = pedido.HttpMethod.ToUpperInvariant();
            string caminho = Uri.UnescapeDataString(pedido.Url.AbsolutePath).Trim('/');
            string corpo = new StreamReader(pedido.InputStream, Encoding.UTF8).ReadToEnd();
            if (metodo != "GET" && pasta != null)
                lock (colecoes)
                    File.AppendAllText(Path.Combine(pasta, "requests.log"), metodo + " /" + caminho + " " + corpo + "\n");
            JObject registro = corpo.Trim().StartsWith("{") ? JObject.Parse(corpo) : null;
            string[] partes = caminho.Split('/');
            int obj = Array.IndexOf(partes, "obj");
            lock (colecoes)
            {
                if (obj > 0 && partes[obj - 1] == "1.1")
                    Sales(contexto, metodo, partes.Skip(obj + 1).ToArray(), pedido.QueryString["constraints"], registro);
                else if (partes[0] == "bling")
                    Bling(contexto, metodo, partes, pedido.QueryString["filters"], registro);
                else if (metodo == "POST")
                {
                    Colecao(partes[0] + "/" + partes[1]).Add(registro);
                    Envia(contexto.Response, 201, new JObject { ["status"] = "success" });
                }
                else if (partes[0] == "monetizze")
                {
                    var dados = Colecao("monetizze/transactions");
                    Envia(contexto.Response, 200, new JObject { ["status"] = 200, ["dados"] = new JArray(dados), ["recordCount"] = dados.Count.ToString(), ["pages"] = 1 });
                }
                else if (partes[0] == "lojaintegrada" && partes[1] == "produto")
                {
                    string campo = partes.Length > 3 && partes[2] == "sku" ? "sku" : "id";
                    var produto = Colecao("lojaintegrada/produto").FirstOrDefault(p => Texto(p[campo]) == partes.Last());
                    Envia(contexto.Response, produto == null ? 404 : 200, produto ?? new JObject());
                }
                else if (partes[0] == "lojaintegrada")
                    Envia(contexto.Response, 200, new JObject { ["objects"] = new JArray(Colecao("lojaintegrada/pedido")) });
                else if (partes[0] == "magazord")
                {
                    var itens = Colecao("magazord/pedido");
                    Envia(contexto.Response, 200, new JObject
                    {
                        ["status"] = "success",
                        ["data"] = new JObject { ["items"] = new JArray(itens), ["page"] = 1, ["total_pages"] = 1, ["total"] = itens.Count, ["has_more"] = false }
                    });
                }
                else
                    Envia(contexto.Response, 404, new JObject { ["erro"] = "caminho desconhecido" });
            }
        }

        private void Sales(HttpListenerContext contexto, string metodo, string[] partes, string restricoes, JObject registro)
        {
            var lista = Colecao("sales/" + partes[0]);
            string id = partes.Length > 1 ? partes[1] : "";
            JObject achado = id.Length > 0 ? lista.FirstOrDefault(r => Texto(r["_id"]) == id) : null;
            if (id.Length > 0 && achado == null)
            {
                Envia(contexto.Response, 404, new JObject { ["status"] = "NOT_FOUND" });
                return;
            }
            // As the service, an empty field is not kept: it is left out of what the reads answer.
            foreach (JProperty vazio in registro?.Properties().Where(p => Texto(p.Value) == "").ToList() ?? new List<JProperty>())
            {
                registro.Remove(vazio.Name);
                achado?.Remove(vazio.Name);
            }
            switch (metodo)
            {
                case "GET":
                    if (achado != null)
                    {
                        Envia(contexto.Response, 200, new JObject { ["response"] = achado });
                        return;
                    }
                    var filtros = restricoes == null ? new JArray() : JArray.Parse(restricoes);
                    // Only equality is tested, and constraint_type is ignored, whereas the data
                    // API also accepts other constraint types such as greater than and text
                    // contains.
                    var resultados = lista.Where(r => filtros.All(f => Texto(r[(string)f["key"]]) == Texto(f["value"]))).ToList();
                    // All matches come back at once with cursor and remaining 0, whereas the data
                    // API returns at most 100 records per call and pages through them with cursor
                    // and limit.
                    Envia(contexto.Response, 200, new JObject
                    {
                        ["response"] = new JObject { ["cursor"] = 0, ["results"] = new JArray(resultados), ["remaining"] = 0, ["count"] = resultados.Count }
                    });
                    return;
                case "POST":
                    string novo = (++ultimoId).ToString(CultureInfo.InvariantCulture) + "x" + partes[0].Length;
                    registro["_id"] = novo;
                    lista.Add(registro);
                    Envia(contexto.Response, 201, new JObject { ["status"] = "success", ["id"] = novo });
                    return;
                case "PATCH":
                    achado.Merge(registro);
                    Envia(contexto.Response, 204, null);
                    return;
                case "DELETE":
                    lista.Remove(achado);
                    Envia(contexto.Response, 204, null);
                    return;
            }
            Envia(contexto.Response, 405, new JObject());
        }

        private void Bling(HttpListenerContext contexto, string metodo, string[] partes, string filtros, JObject registro)
        {
            var lista = Colecao("bling/pedido");
            if (metodo == "POST")
            {
                lista.Add((JObject)registro["pedido"] ?? registro);
                Envia(contexto.Response, 201, new JObject { ["retorno"] = new JObject() });
                return;
            }
            IEnumerable<JObject> pedidos;
            if (partes[3] == "pedido")
                pedidos = lista.Where(p => Texto(p["numero"]) == partes[4]);
            else
            {
                // dataEmissao[dd/MM/yyyy TO dd/MM/yyyy]
                string[] datas = (filtros ?? "").Split('[', ']')[1].Split(new[] { " TO " }, StringSplitOptions.None);
                DateTime de = DateTime.ParseExact(datas[0], "dd/MM/yyyy", CultureInfo.InvariantCulture);
                DateTime ate = DateTime.ParseExact(datas[1], "dd/MM/yyyy", CultureInfo.InvariantCulture);
                pedidos = lista.Where(p => ((DateTime)p["data"]).Date >= de && ((DateTime)p["data"]).Date <= ate);
            }
            var achados = new JArray(pedidos.Select(p => new JObject { ["pedido"] = p }));
            Envia(contexto.Response, 200, new JObject
            {
                ["retorno"] = achados.Count > 0 ? new JObject { ["pedidos"] = achados } : new JObject { ["erros"] = new JArray("A informacao desejada nao foi encontrada") }
            });
        }

        private static string Texto(JToken valor)
        {
            if (valor == null || valor.Type == JTokenType.Null)
                return "";
            return valor.Type == JTokenType.String ? (string)valor : valor.ToString(Formatting.None);
        }

        private static void Envia(HttpListenerResponse resposta, int status, JObject corpo)
        {
            resposta.StatusCode = status;
            if (corpo != null)
            {
                byte[] dados = Encoding.UTF8.GetBytes(corpo.ToString(Formatting.None));
                resposta.ContentType = "application/json";
                resposta.ContentLength64 = dados.Length;
                resposta.OutputStream.Write(dados, 0, dados.Length);
            }
            resposta.Close();
        }

        public void Dispose()
        {
            ouvinte.Close();
        }
    }
}
