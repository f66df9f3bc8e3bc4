/*
 * Rebuilds four read-only tree grids of payables, each bound to its own GetDataSource() call:
 * fgVencto, fgEmissao, fgCurvaABC and fgContaBanco. Each Monta method clears its grid, rebinds it,
 * writes header captions into fixed row 0 by column index, hides helper columns, and then calls
 * UpdateTotals, MostrarCores and EstiloVencto. Two fields per grid are shared with the rest of the
 * form: a color flag, reset to false just before MostrarCores, and a collapse level, set to 1 to
 * match Tree.Show(1). Every caption and width is tied to a column position in the bound data, so
 * reordering the data source columns means renumbering these indexes.
 */
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Printing;
using C1.Win.C1TrueDBGrid;
using Telerik.WinControls;
using DataTree;

namespace Belvebex
{
    public partial class FormRelContasPagar : Form
    {
        /// <summary>
        /// Builds the grid whose captions show both Vencto and Emissão columns, with Conta/banco at
        /// column 12. It follows the same step order as the other three methods.
        /// </summary>
        private void MontaPlanilhaVencto()
        {
            // Sets both the form's cursor and the global Cursor.Current, and both are set back to
            // Default near the end.
            this.Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;
            #region Cores

            // Removes the old outline and cell contents before the new data is bound, so rows from
            // a previous build do not stay in the grid.
            fgVencto.Tree.Clear();
            fgVencto.Clear();
            fgVencto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            // FixedOnly appears twice in the OR, which has no extra effect. Merging is allowed
            // only in fixed cells and tree node rows.
            fgVencto.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly | C1.Win.C1FlexGrid.AllowMergingEnum.Nodes | C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly;
            fgVencto.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;
            // Integer division makes the indicator column a quarter of the default width; a
            // DefaultSize of 75 gives 18.
            fgVencto.Cols[0].Width = fgVencto.Cols.DefaultSize / 4;
            fgVencto.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols | C1.Win.C1FlexGrid.TreeStyleFlags.Lines;
            fgVencto.Tree.Column = 1;
            fgVencto.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fgVencto.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            // This RowRange assignment overrides the Cell mode set a few lines above, so clicks
            // select whole row ranges.
            fgVencto.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange;
            fgVencto.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid;
            fgVencto.Styles.Highlight.BackColor = Color.Red;
            fgVencto.DataSource = GetDataSource();
            fgVencto.Tree.Column = 1;
            // Clears any subtotal node rows, so the bound rows start without outline nodes.
            fgVencto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
            fgVencto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgVencto.AllowAddNew = false;
            fgVencto.AllowDelete = false;

            // Column 1 holds the tree outline and gets an empty caption. Columns 2 and 19 get no
            // caption because both are hidden below.
            fgVencto[0, 1] = "";
            fgVencto[0, 3] = "Título";
            fgVencto[0, 4] = "Vencto";
            fgVencto[0, 5] = "Emissão";
            fgVencto[0, 6] = "Fornecedor";
            fgVencto[0, 7] = "CPF/CNPJ";
            fgVencto[0, 8] = "Observação";
            fgVencto[0, 9] = "Moeda";
            fgVencto[0, 10] = "Valor em aberto";
            fgVencto[0, 11] = "Valor corrigido";
            fgVencto[0, 12] = "Conta/banco";
            fgVencto[0, 13] = "Documento";
            fgVencto[0, 14] = "NF";
            fgVencto[0, 15] = "Série";
            fgVencto[0, 16] = "Ordem Compra";
            fgVencto[0, 17] = "Cobrança";
            fgVencto[0, 18] = "Filial";
            fgVencto[0, 20] = "Valor Moeda";
            fgVencto[0, 21] = "Valor Juros";
            fgVencto[0, 22] = "Dias Atraso";
            fgVencto.Cols[19].Visible = false;

            // Runs after the captions are written and before the column widths and colors are
            // applied.
            UpdateTotals();

            fgVencto.Cols[10].Width = 100;

            // The flag is cleared right before MostrarCores, so that call starts from the no-color
            // state for this grid.
            mostraCoresVencto = false;
            MostrarCores();
            // Hidden only after UpdateTotals and MostrarCores have run on the full column set.
            fgVencto.Cols[2].Visible = false;

            this.Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgVencto.AllowEditing = false;
            // Shows the outline down to level 1. The next line records the same level in
            // nivelContraidoVencto so other code can tell the current collapse depth.
            fgVencto.Tree.Show(1);
            nivelContraidoVencto = 1;
            // The same EstiloVencto call closes all four Monta methods.
            EstiloVencto();
            #endregion
        }

