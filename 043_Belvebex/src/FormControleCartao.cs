/*
 * Lists a company's card payments that have no credit date yet, lets the user fill in the credit
 * data, and writes the edits back. Preenche fills the DataSet table "cartao" and creates
 * adapterCadastro. Load binds that table to a grid built by Classe and restricts editing to the
 * columns that Gravar's UPDATE sets. Cell edits recompute the received amount, and every row
 * change refreshes the totals in the footer. Gravar validates the credited rows, pushes the
 * modified rows through adapterCadastro, then clears and refetches the table. Closing asks whether
 * to save, and it cancels the close while unsaved changes remain.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormControleCartao : Form
    {
        #region Vairaveis
        /// <summary>
        /// Replaced on every Preenche call. Gravar reuses it by attaching its UPDATE command, so
        /// saving needs a successful Preenche first.
        /// </summary>
        private OracleDataAdapter adapterCadastro;
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridCadastro;
        private C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;

        // instanciando objetos
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private SControle.SControle SControle = new SControle.SControle();

        private ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        private DataSet ds = new DataSet();

        /// <summary>
        /// Both are read from BelvebexConecta in Load. _empresa filters both the query and the
        /// UPDATE, and _filial is copied into filial_conta whenever conta is edited.
        /// </summary>
        private int _empresa, _filial;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown ComboCliente;
        private C1.Win.C1TrueDBGrid.C1TrueDBDropdown ComboConta;
        /// <summary>
        /// Only the grid style uses this value; the dropdowns take
        /// BelvebexConecta.Default.MeuEstilo.
        /// </summary>
        public decimal MeuEstilo = 1;
        private string Sessao = "";
        #endregion

        public FormControleCartao()
        {
            InitializeComponent();
        }

        private void VerificaGravacao()
        {
            DialogResult Resp = DialogResult.No;
            DataSet dsAlteracoes = null;
            // Commits the cell being edited into the table first, so GetChanges also sees that
            // last edit.
            AtualizarGrade();
            try
            {
                dsAlteracoes = ds.GetChanges();
                if (dsAlteracoes != null)
                {
                    Resp = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                    // Declining keeps the edited values but marks them unchanged, so HasChanges
                    // turns false and FormClosing lets the form close. Accepting runs Gravar; if
                    // its validation fails, the changes remain and the close is cancelled.
                    if (Resp == DialogResult.Yes)
                        Gravar();
                    else
                        ds.Tables["cartao"].AcceptChanges();
                }
            }
            catch (Exception ex)
            {
                // An exception from Gravar's database update also lands here, which leaves the
                // changes pending.
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void FormControleCartao_Load(object sender, EventArgs e)
        {
            this.Text = Belvebex.Default.DescricaoPrograma;
            this.Cursor = Cursors.AppStarting;
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            c1TDBGridCadastro = Classe.CriaGrade(MeuEstilo);
            painelCadastro.Controls.Add(c1TDBGridCadastro);
            Preenche();
            // The table is missing when Fill never ran, for example when the query threw and
            // Preenche showed the error.
            if (ds.Tables["cartao"] == null)
            {
                this.Cursor = Cursors.Default;
                // Closed once Load has returned: a form closed inside Load cannot finish showing.
                this.BeginInvoke(new MethodInvoker(this.Close));
                return;
            }
            c1TDBGridCadastro.AllowAddNew = false;
            c1TDBGridCadastro.AllowDelete = false;
            ((C1.Win.C1TrueDBGrid.BaseGrid.Frame)c1TDBGridCadastro).DataSource = ds.Tables["cartao"];
            c1TDBGridCadastro.Columns["filial"].Caption = "Filial";
            c1TDBGridCadastro.Columns["codigo"].Caption = "Código";
            c1TDBGridCadastro.Columns["data"].Caption = "Data";
            c1TDBGridCadastro.Columns["data_prevista"].Caption = "Previsão";
            c1TDBGridCadastro.Columns["tipo"].Caption = "Tipo cartão";
            c1TDBGridCadastro.Columns["cliente"].Caption = "Cliente";
            c1TDBGridCadastro.Columns["titulo"].Caption = "Título";
            c1TDBGridCadastro.Columns["pedido"].Caption = "Pedido";
            c1TDBGridCadastro.Columns["nota_fiscal"].Caption = "NF";
            c1TDBGridCadastro.Columns["valor_pagto"].Caption = "Valor pagto";
            c1TDBGridCadastro.Columns["valor_taxa"].Caption = "Valor taxa";
            c1TDBGridCadastro.Columns["valor_recebido"].Caption = "Valor recebido";
            c1TDBGridCadastro.Columns["data_credito"].Caption = "Data crédito";
            c1TDBGridCadastro.Columns["conta"].Caption = "Conta";
            c1TDBGridCadastro.Columns["filial_conta"].Caption = "Filial conta";
            c1TDBGridCadastro.Columns["valor_pagto"].NumberFormat = "###,###,##0.00";
            c1TDBGridCadastro.Columns["valor_taxa"].NumberFormat = "###,###,##0.00";
            c1TDBGridCadastro.Columns["valor_recebido"].NumberFormat = "###,###,##0.00";
            Cols = c1TDBGridCadastro.Splits[0].DisplayColumns;
            c1TDBGridCadastro.ExtendRightColumn = true;
            Cols["filial"].Width = 35;
            Cols["filial_conta"].Width = 45;
            Cols["codigo"].Width = 45;
            Cols["cliente"].Width = 250;
            Cols["data"].Width = 65;
            Cols["data_prevista"].Width = 65;
            Cols["tipo"].Width = 100;
            Cols["titulo"].Width = 100;
            Cols["pedido"].Width = 100;
            Cols["nota_fiscal"].Width = 100;
            Cols["valor_pagto"].Width = 80;
            Cols["valor_taxa"].Width = 80;
            Cols["valor_recebido"].Width = 100;
            Cols["data_credito"].Width = 70;
            Cols["conta"].Width = 200;
            Cols["cliente"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            Cols["cliente"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            Cols["conta"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            Cols["conta"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            Cols["nota_fiscal"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            Cols["nota_fiscal"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            // The unlocked columns are data_prevista, tipo, cliente, valor_taxa, data_credito and
            // conta, which match the SET list of Gravar's UPDATE. filial_conta is locked because
            // AfterColUpdate fills it in.
            Cols["filial"].Locked = true;
            Cols["codigo"].Locked = true;
            Cols["data"].Locked = true;
            Cols["titulo"].Locked = true;
            Cols["pedido"].Locked = true;
            Cols["nota_fiscal"].Locked = true;
            Cols["valor_pagto"].Locked = true;
            Cols["valor_recebido"].Locked = true;
            Cols["filial_conta"].Locked = true;
            ComboCliente = this.ComboBelvebex.DropDownCliente(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, this);
            c1TDBGridCadastro.Columns["cliente"].DropDown = ComboCliente;
            c1TDBGridCadastro.Columns["cliente"].ValueItems.Translate = true;
            c1TDBGridCadastro.Splits[0].DisplayColumns["cliente"].ButtonAlways = true;
            c1TDBGridCadastro.Splits[0].DisplayColumns["cliente"].AutoComplete = true;
            c1TDBGridCadastro.Splits[0].DisplayColumns["cliente"].AutoDropDown = true;
            ComboConta = this.ComboBelvebex.DropDownContContaBanco(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, true, this);
            c1TDBGridCadastro.Columns["conta"].DropDown = ComboConta;
            c1TDBGridCadastro.Columns["conta"].ValueItems.Translate = true;
            c1TDBGridCadastro.Splits[0].DisplayColumns["conta"].ButtonAlways = true;
            c1TDBGridCadastro.Splits[0].DisplayColumns["conta"].AutoComplete = true;
            c1TDBGridCadastro.Splits[0].DisplayColumns["conta"].AutoDropDown = true;
            // The tipo cell stores "C" or "D" and shows the translated text in a combo box.
            C1.Win.C1TrueDBGrid.ValueItems tipos = c1TDBGridCadastro.Columns["tipo"].ValueItems;
            tipos.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
            tipos.Values.Clear();
            tipos.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("C", "Crédito"));
            tipos.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("D", "Débito"));
            tipos.Translate = true;
            c1TDBGridCadastro.Splits[0].DisplayColumns["tipo"].ButtonAlways = true;
            // The handlers are attached only after binding and setup, so the initial fill does not
            // trigger them.
            c1TDBGridCadastro.AfterColUpdate += c1TDBGridCadastro_AfterColUpdate;
            ds.Tables["cartao"].RowChanged += MudouLinha;
            ValoresTotais();
            this.Cursor = Cursors.Default;
        }

        public void MudouLinha(object sender, DataRowChangeEventArgs e)
        {
            ValoresTotais();
        }

        private void ValoresTotais()
        {
            double vVendas = 0;
            double vReceber = 0;
            double vTaxas = 0;
            object teste;
            // Sum returns DBNull when the table has no rows or only nulls in the column, so each
            // total then stays 0. The totals are formatted as currency in the current culture.
            teste = ds.Tables["cartao"].Compute("Sum(valor_pagto)", "");
            if (teste != DBNull.Value)
                vVendas = Convert.ToDouble(teste);
            TxtValorVendas.Text = vVendas.ToString("c");
            teste = ds.Tables["cartao"].Compute("Sum(valor_taxa)", "");
            if (teste != DBNull.Value)
                vTaxas = Convert.ToDouble(teste);
            TxtValorTaxas.Text = vTaxas.ToString("c");
            teste = ds.Tables["cartao"].Compute("Sum(valor_recebido)", "");
            if (teste != DBNull.Value)
                vReceber = Convert.ToDouble(teste);
            TxtValorReceber.Text = vReceber.ToString("c");
        }

        private void Preenche()
        {
            string titulo = "";
            try
            {
                // valor_recebido is derived in the query: decode yields 0 while valor_taxa is
                // null, and otherwise pagto minus taxa. For example, pagto 200 with no taxa gives
                // 0, and with a taxa of 6 gives 194. Filtering on data_credito is null means rows
                // credited by a save drop out on the next fill.
                titulo = "select a.filial, a.codigo, a.data, a.data_prevista, a.tipo, a.cliente, a.titulo, a.pedido, " +
                            " a.nota_fiscal, a.valor_pagto, a.valor_taxa, decode(a.valor_taxa,null,0,nvl(a.valor_pagto,0) - nvl(a.valor_taxa,0)) valor_recebido, " +
                            " a.data_credito, a.conta, a.filial_conta " +
                            " from crec_cartao a " +
                            " where a.empresa = " + _empresa + " and a.data_credito is null " +
                            " order by a.data, a.codigo";
                adapterCadastro = SControle.SQL_CONSULTA(Sessao, titulo);
                // Fill adds rows to whatever the table already holds, so callers that refill clear
                // it first.
                adapterCadastro.Fill(ds, "cartao");
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString());
            }
        }

        private void Gravar()
        {
            bool cancela = false;
            for (int i = 0; i <= ds.Tables["cartao"].Rows.Count - 1; i++)
            {
                // The length test treats any filled credit date as a credited row; rows without
                // one are not checked and keep any earlier error marks.
                if (ds.Tables["cartao"].Rows[i]["data_credito"].ToString().Length > 1)
                {
                    if (ds.Tables["cartao"].Rows[i]["conta"].ToString().Length == 0)
                    {
                        // Column positions follow Preenche's select list: 10 is valor_taxa and 13
                        // is conta. A credited row needs both, and an empty value is marked on the
                        // cell and blocks the save.
                        ds.Tables["cartao"].Rows[i].SetColumnError(13, "Falta informar a conta");
                        cancela = true;
                    }
                    else
                        ds.Tables["cartao"].Rows[i].SetColumnError(13, "");
                    if (ds.Tables["cartao"].Rows[i]["valor_taxa"].ToString().Length == 0)
                    {
                        ds.Tables["cartao"].Rows[i].SetColumnError(10, "Falta informar o valor da taxa");
                        cancela = true;
                    }
                    else
                        ds.Tables["cartao"].Rows[i].SetColumnError(10, "");
                }
            }
            if (cancela == false)
            {
                OracleConnection conn = Classe.ConexaoBanco();
                string sql_update = "update crec_cartao set " +
                        " data_credito = :data_credito, " +
                        " data_prevista = :data_prevista, " +
                        " valor_taxa = :valor_taxa, " +
                        " tipo = :tipo, " +
                        " cliente = :cliente, " +
                        " conta = :conta, " +
                        " filial_conta = :filial_conta " +
                        " where codigo = :codigo and empresa = " + _empresa + " and filial = :filial";
                OracleCommand cmd_update = new OracleCommand(sql_update, conn);
                cmd_update.CommandType = CommandType.Text;
                cmd_update.Parameters.Add(new OracleParameter(":filial", OracleType.Number, 10, "filial"));
                cmd_update.Parameters.Add(new OracleParameter(":codigo", OracleType.Number, 10, "codigo"));
                cmd_update.Parameters.Add(new OracleParameter(":data_credito", OracleType.DateTime, 10, "data_credito"));
                cmd_update.Parameters.Add(new OracleParameter(":data_prevista", OracleType.DateTime, 10, "data_prevista"));
                cmd_update.Parameters.Add(new OracleParameter(":valor_taxa", OracleType.Number, 10, "valor_taxa"));
                cmd_update.Parameters.Add(new OracleParameter(":cliente", OracleType.Number, 10, "cliente"));
                cmd_update.Parameters.Add(new OracleParameter(":conta", OracleType.Number, 10, "conta"));
                cmd_update.Parameters.Add(new OracleParameter(":filial_conta", OracleType.Number, 10, "filial_conta"));
                cmd_update.Parameters.Add(new OracleParameter(":tipo", OracleType.VarChar, 1, "tipo"));
                try
                {
                    adapterCadastro.UpdateCommand = cmd_update;
                    adapterCadastro.Update(ds.Tables["cartao"]);
                    ds.Tables["cartao"].AcceptChanges();
                }
                finally
                {
                    // The connection is disposed even when Update throws; in that case the clear
                    // and refetch below are skipped and the edits stay pending.
                    conn.Dispose();
                }
                // Clearing and refetching drops the rows that were just credited and reloads
                // current database values.
                ds.Tables["cartao"].Clear();
                Preenche();
                MessageBox.Show("Cadastro salvo com sucesso");
            }
            else
                MessageBox.Show("Favor corrigir os erros para então efetuar a gravação");
        }

        private void AtualizarGrade()
        {
            c1TDBGridCadastro.UpdateData();
        }

        private void c1TDBGridCadastro_AfterColUpdate(object sender, C1.Win.C1TrueDBGrid.ColEventArgs e)
        {
            // Positions follow the select list. Editing conta (13) stamps the user's branch into
            // filial_conta (14).
            if (e.ColIndex == 13)
                c1TDBGridCadastro[c1TDBGridCadastro.Row, 14] = _filial;

            if (e.ColIndex == 10)
            {
                double valor_receber = 0;
                try
                {
                    // Editing valor_taxa (10) recomputes valor_recebido (11) as valor_pagto (9)
                    // minus the taxa. For example, 150 minus 4.5 gives 145.5. An empty or
                    // non-numeric cell makes the conversion throw, which sets 0.
                    valor_receber = Convert.ToDouble(c1TDBGridCadastro[c1TDBGridCadastro.Row, 9]) - Convert.ToDouble(c1TDBGridCadastro[c1TDBGridCadastro.Row, 10]);
                    c1TDBGridCadastro[c1TDBGridCadastro.Row, 11] = valor_receber;
                }
                catch
                {
                    c1TDBGridCadastro[c1TDBGridCadastro.Row, 11] = 0;
                }
            }
        }

        private void bt_atualizar_tela_Click(object sender, EventArgs e)
        {
            try
            {
                // Unsaved edits are discarded without asking. The empty catch covers a missing
                // table, where the indexer returns null.
                ds.Tables["cartao"].Clear();
            }
            catch
            {
            }

            Preenche();
        }

        private void bt_gravar_Click(object sender, EventArgs e)
        {
            // The default button is No, so pressing Enter on the prompt does not save.
            DialogResult resp = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
            if (resp == DialogResult.Yes)
                Gravar();
        }

        private void FormControleCartao_FormClosed(object sender, FormClosedEventArgs e)
        {
            this.Dispose();
        }

        private void FormControleCartao_FormClosing(object sender, FormClosingEventArgs e)
        {
            VerificaGravacao();
            // Changes that are still pending at this point (validation failed or the update threw)
            // keep the form open; otherwise the DataSet is released.
            if (ds.HasChanges())
                e.Cancel = true;
            else
                ds.Dispose();
        }
    }
}
