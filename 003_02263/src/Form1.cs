/*
 * Runs a trip screen: a header for trip, driver, plate, destination, dates and status, and tabbed
 * grids for advances, received titles, return freight, fuel, expenses and romaneios (pvRomaneios).
 * Every grid event sums its grid into a subtotal label. The subtotal labels feed
 * TotalizaAbaAtualizacao and TotalizaDespesas, which work out the driver balance shown in
 * lblTotalValeMotorista. These labels are shared state: totals are kept as formatted text and read
 * back with Convert.ToDecimal, so they must always hold a number; CreateNewTrip resets them to
 * "0000,00", which reads as zero. All reads and writes to storage go through Controller2263, which
 * Form1_Load builds from command-line session values, so no handler can run before Form1_Load.
 * isUpdate decides whether saving creates the trip or updates, closes or cancels it.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using Telerik.WinControls.UI;
using _02263.Controller;
using _02263.Model;


namespace _02263
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Null until Form1_Load builds it; CriaNovaViagem and every save, search and reversal
        /// handler depend on it.
        /// </summary>
        private Controller2263 ctrl;
        ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        /// <summary>
        /// Raw command-line values, filled by Form1_Load from arguments prefixed -s, -u, -e, -f and
        /// -p.
        /// </summary>
        public string sessaoAmbiente = "";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "";

        /// <summary>
        /// Defaults only; Form1_Load overwrites them with the parsed -e, -f and -u arguments before
        /// any database call.
        /// </summary>
        private int _empresa = 1;
        private int _filial = 1;
        private int _usuario = 25;
        private string tituloPrograma = "";
        private string Sessao;
        private string Con = "";

        /// <summary>
        /// Copy of lblTotalGrid's text, refreshed by each TotalizaDespesas call and passed to
        /// SaveTrip, UpdateTrip and CancelTrip. It stays null until the first totalization, so
        /// cmdSaveTrip_Click swaps a blank value for "0".
        /// </summary>
        private string _totalAdiantamento;
        int MeuEstilo = 1;
        /// <summary>
        /// False for a trip that has never been saved and true once it has been saved or loaded
        /// from search; cmdSaveTrip_Click uses it to pick SaveTrip or UpdateTrip/CancelTrip.
        /// </summary>
        bool isUpdate;
        string _tipoNegocio = "0";

        /// <summary>
        /// Only builds the controls; session parsing, the controller and the combo data are all set
        /// up in Form1_Load.
        /// </summary>
        public Form1()
        {
            InitializeComponent();
        }

        private void Form1_Load(object sender, EventArgs e)
        {
            // Each argument is matched on its first two characters and the rest becomes the value,
            // so "-e3" sets empresaAmbiente to "3". A later duplicate overwrites an earlier one.
            string[] sys_arg = Environment.GetCommandLineArgs();
            try
            {
                // An argument shorter than two characters makes Substring throw. The empty catch
                // then ends the loop, and any arguments after it are never read.
                for (int i = 0; i < sys_arg.Length; i++)
                {
                    if (sys_arg[i].Substring(0, 2) == "-s")
                        sessaoAmbiente = sys_arg[i].Substring(2, sys_arg[i].Length - 2);
                    else if (sys_arg[i].Substring(0, 2) == "-u")
                        usuarioAmbiente = sys_arg[i].Substring(2, sys_arg[i].Length - 2);
                    else if (sys_arg[i].Substring(0, 2) == "-e")
                        empresaAmbiente = sys_arg[i].Substring(2, sys_arg[i].Length - 2);
                    else if (sys_arg[i].Substring(0, 2) == "-f")
                        filialAmbiente = sys_arg[i].Substring(2, sys_arg[i].Length - 2);
                    else if (sys_arg[i].Substring(0, 2) == "-p")
                        programaAmbiente = sys_arg[i].Substring(2, sys_arg[i].Length - 2);

                }
            }
            catch
            {

            }
            // Session, user, company and branch are required; the -p value is not. If a required
            // value is missing, the form is disposed and the application exits, and the return
            // keeps the rest of the load from running.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 ||
                filialAmbiente.Length < 1)
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                Dispose();
                Application.Exit();
                return;
            }


            // Convert.ToInt32 throws here if a required argument is present but not numeric.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);
            Sessao = sessaoAmbiente;
            Classe.Sessao = Sessao;
            // Turns off WinForms' check that flags control access from threads other than the UI
            // thread.
            CheckForIllegalCrossThreadCalls = false;
            Con = Classe.ConexaoString();
            ctrl = new Controller2263(Con, _empresa, _filial);

            // Must come after ctrl is built, because it asks the controller for a new trip number
            // and fills the driver and plate combos.
            CriaNovaViagem();
            // Column indexes follow the designer order: index 4 of gridAdiantamento is ContaOrigem
            // and index 1 of gridDespesas is "Conta de Custo". Reordering those columns in the
            // designer breaks these casts.
            ctrl.FillComboConta((GridViewComboBoxColumn)gridAdiantamento.Columns[4]);
            ctrl.FillComboContaCusto((GridViewComboBoxColumn)gridDespesas.Columns[1]);
            pgView.SelectedPage = pvAdiantamento;
            // TITULO

            var sql = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN from sist_empresa e, sist_usuario u  where e.empresa = " + _empresa + " and e.filial = " + _filial + " and U.CODIGO = " + _usuario + "";
            // The text from the query is appended to the designer caption, so the window title
            // ends with the company and user login.
            var titulo = Classe.DBRetornaValor(sql);
            Text = Text + titulo;
        }

        /// <summary>
        /// Sums column index 3 of whatever grid it is given and treats empty cells as zero. In the
        /// advance, title and freight grids that column is the amount, in gridDespesas it is Valor,
        /// and in gridCombustivel it is Litros. Cells must hold boxed decimals, or the cast throws.
        /// Example: 100.50, empty and 20 give 120.50, written in the current culture's "N" format.
        /// </summary>
        private void AlterValues(RadLabel label, RadGridView grid)
        {
            decimal total = new decimal();

            for (int i = 0; i < grid.Rows.Count; i++)
            {
                total = total + (grid.Rows[i].Cells[3].Value == null ? new decimal() : (decimal)grid.Rows[i].Cells[3].Value);
            }
            label.Text = total.ToString("N");
            // Every subtotal change also refreshes the driver balance, so callers do not need to
            // do it themselves.
            TotalizaDespesas();
        }

        private void TotalizaRomaneio()
        {
            decimal total = new decimal();
            decimal total2 = new decimal();
            for (int i = 0; i < gridRomaneio.Rows.Count; i++)
            {
                // Columns are looked up by name here (Peso, Volume), so this method keeps working
                // if those columns move.
                total = total + (gridRomaneio.Rows[i].Cells["Peso"].Value == null ? new decimal() : (decimal)gridRomaneio.Rows[i].Cells["Peso"].Value);
                total2 = total2 + (gridRomaneio.Rows[i].Cells["Volume"].Value == null ? new decimal() : (decimal)gridRomaneio.Rows[i].Cells["Volume"].Value);
            }
            LbTotalPeso.Text = total.ToString("N");
            LbTotalVolume.Text = total2.ToString("N");

            TotalizaDespesas();
        }

        /// <summary>
        /// Adds the three subtotals of the advance tab; for example 300 + 150 + 50 gives 500 in
        /// lblTotalGrid. The caller must run AlterValues for the changed grid first, or a stale
        /// label is summed.
        /// </summary>
        private void TotalizaAbaAtualizacao()
        {
            decimal total = Convert.ToDecimal(lblTotalAdiantamento.Text) + Convert.ToDecimal(lblTotalTitulos.Text) + Convert.ToDecimal(lblTotalFrete.Text);
            lblTotalGrid.Text = total.ToString("N");
            TotalizaDespesas();
        }

        /// <summary>
        /// Each change to the advance grid runs the same two steps: first its own subtotal, then
        /// the combined tab total. TotalizaDespesas then runs at the end of both.
        /// </summary>
        private void gridAdiantamento_UserDeletedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            AlterValues(lblTotalAdiantamento, gridAdiantamento);
            TotalizaAbaAtualizacao();
        }

        private void gridAdiantamento_UserAddedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            AlterValues(lblTotalAdiantamento, gridAdiantamento);
            TotalizaAbaAtualizacao();
        }

        private void gridAdiantamento_CellEndEdit(object sender, Telerik.WinControls.UI.GridViewCellEventArgs e)
        {
            AlterValues(lblTotalAdiantamento, gridAdiantamento);
            TotalizaAbaAtualizacao();
        }

        private void gridTitulosRecebidos_UserAddedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            AlterValues(lblTotalTitulos, gridTitulosRecebidos);
            TotalizaAbaAtualizacao();
        }

        private void gridTitulosRecebidos_UserDeletedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            AlterValues(lblTotalTitulos, gridTitulosRecebidos);
            TotalizaAbaAtualizacao();
        }

        /// <summary>
        /// Compares the typed amount with column 4 (Valor Total) of the same row. For example, a
        /// total of 200 with 250 typed shows the message and clears the cell, and the cleared cell
        /// later blocks saving. If e.Value is null or not a decimal, the cast throws and the empty
        /// catch skips the totals.
        /// </summary>
        private void gridTitulosRecebidos_CellEndEdit(object sender, Telerik.WinControls.UI.GridViewCellEventArgs e)
        {
            try
            {
                if ((decimal)e.Value > (decimal)gridTitulosRecebidos.Rows[e.RowIndex].Cells[4].Value)
                {
                    MessageBox.Show("O Valor Recebido não pode ser maior que o Valor Total!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    gridTitulosRecebidos.Rows[e.RowIndex].Cells[3].Value = null;
                }
                else
                {
                    AlterValues(lblTotalTitulos, gridTitulosRecebidos);
                    TotalizaAbaAtualizacao();
                }
            }
            catch
            {

            }
        }

        /// <summary>
        /// Return-freight rows follow the same flow as advances: grid subtotal into lblTotalFrete,
        /// then the combined tab total.
        /// </summary>
        private void gridFreteRetorno_UserAddedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            AlterValues(lblTotalFrete, gridFreteRetorno);
            TotalizaAbaAtualizacao();
        }

        private void gridFreteRetorno_UserDeletedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            AlterValues(lblTotalFrete, gridFreteRetorno);
            TotalizaAbaAtualizacao();
        }

        private void gridFreteRetorno_CellEndEdit(object sender, Telerik.WinControls.UI.GridViewCellEventArgs e)
        {
            AlterValues(lblTotalFrete, gridFreteRetorno);
            TotalizaAbaAtualizacao();
        }
        /// <summary>
        /// Totaliza despesas de viagem + valor devolvido + combustivel (sem CTF) - total adiantamento
        /// </summary>
        private void TotalizaDespesas()
        {
            // Worked example: expenses 400, returned 50, fuel 600 of which 200 was paid by CTF,
            // advances 700 gives 400 + 50 + (600 − 200) − 700 = 150. An empty returned-value box
            // counts as "0", so the parse cannot fail on empty text.
            var value = txtValueDevolvido.Text == "" ? "0" : txtValueDevolvido.Text;
            // ** Parte totalizacao de grids
            decimal total = Convert.ToDecimal(lblDespesaViagem.Text) + Convert.ToDecimal(value) + (Convert.ToDecimal(lblTotalespesasValor.Text) - Convert.ToDecimal(LbTotalCTF.Text) ) - Convert.ToDecimal(lblTotalGrid.Text);
            //  ** Final
            lblTotalValeMotorista.Text = total.ToString("N");
            

            // as parcelas de Grids
            _totalAdiantamento = lblTotalGrid.Text;
            // EdTotalAdt mirrors the combined advance total. EdTotalDesp shows trip expenses plus
            // the full fuel value, CTF included, so 400 + 600 shows 1,000.00 even though only 400
            // of the fuel counts toward the balance.
            EdTotalAdt.Text = lblTotalGrid.Text;
            EdTotalDesp.Text = (Convert.ToDecimal(lblDespesaViagem.Text) + Convert.ToDecimal(lblTotalespesasValor.Text)).ToString("N");
        }

        /// <summary>
        /// Trip-expense edits update lblDespesaViagem and then the balance.
        /// </summary>
        private void gridDespesas_CellEndEdit(object sender, Telerik.WinControls.UI.GridViewCellEventArgs e)
        {
            AlterValues(lblDespesaViagem, gridDespesas);
            TotalizaDespesas();
        }

        private void gridDespesas_UserAddedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            AlterValues(lblDespesaViagem, gridDespesas);
            TotalizaDespesas();
        }

        private void gridDespesas_UserDeletedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            AlterValues(lblDespesaViagem, gridDespesas);
            TotalizaDespesas();
        }

        /// <summary>
        /// Writing "0" into an empty box fires TextChanged once more; on that second pass the text
        /// is not empty, so there is no loop. Clear() in CreateNewTrip also lands here, so a
        /// cleared box always shows "0".
        /// </summary>
        private void txtValueDevolvido_TextChanged(object sender, EventArgs e)
        {
            if (txtValueDevolvido.Text == "")
            {
                txtValueDevolvido.Text = "0";
            }
            TotalizaDespesas();
        }

        /// <summary>
        /// Only digits, backspace and the comma decimal mark are accepted from the keyboard; every
        /// other key is dropped.
        /// </summary>
        private void txtValueDevolvido_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (!char.IsDigit(e.KeyChar) && (Keys)e.KeyChar != Keys.Back && e.KeyChar != ',')
                e.Handled = true;
        }

        /// <summary>
        /// Works out the trip's average km per litre across all fuel rows. The local named litros
        /// actually holds KM Inicial (column 4) and km2 holds KM Final (column 5); their difference
        /// is added to km1, while Litros (column 3) is added to litros_total. Example: rows
        /// 1000→1300 with 30 L and 1300→1500 with 20 L give 500 / 50 = 10.00.
        /// </summary>
        private void AlterCombustivelKM(RadLabel label, RadGridView grid)
        {
            decimal litros = new decimal();
            decimal km1 = new decimal();
            decimal km2 = new decimal();
            decimal litros_total = new decimal();
            decimal media_km_viagem = new decimal();

            for (int i = 0; i < grid.Rows.Count; i++)
            {
                litros = (grid.Rows[i].Cells[4].Value == null ? new decimal() : (decimal)grid.Rows[i].Cells[4].Value);
                km2 = (grid.Rows[i].Cells[5].Value == null ? new decimal() : (decimal)grid.Rows[i].Cells[5].Value);
                litros_total = litros_total + (grid.Rows[i].Cells[3].Value == null ? new decimal() : (decimal)grid.Rows[i].Cells[3].Value);
                km1 = km1 + (km2 - litros);
            }
            // With no litres in total the division throws; the catch leaves the label showing its
            // previous text.
            try
            {
                media_km_viagem = km1 / litros_total;
                label.Text = media_km_viagem.ToString("N");
            }
            catch
            {
            }

            TotalizaDespesas();
        }

        /// <summary>
        /// Column 2 is Valor (R$). Every row goes into the total, and rows with CTF checked also go
        /// into LbTotalCTF. Example: 300 with CTF and 200 without give 500.00 and 300.00, so
        /// TotalizaDespesas counts only 200 of the fuel.
        /// </summary>
        private void AlterTotalCombustivel(RadLabel label, RadGridView grid)
        {
            decimal total = new decimal();
            decimal pagcomp = new decimal();
            for (int i = 0; i < grid.Rows.Count; i++)
            {
                total = total + (grid.Rows[i].Cells[2].Value == null ? new decimal() : (decimal)grid.Rows[i].Cells[2].Value);
                // An unchecked CTF cell can be null, so it is tested before the bool cast.
                if (grid.Rows[i].Cells["CTF"].Value != null && (bool)grid.Rows[i].Cells["CTF"].Value)
                {
                    pagcomp = pagcomp + (grid.Rows[i].Cells[2].Value == null ? new decimal() : (decimal)grid.Rows[i].Cells[2].Value);
                }
            }
            label.Text = total.ToString("N");
            LbTotalCTF.Text = pagcomp.ToString("N");
            TotalizaDespesas();
        }

        /// <summary>
        /// Fills the read-only Média column (index 6) of each row with (KM Final − KM Inicial) /
        /// Litros, written as a two-decimal string. For example, 1000→1300 with 30 L gives 10.00.
        /// </summary>
        private void CalculateMediaKm(RadGridView grid)
        {
            decimal km1 = new decimal();
            decimal km2 = new decimal();
            decimal litros = new decimal();
            decimal media_km_litros = new decimal();

            for (int i = 0; i < grid.Rows.Count; i++)
            {
                km1 = (grid.Rows[i].Cells[4].Value == null ? new decimal() : (decimal)grid.Rows[i].Cells[4].Value);
                km2 = (grid.Rows[i].Cells[5].Value == null ? new decimal() : (decimal)grid.Rows[i].Cells[5].Value);
                litros = (grid.Rows[i].Cells[3].Value == null ? new decimal() : (decimal)grid.Rows[i].Cells[3].Value);
                try
                {
                    media_km_litros = (km2 - km1) / litros;
                }
                catch
                {

                }
                grid.Rows[i].Cells[6].Value = media_km_litros.ToString("F");
            }
        }

        /// <summary>
        /// Order matters only for display. Litres, value and CTF totals, each row's average and the
        /// trip average are each refreshed, and each step ends by refreshing the balance.
        /// </summary>
        private void gridCombustivel_UserAddedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            AlterValues(lblTotalDespesasLitros, gridCombustivel);
            AlterTotalCombustivel(lblTotalespesasValor, gridCombustivel);
            CalculateMediaKm(gridCombustivel);
            AlterCombustivelKM(lblTotalDespesasKM, gridCombustivel);
        }

        private void gridCombustivel_UserDeletedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            AlterValues(lblTotalDespesasLitros, gridCombustivel);
            AlterTotalCombustivel(lblTotalespesasValor, gridCombustivel);
            CalculateMediaKm(gridCombustivel);
            AlterCombustivelKM(lblTotalDespesasKM, gridCombustivel);
        }

        /// <summary>
        /// Used only at load. Unlike CreateNewTrip, it reloads the driver and plate combos and does
        /// not clear the grids. A new number of 42 is shown as "00042".
        /// </summary>
        private void CriaNovaViagem()
        {
            txtCode.Text = ctrl.NewTrip().ToString().PadLeft(5, '0');
            // The driver combo shows "nome" and uses "codigo" as SelectedValue, which
            // cmdSaveTrip_Click sends to the controller. The plate combo uses the plate for both.
            ctrl.LoadCombos(cbxDriver, "SELECT V.CODIGO, V.NOME FROM V_CPAG_FORNECEDOR V INNER JOIN CPAG_FORNECEDOR C ON C.CODIGO = V.CODIGO WHERE V.TIPO = 0 AND NVL(C.CONTA, 0) <> 0  ORDER BY V.NOME", "nome", "codigo");
            ctrl.LoadCombos(cbxPlaca, "SELECT PLACA FROM FRO_VEICULO ", "placa", "placa");
            txtDateCadastre.Text = DateTime.Now.Date.ToString("d");
            // Index 0 is "ABERTO". If the index changes, cbxSituation_SelectedIndexChanged runs
            // and unlocks the fields.
            cbxSituation.SelectedIndex = 0;
            isUpdate = false;
        }

        /// <summary>
        /// The search dialog is modal; its public fields are read after it closes. The form is
        /// cleared first, so no values from the previous trip remain before the chosen trip's
        /// header is copied in.
        /// </summary>
        private void cmdSearchTrip_Click(object sender, EventArgs e)
        {
            var frm = new frmSearch(Con, _empresa, _filial);
            frm.ShowDialog();
            CreateNewTrip();

            txtCode.Text = frm.nViagem;
            txtDestiny.Text = frm.nmDescricao;
            cbxDriver.Text = frm.nmMototista;
            // Once a trip exists, its driver is locked.
            cbxDriver.Enabled = false;
            cbxPlaca.Text = frm.nmPlaca;
            txtDateExit.Text = frm.dtSaida;
            txtDateCadastre.Text = frm.dtCadastro;
            txtDateReturn.Text = frm.dtRetorno;
            txtDateFinish.Text = frm.dtFinalização;

            // A blank trip number means the dialog closed without a choice; the form then falls
            // back to a fresh new trip.
            if (!string.IsNullOrWhiteSpace(frm.nViagem))
            {
                // The controller fills all six grids, the returned-value box and the status combo.
                // Setting the status can lock the fields through
                // cbxSituation_SelectedIndexChanged.
                ctrl.OpenTrip(txtCode.Text, gridAdiantamento, gridTitulosRecebidos, gridDespesas, gridRomaneio, gridCombustivel, gridFreteRetorno, txtValueDevolvido, cbxSituation);
                
                isUpdate = true;
                // Subtotals are rebuilt from the loaded rows. The early TotalizaDespesas call runs
                // before the fuel and expense labels are refreshed, but each later AlterValues and
                // AlterTotalCombustivel call ends with TotalizaDespesas, so the final balance uses
                // every refreshed label.
                AlterValues(lblTotalAdiantamento, gridAdiantamento);
                AlterValues(lblTotalTitulos, gridTitulosRecebidos);
                AlterValues(lblTotalFrete, gridFreteRetorno);
                TotalizaAbaAtualizacao();
                TotalizaDespesas();
                AlterValues(lblTotalDespesasLitros, gridCombustivel);
                AlterValues(lblDespesaViagem, gridDespesas);
                AlterTotalCombustivel(lblTotalespesasValor, gridCombustivel);
                CalculateMediaKm(gridCombustivel);
                AlterCombustivelKM(lblTotalDespesasKM, gridCombustivel);
                TotalizaRomaneio();
            }
            else
            {
                // Same steps as cmdNewTrip_Click: a fresh number and today's date, isUpdate
                // cleared, and driver and grids made editable again.
                CreateNewTrip();
                txtCode.Text = ctrl.NewTrip().ToString().PadLeft(5, '0');
                txtDateCadastre.Text = DateTime.Now.Date.ToString("d");
                isUpdate = false;
                cbxDriver.Enabled = true;
                gridTitulosRecebidos.ReadOnly = false;
                gridDespesas.ReadOnly = false;
                gridCombustivel.ReadOnly = false;
                gridRomaneio.ReadOnly = false;
            }
        }

        /// <summary>
        /// Wired to btSearchTitulos. Each title chosen in the modal dialog becomes one row, with
        /// values given in column order: Filial, Cliente, Titulo, Valor Recebido, Valor Total, then
        /// the hidden Empresa column.
        /// </summary>
        private void radButton2_Click(object sender, EventArgs e)
        {
            var frm = new _02263.View.frmSearchTitulo(Con);
            frm.ShowDialog();
            foreach (TituloModel item in frm._model)
            {
                // Valor Recebido is left empty for the user to type; saving is blocked until every
                // row has it. The hidden Codigo column stays empty, so a reversal of such a row
                // only removes it from the grid.
                gridTitulosRecebidos.Rows.Add(item.filial, item.customer, item.titulo, null, item.valor, item.empresa);
            }
        }

        /// <summary>
        /// Chosen romaneios are appended in column order with no Codigo, then the weight and volume
        /// totals are refreshed.
        /// </summary>
        private void btnSearchRomaneio_Click(object sender, EventArgs e)
        {
            var frm = new _02263.View.frmSearchRomaneios(Con);
            frm.ShowDialog();
            foreach (RomaneioModel item in frm._model)
            {
                gridRomaneio.Rows.Add(item.empresa, item.filial, item.romaneio, item.descricao, item.peso, item.volume);
            }
            TotalizaRomaneio();
        }

        /// <summary>
        /// Checks run in order and stop at the first failure: driver, plate, destination, departure
        /// date, return date, then a received amount on every title row. Only then does the code
        /// ask about closing and call the controller.
        /// </summary>
        private void cmdSaveTrip_Click(object sender, EventArgs e)
        {
            // campos devem ser preenchidos
            if (cbxDriver.SelectedIndex == -1)
            {
                MessageBox.Show("Selecione um motorista antes de salvar a viagem!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }
            if (cbxPlaca.SelectedIndex == -1)
            {
                MessageBox.Show("Selecione uma placa antes de salvar a viagem!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }
            if (string.IsNullOrWhiteSpace(txtDestiny.Text))
            {
                MessageBox.Show("Informe um destino para a viagem!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }
            try
            {
                // The parsed value is discarded; the call only proves that the masked text is a
                // valid date in the current culture. An empty mask fails and shows the message.
                var data = Convert.ToDateTime(txtDateExit.Text);
            }
            catch
            {
                MessageBox.Show("Entre com uma Data de Saida valida!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }
            try
            {
                var data = Convert.ToDateTime(txtDateReturn.Text);
            }
            catch
            {
                MessageBox.Show("Entre com uma Data  de retorno válida!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }

            // valida adiantamento
            if (string.IsNullOrWhiteSpace(_totalAdiantamento))
            {
                _totalAdiantamento = "0";
            }

            // validacao de grid titulos recebidos
            
            foreach (GridViewRowInfo row in gridTitulosRecebidos.Rows)
            {
                // Column 3 is Valor Recebido, which radButton2_Click leaves empty for each new
                // title row.
                if (row.Cells[3].Value == null)
                {
                    MessageBox.Show("Informe o valor do Titulo!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    return;
                }
            }

            // a viagem e fechada sem saldo negativo e pode gerar vale
            if (ctrl.PodeGravar(txtCode.Text) && cbxSituation.SelectedIndex == 1)
            {
                // This check runs only when the controller's PodeGravar allows writing and status
                // index 1 ("ENCERRADO") is chosen. A negative balance cannot be closed, and a
                // positive one needs the user to confirm the voucher amount.
                if (Convert.ToDecimal(lblTotalValeMotorista.Text) < 0)
                {
                    MessageBox.Show("A viagem não pode ser encerrada com saldo negativo para o motorista!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    return;
                }
                DialogResult D = MessageBox.Show("Será gerado um vale de R$ " + lblTotalValeMotorista.Text + " para o motorista. Deseja continuar?", "Confirmação", MessageBoxButtons.YesNo);
                if (D == System.Windows.Forms.DialogResult.No)
                    return;
            }
            
            {
                string value;

                // A positive balance is sent negated; for example, 150.00 becomes -150. Otherwise
                // the typed returned value is sent, and an empty value becomes zero in the calls
                // below.
                if (Convert.ToDecimal(lblTotalValeMotorista.Text) > 0)
                {
                    value = (Convert.ToDecimal(lblTotalValeMotorista.Text) * -1).ToString();
                }
                else
                {
                    value = txtValueDevolvido.Text;
                }

                // validacoes de gravacao
                if (!isUpdate)
                {
                    // SelectedValue cannot be null here, because the checks above reject
                    // SelectedIndex −1. Only a save that succeeds marks the trip as existing and
                    // locks its driver.
                    if (ctrl.SaveTrip(txtCode.Text, _empresa.ToString(), _filial.ToString(), _usuario.ToString(), txtDateCadastre.Text, cbxDriver.SelectedValue.ToString(), cbxPlaca.SelectedValue.ToString(), txtDestiny.Text, cbxSituation.SelectedIndex.ToString(), _totalAdiantamento,
                       txtDateReturn.Text, txtDateExit.Text, gridAdiantamento, gridTitulosRecebidos, gridFreteRetorno, gridDespesas, gridRomaneio, gridCombustivel, string.IsNullOrWhiteSpace(value) ? new decimal() : Convert.ToDecimal(value), cbxDriver.Text))
                    {
                        isUpdate = true;
                        cbxDriver.Enabled = false;
                    }
                }
                else
                {
                    // For a trip that already exists, PodeGravar must allow writing; otherwise the
                    // change is refused with a message.
                    if (!ctrl.PodeGravar(txtCode.Text))
                    {
                        MessageBox.Show("Não é possível alterar uma viagem Encerrada ou Cancelada!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                        return;
                    }
                    else
                    {
                        // Index 2 is "CANCELADO" and goes to CancelTrip; indexes 0 and 1 go to
                        // UpdateTrip with the same arguments.
                        if (cbxSituation.SelectedIndex != 2)
                        {
                            ctrl.UpdateTrip(txtCode.Text, _empresa.ToString(), _filial.ToString(), _usuario.ToString(), txtDateCadastre.Text, cbxDriver.SelectedValue.ToString(), cbxPlaca.SelectedValue.ToString(), txtDestiny.Text, cbxSituation.SelectedIndex.ToString(), _totalAdiantamento,
                        txtDateReturn.Text, txtDateExit.Text, gridAdiantamento, gridTitulosRecebidos, gridFreteRetorno, gridDespesas, gridRomaneio, gridCombustivel, string.IsNullOrWhiteSpace(value) ? new decimal() : Convert.ToDecimal(value), cbxDriver.Text);
                        }
                        else
                        {
                            ctrl.CancelTrip(txtCode.Text, _empresa.ToString(), _filial.ToString(), _usuario.ToString(), txtDateCadastre.Text, cbxDriver.SelectedValue.ToString(), cbxPlaca.SelectedValue.ToString(), txtDestiny.Text, cbxSituation.SelectedIndex.ToString(), _totalAdiantamento,
                        txtDateReturn.Text, txtDateExit.Text, gridAdiantamento, gridTitulosRecebidos, gridFreteRetorno, gridDespesas, gridRomaneio, gridCombustivel, string.IsNullOrWhiteSpace(value) ? new decimal() : Convert.ToDecimal(value), cbxDriver.Text);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// CreateNewTrip clears the code and the registration date, so both are set again
        /// afterwards. The combos are not reloaded, unlike in CriaNovaViagem.
        /// </summary>
        private void cmdNewTrip_Click(object sender, EventArgs e)
        {
            CreateNewTrip();
            txtCode.Text = ctrl.NewTrip().ToString().PadLeft(5, '0');
            txtDateCadastre.Text = DateTime.Now.Date.ToString("d");
            isUpdate = false;
            cbxDriver.Enabled = true;
            gridTitulosRecebidos.ReadOnly = false;
            gridDespesas.ReadOnly = false;
            gridCombustivel.ReadOnly = false;
            gridRomaneio.ReadOnly = false;
        }

        /// <summary>
        /// Prints from what is on screen: header text, grid contents and the label totals as they
        /// are shown now.
        /// </summary>
        private void cmdPrintTrip_Click(object sender, EventArgs e)
        {
            ctrl.PrintView(txtCode.Text, cbxDriver.Text, cbxPlaca.Text, txtDateCadastre.Text, txtDateExit.Text, txtDateReturn.Text, txtDateFinish.Text,
                cbxSituation.Text, txtDestiny.Text, gridAdiantamento, lblTotalAdiantamento.Text, gridTitulosRecebidos, lblTotalTitulos.Text, gridFreteRetorno, lblTotalFrete.Text, lblTotalGrid.Text,
                gridDespesas, lblDespesaViagem.Text, txtValueDevolvido.Text, lblTotalValeMotorista.Text, gridRomaneio, gridCombustivel, lblTotalespesasValor.Text, lblTotalDespesasLitros.Text,
                lblTotalDespesasKM.Text);
        }

        /// <summary>
        /// Clears everything tied to one trip but keeps the combo lists. Totals are reset to
        /// "0000,00" rather than "" so that later Convert.ToDecimal calls keep working. Clearing
        /// txtValueDevolvido fires its TextChanged handler, which runs TotalizaDespesas partway
        /// through this reset.
        /// </summary>
        private void CreateNewTrip()
        {
            txtCode.Clear();
            txtDateCadastre.Clear();
            txtDateExit.Clear();
            txtDateFinish.Clear();
            txtDateReturn.Clear();
            txtDestiny.Clear();
            cbxDriver.SelectedIndex = -1;
            cbxPlaca.SelectedIndex = -1;
            // Going back to "ABERTO" unlocks the fields through the change handler when the
            // previous status was a closed one.
            cbxSituation.SelectedIndex = 0;
            pgView.SelectedPage = pvAdiantamento;
            gridAdiantamento.Rows.Clear();
            lblTotalAdiantamento.Text = "0000,00";
            gridTitulosRecebidos.Rows.Clear();
            lblTotalTitulos.Text = "0000,00";
            gridFreteRetorno.Rows.Clear();
            lblTotalFrete.Text = "0000,00";
            lblTotalGrid.Text = "0000,00";
            gridDespesas.Rows.Clear();
            txtValueDevolvido.Clear();
            lblDespesaViagem.Text = "0000,00";
            lblTotalValeMotorista.Text = "0000,00";
            EdTotalAdt.Text = "0000,00";
            gridRomaneio.Rows.Clear();
            gridCombustivel.Rows.Clear();
            lblTotalDespesasKM.Text = "0000,00";
            lblTotalDespesasLitros.Text = "0000,00";
            lblTotalespesasValor.Text = "0000,00";
            LbTotalCTF.Text = "0000,00";

        }

        /// <summary>
        /// Indexes 1 and 2 ("ENCERRADO", "CANCELADO") lock the trip. A negative balance shows a
        /// warning and returns, so the new status stays selected but the fields remain editable.
        /// Choosing "ABERTO" clears the finish date and unlocks everything.
        /// </summary>
        private void cbxSituation_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (new int[] { 1, 2 }.Contains(cbxSituation.SelectedIndex))
            {
                if (Convert.ToDecimal(lblTotalValeMotorista.Text) < 0)
                {
                    MessageBox.Show("Valor do adiantamento é maior que as despesas e valor devolvido não informado!", "Atenção", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    return;
                }
                // This also disables cbxSituation itself. Once the trip is locked, only
                // BtReabrir_Click can set the status back to open.
                EditaCampos(false);
            }
            else
            {
                txtDateFinish.Text = "";
                EditaCampos(true);
            }
        }

        /// <summary>
        /// Switches the header inputs, all six grids and both search buttons together. The
        /// departure and return dates and the toolbar are not affected.
        /// </summary>
        private void EditaCampos(bool value)
        {
            txtDestiny.Enabled = value;
            cbxDriver.Enabled = value;
            cbxPlaca.Enabled = value;
            cbxSituation.Enabled = value;
            txtDateFinish.Enabled = value;
            gridAdiantamento.Enabled = value;
            gridTitulosRecebidos.Enabled = value;
            gridFreteRetorno.Enabled = value;
            gridCombustivel.Enabled = value;
            gridDespesas.Enabled = value;
            txtValueDevolvido.Enabled = value;
            gridRomaneio.Enabled = value;
            btnSearchRomaneio.Enabled = value;
            btSearchTitulos.Enabled = value;
        }

        private void gridRomaneio_HyperlinkOpened(object sender, Telerik.WinControls.UI.HyperlinkOpenedEventArgs e)
        {
        }

        private void gridRomaneio_DoubleClick(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// If Data, Descrição or Valor is missing, the row is not rejected with an error; the
        /// pending new row is simply discarded. Exceptions are swallowed, but the finally block
        /// still runs.
        /// </summary>
        private void gridFreteRetorno_RowValidating(object sender, Telerik.WinControls.UI.RowValidatingEventArgs e)
        {
            try
            {
                if (e.Row.Cells[1].Value == null)
                {
                    e.Cancel = true;
                }
                else if (e.Row.Cells[2].Value == null)
                {
                    e.Cancel = true;
                }
                else if (e.Row.Cells[3].Value == null)
                {
                    e.Cancel = true;
                }
            }
            catch
            {
            }
            finally
            {
                if (e.Cancel)
                {
                    // e.Cancel is reset so that the grid does not keep focus on the invalid row;
                    // discarding the add-new row and making it non-current ends the edit instead.
                    e.Cancel = false;
                    gridFreteRetorno.MasterView.TableAddNewRow.CancelAddNewRow();
                    gridFreteRetorno.MasterView.TableAddNewRow.IsCurrent = false;
                }
            }
        }

        private void gridAdiantamento_RowValidating(object sender, Telerik.WinControls.UI.RowValidatingEventArgs e)
        {
            try
            {
                if (e.Row.Cells[1].Value == null)
                {
                    e.Cancel = true;
                }
                else if (e.Row.Cells[2].Value == null)
                {
                    e.Cancel = true;
                }
                else if (e.Row.Cells[3].Value == null)
                {
                    e.Cancel = true;
                }
                // This check is separate from the else-if chain, so a missing ContaOrigem discards
                // the row even when the first three cells are filled.
                if (e.Row.Cells[4].Value == null)
                {
                    e.Cancel = true;
                }
            }
            catch
            {
            }
            finally
            {
                if (e.Cancel)
                {
                    e.Cancel = false;
                    gridAdiantamento.MasterView.TableAddNewRow.CancelAddNewRow();
                    gridAdiantamento.MasterView.TableAddNewRow.IsCurrent = false;
                }                
            }
        }

        private void gridCombustivel_RowValidating(object sender, Telerik.WinControls.UI.RowValidatingEventArgs e)
        {
            try
            {
                // Descrição, Data, Valor, Litros, KM Inicial and KM Final (indexes 0–5) are all
                // required; the first three are chained, the last three are tested separately.
                if (e.Row.Cells[0].Value == null)
                {
                    e.Cancel = true;
                }
                else if (e.Row.Cells[1].Value == null)
                {
                    e.Cancel = true;
                }
                else if (e.Row.Cells[2].Value == null)
                {
                    e.Cancel = true;
                }
                if (e.Row.Cells[3].Value == null)
                {
                    e.Cancel = true;
                }
                if (e.Row.Cells[4].Value == null)
                {
                    e.Cancel = true;
                }
                if (e.Row.Cells[5].Value == null)
                {
                    e.Cancel = true;
                }
            }
            catch
            {
            }
            finally
            {
                if (e.Cancel)
                {
                    e.Cancel = false;
                    gridCombustivel.MasterView.TableAddNewRow.CancelAddNewRow();
                    gridCombustivel.MasterView.TableAddNewRow.IsCurrent = false;
                }
            }
        }

        private void gridDespesas_RowValidating(object sender, Telerik.WinControls.UI.RowValidatingEventArgs e)
        {
            try
            {
                // Conta de Custo, Descrição and Valor are required; the hidden Codigo is not.
                if (e.Row.Cells[1].Value == null)
                {
                    e.Cancel = true;
                }
                else if (e.Row.Cells[2].Value == null)
                {
                    e.Cancel = true;
                }
                else if (e.Row.Cells[3].Value == null)
                {
                    e.Cancel = true;
                }
            }
            catch
            {
            }
            finally
            {
                if (e.Cancel)
                {
                    e.Cancel = false;
                    gridDespesas.MasterView.TableAddNewRow.CancelAddNewRow();
                    gridDespesas.MasterView.TableAddNewRow.IsCurrent = false;
                }
            }
        }

        /// <summary>
        /// Works only because the designer sets KeyPreview to true. Enter anywhere on the form
        /// moves focus to the next control as Tab would, and Handled keeps the Enter key from
        /// reaching the focused control.
        /// </summary>
        private void Form1_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                SendKeys.Send("{TAB}");
                e.Handled = true;
            }
        }

        /// <summary>
        /// Rows without a Codigo were never saved and are removed locally. Rows with a Codigo are
        /// removed only if the controller reports that the reversal succeeded. The row used is
        /// always CurrentRow, which is the clicked row when this runs from the Estornar command
        /// cell.
        /// </summary>
        private void EstornaAdt(RadGridView gvDados, string sColCodigo = "Codigo")
        {
            var codigo = (string)gvDados.Rows[gvDados.CurrentRow.Index].Cells["Codigo"].Value;
            if (string.IsNullOrEmpty(codigo) || ctrl.EstornaAdiantamento(_empresa.ToString(), _filial.ToString(), txtCode.Text, codigo))
            {
                gvDados.Rows.Remove(gvDados.CurrentRow);
            }
        }

        /// <summary>
        /// The reversal runs only after the user confirms; the subtotals are then rebuilt from the
        /// rows that remain.
        /// </summary>
        private void gridAdiantamento_CommandCellClick(object sender, EventArgs e)
        {
            DialogResult D = MessageBox.Show("Confirmar estorno do registro?", "Confirmação", MessageBoxButtons.YesNo);
            if (D == System.Windows.Forms.DialogResult.Yes)
            {
                EstornaAdt(gridAdiantamento);
                AlterValues(lblTotalAdiantamento, gridAdiantamento);
                TotalizaAbaAtualizacao();
            }
        }
        private void gridTitulosRecebidos_CommandCellClick(object sender, EventArgs e)
        {
            DialogResult D = MessageBox.Show("Confirmar estorno do registro?", "Confirmação", MessageBoxButtons.YesNo);
            if (D == System.Windows.Forms.DialogResult.Yes)
            {
                EstornaAdt(gridTitulosRecebidos);
                AlterValues(lblTotalTitulos, gridTitulosRecebidos);
                TotalizaAbaAtualizacao();
            }
        }
        private void gridFreteRetorno_CommandCellClick(object sender, EventArgs e)
        {
            DialogResult D = MessageBox.Show("Confirmar estorno do registro?", "Confirmação", MessageBoxButtons.YesNo);
            if (D == System.Windows.Forms.DialogResult.Yes)
            {
                EstornaAdt(gridFreteRetorno);
                AlterValues(lblTotalFrete, gridFreteRetorno);
                TotalizaAbaAtualizacao();
            }
        }

        /// <summary>
        /// Same rule as EstornaAdt, but saved rows are reversed through the controller's
        /// fuel-expense call.
        /// </summary>
        private void EstornaDespComb(RadGridView gvDados, string sColCodigo = "Codigo")
        {
            var codigo = (string)gvDados.Rows[gvDados.CurrentRow.Index].Cells["Codigo"].Value;
            if (string.IsNullOrEmpty(codigo) || ctrl.EstornaDespComb(_empresa.ToString(), _filial.ToString(), txtCode.Text, codigo))
            {
                gvDados.Rows.Remove(gvDados.CurrentRow);
            }
        }

        /// <summary>
        /// After the row is removed, the four fuel totals are rebuilt in the same order as when a
        /// row is added.
        /// </summary>
        private void gridCombustivel_CommandCellClick(object sender, EventArgs e)
        {
            DialogResult D = MessageBox.Show("Confirmar estorno do registro?", "Confirmação", MessageBoxButtons.YesNo);
            if (D == System.Windows.Forms.DialogResult.Yes)
            {
                EstornaDespComb(gridCombustivel);
                AlterValues(lblTotalDespesasLitros, gridCombustivel);
                AlterTotalCombustivel(lblTotalespesasValor, gridCombustivel);
                CalculateMediaKm(gridCombustivel);
                AlterCombustivelKM(lblTotalDespesasKM, gridCombustivel);
            }
        }

        /// <summary>
        /// Same rule as EstornaAdt for romaneio rows; romaneios added through the search button
        /// have no Codigo, so they are removed locally only.
        /// </summary>
        private void EstornaRomaneio(RadGridView gvDados, string sColCodigo = "Codigo")
        {
            var codigo = (string)gvDados.Rows[gvDados.CurrentRow.Index].Cells["Codigo"].Value;
            if (string.IsNullOrEmpty(codigo) || ctrl.EstornaRoma(_empresa.ToString(), _filial.ToString(), txtCode.Text, codigo))
            {
                gvDados.Rows.Remove(gvDados.CurrentRow);
            }
        }

        /// <summary>
        /// Same rule as EstornaAdt, using the controller's expense reversal.
        /// </summary>
        private void EstornaDesp(RadGridView gvDados, string sColCodigo = "Codigo")
        {
            var codigo = (string)gvDados.Rows[gvDados.CurrentRow.Index].Cells["Codigo"].Value;
            if (string.IsNullOrEmpty(codigo) || ctrl.EstornaDespesa(_empresa.ToString(), _filial.ToString(), txtCode.Text, codigo))
            {
                gvDados.Rows.Remove(gvDados.CurrentRow);
            }
        }

        private void gridDespesas_CommandCellClick(object sender, EventArgs e)
        {
            DialogResult D = MessageBox.Show("Confirmar estorno do registro?", "Confirmação", MessageBoxButtons.YesNo);
            if (D == System.Windows.Forms.DialogResult.Yes)
            {
                EstornaDesp(gridDespesas);
                AlterValues(lblDespesaViagem, gridDespesas);
                TotalizaDespesas();
            }
        }

        private void gridRomaneio_CommandCellClick(object sender, EventArgs e)
        {
            DialogResult D = MessageBox.Show("Confirmar estorno do registro?", "Confirmação", MessageBoxButtons.YesNo);
            if (D == System.Windows.Forms.DialogResult.Yes)
            {
                EstornaRomaneio(gridRomaneio);
                TotalizaRomaneio();
            }
        }

        /// <summary>
        /// Reopening is offered only when the stored status is 1, the same number cbxSituation uses
        /// for "ENCERRADO". Any other status does nothing.
        /// </summary>
        private void BtReabrir_Click(object sender, EventArgs e)
        {
            var situacao01 = ctrl.SituacaoAtual(txtCode.Text) == 1;

            if (situacao01)
            {
                DialogResult D = MessageBox.Show("Confirmar reabertura da viagem?", "Confirmação", MessageBoxButtons.YesNo);
                if (D == System.Windows.Forms.DialogResult.Yes)
                {
                    if (ctrl.ReabrirViagem(_empresa.ToString(), _filial.ToString(), txtCode.Text, _usuario.ToString()))
                    {
                        // Setting index 0 runs cbxSituation_SelectedIndexChanged, which clears the
                        // finish date and unlocks the fields.
                        cbxSituation.SelectedIndex = 0;
                    }
                }
            }
        }

        /// <summary>
        /// User adds and deletes in the romaneio grid only refresh the weight and volume totals and
        /// the balance.
        /// </summary>
        private void gridRomaneio_UserAddedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            TotalizaRomaneio();
        }

        private void gridRomaneio_UserDeletedRow(object sender, Telerik.WinControls.UI.GridViewRowEventArgs e)
        {
            TotalizaRomaneio();
        }

        /// <summary>
        /// Runs each time a cell editor opens in gridDespesas. When it is a drop-down, its selected
        /// value is preset to 404; text and decimal editors fail the cast and are left alone.
        /// </summary>
        private void gridDespesas_CellEditorInitialized(object sender, Telerik.WinControls.UI.GridViewCellEventArgs e)
        {
            RadDropDownListEditor editor = e.ActiveEditor as RadDropDownListEditor;
            if (editor != null)
            {
                RadDropDownListEditorElement currencyElement = editor.EditorElement as RadDropDownListEditorElement;
                currencyElement.SelectedValue = 404;
            }
        }
    }
}
