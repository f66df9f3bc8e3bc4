/*
 * Event handlers of the delivery order form that act on the order currently loaded: reopening it,
 * issuing a fiscal coupon, printing bank slips, address labels and the DANFE, copying it, filling
 * default consumer data and looking up the customer and product lots. Most handlers read form
 * fields and form-level state such as _empresa, _filialPedido, pdSituacao and TxtPedidoGravar.
 * They then either call an Oracle stored procedure and read its output parameters, or build SQL
 * text for Classe helpers after passing free text through EscapaTexto. After a change in the
 * database, handlers update pdSituacao and its description, then refresh the form through
 * HabilitaCampos or Desabilita and AtualizaConsultaPedido. Copy and DANFE both call
 * GravarCabecalhoPedido first and go on only when _cabecalhoGravado is true.
 */
using System; using System.Collections.Generic; using System.ComponentModel; using System.Data; using System.Drawing; using System.Text; using System.Windows.Forms; using System.Data.OracleClient; using System.IO; using System.Threading; using System.Globalization;

namespace Belvebex
{
    public partial class FormPedidoDelivery : Form
    {
        /// <summary>
        /// Doubles every single quote so the value can sit inside a SQL string literal built by
        /// concatenation; null becomes an empty string. Example: O'Neil becomes O''Neil, which
        /// Oracle reads back as O'Neil.
        /// </summary>
        private static string EscapaTexto(string valor)
        {
            return valor == null ? "" : valor.Replace("'", "''");
        }

        /// <summary>
        /// Reopens a closed order through pkgBelvebex.ReabrePedido. A situation of 0 means the
        /// order is already open, so nothing is asked. Otherwise, after confirmation, the procedure
        /// receives company, order branch, order number and user code, and it reports back through
        /// two output parameters.
        /// </summary>
        private void bt_reabrir_Click(object sender, EventArgs e)
        {
            bool item = true;
            //Verifica se já está aberto
            if ((pdSituacao == 0))
            {
                MessageBox.Show("Este pedido já está aberto");
                item = false;
            }
            //Reabertura
            if (item == true)
            {
                DialogResult result = DialogResult.No;
                result = MessageBox.Show("Confirma a reabertura do pedido? ", "Reabrir pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (result == DialogResult.Yes)
                {
                    OracleConnection connection = Classe.ConexaoBanco();
                    OracleCommand command = Classe.ConexaoComando("pkgBelvebex.ReabrePedido");
                    try
                    {
                        command.Connection = connection;
                        command.CommandType = CommandType.StoredProcedure;
                        command.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                        command.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido;
                        command.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text;
                        command.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario;
                        command.Parameters.Add("p_mensagem", OracleType.VarChar, 500).Direction = ParameterDirection.Output;
                        command.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;
                        connection.Open();
                        command.ExecuteNonQuery();
                        connection.Close();
                        // The output values can only be read after ExecuteNonQuery.
                        // p_controle_retorno must be numeric text, or Convert.ToInt32 throws and
                        // the catch below shows the error. The message box always shows code and
                        // text, e.g. 0- followed by the procedure's message.
                        string retornoMensagem = command.Parameters["p_mensagem"].Value.ToString();
                        int retorno = Convert.ToInt32(command.Parameters["p_controle_retorno"].Value.ToString());
                        MessageBox.Show(retorno.ToString() + "-" + retornoMensagem);
                        // Only a return code of 0 counts as success: the form goes back to
                        // situation 0, then calls HabilitaCampos and refreshes the order list. Any
                        // other code leaves the form as it was after the message.
                        if (retorno == 0)
                        {
                            pdSituacao = 0;
                            pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao);
                            HabilitaCampos();
                            AtualizaConsultaPedido();
                        }
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show("Erro: " + ex);
                        command.Dispose();
                        connection.Dispose();
                        connection.Close();
                    }
                    command.Dispose();
                    connection.Dispose();
                    connection.Close();
                }
            }
        }

