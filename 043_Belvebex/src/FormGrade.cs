/*
 * Lets a caller pick one row from the result of a query and read back its code and filial. The
 * caller fills sql, Sessao, _empresa and _filial, then shows the form. FormGrade_Load titles the
 * window, builds the grid in painelGrade and, through MontaGrade, fills table "grade" of ds and
 * binds it. A cell about to be edited records its row in _codigoSelecionado and _filialSelecionada
 * and enables Confirm. OnFormClosing blanks the code unless Confirm was used, so the caller checks
 * Erros first and then whether the code is empty.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormGrade : Form
    {
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridGrade;
        public int _empresa;
        public int _filial;
        /// <summary>
        /// Copied into Classe.Sessao at load, before the title query runs.
        /// </summary>
        public string Sessao = "";
        private string tituloPrograma = "";
        /// <summary>
        /// Kept for the life of the form, which is why MontaGrade empties table "grade" before each
        /// fill.
        /// </summary>
        private DataSet ds = new DataSet();
        public decimal MeuEstilo = 1;
        /// <summary>
        /// Must be set before the form loads; an empty string stops the load with Erros set. The
        /// query needs columns codigo and descricao, and a numeric third column for a row pick to
        /// register.
        /// </summary>
        public string sql = "";
        public string _codigoSelecionado = "";
        /// <summary>
        /// Read from the third cell of the row. It keeps its last value when a pick fails or the
        /// dialog is cancelled, so it only means something when _codigoSelecionado is non-empty.
        /// </summary>
        public int _filialSelecionada;
        private C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        public bool Erros;
        /// <summary>
        /// Set only by the Confirm button and consumed by OnFormClosing, which resets it so a
        /// reused instance starts unconfirmed.
        /// </summary>
        private bool _confirmado = false;

        public FormGrade()
        {
            InitializeComponent();
        }

        private void FormGrade_Load(object sender, EventArgs e)
        {
            Classe.Sessao = Sessao;
            // Builds the window title from the company row, e.g. fantasia Loja, empresa 1, filial
            // 2 gives "Loja(1/2)".
            string NomeEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            tituloPrograma = "";
            this.Text = tituloPrograma + " - " + NomeEmpresa;

            // The grid is created at runtime by Classe and placed in painelGrade, the fill-docked
            // panel above the footer.
            c1TDBGridGrade = Classe.CriaGrade(MeuEstilo);
            painelGrade.Controls.Add(c1TDBGridGrade);

            BtConfirmar.Enabled = false;

            // With no query the form still opens, empty, and Erros tells the caller the pick
            // failed.
            if (TestaSql() == false)
            {
                MessageBox.Show("O SQL da grade não foi montado");
                Erros = true;
                return;
            }

            MontaGrade();
        }

        private bool TestaSql()
        {
            bool retorno = true;
            // Only the length is tested, so a query made of blanks passes this check.
            if (sql.Length == 0)
            {
                retorno = false;
            }
            return retorno;
        }

        private void MontaGrade()
        {
            OracleConnection oradb = Classe.ConexaoBanco();
            try
            {
                // On the first load ds has no "grade" table, so the indexer yields null and Clear
                // throws; the empty catch absorbs it.
                ds.Tables["grade"].Clear();
            }
            catch
            {
                //caso não consiga limpar o DS é por que não existe
            }
            try
            {
                //abrir conexão
                oradb.Open();
                OracleDataAdapter da = new OracleDataAdapter(sql, oradb);

                // Fill creates table "grade" on first use; the connection is closed right after.
                da.Fill(ds, "grade");
                oradb.Close();

                c1TDBGridGrade.SetDataBinding(ds, "grade");

                // The query must return columns named codigo and descricao. If either is missing, this
                // throws and the outer catch sets Erros.
                c1TDBGridGrade.Columns["codigo"].Caption = "Código";
                c1TDBGridGrade.Columns["descricao"].Caption = "Descrição";

                Cols = c1TDBGridGrade.Splits[0].DisplayColumns;

                // The last column stretches to the grid's right edge, so the fixed widths below
                // size only the leading columns.
                c1TDBGridGrade.ExtendRightColumn = true;
                //tam codigo
                Cols["codigo"].Width = 80;
                Cols["descricao"].Width = 250;
                // The filial column is optional; without it this inner catch lets the two-column
                // layout stand, but then no row pick can enable Confirm.
                try
                {
                    c1TDBGridGrade.Columns["filial"].Caption = "Filial";
                    Cols["filial"].Width = 60;
                }
                catch
                {
                }
                Cols["codigo"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;
                Cols["codigo"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far;

                // Handlers are attached only after a successful bind, so a failed fill leaves the
                // grid without a way to pick.
                c1TDBGridGrade.Click += new EventHandler(this.c1TDBGridGrade_Click);

                c1TDBGridGrade.BeforeColEdit += new C1.Win.C1TrueDBGrid.BeforeColEditEventHandler(this.c1TDBGridGrade_BeforeColEdit);
            }
            catch (Exception ex)
            {
                oradb.Close();
                oradb.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                Erros = true;
            }
            finally
            {
                oradb.Close();
                oradb.Dispose();
            }
        }

        private void c1TDBGridGrade_BeforeColEdit(object sender, C1.Win.C1TrueDBGrid.BeforeColEditEventArgs e)
        {
            try
            {
                // Cells are read by position: 0 code, 1 description, 2 filial. This follows the SELECT
                // column order, not the column names. A missing or non-numeric third column lands in
                // catch.
                _codigoSelecionado = c1TDBGridGrade[c1TDBGridGrade.Row, 0].ToString();
                _filialSelecionada = Convert.ToInt32(c1TDBGridGrade[c1TDBGridGrade.Row, 2]);
                LblSelecao.Text = c1TDBGridGrade[c1TDBGridGrade.Row, 0].ToString() + " - " + c1TDBGridGrade[c1TDBGridGrade.Row, 1].ToString();
                LblSelecao.Visible = true;
                BtConfirmar.Enabled = true;
            }
            catch
            {
                // A failed read hides the label and disables Confirm, so a half-read row can't be
                // confirmed.
                _codigoSelecionado = "";
                LblSelecao.Text = "";
                LblSelecao.Visible = false;
                BtConfirmar.Enabled = false;
            }
        }

        private void c1TDBGridGrade_Click(object sender, EventArgs e)
        {
        }

        private void BtConfirmar_Click(object sender, EventArgs e)
        {
            // The flag is set before Close so OnFormClosing keeps the chosen code.
            _confirmado = true;
            this.Close();
        }

        private void BtCancelar_Click(object sender, EventArgs e)
        {
            // The designer makes this the CancelButton with DialogResult.Cancel, so Esc runs this
            // handler too and ends with the same empty code.
            _codigoSelecionado = "";
            this.Close();
        }

        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Any close other than Confirm, such as Esc or the title bar button, leaves
            // _codigoSelecionado empty.
            if (!_confirmado)
            {
                _codigoSelecionado = "";
            }
            _confirmado = false;
            base.OnFormClosing(e);
        }
    }
}
