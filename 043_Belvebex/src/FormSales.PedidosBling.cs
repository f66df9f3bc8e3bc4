/*
 * Pulls sales orders from the Bling web API into the local Oracle order tables, in two phases.
 * Phase one rereads each local order still at situacao 0 for the current empresa and filial and
 * fetches that order from Bling by its number. Phase two asks Bling for its order list one
 * emission day at a time, starting a number of days back (taken from tbDiasBling) and ending
 * today. Each returned order is copied into the form's shared p_ fields after
 * limpar_cabecalho_pedido; the client document, city, house number and carrier are resolved
 * through database lookups. A cancelled order only has its local situacao set to 1; any other
 * order goes to GravarCabecalhoPedido and then to one GravarPedidoItens call per item, with kit
 * items expanded into their components from enge_produto_kit.
 */
using System;
using System.Windows.Forms;
using System.Data;
using System.Data.OracleClient;
using System.Drawing.Imaging;
using System.Net;
using System.Net.Http;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Text;

using ClasseBelvebex;
using Telerik.WinControls;
using Newtonsoft.Json;

namespace Belvebex
{
    public partial class FormSales : Form
    {
        /// <summary>
        /// Both phases run in order on the calling thread, and every HTTP call blocks on .Result,
        /// so the form cannot respond until all requests finish. An exception in phase one is shown
        /// and phase two still runs. A failed update of a cancelled order returns from the whole
        /// method.
        /// </summary>
        public void buscar_pedidos_bling()
        {
            String query;
            // Selects the Bling order numbers of local orders still at situacao 0. _empresa and
            // _filial are concatenated without quotes, so they enter the SQL as numeric literals.
            String queryx = " select pedido"+
                                              " from coml_pedido"+
                                              " where situacao = 0" +
                                              " and empresa = "+ _empresa +" " +
                                              " and filial  = "+ _filial +" ";


            // This connection stays open while the reader is consumed, so it is held through all
            // the HTTP calls and per-order lookups inside the loop below.
            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand cmd = Classe.ConexaoComando(queryx);
            cmd.Connection = conn;
            cmd.CommandType = CommandType.Text;
            try {
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();

                // Makes one Bling request per pending local row. Column 0 only builds the URL; the
                // later lookups and the cancel update are keyed on the number that comes back in
                // the response.
                while (dr.Read()) {
                    //Resgatar o numero do pedido no bling

                    string x_numero = dr.GetString(0);
                    string url = url_bling + "pedido/";
                    string tipo_retorno = "/json/?apikey=";
                    // The token is read again from sist_empresa on every row, with the same
                    // empresa and filial filter each time.
                    string x_token = Classe.DBRetornaValor(" select token_bling " +
                                                                                " from sist_empresa " +
                                                                                " where empresa = " + _empresa +
                                                                                " and filial = " + _filial);
                    // For example, numero 123 gives url_bling followed by
                    // "pedido/123/json/?apikey=" and then the token.
                    String request = url + x_numero + tipo_retorno + x_token;
                    // ServicePointManager.SecurityProtocol is a process-wide .NET setting, so
                    // enabling TLS 1.0, 1.1 and 1.2 here also affects every other connection the
                    // process opens afterwards.
                    System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;


                    HttpClient httpClient = new HttpClient();

                    var msg = httpClient.GetAsync(request);

                    // The HTTP status code is not inspected; whatever body comes back is handed to
                    // the JSON deserializer.
                    string rawrespose = msg.Result.Content.ReadAsStringAsync().Result;

                    var resultado = JsonConvert.DeserializeObject<pedido_bling.Rootobject>(rawrespose);

                    // retorno.pedidos is a list of wrappers, each holding the order in its pedido
                    // property. A null list skips all processing for this number.
                    var pedidos = resultado.retorno.pedidos;

                    int p = 0;

                    if (pedidos != null)
                    {
                        foreach (var pedidox in pedidos)
                        {

                            // Resets the shared header fields so values from the previous order do
                            // not carry over. Fields that are set only under a condition below
                            // (p_situacao, p_codigo_cliente, p_numero, p_parcelas,
                            // p_insc_estadual) keep whatever this reset leaves when their
                            // condition fails.
                            limpar_cabecalho_pedido();

                            // pedido_comanda holds Bling's order number and is the key for the
                            // client lookup and the cancel update. p_pedido_internet keeps
                            // numeroPedidoLoja.
                            pedido_comanda = pedidox.pedido.numero;
                            p_pedido_internet = pedidox.pedido.numeroPedidoLoja;

                            // Maps status text to local codes: Em Aberto to 0, Cancelado to 1,
                            // Atendido to 2. Any other text leaves p_situacao as the reset set it.
                            // Only code 1 changes the path taken at the p_situacao == 1 test.
                            if (pedidox.pedido.situacao == "Em Aberto") {
                                p_situacao = 0;
                            }

                            if (pedidox.pedido.situacao == "Atendido") {
                                p_situacao = 2;
                            }

                            if (pedidox.pedido.situacao == "Cancelado") {
                                p_situacao = 1;
                            }

                            // If formatting the date throws, p_emissao is left empty, and
                            // p_vencto_primeira later copies that empty value.
                            String x_emissao = "";
                            try {
                                x_emissao = pedidox.pedido.data.ToString("dd/MM/yyyy");

                            }
                            catch {

                            }

                            p_emissao = x_emissao;


                            // The client cnpj is passed through the database function
                            // f_sist_tira_char, and the text it returns becomes p_cpf_cnpj.
                            p_cpf_cnpj = Classe.DBRetornaValor(" select f_sist_tira_char('" + sql_texto(pedidox.pedido.cliente.cnpj) + "') from dual");

                            // Reuses the client code already stored on a local order with the same
                            // number. A zero-length result leaves p_codigo_cliente as the reset
                            // left it.
                            query = "select to_char(cliente) from coml_pedido "+
                                      " where pedido = '"+ sql_texto(pedido_comanda) +"' "+
                                      " and empresa = "+ _empresa +" " +
                                      " and filial = "+ _filial;

                            String bling_cliente = Classe.DBRetornaValor(query);

                            if (bling_cliente.Length > 0) {
                                p_codigo_cliente = bling_cliente;
                            }

                                try {

                                // The city name and uf are passed to F_CIDADE_CONV, and its result
                                // is parsed as an integer. Any exception, including a result that
                                // is not an integer, falls back to code 4213.
                                p_cidade = Convert.ToInt32(Classe.DBRetornaValor("select to_char(F_CIDADE_CONV ('"+ sql_texto(pedidox.pedido.cliente.cidade) + "','"+ sql_texto(pedidox.pedido.cliente.uf) + "')) from dual"));
                            }
                            catch {
                                p_cidade = 4213;
                        }

                            // Keeps at most 59 characters; Math.Min keeps Substring in range, so a
                            // 40-character address stays whole. A null endereco throws here,
                            // outside any inner try, which ends phase one through the outer catch.
                            p_endereco = pedidox.pedido.cliente.endereco.Substring(0, Math.Min(pedidox.pedido.cliente.endereco.Length, 59));

                            try
                            {
                                // Oracle's substr treats start position 0 as 1, so up to the first
                                // six characters of the f_sist_tira_char result are kept. If that
                                // text is not an integer, the exception is swallowed and p_numero
                                // keeps its reset value.
                                p_numero = Convert.ToInt32(Classe.DBRetornaValor(" select substr(f_sist_tira_char('" + sql_texto(pedidox.pedido.cliente.numero) + "'),0,6) from dual"));
                            }
                            catch
                            {
                                
                            }

                            // Cuts bairro to 49 characters. An empty bairro is then replaced with
                            // "...", so in this phase the field is never passed on empty.
                            p_bairro = pedidox.pedido.cliente.bairro.Substring(0, Math.Min(pedidox.pedido.cliente.bairro.Length, 49));
                            if (p_bairro.Length == 0)
                            {
                                p_bairro = "...";
                            }


                            p_cep = pedidox.pedido.cliente.cep;

                            p_email = pedidox.pedido.cliente.email;

                            p_ddd = "";
                            p_fone = pedidox.pedido.cliente.celular;

                            // Imported orders always get representative 1, and further down
                            // payment form 1.
                            p_repres = 1;

                            // The carrier's cnpj goes through the same f_sist_tira_char call. The
                            // match in sist_correntista is filtered by empresa only, not filial.
                            String x_cpf_cnpj_transp = Classe.DBRetornaValor(" select f_sist_tira_char('" + sql_texto(pedidox.pedido.transporte.cnpj) + "') from dual");

                            query = "select to_char(codigo) from sist_correntista "+
                                              " where cpf_cnpj = '"+ sql_texto(x_cpf_cnpj_transp)+"' " +
                                              " and empresa = "+ _empresa +"";
                            String codigo_transp = Classe.DBRetornaValor(query);


                            // p_transp takes whatever DBRetornaValor returned, including the value
                            // it gives when no carrier matches.
                            p_transp = codigo_transp;

                            p_forma_pagto = 1;

                            // p_parcelas is the count of installment entries, so three entries
                            // give 3. A null list leaves the reset value.
                            if (pedidox.pedido.parcelas != null)
                            {
                                int x_contar_parcela_pedido = 0;
                                foreach (var parcelax in pedidox.pedido.parcelas)
                                {
                                    x_contar_parcela_pedido = x_contar_parcela_pedido + 1;
                                }
                                p_parcelas = x_contar_parcela_pedido;
                            }

                            p_complemento = pedidox.pedido.cliente.complemento;
                            p_especie = "0";
                            // ie is copied only when it is not null; otherwise p_insc_estadual
                            // keeps the reset value.
                            if (pedidox.pedido.cliente.ie != null)
                            {
                                p_insc_estadual = pedidox.pedido.cliente.ie;
                            }
                            p_nome_cliente = pedidox.pedido.cliente.nome;
                            p_nome_fantasia = pedidox.pedido.cliente.nome;
                            // The first due date is the emission text, so it is empty whenever the
                            // date formatting above failed.
                            p_vencto_primeira = p_emissao;
                            p_placa_transp = "";
                            p_obs = pedidox.pedido.observacoes;
                            p_frete = pedidox.pedido.transporte.tipo_frete;
                            p_prazos = "0";
                            p_obs_nota = "";
                            // Freight, product total and sale total are each divided by 100, so
                            // valorfrete 2500 becomes 25.0. The 100F literal is promoted to
                            // double, so the arithmetic runs in double.
                            p_valor_frete = Convert.ToDouble(pedidox.pedido.valorfrete) / 100F;
                            p_valor_despesas = 0;
                            p_valor_entrada = 0;
                            p_total_pedido = Convert.ToDouble(pedidox.pedido.totalprodutos) / 100F;
                            // Freight is added to the scaled sale total: valorfrete 1500 and
                            // totalvenda 10000 give 15 + 100 = 115.
                            p_valor_pedido = p_valor_frete + Convert.ToDouble(pedidox.pedido.totalvenda)/100F;
                            // Unlike the amounts above, desconto is taken as it comes, without
                            // dividing by 100.
                            p_valor_desconto = Convert.ToDouble(pedidox.pedido.desconto);
                            // The discount percentage is desconto over the product total, times
                            // 100. totalprodutos 20000 (200.0) with desconto 20 gives 10. With a
                            // product total of 0, the double division yields infinity or NaN
                            // instead of throwing.
                            p_perc_desconto = (p_valor_desconto / p_total_pedido) * 100F;

                            // A cancelled order only gets its local situacao set to 1; no header
                            // or items are passed on for it.
                            if (p_situacao == 1)
                            {
                                OracleConnection connx = Classe.ConexaoBanco();
                                // The update matches the local row by Bling's order number, so it
                                // changes nothing unless a local order with that pedido already
                                // exists.
                                OracleCommand cmdx = Classe.ConexaoComando(" update coml_pedido "+
                                                                                                " set situacao = 1 " +
                                                                                                " where empresa = "+ _empresa +" " +
                                                                                                " and filial = "+ _filial +" " +
                                                                                                " and pedido = '"+ sql_texto(pedido_comanda) +"'");

                                
                                try
                                {
                                    cmdx.Connection = connx;
                                    cmdx.CommandType = CommandType.Text;
                                    connx.Open();
                                    cmdx.ExecuteNonQuery();
                                    connx.Close();
                                }
                                catch (Exception ex) {
                                    // On failure the error is shown and the method returns,
                                    // skipping the remaining orders and all of phase two.
                                    MessageBox.Show("Erro: " + ex);
                                    cmdx.Dispose();
                                    connx.Dispose();
                                    connx.Close();
                                    return;
                                }
                                
                                cmdx.Dispose();
                                connx.Dispose();
                                connx.Close();

                            }
                            else
                            {
                                // The header goes first, then the items. GravarPedidoItens takes
                                // no arguments, so the p_ item fields must be assigned before each
                                // call.
                                GravarCabecalhoPedido();

                                    // x_contar_item numbers items from 1 and is copied into
                                    // p_sequencia_item.
                                    int x_contar_item = 0;
                                    foreach (var itemx in pedidox.pedido.itens) {

                                    x_contar_item = x_contar_item + 1;
                                    // Clears the item fields at the start of each Bling item, so a
                                    // value not set below cannot carry over from the previous
                                    // item.
                                    p_qtde = 0;
                                    p_preco_unitario = 0;
                                    p_valor_item = 0;
                                    p_produto = "";
                                    p_descricao = "";
                                    p_observacao = "";
                                    p_sequencia_item = 0;
                                    p_id_item = "";

                                    //Kit
                                    String codigo_kitx = itemx.item.codigo;


                                    // Counts the components registered under this item code as a
                                    // kit. A nonzero count sends the item to the component
                                    // expansion below; zero or an empty result treats it as a
                                    // plain item.
                                    query = "select to_char(count(*)) from enge_produto_kit "+
                                              " where codigo_kit = '"+ sql_texto(codigo_kitx) +"' " +
                                              " and empresa = "+ _empresa +" " +
                                              " and filial = "+ _filial;
                                    String qtde_produtos_kit = Classe.DBRetornaValor(query);

                                    int x_qtde_produtos_kit = 0;
                                    if (qtde_produtos_kit.Length > 0)
                                    {
                                        x_qtde_produtos_kit = Convert.ToInt32(qtde_produtos_kit);
                                    }

                                    // Sequence example: if the first item is a two-component kit,
                                    // its components get 1 and 2, the counter then stands at 3,
                                    // and the next item's increment makes it 4.
                                    if (x_qtde_produtos_kit > 0)
                                    {
                                        // Reads each component's product code, its quantity in the
                                        // kit and its description. The join to
                                        // v_enge_produto_cadastro on empresa and produto drops any
                                        // component missing from that view.
                                        query = @" select a.produto, 
                                              to_char(a.qtde) qtde, b.desc_produto
                                              from enge_produto_kit a, v_enge_produto_cadastro b
                                              where a.codigo_kit = '"+ sql_texto(codigo_kitx) +"' "+ 
                                              " and a.empresa = b.empresa "+
                                              " and a.produto = b.produto "+
                                              " and a.empresa =  "+ _empresa +" " +
                                              " and a.filial  = "+ _filial;
                                        // Each kit uses its own connection and command, disposed
                                        // after the component loop ends.
                                        OracleConnection conny = Classe.ConexaoBanco();
                                        OracleCommand cmdy = Classe.ConexaoComando(query);
                                        cmdy.Connection = conny;
                                        cmdy.CommandType = CommandType.Text;
                                        try
                                        {
                                            conny.Open();
                                            OracleDataReader dry = Classe.DBReader();
                                            dry = cmdy.ExecuteReader();

                                            while (dry.Read())
                                            {

                                                // The item fields are reset again for every
                                                // component row, for the same reason as at the start
                                                // of each item.
                                                p_qtde = 0;
                                                p_preco_unitario = 0;
                                                p_valor_item = 0;
                                                p_produto = "";
                                                p_descricao = "";
                                                p_observacao = "";
                                                p_sequencia_item = 0;
                                                p_id_item = "";

                                                string x_produto_kit = dry.GetString(0);
                                                string x_qtd_produto_kit = dry.GetString(1);
                                                // A kit item becomes one local item per component.
                                                // The kit's unit price is split evenly by the number
                                                // of components, and each share by the component's
                                                // quantity in the kit, rounded to 2 places. For
                                                // example, 100.00 over 2 components, one with qtde 1
                                                // and one with qtde 4, gives 50.00 and 12.50.
                                                // Component quantity is the ordered quantity times
                                                // the component's quantity in the kit, so 2 kits of
                                                // a component with qtde 3 gives 6.
                                                double x_valor_produto_kit = Math.Round(Convert.ToDouble(itemx.item.valorunidade) / x_qtde_produtos_kit / Convert.ToDouble(x_qtd_produto_kit), 2);
                                                double x_qtd_kit = Math.Round(Convert.ToDouble(itemx.item.quantidade) * Convert.ToDouble(x_qtd_produto_kit),2);

                                                p_qtde = x_qtd_kit;
                                                p_preco_unitario = x_valor_produto_kit;
                                                // The line value multiplies the already-rounded unit
                                                // share by the quantity and is not rounded again.
                                                // For example, 12.50 times 8 gives 100.0.
                                                p_valor_item = x_valor_produto_kit * x_qtd_kit;
                                                p_produto = x_produto_kit;
                                                // The component description is cut to 99 characters.
                                                p_descricao = dry.GetString(2).Substring(0, Math.Min(dry.GetString(2).Length, 99));
                                                p_observacao = "";
                                                p_sequencia_item = x_contar_item;
                                                p_id_item = "";

                                                // Components with an empty product code are skipped.
                                                // Any exception from GravarPedidoItens is swallowed,
                                                // so the loop continues with the next component.
                                                try
                                                {
                                                    if (p_produto.Length > 0)
                                                    {
                                                        GravarPedidoItens();
                                                    }
                                                }
                                                catch
                                                {

                                                }

                                                // Advances the sequence so each component gets its
                                                // own number.
                                                x_contar_item = x_contar_item + 1;

                                            }

                                        }
                                        catch (Exception ex)
                                        {
                                            // A failure in the component query is shown, and
                                            // processing moves on to the next Bling item.
                                            // Components already passed to GravarPedidoItens
                                            // before the failure are not undone here.
                                            MessageBox.Show("Erro: " + ex);
                                            cmdy.Dispose();
                                            conny.Dispose();
                                            conny.Close();
                                        }
                                        cmdy.Dispose();
                                        conny.Dispose();
                                        conny.Close();

                                    }
                                    else
                                    {

                                        // A plain item keeps Bling's quantity and unit price,
                                        // rounded to 2 places. The line value is rounded from the
                                        // unrounded product, so quantity 3 at 3.333 gives 10.00
                                        // rather than 3 times 3.33 (9.99).
                                        p_qtde = Math.Round(Convert.ToDouble(itemx.item.quantidade), 2);
                                        p_preco_unitario = Math.Round(Convert.ToDouble(itemx.item.valorunidade), 2);
                                        p_valor_item = Math.Round(Convert.ToDouble(itemx.item.valorunidade) * Convert.ToDouble(itemx.item.quantidade), 2);
                                        p_produto = itemx.item.codigo;
                                        // The description is cut to 99 characters; detailed text
                                        // goes to p_observacao as it is.
                                        p_descricao = itemx.item.descricao.Substring(0, Math.Min(itemx.item.descricao.Length, 99));
                                        p_observacao = itemx.item.descricaoDetalhada;
                                        p_sequencia_item = x_contar_item;
                                        p_id_item = "";

                                        try
                                        {
                                            if (p_produto.Length > 0)
                                            {
                                                GravarPedidoItens();
                                            }
                                        }
                                        catch
                                        {

                                        }

                                    }
                                }
                            }

                            p = p + 1;
                        }
                    }

                    //Fim do resgate do numero do pedido no bling

                }

            } catch (Exception ex) {
                // Shows any phase-one error, including HTTP and JSON failures. Execution then
                // falls through to phase two rather than returning.
                MessageBox.Show("Erro: " + ex);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }
            cmd.Dispose();
            conn.Dispose();
            conn.Close();


            // Both counters default to 1 when tbDiasBling is empty. x_contar_dias sets the number
            // of passes, and x_contar_dias_desconto is the offset of the day being fetched.
            int x_contar_dias = 1;
            int x_contar_dias_desconto = 1;

            if (tbDiasBling.Text.Length > 0)
            {
                // Convert.ToInt16 throws on text that is not a number, and nothing in this method
                // catches it.
                x_contar_dias = Convert.ToInt16(tbDiasBling.Text);
                x_contar_dias_desconto = Convert.ToInt16(tbDiasBling.Text);
            }
            // Runs x_contar_dias + 1 passes. The offset starts at x_contar_dias and drops by one
            // at the end of each pass, so days run from oldest up to today. For example,
            // tbDiasBling 2 gives requests for today minus 2, minus 1 and today; an empty box
            // gives yesterday and today.
            for (int i = 0; i < x_contar_dias + 1; i++)
            {

                //Buscar o numero dos pedido da data de hoje
                String url_pedido_hoje = url_bling + "pedidos/json/?apikey=";

                // The token is read again on every pass, with the same filter as in phase one.
                String token_bling_filtro = Classe.DBRetornaValor(" select token_bling " +
                                                                                " from sist_empresa " +
                                                                                " where empresa = " + _empresa +
                                                                                " and filial = " + _filial);
                String x_data_emissao = "";
                String x_data_emissao_fim = "";

                // Start and end dates are computed the same way, so each request covers a single
                // emission day in dd/MM/yyyy.
                DateTime result = DateTime.Now;
                result = result.AddDays(-x_contar_dias_desconto);

                x_data_emissao = result.ToString("dd/MM/yyyy");

                result = DateTime.Now;
                result = result.AddDays(-x_contar_dias_desconto);

                x_data_emissao_fim = result.ToString("dd/MM/yyyy");

                // Produces a filter of the form &filters=dataEmissao[d TO d], appended after the
                // apikey value.
                String dataemissao = "&filters=dataEmissao["+ x_data_emissao + " TO "+ x_data_emissao_fim +"]";


                String url_pedido_hoje_complemento = url_pedido_hoje + token_bling_filtro + dataemissao;

                // Sets the same process-wide protocol list as in phase one.
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;


                // This phase has no surrounding try. A failed request, a body that cannot be
                // deserialized, or a null retorno throws out of the method.
                HttpClient httpClient_pedido_hoje = new HttpClient();

                var msg_pedido_hoje = httpClient_pedido_hoje.GetAsync(url_pedido_hoje_complemento);

                

                string rawrespose_pedido_hoje = msg_pedido_hoje.Result.Content.ReadAsStringAsync().Result;

                var resultado_pedido_hoje = JsonConvert.DeserializeObject<pedido_bling.Rootobject>(rawrespose_pedido_hoje);

                // A null list skips this day; the offset still moves on to the next day.
                var pedidos_pedido_hoje = resultado_pedido_hoje.retorno.pedidos;

                int p_hoje = 0;

                if (pedidos_pedido_hoje != null)
                {
                    foreach (var pedidox_pedido_hoje in pedidos_pedido_hoje)
                    {
                        // From here each order goes through the same mapping as in phase one. An
                        // order that is pending locally and also emitted on a fetched day is
                        // therefore handled twice in one run.
                        limpar_cabecalho_pedido();

                        pedido_comanda = pedidox_pedido_hoje.pedido.numero;
                        p_pedido_internet = pedidox_pedido_hoje.pedido.numeroPedidoLoja;

                        if (pedidox_pedido_hoje.pedido.situacao == "Em Aberto")
                        {
                            p_situacao = 0;
                        }

                        if (pedidox_pedido_hoje.pedido.situacao == "Atendido")
                        {
                            p_situacao = 2;
                        }

                        if (pedidox_pedido_hoje.pedido.situacao == "Cancelado")
                        {
                            p_situacao = 1;
                        }

                        String x_emissao = "";
                        try
                        {
                            x_emissao = pedidox_pedido_hoje.pedido.data.ToString("dd/MM/yyyy");

                        }
                        catch
                        {

                        }

                        p_emissao = x_emissao;


                        // Cleans the client document through the database, as in phase one.
                        p_cpf_cnpj = Classe.DBRetornaValor(" select f_sist_tira_char('" + sql_texto(pedidox_pedido_hoje.pedido.cliente.cnpj) + "') from dual");

                        query = "select to_char(cliente) from coml_pedido "+
                                              " where pedido = '"+ sql_texto(pedido_comanda) +"' "+
                                              " and empresa = "+ _empresa +" " +
                                              " and filial = "+ _filial;
                        String bling_cliente = Classe.DBRetornaValor(query);

                        if (bling_cliente.Length > 0)
                        {
                            p_codigo_cliente = bling_cliente;
                        }

                        try
                        {

                            // Uses the same city lookup and the same fallback code as phase one.
                            p_cidade = Convert.ToInt32(Classe.DBRetornaValor("select to_char(F_CIDADE_CONV ('" + sql_texto(pedidox_pedido_hoje.pedido.cliente.cidade) + "','" + sql_texto(pedidox_pedido_hoje.pedido.cliente.uf) + "')) from dual"));
                        }
                        catch
                        {
                            p_cidade = 4213;
                        }

                        p_endereco = pedidox_pedido_hoje.pedido.cliente.endereco.Substring(0, Math.Min(pedidox_pedido_hoje.pedido.cliente.endereco.Length, 59));

                        try
                        {
                            // Keeps the same six-character house number. If the result is not an
                            // integer, p_numero keeps its reset value.
                            p_numero = Convert.ToInt32(Classe.DBRetornaValor(" select substr(f_sist_tira_char('" + sql_texto(pedidox_pedido_hoje.pedido.cliente.numero) + "'),0,6) from dual"));
                        }
                        catch
                        {

                        }

                        // Bairro is cut to 49 characters, but in this phase an empty value is kept
                        // as it is rather than replaced with "...".
                        p_bairro = pedidox_pedido_hoje.pedido.cliente.bairro.Substring(0, Math.Min(pedidox_pedido_hoje.pedido.cliente.bairro.Length, 49));


                        p_cep = pedidox_pedido_hoje.pedido.cliente.cep;

                        p_email = pedidox_pedido_hoje.pedido.cliente.email;

                        p_ddd = "";
                        p_fone = pedidox_pedido_hoje.pedido.cliente.celular;

                        p_repres = 1;

                        // The carrier lookup again filters sist_correntista by empresa only.
                        String x_cpf_cnpj_transp = Classe.DBRetornaValor(" select f_sist_tira_char('" + sql_texto(pedidox_pedido_hoje.pedido.transporte.cnpj) + "') from dual");

                        query = "select to_char(codigo) from sist_correntista "+
                                          " where cpf_cnpj = '"+ sql_texto(x_cpf_cnpj_transp) +"' " +
                                          " and empresa = "+ _empresa +"";
                        String codigo_transp = Classe.DBRetornaValor(query);

                        p_transp = codigo_transp;

                        p_forma_pagto = 1;

                        if (pedidox_pedido_hoje.pedido.parcelas != null)
                        {
                            int x_contar_parcela_pedido = 0;
                            foreach (var parcelax in pedidox_pedido_hoje.pedido.parcelas)
                            {
                                x_contar_parcela_pedido = x_contar_parcela_pedido + 1;
                            }
                            p_parcelas = x_contar_parcela_pedido;
                        }

                        p_complemento = pedidox_pedido_hoje.pedido.cliente.complemento;
                        p_especie = "0";
                        if (pedidox_pedido_hoje.pedido.cliente.ie != null)
                        {
                            p_insc_estadual = pedidox_pedido_hoje.pedido.cliente.ie;
                        }
                        p_nome_cliente = pedidox_pedido_hoje.pedido.cliente.nome;
                        p_nome_fantasia = pedidox_pedido_hoje.pedido.cliente.nome;
                        p_vencto_primeira = p_emissao;
                        p_placa_transp = "";
                        p_obs = pedidox_pedido_hoje.pedido.observacoes;
                        p_frete = pedidox_pedido_hoje.pedido.transporte.tipo_frete;
                        p_prazos = "0";
                        p_obs_nota = "";
                        // Amounts use the same divide-by-100 scaling as phase one, with desconto
                        // again left unscaled.
                        p_valor_frete = Convert.ToDouble(pedidox_pedido_hoje.pedido.valorfrete) / 100F;
                        p_valor_despesas = 0;
                        p_valor_entrada = 0;
                        p_total_pedido = Convert.ToDouble(pedidox_pedido_hoje.pedido.totalprodutos) / 100F;
                        p_valor_pedido = p_valor_frete + Convert.ToDouble(pedidox_pedido_hoje.pedido.totalvenda) / 100F;
                        p_valor_desconto = Convert.ToDouble(pedidox_pedido_hoje.pedido.desconto);
                        // Gives the same infinity or NaN result when the product total is 0.
                        p_perc_desconto = (p_valor_desconto / p_total_pedido) * 100F;

                        // A cancelled order again only gets its local situacao set to 1.
                        if (p_situacao == 1)
                        {
                            OracleConnection connx = Classe.ConexaoBanco();
                            OracleCommand cmdx = Classe.ConexaoComando(" update coml_pedido " +
                                                                                            " set situacao = 1 " +
                                                                                            " where empresa = " + _empresa + " " +
                                                                                            " and filial = " + _filial + " " +
                                                                                            " and pedido = '" + sql_texto(pedido_comanda) + "'");


                            try
                            {
                                cmdx.Connection = connx;
                                cmdx.CommandType = CommandType.Text;
                                connx.Open();
                                cmdx.ExecuteNonQuery();
                                connx.Close();
                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show("Erro: " + ex);
                                cmdx.Dispose();
                                connx.Dispose();
                                connx.Close();
                                // Returning here also abandons the remaining days of the loop.
                                return;
                            }

                            cmdx.Dispose();
                            connx.Dispose();
                            connx.Close();

                        }
                        else
                        {
                            // Header then items, with the same field order as phase one.
                            GravarCabecalhoPedido();

                            // The item sequence restarts at 1 for every order.
                            int x_contar_item = 0;
                            foreach (var itemx in pedidox_pedido_hoje.pedido.itens)
                            {

                                x_contar_item = x_contar_item + 1;
                                p_qtde = 0;
                                p_preco_unitario = 0;
                                p_valor_item = 0;
                                p_produto = "";
                                p_descricao = "";
                                p_observacao = "";
                                p_sequencia_item = 0;
                                p_id_item = "";

                                //Kit
                                String codigo_kitx = itemx.item.codigo;

                                // Runs the same kit component count as phase one, keyed on the
                                // item code.
                                query = "select to_char(count(*)) from enge_produto_kit "+
                                              " where codigo_kit = '"+ sql_texto(codigo_kitx) +"' " +
                                              " and empresa = "+ _empresa +" " +
                                              " and filial = "+ _filial;
                                String qtde_produtos_kit = Classe.DBRetornaValor(query);

                                int x_qtde_produtos_kit = 0;
                                if (qtde_produtos_kit.Length > 0)
                                {
                                    x_qtde_produtos_kit = Convert.ToInt32(qtde_produtos_kit);
                                }

                                if (x_qtde_produtos_kit > 0)
                                {
                                    // Uses the same component query as phase one, with the same
                                    // join to the product view.
                                    query = @" select a.produto, 
                                              to_char(a.qtde) qtde, b.desc_produto
                                              from enge_produto_kit a, v_enge_produto_cadastro b
                                              where a.codigo_kit = '"+ sql_texto(codigo_kitx) +"' "+ 
                                              " and a.empresa = b.empresa "+
                                              " and a.produto = b.produto "+
                                              " and a.empresa =  "+ _empresa +" " +
                                              " and a.filial  = "+ _filial;
                                    OracleConnection conny = Classe.ConexaoBanco();
                                    OracleCommand cmdy = Classe.ConexaoComando(query);
                                    cmdy.Connection = conny;
                                    cmdy.CommandType = CommandType.Text;
                                    try
                                    {
                                        conny.Open();
                                        OracleDataReader dry = Classe.DBReader();
                                        dry = cmdy.ExecuteReader();

                                        while (dry.Read())
                                        {

                                            p_qtde = 0;
                                            p_preco_unitario = 0;
                                            p_valor_item = 0;
                                            p_produto = "";
                                            p_descricao = "";
                                            p_observacao = "";
                                            p_sequencia_item = 0;
                                            p_id_item = "";

                                            string x_produto_kit = dry.GetString(0);
                                            // The quantity column arrives as text from to_char and
                                            // is parsed with the current culture.
                                            string x_qtd_produto_kit = dry.GetString(1);
                                            // The component price and quantity are derived exactly
                                            // as in the first phase. For example, 90.00 over 2
                                            // components of qtde 1 gives 45.00 each.
                                            double x_valor_produto_kit = Math.Round(Convert.ToDouble(itemx.item.valorunidade) / x_qtde_produtos_kit / Convert.ToDouble(x_qtd_produto_kit), 2);
                                            double x_qtd_kit = Math.Round(Convert.ToDouble(itemx.item.quantidade) * Convert.ToDouble(x_qtd_produto_kit), 2);

                                            p_qtde = x_qtd_kit;
                                            p_preco_unitario = x_valor_produto_kit;
                                            p_valor_item = x_valor_produto_kit * x_qtd_kit;
                                            p_produto = x_produto_kit;
                                            // In this phase the component description is kept at
                                            // full length, unlike the 99-character cut in phase
                                            // one.
                                            p_descricao = dry.GetString(2);
                                            p_observacao = "";
                                            p_sequencia_item = x_contar_item;
                                            p_id_item = "";

                                            try
                                            {
                                                if (p_produto.Length > 0)
                                                {
                                                    // Exceptions from GravarPedidoItens are again
                                                    // swallowed per component.
                                                    GravarPedidoItens();
                                                }
                                            }
                                            catch
                                            {

                                            }

                                            // Gives each component its own sequence number, as in
                                            // phase one.
                                            x_contar_item = x_contar_item + 1;

                                        }

                                    }
                                    catch (Exception ex)
                                    {
                                        // A component query failure is shown, and processing moves
                                        // on to the next item.
                                        MessageBox.Show("Erro: " + ex);
                                        cmdy.Dispose();
                                        conny.Dispose();
                                        conny.Close();
                                    }
                                    cmdy.Dispose();
                                    conny.Dispose();
                                    conny.Close();

                                }
                                else
                                {

                                    // Plain items use the same rounding as phase one.
                                    p_qtde = Math.Round(Convert.ToDouble(itemx.item.quantidade), 2);
                                    p_preco_unitario = Math.Round(Convert.ToDouble(itemx.item.valorunidade), 2);
                                    p_valor_item = Math.Round(Convert.ToDouble(itemx.item.valorunidade) * Convert.ToDouble(itemx.item.quantidade), 2);
                                    p_produto = itemx.item.codigo;
                                    // The description is passed at full length here.
                                    p_descricao = itemx.item.descricao;
                                    p_observacao = itemx.item.descricaoDetalhada;
                                    p_sequencia_item = x_contar_item;
                                    p_id_item = "";

                                    try
                                    {
                                        if (p_produto.Length > 0)
                                        {
                                            GravarPedidoItens();
                                        }
                                    }
                                    catch
                                    {

                                    }

                                }
                            }
                        }

                        p_hoje = p_hoje + 1;
                    }
                }

                //Fim do resgate do numero do pedido no bling

                x_contar_dias_desconto = x_contar_dias_desconto - 1;

            }


            //Fim de buscar o numero dos pedido da data de hoje
            

        }

        /// <summary>
        /// Escapes text for a single-quoted SQL literal by doubling each apostrophe, so it's
        /// becomes it''s. A null value returns null, and concatenating null adds nothing, so the
        /// query receives an empty literal.
        /// </summary>
        private static string sql_texto(string valor)
        {
            return valor == null ? null : valor.Replace("'", "''");
        }
    }
}
