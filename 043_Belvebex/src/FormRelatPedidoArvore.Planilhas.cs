/*
 * Builds six read-only tree views of the same order data, one for each C1FlexGrid (fgCliente,
 * fgSituacao, fgMoeda, fgCidade, fgEstado, fgRepresentante), and every method follows the same
 * sequence. Each shows a busy cursor, clears the grid and its outline, configures it, binds it to
 * a fresh GetDataSource result and adds summed subtotals. It then writes its own captions into
 * header row 0, resets that grid's colour flag to false before calling MostrarCores, and hides
 * column 2. Each method ends by locking editing, collapsing the outline to level 1 and storing 1
 * in a nivelContraido field. Captions are placed by column position, so they only match if
 * GetDataSource returns columns in that order.
 */
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Data.OracleClient;
using C1.Win.C1FlexGrid;

namespace Belvebex
{
    public partial class FormRelatPedidoArvore : Form
    {
        #region Estados
        /// <summary>
        /// Rebuilds fgCliente from scratch, so it can be called again to refresh the grid; the old
        /// tree and contents are discarded before new data is bound.
        /// </summary>
        private void MontaPlanilhaCliente()
        {
            // Sets both the form cursor and the current cursor so the busy state shows while
            // binding and subtotalling run; both are restored to Default near the end.
            Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;
            // Clears the outline before the cells so no stale subtotal nodes from an earlier build
            // remain.
            fgCliente.Tree.Clear();
            fgCliente.Clear();
            fgCliente.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            // Merging all cells lets repeated group values in the tree column display as single
            // merged blocks.
            fgCliente.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.All;
            fgCliente.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.CellRange;
            // Change Column Widths to display names
            fgCliente.Cols[0].Width = fgCliente.Cols.DefaultSize / 4;
            // Set Tree Properties
            fgCliente.Tree.Style = TreeStyleFlags.SimpleLeaf;
            fgCliente.Tree.Column = 1;
            // Set Appearance Properties
            fgCliente.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fgCliente.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // Provide DataSource, and specify first column to be used for tree structure
            fgCliente.DataSource = GetDataSource();
            // Reasserts column 1 as the tree column once the data is bound, before subtotals are
            // built on that outline.
            fgCliente.Tree.Column = 1;
            // Add Subtotals (all levels)
            fgCliente.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            // Sorting stays off after subtotals are inserted, because reordering rows would
            // separate subtotal rows from the groups they sum.
            fgCliente.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgCliente.AllowAddNew = false;
            fgCliente.AllowDelete = false;
            //Legenda
            fgCliente[0, 1] = "Nível";
            // Column 2 gets an empty caption because it is hidden further down.
            fgCliente[0, 2] = "";
            fgCliente[0, 3] = "Emissão";
            fgCliente[0, 4] = "Pedido";
            fgCliente[0, 5] = "Pedido cliente";
            fgCliente[0, 6] = "Representante";
            fgCliente[0, 7] = "Situação";
            fgCliente[0, 8] = "Valor venda";
            fgCliente[0, 9] = "Qtde";
            fgCliente[0, 10] = "Forma Pagamento";
            fgCliente[0, 11] = "Prazos";
            fgCliente[0, 12] = "Pontos Produto";
            fgCliente[0, 13] = "Pedido Internet";
            // Totals are recomputed only after binding and subtotals, so they reflect the new
            // data.
            UpdateTotals();
            // Clearing the flag immediately before MostrarCores makes that call see this grid's
            // colours as not shown.
            mostraCoresCliente = false;
            MostrarCores();
            // Hidden after MostrarCores runs, so the column is still present for anything that
            // call does with it.
            fgCliente.Cols[2].Visible = false;
            Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;
            fgCliente.AllowEditing = false;
            // Collapses the outline so only level 1 nodes stay expanded; the next line records
            // that level to match.
            fgCliente.Tree.Show(1);
            nivelContraidoCliente = 1;

            // The tree column is widened last, once binding and subtotals have already shaped the
            // grid.
            fgCliente.Cols[1].Width = 160;
        }

