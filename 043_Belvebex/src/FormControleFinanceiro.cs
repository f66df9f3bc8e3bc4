/*
 * Shows one user's finance entries for a chosen month in an editable grid, with credit, debit and
 * balance totals underneath. On load and on each month change, __Inicializa rebuilds the adapter
 * and fills the shared DataSet, and then LeFinanceiro binds the grid and hooks the table's row
 * events. Each later row change or delete recomputes the running balance of every row in Calcula
 * and the footer totals in ValoresTotais. The save button passes that same adapter and DataSet to
 * Classe.Salva.
 */
namespace Belvebex
{
    using System;
    using System.Data;
    using System.Data.OracleClient;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// The user's personal finances (user_financeiro) for the chosen month: credits, debits and the
    /// running balance, saved through SControle's adapter.
    /// </summary>
    public class FormControleFinanceiro : Form
    {
        public SControle.SControle SControle = new SControle.SControle();
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private DataSet ds = new DataSet();
        /// <summary>
        /// The first instance built becomes the one that Default returns. It is cleared when that
        /// form closes, so Default then builds a fresh form.
        /// </summary>
        private static FormControleFinanceiro defaultInstance;
        private OracleDataAdapter adapter;
        /// <summary>
        /// Running balance carried from one row to the next while Calcula walks the grid.
        /// </summary>
        private double SaldoAnterior;
        public decimal ControleRegistro;

        internal DateTimePicker DataConsultar = new DateTimePicker { Format = DateTimePickerFormat.Short, Location = new Point(60, 8) };
        internal Button BtSalvar = new Button { Text = "Salvar", Location = new Point(280, 6) };
        internal DataGridView DGFinanceiro = new DataGridView { Dock = DockStyle.Fill };
        internal TextBox TxtCreditos = new TextBox { ReadOnly = true, Location = new Point(70, 8) };
        internal TextBox TxtDebitos = new TextBox { ReadOnly = true, Location = new Point(250, 8) };
        internal TextBox TxtSaldo = new TextBox { ReadOnly = true, Location = new Point(430, 8) };

        public FormControleFinanceiro()
        {
            Text = "Controle Financeiro";
            Panel topo = new Panel { Dock = DockStyle.Top, Height = 36 };
            topo.Controls.AddRange(new Control[] { new Label { Text = "Mês", Location = new Point(10, 11), AutoSize = true }, DataConsultar, BtSalvar });
            Panel rodape = new Panel { Dock = DockStyle.Bottom, Height = 36 };
            rodape.Controls.AddRange(new Control[] {
                new Label { Text = "Créditos", Location = new Point(10, 11), AutoSize = true }, TxtCreditos,
                new Label { Text = "Débitos", Location = new Point(190, 11), AutoSize = true }, TxtDebitos,
                new Label { Text = "Saldo", Location = new Point(380, 11), AutoSize = true }, TxtSaldo });
            DGFinanceiro.Columns.Add(new DataGridViewTextBoxColumn { Name = "Saldo", ReadOnly = true });
            Controls.Add(DGFinanceiro);
            Controls.Add(topo);
            Controls.Add(rodape);

            // The adapter must exist and the table must be filled before LeFinanceiro runs,
            // because it reads ds.Tables["user_financeiro"] by name.
            Load += (s, e) => { __Inicializa(); LeFinanceiro(); };
            FormClosing += (s, e) => ds.Dispose();
            // The adapter is the one last built by __Inicializa, so the save works against the
            // month currently loaded.
            BtSalvar.Click += (s, e) => Classe.Salva(BelvebexConecta.Default.Sessao, adapter, ds, null);
            // A new row gets the current user's code in the login column, which LeFinanceiro hides
            // from the user.
            DGFinanceiro.UserAddedRow += (s, e) => DGFinanceiro.CurrentRow.Cells["login"].Value = BelvebexConecta.Default.CodigoUsuario;
            // Fill adds to the rows already in the table, so the table is cleared first. Otherwise
            // the previous month's rows would stay alongside the new ones.
            DataConsultar.CloseUp += (s, e) => { ds.Tables["user_financeiro"].Clear(); __Inicializa(); LeFinanceiro(); };
            DGFinanceiro.UserDeletingRow += DGFinanceiro_UserDeletingRow;
            DGFinanceiro.CellParsing += DGFinanceiro_CellParsing;
            // This checks the same column index 1 that CellParsing treats as the date, so an entry
            // that neither path can turn into a date ends up here.
            DGFinanceiro.DataError += (s, e) => { if (e.ColumnIndex == 1) MessageBox.Show("Você precisa informar a data no formato DD/MM/YYYY ou DDMMYYYY"); };

            if (defaultInstance == null)
            {
                defaultInstance = this;
                FormClosed += (s, e) => defaultInstance = null;
            }
        }

