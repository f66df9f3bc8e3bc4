/*
 * Copies receivable titles from the Oracle table crec_titulo to a remote REST service, along with
 * the customers they belong to, and writes the remote ids back into Oracle.
 * busca_titulos_receber_abertos_gerencial drives each run. It resolves the company id and reads
 * every pending title joined with its customer and city. Per row, busca_cliente_cpf_cnpj finds,
 * creates or patches the customer, and the title is then found through busc_titulos_receber, or
 * created, or patched at url_titulos. The methods pass results through shared form fields such as
 * idEmpresa_retorno, idCliente_retorno and idTitulo_retorno, so the customer must be resolved
 * before the title body is built. A title leaves the pending set once its integrado_sales column
 * is set to 'S'.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Net.Http.Headers;
using System.Net.Http;
using System.Runtime.CompilerServices;
using System.Text;
using System.Windows.Forms;
using Newtonsoft.Json;
using ZXing;


using ClasseBelvebex;
using ComboBelvebex;
using DevExpress.XtraEditors.Repository;
using System.Security.Policy;
using System.ServiceProcess;
using System.IO.Ports;
using Telerik.WinControls.UI;
using System.Net;
using System.Net.Security;

using DataTable = System.Data.DataTable;



namespace Belvebex
{
    public partial class FormSales : Form
    {
        /// <summary>
        /// Links one title to its remote record and marks it integrated. With an empty id it
        /// searches the title endpoint by codigo, company and filial and writes each hit's _id into
        /// crec_titulo.id_sales. With a non-empty id it writes that id directly. The found id
        /// reaches the caller through idTitulo_retorno, which is left untouched when the search
        /// finds nothing. A caller that passes an empty value can therefore test the field
        /// afterwards to decide whether to create the title.
        /// </summary>
        private void busc_titulos_receber(string codigo, string filial, string id)
        {
            // An empty id means the remote id is still unknown, so it is looked up. Any other
            // value skips the search and goes to the direct update below.
            if (id.Length == 0)
            {
                // idEmpresa_retorno is cleared and busca_empresa is then called with cnpj_empresa.
                // Whatever idEmpresa_retorno holds afterwards becomes the empresa constraint of
                // the search.
                idEmpresa_retorno = string.Empty;
                //BUSCAR EMPRESA NA SALES
                busca_empresa(cnpj_empresa);

                string param;
                // Builds a URL-encoded constraints list in which each entry has a key,
                // constraint_type equals and a value, so the remote search matches codigo, empresa
                // and filial together.
                param = "?constraints=%5B%7B%22key%22%3A%22" + "codigo" + "%22%2C%22constraint_type%22%3A%22" + "equals" + "%22%2C%22value%22%3A%22" + codigo;
                param = param + "%22%7D%2C%7B%22key%22%3A%22" + "empresa" + "%22%2C%22constraint_type%22%3A%22" + "equals" + "%22%2C%22value%22%3A%22" + idEmpresa_retorno;
                // This last piece closes both the filial entry and the whole list, so any further
                // constraint must be added before it.
                param = param + "%22%7D%2C%7B%22key%22%3A%22" + "filial" + "%22%2C%22constraint_type%22%3A%22" + "equals" + "%22%2C%22value%22%3A%22" + filial + "%22%7D%5D";
                string uri_pesquisa_titulos;
                uri_pesquisa_titulos = url_titulos + param;
                var base64EncodedAuthenticationString = Encoding.ASCII.GetBytes(token);
                // ServicePointManager.SecurityProtocol is process-wide: allowing TLS 1.0, 1.1 and
                // 1.2 here affects every later connection in the process, not only this client.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;
                HttpClient client_pesquisa = new HttpClient();
                client_pesquisa.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                // Result blocks the calling thread until the response and its body have been read.
                // There is no try around the request, so a network failure propagates to the
                // caller.
                var response_pesquisa = client_pesquisa.GetAsync(uri_pesquisa_titulos);
                var read_pesquisa = response_pesquisa.Result.Content.ReadAsStringAsync().Result;
                belvebex.titulos_sales.Rootobject pesquisa_titulo = JsonConvert.DeserializeObject<belvebex.titulos_sales.Rootobject>(read_pesquisa);
                // response.results holds the matches, and the loop below handles zero, one or
                // several of them.
                belvebex.titulos_sales.Result[] resultados_pesquisa_titulo = pesquisa_titulo.response.results;

                // With no results the body never runs and idTitulo_retorno keeps its value from
                // entry. With several results, each one overwrites idTitulo_retorno and runs the
                // update in turn, so the last match ends up in both the field and crec_titulo.
                foreach (belvebex.titulos_sales.Result resultado in resultados_pesquisa_titulo)
                {
                    idTitulo_retorno = resultado._id;

                    OracleConnection conexao = Classe.ConexaoBanco();
                    // Setting the remote id and integrado_sales = 'S' in one statement removes the
                    // title from the pending filter of busca_titulos_receber_abertos_gerencial.
                    // Titulo and filial are bound parameters; the company comes from the _empresa
                    // field.
                    OracleCommand comando = Classe.ConexaoComando(" update crec_titulo  set id_sales = :id_sales, integrado_sales = 'S'  " +
                        " where titulo = :titulo and empresa = " + _empresa +
                        " and filial  = :filial");
                    // A null _id is bound as DBNull, so the column becomes NULL instead of the
                    // bind failing.
                    comando.Parameters.AddWithValue("id_sales", (object)idTitulo_retorno ?? DBNull.Value);
                    comando.Parameters.AddWithValue("titulo", codigo);
                    comando.Parameters.AddWithValue("filial", filial);
                    try
                    {
                        comando.Connection = conexao;
                        comando.CommandType = CommandType.Text;
                        conexao.Open();
                        comando.ExecuteNonQuery();
                        conexao.Close();
                    }
                    catch (Exception ex)
                    {
                        // On a database error the message is shown, the objects are released and
                        // the method returns, skipping any remaining search results.
                        MessageBox.Show("Erro: " + ex.ToString());
                        comando.Dispose();
                        conexao.Dispose();
                        conexao.Close();
                        return;
                    }

                    comando.Dispose();
                    conexao.Dispose();
                    conexao.Close();
                }
                // Returning here means the direct update below runs only for a non-empty id.
                return;
            }

            // Direct path: the remote id is already known, as it is in the caller after a
            // successful POST has filled idTitulo_retorno, so it is stored without another search.
            OracleConnection conexao1 = Classe.ConexaoBanco();
            OracleCommand comando1 = Classe.ConexaoComando(" update crec_titulo  set id_sales = :id_sales, integrado_sales = 'S'  " +
                        " where titulo = :titulo and empresa = " + _empresa+
                        " and filial  = :filial");
            comando1.Parameters.AddWithValue("id_sales", id);
            comando1.Parameters.AddWithValue("titulo", codigo);
            comando1.Parameters.AddWithValue("filial", filial);
            try
            {
                comando1.Connection = conexao1;
                comando1.CommandType = CommandType.Text;
                conexao1.Open();
                comando1.ExecuteNonQuery();
                conexao1.Close();
            }
            catch (Exception ex)
            {
                // The error is shown and swallowed, so the caller cannot tell from this method
                // whether the update succeeded.
                MessageBox.Show("Erro: " + ex.ToString());
                comando1.Dispose();
                conexao1.Dispose();
                conexao1.Close();
                return;
            }

            comando1.Dispose();
            conexao1.Dispose();
            conexao1.Close();
        }

        /// <summary>
        /// Entry point of the sync. It uses cnpj_empresa, _empresa, token, url_titulos and
        /// url_clientes from the form. It counts the pending titles for progress, then walks them
        /// in customer order, syncing each customer and title with the remote service one row at a
        /// time on the calling thread.
        /// </summary>
        public void busca_titulos_receber_abertos_gerencial()
        {
            idEmpresa_retorno = string.Empty;

            //BUSCAR EMPRESA NA SALES
            busca_empresa(cnpj_empresa);

            // Without a company id, neither customers nor titles can be tied to a company
            // remotely, so the run stops here with a message.
            if (idEmpresa_retorno.Length == 0)
            {
                MessageBox.Show("Empresa não encontrada no Sales", "IdEmpresa", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }

            int titulos = 0;

            String query;
            // Counts titles using the same filters as the main query, but without the sist_cidade
            // join. A title is pending when its company matches, integrado_sales is NULL or 'N',
            // and valor is positive. It must also either already have an id_sales, or be both open
            // (situacao 0 or 2) and due before seven days from now.
            query = "SELECT count(*) titulos\r\n" +
                            "FROM CREC_TITULO a, v_coml_cliente b\r\n" +
                            "WHERE a.EMPRESA = " + _empresa + " AND   (a.VENCTO < SYSDATE + 7 or a.ID_SALES is not null)\r\n" +
                            "AND   (a.SITUACAO in(0,2) or a.ID_SALES is not null)\r\n" +
                            "and   a.cliente = b.codigo    \r\n" +
                            "and   nvl(a.integrado_sales, 'N') = 'N' \r\n" +
                            "and   a.valor > 0                                          \r\n";
            OracleConnection conexao = Classe.ConexaoBanco();
            OracleCommand comando = Classe.ConexaoComando(query);
            comando.Connection = conexao;
            comando.CommandType = CommandType.Text;
            OracleDataReader comando_qury;
            try
            {
                conexao.Open();
                comando_qury = Classe.DBReader();
                comando_qury = comando.ExecuteReader();
                while (comando_qury.Read())
                {
                    // count(*) returns a single row, so titulos ends up holding the total, read as
                    // text and parsed.
                    titulos = Convert.ToInt32(comando_qury["titulos"].ToString());
                }
            }
            catch (Exception ex)
            {
                // A failed count is reported but does not stop the run. titulos stays 0, which the
                // progress calculation treats as no progress.
                MessageBox.Show("Erro: " + ex.ToString());
                comando.Dispose();
                conexao.Dispose();
                conexao.Close();
            }


            comando.Dispose();
            conexao.Dispose();
            conexao.Close();

            int cont = 0;
            // tipo is set again for each row: "N" means an existing remote title gets a PATCH, and
            // "S" means a new one was posted, which skips the PATCH.
            String tipo = "S";
            

            // Main query: one row per pending title with its customer and city data. decode folds
            // situacao 2 into status 0 and turns 0 or 2 into 'Aberto', 10 into 'Recebido' and 20
            // into 'Cancelado'. parcela is always '1'. ativo is 'Sim' only when the customer has
            // neither baixa nor data_bloqueio set. nvl gives 0 for a missing numero or ddd_fone.
            // Rows come grouped by customer, but the customer is still synced once per row.
            query = "SELECT a.empresa, A.TITULO, a.PEDIDO, a.NOTA_FISCAL,\r\n" +
                            "a.valor, a.saldo, a.emissao, a.vencto, decode(a.situacao, 2, 0, a.situacao) status, '1' parcela,\r\n" +
                            "decode(a.situacao, 0, 'Aberto', 2, 'Aberto', 10, 'Recebido', 20, 'Cancelado') situacao,\r\n" +
                            "a.num_titulo_banco, a.obs obs_titulo, a.id_sales, a.filial,\r\n" +
                            "b.codigo cliente_codigo, b.nome razao_social, b.celular celular, null docto_repres,\r\n" +
                            "b.endereco, b.nome_fantasia, b.bairro, nvl(b.numero,0) numero, b.cep, b.insc_estadual,\r\n" +
                            "b.e_mail, nvl(b.ddd_fone,00) ddd_fone, b.fone fone, b.complemento, b.pessoa_contato, b.obs obs_cliente,\r\n" +
                            "b.cpf_cnpj, b.cidade, c.ibge, c.id_sales id_cidade, decode(b.baixa, null, decode(b.data_bloqueio, null, 'Sim', 'Não'), 'Não') ativo, b.id_sales id_sales_cliente\r\n" +
                            "FROM CREC_TITULO a, v_coml_cliente b, sist_cidade c\r\n" +
                            "WHERE a.EMPRESA = " + _empresa + " AND   (a.VENCTO < SYSDATE + 7 or a.ID_SALES is not null)\r\n" +
                            "AND   (a.SITUACAO in(0,2) or a.ID_SALES is not null)\r\n" +
                            "and   a.cliente = b.codigo         \r\n" +
                            "and   b.cidade  = c.codigo\r\n" +
                            "and   nvl(a.integrado_sales, 'N') = 'N'       \r\n" +
                            "and   a.valor > 0            \r\n" +
                            "order by a.cliente";
            conexao = Classe.ConexaoBanco();
            comando = Classe.ConexaoComando(query);
            comando.Connection = conexao;
            comando.CommandType = CommandType.Text;
            try
            {
                conexao.Open();
                OracleDataReader comando_qury1 = Classe.DBReader();
                comando_qury1 = comando.ExecuteReader();
                // Each row is handled fully (city, customer, title, flag) before the next is read.
                // Any exception inside the loop jumps to the outer catch and ends the run for the
                // remaining rows.
                while (comando_qury1.Read())
                {
                    //busca titulo na sales
                    idTitulo_retorno = "";
                    // The shared *_retorno fields are cleared for every row so ids resolved for
                    // the previous title or customer do not carry over. busca_cliente_cpf_cnpj
                    // relies on idCliente_retorno being empty to know it must search.
                    idCliente_retorno = "";
                    idCidade_retorno = "";
                    IBGE_Cidade_retorno = "";
                    idEstado_retorno = "";
                    idPais_retorno = "";
                    idRepresentante_retorno = "";

                    // A NULL column reads as an empty string, since the text form of DBNull is
                    // empty.
                    string id_titulo_sales = comando_qury1["id_sales"].ToString();
                    string titulo = comando_qury1["titulo"].ToString();

                    //BUSCAR CIDADE
                    busca_cidades(comando_qury1["cidade"].ToString());

                    // This must run before the title body is built, because it leaves the remote
                    // customer id in idCliente_retorno, which becomes the title's cliente. The
                    // city's remote id and IBGE code from sist_cidade are passed along with the
                    // customer fields.
                    busca_cliente_cpf_cnpj(comando_qury1["cliente_codigo"].ToString(), comando_qury1["cpf_cnpj"].ToString(), comando_qury1["razao_social"].ToString(),
                        comando_qury1["celular"].ToString(), comando_qury1["docto_repres"].ToString(), comando_qury1["endereco"].ToString(),
                        comando_qury1["nome_fantasia"].ToString(), comando_qury1["bairro"].ToString(), comando_qury1["numero"].ToString(),
                        comando_qury1["cep"].ToString(), comando_qury1["insc_estadual"].ToString(), comando_qury1["e_mail"].ToString(),
                        comando_qury1["ddd_fone"].ToString(), comando_qury1["fone"].ToString(), comando_qury1["complemento"].ToString(),
                        comando_qury1["obs_cliente"].ToString(), comando_qury1["pessoa_contato"].ToString(), comando_qury1["id_cidade"].ToString(), comando_qury1["ibge"].ToString(),
                        comando_qury1["ativo"].ToString(), comando_qury1["id_sales_cliente"].ToString());


                    try
                    {
                       // Reloads the stored remote title id; an empty value means the title was
                       // never linked.
                       idTitulo_retorno = comando_qury1["id_sales"].ToString();
                    }catch
                    {}

                    // Assumes an existing remote title that needs a PATCH. This switches to "S"
                    // only when the title has to be created.
                    tipo = "N";

                    // With no stored id, the title is first searched for remotely by code, company
                    // and filial, in case it exists there without the link being written back.
                    if (idTitulo_retorno.Length == 0)
                    {
                        //pesquisa titulo na sales pela nro documento e pelo id da empresa, caso não traga resultado insere na sales,
                        //se trazer resultado pega idSales e joga no crec_titulo.id_sales
                        busc_titulos_receber(titulo, comando_qury1["filial"].ToString(), idTitulo_retorno);

                        // Still empty means the search found nothing, so the title is created with
                        // a POST.
                        if (idTitulo_retorno.Length == 0)
                        {

                            //INSERIR NA SALES
                            tipo = "S";
                            string uri;
                            uri = url_titulos;

                            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                            // The body is built from the current row. tipo is fixed as "CR" and
                            // parcela as "1", while cliente and empresa carry the remote ids
                            // resolved earlier for this row.
                            belvebex.titulos_sales.AlteraTitulos titulo_insert = new belvebex.titulos_sales.AlteraTitulos();
                            titulo_insert.codigo = comando_qury1["titulo"].ToString();
                            // cliente is empty when busca_cliente_cpf_cnpj could neither find nor
                            // create the customer.
                            titulo_insert.cliente = idCliente_retorno;

                            // Dates come from the reader as text and are parsed back with the
                            // current culture, so both conversions depend on the same culture
                            // settings.
                            DateTime data_vencimento = Convert.ToDateTime(comando_qury1["vencto"].ToString());

                            DateTime data_emissao = Convert.ToDateTime(comando_qury1["emissao"].ToString());

                            // Only the date part is kept: each date is sent as that day with a
                            // fixed 12:00:00.000 UTC time, whatever time the column holds.
                            titulo_insert.vencimento = data_vencimento.ToString("yyyy-MM-dd") + "T12:00:00.000Z";
                            titulo_insert.emissao = data_emissao.ToString("yyyy-MM-dd") + "T12:00:00.000Z";
                            // vencimento_original gets the same due date as vencimento, and
                            // valor_original below gets the same amount as valor.
                            titulo_insert.vencimento_original = data_vencimento.ToString("yyyy-MM-dd") + "T12:00:00.000Z";
                            titulo_insert.empresa = idEmpresa_retorno;
                            // Amounts are sent as the reader's text form of the number, so the
                            // decimal separator follows the current culture.
                            titulo_insert.saldo = comando_qury1["saldo"].ToString();
                            titulo_insert.valor = comando_qury1["valor"].ToString();
                            titulo_insert.tipo = "CR";
                            titulo_insert.valor_original = comando_qury1["valor"].ToString();
                            // situacao carries the text produced by decode, and status carries the
                            // numeric code with 2 folded into 0.
                            titulo_insert.situacao = comando_qury1["situacao"].ToString();
                            titulo_insert.status = comando_qury1["status"].ToString();
                            titulo_insert.parcela = "1";
                            titulo_insert.filial = comando_qury1["filial"].ToString();
                            // An empty catch leaves the property unset if the read fails. A NULL
                            // column is sent as an empty string.
                            try
                            {
                                titulo_insert.pedido_codigo = comando_qury1["pedido"].ToString();
                            }
                            catch
                            { }
                            // nota_fiscal is sent only when it parses as a positive integer. For
                            // example, "123" is sent, while "0", an empty value from NULL, or
                            // non-numeric text (exception caught, value 0) leaves the property
                            // unset.
                            int nota_fiscal;
                            try
                            {
                                nota_fiscal = Convert.ToInt32(comando_qury1["nota_fiscal"].ToString());
                            }catch 
                            {nota_fiscal = 0;}
                            
                            if (nota_fiscal>0)
                            {
                                try
                                {
                                    titulo_insert.nota_fiscal = comando_qury1["nota_fiscal"].ToString();
                                }catch
                                { }
                            }
                            
                            try
                            {
                                titulo_insert.numero_bancario = comando_qury1["num_titulo_banco"].ToString();
                            }catch { }
                            try
                            {
                                titulo_insert.observacao = comando_qury1["obs_titulo"].ToString();
                            }catch { }


                            //PASSAR JSON
                            string json = JsonConvert.SerializeObject(titulo_insert);
                            var httpContent = new StringContent(json, Encoding.UTF8, "application/json");

                            Encoding.ASCII.GetBytes(token);

                            //INSERE TITULO NA SALES
                            using (var client = new HttpClient())
                            {
                                client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                               client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                                // Posts the new title and blocks on Result. On success the body is
                                // parsed for the new remote id.
                                var httpResponse =  client.PostAsync(uri, httpContent);

                                string error = "";
                                if (httpResponse.Result.IsSuccessStatusCode)
                                {
                                    try
                                    {
                                        error = httpResponse.Result.Content.ReadAsStringAsync().Result;
                                    }
                                    catch { }

                                    // If reading the id fails, the try below leaves
                                    // idTitulo_retorno empty, the same state as after a failed
                                    // POST.
                                    belvebex.titulos_sales.retorno retorno_titulo = JsonConvert.DeserializeObject<belvebex.titulos_sales.retorno>(error);
                                    try
                                    {
                                        idTitulo_retorno = retorno_titulo.id;
                                    }
                                    catch { }

                                }
                                else
                                {
                                    try
                                    {
                                        error = httpResponse.Result.Content.ReadAsStringAsync().Result;
                                    }
                                    catch
                                    { }
                                    // A failed POST shows the server's body and the row continues.
                                    // idTitulo_retorno stays empty, so the following
                                    // busc_titulos_receber call searches again instead of storing
                                    // an id.
                                    MessageBox.Show("bt 1 Erro - " + error);
                                }
                            }

                            //pesquisa titulo na sales pela nro documento e pelo id da empresa, caso não traga resultado insere na sales,
                            //se trazer resultado pega idSales e joga no crec_titulo.id_sales
                            busc_titulos_receber(titulo, comando_qury1["filial"].ToString(), idTitulo_retorno);
                        }

                    }



                    //atualizar registro
                    if (tipo == "N")
                    {
                        // PATCH path, reached when the title already had an id or the search found
                        // one; a newly posted title is not patched. The remote id is appended
                        // directly to url_titulos.
                        string uri_titulo;
                        uri_titulo = url_titulos + idTitulo_retorno;
                        var base64EncodedAuthenticationString = Encoding.ASCII.GetBytes(token);
                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                        //ALTERA TITULO
                        var client_titulo = new HttpClient();
                        client_titulo.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                        // The body is rebuilt from the current row with the same mapping as the
                        // insert, so all fields go out with their Oracle values.
                        belvebex.titulos_sales.AlteraTitulos titulo_insert = new belvebex.titulos_sales.AlteraTitulos();
                        titulo_insert.codigo = comando_qury1["titulo"].ToString();
                        titulo_insert.cliente = idCliente_retorno;

                        DateTime data_vencimento = Convert.ToDateTime(comando_qury1["vencto"].ToString());

                        DateTime data_emissao = Convert.ToDateTime(comando_qury1["emissao"].ToString());

                        titulo_insert.vencimento = data_vencimento.ToString("yyyy-MM-dd") + "T12:00:00.000Z";
                        titulo_insert.emissao = data_emissao.ToString("yyyy-MM-dd") + "T12:00:00.000Z";
                        titulo_insert.vencimento_original = data_vencimento.ToString("yyyy-MM-dd") + "T12:00:00.000Z";
                        titulo_insert.empresa = idEmpresa_retorno;
                        titulo_insert.saldo = comando_qury1["saldo"].ToString();
                        titulo_insert.valor = comando_qury1["valor"].ToString();
                        titulo_insert.tipo = "CR";
                        titulo_insert.valor_original = comando_qury1["valor"].ToString();
                        titulo_insert.situacao = comando_qury1["situacao"].ToString();
                        titulo_insert.status = comando_qury1["status"].ToString();
                        titulo_insert.parcela = "1";
                        titulo_insert.filial = comando_qury1["filial"].ToString();

                        try
                        {
                            titulo_insert.pedido_codigo = comando_qury1["pedido"].ToString();
                        }
                        catch
                        { }

                        // Same rule as the insert: only a positive integer nota_fiscal is
                        // included.
                        int nota_fiscal;
                        try
                        {
                            nota_fiscal = Convert.ToInt32(comando_qury1["nota_fiscal"].ToString());
                        }
                        catch
                        { nota_fiscal = 0; }

                        if (nota_fiscal > 0)
                        {
                            try
                            {
                                titulo_insert.nota_fiscal = comando_qury1["nota_fiscal"].ToString();
                            }
                            catch
                            { }
                        }

                        try
                        {
                            titulo_insert.numero_bancario = comando_qury1["num_titulo_banco"].ToString();
                        }
                        catch { }
                        try
                        {
                            titulo_insert.observacao = comando_qury1["obs_titulo"].ToString();
                        }
                        catch { }
                        //PASSAR JSON
                        string json_titulo = JsonConvert.SerializeObject(titulo_insert);
                        var httpContent_titulo = new StringContent(json_titulo, Encoding.UTF8, "application/json");
                        using (var client = new HttpClient())
                        {
                            client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                            client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                            // The PATCH is built as a raw HttpRequestMessage and sent with
                            // SendAsync, and Result blocks until the reply arrives.
                            var request = new HttpRequestMessage(new HttpMethod("PATCH"), uri_titulo) { Content = httpContent_titulo };
                            var httpResponse = client.SendAsync(request);
                            // Only a successful PATCH marks the title integrated. Otherwise
                            // integrado_sales stays 'N' or NULL and the next run picks the title
                            // up again.
                            if (httpResponse.Result.IsSuccessStatusCode)
                            {

                                string error = "";


                                try
                                {
                                   error = httpResponse.Result.Content.ReadAsStringAsync().Result;
                                }
                                catch
                                { }


                                //gravar no crec_titulo
                                OracleConnection conexao1 = Classe.ConexaoBanco();
                                // Matches by id_sales and company rather than by titulo, so every
                                // crec_titulo row of this company that carries the same remote id
                                // is flagged.
                                OracleCommand comando1 = Classe.ConexaoComando(" update crec_titulo  set integrado_sales = 'S' " +
                                    " where id_sales = :id_sales and empresa = " + _empresa);
                                comando1.Parameters.AddWithValue("id_sales", (object)idTitulo_retorno ?? DBNull.Value);
                                try
                                {
                                    comando1.Connection = conexao1;
                                    comando1.CommandType = CommandType.Text;
                                    conexao1.Open();
                                    comando1.ExecuteNonQuery();
                                    conexao1.Close();
                                }
                                catch (Exception ex)
                                {
                                    // A database error here shows a message and returns from the
                                    // whole sync, leaving the remaining rows pending for a later
                                    // run.
                                    MessageBox.Show("Erro: " + ex.ToString());
                                    comando1.Dispose();
                                    conexao1.Dispose();
                                    conexao1.Close();
                                    return;
                                }

                                comando1.Dispose();
                                conexao1.Dispose();
                                conexao1.Close();
                            }
                            else
                            {
                                // The failure body is read but not shown, and the row simply
                                // remains pending.
                                string error = "";
                                try
                                {
                                   error = httpResponse.Result.Content.ReadAsStringAsync().Result;
                                }
                                catch
                                { }

                            }
                        }
                    }
                    // Progress uses integer division before the conversion to double. For example,
                    // cont 3 with titulos 8 gives 300 / 8 = 37, which becomes 37.0. When titulos
                    // is 0 the result is 0 instead of a division by zero.
                    cont = cont + 1;
                    double result = titulos > 0 ? ((cont * 100) / titulos) : 0;
                    // Because result is already a whole number, rounding never meets a .5 midpoint
                    // and leaves the value unchanged.
                    int final = Convert.ToInt16(Math.Round(result,0, MidpointRounding.ToEven));

                    
                }
            }
            catch (Exception ex)
            {
                // Any exception from a row, including HTTP, JSON or date-parsing failures, ends
                // the loop here. Rows already processed keep the flags written for them.
                MessageBox.Show("Erro: " + ex.ToString());
                comando.Dispose();
                conexao.Dispose();
                conexao.Close();
            }


            comando.Dispose();
            conexao.Dispose();
            conexao.Close();
        }
         
        /// <summary>
        /// Resolves the remote customer for one row and leaves its id in idCliente_retorno. A
        /// non-empty id_sales from coml_cliente is used as is. Otherwise the customer is searched
        /// for by cpf_cnpj and cnpj_empresa, and if still unknown it is created with a POST and the
        /// new id is saved. A customer whose id was given or found is then patched with the given
        /// fields; a newly created one is not.
        /// </summary>
        private void busca_cliente_cpf_cnpj(string codigo, string cpf_cnpj, string razao_social, string celular, string docto_repres,
            string endereco, string nome_fantasia, string bairro, string numero, string cep, string insc_estadual, string email, string ddd,
            string fone, string complemento,string obs, string pessoa_contato, string idcidade, string ibge, string ativo, string id_sales)
        {

            // idCliente_retorno is not cleared here; the caller clears it for each row, so an
            // empty id_sales leads to the search.
            if (id_sales.Length > 0)
            {
                idCliente_retorno = id_sales;
            }

            if (idCliente_retorno.Length == 0)
            {
                string param;
                // Search constraints: the customer's cpf_cnpj and docto_empresa equal to the
                // company's CNPJ, so only customers registered under this company's document are
                // looked for.
                param = "?constraints=%5B%7B%22key%22%3A%22" + "cpf_cnpj" + "%22%2C%22constraint_type%22%3A%22" + "equals" + "%22%2C%22value%22%3A%22" + cpf_cnpj;
                param = param + "%22%7D%2C%7B%22key%22%3A%22" + "docto_empresa" + "%22%2C%22constraint_type%22%3A%22" + "equals" + "%22%2C%22value%22%3A%22" + cnpj_empresa + "%22%7D%5D";
                string uri_pesquisa_cliente;
                uri_pesquisa_cliente = url_clientes + param;
                var base64EncodedAuthenticationString = Encoding.ASCII.GetBytes(token);
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;
                HttpClient client_pesquisa = new HttpClient();
                client_pesquisa.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                // Blocks on the GET. Any exception propagates to the caller's loop, which holds
                // the catch.
                var response_pesquisa = client_pesquisa.GetAsync(uri_pesquisa_cliente);
                var read_pesquisa = response_pesquisa.Result.Content.ReadAsStringAsync().Result;
                belvebex.Clientes_sales.Rootobject pesquisa_cliente = JsonConvert.DeserializeObject<belvebex.Clientes_sales.Rootobject>(read_pesquisa);
                belvebex.Clientes_sales.Result[] resultados_pesquisa_cliente = pesquisa_cliente.response.results;

                // Each match has its _id stored into coml_cliente.id_sales. With several matches
                // the last one wins; with none, idCliente_retorno stays empty and the POST below
                // runs.
                foreach (belvebex.Clientes_sales.Result resultado in resultados_pesquisa_cliente)
                {
                    idCliente_retorno = resultado._id;

                    OracleConnection conexao = Classe.ConexaoBanco();
                    OracleCommand comando = Classe.ConexaoComando(" update coml_cliente  set id_sales = :id_sales where codigo = :codigo");
                    comando.Parameters.AddWithValue("id_sales", (object)idCliente_retorno ?? DBNull.Value);
                    comando.Parameters.AddWithValue("codigo", codigo);
                    try
                    {
                        comando.Connection = conexao;
                        comando.CommandType = CommandType.Text;
                        conexao.Open();
                        comando.ExecuteNonQuery();
                        conexao.Close();
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show("Erro: " + ex.ToString());
                        comando.Dispose();
                        conexao.Dispose();
                        conexao.Close();
                        // A failed store returns at once, so this customer gets no PATCH in this
                        // row, though idCliente_retorno already holds the found id.
                        return;
                    }

                    comando.Dispose();
                    conexao.Dispose();
                    conexao.Close();
                }
            }

            // Still no id, so the customer is created. State, city, IBGE code and representative
            // come from idEstado_retorno, idCidade_retorno, IBGE_Cidade_retorno and
            // idRepresentante_retorno, which the caller clears for each row.
            if (idCliente_retorno.Length == 0)
            {

                //INSERIR NA SALES
                string uri;
                uri = url_clientes;

                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                belvebex.Clientes_sales.AlteraCliente cli_insert = new belvebex.Clientes_sales.AlteraCliente();
                cli_insert.codigo = codigo;
                cli_insert.cpf_cnpj = cpf_cnpj;
                cli_insert.empresa = idEmpresa_retorno;
                cli_insert.razao_social = razao_social;
                cli_insert.celular = celular;
                cli_insert.estado = idEstado_retorno;
                cli_insert.docto_repres = docto_repres;
                // docto_empresa carries the company's CNPJ, the same value the search above
                // filters on, so a customer created here matches that search on later lookups.
                cli_insert.docto_empresa = cnpj_empresa;
                cli_insert.cidade = idCidade_retorno;
                cli_insert.cidade_ibge = IBGE_Cidade_retorno;
                cli_insert.endereco = endereco;
                cli_insert.nome_fantasia = nome_fantasia;
                cli_insert.bairro = bairro;
                cli_insert.numero = numero;
                cli_insert.cep = cep;
                cli_insert.insc_estadual = insc_estadual;
                cli_insert.email = email;
                cli_insert.ddd = ddd;
                cli_insert.fone = fone;
                cli_insert.complemento = complemento;
                cli_insert.obs = obs;
                cli_insert.representante = idRepresentante_retorno;
                cli_insert.pessoa_contato = pessoa_contato;
                cli_insert.ativo = ativo;

                //PASSAR JSON
                string json = JsonConvert.SerializeObject(cli_insert);
                var httpContent = new StringContent(json, Encoding.UTF8, "application/json");

                Encoding.ASCII.GetBytes(token);


                //INSERE CLIENTE NA SALES
                using (var client = new HttpClient())
                {
                    client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                    client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                    // Posts the new customer and blocks on Result until the reply arrives.
                    var httpResponse = client.PostAsync(uri, httpContent);

                    string error = "";
                    if (httpResponse.Result.IsSuccessStatusCode)
                    {
                        try
                        {
                            error = httpResponse.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch { }
                        
                        // The new id is stored in coml_cliente.id_sales, so later reads of this
                        // customer carry it and skip the search.
                        belvebex.Clientes_sales.retorno retorno_cliente = JsonConvert.DeserializeObject<belvebex.Clientes_sales.retorno>(error);
                        idCliente_retorno = retorno_cliente.id;

                        OracleConnection conexao = Classe.ConexaoBanco();
                        OracleCommand comando = Classe.ConexaoComando(" update coml_cliente  set id_sales = :id_sales where codigo = :codigo");
                        comando.Parameters.AddWithValue("id_sales", (object)idCliente_retorno ?? DBNull.Value);
                        comando.Parameters.AddWithValue("codigo", codigo);
                        try
                        {
                            comando.Connection = conexao;
                            comando.CommandType = CommandType.Text;
                            conexao.Open();
                            comando.ExecuteNonQuery();
                            conexao.Close();
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show("Erro: " + ex.ToString());
                            comando.Dispose();
                            conexao.Dispose();
                            conexao.Close();
                            return;
                        }

                        comando.Dispose();
                        conexao.Dispose();
                        conexao.Close();
                    }
                    else
                    {
                        try
                        {
                            error = httpResponse.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch 
                        { }
                        // A failed POST is reported with the server body. idCliente_retorno stays
                        // empty, so the caller's title goes out with an empty cliente.
                        MessageBox.Show("bcc 1 Erro - " + error);
                        
                    }
                }

                // Returns after any insert attempt, successful or not, so the PATCH below runs
                // only for a customer that already had an id.
                return;
            }

            //ALTERA CLIENTE
            string uri_cliente;
            // The remote id is appended directly to url_clientes to address the record being
            // patched.
            uri_cliente = url_clientes + idCliente_retorno;
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

            // Same field mapping as the insert, including the shared city, state and
            // representative ids.
            belvebex.Clientes_sales.AlteraCliente cli_altera = new belvebex.Clientes_sales.AlteraCliente();
            cli_altera.codigo = codigo;
            cli_altera.cpf_cnpj = cpf_cnpj;
            cli_altera.empresa = idEmpresa_retorno;
            cli_altera.razao_social = razao_social;
            cli_altera.celular = celular;
            cli_altera.estado = idEstado_retorno;
            cli_altera.docto_repres = docto_repres;
            cli_altera.docto_empresa = cnpj_empresa;
            cli_altera.cidade = idCidade_retorno;
            cli_altera.cidade_ibge = IBGE_Cidade_retorno;
            cli_altera.endereco = endereco;
            cli_altera.nome_fantasia = nome_fantasia;
            cli_altera.bairro = bairro;
            cli_altera.numero = numero;
            cli_altera.cep = cep;
            cli_altera.insc_estadual = insc_estadual;
            cli_altera.email = email;
            cli_altera.ddd = ddd;
            cli_altera.fone = fone;
            cli_altera.complemento = complemento;
            cli_altera.obs = obs;
            cli_altera.representante = idRepresentante_retorno;
            cli_altera.pessoa_contato = pessoa_contato;
            cli_altera.ativo = ativo;

            Encoding.ASCII.GetBytes(token);


            //PASSAR JSON
            string json_cliente = JsonConvert.SerializeObject(cli_altera);
            var httpContent_cliente = new StringContent(json_cliente, Encoding.UTF8, "application/json");
            using (var client = new HttpClient())
            {
                client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                var request = new HttpRequestMessage(new HttpMethod("PATCH"), uri_cliente) { Content = httpContent_cliente };
                var httpResponse = client.SendAsync(request);
                string error = "";

                // A successful PATCH body is read and discarded. Nothing is written to Oracle
                // here, because the id was already stored earlier.
                if (httpResponse.Result.IsSuccessStatusCode)
                {
                    try
                    {
                        error = httpResponse.Result.Content.ReadAsStringAsync().Result;
                    }catch
                    { }
                }
                else
                {
                    try
                    {
                        error = httpResponse.Result.Content.ReadAsStringAsync().Result;
                    }catch
                    { }
                    
                    // The failure is reported with the document, the id and the server body, and
                    // the caller then continues with the title.
                    MessageBox.Show("bcc 2 Erro - " + cpf_cnpj + " " + idCliente_retorno + " " + error);
                    
                }
            }
        }
    }
}
