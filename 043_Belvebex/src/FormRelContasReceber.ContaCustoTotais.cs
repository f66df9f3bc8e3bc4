/*
 * Builds the cost-account grid fgContaCusto as a tree over a bound data source, and rebuilds the
 * group and grand totals on whichever report tab is selected. MontaPlanilhaContaCusto clears and
 * configures the grid, binds GetDataSource, labels the header row and calls UpdateTotals. It then
 * sets the colour flag, calls MostrarCores, hides columns, collapses the tree to level 1 and calls
 * EstiloVencto. UpdateTotals tests the tab flags in a fixed order and acts only on the grid of the
 * first tab found selected; fgContaCusto is the grid handled for GuiaContaReceita. The wait cursor
 * stays up from the start of the build until just before the tree is collapsed.
 */
using C1.Win.C1FlexGrid;
using C1.Win.C1Command;
using System.Drawing;
using System.Windows.Forms;
using DataTree;


namespace Belvebex
{
    #region FormRelContasReceber

    // Classe do formulario
    public partial class FormRelContasReceber : Form
    {
        /// <summary>
        /// Rebuilds fgContaCusto from scratch each time it is called, so earlier nodes, subtotals
        /// and header text are discarded.
        /// </summary>
        private void MontaPlanilhaContaCusto()
        {
            // Assigning Cursor.Current as well as the form's Cursor makes the wait cursor show at
            // once, while the rebuild runs on the UI thread.
            Cursor = Cursors.AppStarting;
            Cursor.Current = this.Cursor;

            // Limpa Planilha
            fgContaCusto.Tree.Clear();
            // The tree nodes are cleared before the cell contents so that no outline state
            // survives into the new binding.
            fgContaCusto.Clear();

            fgContaCusto.AllowSorting = AllowSortingEnum.None;

            // Merging by nodes lets a node row's caption spread across empty cells to its right.
            fgContaCusto.AllowMerging = AllowMergingEnum.Nodes;
            fgContaCusto.SelectionMode = SelectionModeEnum.Cell;
            // Column 0 is the fixed row-header column; a quarter of the default width keeps it as
            // a narrow margin.
            fgContaCusto.Cols[0].Width = fgContaCusto.Cols.DefaultSize / 4;

            fgContaCusto.Tree.Style = TreeStyleFlags.Simple;
            // The outline buttons and indentation are drawn in column 1, which is why its header
            // is left blank below.
            fgContaCusto.Tree.Column = 1;

            fgContaCusto.Styles.Normal.Border.Style = BorderStyleEnum.None;

            fgContaCusto.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
            // This later assignment replaces the Cell mode set above, so whole row ranges are what
            // get selected.
            fgContaCusto.SelectionMode = SelectionModeEnum.RowRange;
            fgContaCusto.FocusRect = FocusRectEnum.Solid;

            fgContaCusto.Styles.Highlight.BackColor = Color.Red;


            // Binding rebuilds the columns from the data source, so captions, formats and
            // visibility must be applied after this line and not before.
            fgContaCusto.DataSource = GetDataSource();
            // Configura scroll da arvore
            fgContaCusto.Tree.Column = 1;
            // Any subtotal rows left after binding are removed here, so UpdateTotals starts from
            // plain data rows.
            fgContaCusto.Subtotal(AggregateEnum.Clear);

            fgContaCusto.AllowSorting = AllowSortingEnum.None;
            fgContaCusto.AllowAddNew = false;
            fgContaCusto.AllowDelete = false;

            // Row 0 is the header row; column 2 gets no caption because it is hidden further down.
            fgContaCusto[0, 1] = "";
            fgContaCusto[0, 3] = "Título";
            fgContaCusto[0, 4] = "Vencto";
            fgContaCusto[0, 5] = "Emissão";
            fgContaCusto[0, 6] = "Cliente";
            fgContaCusto[0, 7] = "CPF/CNPJ";
            fgContaCusto[0, 8] = "Moeda";
            fgContaCusto[0, 9] = "Valor em aberto";
            fgContaCusto[0, 10] = "Valor corrigido";
            fgContaCusto[0, 11] = "Conta/banco";
            fgContaCusto[0, 12] = "Título bancário";
            fgContaCusto[0, 13] = "NF";
            fgContaCusto[0, 14] = "Série";
            fgContaCusto[0, 15] = "Pedido";
            fgContaCusto[0, 16] = "Cobrança";
            fgContaCusto[0, 17] = "Filial";
            fgContaCusto[0, 18] = "Vencido";
            fgContaCusto[0, 19] = "Valor Moeda";
            fgContaCusto[0, 20] = "Valor Juros";
            fgContaCusto[0, 21] = "Dias Atraso";

            // Column 18 (Vencido) stays in the data but is not shown.
            fgContaCusto.Cols[18].Visible = false;

            // UpdateTotals changes this grid only when GuiaContaReceita is the selected tab; with
            // another tab selected it recomputes that tab's grid instead, and fgContaCusto keeps
            // no subtotals.
            UpdateTotals();

            // Columns 9 and 10 hold the monetary values, and a fixed width of 100 is set after
            // UpdateTotals, so it replaces any width AutoSizeCols gave them.
            fgContaCusto.Cols[9].Width = 100;
            fgContaCusto.Cols[10].Width = 100;



            // The flag is reset before MostrarCores so that call always runs with colours switched
            // off after a rebuild.
            mostraCoresContaCusto = false;
            MostrarCores();



            // Esconde coluna da cor do titulo
            fgContaCusto.Cols[2].Visible = false;

            Cursor = Cursors.Default;
            Cursor.Current = Cursor;

            // Editing is turned off only after headers and totals have been written into cells.
            fgContaCusto.AllowEditing = false;
            // Showing level 1 collapses every node below the first outline level, and
            // nivelContraidoContaCusto records that level to match.
            fgContaCusto.Tree.Show(1);
            nivelContraidoContaCusto = 1;
            EstiloVencto();
        }


