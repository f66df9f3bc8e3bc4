/*
 * Loads one delivery order from Oracle into the form and then prints, finalizes or cancels it,
 * using pkgBelvebex stored procedures and SQL built as text. Finalizing first saves the header and
 * items. Then, for branches below 500 with the fatura parameter set to "S", it picks a CFOP code
 * and sequence. That pick is fixed for two faturar choices, looked up by customer and state
 * otherwise, or chosen from a grid when several match. The fields codigoCFOP, codigoCFOPSeq,
 * _tipoPedido and the parameter strings are shared by btFinalizar_Click, the grid's double-click
 * handler and FinalizaPedido, so they must be set before FinalizaPedido runs. A return code of 0
 * from the finalize or cancel procedure moves pdSituacao to 2 or 1 and disables the form.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Globalization;
using System.Windows.Forms;
using C1.Win.C1List;
using C1.Win.C1Schedule;
using C1.Win.C1TrueDBGrid;
using ClasseBelvebex;
using Belvebex.My;
using Style = C1.Win.C1TrueDBGrid.Style;
using C1.Win.C1Input;

namespace Belvebex
{
    public partial class FormPedidoDelivery : Form
    {
        /// <summary>
        /// Resets the fields with HabilitaCampos and InicializaCampos before reading, so fields
        /// absent from the result stay at their initial values. Every cursor row overwrites the
        /// same controls, so if several rows come back the last one wins. With no rows,
        /// TxtPedidoGravar and the other fields are left as InicializaCampos set them.
        /// </summary>
        private void ConsultaPedido()
        {
            HabilitaCampos();
            InicializaCampos();
            OracleConnection conexao = Classe.ConexaoBanco();
            conexao.Open();
            // The procedure takes company, branch and order number and returns the order in the
            // output cursor cursor_pedido.
            OracleCommand operador = Classe.ConexaoComando("pkgBelvebex.belvebex_consulta_pedido");
            operador.Connection = conexao;
            operador.CommandType = CommandType.StoredProcedure;

            operador.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa;
            // _filialPedido is the branch searched here, and it is then replaced by the row's own
            // filial value inside the loop.
            operador.Parameters.Add("p_filial", OracleType.Number, 20).Value = _filialPedido;
            operador.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = pdNumero.Text;
            operador.Parameters.Add("cursor_pedido", OracleType.Cursor).Direction = ParameterDirection.Output;
            // Any failure while reading or converting a column shows the exception and leaves the
            // fields filled up to that column; the steps after the catch still run.
            try
            {
                var reader = Classe.DBReader();
                reader = operador.ExecuteReader();
                while (reader.Read())
                {
                    TxtPedidoGravar.Text = pdNumero.Text;
                    pdBairro.Text = reader["bairro"].ToString();
                    pdCEP.Text = reader["cep"].ToString();
                    pdCodigoCliente.Text = reader["cliente"].ToString();
                    pdCPFCNPJ.Text = reader["cpf_cnpj"].ToString();
                    pdDDDFone.Text = reader["ddd_fone"].ToString();
                    pdEmail.Text = reader["e_mail"].ToString();
                    // An empty emissao becomes "" and Convert.ToDateTime throws, which ends the
                    // loop through the catch below.
                    pdEmissao.Value = Convert.ToDateTime(reader["emissao"].ToString());
                    pdEndereco.Text = reader["endereco"].ToString();
                    pdFone.Text = reader["fone"].ToString();
                    pdInscEstadual.Text = reader["insc_estadual"].ToString();
                    pdNomeCliente.Text = reader["nome"].ToString();
                    pdNumeroEndereco.Text = reader["numero"].ToString();
                    pdOBS.Text = reader["obs"].ToString();
                    pdParcelas.Text = reader["parcelas_titulo"].ToString();
                    _filialPedido = Convert.ToDecimal(reader["filial"].ToString());
                    // pdSituacao is tested elsewhere in this form: 0 is required to finalize, 1 is
                    // rejected by cancel, and 2 is set after a successful finalize.
                    pdSituacao = Convert.ToInt32(reader["situacao"].ToString());
                    pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao);
                    pdCupom.Text = reader["cupom_fiscal"].ToString();
                    PercDescontoPedido = reader["perc_desconto"].ToString();
                    pdVencto.Value = Convert.ToDateTime(reader["data_faturar"].ToString());
                    CbCidade.SelectedValue = reader["cidade"].ToString();
                    // The stored faturar code is mapped to combo values: "S" selects "1", "C"
                    // selects "C", "N" selects "3", and any other code is used as the combo value
                    // unchanged. For example, a row with 'N' selects the item whose value is "3",
                    // which later takes the fixed-CFOP path in btFinalizar_Click.
                    string _faturar = reader["faturar"].ToString();
                    if (_faturar == "S")
                    {
                        cbFaturar.SelectedValue = "1";
                    }
                    else if (_faturar == "C")
                    {
                        cbFaturar.SelectedValue = "C";
                    }
                    else if (_faturar == "N")
                    {
                        cbFaturar.SelectedValue = "3";
                    }
                    else
                    {
                        cbFaturar.SelectedValue = reader["faturar"].ToString();
                    }
                    cbFormaPagto.SelectedValue = reader["forma_pagamento"].ToString();
                    cbFrete.SelectedValue = reader["frete"].ToString();
                    cbRepres.SelectedValue = reader["repres"].ToString();
                    _tipoPedido = Convert.ToInt32(reader["tipo_pedido"].ToString());
                    // tabela_preco is converted to an integer, so an empty column throws here and
                    // the remaining columns are not loaded.
                    cbTabelaPreco.SelectedValue = Convert.ToInt32(reader["tabela_preco"].ToString());
                    pdComplemento.Text = reader["complemento"].ToString();
                    pdPrazos.Text = reader["prazo"].ToString();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
            }
            // Disposal sits after the try/catch, so the command and connection are released
            // whether reading succeeded or not.
            operador.Dispose();
            conexao.Close();
            conexao.Dispose();
            // An empty selection gives "" and is set to "0". If nothing is selected, SelectedValue
            // is null, ToString throws, and the catch also sets "0".
            try
            {
                if (cbTabelaPreco.SelectedValue.ToString().Length == 0)
                {
                    cbTabelaPreco.SelectedValue = "0";
                }
            }
            catch
            {
                cbTabelaPreco.SelectedValue = "0";
            }
            // Keeps the document number as loaded, read from the text box after the load.
            _cpfCnpj = pdCPFCNPJ.Text;
            // Clears the observation combo selection with -1 for each loaded order.
            cbObs.SelectedValue = -1;
            ControleBotaoBoleto();
            AlimentaComboConsultaProduto();
        }

        /// <summary>
        /// Queries crec_titulo by company, branch and order number. Apostrophes in the order number
        /// are doubled so the text stays inside its SQL literal; for example, 12'3 becomes '12''3'.
        /// The result is stored in _tituloPadrao, and its length alone decides the button state.
        /// </summary>
        private void ControleBotaoBoleto()
        {
            // The button is enabled only when a slip row exists for this order, under the order's
            // branch.
            _tituloPadrao = Classe.DBRetornaValor("Select to_char(titulo_padrao) from crec_titulo where empresa = " + _empresa + " and filial = " + _filialPedido + " and pedido = '" + pdNumero.Text.Replace("'", "''") + "'");

            if (_tituloPadrao.Length > 0)
            {
                btBoleto.Enabled = true;
            }
            else
            {
                btBoleto.Enabled = false;
            }
        }

        /// <summary>
        /// Runs CalculaFG on every resize, as it also does when the form is first shown.
        /// </summary>
        private void FormPedidoDelivery_SizeChanged(object sender, EventArgs e)
        {
            CalculaFG();
        }

        private void FormPedidoDelivery_MaximumSizeChanged(object sender, EventArgs e)
        {
        }

        private void FormPedidoDelivery_Shown(object sender, EventArgs e)
        {
            CalculaFG();
        }

        /// <summary>
        /// Sets ConsultouCliente, then raises the customer grid above the other controls before
        /// showing it.
        /// </summary>
        private void btConsultarCliente_Click(object sender, EventArgs e)
        {
            ConsultouCliente = true;
            c1TDBGridConsultaCliente.BringToFront();
            c1TDBGridConsultaCliente.Show();
        }

        /// <summary>
        /// Clears the lot quantity, product, manufacture and validity values before the product
        /// combo is refilled, so a lot picked earlier does not carry into the next product chosen
        /// from the grid.
        /// </summary>
        private void btConsultaProduto_Click(object sender, EventArgs e)
        {
            _loteQtde = 0;
            _loteProduto = "";
            _loteFabricacao = "";
            _loteValidade = "";
            AlimentaComboConsultaProduto();
            c1TDBGridConsultaProduto.BringToFront();
            c1TDBGridConsultaProduto.Show();
            c1TDBGridConsultaProduto.Select();
        }

        /// <summary>
        /// Saves the header and stops if _cabecalhoGravado reports failure. Items are then saved
        /// before any report runs, so the printout reads what was just written.
        /// </summary>
        private void btImprimir_Click(object sender, EventArgs e)
        {
            GravarCabecalhoPedido();
            if (!_cabecalhoGravado) return;
            GravarPedidoItens();
            inserirClicado = false;
            string novoPedidoAntesFinalizar = String.Empty;
            // Parameter 771 is read for the user's branch (_filial), while the report below
            // receives the order's branch (_filialPedido).
            string SqlSist_param = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 771,'N')) from dual ";
            novoPedidoAntesFinalizar = Classe.DBRetornaValor(SqlSist_param);

            // Parameter 960 names the report file, with 'rel1993.rep' as the function's fourth
            // argument.
            string SqlRelat = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + ", " + _filial + ", 960,'rel1993.rep')) from dual ";
            string relatorioMatricial = Classe.DBRetornaValor(SqlRelat);

            // Only an exact "S" offers the choice between the two layouts; any other value goes
            // straight to the report in relatorioMatricial.
            if (novoPedidoAntesFinalizar == "S")
            {
                //pergunta nova impressão
                if (MessageBox.Show("Impressão do pedido: " + pdNumero.Text + "\nConfirma impressão modelo Matricial?", "Impressão", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                {
                    //pega o antigo
                    string Prog = "fmb1993.fmx";
                    // Answering Yes runs the fmb1993.fmx module through ifrun60.exe, with the
                    // connection string and order passed as key=value arguments.
                    string exeEx = "ifrun60.exe";
                    string formtRelatorio = " module='" + Classe.PathBelvebex() + Prog + "' USERID='" + Belvebex.Default.StringConexao + "'  p_empresa=" + _empresa + "  p_filial=" + _filialPedido + "  p_pedido='" + pdNumero.Text +
                                            "'";
                    // Process.Start returns as soon as the process is launched; this handler does
                    // not wait for it or check its result.
                    System.Diagnostics.Process.Start(exeEx, formtRelatorio);
                }
                else
                {
                    // The order number is passed as initial, final and single order, so the report
                    // covers a range of exactly one order. descricaoPrograma is wrapped in double
                    // quotes so its spaces stay inside one argument.
                    string formtRelatorio2 = " module='" + Classe.PathBelvebex() + relatorioMatricial + "' USERID='" + Belvebex.Default.StringConexao + "'" +
                                             "  p_empresa=" + _empresa +
                                             "  p_filial=" + _filialPedido +
                                             "  p_pedido_inicial='" + pdNumero.Text + "' p_pedido_final='" + pdNumero.Text + "' p_pedido='" + pdNumero.Text + "' p_login=" + BelvebexConecta.Default.CodigoUsuario +  "  p_titulo_programa=" + '"' + descricaoPrograma + '"' + " ";
                    Classe.GeraRelatorioReports(formtRelatorio2);
                }
            }
            else
            {
                // Builds the same argument string as the No branch above, for when parameter 771
                // is not "S".
                string formtRelatorio3 = " module='" + Classe.PathBelvebex() + relatorioMatricial + "' USERID='" + Belvebex.Default.StringConexao + "'" +
                 "  p_empresa=" + _empresa +
                 "  p_filial=" + _filialPedido +
                 "  p_pedido_inicial='" + pdNumero.Text + "' p_pedido_final='" + pdNumero.Text + "' p_pedido='" + pdNumero.Text + "' p_login=" + BelvebexConecta.Default.CodigoUsuario +  "  p_titulo_programa=" + '"' + descricaoPrograma + '"' + " ";
                Classe.GeraRelatorioReports(formtRelatorio3);
            }
        }

        /// <summary>
        /// Reads three branch parameters, each with a fallback if the query throws: 814 becomes
        /// parametroFatura (defaulting to "S"), 1149 becomes the freight question flag (defaulting
        /// to "N"), and 813 becomes parametroChama3000 (defaulting to "S").
        /// </summary>
        private void btFinalizar_Click(object sender, EventArgs e)
        {
            string sql = "";
            try
            {
                sql = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 814) from dual ";
                parametroFatura = Classe.DBRetornaValor(sql);
            }
            catch
            {
                parametroFatura = "S";
            }
            string parametroPerguntaFrete = "N";
            try
            {
                sql = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 1149) from dual ";
                parametroPerguntaFrete = Classe.DBRetornaValor(sql);
            }
            catch
            {
                parametroPerguntaFrete = "N";
            }

            parametroPerguntaFrete = "N";
            if (parametroPerguntaFrete == "S")
            {
                var response = DialogResult.No;
                response = MessageBox.Show("Já foi alterado a forma de cobrança do Frete? ", "Finalizar pedido - Frete", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (response == DialogResult.No)
                {
                    return;
                }
            }
            try
            {
                sql = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 813) from dual ";
                parametroChama3000 = Classe.DBRetornaValor(sql);
            }
            catch
            {
                parametroChama3000 = "S";
            }
            // _baixa starts at -1 as a sentinel. It only changes when f_cont_tipo_baixa returns
            // text that Convert.ToDecimal accepts.
            bool ok = true;
            decimal _baixa = -1;
            int _qtd = 0;
            // The selected payment form is concatenated into the SQL. A null selection
            // concatenates as empty text, the query fails, and the empty catch keeps -1.
            sql = "select to_char(f_cont_tipo_baixa(" + _empresa + ", " + cbFormaPagto.SelectedValue + ")) from dual";
            try
            {
                var consBaixa = "";
                consBaixa = Classe.DBRetornaValor(sql);
                _baixa = Convert.ToDecimal(consBaixa);
            }
            catch
            {
            }
            if (_baixa == -1)
            {
                MessageBox.Show("Tipo de baixa não informado no programa 309");
                ok = false;
            }

            // Both checks run before returning, so the user can see both messages for one click.
            if (pdSituacao != 0)
            {
                MessageBox.Show("Somente pedidos em aberto podem ser finalizados");
                ok = false;
            }

            if (ok)
            {
                // _tipoPedido is forced to 20 before the confirmation. It feeds the CFOP queries
                // below and the p_tipo_pedido parameter in FinalizaPedido.
                _tipoPedido = 20;
                var response = DialogResult.No;
                response = MessageBox.Show("Confirma a finalização do pedido? ", "Finalizar pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (response == DialogResult.Yes)
                {
                    // finalizar is "S" while the header and items are saved in this branch. It
                    // goes back to "N" at the end of the branch, or on the invalid-customer exit.
                    finalizar = "S";
                    // The CFOP fields are zeroed so a value from an earlier attempt is not reused.
                    // Branches at 500 or above, or with fatura not "S", keep 0, and FinalizaPedido
                    // then skips the CFOP update.
                    codigoCFOP = 0;
                    codigoCFOPSeq = 0;
                    GravarCabecalhoPedido();
                    if (!_cabecalhoGravado) return;
                    GravarPedidoItens();
                    // GravarPedidoItens reports item errors through erro_gravar_itens; on "S",
                    // finalization stops after the header and items were written.
                    if (erro_gravar_itens == "S")
                    {
                        return;
                    }
                    inserirClicado = false;
                    // Only branches below 500 with parametroFatura "S" need a CFOP; any other case
                    // goes straight to FinalizaPedido.
                    if (_filialPedido < 500 && parametroFatura == "S")
                    {
                        // The combo values "C" and "3" come from the faturar codes 'C' and 'N'
                        // mapped in ConsultaPedido, and both get code 5101 with sequence 1 without
                        // any lookup.
                        if (_filialPedido < 500 && cbFaturar.SelectedValue.ToString() == "C")
                        {
                            codigoCFOP = 5101;
                            codigoCFOPSeq = 1;
                        }
                        else if (_filialPedido < 500 && cbFaturar.SelectedValue.ToString() == "3")
                        {
                            codigoCFOP = 5101;
                            codigoCFOPSeq = 1;
                        }
                        else
                        {
                            // The customer code is reparsed as an integer and rewritten in
                            // invariant culture before being put into the SQL text, so only digits
                            // reach the query; a non-numeric code shows a message and stops the
                            // finalization.
                            decimal codigoClienteNum;
                            if (!decimal.TryParse(pdCodigoCliente.Text.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, out codigoClienteNum))
                            {
                                MessageBox.Show("Código do cliente inválido");
                                finalizar = "N";
                                return;
                            }
                            var codigoCliente = codigoClienteNum.ToString(CultureInfo.InvariantCulture);
                            // Counts natures of operation for tipo_pedido 20 whose code starts
                            // with '5' when the customer's city and the company's city share a
                            // state, and with '6' otherwise. For example, a customer in the
                            // company's own state only matches codes beginning with 5.
                            sql = "select to_char(nvl(count(*),0))  from fisc_nat_operacao a, v_coml_cliente b, sist_empresa c, sist_cidade d, sist_cidade e " +
                                " where c.empresa = " + _empresa + " and c.filial = " + _filial + " and b.cidade = d.codigo " +
                                " and c.cidade = e.codigo " +
                                " and a.pedido_compra = " + _tipoPedido + " and b.codigo = " + codigoCliente +
                                " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " +
                                " order by a.codigo ";

                            _qtd = Convert.ToInt32(Classe.DBRetornaValor(sql));
                            // With exactly one match, two more queries using the same filters
                            // fetch its code and then its sequence, each read back through to_char
                            // and Convert.ToInt32.
                            if (_qtd == 1)
                            {
                                sql = "select to_char(a.codigo) " +
                               " from fisc_nat_operacao a, v_coml_cliente b, sist_empresa c, sist_cidade d, sist_cidade e " +
                               " where c.empresa = " + _empresa + " and c.filial = " + _filial + " and b.cidade = d.codigo " +
                               " and c.cidade = e.codigo " +
                               " and a.pedido_compra = " + _tipoPedido + " and b.codigo = " + codigoCliente +
                               " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " +
                               " order by a.codigo ";
                                codigoCFOP = Convert.ToInt32(Classe.DBRetornaValor(sql));
                                sql = "select to_char(a.sequencial) " +
                                       " from fisc_nat_operacao a, v_coml_cliente b, sist_empresa c, sist_cidade d, sist_cidade e " +
                                       " where c.empresa = " + _empresa + " and c.filial = " + _filial + " and b.cidade = d.codigo " +
                                       " and c.cidade = e.codigo " +
                                       " and a.pedido_compra = " + _tipoPedido + " and b.codigo = " + codigoCliente +
                                       " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " +
                                       " order by a.codigo ";
                                codigoCFOPSeq = Convert.ToInt32(Classe.DBRetornaValor(sql));
                            }
                            else if (_qtd == 0)
                            {
                                MessageBox.Show("Nenhuma CFOP vinculada para este tipo de pedido. Favor vincular CFOP ao tipo de pedido no cadastro de CFOP");
                                // ok is set to false, so FinalizaPedido below is not called.
                                ok = false;
                            }
                            else
                            {
                                // This grid query adds a condition the count did not have: the
                                // CFOP must have a fisc_nat_operacao_icms row for the company and
                                // branch. So the grid can list fewer rows than the count, down to
                                // none.
                                sql = "select a.codigo, a.sequencial, a.descricao, a.tipo_nota " +
                                      " from fisc_nat_operacao a, v_coml_cliente b, sist_empresa c, sist_cidade d, sist_cidade e " +
                                      " where c.empresa = " + _empresa + " and c.filial = " + _filial + " and b.cidade = d.codigo " +
                                      " and c.cidade = e.codigo " +
                                      " and a.pedido_compra = " + _tipoPedido + " and b.codigo = " + codigoCliente +
                                      " and substr(a.codigo,1,1) = (decode(d.estado,e.estado, '5','6')) " +
                                      " and a.codigo in(select cfop from fisc_nat_operacao_icms " +
                                      " where cfop = a.codigo " +
                                      " and empresa = c.empresa " +
                                      " and filial = c.filial) order by a.codigo ";
                                // With several candidates the grid is only shown; the choice is
                                // applied when the user double-clicks a row, which calls
                                // FinalizaPedido itself. ok is set to false so FinalizaPedido is
                                // not called below.
                                MostraGradeCFOP(sql);
                                ok = false;
                            }
                        }
                    }
                    // ok is still true here when no CFOP was needed, or when a single match or a
                    // fixed code was assigned.
                    if (ok)
                    {
                        FinalizaPedido();
                    }
                    finalizar = "N";
                    // Focus goes to the new-order button whether or not the finalization ran.
                    btNovoPedido.Focus();
                }
            }
        }

        /// <summary>
        /// Runs both from btFinalizar_Click and from the CFOP grid's double-click. It relies on
        /// codigoCFOP, codigoCFOPSeq, _tipoPedido, parametroFatura and parametroChama3000 having
        /// been set by btFinalizar_Click. The CFOP is written to coml_pedido first, and a failed
        /// update skips the stored procedure entirely.
        /// </summary>
        private void FinalizaPedido()
        {
            var sql = "";
            var Ok = true;
            if (parametroFatura == "S" && _filialPedido < 500)
            {
                // TxtPedidoGravar holds the order number set by ConsultaPedido; apostrophes are
                // doubled for the SQL literal.
                sql = "update coml_pedido set nat_operacao = " + codigoCFOP + ", nat_operacao_seq = " + codigoCFOPSeq + " where empresa = " +
                                       _empresa + " and filial = " + _filialPedido + " and pedido = '" + TxtPedidoGravar.Text.Replace("'", "''") + "'";
                var ret = Classe.DBdml(sql);
                if (!ret)
                {
                    MessageBox.Show("Não foi possível registrar a CFOP no pedido");
                    Ok = false;
                }
            }

            if (Ok)
            {
                try
                {
                    // When the CFOP grid was never built, this access throws and the empty catch
                    // ignores it.
                    c1TDBGridConsultaCFOP.Visible = false;
                }
                catch
                {
                }
                
                var conexao = Classe.ConexaoBanco();
                var operador = Classe.ConexaoComando("pkgBelvebex.FinalizaPedido");
                try
                {
                    operador.Connection = conexao;
                    operador.CommandType = CommandType.StoredProcedure;
                    operador.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                    operador.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido;
                    operador.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text;
                    operador.Parameters.Add("p_login", OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario;
                    // p_titulo_padrao is sent as DBNull; the slip the procedure produces comes
                    // back in p_titulo_padrao_retorno.
                    operador.Parameters.Add("p_titulo_padrao", OracleType.Number, 15).Value = DBNull.Value;
                    operador.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = _tipoPedido;
                    operador.Parameters.Add("p_titulo_padrao_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;
                    operador.Parameters.Add("p_mensagem", OracleType.VarChar, 500).Direction = ParameterDirection.Output;
                    operador.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;
                    // The connection is opened only after every parameter is added. The output
                    // values stay on the command after Close, which is why they are read
                    // afterwards.
                    conexao.Open();
                    operador.ExecuteNonQuery();
                    conexao.Close();
                    
                    var sRetorno = operador.Parameters["p_titulo_padrao_retorno"].Value.ToString();
                    var mensagem = operador.Parameters["p_mensagem"].Value.ToString();
                    // The return code must be numeric text; a null output becomes "" and
                    // Convert.ToInt32 throws into the catch below.
                    var codRetorno = Convert.ToInt32(operador.Parameters["p_controle_retorno"].Value.ToString());
                    // The procedure's message is always shown, with the slip number appended when
                    // one was returned.
                    if (sRetorno.Length > 0)
                    {
                        MessageBox.Show(codRetorno + "-" + mensagem + ". Título padrão: " + sRetorno);
                    }
                    else
                    {
                        MessageBox.Show(codRetorno + "-" + mensagem + ".");
                    }
                    // Only return code 0 is treated as success; any other code leaves pdSituacao
                    // and the form unchanged.
                    if (codRetorno == 0)
                    {
                        pdSituacao = 2;
                        pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao);

                        // QuavoVex.exe is launched only when both parameters are "S", the branch
                        // is below 500 and faturar is "1" or "2". For example, an order loaded
                        // with faturar 'S' maps to "1" and qualifies.
                        if (parametroFatura == "S" && parametroChama3000 == "S" && _filialPedido < 500)
                        {
                            if (cbFaturar.SelectedValue.ToString() == "1" || cbFaturar.SelectedValue.ToString() == "2")
                            {
                                // Convert.ToChar(34) is a double quote, so the session value is
                                // passed quoted after -s, followed by the program, company, branch
                                // and user switches.
                                var argumento = "-s" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34) + " -p" + ProgramaExecutar + " -e" + _empresa + " -f" + _filialPedido + " -u" + BelvebexConecta.Default.CodigoUsuario;
                                try
                                {
                                    // The executable is expected in the application's startup
                                    // folder, joined with the platform's directory separator.
                                    var directory = Application.StartupPath + System.IO.Path.DirectorySeparatorChar;
                                    System.Diagnostics.Process.Start(directory + @"QuavoVex.exe", " " + argumento);
                                }
                                catch
                                {
                                    // Any exception from Process.Start is reported as the
                                    // executable not being found.
                                    MessageBox.Show("O programa 3000, QuavoVex.exe não foi encontrado no sistema operacional");
                                }
                            }
                        }
                        // The order list is refreshed before the fields are disabled.
                        AtualizaConsultaPedido();
                        Desabilita();
                    }
                }
                catch (Exception ex)
                {
                    // Shows the whole exception text, including its stack trace, as ex is
                    // concatenated directly.
                    MessageBox.Show("Erro: " + ex);
                    operador.Dispose();
                    conexao.Dispose();
                    conexao.Close();
                }
                operador.Dispose();
                conexao.Dispose();
                conexao.Close();
            }
            // Runs on every path, including a failed CFOP update or a non-zero return code, so the
            // slip button always matches crec_titulo after an attempt.
            ControleBotaoBoleto();
        }

        /// <summary>
        /// Each call builds a new grid with Classe.CriaGrade, adds it to painelCabecalho and
        /// attaches the double-click and focus handlers to that new instance.
        /// </summary>
        private void MostraGradeCFOP(string sql)
        {
            try
            {
                // On the first call the table is not yet in ds; the indexer then yields null,
                // Clear throws, and the empty catch lets Fill create the table.
                ds.Tables["sist_combo_cfop"].Clear();
            }
            catch
            {
            }
            adapterComboCFOP = SControle.SQL_CONSULTA(Sessao, sql);
            adapterComboCFOP.Fill(ds, "sist_combo_cfop");
            c1TDBGridConsultaCFOP = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            painelCabecalho.Controls.Add(c1TDBGridConsultaCFOP);
            c1TDBGridConsultaCFOP.Width = 900;
            c1TDBGridConsultaCFOP.DataSource = ds.Tables["sist_combo_cfop"];
            Cols = c1TDBGridConsultaCFOP.Splits[0].DisplayColumns;
            //CODIGO,                        SEQUENCIAL,                    DESCRICAO, TIPO_NOTA
            Cols = c1TDBGridConsultaCFOP.Splits[0].DisplayColumns;
            // Columns are sized by position in the order of the SELECT: codigo, sequencial,
            // descricao, tipo_nota. The double-click handler also reads code and sequence by
            // position, so that order must be kept.
            Cols[0].Width = 90;
            Cols[1].Width = 90;
            Cols[2].Width = 400;
            Cols[3].Width = 90;
            c1TDBGridConsultaCFOP.Columns["codigo"].Caption = "Código";
            c1TDBGridConsultaCFOP.Columns["sequencial"].Caption = "Seq";
            c1TDBGridConsultaCFOP.Columns["descricao"].Caption = "Descrição";
            c1TDBGridConsultaCFOP.Columns["tipo_nota"].Caption = "Tipo nota";

            c1TDBGridConsultaCFOP.MouseDoubleClick += c1TDBGridConsultaCFOP_MouseDoubleClick;
            c1TDBGridConsultaCFOP.LostFocus += c1TDBGridConsultaCFOP_LostFocus;

            // The filter bar is on and adding, editing and deleting are off, so the grid serves
            // only as a pick list.
            c1TDBGridConsultaCFOP.AllowFilter = true;
            c1TDBGridConsultaCFOP.FilterBar = true;
            c1TDBGridConsultaCFOP.AllowDelete = false;
            c1TDBGridConsultaCFOP.AllowAddNew = false;
            c1TDBGridConsultaCFOP.AllowUpdate = false;
            c1TDBGridConsultaCFOP.Visible = true;

            c1TDBGridConsultaCFOP.BringToFront();
            c1TDBGridConsultaCFOP.Show();
        }

        /// <summary>
        /// ContainsFocus also covers the grid's child controls, so moving into one of them does not
        /// hide the grid.
        /// </summary>
        private void c1TDBGridConsultaCFOP_LostFocus(object sender, EventArgs e)
        {
            if (!c1TDBGridConsultaCFOP.ContainsFocus)
            {
                c1TDBGridConsultaCFOP.Visible = false;
            }
        }

        /// <summary>
        /// Takes code and sequence from columns 0 and 1 of the grid's current row, hides the grid
        /// and finalizes. It relies on _tipoPedido and the parameters still holding what
        /// btFinalizar_Click set.
        /// </summary>
        private void c1TDBGridConsultaCFOP_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            codigoCFOP = Convert.ToInt32(c1TDBGridConsultaCFOP.Columns[0].CellValue(c1TDBGridConsultaCFOP.Row).ToString());
            codigoCFOPSeq = Convert.ToInt32(c1TDBGridConsultaCFOP.Columns[1].CellValue(c1TDBGridConsultaCFOP.Row).ToString());
            c1TDBGridConsultaCFOP.Visible = false;
            FinalizaPedido();
        }

        /// <summary>
        /// Only a status of 1 is rejected here; any other status goes to CancelaPedido, whose
        /// return code decides the outcome.
        /// </summary>
        private void btCancelar_Click(object sender, EventArgs e)
        {
            bool Ok = true;

            if (pdSituacao == 1)
            {
                MessageBox.Show("Este pedido já está cancelado");
                Ok = false;
            }
            // inserirClicado is cleared even when the user declines the confirmation.
            inserirClicado = false;
            if (Ok)
            {
                var response = DialogResult.No;
                response = MessageBox.Show("Confirma o cancelamento do pedido? ", "Cancelar pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (response == DialogResult.Yes)
                {
                    var conexao = Classe.ConexaoBanco();
                    var operador = Classe.ConexaoComando("pkgBelvebex.CancelaPedido");
                    try
                    {
                        operador.Connection = conexao;
                        operador.CommandType = CommandType.StoredProcedure;
                        operador.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                        operador.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido;
                        operador.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text;
                        operador.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario;
                        operador.Parameters.Add("p_mensagem", OracleType.VarChar, 500).Direction = ParameterDirection.Output;
                        operador.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;
                        // As in FinalizaPedido, the connection is open only around
                        // ExecuteNonQuery, and the output parameters are read after it closes.
                        conexao.Open();
                        operador.ExecuteNonQuery();
                        conexao.Close();
                        var mensagem = operador.Parameters["p_mensagem"].Value.ToString();
                        var codRetorno = Convert.ToInt32(operador.Parameters["p_controle_retorno"].Value.ToString());
                        // The code and message are always shown; a non-numeric code throws before
                        // this line and lands in the catch.
                        MessageBox.Show(codRetorno + "-" + mensagem);
                        // Code 0 sets status 1, disables the fields and refreshes the order list;
                        // any other code leaves the form as it was.
                        if (codRetorno == 0)
                        {
                            pdSituacao = 1;
                            pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao);
                            Desabilita();
                            AtualizaConsultaPedido();
                        }
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show("Erro: " + ex);
                        operador.Dispose();
                        conexao.Dispose();
                        conexao.Close();
                    }
                    operador.Dispose();
                    conexao.Dispose();
                    conexao.Close();
                }
            }
        }
    }
}
