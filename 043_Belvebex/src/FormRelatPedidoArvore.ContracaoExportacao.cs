/*
 * Handles two toolbar actions on the order-tree report form: stepping the outline of the grid on
 * the selected tab back one level, and exporting the selected tab's grid to an Excel .xls file.
 * The collapse handler reads and lowers a per-tab level counter held in form fields, so its effect
 * depends on whatever level those fields already hold. Export shares the form's DialogoBox save
 * dialog, presetting its file name and filter on each use. It writes C1FlexGrid tabs with
 * SaveExcel and Telerik RadGridView tabs with ExportToExcelML. Only the Telerik branches open the
 * saved file afterwards.
 */
using System;
using System.Data.OleDb;
using System.Diagnostics;
using System.Drawing.Imaging;
using System.Windows.Forms;
using ClasseBelvebex;
using C1.Win.C1FlexGrid;
using Telerik.WinControls.Data;
using Telerik.WinControls.UI;
using Telerik.WinControls;
using C1.Win.C1TrueDBGrid;
using Telerik.WinControls.UI.Localization;
using Telerik.WinControls.Layouts;
using Microsoft.VisualBasic;
using GridViewSummaryItem = Telerik.WinControls.UI.GridViewSummaryItem;
using C1.Win.C1Schedule;
using System.Net.Mail;
using System.Net.Http;
using System.Net.Http.Headers;
using Newtonsoft.Json;