        /// <summary>
        /// Recomputes subtotals for only one grid, picked by the first selected tab in this else-if
        /// chain; each branch clears old subtotal rows first so repeated calls do not stack them.
        /// </summary>
        private void UpdateTotals()
        {
            if (this.GuiaVencto.IsSelected)
            {
                // Clearing first matters because Subtotal inserts new rows each time it is called.
                fgVencto.Subtotal(AggregateEnum.Clear);
                try
                {
                    // Sums column 10 at outline level 0 each time the value in column 2 changes,
                    // and the "{0}" caption is replaced by that group value; rows with A, A, B in
                    // column 2 give two subtotal rows, captioned A and B.
                    fgVencto.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}");
                    fgVencto.Subtotal(AggregateEnum.Sum, 0, 2, 11, "{0}");
                    fgVencto.Subtotal(AggregateEnum.Sum, 0, 2, 20, "{0}");
                }
                catch { }


                // The format displays 1234567.5 as 1,234,567.50, with separators taken from the
                // current culture.
                fgVencto.Cols[10].Format = "###,###,##0.00";
                fgVencto.Cols[11].Format = "###,###,##0.00";
                fgVencto.Cols[20].Format = "###,###,##0.00";
                fgVencto.Cols[21].Format = "###,###,##0.00";
                // Atualiza totais
                fgVencto.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                fgVencto.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral");
                fgVencto.Subtotal(AggregateEnum.Sum, -1, -1, 20, "Total Geral");
                // Columns are sized after the totals rows exist, so the largest sums fit.
                fgVencto.AutoSizeCols();

            }
            else if (this.GuiaEmissao.IsSelected)
            {
                fgEmissao.Subtotal(AggregateEnum.Clear);


                try
                {
                    // The Emissão grid sums columns 11 and 12, one position to the right of the
                    // Vencto grid's 10 and 11.
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 11, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 12, "{0}");
                }
                catch { }