        /// <summary>
        /// Rebuilds the product lookup each time the price table combo passes validation.
        /// </summary>
        private void cbTabelaPreco_Validated(object sender, EventArgs e)
        {
            AlimentaComboConsultaProduto();
        }

        /// <summary>
        /// Looks up the customer by the typed CPF/CNPJ once per edit. ConsultouCliente is set to
        /// true before the lookup and pdCPFCNPJ_KeyPress sets it back to false, so leaving the
        /// field again without typing does not repeat the search. The customer code is cleared
        /// first and the document is kept in _cpfCnpj. Any exception from the lookup is discarded,
        /// and validation is never cancelled.
        /// </summary>
        private void pdCPFCNPJ_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (pdCPFCNPJ.Text.Length > 0)
            {
                try
                {
                    //Variavel para travar consulta no CPF/Cliente no Cadastro de Clientes
                    if (ConsultouCliente == false)
                    {
                        pdCodigoCliente.Text = "";
                        ConsultouCliente = true;
                        if (pdCPFCNPJ.Text.Length != 0)
                        {
                            _cpfCnpj = pdCPFCNPJ.Text;
                            ConsultaCliente("", pdCPFCNPJ.Text);
                        }
                    }
                }
                catch
                { }

            }
        }

        private void pdCPFCNPJ_KeyPress(object sender, KeyPressEventArgs e)
        {
            //Escreveu no CPF reativa a busca na validação
            ConsultouCliente = false;
        }

        /// <summary>
        /// Lets the user pick a bank account in FormGrade, then prints the order's bank slips
        /// through FormBoleto in the background. The list holds the company's active accounts in
        /// cont_conta_banco whose cnb is not 0. The dialog reports a cancelled or failed pick
        /// through Erros or an empty _codigoSelecionado, and in both cases nothing is printed.
        /// </summary>
        private void btBoleto_Click(object sender, EventArgs e)
        {
            FormGrade frmg = new FormGrade();
            frmg.sql = "select codigo, nome descricao, Filial from cont_conta_banco where empresa = " + _empresa + " and cnb <> 0  and data_inativo is null";
            frmg.Sessao = Classe.Sessao;
            frmg._empresa = _empresa;
            frmg._filial = _filial;
            frmg.ShowDialog();
            if (frmg.Erros == true)
            {
                frmg.Dispose();
                MessageBox.Show("Nenhuma conta selecionada");
                return;
            }
            if (frmg._codigoSelecionado.Length == 0)
            {
                MessageBox.Show("Nenhuma conta selecionada");
                return;
            }
            FormBoleto frmBoleto = new FormBoleto();
            // The selected account code must parse as an integer. The account's branch comes from
            // the chosen row, not from the form's branch. gerarPDF is false, yet localPDF still
            // names one file per order, e.g. order 1234 gives Relatorios\BoletoPedido1234.pdf
            // under the Belvebex path.
            frmBoleto._contaCorrente = Int32.Parse(frmg._codigoSelecionado);
            frmBoleto._filialConta = frmg._filialSelecionada;
            frmBoleto._empresa = _empresa;
            frmBoleto._filial = _filial;
            frmBoleto.tituloPadrao = _tituloPadrao;
            frmBoleto.Sessao = Classe.Sessao;
            frmBoleto._codigoUsuario = BelvebexConecta.Default.CodigoUsuario;
            frmBoleto.StringConexao = Belvebex.Default.StringConexao;
            frmBoleto.tituloPrograma = "Impressão de boletos";
            frmBoleto.gerarPDF = false;
            frmBoleto.localPDF = Classe.PathBelvebex() + "Relatorios\\BoletoPedido" + pdNumero.Text + ".pdf";
            frmBoleto.ImprimeBackground();
            frmg.Dispose();
        }