        /// <summary>
        /// Builds the same layout as MontaPlanilhaVencto: identical captions, hidden columns 2 and
        /// 19, and a width of 100 on column 10. It uses the fgEmissao grid and its own color flag
        /// and level field.
        /// </summary>
        private void MontaPlanilhaEmissao()
        {
            this.Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;
            #region Cores

            fgEmissao.Tree.Clear();
            fgEmissao.Clear();
            fgEmissao.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgEmissao.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly | C1.Win.C1FlexGrid.AllowMergingEnum.Nodes | C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly;
            fgEmissao.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;
            fgEmissao.Cols[0].Width = fgEmissao.Cols.DefaultSize / 4;
            fgEmissao.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols | C1.Win.C1FlexGrid.TreeStyleFlags.Lines;
            fgEmissao.Tree.Column = 1;
            fgEmissao.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fgEmissao.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            fgEmissao.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange;
            fgEmissao.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid;
            fgEmissao.Styles.Highlight.BackColor = Color.Red;
            fgEmissao.DataSource = GetDataSource();
            fgEmissao.Tree.Column = 1;
            fgEmissao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
            fgEmissao.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgEmissao.AllowAddNew = false;
            fgEmissao.AllowDelete = false;

            fgEmissao[0, 1] = "";
            fgEmissao[0, 3] = "Título";
            fgEmissao[0, 4] = "Vencto";
            fgEmissao[0, 5] = "Emissão";
            fgEmissao[0, 6] = "Fornecedor";
            fgEmissao[0, 7] = "CPF/CNPJ";
            fgEmissao[0, 8] = "Observação";
            fgEmissao[0, 9] = "Moeda";
            fgEmissao[0, 10] = "Valor em aberto";
            fgEmissao[0, 11] = "Valor corrigido";
            fgEmissao[0, 12] = "Conta/banco";
            fgEmissao[0, 13] = "Documento";
            fgEmissao[0, 14] = "NF";
            fgEmissao[0, 15] = "Série";
            fgEmissao[0, 16] = "Ordem Compra";
            fgEmissao[0, 17] = "Cobrança";
            fgEmissao[0, 18] = "Filial";
            fgEmissao[0, 20] = "Valor Moeda";
            fgEmissao[0, 21] = "Valor Juros";
            fgEmissao[0, 22] = "Dias Atraso";
            fgEmissao.Cols[19].Visible = false;

            UpdateTotals();

            fgEmissao.Cols[10].Width = 100;

            // mostraCoresEmissao is cleared before MostrarCores, as in the Vencto grid.
            mostraCoresEmissao = false;
            MostrarCores();
            fgEmissao.Cols[2].Visible = false;

            this.Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgEmissao.AllowEditing = false;
            fgEmissao.Tree.Show(1);
            // Keeps nivelContraidoEmissao equal to the level passed to Tree.Show just above.
            nivelContraidoEmissao = 1;
            EstiloVencto();
            #endregion
        }

        /// <summary>
        /// Builds a summary grid with a shorter layout of eight captioned columns. No columns are
        /// hidden, and column 2 is visible here.
        /// </summary>
        private void MontaPlanilhaCurvaABC()
        {
            this.Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;
            #region Cores

            fgCurvaABC.Tree.Clear();
            fgCurvaABC.Clear();
            fgCurvaABC.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgCurvaABC.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly | C1.Win.C1FlexGrid.AllowMergingEnum.Nodes | C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly;
            fgCurvaABC.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;
            fgCurvaABC.Cols[0].Width = fgCurvaABC.Cols.DefaultSize / 4;
            fgCurvaABC.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols | C1.Win.C1FlexGrid.TreeStyleFlags.Lines;
            fgCurvaABC.Tree.Column = 1;
            fgCurvaABC.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fgCurvaABC.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            fgCurvaABC.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange;
            fgCurvaABC.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid;
            fgCurvaABC.Styles.Highlight.BackColor = Color.Red;
            fgCurvaABC.DataSource = GetDataSource();
            fgCurvaABC.Tree.Column = 1;
            fgCurvaABC.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
            fgCurvaABC.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgCurvaABC.AllowAddNew = false;
            fgCurvaABC.AllowDelete = false;

            fgCurvaABC[0, 1] = "";
            // Unlike the other grids, column 2 carries a visible caption (Fornecedor), and amounts
            // start at column 3.
            fgCurvaABC[0, 2] = "Fornecedor";
            fgCurvaABC[0, 3] = "Valor";
            fgCurvaABC[0, 4] = "Saldo";
            fgCurvaABC[0, 5] = "Valor Corrigido";
            fgCurvaABC[0, 6] = "Valor Aberto Moeda";
            fgCurvaABC[0, 7] = "Valor Juros";
            fgCurvaABC[0, 8] = "Moeda";

            UpdateTotals();

            // Explicit widths cover columns 2 to 7. Column 6 gets 130 because its caption, Valor
            // Aberto Moeda, is the longest. Column 8 keeps the default width.
            fgCurvaABC.Cols[2].Width = 250;
            fgCurvaABC.Cols[3].Width = 100;
            fgCurvaABC.Cols[4].Width = 100;
            fgCurvaABC.Cols[5].Width = 100;
            fgCurvaABC.Cols[6].Width = 130;
            fgCurvaABC.Cols[7].Width = 100;

            // mostraCoresCurvaABC is reset before MostrarCores, matching the other builders.
            mostraCoresCurvaABC = false;
            MostrarCores();
            this.Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgCurvaABC.AllowEditing = false;
            fgCurvaABC.Tree.Show(1);
            // nivelContraidoCurvaABC mirrors the Tree.Show(1) level.
            nivelContraidoCurvaABC = 1;
            EstiloVencto();
            #endregion
        }

