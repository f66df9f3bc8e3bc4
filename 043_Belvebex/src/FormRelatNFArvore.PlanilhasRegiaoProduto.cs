/*
 * Builds the seven report sheets on this form, each a C1FlexGrid, using one shared sequence. The
 * sequence shows a busy cursor, wipes the grid and its tree, sets the grid's behaviour and styles,
 * binds it to GetDataSource(), adds sums with Subtotal, and writes the column captions. It then
 * applies totals and colours, restores the cursor and locks editing. The grouped sheets (city,
 * city/product, state, products) call UpdateTotals and collapse their tree to a stored level. The
 * two "Curva" sheets keep a flat, row-selected layout and finish with their own line-totalling
 * method. Every sheet calls the same MostrarCores after clearing its own colour flag.
 */
using C1.Win.C1FlexGrid;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormRelatNFArvore : Form
    {
        /// <summary>
        /// Fills fgCidade as a grouped tree with sums, captions for thirteen columns, and the tree
        /// collapsed to level 1. The state sheet repeats these steps on fgEstado.
        /// </summary>
        private void MontaPlanilhaCidade()
        {
            // Form.Cursor covers the pointer over this form, and Cursor.Current changes it at
            // once. Both are set here, and both are put back to Default near the end of the
            // method.
            this.Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;


            // The tree and the grid are both cleared, so a rebuild starts with no rows, nodes or
            // captions left from the last run.
            this.fgCidade.Tree.Clear();
            this.fgCidade.Clear();
            // Sorting stays off and merging follows the tree nodes. Reordering rows would pull
            // subtotal rows away from the groups they total.
            this.fgCidade.AllowSorting = AllowSortingEnum.None;
            this.fgCidade.AllowMerging = AllowMergingEnum.Nodes;
            this.fgCidade.SelectionMode = SelectionModeEnum.Cell;

            // The fixed column 0 gets a quarter of the default column width, which leaves just
            // enough room for the row marker.
            this.fgCidade.Cols[0].Width = this.fgCidade.Cols.DefaultSize / 4;

            // Tree symbols and connecting lines are drawn in column 1, the "Nível" column.
            this.fgCidade.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            this.fgCidade.Tree.Column = 1;

            this.fgCidade.Styles.Normal.Border.Style = BorderStyleEnum.None;
            this.fgCidade.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;

            // Binding replaces the grid's rows and columns with the data source. This is why the
            // tree column is set again and the captions are written only after this call.
            this.fgCidade.DataSource = GetDataSource();
            this.fgCidade.Tree.Column = 1;
            // The sums are built on the freshly bound rows. UpdateTotals and the tree collapse
            // further down rely on these subtotal rows being present.
            this.fgCidade.Subtotal(AggregateEnum.Sum);

            fgCidade.AllowSorting = AllowSortingEnum.None;
            this.fgCidade.AllowAddNew = false;
            this.fgCidade.AllowDelete = false;

            // Row 0 holds the captions. Writing them here overrides the headers that the binding
            // takes from the source fields.
            this.fgCidade[0, 1] = "Nível";
            this.fgCidade[0, 2] = "";
            this.fgCidade[0, 3] = "Cliente";
            this.fgCidade[0, 4] = "Emissão";
            this.fgCidade[0, 5] = "NF";
            this.fgCidade[0, 6] = "Situação";
            this.fgCidade[0, 7] = "Representante";
            this.fgCidade[0, 8] = "Com.(%)";
            this.fgCidade[0, 9] = "Qtde";
            this.fgCidade[0, 10] = "Valor venda";
            this.fgCidade[0, 11] = "Valor nota";
            this.fgCidade[0, 12] = "% sobre total";
            this.fgCidade[0, 13] = "Margem Contrib.";

            // UpdateTotals runs after the subtotals and captions exist. The grouped sheets call
            // it; the "Curva" sheets do not.
            this.UpdateTotals();

            // MostrarCores is shared by all sheets. Each builder clears only its own flag before
            // calling it.
            mostraCoresCidade = false;
            MostrarCores();

            // Column 2 is hidden. On this sheet its caption was left empty.
            this.fgCidade.Cols[2].Visible = false;

            this.Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgCidade.AllowEditing = false;

            // Tree.Show(1) shows nodes up to level 1 and collapses deeper ones.
            // nivelContraidoCidade records that level so other code can tell how far the tree is
            // collapsed.
            this.fgCidade.Tree.Show(1);
            nivelContraidoCidade = 1;

            // The tree column is widened to 160 only after the collapse, as the last step.
            fgCidade.Cols[1].Width = 160;
        }

        /// <summary>
        /// Uses the same sequence as the city sheet on fgCidadeProduto. It has eleven captioned
        /// columns: city, product, first and last sale dates, amounts, note type and Cfop.
        /// </summary>
        private void MontaPlanilhaCidadeProduto()
        {
            this.Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;


            this.fgCidadeProduto.Tree.Clear();
            this.fgCidadeProduto.Clear();
            this.fgCidadeProduto.AllowSorting = AllowSortingEnum.None;
            this.fgCidadeProduto.AllowMerging = AllowMergingEnum.Nodes;
            this.fgCidadeProduto.SelectionMode = SelectionModeEnum.Cell;

            this.fgCidadeProduto.Cols[0].Width = this.fgCidadeProduto.Cols.DefaultSize / 4;

            this.fgCidadeProduto.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            this.fgCidadeProduto.Tree.Column = 1;

            this.fgCidadeProduto.Styles.Normal.Border.Style = BorderStyleEnum.None;
            this.fgCidadeProduto.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;

            this.fgCidadeProduto.DataSource = GetDataSource();
            this.fgCidadeProduto.Tree.Column = 1;
            this.fgCidadeProduto.Subtotal(AggregateEnum.Sum);

            fgCidadeProduto.AllowSorting = AllowSortingEnum.None;
            this.fgCidadeProduto.AllowAddNew = false;
            this.fgCidadeProduto.AllowDelete = false;

            this.fgCidadeProduto[0, 1] = "Nível";
            // Column 2 gets the "Cidade" caption even though it is hidden further down.
            this.fgCidadeProduto[0, 2] = "Cidade";
            this.fgCidadeProduto[0, 3] = "Produto";
            this.fgCidadeProduto[0, 4] = "Primeira venda";
            this.fgCidadeProduto[0, 5] = "Última venda";
            this.fgCidadeProduto[0, 6] = "Qtde";
            this.fgCidadeProduto[0, 7] = "Valor venda";
            this.fgCidadeProduto[0, 8] = "Valor nota";
            this.fgCidadeProduto[0, 9] = "Percent";
            this.fgCidadeProduto[0, 10] = "Tipo Nota";
            this.fgCidadeProduto[0, 11] = "Cfop";

            this.UpdateTotals();

            mostraCoresCidadeProduto = false;
            MostrarCores();

            // Column 2 (Cidade) is hidden while the tree in column 1 still shows the grouping.
            this.fgCidadeProduto.Cols[2].Visible = false;

            this.Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgCidadeProduto.AllowEditing = false;

            this.fgCidadeProduto.Tree.Show(1);
            // The stored level matches the Show(1) call above it. If one changes, the other must
            // change with it.
            nivelContraidoCidadeProduto = 1;

            fgCidadeProduto.Cols[1].Width = 160;
        }

        /// <summary>
        /// Uses the same sequence as MontaPlanilhaCidade, with the same thirteen captions, on
        /// fgEstado. It keeps its own colour flag and collapse level.
        /// </summary>
        private void MontaPlanilhaEstado()
        {
            this.Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;


            this.fgEstado.Tree.Clear();
            this.fgEstado.Clear();
            this.fgEstado.AllowSorting = AllowSortingEnum.None;
            this.fgEstado.AllowMerging = AllowMergingEnum.Nodes;
            this.fgEstado.SelectionMode = SelectionModeEnum.Cell;

            this.fgEstado.Cols[0].Width = this.fgEstado.Cols.DefaultSize / 4;

            this.fgEstado.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            this.fgEstado.Tree.Column = 1;

            this.fgEstado.Styles.Normal.Border.Style = BorderStyleEnum.None;
            this.fgEstado.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;

            this.fgEstado.DataSource = GetDataSource();
            this.fgEstado.Tree.Column = 1;
            this.fgEstado.Subtotal(AggregateEnum.Sum);

            fgEstado.AllowSorting = AllowSortingEnum.None;
            this.fgEstado.AllowAddNew = false;
            this.fgEstado.AllowDelete = false;

            this.fgEstado[0, 1] = "Nível";
            this.fgEstado[0, 2] = "";
            this.fgEstado[0, 3] = "Cliente";
            this.fgEstado[0, 4] = "Emissão";
            this.fgEstado[0, 5] = "NF";
            this.fgEstado[0, 6] = "Situação";
            this.fgEstado[0, 7] = "Representante";
            this.fgEstado[0, 8] = "Com.(%)";
            this.fgEstado[0, 9] = "Qtde";
            this.fgEstado[0, 10] = "Valor venda";
            this.fgEstado[0, 11] = "Valor nota";
            this.fgEstado[0, 12] = "% sobre total";
            this.fgEstado[0, 13] = "Margem Contrib.";

            this.UpdateTotals();

            mostraCoresEstado = false;
            MostrarCores();

            this.fgEstado.Cols[2].Visible = false;

            this.Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgEstado.AllowEditing = false;

            this.fgEstado.Tree.Show(1);
            nivelContraidoEstado = 1;

            fgEstado.Cols[1].Width = 160;
        }

        /// <summary>
        /// The products sheet differs from the other grouped sheets. It colours each subtotal level
        /// before binding, allows single-column sorting, hides several columns, and collapses to
        /// level 2 rather than level 1.
        /// </summary>
        private void MontaPlanilhaProdutos()
        {
            this.Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;


            this.fgProduto.Tree.Clear();
            this.fgProduto.Clear();
            this.fgProduto.AllowSorting = AllowSortingEnum.None;
            this.fgProduto.AllowMerging = AllowMergingEnum.Nodes;
            this.fgProduto.SelectionMode = SelectionModeEnum.Cell;

            this.fgProduto.Cols[0].Width = this.fgProduto.Cols.DefaultSize / 4;

            this.fgProduto.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            this.fgProduto.Tree.Column = 1;

            this.fgProduto.Styles.Normal.Border.Style = BorderStyleEnum.None;
            this.fgProduto.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;

            // The built-in styles are changed in place. The grand total row turns black on white,
            // and subtotal levels 0, 1 and 2 shade from gold to khaki to light goldenrod.
            CellStyle nivel1 = this.fgProduto.Styles[CellStyleEnum.GrandTotal];
            nivel1.BackColor = System.Drawing.Color.Black;
            nivel1.ForeColor = System.Drawing.Color.White;

            CellStyle nivel2 = this.fgProduto.Styles[CellStyleEnum.Subtotal0];
            nivel2.BackColor = System.Drawing.Color.Gold;
            nivel2.ForeColor = System.Drawing.Color.Black;

            CellStyle nivel3 = this.fgProduto.Styles[CellStyleEnum.Subtotal1];
            nivel3.BackColor = System.Drawing.Color.Khaki;
            nivel3.ForeColor = System.Drawing.Color.Black;

            CellStyle nivel4 = this.fgProduto.Styles[CellStyleEnum.Subtotal2];
            nivel4.BackColor = System.Drawing.Color.LightGoldenrodYellow;
            nivel4.ForeColor = System.Drawing.Color.Black;

            // The styles are set before binding, so the Subtotal call below already draws its rows
            // with these colours.
            this.fgProduto.DataSource = GetDataSource();
            this.fgProduto.Tree.Column = 1;
            this.fgProduto.Subtotal(AggregateEnum.Sum);

            // Unlike the other grouped sheets, this one allows sorting by one column.
            fgProduto.AllowSorting = AllowSortingEnum.SingleColumn;

            // Only the visible columns get captions. Columns 2–5 and 13 are hidden below and are
            // left with their bound headers.
            this.fgProduto[0, 1] = "Nível";
            this.fgProduto[0, 6] = "NF";
            this.fgProduto[0, 7] = "Com.(%)";
            this.fgProduto[0, 8] = "Unidade";
            this.fgProduto[0, 9] = "Qtde";
            this.fgProduto[0, 10] = "Valor venda";
            this.fgProduto[0, 11] = "Valor nota";
            this.fgProduto[0, 12] = "% sobre total";
            this.fgProduto[0, 14] = "Valor ICMS";
            this.fgProduto[0, 15] = "Valor IPI";
            this.fgProduto[0, 16] = "Valor ICMS SubsTrib";
            this.fgProduto[0, 17] = "Qtde Horas PCP";

            UpdateTotals();

            mostraCoresProdutos = false;
            MostrarCores();

            this.fgProduto.Cols[2].Visible = false;
            this.fgProduto.Cols[3].Visible = false;
            this.fgProduto.Cols[4].Visible = false;
            this.fgProduto.Cols[5].Visible = false;
            this.fgProduto.Cols[13].Visible = false;

            // The four value columns (Qtde, Valor venda, Valor nota, % sobre total) are each set
            // to 90 wide.
            this.fgProduto.Cols[12].Width = 90;
            this.fgProduto.Cols[9].Width = 90;
            this.fgProduto.Cols[10].Width = 90;
            this.fgProduto.Cols[11].Width = 90;

            // Column 8, "Unidade", is centred.
            this.fgProduto.Cols[8].TextAlign = TextAlignEnum.CenterCenter;

            this.Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgProduto.AllowEditing = false;

            // The sheet collapses to level 2 and nivelContraidoProduto stores 2, so one more level
            // of grouping stays open than on the city and state sheets.
            this.fgProduto.Tree.Show(2);
            nivelContraidoProduto = 2;
        }

        /// <summary>
        /// Builds the flat product curve sheet. It uses free merging, whole-row selection, inset
        /// borders and a green grand total row. It does not call UpdateTotals or collapse the tree;
        /// it ends with TotalizaLinhasCurvaProduto.
        /// </summary>
        private void MontaPlanilhaCurvaProdutos()
        {
            this.Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;
            this.fgCurvaProduto.Tree.Clear();
            this.fgCurvaProduto.Clear();
            this.fgCurvaProduto.AllowSorting = AllowSortingEnum.SingleColumn;
            // Free merging lets neighbouring cells with equal values merge without following tree
            // nodes.
            this.fgCurvaProduto.AllowMerging = AllowMergingEnum.Free;
            this.fgCurvaProduto.SelectionMode = SelectionModeEnum.Row;
            this.fgCurvaProduto.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            this.fgCurvaProduto.Tree.Column = 1;
            this.fgCurvaProduto.Styles.Normal.Border.Style = BorderStyleEnum.Inset;
            this.fgCurvaProduto.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;

            // Only the grand total style is coloured here, because this sheet has no subtotal
            // levels to shade.
            CellStyle nivel1 = this.fgCurvaProduto.Styles[CellStyleEnum.GrandTotal];
            nivel1.BackColor = System.Drawing.Color.Green;
            nivel1.ForeColor = System.Drawing.Color.White;

            this.fgCurvaProduto.DataSource = GetDataSource();
            // There is no Tree.Column reset after binding. The tree column set above the binding
            // is the only one this sheet uses.
            this.fgCurvaProduto.Subtotal(AggregateEnum.Sum);
            // Columns 1–9 are captioned from product through "Valor R$ / Kg". No column is hidden
            // on this sheet.
            this.fgCurvaProduto[0, 1] = "Produto";
            this.fgCurvaProduto[0, 2] = "Primeira venda";
            this.fgCurvaProduto[0, 3] = "Última venda";
            this.fgCurvaProduto[0, 4] = "Qtde";
            this.fgCurvaProduto[0, 5] = "Valor venda";
            this.fgCurvaProduto[0, 6] = "Valor nota";
            this.fgCurvaProduto[0, 7] = "% sobre total";
            this.fgCurvaProduto[0, 8] = "Peso Bruto";
            this.fgCurvaProduto[0, 9] = "Valor R$ / Kg";

            mostraCoresCurvaProduto = false;
            MostrarCores();

            this.Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgCurvaProduto.AllowEditing = false;
            // Line totalling runs last, after editing is disabled, so the grid is fully built and
            // bound when it starts.
            TotalizaLinhasCurvaProduto();
        }

        /// <summary>
        /// Uses the same flat layout as MontaPlanilhaCurvaProdutos on fgCurvaClientes, with client
        /// columns, and finishes with TotalizaLinhasCurvaCliente.
        /// </summary>
        private void MontaPlanilhaCurvaClientes()
        {
            this.Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;

            this.fgCurvaClientes.Tree.Clear();
            this.fgCurvaClientes.Clear();
            this.fgCurvaClientes.AllowSorting = AllowSortingEnum.SingleColumn;
            this.fgCurvaClientes.AllowMerging = AllowMergingEnum.Free;
            this.fgCurvaClientes.SelectionMode = SelectionModeEnum.Row;

            this.fgCurvaClientes.Tree.Style = TreeStyleFlags.Symbols | TreeStyleFlags.Lines;
            this.fgCurvaClientes.Tree.Column = 1;

            this.fgCurvaClientes.Styles.Normal.Border.Style = BorderStyleEnum.Inset;
            this.fgCurvaClientes.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;

            CellStyle nivel1 = this.fgCurvaClientes.Styles[CellStyleEnum.GrandTotal];
            nivel1.BackColor = System.Drawing.Color.Green;
            nivel1.ForeColor = System.Drawing.Color.White;

            this.fgCurvaClientes.DataSource = GetDataSource();
            this.fgCurvaClientes.Subtotal(AggregateEnum.Sum);

            // Ten caption columns: client, CPF/CNPJ, first and last sale dates, quantity, sale and
            // note values, share of total, segment and city.
            this.fgCurvaClientes[0, 1] = "Cliente";
            this.fgCurvaClientes[0, 2] = "CPF/CNPJ";
            this.fgCurvaClientes[0, 3] = "Primeira venda";
            this.fgCurvaClientes[0, 4] = "Última venda";
            this.fgCurvaClientes[0, 5] = "Qtde";
            this.fgCurvaClientes[0, 6] = "Valor venda";
            this.fgCurvaClientes[0, 7] = "Valor nota";
            this.fgCurvaClientes[0, 8] = "% sobre total";
            this.fgCurvaClientes[0, 9] = "Segmento";
            this.fgCurvaClientes[0, 10] = "Cidade";

            mostraCoresCurvaClientes = false;
            MostrarCores();

            this.Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;

            fgCurvaClientes.AllowEditing = false;
            // The client line totalling runs last, after the colour call and the cursor reset.
            TotalizaLinhasCurvaCliente();
        }
    }
}
