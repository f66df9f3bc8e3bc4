/*
 * Dispatches the form's toolbar buttons to whichever report tab is selected, each tab owning its
 * own FlexGrid. Every handler walks an if/else chain over the tabs' IsSelected flags and acts on
 * the first match only, so with no listed tab selected a click does nothing. The four actions are
 * building a report, colouring rows whose flag cell holds "V" red, stepping a grid's outline level
 * down or up, and saving a grid to an Excel file. The outline-level counters are per-tab fields
 * shared by the contract and expand buttons, so each tab keeps its own level between clicks.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using Belvebex;

namespace Belvebex
{
    public partial class FormRelContasPagar : System.Windows.Forms.Form
    {
        /// <summary>
        /// Builds the report of the selected tab by calling its Monta method. GuiaContaReceita
        /// pairs with MontaPlanilhaContaCusto, matching the fgContaCusto grid that the colouring,
        /// outline and export handlers use for the same tab.
        /// </summary>
        private void BtGerarConsulta_1_Click(object sender, System.EventArgs e)
        {
            if (GuiaVencto.IsSelected)
            {
                MontaPlanilhaVencto();
            }
            else if (GuiaEmissao.IsSelected)
            {
                MontaPlanilhaEmissao();
            }
            else if (GuiaCurvaABC.IsSelected)
            {
                MontaPlanilhaCurvaABC();
            }
            else if (GuiaContaBanco.IsSelected)
            {
                MontaPlanilhaContaBanco();
            }
            else if (GuiaCliente.IsSelected)
            {
                MontaPlanilhaCliente();
            }
            else if (GuiaCidade.IsSelected)
            {
                MontaPlanilhaCidade();
            }
            else if (GuiaCobranca.IsSelected)
            {
                MontaPlanilhaCobranca();
            }
            else if (GuiaContaReceita.IsSelected)
            {
                MontaPlanilhaContaCusto();
            }
        }

        /// <summary>
        /// Delegates entirely to MostrarCores and adds no checks of its own, so it runs whichever
        /// tab is selected.
        /// </summary>
        private void bt_retirarCores_Click(object sender, System.EventArgs e)
        {
            MostrarCores();
        }

        /// <summary>
        /// Paints red the text of each data row in the selected tab's grid whose flag cell is
        /// exactly "V". The flag sits in a different column per grid: 19 for Vencto, Emissao and
        /// CurvaABC, 18 for ContaBanco, Cliente, Cidade and ContaCusto, and 17 for Cobranca. If a
        /// grid's columns move, the index here has to move with them.
        /// </summary>
        private void EstiloVencto()
        {
            int i;
            if (GuiaVencto.IsSelected)
            {
                // Registers a named style with a red fore colour, which the matching rows below
                // then share by looking it up under the name "vermelho".
                CellStyle vStyle = fgVencto.Styles.Add("vermelho");
                vStyle.ForeColor = Color.Red;
                // Starts at row 1, so row 0 is never styled; the bound Count - 1 reaches the last
                // row, e.g. 5 rows gives i = 1 to 4.
                for (i = 1; i <= fgVencto.Rows.Count - 1; i++)
                {
                    // A cell that throws when read, such as a null value hit by ToString, falls
                    // into the empty catch; that row stays uncoloured and the loop moves on to the
                    // next row.
                    try
                    {
                        // The comparison is exact and case-sensitive, so "v" or " V" leaves the
                        // row unchanged.
                        if (fgVencto[i, 19].ToString() == "V")
                        {
                            CellRange cr;
                            // The range runs from column 1 to the last column of row i, so column
                            // 0 keeps whatever style it already had.
                            cr = fgVencto.GetCellRange(i, 1, i, fgVencto.Cols.Count - 1);
                            cr.Style = fgVencto.Styles["vermelho"];
                            continue;
                        }
                    }
                    catch { }
                }
            }
            else if (GuiaEmissao.IsSelected)
            {
                CellStyle vStyle = fgEmissao.Styles.Add("vermelho");
                vStyle.ForeColor = Color.Red;
                for (i = 1; i <= fgEmissao.Rows.Count - 1; i++)
                {
                    try
                    {
                        if (fgEmissao[i, 19].ToString() == "V")
                        {
                            CellRange cr;
                            cr = fgEmissao.GetCellRange(i, 1, i, fgEmissao.Cols.Count - 1);
                            cr.Style = fgEmissao.Styles["vermelho"];
                            continue;
                        }
                    }
                    catch
                    { }
                }
            }
            else if (GuiaCurvaABC.IsSelected)
            {
                CellStyle vStyle = fgCurvaABC.Styles.Add("vermelho");
                vStyle.ForeColor = Color.Red;
                for (i = 1; i <= fgCurvaABC.Rows.Count - 1; i++)
                {
                    try
                    {
                        if (fgCurvaABC[i, 19].ToString() == "V")
                        {
                            CellRange cr;
                            cr = fgCurvaABC.GetCellRange(i, 1, i, fgCurvaABC.Cols.Count - 1);
                            cr.Style = fgCurvaABC.Styles["vermelho"];
                            continue;
                        }
                    }
                    catch
                    { }
                }
            }
            else if (GuiaContaBanco.IsSelected)
            {
                CellStyle vStyle = fgContaBanco.Styles.Add("vermelho");
                vStyle.ForeColor = Color.Red;
                for (i = 1; i <= fgContaBanco.Rows.Count - 1; i++)
                {
                    try
                    {
                        // This grid keeps its flag one column earlier, at 18, and so do Cliente,
                        // Cidade and ContaCusto below.
                        if (fgContaBanco[i, 18].ToString() == "V")
                        {
                            CellRange cr;
                            cr = fgContaBanco.GetCellRange(i, 1, i, fgContaBanco.Cols.Count - 1);
                            cr.Style = fgContaBanco.Styles["vermelho"];
                            continue;
                        }
                    }
                    catch
                    { }
                }
            }
            else if (GuiaCliente.IsSelected)
            {
                CellStyle vStyle = fgCliente.Styles.Add("vermelho");
                vStyle.ForeColor = Color.Red;
                for (i = 1; i <= fgCliente.Rows.Count - 1; i++)
                {
                    try
                    {
                        if (fgCliente[i, 18].ToString() == "V")
                        {
                            CellRange cr;
                            cr = fgCliente.GetCellRange(i, 1, i, fgCliente.Cols.Count - 1);
                            cr.Style = fgCliente.Styles["vermelho"];
                            continue;
                        }
                    }
                    catch
                    { }
                }
            }
            else if (GuiaCidade.IsSelected)
            {
                CellStyle vStyle = fgCidade.Styles.Add("vermelho");
                vStyle.ForeColor = Color.Red;
                for (i = 1; i <= fgCidade.Rows.Count - 1; i++)
                {
                    try
                    {
                        if (fgCidade[i, 18].ToString() == "V")
                        {
                            CellRange cr;
                            cr = fgCidade.GetCellRange(i, 1, i, fgCidade.Cols.Count - 1);
                            cr.Style = fgCidade.Styles["vermelho"];
                            continue;
                        }
                    }
                    catch
                    { }
                }
            }
            else if (GuiaCobranca.IsSelected)
            {
                CellStyle vStyle = fgCobranca.Styles.Add("vermelho");
                vStyle.ForeColor = Color.Red;
                for (i = 1; i <= fgCobranca.Rows.Count - 1; i++)
                {
                    try
                    {
                        // Cobranca's flag is at column 17, the lowest index of all the grids.
                        if (fgCobranca[i, 17].ToString() == "V")
                        {
                            CellRange cr;
                            cr = fgCobranca.GetCellRange(i, 1, i, fgCobranca.Cols.Count - 1);
                            cr.Style = fgCobranca.Styles["vermelho"];
                            continue;
                        }
                    }
                    catch
                    { }
                }
            }
            else if (GuiaContaReceita.IsSelected)
            {
                CellStyle vStyle = fgContaCusto.Styles.Add("vermelho");
                vStyle.ForeColor = Color.Red;
                for (i = 1; i <= fgContaCusto.Rows.Count - 1; i++)
                {
                    try
                    {
                        if (fgContaCusto[i, 18].ToString() == "V")
                        {
                            CellRange cr;
                            cr = fgContaCusto.GetCellRange(i, 1, i, fgContaCusto.Cols.Count - 1);
                            cr.Style = fgContaCusto.Styles["vermelho"];
                            continue;
                        }
                    }
                    catch
                    { }
                }
            }
        }

        /// <summary>
        /// Collapses the selected tab's outline by one level: the tab's counter drops by one but
        /// never below 0, then Tree.Show redraws the grid at that level. Example: a counter of 2
        /// becomes 1; at 0 a further click keeps 0 and just shows level 0 again. There is no
        /// GuiaCurvaABC branch, so with that tab selected neither a counter nor a grid changes.
        /// </summary>
        private void bt_contrair_Click(object sender, System.EventArgs e)
        {
            if (GuiaEmissao.IsSelected)
            {
                // This guard keeps the counter at 0 or above, so 0 is the smallest level Tree.Show
                // is ever given from here.
                if (nivelContraidoEmissao > 0)
                    nivelContraidoEmissao--;
                fgEmissao.Tree.Show(nivelContraidoEmissao);
            }
            else if (GuiaVencto.IsSelected)
            {
                if (nivelContraidoVencto > 0)
                    nivelContraidoVencto--;
                fgVencto.Tree.Show(nivelContraidoVencto);
            }
            else if (GuiaContaBanco.IsSelected)
            {
                if (nivelContraidoContaBanco > 0)
                    nivelContraidoContaBanco--;
                fgContaBanco.Tree.Show(nivelContraidoContaBanco);
            }
            else if (GuiaCliente.IsSelected)
            {
                if (nivelContraidoCliente > 0)
                    nivelContraidoCliente--;
                fgCliente.Tree.Show(nivelContraidoCliente);
            }
            else if (GuiaCidade.IsSelected)
            {
                if (nivelContraidoCidade > 0)
                    nivelContraidoCidade--;
                fgCidade.Tree.Show(nivelContraidoCidade);
            }
            else if (GuiaCobranca.IsSelected)
            {
                if (nivelContraidoCobranca > 0)
                    nivelContraidoCobranca--;
                fgCobranca.Tree.Show(nivelContraidoCobranca);
            }
            else if (GuiaContaReceita.IsSelected)
            {
                if (nivelContraidoContaCusto > 0)
                    nivelContraidoContaCusto--;
                fgContaCusto.Tree.Show(nivelContraidoContaCusto);
            }
        }

        /// <summary>
        /// Opens one more outline level on the selected tab, using the same per-tab counters that
        /// bt_contrair_Click lowers. A counter climbs up to its tab's maxNiveis + 1: with
        /// maxNiveisVencto = 3 it steps through 0, 1, 2, 3, 4 and then stays at 4 on further
        /// clicks. Like the contract button, it has no GuiaCurvaABC branch.
        /// </summary>
        private void bt_expandir_Click(object sender, System.EventArgs e)
        {
            if (GuiaEmissao.IsSelected)
            {
                // The strict less-than against maxNiveisEmissao + 1 lets the counter reach exactly
                // maxNiveisEmissao + 1 and no further.
                if (nivelContraidoEmissao < maxNiveisEmissao + 1)
                    nivelContraidoEmissao++;
                fgEmissao.Tree.Show(nivelContraidoEmissao);
            }
            else if (GuiaVencto.IsSelected)
            {
                if (nivelContraidoVencto < maxNiveisVencto + 1)
                    nivelContraidoVencto++;
                fgVencto.Tree.Show(nivelContraidoVencto);
            }
            else if (GuiaContaBanco.IsSelected)
            {
                if (nivelContraidoContaBanco < maxNiveisContaBanco + 1)
                    nivelContraidoContaBanco++;
                fgContaBanco.Tree.Show(nivelContraidoContaBanco);
            }
            else if (GuiaCliente.IsSelected)
            {
                if (nivelContraidoCliente < maxNiveisCliente + 1)
                    nivelContraidoCliente++;
                fgCliente.Tree.Show(nivelContraidoCliente);
            }
            else if (GuiaCidade.IsSelected)
            {
                if (nivelContraidoCidade < maxNiveisCidade + 1)
                    nivelContraidoCidade++;
                fgCidade.Tree.Show(nivelContraidoCidade);
            }
            else if (GuiaCobranca.IsSelected)
            {
                if (nivelContraidoCobranca < maxNiveisCobranca + 1)
                    nivelContraidoCobranca++;
                fgCobranca.Tree.Show(nivelContraidoCobranca);
            }
            else if (GuiaContaReceita.IsSelected)
            {
                if (nivelContraidoContaCusto < maxNiveisContaCusto + 1)
                    nivelContraidoContaCusto++;
                fgContaCusto.Tree.Show(nivelContraidoContaCusto);
            }
        }

        /// <summary>
        /// Saves the selected tab's grid to an .xls file picked through the shared DialogoBox. Each
        /// branch first sets the dialog's proposed file name and filter, because the same dialog
        /// object serves every tab and would otherwise still hold the previous tab's values.
        /// Cancelling the dialog writes nothing and shows no message.
        /// </summary>
        private void BtExportarExcel_1_Click(System.Object sender, System.EventArgs e)
        {

            // VisualStyles writes cell styles into the file, so custom styles such as the red rows
            // go along with the cells, and IncludeFixedCells writes the fixed rows and columns as
            // well as the data.
            C1.Win.C1FlexGrid.FileFlags fileFlag = C1.Win.C1FlexGrid.FileFlags.VisualStyles | C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells;

            if (GuiaVencto.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "Vencto.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    // Saves only when the user confirms the dialog and a non-empty path comes
                    // back.
                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        fgVencto.SaveExcel(DialogoBox.FileName, fileFlag);
                        // The success message appears only after SaveExcel returns without
                        // throwing.
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    // Any exception from the dialog or the save lands here, and the same
                    // folder-permission message is shown whatever the actual cause was.
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaEmissao.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "Emissao.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        fgEmissao.SaveExcel(DialogoBox.FileName, fileFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaCurvaABC.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "CurvaABC.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        fgCurvaABC.SaveExcel(DialogoBox.FileName, fileFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaContaBanco.IsSelected)
            {
                try
                {
                    // The proposed name only seeds the dialog; the user may still choose any path
                    // and name.
                    DialogoBox.FileName = "ReceberContaBanco.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        fgContaBanco.SaveExcel(DialogoBox.FileName, fileFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaCliente.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "ReceberCliente.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        fgCliente.SaveExcel(DialogoBox.FileName, fileFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaCidade.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "ReceberCidade.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        fgCidade.SaveExcel(DialogoBox.FileName, fileFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaCobranca.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "ReceberCobranca.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        fgCobranca.SaveExcel(DialogoBox.FileName, fileFlag);
                        MessageBox.Show("Relatório exportado com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaContaReceita.IsSelected)
            {
                try
                {
                    // The ContaReceita tab exports fgContaCusto, the same grid its report,
                    // colouring and outline branches work on.
                    DialogoBox.FileName = "ReceberContaReceita.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";
                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        fgContaCusto.SaveExcel(DialogoBox.FileName, fileFlag);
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