        /// <summary>
        /// Builds a grid like the Vencto one but without a Conta/banco column, so every column
        /// after Valor corrigido sits one index lower.
        /// </summary>
        private void MontaPlanilhaContaBanco()
        {
            this.Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;
            #region Cores

            fgContaBanco.Tree.Clear();
            fgContaBanco.Clear();
            fgContaBanco.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgContaBanco.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly | C1.Win.C1FlexGrid.AllowMergingEnum.Nodes | C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly;
            fgContaBanco.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;
            fgContaBanco.Cols[0].Width = fgContaBanco.Cols.DefaultSize / 4;
            fgContaBanco.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols | C1.Win.C1FlexGrid.TreeStyleFlags.Lines;
            fgContaBanco.Tree.Column = 1;
            fgContaBanco.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fgContaBanco.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            fgContaBanco.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange;
            fgContaBanco.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid;
            fgContaBanco.Styles.Highlight.BackColor = Color.Red;
            fgContaBanco.DataSource = GetDataSource();
            fgContaBanco.Tree.Column = 1;
            fgContaBanco.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
            fgContaBanco.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgContaBanco.AllowAddNew = false;
            fgContaBanco.AllowDelete = false;

            fgContaBanco[0, 1] = "";
            fgContaBanco[0, 3] = "Título";
            fgContaBanco[0, 4] = "Vencto";
            fgContaBanco[0, 5] = "Emissão";
            fgContaBanco[0, 6] = "Fornecedor";
            fgContaBanco[0, 7] = "CPF/CNPJ";
            fgContaBanco[0, 8] = "Observação";
            fgContaBanco[0, 9] = "Moeda";
            fgContaBanco[0, 10] = "Valor em aberto";
            fgContaBanco[0, 11] = "Valor corrigido";
            // Documento is at column 12 here, against 13 in the Vencto and Emissão grids, because
            // Conta/banco is absent. The later captions shift down by one as well.
            fgContaBanco[0, 12] = "Documento";
            fgContaBanco[0, 13] = "NF";
            fgContaBanco[0, 14] = "Série";
            fgContaBanco[0, 15] = "Ordem Compra";
            fgContaBanco[0, 16] = "Cobrança";
            fgContaBanco[0, 17] = "Filial";
            fgContaBanco[0, 19] = "Valor Moeda";
            fgContaBanco[0, 20] = "Valor Juros";
            fgContaBanco[0, 21] = "Dias Atraso";
            // The hidden helper column is 18 here, against 19 in the Vencto and Emissão grids, for
            // the same one-column shift.
            fgContaBanco.Cols[18].Visible = false;

            UpdateTotals();

            fgContaBanco.Cols[10].Width = 100;

            mostraCoresContaBanco = false;
            MostrarCores();
            // Column 2 stays hidden, as in the Vencto and Emissão grids.
            fgContaBanco.Cols[2].Visible = false;

            this.Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgContaBanco.AllowEditing = false;
            fgContaBanco.Tree.Show(1);
            // nivelContraidoContaBanco is set to 1 to agree with the Tree.Show call above.
            nivelContraidoContaBanco = 1;
            EstiloVencto();
            #endregion
        }
    }
}