namespace Belvebex
{
    public partial class FormRelatPedidoArvore : Form
    {
        /// <summary>
        /// Collapses the outline of the grid on the selected tab by one level. Each tab has its own
        /// counter, so collapsing one tab leaves the others' levels alone. The counter is lowered
        /// first and then passed to Tree.Show, which collapses the grid's outline to that level.
        /// Most tabs also hide or show their extra columns depending on whether the new level is
        /// below 1. The tab checks are separate ifs rather than one else-if chain, so each selected
        /// tab found is processed.
        /// </summary>
        private void bt_contrair_Click(object sender, EventArgs e)
        {
            // The main orders tab only changes its tree level; unlike the tabs below it, it never
            // toggles column visibility.
            if (GuiaPedidos.IsSelected)
            {
                // The counter stops at zero, so pressing the button again at level 0 leaves it at
                // 0 and just re-applies Show(0).
                if (nivelContraido > 0)
                {
                    nivelContraido--;
                }

                // Tree.Show receives the already-lowered value, so the grid lands on the new
                // level, not the one it was on before the click.
                fg.Tree.Show(nivelContraido);
            }

            // The family analysis grid toggles columns 3 to 5 only, while the other summary tabs
            // below toggle columns 3 to 7.
            if (GuiaAnaliseFamilia.IsSelected)
            {
                if (nivelContraidoFamilia > 0)
                {
                    nivelContraidoFamilia--;
                }

                fgCurvaFamiliaProduto.Tree.Show(nivelContraidoFamilia);

                // For example, with nivelContraidoFamilia at 1, a click lowers it to 0, shows
                // level 0 and hides columns 3 to 5; a further click keeps it at 0 and the columns
                // stay hidden.
                if (nivelContraidoFamilia < 1)
                {
                    // At level 0 only the top nodes remain visible, and these three columns are
                    // hidden together with the deeper levels.
                    fgCurvaFamiliaProduto.Cols[3].Visible = false;
                    fgCurvaFamiliaProduto.Cols[4].Visible = false;
                    fgCurvaFamiliaProduto.Cols[5].Visible = false;
                }
                else
                {
                    // Any level of 1 or more makes the columns visible again, so the visibility
                    // always follows the current counter value.
                    fgCurvaFamiliaProduto.Cols[3].Visible = true;
                    fgCurvaFamiliaProduto.Cols[4].Visible = true;
                    fgCurvaFamiliaProduto.Cols[5].Visible = true;
                }
                }

            // The issue-date tab applies the same floor-at-zero step and then toggles its columns
            // 3 to 7 as one block.
            if (GuiaPedidosEmissao.IsSelected)
            {
                if (nivelContraidoEmissao > 0)
                {
                    nivelContraidoEmissao--;
                }

                fgEmissao.Tree.Show(nivelContraidoEmissao);

                // Trace: with nivelContraidoEmissao at 2, one click gives 1, Show(1), and columns
                // 3 to 7 stay visible; a second click gives 0, Show(0), and all five are hidden.
                if (nivelContraidoEmissao < 1)
                {
                    fgEmissao.Cols[3].Visible = false;
                    fgEmissao.Cols[4].Visible = false;
                    fgEmissao.Cols[5].Visible = false;
                    fgEmissao.Cols[6].Visible = false;
                    fgEmissao.Cols[7].Visible = false;
                }
                else
                {
                    fgEmissao.Cols[3].Visible = true;
                    fgEmissao.Cols[4].Visible = true;
                    fgEmissao.Cols[5].Visible = true;
                    fgEmissao.Cols[6].Visible = true;
                    fgEmissao.Cols[7].Visible = true;
                }
            }

            // The client tab repeats the issue-date pattern with its own counter,
            // nivelContraidoCliente, and columns 3 to 7 of fgCliente.
            if (GuiaPedidosCliente.IsSelected)
            {
                if (nivelContraidoCliente > 0)
                {
                    nivelContraidoCliente--;
                }

                fgCliente.Tree.Show(nivelContraidoCliente);

                if (nivelContraidoCliente < 1)
                {
                    fgCliente.Cols[3].Visible = false;
                    fgCliente.Cols[4].Visible = false;
                    fgCliente.Cols[5].Visible = false;
                    fgCliente.Cols[6].Visible = false;
                    fgCliente.Cols[7].Visible = false;
                }
                else
                {
                    fgCliente.Cols[3].Visible = true;
                    fgCliente.Cols[4].Visible = true;
                    fgCliente.Cols[5].Visible = true;
                    fgCliente.Cols[6].Visible = true;
                    fgCliente.Cols[7].Visible = true;
                }
            }

            // The status tab repeats the same pattern with nivelContraidoSituacao and fgSituacao.
            if (GuiaPedidosSituacao.IsSelected)
            {
                if (nivelContraidoSituacao > 0)
                {
                    nivelContraidoSituacao--;
                }

                fgSituacao.Tree.Show(nivelContraidoSituacao);

                if (nivelContraidoSituacao < 1)
                {
                    fgSituacao.Cols[3].Visible = false;
                    fgSituacao.Cols[4].Visible = false;
                    fgSituacao.Cols[5].Visible = false;
                    fgSituacao.Cols[6].Visible = false;
                    fgSituacao.Cols[7].Visible = false;
                }
                else
                {
                    fgSituacao.Cols[3].Visible = true;
                    fgSituacao.Cols[4].Visible = true;
                    fgSituacao.Cols[5].Visible = true;
                    fgSituacao.Cols[6].Visible = true;
                    fgSituacao.Cols[7].Visible = true;
                }
            }

            // The currency tab repeats the same pattern with nivelContraidoMoeda and fgMoeda.
            if (GuiaPedidosMoeda.IsSelected)
            {
                if (nivelContraidoMoeda > 0)
                {
                    nivelContraidoMoeda--;
                }

                fgMoeda.Tree.Show(nivelContraidoMoeda);

                if (nivelContraidoMoeda < 1)
                {
                    fgMoeda.Cols[3].Visible = false;
                    fgMoeda.Cols[4].Visible = false;
                    fgMoeda.Cols[5].Visible = false;
                    fgMoeda.Cols[6].Visible = false;
                    fgMoeda.Cols[7].Visible = false;
                }
                else
                {
                    fgMoeda.Cols[3].Visible = true;
                    fgMoeda.Cols[4].Visible = true;
                    fgMoeda.Cols[5].Visible = true;
                    fgMoeda.Cols[6].Visible = true;
                    fgMoeda.Cols[7].Visible = true;
                }
            }

            // The city tab repeats the same pattern with nivelContraidoCidade and fgCidade.
            if (GuiaPedidosCidade.IsSelected)
            {
                if (nivelContraidoCidade > 0)
                {
                    nivelContraidoCidade--;
                }

                fgCidade.Tree.Show(nivelContraidoCidade);

                if (nivelContraidoCidade < 1)
                {
                    fgCidade.Cols[3].Visible = false;
                    fgCidade.Cols[4].Visible = false;
                    fgCidade.Cols[5].Visible = false;
                    fgCidade.Cols[6].Visible = false;
                    fgCidade.Cols[7].Visible = false;
                }
                else
                {
                    fgCidade.Cols[3].Visible = true;
                    fgCidade.Cols[4].Visible = true;
                    fgCidade.Cols[5].Visible = true;
                    fgCidade.Cols[6].Visible = true;
                    fgCidade.Cols[7].Visible = true;
                }
            }

            // The state tab repeats the same pattern with nivelContraidoEstado and fgEstado.
            if (GuiaPedidosEstado.IsSelected)
            {
                if (nivelContraidoEstado > 0)
                {
                    nivelContraidoEstado--;
                }

                fgEstado.Tree.Show(nivelContraidoEstado);

                if (nivelContraidoEstado < 1)
                {
                    fgEstado.Cols[3].Visible = false;
                    fgEstado.Cols[4].Visible = false;
                    fgEstado.Cols[5].Visible = false;
                    fgEstado.Cols[6].Visible = false;
                    fgEstado.Cols[7].Visible = false;
                }
                else
                {
                    fgEstado.Cols[3].Visible = true;
                    fgEstado.Cols[4].Visible = true;
                    fgEstado.Cols[5].Visible = true;
                    fgEstado.Cols[6].Visible = true;
                    fgEstado.Cols[7].Visible = true;
                }
            }

            // The representative tab repeats the same pattern with nivelContraidoRepresentante and
            // fgRepresentante; the products check that follows is attached to this if through an
            // else.
            if (GuiaPedidosRepresentante.IsSelected)
            {
                if (nivelContraidoRepresentante > 0)
                {
                    nivelContraidoRepresentante--;
                }

                fgRepresentante.Tree.Show(nivelContraidoRepresentante);

                if (nivelContraidoRepresentante < 1)
                {
                    fgRepresentante.Cols[3].Visible = false;
                    fgRepresentante.Cols[4].Visible = false;
                    fgRepresentante.Cols[5].Visible = false;
                    fgRepresentante.Cols[6].Visible = false;
                    fgRepresentante.Cols[7].Visible = false;
                }
                else
                {
                    fgRepresentante.Cols[3].Visible = true;
                    fgRepresentante.Cols[4].Visible = true;
                    fgRepresentante.Cols[5].Visible = true;
                    fgRepresentante.Cols[6].Visible = true;
                    fgRepresentante.Cols[7].Visible = true;
                }
            }

            else if (GuiaProdutos.IsSelected)
            {
                // This branch runs only when the representative tab is not selected, because it is
                // the else of that check rather than an if of its own.
                if (nivelContraidoProduto > 0)
                {
                    nivelContraidoProduto--;
                }

                // The products grid changes only its tree level and has no column toggling.
                fgProduto.Tree.Show(nivelContraidoProduto);
            }
        }

