/*
 * Builds the outline report grids on this form. Each grid builder follows the same order: busy
 * cursor, clear tree and grid, set merging, selection, tree column and subtotal styles, bind
 * GetDataSource(), clear subtotals, write header captions, set level fields, call UpdateTotals,
 * set a color flag and call MostrarCores, hide columns, restore the cursor, lock editing and
 * collapse the tree. UpdateTotals and MostrarCores take no grid argument, so the shared flag and
 * level fields set just before them are what tell the builders apart. Two builders only delegate
 * to AtualizaGrid and AtualizaGridMetaSegmento.
 */
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Telerik.WinControls.UI;
using Telerik.WinControls;

namespace Belvebex
{
    public partial class FormRelatNFArvore : System.Windows.Forms.Form
    {

        #region Eventos do Form

        /// <summary>
        /// Runs when the form held in defaultInstance closes. Clearing the static field stops it
        /// from pointing at a disposed form.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        #endregion

        #region Métodos Privados

        private void MontaPlanilha()
        {
            // Both cursors are set. Cursor.Current changes the pointer at once while this
            // synchronous build runs, and the form's Cursor keeps it over the form. Both are set
            // back to Default near the end of the method.
            Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;

            // The outline nodes and the grid contents are cleared first, so rows and subtotal
            // nodes from an earlier build don't remain when the data is bound again.
            fg.Tree.Clear();
            fg.Clear();

            fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;

            // Fixed merges equal header cells. Spill lets long text run into empty cells beside
            // it, which keeps subtotal labels in the narrow tree column readable.
            fg.AllowMerging = (C1.Win.C1FlexGrid.AllowMergingEnum)(C1.Win.C1FlexGrid.AllowMergingEnum.Fixed | C1.Win.C1FlexGrid.AllowMergingEnum.Spill);

            fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;

            // Column 0 is the fixed row-header column. It is cut to a quarter of the default width
            // because it holds no data.
            fg.Cols[0].Width = fg.Cols.DefaultSize / 4;

            fg.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols
                | C1.Win.C1FlexGrid.TreeStyleFlags.Lines;

            // The tree lines and expand symbols are drawn in column 1, the column captioned
            // "Nível".
            fg.Tree.Column = 1;
            fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // Styles for subtotal rows. The grand total is white on black, and levels 0, 1 and 2
            // go from gold to khaki to light goldenrod, so deeper levels look lighter. Subtotal
            // rows deeper than level 2 get no colors here.
            C1.Win.C1FlexGrid.CellStyle cs = fg.Styles[C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal];
            cs.BackColor = System.Drawing.Color.Black;
            cs.ForeColor = System.Drawing.Color.White;
            cs = fg.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0];
            cs.BackColor = System.Drawing.Color.Gold;
            cs.ForeColor = System.Drawing.Color.Black;
            cs = fg.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1];
            cs.BackColor = System.Drawing.Color.Khaki;
            cs.ForeColor = System.Drawing.Color.Black;
            cs = fg.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2];
            cs.BackColor = System.Drawing.Color.LightGoldenrodYellow;
            cs.ForeColor = System.Drawing.Color.Black;

            // Binding rebuilds the columns from the data source. Because of this the tree column
            // is set again right after it, and the header captions are written only after binding
            // so the binding doesn't overwrite them.
            fg.DataSource = GetDataSource();
            fg.Tree.Column = 1;

            // AggregateEnum.Clear removes any subtotal rows. The totals added later are then built
            // over the bound data rows only.
            fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
            fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fg.AllowAddNew = false;
            fg.AllowDelete = false;

            //Cabeçalho
            fg[0, 1] = "Nível";
            // Captions go into header row 0 by column index, so they depend on the column order
            // GetDataSource returns. Columns 2 to 5 and 14 get no caption here because they are
            // hidden below.
            fg[0, 6] = "Produto";
            fg[0, 7] = "Descrição do produto";
            fg[0, 8] = "Com.(%)";
            fg[0, 9] = "Qtde";
            fg[0, 10] = "Preço Unitário";
            fg[0, 11] = "Valor venda";
            fg[0, 12] = "Valor nota";
            fg[0, 13] = "% sobre total";
            fg[0, 15] = "Peso";
            
            // UpdateTotals runs after the captions and before the colors. mostraCores is assigned
            // just before MostrarCores because that call receives no argument.
            UpdateTotals();

            mostraCores = false;
            MostrarCores();

            // These columns stay bound but are hidden.
            fg.Cols[5].Visible = false;
            fg.Cols[3].Visible = false;
            fg.Cols[4].Visible = false;
            fg.Cols[2].Visible = false;
            fg.Cols[14].Visible = false;

            Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fg.AllowEditing = false;

            // Tree.Show(2) shows the outline down to level 2 and collapses deeper nodes.
            // nivelContraido records that level for later expand or collapse actions.
            fg.Tree.Show(2);
            fg.Cols[13].Width = 80;
            fg.Cols[7].Width = 420;
            nivelContraido = 2;
        }

        /// <summary>
        /// Builds fgTipoInsc with the same steps as MontaPlanilha. Column 2 gets the "Tipo
        /// Inscrição Estadual" caption, column 15 gets no "Peso" caption, and the color flag is
        /// true.
        /// </summary>
        private void MontaPlanilhaTipoInsc()
        {
            Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;

            fgTipoInsc.Tree.Clear();
            fgTipoInsc.Clear();

            fgTipoInsc.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;

            fgTipoInsc.AllowMerging = (C1.Win.C1FlexGrid.AllowMergingEnum)(C1.Win.C1FlexGrid.AllowMergingEnum.Fixed | C1.Win.C1FlexGrid.AllowMergingEnum.Spill);

            fgTipoInsc.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;

            fgTipoInsc.Cols[0].Width = fgTipoInsc.Cols.DefaultSize / 4;

            fgTipoInsc.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols
                | C1.Win.C1FlexGrid.TreeStyleFlags.Lines;

            fgTipoInsc.Tree.Column = 1;
            fgTipoInsc.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fgTipoInsc.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            C1.Win.C1FlexGrid.CellStyle cs = fgTipoInsc.Styles[C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal];
            cs.BackColor = System.Drawing.Color.Black;
            cs.ForeColor = System.Drawing.Color.White;
            cs = fgTipoInsc.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0];
            cs.BackColor = System.Drawing.Color.Gold;
            cs.ForeColor = System.Drawing.Color.Black;
            cs = fgTipoInsc.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1];
            cs.BackColor = System.Drawing.Color.Khaki;
            cs.ForeColor = System.Drawing.Color.Black;
            cs = fgTipoInsc.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2];
            cs.BackColor = System.Drawing.Color.LightGoldenrodYellow;
            cs.ForeColor = System.Drawing.Color.Black;

            fgTipoInsc.DataSource = GetDataSource();
            fgTipoInsc.Tree.Column = 1;

            fgTipoInsc.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
            fgTipoInsc.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgTipoInsc.AllowAddNew = false;
            fgTipoInsc.AllowDelete = false;

            //Cabeçalho
            fgTipoInsc[0, 1] = "Nível";
            fgTipoInsc[0, 6] = "Produto";
            fgTipoInsc[0, 7] = "Descrição do produto";
            fgTipoInsc[0, 8] = "Com.(%)";
            fgTipoInsc[0, 9] = "Qtde";
            fgTipoInsc[0, 10] = "Preço Unitário";
            fgTipoInsc[0, 11] = "Valor venda";
            fgTipoInsc[0, 12] = "Valor nota";
            fgTipoInsc[0, 13] = "% sobre total";
            fgTipoInsc[0, 2] = "Tipo Inscrição Estadual";

            // The same shared UpdateTotals, MostrarCores and nivelContraido used by MontaPlanilha.
            // Whichever builder runs last leaves its values in the shared fields.
            UpdateTotals();

            // Here colors are switched on, unlike the false used for fg.
            mostraCores = true;
            MostrarCores();

            fgTipoInsc.Cols[5].Visible = false;
            fgTipoInsc.Cols[3].Visible = false;
            fgTipoInsc.Cols[4].Visible = false;
            fgTipoInsc.Cols[2].Visible = false;
            fgTipoInsc.Cols[14].Visible = false;

            Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgTipoInsc.AllowEditing = false;

            fgTipoInsc.Tree.Show(2);
            fgTipoInsc.Cols[13].Width = 80;
            fgTipoInsc.Cols[7].Width = 420;
            nivelContraido = 2;
        }

        /// <summary>
        /// The custom report doesn't use the shared outline setup. It is built entirely by
        /// AtualizaGrid.
        /// </summary>
        private void MontaPlanilhaPersonalizada()
        {
            AtualizaGrid();
        }

        /// <summary>
        /// The segment-goal report is built entirely by AtualizaGridMetaSegmento.
        /// </summary>
        private void MontaPlanilhaMetaSegmento()
        {
            AtualizaGridMetaSegmento();
        }

        /// <summary>
        /// Builds the product grid with the IPI and ST columns. It has its own header layout and
        /// its own level fields, nivelContraidoNFProdutosSTIPI and maxNiveisNFProdutosSTIPI,
        /// instead of nivelContraido.
        /// </summary>
        private void MontaPlanilhaNFProdutosSTIPI()
        {
            Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;

            fgProdutoNFSTIPI.Tree.Clear();
            fgProdutoNFSTIPI.Clear();

            fgProdutoNFSTIPI.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;

            fgProdutoNFSTIPI.AllowMerging = (C1.Win.C1FlexGrid.AllowMergingEnum)(C1.Win.C1FlexGrid.AllowMergingEnum.Fixed | C1.Win.C1FlexGrid.AllowMergingEnum.Spill);

            fgProdutoNFSTIPI.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;

            fgProdutoNFSTIPI.Cols[0].Width = fgProdutoNFSTIPI.Cols.DefaultSize / 4;

            fgProdutoNFSTIPI.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols
                | C1.Win.C1FlexGrid.TreeStyleFlags.Lines;

            fgProdutoNFSTIPI.Tree.Column = 1;

            fgProdutoNFSTIPI.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;

            fgProdutoNFSTIPI.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            C1.Win.C1FlexGrid.CellStyle cs = fgProdutoNFSTIPI.Styles[C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal];
            cs.BackColor = System.Drawing.Color.Black;
            cs.ForeColor = System.Drawing.Color.White;
            cs = fgProdutoNFSTIPI.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0];
            cs.BackColor = System.Drawing.Color.Gold;
            cs.ForeColor = System.Drawing.Color.Black;
            cs = fgProdutoNFSTIPI.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1];
            cs.BackColor = System.Drawing.Color.Khaki;
            cs.ForeColor = System.Drawing.Color.Black;
            cs = fgProdutoNFSTIPI.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2];
            cs.BackColor = System.Drawing.Color.LightGoldenrodYellow;
            cs.ForeColor = System.Drawing.Color.Black;

            fgProdutoNFSTIPI.DataSource = GetDataSource();

            fgProdutoNFSTIPI.Tree.Column = 1;

            fgProdutoNFSTIPI.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);

            fgProdutoNFSTIPI.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgProdutoNFSTIPI.AllowAddNew = false;
            fgProdutoNFSTIPI.AllowDelete = false;

            //Cabeçalho
            fgProdutoNFSTIPI[0, 1] = "Nível";
            // Captions fill columns 1 to 13. Columns 2, 3 and 13 are hidden further down, so only
            // Nível and columns 4 to 12 show.
            fgProdutoNFSTIPI[0, 2] = "Emissão";
            fgProdutoNFSTIPI[0, 3] = "NF";
            fgProdutoNFSTIPI[0, 4] = "Produto";
            fgProdutoNFSTIPI[0, 5] = "Descrição";
            fgProdutoNFSTIPI[0, 6] = "Qtde";
            fgProdutoNFSTIPI[0, 7] = "Preço unitário";
            fgProdutoNFSTIPI[0, 8] = "Valor venda";
            fgProdutoNFSTIPI[0, 9] = "Valor ICMS";
            fgProdutoNFSTIPI[0, 10] = "Valor IPI";
            fgProdutoNFSTIPI[0, 11] = "Valor ST";
            fgProdutoNFSTIPI[0, 12] = "(Produto+IPI+ST)";
            fgProdutoNFSTIPI[0, 13] = "Data emissão";

            // Both level fields are assigned before UpdateTotals and MostrarCores so those calls
            // can read them. The collapse level 4 is also passed to Tree.Show at the end.
            nivelContraidoNFProdutosSTIPI = 4;
            maxNiveisNFProdutosSTIPI = 3;

            UpdateTotals();

            // This grid starts with colors off.
            mostraCoresNFProdutosSTIPI = false;
            MostrarCores();

            fgProdutoNFSTIPI.Cols[2].Visible = false;
            fgProdutoNFSTIPI.Cols[3].Visible = false;
            fgProdutoNFSTIPI.Cols[13].Visible = false;
            // The description column is widened to 350 so long product descriptions aren't trimmed
            // to an ellipsis right away.
            fgProdutoNFSTIPI.Cols[5].Width = 350;

            Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgProdutoNFSTIPI.AllowEditing = false;

            // The tree opens to the level stored in nivelContraidoNFProdutosSTIPI, 4 here, rather
            // than a literal value.
            fgProdutoNFSTIPI.Tree.Show(nivelContraidoNFProdutosSTIPI);
        }

        /// <summary>
        /// Builds the CFOP grid, which has 26 captioned columns. It has its own collapse level and
        /// maximum level fields, and its colors are off.
        /// </summary>
        private void MontaPlanilhaCFOP()
        {
            Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;

            fgCFOP.Tree.Clear();
            fgCFOP.Clear();

            fgCFOP.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;

            fgCFOP.AllowMerging = (C1.Win.C1FlexGrid.AllowMergingEnum)(C1.Win.C1FlexGrid.AllowMergingEnum.Fixed | C1.Win.C1FlexGrid.AllowMergingEnum.Spill);

            fgCFOP.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;

            fgCFOP.Cols[0].Width = fgCFOP.Cols.DefaultSize / 4;

            fgCFOP.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Symbols
                | C1.Win.C1FlexGrid.TreeStyleFlags.Lines;

            fgCFOP.Tree.Column = 1;

            fgCFOP.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;

            fgCFOP.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            C1.Win.C1FlexGrid.CellStyle cs = fgCFOP.Styles[C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal];
            cs.BackColor = System.Drawing.Color.Black;
            cs.ForeColor = System.Drawing.Color.White;
            cs = fgCFOP.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0];
            cs.BackColor = System.Drawing.Color.Gold;
            cs.ForeColor = System.Drawing.Color.Black;
            cs = fgCFOP.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1];
            cs.BackColor = System.Drawing.Color.Khaki;
            cs.ForeColor = System.Drawing.Color.Black;
            cs = fgCFOP.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2];
            cs.BackColor = System.Drawing.Color.LightGoldenrodYellow;
            cs.ForeColor = System.Drawing.Color.Black;

            fgCFOP.DataSource = GetDataSource();

            fgCFOP.Tree.Column = 1;

            fgCFOP.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);

            fgCFOP.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgCFOP.AllowAddNew = false;
            fgCFOP.AllowDelete = false;

            //Cabeçalho
            fgCFOP[0, 1] = "Nível";
            // Columns 2 to 5 (Tipo, CFOP, UF, Mês/Ano) are captioned but hidden below.
            fgCFOP[0, 2] = "Tipo";
            fgCFOP[0, 3] = "CFOP";
            fgCFOP[0, 4] = "UF";
            fgCFOP[0, 5] = "Mês/Ano";
            fgCFOP[0, 6] = "Data Docto";
            fgCFOP[0, 7] = "NF";
            fgCFOP[0, 8] = "Nome";
            fgCFOP[0, 9] = "Situação";
            fgCFOP[0, 10] = "Produto";
            fgCFOP[0, 11] = "Qtde";
            fgCFOP[0, 12] = "Unidade";
            fgCFOP[0, 13] = "Peso";
            fgCFOP[0, 14] = "Valor";
            fgCFOP[0, 15] = "Valor ICMS";
            fgCFOP[0, 16] = "Valor IPI";
            fgCFOP[0, 17] = "Valor ICMS ST";
            fgCFOP[0, 18] = "Valor ISS";
            fgCFOP[0, 19] = "CST";
            fgCFOP[0, 20] = "Valor Frete";
            fgCFOP[0, 21] = "Valor Pis";
            fgCFOP[0, 22] = "Valor Cofins";
            fgCFOP[0, 23] = "Unidade Compra";
            fgCFOP[0, 24] = "Fator Conv.";
            fgCFOP[0, 25] = "Tipo Prod";
            fgCFOP[0, 26] = "Lote";

            // For this grid the tree collapses to level 3, and maxNiveisCFOP is 5. Both are set
            // before UpdateTotals and MostrarCores run.
            nivelContraidoCFOP = 3;
            maxNiveisCFOP = 5;

            UpdateTotals();

            mostraCoresCFOP = false;
            MostrarCores();

            fgCFOP.Cols[2].Visible = false;
            fgCFOP.Cols[3].Visible = false;
            fgCFOP.Cols[4].Visible = false;
            fgCFOP.Cols[5].Visible = false;
            // The short unit codes in column 12 are centered in their cells.
            fgCFOP.Cols[12].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter;

            Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgCFOP.AllowEditing = false;

            // The tree opens to the level stored in nivelContraidoCFOP, 3 here.
            fgCFOP.Tree.Show(nivelContraidoCFOP);
        }

        #endregion

    }
}
