/*
 * Pushes pending service orders from the Oracle database to a remote REST API, with their material
 * and service items, after first replaying item deletions queued in coml_chamada_apaga_item. A
 * single method drives everything: it resolves the company id, sends a DELETE for each queued id,
 * then walks the orders of the current empresa and filial flagged integrado_sales = 'N'. For each
 * order it resolves lookup ids, creates the order by POST or updates it by PATCH, then creates or
 * patches each material and service item. After helpers such as busca_empresa, busc_chamadas and
 * envia_produtos are called, shared *_retorno fields are read, and an empty field is treated as no
 * result.
 */
using C1.Win.C1Command;
using System;
using System.IO;
using System.IO.Compression;
using System.Data;
using System.Data.OracleClient;
using System.Net;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using Newtonsoft.Json;
using ClasseBelvebex;

namespace Belvebex
{
    public partial class FormSales : Form
    {
        /// <summary>
        /// Envia chamadas
        /// A P I  S A L E S 
        /// </summary>
        public void envia_ordens_servicos()
        {

            // Clearing the field first is what lets the check below detect a failed lookup. A
            // value left from an earlier run would otherwise pass the check even if busca_empresa
            // left the field untouched.
            idEmpresa_retorno = string.Empty;
            busca_empresa(cnpj_empresa);

            // With no company id the method stops before touching any queue or order, so nothing
            // is deleted, sent or flagged and the user only sees the message box. Every order and
            // item body below carries idEmpresa_retorno as empresa, so it must be resolved before
            // any of them is built.
            if (idEmpresa_retorno.Length == 0)
            {
                MessageBox.Show("Empresa não encontrada no Sales", "IdEmpresa - busca_titulos_receber_abertos_gerencial", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // apagando itens das OS
            //  A P I  S A L E S  

            string sql_apaga_itens = "select id_sales from coml_chamada_apaga_item";
            // Each row of coml_chamada_apaga_item holds the remote id of an item to remove. The
            // query has no empresa or filial filter, so the queue is drained for all of them in
            // one pass.
            OracleConnection myConn_apaga_itens;
            OracleCommand oraCmd_apaga_itens;
            myConn_apaga_itens = Classe.ConexaoBanco();
            oraCmd_apaga_itens = Classe.ConexaoComando(sql_apaga_itens);
            oraCmd_apaga_itens.Connection = myConn_apaga_itens;
            oraCmd_apaga_itens.CommandType = CommandType.Text;

            try
            {
                // The reader stays open while each row is handled. Every row opens its own second
                // connection for the local delete, so two connections are in use at once per
                // queued id.
                myConn_apaga_itens.Open();
                OracleDataReader oraDbReader_apaga_itens;
                oraDbReader_apaga_itens = Classe.DBReader();
                oraDbReader_apaga_itens = oraCmd_apaga_itens.ExecuteReader();
                while (oraDbReader_apaga_itens.Read())
                {

                    // The request targets url_pedido_itens followed directly by this id, with no
                    // separator added here. The id text is taken as read from the column.
                    string IDS_delete = oraDbReader_apaga_itens["id_sales"].ToString();

                    //apagando itens

                    var url_apaga_itens = url_pedido_itens + IDS_delete;

                    // A new HttpClient is created for each queued id and disposed at the end of
                    // the using block. ServicePointManager.SecurityProtocol is process-wide, so
                    // enabling TLS 1.0, 1.1 and 1.2 here also applies to every later request in
                    // the process.
                    using (var client = new HttpClient())
                    {

                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;
                        client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                        client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                        // DeleteAsync only starts the request. Reading Result below blocks the
                        // calling thread until the reply arrives, and a transport failure surfaces
                        // there as an AggregateException caught by the outer catch, which ends the
                        // walk over the queue.
                        var response = client.DeleteAsync(url_apaga_itens);


                        string output_deleta = "";
                        // Both branches remove the local queue row: after a successful remote
                        // delete, and after logging the body of a rejected one. A rejected delete
                        // is therefore not retried on a later run, and the log line is the only
                        // trace of it.
                        if (response.Result.IsSuccessStatusCode)
                        {

                            try
                            {

                                output_deleta = response.Result.Content.ReadAsStringAsync().Result;



                            }
                            catch
                            {

                            }

                            // The local delete binds :id_sales and runs on its own connection. The
                            // open reader keeps its own read-consistent view of the table, so
                            // deleting rows it has not reached yet does not change what it
                            // returns.
                            OracleConnection myConn_apaga_itens_sales;
                            OracleCommand oraCmd_apaga_itens_sales;

                            myConn_apaga_itens_sales = Classe.ConexaoBanco();

                            oraCmd_apaga_itens_sales = Classe.ConexaoComando(" delete from coml_chamada_apaga_item " +
                                                                            " where id_sales = :id_sales");
                            oraCmd_apaga_itens_sales.Parameters.AddWithValue("id_sales", IDS_delete);

                            try
                            {
                                oraCmd_apaga_itens_sales.Connection = myConn_apaga_itens_sales;
                                oraCmd_apaga_itens_sales.CommandType = CommandType.Text;
                                myConn_apaga_itens_sales.Open();
                                oraCmd_apaga_itens_sales.ExecuteNonQuery();

                                myConn_apaga_itens_sales.Close();

                            }
                            catch (Exception ex)
                            {
                                // A StreamWriter built from a path alone overwrites the file, so
                                // the log holds only the message from the most recent write
                                // anywhere in this method. If the log's directory is missing the
                                // constructor throws, and the exception propagates to the outer
                                // catch.
                                StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                                escreverArquivo.WriteLine("apaga_itens 1 Erro: " + ex);
                                escreverArquivo.Close();

                                oraCmd_apaga_itens_sales.Dispose();
                                myConn_apaga_itens_sales.Dispose();
                                myConn_apaga_itens_sales.Close();
                            }

                            oraCmd_apaga_itens_sales.Dispose();
                            myConn_apaga_itens_sales.Dispose();
                            myConn_apaga_itens_sales.Close();

                        }
                        else
                        {


                            try
                            {

                                // On a rejected delete the body may hold the API's error text. If
                                // reading it fails, the log line ends with an empty message.
                                output_deleta = response.Result.Content.ReadAsStringAsync().Result;

                            }
                            catch
                            {

                            }

                            // The tag 'apaga_itens 2' is also used by the outer catch. Only the
                            // text after it tells the two apart: a response body here, an
                            // exception dump there.
                            StreamWriter escreverArquivo_deleta = new StreamWriter("C:\\Belvebex\\Sales.log");
                            escreverArquivo_deleta.WriteLine("apaga_itens 2 Erro: " + output_deleta);
                            escreverArquivo_deleta.Close();

                            OracleConnection myConn_apaga_itens_sales1;
                            OracleCommand oraCmd_apaga_itens_sales1;

                            // This delete mirrors the success branch, with its own connection and
                            // its own tag 'apaga_itens 3' for database failures.
                            myConn_apaga_itens_sales1 = Classe.ConexaoBanco();

                            oraCmd_apaga_itens_sales1 = Classe.ConexaoComando(" delete from coml_chamada_apaga_item " +
                                                                            " where id_sales = :id_sales");
                            oraCmd_apaga_itens_sales1.Parameters.AddWithValue("id_sales", IDS_delete);

                            try
                            {
                                oraCmd_apaga_itens_sales1.Connection = myConn_apaga_itens_sales1;
                                oraCmd_apaga_itens_sales1.CommandType = CommandType.Text;
                                myConn_apaga_itens_sales1.Open();
                                oraCmd_apaga_itens_sales1.ExecuteNonQuery();

                                myConn_apaga_itens_sales1.Close();

                            }
                            catch (Exception ex)
                            {
                                StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                                escreverArquivo.WriteLine("apaga_itens 3 Erro: " + ex);
                                escreverArquivo.Close();

                                oraCmd_apaga_itens_sales1.Dispose();
                                myConn_apaga_itens_sales1.Dispose();
                                myConn_apaga_itens_sales1.Close();
                            }

                            oraCmd_apaga_itens_sales1.Dispose();
                            myConn_apaga_itens_sales1.Dispose();
                            myConn_apaga_itens_sales1.Close();

                        }
                    }


                }
            }
            catch (Exception ex)
            {
                // Reached when opening or reading the queue fails, or when any request in the loop
                // throws. The loop ends there, and the ids not reached keep their queue rows for a
                // later run because they were not deleted.
                StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                escreverArquivo.WriteLine("apaga_itens 2 Erro: " + ex);
                escreverArquivo.Close();

                oraCmd_apaga_itens.Dispose();
                myConn_apaga_itens.Dispose();
                myConn_apaga_itens.Close();
            }

            // Cleanup runs on both paths and the method then goes on to the order step, so a
            // failing deletion queue does not block sending orders.
            oraCmd_apaga_itens.Dispose();
            myConn_apaga_itens.Dispose();
            myConn_apaga_itens.Close();

            // Only rows whose integrado_sales is exactly 'N' are read; nvl maps NULL to 'S', so an
            // unflagged order counts as already sent. The decode maps the local situacao to the
            // API status and label: 1 gives 0 'Não Enviado', 2 gives 2 'Faturado', 3 gives 4
            // 'Integrado', 4 gives 1 'Cancelado', and any other code gives 0 'Não Enviado'. For
            // example, an order with situacao 4 goes out with status '1' and situacao 'Cancelado'.
            string sql = "select a.empresa, a.id_sales, a.situacao cod_situacao_belvebex,                             " +
                         "decode(a.situacao, 1, 0, 3, 4, 4, 1, 2, 2, 0) status,                                     " +
                         "decode(a.situacao, 1, 'Não Enviado', 3, 'Integrado', 2, 'Faturado', 4, 'Cancelado', 'Não Enviado') situacao, " +
                         "a.codigo, nvl(a.valor_chamada,0) valor_chamada,                                           " +
                         "a.data_abertura emissao, a.data_encerramento encerramento,                                " +
                         "a.defeito_equip defeito_informado, a.defeito_verificado,                                  " +
                         "a.DATA_CANC cancelamento, a.MOTIVO_CANC motivo_cancelamento,                              " +
                         "a.data_inicio_servico, a.data_final_servico,                                              " +
                         "a.obs observacao, a.servicos_realizar servico_realizado,                                  " +
                         "a.obs_servicos observacao_servico,                                                        " +
                         "b.codigo cliente_codigo, b.nome razao_social, b.celular celular, null docto_repres,       " +
                         "b.endereco, b.nome_fantasia, b.bairro, nvl(b.numero,0) numero, b.cep, b.insc_estadual,    " +
                         "b.e_mail, nvl(b.ddd_fone,00) ddd_fone, b.fone fone, b.complemento, b.pessoa_contato, b.obs obs_cliente,  " +
                         "b.cpf_cnpj, b.cidade, b.id_sales id_cliente,                                              " +
                         "c.cpf_cnpj docto_tecnico, d.email email_tecnico,                                          " +
                         "a.local codigo_ocorrencia, e.descricao descricao_ocorrencia, e.id_sales idocorrencia,     " +
                         "a.contrato,                                                                               " +
                         "a.tipo codigo_tipo_contrato, decode(a.tipo, 'N', 'Normal', 'C', 'Contrato') tipo_contrato," +
                         "a.entrada codigo_tipo_entrada, decode(a.entrada, 'I', 'Interna', 'E', 'Externa') tipo_entrada, " +
                         "a.produto produto_os, a.desc_marca marca, a.modelo_equip modelo, a.serie_equip numero_serie, " +
                         "a.desc_setor setor, a.suporte, f.id_sales id_cidade, f.ibge, a.data_prevista, a.tipo_equipamento, g.descricao desc_tipo_equipamento, g.ID_SALES idtipoequipamento," +
                         "a.marca marca_codigo, a.setor setor_codigo, h.descricao situacao_belvebex, decode(b.baixa, null, decode(b.data_bloqueio, null, 'Sim', 'Não'), 'Não') ativo," +
                         "b.id_sales id_sales_cliente " +
                         "from coml_chamada a, v_coml_cliente b, sist_correntista c, sist_usuario d, coml_chamada_ocorrencia e, sist_cidade f, coml_tipo_equipamento g," +
                         "coml_chamada_situacao h " +
                         "where a.empresa = :empresa and  a.filial = :filial and   a.cliente = b.codigo " +
                         "and   a.tecnico = d.codigo(+)                         " +
                         "and   c.codigo(+) = d.repres                                " +
                         "and   e.codigo(+)  = a.local                          " +
                         "and   f.codigo = b.cidade " +
                         "and   g.codigo(+) = a.tipo_equipamento " +
                         "and   h.codigo = a.situacao " +
                         "and   nvl(a.integrado_sales, 'S') = 'N' " +
                         "order by a.codigo";


            // Joins marked (+) are outer, so an order with no technician, representative,
            // ocorrencia or equipment type still comes back, with those columns NULL. Client (b),
            // city (f) and situation (h) are inner joins, so an order whose client, client city or
            // situation code has no matching row is never returned or sent. ativo is 'Sim' only
            // when the client has neither baixa nor data_bloqueio. numero, ddd_fone and
            // valor_chamada become 0 when NULL.
            OracleConnection myConn;
            OracleCommand oraCmd;
            myConn = Classe.ConexaoBanco();
            oraCmd = Classe.ConexaoComando(sql);
            oraCmd.Connection = myConn;
            oraCmd.CommandType = CommandType.Text;
            oraCmd.Parameters.AddWithValue("empresa", _empresa);
            oraCmd.Parameters.AddWithValue("filial", _filial);

            try
            {
                // Rows arrive in ascending codigo order. Everything for one order, items included,
                // is finished before the next row is read. An exception not caught closer to its
                // source lands in the catch at the end and stops the walk over the remaining
                // orders.
                myConn.Open();
                OracleDataReader oraDbReader;
                oraDbReader = Classe.DBReader();
                oraDbReader = oraCmd.ExecuteReader();
                while (oraDbReader.Read())
                {
                    // These shared fields are reset for each order so values from the previous
                    // order cannot leak into this one. idOcorrencia_retorno,
                    // idTipo_Equipamento_retorno and idProdutoCadastro_retorno are reset further
                    // down, just before their own use.
                    idChamada_retorno = "";
                    idCliente_retorno = "";
                    idCidade_retorno = "";
                    IBGE_Cidade_retorno = "";
                    idEstado_retorno = "";
                    idPais_retorno = "";
                    idRepresentante_retorno = "";


                    string idsales = oraDbReader["id_sales"].ToString();
                    // id_Belvebex is the local order codigo. It is the key given to busc_chamadas
                    // and the one used by the local update after a POST.
                    string id_Belvebex = oraDbReader["codigo"].ToString();


                    // The city id and IBGE code sent with the client come from the query's
                    // id_cidade and ibge columns, which are passed to busca_cliente_cpf_cnpj
                    // below.
                    busca_cidades(oraDbReader["cidade"].ToString());


                    idOcorrencia_retorno = "";
                    // The column exists in the query, so the indexer finds it. A NULL id_sales
                    // yields DBNull, whose ToString() is an empty string, and that empty string
                    // triggers the fallback below.
                    try
                    {
                        idOcorrencia_retorno = oraDbReader["idocorrencia"].ToString();
                    }
                    catch
                    {
                    }

                    // Without a remote id for the ocorrencia, busca_tipo_ocorrencia gets the local
                    // code and description. Whatever idOcorrencia_retorno holds afterwards, empty
                    // included, is sent as tipo_ocorrencia.
                    if (idOcorrencia_retorno.Length == 0)
                    {
                        busca_tipo_ocorrencia(oraDbReader["codigo_ocorrencia"].ToString(), oraDbReader["descricao_ocorrencia"].ToString());
                    }

                    idTipo_Equipamento_retorno = "";
                    try
                    {
                        idTipo_Equipamento_retorno = oraDbReader["idtipoequipamento"].ToString();
                    }
                    catch
                    {
                    }
                    // Same pattern for the equipment type. An empty id, or no
                    // coml_tipo_equipamento row at all through the outer join, leads to
                    // busca_tipo_equipamento with the local code and description.
                    if (idTipo_Equipamento_retorno.Length == 0)
                    {
                        busca_tipo_equipamento(oraDbReader["tipo_equipamento"].ToString(), oraDbReader["desc_tipo_equipamento"].ToString());
                    }


                    idCliente_retorno = "";
                    try
                    {
                        idCliente_retorno = oraDbReader["id_cliente"].ToString();
                    }
                    catch
                    {
                    }
                    // With no remote id on the client, every client column from the query is
                    // handed to busca_cliente_cpf_cnpj, including the computed ativo flag.
                    // id_cliente and id_sales_cliente are both b.id_sales, so the last argument is
                    // empty here as well. The payload's cliente is whatever idCliente_retorno
                    // holds afterwards.
                    if (idCliente_retorno.Length == 0)
                    {
                        busca_cliente_cpf_cnpj(oraDbReader["cliente_codigo"].ToString(), oraDbReader["cpf_cnpj"].ToString(), oraDbReader["razao_social"].ToString(), oraDbReader["celular"].ToString(), oraDbReader["docto_repres"].ToString()
                                              , oraDbReader["endereco"].ToString(), oraDbReader["nome_fantasia"].ToString(), oraDbReader["bairro"].ToString(),
                                                oraDbReader["numero"].ToString(), oraDbReader["cep"].ToString(), oraDbReader["insc_estadual"].ToString(), oraDbReader["e_mail"].ToString(),
                                                oraDbReader["ddd_fone"].ToString(), oraDbReader["fone"].ToString(), oraDbReader["complemento"].ToString(), oraDbReader["obs_cliente"].ToString(), oraDbReader["pessoa_contato"].ToString(),
                                                oraDbReader["id_cidade"].ToString(), oraDbReader["ibge"].ToString(), oraDbReader["ativo"].ToString(), oraDbReader["id_sales_cliente"].ToString());
                    }


                    try
                    {
                        // The order's stored remote id picks the path. An empty value leads to the
                        // lookup and POST below, and a non-empty one leads to the PATCH in the
                        // else branch.
                        idChamada_retorno = oraDbReader["id_sales"].ToString();
                    }
                    catch
                    {
                    }

                    if (idChamada_retorno.Length == 0)
                    {
                        // Before creating, busc_chamadas gets the local codigo, and a non-empty
                        // idChamada_retorno afterwards skips the POST. In that case no request is
                        // sent for the order itself and the row keeps integrado_sales = 'N'. The
                        // item sync further down still runs with the id that was found.
                        busc_chamadas(id_Belvebex);
                        if (idChamada_retorno.Length == 0)
                        {
                            // Creation posts to url_pedido with no id appended. The id in the
                            // API's reply is what gets stored locally.
                            var url = url_pedido;

                            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                            // Altera_Pedido is the request body on both the POST and the PATCH
                            // path. Both branches fill it field by field in the same way.
                            belvebex.pedido_sales.Altera_Pedido pedido_sales_json = new belvebex.pedido_sales.Altera_Pedido();

                            pedido_sales_json.codigo = (oraDbReader["codigo"].ToString());
                            pedido_sales_json.cliente = (idCliente_retorno);
                            // Dates are parsed from their string form and re-formatted to minutes
                            // plus the literal suffix ':00.000-0300'. A value at 14:35:59 is sent
                            // as '…T14:35:00.000-0300': seconds are dropped, and the offset is
                            // appended as text whatever the value's DateTimeKind. A NULL date
                            // becomes an empty string, which Convert.ToDateTime rejects, so
                            // emissao is sent as an empty string.
                            DateTime dt_aux_emissao = DateTime.Now;
                            try
                            {
                                dt_aux_emissao = Convert.ToDateTime(oraDbReader["emissao"].ToString());
                                pedido_sales_json.emissao = (dt_aux_emissao.ToString("yyyy-MM-ddTHH:mm")) + ":00.000-0300";
                            }
                            catch
                            {
                                pedido_sales_json.emissao = ("");
                            }

                            // data_prevista follows the same rule: a NULL or unparsable value is
                            // sent as an empty string.
                            DateTime dt_aux_data_prevista = DateTime.Now;
                            try
                            {
                                dt_aux_data_prevista = Convert.ToDateTime(oraDbReader["data_prevista"].ToString());
                                pedido_sales_json.data_prevista = (dt_aux_data_prevista.ToString("yyyy-MM-ddTHH:mm")) + ":00.000-0300";
                            }
                            catch
                            {
                                pedido_sales_json.data_prevista = ("");
                            }

                            pedido_sales_json.empresa = (idEmpresa_retorno);
                            pedido_sales_json.tipo = ("OS");
                            pedido_sales_json.valor_total = (Convert.ToDouble(oraDbReader["valor_chamada"].ToString()));
                            // situacao and status are the decoded label and code from the query,
                            // while situacao_belvebex is the description joined from
                            // coml_chamada_situacao. For example, situacao 3 sends status '4' and
                            // situacao 'Integrado'.
                            pedido_sales_json.situacao = (oraDbReader["situacao"].ToString());
                            pedido_sales_json.situacao_belvebex = (oraDbReader["situacao_belvebex"].ToString());
                            pedido_sales_json.status = (oraDbReader["status"].ToString());
                            pedido_sales_json.docto_empresa = (cnpj_empresa);
                            pedido_sales_json.docto_cliente = (oraDbReader["cpf_cnpj"].ToString());
                            // docto_tecnico and docto_repres both take the technician's
                            // representative document from sist_correntista. The query's own
                            // docto_repres column, always NULL, is only passed to
                            // busca_cliente_cpf_cnpj.
                            pedido_sales_json.docto_tecnico = (oraDbReader["docto_tecnico"].ToString());
                            pedido_sales_json.docto_repres = (oraDbReader["docto_tecnico"].ToString());
                            pedido_sales_json.observacao = (oraDbReader["observacao"].ToString());
                            pedido_sales_json.defeito_informado = (oraDbReader["defeito_informado"].ToString());
                            pedido_sales_json.defeito_verificado = (oraDbReader["defeito_verificado"].ToString());
                            // Unlike emissao and data_prevista, a missing or unparsable end date
                            // leaves final_servico unassigned rather than empty. The same holds
                            // for inicio_servico below.
                            DateTime dt_aux_final_servico = DateTime.Now;
                            try
                            {
                                dt_aux_final_servico = Convert.ToDateTime(oraDbReader["data_final_servico"].ToString());
                                pedido_sales_json.final_servico = (dt_aux_final_servico.ToString("yyyy-MM-ddTHH:mm")) + ":00.000-0300";
                            }
                            catch
                            {

                            }
                            DateTime dt_aux_inicio_servico = DateTime.Now;
                            try
                            {
                                dt_aux_inicio_servico = Convert.ToDateTime(oraDbReader["data_inicio_servico"].ToString());
                                pedido_sales_json.inicio_servico = (dt_aux_inicio_servico.ToString("yyyy-MM-ddTHH:mm")) + ":00.000-0300";
                            }
                            catch
                            {

                            }

                            pedido_sales_json.motivo_cancelamento = (oraDbReader["motivo_cancelamento"].ToString());
                            pedido_sales_json.observacao_servico = (oraDbReader["observacao_servico"].ToString());
                            pedido_sales_json.servico_realizado = (oraDbReader["servico_realizado"].ToString());
                            pedido_sales_json.email_tecnico = (oraDbReader["email_tecnico"].ToString());
                            // The lookup ids resolved at the top of the loop are sent next to the
                            // local codes. tipo_ocorrencia carries the remote id and
                            // codigo_tipo_ocorrencia the value of the local column named local.
                            pedido_sales_json.tipo_ocorrencia = (idOcorrencia_retorno);
                            pedido_sales_json.codigo_tipo_ocorrencia = (oraDbReader["codigo_ocorrencia"].ToString());
                            pedido_sales_json.tipo_equipamento = (idTipo_Equipamento_retorno);
                            pedido_sales_json.codigo_tipo_equipamento = (oraDbReader["tipo_equipamento"].ToString());
                            pedido_sales_json.codigo_tipo_contrato = (oraDbReader["codigo_tipo_contrato"].ToString());
                            pedido_sales_json.codigo_tipo_entrada = (oraDbReader["codigo_tipo_entrada"].ToString());
                            pedido_sales_json.marca = (oraDbReader["marca"].ToString());
                            pedido_sales_json.marca_codigo = (oraDbReader["marca_codigo"].ToString());
                            pedido_sales_json.setor_codigo = (oraDbReader["setor_codigo"].ToString());
                            pedido_sales_json.modelo = (oraDbReader["modelo"].ToString());
                            pedido_sales_json.numero_serie = (oraDbReader["numero_serie"].ToString());

                            // The equipment's product goes through envia_produtos, which is called
                            // a second time when the first call leaves idProdutoCadastro_retorno
                            // empty. With no produto on the order, produto_os is sent empty.
                            idProdutoCadastro_retorno = "";

                            if (oraDbReader["produto_os"].ToString().Length > 0)
                            {
                                envia_produtos(oraDbReader["produto_os"].ToString());
                                if (idProdutoCadastro_retorno.Length == 0)
                                {
                                    envia_produtos(oraDbReader["produto_os"].ToString());
                                }
                            }

                            pedido_sales_json.produto_os = (idProdutoCadastro_retorno);

                            pedido_sales_json.setor = (oraDbReader["setor"].ToString());
                            pedido_sales_json.suporte = (oraDbReader["suporte"].ToString());

                            pedido_sales_json.tipo_contrato = (oraDbReader["tipo_contrato"].ToString());
                            pedido_sales_json.tipo_entrada = (oraDbReader["tipo_entrada"].ToString());
                            pedido_sales_json.contrato = (oraDbReader["contrato"].ToString());


                            // JsonConvert writes every public member of Altera_Pedido with default
                            // settings, so unassigned members go out with their default values.
                            var light_json_altera = JsonConvert.SerializeObject(pedido_sales_json);

                            var content_altera = new StringContent(light_json_altera, Encoding.UTF8, "application/json");



                            // The POST reply is awaited synchronously through Result. A transport
                            // failure throws AggregateException outside any local try, reaches the
                            // catch at the end of the method and stops the walk over orders.
                            using (var client_altera = new HttpClient())
                            {

                                client_altera.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                                client_altera.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);
                                var response_altera = client_altera.PostAsync(url, content_altera);

                                string output_altera = "";
                                if (response_altera.Result.IsSuccessStatusCode)
                                {

                                    try
                                    {


                                        output_altera = response_altera.Result.Content.ReadAsStringAsync().Result;
                                    }
                                    catch
                                    {

                                    }


                                    // Deserialization runs outside the inner try, so a body that
                                    // is not valid JSON throws here and reaches the method's final
                                    // catch. The inner try below only guards reading the id and
                                    // the local update.
                                    belvebex.pedido_sales.Retorno textdeserialize = JsonConvert.DeserializeObject<belvebex.pedido_sales.Retorno>(output_altera);

                                    try
                                    {
                                        belvebex.pedido_sales.Retorno retorno_cliente_altera = textdeserialize;

                                        // The returned id becomes idChamada_retorno. Both the
                                        // local update and every item payload of this order use it
                                        // as pedido.
                                        idChamada_retorno = retorno_cliente_altera.id;

                                        OracleConnection myConn_altera;
                                        OracleCommand oraCmd_altera;

                                        myConn_altera = Classe.ConexaoBanco();
                                        // The row is found by codigo, empresa and filial and
                                        // receives the remote id, integrado_sales = 'S' and a
                                        // fixed data_sales in one statement. The next run's query
                                        // therefore skips it, and if it is flagged 'N' again
                                        // later, its stored id_sales sends it down the PATCH path.
                                        oraCmd_altera = Classe.ConexaoComando(" update coml_chamada " +
                                                                                " set id_sales = :id_sales" +
                                                                                ", integrado_sales = 'S' , data_sales = to_date('01/01/2000') " +
                                                                                " where codigo = :codigo" +
                                                                                " and  empresa = :empresa and  filial  = :filial");
                                        // A null id from the reply is bound as DBNull.Value, which
                                        // leaves id_sales NULL in the row.
                                        oraCmd_altera.Parameters.AddWithValue("id_sales", (object)idChamada_retorno ?? DBNull.Value);
                                        oraCmd_altera.Parameters.AddWithValue("codigo", id_Belvebex);
                                        oraCmd_altera.Parameters.AddWithValue("empresa", _empresa);
                                        oraCmd_altera.Parameters.AddWithValue("filial", _filial);

                                        try
                                        {
                                            oraCmd_altera.Connection = myConn_altera;
                                            oraCmd_altera.CommandType = CommandType.Text;
                                            myConn_altera.Open();
                                            oraCmd_altera.ExecuteNonQuery();

                                            myConn_altera.Close();

                                        }
                                        catch (Exception ex)
                                        {
                                            StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                                            escreverArquivo.WriteLine("envia_ordens_servicos Erro: " + ex);
                                            escreverArquivo.Close();

                                            oraCmd_altera.Dispose();
                                            myConn_altera.Dispose();
                                            myConn_altera.Close();
                                            // This return leaves the whole method, so this order's
                                            // items and every later order wait for the next run.
                                            return;
                                        }

                                        oraCmd_altera.Dispose();
                                        myConn_altera.Dispose();
                                        myConn_altera.Close();


                                    }
                                    catch
                                    {

                                    }



                                }
                                else
                                {

                                    // A rejected POST has its body logged and leaves
                                    // idChamada_retorno empty, which leads to the second lookup
                                    // just below.
                                    try
                                    {
                                        output_altera = response_altera.Result.Content.ReadAsStringAsync().Result;

                                    }
                                    catch
                                    {

                                    }

                                    StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                                    escreverArquivo.WriteLine("envia_ordens_servicos Erro: " + output_altera);
                                    escreverArquivo.Close();
                                }
                            }


                            // After a POST that produced no id, busc_chamadas is asked once more
                            // by local codigo, so the item step can still get a remote id for this
                            // order.
                            if (idChamada_retorno.Length == 0)
                            {
                                busc_chamadas(id_Belvebex);
                            }
                        }


                    }
                    else
                    {
                        // On the update path the stored id is appended to url_pedido, and a body
                        // built exactly as for creation is sent with PATCH.
                        var url = url_pedido + idChamada_retorno;

                        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                        belvebex.pedido_sales.Altera_Pedido pedido_sales_json = new belvebex.pedido_sales.Altera_Pedido();

                        pedido_sales_json.codigo = (oraDbReader["codigo"].ToString());
                        pedido_sales_json.cliente = (idCliente_retorno);
                        DateTime dt_aux_emissao_coml = DateTime.Now;
                        try
                        {
                            dt_aux_emissao_coml = Convert.ToDateTime(oraDbReader["emissao"].ToString());
                            pedido_sales_json.emissao = (dt_aux_emissao_coml.ToString("yyyy-MM-ddTHH:mm")) + ":00.000-0300";
                        }
                        catch
                        {
                            pedido_sales_json.emissao = ("");
                        }
                        DateTime dt_aux_data_prevista = DateTime.Now;
                        try
                        {
                            dt_aux_data_prevista = Convert.ToDateTime(oraDbReader["data_prevista"].ToString());
                            pedido_sales_json.data_prevista = (dt_aux_data_prevista.ToString("yyyy-MM-ddTHH:mm")) + ":00.000-0300";
                        }
                        catch
                        {
                            pedido_sales_json.data_prevista = ("");
                        }

                        pedido_sales_json.empresa = (idEmpresa_retorno);
                        pedido_sales_json.tipo = ("OS");
                        pedido_sales_json.valor_total = (Convert.ToDouble(oraDbReader["valor_chamada"].ToString()));

                        pedido_sales_json.situacao = ((oraDbReader["situacao"].ToString()));
                        pedido_sales_json.situacao_belvebex = oraDbReader["situacao_belvebex"].ToString();
                        pedido_sales_json.status = ((oraDbReader["status"].ToString()));
                        pedido_sales_json.docto_empresa = (cnpj_empresa);
                        pedido_sales_json.docto_cliente = (oraDbReader["cpf_cnpj"].ToString());
                        pedido_sales_json.docto_tecnico = (oraDbReader["docto_tecnico"].ToString());
                        pedido_sales_json.docto_repres = (oraDbReader["docto_tecnico"].ToString());
                        pedido_sales_json.observacao = (oraDbReader["observacao"].ToString());
                        pedido_sales_json.defeito_informado = (oraDbReader["defeito_informado"].ToString());
                        pedido_sales_json.defeito_verificado = (oraDbReader["defeito_verificado"].ToString());
                        // As on the create path, NULL or unparsable service dates leave
                        // final_servico and inicio_servico unassigned.
                        DateTime data_final_servico = DateTime.Now;
                        try
                        {
                            data_final_servico = Convert.ToDateTime(oraDbReader["data_final_servico"].ToString());

                            pedido_sales_json.final_servico = (data_final_servico.ToString("yyyy-MM-ddTHH:mm")) + ":00.000-0300";
                        }
                        catch
                        {

                        }

                        DateTime data_inicio_servico = DateTime.Now;
                        try
                        {
                            data_inicio_servico = Convert.ToDateTime(oraDbReader["data_inicio_servico"].ToString());

                            pedido_sales_json.inicio_servico = (data_inicio_servico.ToString("yyyy-MM-ddTHH:mm")) + ":00.000-0300";
                        }
                        catch
                        {

                        }
                        pedido_sales_json.motivo_cancelamento = (oraDbReader["motivo_cancelamento"].ToString());
                        pedido_sales_json.observacao_servico = (oraDbReader["observacao_servico"].ToString());
                        pedido_sales_json.servico_realizado = (oraDbReader["servico_realizado"].ToString());
                        pedido_sales_json.email_tecnico = (oraDbReader["email_tecnico"].ToString());
                        pedido_sales_json.tipo_ocorrencia = (idOcorrencia_retorno);
                        pedido_sales_json.codigo_tipo_ocorrencia = (oraDbReader["codigo_ocorrencia"].ToString());
                        pedido_sales_json.tipo_equipamento = (idTipo_Equipamento_retorno);
                        pedido_sales_json.codigo_tipo_equipamento = (oraDbReader["tipo_equipamento"].ToString());
                        pedido_sales_json.codigo_tipo_contrato = (oraDbReader["codigo_tipo_contrato"].ToString());
                        pedido_sales_json.codigo_tipo_entrada = (oraDbReader["codigo_tipo_entrada"].ToString());
                        pedido_sales_json.marca = (oraDbReader["marca"].ToString());
                        pedido_sales_json.marca_codigo = (oraDbReader["marca_codigo"].ToString());
                        pedido_sales_json.setor_codigo = (oraDbReader["setor_codigo"].ToString());
                        pedido_sales_json.modelo = (oraDbReader["modelo"].ToString());
                        pedido_sales_json.numero_serie = (oraDbReader["numero_serie"].ToString());

                        // The equipment product is resolved again on every PATCH, with the same
                        // second attempt when the first leaves the id empty.
                        idProdutoCadastro_retorno = "";

                        if (oraDbReader["produto_os"].ToString().Length > 0)
                        {
                            envia_produtos(oraDbReader["produto_os"].ToString());
                            if (idProdutoCadastro_retorno.Length == 0)
                            {
                                envia_produtos(oraDbReader["produto_os"].ToString());
                            }
                        }

                        pedido_sales_json.produto_os = (idProdutoCadastro_retorno);

                        pedido_sales_json.setor = (oraDbReader["setor"].ToString());
                        pedido_sales_json.suporte = (oraDbReader["suporte"].ToString());

                        pedido_sales_json.tipo_contrato = (oraDbReader["tipo_contrato"].ToString());
                        pedido_sales_json.tipo_entrada = (oraDbReader["tipo_entrada"].ToString());
                        pedido_sales_json.contrato = (oraDbReader["contrato"].ToString());


                        byte[] encodedBytes = Encoding.ASCII.GetBytes(token);
                        bool patch_ok = false;

                        var light_json_altera = JsonConvert.SerializeObject(pedido_sales_json);

                        var content_altera = new StringContent(light_json_altera, Encoding.UTF8, "application/json");


                        using (var client_altera = new HttpClient())
                        {

                            client_altera.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                            client_altera.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                            // The PATCH is built as an HttpRequestMessage and sent through
                            // SendAsync. Result blocks until the reply arrives, and a transport
                            // failure reaches the method's final catch.
                            var patchRequest = new HttpRequestMessage(new HttpMethod("PATCH"), url);
                            patchRequest.Content = content_altera;
                            var task = client_altera.SendAsync(patchRequest);

                            // The PATCH response body is read in both outcomes. A rejected PATCH
                            // is logged, and the local row below is marked integrated only when
                            // the PATCH succeeded.
                            if (task.Result.IsSuccessStatusCode)
                            {
                                patch_ok = true;

                                try
                                {


                                    _ = task.Result.Content.ReadAsStringAsync().Result;
                                }
                                catch
                                {

                                }
                            }
                            else
                            {
                                string output_patch = "";

                                try
                                {
                                    output_patch = task.Result.Content.ReadAsStringAsync().Result;


                                }
                                catch
                                {

                                }

                                StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                                escreverArquivo.WriteLine("envia_ordens_servicos Erro: " + output_patch);
                                escreverArquivo.Close();

                            }
                        }


                        OracleConnection myConn_altera;
                        OracleCommand oraCmd_altera;

                        myConn_altera = Classe.ConexaoBanco();
                        // This update is keyed by id_sales, not codigo, and clears the pending
                        // flag only when the PATCH was accepted. A rejected order stays flagged
                        // 'N' and is resent on the next run.
                        oraCmd_altera = Classe.ConexaoComando(" update coml_chamada " +
                                                                " set integrado_sales = 'S' , data_sales = to_date('01/01/2000') " +
                                                                " where id_sales = :id_sales" +
                                                                " and empresa = :empresa and filial  = :filial");
                        // idChamada_retorno here is the id read from the order row, so the update
                        // touches the rows of this empresa and filial that carry that id.
                        oraCmd_altera.Parameters.AddWithValue("id_sales", idChamada_retorno);
                        oraCmd_altera.Parameters.AddWithValue("empresa", _empresa);
                        oraCmd_altera.Parameters.AddWithValue("filial", _filial);

                        try
                        {
                            oraCmd_altera.Connection = myConn_altera;
                            oraCmd_altera.CommandType = CommandType.Text;
                            if (patch_ok)
                            {
                                myConn_altera.Open();
                                oraCmd_altera.ExecuteNonQuery();
                            }

                            myConn_altera.Close();

                        }
                        catch (Exception ex)
                        {
                            StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                            escreverArquivo.WriteLine("envia_ordens_servicos Erro: " + ex);
                            escreverArquivo.Close();

                            oraCmd_altera.Dispose();
                            myConn_altera.Dispose();
                            myConn_altera.Close();
                            // As on the create path, a database failure here returns from the
                            // whole method.
                            return;
                        }

                        oraCmd_altera.Dispose();
                        myConn_altera.Dispose();
                        myConn_altera.Close();

                    }

                    // ITENS DE MATERIAIS


                    string sql_itens_ordem = "select a.chamada, a.produto, a.qtde, a.preco_unitario,                                                  " +
                                             "a.valor_item, a.id_sales, b.desc_produto, c.email                                                 " +
                                             "from coml_chamada_pecas a, v_enge_produto_cadastro b, sist_usuario c                              " +
                                             "where a.chamada = :chamada and a.empresa = :empresa and a.filial = :filial " +
                                             "and b.produto = a.produto  " +
                                             "and c.codigo = a.usuario ";


                    // Material items come from coml_chamada_pecas. The joins to
                    // v_enge_produto_cadastro and sist_usuario are inner, so a part whose product
                    // or user row is missing is never returned or sent. This step runs for every
                    // order that got this far, whether it was posted, patched or skipped above.
                    OracleConnection myConn_itens_ordem;
                    OracleCommand oraCmd_itens_ordem;
                    myConn_itens_ordem = Classe.ConexaoBanco();
                    oraCmd_itens_ordem = Classe.ConexaoComando(sql_itens_ordem);
                    oraCmd_itens_ordem.Connection = myConn_itens_ordem;
                    oraCmd_itens_ordem.CommandType = CommandType.Text;
                    // The order code is bound as the raw column value from the outer reader, which
                    // stays open on its own connection while this query runs.
                    oraCmd_itens_ordem.Parameters.AddWithValue("chamada", oraDbReader["codigo"]);
                    oraCmd_itens_ordem.Parameters.AddWithValue("empresa", _empresa);
                    oraCmd_itens_ordem.Parameters.AddWithValue("filial", _filial);

                    try
                    {

                        myConn_itens_ordem.Open();
                        OracleDataReader oraDbReader_itens_ordem;
                        oraDbReader_itens_ordem = Classe.DBReader();
                        oraDbReader_itens_ordem = oraCmd_itens_ordem.ExecuteReader();

                        // Each item follows the order's pattern. An empty id_sales leads to a
                        // lookup through busc_chamadas_pecas and, failing that, a POST. A stored
                        // id leads to a PATCH.
                        while (oraDbReader_itens_ordem.Read())
                        {


                            idProdutoChamada_retorno = oraDbReader_itens_ordem["id_sales"].ToString();

                            if (idProdutoChamada_retorno.Length == 0)
                            {

                                // The lookup gets the order's remote id, the local order code, the
                                // product and the quantity. The last three also identify the local
                                // row in the update after a POST.
                                busc_chamadas_pecas(idChamada_retorno, oraDbReader["codigo"].ToString(), oraDbReader_itens_ordem["produto"].ToString(), oraDbReader_itens_ordem["qtde"].ToString());

                                if (idProdutoChamada_retorno.Length == 0)
                                {



                                    // New items are posted to url_pedido_itens with no id. pedido
                                    // carries idChamada_retorno as the order step left it, which
                                    // is empty when neither the lookup nor the POST gave an id.
                                    var url_itens = url_pedido_itens;

                                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                                    belvebex.pedido_itens_sales.AlteraProdutos pedido_itens_sales_json = new belvebex.pedido_itens_sales.AlteraProdutos();

                                    pedido_itens_sales_json.empresa = (idEmpresa_retorno);
                                    pedido_itens_sales_json.codigo_produto = (oraDbReader_itens_ordem["produto"].ToString());
                                    pedido_itens_sales_json.codigo_pedido = (oraDbReader_itens_ordem["chamada"].ToString());
                                    pedido_itens_sales_json.pedido = (idChamada_retorno);
                                    pedido_itens_sales_json.qtde = (Convert.ToDouble(oraDbReader_itens_ordem["qtde"].ToString()));
                                    pedido_itens_sales_json.valor_unitario = (Convert.ToDouble(oraDbReader_itens_ordem["preco_unitario"].ToString()));
                                    pedido_itens_sales_json.valor_total = (Convert.ToDouble(oraDbReader_itens_ordem["valor_item"].ToString()));
                                    pedido_itens_sales_json.desc_produto = (oraDbReader_itens_ordem["desc_produto"].ToString());
                                    pedido_itens_sales_json.email_tecnico = (oraDbReader_itens_ordem["email"].ToString());


                                    // The item's product is registered through envia_produtos,
                                    // with one retry when idProdutoCadastro_retorno stays empty.
                                    // produto is whatever that field holds afterwards.
                                    idProdutoCadastro_retorno = "";

                                    envia_produtos(oraDbReader_itens_ordem["produto"].ToString());
                                    if (idProdutoCadastro_retorno.Length == 0)
                                    {
                                        envia_produtos(oraDbReader_itens_ordem["produto"].ToString());
                                    }

                                    pedido_itens_sales_json.produto = (idProdutoCadastro_retorno);


                                    var light_json_solicita_altera_item = JsonConvert.SerializeObject(pedido_itens_sales_json);

                                    var content_solicita_altera_item = new StringContent(light_json_solicita_altera_item, Encoding.UTF8, "application/json");


                                    using (var client_altera_item = new HttpClient())
                                    {

                                        client_altera_item.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                                        client_altera_item.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                                        // A transport failure from this POST surfaces at Result
                                        // and reaches the catch after the item loop, skipping the
                                        // rest of this order's parts.
                                        var response_altera_item = client_altera_item.PostAsync(url_itens, content_solicita_altera_item);

                                        string output_altera_item = "";
                                        if (response_altera_item.Result.IsSuccessStatusCode)
                                        {

                                            try
                                            {


                                                output_altera_item = response_altera_item.Result.Content.ReadAsStringAsync().Result;
                                            }
                                            catch
                                            {

                                            }



                                            // As for the order, invalid JSON throws here outside
                                            // the inner try and ends this order's parts loop
                                            // through its catch.
                                            belvebex.pedido_itens_sales.Retorno textdeserialize_item = JsonConvert.DeserializeObject<belvebex.pedido_itens_sales.Retorno>(output_altera_item);

                                            try
                                            {
                                                belvebex.pedido_itens_sales.Retorno retorno_cliente_altera_item = textdeserialize_item;

                                                idProdutoChamada_retorno = retorno_cliente_altera_item.id;

                                                OracleConnection myConn_altera_item;
                                                OracleCommand oraCmd_altera_item;

                                                myConn_altera_item = Classe.ConexaoBanco();
                                                // The local row is matched by order code, product,
                                                // quantity, empresa and filial. Lines sharing all of
                                                // these receive the same id. For example, two lines
                                                // of one product with qtde 1 in the same order both
                                                // get this id and later both patch the same remote
                                                // item.
                                                oraCmd_altera_item = Classe.ConexaoComando(" update coml_chamada_pecas " +
                                                                                        " set id_sales = :id_sales" +
                                                                                        " where chamada = :chamada" +
                                                                                        " and produto = :produto " +
                                                                                        " and qtde = :qtde" +
                                                                                        " and  empresa = :empresa and  filial  = :filial");
                                                oraCmd_altera_item.Parameters.AddWithValue("id_sales", (object)idProdutoChamada_retorno ?? DBNull.Value);
                                                oraCmd_altera_item.Parameters.AddWithValue("chamada", oraDbReader["codigo"]);
                                                oraCmd_altera_item.Parameters.AddWithValue("produto", oraDbReader_itens_ordem["produto"].ToString());
                                                // qtde is bound as the raw reader value, so it is
                                                // compared as a number rather than as
                                                // culture-formatted text.
                                                oraCmd_altera_item.Parameters.AddWithValue("qtde", oraDbReader_itens_ordem["qtde"]);
                                                oraCmd_altera_item.Parameters.AddWithValue("empresa", _empresa);
                                                oraCmd_altera_item.Parameters.AddWithValue("filial", _filial);

                                                try
                                                {
                                                    oraCmd_altera_item.Connection = myConn_altera_item;
                                                    oraCmd_altera_item.CommandType = CommandType.Text;
                                                    myConn_altera_item.Open();
                                                    oraCmd_altera_item.ExecuteNonQuery();

                                                    myConn_altera_item.Close();

                                                }
                                                catch (Exception ex)
                                                {
                                                    StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                                                    escreverArquivo.WriteLine("envia_ordens_servicos Erro: " + ex);
                                                    escreverArquivo.Close();

                                                    oraCmd_altera_item.Dispose();
                                                    myConn_altera_item.Dispose();
                                                    myConn_altera_item.Close();
                                                    // A failed local update returns from the whole
                                                    // method, leaving later items and orders for the
                                                    // next run.
                                                    return;

                                                }

                                                oraCmd_altera_item.Dispose();
                                                myConn_altera_item.Dispose();
                                                myConn_altera_item.Close();




                                            }
                                            catch
                                            {

                                            }




                                        }
                                        else
                                        {

                                            try
                                            {
                                                output_altera_item = response_altera_item.Result.Content.ReadAsStringAsync().Result;

                                            }
                                            catch
                                            {

                                            }

                                            // A rejected item POST is logged, and
                                            // idProdutoChamada_retorno stays empty for the lookup
                                            // just below.
                                            StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                                            escreverArquivo.WriteLine("envia_ordens_servicos Erro: " + output_altera_item);
                                            escreverArquivo.Close();
                                        }

                                    }

                                    // One more lookup after a POST without an id, so the field can
                                    // still pick up an id found by busc_chamadas_pecas. Nothing is
                                    // written to the local row in this step.
                                    if (idProdutoChamada_retorno.Length == 0)
                                    {
                                        busc_chamadas_pecas(idChamada_retorno, oraDbReader["codigo"].ToString(), oraDbReader_itens_ordem["produto"].ToString(), oraDbReader_itens_ordem["qtde"].ToString());
                                    }
                                }
                            }
                            else
                            {
                                // Items with a stored id are patched at url_pedido_itens plus that
                                // id, with a body built exactly as for creation.
                                var url_itens = url_pedido_itens + idProdutoChamada_retorno;

                                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                                belvebex.pedido_itens_sales.AlteraProdutos pedido_itens_sales_json = new belvebex.pedido_itens_sales.AlteraProdutos();

                                pedido_itens_sales_json.empresa = (idEmpresa_retorno);
                                pedido_itens_sales_json.codigo_produto = (oraDbReader_itens_ordem["produto"].ToString());
                                pedido_itens_sales_json.codigo_pedido = (oraDbReader_itens_ordem["chamada"].ToString());
                                pedido_itens_sales_json.pedido = (idChamada_retorno);
                                pedido_itens_sales_json.qtde = (Convert.ToDouble(oraDbReader_itens_ordem["qtde"].ToString()));
                                pedido_itens_sales_json.valor_unitario = (Convert.ToDouble(oraDbReader_itens_ordem["preco_unitario"].ToString()));
                                pedido_itens_sales_json.valor_total = (Convert.ToDouble(oraDbReader_itens_ordem["valor_item"].ToString()));
                                pedido_itens_sales_json.desc_produto = (oraDbReader_itens_ordem["desc_produto"].ToString());
                                pedido_itens_sales_json.email_tecnico = (oraDbReader_itens_ordem["email"].ToString());


                                idProdutoCadastro_retorno = "";

                                envia_produtos(oraDbReader_itens_ordem["produto"].ToString());
                                if (idProdutoCadastro_retorno.Length == 0)
                                {
                                    envia_produtos(oraDbReader_itens_ordem["produto"].ToString());
                                }

                                pedido_itens_sales_json.produto = (idProdutoCadastro_retorno);


                                var light_json_solicita_altera_item = JsonConvert.SerializeObject(pedido_itens_sales_json);

                                byte[] encodedBytes = Encoding.ASCII.GetBytes(token);

                                var content_solicita_altera_item = new StringContent(light_json_solicita_altera_item, Encoding.UTF8, "application/json");


                                using (var client_altera_item = new HttpClient())
                                {

                                    client_altera_item.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                                    client_altera_item.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                                    var patchRequest = new HttpRequestMessage(new HttpMethod("PATCH"), url_itens);
                                    patchRequest.Content = content_solicita_altera_item;
                                    var task = client_altera_item.SendAsync(patchRequest);

                                    // The PATCH reply is read in both outcomes and discarded. A
                                    // rejected item update is not logged, and no local field
                                    // changes either way.
                                    if (task.Result.IsSuccessStatusCode)
                                    {

                                        try
                                        {


                                            _ = task.Result.Content.ReadAsStringAsync().Result;
                                        }
                                        catch
                                        {

                                        }
                                    }
                                    else
                                    {

                                        try
                                        {
                                            _ = task.Result.Content.ReadAsStringAsync().Result;


                                        }
                                        catch
                                        {

                                        }

                                    }
                                }

                            }


                        }
                    }
                    catch (Exception ex)
                    {
                        // Any exception in the parts loop is logged and ends only that loop. The
                        // service items of the same order are still processed below.
                        StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                        escreverArquivo.WriteLine("envia_ordens_servicos Erro: " + ex);
                        escreverArquivo.Close();

                        oraCmd_itens_ordem.Dispose();
                        myConn_itens_ordem.Dispose();
                        myConn_itens_ordem.Close();
                    }

                    // This cleanup runs whether the parts loop finished or failed.
                    oraCmd_itens_ordem.Dispose();
                    myConn_itens_ordem.Dispose();
                    myConn_itens_ordem.Close();

                    // ITENS DE SERVIÇOS


                    string sql_itens_servico = "select a.chamada, a.servico produto, a.qtde, a.valor preco_unitario,                                                  " +
                                             "a.valor_item, a.id_sales, b.desc_produto, c.email                                                 " +
                                             "from coml_chamada_servico a, v_enge_produto_cadastro b, sist_usuario c                              " +
                                             "where a.chamada = :chamada and a.empresa = :empresa and a.filial = :filial " +
                                             "and b.produto = a.servico  " +
                                             "and c.codigo = a.tecnico";


                    // Service items come from coml_chamada_servico. servico is aliased to produto
                    // and valor to preco_unitario, so the loop below reads the same column names
                    // as the parts loop. The user join uses the item's tecnico rather than
                    // usuario, and both joins are inner, so a service with no matching product or
                    // technician row is not sent.
                    OracleConnection myConn_itens_servico;
                    OracleCommand oraCmd_itens_servico;
                    myConn_itens_servico = Classe.ConexaoBanco();
                    oraCmd_itens_servico = Classe.ConexaoComando(sql_itens_servico);
                    oraCmd_itens_servico.Connection = myConn_itens_servico;
                    oraCmd_itens_servico.CommandType = CommandType.Text;
                    oraCmd_itens_servico.Parameters.AddWithValue("chamada", oraDbReader["codigo"]);
                    oraCmd_itens_servico.Parameters.AddWithValue("empresa", _empresa);
                    oraCmd_itens_servico.Parameters.AddWithValue("filial", _filial);

                    try
                    {

                        myConn_itens_servico.Open();
                        OracleDataReader oraDbReader_itens_servico;
                        oraDbReader_itens_servico = Classe.DBReader();
                        oraDbReader_itens_servico = oraCmd_itens_servico.ExecuteReader();
                        while (oraDbReader_itens_servico.Read())
                        {


                            // Service items follow the same create-or-patch rule as parts, with
                            // busc_chamadas_servico as the lookup before any POST.
                            idProdutoChamada_retorno = oraDbReader_itens_servico["id_sales"].ToString();

                            if (idProdutoChamada_retorno.Length == 0)
                            {

                                busc_chamadas_servico(idChamada_retorno, oraDbReader["codigo"].ToString(), oraDbReader_itens_servico["produto"].ToString(), oraDbReader_itens_servico["qtde"].ToString());

                                if (idProdutoChamada_retorno.Length == 0)
                                {



                                    var url_itens = url_pedido_itens;

                                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                                    belvebex.pedido_itens_sales.AlteraProdutos pedido_itens_sales_json = new belvebex.pedido_itens_sales.AlteraProdutos();

                                    pedido_itens_sales_json.empresa = (idEmpresa_retorno);
                                    pedido_itens_sales_json.codigo_produto = (oraDbReader_itens_servico["produto"].ToString());
                                    pedido_itens_sales_json.codigo_pedido = (oraDbReader_itens_servico["chamada"].ToString());
                                    pedido_itens_sales_json.pedido = (idChamada_retorno);
                                    // Same conversions as for parts. A NULL qtde, valor or
                                    // valor_item throws here and ends this order's service loop
                                    // through its catch.
                                    pedido_itens_sales_json.qtde = (Convert.ToDouble(oraDbReader_itens_servico["qtde"].ToString()));
                                    pedido_itens_sales_json.valor_unitario = (Convert.ToDouble(oraDbReader_itens_servico["preco_unitario"].ToString()));
                                    pedido_itens_sales_json.valor_total = (Convert.ToDouble(oraDbReader_itens_servico["valor_item"].ToString()));
                                    pedido_itens_sales_json.desc_produto = (oraDbReader_itens_servico["desc_produto"].ToString());
                                    pedido_itens_sales_json.email_tecnico = (oraDbReader_itens_servico["email"].ToString());


                                    idProdutoCadastro_retorno = "";

                                    envia_produtos(oraDbReader_itens_servico["produto"].ToString());
                                    if (idProdutoCadastro_retorno.Length == 0)
                                    {
                                        envia_produtos(oraDbReader_itens_servico["produto"].ToString());
                                    }

                                    pedido_itens_sales_json.produto = (idProdutoCadastro_retorno);


                                    var light_json_solicita_altera_item = JsonConvert.SerializeObject(pedido_itens_sales_json);

                                    var content_solicita_altera_item = new StringContent(light_json_solicita_altera_item, Encoding.UTF8, "application/json");


                                    using (var client_altera_item = new HttpClient())
                                    {

                                        client_altera_item.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                                        client_altera_item.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                                        var response_altera_item = client_altera_item.PostAsync(url_itens, content_solicita_altera_item);

                                        string output_altera_item = "";
                                        if (response_altera_item.Result.IsSuccessStatusCode)
                                        {

                                            try
                                            {


                                                output_altera_item = response_altera_item.Result.Content.ReadAsStringAsync().Result;
                                            }
                                            catch
                                            {

                                            }



                                            belvebex.pedido_itens_sales.Retorno textdeserialize_item = JsonConvert.DeserializeObject<belvebex.pedido_itens_sales.Retorno>(output_altera_item);

                                            try
                                            {
                                                belvebex.pedido_itens_sales.Retorno retorno_cliente_altera_item = textdeserialize_item;

                                                idProdutoChamada_retorno = retorno_cliente_altera_item.id;

                                                OracleConnection myConn_altera_item;
                                                OracleCommand oraCmd_altera_item;

                                                myConn_altera_item = Classe.ConexaoBanco();
                                                // The local row is matched by order code, servico,
                                                // quantity, empresa and filial. Service lines
                                                // sharing all of these receive the same id.
                                                oraCmd_altera_item = Classe.ConexaoComando(" update coml_chamada_servico " +
                                                                                        " set id_sales = :id_sales" +
                                                                                        " where chamada = :chamada" +
                                                                                        " and servico = :servico " +
                                                                                        " and qtde = :qtde" +
                                                                                        " and  empresa = :empresa and  filial  = :filial");
                                                oraCmd_altera_item.Parameters.AddWithValue("id_sales", (object)idProdutoChamada_retorno ?? DBNull.Value);
                                                oraCmd_altera_item.Parameters.AddWithValue("chamada", oraDbReader["codigo"]);
                                                oraCmd_altera_item.Parameters.AddWithValue("servico", oraDbReader_itens_servico["produto"].ToString());
                                                oraCmd_altera_item.Parameters.AddWithValue("qtde", oraDbReader_itens_servico["qtde"]);
                                                oraCmd_altera_item.Parameters.AddWithValue("empresa", _empresa);
                                                oraCmd_altera_item.Parameters.AddWithValue("filial", _filial);

                                                try
                                                {
                                                    oraCmd_altera_item.Connection = myConn_altera_item;
                                                    oraCmd_altera_item.CommandType = CommandType.Text;
                                                    myConn_altera_item.Open();
                                                    oraCmd_altera_item.ExecuteNonQuery();

                                                    myConn_altera_item.Close();

                                                }
                                                catch (Exception ex)
                                                {
                                                    StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                                                    escreverArquivo.WriteLine("envia_ordens_servicos Erro: " + ex);
                                                    escreverArquivo.Close();

                                                    oraCmd_altera_item.Dispose();
                                                    myConn_altera_item.Dispose();
                                                    myConn_altera_item.Close();
                                                    // Returns from the whole method, like the other
                                                    // local update failures.
                                                    return;

                                                }

                                                oraCmd_altera_item.Dispose();
                                                myConn_altera_item.Dispose();
                                                myConn_altera_item.Close();




                                            }
                                            catch
                                            {

                                            }




                                        }
                                        else
                                        {

                                            try
                                            {
                                                output_altera_item = response_altera_item.Result.Content.ReadAsStringAsync().Result;

                                            }
                                            catch
                                            {

                                            }

                                            StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                                            escreverArquivo.WriteLine("envia_ordens_servicos Erro: " + output_altera_item);
                                            escreverArquivo.Close();
                                        }

                                    }

                                    // A final lookup after a service POST that gave no id, as in
                                    // the parts step.
                                    if (idProdutoChamada_retorno.Length == 0)
                                    {
                                        busc_chamadas_servico(idChamada_retorno, oraDbReader["codigo"].ToString(), oraDbReader_itens_servico["produto"].ToString(), oraDbReader_itens_servico["qtde"].ToString());
                                    }
                                }
                            }
                            else
                            {
                                // Existing service items are patched at url_pedido_itens plus
                                // their id. As for parts, the reply is read and dropped without
                                // logging.
                                var url_itens = url_pedido_itens + idProdutoChamada_retorno;

                                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;

                                belvebex.pedido_itens_sales.AlteraProdutos pedido_itens_sales_json = new belvebex.pedido_itens_sales.AlteraProdutos();

                                pedido_itens_sales_json.empresa = (idEmpresa_retorno);
                                pedido_itens_sales_json.codigo_produto = (oraDbReader_itens_servico["produto"].ToString());
                                pedido_itens_sales_json.codigo_pedido = (oraDbReader_itens_servico["chamada"].ToString());
                                pedido_itens_sales_json.pedido = (idChamada_retorno);
                                pedido_itens_sales_json.qtde = (Convert.ToDouble(oraDbReader_itens_servico["qtde"].ToString()));
                                pedido_itens_sales_json.valor_unitario = (Convert.ToDouble(oraDbReader_itens_servico["preco_unitario"].ToString()));
                                pedido_itens_sales_json.valor_total = (Convert.ToDouble(oraDbReader_itens_servico["valor_item"].ToString()));
                                pedido_itens_sales_json.desc_produto = (oraDbReader_itens_servico["desc_produto"].ToString());
                                pedido_itens_sales_json.email_tecnico = (oraDbReader_itens_servico["email"].ToString());


                                idProdutoCadastro_retorno = "";

                                envia_produtos(oraDbReader_itens_servico["produto"].ToString());
                                if (idProdutoCadastro_retorno.Length == 0)
                                {
                                    envia_produtos(oraDbReader_itens_servico["produto"].ToString());
                                }

                                pedido_itens_sales_json.produto = (idProdutoCadastro_retorno);


                                var light_json_solicita_altera_item = JsonConvert.SerializeObject(pedido_itens_sales_json);

                                byte[] encodedBytes = Encoding.ASCII.GetBytes(token);

                                var content_solicita_altera_item = new StringContent(light_json_solicita_altera_item, Encoding.UTF8, "application/json");


                                using (var client_altera_item = new HttpClient())
                                {

                                    client_altera_item.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));
                                    client_altera_item.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Bearer", token);

                                    var patchRequest = new HttpRequestMessage(new HttpMethod("PATCH"), url_itens);
                                    patchRequest.Content = content_solicita_altera_item;
                                    var task = client_altera_item.SendAsync(patchRequest);

                                    if (task.Result.IsSuccessStatusCode)
                                    {

                                        try
                                        {


                                            _ = task.Result.Content.ReadAsStringAsync().Result;
                                        }
                                        catch
                                        {

                                        }
                                    }
                                    else
                                    {

                                        try
                                        {
                                            _ = task.Result.Content.ReadAsStringAsync().Result;


                                        }
                                        catch
                                        {

                                        }

                                    }
                                }

                            }


                        }
                    }
                    catch (Exception ex)
                    {
                        // A failure in the service loop is logged and ends that loop, and the walk
                        // moves on to the next order.
                        StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                        escreverArquivo.WriteLine("envia_ordens_servicos Erro: " + ex);
                        escreverArquivo.Close();

                        oraCmd_itens_servico.Dispose();
                        myConn_itens_servico.Dispose();
                        myConn_itens_servico.Close();
                    }

                    oraCmd_itens_servico.Dispose();
                    myConn_itens_servico.Dispose();
                    myConn_itens_servico.Close();




                }
            }
            catch (Exception ex)
            {
                // Reached when the main query fails or an exception escapes an order outside the
                // item loops. The exception is logged and no further orders are sent in this run.
                // Updates already made to earlier orders stay, since each ran on its own
                // connection without a transaction.
                StreamWriter escreverArquivo = new StreamWriter("C:\\Belvebex\\Sales.log");
                escreverArquivo.WriteLine("envia_ordens_servicos Erro: " + ex);
                escreverArquivo.Close();

                oraCmd.Dispose();
                myConn.Dispose();
                myConn.Close();
            }

            // This cleanup runs after the order loop ends, whether normally or through the catch
            // above.
            oraCmd.Dispose();
            myConn.Dispose();
            myConn.Close();
        }

    }
}
