/*
 * Lets the user search trips and pick one. The constructor fills the driver and plate combos
 * through SearchController. The search button passes the filter texts to PesquisaViagem, which
 * fills lvlSearch. Selecting a row copies its eight columns into the public properties and closes
 * the form, so a caller reads those properties after the form closes.
 */
using _02263.Controller;
using System;
using System.Windows.Forms;

namespace _02263
{
    public partial class frmSearch : Form
    {
        /// <summary>
        /// Built from the connection string before InitializeComponent and used for both combo
        /// loading and searching.
        /// </summary>
        private SearchController ctrl;

        /// <summary>
        /// Company and branch scope the plate query and every search.
        /// </summary>
        private int _empresa;
        private int _filial;

        public string nViagem { get; set; }
        public string nmMototista { get; set; }
        public string nmPlaca { get; set; }
        public string nmDescricao { get; set; }
        public string dtCadastro { get; set; }
        public string dtFinalização { get; set; }
        public string dtRetorno { get; set; }
        public string dtSaida { get; set; }

        public System.Collections.ArrayList _model = new System.Collections.ArrayList();

        public frmSearch(string _conn, int empresa, int filial)
        {
            _empresa = empresa;
            _filial = filial;
            ctrl = new SearchController(_conn);
            InitializeComponent();

            // Combos are loaded only after InitializeComponent, because the controls must exist
            // first.
            ctrl.LoadCombos(CbMotorista, "SELECT V.CODIGO, V.NOME FROM V_CPAG_FORNECEDOR V INNER JOIN CPAG_FORNECEDOR C ON C.CODIGO = V.CODIGO WHERE V.TIPO = 0 AND NVL(C.CONTA, 0) <> 0  ORDER BY V.NOME", "nome", "codigo");
            ctrl.LoadCombos(CbPlaca, "SELECT PLACA FROM FRO_VEICULO WHERE EMPRESA = "+_empresa+" AND FILIAL ="+_filial, "placa", "placa");
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
        }

        private void lvlSearch_ItemSelectionChanged(object sender, ListViewItemSelectionChangedEventArgs e)
        {
            // Columns 6 and 7 have zero width, so their values reach the properties without being
            // shown.
            if (e.ItemIndex != -1)
            {
                nViagem = lvlSearch.Items[e.ItemIndex].SubItems[0].Text;
                nmMototista = lvlSearch.Items[e.ItemIndex].SubItems[1].Text;
                nmPlaca = lvlSearch.Items[e.ItemIndex].SubItems[2].Text;
                nmDescricao = lvlSearch.Items[e.ItemIndex].SubItems[3].Text;
                dtCadastro = lvlSearch.Items[e.ItemIndex].SubItems[4].Text;
                dtFinalização = lvlSearch.Items[e.ItemIndex].SubItems[5].Text;
                dtRetorno = lvlSearch.Items[e.ItemIndex].SubItems[6].Text;
                dtSaida = lvlSearch.Items[e.ItemIndex].SubItems[7].Text;

                // Closing on the first selection ends the dialog, so only one row can be chosen
                // per search.
                this.Close();
            }
        }

        private void btnSearch_Click(object sender, EventArgs e)
        {
            // The date fields pass their masked text as typed, even when left blank.
            ctrl.PesquisaViagem(lvlSearch, _empresa,_filial, EdDataInicial.Text, EdDataFinal.Text, EdCodigo.Text, CbMotorista.Text, CbPlaca.Text, EdDestino.Text);
        }

        private void CbMotorista_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Key code 27 (Esc) sets SelectedIndex to -1, clearing the combo so no driver is
            // selected.
            if (e.KeyChar == 27) //Esc PRESSIONADO
            {
                CbMotorista.SelectedIndex = -1;
            }
        }

        private void CbPlaca_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == 27) //Esc PRESSIONADO
            {
                CbPlaca.SelectedIndex = -1;
            }
        }
    }
}
