/*
 * Imports clients and open orders (comandas) from a REST service into the Oracle sales tables,
 * then sends changes back. Every call sends the form's token as a Bearer header and builds its
 * query string from percent-encoded constraint fragments. buscar_comandas drives the flow: it
 * fetches open comandas for a CNPJ, stores each in form fields such as pedido_comanda and
 * p_situacao, writes the order header, and pushes locally deleted items to the service. It then
 * loads sent but unprinted items, writing each through GravarPedidoItens, which reads the p_
 * fields that must be set first. Last, it patches the comanda status, prints, and patches the
 * status again.
 */
#region

using System;
using System.Data;
using System.Data.OracleClient;
using System.IO.Ports;
using System.Net;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Text;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using ClasseBelvebex;
using Newtonsoft.Json;
using Altera_Status = belvebex.comanda_sales.Altera_Status;

#endregion

namespace Belvebex
{
    public partial class FormSales : Form
    {
        /// <summary>
        /// Fetches the service clients whose _id equals id and inserts each one into
        /// sist_correntista and then coml_cliente under a new local code. The code of the last
        /// client inserted into sist_correntista is left in v_cod_cliente.
        /// </summary>
        private void busca_cliente_inserir_belvebex (string cnpj, string id, string razao_social)
        {
            //Monta Comando Rest
            var url_get = "?constraints=%5B%7B%22key%22%3A%22";
            var sdrop01 = "";
            //---------------------- 
            var sdrop02 = "%22%2C%22constraint_type%22%3A%22";
            var srazaosocial = "";
            //---------------------- 
            var sdrop03 = "%22%2C%22value%22%3A%22";
            var sdrop04 = "";
            //---------------------- 
            var sdrop11 = "%22%7D%5D";
            //FINAL url-------------
            //---------------------- 
            sdrop01 = "_id";
            srazaosocial = "equals";
            // The three values become one constraint (key _id, type equals, value id). The encoded
            // fragments around them wrap the constraint as a JSON list inside the constraints
            // query parameter.
            sdrop04 = id;
            //---------------------- 
            url_get = url_get + sdrop01 + sdrop02 + srazaosocial + sdrop03 + sdrop04 + sdrop11;


            var url = ""+ url_clientes + url_get + "";

            //INFORMANDO A AUTENTICAÇÃO
            var encode = Encoding.ASCII.GetBytes(token);
            // SecurityProtocol is a static, process-wide setting, so this also affects every later
            // connection the application opens.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

            //Busca Cliente 
            HttpClient client = new HttpClient();

            client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

            // Result makes the call wait synchronously, so the form's thread blocks until the
            // response body has been read.
            var message = client.GetAsync(url);


            var response = message.Result.Content.ReadAsStringAsync().Result;
           

            var des = JsonConvert.DeserializeObject<belvebex.Clientes_sales.Rootobject>(response);
            // Each entry in results is a client record; an empty list inserts nothing and leaves
            // v_cod_cliente unchanged.
            var rs = des.response.results;

            foreach (var r in rs)
            {

                // The new code is the current highest codigo plus one, returned as text so it can
                // be bound directly as a parameter.
                var codigo_cliente = Classe.DBRetornaValor(" select to_char(max(codigo) + 1)  from sist_correntista ");
                var v_cidade_ibge = r.cidade_ibge;
                // The IBGE city number from the service is mapped to the local sist_cidade code;
                // quotes are doubled so a quote in the value cannot end the SQL literal.
                var v_cidade_codigo = Classe.DBRetornaValor(" select to_char(codigo)   from sist_cidade where ibge = '" + (v_cidade_ibge ?? "").Replace("'", "''") + "'");
                if (v_cidade_codigo.Length <= 0)
                {
                    // When no city matches the IBGE number, a fixed local city code is used so the
                    // insert still has a value.
                    v_cidade_codigo = "4213"; 
                }
                     
                
                var v_numero = "0";
                try
                {
                    // If numero is null, ToString throws and the catch keeps "0"; an empty string
                    // is turned into "0" by the check that follows.
                    v_numero = r.numero.ToString();
                }
                catch
                {
                    // ignored
                }
                if (v_numero.Length <= 0)
                {
                    v_numero = "0";
                }
                var v_fone = "0";
                try
                {
                    // As with numero, a null phone or mobile number falls back to "0", but an
                    // empty string is kept as it is.
                    v_fone = r.fone.ToString();
                }
                catch
                {
                    // ignored
                }
                var v_celular = "0";
                try
                {
                    v_celular = r.celular.ToString();
                }
                catch
                {
                    // ignored
                }
                // The values are bound as named parameters, and data_cadastro is filled by the
                // database with sysdate.
                string comando = "Insert into sist_correntista"
                                    + "(codigo, nome, cpf_cnpj, endereco,"
                                    + "bairro, cidade, cep, numero,"
                                    + "nome_fantasia, fone, celular, e_mail,data_cadastro)"
                                    + " VALUES ("
                                    + ":codigo, :nome, :cpf_cnpj, :endereco, :bairro, :cidade, :cep, :numero, "
                                    + ":nome_fantasia, :fone, :celular, :e_mail, sysdate)";

                // A new connection is opened for each insert and is closed again right after it
                // runs.
                OracleConnection connection = Classe.ConexaoBanco();

                OracleCommand scomando = Classe.ConexaoComando(comando);
                scomando.Parameters.AddWithValue("codigo", codigo_cliente ?? "");
                scomando.Parameters.AddWithValue("nome", r.razao_social ?? "");
                scomando.Parameters.AddWithValue("cpf_cnpj", r.cpf_cnpj ?? "");
                scomando.Parameters.AddWithValue("endereco", r.endereco ?? "");
                scomando.Parameters.AddWithValue("bairro", r.bairro ?? "");
                scomando.Parameters.AddWithValue("cidade", v_cidade_codigo ?? "");
                scomando.Parameters.AddWithValue("cep", r.cep ?? "");
                scomando.Parameters.AddWithValue("numero", v_numero ?? "");
                scomando.Parameters.AddWithValue("nome_fantasia", r.nome_fantasia ?? "");
                scomando.Parameters.AddWithValue("fone", v_fone ?? "");
                scomando.Parameters.AddWithValue("celular", v_celular ?? "");
                scomando.Parameters.AddWithValue("e_mail", r.email ?? "");
                try
                {
                    scomando.Connection = connection;
                    scomando.CommandType = CommandType.Text;
                    connection.Open();
                    scomando.ExecuteNonQuery();
                    connection.Close();
                }
                catch (Exception ex)
                {
                    // A failed insert shows the error and skips the coml_cliente insert for this
                    // result.
                    MessageBox.Show("Erro: 1" + ex);
                    scomando.Dispose();
                    connection.Dispose();
                    connection.Close();
                    continue;
                }
                scomando.Dispose();
                connection.Dispose();
                connection.Close();




                // repres is written as the fixed literal 1. The billing address fields repeat the
                // main address, city and number chosen above.
                string comando1 = "Insert into coml_cliente"
                                        + "(codigo, ende_cob, bairro_cob, cidade_cob, cep_cob, numero_cob,"
                                        + "repres, email_nfe)"
                                        + " VALUES ("
                                        + ":codigo, :ende_cob, :bairro_cob, :cidade_cob, :cep_cob, :numero_cob, "
                                        + "1" + ", :email_nfe)";

                OracleConnection connection1 = Classe.ConexaoBanco();

                OracleCommand scomando1 = Classe.ConexaoComando(comando1);
                // The same codigo_cliente links this row to the sist_correntista row inserted just
                // before.
                scomando1.Parameters.AddWithValue("codigo", codigo_cliente ?? "");
                scomando1.Parameters.AddWithValue("ende_cob", r.endereco ?? "");
                scomando1.Parameters.AddWithValue("bairro_cob", r.bairro ?? "");
                scomando1.Parameters.AddWithValue("cidade_cob", v_cidade_codigo ?? "");
                scomando1.Parameters.AddWithValue("cep_cob", r.cep ?? "");
                scomando1.Parameters.AddWithValue("numero_cob", v_numero ?? "");
                scomando1.Parameters.AddWithValue("email_nfe", r.email ?? "");
                try
                {
                    scomando1.Connection = connection1;
                    scomando1.CommandType = CommandType.Text;
                    connection1.Open();
                    scomando1.ExecuteNonQuery();
                    connection1.Close();
                }
                catch (Exception ex)
                {
                    // If this insert fails, only a message is shown, and the loop still records
                    // codigo_cliente as the current client.
                    MessageBox.Show("Erro: 1" + ex);
                    scomando1.Dispose();
                    connection1.Dispose();
                    connection1.Close();
                }
                scomando1.Dispose();
                connection1.Dispose();
                connection1.Close();

                // v_cod_cliente is a form field, so after the loop it holds the code of the last
                // client imported.
                v_cod_cliente = codigo_cliente;
            }
        }

