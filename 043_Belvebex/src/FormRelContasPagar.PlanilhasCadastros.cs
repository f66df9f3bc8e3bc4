/*
 * Four methods each rebuild one tree grid of the form, and all four follow the same sequence on
 * their own C1FlexGrid. Each one clears the grid and its outline tree, applies layout and
 * selection settings, and binds the result of GetDataSource(). It then clears subtotals, writes
 * header captions, hides columns, and calls the shared UpdateTotals, MostrarCores and
 * EstiloVencto. Along the way it resets a color flag for that grid and stores the collapsed tree
 * level in a field for that grid. The caption and hiding indices must follow the column order the
 * data source supplies.
 */
using System.Drawing;
using System.Windows.Forms;
using System.Data.OracleClient;
using C1.Win.C1FlexGrid;
using C1.Win.C1Command;
using C1.Win.C1Input;
using System.Xml.Serialization;
using Telerik.WinControls.UI;
using DataTree;

namespace Belvebex
{
    public partial class FormRelContasPagar : System.Windows.Forms.Form
    {
        /// <summary>
        /// Rebuilds fgCliente. Unlike the other grids, column 6 is CPF/CNPJ and column 7 is
        /// Observação, and column 18 gets no caption before it is hidden.
        /// </summary>
        private void MontaPlanilhaCliente()
        {
            // The chained assignment sets both the form cursor and the global current cursor to
            // the busy shape; both go back to Default near the end of the method.
            this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting;//espera

            // Both the tree and the grid are cleared, so the rebuild starts from an empty grid.
            this.fgCliente.Tree.Clear();
            this.fgCliente.Clear();
            this.fgCliente.AllowSorting = AllowSortingEnum.None;
            // Spill lets text flow into empty neighbour cells and Nodes merges node rows, so group
            // captions in the tree column can extend across the row.
            this.fgCliente.AllowMerging = AllowMergingEnum.Spill | AllowMergingEnum.Nodes;
            // This Cell mode is overridden by the RowRange assignment a few lines below, and the
            // later value is the one in effect.
            this.fgCliente.SelectionMode = SelectionModeEnum.Cell;
            //Dimenciona o flex C1Excel e coloca na cor desejada
            this.fgCliente.Cols[0].Width = this.fgCliente.Cols.DefaultSize / 4;
            // Expand/collapse symbols and connector lines are drawn in the tree column, which is
            // column 1.
            this.fgCliente.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            this.fgCliente.Tree.Column = 1;
            this.fgCliente.Styles.Normal.Border.Style = BorderStyleEnum.None;
            // Text too long for its cell is cut with an ellipsis.
            this.fgCliente.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            this.fgCliente.SelectionMode = SelectionModeEnum.RowRange;
            this.fgCliente.FocusRect = FocusRectEnum.Solid; 
            // Selected rows get a red background.
            this.fgCliente.Styles.Highlight.BackColor = Color.Red;
            // Binding replaces the grid's columns and rows with what GetDataSource() returns, so
            // every caption index and column index below depends on that column order.
            this.fgCliente.DataSource = GetDataSource();
            // The tree column is set again after binding, so column 1 is the outline column from
            // here on.
            this.fgCliente.Tree.Column = 1;

            // Removes any existing subtotal rows before UpdateTotals is called further down.
            this.fgCliente.Subtotal(AggregateEnum.Clear);
            this.fgCliente.AllowSorting = AllowSortingEnum.None;
            this.fgCliente.AllowAddNew = false;
            this.fgCliente.AllowDelete = false;

            //Cabeçalho
            this.fgCliente[0, 1] = "";
            // Row 0 is the header, and these captions overwrite the bound field names. Column 1 is
            // blanked above, and column 2 gets no caption because it is hidden later.
            this.fgCliente[0, 3] = "Título";
            this.fgCliente[0, 4] = "Vencto";
            this.fgCliente[0, 5] = "Emissão";
            this.fgCliente[0, 6] = "CPF/CNPJ";
            this.fgCliente[0, 7] = "Observação";
            this.fgCliente[0, 8] = "Moeda";
            this.fgCliente[0, 9] = "Valor em aberto";
            this.fgCliente[0, 10] = "Valor corrigido";
            this.fgCliente[0, 11] = "Conta/banco";
            this.fgCliente[0, 12] = "Documento";
            this.fgCliente[0, 13] = "NF";
            this.fgCliente[0, 14] = "Série";
            this.fgCliente[0, 15] = "Ordem Compra";
            this.fgCliente[0, 16] = "Cobrança";
            this.fgCliente[0, 17] = "Filial";
            this.fgCliente[0, 19] = "Valor Moeda";
            this.fgCliente[0, 20] = "Valor Juros";
            this.fgCliente[0, 21] = "Dias Atraso";
            
            // The hidden column 18 keeps whatever header the binding gave it.
            this.fgCliente.Cols[18].Visible = false;

            // Totals are recalculated after the captions are written and before the value columns
            // are widened to 100.
            this.UpdateTotals();
            this.fgCliente.Cols[9].Width = 100;
            this.fgCliente.Cols[10].Width = 100;
            // The color flag is turned off before MostrarCores runs, so every rebuild starts with
            // this grid's colors off.
            this.mostraCoresCliente = false;
            this.MostrarCores();

            //Colocar aqui os itens que n irão aparecer (valores default)..
            this.fgCliente.Cols[2].Visible = false;
            // The cursor returns to normal before the tree collapse and the EstiloVencto call.
            this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;//normal
            this.fgCliente.AllowEditing = false;
            // Collapses the outline so that only nodes up to level 1 are shown.
            this.fgCliente.Tree.Show(1);
            // Stores the level just shown, so the saved collapse level matches what the grid
            // displays.
            this.nivelContraidoCliente = 1;
            // EstiloVencto runs last, after rows, totals and the collapsed tree are in place.
            this.EstiloVencto();
        }