        /// <summary>
        /// Handler for the colours button; it does no work of its own.
        /// </summary>
        private void bt_retirarCores_Click(object sender, EventArgs e)
        {
            // All behaviour comes from MostrarCores, so any change to what this button does
            // belongs there.
            MostrarCores();
        }

        /// <summary>
        /// Exports the grid of the selected tab through one else-if chain, so only the first
        /// selected tab found in this order is exported, and a tab with no branch does nothing.
        /// Each branch presets DialogoBox, writes only after OK and a non-empty file name, and
        /// reports the result in a message box.
        /// </summary>
        private void BtExportarExcel_1_Click(object sender, EventArgs e)
        {
            // Combines fixed cells, visible rows and columns only, and display formatting. It is
            // passed only in the product curve branch; the other FlexGrid branches pass just
            // IncludeFixedCells.
            FileFlags ef = FileFlags.IncludeFixedCells | FileFlags.VisibleOnly | FileFlags.AsDisplayed;

            // The main orders tab is checked first, so it wins if more than one of these tabs
            // reports IsSelected.
            if (GuiaPedidos.IsSelected)
            {
                try
                {
                    // The dialog is shared by every branch, so each one sets its own default name
                    // and filter before showing it.
                    DialogoBox.FileName = "Pedidos.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    // Cancelling the dialog skips the write and shows no message; the length check
                    // also skips the write when OK returns an empty name.
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            // Only IncludeFixedCells is passed, so header rows and columns are
                            // written, but the VisibleOnly and AsDisplayed options in ef are not
                            // applied here.
                            fg.SaveExcel((DialogoBox.FileName), FileFlags.IncludeFixedCells);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    // The bare catch takes any exception from the dialog or the save, and always
                    // shows the same folder-permission message whatever the cause.
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }


            } else if (GuiaPedidosCP.IsSelected)
            {
                // The Telerik exporter is built before the try, so an error in its construction is
                // not caught by this branch's handler.
                Telerik.WinControls.UI.Export.ExportToExcelML classProducts = new Telerik.WinControls.UI.Export.ExportToExcelML(radGridCP);
                // ExportVisualSettings carries the grid's visual formatting into the spreadsheet
                // as well as its cell values.
                classProducts.ExportVisualSettings = true;
                // Sets the worksheet name inside the exported file, separately from the file name
                // the user picks.
                classProducts.SheetName = "Personalizada";

                try
                {
                    DialogoBox.FileName = "Rel142_condpagto.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            // The wait cursor covers only RunExport; it is reset straight
                            // afterwards so the message box appears with the normal cursor.
                            this.Cursor = Cursors.WaitCursor;
                            classProducts.RunExport(DialogoBox.FileName);
                            this.Cursor = Cursors.Default;

                            MessageBox.Show("Planilha exportada com sucesso");
                            // Opens the saved file with its associated program; because this runs
                            // inside the same try, an error here also shows the export failure
                            // message.
                            Process.Start(DialogoBox.FileName);
                        }

                }
                catch
                {
                    // An exception skips the reset after RunExport, so the catch restores the
                    // default cursor before showing the message.
                    this.Cursor = Cursors.Default;
                    MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaLiberacoes.IsSelected)
            {
                // The releases tab uses the same Telerik export sequence with radGridLiberacoes
                // and its own default file name.
                Telerik.WinControls.UI.Export.ExportToExcelML classProducts = new Telerik.WinControls.UI.Export.ExportToExcelML(radGridLiberacoes);
                classProducts.ExportVisualSettings = true;
                classProducts.SheetName = "Personalizada";

                try
                {
                    DialogoBox.FileName = "Rel142_liberacoes.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            this.Cursor = Cursors.WaitCursor;
                            classProducts.RunExport(DialogoBox.FileName);
                            this.Cursor = Cursors.Default;

                            MessageBox.Show("Planilha exportada com sucesso");
                            Process.Start(DialogoBox.FileName);
                        }

                }
                catch
                {
                    this.Cursor = Cursors.Default;
                    MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaMetaSegmento.IsSelected)
            {
                // The segment goal tab uses the same sequence with radGridMeta and a worksheet
                // named MetaSegmento.
                Telerik.WinControls.UI.Export.ExportToExcelML classProducts = new Telerik.WinControls.UI.Export.ExportToExcelML(radGridMeta);
                classProducts.ExportVisualSettings = true;
                classProducts.SheetName = "MetaSegmento";

                try
                {
                    DialogoBox.FileName = "Rel142_metasegmento.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            this.Cursor = Cursors.WaitCursor;
                            classProducts.RunExport(DialogoBox.FileName);
                            this.Cursor = Cursors.Default;

                            MessageBox.Show("Planilha exportada com sucesso");
                            Process.Start(DialogoBox.FileName);
                        }

                }
                catch
                {
                    this.Cursor = Cursors.Default;
                    MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaProdutos.IsSelected)
            {
                try
                {
                    // The products tab writes fgProduto with fixed cells only and does not open
                    // the file.
                    DialogoBox.FileName = "PedidosProdutos.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            fgProduto.SaveExcel((DialogoBox.FileName), FileFlags.IncludeFixedCells);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaCurvaProdutos.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "CurvaProdutos.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            // This is the only branch that passes ef, so columns hidden in
                            // fgCurvaProduto are left out and cells are written as they are
                            // displayed.
                            fgCurvaProduto.SaveExcel((DialogoBox.FileName), ef);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaAnaliseVendas.IsSelected)
            {
                // The sales analysis tab uses the Telerik sequence with radGridAnalisedeVendas and
                // a worksheet named AnalisedeVendas.
                Telerik.WinControls.UI.Export.ExportToExcelML classProducts = new Telerik.WinControls.UI.Export.ExportToExcelML(radGridAnalisedeVendas);
                classProducts.ExportVisualSettings = true;
                classProducts.SheetName = "AnalisedeVendas";

                try
                {
                    DialogoBox.FileName = "AnaliseVendas.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            this.Cursor = Cursors.WaitCursor;
                            classProducts.RunExport(DialogoBox.FileName);
                            this.Cursor = Cursors.Default;

                            MessageBox.Show("Planilha exportada com sucesso");
                            Process.Start(DialogoBox.FileName);
                        }

                }
                catch
                {
                    this.Cursor = Cursors.Default;
                    MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaCurvaABCCliente.IsSelected)
            {
                try
                {
                    // The client ABC curve tab writes fgCurvaClientes with fixed cells only.
                    DialogoBox.FileName = "CurvaClientesPedido.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            fgCurvaClientes.SaveExcel((DialogoBox.FileName), FileFlags.IncludeFixedCells);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            } else if (GuiaAnaliseFamilia.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "AnaliseFamilia.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            // Columns 3 to 5 hidden by the collapse handler are still written,
                            // since VisibleOnly is not among the flags passed.
                            fgCurvaFamiliaProduto.SaveExcel((DialogoBox.FileName), FileFlags.IncludeFixedCells);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            } else if (GuiaPedidosEmissao.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "PedidosEmissao.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            // The issue-date grid likewise keeps columns 3 to 7 in the file even
                            // after a collapse to level 0 has hidden them.
                            fgEmissao.SaveExcel((DialogoBox.FileName), FileFlags.IncludeFixedCells);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaPedidosCliente.IsSelected)
            {
                try
                {
                    // The client, status, currency, city, state and representative branches below
                    // repeat the same FlexGrid steps, each with its own grid and default file
                    // name.
                    DialogoBox.FileName = "PedidosCliente.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            fgCliente.SaveExcel((DialogoBox.FileName), FileFlags.IncludeFixedCells);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }

            else if (GuiaPedidosSituacao.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "PedidosSituacao.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            fgSituacao.SaveExcel((DialogoBox.FileName), FileFlags.IncludeFixedCells);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            } else if (GuiaPedidosMoeda.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "PedidosMoeda.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            fgMoeda.SaveExcel((DialogoBox.FileName), FileFlags.IncludeFixedCells);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            } else if (GuiaPedidosCidade.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "PedidosCidade.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            fgCidade.SaveExcel((DialogoBox.FileName), FileFlags.IncludeFixedCells);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            } else if (GuiaPedidosEstado.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "PedidosEstado.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            fgEstado.SaveExcel((DialogoBox.FileName), FileFlags.IncludeFixedCells);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            } else if (GuiaPedidosRepresentante.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "PedidosRepresentante.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK)
                        if (DialogoBox.FileName.Length > 0)
                        {
                            // The representative branch is the last in the chain; when none of the
                            // listed tabs is selected, the click produces no dialog and no
                            // message.
                            fgRepresentante.SaveExcel((DialogoBox.FileName), FileFlags.IncludeFixedCells);
                            MessageBox.Show("Relatório exportado com sucesso");

                        }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
        }
    }
}