        /// <summary>
        /// Same build sequence as MontaPlanilhaCliente applied to fgSituacao, with nine header
        /// captions and nivelContraidoSituacao as the collapse-level field.
        /// </summary>
        private void MontaPlanilhaSituacao()
        {
            // Busy cursor on both the form and the current cursor, restored to Default once the
            // grid is built.
            Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;
            // Outline cleared before the cells, so an earlier build leaves no subtotal nodes
            // behind.
            fgSituacao.Tree.Clear();
            fgSituacao.Clear();
            fgSituacao.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgSituacao.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.All;
            fgSituacao.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.CellRange;
            // Change Column Widths to display names
            fgSituacao.Cols[0].Width = fgSituacao.Cols.DefaultSize / 4;
            // Set Tree Properties
            fgSituacao.Tree.Style = TreeStyleFlags.SimpleLeaf;
            fgSituacao.Tree.Column = 1;
            // Set Appearance Properties
            fgSituacao.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fgSituacao.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // Provide DataSource, and specify first column to be used for tree structure
            fgSituacao.DataSource = GetDataSource();
            // Tree column set again after binding, ahead of subtotal creation.
            fgSituacao.Tree.Column = 1;
            // Add Subtotals (all levels)
            fgSituacao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            // Sorting stays disabled so subtotal rows stay next to their groups.
            fgSituacao.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgSituacao.AllowAddNew = false;
            fgSituacao.AllowDelete = false;
            //Legenda
            fgSituacao[0, 1] = "Nível";
            fgSituacao[0, 2] = "";
            fgSituacao[0, 3] = "Emissão";
            // In this grid, column 4 holds the client caption, where fgCliente shows the order
            // number.
            fgSituacao[0, 4] = "Cliente";
            fgSituacao[0, 5] = "Pedido";
            fgSituacao[0, 6] = "Pedido Cliente";
            fgSituacao[0, 7] = "Representante";
            fgSituacao[0, 8] = "Valor venda";
            fgSituacao[0, 9] = "Qtde";
            // Totals are refreshed after the new data and subtotals are in place.
            UpdateTotals();
            // Flag cleared right before MostrarCores, as in the other builds.
            mostraCoresSituacao = false;
            MostrarCores();
            fgSituacao.Cols[2].Visible = false;
            Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;
            fgSituacao.AllowEditing = false;
            // Collapse to level 1, matching the value stored on the next line.
            fgSituacao.Tree.Show(1);
            nivelContraidoSituacao = 1;

            // Final width for the tree column.
            fgSituacao.Cols[1].Width = 160;
        }

        /// <summary>
        /// Same build sequence for fgMoeda, with captions up to column 12; the collapse level is
        /// stored in nivelContraidoSituacao.
        /// </summary>
        private void MontaPlanilhaMoeda()
        {
            // Busy cursor while the grid is rebuilt.
            Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;
            // Tree and cells cleared before rebinding.
            fgMoeda.Tree.Clear();
            fgMoeda.Clear();
            fgMoeda.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgMoeda.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.All;
            fgMoeda.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.CellRange;
            // Change Column Widths to display names
            fgMoeda.Cols[0].Width = fgMoeda.Cols.DefaultSize / 4;
            // Set Tree Properties
            fgMoeda.Tree.Style = TreeStyleFlags.SimpleLeaf;
            fgMoeda.Tree.Column = 1;
            // Set Appearance Properties
            fgMoeda.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fgMoeda.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // Provide DataSource, and specify first column to be used for tree structure
            fgMoeda.DataSource = GetDataSource();
            // Tree column reasserted after binding, before subtotals.
            fgMoeda.Tree.Column = 1;
            // Add Subtotals (all levels)
            fgMoeda.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            // No sorting, so subtotal rows keep their positions.
            fgMoeda.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgMoeda.AllowAddNew = false;
            fgMoeda.AllowDelete = false;
            //Legenda
            fgMoeda[0, 1] = "Nível";
            fgMoeda[0, 2] = "";
            fgMoeda[0, 3] = "Emissão";
            fgMoeda[0, 4] = "Cliente - Razão Social";
            fgMoeda[0, 5] = "Pedido";
            fgMoeda[0, 6] = "Pedido Cliente";
            fgMoeda[0, 7] = "Representante";
            fgMoeda[0, 8] = "Valor venda";
            fgMoeda[0, 9] = "Qtde";
            // Columns 10 to 12 are specific to this grid; captions beyond the bound column count
            // would not line up with data.
            fgMoeda[0, 10] = "Valor Moeda";
            fgMoeda[0, 11] = "Familia Produto";
            fgMoeda[0, 12] = "Cliente - Fantasia";
            // Totals recomputed for the new binding.
            UpdateTotals();
            // Colour flag for this grid cleared before MostrarCores.
            mostraCoresMoeda = false;
            MostrarCores();
            fgMoeda.Cols[2].Visible = false;
            Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;
            fgMoeda.AllowEditing = false;
            // Outline collapsed to level 1.
            fgMoeda.Tree.Show(1);
            nivelContraidoSituacao = 1;

            // Tree column widened as the last step.
            fgMoeda.Cols[1].Width = 160;
        }