        /// <summary>
        /// Runs the same sequence as MontaPlanilhaCliente on fgCidade. Here column 6 is Fornecedor
        /// and column 7 is CPF/CNPJ, and column 18 is captioned Vencido but still hidden.
        /// </summary>
        private void MontaPlanilhaCidade()
        {
            this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting;//espera

            this.fgCidade.Tree.Clear();
            this.fgCidade.Clear();
            this.fgCidade.AllowSorting = AllowSortingEnum.None;
            this.fgCidade.AllowMerging = AllowMergingEnum.Spill | AllowMergingEnum.Nodes;
            this.fgCidade.SelectionMode = SelectionModeEnum.Cell;
            //Dimenciona o flex C1Excel e coloca na cor desejada
            this.fgCidade.Cols[0].Width = this.fgCidade.Cols.DefaultSize / 4;
            this.fgCidade.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            this.fgCidade.Tree.Column = 1;
            this.fgCidade.Styles.Normal.Border.Style = BorderStyleEnum.None;
            this.fgCidade.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            this.fgCidade.SelectionMode = SelectionModeEnum.RowRange;
            this.fgCidade.FocusRect = FocusRectEnum.Solid; 
            this.fgCidade.Styles.Highlight.BackColor = Color.Red;
            // Each grid calls GetDataSource() itself, so this grid gets whatever that call returns
            // at the moment it is built.
            this.fgCidade.DataSource = GetDataSource();
            this.fgCidade.Tree.Column = 1;

            this.fgCidade.Subtotal(AggregateEnum.Clear);
            this.fgCidade.AllowSorting = AllowSortingEnum.None;
            this.fgCidade.AllowAddNew = false;
            this.fgCidade.AllowDelete = false;

            //Cabeçalho
            this.fgCidade[0, 1] = "";
            this.fgCidade[0, 3] = "Título";
            this.fgCidade[0, 4] = "Vencto";
            this.fgCidade[0, 5] = "Emissão";
            this.fgCidade[0, 6] = "Fornecedor";
            this.fgCidade[0, 7] = "CPF/CNPJ";
            this.fgCidade[0, 8] = "Moeda";
            this.fgCidade[0, 9] = "Valor em aberto";
            this.fgCidade[0, 10] = "Valor corrigido";
            this.fgCidade[0, 11] = "Conta/banco";
            this.fgCidade[0, 12] = "Documento";
            this.fgCidade[0, 13] = "NF";
            this.fgCidade[0, 14] = "Série";
            this.fgCidade[0, 15] = "Ordem Compra";
            this.fgCidade[0, 16] = "Cobrança";
            this.fgCidade[0, 17] = "Filial";
            // Vencido gets a caption even though the column is hidden just below, so showing it
            // needs no extra caption.
            this.fgCidade[0, 18] = "Vencido";
            this.fgCidade[0, 19] = "Valor Moeda";
            this.fgCidade[0, 20] = "Valor Juros";
            this.fgCidade[0, 21] = "Dias Atraso";

            // Same index as the hidden column of fgCliente and fgContaCusto.
            this.fgCidade.Cols[18].Visible = false;

            this.UpdateTotals();
            this.fgCidade.Cols[9].Width = 100;
            this.fgCidade.Cols[10].Width = 100;
            // Resets only this grid's color flag before the shared MostrarCores call.
            this.mostraCoresCidade = false;
            this.MostrarCores();

            //Colocar aqui os itens que n irão aparecer (valores default)..
            this.fgCidade.Cols[2].Visible = false;
            this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;//normal
            this.fgCidade.AllowEditing = false;
            this.fgCidade.Tree.Show(1);
            // Keeps the stored level for this grid in step with the Tree.Show(1) call above.
            this.nivelContraidoCidade = 1;
            this.EstiloVencto();
        }