        /// <summary>
        /// Loads every stock lot of a product for the stock branch into dsLote and dtLote, ordered
        /// by expiry date. When lots are shown (_mostraLote is S), it also stores in _loteQtde the
        /// summed quantity, either of the lot in _loteProduto or of all lots of the product.
        /// </summary>
        private void AlimentaTabelaLote(string produtoLote)
        {
            OracleConnection conn = Classe.ConexaoBanco();
            string sqlComando = "";
            string qtdeano = "";
            try
            {
                // Any exception while clearing, such as dtLote not yet assigned, is ignored so the
                // load goes on.
                dsLote.Clear();
                dtLote.Clear();
            }
            catch
            { }
            sqlComando = "select empresa, filial, produto, lote, qtde, to_char(fabricacao, 'DD/MM/YYYY') fabricacao, to_char(validade, 'DD/MM/YYYY') validade, fornecedor "
                        + " from esto_lote "
                        + " where empresa = " + _empresa
                        + " and filial = " + _filialEstoque
                        + " and produto = '" + EscapaTexto(produtoLote) + "' order by esto_lote.validade";
            conn.Open();
            OracleCommand dCommand = null;
            dCommand = new OracleCommand(sqlComando, conn);
            dCommand.CommandType = System.Data.CommandType.Text;
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = dCommand;
            // Fill adds the rows under the table name LOTE_PRODUTOS, and dtLote is pointed at that
            // table so it refers to the set's current copy.
            adapter.Fill(dsLote, "LOTE_PRODUTOS");
            dtLote = dsLote.Tables["LOTE_PRODUTOS"];
            // The DefaultView sorts on the validade text column in dd/MM/yyyy format. That is a
            // string sort, so it orders by day first, not by real date. The rows themselves, which
            // PegarLoteAutomatico takes in turn, come from the query by expiry date.
            dtLote.DefaultView.Sort = "validade asc";
            conn.Close();
            if (_mostraLote == "S")
            {
                // nvl and to_char make the query return the text 0 rather than null when no lot
                // matches. A set _loteProduto narrows the sum to that lot; an empty one sums all
                // lots of the product.
                if (_loteProduto.Length > 0)
                {
                    sqlComando = " select to_char(nvl(sum(qtde),0)) from esto_lote "
                               + " where empresa = " + _empresa
                               + " and filial = " + _filialEstoque
                               + " and produto = '" + EscapaTexto(produtoLote)
                               + "' and lote = '" + EscapaTexto(_loteProduto) + "'";
                }
                else
                {
                    sqlComando = " select to_char(nvl(sum(qtde),0)) from esto_lote "
                               + " where empresa = " + _empresa
                               + " and filial = " + _filialEstoque
                               + " and produto = '" + EscapaTexto(produtoLote)
                               + "'";
                }
                qtdeano = Classe.DBRetornaValor(sqlComando);
                // Any text that does not convert under the current culture, an empty result
                // included, leaves _loteQtde at 0.
                try
                {
                    _loteQtde = Convert.ToDouble(qtdeano);
                }
                catch
                {
                    _loteQtde = 0;
                }
            }
        }

        /// <summary>
        /// When total discounts are not allowed (permite_desconto_total is N), leaving either
        /// discount field resets both the percentage and the amount, so the two never disagree.
        /// </summary>
        private void pdPercDesconto_Leave(object sender, EventArgs e)
        {
            if (permite_desconto_total == "N")
            {
                MessageBox.Show("Você não pode conceder desconto no total para este pedido - Parametro 1033");
                pdPercDesconto.Text = "0.0000";
                pdDesconto.Text = "0.00";
            }
        }

        /// <summary>
        /// Same rule as pdPercDesconto_Leave; both handlers reset both fields.
        /// </summary>
        private void pdDesconto_Leave(object sender, EventArgs e)
        {
            if (permite_desconto_total == "N")
            {
                MessageBox.Show("Você não pode conceder desconto no total para este pedido - Parametro 1033");
                pdPercDesconto.Text = "0.0000";
                pdDesconto.Text = "0.00";
            }
        }