                fgEmissao.Cols[11].Format = "###,###,##0.00";
                fgEmissao.Cols[12].Format = "###,###,##0.00";
                fgEmissao.Cols[21].Format = "###,###,##0.00";
                fgEmissao.Cols[22].Format = "###,###,##0.00";
                // Atualiza totais
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral");
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 12, "Total Geral");
                fgEmissao.AutoSizeCols();
            }

            else if (this.GuiaCurvaABC.IsSelected)
            {
                // The Curva ABC grid gets no per-group subtotals, only grand totals for columns 3
                // through 7.
                fgCurvaABC.Subtotal(AggregateEnum.Clear);

                fgCurvaABC.Cols[3].Format = "###,###,##0.00";
                fgCurvaABC.Cols[4].Format = "###,###,##0.00";
                fgCurvaABC.Cols[5].Format = "###,###,##0.00";
                fgCurvaABC.Cols[6].Format = "###,###,##0.00";
                fgCurvaABC.Cols[7].Format = "###,###,##0.00";


                // Atualiza totais
                fgCurvaABC.Subtotal(AggregateEnum.Sum, -1, -1, 3, "Total Geral");
                fgCurvaABC.Subtotal(AggregateEnum.Sum, -1, -1, 4, "Total Geral");
                fgCurvaABC.Subtotal(AggregateEnum.Sum, -1, -1, 5, "Total Geral");
                fgCurvaABC.Subtotal(AggregateEnum.Sum, -1, -1, 6, "Total Geral");
                fgCurvaABC.Subtotal(AggregateEnum.Sum, -1, -1, 7, "Total Geral");
                fgCurvaABC.AutoSizeCols();
            }

            else if (this.GuiaContaBanco.IsSelected)
            {
                fgContaBanco.Subtotal(AggregateEnum.Clear);
                try
                {
                    fgContaBanco.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}");
                    fgContaBanco.Subtotal(AggregateEnum.Sum, 0, 2, 11, "{0}");
                }
                catch { }

                fgContaBanco.Cols[10].Format = "###,###,##0.00";
                fgContaBanco.Cols[11].Format = "###,###,##0.00";
                fgContaBanco.Cols[19].Format = "###,###,##0.00";
                fgContaBanco.Cols[20].Format = "###,###,##0.00";
                // Atualiza totais
                fgContaBanco.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                fgContaBanco.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral");
                fgContaBanco.AutoSizeCols();
            }

            else if (this.GuiaCliente.IsSelected)
            {
                fgCliente.Subtotal(AggregateEnum.Clear);
                try
                {
                    fgCliente.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}");
                    fgCliente.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}");
                }
                catch { }
                fgCliente.Cols[9].Format = "###,###,##0.00";
                fgCliente.Cols[10].Format = "###,###,##0.00";
                fgCliente.Cols[19].Format = "###,###,##0.00";
                fgCliente.Cols[20].Format = "###,###,##0.00";
                // Atualiza totais
                fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral");
                fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                fgCliente.AutoSizeCols();
            }

            else if (this.GuiaRepresentante.IsSelected)
            {
                fgRepresentante.Subtotal(AggregateEnum.Clear);
                try
                {
                    fgRepresentante.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}");
                    fgRepresentante.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}");
                }
                catch { }
                fgRepresentante.Cols[9].Format = "###,###,##0.00";
                fgRepresentante.Cols[10].Format = "###,###,##0.00";
                fgRepresentante.Cols[22].Format = "###,###,##0.00";
                fgRepresentante.Cols[23].Format = "###,###,##0.00";
                // Atualiza totais
                fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral");
                fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                fgRepresentante.AutoSizeCols();
            }
            else if (this.GuiaCidade.IsSelected)
            {
                fgCidade.Subtotal(AggregateEnum.Clear);
                try
                {
                    fgCidade.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}");
                    fgCidade.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}");
                }
                catch { }
                fgCidade.Cols[9].Format = "###,###,##0.00";
                fgCidade.Cols[10].Format = "###,###,##0.00";
                fgCidade.Cols[19].Format = "###,###,##0.00";
                fgCidade.Cols[20].Format = "###,###,##0.00";
                // Atualiza totais
                fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral");
                fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                fgCidade.AutoSizeCols();
            }
            else if (this.GuiaCobranca.IsSelected)
            {
                fgCobranca.Subtotal(AggregateEnum.Clear);
                try
                {
                    fgCobranca.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}");
                    fgCobranca.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}");
                }
                catch { }
                fgCobranca.Cols[9].Format = "###,###,##0.00";
                fgCobranca.Cols[10].Format = "###,###,##0.00";
                fgCobranca.Cols[18].Format = "###,###,##0.00";
                fgCobranca.Cols[19].Format = "###,###,##0.00";
                // Atualiza totais
                fgCobranca.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral");
                fgCobranca.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                fgCobranca.AutoSizeCols();
            }

            else if (this.GuiaContaReceita.IsSelected)
            {
                // Groups on column 2, the column MontaPlanilhaContaCusto hides, and sums columns 9
                // and 10, which are labelled there as Valor em aberto and Valor corrigido.
                fgContaCusto.Subtotal(AggregateEnum.Clear);
                try
                {
                    fgContaCusto.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}");
                    fgContaCusto.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}");
                }
                catch { }
                fgContaCusto.Cols[9].Format = "###,###,##0.00";
                fgContaCusto.Cols[10].Format = "###,###,##0.00";
                fgContaCusto.Cols[19].Format = "###,###,##0.00";
                fgContaCusto.Cols[20].Format = "###,###,##0.00";
                // Atualiza totais
                fgContaCusto.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral");
                fgContaCusto.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                fgContaCusto.AutoSizeCols();
            }
        }
    }
    #endregion
}
