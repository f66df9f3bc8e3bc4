/*
 * Saves an order from this form to Oracle in two stages, both driven by the save button. First the
 * header goes through the stored procedure pkgBelvebex.Belvebex_pedido. Then every new or edited
 * grid row goes through pkgBelvebex.Belvebex_pedido_itens, all inside one transaction. The header
 * call must run first, because it writes the generated order number into TxtPedidoGravar and the
 * branch into _filialPedido, and the item call reads both. Each stage reports its outcome through
 * shared state (_cabecalhoGravado for the header, erro_gravar_itens for the items), which the
 * click handler checks before going on.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Windows.Forms;
using System.Data.OracleClient;
using C1.Win.C1Input;
using C1.Win.C1FlexGrid;
using C1.Win.C1Command;
using C1.Win.C1List;
using ZXing;
using ZXing.Common;
using Newtonsoft.Json;

namespace Belvebex
{
    public partial class FormPedidoLoja : Form
    {
        /// <summary>
        /// True only after the header procedure has run and its output values have been read; the
        /// click handler checks it to decide whether items may be saved.
        /// </summary>
        private bool _cabecalhoGravado;

        /// <summary>
        /// Collects header values from the form controls, checks the representative and address
        /// number, and calls the header procedure; on success it reads back the order number,
        /// branch and client code.
        /// </summary>
        private void GravarCabecalhoPedido()
        {
            // Reset first, so that any early return or failure below leaves the flag false and
            // stops the item save.
            _cabecalhoGravado = false;
            try { pdPercDesconto.Text = pdPercDesconto.Text; }
            catch { }
            // Blanks the item entry fields and the lot counter before saving; each assignment has
            // its own try, so a control that throws does not stop the save.
            try { pdProduto.Text = ""; }
            catch { }
            try { pdDescProduto.Text = ""; }
            catch { }
            try { pdUnidade.Text = ""; }
            catch { }
            try { pdQtde.Text = ""; }
            catch { }
            try { pdPrecoUnitario.Text = ""; }
            catch { }
            try { pdValorItem.Text = ""; }
            catch { }
            try { pdDescontoItem.Text = ""; }
            catch { }
            try { pdPercICMS.Text = ""; }
            catch { }
            try { pdPercIPI.Text = ""; }
            catch { }
            _qtdeLoteUsado = 0;
            try { pdOrdemCompra.Text = ""; }
            catch { }
            try { pdItemOC.Text = ""; }
            catch { }
            try { pdEstoqueAtual.Text = ""; }
            catch { }
            int tipoPedido = 0;
            int parcelas = 0;
            double perca_desconto = 0;
            double total = 0;
            double valor_pedido = 0;
            double valor_desconto = 0;
            double valor_frete = 0;
            double valor_despesas = 0;
            string emissao = "";
            string vencto = "";
            string validade = "";
            string previsao = "";
            string ordemTransp = "";
            string ordemVenExt = "";
            string ordemPreco = "0";
            string codIssqn;
            // The order type comes from the first checked button in this order: RBBonificado 5,
            // RBOrcamento 3, RBConsignado 4, RBFidelidade 6, RBServicos 1, otherwise 0.
            if (RBBonificado.Checked)
            {
                tipoPedido = 5;
            }
            else
            {
                if (RBOrcamento.Checked)
                {
                    tipoPedido = 3;
                }
                else
                {
                    if (RBConsignado.Checked)
                    {
                        tipoPedido = 4;
                    }
                    else
                    {
                        if (RBFidelidade.Checked)
                        {
                            tipoPedido = 6;
                        }
                        else
                        {
                            if (RBServicos.Checked)
                            {
                                tipoPedido = 1;
                            }
                            else
                            {
                                tipoPedido = 0;
                            }
                        }
                    }
                }
            }
            // When copia_pedido is "S", the type is forced to 3 whatever button is checked, and
            // the order number is cleared, so the procedure receives an empty p_pedido instead of
            // the source order's number.
            if (copia_pedido == "S")
            {
                tipoPedido = 3;
                TxtPedidoGravar.Text = "";
            }
            // Empty numeric boxes leave their variables at 0; non-empty text goes through Convert,
            // and a non-numeric value throws out of this method before the database call.
            if (pdParcelas.Text.Length > 0)
            {
                parcelas = Convert.ToInt32(pdParcelas.Text);
            }
            if (pdPercDesconto.Text.Length > 0)
            {
                perca_desconto = Convert.ToDouble(pdPercDesconto.Text);
            }
            if (pdDesconto.Text.Length > 0)
            {
                valor_desconto = Convert.ToDouble(pdDesconto.Text);
            }
            if (pdTotal.Text.Length > 0)
            {
                total = Convert.ToDouble(pdTotal.Text);
            }
            if (pdValorFrete.Text.Length > 0)
            {
                valor_frete = Convert.ToDouble(pdValorFrete.Text);
            }
            if (pdDespesas.Text.Length > 0)
            {
                valor_despesas = Convert.ToDouble(pdDespesas.Text);
            }
            if (pdValorComDesconto.Text.Length > 0)
            {
                valor_pedido = Convert.ToDouble(pdValorComDesconto.Text);
            }
            // Each combo value is read inside a try, because SelectedValue may be null with no
            // selection and ToString would throw; the default set above then stays.
            try
            {
                if (cbTransp.SelectedValue.ToString().Length > 0)
                {
                    ordemTransp = cbTransp.SelectedValue.ToString();
                }
            }
            catch
            { }
            try
            {
                if (cbVendedorExterno.SelectedValue.ToString().Length > 0)
                {
                    ordemVenExt = cbVendedorExterno.SelectedValue.ToString();
                }
            }
            catch
            { }
            // Freight defaults to "CIF" when cbFrete yields no value.
            string iFrete = "CIF";
            try
            {
                if (cbFrete.SelectedValue.ToString().Length > 0)
                {
                    iFrete = cbFrete.SelectedValue.ToString();
                }
            }
            catch
            { }
            // With no price table selected or readable, "0" is sent.
            try
            {
                if (cbTabelaPreco.SelectedValue.ToString().Length > 0)
                {
                    ordemPreco = cbTabelaPreco.SelectedValue.ToString();
                }
            }
            catch { ordemPreco = "0"; }
            // Dates go as day/month/year text without zero padding, so day 5 of month 3 becomes
            // "5/3/" followed by the year.
            emissao = pdEmissao.Value.Day + "/" + pdEmissao.Value.Month + "/" + pdEmissao.Value.Year;
            vencto = pdVencto.Value.Day + "/" + pdVencto.Value.Month + "/" + pdVencto.Value.Year;
            validade = pdValidade.Value.Day + "/" + pdValidade.Value.Month + "/" + pdValidade.Value.Year;
            previsao = pdEntrega.Value.Day + "/" + pdEntrega.Value.Month + "/" + pdEntrega.Value.Year;
            codIssqn = "";
            try
            {
                codIssqn = cbCodIssqn.SelectedValue.ToString();
            }
            catch { codIssqn = "0"; }
            // A code of "0", whether selected or set by the catch, is sent as an empty string.
            if (codIssqn == "0")
            {
                codIssqn = string.Empty;
            }
            var representante = 0;
            // Parsing the representative serves as a required-field check: no selection or a
            // non-numeric value shows a message and returns before any database work, leaving
            // _cabecalhoGravado false.
            try
            {
                representante = Convert.ToInt32(cbRepres.SelectedValue.ToString());
            }
            catch
            {
                MessageBox.Show("Informe um representante.", "Erro ao gravar pedido", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            var numeroEndereco = 0;
            // Same early-return check for the address number: text that Convert.ToInt32 rejects,
            // including an empty box, stops the save.
            try
            {
                numeroEndereco = Convert.ToInt32(pdNumeroEndereco.Text);
            }
            catch
            {
                MessageBox.Show("Informe um número de endereço válido, somente números.", "Erro ao gravar pedido", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            // The down payment is optional: empty or invalid text leaves it at 0.
            var valorEntrada = 0.0;
            try
            {
                valorEntrada = Convert.ToDouble(pdValorEntrada.Text);
            }
            catch { }
            // The connection and command come from Classe helpers; the command is bound to the
            // header procedure, and its parameters are added by name below.
            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand comm = Classe.ConexaoComando("pkgBelvebex.Belvebex_pedido");
            try
            {
                comm.Connection = conn;
                comm.CommandType = CommandType.StoredProcedure;
                comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido;
                comm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text;
                comm.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = tipoPedido;
                comm.Parameters.Add("p_emissao", OracleType.VarChar, 20).Value = emissao;
                comm.Parameters.Add("p_validade", OracleType.VarChar, 20).Value = validade;
                comm.Parameters.Add("p_previsao_entrega", OracleType.VarChar, 20).Value = previsao;
                comm.Parameters.Add("p_situacao", OracleType.Number, 5).Value = pdSituacao;
                comm.Parameters.Add("p_cpf_cnpj", OracleType.VarChar, 20).Value = pdCPFCNPJ.Text;
                comm.Parameters.Add("p_insc_estadual", OracleType.VarChar, 20).Value = pdInscEstadual.Text;
                comm.Parameters.Add("p_nome_cliente", OracleType.VarChar, 200).Value = pdNomeCliente.Text;
                comm.Parameters.Add("p_nome_fantasia", OracleType.VarChar, 200).Value = pdNomeFantasia.Text;
                comm.Parameters.Add("p_endereco", OracleType.VarChar, 100).Value = pdEndereco.Text;
                comm.Parameters.Add("p_numero", OracleType.Number, 5).Value = pdNumeroEndereco.Text;
                comm.Parameters.Add("p_bairro", OracleType.VarChar, 100).Value = pdBairro.Text;
                comm.Parameters.Add("p_cidade", OracleType.Number, 5).Value = CbCidade.SelectedValue;
                comm.Parameters.Add("p_cep", OracleType.VarChar, 10).Value = pdCEP.Text;
                comm.Parameters.Add("p_email", OracleType.VarChar, 100).Value = pdEmail.Text;
                comm.Parameters.Add("p_ddd", OracleType.VarChar, 10).Value = pdDDDFone.Text;
                comm.Parameters.Add("p_fone", OracleType.VarChar, 15).Value = pdFone.Text;
                comm.Parameters.Add("p_codigo_cliente", OracleType.VarChar, 10).Value = pdCodigoCliente.Text;
                comm.Parameters.Add("p_repres", OracleType.Number, 10).Value = cbRepres.SelectedValue;
                comm.Parameters.Add("p_transp", OracleType.VarChar, 10).Value = ordemTransp;
                comm.Parameters.Add("p_forma_pagto", OracleType.Number, 10).Value = cbFormaPagto.SelectedValue;
                comm.Parameters.Add("p_parcelas", OracleType.Number, 10).Value = parcelas;
                comm.Parameters.Add("p_vencto_primeira", OracleType.VarChar, 20).Value = vencto;
                comm.Parameters.Add("p_placa_transp", OracleType.VarChar, 10).Value = pdPlacaTransp.Text;
                comm.Parameters.Add("p_fatura_nfe", OracleType.VarChar, 15).Value = cbFaturar.SelectedValue;
                comm.Parameters.Add("p_total_pedido", OracleType.Number, 15).Value = total;
                comm.Parameters.Add("p_perc_desconto", OracleType.Number, 15).Value = perca_desconto;
                comm.Parameters.Add("p_valor_desconto", OracleType.Number, 15).Value = valor_desconto;
                comm.Parameters.Add("p_valor_pedido", OracleType.Number, 15).Value = valor_pedido;
                comm.Parameters.Add("p_obs", OracleType.VarChar, 1000).Value = pdOBS.Text;
                comm.Parameters.Add("p_obs_nota", OracleType.VarChar, 1000).Value = pdObsNota.Text;
                comm.Parameters.Add("p_usuario", OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario;
                comm.Parameters.Add("p_frete", OracleType.VarChar, 15).Value = iFrete;
                comm.Parameters.Add("p_qtde", OracleType.Number, 15).Value = qtdePedido;
                comm.Parameters.Add("p_vendedor_externo", OracleType.VarChar, 15).Value = ordemVenExt;
                // These three output parameters receive the order number, branch and client code
                // set by the procedure; they are read only after execution.
                comm.Parameters.Add("p_pedido_retorno", OracleType.VarChar, 15).Direction = ParameterDirection.Output;
                comm.Parameters.Add("p_filial_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output;
                comm.Parameters.Add("p_cliente_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output;
                comm.Parameters.Add("p_tabela_preco", OracleType.Number, 15).Value = ordemPreco;
                comm.Parameters.Add("p_complemento", OracleType.VarChar, 100).Value = pdComplemento.Text;
                comm.Parameters.Add("p_prazos", OracleType.VarChar, 200).Value = pdPrazos.Text;
                comm.Parameters.Add("p_valor_frete", OracleType.Number, 15).Value = valor_frete;
                comm.Parameters.Add("p_valor_entrada", OracleType.Number, 15).Value = valorEntrada;
                comm.Parameters.Add("p_cod_issqn", OracleType.VarChar, 10).Value = codIssqn;
                comm.Parameters.Add("p_mesa", OracleType.VarChar, 10).Value = "";
                comm.Parameters.Add("p_valor_despesas", OracleType.Number, 15).Value = valor_despesas;
                // Empty quantity and weight boxes are set to "0" in the form itself before
                // binding, so these numeric parameters never receive empty text, and the user sees
                // the zero afterwards.
                if (tbSOS.Text.Length == 0)
                {
                    tbSOS.Text = "0";
                }
                comm.Parameters.Add("p_sos", OracleType.Number, 15).Value = tbSOS.Text;
                if (tbQtdeEspecie.Text.Length == 0)
                {
                    tbQtdeEspecie.Text = "0";
                }
                comm.Parameters.Add("p_qtde_especie", OracleType.Number, 15).Value = tbQtdeEspecie.Text;
                if (tbPesoBruto.Text.Length == 0)
                {
                    tbPesoBruto.Text = "0";
                }
                if (tbPesoLiquido.Text.Length == 0)
                {
                    tbPesoLiquido.Text = "0";
                }
                comm.Parameters.Add("p_peso_bruto", OracleType.Number, 15).Value = tbPesoBruto.Text;
                comm.Parameters.Add("p_peso_liquido", OracleType.Number, 15).Value = tbPesoLiquido.Text;
                comm.Parameters.Add("p_especie", OracleType.VarChar, 30).Value = tbEspecie.Text;
                comm.Parameters.Add("p_pedido_internet", OracleType.VarChar, 30).Value = tbPedidoWeb.Text;
                // The connection is opened only here, after every parameter is bound, and closed
                // right after the single call.
                conn.Open();
                comm.ExecuteNonQuery();
                conn.Close();
                pdNumero.Text = comm.Parameters["p_pedido_retorno"].Value.ToString();
                TxtPedidoGravar.Text = pdNumero.Text; //Pego o pedido gerado na tela, pois ao mudar a condição, muda o pedido e ai o pedido nao esta na tabela
                // The branch returned by the procedure replaces _filialPedido, and
                // GravarPedidoItens sends that value with every item.
                _filialPedido = Convert.ToDecimal(comm.Parameters["p_filial_retorno"].Value.ToString());
                pdCodigoCliente.Text = comm.Parameters["p_cliente_retorno"].Value.ToString();
                // Set only after every output value has been read without an exception.
                _cabecalhoGravado = true;
            }
            catch (Exception e)
            {
                // On failure the full exception text is shown and the flag stays false, so the
                // click handler does not go on to the items.
                MessageBox.Show("Erro: " + e);
                comm.Dispose();
                conn.Dispose();
                conn.Close();
            }
            comm.Dispose();
            conn.Dispose();
            conn.Close();
        }

        /// <summary>
        /// Sends each grid row marked for insert or edit to the item procedure inside one
        /// ReadCommitted transaction, and reports the result in erro_gravar_itens: "N" after
        /// commit, "S" after rollback or any failure.
        /// </summary>
        private void GravarPedidoItens()
        {
            // erro starts as "S", so a failure before the loop counts as an error; it becomes "N"
            // only once the transaction exists.
            string erro = "S";
            string controle = "";
            double perc_desconto = 0;
            double perc_icms = 0;
            double perc_ipi = 0;
            double valor_custo = 0;
            double value = 0;
            int seq = 0;
            string lote = "";
            string loteValidade = "";
            string loteFabricacao = "";
            string usaLote = "";

            OracleConnection conn = Classe.ConexaoBanco();
            // The connection is opened up front because BeginTransaction needs an open connection.
            conn.Open();
            try
            {
                OracleCommand comm = Classe.ConexaoComando("pkgBelvebex.Belvebex_pedido_itens");
                comm.Connection = conn;
                comm.CommandType = CommandType.StoredProcedure;
                //Para que todos os itens sejam gravados em uma única transação
                OracleTransaction trans = conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);
                comm.Connection = conn;
                comm.CommandType = CommandType.StoredProcedure;
                // Binding the transaction to the command puts every ExecuteNonQuery in the loop
                // into it, so a failure on one row can undo rows already sent.
                comm.Transaction = trans;
                // controle de erro ao gravar itens
                erro = "N";
                // Starts at row 1, skipping the first grid row. Columns are read by fixed index: 1
                // product, 2 description, 3 unit, 4 quantity, 5 unit price, 6 item value, 7 to 9
                // percentages, 11 sequence, 12 cost, 13 control flag, 14 origin value, 17 to 19
                // lot data, 20 and 21 purchase order.
                for (int i = 1; i < fg.Rows.Count; i++)
                {
                    try
                    {
                        string produto = fg[i, 1].ToString();
                        try
                        {
                            // Single quotes in the product code are doubled before the code goes
                            // into the SQL text; if the lookup throws, usaLote falls back to "S",
                            // so the product is treated as needing a lot.
                            string comando = "select f_produto_usa_lote(" + _empresa + ", '" + produto.Replace("'", "''") + "') from dual";
                            usaLote = Classe.DBRetornaValor(comando);
                        }
                        catch
                        {
                            usaLote = "S";
                        }
                        // With lots shown, this check runs for every row, including rows that are
                        // not sent. When finishing an order that is not a quote, a product that
                        // uses lots must have a lot in column 17; otherwise the error is marked,
                        // finalizar is cleared and the loop ends, which leads to rollback.
                        if (_mostraLote == "S")
                        {
                            try
                            {
                                lote = fg[i, 17].ToString();
                            }
                            catch
                            {
                                lote = "";
                            }

                            if (!RBOrcamento.Checked && finalizar == "S" && usaLote == "S")
                            {
                                if (lote.Length == 0)
                                {
                                    MessageBox.Show("Não pode finalizar pedidos sem informar lote nos produtos!", "Lote ao Finalizar",
                                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                                    erro = "S";
                                    erro_gravar_itens = "S";
                                    finalizar = "N";
                                    break;
                                }
                            }
                        }
                        // Only rows whose column 13 is "I" or "E" are sent, and the others are
                        // skipped; in copy mode every row is sent with controle forced to "I", so
                        // all items are inserted under the new order.
                        if (fg[i, 13].ToString() == "I" || fg[i, 13].ToString() == "E" || copia_pedido == "S")
                        {
                            controle = (fg[i, 13].ToString());
                            if (copia_pedido == "S")
                            {
                                controle = "I";
                            }
                            // Empty percentage, sequence and cost cells become 0; a filled cell
                            // that is not numeric throws into the row catch below, which rolls
                            // back the whole item save.
                            if (fg[i, 7].ToString().Length == 0)
                            {
                                perc_desconto = 0;
                            }
                            else
                            {
                                perc_desconto = Convert.ToDouble(fg[i, 7]);
                            }
                            if (fg[i, 8].ToString().Length == 0)
                            {
                                perc_icms = 0;
                            }
                            else
                            {
                                perc_icms = Convert.ToDouble(fg[i, 8]);
                            }
                            if (fg[i, 9].ToString().Length == 0)
                            {
                                perc_ipi = 0;
                            }
                            else
                            {
                                perc_ipi = Convert.ToDouble(fg[i, 9]);
                            }
                            if (fg[i, 11].ToString().Length == 0)
                            {
                                seq = 0;
                            }
                            else
                            {
                                seq = Convert.ToInt32(fg[i, 11]);
                            }
                            if (fg[i, 12].ToString().Length == 0)
                            {
                                valor_custo = 0;
                            }
                            else
                            {
                                valor_custo = Convert.ToDouble(fg[i, 12]);
                            }
                            try
                            {
                                if (fg[i, 14].ToString().Length == 0)
                                {
                                    value = 0;
                                }
                                else
                                {
                                    value = Convert.ToDouble(fg[i, 14]);
                                }
                            }
                            catch
                            {
                                value = 0;
                            }
                            //Se o preço for maior que o permitido, grava 0 e depois atualiza com o preço correto
                            if (value > 999999999)
                            {
                                value = 0;
                            }
                            // The origin value is never sent below the unit price in column 5. For
                            // example, column 14 empty gives 0, so with a unit price of 12.5 the
                            // value sent is 12.5; column 14 at 20 with the same price stays 20.
                            if (value < Convert.ToDouble(fg[i, 5]))
                            {
                                value = Convert.ToDouble(fg[i, 5]);
                            }
                            // If reading a lot cell throws, an empty string is used for it.
                            try
                            {
                                lote = fg[i, 17].ToString();
                            }
                            catch
                            {
                                lote = "";
                            }
                            try
                            {
                                loteValidade = fg[i, 18].ToString();
                            }
                            catch
                            {
                                loteValidade = "";
                            }
                            try
                            {
                                loteFabricacao = fg[i, 19].ToString();
                            }
                            catch
                            {
                                loteFabricacao = "";
                            }
                            // Parameters are added fresh for each sent row and cleared at the end
                            // of the iteration, because the same command object is reused for
                            // every row.
                            comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                            comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido;
                            comm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text;
                            comm.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = fg[i, 1].ToString();
                            comm.Parameters.Add("p_seq_receb", OracleType.Number, 20).Value = seq;
                            comm.Parameters.Add("p_descricao", OracleType.VarChar, 200).Value = fg[i, 2].ToString();
                            comm.Parameters.Add("p_unidade", OracleType.VarChar, 20).Value = fg[i, 3].ToString();
                            comm.Parameters.Add("p_qtde", OracleType.Number, 20).Value = fg[i, 4];
                            comm.Parameters.Add("p_preco_unitario", OracleType.Number, 20).Value = fg[i, 5];
                            comm.Parameters.Add("p_valor_item", OracleType.Number, 20).Value = fg[i, 6];
                            comm.Parameters.Add("p_perc_desconto", OracleType.Number, 7).Value = perc_desconto;
                            comm.Parameters.Add("p_perc_icms", OracleType.Number, 20).Value = perc_icms;
                            comm.Parameters.Add("p_perc_ipi", OracleType.Number, 20).Value = perc_ipi;
                            comm.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario;
                            comm.Parameters.Add("p_excluido", OracleType.VarChar, 1).Value = 'N';
                            comm.Parameters.Add("p_valor_custo", OracleType.Number, 10).Value = valor_custo;
                            // The procedure returns the item sequence, which is written back to
                            // column 11, so a later save of this grid sends it as p_seq_receb.
                            comm.Parameters.Add("p_seq_retorno", OracleType.Number, 15).Direction = ParameterDirection.Output;
                            comm.Parameters.Add("p_controle", OracleType.VarChar, 1).Value = controle;
                            comm.Parameters.Add("p_valor_origem", OracleType.Number, 15).Value = value;
                            //Ordem de Compra, somente quando informada no item
                            try
                            {
                                // The purchase order pair is bound only when column 20 holds text;
                                // an exception while reading these cells is swallowed, so the item
                                // still saves without them.
                                if (fg[i, 20].ToString().Length > 0)
                                {
                                    comm.Parameters.Add("p_ordem_compra", OracleType.VarChar, 15).Value = fg[i, 20];
                                    comm.Parameters.Add("p_item_compra", OracleType.Number, 7).Value = fg[i, 21];
                                }
                            }
                            catch
                            {

                            }
                            //Para verificar se o campo lote será passado para ter compatibilidade com os clientes que não tem o lote
                            if (_mostraLote == "S")
                            {
                                comm.Parameters.Add("p_lote_produto", OracleType.VarChar, 12).Value = lote;
                                comm.Parameters.Add("p_lote_validade", OracleType.VarChar, 10).Value = loteValidade;
                                comm.Parameters.Add("p_lote_fabricacao", OracleType.VarChar, 10).Value = loteFabricacao;
                                //Se for finalizar o pedido, deve verificar se no item tem lote
                                //        Caso não tenha, deve dar a mensagem e sair
                                if (!RBOrcamento.Checked && finalizar == "S" && usaLote == "S")
                                {
                                    if (lote.Length == 0)
                                    {
                                        MessageBox.Show("Não pode finalizar pedidos sem informar lote nos produtos!", "Lote ao Finalizar",
                                            MessageBoxButtons.OK, MessageBoxIcon.Error);
                                        erro = "S";
                                        erro_gravar_itens = "S";
                                        finalizar = "N";
                                        break;
                                    }
                                }
                            }
                            comm.ExecuteNonQuery();
                            fg[i, 11] = comm.Parameters["p_seq_retorno"].Value.ToString();
                        }
                    }
                    catch (Exception e)
                    {
                        //Se não deu certo, marca o erro para desfazer a gravação dos itens
                        erro = "S";
                        erro_gravar_itens = "S";
                        MessageBox.Show("Erro: " + e);
                        // The loop stops at the first failing row, and later rows are not
                        // attempted.
                        break;
                    }
                    // Runs after every row, sent or skipped, so the next row starts with no
                    // parameters; a break skips it, and the command is disposed afterwards.
                    comm.Parameters.Clear();
                }
                // Commit happens only when every row was either saved or skipped, and only here
                // does erro_gravar_itens become "N".
                if (erro == "N")
                {
                    trans.Commit();
                    erro_gravar_itens = "N";
                    comm.Dispose();
                }
                else
                {
                    // Any row error undoes every item write from this call; the header saved
                    // earlier used its own connection and is not part of this transaction.
                    trans.Rollback();
                    comm.Dispose();
                }
            }
            catch (Exception ex)
            {
                // Reached when creating the command or transaction fails, or when commit or
                // rollback throws; the items then count as failed.
                erro_gravar_itens = "S";
                MessageBox.Show("Erro: " + ex);
            }
            conn.Dispose();
            conn.Close();
        }
        /// <summary>
        /// Save button: checks the form, asks for confirmation, then saves the header and, only if
        /// that worked, the items.
        /// </summary>
        private void btGravar_Click(object sender, EventArgs e)
        {
            // A true result from VerificaCamposObrigatorios is treated as errors still to fix, and
            // the save stops.
            bool temTodosCamposObrigatorios = VerificaCamposObrigatorios();

            if (temTodosCamposObrigatorios)
            {
                MessageBox.Show("Favor corrigir os erros antes de gravar");
                return;
            }

            DialogResult dialogResult = DialogResult.No;
            dialogResult = MessageBox.Show("Confirma a gravação do pedido? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (dialogResult == DialogResult.Yes)
            {
                GravarCabecalhoPedido();
                // If the header failed or returned early, no item is sent.
                if (!_cabecalhoGravado)
                {
                    return;
                }
                GravarPedidoItens();
                // On success the grid is emptied and reloaded from the database, so it shows the
                // saved sequences and values.
                if (erro_gravar_itens == "N")
                {
                    inserirClicado = false;
                    AtualizaConsultaPedido();
                    int x = fg.Rows.Count - 1;
                    // Rows are removed from the last one down to row 1, so each removal leaves the
                    // indexes of the rows still to be removed unchanged; row 0 is kept.
                    for (int i = x; i > 0; i--)
                    {
                        fg.RemoveItem(i);
                    }
                    ConsultaPedido();
                    ConsultaPedidoItens();
                    // Focus returns to the product field, ready for the next item.
                    pdProduto.Focus();
                }
            }
        }
    }
}