        /// <summary>
        /// Same build sequence for fgCidade; here column 3 is captioned as the client and column 4
        /// as the emission date, the reverse of fgSituacao.
        /// </summary>
        private void MontaPlanilhaCidade()
        {
            // Busy cursor during the rebuild.
            Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;
            // Outline cleared before cells.
            fgCidade.Tree.Clear();
            fgCidade.Clear();
            fgCidade.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgCidade.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.All;
            fgCidade.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.CellRange;
            // Change Column Widths to display names
            fgCidade.Cols[0].Width = fgCidade.Cols.DefaultSize / 4;
            // Set Tree Properties
            fgCidade.Tree.Style = TreeStyleFlags.SimpleLeaf;
            fgCidade.Tree.Column = 1;
            // Set Appearance Properties
            fgCidade.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fgCidade.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // Provide DataSource, and specify first column to be used for tree structure
            fgCidade.DataSource = GetDataSource();
            // Tree column reasserted after binding.
            fgCidade.Tree.Column = 1;
            // Add Subtotals (all levels)
            fgCidade.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            // Sorting kept off after subtotals.
            fgCidade.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgCidade.AllowAddNew = false;
            fgCidade.AllowDelete = false;
            //Legenda
            fgCidade[0, 1] = "Nível";
            fgCidade[0, 2] = "";
            fgCidade[0, 3] = "Cliente";
            fgCidade[0, 4] = "Emissão";
            fgCidade[0, 5] = "Pedido";
            fgCidade[0, 6] = "Pedido Cliente";
            fgCidade[0, 7] = "Representante";
            fgCidade[0, 8] = "Situação";
            fgCidade[0, 9] = "Valor venda";
            fgCidade[0, 10] = "Qtde";
            // Column 11 is the last captioned column in this grid.
            fgCidade[0, 11] = "Pedido Internet";
            // Totals refreshed after binding.
            UpdateTotals();
            // Flag cleared immediately before MostrarCores.
            mostraCoresCidade = false;
            MostrarCores();
            fgCidade.Cols[2].Visible = false;
            Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;
            fgCidade.AllowEditing = false;
            // Collapse to level 1, recorded in nivelContraidoCidade on the next line.
            fgCidade.Tree.Show(1);
            nivelContraidoCidade = 1;

            // Final tree-column width.
            fgCidade.Cols[1].Width = 160;
        }

