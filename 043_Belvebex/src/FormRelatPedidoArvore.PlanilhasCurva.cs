/*
 * Sets up the C1FlexGrid worksheets of this form: a product tree grid and three ranked "curve"
 * grids for products, clients and product families. Each builder shows a busy cursor, clears the
 * grid and its tree, sets sorting, merging, selection and tree options and styles, binds the
 * result of GetDataSource(), clears subtotals and renames header cells by column position. It then
 * restores the cursor and locks editing. The curve builders finish with a Totaliza* pass, which
 * needs the bound rows and reads dsCurvaProduto or dsCurvaClientes. The remaining Monta* methods
 * only forward to their AtualizaGrid* counterparts.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
namespace Belvebex
{
	public partial class FormRelatPedidoArvore : Form
	{
        /// <summary>
        /// Builds the product tree grid with column 1 as the tree column, colored subtotal levels,
        /// columns 2 to 5 hidden, and the tree shown down to level 2.
        /// </summary>
        private void MontaPlanilhaProdutos()
        {
            // Both the application cursor and the form cursor are switched to the busy cursor;
            // both are set back to Default near the end of the method.
            Cursor.Current = Cursors.AppStarting;
            Cursor = Cursors.AppStarting;
            fgProduto.Tree.Clear();
            fgProduto.Clear();
            // Sorting is off while the grid is cleared, bound and stripped of subtotals, and is
            // switched to multi-column only after Subtotal(Clear) has run.
            fgProduto.AllowSorting = AllowSortingEnum.None;
            fgProduto.AllowMerging = AllowMergingEnum.Nodes;
            fgProduto.SelectionMode = SelectionModeEnum.Cell;
            // The fixed first column is made a quarter of the default column width, so a default
            // of 100 gives 25.
            fgProduto.Cols[0].Width = fgProduto.Cols.DefaultSize / 4;
            fgProduto.Tree.Style = TreeStyleFlags.Simple;
            fgProduto.Tree.Column = 1;
            fgProduto.Styles.Normal.Border.Style = BorderStyleEnum.None;
            fgProduto.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // Each of these styles colors one tree level: GrandTotal black on white, then
            // Subtotal0, Subtotal1 and Subtotal2 in lighter yellows for the deeper node rows.
            CellStyle BasicTreeStyle = fgProduto.Styles[CellStyleEnum.GrandTotal];
            BasicTreeStyle.BackColor = Color.Black;
            BasicTreeStyle.ForeColor = Color.White;
            BasicTreeStyle = fgProduto.Styles[CellStyleEnum.Subtotal0];
            BasicTreeStyle.BackColor = Color.Gold;
            BasicTreeStyle.ForeColor = Color.Black;
            BasicTreeStyle = fgProduto.Styles[CellStyleEnum.Subtotal1];
            BasicTreeStyle.BackColor = Color.Khaki;
            BasicTreeStyle.ForeColor = Color.Black;
            BasicTreeStyle = fgProduto.Styles[CellStyleEnum.Subtotal2];
            BasicTreeStyle.BackColor = Color.LightGoldenrodYellow;
            BasicTreeStyle.ForeColor = Color.Black;
            // atribui o dataset como datasource da flexgrid...
            fgProduto.DataSource = GetDataSource();
            // monta a arvore heirarquica, indicando a coluna para que a arvore seja montada
            fgProduto.Tree.Column = 1;
            // Removes any subtotal rows from a previous build, so only rows from the new data
            // source remain.
            fgProduto.Subtotal(AggregateEnum.Clear);
            // ... habilita a ordenação...
            fgProduto.AllowSorting = AllowSortingEnum.MultiColumn;
            // ... inclui novos labels para nossa estrutura de tabela...
            fgProduto[0, 1] = "Nível";
            // Labels are placed by column index, so they assume the column order returned by
            // GetDataSource(); columns 2 to 5 get no label because they are hidden below.
            fgProduto[0, 6] = "Pedido";
            fgProduto[0, 7] = "Qtde";
            fgProduto[0, 8] = "Valor bruto";
            fgProduto[0, 9] = "Desconto";
            fgProduto[0, 10] = "Valor venda";
            fgProduto[0, 11] = "Custo";
            fgProduto[0, 12] = "Margem (%)";
            fgProduto[0, 13] = "% sobre total";
            fgProduto[0, 14] = "Valor IPI";
            fgProduto[0, 15] = "Valor ICMS Sub";
            fgProduto[0, 16] = "Valor Prev Nota";
            fgProduto[0, 17] = "Peso Bruto";
            fgProduto[0, 18] = "Pontos Produto";
            fgProduto[0, 19] = "Venda Unitário";
            fgProduto[0, 20] = "Custo Unitário";
            fgProduto[0, 21] = "Tabela";
            UpdateTotals();
            // The product color flag is reset just before MostrarCores() runs; the family builder
            // does the same with its own flag.
            mostraCoresProdutos = false;
            MostrarCores();
            fgProduto.Cols[2].Visible = false;
            fgProduto.Cols[3].Visible = false;
            fgProduto.Cols[4].Visible = false;
            fgProduto.Cols[5].Visible = false;
            // Quantity (column 7) and cost (column 11) get a fixed width of 90 instead of the
            // default.
            fgProduto.Cols[7].Width = 90;
            fgProduto.Cols[11].Width = 90;
            Cursor.Current = Cursors.Default;
            Cursor = Cursors.Default;
            fgProduto.AllowEditing = false;
            // Expands the tree to level 2 and records that level in nivelContraidoProduto, so the
            // field and the visible tree start out matching.
            fgProduto.Tree.Show(2);
            nivelContraidoProduto = 2;
        }
        /// <summary>
        /// The CP, releases, sales analysis and segment goal builders only call their AtualizaGrid*
        /// method, keeping the same Monta* entry point as the grids built here.
        /// </summary>
        private void MontaPlanilhaCP()
        {
            AtualizaGridCP();
        }
        private void MontaPlanilhaLiberacoes()
        {
            AtualizaGridLiberacoes();
        }
        private void MontaPlanilhaAnaliseVendas()
        {
            AtualizaGridAnaliseVendas();
        }
        private void MontaPlanilhaMetaSegmento()
        {
            AtualizaGridMetaSegmento();
        }

        /// <summary>
        /// Builds the product curve grid as a flat ranked list: row selection, free merging, only a
        /// green grand total style, then numbering and share percentages.
        /// </summary>
        private void MontaPlanilhaCurvaProdutos()
        {
            Cursor.Current = Cursors.AppStarting;
            Cursor = Cursors.AppStarting;
            fgCurvaProduto.Tree.Clear();
            fgCurvaProduto.Clear();
            fgCurvaProduto.AllowSorting = AllowSortingEnum.MultiColumn;
            fgCurvaProduto.AllowMerging = AllowMergingEnum.Free;
            // controla o tipo de seleção
            fgCurvaProduto.SelectionMode = SelectionModeEnum.Row;
            // controla o tipo de arvore a ser usada, no caso com linhas e controles para expansão e contração
            fgCurvaProduto.Tree.Style = TreeStyleFlags.Simple;
            // inclui a coluna que começa a exibição da arvore
            fgCurvaProduto.Tree.Column = 1;
            fgCurvaProduto.Styles.Normal.Border.Style = BorderStyleEnum.Inset;
            fgCurvaProduto.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            CellStyle BasicTreeStyle = fgCurvaProduto.Styles[CellStyleEnum.GrandTotal];
            BasicTreeStyle.BackColor = Color.Green;
            BasicTreeStyle.ForeColor = Color.White;
            // atribui o dataset como datasource da flexgrid...
            fgCurvaProduto.DataSource = GetDataSource();
            // Clears subtotals before the headers are written, as in the other builders.
            fgCurvaProduto.Subtotal(AggregateEnum.Clear);
            // ... inclui novos labels para nossa estrutura de tabela...
            fgCurvaProduto[0, 1] = "Produto";
            // Column 7 holds the sale value and column 9 the percentage;
            // TotalizaLinhasCurvaProduto reads and writes these two positions by index.
            fgCurvaProduto[0, 2] = "Primeira venda";
            fgCurvaProduto[0, 3] = "Última venda";
            fgCurvaProduto[0, 4] = "Qtde";
            fgCurvaProduto[0, 5] = "Valor bruto";
            fgCurvaProduto[0, 6] = "Desconto";
            fgCurvaProduto[0, 7] = "Valor venda";
            fgCurvaProduto[0, 8] = "Valor custo";
            fgCurvaProduto[0, 9] = "%";
            fgCurvaProduto[0, 10] = "Cubagem";
            fgCurvaProduto[0, 11] = "Cor";
            fgCurvaProduto[0, 12] = "Registros";
            fgCurvaProduto[0, 13] = "Peso";
            fgCurvaProduto[0, 14] = "R$/Kg";
            Cursor.Current = Cursors.Default;
            Cursor = Cursors.Default;
            fgCurvaProduto.AllowEditing = false;
            // Runs last because it walks the bound rows and writes into column 0 and column 9
            // after they are labelled.
            TotalizaLinhasCurvaProduto();
        }

        /// <summary>
        /// Builds the client curve grid with the same setup as the product curve; column 7 (sale
        /// value) and column 9 (%) play the same roles for TotalizaLinhasCurvaClientes.
        /// </summary>
        private void MontaPlanilhaCurvaClientes()
        {
            Cursor.Current = Cursors.AppStarting;
            Cursor = Cursors.AppStarting;
            fgCurvaClientes.Tree.Clear();
            fgCurvaClientes.Clear();
            fgCurvaClientes.AllowSorting = AllowSortingEnum.MultiColumn;
            fgCurvaClientes.AllowMerging = AllowMergingEnum.Free;
            // controla o tipo de seleção
            fgCurvaClientes.SelectionMode = SelectionModeEnum.Row;
            // controla o tipo de arvore a ser usada, no caso com linhas e controles para expansão e contração
            fgCurvaClientes.Tree.Style = TreeStyleFlags.Simple;
            // inclui a coluna que começa a exibição da arvore
            fgCurvaClientes.Tree.Column = 1;
            fgCurvaClientes.Styles.Normal.Border.Style = BorderStyleEnum.Inset;
            fgCurvaClientes.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            CellStyle BasicTreeStyle = fgCurvaClientes.Styles[CellStyleEnum.GrandTotal];
            BasicTreeStyle.BackColor = Color.Green;
            BasicTreeStyle.ForeColor = Color.White;
            // atribui o dataset como datasource da flexgrid...
            fgCurvaClientes.DataSource = GetDataSource();
            fgCurvaClientes.Subtotal(AggregateEnum.Clear);
            // ... inclui novos labels para nossa estrutura de tabela...
            fgCurvaClientes[0, 1] = "Cliente";
            fgCurvaClientes[0, 2] = "Primeira venda";
            fgCurvaClientes[0, 3] = "Última venda";
            fgCurvaClientes[0, 4] = "Qtde";
            fgCurvaClientes[0, 5] = "Valor bruto";
            fgCurvaClientes[0, 6] = "Desconto";
            fgCurvaClientes[0, 7] = "Valor venda";
            fgCurvaClientes[0, 8] = "Valor custo";
            fgCurvaClientes[0, 9] = "%";
            fgCurvaClientes[0, 10] = "Segmento";
            fgCurvaClientes[0, 11] = "Cubagem";
            fgCurvaClientes[0, 12] = "Cidade";
            fgCurvaClientes[0, 13] = "Telefone";
            fgCurvaClientes[0, 14] = "Email";
            Cursor.Current = Cursors.Default;
            Cursor = Cursors.Default;
            fgCurvaClientes.AllowEditing = false;
            TotalizaLinhasCurvaClientes();
        }

        /// <summary>
        /// Builds the product family grid: a Khaki Subtotal0 style for family rows under a Lavender
        /// grand total, rows numbered, and the tree collapsed to level 0.
        /// </summary>
        private void MontaPlanilhaCurvaFamiliaProduto()
        {
            Cursor.Current = Cursors.AppStarting;
            Cursor = Cursors.AppStarting;
            fgCurvaFamiliaProduto.Tree.Clear();
            fgCurvaFamiliaProduto.Clear();
            fgCurvaFamiliaProduto.AllowSorting = AllowSortingEnum.MultiColumn;
            fgCurvaFamiliaProduto.AllowMerging = AllowMergingEnum.Free;
            fgCurvaFamiliaProduto.SelectionMode = SelectionModeEnum.Row;
            fgCurvaFamiliaProduto.Tree.Style = TreeStyleFlags.Simple;
            fgCurvaFamiliaProduto.Tree.Column = 1;
            fgCurvaFamiliaProduto.Styles.Normal.Border.Style = BorderStyleEnum.Inset;
            fgCurvaFamiliaProduto.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            CellStyle BasicTreeStyle = fgCurvaFamiliaProduto.Styles[CellStyleEnum.GrandTotal];
            BasicTreeStyle.BackColor = Color.Lavender;
            BasicTreeStyle.ForeColor = Color.Black;
            BasicTreeStyle = fgCurvaFamiliaProduto.Styles[CellStyleEnum.Subtotal0];
            BasicTreeStyle.BackColor = Color.Khaki;
            BasicTreeStyle.ForeColor = Color.Black;
            fgCurvaFamiliaProduto.DataSource = GetDataSource();
            fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Clear);
            // Column 1 is the tree column and is labelled "Vazio"; column 2 carries the family
            // label but is hidden a few lines below.
            fgCurvaFamiliaProduto[0, 1] = "Vazio";
            fgCurvaFamiliaProduto[0, 2] = "Família do produto";
            fgCurvaFamiliaProduto[0, 3] = "Produto";
            fgCurvaFamiliaProduto[0, 4] = "Primeira venda";
            fgCurvaFamiliaProduto[0, 5] = "Última venda";
            fgCurvaFamiliaProduto[0, 6] = "Qtde";
            fgCurvaFamiliaProduto[0, 7] = "Valor bruto";
            fgCurvaFamiliaProduto[0, 8] = "Desconto";
            fgCurvaFamiliaProduto[0, 9] = "Valor venda";
            fgCurvaFamiliaProduto[0, 10] = "Valor custo";
            fgCurvaFamiliaProduto[0, 11] = "Margem (%)";
            fgCurvaFamiliaProduto[0, 12] = "Peso bruto";
            fgCurvaFamiliaProduto[0, 13] = "Peso Liquido";
            fgCurvaFamiliaProduto[0, 14] = "R$/Kg";
            Cursor.Current = Cursors.Default;
            Cursor = Cursors.Default;
            fgCurvaFamiliaProduto.AllowEditing = false;
            // Of columns 2 to 5, only the product column 3 stays visible; the family column and
            // both date columns are hidden.
            fgCurvaFamiliaProduto.Cols[2].Visible = false;
            // nivelContraidoFamilia is set to 0 to match the Tree.Show(0) call below, which shows
            // only the top tree level.
            nivelContraidoFamilia = 0;
            TotalizaLinhasCurvaFamilia();
            fgCurvaFamiliaProduto.Tree.Show(0);
            fgCurvaFamiliaProduto.Cols[3].Visible = true;
            fgCurvaFamiliaProduto.Cols[4].Visible = false;
            fgCurvaFamiliaProduto.Cols[5].Visible = false;
            mostraCoresFamilia = false;
            MostrarCores();
        }

        /// <summary>
        /// Numbers every grid row below the header and writes each row's share of total sales into
        /// column 9.
        /// </summary>
        private void TotalizaLinhasCurvaProduto()
        {
            int cont = fgCurvaProduto.Rows.Count;
            int ponteiro = 1;
            // i runs from 2 to Rows.Count inclusive, so ponteiro always equals i - 1 and covers
            // rows 1 to Rows.Count - 1; with 4 rows it writes rows 1, 2 and 3.
            for (int i = 2; i < cont + 1; i++)
            {
                fgCurvaProduto[ponteiro, 0] = ponteiro.ToString();
                try
                {
                    double totalvalor = 0.0;
                    // The sum covers every row of the CURVA_PRODUTOS table and is recomputed on
                    // each pass; an empty table or all-null values give DBNull, which leaves the
                    // total at 0.0.
                    object resultVal = dsCurvaProduto.Tables["CURVA_PRODUTOS"].Compute("Sum(valor_venda)", "");
                    if (resultVal != DBNull.Value)
                        totalvalor = Convert.ToDouble(resultVal);
                    // Example: a sale value of 250 against a total of 1000 gives 250 / 1000 * 100
                    // = 25. With a total of 0.0, double division yields Infinity or NaN and throws
                    // no exception.
                    totalvalor = Convert.ToDouble(fgCurvaProduto[ponteiro, 7]) / totalvalor * 100.0;
                    // The percentage is stored as the double's default string, unrounded and in
                    // the current culture's format.
                    fgCurvaProduto[ponteiro, 9] = totalvalor.ToString();
                }
                catch
                {
                }
                ponteiro++;
            }
            // UpdateTotals runs after the percentages are written, and AutoSizeCols then fits the
            // widths to the new headers, numbers and percentages.
            UpdateTotals();
            fgCurvaProduto.AutoSizeCols();
        }

        /// <summary>
        /// Same numbering and percentage pass as for products, using the CURVA_CLIENTES table of
        /// dsCurvaClientes and the client grid's columns 7 and 9.
        /// </summary>
        private void TotalizaLinhasCurvaClientes()
        {
            int cont = fgCurvaClientes.Rows.Count;
            int ponteiro = 1;
            for (int i = 2; i < cont + 1; i++)
            {
                fgCurvaClientes[ponteiro, 0] = ponteiro.ToString();
                try
                {
                    double totalvalor = 0.0;
                    object resultVal = dsCurvaClientes.Tables["CURVA_CLIENTES"].Compute("Sum(valor_venda)", "");
                    if (resultVal != DBNull.Value)
                        totalvalor = Convert.ToDouble(resultVal);
                    totalvalor = Convert.ToDouble(fgCurvaClientes[ponteiro, 7]) / totalvalor * 100.0;
                    fgCurvaClientes[ponteiro, 9] = totalvalor.ToString();
                }
                catch
                {
                }

                ponteiro++;
            }
            
            UpdateTotals();
            fgCurvaClientes.AutoSizeCols();
        }

        /// <summary>
        /// Only numbers rows 1 to Rows.Count - 1 in column 0; the family grid gets no percentage
        /// column, then totals are updated and columns are resized.
        /// </summary>
        private void TotalizaLinhasCurvaFamilia()
        {
            int cont = fgCurvaFamiliaProduto.Rows.Count;
            int ponteiro = 1;
            for (int i = 2; i < cont + 1; i++)
            {
                fgCurvaFamiliaProduto[ponteiro, 0] = ponteiro.ToString();
                ponteiro++;
            }
            
            UpdateTotals();
            fgCurvaFamiliaProduto.AutoSizeCols();
        }
    }
}
