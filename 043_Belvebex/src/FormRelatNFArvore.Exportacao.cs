/*
 * Exports the report on the currently selected tab to an Excel file the user picks. One click
 * handler tests each tab's IsSelected flag and, for a selected tab, reuses one shared save dialog:
 * it presets a default file name and filter, shows the dialog, then writes that tab's grid to the
 * chosen path. Tabs backed by C1 FlexGrid controls are written with SaveExcel. The two tabs backed
 * by Telerik grids go through an ExcelML exporter, and the new file is then opened. Each export
 * sits in its own try/catch that turns any exception into a message box, so no exception leaves
 * the handler.
 */
using C1.Win.C1FlexGrid;
using System;
using System.Diagnostics;
using System.Windows.Forms;
using Telerik.WinControls.UI;
using Telerik.WinControls.UI.Export;

namespace Belvebex
{
    public partial class FormRelatNFArvore : Form
    {
        /// <summary>
        /// Click handler for the Excel export button. The first three tab checks are separate if
        /// statements, so each is tested on its own. From GuiaTipoInsc onward the checks form one
        /// else-if chain, so at most one branch of that chain runs: the first selected tab in the
        /// order written.
        /// </summary>
        private void BtExportarExcel_1_Click(object sender, EventArgs e)
        {
            // Notas tab: the FlexGrid fg is written straight to disk, with no exporter object in
            // between.
            if (this.GuiaNotas.IsSelected == true)
            {
                try
                {
                    // Every branch shares this dialog, so FileName and Filter are reset each time.
                    // Without this, the dialog would open with the name and filter left by the
                    // previous export.
                    this.DialogoBox.FileName = "Notas.xls";
                    // The text before the pipe is the label the dialog shows. The *.xls after it
                    // is the pattern used to list files.
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    // The single & evaluates both operands. ShowDialog runs first, then the chosen
                    // name's length is checked. Cancelling returns something other than OK, so
                    // nothing is saved and no message appears.
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        // IncludeFixedCells writes the grid's fixed rows and columns, such as the
                        // header row, along with the data cells.
                        this.fg.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    // Any exception from the dialog or the save ends here. The message always
                    // points to folder permissions, whatever the actual cause.
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }

            }

            // Personalizada tab: the data comes from the Telerik grid radGridCfop, so this branch
            // uses an exporter object instead of SaveExcel.
            if (this.GuiaPersonalizada.IsSelected == true)
            {
                // The exporter is bound to the grid before the user picks a file. If the dialog is
                // cancelled, it is dropped without being run.
                ExportToExcelML excelExporter = new ExportToExcelML(this.radGridCfop);
                // ExportVisualSettings carries the grid's formatting into the spreadsheet.
                // SheetName gives the name of the worksheet written.
                excelExporter.ExportVisualSettings = true;
                excelExporter.SheetName = "Personalizada";
                try
                {
                    this.DialogoBox.FileName = "Rel217_personalizada.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        // The wait cursor covers only the RunExport call. On success it is put
                        // back before the confirmation box appears.
                        this.Cursor = Cursors.WaitCursor;
                        excelExporter.RunExport(this.DialogoBox.FileName);
                        this.Cursor = Cursors.Default;
                        MessageBox.Show("Planilha exportada com sucesso");
                        // Opens the saved file with the program the system associates with its
                        // extension. This call sits inside the try, so if the launch fails, the
                        // failure message below is shown even though the file was already written.
                        System.Diagnostics.Process.Start(this.DialogoBox.FileName);
                    }
                }
                catch
                {
                    // Same catch-all as in the FlexGrid branches, worded for a spreadsheet rather
                    // than a report.
                    MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
                }
            }

            // MetaSegmento tab: the same Telerik sequence as the Personalizada branch, but on
            // radGridMeta, with its own sheet name and default file.
            if (this.GuiaMetaSegmento.IsSelected == true)
            {
                // A new exporter is built for each click, so settings chosen here never carry over
                // to the Personalizada export.
                ExportToExcelML excelExporter = new ExportToExcelML(this.radGridMeta);
                excelExporter.ExportVisualSettings = true;
                excelExporter.SheetName = "MetaSegmento";
                try
                {
                    this.DialogoBox.FileName = "Rel217_metasegmento.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.Cursor = Cursors.WaitCursor;
                        excelExporter.RunExport(this.DialogoBox.FileName);
                        this.Cursor = Cursors.Default;
                        MessageBox.Show("Planilha exportada com sucesso");
                        System.Diagnostics.Process.Start(this.DialogoBox.FileName);
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
                }
            }