        /// <summary>
        /// Same build sequence for fgEstado, with the same caption layout as fgCidade up to column
        /// 10 but no column 11.
        /// </summary>
        private void MontaPlanilhaEstado()
        {
            // Busy cursor during the rebuild.
            Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;
            // Outline cleared before cells.
            fgEstado.Tree.Clear();
            fgEstado.Clear();
            fgEstado.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgEstado.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.All;
            fgEstado.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.CellRange;
            // Change Column Widths to display names
            fgEstado.Cols[0].Width = fgEstado.Cols.DefaultSize / 4;
            // Set Tree Properties
            fgEstado.Tree.Style = TreeStyleFlags.SimpleLeaf;
            fgEstado.Tree.Column = 1;
            // Set Appearance Properties
            fgEstado.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fgEstado.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // Provide DataSource, and specify first column to be used for tree structure
            fgEstado.DataSource = GetDataSource();
            // Tree column reasserted after binding.
            fgEstado.Tree.Column = 1;
            // Add Subtotals (all levels)
            fgEstado.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            // Sorting kept off after subtotals.
            fgEstado.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgEstado.AllowAddNew = false;
            fgEstado.AllowDelete = false;
            //Legenda
            fgEstado[0, 1] = "Nível";
            fgEstado[0, 2] = "";
            fgEstado[0, 3] = "Cliente";
            fgEstado[0, 4] = "Emissão";
            fgEstado[0, 5] = "Pedido";
            fgEstado[0, 6] = "Pedido Cliente";
            fgEstado[0, 7] = "Representante";
            fgEstado[0, 8] = "Situação";
            fgEstado[0, 9] = "Valor venda";
            fgEstado[0, 10] = "Qtde";
            // Totals refreshed for the new data.
            UpdateTotals();
            // Flag cleared immediately before MostrarCores.
            mostraCoresEstado = false;
            MostrarCores();
            fgEstado.Cols[2].Visible = false;
            Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;
            fgEstado.AllowEditing = false;
            // Collapse to level 1, recorded in nivelContraidoEstado.
            fgEstado.Tree.Show(1);
            nivelContraidoEstado = 1;

            // Final tree-column width.
            fgEstado.Cols[1].Width = 160;
        }   

        /// <summary>
        /// Same build sequence for fgRepresentante, the widest layout with captions through column
        /// 15, and the only grid that hides a second column.
        /// </summary>
        private void MontaPlanilhaRepresentante()
        {
            // Busy cursor during the rebuild.
            Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;
            // Outline cleared before cells.
            fgRepresentante.Tree.Clear();
            fgRepresentante.Clear();
            fgRepresentante.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgRepresentante.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.All;
            fgRepresentante.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.CellRange;
            // Change Column Widths to display names
            fgRepresentante.Cols[0].Width = fgRepresentante.Cols.DefaultSize / 4;
            // Set Tree Properties
            fgRepresentante.Tree.Style = TreeStyleFlags.SimpleLeaf;
            fgRepresentante.Tree.Column = 1;
            // Set Appearance Properties
            fgRepresentante.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fgRepresentante.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // Provide DataSource, and specify first column to be used for tree structure
            fgRepresentante.DataSource = GetDataSource();
            // Tree column reasserted after binding.
            fgRepresentante.Tree.Column = 1;
            // Add Subtotals (all levels)
            fgRepresentante.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            // Sorting kept off after subtotals.
            fgRepresentante.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgRepresentante.AllowAddNew = false;
            fgRepresentante.AllowDelete = false;
            //Legenda
            fgRepresentante[0, 1] = "Nível";
            fgRepresentante[0, 2] = "";
            fgRepresentante[0, 3] = "Cliente";
            fgRepresentante[0, 4] = "Emissão";
            fgRepresentante[0, 5] = "Pedido";
            fgRepresentante[0, 6] = "Pedido Cliente";
            fgRepresentante[0, 7] = "Representante";
            fgRepresentante[0, 8] = "Situação";
            fgRepresentante[0, 9] = "Valor venda";
            fgRepresentante[0, 10] = "Qtde";
            // Column 11 receives a caption but is hidden further down, so it never shows on
            // screen.
            fgRepresentante[0, 11] = "Pontos Produto";
            fgRepresentante[0, 12] = "Valor Prev Nota";
            fgRepresentante[0, 13] = "Valor Frete";
            fgRepresentante[0, 14] = "Tipo";
            fgRepresentante[0, 15] = "Pedido Gerado";
            // Totals refreshed after binding and subtotals.
            UpdateTotals();
            // Flag cleared immediately before MostrarCores.
            mostraCoresRepresentante = false;
            MostrarCores();
            fgRepresentante.Cols[2].Visible = false;
            // Hidden together with column 2 once MostrarCores has run.
            fgRepresentante.Cols[11].Visible = false;
            Cursor = Cursors.Default;
            Cursor.Current = Cursors.Default;
            fgRepresentante.AllowEditing = false;
            // Collapse to level 1, recorded in nivelContraidoRepresentante.
            fgRepresentante.Tree.Show(1);
            nivelContraidoRepresentante = 1;

            // Final tree-column width.
            fgRepresentante.Cols[1].Width = 160;
        }
        #endregion
    }
}
