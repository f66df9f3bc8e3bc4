using _02263.Controller;
using _02263.Model;
using System;
using System.Windows.Forms;

namespace _02263.View
{
    /// <summary>
    /// Lists the open receivable titles (by due-date period and customer) and hands the selected
    /// ones back in _model.
    /// </summary>
    public partial class frmSearchTitulo : Form
    {
        private SearchTitulosController ctrl;

        public System.Collections.ArrayList _model = new System.Collections.ArrayList();

        public frmSearchTitulo(string _conn)
        {
            ctrl = new SearchTitulosController(_conn);
            InitializeComponent();
            ctrl.LoadCombos(CbCliente);
        }

        private void btnSearch_Click(object sender, EventArgs e)
        {
            ctrl.LoadData(lvlSearch, EdDataInicial.Text, EdDataFinal.Text, CbCliente.SelectedValue == null ? null : CbCliente.SelectedValue.ToString());
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // Columns: customer, company, branch, title, due date, value, balance.
            foreach (ListViewItem item in lvlSearch.SelectedItems)
                _model.Add(new TituloModel(item.SubItems[0].Text, item.SubItems[2].Text, item.SubItems[3].Text, item.SubItems[5].Text, item.SubItems[1].Text));
            Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
