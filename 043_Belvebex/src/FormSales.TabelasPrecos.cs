/*
 * Keeps local Oracle price tables (cust_produto_venda_mestre) and their per-product prices
 * (cust_produto_venda) in step with a remote REST service that takes a bearer token. Each method
 * first resolves the company's remote id from cnpj_empresa. It then reads local rows, and for a
 * row with no stored remote id it searches the service with URL constraints and writes any _id
 * found into the row's idsales column. envia_tabelas_precos and envia_tabelas_precos_produtos go
 * on to create a missing record with POST or update a linked one with PATCH, while
 * busca_tabelas_precos only links. All three share form state (token, the url fields, _empresa,
 * _filial, the *_retorno fields) and report errors by writing to a log file.
 */
using System;
using System.Data;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Threading.Tasks;
using System.IO;
using System.Net;
using Telerik.WinControls.UI;
using System.Net.Http;
using System.Net.Http.Headers;
using Newtonsoft.Json;
using System.Data.OracleClient;

namespace Belvebex
{
    public partial class FormSales : Form
    {
        /// <summary>
        /// Sends per-product prices for the current company and branch. For a price with no idsales
        /// it searches the service by table code, company document and product code, stores any
        /// match, and creates the record with POST when nothing matches. For a price with an
        /// idsales it sends a PATCH to that id. The payload's tabela field takes the parent table's
        /// idsales, so it goes out empty for tables that envia_tabelas_precos or
        /// busca_tabelas_precos have not linked yet.
        /// </summary>
        private void envia_tabelas_precos_produtos()
        {
            string _idsales = "";
            // Cleared before the lookup so a value left by an earlier call cannot pass the check
            // below. After busca_empresa it holds the company's remote id, or stays empty when the
            // lookup filled nothing.
            idEmpresa_retorno = String.Empty;
            busca_empresa(cnpj_empresa);

            if (idEmpresa_retorno.Length == 0)
            {
                // The StreamWriter(path) constructor overwrites the file, so the log keeps only
                // the last message written by any of these methods. The company document is
                // written right before the text, with no separator between them.
                StreamWriter encerra = new StreamWriter("C:\\Belvebex\\Sales.log");
                encerra.WriteLine(cnpj_empresa + "Empresa não encontrada no Sales");
                encerra.Close();
                return;
            }

            string consulta_sales = "";
            // Joins each table header (a) to its product prices (b) for the current company and
            // branch, keeping only prices with a positive net value. valor_liquido_sos falls back
            // to valor_liquido when null. Because valor_liquido must be above zero, both price
            // columns reach the numeric conversions below non-null. _empresa and _filial are
            // placed into the SQL text as they are.
            consulta_sales = "select a.idsales id_tabela, b.produto, " +
                                          "   b.valor_liquido, b.idsales id_produto_preco," +
                                          "   b.codigo_tabela tabela, nvl(b.valor_liquido_sos, b.valor_liquido) valor_liquido_sos  " +
                                          "   from cust_produto_venda_mestre a," +
                                          "   cust_produto_venda b" +
                                          "   where a.empresa = " + _empresa + " and a.filial = " + _filial +
                                          "   and nvl(b.valor_liquido,0) > 0 " +
                                          "   and a.empresa = b.empresa " +
                                          "   and a.filial = b.filial " +
                                          "   and b.codigo_tabela = a.tabela";
            // With a code typed in tbTabela, every price of that table is sent regardless of age.
            // Otherwise only rows changed in the last five days or never linked are picked.
            // Example: run at 10:00 on the 20th, sysdate - 5 is 10:00 on the 15th, so a row
            // updated at 09:00 on the 15th is skipped unless its idsales is null.
            if(tbTabela.Text.Length > 0)
            {
                consulta_sales = consulta_sales + " and b.codigo_tabela = :codigo_tabela";
            }
            else
            {
                consulta_sales = consulta_sales + " and ((b.ultima_atualizacao > (sysdate - 5)) or b.idsales is null) ";
            }    

            // Added in both cases, so prices without a table code are never sent.
            consulta_sales = consulta_sales + " and b.codigo_tabela is not null";

            OracleConnection conexao = Classe.ConexaoBanco();
            OracleCommand consulta = Classe.ConexaoComando(consulta_sales);

            // The bind name matches the :codigo_tabela placeholder added above, so both tbTabela
            // checks have to stay in step or the command has a placeholder without a value.
            if (tbTabela.Text.Length > 0)
            {
                consulta.Parameters.AddWithValue("codigo_tabela", tbTabela.Text);
            }

            consulta.Connection = conexao;

            consulta.CommandType = CommandType.Text;

            try
            {
                conexao.Open();
                // registro is reassigned at once to the reader returned by ExecuteReader, which is
                // the one the loop reads.
                OracleDataReader registro = Classe.DBReader();

                registro = consulta.ExecuteReader();

                // The reader stays open for the whole loop. Each row can trigger product lookups,
                // a search, a POST or PATCH and update commands on separate connections, so one
                // run makes at least one HTTP request per selected row.
                while (registro.Read())
                {
                    var content = "";
                    string _idsales_tabela = "";

                    // id_tabela is the parent table's remote id (a.idsales) and becomes the
                    // payload's tabela field. tabela and produto are the local codes used both as
                    // search values and as keys of the idsales update.
                    _idsales_tabela = registro["id_tabela"].ToString();
                    string tabela = registro["tabela"].ToString();
                    string produto = registro["produto"].ToString();

                    _idsales = registro["id_produto_preco"].ToString();


                    // An empty id_produto_preco means no remote record is known for this price.
                    // The code searches first and creates the record only when the search returns
                    // nothing.
                    if (_idsales.Length == 0)
                    {
                       
                        _idsales = "";
                        // Builds a percent-encoded JSON constraints list with three equals
                        // filters: cod_tabela equals the table code, docto_empresa equals
                        // cnpj_empresa, and cod_produto equals the product code. The values are
                        // appended without further encoding, so they must not hold characters that
                        // need escaping in a URL or a JSON string.
                        content = "?constraints=%5B%7B%22key%22%3A%22";
                        string key = "";
                        content = content + "cod_tabela";
                        string constraint_type = "equals";
                        content = content + "%22%2C%22constraint_type%22%3A%22" + constraint_type;

                        content = content + "%22%2C%22value%22%3A%22";

                        content = content + tabela;
                        content = content + "%22%7D%2C%7B%22key%22%3A%22";

                        key = "docto_empresa" ;
                        constraint_type = "equals";
                        string key_value = cnpj_empresa;
                        content = content + key + "%22%2C%22constraint_type%22%3A%22" + constraint_type;
                        content = content + "%22%2C%22value%22%3A%22" + key_value;
                        content = content + "%22%7D%2C%7B%22key%22%3A%22";

                        key = "cod_produto";
                        constraint_type = "equals";
                        key_value = produto;
                        content = content + key + "%22%2C%22constraint_type%22%3A%22" + constraint_type;
                        content = content + "%22%2C%22value%22%3A%22" + key_value +"%22%7D%5D";
 
                        // url_tabelas_precos_produtos is the collection address. The search
                        // appends a query string to it, POST uses it bare, and PATCH appends the
                        // record id.
                        string requestUri = url_tabelas_precos_produtos + content;


                        byte[] data = System.Text.Encoding.ASCII.GetBytes(token);

                        // SecurityProtocol is a process-wide static, so this setting also applies
                        // to every later connection the program opens.
                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                        var httpClient = new HttpClient();

                        httpClient.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                        // .Result blocks the calling thread until the response and body arrive.
                        // The status code is not checked, so an error body goes straight to the
                        // JSON parser.
                        Task<HttpResponseMessage> response = httpClient.GetAsync(requestUri);

                        string json = response.Result.Content.ReadAsStringAsync().Result;

                        // If the body has no response.results, root or results is null and the
                        // code below throws. The outer catch then logs the exception and ends the
                        // whole run.
                        tabelas_precos_produtos.Rootobject root = JsonConvert.DeserializeObject<tabelas_precos_produtos.Rootobject>(json);

                        tabelas_precos_produtos.Result[] results = root.response.results;

                        // Each match overwrites idsales for this table and product, so with
                        // several matches the last _id is the one kept. With no matches, _idsales
                        // stays empty and the create branch below runs.
                        foreach (tabelas_precos_produtos.Result result in results)
                        {
                            _idsales = result._id;

                            OracleConnection conexao_inner = Classe.ConexaoBanco();
                            OracleCommand consulta_inner = Classe.ConexaoComando(" update cust_produto_venda "+
                                  " set idsales = :idsales" +
                                  " where codigo_tabela = :tabela" +
                                  " and produto = :produto" +
                                  " and empresa = " + _empresa +
                                  " and filial = " + _filial );
                            // A null _id is written as a database null.
                            consulta_inner.Parameters.AddWithValue("idsales", (object)_idsales ?? DBNull.Value);
                            consulta_inner.Parameters.AddWithValue("tabela", tabela);
                            consulta_inner.Parameters.AddWithValue("produto", produto);

                            // Each update opens its own connection, separate from the one held by
                            // the open reader.
                            try
                            {
                                consulta_inner.Connection = conexao_inner;
                                consulta_inner.CommandType = CommandType.Text;

                                conexao_inner.Open();
                                consulta_inner.ExecuteNonQuery();
                                conexao_inner.Close();
                            }
                            catch (Exception Erro)
                            {
                                // A failed update logs the exception and leaves the method, so the
                                // remaining rows are not processed in this run.
                                StreamWriter envia = new StreamWriter("C:\\Belvebex\\Sales.log");
                                envia.WriteLine("envia_tabelas_precos_produtos Erro: " + Erro);
                                envia.Close();
                                consulta_inner.Dispose();
                                conexao_inner.Dispose();
                                conexao_inner.Close();
                                return;
                            }

                            consulta_inner.Dispose();
                            conexao_inner.Dispose();
                            conexao_inner.Close();
                        }

                        // Still empty only when the search returned no results, so the price is
                        // created with POST.
                        if (_idsales.Length == 0)
                        {
                            string requestUri1 = url_tabelas_precos_produtos;
                            tabelas_precos_produtos.altera_tabelas_precos_produtos a = new tabelas_precos_produtos.altera_tabelas_precos_produtos();
                            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;


                            // idProdutoCadastro_retorno is read after envia_produtos runs. If it
                            // is still empty after the first call, the call is repeated once. The
                            // payload then takes whatever value is present, including an empty
                            // one.
                            envia_produtos(registro["produto"].ToString());

                            if (idProdutoCadastro_retorno.Length == 0)
                            {
                                envia_produtos(registro["produto"].ToString());
                            }

                            a.preco_venda = Convert.ToDouble(registro["valor_liquido"].ToString());
                            a.preco_venda_sos = Convert.ToDouble(registro["valor_liquido_sos"].ToString());
                            // Remote ids and local codes travel side by side: produto, tabela and
                            // empresa carry remote ids, while cod_produto, cod_tabela and
                            // docto_empresa carry the local values.
                            a.produto = idProdutoCadastro_retorno;
                            a.cod_produto = registro["produto"].ToString();
                            a.tabela = _idsales_tabela;
                            a.cod_tabela = registro["tabela"].ToString();
                            a.empresa = idEmpresa_retorno;
                            a.docto_empresa = cnpj_empresa; 

                            var json1 = JsonConvert.SerializeObject(a);

                            var content1 = new StringContent(json1, System.Text.Encoding.UTF8, "application/json");
                           
                            byte[] data1 = System.Text.Encoding.ASCII.GetBytes(token);

                            var httpClient1 = new HttpClient();
                            try
                            {
                                httpClient1.DefaultRequestHeaders.Accept.Add(new System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"));
                                httpClient1.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                                // POST goes to the bare collection address, with no query string.
                                Task<HttpResponseMessage> response1 = httpClient1.PostAsync(requestUri1, content1);

                                string json2 = "";
                                string json4;

                                // Only a successful response is parsed for the new id. A failure
                                // writes the response body to the log, and the loop moves on to
                                // the next row with idsales still empty.
                                if (response1.Result.IsSuccessStatusCode)
                                {
                                    try
                                    {
                                        // A read failure leaves json2 as an empty string for the
                                        // parse below.
                                        json2 = response1.Result.Content.ReadAsStringAsync().Result;
                                    }
                                    catch
                                    {
                                    }

                                    tabelas_precos_produtos.retorno root1 = JsonConvert.DeserializeObject<tabelas_precos_produtos.retorno>(json2);

                                    // Writing back the id returned by the create call lets later
                                    // runs take the PATCH path for this price.
                                    _idsales = root1.id;

                                    OracleConnection conexao_inner = Classe.ConexaoBanco();
                                    // Same update as after the search, keyed by table code,
                                    // product, company and branch.
                                    OracleCommand consulta_inner = Classe.ConexaoComando(" update cust_produto_venda " +
                                          " set idsales = :idsales" +
                                          " where codigo_tabela = :tabela" +
                                          " and produto = :produto" +
                                          " and empresa = " + _empresa +
                                          " and filial = " + _filial);
                                    consulta_inner.Parameters.AddWithValue("idsales", (object)_idsales ?? DBNull.Value);
                                    consulta_inner.Parameters.AddWithValue("tabela", tabela);
                                    consulta_inner.Parameters.AddWithValue("produto", produto);

                                    try
                                    {
                                        consulta_inner.Connection = conexao_inner;
                                        consulta_inner.CommandType = CommandType.Text;

                                        conexao_inner.Open();
                                        consulta_inner.ExecuteNonQuery();
                                        conexao_inner.Close();
                                    }
                                    catch (Exception Erro)
                                    {
                                        StreamWriter envia = new StreamWriter("C:\\Belvebex\\Sales.log");
                                        envia.WriteLine("envia_tabelas_precos_produtos Erro: " + Erro);
                                        envia.Close();
                                        consulta_inner.Dispose();
                                        conexao_inner.Dispose();
                                        conexao_inner.Close();
                                        return;
                                    }

                                    consulta_inner.Dispose();
                                    conexao_inner.Dispose();
                                    conexao_inner.Close();
                                }                           
                                else
                                {
                                    try
                                    {
                                        json4 = response1.Result.Content.ReadAsStringAsync().Result;
                                    }
                                    catch
                                    {
                                        json4 = "";
                                    }

                                    StreamWriter envia = new StreamWriter("C:\\Belvebex\\Sales.log");
                                    envia.WriteLine("envia_tabelas_precos_produtos Erro: " + json4);
                                    envia.Close();
                                }
                            }
                            finally
                            {
                                // The finally block disposes this per-request client whether the
                                // call succeeded, failed or threw.
                                if (httpClient1 != null) ((IDisposable)httpClient1).Dispose();
                            }
                        }
                    }
                    else
                    {
                        // A stored id means the remote record exists. The id is appended to the
                        // collection address, and the full payload is sent with PATCH.
                        string requestUri = url_tabelas_precos_produtos + _idsales;

                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;
                        tabelas_precos_produtos.altera_tabelas_precos_produtos a = new tabelas_precos_produtos.altera_tabelas_precos_produtos();


                        // Same product lookup and single retry as in the create branch.
                        envia_produtos(registro["produto"].ToString());

                        if (idProdutoCadastro_retorno.Length == 0)
                        {
                            envia_produtos(registro["produto"].ToString());
                        }

                        a.preco_venda = Convert.ToDouble(registro["valor_liquido"].ToString());
                        a.preco_venda_sos = Convert.ToDouble(registro["valor_liquido_sos"].ToString());
                        a.produto = idProdutoCadastro_retorno;
                        a.cod_produto = registro["produto"].ToString();
                        a.tabela = _idsales_tabela;
                        a.cod_tabela = registro["tabela"].ToString();
                        a.empresa = idEmpresa_retorno;
                        a.docto_empresa = cnpj_empresa;

                        byte[] data = System.Text.Encoding.ASCII.GetBytes(token);

                        var json = JsonConvert.SerializeObject(a);            

                        var content1 = new StringContent(json, System.Text.Encoding.UTF8, "application/json");
                        var httpClient = new HttpClient();
                        try
                        {
                            httpClient.DefaultRequestHeaders.Accept.Add(new System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"));
                            httpClient.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                            // The PATCH method is built from its name and sent through SendAsync
                            // with the JSON body attached.
                            var request = new HttpRequestMessage(new HttpMethod("PATCH"), requestUri);
                            request.Content = content1;

                            Task<HttpResponseMessage> response = httpClient.SendAsync(request);

                            // Both outcomes read the body and discard it. A failed PATCH is not
                            // logged and leaves idsales unchanged.
                            if (response.Result.IsSuccessStatusCode)
                            {
                                try
                                {
                                    string json3 = response.Result.Content.ReadAsStringAsync().Result;
                                }
                                catch
                                {
                                }
                            }
                            else
                            {
                                try
                                {
                                    string json3 = response.Result.Content.ReadAsStringAsync().Result;
                                }
                                catch
                                {

                                }
                                
                            }
                        }
                        finally
                        {
                            if (httpClient != null) ((IDisposable)httpClient).Dispose();
                        }
                    }
                }
            }
            catch (Exception Erro)
            {
                // Any exception raised in the loop (network, parse, conversion or a null result)
                // is logged here and ends the run. Rows handled before it keep their updates.
                StreamWriter envia = new StreamWriter("C:\\Belvebex\\Sales.log");
                envia.WriteLine("envia_tabelas_precos_produtos Erro: " + Erro);
                envia.Close();
                consulta.Dispose();
                conexao.Dispose();
                conexao.Close();
                return;
            }

            consulta.Dispose();
            conexao.Dispose();
            conexao.Close();
      
        }

        /// <summary>
        /// Links local price tables to existing remote records without creating or changing any.
        /// For each table of the company and branch whose idsales is empty, it searches by codigo
        /// and docto_empresa and stores the _id found. Linked tables cost no request, and a table
        /// with no match stays unlinked until a later run or envia_tabelas_precos creates it.
        /// </summary>
        private void busca_tabelas_precos()
        {
            string _idsales = "";
            idEmpresa_retorno = String.Empty;
            busca_empresa(cnpj_empresa);

            if (idEmpresa_retorno.Length == 0)
            {
                StreamWriter encerra = new StreamWriter("C:\\Belvebex\\Sales.log");
                encerra.WriteLine(cnpj_empresa + "Empresa não encontrada no Sales");
                encerra.Close();
                return;
            }

            // Reads every table of the company and branch, with no date filter and no tbTabela
            // filter.
            string consulta_sales = "select tabela, nome, idsales " +
                          "  from cust_produto_venda_mestre " +
                          " where empresa = " + _empresa + " and filial = " + _filial;

            OracleConnection conexao = Classe.ConexaoBanco();
            OracleCommand consulta = Classe.ConexaoComando(consulta_sales);

            consulta.Connection = conexao;

            consulta.CommandType = CommandType.Text;

            try
            {
                conexao.Open();
                OracleDataReader registro = Classe.DBReader();

                registro = consulta.ExecuteReader();

                while (registro.Read())
                {
                    var content = "";
                    string tabela = registro["tabela"].ToString();

                    _idsales = registro["idsales"].ToString();

                    // Only unlinked tables trigger a search. Linked tables pass through the loop
                    // without any request.
                    if (_idsales.Length == 0)
                    {
                       
                        _idsales = "";
                        // Two equals filters here: codigo equals the local table code, and
                        // docto_empresa equals cnpj_empresa. The table code is appended without
                        // URL encoding.
                        content = "?constraints=%5B%7B%22key%22%3A%22";
                        string key = "";
                        key = "codigo";
                        string constraint_type = "equals";
                        content = content + key + "%22%2C%22constraint_type%22%3A%22" + constraint_type;
                        string value = "";
                        content = content + "%22%2C%22value%22%3A%22";
                        value = tabela;
                        content = content + value;
                        content = content + "%22%7D%2C%7B%22key%22%3A%22";
                       
                        key = "docto_empresa" ;
                        constraint_type = "equals";
                        string key_value = cnpj_empresa;
                        content = content + key + "%22%2C%22constraint_type%22%3A%22" +  constraint_type;
                        content = content + "%22%2C%22value%22%3A%22" + key_value +"%22%7D%5D";
                        // url_tabelas_precos is the table collection address, also used by
                        // envia_tabelas_precos for its search, POST and PATCH.
                        string requestUri = url_tabelas_precos + content;

                        byte[] data = System.Text.Encoding.ASCII.GetBytes(token);
                     
                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;
                        var httpClient = new HttpClient();

                        httpClient.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                        Task<HttpResponseMessage> response = httpClient.GetAsync(requestUri);

                        // Blocks until the body arrives. The status is not checked, so an error
                        // body reaches the parser, and a missing results list throws into the
                        // outer catch.
                        string json = response.Result.Content.ReadAsStringAsync().Result;

                        tabelas_precos.Rootobject root = JsonConvert.DeserializeObject<tabelas_precos.Rootobject>(json);

                        tabelas_precos.Result[] results = root.response.results;

                        // Each match overwrites idsales for the table, so with several matches the
                        // last _id wins.
                        foreach (tabelas_precos.Result result in results)
                        {
                            _idsales = result._id;

                            OracleConnection conexao_inner = Classe.ConexaoBanco();
                            OracleCommand consulta_inner = Classe.ConexaoComando(" update cust_produto_venda_mestre " +
                                  " set idsales = :idsales" +
                                  " where tabela = :tabela" +
                                  " and empresa = " + _empresa +
                                  " and filial = " + _filial);
                            consulta_inner.Parameters.AddWithValue("idsales", (object)_idsales ?? DBNull.Value);
                            consulta_inner.Parameters.AddWithValue("tabela", tabela);

                            try
                            {
                                consulta_inner.Connection = conexao_inner;
                                consulta_inner.CommandType = CommandType.Text;

                                conexao_inner.Open();
                                consulta_inner.ExecuteNonQuery();
                                conexao_inner.Close();
                            }
                            catch (Exception Erro)
                            {
                                // This inner log line carries the envia_tabelas_precos label,
                                // while the outer catch uses busca_tabelas_precos, so the log text
                                // alone does not tell which method wrote it.
                                StreamWriter envia = new StreamWriter("C:\\Belvebex\\Sales.log");
                                envia.WriteLine("envia_tabelas_precos Erro: " + Erro);
                                envia.Close();
                                consulta_inner.Dispose();
                                conexao_inner.Dispose();
                                conexao_inner.Close();
                                return;
                            }

                            consulta_inner.Dispose();
                            conexao_inner.Dispose();
                            conexao_inner.Close();
                        }

                    }
                }
            }
            catch (Exception Erro)
            {
                // Logs the exception and ends the run. Tables linked before the failure keep their
                // ids.
                StreamWriter envia = new StreamWriter("C:\\Belvebex\\Sales.log");
                envia.WriteLine("busca_tabelas_precos Erro: " + Erro);
                envia.Close();
                consulta.Dispose();
                conexao.Dispose();
                conexao.Close();
                return;
            }

            consulta.Dispose();
            conexao.Dispose();
            conexao.Close();
            
        }

        /// <summary>
        /// Sends the price table headers. A table with no idsales is first searched by codigo and
        /// docto_empresa and linked, and it is created with POST when nothing matches. A linked
        /// table is updated with PATCH using its stored id. There is no date or tbTabela filter, so
        /// every table of the company and branch is sent on each run.
        /// </summary>
        private void envia_tabelas_precos()
        {
            string _idsales = "";
            idEmpresa_retorno = String.Empty;
            busca_empresa(cnpj_empresa);

            if (idEmpresa_retorno.Length == 0)
            {
                StreamWriter encerra = new StreamWriter("C:\\Belvebex\\Sales.log");
                encerra.WriteLine(cnpj_empresa + "Empresa não encontrada no Sales");
                encerra.Close();
                return;
            }

            // nvl supplies defaults when the discount columns are null: 2000 for peso_desconto and
            // 2 for perc_peso_desconto. A table with both columns null is therefore sent with
            // "2000" and "2". The \r\n pieces are only line breaks inside the SQL text.
            string consulta_sales = "select tabela, nome, idsales, nvl(peso_desconto, 2000) peso_desconto, nvl(perc_peso_desconto, 2) perc_peso_desconto\r\n" + 
                                          " from cust_produto_venda_mestre\r\n" + 
                                              "  where empresa = " + _empresa + " and filial = " + _filial;

            OracleConnection conexao = Classe.ConexaoBanco();
            OracleCommand consulta = Classe.ConexaoComando(consulta_sales);

            consulta.Connection = conexao;

            consulta.CommandType = CommandType.Text;

            try
            {
                conexao.Open();
                OracleDataReader registro = Classe.DBReader();

                registro = consulta.ExecuteReader();

                while (registro.Read())
                {
                    var content = "";
                    string tabela = registro["tabela"].ToString();

                    _idsales = registro["idsales"].ToString();

                    // Same search-then-link step as in busca_tabelas_precos. The create branch
                    // below runs only when it finds nothing.
                    if (_idsales.Length == 0)
                    {
                       
                        _idsales = "";
                        content = "?constraints=%5B%7B%22key%22%3A%22";
                        string key = "";
                        key = "codigo";
                        string constraint_type = "equals";
                        content = content + key + "%22%2C%22constraint_type%22%3A%22" + constraint_type;
                        string value = "";
                        content = content + "%22%2C%22value%22%3A%22";
                        value = tabela;
                        content = content + value;
                        content = content + "%22%7D%2C%7B%22key%22%3A%22";
                       
                        key = "docto_empresa" ;
                        constraint_type = "equals";
                        string key_value = cnpj_empresa;
                        content = content + key + "%22%2C%22constraint_type%22%3A%22" +  constraint_type;
                        content = content + "%22%2C%22value%22%3A%22" + key_value +"%22%7D%5D";
                        string requestUri = url_tabelas_precos + content;

                        byte[] data = System.Text.Encoding.ASCII.GetBytes(token);
                     
                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;
                        var httpClient = new HttpClient();

                        httpClient.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                        Task<HttpResponseMessage> response = httpClient.GetAsync(requestUri);

                        string json = response.Result.Content.ReadAsStringAsync().Result;

                        tabelas_precos.Rootobject root = JsonConvert.DeserializeObject<tabelas_precos.Rootobject>(json);

                        tabelas_precos.Result[] results = root.response.results;

                        foreach (tabelas_precos.Result result in results)
                        {
                            _idsales = result._id;

                            OracleConnection conexao_inner = Classe.ConexaoBanco();
                            OracleCommand consulta_inner = Classe.ConexaoComando(" update cust_produto_venda_mestre " +
                                  " set idsales = :idsales" +
                                  " where tabela = :tabela" +
                                  " and empresa = " + _empresa +
                                  " and filial = " + _filial);
                            consulta_inner.Parameters.AddWithValue("idsales", (object)_idsales ?? DBNull.Value);
                            consulta_inner.Parameters.AddWithValue("tabela", tabela);

                            try
                            {
                                consulta_inner.Connection = conexao_inner;
                                consulta_inner.CommandType = CommandType.Text;

                                conexao_inner.Open();
                                consulta_inner.ExecuteNonQuery();
                                conexao_inner.Close();
                            }
                            catch (Exception Erro)
                            {
                                StreamWriter envia = new StreamWriter("C:\\Belvebex\\Sales.log");
                                envia.WriteLine("envia_tabelas_precos Erro: " + Erro);
                                envia.Close();
                                consulta_inner.Dispose();
                                conexao_inner.Dispose();
                                conexao_inner.Close();
                                return;
                            }

                            consulta_inner.Dispose();
                            conexao_inner.Dispose();
                            conexao_inner.Close();
                        }

                        // No remote match was found, so the create payload is built from the local
                        // row.
                        if (_idsales.Length == 0)
                        {
                            string requestUri1 = url_tabelas_precos;
                            tabelas_precos.altera_tabela_precos a = new tabelas_precos.altera_tabela_precos();
                            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                            // tabela must be an integer string. A code such as "A1" makes
                            // Convert.ToInt32 throw FormatException, which reaches the outer catch
                            // and stops the run for all remaining tables.
                            a.codigo = Convert.ToInt32(tabela);
                            a.descricao = registro["nome"].ToString();
                            // The discount values go out in their text form, such as "2000", taken
                            // from ToString on the column values.
                            a.peso_desconto = registro["peso_desconto"].ToString();
                            a.perc_peso_desconto = registro["perc_peso_desconto"].ToString();
                            a.empresa = idEmpresa_retorno;
                            a.docto_empresa = cnpj_empresa;

                            var json1 = JsonConvert.SerializeObject(a);

                            var content1 = new StringContent(json1, System.Text.Encoding.UTF8, "application/json");
                           
                            var httpClient1 = new HttpClient();
                            try
                            {
                                httpClient1.DefaultRequestHeaders.Accept.Add(new System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"));

                                httpClient1.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                                Task<HttpResponseMessage> response1 = httpClient1.PostAsync(requestUri1, content1);

                                // On success the body is read and discarded, so idsales stays
                                // empty after a create here. A later search with the same codigo
                                // and docto_empresa filters is the path that writes the id.
                                if (response1.Result.IsSuccessStatusCode)
                                {
                                    try
                                    {
                                        string json2 = response1.Result.Content.ReadAsStringAsync().Result;                                                                              
                                    }
                                    catch
                                    {
                                        // continue skips to the next table row. The finally block
                                        // still disposes the client before the loop moves on.
                                        continue;
                                    }
                                }
                                else
                                {
                                    // A failed POST writes the response body, or an empty string
                                    // if it cannot be read, to the log before moving to the next
                                    // row.
                                    string json2 = "";
                                    try
                                    {
                                        json2 = response1.Result.Content.ReadAsStringAsync().Result;
                                    }
                                    catch
                                    {
                                        
                                    }
                                    StreamWriter envia = new StreamWriter("C:\\Belvebex\\Sales.log");
                                    envia.WriteLine("envia_tabelas_precos Erro: " + json2);
                                    envia.Close();
                                    continue;
                                }
                            }
                            finally
                            {
                                if (httpClient1 != null) ((IDisposable)httpClient1).Dispose();
                            }

                        }
                    }
                    else
                    {
                        // A stored id means the remote table exists, so the id is appended to the
                        // collection address for a PATCH.
                        string requestUri = url_tabelas_precos + _idsales;

                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;
                        // The PATCH payload carries the same fields as the create payload,
                        // including the nvl discount defaults. Convert.ToInt32 on tabela fails
                        // here in the same way for non-numeric codes.
                        tabelas_precos.altera_tabela_precos a = new tabelas_precos.altera_tabela_precos();
            
                        a.codigo = Convert.ToInt32(tabela);
                        a.descricao = registro["nome"].ToString();
                        a.empresa = idEmpresa_retorno;
                        a.docto_empresa = cnpj_empresa;
                        a.peso_desconto = registro["peso_desconto"].ToString();
                        a.perc_peso_desconto = registro["perc_peso_desconto"].ToString();

                        byte[] data = System.Text.Encoding.ASCII.GetBytes(token);

                        var json = JsonConvert.SerializeObject(a);

                        var content1 = new StringContent(json, System.Text.Encoding.UTF8, "application/json");


                        var httpClient = new HttpClient();
                        try
                        {
                            httpClient.DefaultRequestHeaders.Accept.Add(new System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"));

                            httpClient.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                            var request = new HttpRequestMessage(new HttpMethod("PATCH"), requestUri);
                            request.Content = content1;

                            Task<HttpResponseMessage> response = httpClient.SendAsync(request);

                            // Both outcomes read the body and discard it. A failed PATCH is not
                            // logged, and the loop continues with the next table.
                            if (response.Result.IsSuccessStatusCode)
                            {
                                try
                                {
                                    string json3 = response.Result.Content.ReadAsStringAsync().Result;
                                }
                                catch
                                {
                                }
                                                               
                            }
                            else
                            {
                                try
                                {
                                    string json3 = response.Result.Content.ReadAsStringAsync().Result;
                                }
                                catch
                                {
                                }
                            }
                        }
                        finally
                        {
                            if (httpClient != null) ((IDisposable)httpClient).Dispose();
                        }
                    }
                }
            }
            catch (Exception Erro)
            {
                // Logs any exception from the loop, such as a failed conversion or request, and
                // ends the run. Tables already linked or sent keep their changes.
                StreamWriter envia = new StreamWriter("C:\\Belvebex\\Sales.log");
                envia.WriteLine("envia_tabelas_precos Erro: " + Erro);
                envia.Close();
                consulta.Dispose();
                conexao.Dispose();
                conexao.Close();
                return;
            }

            consulta.Dispose();
            conexao.Dispose();
            conexao.Close();
            
        }
    }
}
