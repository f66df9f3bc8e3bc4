/*
 * Sends a customer, and the city, state and country it points to, from the local Oracle tables to
 * a remote REST service, and records each remote _id in the table's id_sales column. Each lookup
 * is a GET whose constraints query string is percent-encoded JSON. A record not found remotely is
 * created by POST. An existing customer is updated by PATCH. busca_cidades fills the shared fields
 * idCidade_retorno, IBGE_Cidade_retorno, idEstado_retorno and idPais_retorno, and it links the
 * country before the state and both before creating a city, because each POST body carries the
 * parent's remote id. When a city, state or country is created, its method calls itself so the new
 * id is read back and stored.
 */
using System;
using System.Net;
using System.Windows.Forms;
using Telerik.WinControls.UI;
using System.Text;
using System.Data;
using System.Data.OracleClient;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Linq;
using System.Drawing.Imaging;
using Telerik.WinControls.Primitives;
using System.Net.NetworkInformation;
using System.ServiceProcess;
using System.Xml.Serialization;

namespace Belvebex
{
    public partial class FormSales : Form
    {
        /// <summary>
        /// Links one local customer (coml_cliente.codigo) to its remote record and then sends all
        /// its data. A non-empty id_sales is taken as the remote id and no lookup is made.
        /// Otherwise a GET by cpf_cnpj and the company document cnpj_empresa looks for the customer
        /// and stores any _id found. With still no id, the customer is created by POST and the
        /// returned id is stored. With an id, the customer is updated by PATCH. The caller sees the
        /// outcome only through message boxes and the database.
        /// </summary>
        private void busca_cliente_cpf_cnpj_manual(string codigo, string cpf_cnpj, string razao_social, string celular, string docto_repres, string endereco, string nome_fantasia, string bairro, string numero, string cep, string insc_estadual, string email, string ddd, string fone, string complemento, string obs, string pessoa_contato, string idcidade, string ibge, string ativo, string id_sales)
        {
            // Empty means the customer has no remote link yet, so the lookup below runs.
            string id_sales_retorno = "";
            if (id_sales.Length > 0)
            {
                id_sales_retorno = id_sales;
            }

            if (id_sales_retorno.Length == 0)
            {


                string where1 = "";
                string where2 = "";

                // These pieces are percent-encoded JSON. The query opens [{"key":", where2a closes
                // the key and opens constraint_type, where3a opens value, where4 closes one object
                // and opens the next, and where5 closes the last object and the array.
                string queryString1 = "?constraints=%5B%7B%22key%22%3A%22";
                string url_where1 = "";
                string where2a = "%22%2C%22constraint_type%22%3A%22";
                string where2b = "";
                string where3a = "%22%2C%22value%22%3A%22";
                string where3b = "";
                string where4 = "%22%7D%2C%7B%22key%22%3A%22";


                // where2b is set to equals on each line, so both constraints use the same
                // comparison.
                url_where1 = "cpf_cnpj"; where2b = "equals"; where3b = cpf_cnpj;
                string url_where2 = "docto_empresa"; where2b = "equals"; string where3cnpj = cnpj_empresa;
                string where5 = "%22%7D%5D";

                // With cpf_cnpj 123 and cnpj_empresa 456, this decodes to
                // ?constraints=[{"key":"cpf_cnpj","constraint_type":"equals","value":"123"},{"key":"docto_empresa","constraint_type":"equals","value":"456"}].
                where1 = queryString1 + url_where1 + where2a + where2b + where3a + where3b + where4 + url_where2 + where2a + where2b + where3a + where3cnpj + where5;

                where2 = url_clientes + where1;



                // SecurityProtocol is a process-wide static setting, so enabling TLS 1.0, 1.1 and
                // 1.2 here also applies to every later connection the application opens.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                // Each request builds its own HttpClient, so the bearer header set below belongs
                // to this request only.
                var client1 = new HttpClient();


                client1.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                // .Result blocks the caller until the response arrives.
                var response1 = client1.GetAsync(where2);
                // A failed lookup stops the whole sync. Nothing is created or patched, and only
                // the status code is shown.
                if (!response1.Result.IsSuccessStatusCode)
                {
                    MessageBox.Show("bccm 0 Erro - " + response1.Result.StatusCode);
                    return;
                }

                var dadosatual1 = response1.Result.Content.ReadAsStringAsync().Result;

                // response.results holds the matching records. An empty list leaves
                // id_sales_retorno empty, so the create branch runs.
                var o = Newtonsoft.Json.JsonConvert.DeserializeObject<belvebex.Clientes_sales.Rootobject>(dadosatual1);

                var newd1 = o.response.results;
                // Each match overwrites id_sales_retorno and the row, so when there are several
                // matches the last one's _id is kept.
                foreach (var d1 in newd1)
                {
                    id_sales_retorno = d1._id;


                    OracleConnection conexao1_clientes = Classe.ConexaoBanco();
                    // Stores the remote id on the customer row, opening and closing a fresh
                    // connection for each match.
                    OracleCommand cmd1_clientes = Classe.ConexaoComando(" update coml_cliente  set id_sales = :id_sales where codigo = :codigo");
                    try
                    {
                        // A null _id is written as a database NULL.
                        cmd1_clientes.Parameters.AddWithValue("id_sales", (object)id_sales_retorno ?? DBNull.Value);
                        cmd1_clientes.Parameters.AddWithValue("codigo", codigo);
                        cmd1_clientes.Connection = conexao1_clientes;
                        cmd1_clientes.CommandType = CommandType.Text;
                        conexao1_clientes.Open();
                        cmd1_clientes.ExecuteNonQuery();
                        conexao1_clientes.Close();
                    }
                    catch (Exception ex)
                    {
                        // A database error shows the exception and ends the method before any POST
                        // or PATCH.
                        MessageBox.Show("Erro: " + ex);
                        cmd1_clientes.Dispose();
                        conexao1_clientes.Dispose(); conexao1_clientes.Close();
                        return;
                    }
                    cmd1_clientes.Dispose();
                    conexao1_clientes.Dispose(); conexao1_clientes.Close();
                }
            }

            // Reached with an empty id only when neither the id_sales parameter nor the lookup
            // gave one.
            if (id_sales_retorno.Length == 0)
            {
                string where22 = url_clientes;

                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                var accountMergeRequest = new belvebex.Clientes_sales.AlteraCliente();

                accountMergeRequest.codigo = codigo;
                accountMergeRequest.cpf_cnpj = cpf_cnpj;
                // empresa, estado and representante come from shared fields filled elsewhere, not
                // from the parameters.
                accountMergeRequest.empresa = idEmpresa_retorno;
                accountMergeRequest.razao_social = razao_social;
                accountMergeRequest.celular = celular;
                accountMergeRequest.estado = idEstado_retorno;
                accountMergeRequest.docto_repres = docto_repres;
                accountMergeRequest.docto_empresa = cnpj_empresa;
                accountMergeRequest.cidade = idCidade_retorno;
                accountMergeRequest.cidade_ibge = IBGE_Cidade_retorno;
                accountMergeRequest.endereco = endereco;
                accountMergeRequest.nome_fantasia = nome_fantasia;
                accountMergeRequest.bairro = bairro;
                accountMergeRequest.numero = numero;
                accountMergeRequest.cep = cep;
                accountMergeRequest.insc_estadual = insc_estadual;
                accountMergeRequest.email = email;
                accountMergeRequest.ddd = ddd;
                accountMergeRequest.fone = fone;
                accountMergeRequest.complemento = complemento;
                accountMergeRequest.obs = obs;
                accountMergeRequest.representante = idRepresentante_retorno;
                accountMergeRequest.pessoa_contato = pessoa_contato;
                // These replace the cidade and cidade_ibge values set above from idCidade_retorno
                // and IBGE_Cidade_retorno. The idcidade and ibge parameters are what the
                // serialized body carries.
                accountMergeRequest.cidade = idcidade;
                accountMergeRequest.cidade_ibge = ibge;
                accountMergeRequest.ativo = ativo;

                string somejson = Newtonsoft.Json.JsonConvert.SerializeObject(accountMergeRequest);
                var content = new StringContent(somejson, Encoding.UTF8, "application/json");

                HttpClient client = new HttpClient();
                try
                {

                    client.DefaultRequestHeaders.Accept.Add(new System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"));
                    client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                    // A POST to the collection URL creates the customer with the full serialized
                    // AlteraCliente as its body.
                    var response1 = client.PostAsync(where22, content);

                    string nomearquivo = "";
                    if (response1.Result.IsSuccessStatusCode)
                    {
                        try
                        {
                            nomearquivo = response1.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                        }

                        // The create response is read as a retorno object, and its id becomes the
                        // customer's id_sales.
                        var o = Newtonsoft.Json.JsonConvert.DeserializeObject<belvebex.Clientes_sales.retorno>(nomearquivo);
                        id_sales_retorno = o.id;

                        OracleConnection conexao1_clientes = Classe.ConexaoBanco();
                        OracleCommand cmd1_clientes = Classe.ConexaoComando(" update coml_cliente  set id_sales = :id_sales where codigo = :codigo");
                        try
                        {
                            cmd1_clientes.Parameters.AddWithValue("id_sales", (object)id_sales_retorno ?? DBNull.Value);
                            cmd1_clientes.Parameters.AddWithValue("codigo", codigo);
                            cmd1_clientes.Connection = conexao1_clientes;
                            cmd1_clientes.CommandType = CommandType.Text;
                            conexao1_clientes.Open();
                            cmd1_clientes.ExecuteNonQuery();
                            conexao1_clientes.Close();
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: " + ex);
                            cmd1_clientes.Dispose();
                            conexao1_clientes.Dispose(); conexao1_clientes.Close();
                            return;
                        }
                        cmd1_clientes.Dispose();
                        conexao1_clientes.Dispose(); conexao1_clientes.Close();

                    }
                    else
                    {

                        try
                        {
                            // A failed create reads the body but shows nothing, and the customer's
                            // id_sales is left unchanged.
                            nomearquivo = response1.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                        }
                    }
                }
                finally
                {
                    // The finally block disposes the client even when a database error returns
                    // from inside the try.
                    if (client != null)
                        ((IDisposable)client).Dispose();
                }

            }
            else
            {
                // The record to update is named by url_clientes followed directly by the id, with
                // nothing between them.
                string where22 = url_clientes + id_sales_retorno;

                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                var accountMergeRequest = new belvebex.Clientes_sales.AlteraCliente();

                accountMergeRequest.codigo = codigo;
                accountMergeRequest.cpf_cnpj = cpf_cnpj;
                accountMergeRequest.empresa = idEmpresa_retorno;
                accountMergeRequest.razao_social = razao_social;
                accountMergeRequest.celular = celular;
                accountMergeRequest.estado = idEstado_retorno;
                accountMergeRequest.docto_repres = docto_repres;
                accountMergeRequest.docto_empresa = cnpj_empresa;
                accountMergeRequest.cidade = idCidade_retorno;
                accountMergeRequest.cidade_ibge = IBGE_Cidade_retorno;
                accountMergeRequest.endereco = endereco;
                accountMergeRequest.nome_fantasia = nome_fantasia;
                accountMergeRequest.bairro = bairro;
                accountMergeRequest.numero = numero;
                accountMergeRequest.cep = cep;
                accountMergeRequest.insc_estadual = insc_estadual;
                accountMergeRequest.email = email;
                accountMergeRequest.ddd = ddd;
                accountMergeRequest.fone = fone;
                accountMergeRequest.complemento = complemento;
                accountMergeRequest.obs = obs;
                accountMergeRequest.representante = idRepresentante_retorno;
                accountMergeRequest.pessoa_contato = pessoa_contato;
                accountMergeRequest.cidade = idcidade;
                accountMergeRequest.cidade_ibge = ibge;
                accountMergeRequest.ativo = ativo;

                var json = Newtonsoft.Json.JsonConvert.SerializeObject(accountMergeRequest);
                var content = new StringContent(json, Encoding.UTF8, "application/json");

                HttpClient client = new HttpClient();
                try
                {
                    client.DefaultRequestHeaders.Accept.Add(new System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"));
                    client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                    // PATCH is built as a custom HttpMethod and sent through SendAsync. It carries
                    // the full body, not only the fields that changed.
                    var sendTask = new HttpRequestMessage(new HttpMethod("PATCH"), where22);
                    sendTask.Content = content;


                    var response1 = client.SendAsync(sendTask);
                    string nomearquivo = "";
                    if (response1.Result.IsSuccessStatusCode)
                    {
                        try
                        {
                            nomearquivo = response1.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                        }
                    }
                    else
                    {
                        try
                        {
                            nomearquivo = response1.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                        }
                        // Unlike a failed create, a failed update shows the response body.
                        MessageBox.Show("bccm 1 Erro - " + nomearquivo);
                    }
                }
                finally
                {
                    if (client != null)
                        ((IDisposable)client).Dispose();
                }

            }

        }

        /// <summary>
        /// Makes sure the city with this codigo has a remote id, and leaves idCidade_retorno,
        /// IBGE_Cidade_retorno, idEstado_retorno and idPais_retorno set from its row. If no stored
        /// id exists, a GET by codigo, IBGE code and company id looks for the city. Before storing
        /// a match's _id in sist_cidade, it links the country and state if they lack ids. If
        /// nothing matches, it links the parents, creates the city by POST and, on success, calls
        /// itself so the second pass finds and stores the new id.
        /// </summary>
        private void busca_cidades(string codigo)
        {
            // Cleared first so that idEmpresa_retorno holds only what busca_empresa sets now. It
            // is used below as the empresa constraint and body field.
            idEmpresa_retorno = string.Empty;
            busca_empresa(cnpj_empresa);

            int contador = 0;
            // The city joins to its state by a.estado and the state to its country by b.pais. A
            // city missing either parent row yields no row, and then nothing is done.
            string Sql_Cidade = " select a.codigo codigo_cidade, a.descricao nome_cidade, a.ibge ibge_cidade," +
                            "            b.codigo codigo_estado, b.descricao nome_estado, b.sigla sigla_estado, b.codigo_ibge ibge_estado," +
                            "            c.codigo codigo_pais, c.descricao nome_pais, c.sigla sigla_pais, c.codigo_siscomex ibge_pais," +
                            "            b.id_sales idestado, a.id_sales idcidade," +
                            "            c.id_sales idpais" +
                            " from sist_cidade a, sist_estado b, sist_pais c" +
                            "   where a.codigo = :codigo and a.estado = b.codigo  and b.pais   = c.codigo";

            OracleConnection conexao1_cidades = Classe.ConexaoBanco();
            OracleCommand cmd1_cidades = Classe.ConexaoComando(Sql_Cidade);
            cmd1_cidades.Parameters.AddWithValue("codigo", codigo);
            cmd1_cidades.Connection = conexao1_cidades;
            cmd1_cidades.CommandType = CommandType.Text;

            try
            {
                conexao1_cidades.Open();
                // The reader from Classe.DBReader is replaced at once by the one ExecuteReader
                // returns.
                OracleDataReader le_cidades = Classe.DBReader();
                le_cidades = cmd1_cidades.ExecuteReader();
                while (le_cidades.Read())
                {
                    // Reset for each row so values from an earlier row or call never carry over.
                    // If a column read fails in the try below, they stay empty.
                    idCidade_retorno = "";
                    idPais_retorno = "";
                    idEstado_retorno = "";
                    IBGE_Cidade_retorno = "";

                    try
                    {
                        idCidade_retorno = le_cidades["idcidade"].ToString();
                        IBGE_Cidade_retorno = le_cidades["ibge_cidade"].ToString();
                        idEstado_retorno = le_cidades["idestado"].ToString();
                        idPais_retorno = le_cidades["idpais"].ToString();
                    }
                    catch
                    {
                    }
                    // A city that already has id_sales needs no remote call. Its stored ids and
                    // IBGE code are the result.
                    if (idCidade_retorno.Length == 0)
                    {

                        string where1 = "";
                        string where2 = "";

                        string queryString1 = "?constraints=%5B%7B%22key%22%3A%22";
                        string url_where1 = "";
                        string where2a = "%22%2C%22constraint_type%22%3A%22";
                        string where2b = "";
                        string where3a = "%22%2C%22value%22%3A%22";
                        string where3b = "";
                        string where4 = "%22%7D%2C%7B%22key%22%3A%22";

                        url_where1 = "codigo"; where2b = "equals"; where3b = codigo;
                        // The IBGE value comes from the current row. The company constraint here
                        // uses the remote company id idEmpresa_retorno, while the customer lookup
                        // used the document cnpj_empresa.
                        string url_where3 = "ibge"; where2b = "equals"; string where3desc = le_cidades["ibge_cidade"].ToString();
                        string url_where2 = "empresa"; where2b = "equals"; string where3cnpj = idEmpresa_retorno;
                        string where5 = "%22%7D%5D";

                        // There are three constraints, so where4 appears twice: codigo, ibge and
                        // empresa, each compared with equals.
                        where1 = queryString1 + url_where1 + where2a + where2b + where3a + where3b + where4 + url_where3 + where2a + where2b + where3a + where3desc + where4 + url_where2 + where2a + where2b + where3a + where3cnpj + where5;

                        where2 = url_cidades + where1;



                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                        var client1 = new HttpClient();


                        client1.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                        // This GET goes straight to the body without checking the status. A body
                        // that does not yield response.results throws into the outer catch, which
                        // shows the error and returns.
                        var response0 = client1.GetAsync(where2);

                        var dadosatual1 = response0.Result.Content.ReadAsStringAsync().Result;

                        var o = Newtonsoft.Json.JsonConvert.DeserializeObject<belvebex.cidades_sales.Rootobject>(dadosatual1);

                        var newd1 = o.response.results;
                        foreach (var d1 in newd1)
                        {
                            try
                            {
                                // Re-read from the row, which holds the value from before any
                                // update in this call, so busca_paises runs whenever the stored
                                // country had no id.
                                idPais_retorno = le_cidades["idpais"].ToString();
                            }
                            catch
                            {
                            }
                            // The country must be linked before the state, because busca_estados
                            // sends idPais_retorno as the state's pais.
                            if (idPais_retorno.Length == 0)
                            {
                                busca_paises(le_cidades["codigo_pais"].ToString(), le_cidades["nome_pais"].ToString(), le_cidades["sigla_pais"].ToString(), le_cidades["ibge_pais"].ToString());
                            }
                            try
                            {
                                idEstado_retorno = le_cidades["idestado"].ToString();
                            }
                            catch
                            {
                            }
                            // busca_estados needs idEstado_retorno to be empty on entry, and this
                            // test makes sure it is.
                            if (idEstado_retorno.Length == 0)
                            {
                                busca_estados(le_cidades["codigo_estado"].ToString(), le_cidades["nome_estado"].ToString(), le_cidades["sigla_estado"].ToString(), le_cidades["ibge_estado"].ToString());
                            }

                            // Each match overwrites the id, so the last result's _id is the one
                            // kept and stored.
                            idCidade_retorno = d1._id;


                            OracleConnection conexao1_estados = Classe.ConexaoBanco();
                            OracleCommand cmd1_estados = Classe.ConexaoComando(" update sist_cidade  set id_sales = :id_sales where codigo = :codigo");
                            try
                            {
                                cmd1_estados.Parameters.AddWithValue("id_sales", (object)idCidade_retorno ?? DBNull.Value);
                                cmd1_estados.Parameters.AddWithValue("codigo", codigo);
                                cmd1_estados.Connection = conexao1_estados;
                                cmd1_estados.CommandType = CommandType.Text;
                                conexao1_estados.Open();
                                cmd1_estados.ExecuteNonQuery();
                                conexao1_estados.Close();
                            }
                            catch (Exception ex)
                            {
                                // A database failure returns from the whole method, and the
                                // remaining rows are skipped.
                                MessageBox.Show("Erro: " + ex);
                                cmd1_estados.Dispose();
                                conexao1_estados.Dispose(); conexao1_estados.Close();
                                return;
                            }
                            cmd1_estados.Dispose();
                            conexao1_estados.Dispose(); conexao1_estados.Close();
                        }

                        // Nothing matched remotely, so the parents are linked and the city is
                        // created.
                        if (idCidade_retorno.Length == 0)
                        {
                            try
                            {
                                idPais_retorno = le_cidades["idpais"].ToString();
                            }
                            catch
                            {
                            }
                            if (idPais_retorno.Length == 0)
                            {
                                busca_paises(le_cidades["codigo_pais"].ToString(), le_cidades["nome_pais"].ToString(), le_cidades["sigla_pais"].ToString(), le_cidades["ibge_pais"].ToString());
                            }
                            try
                            {
                                idEstado_retorno = le_cidades["idestado"].ToString();
                            }
                            catch
                            {
                            }
                            if (idEstado_retorno.Length == 0)
                            {
                                busca_estados(le_cidades["codigo_estado"].ToString(), le_cidades["nome_estado"].ToString(), le_cidades["sigla_estado"].ToString(), le_cidades["ibge_estado"].ToString());
                            }

                            string where22 = url_cidades;

                            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                            var accountMergeRequest = new belvebex.cidades_sales.AlteraCidades();

                            // The body carries the state's remote id as estados and the company id
                            // as empresa, both set just above.
                            accountMergeRequest.Codigo = codigo;
                            accountMergeRequest.descricao = le_cidades["nome_cidade"].ToString();
                            accountMergeRequest.estados = idEstado_retorno;
                            accountMergeRequest.ibge = le_cidades["ibge_cidade"].ToString();
                            accountMergeRequest.empresa = idEmpresa_retorno;

                            var json = Newtonsoft.Json.JsonConvert.SerializeObject(accountMergeRequest);
                            var content = new StringContent(json, Encoding.UTF8, "application/json");

                            // contador is local to this call and grows only on a successful POST.
                            // contador greater than contador_antes therefore means this POST
                            // succeeded.
                            int contador_antes = contador;
                            HttpClient client = new HttpClient();
                            try
                            {


                                client.DefaultRequestHeaders.Accept.Add(new System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"));
                                client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                                var response1 = client.PostAsync(where22, content);

                                string nomearquivo = "";
                                if (response1.Result.IsSuccessStatusCode)
                                {
                                    try
                                    {
                                        nomearquivo = response1.Result.Content.ReadAsStringAsync().Result;
                                    }
                                    catch
                                    {
                                    }

                                    // Marks the create as successful so the second pass runs after
                                    // the client is disposed.
                                    contador = contador + 1;
                                }
                                else
                                {

                                    try
                                    {
                                        nomearquivo = response1.Result.Content.ReadAsStringAsync().Result;
                                    }
                                    catch
                                    {
                                    }

                                    // A failed create shows the body and skips the second pass,
                                    // which leaves idCidade_retorno empty.
                                    MessageBox.Show("bcd 1 Erro - " + nomearquivo);
                                }
                            }
                            finally
                            {
                                if (client != null)
                                    ((IDisposable)client).Dispose();
                            }
                            // The second pass runs while this reader is still open and uses its
                            // own connection. It repeats the lookup so the new city's _id is read
                            // back and stored, and the shared fields keep the values it sets.
                            if (contador > contador_antes)
                                busca_cidades(codigo);


                        }
                                                

                    }

                }
            }
            catch (Exception ex)
            {
                // Exceptions from the query, the loop, or the GET inside busca_paises or
                // busca_estados land here. The error is shown and the method returns.
                MessageBox.Show("Erro: " + ex);
                cmd1_cidades.Dispose();
                conexao1_cidades.Dispose(); conexao1_cidades.Close();
                return;
            }
            cmd1_cidades.Dispose();
            conexao1_cidades.Dispose(); conexao1_cidades.Close();

        }

        /// <summary>
        /// Finds or creates the remote state for codigo_estado and stores its _id in both
        /// sist_estado and idEstado_retorno. A GET by codigo, sigla and company id looks it up, and
        /// every match is stored. If nothing matched, a POST creates the state with idPais_retorno
        /// as its country, and the method calls itself to read the new id back. idEstado_retorno is
        /// not cleared here, so the create step runs only when the caller passes it in empty, as
        /// busca_cidades does.
        /// </summary>
        private void busca_estados(string codigo_estado, string nome_estado, string sigla_estado, string ibge_estado)
        {
            idEmpresa_retorno = string.Empty;
            busca_empresa(cnpj_empresa);
            string where1 = "";
            string where2 = "";

            string queryString1 = "?constraints=%5B%7B%22key%22%3A%22";
            string url_where1 = "";
            string where2a = "%22%2C%22constraint_type%22%3A%22";
            string where2b = "";
            string where3a = "%22%2C%22value%22%3A%22";
            string where3b = "";
            string where4 = "%22%7D%2C%7B%22key%22%3A%22";


            url_where1 = "codigo"; where2b = "equals"; where3b = codigo_estado;
            // The state is matched by its sigla. ibge_estado is used only in the create body.
            string url_where3 = "sigla"; where2b = "equals"; string where3desc = sigla_estado;
            string url_where2 = "empresa"; where2b = "equals"; string where3cnpj = idEmpresa_retorno;
            string where5 = "%22%7D%5D";

            where1 = queryString1 + url_where1 + where2a + where2b + where3a + where3b + where4 + url_where3 + where2a + where2b + where3a + where3desc + where4 + url_where2 + where2a + where2b + where3a + where3cnpj + where5;

            where2 = url_estados + where1;



            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

            var client1 = new HttpClient();


            client1.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
            // Exceptions from this request or from parsing it are not caught here and go to the
            // caller.
            var response0 = client1.GetAsync(where2);

            var dadosatual1 = response0.Result.Content.ReadAsStringAsync().Result;

            var o = Newtonsoft.Json.JsonConvert.DeserializeObject<belvebex.estados_sales.Rootobject>(dadosatual1);

            var newd1 = o.response.results;
            foreach (var d1 in newd1)
            {
                // With several matches, the last _id is kept in idEstado_retorno.
                idEstado_retorno = d1._id;


                OracleConnection conexao1_estados = Classe.ConexaoBanco();
                OracleCommand cmd1_estados = Classe.ConexaoComando(" update sist_estado  set id_sales = :id_sales where codigo = :codigo");
                try
                {
                    cmd1_estados.Parameters.AddWithValue("id_sales", (object)idEstado_retorno ?? DBNull.Value);
                    cmd1_estados.Parameters.AddWithValue("codigo", codigo_estado);
                    cmd1_estados.Connection = conexao1_estados;
                    cmd1_estados.CommandType = CommandType.Text;
                    conexao1_estados.Open();
                    cmd1_estados.ExecuteNonQuery();
                    conexao1_estados.Close();
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro: " + ex);
                    cmd1_estados.Dispose();
                    conexao1_estados.Dispose(); conexao1_estados.Close();
                    // A database error ends the method, so the create step is skipped.
                    return;
                }
                cmd1_estados.Dispose();
                conexao1_estados.Dispose(); conexao1_estados.Close();
            }

            // Still empty only when the GET returned no match and idEstado_retorno came in empty.
            if (idEstado_retorno.Length == 0)
            {
                string where22 = url_estados;

                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                var accountMergeRequest = new belvebex.estados_sales.AlteraEstados();

                accountMergeRequest.codigo = codigo_estado;
                accountMergeRequest.descricao = nome_estado;
                accountMergeRequest.sigla = sigla_estado;
                accountMergeRequest.ibge = ibge_estado;
                // pais must already hold the country's remote id, which is why busca_cidades links
                // the country first.
                accountMergeRequest.pais = idPais_retorno;
                accountMergeRequest.empresa = idEmpresa_retorno;

                var json = Newtonsoft.Json.JsonConvert.SerializeObject(accountMergeRequest);
                var content = new StringContent(json, Encoding.UTF8, "application/json");

                HttpClient client = new HttpClient();
                try
                {

                    client.DefaultRequestHeaders.Accept.Add(new System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"));
                    client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                    var response1 = client.PostAsync(where22, content);

                    string nomearquivo = "";
                    if (response1.Result.IsSuccessStatusCode)
                    {
                        try
                        {
                            nomearquivo = response1.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                        }
                    }
                    else
                    {

                        try
                        {
                            nomearquivo = response1.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                        }
                        MessageBox.Show("be 1 Erro - " + nomearquivo);
                        // A failed create returns before the repeat call, and the finally still
                        // disposes the client.
                        return;
                    }
                }
                finally
                {
                    if (client != null)
                        ((IDisposable)client).Dispose();
                }
                // Repeats the lookup to read back and store the new id. The repetition ends once
                // the GET finds the state or a POST fails.
                busca_estados(codigo_estado, nome_estado, sigla_estado, ibge_estado);


            }
        }

        /// <summary>
        /// Applies the same lookup-then-create steps to a country. The GET matches codigo, siscomex
        /// and company id, and every match's _id is written to sist_pais and idPais_retorno. A
        /// missing country is created by POST and then looked up again. idPais_retorno is not
        /// cleared here, so the create step needs it empty on entry, as the callers in
        /// busca_cidades arrange.
        /// </summary>
        private void busca_paises(string codigo_pais, string nome_pais, string sigla_pais, string ibge_pais)
        {
            idEmpresa_retorno = string.Empty;
            busca_empresa(cnpj_empresa);
            string where1 = "";
            string where2 = "";

            string queryString1 = "?constraints=%5B%7B%22key%22%3A%22";
            string url_where1 = "";
            string where2a = "%22%2C%22constraint_type%22%3A%22";
            string where2b = "";
            string where3a = "%22%2C%22value%22%3A%22";
            string where3b = "";
            string where4 = "%22%7D%2C%7B%22key%22%3A%22";


            url_where1 = "codigo"; where2b = "equals"; where3b = codigo_pais;
            // The siscomex constraint and the Siscomex body field both use ibge_pais, which
            // busca_cidades fills from the country's codigo_siscomex column.
            string url_where3 = "siscomex"; where2b = "equals"; string where3desc = ibge_pais;
            string url_where2 = "empresa"; where2b = "equals"; string where3cnpj = idEmpresa_retorno;
            string where5 = "%22%7D%5D";

            where1 = queryString1 + url_where1 + where2a + where2b + where3a + where3b + where4 + url_where3 + where2a + where2b + where3a + where3desc + where4 + url_where2 + where2a + where2b + where3a + where3cnpj + where5;

            where2 = url_paises + where1;



            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

            var client1 = new HttpClient();


            client1.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
            // Exceptions from this request or its parsing go to the caller, which is the outer
            // catch in busca_cidades.
            var response0 = client1.GetAsync(where2);

            var dadosatual1 = response0.Result.Content.ReadAsStringAsync().Result;

            var o = Newtonsoft.Json.JsonConvert.DeserializeObject<belvebex.pais_sales.Rootobject>(dadosatual1);

            var newd1 = o.response.results;
            foreach (var d1 in newd1)
            {
                // With several matches, the last _id is kept in idPais_retorno.
                idPais_retorno = d1._id;


                OracleConnection conexao1_paises = Classe.ConexaoBanco();
                OracleCommand cmd1_paises = Classe.ConexaoComando(" update sist_pais  set id_sales = :id_sales where codigo = :codigo");
                try
                {
                    cmd1_paises.Parameters.AddWithValue("id_sales", (object)idPais_retorno ?? DBNull.Value);
                    cmd1_paises.Parameters.AddWithValue("codigo", codigo_pais);
                    cmd1_paises.Connection = conexao1_paises;
                    cmd1_paises.CommandType = CommandType.Text;
                    conexao1_paises.Open();
                    cmd1_paises.ExecuteNonQuery();
                    conexao1_paises.Close();
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro: " + ex);
                    cmd1_paises.Dispose();
                    conexao1_paises.Dispose(); conexao1_paises.Close();
                    // A database error ends the method before the create step.
                    return;
                }
                cmd1_paises.Dispose();
                conexao1_paises.Dispose(); conexao1_paises.Close();
            }

            // Still empty only when the GET found no match and idPais_retorno came in empty.
            if (idPais_retorno.Length == 0)
            {
                string where22 = url_paises;

                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                var accountMergeRequest = new belvebex.pais_sales.AlteraPaises();

                accountMergeRequest.codigo = codigo_pais;
                accountMergeRequest.descricao = nome_pais;
                accountMergeRequest.Sigla = sigla_pais;
                accountMergeRequest.Siscomex = ibge_pais;
                // The country body carries only the company id as its link to other records.
                accountMergeRequest.empresa = idEmpresa_retorno;

                var json = Newtonsoft.Json.JsonConvert.SerializeObject(accountMergeRequest);
                var content = new StringContent(json, Encoding.UTF8, "application/json");

                HttpClient client = new HttpClient();
                try
                {


                    client.DefaultRequestHeaders.Accept.Add(new System.Net.Http.Headers.MediaTypeWithQualityHeaderValue("application/json"));
                    client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                    var response1 = client.PostAsync(where22, content);

                    string nomearquivo = "";
                    if (response1.Result.IsSuccessStatusCode)
                    {
                        try
                        {
                            nomearquivo = response1.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                        }
                    }
                    else
                    {

                        try
                        {
                            nomearquivo = response1.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                        }

                        MessageBox.Show("bp 1 Erro - " + nomearquivo);
                        // A failed create shows the body and returns without the repeat lookup.
                        return;
                    }
                }
                finally
                {
                    if (client != null)
                        ((IDisposable)client).Dispose();
                }
                // Looks the country up again so the new id is read back and stored. The repetition
                // ends once the GET finds it or a POST fails.
                busca_paises(codigo_pais, nome_pais, sigla_pais, ibge_pais);


            }
        }
    }
}