        /// <summary>
        /// Processes every open comanda (status 0) of the company with the given CNPJ. For each one
        /// it writes the local order and sends pending item deletions. It then imports new items,
        /// marks the comanda with status 0 and prints. Last, it writes the local order situation
        /// back to the service.
        /// </summary>
        public void buscar_comandas(string cnpj)
        {
            //Monta Comando Rest
            var url_get = "?constraints=%5B%7B%22key%22%3A%22";
            var sdrop01 = "";
            //---------------------- 
            var sdrop02 = "%22%2C%22constraint_type%22%3A%22";
            var sstatus = "";
            //---------------------- 
            var sdrop03 = "%22%2C%22value%22%3A%22";
            var sdrop04 = "";
            //---------------------- 
            var sdrop05 = "%22%7D%2C%7B%22key%22%3A%22";
            var sdrop06 = "";
            //---------------------- 
            var sdrop07 = "%22%2C%22constraint_type%22%3A%22";
            var sdrop08 = "";
            //---------------------- 
            var sdrop09 = "%22%2C%22value%22%3A%22";
            var sdrop10 = "";
            //---------------------- 
            var sdrop11 = "%22%7D%5D";
            //FINAL url-------------
            //---------------------- 
            sdrop01 = "docto_empresa";
            sstatus = "equals";
            sdrop04 = cnpj;
            sdrop06 = "status";
            sdrop08 = "equals";
            // Two constraints are combined: docto_empresa equals cnpj and status equals "0". The
            // sdrop05 fragment closes the first constraint and opens the second.
            sdrop10 = "0";
            //---------------------- 
            url_get = url_get + sdrop01 + sdrop02 + sstatus + sdrop03 + sdrop04 + sdrop05 + sdrop06 + sdrop07 + sdrop08 + sdrop09 + sdrop10 + sdrop11;

            //---------------------- 


            //Url quando deve pegar as comandas em aberto
            var url = ""+ url_comandas + url_get + "";

            //INFORMANDO A AUTENTICAÇÃO
            var encode = Encoding.ASCII.GetBytes(token);
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

            var client = new HttpClient();

            client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

            var message = client.GetAsync(url);

            var response = message.Result.Content.ReadAsStringAsync().Result;

            var des = JsonConvert.DeserializeObject<belvebex.comanda_sales.Rootobject>(response);
            // results holds one entry per open comanda, and each pass below handles one whole
            // comanda.
            var rs = des.response.results;

            foreach (var r in rs)
            {
                
                // pedido_comanda is the local order number used by GravarCabecalhoPedido,
                // GravarPedidoItens and the queries below. codigo_mesa keeps the comanda's table
                // number.
                pedido_comanda = r.codigo;
                
                codigo_mesa = r.comanda;

                //problema quando tem apenas um código
                try
                {
                    // A null code makes Length throw, and the catch turns it into "". A single
                    // space is also cleared below, so both cases use an empty order number.
                    if (pedido_comanda.Length == 0)
                    {
                        pedido_comanda = "";
                    }
                }
                catch
                {
                    pedido_comanda = "";
                }

                if (pedido_comanda == " ")
                {
                    pedido_comanda = "";
                }

                p_situacao = 0;
                // The current situacao of the local order is read. A missing row or a non-numeric
                // value fails the conversion, so p_situacao stays 0.
                var v_situacao = Classe.DBRetornaValor(" select to_char(situacao)  from coml_pedido  where empresa = " + _empresa + " and   filial =  " + _filial + " and   pedido = '" + pedido_comanda.Replace("'", "''") + "'");
                try
                {
                    p_situacao = Convert.ToInt32(v_situacao);
                }
                catch
                {
                    p_situacao = 0;
                }

                // The header is written after p_situacao and pedido_comanda are set for this
                // comanda and before any item is written.
                GravarCabecalhoPedido();

                // Items deleted locally are kept in coml_pedido_itens_excluido with their service
                // id, and each one is sent as a DELETE to the service.
                var comando0 = "select id_sales" +
                            "                                      from coml_pedido_itens_excluido where empresa = " + _empresa + " and   filial =  " + _filial + " and   pedido = :pedido";
                
                OracleConnection connection0 = Classe.ConexaoBanco();
                OracleCommand scomando0 = Classe.ConexaoComando(comando0);
                scomando0.Connection = connection0;
                scomando0.CommandType = CommandType.Text;
                scomando0.Parameters.AddWithValue("pedido", pedido_comanda);
                try
                {
                    connection0.Open();
                    OracleDataReader reader0 = Classe.DBReader();
                    reader0 = scomando0.ExecuteReader();
                    
                    while (reader0.Read())
                    {
                              

                        // The item's id_sales is appended to the items URL, so the DELETE targets
                        // that one service item.
                        var url0 = ""+ url_comandas_itens + reader0["id_sales"].ToString()+"";

                        using (var client0 = new HttpClient())
                        {
                            client0.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                            client0.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                            // A deleted item leaves coml_pedido_itens_excluido, so it is sent only once.
                            var message0 = client0.DeleteAsync(url0);

                            if (message0.Result.IsSuccessStatusCode)
                            {
                                try
                                {
                                    var resultadoPost1 = message0.Result.Content.ReadAsStringAsync().Result;
                                }
                                catch
                                {
                                    // ignored
                                }
                                // The local row is removed only after the service accepts the
                                // delete; this is keyed by id_sales.
                                Executa("delete from coml_pedido_itens_excluido where id_sales = :id_sales", "id_sales", reader0["id_sales"].ToString());
                            }
                            else
                            {
                                var resultadoPost1 = "";
                                try { resultadoPost1 = message0.Result.Content.ReadAsStringAsync().Result; }
                                catch
                                {
                                    // ignored
                                }
                                // On failure the row is kept, so the same DELETE is tried again
                                // the next time comandas are fetched.
                                MessageBox.Show("BC 1 Erro - " + resultadoPost1);
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                    // An error while reading or deleting stops the remaining deletions for this
                    // comanda, but the import of its items goes on.
                    MessageBox.Show("Erro: " + ex);
                    scomando0.Dispose();
                    connection0.Dispose();
                    connection0.Close();
                }
                scomando0.Dispose();
                connection0.Dispose();
                connection0.Close();

                //Monta Comando Rest
                url_get = "?constraints=%5B%7B%22key%22%3A%22";
                sdrop01 = "";
                //---------------------- 
                sdrop02 = "%22%2C%22constraint_type%22%3A%22";
                string scomanda = "";
                //---------------------- 
                sdrop03 = "%22%2C%22value%22%3A%22";
                sdrop04 = "";
                //---------------------- 
                sdrop05 = "%22%7D%2C%7B%22key%22%3A%22";
                string senviado = "";
                //---------------------- 
                sdrop07 = "%22%2C%22constraint_type%22%3A%22";
                string simpresso = "";
                //---------------------- 
                sdrop09 = "%22%2C%22value%22%3A%22";
                string simpresso_v = "";
                //---------------------- 
                var sdrop12 = "%22%7D%2C%7B%22key%22%3A%22";
                //---------------------- 
                string genviado = "";
                //---------------------- 
                string envia_v = "";
                //---------------------- 
                var sdrop17 = "%22%7D%5D";
                //FINAL url-------------
                //---------------------- 
                sdrop01 = "comanda";
                scomanda = "equals";
                // The service's _id of the comanda filters the items; the local order number is
                // not used here.
                sdrop04 = r._id;
                senviado = "enviado";
                genviado = "equals";
                envia_v = "S";
                simpresso = "impresso";
                sstatus = "equals";
                simpresso_v = "N";
                //---------------------- 
                url_get = "?constraints=%5B%7B%22key%22%3A%22" + sdrop01 + sdrop02 + scomanda + sdrop03 + sdrop04 + sdrop05 + senviado + sdrop07 + genviado + sdrop09 + envia_v + sdrop12 + simpresso + sdrop07 + sstatus + sdrop09 + simpresso_v + sdrop17;

                //---------------------- 

                var url2 = ""+ url_comandas_itens + url_get + "";

                //INFORMANDO A AUTENTICAÇÃO
                encode = Encoding.ASCII.GetBytes(token);
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                var client2 = new HttpClient();

                client2.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                var message2 = client2.GetAsync(url2);

                var response2 = message2.Result.Content.ReadAsStringAsync().Result;

                var des2 = JsonConvert.DeserializeObject<belvebex.comanda_item_sales.Rootobject>(response2);
                var rs_itens = des2.response.results;
                // The p_ fields are cleared before the loop so that GravarPedidoItens never sees
                // values left over from an earlier comanda.
                p_qtde = 0;
                p_preco_unitario = 0;
                p_valor_item = 0;
                p_valor_adicionais = 0;
                p_produto = "";
                p_descricao = "";
                p_observacao = "";
                p_sequencia_item = 0;
                p_id_item = "";

                foreach (var r_item in rs_itens)
                {

                    p_qtde = r_item.quantidade;
                    p_valor_adicionais = r_item.valor_adicionais;
                    // The add-ons total is spread over the quantity, rounded to two decimals and
                    // added to the unit price. For example, with quantity 3, add-ons 1 and unit
                    // price 10, 1/3 rounds to 0.33, giving 10.33.
                    p_preco_unitario = r_item.valor_unitario + Math.Round((p_valor_adicionais / p_qtde), 2, MidpointRounding.ToEven);
                    // valor_item is taken as given by the service and is not recomputed from the
                    // adjusted unit price.
                    p_valor_item = r_item.valor_total;
                    p_produto = r_item.produto_codigo;
                    p_descricao = r_item.descricao;
                    p_observacao = r_item.observacao;
                    p_sequencia_item = r_item.sequencia;
                    p_id_item = r_item._id;


                    // GravarPedidoItens reads these p_ fields and pedido_comanda, so all of them
                    // must be set before the call.
                    GravarPedidoItens();

                    // The fields are cleared after each item so that a value missing from the next
                    // item cannot carry over.
                    p_qtde = 0;
                    p_preco_unitario = 0;
                    p_valor_adicionais = 0;
                    p_valor_item = 0;
                    p_produto = "";
                    p_descricao = "";
                    p_observacao = "";
                    p_sequencia_item = 0;
                    p_id_item = "";
                }






                //-----------------------------------------------------------
                string SmartAPIURL = url_comandas + r._id;
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                Altera_Status consumoAtualizado = new Altera_Status();
                consumoAtualizado.codigo = pedido_comanda;
                // Status 0 is sent before printing. The second PATCH below replaces it with the
                // local situacao once printing is done.
                consumoAtualizado.status = 0;
                var jsonRaw = JsonConvert.SerializeObject(consumoAtualizado);
                var postData = new StringContent(jsonRaw, Encoding.UTF8, "application/json");
                using (var client1 = new HttpClient())
                {

                    client1.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                    client1.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                    var method = new HttpMethod("PATCH");
                    var request = new HttpRequestMessage(method, SmartAPIURL)
                    {
                        Content = postData
                    };
                    var message1 = client1.SendAsync(request);

                    var resultadoPost = "";
                    if (message1.Result.IsSuccessStatusCode)
                    {
                        try
                        {
                            resultadoPost = message1.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                            // ignored
                        }
                    }
                    else
                    {
                        try { resultadoPost = message1.Result.Content.ReadAsStringAsync().Result; }
                        catch
                        {
                            // ignored
                        }
                        // A failed PATCH only shows the response body, and printing and the second
                        // update still run.
                        MessageBox.Show("bc 2 Erro - " + resultadoPost);
                    }
                }



                //IMPRESSÃO


                imprimebalcao();

                // Both print routines run after the items of this comanda have been written and
                // before its final status update.
                imprimecozinha();
               



                SmartAPIURL = url_comandas + r._id;
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                consumoAtualizado.codigo = pedido_comanda;
                // p_situacao comes from coml_pedido as read earlier in this pass, so a missing or
                // non-numeric situacao sends 0 again.
                consumoAtualizado.status = p_situacao;
                jsonRaw = JsonConvert.SerializeObject(consumoAtualizado);
                postData = new StringContent(jsonRaw, Encoding.UTF8, "application/json");
                using (var client3 = new HttpClient())
                {

                    client3.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                    client3.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                    var method = new HttpMethod("PATCH");
                    var request = new HttpRequestMessage(method, SmartAPIURL)
                    {
                        Content = postData
                    };
                    var message3 = client3.SendAsync(request);

                    var resultadoPost3 = "";
                    if (message3.Result.IsSuccessStatusCode)
                    {
                        try
                        {
                            resultadoPost3 = message3.Result.Content.ReadAsStringAsync().Result;
                        }
                        catch
                        {
                            // ignored
                        }
                    }
                    else
                    {
                        try { resultadoPost3 = message3.Result.Content.ReadAsStringAsync().Result; }
                        catch
                        {
                            // ignored
                        }
                        MessageBox.Show("bc 3 Erro - " + resultadoPost3);
                    }
                }
                //-----------------------------------------------------------
            }
        }


        /// <summary>
        /// Writes the current item from the p_ fields through pkgBelvebex.Belvebex_pedido_itens. It
        /// then stores the service item id on the row and recomputes the order totals. lerro uses
        /// "S" for error and "N" for success.
        /// </summary>
        private void GravarPedidoItens()
        {
            // lerro starts as "S" and becomes "N" only once the transaction has begun, so any
            // failure before that point leaves nothing to commit.
            string lerro = "S";
            string p_controle_pv_itens = "";
            double p_perc_desconto = 0;
            double p_perc_icms = 0;
            double v_perc_ipi = 0;
            double p_valor_custo = 0;

            
            OracleConnection
           connection = Classe.ConexaoBanco();
            connection.Open();
            try
            {
                // The stored procedure runs on this method's own connection, inside the
                // transaction started just below.
                OracleCommand oraclecommand = Classe.ConexaoComando("pkgBelvebex.Belvebex_pedido_itens");
                oraclecommand.Connection = connection;
                oraclecommand.CommandType = CommandType.StoredProcedure;
                
                
                OracleTransaction oracleTransaction = connection.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                oraclecommand.Connection = connection;
                oraclecommand.CommandType = CommandType.StoredProcedure;
                oraclecommand.Transaction = oracleTransaction;


                lerro = "N";
                string comando1;
                string comando2;
                
                try
                {
                    p_controle_pv_itens = "I";
                    p_perc_desconto = 0;
                    p_perc_icms = 0;
                    // The form's p_perc_ipi is passed only when it is positive; otherwise the IPI
                    // percentage sent is 0.
                    if (p_perc_ipi > 0)
                    {
                        v_perc_ipi = p_perc_ipi;
                    }
                    p_valor_custo = 0;

                    // p_valor_origem equals the unit price after the add-ons share has been added
                    // in buscar_comandas.
                    var p_valor_origem = p_preco_unitario;


                    oraclecommand.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                    oraclecommand.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                    // The order number from pedido_comanda and the service's sequence number
                    // identify the item row.
                    oraclecommand.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = pedido_comanda;
                    oraclecommand.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = p_produto;
                    oraclecommand.Parameters.Add("p_seq_receb", OracleType.Number, 20).Value = p_sequencia_item;
                    // The description is cut to at most 99 characters. For example, 150 characters
                    // become 99, while 40 stay 40. A null description throws here and is handled
                    // by the catch below.
                    oraclecommand.Parameters.Add("p_descricao", OracleType.VarChar, 200).Value = p_descricao.Substring(0, Math.Min(p_descricao.Length, 99));
                    oraclecommand.Parameters.Add("p_unidade", OracleType.VarChar, 20).Value = "UN";
                    oraclecommand.Parameters.Add("p_qtde", OracleType.Number, 20).Value = p_qtde;
                    oraclecommand.Parameters.Add("p_preco_unitario", OracleType.Number, 20).Value = p_preco_unitario;
                    oraclecommand.Parameters.Add("p_valor_item", OracleType.Number, 20).Value = p_valor_item;
                    oraclecommand.Parameters.Add("p_perc_desconto", OracleType.Number, 7).Value = p_perc_desconto;
                    oraclecommand.Parameters.Add("p_perc_icms", OracleType.Number, 20).Value = p_perc_icms;
                    oraclecommand.Parameters.Add("p_perc_ipi", OracleType.Number, 20).Value = v_perc_ipi;
                    // The login is always sent as the fixed number 25, and the item is always
                    // flagged as not excluded.
                    oraclecommand.Parameters.Add("p_login", OracleType.Number, 10).Value = 25;
                    oraclecommand.Parameters.Add("p_excluido", OracleType.VarChar, 1).Value = 'N';
                    oraclecommand.Parameters.Add("p_valor_custo", OracleType.Number, 10).Value = p_valor_custo;
                    // p_seq_retorno is the procedure's only output parameter. Its value is read as
                    // text after the procedure runs.
                    oraclecommand.Parameters.Add("p_seq_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output;
                    oraclecommand.Parameters.Add("p_controle", OracleType.VarChar, 1).Value = p_controle_pv_itens;
                    oraclecommand.Parameters.Add("p_valor_origem", OracleType.Number, 15).Value = p_valor_origem;
                    oraclecommand.Parameters.Add("p_obs", OracleType.VarChar, 4000).Value = p_observacao;

                    oraclecommand.ExecuteNonQuery();
                    var v_seq_retorno = oraclecommand.Parameters["p_seq_retorno"].Value.ToString();
                }
                catch (Exception ex1)
                {
                    lerro = "S";
                    // The message names the order and product so the failing item can be found;
                    // lerro "S" rolls the insert back.
                    MessageBox.Show("Pedido: " + pedido_comanda + " Produto: " + p_produto + " Erro: " + ex1);
                }

                // Parameters are cleared before the command is disposed, so they are not kept on
                // the command.
                oraclecommand.Parameters.Clear();
                if (lerro == "N")
                {
                    oracleTransaction.Commit();
                    oraclecommand.Dispose();
                }
                else
                {

                    oracleTransaction.Rollback();
                    oraclecommand.Dispose();
                }

                // The service item id is stored on the local row matched by company, branch, order
                // and sequence. This is what later lets a deletion be sent for that item.
                comando1 = " update coml_pedido_itens a" +
                            "  set a.id_sales = '" + (p_id_item ?? "").Replace("'", "''") + "'" +
                            "  where a.empresa = " + _empresa +
                            "  and   a.filial =  " + _filial +
                            "  and   a.pedido = '" + (pedido_comanda ?? "").Replace("'", "''") + "'" +
                            "  and  a.sequencia = " + p_sequencia_item;

                if (!Classe.DBdml(comando1))
                {
                    MessageBox.Show(Classe.DBErro, "ERRO: ",
                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                    lerro = "S";
                }

                // Both valor_itens and valor are recomputed as the sum of valor_item over all rows
                // of the order, so the header always matches its items after each insert.
                comando2 = " update coml_pedido a" +
                            "  set a.valor_itens = (select sum(b.valor_item)" +
                            "  from coml_pedido_itens b" +
                            "  where b.empresa = a.empresa" +
                            "  and b.filial = a.filial" +
                            "  and b.pedido = a.pedido)," +
                            "  a.valor       = (select sum(b.valor_item)" +
                            "  from coml_pedido_itens b" +
                            "  where b.empresa = a.empresa" +
                            "  and b.filial = a.filial" +
                            "  and b.pedido = a.pedido)" +
                            "  where a.empresa = " + _empresa +
                            "  and   a.filial =  " + _filial +
                            "  and   a.pedido = '" + (pedido_comanda ?? "").Replace("'", "''") + "'";

                // Classe.DBdml returns false on failure, and Classe.DBErro holds the text that is
                // shown.
                if (!Classe.DBdml(comando2))
                {
                    MessageBox.Show(Classe.DBErro, "ERRO: ",
                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                    lerro = "S";
                }

                if (lerro == "N")
                {
                    oracleTransaction.Commit();
                    oraclecommand.Dispose();
                }
                else
                {

                    oracleTransaction.Rollback();
                    oraclecommand.Dispose();
                }
            }
            catch
            {

            }
            // The connection is disposed whether or not the steps above succeeded, because the
            // outer catch swallows every exception.
            connection.Dispose();
            connection.Close();
        }
    }
}
