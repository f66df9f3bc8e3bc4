/*
 * Sets up and fills the curve report grids on this form, each a C1FlexGrid shown as a simple tree
 * outline. Each Monta method resets its grid, applies sorting, merging, selection and total-row
 * styles, binds it to GetDataSource, runs a sum subtotal and then writes the header captions. It
 * then clears that grid's colour flag before calling MostrarCores, restores the cursor, locks
 * editing and calls the matching TotalizaLinhas method. Those methods need the grid already bound
 * and subtotalled. They number each row after the header in column 0 and, for most grids, write
 * each row's sale value as a percentage of the table's summed valor_venda, then call UpdateTotals
 * and auto-size the columns.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using System.Data.OracleClient;
using ClasseBelvebex;

namespace Belvebex
{
    public partial class FormRelatNFArvore : Form
    {
        /// <summary>
        /// Rebuilds the segment grid from scratch, so calling it again replaces the previous
        /// contents rather than adding to them.
        /// </summary>
        private void MontaPlanilhaCurvaSegmento()
        {
            // The AppStarting cursor stays on through binding and subtotalling and is set back to
            // Default before the row totals run.
            base.Cursor = (Cursor.Current = Cursors.AppStarting);
            // The tree outline and the cells are both cleared before the grid is reconfigured and
            // rebound.
            this.fgCurvaSegmento.Tree.Clear();
            this.fgCurvaSegmento.Clear();
            this.fgCurvaSegmento.AllowSorting = AllowSortingEnum.MultiColumn;
            this.fgCurvaSegmento.AllowMerging = AllowMergingEnum.Free;
            this.fgCurvaSegmento.SelectionMode = SelectionModeEnum.Row;
            this.fgCurvaSegmento.Tree.Style = TreeStyleFlags.Simple;
            this.fgCurvaSegmento.Tree.Column = 1;
            this.fgCurvaSegmento.Styles.Normal.Border.Style = BorderStyleEnum.Inset;
            this.fgCurvaSegmento.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // GrandTotal is a shared style object, so setting its colours here restyles every
            // grand-total row of this grid, including rows added later by Subtotal.
            CellStyle cellStyle = this.fgCurvaSegmento.Styles[CellStyleEnum.GrandTotal];
            cellStyle.BackColor = Color.Green;
            cellStyle.ForeColor = Color.White;
            // Binding comes after the styles are set and before Subtotal, which needs the bound
            // rows in place.
            this.fgCurvaSegmento.DataSource = this.GetDataSource();
            this.fgCurvaSegmento.Subtotal(AggregateEnum.Sum);
            // Captions are written after binding and subtotalling so they are not replaced by the
            // data source's column names. Column 2 is left blank on purpose.
            this.fgCurvaSegmento[0, 1] = "Segmento";
            this.fgCurvaSegmento[0, 2] = "";
            this.fgCurvaSegmento[0, 3] = "Primeira venda";
            this.fgCurvaSegmento[0, 4] = "Última venda";
            this.fgCurvaSegmento[0, 5] = "Qtde";
            this.fgCurvaSegmento[0, 6] = "Valor venda";
            this.fgCurvaSegmento[0, 7] = "Valor nota";
            this.fgCurvaSegmento[0, 8] = "% sobre total";
            // The colour flag is reset before MostrarCores so the grid is redrawn without the
            // highlight colours.
            this.mostraCoresCurvaSegmento = false;
            this.MostrarCores();
            base.Cursor = (Cursor.Current = Cursors.Default);
            this.fgCurvaSegmento.AllowEditing = false;
            // Runs last because it reads bound cells: column 6 (Valor venda) is the dividend and
            // column 8 (% sobre total) receives the result.
            this.TotalizaLinhasCurvaSegmento();
        }

        /// <summary>
        /// Same build sequence as the segment grid. Only the header captions and the grid, flag and
        /// totals method differ.
        /// </summary>
        private void MontaPlanilhaCurvaGrupoEconomico()
        {
            base.Cursor = (Cursor.Current = Cursors.AppStarting);
            this.fgCurvaGrupoEconomico.Tree.Clear();
            this.fgCurvaGrupoEconomico.Clear();
            this.fgCurvaGrupoEconomico.AllowSorting = AllowSortingEnum.MultiColumn;
            this.fgCurvaGrupoEconomico.AllowMerging = AllowMergingEnum.Free;
            this.fgCurvaGrupoEconomico.SelectionMode = SelectionModeEnum.Row;
            this.fgCurvaGrupoEconomico.Tree.Style = TreeStyleFlags.Simple;
            this.fgCurvaGrupoEconomico.Tree.Column = 1;
            this.fgCurvaGrupoEconomico.Styles.Normal.Border.Style = BorderStyleEnum.Inset;
            this.fgCurvaGrupoEconomico.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            CellStyle cellStyle = this.fgCurvaGrupoEconomico.Styles[CellStyleEnum.GrandTotal];
            cellStyle.BackColor = Color.Green;
            cellStyle.ForeColor = Color.White;
            this.fgCurvaGrupoEconomico.DataSource = this.GetDataSource();
            this.fgCurvaGrupoEconomico.Subtotal(AggregateEnum.Sum);
            // Column 1 holds the code and column 2 the group name. The totals method relies on
            // columns 6 and 8 keeping the same meaning as in the segment grid.
            this.fgCurvaGrupoEconomico[0, 1] = "Codigo";
            this.fgCurvaGrupoEconomico[0, 2] = "Grupo Economico";
            this.fgCurvaGrupoEconomico[0, 3] = "Primeira venda";
            this.fgCurvaGrupoEconomico[0, 4] = "Última venda";
            this.fgCurvaGrupoEconomico[0, 5] = "Qtde";
            this.fgCurvaGrupoEconomico[0, 6] = "Valor venda";
            this.fgCurvaGrupoEconomico[0, 7] = "Valor nota";
            this.fgCurvaGrupoEconomico[0, 8] = "% sobre total";
            this.mostraCoresCurvaGrupoEconomico = false;
            this.MostrarCores();
            base.Cursor = (Cursor.Current = Cursors.Default);
            this.fgCurvaGrupoEconomico.AllowEditing = false;
            this.TotalizaLinhasCurvaGrupoEconomico();
        }

        /// <summary>
        /// Same build sequence, but the representative grid has one more value column, so the
        /// percentage moves to column 9.
        /// </summary>
        private void MontaPlanilhaCurvaRepres()
        {
            base.Cursor = (Cursor.Current = Cursors.AppStarting);
            this.fgCurvaRepresentante.Tree.Clear();
            this.fgCurvaRepresentante.Clear();
            this.fgCurvaRepresentante.AllowSorting = AllowSortingEnum.MultiColumn;
            this.fgCurvaRepresentante.AllowMerging = AllowMergingEnum.Free;
            this.fgCurvaRepresentante.SelectionMode = SelectionModeEnum.Row;
            this.fgCurvaRepresentante.Tree.Style = TreeStyleFlags.Simple;
            this.fgCurvaRepresentante.Tree.Column = 1;
            this.fgCurvaRepresentante.Styles.Normal.Border.Style = BorderStyleEnum.Inset;
            this.fgCurvaRepresentante.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            CellStyle cellStyle = this.fgCurvaRepresentante.Styles[CellStyleEnum.GrandTotal];
            cellStyle.BackColor = Color.Green;
            cellStyle.ForeColor = Color.White;
            this.fgCurvaRepresentante.DataSource = this.GetDataSource();
            this.fgCurvaRepresentante.Subtotal(AggregateEnum.Sum);
            // Here column 5 is Valor venda and column 9 is % sobre total, which
            // TotalizaLinhasCurvaRepres reads and writes. Frete and total sit in columns 7 and 8.
            this.fgCurvaRepresentante[0, 1] = "Representante";
            this.fgCurvaRepresentante[0, 2] = "Primeira venda";
            this.fgCurvaRepresentante[0, 3] = "Última venda";
            this.fgCurvaRepresentante[0, 4] = "Qtde";
            this.fgCurvaRepresentante[0, 5] = "Valor venda";
            this.fgCurvaRepresentante[0, 6] = "Valor nota";
            this.fgCurvaRepresentante[0, 7] = "Valor frete";
            this.fgCurvaRepresentante[0, 8] = "Valor total";
            this.fgCurvaRepresentante[0, 9] = "% sobre total";
            this.mostraCoresCurvaRepresentante = false;
            this.MostrarCores();
            base.Cursor = (Cursor.Current = Cursors.Default);
            this.fgCurvaRepresentante.AllowEditing = false;
            this.TotalizaLinhasCurvaRepres();
        }


        /// <summary>
        /// Builds the product family grid. Unlike the other grids it also styles level-0 subtotal
        /// rows, hides two columns, collapses the tree and fixes column widths after the totals
        /// run.
        /// </summary>
        private void MontaPlanilhaCurvaFamiliaProduto()
        {
            base.Cursor = (Cursor.Current = Cursors.AppStarting);
            this.fgCurvaFamiliaProduto.Tree.Clear();
            this.fgCurvaFamiliaProduto.Clear();
            this.fgCurvaFamiliaProduto.AllowSorting = AllowSortingEnum.MultiColumn;
            this.fgCurvaFamiliaProduto.AllowMerging = AllowMergingEnum.Free;
            this.fgCurvaFamiliaProduto.SelectionMode = SelectionModeEnum.Row;
            this.fgCurvaFamiliaProduto.Tree.Style = TreeStyleFlags.Simple;
            this.fgCurvaFamiliaProduto.Tree.Column = 1;
            this.fgCurvaFamiliaProduto.Styles.Normal.Border.Style = BorderStyleEnum.Inset;
            this.fgCurvaFamiliaProduto.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            CellStyle cellStyle = this.fgCurvaFamiliaProduto.Styles[CellStyleEnum.GrandTotal];
            cellStyle.BackColor = Color.Lavender;
            cellStyle.ForeColor = Color.Black;
            // Subtotal0 colours the first outline level of subtotal rows khaki, while the grand
            // total row uses lavender.
            cellStyle = this.fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal0];
            cellStyle.BackColor = Color.Khaki;
            cellStyle.ForeColor = Color.Black;
            this.fgCurvaFamiliaProduto.DataSource = this.GetDataSource();
            this.fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Sum);
            // Column 1 is the tree column, so it carries the outline, not a named field.
            this.fgCurvaFamiliaProduto[0, 1] = "Vazio";
            this.fgCurvaFamiliaProduto[0, 2] = "Família do produto";
            this.fgCurvaFamiliaProduto[0, 3] = "Produto";
            this.fgCurvaFamiliaProduto[0, 4] = "Primeira venda";
            this.fgCurvaFamiliaProduto[0, 5] = "Última venda";
            this.fgCurvaFamiliaProduto[0, 6] = "Qtde";
            this.fgCurvaFamiliaProduto[0, 7] = "Valor venda";
            this.fgCurvaFamiliaProduto[0, 8] = "Valor nota";
            this.fgCurvaFamiliaProduto[0, 9] = "% sobre total";
            this.fgCurvaFamiliaProduto[0, 10] = "Custo";
            this.fgCurvaFamiliaProduto[0, 11] = "Margem";
            this.fgCurvaFamiliaProduto[0, 12] = "% Margem";
            this.fgCurvaFamiliaProduto[0, 13] = "Filial";
            this.fgCurvaFamiliaProduto[0, 14] = "Pilha";
            this.fgCurvaFamiliaProduto[0, 15] = "Peso";
            this.fgCurvaFamiliaProduto[0, 16] = "Fator R$/KG";
            this.mostraCoresCurvaFamiliaProduto = false;
            this.MostrarCores();
            base.Cursor = (Cursor.Current = Cursors.Default);
            this.fgCurvaFamiliaProduto.AllowEditing = false;
            // Hides column 2 (Família do produto) and column 13 (Filial). They stay in the grid
            // but are not shown.
            this.fgCurvaFamiliaProduto.Cols[2].Visible = false;
            this.fgCurvaFamiliaProduto.Cols[13].Visible = false;
            // Resets the contraction level to 0 to match the Tree.Show(0) call below.
            this.nivelContraidoFamilia = 0;
            this.TotalizaLinhasCurvaFamilia();
            // Collapses the outline so that only level-0 nodes are expanded.
            this.fgCurvaFamiliaProduto.Tree.Show(0);
            // These widths are set after TotalizaLinhasCurvaFamilia, which calls AutoSizeCols.
            // Setting them earlier would let the auto-size overwrite them.
            this.fgCurvaFamiliaProduto.Cols[6].Width = 90;
            this.fgCurvaFamiliaProduto.Cols[8].Width = 90;
            this.fgCurvaFamiliaProduto.Cols[10].Width = 90;
            this.fgCurvaFamiliaProduto.Cols[11].Width = 90;
            this.fgCurvaFamiliaProduto.Cols[12].Width = 90;
            this.fgCurvaFamiliaProduto.Cols[15].Width = 100;
            this.fgCurvaFamiliaProduto.Cols[16].Width = 100;
            // A second flag is cleared and MostrarCores is called again after the grid has been
            // fully laid out.
            this.mostraCoresFamilia = false;
            this.MostrarCores();
        }

        /// <summary>
        /// Writes the row number in column 0, the share of total sales in column 7, and column 5
        /// divided by column 8 in column 9.
        /// </summary>
        private void TotalizaLinhasCurvaProduto()
        {
            int count = this.fgCurvaProduto.Rows.Count;
            int linha = 1;
            // i runs from 2 to count, so linha takes the values 1 to count - 1, covering every row
            // except header row 0.
            for (int i = 2; i < count + 1; i++)
            {
                this.fgCurvaProduto[linha, 0] = linha.ToString();
                double valor = 0.0;
                // Compute returns DBNull when the table has no non-null valor_venda, so the
                // conversion only happens when a sum exists.
                object somaVendas = this.dsCurvaProduto.Tables["CURVA_PRODUTOS"].Compute("Sum(valor_venda)", "");
                if (somaVendas != DBNull.Value)
                {
                    valor = Convert.ToDouble(somaVendas);
                }
                // Example: a row with 250 in column 5 and a table sum of 1000 gives 250 / 1000 *
                // 100 = 25, stored as the string "25".
                valor = Convert.ToDouble(this.fgCurvaProduto[linha, 5]) / valor * 100.0;
                this.fgCurvaProduto[linha, 7] = valor.ToString();

                try
                {
                    valor = Convert.ToDouble(this.fgCurvaProduto[linha, 5]) / Convert.ToDouble(this.fgCurvaProduto[linha, 8]);
                    this.fgCurvaProduto[linha, 9] = valor.ToString();
                }
                catch
                {
                    valor = 0;
                    this.fgCurvaProduto[linha, 9] = valor.ToString();
                }
                
                linha++;
            }
            // Refreshes totals and auto-sizes only after every row has its derived values.
            this.UpdateTotals();
            this.fgCurvaProduto.AutoSizeCols();
        }

        /// <summary>
        /// Numbers the client rows and writes each row's share of the CURVA_CLIENTES sales sum,
        /// reading column 6 and writing column 8.
        /// </summary>
        private void TotalizaLinhasCurvaCliente()
        {
            int count = this.fgCurvaClientes.Rows.Count;
            int linha = 1;
            for (int i = 2; i < count + 1; i++)
            {
                this.fgCurvaClientes[linha, 0] = linha.ToString();
                double valor = 0.0;
                object somaVendas = this.dsCurvaClientes.Tables["CURVA_CLIENTES"].Compute("Sum(valor_venda)", "");
                if (somaVendas != DBNull.Value)
                {
                    valor = Convert.ToDouble(somaVendas);
                }
                // Same percentage as the product grid: row value over the table sum, times 100.
                // For example, 40 over 160 gives 25.
                valor = Convert.ToDouble(this.fgCurvaClientes[linha, 6]) / valor * 100.0;
                this.fgCurvaClientes[linha, 8] = valor.ToString();
                linha++;
            }
            this.UpdateTotals();
            this.fgCurvaClientes.AutoSizeCols();
        }

        /// <summary>
        /// Called at the end of MontaPlanilhaCurvaSegmento. It numbers rows and writes column 6 as
        /// a percentage of the CURVA_SEGMENTO sales sum into column 8.
        /// </summary>
        private void TotalizaLinhasCurvaSegmento()
        {
            int count = this.fgCurvaSegmento.Rows.Count;
            int linha = 1;
            for (int i = 2; i < count + 1; i++)
            {
                this.fgCurvaSegmento[linha, 0] = linha.ToString();
                double valor = 0;
                object somaVendas = this.dsCurvaSegmento.Tables["CURVA_SEGMENTO"].Compute("Sum(valor_venda)", "");
                if (somaVendas != DBNull.Value)
                {
                    valor = Convert.ToDouble(somaVendas);
                }
                // The row's value is read from the grid, while the divisor comes from the dataset
                // table, not from the grid's own total row.
                valor = Convert.ToDouble(this.fgCurvaSegmento[linha, 6]) / valor * 100.0;
                this.fgCurvaSegmento[linha, 8] = valor.ToString();
                linha++;
            }
            this.UpdateTotals();
            this.fgCurvaSegmento.AutoSizeCols();
        }
       

        /// <summary>
        /// Called at the end of MontaPlanilhaCurvaGrupoEconomico, using the same column pair (6 to
        /// 8) as the segment grid.
        /// </summary>
        private void TotalizaLinhasCurvaGrupoEconomico()
        {
            int count = this.fgCurvaGrupoEconomico.Rows.Count;
            int linha = 1;
            for (int i = 2; i < count + 1; i++)
            {
                this.fgCurvaGrupoEconomico[linha, 0] = linha.ToString();
                double valor = 0;
                // The table is looked up under the name CURVA_GrupoEconomico in
                // dsCurvaGrupoEconomico.
                object somaVendas =  this.dsCurvaGrupoEconomico.Tables["CURVA_GrupoEconomico"].Compute("Sum(valor_venda)", "");
                if (somaVendas != DBNull.Value)
                {
                    valor = Convert.ToDouble(somaVendas);
                }
                valor = Convert.ToDouble(this.fgCurvaGrupoEconomico[linha, 6]) / valor * 100.0;
                this.fgCurvaGrupoEconomico[linha, 8] = valor.ToString();
                linha++;
            }
            this.UpdateTotals();
            this.fgCurvaGrupoEconomico.AutoSizeCols();
        }

        /// <summary>
        /// Called at the end of MontaPlanilhaCurvaRepres. The percentage uses Valor venda from
        /// column 5 and goes into column 9.
        /// </summary>
        private void TotalizaLinhasCurvaRepres()
        {
            int count = this.fgCurvaRepresentante.Rows.Count;
            int linha = 1;
            for (int i = 2; i < count + 1; i++)
            {
                this.fgCurvaRepresentante[linha, 0] = linha.ToString();
                double valor = 0;
                object somaVendas = this.dsCurvaRepres.Tables["CURVA_REPRESENTANTE"].Compute("Sum(valor_venda)", "");
                if (somaVendas != DBNull.Value)
                {
                    valor = Convert.ToDouble(somaVendas);
                }
                // For example, a representative with 300 in column 5 and a table sum of 1200 gets
                // 25 in column 9.
                valor = Convert.ToDouble(this.fgCurvaRepresentante[linha, 5]) / valor * 100.0;
                this.fgCurvaRepresentante[linha, 9] = valor.ToString();
                linha++;
            }
            this.UpdateTotals();
            this.fgCurvaRepresentante.AutoSizeCols();
        }

        /// <summary>
        /// The family grid gets only row numbers in column 0. Its percentage column is not written
        /// here.
        /// </summary>
        private void TotalizaLinhasCurvaFamilia()
        {
            int count = this.fgCurvaFamiliaProduto.Rows.Count;
            int linha = 1;
            for (int i = 2; i < count + 1; i++)
            {
                this.fgCurvaFamiliaProduto[linha, 0] = linha.ToString();
                linha++;
            }
            // AutoSizeCols here runs before MontaPlanilhaCurvaFamiliaProduto sets its fixed column
            // widths, which is why those widths take effect.
            this.UpdateTotals();
            this.fgCurvaFamiliaProduto.AutoSizeCols();
        }
    }
}