        /// <summary>
        /// Runs the same sequence on fgCobranca, but this grid has no Cobrança caption. From Filial
        /// on, every caption sits one column to the left: Filial 16, Vencido 17, and Valor Moeda 18
        /// through Dias Atraso 20.
        /// </summary>
        private void MontaPlanilhaCobranca()
        {
            this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting;//espera

            this.fgCobranca.Tree.Clear();
            this.fgCobranca.Clear();
            this.fgCobranca.AllowSorting = AllowSortingEnum.None;
            this.fgCobranca.AllowMerging = AllowMergingEnum.Spill | AllowMergingEnum.Nodes;
            this.fgCobranca.SelectionMode = SelectionModeEnum.Cell;
            //Dimenciona o flex C1Excel e coloca na cor desejada
            this.fgCobranca.Cols[0].Width = this.fgCobranca.Cols.DefaultSize / 4;
            this.fgCobranca.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            this.fgCobranca.Tree.Column = 1;
            this.fgCobranca.Styles.Normal.Border.Style = BorderStyleEnum.None;
            this.fgCobranca.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            this.fgCobranca.SelectionMode = SelectionModeEnum.RowRange;
            this.fgCobranca.FocusRect = FocusRectEnum.Solid; 
            this.fgCobranca.Styles.Highlight.BackColor = Color.Red;
            // Captions here stop at column 20, so they assume a data source layout one column
            // narrower than the one the other grids caption.
            this.fgCobranca.DataSource = GetDataSource();
            this.fgCobranca.Tree.Column = 1;

            this.fgCobranca.Subtotal(AggregateEnum.Clear);
            this.fgCobranca.AllowSorting = AllowSortingEnum.None;
            this.fgCobranca.AllowAddNew = false;
            this.fgCobranca.AllowDelete = false;

            //Cabeçalho
            this.fgCobranca[0, 1] = "";
            this.fgCobranca[0, 3] = "Título";
            this.fgCobranca[0, 4] = "Vencto";
            this.fgCobranca[0, 5] = "Emissão";
            this.fgCobranca[0, 6] = "Fornecedor";
            this.fgCobranca[0, 7] = "CPF/CNPJ";
            this.fgCobranca[0, 8] = "Moeda";
            this.fgCobranca[0, 9] = "Valor em aberto";
            this.fgCobranca[0, 10] = "Valor corrigido";
            this.fgCobranca[0, 11] = "Conta/banco";
            this.fgCobranca[0, 12] = "Documento";
            this.fgCobranca[0, 13] = "NF";
            this.fgCobranca[0, 14] = "Série";
            this.fgCobranca[0, 15] = "Ordem Compra";
            // Filial is at 16 instead of 17 because the captions of this grid skip Cobrança.
            this.fgCobranca[0, 16] = "Filial";
            this.fgCobranca[0, 17] = "Vencido";
            this.fgCobranca[0, 18] = "Valor Moeda";
            this.fgCobranca[0, 19] = "Valor Juros";
            this.fgCobranca[0, 20] = "Dias Atraso";

            // Hides column 17, which is the Vencido column here and matches column 18 in the other
            // grids.
            this.fgCobranca.Cols[17].Visible = false;

            this.UpdateTotals();
            this.fgCobranca.Cols[9].Width = 100;
            this.fgCobranca.Cols[10].Width = 100;
            // Resets only this grid's color flag before the shared MostrarCores call.
            this.mostraCoresCobranca = false;
            this.MostrarCores();

            //Colocar aqui os itens que n irão aparecer (valores default)..
            this.fgCobranca.Cols[2].Visible = false;
            this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;//normal
            this.fgCobranca.AllowEditing = false;
            this.fgCobranca.Tree.Show(1);
            // Records level 1 to match the Tree.Show(1) call above.
            this.nivelContraidoCobranca = 1;
            this.EstiloVencto();
        }

