/*
 * Carries out the order actions of the retail order form: finalizing, cancelling and reopening an
 * order, issuing a fiscal coupon, printing boletos, loading product lots, filling default customer
 * data and copying an order. Finalizing, cancelling and reopening each call an Oracle stored
 * procedure keyed by _empresa, _filialPedido and TxtPedidoGravar.Text. Each shows the returned
 * code and message, and only on code 0 moves pdSituacao (0 open, 1 cancelled, 2 finalized) and
 * refreshes the form. The CFOP path runs in a fixed order: MostraGradeCFOP builds a popup grid, a
 * double-click stores codigoCFOP and codigoCFOPSeq, and FinalizaPedido then writes them onto the
 * order before finalizing. The flags ConsultouCliente, _mostraLote and copia_pedido are shared
 * between handlers and decide whether lookups, lot totals or copy mode apply.
 */
using System;
using System.Windows.Forms;
using System.Data;
using System.Data.OracleClient;
using System.ComponentModel;
using C1.Win.C1Input;
using C1.Win.C1List;
using C1.Win.C1FlexGrid;

namespace Belvebex
{
    public partial class FormPedidoVarejo : System.Windows.Forms.Form
    {
        #region Private Methods
        /// <summary>
        /// Runs in two stages. When parametroFatura is "S" and _filialPedido is below 500, it first
        /// writes the current codigoCFOP and codigoCFOPSeq onto the coml_pedido row; if that update
        /// fails, finalizing is skipped. Otherwise it calls pkgBelvebex.FinalizaPedido, and on
        /// return code 0 it marks the order finalized, may launch the external program, and
        /// refreshes and locks the form. ControleBotaoBoleto runs at the end on every path, success
        /// or failure.
        /// </summary>
        private void FinalizaPedido()
        {
            string gravcfop = "";
            bool FinalizaOperacao = true;
            string strSQLCFOP;
            // The CFOP values are those left by the last grid double-click, so the caller must set
            // them before this method runs under this condition.
            if (this.parametroFatura == "S" && this._filialPedido < 500)
            {
                // Apostrophes in the order number are doubled so the text stays inside its SQL
                // literal; the CFOP code and sequence are integers and go in unquoted.
                strSQLCFOP = "update coml_pedido set nat_operacao = " + this.codigoCFOP + ", nat_operacao_seq = " + this.codigoCFOPSeq
                  + " where empresa = " + this._empresa + " and filial = " + this._filialPedido + " and pedido = '" + this.TxtPedidoGravar.Text.Replace("'", "''") + "'";
                gravcfop = strSQLCFOP;
                // A false result from DBdml clears FinalizaOperacao, so the stored procedure is
                // never called with a CFOP that was not saved.
                bool retornoComandoSql = this.Classe.DBdml(strSQLCFOP);
                if (retornoComandoSql == false)
                {
                    System.Windows.Forms.MessageBox.Show("Não foi possível registrar a CFOP no pedido");
                    FinalizaOperacao = false;
                }
            }
            if (FinalizaOperacao == true)
            {
                // The empty catch lets finalizing go on even if the CFOP grid reference is null or
                // the control cannot be hidden.
                try
                {
                    this.c1TDBGridConsultaCFOP.Visible = false;
                }
                catch
                {
                }

                OracleConnection conn = this.Classe.ConexaoBanco();
                OracleCommand comm = this.Classe.ConexaoComando("pkgBelvebex.FinalizaPedido");
                try
                {
                    comm.Connection = conn;
                    comm.CommandType = CommandType.StoredProcedure;
                    comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = this._empresa;
                    comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = this._filialPedido;
                    comm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = this.TxtPedidoGravar.Text;
                    comm.Parameters.Add("p_login", OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario;
                    // The input title is sent as null; any title the procedure produces comes back
                    // in p_titulo_padrao_retorno.
                    comm.Parameters.Add("p_titulo_padrao", OracleType.Number, 15).Value = DBNull.Value;
                    comm.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = this._tipoPedido;
                    comm.Parameters.Add("p_titulo_padrao_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;
                    comm.Parameters.Add("p_mensagem", OracleType.VarChar, 500).Direction = ParameterDirection.Output;
                    comm.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;

                    // The connection is open only for the call itself; output parameter values
                    // stay readable on the command after Close.
                    conn.Open();
                    comm.ExecuteNonQuery();
                    conn.Close();

                    // A null output value is DBNull, whose ToString is an empty string, so
                    // Titulopad is empty when no title is returned. An empty return code makes
                    // Convert.ToInt32 throw, and the catch below shows it as an error.
                    String Titulopad = comm.Parameters["p_titulo_padrao_retorno"].Value.ToString();
                    String msgretorno = comm.Parameters["p_mensagem"].Value.ToString();
                    int codretorno = Convert.ToInt32(comm.Parameters["p_controle_retorno"].Value.ToString());

                    // Example: code 0, message "OK" and title 12345 display "0-OK. Título padrão:
                    // 12345"; with no title the text is "0-OK.".
                    if (Titulopad.Length > 0)
                    {
                        MessageBox.Show(codretorno + "-" + msgretorno + ". Título padrão: " + Titulopad);
                    }
                    else
                    {
                        MessageBox.Show(codretorno + "-" + msgretorno + ".");
                    }
                    // Only code 0 counts as success; any other code just shows its message and
                    // leaves the form as it was.
                    if (codretorno == 0)
                    {
                        // Situation 2 is the finalized state; ControleSituacaoPedido turns the
                        // number into the label text.
                        this.pdSituacao = 2;
                        this.pdDescSituacao.Text = this.ControleSituacaoPedido(this.pdSituacao);

                        // The external program starts only when both parameters are "S", the
                        // branch is below 500, and cbFaturar holds value 1 or 2.
                        if (this.parametroFatura == "S" && this.parametroChama3000 == "S" && this._filialPedido < 500)
                        {

                            // A null SelectedValue throws here. The outer catch then reports it
                            // after pdSituacao is already 2, but before AtualizaConsultaPedido and
                            // Desabilita run.
                            if (this.cbFaturar.SelectedValue.ToString() == Convert.ToString(1)
                                || this.cbFaturar.SelectedValue.ToString() == Convert.ToString(2))
                            {
                                string arquivoNome;
                                // Char 34 is a double quote, so the session stays one argument
                                // even with spaces. Example: session S1, program X, company 1,
                                // branch 2, user 7 give -s"S1" -pX -e1 -f2 -u7.
                                arquivoNome = "-s" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34) + " -p"
                                    + this.ProgramaExecutar + " -e" + this._empresa + " -f" + this._filialPedido + " -u" + BelvebexConecta.Default.CodigoUsuario;
                                try
                                {
                                    // The executable is looked up only in the application's own
                                    // startup folder.
                                    string relat = Application.StartupPath + System.IO.Path.DirectorySeparatorChar;
                                    System.Diagnostics.Process.Start(relat + "QuavoVex.exe", " " + arquivoNome);
                                }
                                catch
                                {
                                    MessageBox.Show("O programa 3000, QuavoVex.exe não foi encontrado no sistema operacional");
                                }
                            }
                        }
                        this.AtualizaConsultaPedido();
                        this.Desabilita();
                    }
                }
                catch (Exception er)
                {
                    MessageBox.Show("Erro: " + er);
                    comm.Dispose();
                    conn.Dispose();
                    conn.Close();
                }
                comm.Dispose();
                conn.Dispose();
                conn.Close();
            }
            // Runs whether or not finalizing succeeded, so the boleto button follows the current
            // order state.
            this.ControleBotaoBoleto();
        }

        /// <summary>
        /// Takes a query whose first four columns are codigo, sequencial, descricao and tipo_nota,
        /// in that order. Widths are set by position and captions by name, and the double-click
        /// handler reads columns 0 and 1 as integers.
        /// </summary>
        private void MostraGradeCFOP(string sql)
        {
            // The table is missing on the first call, so the name lookup returns null and Clear
            // throws; the empty catch covers that. On later calls Clear drops the old rows so Fill
            // does not append to them.
            try
            {
                this.ds.Tables["sist_combo_cfop"].Clear();
            }
            catch
            {
            }
            this.adapterComboCFOP = this.SControle.SQL_CONSULTA(this.Sessao, sql);
            this.adapterComboCFOP.Fill(this.ds, "sist_combo_cfop");

            this.Cols = default(C1.Win.C1TrueDBGrid.C1DisplayColumnCollection);

            // A new grid is built on each call, and the field now points to it, so the handlers
            // below are attached to this instance.
            this.c1TDBGridConsultaCFOP = this.Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo);
            this.painelCabecalho.Controls.Add(this.c1TDBGridConsultaCFOP);
            this.c1TDBGridConsultaCFOP.Width = 900;
            this.c1TDBGridConsultaCFOP.DataSource = this.ds.Tables["sist_combo_cfop"];
            this.Cols = this.c1TDBGridConsultaCFOP.Splits[0].DisplayColumns;
            this.Cols = this.c1TDBGridConsultaCFOP.Splits[0].DisplayColumns;
            this.Cols[0].Width = 90;
            this.Cols[1].Width = 90;
            this.Cols[2].Width = 400;
            this.Cols[3].Width = 90;
            this.c1TDBGridConsultaCFOP.Columns["codigo"].Caption = "Código";
            this.c1TDBGridConsultaCFOP.Columns["sequencial"].Caption = "Seq";
            this.c1TDBGridConsultaCFOP.Columns["descricao"].Caption = "Descrição";
            this.c1TDBGridConsultaCFOP.Columns["tipo_nota"].Caption = "Tipo nota";
            this.c1TDBGridConsultaCFOP.MouseDoubleClick += new MouseEventHandler(this.c1TDBGridConsultaCFOP_MouseDoubleClick);
            this.c1TDBGridConsultaCFOP.LostFocus += new EventHandler(this.c1TDBGridConsultaCFOP_LostFocus);
            // The filter bar lets the user narrow the list, while delete, add and update are off
            // so the grid serves only for picking a row.
            this.c1TDBGridConsultaCFOP.AllowFilter = true;
            this.c1TDBGridConsultaCFOP.FilterBar = true;
            this.c1TDBGridConsultaCFOP.AllowDelete = false;
            this.c1TDBGridConsultaCFOP.AllowAddNew = false;
            this.c1TDBGridConsultaCFOP.AllowUpdate = false;
            this.c1TDBGridConsultaCFOP.Visible = true;
            this.c1TDBGridConsultaCFOP.BringToFront();
            this.c1TDBGridConsultaCFOP.Show();
        }
        /// <summary>
        /// LostFocus can fire when focus moves to a part inside the grid, such as the filter bar
        /// editor; the ContainsFocus check hides the grid only when focus has really left it.
        /// </summary>
        private void c1TDBGridConsultaCFOP_LostFocus(object sender, EventArgs e)
        {
            if (this.c1TDBGridConsultaCFOP.ContainsFocus == false)
            {
                this.c1TDBGridConsultaCFOP.Visible = false;
            }
        }

