/*
 * Rebuilds the subtotal and grand-total rows of the report grid that belongs to the selected tab,
 * using C1FlexGrid's Subtotal API. UpdateTotals checks the tabs in a fixed order and handles only
 * the first one that is selected. Every branch first clears that grid's existing subtotal rows.
 * Most branches then add group rows captioned with the group value, set numeric display formats on
 * whole columns, add "Total Geral" rows and auto-size the columns. The tabs and grids are form
 * fields shared with the rest of the partial class, and maxNiveis is overwritten with 5 on every
 * call. Exceptions raised inside the try blocks are discarded, so a failing aggregate can leave a
 * grid partly totalled while the method carries on.
 */
using System.Windows.Forms;
using C1.Win.C1FlexGrid;


namespace Belvebex
{
    public partial class FormRelatNFArvore : System.Windows.Forms.Form
    {
        /// <summary>
        /// Only the grid of the first tab whose IsSelected is true is touched, and the final else
        /// falls back to fgCurvaProduto. Because each branch starts with a Clear, calling this
        /// again after reloading data or switching tabs recomputes the totals from scratch instead
        /// of adding to them.
        /// </summary>
        private void UpdateTotals()
        {
            // This is set to 5 on every call, so the Notas, TipoInsc and Produtos loops always
            // cover outline levels 2 through 5 whatever value the field held before. Other code
            // that reads maxNiveis sees 5 once this has run.
            maxNiveis = 5;
            if (GuiaNotas.IsSelected)
            {
                // Clear removes the subtotal rows left by the previous call. Without it, each
                // refresh would stack another set of group and total rows on top of the old ones.
                fg.Subtotal(AggregateEnum.Clear);
                // The catch sits outside the loop, so an exception on any call abandons every
                // remaining column and level. For example, a failure at level 3 on column 12 skips
                // level 3's columns 13 and 15 and all of levels 4 and 5.
                try
                {
                    // Each pass uses n both as the outline level and as the column whose value
                    // changes start a new group. Level 2 groups on column 2, level 3 on column 3,
                    // and so on up to level 5 on column 5, giving four nested grouping levels.
                    for (int n = 2; n <= maxNiveis; n++)
                    {
                        // The "{0}" caption is filled with the group's value, so each subtotal row
                        // is labelled by the key it totals.
                        fg.Subtotal(AggregateEnum.Sum, n, n, 9, "{0}");
                        fg.Subtotal(AggregateEnum.Sum, n, n, 10, "{0}");
                        fg.Subtotal(AggregateEnum.Sum, n, n, 11, "{0}");
                        fg.Subtotal(AggregateEnum.Sum, n, n, 12, "{0}");
                        // Column 13 uses the library's Percent aggregate, while columns 9–12 and
                        // 15 are summed. Six calls per level over four levels make 24 group
                        // aggregates.
                        fg.Subtotal(AggregateEnum.Percent, n, n, 13, "{0}");
                        fg.Subtotal(AggregateEnum.Sum, n, n, 15, "{0}");
                    }
                }
                catch { }
                // Formats apply to whole columns, so they cover both data rows and the subtotal
                // rows just added. "###,###,##0.00" shows group separators and two decimals, so
                // 1234567.891 displays as 1,234,567.89 with the current culture's separators.
                // Column 8 is formatted here even though it gets no subtotal.
                fg.Cols[8].Format = "###,###,##0.00";
                fg.Cols[9].Format = "###,###,##0.00";
                fg.Cols[10].Format = "###,###,##0.00";
                fg.Cols[11].Format = "###,###,##0.00";
                fg.Cols[12].Format = "###,###,##0.00";
                fg.Cols[13].Format = "###,###,##0.00";
                // Column 15 shows four decimals instead of two, so 1234.5 displays as 1,234.5000.
                fg.Cols[15].Format = "###,###,##0.0000";
                try
                {
                    // Level 0 with group column -1 produces a single "Total Geral" row over the
                    // grid. These calls sit in their own try, so a failure in the group loop above
                    // does not stop the grand totals from being added.
                    fg.Subtotal(AggregateEnum.Sum, 0, -1, 9, "Total Geral");
                    fg.Subtotal(AggregateEnum.Sum, 0, -1, 10, "Total Geral");
                    fg.Subtotal(AggregateEnum.Sum, 0, -1, 11, "Total Geral");
                    fg.Subtotal(AggregateEnum.Sum, 0, -1, 12, "Total Geral");
                    fg.Subtotal(AggregateEnum.Percent, 0, -1, 13, "Total Geral");
                    fg.Subtotal(AggregateEnum.Sum, 0, -1, 15, "Total Geral");
                }
                catch { }
                // Widths are recalculated last, after totals and formats, so the formatted sums
                // and captions fit their columns.
                fg.AutoSizeCols();
            }
            else
            if (GuiaTipoInsc.IsSelected)
            {
                // This follows the same sequence as the Notas branch but on fgTipoInsc, with five
                // aggregate columns (9–13) and no column 15. That gives 20 group aggregates across
                // levels 2–5.
                fgTipoInsc.Subtotal(AggregateEnum.Clear);
                try
                {
                    for (int n = 2; n <= maxNiveis; n++)
                    {
                        // Columns 9–12 are summed and column 13 uses Percent, grouped by column n
                        // at level n as in the Notas loop.
                        fgTipoInsc.Subtotal(AggregateEnum.Sum, n, n, 9, "{0}");
                        fgTipoInsc.Subtotal(AggregateEnum.Sum, n, n, 10, "{0}");
                        fgTipoInsc.Subtotal(AggregateEnum.Sum, n, n, 11, "{0}");
                        fgTipoInsc.Subtotal(AggregateEnum.Sum, n, n, 12, "{0}");
                        fgTipoInsc.Subtotal(AggregateEnum.Percent, n, n, 13, "{0}");
                    }
                }
                catch { }
                // Column 8 is formatted but never aggregated, the same as in the Notas grid.
                fgTipoInsc.Cols[8].Format = "###,###,##0.00";
                fgTipoInsc.Cols[9].Format = "###,###,##0.00";
                fgTipoInsc.Cols[10].Format = "###,###,##0.00";
                fgTipoInsc.Cols[11].Format = "###,###,##0.00";
                fgTipoInsc.Cols[12].Format = "###,###,##0.00";
                fgTipoInsc.Cols[13].Format = "###,###,##0.00";
                try
                {
                    // The grand totals mirror the group columns: sums on 9–12 and Percent on 13,
                    // all in one try.
                    fgTipoInsc.Subtotal(AggregateEnum.Sum, 0, -1, 9, "Total Geral");
                    fgTipoInsc.Subtotal(AggregateEnum.Sum, 0, -1, 10, "Total Geral");
                    fgTipoInsc.Subtotal(AggregateEnum.Sum, 0, -1, 11, "Total Geral");
                    fgTipoInsc.Subtotal(AggregateEnum.Sum, 0, -1, 12, "Total Geral");
                    fgTipoInsc.Subtotal(AggregateEnum.Percent, 0, -1, 13, "Total Geral");
                }
                catch { }
                // Columns are resized once the formats and both kinds of totals are in place.
                fgTipoInsc.AutoSizeCols();
            }
            else if (GuiaNFProdutosSTIPI.IsSelected)
            {
                // The STIPI grid sums columns 6 and 8–12 only. Column 7 is formatted below but
                // never aggregated.
                fgProdutoNFSTIPI.Subtotal(AggregateEnum.Clear);
                try
                {
                    // The bound is maxNiveisNFProdutosSTIPI rather than maxNiveis, so this grid's
                    // depth does not follow the 5 set at the top. If that field is below 2, the
                    // loop runs zero times and only the grand totals are added.
                    for (int n = 2; n <= maxNiveisNFProdutosSTIPI; n++)
                    {
                        fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, n, n, 6, "{0}");
                        fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, n, n, 8, "{0}");
                        fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, n, n, 9, "{0}");
                        fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, n, n, 10, "{0}");
                        fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, n, n, 11, "{0}");
                        fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, n, n, 12, "{0}");
                    }
                }
                catch { }
                // Columns 6 through 12 all get two decimals, including the unaggregated column 7.
                fgProdutoNFSTIPI.Cols[6].Format = "###,###,##0.00";
                fgProdutoNFSTIPI.Cols[7].Format = "###,###,##0.00";
                fgProdutoNFSTIPI.Cols[8].Format = "###,###,##0.00";
                fgProdutoNFSTIPI.Cols[9].Format = "###,###,##0.00";
                fgProdutoNFSTIPI.Cols[10].Format = "###,###,##0.00";
                fgProdutoNFSTIPI.Cols[11].Format = "###,###,##0.00";
                fgProdutoNFSTIPI.Cols[12].Format = "###,###,##0.00";
                try
                {
                    // The grand-total sums cover the same six columns as the group loop. This grid
                    // has no Percent column.
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral");
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 8, "Total Geral");
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 9, "Total Geral");
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 10, "Total Geral");
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 11, "Total Geral");
                    fgProdutoNFSTIPI.Subtotal(AggregateEnum.Sum, 0, -1, 12, "Total Geral");
                }
                catch { }
                fgProdutoNFSTIPI.AutoSizeCols();
            }
            else
            if (GuiaCFOP.IsSelected)
            {
                // The CFOP branch adds per-level subtotals only. No "Total Geral" row is created
                // here.
                fgCFOP.Subtotal(AggregateEnum.Clear);
                try
                {
                    // The depth comes from maxNiveisCFOP. Each level sums ten columns, skipping 12
                    // and 19, which are neither aggregated nor formatted in this branch.
                    for (int n = 2; n <= maxNiveisCFOP; n++)
                    {
                        fgCFOP.Subtotal(AggregateEnum.Sum, n, n, 11, "{0}");
                        fgCFOP.Subtotal(AggregateEnum.Sum, n, n, 13, "{0}");
                        fgCFOP.Subtotal(AggregateEnum.Sum, n, n, 14, "{0}");
                        fgCFOP.Subtotal(AggregateEnum.Sum, n, n, 15, "{0}");
                        fgCFOP.Subtotal(AggregateEnum.Sum, n, n, 16, "{0}");
                        fgCFOP.Subtotal(AggregateEnum.Sum, n, n, 17, "{0}");
                        fgCFOP.Subtotal(AggregateEnum.Sum, n, n, 18, "{0}");
                        fgCFOP.Subtotal(AggregateEnum.Sum, n, n, 20, "{0}");
                        fgCFOP.Subtotal(AggregateEnum.Sum, n, n, 21, "{0}");
                        fgCFOP.Subtotal(AggregateEnum.Sum, n, n, 22, "{0}");
                    }
                }
                catch { }
                // The formats cover exactly the ten summed columns.
                fgCFOP.Cols[11].Format = "###,###,##0.00";

                fgCFOP.Cols[13].Format = "###,###,##0.00";
                fgCFOP.Cols[14].Format = "###,###,##0.00";
                fgCFOP.Cols[15].Format = "###,###,##0.00";
                fgCFOP.Cols[16].Format = "###,###,##0.00";
                fgCFOP.Cols[17].Format = "###,###,##0.00";
                fgCFOP.Cols[18].Format = "###,###,##0.00";
                fgCFOP.Cols[20].Format = "###,###,##0.00";
                fgCFOP.Cols[21].Format = "###,###,##0.00";

                fgCFOP.Cols[22].Format = "###,###,##0.00";
                // The widths are refitted to the new subtotal rows.
                fgCFOP.AutoSizeCols();
            }
            else if (GuiaProdutos.IsSelected)
            {
                // The product grid has eight aggregated columns, with Percent on column 12 and
                // sums on the rest, over levels 2 to maxNiveis, which is 5.
                fgProduto.Subtotal(AggregateEnum.Clear);
                try
                {
                    // Levels 2–5 are grouped on columns 2–5 in turn, giving 32 group aggregate
                    // calls when none fails.
                    for (int n = 2; n <= maxNiveis; n++)
                    {
                        fgProduto.Subtotal(AggregateEnum.Sum, n, n, 9, "{0}");
                        fgProduto.Subtotal(AggregateEnum.Sum, n, n, 10, "{0}");
                        fgProduto.Subtotal(AggregateEnum.Sum, n, n, 11, "{0}");
                        fgProduto.Subtotal(AggregateEnum.Percent, n, n, 12, "{0}");
                        fgProduto.Subtotal(AggregateEnum.Sum, n, n, 14, "{0}");
                        fgProduto.Subtotal(AggregateEnum.Sum, n, n, 15, "{0}");
                        fgProduto.Subtotal(AggregateEnum.Sum, n, n, 16, "{0}");
                        fgProduto.Subtotal(AggregateEnum.Sum, n, n, 17, "{0}");
                    }
                }
                catch { }
                // Column 8 is formatted without a total. Column 17 below gets four decimals while
                // the rest get two.
                fgProduto.Cols[8].Format = "###,###,##0.00";
                fgProduto.Cols[9].Format = "###,###,##0.00";
                fgProduto.Cols[10].Format = "###,###,##0.00";
                fgProduto.Cols[11].Format = "###,###,##0.00";
                fgProduto.Cols[12].Format = "###,###,##0.00";
                fgProduto.Cols[14].Format = "###,###,##0.00";
                fgProduto.Cols[15].Format = "###,###,##0.00";
                fgProduto.Cols[16].Format = "###,###,##0.00";
                fgProduto.Cols[17].Format = "###,###,##0.0000";
                try
                {
                    // The grand totals repeat the eight group columns, with Percent again on
                    // column 12, in one try, so a failure on column 12 skips 14–17.
                    fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 9, "Total Geral");
                    fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 10, "Total Geral");
                    fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 11, "Total Geral");
                    fgProduto.Subtotal(AggregateEnum.Percent, 0, -1, 12, "Total Geral");
                    fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 14, "Total Geral");
                    fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 15, "Total Geral");
                    fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 16, "Total Geral");
                    fgProduto.Subtotal(AggregateEnum.Sum, 0, -1, 17, "Total Geral");
                }
                catch { }
                // Widths are adjusted after both the group totals and the grand totals exist.
                fgProduto.AutoSizeCols();
            }
            else
            if (GuiaAnaliseFamilia.IsSelected)
            {
                // The family grid is grouped once, on column 2, rather than through nested levels.
                fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Clear);
                try
                {
                    // The loop body runs once with n = 0, so every call is level 0 grouped on
                    // column 2.
                    for (int n = 0; n < 1; n++)
                    {
                        fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, n, 2, 6, "{0}");
                        fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, n, 2, 7, "{0}");
                        fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, n, 2, 8, "{0}");
                        fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Percent, n, 2, 9, "{0}");
                        fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, n, 2, 10, "{0}");
                        fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, n, 2, 11, "{0}");
                        // Column 12 is passed AggregateEnum.None instead of Sum or Percent. Column
                        // 16 is formatted below without any aggregate call.
                        fgCurvaFamiliaProduto.Subtotal(AggregateEnum.None, n, 2, 12, "{0}");
                        fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, n, 2, 15, "{0}");
                    }
                }
                catch { }
                // Nine columns get two decimals: 6–12, 15 and 16.
                fgCurvaFamiliaProduto.Cols[6].Format = "###,###,##0.00";
                fgCurvaFamiliaProduto.Cols[7].Format = "###,###,##0.00";
                fgCurvaFamiliaProduto.Cols[8].Format = "###,###,##0.00";
                fgCurvaFamiliaProduto.Cols[9].Format = "###,###,##0.00";
                fgCurvaFamiliaProduto.Cols[10].Format = "###,###,##0.00";
                fgCurvaFamiliaProduto.Cols[11].Format = "###,###,##0.00";
                fgCurvaFamiliaProduto.Cols[12].Format = "###,###,##0.00";
                fgCurvaFamiliaProduto.Cols[15].Format = "###,###,##0.00";
                fgCurvaFamiliaProduto.Cols[16].Format = "###,###,##0.00";
                // These grand-total calls use level -1 and sit outside any try, so an exception
                // from one of them leaves UpdateTotals. Only the Percent and None calls below are
                // guarded, each in its own try, so one failing does not skip the other.
                fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 6, "Total Geral");
                fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 7, "Total Geral");
                fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral");
                fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral");
                fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum, -1, -1, 15, "Total Geral");
                try
                {
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Percent, -1, -1, 9, "Total Geral");
                }
                catch { }
                try
                {
                    // This branch ends without AutoSizeCols, so column widths stay as they were
                    // before the totals were added.
                    fgCurvaFamiliaProduto.Subtotal(AggregateEnum.None, -1, -1, 12, "Total Geral");
                }
                catch { }
            }
            else
            if (GuiaPedidosEmissao.IsSelected)
            {
                // The emission grid groups at level 0 on column 2 directly, without a loop. It has
                // twelve aggregate columns, with Percent on column 12.
                fgEmissao.Subtotal(AggregateEnum.Clear);
                try
                {
                    // One try covers all twelve group calls, so a failure on, say, column 15 skips
                    // 16 and 19–24.
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 9, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 10, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 11, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Percent, 0, 2, 12, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 15, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 16, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 19, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 20, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 21, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 22, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 23, "{0}");
                    fgEmissao.Subtotal(AggregateEnum.Sum, 0, 2, 24, "{0}");
                }
                catch { }
                // The formats cover column 8 and the twelve aggregated columns.
                fgEmissao.Cols[8].Format = "###,###,##0.00";
                fgEmissao.Cols[9].Format = "###,###,##0.00";
                fgEmissao.Cols[10].Format = "###,###,##0.00";
                fgEmissao.Cols[11].Format = "###,###,##0.00";
                fgEmissao.Cols[12].Format = "###,###,##0.00";
                fgEmissao.Cols[15].Format = "###,###,##0.00";
                fgEmissao.Cols[16].Format = "###,###,##0.00";
                fgEmissao.Cols[19].Format = "###,###,##0.00";
                fgEmissao.Cols[20].Format = "###,###,##0.00";
                fgEmissao.Cols[21].Format = "###,###,##0.00";
                fgEmissao.Cols[22].Format = "###,###,##0.00";
                fgEmissao.Cols[23].Format = "###,###,##0.00";
                fgEmissao.Cols[24].Format = "###,###,##0.00";
                // The grand totals use level -1 and, apart from the Percent call, run outside a
                // try, so their exceptions propagate to the caller.
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral");
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral");
                try
                {
                    // The Percent grand total is isolated in its own try so that the sums on
                    // columns 15–24 are still added if it throws.
                    fgEmissao.Subtotal(AggregateEnum.Percent, -1, -1, 12, "Total Geral");
                }
                catch { }
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 15, "Total Geral");
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 16, "Total Geral");
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 16, "Total Geral");
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 19, "Total Geral");
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 20, "Total Geral");
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 21, "Total Geral");
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 22, "Total Geral");
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 23, "Total Geral");
                fgEmissao.Subtotal(AggregateEnum.Sum, -1, -1, 24, "Total Geral");
                // Widths are refitted after the last total row is added.
                fgEmissao.AutoSizeCols();
            }
            else
            if (GuiaPedidosCliente.IsSelected)
            {
                // The Cliente, Representante and Situacao branches share one layout. Each has
                // level-0 groups on column 2, sums on columns 8–10 and 12, Percent on column 11,
                // and formats on columns 7–12.
                fgCliente.Subtotal(AggregateEnum.Clear);
                try
                {
                    // One pass with n = 0 gives level 0 grouped on column 2.
                    for (int n = 0; n < 1; n++)
                    {
                        fgCliente.Subtotal(AggregateEnum.Sum, n, 2, 8, "{0}");
                        fgCliente.Subtotal(AggregateEnum.Sum, n, 2, 9, "{0}");
                        fgCliente.Subtotal(AggregateEnum.Sum, n, 2, 10, "{0}");
                        fgCliente.Subtotal(AggregateEnum.Percent, n, 2, 11, "{0}");
                        fgCliente.Subtotal(AggregateEnum.Sum, n, 2, 12, "{0}");
                    }
                }
                catch { }
                // Column 7 is formatted but not aggregated.
                fgCliente.Cols[7].Format = "###,###,##0.00";
                fgCliente.Cols[8].Format = "###,###,##0.00";
                fgCliente.Cols[9].Format = "###,###,##0.00";
                fgCliente.Cols[10].Format = "###,###,##0.00";
                fgCliente.Cols[11].Format = "###,###,##0.00";
                fgCliente.Cols[12].Format = "###,###,##0.00";
                // These grand-total sums are unguarded, so an exception here reaches the caller
                // and skips the rest of the branch.
                fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral");
                fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral");
                fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");

                try
                {
                    // The Percent grand total is guarded separately so that column 12's sum on the
                    // following line still runs.
                    fgCliente.Subtotal(AggregateEnum.Percent, -1, -1, 11, "Total Geral");
                }
                catch { }

                fgCliente.Subtotal(AggregateEnum.Sum, -1, -1, 12, "Total Geral");
                fgCliente.AutoSizeCols();
            }
            else
            if (GuiaCidadeProduto.IsSelected)
            {
                // The city/product grid has four aggregate columns (6–9), Percent on column 9, and
                // groups on column 2 at level 0.
                fgCidadeProduto.Subtotal(AggregateEnum.Clear);
                try
                {
                    for (int n = 0; n < 1; n++)
                    {
                        fgCidadeProduto.Subtotal(AggregateEnum.Sum, n, 2, 6, "{0}");
                        fgCidadeProduto.Subtotal(AggregateEnum.Sum, n, 2, 7, "{0}");
                        fgCidadeProduto.Subtotal(AggregateEnum.Sum, n, 2, 8, "{0}");
                        fgCidadeProduto.Subtotal(AggregateEnum.Percent, n, 2, 9, "{0}");
                    }
                }
                catch { }
                fgCidadeProduto.Cols[6].Format = "###,###,##0.00";
                fgCidadeProduto.Cols[7].Format = "###,###,##0.00";
                fgCidadeProduto.Cols[8].Format = "###,###,##0.00";
                fgCidadeProduto.Cols[9].Format = "###,###,##0.00";
                // The sums on columns 6–8 are unguarded. Only the Percent call below is wrapped.
                fgCidadeProduto.Subtotal(AggregateEnum.Sum, -1, -1, 6, "Total Geral");
                fgCidadeProduto.Subtotal(AggregateEnum.Sum, -1, -1, 7, "Total Geral");
                fgCidadeProduto.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral");

                try
                {
                    fgCidadeProduto.Subtotal(AggregateEnum.Percent, -1, -1, 9, "Total Geral");
                }
                catch { }
                // The columns are resized to fit the totals.
                fgCidadeProduto.AutoSizeCols();

            }
            else
            if (GuiaRepresentante.IsSelected)
            {
                // The Representante grid uses the same column layout and call sequence as the
                // Cliente branch.
                fgRepresentante.Subtotal(AggregateEnum.Clear);
                try
                {
                    for (int n = 0; n < 1; n++)
                    {
                        fgRepresentante.Subtotal(AggregateEnum.Sum, n, 2, 8, "{0}");
                        fgRepresentante.Subtotal(AggregateEnum.Sum, n, 2, 9, "{0}");
                        fgRepresentante.Subtotal(AggregateEnum.Sum, n, 2, 10, "{0}");
                        fgRepresentante.Subtotal(AggregateEnum.Percent, n, 2, 11, "{0}");
                        fgRepresentante.Subtotal(AggregateEnum.Sum, n, 2, 12, "{0}");
                    }
                }
                catch { }
                // These formats match the Cliente grid's columns 7–12.
                fgRepresentante.Cols[7].Format = "###,###,##0.00";
                fgRepresentante.Cols[8].Format = "###,###,##0.00";
                fgRepresentante.Cols[9].Format = "###,###,##0.00";
                fgRepresentante.Cols[10].Format = "###,###,##0.00";
                fgRepresentante.Cols[11].Format = "###,###,##0.00";
                fgRepresentante.Cols[12].Format = "###,###,##0.00";
                fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral");
                fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral");
                fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                try
                {
                    // The guard here lets the column 12 sum after it still run.
                    fgRepresentante.Subtotal(AggregateEnum.Percent, -1, -1, 11, "Total Geral");
                }
                catch { }
                fgRepresentante.Subtotal(AggregateEnum.Sum, -1, -1, 12, "Total Geral");
                fgRepresentante.AutoSizeCols();
            }
            else
            if (GuiaPedidosSituacao.IsSelected)
            {
                // The Situacao grid follows the Cliente layout exactly.
                fgSituacao.Subtotal(AggregateEnum.Clear);
                try
                {
                    for (int n = 0; n < 1; n++)
                    {
                        fgSituacao.Subtotal(AggregateEnum.Sum, n, 2, 8, "{0}");
                        fgSituacao.Subtotal(AggregateEnum.Sum, n, 2, 9, "{0}");
                        fgSituacao.Subtotal(AggregateEnum.Sum, n, 2, 10, "{0}");
                        fgSituacao.Subtotal(AggregateEnum.Percent, n, 2, 11, "{0}");
                        fgSituacao.Subtotal(AggregateEnum.Sum, n, 2, 12, "{0}");
                    }
                }
                catch { }
                fgSituacao.Cols[7].Format = "###,###,##0.00";
                fgSituacao.Cols[8].Format = "###,###,##0.00";
                fgSituacao.Cols[9].Format = "###,###,##0.00";
                fgSituacao.Cols[10].Format = "###,###,##0.00";
                fgSituacao.Cols[11].Format = "###,###,##0.00";
                fgSituacao.Cols[12].Format = "###,###,##0.00";
                fgSituacao.Subtotal(AggregateEnum.Sum, -1, -1, 8, "Total Geral");
                fgSituacao.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral");
                fgSituacao.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                try
                {
                    // Only this Percent call is guarded, and the sums around it are not.
                    fgSituacao.Subtotal(AggregateEnum.Percent, -1, -1, 11, "Total Geral");
                }
                catch { }
                fgSituacao.Subtotal(AggregateEnum.Sum, -1, -1, 12, "Total Geral");
                fgSituacao.AutoSizeCols();
            }
            else
            if (GuiaPedidosCidade.IsSelected)
            {
                // The Cidade and Estado branches share a layout shifted one column right. Each has
                // sums on columns 9–11 and 13, Percent on column 12, and formats on columns 8–13.
                fgCidade.Subtotal(AggregateEnum.Clear);
                try
                {
                    for (int n = 0; n < 1; n++)
                    {
                        // The single pass (n = 0) groups on column 2 at level 0.
                        fgCidade.Subtotal(AggregateEnum.Sum, n, 2, 9, "{0}");
                        fgCidade.Subtotal(AggregateEnum.Sum, n, 2, 10, "{0}");
                        fgCidade.Subtotal(AggregateEnum.Sum, n, 2, 11, "{0}");
                        fgCidade.Subtotal(AggregateEnum.Percent, n, 2, 12, "{0}");
                        fgCidade.Subtotal(AggregateEnum.Sum, n, 2, 13, "{0}");
                    }
                }
                catch { }
                fgCidade.Cols[8].Format = "###,###,##0.00";
                fgCidade.Cols[9].Format = "###,###,##0.00";
                fgCidade.Cols[10].Format = "###,###,##0.00";
                fgCidade.Cols[11].Format = "###,###,##0.00";
                fgCidade.Cols[12].Format = "###,###,##0.00";
                fgCidade.Cols[13].Format = "###,###,##0.00";
                fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral");
                fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral");
                try
                {
                    // The guard keeps the column 13 sum below running if Percent throws.
                    fgCidade.Subtotal(AggregateEnum.Percent, -1, -1, 12, "Total Geral");
                }
                catch { }
                fgCidade.Subtotal(AggregateEnum.Sum, -1, -1, 13, "Total Geral");
                fgCidade.AutoSizeCols();
            }
            else

            if (GuiaPedidosEstado.IsSelected)
            {
                // The Estado grid repeats the Cidade layout on fgEstado.
                fgEstado.Subtotal(AggregateEnum.Clear);
                try
                {
                    for (int n = 0; n < 1; n++)
                    {
                        fgEstado.Subtotal(AggregateEnum.Sum, n, 2, 9, "{0}");
                        fgEstado.Subtotal(AggregateEnum.Sum, n, 2, 10, "{0}");
                        fgEstado.Subtotal(AggregateEnum.Sum, n, 2, 11, "{0}");
                        fgEstado.Subtotal(AggregateEnum.Percent, n, 2, 12, "{0}");
                        fgEstado.Subtotal(AggregateEnum.Sum, n, 2, 13, "{0}");
                    }
                }
                catch { }
                fgEstado.Cols[8].Format = "###,###,##0.00";
                fgEstado.Cols[9].Format = "###,###,##0.00";
                fgEstado.Cols[10].Format = "###,###,##0.00";
                fgEstado.Cols[11].Format = "###,###,##0.00";
                fgEstado.Cols[12].Format = "###,###,##0.00";
                fgEstado.Cols[13].Format = "###,###,##0.00";
                fgEstado.Subtotal(AggregateEnum.Sum, -1, -1, 9, "Total Geral");
                fgEstado.Subtotal(AggregateEnum.Sum, -1, -1, 10, "Total Geral");
                fgEstado.Subtotal(AggregateEnum.Sum, -1, -1, 11, "Total Geral");
                try
                {
                    // As in the Cidade branch, only Percent is wrapped.
                    fgEstado.Subtotal(AggregateEnum.Percent, -1, -1, 12, "Total Geral");
                }
                catch { }
                fgEstado.Subtotal(AggregateEnum.Sum, -1, -1, 13, "Total Geral");
                fgEstado.AutoSizeCols();
            }
            else
            if (GuiaCurvaABCClientes.IsSelected)
            {
                // This curve grid and the next two add no group rows, only one grand-total row.
                // None of them calls AutoSizeCols.
                fgCurvaClientes.Subtotal(AggregateEnum.Clear);
                // The formats are set before the totals, and column 5 is summed but not formatted
                // here.
                fgCurvaClientes.Cols[6].Format = "###,###,##0.00";
                fgCurvaClientes.Cols[7].Format = "###,###,##0.00";
                fgCurvaClientes.Cols[8].Format = "###,###,##0.00";
                try
                {
                    // Level 0 with group column -1 yields one "Total Geral" row. The calls share
                    // one try, so a failure on column 6 skips 7 and 8.
                    fgCurvaClientes.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Total Geral");
                    fgCurvaClientes.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral");
                    fgCurvaClientes.Subtotal(AggregateEnum.Sum, 0, -1, 7, "Total Geral");
                    fgCurvaClientes.Subtotal(AggregateEnum.Percent, 0, -1, 8, "Total Geral");
                }
                catch { }
            }
            else
            if (GuiaCurvaABCSegmento.IsSelected)
            {
                // This grid uses the same layout as fgCurvaClientes: sums on columns 5–7 and
                // Percent on column 8.
                fgCurvaSegmento.Subtotal(AggregateEnum.Clear);
                fgCurvaSegmento.Cols[6].Format = "###,###,##0.00";
                fgCurvaSegmento.Cols[7].Format = "###,###,##0.00";
                fgCurvaSegmento.Cols[8].Format = "###,###,##0.00";
                try
                {
                    fgCurvaSegmento.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Total Geral");
                    fgCurvaSegmento.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral");
                    fgCurvaSegmento.Subtotal(AggregateEnum.Sum, 0, -1, 7, "Total Geral");
                    fgCurvaSegmento.Subtotal(AggregateEnum.Percent, 0, -1, 8, "Total Geral");
                }
                catch
                {
                }
            }
            else
            if (GuiaCurvaGrupoEconomico.IsSelected)
            {
                // This grid has the same three formats and four grand totals as the two curve
                // grids before it.
                fgCurvaGrupoEconomico.Subtotal(AggregateEnum.Clear);
                fgCurvaGrupoEconomico.Cols[6].Format = "###,###,##0.00";
                fgCurvaGrupoEconomico.Cols[7].Format = "###,###,##0.00";
                fgCurvaGrupoEconomico.Cols[8].Format = "###,###,##0.00";
                try
                {
                    fgCurvaGrupoEconomico.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Total Geral");
                    fgCurvaGrupoEconomico.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral");
                    fgCurvaGrupoEconomico.Subtotal(AggregateEnum.Sum, 0, -1, 7, "Total Geral");
                    fgCurvaGrupoEconomico.Subtotal(AggregateEnum.Percent, 0, -1, 8, "Total Geral");
                }
                catch { }
            }
            else
            if (GuiaCurvaABCRepresentante.IsSelected)
            {
                // The layout shifts here: formats on columns 5–9, sums on columns 4–8 and Percent
                // on column 9. Column 4 is summed but left unformatted.
                fgCurvaRepresentante.Subtotal(AggregateEnum.Clear);
                fgCurvaRepresentante.Cols[5].Format = "###,###,##0.00";
                fgCurvaRepresentante.Cols[6].Format = "###,###,##0.00";
                fgCurvaRepresentante.Cols[7].Format = "###,###,##0.00";
                fgCurvaRepresentante.Cols[8].Format = "###,###,##0.00";
                fgCurvaRepresentante.Cols[9].Format = "###,###,##0.00";
                try
                {
                    // Six grand totals share one try, so an exception on an earlier column drops
                    // the later ones, including the Percent on column 9.
                    fgCurvaRepresentante.Subtotal(AggregateEnum.Sum, 0, -1, 4, "Total Geral");
                    fgCurvaRepresentante.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Total Geral");
                    fgCurvaRepresentante.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral");
                    fgCurvaRepresentante.Subtotal(AggregateEnum.Sum, 0, -1, 7, "Total Geral");
                    fgCurvaRepresentante.Subtotal(AggregateEnum.Sum, 0, -1, 8, "Total Geral");
                    fgCurvaRepresentante.Subtotal(AggregateEnum.Percent, 0, -1, 9, "Total Geral");
                }
                catch { }
            }
            else
            {
                // The final else is reached when none of the listed tabs is selected, and it
                // always targets fgCurvaProduto. Here Percent is on column 7, with column 8 summed
                // after it.
                fgCurvaProduto.Subtotal(AggregateEnum.Clear);
                fgCurvaProduto.Cols[5].Format = "###,###,##0.00";
                fgCurvaProduto.Cols[6].Format = "###,###,##0.00";
                fgCurvaProduto.Cols[7].Format = "###,###,##0.00";
                fgCurvaProduto.Cols[8].Format = "###,###,##0.00";
                fgCurvaProduto.Cols[9].Format = "###,###,##0.00";
                try
                {
                    // Inside one try, a failure on the Percent call at column 7 skips the column 8
                    // sum that follows it.
                    fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 4, "Total Geral");
                    fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Total Geral");
                    fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 6, "Total Geral");
                    fgCurvaProduto.Subtotal(AggregateEnum.Percent, 0, -1, 7, "Total Geral");
                    fgCurvaProduto.Subtotal(AggregateEnum.Sum, 0, -1, 8, "Total Geral");
                }
                catch
                {
                }
            }
        }
    }
}