        /// <summary>
        /// Runs the same sequence, with the same captions and hidden column as MontaPlanilhaCidade,
        /// on fgContaCusto.
        /// </summary>
        private void MontaPlanilhaContaCusto()
        {
            this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting;//espera

            this.fgContaCusto.Tree.Clear();
            this.fgContaCusto.Clear();
            this.fgContaCusto.AllowSorting = AllowSortingEnum.None;
            this.fgContaCusto.AllowMerging = AllowMergingEnum.Spill | AllowMergingEnum.Nodes;
            this.fgContaCusto.SelectionMode = SelectionModeEnum.Cell;
            //Dimenciona o flex C1Excel e coloca na cor desejada
            this.fgContaCusto.Cols[0].Width = this.fgContaCusto.Cols.DefaultSize / 4;
            this.fgContaCusto.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            this.fgContaCusto.Tree.Column = 1;
            this.fgContaCusto.Styles.Normal.Border.Style = BorderStyleEnum.None;
            this.fgContaCusto.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            this.fgContaCusto.SelectionMode = SelectionModeEnum.RowRange;
            this.fgContaCusto.FocusRect = FocusRectEnum.Solid; 
            this.fgContaCusto.Styles.Highlight.BackColor = Color.Red;
            // Binds a fresh GetDataSource() result; captions below assume the same column order as
            // fgCidade.
            this.fgContaCusto.DataSource = GetDataSource();
            this.fgContaCusto.Tree.Column = 1;

            this.fgContaCusto.Subtotal(AggregateEnum.Clear);
            this.fgContaCusto.AllowSorting = AllowSortingEnum.None;
            this.fgContaCusto.AllowAddNew = false;
            this.fgContaCusto.AllowDelete = false;

            //Cabeçalho
            this.fgContaCusto[0, 1] = "";
            this.fgContaCusto[0, 3] = "Título";
            this.fgContaCusto[0, 4] = "Vencto";
            this.fgContaCusto[0, 5] = "Emissão";
            this.fgContaCusto[0, 6] = "Fornecedor";
            this.fgContaCusto[0, 7] = "CPF/CNPJ";
            this.fgContaCusto[0, 8] = "Moeda";
            this.fgContaCusto[0, 9] = "Valor em aberto";
            this.fgContaCusto[0, 10] = "Valor corrigido";
            this.fgContaCusto[0, 11] = "Conta/banco";
            this.fgContaCusto[0, 12] = "Documento";
            this.fgContaCusto[0, 13] = "NF";
            this.fgContaCusto[0, 14] = "Série";
            this.fgContaCusto[0, 15] = "Ordem Compra";
            this.fgContaCusto[0, 16] = "Cobrança";
            this.fgContaCusto[0, 17] = "Filial";
            this.fgContaCusto[0, 18] = "Vencido";
            this.fgContaCusto[0, 19] = "Valor Moeda";
            this.fgContaCusto[0, 20] = "Valor Juros";
            this.fgContaCusto[0, 21] = "Dias Atraso";

            // Column 18 (Vencido) is hidden, as in fgCidade.
            this.fgContaCusto.Cols[18].Visible = false;

            this.UpdateTotals();
            this.fgContaCusto.Cols[9].Width = 100;
            this.fgContaCusto.Cols[10].Width = 100;
            // Resets only this grid's color flag before the shared MostrarCores call.
            this.mostraCoresContaCusto = false;
            this.MostrarCores();

            //Colocar aqui os itens que n irão aparecer (valores default)..
            this.fgContaCusto.Cols[2].Visible = false;
            this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;//normal
            this.fgContaCusto.AllowEditing = false;
            this.fgContaCusto.Tree.Show(1);
            // Records level 1 to match the Tree.Show(1) call above.
            this.nivelContraidoContaCusto = 1;
            // As in the other builds, EstiloVencto is the final step.
            this.EstiloVencto();
        }
    }
}