            // GuiaTipoInsc starts the else-if chain. Each branch below repeats the Notas pattern:
            // preset the name, show the dialog, call SaveExcel, confirm. Only the grid and the
            // default file name change.
            if (this.GuiaTipoInsc.IsSelected == true)
            {
                try
                {
                    this.DialogoBox.FileName = "TipoInscricao.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        // fgTipoInsc is saved with headers included, the same as every other
                        // FlexGrid branch.
                        this.fgTipoInsc.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (this.GuiaNFProdutosSTIPI.IsSelected == true)
            {
                // GuiaNFProdutosSTIPI tab: exports fgProdutoNFSTIPI with the default name
                // NotasProdutosSTIPI.xls.
                try
                {
                    this.DialogoBox.FileName = "NotasProdutosSTIPI.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgProdutoNFSTIPI.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }

            }

            else if (this.GuiaCFOP.IsSelected == true)
            {
                // GuiaCFOP tab: exports the FlexGrid fgCFOP. This is separate from the Telerik
                // grid radGridCfop exported by the Personalizada branch.
                try
                {
                    this.DialogoBox.FileName = "NotasCFOP.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgCFOP.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }

            }

            
            else if (this.GuiaProdutos.IsSelected == true)
            {
                // GuiaProdutos tab: exports fgProduto as NotasProdutos.xls.
                try
                {
                    this.DialogoBox.FileName = "NotasProdutos.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgProduto.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            
            else if (this.GuiaCurvaProdutos.IsSelected == true)
            {
                // GuiaCurvaProdutos tab: exports fgCurvaProduto. The default name
                // CurvaProdutosNF.xls differs from the NotasProdutos.xls name used for the
                // GuiaProdutos tab, so the two files don't overwrite each other by default.
                try
                {
                    this.DialogoBox.FileName = "CurvaProdutosNF.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgCurvaProduto.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            
            else if (this.GuiaCurvaABCClientes.IsSelected == true)
            {
                // GuiaCurvaABCClientes tab: the grid is fgCurvaClientes. The grid name drops the
                // ABC part of the tab name.
                try
                {
                    this.DialogoBox.FileName = "CurvaClientesNF.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgCurvaClientes.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }

            else if (this.GuiaCurvaABCSegmento.IsSelected == true)
            {
                // GuiaCurvaABCSegmento tab pairs with fgCurvaSegmento, following the same naming
                // gap as the client curve.
                try
                {
                    this.DialogoBox.FileName = "CurvaSegmentoNF.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgCurvaSegmento.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            
            else if (this.GuiaCurvaGrupoEconomico.IsSelected == true)
            {
                // GuiaCurvaGrupoEconomico tab: exports fgCurvaGrupoEconomico as
                // CurvaGrupoEconomicoNF.xls.
                try
                {
                    this.DialogoBox.FileName = "CurvaGrupoEconomicoNF.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgCurvaGrupoEconomico.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            
            else if (this.GuiaCurvaABCRepresentante.IsSelected == true)
            {
                // GuiaCurvaABCRepresentante tab: exports fgCurvaRepresentante. The default name
                // CurvaABCRepres.xls has no NF suffix, unlike the other curve files.
                try
                {
                    this.DialogoBox.FileName = "CurvaABCRepres.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgCurvaRepresentante.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            
            else if (this.GuiaAnaliseFamilia.IsSelected == true)
            {
                // GuiaAnaliseFamilia tab: the grid exported is fgCurvaFamiliaProduto, whose name
                // does not match the tab's. Check this pairing when renaming either one.
                try
                {
                    this.DialogoBox.FileName = "AnaliseFamiliaNF.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgCurvaFamiliaProduto.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
                      
            else if (this.GuiaPedidosEmissao.IsSelected == true)
            {
                // GuiaPedidosEmissao tab: exports fgEmissao. The default file name uses Notas
                // rather than Pedidos.
                try
                {
                    this.DialogoBox.FileName = "NotasEmissao.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgEmissao.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }

            }
            
            else if (this.GuiaPedidosCliente.IsSelected == true)
            {
                // GuiaPedidosCliente tab: exports fgCliente as NotasCliente.xls.
                try
                {
                    this.DialogoBox.FileName = "NotasCliente.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgCliente.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }

            }
            
            else if (this.GuiaRepresentante.IsSelected == true)
            {
                // GuiaRepresentante tab: exports fgRepresentante. Its default name is distinct
                // from the representative curve file, so both exports can sit in one folder.
                try
                {
                    this.DialogoBox.FileName = "NotasRepresentante.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgRepresentante.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
                              
            }
          
            else if (this.GuiaPedidosSituacao.IsSelected == true)
            {
                // GuiaPedidosSituacao tab: exports fgSituacao as NotasSituacao.xls.
                try
                {
                    this.DialogoBox.FileName = "NotasSituacao.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgSituacao.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
                
            }
            
            else if (this.GuiaPedidosCidade.IsSelected == true)
            {
                // GuiaPedidosCidade tab: exports fgCidade as NotasCidade.xls.
                try
                {
                    this.DialogoBox.FileName = "NotasCidade.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgCidade.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }

            }
           
            else if (this.GuiaCidadeProduto.IsSelected == true)
            {
                // GuiaCidadeProduto tab: exports fgCidadeProduto with the default
                // NotasCidadeProduto.xls.
                try
                {
                    this.DialogoBox.FileName = "NotasCidadeProduto.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        this.fgCidadeProduto.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            
            else if (this.GuiaPedidosEstado.IsSelected == true)
            {
                // GuiaPedidosEstado is the last link in the chain. If no tab in the chain is
                // selected, the handler does nothing past the first three checks.
                try
                {
                    this.DialogoBox.FileName = "NotasEstado.xls";
                    this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if ((this.DialogoBox.ShowDialog() == DialogResult.OK) & (this.DialogoBox.FileName.Length > 0))
                    {
                        // This FlexGrid branch also leaves the file unopened after saving. Only
                        // the two Telerik branches launch the result.
                        this.fgEstado.SaveExcel(this.DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    // As in every branch, the error is caught and shown, and the handler then
                    // returns normally.
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }

            }

        }
    }
}