        public static FormControleFinanceiro Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormControleFinanceiro();
                }
                return defaultInstance;
            }
        }

        private void __Inicializa()
        {
            adapter = SControle.USER_FINANCEIRO(BelvebexConecta.Default.Sessao);
            // Any day picked in a month is reduced to day 1 of that month, so picking day 17 or
            // day 3 of the same month loads the same rows.
            adapter.SelectCommand.Parameters[":DATA"].Value = new DateTime(DataConsultar.Value.Year, DataConsultar.Value.Month, 1);
            adapter.SelectCommand.Parameters[":LOGIN"].Value = BelvebexConecta.Default.CodigoUsuario;
            adapter.Fill(ds, "user_financeiro");
            ControleRegistro = 0;
            Font = new Font("Tahoma", 8F, FontStyle.Bold, GraphicsUnit.Point, 0);
            ForeColor = Color.Sienna;
            BackColor = Color.White;
            ClientSize = new Size(680, 460);
            KeyPreview = true;
            StartPosition = FormStartPosition.CenterScreen;
        }

        public void LeFinanceiro()
        {
            SaldoAnterior = 0;
            DGFinanceiro.DataBindings.Clear();
            // The handlers are removed before they are added, which keeps a single subscription
            // for each. This matters because the method runs on load and again after every month
            // change.
            ds.Tables["user_financeiro"].RowChanged -= MudouLinha;
            ds.Tables["user_financeiro"].RowDeleted -= MudouLinha;
            ds.Tables["user_financeiro"].RowChanged += MudouLinha;
            ds.Tables["user_financeiro"].RowDeleted += MudouLinha;
            ValoresTotais();
            DGFinanceiro.DataSource = ds.Tables["user_financeiro"];

            DataGridViewCellStyle CelulaPadraoDeb = new DataGridViewCellStyle { Alignment = DataGridViewContentAlignment.MiddleRight, ForeColor = Color.Red, Format = "C2" };
            DataGridViewCellStyle CelulaPadraoCred = new DataGridViewCellStyle { Alignment = DataGridViewContentAlignment.MiddleRight, ForeColor = Color.Blue, Format = "C2" };
            // Calcula walks DGFinanceiro.Rows, which hold the data only once DataSource has been
            // set just above.
            Calcula();
            DGFinanceiro.Columns["descricao"].HeaderText = "Descrição";
            DGFinanceiro.Columns["data"].HeaderText = "Data";
            DGFinanceiro.Columns["credito"].HeaderText = "Crédito";
            DGFinanceiro.Columns["debito"].HeaderText = "Débito";
            DGFinanceiro.Columns["saldo"].HeaderText = "Saldo";
            // These columns stay in the table for saving but are hidden from view.
            DGFinanceiro.Columns["controle"].Visible = false;
            DGFinanceiro.Columns["codigo"].Visible = false;
            DGFinanceiro.Columns["login"].Visible = false;
            DGFinanceiro.Columns["debito"].DefaultCellStyle = CelulaPadraoDeb;
            DGFinanceiro.Columns["credito"].DefaultCellStyle = CelulaPadraoCred;
            DGFinanceiro.Columns["saldo"].DefaultCellStyle = CelulaPadraoCred;
            // DisplayIndex changes only the order on screen. ColumnIndex, which CellParsing and
            // DataError test, keeps the binding order.
            DGFinanceiro.Columns["data"].DisplayIndex = 0;
            DGFinanceiro.Columns["descricao"].DisplayIndex = 1;
            DGFinanceiro.Columns["credito"].DisplayIndex = 2;
            DGFinanceiro.Columns["debito"].DisplayIndex = 3;
            DGFinanceiro.Columns["saldo"].DisplayIndex = 4;
        }

        private void DGFinanceiro_UserDeletingRow(object sender, DataGridViewRowCancelEventArgs e)
        {
            // The grid's blank new-row placeholder is removed without a prompt. The default button
            // is No, so pressing Enter keeps the row.
            if (!e.Row.IsNewRow)
            {
                DialogResult result = MessageBox.Show("Confirma exclusão deste registro", "Excluir linha", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                if (result == DialogResult.No)
                {
                    e.Cancel = true;
                }
            }
        }

        /// <summary>
        /// The table raises this for each changed or deleted row, so every edit refreshes both the
        /// grid balances and the footer totals.
        /// </summary>
        private void MudouLinha(object sender, DataRowChangeEventArgs e)
        {
            Calcula();
            ValoresTotais();
        }

        /// <summary>
        /// The balance column is the running sum of credits less debits, red when negative.
        /// </summary>
        private void Calcula()
        {
            // Rows are walked in grid order, so the balance follows the current display sort. An
            // empty credit or debit is written back as 0 before use. Example: credit 100 and then
            // debit 150 give balances of 100 and -50, and the second is shown in red.
            SaldoAnterior = 0;
            // Any exception, such as a value that double.Parse rejects, ends the loop silently,
            // and the rows after it keep their old balance.
            try
            {
                foreach (DataGridViewRow LINHA in DGFinanceiro.Rows)
                {
                    if (LINHA.IsNewRow) continue;
                    if (LINHA.Cells["Credito"].Value == null || LINHA.Cells["Credito"].Value == DBNull.Value) LINHA.Cells["Credito"].Value = 0;
                    if (LINHA.Cells["Debito"].Value == null || LINHA.Cells["Debito"].Value == DBNull.Value) LINHA.Cells["Debito"].Value = 0;
                    LINHA.Cells["Saldo"].Value = SaldoAnterior + double.Parse(LINHA.Cells["Credito"].Value.ToString()) - double.Parse(LINHA.Cells["Debito"].Value.ToString());
                    SaldoAnterior = Convert.ToDouble(LINHA.Cells["Saldo"].Value);
                    LINHA.Cells["Saldo"].Style.ForeColor = SaldoAnterior < 0 ? Color.Red : Color.Blue;
                }
            }
            catch
            {
            }
        }

        private void ValoresTotais()
        {
            double Creditos = 0;
            double Debitos = 0;
            // Sum returns DBNull when there are no rows or only null values, which leaves the
            // total at 0. Example: credits of 300 and debits of 120 show a balance of 180 in the
            // current culture's currency format.
            object Soma = ds.Tables["user_financeiro"].Compute("Sum(Credito)", "");
            if (Soma != DBNull.Value) Creditos = Convert.ToDouble(Soma);
            TxtCreditos.Text = Creditos.ToString("c");
            Soma = ds.Tables["user_financeiro"].Compute("Sum(Debito)", "");
            if (Soma != DBNull.Value) Debitos = Convert.ToDouble(Soma);
            TxtDebitos.Text = Debitos.ToString("c");
            TxtSaldo.Text = (Creditos - Debitos).ToString("c");
        }

        private void DGFinanceiro_CellParsing(object sender, DataGridViewCellParsingEventArgs e)
        {
            if (e.ColumnIndex == 1)
            {
                try
                {
                    // Eight typed digits in DDMMYYYY form are split into groups of two, two and
                    // four characters and joined with slashes. Text that already has slashes
                    // produces a string DateTime.Parse rejects, and text shorter than eight
                    // characters makes Substring throw. In both cases the catch leaves
                    // ParsingApplied false, so the grid falls back to its own parsing.
                    string Texto = e.Value.ToString().Substring(0, 2) + "/" + e.Value.ToString().Substring(2, 2) + "/" + e.Value.ToString().Substring(4, 4);
                    e.Value = DateTime.Parse(Texto);
                    e.ParsingApplied = true;
                }
                catch
                {
                }
            }
        }
    }
}