        /// <summary>
        /// Both cells of the current row must hold integer text, or Convert.ToInt32 throws before
        /// the grid is hidden. The values are stored before FinalizaPedido because it reads them
        /// for its CFOP update.
        /// </summary>
        private void c1TDBGridConsultaCFOP_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            this.codigoCFOP = Convert.ToInt32(this.c1TDBGridConsultaCFOP.Columns[0].CellValue(this.c1TDBGridConsultaCFOP.Row).ToString());
            this.codigoCFOPSeq = Convert.ToInt32(this.c1TDBGridConsultaCFOP.Columns[1].CellValue(this.c1TDBGridConsultaCFOP.Row).ToString());
            this.c1TDBGridConsultaCFOP.Visible = false;
            this.FinalizaPedido();
        }

        /// <summary>
        /// Refuses an order already in situation 1; from any other state it asks for confirmation
        /// and calls pkgBelvebex.CancelaPedido. Any further state checks are left to the procedure.
        /// On code 0 the form shows the cancelled state and is locked.
        /// </summary>
        private void btCancelar_Click(object sender, EventArgs e)
        {
            bool confirma = true;
            if (this.pdSituacao == 1)
            {
                System.Windows.Forms.MessageBox.Show("Este pedido já está cancelado");
                confirma = false;
            }
            if (confirma == true)
            {
                // The result starts as No, so only an explicit Yes goes on; Button1 makes Yes the
                // default.
                DialogResult Resultado = DialogResult.No;
                Resultado = System.Windows.Forms.MessageBox.Show("Confirma o cancelamento do pedido? "
                    , "Cancelar pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (Resultado == DialogResult.Yes)
                {
                    OracleConnection conn = this.Classe.ConexaoBanco();

                    OracleCommand comm = this.Classe.ConexaoComando("pkgBelvebex.CancelaPedido");
                    try
                    {
                        comm.Connection = conn;
                        comm.CommandType = CommandType.StoredProcedure;
                        comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = this._empresa;
                        comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = this._filialPedido;
                        comm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = this.TxtPedidoGravar.Text;
                        comm.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario;
                        comm.Parameters.Add("p_mensagem", OracleType.VarChar, 500).Direction = ParameterDirection.Output;
                        comm.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;

                        conn.Open();
                        comm.ExecuteNonQuery();
                        conn.Close();

                        String msgretorno = comm.Parameters["p_mensagem"].Value.ToString();
                        int codretorno = Convert.ToInt32(comm.Parameters["p_controle_retorno"].Value.ToString());

                        // The code and message are always shown, e.g. "0-" followed by the
                        // procedure's text on success.
                        MessageBox.Show(codretorno + "-" + msgretorno);
                        if (codretorno == 0)
                        {
                            this.pdSituacao = 1;
                            this.pdDescSituacao.Text = this.ControleSituacaoPedido(this.pdSituacao);
                            this.Desabilita();
                            this.AtualizaConsultaPedido();
                        }
                    }
                    catch (Exception er)
                    {
                        MessageBox.Show("Erro: " + er);
                        comm.Dispose();
                        conn.Dispose();
                        conn.Close();
                    }
                    comm.Dispose();
                    conn.Dispose();
                    conn.Close();
                }
            }
        }

        /// <summary>
        /// Mirrors the cancel flow with pkgBelvebex.ReabrePedido. It refuses only situation 0, and
        /// on code 0 it puts the order back to open and re-enables the fields with HabilitaCampos.
        /// </summary>
        private void bt_reabrir_Click(object sender, EventArgs e)
        {
            bool confirma = true;
            if (this.pdSituacao == 0)
            {
                System.Windows.Forms.MessageBox.Show("Este pedido já está aberto");
                confirma = false;
            }
            if (confirma == true)
            {
                DialogResult Resultado = DialogResult.No;
                Resultado = System.Windows.Forms.MessageBox.Show("Confirma a reabertura do pedido? ", "Reabrir pedido", 
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (Resultado == DialogResult.Yes)
                {
                    OracleConnection conn = this.Classe.ConexaoBanco();
                    OracleCommand comm = this.Classe.ConexaoComando("pkgBelvebex.ReabrePedido");
                    try
                    {
                        comm.Connection = conn;
                        comm.CommandType = CommandType.StoredProcedure;
                        comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = this._empresa;
                        comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = this._filialPedido;
                        comm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = this.TxtPedidoGravar.Text;
                        comm.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario;
                        comm.Parameters.Add("p_mensagem", OracleType.VarChar, 500).Direction = ParameterDirection.Output;
                        comm.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;

                        conn.Open();
                        comm.ExecuteNonQuery();
                        conn.Close();

                        String msgretorno = comm.Parameters["p_mensagem"].Value.ToString();
                        int codretorno = Convert.ToInt32(comm.Parameters["p_controle_retorno"].Value.ToString());

                        MessageBox.Show(codretorno + "-" + msgretorno);
                        if (codretorno == 0)
                        {
                            this.pdSituacao = 0;
                            this.pdDescSituacao.Text = this.ControleSituacaoPedido(this.pdSituacao);
                            this.HabilitaCampos();
                            this.AtualizaConsultaPedido();
                        }
                    }
                    catch (Exception er)
                    {
                        MessageBox.Show("Erro: " + er);
                        comm.Dispose();
                        conn.Dispose();
                        conn.Close();
                    }
                    comm.Dispose();
                    conn.Dispose();
                    conn.Close();
                }
            }
        }

        /// <summary>
        /// The product lookup is rebuilt each time the price table combo passes validation.
        /// </summary>
        private void cbTabelaPreco_Validated(object sender, EventArgs e)
        {
            this.AlimentaComboConsultaProduto();
        }

        /// <summary>
        /// Looks up the customer by CPF/CNPJ only when the field has text and ConsultouCliente is
        /// false. The client code is cleared first, so ConsultaCliente searches by document alone.
        /// Errors are swallowed and e.Cancel is never set, so focus can always leave the field.
        /// </summary>
        private void pdCPFCNPJ_Validating(object sender, CancelEventArgs e)
        {
            if (this.pdCPFCNPJ.Text.Length > 0)
            {
                try
                {
                    if (this.ConsultouCliente == false)
                    {
                        this.pdCodigoCliente.Text = "";
                        this.ConsultouCliente = true;
                        if (this.pdCPFCNPJ.Text.Length > 0)
                        {
                            this._cpfCnpj = this.pdCPFCNPJ.Text;
                            this.ConsultaCliente("", this.pdCPFCNPJ.Text);
                        }
                    }
                }
                catch
                {
                }
            }
        }

        /// <summary>
        /// Any key press marks the document for a new lookup. Text set in code, as
        /// btClientePadrao_Click does, leaves the flag unchanged.
        /// </summary>
        private void pdCPFCNPJ_KeyPress(object sender, KeyPressEventArgs e)
        {
            this.ConsultouCliente = false;
        }

        /// <summary>
        /// Opens a modal picker of the company's active bank accounts with a non-zero cnb. It stops
        /// with a message if the picker reports Erros or returns no code. Otherwise it prints the
        /// boletos for _tituloPadrao in the background through FormBoleto. The selected code must
        /// be integer text for Convert.ToInt32.
        /// </summary>
        private void btBoleto_Click(object sender, EventArgs e)
        {
            FormGrade telaGrade = new FormGrade();
            telaGrade.sql = "select codigo, nome descricao, Filial from cont_conta_banco where empresa = " + this._empresa + " and cnb <> 0 " +
                " and data_inativo is null";
            telaGrade.Sessao = this.Classe.Sessao;
            telaGrade._empresa = this._empresa;
            telaGrade._filial = this._filial;
            telaGrade.ShowDialog();
            if (telaGrade.Erros == true)
            {
                telaGrade.Dispose();
                System.Windows.Forms.MessageBox.Show("Nenhuma conta selecionada");
                return;
            }
            if (telaGrade._codigoSelecionado.Length == 0)
            {
                System.Windows.Forms.MessageBox.Show("Nenhuma conta selecionada");
                return;
            }
            FormBoleto telaBoleto = new FormBoleto();
            telaBoleto._contaCorrente = Convert.ToInt32(telaGrade._codigoSelecionado);
            telaBoleto._filialConta = telaGrade._filialSelecionada;
            telaBoleto._empresa = this._empresa;
            telaBoleto._filial = this._filial;
            telaBoleto.tituloPadrao = _tituloPadrao;

            telaBoleto.Sessao = this.Classe.Sessao;
            telaBoleto._codigoUsuario = BelvebexConecta.Default.CodigoUsuario;
            telaBoleto.StringConexao = Belvebex.Default.StringConexao;
            telaBoleto.tituloPrograma = "Impressão de boletos";
            telaBoleto.gerarPDF = false;
            // Example: order number 123 gives a path ending in Relatorios\BoletoPedido123.pdf
            // under PathBelvebex(); gerarPDF is false here.
            telaBoleto.localPDF = this.Classe.PathBelvebex() + "Relatorios\\BoletoPedido" + this.pdNumero.Text + ".pdf";
            telaBoleto.ImprimeBackground();
            telaGrade.Dispose();
        }

        /// <summary>
        /// Loads every lot of the product in _filialEstoque into dtLote, ordered by expiry. When
        /// _mostraLote is "S", it also sets _loteQtde: the stock of the lot in _loteProduto if one
        /// is set, otherwise the stock of all the product's lots. A null product is bound as
        /// DBNull, and "= NULL" matches no rows in SQL, so the lot table comes back empty.
        /// </summary>
        private void AlimentaTabelaLote(string produtoLote)
        {
            OracleConnection objConnection = this.Classe.ConexaoBanco();
            string strSQLLote = "";
            string loteNovo = "";
            try
            {
                // Fill appends rows to an existing table, so without this clear the lots of an
                // earlier product would stay in LOTE_PRODUTOS; the catch covers objects not yet
                // created.
                dsLote.Clear();
                dtLote.Clear();
            }
            catch
            {
            }
            strSQLLote = "select empresa, filial, produto, lote, qtde, to_char(fabricacao, 'DD/MM/YYYY') fabricacao"
                + ", to_char(validade, 'DD/MM/YYYY') validade, fornecedor  from esto_lote where empresa = " + this._empresa
                + " and filial = " + this._filialEstoque
                + " and produto = :produto order by esto_lote.validade";
            // The connection is opened here and closed after Fill, which leaves an already open
            // connection open.
            objConnection.Open();
            OracleCommand comm = null;
            comm = new OracleCommand(strSQLLote, objConnection);
            comm.CommandType = CommandType.Text;
            comm.Parameters.Add("produto", OracleType.VarChar).Value = (object)produtoLote ?? DBNull.Value;
            this.adapter = new OracleDataAdapter();
            this.adapter.SelectCommand = comm;
            this.adapter.Fill(this.dsLote, "LOTE_PRODUTOS");
            this.dtLote = this.dsLote.Tables["LOTE_PRODUTOS"];
            // validade is a DD/MM/YYYY string after to_char, so this sort is textual and orders by
            // day first, not by date. The rows themselves, which PegarLoteAutomatico takes in turn,
            // come from the query by expiry date.
            this.dtLote.DefaultView.Sort = "validade asc";
            objConnection.Close();
            if (this._mostraLote == "S")
            {
                // A null product becomes an empty string here, and apostrophes are doubled because
                // this second query builds literals instead of binding.
                string produtoSql = (produtoLote ?? "").Replace("'", "''");
                if (this._loteProduto.Length > 0)
                {
                    // nvl(sum(qtde),0) returns 0 when no rows match, so the text always holds a
                    // number; e.g. lots of 5 and 7.5 give "12.5".
                    strSQLLote = " select to_char(nvl(sum(qtde),0)) from esto_lote "
                        + " where empresa = " + this._empresa
                        + " and filial = " + this._filialEstoque
                        + " and produto = '" + produtoSql + "'"
                        + " and lote = '" + this._loteProduto.Replace("'", "''") + "'";
                }
                else
                {
                    strSQLLote = " select to_char(nvl(sum(qtde),0)) from esto_lote "
                        + " where empresa = " + this._empresa
                        + " and filial = " + this._filialEstoque
                        + " and produto = '" + produtoSql + "'";
                }
                loteNovo = this.Classe.DBRetornaValor(strSQLLote);
                try
                {
                    // The text is parsed with the current culture; any parse failure, including an
                    // empty result, sets the quantity to 0.
                    this._loteQtde = Convert.ToDouble(loteNovo);
                }
                catch
                {
                    this._loteQtde = 0;
                }
            }
        }
        /// <summary>
        /// Switches the product grid's code and name filters to Like matching; button2_Click sets
        /// them back to the default operator.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            this.c1TDBGridConsultaProduto.Columns["codigo"].FilterOperator = "Like";
            this.c1TDBGridConsultaProduto.Columns["nome"].FilterOperator = "Like";
        }

        private void button2_Click(object sender, EventArgs e)
        {
            this.c1TDBGridConsultaProduto.Columns["codigo"].FilterOperator = "";
            this.c1TDBGridConsultaProduto.Columns["nome"].FilterOperator = "";
        }
        /// <summary>
        /// The same Like/default switch as the product buttons, applied only to the customer grid's
        /// name column.
        /// </summary>
        private void btnLCli_Click(object sender, EventArgs e)
        {
            this.c1TDBGridConsultaCliente.Columns["nome"].FilterOperator = "Like";
        }

        private void btnICli_Click(object sender, EventArgs e)
        {
            this.c1TDBGridConsultaCliente.Columns["nome"].FilterOperator = "";
        }

        /// <summary>
        /// When permite_desconto_total is "N", leaving either discount field shows the message and
        /// resets both to zero. This happens even if they already held zero; pdDesconto_Leave does
        /// the same.
        /// </summary>
        private void pdPercDesconto_Leave(object sender, EventArgs e)
        {
            if (this.permite_desconto_total == "N")
            {
                MessageBox.Show("Você não pode conceder desconto no total para este pedido - Parametro 1033");
                this.pdPercDesconto.Text = "0.0000";
                this.pdDesconto.Text = "0.00";
            }
        }

        private void pdDesconto_Leave(object sender, EventArgs e)
        {
            if (this.permite_desconto_total == "N")
            {
                MessageBox.Show("Você não pode conceder desconto no total para este pedido - Parametro 1033");
                this.pdPercDesconto.Text = "0.0000";
                this.pdDesconto.Text = "0.00";
            }
        }

        /// <summary>
        /// Refuses when pdCupom already has text, then calls GerarCupomPedido. Codes 0 to 5 each
        /// map to one message, and any other code shows nothing.
        /// </summary>
        private void btCupom_Click(object sender, EventArgs e)
        {
            if (this.pdCupom.Text.Length > 0)
            {
                MessageBox.Show("Este pedido já possui Cupom Fiscal impresso.", "Erro ao enviar Cupom - Belvebex");
                return;
            }
            OracleConnection conn = this.Classe.ConexaoBanco();
            OracleCommand comm = this.Classe.ConexaoComando("GerarCupomPedido");
            try
            {
                comm.Connection = conn;
                comm.CommandType = CommandType.StoredProcedure;
                comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = this._empresa;
                comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = this._filialPedido;
                comm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = this.TxtPedidoGravar.Text;
                comm.Parameters.Add("p_login", OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario;
                comm.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;

                conn.Open();
                comm.ExecuteNonQuery();
                conn.Close();

                // Code 0 means sent, 1 a generation error, 2 an order not marked for coupon, 3 an
                // order not finalized, 4 a branch not allowed, 5 an order that is not a sale.
                int codretorno = Convert.ToInt32(comm.Parameters["p_controle_retorno"].Value.ToString());
                if (codretorno == 0)
                {
                    MessageBox.Show("Cupom enviado com sucesso.", "Pedidos - Belvebex");
                }
                if (codretorno == 1)
                {
                    MessageBox.Show("Erro ao gerar Cupom Fiscal, contactar suporte Belvebex.", "Erro ao enviar Cupom - Belvebex");
                }
                if (codretorno == 2)
                {
                    MessageBox.Show("O pedido selecionado não esta marcado para gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
                if (codretorno == 3)
                {
                    MessageBox.Show("Somente pedido finalizado pode gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
                if (codretorno == 4)
                {
                    MessageBox.Show("Esta filial não pode gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
                if (codretorno == 5)
                {
                    MessageBox.Show("Somente pedido de venda pode gerar Cupom Fiscal.", "Erro ao enviar Cupom - Belvebex");
                }
            }
            catch (Exception er)
            {
                MessageBox.Show("Erro: " + er, "Erro ao enviar Cupom - Belvebex");
                comm.Dispose();
                conn.Dispose();
                conn.Close();
            }
            comm.Dispose();
            conn.Dispose();
            conn.Close();
        }

        /// <summary>
        /// Discards any typed character that Char.IsDigit rejects; IsDigit accepts any Unicode
        /// decimal digit, not only 0 to 9.
        /// </summary>
        private void pdNumeroEndereco_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (!Char.IsDigit(e.KeyChar))
            {
                e.Handled = true;
            }
        }

        /// <summary>
        /// Works only for a new order, one with no number and no customer code. On Yes it
        /// overwrites the address and phone fields with fixed placeholder values.
        /// </summary>
        private void btClientePadrao_Click(object sender, EventArgs e)
        {
            if (this.pdNumero.TextLength > 0)
            {
                MessageBox.Show("Pode gerar dados padrões somente para novos pedidos.", "Cliente Padrão");
                return;
            }
            if (this.pdCodigoCliente.Text.Length > 0)
            {
                MessageBox.Show("Pode gerar dados padrões somente para novos pedidos.", "Cliente Padrão");
                return;
            }
            DialogResult Resultado = DialogResult.No;
            Resultado = MessageBox.Show("Gerar dados padrões para cliente Consumidor Final? "
                , "Cliente Padrão", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (Resultado == DialogResult.Yes)
            {
                // Builds the next code from the highest one in sist_correntista, e.g. max 41 gives
                // "CONS_42", and an empty table gives "CONS_1" through nvl.
                string StrCodigoCorrentista = this.Classe.DBRetornaValor("select 'CONS_'||(nvl(max(codigo), 0) + 1)" +
                    "  from sist_correntista ");
                // The generated code replaces the document only when it is blank or still "CONS
                // FINAL"; a typed document is kept.
                if (this.pdCPFCNPJ.TextLength == 0 || this.pdCPFCNPJ.Text == "CONS FINAL")
                {
                    this.pdCPFCNPJ.Text = StrCodigoCorrentista;
                }
                this.pdInscEstadual.Text = "ISENTO";
                this.pdEndereco.Text = "Rua Geral";
                this.pdNumeroEndereco.Text = "0";
                this.pdBairro.Text = "Bairro";
                this.pdComplemento.Text = "Complemento";
                this.pdCEP.Text = "88800000";
                this.pdDDDFone.Text = "48";
                this.pdFone.Text = "34000000";
            }
        }
        /// <summary>
        /// Each click swaps the representative list source. When consultaRepres is 1 it loads the
        /// company-wide list, and any other value loads the per-branch list, so what the first
        /// click shows depends on the field's starting value.
        /// </summary>
        private void btRepres_Click(object sender, EventArgs e)
        {
            if (this.consultaRepres == 1)
            {
                this.ComboBelvebex.ComboRepresentante(this.Sessao, BelvebexConecta.Default.MeuEstilo, this._empresa, this.cbRepres, false);
                this.consultaRepres = 2;
            }
            else
            {
                this.ComboBelvebex.ComboRepresentantePedidos(this.Sessao, BelvebexConecta.Default.MeuEstilo, this._empresa, this._filial, this.cbRepres, false);
                this.consultaRepres = 1;
            }
        }
        /// <summary>
        /// VerificaCamposObrigatorios returns true when there are errors. copia_pedido is "S" only
        /// while the header and items are written, and every normal exit after that resets it to
        /// "N".
        /// </summary>
        private void btCopiaPedido_Click(object sender, EventArgs e)
        {
            bool retorno = this.VerificaCamposObrigatorios();
            if (retorno == true)
            {
                MessageBox.Show("Favor corrigir os erros antes de copiar");
                return;
            }
            DialogResult Resultado = DialogResult.No;
            Resultado = System.Windows.Forms.MessageBox.Show("Confirma a cópia do pedido? "
                , "Copiar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (Resultado == DialogResult.Yes)
            {
                this.copia_pedido = "S";
                this.GravarCabecalhoPedido();
                // A failed header save stops the copy before any items are written.
                if (this.erro_gravar_itens == "S") { this.copia_pedido = "N"; return; }
                this.GravarPedidoItens();
                if (this.erro_gravar_itens == "N")
                {
                    this.inserirClicado = false;
                    this.AtualizaConsultaPedido();
                    // Rows are removed from the last one down to 1, so removing a row never shifts
                    // the ones still to remove; e.g. 4 rows remove 3, 2 and 1 and keep row 0.
                    int totitens = this.fg.Rows.Count - 1;
                    for (int x = totitens; x > 0; x--)
                    {
                        this.fg.RemoveItem(x);
                    }
                    this.ConsultaPedido();
                    this.ConsultaPedidoItens();
                    this.pdProduto.Focus();
                    this.copia_pedido = "N";

                    // By this point TxtPedidoGravar holds the number written by the copy, which is
                    // shown as the new quote.
                    MessageBox.Show("Gerado Orçamento: " + this.TxtPedidoGravar.Text, "Copiar Pedido", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                this.copia_pedido = "N";
            }
        }
        /// <summary>
        /// Runs on both check and uncheck of RBVenda. It clears _mostraLote first, keeps "N" when
        /// RBOrcamento is checked, and otherwise reads parameter 920 for the company and branch
        /// with "N" as the default. AlimentaTabelaLote uses this flag to decide whether to compute
        /// lot totals.
        /// </summary>
        private void RBVenda_CheckedChanged(object sender, EventArgs e)
        {
            this._mostraLote = "N";
            if (this.RBOrcamento.Checked == true)
            {
                this._mostraLote = "N";
                return;
            }
            string sqlLote = "select to_char(F_SIST_VALOR_PARAMETRODEF(" + this._empresa + ", " + this._filial+ ", 920,'N')) from dual ";
            this._mostraLote = this.Classe.DBRetornaValor(sqlLote);
        }
        #endregion
    }
}
