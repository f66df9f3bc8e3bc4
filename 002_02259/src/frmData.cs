/*
 * Shows the rows passed in as a Telerik grid with grouped counter columns, and saves them through
 * ControllerCarga. The constructor binds a copy of the list to the grid and keeps the same items
 * in arr. ImportValues always receives arr, so user deletions and the rows dropped after a partial
 * save have to be applied to both arr and the grid. Closing the form by any path, including the
 * Close after a successful save, ends the application through FormClosing.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using Telerik.WinControls.UI;

namespace _02259
{
    public partial class frmData : Form
    {
        /// <summary>
        /// Built in the constructor from the connection string and the company, branch and user
        /// ids, and used only by btnSalvar_Click.
        /// </summary>
        private ControllerCarga ctrlCarga;
        /// <summary>
        /// Holds the rows sent to ImportValues. It is a separate list from the grid's data source,
        /// so every row removed from the grid has to be removed here as well.
        /// </summary>
        private ArrayList arr = new ArrayList();

        /// <summary>
        /// Row index of the last clicked cell, or -1 until a cell is clicked. UserDeletedRow finds
        /// the entry of arr to remove by the deleted row's bound item instead.
        /// </summary>
        private int indexRow = -1;

        /// <summary>
        /// InitializeComponent must run first so radGridView1 exists before BindGrid sets its
        /// source. arr is filled after binding, with the same elements the grid shows.
        /// </summary>
        public frmData(ArrayList dtArquivo, string sConn, int _empresa, int _filial, int _usuario)
        {
            InitializeComponent();

            BindGrid(dtArquivo);
            ctrlCarga = new ControllerCarga(sConn, _empresa, _filial, _usuario);
            arr.AddRange(dtArquivo);
        }

        private void BindGrid(ArrayList dtArquivo)
        {
            // ToArray().ToList() gives the grid its own List<object>, separate from both dtArquivo
            // and arr.
            radGridView1.DataSource = dtArquivo.ToArray().ToList();

            // Column indexes are positions of the columns generated from the bound items. When any
            // columns exist, this block needs at least 25 of them, because index 24 is used.
            if (this.radGridView1.Columns.Count > 0)
            {
                radGridView1.Columns[4].HeaderText = "Serial";
                radGridView1.Columns[5].HeaderText = "Suporte";
                radGridView1.Columns[7].HeaderText = "Contrato";
                radGridView1.Columns[13].HeaderText = "Leit.Ant.";
                radGridView1.Columns[14].HeaderText = "Leit.Atual";
                radGridView1.Columns[15].HeaderText = "Contador";
                // Columns 13-15 and 16-18 share the same header texts. The Colorido and Preto
                // groups built below are what tells them apart.
                radGridView1.Columns[16].HeaderText = "Leit.Ant.";
                radGridView1.Columns[17].HeaderText = "Leit.Atual";
                radGridView1.Columns[18].HeaderText = "Contador";
                radGridView1.Columns[22].HeaderText = "Setor";
                radGridView1.Columns[24].HeaderText = "Empresa";

                radGridView1.Columns[7].Width = 65;
                radGridView1.Columns[5].Width = 65;
                radGridView1.Columns[4].Width = 100;
                radGridView1.Columns[13].Width = 65;
                radGridView1.Columns[14].Width = 65;
                radGridView1.Columns[15].Width = 65;
                radGridView1.Columns[16].Width = 65;
                radGridView1.Columns[17].Width = 65;
                radGridView1.Columns[18].Width = 65;
                radGridView1.Columns[24].Width = 150;

                radGridView1.Columns[4].ReadOnly = true;
                radGridView1.Columns[5].ReadOnly = true;
                radGridView1.Columns[7].ReadOnly = true;
                radGridView1.Columns[24].ReadOnly = true;
            }

            // An empty list yields no columns, so no view definition is built and the grid keeps
            // its default layout.
            if (this.radGridView1.Columns.Count == 0)
                return;
            ColumnGroupsViewDefinition definition = new ColumnGroupsViewDefinition();

            // Seven groups are laid out left to right: Empresa, Contrato, Suporte, Serial, the
            // three Colorido counters, the three Preto counters, then Setor.
            definition.ColumnGroups.Add(new GridViewColumnGroup("0"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("1"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("2"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("3"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("Colorido"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("Preto"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("6"));

            definition.ColumnGroups[0].Rows.Add(new GridViewColumnGroupRow());
            // Each single-column group hides its group header, so only the column's own header
            // shows. The Colorido and Preto groups keep a header above their three columns.
            definition.ColumnGroups[0].ShowHeader = false;
            definition.ColumnGroups[0].Rows[0].Columns.Add(this.radGridView1.Columns[24]);
            definition.ColumnGroups[1].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[1].ShowHeader = false;
            definition.ColumnGroups[1].Rows[0].Columns.Add(this.radGridView1.Columns[7]);
            definition.ColumnGroups[2].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[2].ShowHeader = false;
            definition.ColumnGroups[2].Rows[0].Columns.Add(this.radGridView1.Columns[5]);
            definition.ColumnGroups[3].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[3].ShowHeader = false;
            definition.ColumnGroups[3].Rows[0].Columns.Add(this.radGridView1.Columns[4]);
            definition.ColumnGroups[4].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[4].Rows[0].Columns.Add(this.radGridView1.Columns[13]);
            definition.ColumnGroups[4].Rows[0].Columns.Add(this.radGridView1.Columns[14]);
            definition.ColumnGroups[4].Rows[0].Columns.Add(this.radGridView1.Columns[15]);
            definition.ColumnGroups[5].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[5].Rows[0].Columns.Add(this.radGridView1.Columns[16]);
            definition.ColumnGroups[5].Rows[0].Columns.Add(this.radGridView1.Columns[17]);
            definition.ColumnGroups[5].Rows[0].Columns.Add(this.radGridView1.Columns[18]);
            definition.ColumnGroups[6].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[6].ShowHeader = false;
            definition.ColumnGroups[6].Rows[0].Columns.Add(this.radGridView1.Columns[22]);

            this.radGridView1.ViewDefinition = definition;
        }

        /// <summary>
        /// Builds the same seven-group layout as BindGrid, but over columns 0 to 10 in order. It
        /// therefore needs at least 11 columns and places the counter columns at 4-6 and 7-9.
        /// </summary>
        private void StructForGrid()
        {
            ColumnGroupsViewDefinition definition = new ColumnGroupsViewDefinition();

            definition.ColumnGroups.Add(new GridViewColumnGroup("0"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("1"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("2"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("3"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("Colorido"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("Preto"));
            definition.ColumnGroups.Add(new GridViewColumnGroup("6"));

            definition.ColumnGroups[0].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[0].ShowHeader = false;
            definition.ColumnGroups[0].Rows[0].Columns.Add(this.radGridView1.Columns[0]);
            definition.ColumnGroups[1].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[1].ShowHeader = false;
            definition.ColumnGroups[1].Rows[0].Columns.Add(this.radGridView1.Columns[1]);
            definition.ColumnGroups[2].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[2].ShowHeader = false;
            definition.ColumnGroups[2].Rows[0].Columns.Add(this.radGridView1.Columns[2]);
            definition.ColumnGroups[3].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[3].ShowHeader = false;
            definition.ColumnGroups[3].Rows[0].Columns.Add(this.radGridView1.Columns[3]);
            definition.ColumnGroups[4].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[4].Rows[0].Columns.Add(this.radGridView1.Columns[4]);
            definition.ColumnGroups[4].Rows[0].Columns.Add(this.radGridView1.Columns[5]);
            definition.ColumnGroups[4].Rows[0].Columns.Add(this.radGridView1.Columns[6]);
            definition.ColumnGroups[5].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[5].Rows[0].Columns.Add(this.radGridView1.Columns[7]);
            definition.ColumnGroups[5].Rows[0].Columns.Add(this.radGridView1.Columns[8]);
            definition.ColumnGroups[5].Rows[0].Columns.Add(this.radGridView1.Columns[9]);
            definition.ColumnGroups[6].Rows.Add(new GridViewColumnGroupRow());
            definition.ColumnGroups[6].ShowHeader = false;
            definition.ColumnGroups[6].Rows[0].Columns.Add(this.radGridView1.Columns[10]);


            this.radGridView1.ViewDefinition = definition;
        }

        /// <summary>
        /// Ends the whole application, not just this form.
        /// </summary>
        private void btnSair_Click(object sender, EventArgs e)
        {
            this.DestroyHandle();
            this.Dispose();
            this.Close();
            Application.Exit();
        }

        /// <summary>
        /// ImportValues receives arr, which reflects rows the user deleted in the grid, not the
        /// grid's own list.
        /// </summary>
        private void btnSalvar_Click(object sender, EventArgs e)
        {
            //Função para salvar os valores da carga no banco...
            int errNum = ctrlCarga.ImportValues(arr);

            // A result of zero shows the success message. Close then raises frmData_FormClosing,
            // which exits the application.
            if (errNum == 0)
            {
                MessageBox.Show("Todos os arquivos foram importados com sucesso!", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Information);
                this.Close();
            }
            else {
                // Any nonzero result keeps the form open. Above 1, the first errNum - 1 entries
                // are dropped from arr and from the grid together, so both lose the same number of
                // leading rows. For example, errNum 3 runs the loop twice and removes the first
                // two rows. An errNum of 1 or a negative value removes nothing.
                if (errNum > 1) {
                    for (int i = 0; i < errNum - 1; i++)
                    {
                        arr.RemoveAt(0);
                        this.radGridView1.Rows.RemoveAt(0);
                    }
                }
                
                this.radGridView1.Update();
            }
        }

        private void frmData_Load(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Runs on every close of this form, including the this.Close() after a successful save,
        /// and in each case ends the application.
        /// </summary>
        private void frmData_FormClosing(object sender, FormClosingEventArgs e)
        {
            this.DestroyHandle();
            this.Dispose();
            this.Close();
            Application.Exit();
        }

        private void radGridView1_UserDeletedRow(object sender, GridViewRowEventArgs e)
        {
            // ArrayList.Remove deletes only the first equal entry and does nothing when no entry
            // matches.
            try
            {
                // The deleted row is removed from arr by its bound item, so sorting, filtering
                // or keyboard navigation do not affect which entry is removed.
                arr.Remove(e.Row.DataBoundItem);
            }
            catch
            {
            }
        }

        private void radGridView1_CellClick(object sender, GridViewCellEventArgs e)
        {
            indexRow = e.RowIndex;
        }

    }
}
