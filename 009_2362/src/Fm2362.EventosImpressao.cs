/*
 * Handles two things for this form: hot-track highlighting of rows in the GvMargemContrib grid,
 * and a print preview of whichever report tab is selected. The hotTrackRow field is shared by the
 * MouseMove, RowCellStyle and HotTrackRow members. MouseMove decides the row under the pointer,
 * the HotTrackRow setter repaints the affected rows, and RowCellStyle colours the hot row during
 * that repaint. The print button chooses a grid by tab and passes it to ShowGridPreview, which
 * builds an A4 landscape preview with a page header and footer.
 */
#region

using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.XtraPrinting;
using ClasseBelvebex;

#endregion

namespace _2362
{
    public partial class Fm2362 : Form
    {
        /// <summary>
        /// Handle of the row under the mouse in GvMargemContrib, read by RowCellStyle to pick the
        /// highlighted row.
        /// </summary>
        private int HotTrackRow
        {
            get { return hotTrackRow; }
            set
            {
                // An unchanged value skips the repaint, so mouse moves within the same row redraw
                // nothing.
                if (hotTrackRow != value)
                {
                    // The old handle is kept so both rows can be refreshed: moving from row 3 to
                    // row 5 repaints row 3 without the colour and row 5 with it.
                    int row = hotTrackRow;
                    hotTrackRow = value;
                    GvMargemContrib.RefreshRow(row);
                    GvMargemContrib.RefreshRow(hotTrackRow);
                }
            }
        }

        private void GvMargemContrib_MouseMove(object sender, MouseEventArgs e)
        {
            var view = sender as GridView;
            GridHitInfo hitInfo = view.CalcHitInfo(new Point(e.X, e.Y));
            // Only a pointer over a row cell makes a row hot. Headers, footers and empty space set
            // Int32.MinValue, which clears the highlight.
            if (hitInfo.InRowCell)
                HotTrackRow = hitInfo.RowHandle;
            else
                HotTrackRow = Int32.MinValue;
        }

        private void GvMargemContrib_RowCellStyle(object sender, RowCellStyleEventArgs e)
        {
            // Called for each cell being drawn, so every cell of the hot row gets the background.
            if (e.RowHandle == HotTrackRow)
            {
                e.Appearance.BackColor = Color.CornflowerBlue;
            }
        }

        private void GvMargemContrib_CustomDrawFooterCell(object sender, FooterCellCustomDrawEventArgs e)
        {
        }

        private void qryClienteBindingSource_CurrentChanged(object sender, EventArgs e)
        {
        }

        private void gridControl2_Click(object sender, EventArgs e)
        {
        }

        private void labelControl10_Click(object sender, EventArgs e)
        {
        }

        private void simpleButton1_Click(object sender, EventArgs e)
        {
            // Each report tab's TabIndex is compared in turn with the selected page index, and the
            // first match chooses the grid to preview. If nothing matches, nothing is shown.
            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio.TabIndex)
            {
                ShowGridPreview(GvMargemContrib);
            }
            else
            {
                if (tcRelatorio.SelectedTabPageIndex == tbRelatorio2.TabIndex)
                {
                    ShowGridPreview(gridView2);
                }
                else
                {
                    if (tcRelatorio.SelectedTabPageIndex == tbRelatorio3.TabIndex)
                    {
                        ShowGridPreview(gridView4);
                    }
                    else
                    {
                        if (tcRelatorio.SelectedTabPageIndex == tbRelatorio4.TabIndex)
                        {
                            ShowGridPreview(gridView6);
                        }
                        else
                        {
                            if (tcRelatorio.SelectedTabPageIndex == tbRelatorio5.TabIndex)
                            {
                                ShowGridPreview(gridView8);
                            }
                            else
                            {
                                if (tcRelatorio.SelectedTabPageIndex == tbRelatorio6.TabIndex)
                                {
                                    ShowGridPreview(gridView10);
                                }
                                else
                                {
                                    if (tcRelatorio.SelectedTabPageIndex == tbRelatorio7.TabIndex)
                                    {
                                        ShowGridPreview(gridView12);
                                    }
                                    else
                                    {
                                        if (tcRelatorio.SelectedTabPageIndex == tbRelatorio8.TabIndex)
                                        {
                                            ShowGridPreview(gridView14);
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }

        }

        private void ShowGridPreview(GridView gridView)
        {
            // Without printing support, the user gets a message and no preview is built.
            if (!gridView.GridControl.IsPrintingAvailable)
            {
                MessageBox.Show(@"A Biblioteca (Dll) 'DevExpress.XtraPrinting' não foi encontrada", "Error");
                return;
            }
            // The grid's own RTF page header and footer are emptied before the link's header and
            // footer are set below.
            gridView.OptionsPrint.RtfPageHeader = string.Empty;
            gridView.OptionsPrint.RtfPageFooter = string.Empty;

            // Header and footer content are three strings each, placed left, centre and right. The
            // bracketed parts are XtraPrinting placeholders that are filled in per page at print
            // time.
            var lftfooter = @"Pág. [Page # of Pages #]";
            var centerfooter = string.Empty;
            var rigthfooter = @"© belvebex.com.br";

            var lfthead = string.Empty;
            // The centre of the header shows the form's caption.
            var centerhead = String.Format("{0}", Text);
            var rigthhead = String.Format("Data: [Date Printed]");

            PrintableComponentLink pcl = new PrintableComponentLink(new PrintingSystem());
            pcl.PaperKind = PaperKind.A4;
            pcl.Landscape = true;
            // Margins are in hundredths of an inch, so 50 gives half an inch on each side.
            pcl.Margins = new Margins(50, 50, 50, 50);
            // The link prints the whole GridControl that owns the view.
            pcl.Component = gridView.GridControl;

            var pageHeaderFooter = pcl.PageHeaderFooter as PageHeaderFooter;
            pageHeaderFooter.Header.Font = new Font("Tahoma", 8);
            pageHeaderFooter.Header.Content.AddRange(new[]
                {lfthead, centerhead, rigthhead});
            pageHeaderFooter.Header.LineAlignment = BrickAlignment.Near;

            pageHeaderFooter.Footer.Font = new Font("Tahoma", 8);
            pageHeaderFooter.Footer.Content.AddRange(new[]
                {lftfooter, centerfooter, rigthfooter});
            pageHeaderFooter.Footer.LineAlignment = BrickAlignment.Near;
            
            // Opens the ribbon preview window using the grid's look and feel.
            pcl.ShowRibbonPreview(gridView.GridControl.LookAndFeel);


        }

        private void GdMargemContrib_Click(object sender, EventArgs e)
        {

        }

        protected override void Dispose(bool disposing)
        {
            // Designer components are released only on an explicit dispose, not from the finaliser
            // path. The base dispose runs in both cases.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
