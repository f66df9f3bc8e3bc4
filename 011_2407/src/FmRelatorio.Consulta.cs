/*
 * Runs the report queries of this form, then styles and previews their grids. The query button
 * reads the filter controls into the parameters of one of four custom SQL queries in DsGrid,
 * chosen by the selected tab. Then, only if both date boxes hold text, it adds the date range and
 * fills DsGrid behind a wait form. Mouse movement over a grid records the row under the pointer in
 * HotTrackRow, whose setter repaints the old and new rows of GvMargemContrib so the row style
 * handler can paint the current one in a highlight color. The preview button passes the grid view
 * that belongs to the selected tab to ShowGridPreview.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using System.Data.SqlClient;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraReports;
using DevExpress.XtraGrid.Views.BandedGrid;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Layout;
using DevExpress.XtraPrinting;
using DevExpress.XtraGrid.GroupSummaryEditor;
using DevExpress.XtraPrintingLinks;


using DevExpress.XtraGrid.Views.Base;


namespace _2407
{
    public partial class FmRelatorio : Form
    {
        /// <summary>
        /// Works in two passes over the same query: the first chain of branches writes every filter
        /// parameter, and the second writes the date range and runs the fill. The selected tab page
        /// index is compared with each tab's TabIndex, and the first match picks the query. When
        /// none matches, no parameter is written in either pass, yet the fill still runs once both
        /// dates are present.
        /// </summary>
        private void BtConsulta_Click(object sender, EventArgs e)
        {
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                // This holds only if DsGrid has a query with this name that is a CustomSqlQuery,
                // since the cast throws InvalidCastException for any other kind. Each parameter
                // below is then looked up by its name through ParameterHelper.GetByName.
                DevExpress.DataAccess.Sql.SqlQuery query = (((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]));
                // _empresa is passed as is, while the combo values go through Convert. An empty
                // combo with a null EditValue becomes 0 for the decimal parameters and an empty
                // string for the text ones. A value that can't be read as a number throws here,
                // outside the try block further down.
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_TECNICO").Value = Convert.ToDecimal(CbTecnico.EditValue);
                // The OS and note boxes pass their raw EditValue, so whatever type or null they
                // hold goes straight into the parameter.
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_OS").Value = TxtOS.EditValue;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_NOTA").Value = TxtNF.EditValue;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_TIPO_OS").Value = Convert.ToString(CbTipoOS.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_SUB_GRUPO").Value = Convert.ToString(CbSubGrupo.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_FAMILIA").Value = Convert.ToString(CbFamilia.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_NOME_SERVICO").Value = TxtServico.EditValue;

            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
            {
                // Same filter set as the first branch, written in a slightly different order; the
                // order has no effect because each parameter is found by name.
                DevExpress.DataAccess.Sql.SqlQuery query = (((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorioAgrupado"]));
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_NOTA").Value = TxtNF.EditValue;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_TECNICO").Value = Convert.ToDecimal(CbTecnico.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_OS").Value = TxtOS.EditValue;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_TIPO_OS").Value = Convert.ToString(CbTipoOS.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_SUB_GRUPO").Value = Convert.ToString(CbSubGrupo.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_FAMILIA").Value = Convert.ToString(CbFamilia.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_NOME_SERVICO").Value = TxtServico.EditValue;
            }

            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
            {
                DevExpress.DataAccess.Sql.SqlQuery query = (((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorioTecnico"]));
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_NOTA").Value = TxtNF.EditValue;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_TECNICO").Value = Convert.ToDecimal(CbTecnico.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_OS").Value = TxtOS.EditValue;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_TIPO_OS").Value = Convert.ToString(CbTipoOS.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_SUB_GRUPO").Value = Convert.ToString(CbSubGrupo.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_FAMILIA").Value = Convert.ToString(CbFamilia.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_NOME_SERVICO").Value = TxtServico.EditValue;
            }
            else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
            {
                // This branch sets no P_NOTA, so QryRelatorioServico gets no note-number value
                // from this handler.
                DevExpress.DataAccess.Sql.SqlQuery query = (((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorioServico"]));
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_EMPRESA").Value = _empresa;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_FILIAL_ESC").Value = Convert.ToDecimal(CbFilial.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_CLIENTE").Value = Convert.ToDecimal(CbCliente.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_PRODUTO").Value = Convert.ToString(CbProduto.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_TECNICO").Value = Convert.ToDecimal(CbTecnico.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_OS").Value = TxtOS.EditValue;
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_TIPO_OS").Value = Convert.ToString(CbTipoOS.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_GRUPO").Value = Convert.ToString(CbGrupo.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_SUB_GRUPO").Value = Convert.ToString(CbSubGrupo.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_FAMILIA").Value = Convert.ToString(CbFamilia.EditValue);
                DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_NOME_SERVICO").Value = TxtServico.EditValue;
             }


            // The fill runs only when both date boxes have text. When either is blank the fill
            // is skipped, and the grid then keeps the rows it already had.
            if ((EdDataIni.Text != "") && (EdDataFim.Text != ""))
            {
                // The filter parameters were already written above even when a date turns out
                // blank, so they stay on the query and are used by the next fill that does run.
                // The dates are read from the editors' DateTime only after the text check has
                // passed.
                if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
                {
                    DevExpress.DataAccess.Sql.SqlQuery query = (((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorio"]));
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;
                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
                {
                    DevExpress.DataAccess.Sql.SqlQuery query = (((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorioAgrupado"]));
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;


                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
                {
                    DevExpress.DataAccess.Sql.SqlQuery query = (((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorioTecnico"]));
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;


                }
                else if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
                {
                    DevExpress.DataAccess.Sql.SqlQuery query = (((DevExpress.DataAccess.Sql.CustomSqlQuery)DsGrid.Queries["QryRelatorioServico"]));
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_DATA_INI").Value = EdDataIni.DateTime;
                    DevExpress.XtraReports.Parameters.ParameterHelper.GetByName(query.Parameters, "P_DATA_FIM").Value = EdDataFim.DateTime;


                }

                try
                {
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm("Aguarde", "Carregando dados...");
                    DsGrid.Fill();
                }
                catch (Exception erro)
                {
                    // Any exception from showing the wait form or from the fill is shown as its
                    // bare message while the wait form is still open, and the handler then carries
                    // on.
                    MessageBox.Show(erro.Message);
                }
                // Placed after the try/catch, so the wait form is closed whether the fill
                // succeeded or failed.
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm();
            }
            else
            {
                // Reached when either date box is empty; no date is written and nothing is filled.
                MessageBox.Show("Favor informar as datas!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        /// <summary>
        /// Row handle of the grid row under the mouse, or int.MinValue when the pointer is not over
        /// a row cell; the getter and setter work on the hotTrackRow field.
        /// </summary>
        private int HotTrackRow
        {
            get
            {
                return hotTrackRow;
            }
            set
            {
                // Refreshing only on a change keeps repeated MouseMove events inside one row from
                // repainting anything. Both rows are refreshed so the style handler drops the
                // highlight from one and adds it to the other: moving from row 3 to row 4 stores
                // 4, then refreshes row 3 and row 4.
                if (hotTrackRow != value)
                {
                    // The old handle is kept before the field is overwritten because the first
                    // refresh needs it.
                    int prev = hotTrackRow;
                    hotTrackRow = value;
                    (GvMargemContrib as ColumnView).RefreshRow(prev);
                    (GvMargemContrib as ColumnView).RefreshRow(hotTrackRow);
                }
            }
        }

        private void GvMargemContrib_MouseMove(object sender, MouseEventArgs e)
        {
            // The sender is cast with as, so the handler expects to be attached to a GridView; the
            // hit test uses the mouse position from the event.
            GridView grid = sender as GridView;
            GridHitInfo hi = grid.CalcHitInfo(new Point(e.X, e.Y));
            if (hi.InRowCell)
            {
                this.HotTrackRow = hi.RowHandle;
            }
            else
            {
                // Anywhere outside a row cell, such as headers, footer or empty area, the value
                // drops to int.MinValue, so the row that was highlighted is refreshed and loses
                // its color.
                this.HotTrackRow = int.MinValue;
            }
        }

        /// <summary>
        /// Every cell of the row whose handle equals HotTrackRow gets a CornflowerBlue back color,
        /// and the other rows keep the appearance the grid gives them.
        /// </summary>
        private void GvMargemContrib_RowCellStyle(object sender, RowCellStyleEventArgs e)
        {
            if (e.RowHandle == HotTrackRow)
            {
                e.Appearance.BackColor = System.Drawing.Color.CornflowerBlue;
            }
        }

        private void GvMargemContrib_CustomDrawFooterCell(object sender, FooterCellCustomDrawEventArgs e)
        {

        }

        /// <summary>
        /// Uses the same tab checks as BtConsulta_Click and hands the matching grid view to
        /// ShowGridPreview; if no tab matches, nothing is previewed.
        /// </summary>
        private void simpleButton1_Click(object sender, EventArgs e)
        {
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
    }
}