        /// <summary>
        /// Sends the order to GerarCupomPedido to issue a fiscal coupon. If pdCupom already has
        /// text, a coupon counts as printed and the procedure is not called.
        /// </summary>
        private void btCupom_Click(object sender, EventArgs e)
        {
            if (pdCupom.Text.Length > 0)
            {
                MessageBox.Show("Este pedido já possui Cupom Fiscal impresso.", "Erro ao enviar Cupom - Belvebex");
                return;
            }
            OracleConnection conn = Classe.ConexaoBanco();
            OracleCommand command = Classe.ConexaoComando("GerarCupomPedido");
            try
            {
                command.Connection = conn;
                command.CommandType = System.Data.CommandType.StoredProcedure;
                command.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                command.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido;
                command.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text;
                command.Parameters.Add("p_login", OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario;
                command.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;
                conn.Open();
                command.ExecuteNonQuery();
                conn.Close();
                // The return code picks the message: 0 success, 1 generation failure, 2 order not
                // flagged for coupons, 3 order not finished, 4 branch not allowed, 5 not a sales
                // order. Any other code shows nothing.
                int retorno = Convert.ToInt32(command.Parameters["p_controle_retorno"].Value.ToString());
                if (retorno == 0)
                {
                    MessageBox.Show("Cupom enviado com sucesso.", "Pedidos - Belvebex");
                }
                if (retorno == 1)
                {
                    MessageBox.Show("Erro ao gerar Cupom Fiscal, contactar suporte Belvebex.", "Erro ao enviar Cupom - Belvebex");
                }
                if (retorno == 2)
                {
                    MessageBox.Show("O pedido selecionado não esta marcado para gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
                if (retorno == 3)
                {
                    MessageBox.Show("Somente pedido finalizado pode gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
                if (retorno == 4)
                {
                    MessageBox.Show("Esta filial não pode gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
                if (retorno == 5)
                {
                    MessageBox.Show("Somente pedido de venda pode gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex, "Erro ao enviar Cupom - Belvebex");
                command.Dispose();
                conn.Dispose();
                conn.Close();
            }
            command.Dispose();
            conn.Dispose();
            conn.Close();
        }

        /// <summary>
        /// These two buttons switch the product grid's codigo and nome column filters between Like
        /// matching and the grid's default operator, an empty string.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            c1TDBGridConsultaProduto.Columns["codigo"].FilterOperator = "Like";
            c1TDBGridConsultaProduto.Columns["nome"].FilterOperator = "Like";
        }

        private void button2_Click(object sender, EventArgs e)
        {
            c1TDBGridConsultaProduto.Columns["codigo"].FilterOperator = "";
            c1TDBGridConsultaProduto.Columns["nome"].FilterOperator = "";
        }

        /// <summary>
        /// Same switch for the customer grid, on its nome column only.
        /// </summary>
        private void btnLCli_Click(object sender, EventArgs e)
        {
            c1TDBGridConsultaCliente.Columns["nome"].FilterOperator = "Like";
        }

        private void btnICli_Click(object sender, EventArgs e)
        {
            c1TDBGridConsultaCliente.Columns["nome"].FilterOperator = "";
        }

        /// <summary>
        /// Every key that is not a digit is swallowed, control keys such as Backspace included, so
        /// only digits can be typed into the street number.
        /// </summary>
        private void pdNumeroEndereco_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (Char.IsDigit(e.KeyChar) == false)
            {
                e.Handled = true;
            }
        }

        /// <summary>
        /// Fills the form with data for a walk-in consumer, but only for a new order with no
        /// customer loaded. It first looks up the phone typed in pdtelefone. If a customer in
        /// v_coml_cliente has that phone, the first such customer is loaded through ConsultaCliente
        /// instead.
        /// </summary>
        private void btClientePadrao_Click(object sender, EventArgs e)
        {
            if (pdNumero.TextLength > 0)
            {
                MessageBox.Show("Pode gerar dados padrões somente para novos pedidos.Deve clicar em Novo Pedido.", "Cliente Padrão");
                return;
            }
            if (pdCodigoCliente.Text.Length > 0)
            {
                MessageBox.Show("Pode gerar dados padrões somente para novos clientes. Deve clicar em Novo Pedido.", "Cliente Padrão");
                return;
            }
            string codigo = "";
            codigo = Classe.DBRetornaValor("select to_char(codigo) from v_coml_cliente where fone = '" + EscapaTexto(pdtelefone.Text) + "' and rownum = 1");
            c1TDBGridConsultaCliente.Visible = false;
            if (codigo.Length > 0)
            {
                ConsultaCliente(codigo, "");
                return;
            }
            DialogResult result = DialogResult.No;
            result = MessageBox.Show("Gerar dados padrões para cliente Consumidor Final? ", "Cliente Padrão", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (result == DialogResult.Yes)
            {
                // The consumer document becomes CONS_ followed by the next correntista code. For
                // example, a highest code of 41 gives CONS_42. LimpaDados runs after this query
                // and before the defaults are written.
                codigo = Classe.DBRetornaValor("select 'CONS_'||(nvl(max(codigo), 0) + 1)  from sist_correntista ");
                LimpaDados();
                pdCPFCNPJ.Text = codigo;
                pdNomeCliente.Text = " ";
                pdInscEstadual.Text = "ISENTO";
                pdEndereco.Text = " ";
                pdNumeroEndereco.Text = "0";
                pdBairro.Text = " ";
                pdComplemento.Text = " ";
                pdCEP.Text = "88800000";
                pdDDDFone.Text = "48";
                pdFone.Text = "";
                // The typed lookup phone moves into the customer phone field, and the lookup field
                // is emptied.
                if (pdtelefone.Text.Length > 0)
                {
                    pdFone.Text = pdtelefone.Text;
                }
                pdtelefone.Text = "";
                // The default representative is the value of system parameter 355 for the company
                // and branch, and it is selected in cbRepres by value.
                string sqlComando = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 355) from dual ";
                _representantePrincipal = Classe.DBRetornaValor(sqlComando);
                cbRepres.SelectedValue = _representantePrincipal;
            }
        }

        /// <summary>
        /// Each click swaps the representative combo's source. With consultaRepres at 1 it loads
        /// the company list and moves to 2; with any other value it loads the list for the order
        /// branch and moves to 1.
        /// </summary>
        private void btRepres_Click(object sender, EventArgs e)
        {
            if (consultaRepres == 1)
            {
                ComboBelvebex.ComboRepresentante(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbRepres, false );
                consultaRepres = 2;
            }
            else
            {
                ComboBelvebex.ComboRepresentantePedidos(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbRepres, false );
                consultaRepres = 1;
            }
        }

        /// <summary>
        /// Saves the current order as a new one. VerificaCamposObrigatorios returns true when
        /// errors were found, and copying stops then. copia_pedido is S only around the save calls
        /// and goes back to N on each normal way out, including a header that was not saved.
        /// </summary>
        private void btCopiaPedido_Click(object sender, EventArgs e)
        {
            bool item = VerificaCamposObrigatorios();
            if (item == true)
            {
                MessageBox.Show("Favor corrigir os erros antes de copiar");
                return;
            }
            DialogResult result = DialogResult.No;
            result = MessageBox.Show("Confirma a cópia do pedido? ", "Copiar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (result == DialogResult.Yes)
            {
                copia_pedido = "S";
                GravarCabecalhoPedido();
                if (!_cabecalhoGravado) { copia_pedido = "N"; return; }
                GravarPedidoItens();
                if (erro_gravar_itens == "N")
                {
                    inserirClicado = false;
                    AtualizaConsultaPedido();
                    //Apagar itens da tela
                    int nRows = fg.Rows.Count - 1;
                    for (int i = nRows; i > 0; i--)
                    {
                        fg.RemoveItem(i);
                    }
                    ConsultaPedido();
                    ConsultaPedidoItens();
                    pdProduto.Focus();
                    copia_pedido = "N";
                    MessageBox.Show("Gerado Orçamento: " + TxtPedidoGravar.Text, "Copiar Pedido", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                copia_pedido = "N";
            }
        }

        /// <summary>
        /// Prints an address label. It writes printer commands to c:\belvebex\etiqueta_correio.txt,
        /// copies that file to the device or path in parameter 559 (LPT1 by default), then deletes
        /// it. Database functions cut each text field to the label widths. Afterwards an order in
        /// situation 2 may be moved to situation 3 (Embarcado), whether or not a label was printed;
        /// a missing city ends the handler before that.
        /// </summary>
        private void btEtiqueta_Click(object sender, EventArgs e)
        {
            DialogResult result = DialogResult.No;
            result = MessageBox.Show("Confirma a impressão da etiqueta? ", "Etiqueta de endereço", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (result == DialogResult.Yes)
            {
                int i = 2;
                // a holds the character with code 2, written in front of several command lines.
                char a = Convert.ToChar(i);

                if (CbCidade.SelectedValue == null)
                {
                    MessageBox.Show("Favor selecionar a cidade");
                    return;
                }
                // The file is opened in append mode. The delete after each copy, and the one in
                // the catch, keep it from carrying content between labels.
                StreamWriter sw = new StreamWriter(@"c:\belvebex\etiqueta_correio.txt", true);
                try
                {
                sw.WriteLine(a.ToString() + "L");
                sw.WriteLine(a.ToString() + "m");
                sw.WriteLine(a.ToString() + "e");
                sw.WriteLine(a.ToString() + "PC");
                sw.WriteLine("D11");
                sw.WriteLine("H14");
                sw.WriteLine("Z");
                sw.WriteLine("1X1100000300060B870540002002");
                sw.WriteLine("1E3310000700250B" + Classe.RetornoSelect("select f_sist_tira_char('" + EscapaTexto(pdCEP.Text) + "') from dual"));
                sw.WriteLine("131100005100070DESTINATARIO:");
                sw.WriteLine("121100005100600Pedido: " + pdNumero.Text);
                sw.WriteLine("141100004400070" + Classe.RetornoSelect("select f_sist_translate(substr('" + EscapaTexto(pdNomeCliente.Text) + "',1,32)) from dual"));
                sw.WriteLine("131100003900070" + Classe.RetornoSelect("select f_sist_translate(substr('" + EscapaTexto(pdEndereco.Text) + "',1,43)) from dual") + ", " + pdNumeroEndereco.Text.ToString());
                string complemento = "";
                // The complement comes from the stored customer record, not from pdComplemento.
                // nvl turns a missing complement into a single space, which still passes the
                // length check.
                complemento = Classe.RetornoSelect("select nvl(f_sist_translate(substr(complemento, 1,48)),' ') from v_coml_cliente where codigo = '" + EscapaTexto(pdCodigoCliente.Text) + "'").ToString();
                if (complemento.Length > 0)
                {
                    try
                    {
                        sw.WriteLine("131000003400070" + complemento);
                    }
                    catch
                    { }
                }
                sw.WriteLine("131000002900070" + Classe.RetornoSelect("select f_sist_translate(substr('" + EscapaTexto(pdBairro.Text) + "',1,48)) from dual"));
                sw.WriteLine("131100002400070" + Classe.RetornoSelect("select f_sist_translate(substr(f_sist_retorna_cidade(" + CbCidade.SelectedValue.ToString() + "), 1,48)) from v_coml_cliente where codigo = '" + EscapaTexto(pdCodigoCliente.Text) + "'"));
                sw.WriteLine("131100001900070CEP:" + Classe.RetornoSelect("select f_sist_translate(substr('" + EscapaTexto(pdCEP.Text) + "',1,48)) from dual"));
                sw.WriteLine(a.ToString() + "Q0001");
                sw.WriteLine("E");
                }
                catch
                {
                    sw.Close();
                    System.IO.File.Delete(@"c:\belvebex\etiqueta_correio.txt");
                    throw;
                }
                sw.Close();
                System.IO.File.Copy(@"c:\\belvebex\\etiqueta_correio.txt", Convert.ToString(Classe.RetornoSelect("Select f_sist_valor_parametrodef(" + _empresa + "," + _filial + ", 559, 'LPT1') from dual")), true);
                System.IO.File.Delete(@"c:\belvebex\etiqueta_correio.txt");
            }
            if (pdSituacao == 2)
            {
                result = MessageBox.Show("Deseja alterar para a situação: Embarcado ? ", "Alterar Situação do Pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (result == DialogResult.Yes)
                {
                    string sqlComando = "";
                    // Moves the order to situation 3 by a direct update. Only when DBdml reports
                    // success does the form change its situation, call Desabilita and refresh the
                    // list.
                    sqlComando = "update coml_pedido set situacao = 3" +
                                 "  where empresa = " + _empresa +
                                 " and filial = " + _filialPedido +
                                 " and pedido = '" + EscapaTexto(TxtPedidoGravar.Text) + "'";
                    bool item = Classe.DBdml(sqlComando);
                    if (item == false)
                    {
                        MessageBox.Show("Não foi possível alterar a situação");
                        return;
                    }
                    pdSituacao = 3;
                    pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao);
                    Desabilita();
                    AtualizaConsultaPedido();
                }
            }
        }

        /// <summary>
        /// Prints the DANFE of the order's invoice. The order is saved first, and if the header is
        /// not saved nothing else happens. Two queries read the invoice number and series from
        /// coml_nota rows in situation 0 for this order, each taking the first row.
        /// </summary>
        private void btDanfe_Click(object sender, EventArgs e)
        {
            GravarCabecalhoPedido();
            if (!_cabecalhoGravado) return;
            GravarPedidoItens();
            inserirClicado = false;

            string nota = string.Empty;
            string serie = string.Empty;
            string sqlComando;
            sqlComando = "select to_char(nota_fiscal) from coml_nota where pedido = '" + EscapaTexto(pdNumero.Text) +
                        "' and empresa = " + _empresa +
                        " and filial = " + _filialPedido +
                        " and situacao = 0 and rownum = 1 ";
            nota = Classe.DBRetornaValor(sqlComando);
            sqlComando = "select to_char(serie) from coml_nota where pedido = '" + EscapaTexto(pdNumero.Text) +
                        "' and empresa = " + _empresa + 
                        " and filial = " + _filialPedido + 
                        " and situacao = 0 and rownum = 1 ";
            serie = Classe.DBRetornaValor(sqlComando);
            // An empty invoice number means no invoice exists for the order, so the user is told
            // instead of printing.
            if (nota.Length > 0)
            {
                DialogResult result;
                result = MessageBox.Show("Impressão do pedido: " + pdNumero.Text + "\nConfirma impressão do Danfe deste pedido?", "Impressão Danfe", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                if (result == DialogResult.Yes)
                {
                    string relatorio = "rel_danfe_lote.rep";
                    // Builds the argument string for rel_danfe_lote.rep: keyword=value pairs
                    // separated by spaces. The series is in single quotes, and the program title
                    // is wrapped in double quotes (character 34) so a title with spaces stays one
                    // value.
                    string sqlWhere = " module='" + Classe.PathBelvebex() + relatorio + "'"
                                    + " USERID='" + Belvebex.Default.StringConexao + "'"
                                    + "  p_empresa=" + _empresa
                                    + "  p_filial=" + _filialPedido
                                    + "  p_nota_fiscal=" + nota
                                    + " p_serie='" + serie
                                    + "' p_login=" + BelvebexConecta.Default.CodigoUsuario
                                    + "  p_titulo_programa=" + Convert.ToChar(34) + descricaoPrograma + Convert.ToChar(34)
                                    + " ";
                    Classe.GeraRelatorioReports(sqlWhere);
                }
            }
            else
            {
                MessageBox.Show("Não foi gerado Nota Fiscal para este Pedido.", "Impressão Danfe", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        private void pdValorFrete_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
        }
    }
}
