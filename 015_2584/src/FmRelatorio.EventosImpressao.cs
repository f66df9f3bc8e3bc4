/*
 * Code behind the report form's grid interaction, printing and filter reloading. Mouse movement
 * over the margin grid records the hovered row in HotTrackRow, whose setter repaints the old and
 * new rows so that the row style handler can colour only the current one. The print button picks
 * the grid of the selected tab and hands it to ShowGridPreview, which wraps it in a landscape A4
 * printable link with its own header and footer. Changing the group lookup rebuilds the Oracle
 * connection, reloads the filter queries with company, user and group parameters, and then
 * restores the chosen group.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.XtraGrid;
using DevExpress.XtraEditors;
using System.Drawing.Printing;
using DevExpress.XtraPrinting;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.DataAccess;
using DevExpress.DataAccess.ConnectionParameters;
using DevExpress.DataAccess.Sql;
using DevExpress.XtraReports.Parameters;

namespace _2584
{
    public partial class FmRelatorio : Form
    {
        #region Properties
        /// <summary>
        /// Row handle under the mouse, with int.MinValue meaning no row. Assigning an equal value
        /// does nothing, so repeated mouse moves within one row cause no repaint.
        /// </summary>
        private int HotTrackRow
        {
            get
            {
                return hotTrackRow;
            }


            set
            {
                if (hotTrackRow != value)
                {
                    int oldVal = hotTrackRow;

                    hotTrackRow = value;

                    // Both rows are repainted: for example, moving from row 3 to row 5 redraws row
                    // 3 in its normal colour and row 5 in the hover colour.
                    GvMargemContrib.RefreshRow(oldVal);
                    GvMargemContrib.RefreshRow(hotTrackRow);
                }
            }
        }

        #endregion
        #region GvMargemContrib_MouseMove
        /// <summary>
        /// Event MouseMove do Grid através do DevExpress, para acionar a funcionalidade de cor do Grid em Foco ao passar pela linha selecionada
        /// </summary>
        private void GvMargemContrib_MouseMove(object sender, MouseEventArgs e)
        {
            GridView view = sender as GridView;
            // Converts the mouse position into grid hit information, which reports whether the
            // point lies on a data cell and which row handle it belongs to.
            GridHitInfo hi = view.CalcHitInfo(new Point(e.X, e.Y));



            if (hi.InRowCell)
            {
                HotTrackRow = hi.RowHandle;
            }
            else
            {
                // Headers, footers, empty space and the area outside the grid all clear the hover,
                // because int.MinValue matches no row handle.
                HotTrackRow = int.MinValue;
            }

        }


        #endregion



        #region GvMargemContrib_RowCellStyle
        /// <summary>
        /// Event RowCellStyle do Grid através do DevExpress, para acionar a funcionalidade de cor do Grid em Foco ao passar pela linha selecionada
        /// </summary>
        private void GvMargemContrib_RowCellStyle(object sender, RowCellStyleEventArgs e)
        {
            // Runs for each cell as it is drawn, so every cell of the hovered row gets the blue
            // back colour and all other rows keep their normal appearance.
            if (e.RowHandle == HotTrackRow)
            {
                e.Appearance.BackColor = Color.CornflowerBlue;
            }

        }







        #endregion


        #region GvMargemContrib_CustomDrawFooterCell
        private void GvMargemContrib_CustomDrawFooterCell(object sender, FooterCellCustomDrawEventArgs e)
        {
        }
        #endregion

        #region simpleButton1_Click
        /// <summary>
        /// Realiza a função de redirecionamento para o método ShowGridPreview para preparar o grid preview.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void simpleButton1_Click(object sender, EventArgs e)
        {
            // The selected page index is compared with each page's TabIndex in turn. The first
            // match decides which grid is previewed, and if none matches, no preview opens.
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                ShowGridPreview(GvMargemContrib);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                ShowGridPreview(gvRelatorio2);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                ShowGridPreview(gvRelatorio3);
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
            {
                ShowGridPreview(gvRelatorio4);
            }
        }
        #endregion

        #region ShowGridPreview 
        /// <summary>
        /// Realiza os preparos para exibição do relatório utilizando o preview do devExpress
        /// </summary>
        /// <param name="gridView"></param>
        private void ShowGridPreview(GridView gridView)
        {


            // Check whether the GridControl can be previewed.
            if (!gridView.GridControl.IsPrintingAvailable)
            {
                // Shows the message and returns before any printing system or link is created.
                MessageBox.Show("A Biblioteca (Dll) 'DevExpress.XtraPrinting' não foi encontrada", "Error");
                return;
            }

            // Clears the grid's own RTF header and footer text before the link's header and footer
            // are set below.
            gridView.OptionsPrint.RtfPageHeader = String.Empty;
            gridView.OptionsPrint.RtfPageFooter = String.Empty;


            // The bracketed texts are printing placeholders that are filled with the page number,
            // page count and print date when the document is built.
            var rodaPHE = "Pág. [Page # of Pages #]";
            var rodaPHD = string.Empty;
            var rodaPFE = "\u00A9 belvebex.example";
            var rodaPFD = string.Empty;

            var titulo = this.Text;

            var rodaDataHora = "Data: [Date Printed]";

            // Create a link that can be previewed from the Print menu.
            PrintableComponentLink link = new PrintableComponentLink(new PrintingSystem());
            link.PaperKind = PaperKind.A4;
            link.Landscape = true;
            // Margins are given in hundredths of an inch, so each side gets half an inch.
            link.Margins = new Margins(50, 50, 50, 50);
            link.Component = gridView.GridControl;

            // The link's header and footer object is taken from the link itself, so the content
            // added below applies to every printed page.
            var pageHeaderFooter = link.PageHeaderFooter as PageHeaderFooter;

            pageHeaderFooter.Header.Font = new Font("Tahoma", 8);
            // The three strings fill the left, centre and right parts of the header: empty on the
            // left, the form caption in the centre and the print date on the right.
            pageHeaderFooter.Header.Content.AddRange(new string[] { rodaPHD, titulo, rodaDataHora });
            pageHeaderFooter.Header.LineAlignment = BrickAlignment.Near;

            pageHeaderFooter.Footer.Font = new Font("Tahoma", 8);
            // Footer parts are, in the same order, the page counter on the left, the fixed notice
            // in the centre and an empty right part.
            pageHeaderFooter.Footer.Content.AddRange(new string[] { rodaPHE, rodaPFE, rodaPFD });
            pageHeaderFooter.Footer.LineAlignment = BrickAlignment.Near;

            // Opens the preview styled like the grid control, and the grid is rendered only at
            // this point.
            link.ShowRibbonPreview(gridView.GridControl.LookAndFeel);
        }

        #endregion



        #region CbNota_EditValueChanged

        private void CbNota_EditValueChanged(object sender, EventArgs e)
        {

        }

        #endregion

        #region gridView1_Click

        private void GdMargemContrib_Click(object sender, EventArgs e)
        {

        }
        #endregion

        #region Dispose
        /// <summary>
        /// Correção e limpeza com o garbage collector do. NET adiantando o processo de dispose.
        /// </summary>
        /// <param name="disposing"></param>
        protected override void Dispose(bool disposing)
        {
            // Disposes the designer's component container only during an explicit dispose, then
            // lets the base form release the rest.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

        #region lookUpEdit1_EditValueChanged
        /// <summary>
        /// Faz a recarga dos dados quando do fatro do subgrupo de produto
        /// </summary>
        private void lookUpEdit1_EditValueChanged(object sender, EventArgs e)
        {
            // Convert.ToString turns a null EditValue into an empty string, so clearing the lookup
            // skips the reload entirely.
            var grupoSelecionado = Convert.ToString(CbGrupo.EditValue);
            if(grupoSelecionado.Length>0)
            { 
                string _banco = Classe.ConexaoString();

                CustomStringConnectionParameters connServ;
                // Builds the custom connection string with the Oracle provider prefix followed by
                // the string from Classe.ConexaoString.
                var connectionString = "XpoProvider=Oracle;" + _banco;
                connServ = new CustomStringConnectionParameters() { ConnectionString = connectionString };

                // One connection object is shared by both data sources, so the filter and grid
                // queries use the same database.
                DsFiltro.ConnectionParameters = connServ;
                DsGrid.ConnectionParameters = connServ;

                // Every filter query is scoped to _empresa. QryFilial also receives _usuario, and
                // QrySubGrupo receives the selected group.
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((IEnumerable<IParameter>)((CustomSqlQuery)DsFiltro.Queries["QryProduto"]).Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((IEnumerable<IParameter>)((CustomSqlQuery)DsFiltro.Queries["QryFamilia"]).Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((IEnumerable<IParameter>)((CustomSqlQuery)DsFiltro.Queries["QryFilial"]).Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((IEnumerable<IParameter>)((CustomSqlQuery)DsFiltro.Queries["QryFilial"]).Parameters, "P_USUARIO").Value = _usuario;

                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((IEnumerable<IParameter>)((CustomSqlQuery)DsFiltro.Queries["QryGrupo"]).Parameters, "P_EMPRESA").Value = _empresa;

                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((IEnumerable<IParameter>)((CustomSqlQuery)DsFiltro.Queries["QrySubGrupo"]).Parameters, "P_EMPRESA").Value = _empresa;

                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((IEnumerable<IParameter>)((CustomSqlQuery)DsFiltro.Queries["QrySubGrupo"]).Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);

                // Fill runs only after all parameters are set, so every query reloads with the
                // current company, user and group values.
                DsFiltro.Fill();
            }

            // Writes back the value read at the start, after the filter data has been refilled.
            // When the group is empty, it simply assigns the same empty value again.
            CbGrupo.EditValue = grupoSelecionado;
        }
        #endregion

        #region CbSubGrupo_EditValueChanged
        private void CbSubGrupo_EditValueChanged(object sender, EventArgs e)
        {

        }
        #endregion

        private void qryRelatorioBindingSource_CurrentChanged(object sender, EventArgs e)
        {

        }

        private void chartControl1_Click(object sender, EventArgs e)
        {

        }

        private void chartControl2_Click(object sender, EventArgs e)
        {

        }

        private void chartControl2_Click_1(object sender, EventArgs e)
        {

        }

        private void gridControl1_Click(object sender, EventArgs e)
        {

        }

        private void labelControl9_Click(object sender, EventArgs e)
        {

        }
    }
}
