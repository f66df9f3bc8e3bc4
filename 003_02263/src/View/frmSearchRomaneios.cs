using _02263.Controller;
using _02263.Model;
using System;
using System.Windows.Forms;

namespace _02263.View
{
    /// <summary>
    /// Lists the open manifests not yet on a trip (by issue period and destination city) and hands
    /// the selected ones back in _model.
    /// </summary>
    public partial class frmSearchRomaneios : Form
    {
        private SearchController ctrl;

        public System.Collections.ArrayList _model = new System.Collections.ArrayList();

        public frmSearchRomaneios(string _conn)
        {
            ctrl = new SearchController(_conn);
            InitializeComponent();
        }

        private void btnSearch_Click(object sender, EventArgs e)
        {
            ctrl.loadDada(lvlSearch, EdDataInicial.Text, EdDataFinal.Text, EdCidade.Text);
        }

        private void btnOk_Click(object sender, EventArgs e)
        {
            // Columns: company, branch, manifest, issue, shipping date, volume description, weight, volume.
            foreach (ListViewItem item in lvlSearch.SelectedItems)
                _model.Add(new RomaneioModel(item.SubItems[0].Text, item.SubItems[1].Text, item.SubItems[2].Text, item.SubItems[5].Text, item.SubItems[6].Text, item.SubItems[7].Text));
            Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
