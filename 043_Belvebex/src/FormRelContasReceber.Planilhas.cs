/*
 * Builds four read-only outline grids from the same GetDataSource() result. Each grid gets its own
 * set of column captions and widths. Every builder runs the same fixed sequence: show a busy
 * cursor, clear the old tree and contents, set layout and style, bind the data, add summed
 * subtotals, write captions into header row 0 by column index, hide the columns left without
 * captions, refresh totals and colors, then collapse the outline to level 1. Each builder resets
 * its own grid's mostraCores and nivelContraido fields. All four end by calling EstiloVencto.
 */
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormRelContasReceber : Form
    {
        // VENCTO
        private void MontaPlanilhaVencto()
        {
            // The cursor is set on both the form and Cursor.Current so the wait cursor shows while
            // the grid is rebuilt. It is put back to Default near the end of the method.
            this.Cursor = Cursor.Current = Cursors.AppStarting;
            // The tree and the grid are both cleared, so old outline nodes and subtotal rows from
            // an earlier build don't remain when the method runs again.
            fgVencto.Tree.Clear();
            fgVencto.Clear();
            fgVencto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgVencto.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free;
            fgVencto.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            // Column 0 is the fixed header column, set to a quarter of the default width using
            // integer division. For example, a DefaultSize of 80 gives 20 pixels.
            fgVencto.Cols[0].Width = this.fgVencto.Cols.DefaultSize / 4;
            fgVencto.Tree.Style = (C1.Win.C1FlexGrid.TreeStyleFlags.Symbols | C1.Win.C1FlexGrid.TreeStyleFlags.Lines);
            // The outline symbols and connecting lines are drawn in column 1, which is why its
            // header caption is blanked below.
            fgVencto.Tree.Column = 1;
            fgVencto.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fgVencto.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            // This Free mode replaces the Row mode set above, so the user can select cell ranges.
            // The heavy focus rectangle and red highlight then mark that selection.
            fgVencto.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Free;
            fgVencto.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy;
            fgVencto.Styles.Highlight.BackColor = Color.Red;

            // Binding replaces the rows and columns. Every later step that relies on column
            // positions has to come after this line.
            fgVencto.DataSource = GetDataSource();
            // The tree column is set again after binding, before Subtotal adds the node rows.
            fgVencto.Tree.Column = 1;
            // Subtotal runs on the freshly bound rows with the Sum aggregate, so it must follow
            // the DataSource assignment.
            fgVencto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            fgVencto.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgVencto.AllowAddNew = false;
            fgVencto.AllowDelete = false;

            // Captions are positional and rely on the column order of the bound data. If that
            // order changes, the labels land on the wrong fields. Here column 10 is "Valor em
            // aberto", and columns 2 and 19 get no caption.
            fgVencto[0, 1] = "";
            fgVencto[0, 3] = "Título";
            fgVencto[0, 4] = "Vencto";
            fgVencto[0, 5] = "Emissão";
            fgVencto[0, 6] = "Cliente";
            fgVencto[0, 7] = "CPF/CNPJ";
            fgVencto[0, 8] = "Representante";
            fgVencto[0, 9] = "Moeda";
            fgVencto[0, 10] = "Valor em aberto";
            fgVencto[0, 11] = "Valor corrigido";
            fgVencto[0, 12] = "Conta/banco";
            fgVencto[0, 13] = "Título bancário";
            fgVencto[0, 14] = "NF";
            fgVencto[0, 15] = "Série";
            fgVencto[0, 16] = "Pedido";
            fgVencto[0, 17] = "Cobrança";
            fgVencto[0, 18] = "Filial";
            fgVencto[0, 20] = "Valor Moeda";
            fgVencto[0, 21] = "Valor Juros";
            fgVencto[0, 22] = "Dias Atraso";
            fgVencto[0, 23] = "NFS-e";
            fgVencto[0, 24] = "UN Cliente";

            // Column 19 has no caption and is hidden from view.
            fgVencto.Cols[19].Visible = false;

            // Totals are refreshed only once the subtotal rows exist.
            this.UpdateTotals();

            // Widens the "Valor em aberto" column (index 10) to 100 pixels.
            fgVencto.Cols[10].Width = 100;
            // The color flag is cleared before MostrarCores is called, so a rebuild always starts
            // with mostraCoresVencto false, whatever its earlier value.
            mostraCoresVencto = false;
            this.MostrarCores();
            // Column 2 has no caption and is hidden.
            this.fgVencto.Cols[2].Visible = false;

            this.Cursor = Cursor.Current = Cursors.Default;
            fgVencto.AllowEditing = false;
            // Show(1) displays the outline down to level 1 and collapses deeper nodes.
            // nivelContraidoVencto is set to 1 so the stored level matches what the grid now
            // shows.
            fgVencto.Tree.Show(1);
            nivelContraidoVencto = 1;
            // Styling is applied last, after the tree is shown.
            EstiloVencto();
        }

        // EMISSÃO
        private void MontaPlanilhaEmissao()
        {
            this.Cursor = Cursor.Current = Cursors.AppStarting;
            fgEmissao.Tree.Clear();
            fgEmissao.Clear();
            fgEmissao.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgEmissao.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free;
            fgEmissao.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            fgEmissao.Cols[0].Width = this.fgEmissao.Cols.DefaultSize / 4;
            fgEmissao.Tree.Style = (C1.Win.C1FlexGrid.TreeStyleFlags.Symbols | C1.Win.C1FlexGrid.TreeStyleFlags.Lines);
            fgEmissao.Tree.Column = 1;
            fgEmissao.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fgEmissao.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            fgEmissao.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Free;
            fgEmissao.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy;
            fgEmissao.Styles.Highlight.BackColor = Color.Red;

            fgEmissao.DataSource = GetDataSource();
            fgEmissao.Tree.Column = 1;
            fgEmissao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            fgEmissao.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgEmissao.AllowAddNew = false;
            fgEmissao.AllowDelete = false;

            // "Sigla" at column 6 shifts every later caption one place right compared with the
            // due-date grid. So "Valor em aberto" is column 11, the uncaptioned hidden column is
            // 20, and the last caption, "Estado", is at 24.
            fgEmissao[0, 1] = "";
            fgEmissao[0, 3] = "Título";
            fgEmissao[0, 4] = "Vencto";
            fgEmissao[0, 5] = "Emissão";
            fgEmissao[0, 6] = "Sigla";
            fgEmissao[0, 7] = "Cliente";
            fgEmissao[0, 8] = "CPF/CNPJ";
            fgEmissao[0, 9] = "Representante";
            fgEmissao[0, 10] = "Moeda";
            fgEmissao[0, 11] = "Valor em aberto";
            fgEmissao[0, 12] = "Valor corrigido";
            fgEmissao[0, 13] = "Conta/banco";
            fgEmissao[0, 14] = "Título bancário";
            fgEmissao[0, 15] = "NF";
            fgEmissao[0, 16] = "Série";
            fgEmissao[0, 17] = "Pedido";
            fgEmissao[0, 18] = "Cobrança";
            fgEmissao[0, 19] = "Filial";
            fgEmissao[0, 21] = "Valor Moeda";
            fgEmissao[0, 22] = "Valor Juros";
            fgEmissao[0, 23] = "Dias Atraso";
            fgEmissao[0, 24] = "Estado";

            // Column 20 gets no caption and is hidden.
            fgEmissao.Cols[20].Visible = false;

            this.UpdateTotals();

            // The 100-pixel width goes to column 11, which is "Valor em aberto" in this layout.
            fgEmissao.Cols[11].Width = 100;
            // As in the other builders, the flag is cleared before MostrarCores is called.
            mostraCoresEmissao = false;
            this.MostrarCores();
            this.fgEmissao.Cols[2].Visible = false;

            this.Cursor = Cursor.Current = Cursors.Default;
            fgEmissao.AllowEditing = false;
            // The outline collapses to level 1, and nivelContraidoEmissao records that level.
            fgEmissao.Tree.Show(1);
            nivelContraidoEmissao = 1;
            // Calls EstiloVencto, the same styling step the other three builders use.
            EstiloVencto();
        }

        // CONTA/BANCO
        private void MontaPlanilhaContaBanco()
        {
            this.Cursor = Cursor.Current = Cursors.AppStarting;
            fgContaBanco.Tree.Clear();
            fgContaBanco.Clear();
            fgContaBanco.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgContaBanco.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free;
            fgContaBanco.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            fgContaBanco.Cols[0].Width = this.fgContaBanco.Cols.DefaultSize / 4;
            fgContaBanco.Tree.Style = (C1.Win.C1FlexGrid.TreeStyleFlags.Symbols | C1.Win.C1FlexGrid.TreeStyleFlags.Lines);
            fgContaBanco.Tree.Column = 1;
            fgContaBanco.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fgContaBanco.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            fgContaBanco.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Free;
            fgContaBanco.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy;
            fgContaBanco.Styles.Highlight.BackColor = Color.Red;

            fgContaBanco.DataSource = GetDataSource();
            fgContaBanco.Tree.Column = 1;
            fgContaBanco.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            fgContaBanco.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgContaBanco.AllowAddNew = false;
            fgContaBanco.AllowDelete = false;

            // This layout has no "Conta/banco" caption, so "Título bancário" moves to column 12.
            // The uncaptioned column is 18, and the last caption, "Dias Atraso", is at 21.
            fgContaBanco[0, 1] = "";
            fgContaBanco[0, 3] = "Título";
            fgContaBanco[0, 4] = "Vencto";
            fgContaBanco[0, 5] = "Emissão";
            fgContaBanco[0, 6] = "Cliente";
            fgContaBanco[0, 7] = "CPF/CNPJ";
            fgContaBanco[0, 8] = "Representante";
            fgContaBanco[0, 9] = "Moeda";
            fgContaBanco[0, 10] = "Valor em aberto";
            fgContaBanco[0, 11] = "Valor corrigido";
            fgContaBanco[0, 12] = "Título bancário";
            fgContaBanco[0, 13] = "NF";
            fgContaBanco[0, 14] = "Série";
            fgContaBanco[0, 15] = "Pedido";
            fgContaBanco[0, 16] = "Cobrança";
            fgContaBanco[0, 17] = "Filial";
            fgContaBanco[0, 19] = "Valor Moeda";
            fgContaBanco[0, 20] = "Valor Juros";
            fgContaBanco[0, 21] = "Dias Atraso";


            // Column 18 gets no caption and is hidden.
            fgContaBanco.Cols[18].Visible = false;

            this.UpdateTotals();

            // Column 10 keeps the "Valor em aberto" caption here, so it gets the 100-pixel width.
            fgContaBanco.Cols[10].Width = 100;
            mostraCoresContaBanco = false;
            this.MostrarCores();
            this.fgContaBanco.Cols[2].Visible = false;

            this.Cursor = Cursor.Current = Cursors.Default;
            fgContaBanco.AllowEditing = false;
            // The outline collapses to level 1, and nivelContraidoContaBanco records that level.
            fgContaBanco.Tree.Show(1);
            nivelContraidoContaBanco = 1;
            EstiloVencto();
        }

        // CURVA ABC
        private void MontaPlanilhaCurvaABC()
        {
            this.Cursor = Cursor.Current = Cursors.AppStarting;
            fgCurvaABC.Tree.Clear();
            fgCurvaABC.Clear();
            fgCurvaABC.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgCurvaABC.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free;
            fgCurvaABC.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            fgCurvaABC.Cols[0].Width = this.fgCurvaABC.Cols.DefaultSize / 4;
            fgCurvaABC.Tree.Style = (C1.Win.C1FlexGrid.TreeStyleFlags.Symbols | C1.Win.C1FlexGrid.TreeStyleFlags.Lines);
            fgCurvaABC.Tree.Column = 1;
            fgCurvaABC.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fgCurvaABC.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            fgCurvaABC.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Free;
            fgCurvaABC.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy;
            fgCurvaABC.Styles.Highlight.BackColor = Color.Red;

            fgCurvaABC.DataSource = GetDataSource();
            fgCurvaABC.Tree.Column = 1;
            fgCurvaABC.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            fgCurvaABC.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgCurvaABC.AllowAddNew = false;
            fgCurvaABC.AllowDelete = false;

            // Only columns 1 to 8 are labeled. Column 2 carries "Cliente" here, so unlike the
            // other grids it is not hidden, and no column is hidden at all.
            fgCurvaABC[0, 1] = "";
            fgCurvaABC[0, 2] = "Cliente";
            fgCurvaABC[0, 3] = "Valor";
            fgCurvaABC[0, 4] = "Saldo";
            fgCurvaABC[0, 5] = "Valor Corrigido";
            fgCurvaABC[0, 6] = "Valor Aberto Moeda";
            fgCurvaABC[0, 7] = "Valor Juros";
            fgCurvaABC[0, 8] = "Moeda";


            // Totals are refreshed after the subtotal rows and captions are in place.
            this.UpdateTotals();

            // Explicit widths: 250 pixels for the client column, 100 for the value columns, and
            // 130 for column 6, whose caption "Valor Aberto Moeda" is the longest. Column 8,
            // "Moeda", keeps its default width.
            fgCurvaABC.Cols[2].Width = 250;
            fgCurvaABC.Cols[3].Width = 100;
            fgCurvaABC.Cols[4].Width = 100;
            fgCurvaABC.Cols[5].Width = 100;
            fgCurvaABC.Cols[6].Width = 130;
            fgCurvaABC.Cols[7].Width = 100;

            // The flag is cleared before MostrarCores is called, matching the other builders.
            mostraCoresCurvaABC = false;
            this.MostrarCores();


            this.Cursor = Cursor.Current = Cursors.Default;
            fgCurvaABC.AllowEditing = false;
            // The outline collapses to level 1, and nivelContraidoCurvaABC records that level
            // before the final styling call.
            fgCurvaABC.Tree.Show(1);
            nivelContraidoCurvaABC = 1;
            EstiloVencto();
        }
    }
}
