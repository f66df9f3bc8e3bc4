/*
 * Code-behind for the report form: it previews a grid for printing and refills the filter lists
 * when a group is chosen. ShowGridPreview wraps a GridView's control in a print link with fixed
 * paper, margins, header and footer, then opens a ribbon preview. The group handler points both
 * data sources at one Oracle connection, copies the company, user and group into the filter
 * queries, and fills only DsFiltro. Dispose releases the designer's component container.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using ClasseBelvebex;
using System.Drawing.Design;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.XtraPrintingLinks;
using DevExpress.XtraPrinting;
using System.Drawing.Printing;

namespace _2407
{
    public partial class FmRelatorio : Form
    {
        private void ShowGridPreview(GridView gridView)
        {
            // Without the printing library there is nothing to preview, so the method warns and
            // returns before building any print objects.
            if (!gridView.GridControl.IsPrintingAvailable)
            {
                MessageBox.Show("A Biblioteca (Dll) 'DevExpress.XtraPrinting' não foi encontrada", "Error");
                return;
            }

            // Clearing the grid's own RTF header and footer avoids printing them on top of the
            // link's PageHeaderFooter set below.
            gridView.OptionsPrint.RtfPageHeader = string.Empty;
            gridView.OptionsPrint.RtfPageFooter = string.Empty;

                // The bracketed tokens are print placeholders that the printing system fills in
                // for each page when the document is built.
                string strFooterRight = "Pág. [Page # of Pages #]" + "";
                string strFooterCenter = "";
                string strFooterLeft = "© belvebex.example";
                string strHeaderCenter = "";
                string strHeaderLeft = this.Text;
                string strHeaderLogo = "Data: [Date Printed]";


                PrintableComponentLink printableLink = new PrintableComponentLink(new PrintingSystem());
                printableLink.PaperKind = PaperKind.A4;
                printableLink.Landscape = true;

                // Margins are in hundredths of an inch, so 50 gives half an inch on every side of
                // the landscape A4 page.
                printableLink.Margins = new System.Drawing.Printing.Margins(50, 50, 50, 50);
                printableLink.Component = gridView.GridControl;
                PageHeaderFooter phf = printableLink.PageHeaderFooter as PageHeaderFooter;
                phf.Header.Font = new System.Drawing.Font("Tahoma", (float)8.0);
                // Each entry's position in the array, not its variable name, decides which header
                // column it fills. The form caption is second here.
                phf.Header.Content.AddRange(new string[] { strHeaderCenter, strHeaderLeft, strHeaderLogo });
                phf.Header.LineAlignment = BrickAlignment.Near;
                phf.Footer.Font = new System.Drawing.Font("Tahoma", (float)8.0);
                // Same positional rule as the header: the page counter is the first entry, and the
                // two-entry text is the third.
                phf.Footer.Content.AddRange(new string[] { strFooterRight, strFooterCenter, strFooterLeft });
                phf.Footer.LineAlignment = BrickAlignment.Near;
                printableLink.ShowRibbonPreview(gridView.GridControl.LookAndFeel);
        }

        /// <summary>
        /// The empty handlers below are attached but do nothing when their events fire.
        /// </summary>
        private void CbNota_EditValueChanged(object sender, EventArgs e)
        {

        }

 private void GdMargemContrib_Click(object sender, EventArgs e)
        {

        }

        private void gridControl1_Click(object sender, EventArgs e)
        {

        }

        private void labelControl9_Click(object sender, EventArgs e)
        {

        }

        private void lookUpEdit1_EditValueChanged(object sender, EventArgs e)
        {
            // Convert.ToString turns a null EditValue into an empty string, so an empty selection
            // skips the reload.
            var un = Convert.ToString(CbGrupo.EditValue);

            if (un.Length > 0)
            {
                // One parameters object is shared by both data sources so they connect to the same
                // Oracle database.
                var ConnParameters = new DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters { ConnectionString = "XpoProvider=Oracle;" + Classe.ConexaoString() };

                DsFiltro.ConnectionParameters = ConnParameters;
                DsGrid.ConnectionParameters = ConnParameters;

                // Each query and parameter is looked up by name. A missing name makes the cast or
                // lookup return null and this assignment throw.
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((DsFiltro.Queries["QryProduto"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((DsFiltro.Queries["QryTecnico"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((DsFiltro.Queries["QryFamilia"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((DsFiltro.Queries["QryFilial"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((DsFiltro.Queries["QryFilial"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_USUARIO").Value = _usuario;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((DsFiltro.Queries["QryGrupo"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;

                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((DsFiltro.Queries["QrySubGrupo"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_EMPRESA").Value = _empresa;
                // The subgroup list is restricted to the selected group, read again from the
                // editor.
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName((DsFiltro.Queries["QrySubGrupo"] as DevExpress.DataAccess.Sql.CustomSqlQuery).Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);

                // Only the filter source is refilled. DsGrid receives the connection but is not
                // filled here.
                DsFiltro.Fill();
            }

            // Writes the captured text back, so a null selection is stored as an empty string.
            CbGrupo.EditValue = un;
        }

        private void CbSubGrupo_EditValueChanged(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            // components is released only on an explicit dispose; finalizer calls skip managed
            // objects.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
