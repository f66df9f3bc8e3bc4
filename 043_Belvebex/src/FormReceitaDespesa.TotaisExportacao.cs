/*
 * Appends receipt, expense and result total rows to the grid of the selected tab and styles them,
 * and handles the buttons that collapse, expand, export to Excel and print that grid. Each method
 * branches on the selected tab and works on one of four grids: _flex for GuiaAnalitico,
 * fgAgrupador for GuiaAgrupador, fgFinanceiro for GuiaFinanceiro, and fg for any other tab. Totais
 * reads the form fields valorReceita and valorDespesa, so they must already hold the period sums.
 * It appends at the bottom of the grid, so the detail rows must be loaded first. Collapse and
 * expand share outline level counters, nivelContraido for _flex and fg and nivelContraidoAgrupado
 * for fgAgrupador, so expanding resets the level that collapsing later steps down from.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

using C1.Win.C1FlexGrid;


namespace Belvebex
{
    /// <summary>
    /// Esta é a classe do formulário de relatório que traz as receitas e despesas financeiras realizadas em um intervalo de datas.
    /// </summary>
    public partial class FormReceitaDespesa : Form
    {
        /// <summary>
        /// Totaliza colunas na grid de resultado, com base na seleção da guia.
        /// </summary>
        private void Totais()
        {
            // Testa a guia selecionada, para processar o calculo de totalizações.
            if (GuiaAnalitico.IsSelected)
            {
                // Testa o tipo de relatório solicitado, para evitar mais campos do que o necessário.
                if (mostraSetor == "N")
                {
                    // Cria variável que armazenará as informações a serem inseridas.
                    string strItem = "";

                    #region Joga para FE o resultado final
                    // Totals are written only when Check_receitas is ticked; otherwise this grid
                    // gets no separator row and no total rows.
                    if (Check_receitas.Checked == true)
                    {
                        double comiss = 0;
                        // Blank separator row between the detail lines and the totals; AddItem
                        // splits the string on tab characters, one field per column.
                        strItem = "\t\t\t\t\t\t\t\t\t";
                        _flex.AddItem(strItem);
                        // The leading tab leaves field 0 empty and puts the label in field 1, and
                        // the ten following tabs push the amount to field 11. The mask
                        // ###,###,##0.00 always shows two decimals and at least one integer digit,
                        // with group separators from the current culture: 1234567.5 becomes
                        // "1,234,567.50" in an invariant culture, and 0.3 becomes "0.30".
                        strItem = "\tTotal receitas\t\t\t\t\t\t\t\t\t\t" + valorReceita.ToString("###,###,##0.00") + "\t";
                        _flex.AddItem(strItem);
                        strItem = "\tTotal despesas\t\t\t\t\t\t\t\t\t\t" + valorDespesa.ToString("###,###,##0.00") + "\t";
                        _flex.AddItem(strItem);
                        // The result is receipts minus expenses, for example 1000 − 1500 = −500.
                        // It is also stored in resultado_financeiro.
                        comiss = valorReceita - valorDespesa;
                        resultado_financeiro = comiss;
                        strItem = "\tResultado\t\t\t\t\t\t\t\t\t\t" + comiss.ToString("###,###,##0.00") + "\t";
                        _flex.AddItem(strItem);
                        // Two named styles are registered on the grid: bold for the total rows,
                        // and bold red for a negative result.
                        CellStyle NewStyle = _flex.Styles.Add("EstiloTotal");
                        NewStyle.Font = new Font(_flex.Font, FontStyle.Bold);

                        NewStyle = _flex.Styles.Add("EstiloNegativo");
                        NewStyle.Font = new Font(_flex.Font, FontStyle.Bold);
                        NewStyle.ForeColor = Color.Red;

                        // This index is valid only because the four rows were just appended, so
                        // the last row is Resultado.
                        int totlLinha = _flex.Rows.Count - 1;

                        // Only a strictly negative result turns red; a zero result, shown as 0.00,
                        // gets the plain bold total style.
                        if (comiss < 0)
                        {
                            _flex.Rows[totlLinha].Style = _flex.Styles["EstiloNegativo"];
                        }
                        else
                        {
                            _flex.Rows[totlLinha].Style = _flex.Styles["EstiloTotal"];
                        }

                        // One row up is Total despesas and the row above it is Total receitas; the
                        // blank separator row is left unstyled.
                        totlLinha--;

                        _flex.Rows[totlLinha].Style = _flex.Styles["EstiloTotal"];

                        totlLinha--;

                        _flex.Rows[totlLinha].Style = _flex.Styles["EstiloTotal"];
                    }
                    #endregion
                }
                else
                {
                    // Sector layout: the grid has one more column before the amount column, so
                    // every string below carries one more tab than the branch above.
                    string strItem = "";

                    #region Joga para FE o resultado final
                    if (Check_receitas.Checked == true)
                    {
                        double comiss = 0;
                        strItem = "\t\t\t\t\t\t\t\t\t\t";
                        _flex.AddItem(strItem);
                        // Eleven tabs after the label put the amount in field 12, one column to
                        // the right of the layout without sectors. This matches the one-column
                        // shift of the columns hidden on collapse (7–9 instead of 6–8).
                        strItem = "\tTotal receitas\t\t\t\t\t\t\t\t\t\t\t" + valorReceita.ToString("###,###,##0.00") + "\t";
                        _flex.AddItem(strItem);
                        strItem = "\tTotal despesas\t\t\t\t\t\t\t\t\t\t\t" + valorDespesa.ToString("###,###,##0.00") + "\t";
                        _flex.AddItem(strItem);
                        comiss = valorReceita - valorDespesa;
                        resultado_financeiro = comiss;
                        strItem = "\tResultado\t\t\t\t\t\t\t\t\t\t\t" + comiss.ToString("###,###,##0.00") + "\t";
                        _flex.AddItem(strItem);
                        CellStyle NewStyle = _flex.Styles.Add("EstiloTotal");
                        NewStyle.Font = new Font(_flex.Font, FontStyle.Bold);

                        NewStyle = _flex.Styles.Add("EstiloNegativo");
                        NewStyle.Font = new Font(_flex.Font, FontStyle.Bold);
                        NewStyle.ForeColor = Color.Red;

                        int totlLinha = _flex.Rows.Count - 1;

                        if (comiss < 0)
                        {
                            _flex.Rows[totlLinha].Style = _flex.Styles["EstiloNegativo"];
                        }
                        else
                        {
                            _flex.Rows[totlLinha].Style = _flex.Styles["EstiloTotal"];
                        }

                        totlLinha--;

                        _flex.Rows[totlLinha].Style = _flex.Styles["EstiloTotal"];

                        totlLinha--;

                        _flex.Rows[totlLinha].Style = _flex.Styles["EstiloTotal"];
                    }
                    #endregion
                }
            }
            else if (GuiaAgrupador.IsSelected)
            {
                // Grouped grid: fewer columns, so the amount goes in field 7, after the label in
                // field 1 and six tabs. This branch only displays the result and does not update
                // resultado_financeiro.
                string strItem = "";

                #region Joga para FE o resultado final
                if (Check_receitas.Checked == true)
                {
                    // Same order as the analytic branch: separator, receipts, expenses, then the
                    // result computed as receipts minus expenses.
                    double comiss = 0;
                    strItem = "\t\t\t\t\t\t\t\t";
                    fgAgrupador.AddItem(strItem);
                    strItem = "\tTotal receitas\t\t\t\t\t\t" + valorReceita.ToString("###,###,##0.00") + "\t";
                    fgAgrupador.AddItem(strItem);
                    strItem = "\tTotal despesas\t\t\t\t\t\t" + valorDespesa.ToString("###,###,##0.00") + "\t";
                    fgAgrupador.AddItem(strItem);
                    comiss = valorReceita - valorDespesa;

                    strItem = "\tResultado\t\t\t\t\t\t" + comiss.ToString("###,###,##0.00") + "\t";
                    fgAgrupador.AddItem(strItem);
                    CellStyle NewStyle = fgAgrupador.Styles.Add("EstiloTotal");
                    NewStyle.Font = new Font(fgAgrupador.Font, FontStyle.Bold);

                    NewStyle = fgAgrupador.Styles.Add("EstiloNegativo");
                    NewStyle.Font = new Font(fgAgrupador.Font, FontStyle.Bold);
                    NewStyle.ForeColor = Color.Red;

                    // Counting back from the last row again gives Resultado, then Total despesas,
                    // then Total receitas.
                    int totlLinha = fgAgrupador.Rows.Count - 1;

                    if (comiss < 0)
                    {
                        fgAgrupador.Rows[totlLinha].Style = fgAgrupador.Styles["EstiloNegativo"];
                    }
                    else
                    {
                        fgAgrupador.Rows[totlLinha].Style = fgAgrupador.Styles["EstiloTotal"];
                    }

                    totlLinha--;

                    fgAgrupador.Rows[totlLinha].Style = fgAgrupador.Styles["EstiloTotal"];

                    totlLinha--;

                    fgAgrupador.Rows[totlLinha].Style = fgAgrupador.Styles["EstiloTotal"];
                }
                #endregion
            }
            else if (GuiaFinanceiro.IsSelected)
            {
                // Unlike the other branches, this one has no Check_receitas test, so the four rows
                // are appended whenever the financial tab is selected.
                string strItem = "";
                double comiss = 0;

                #region Joga para FE o resultado final

                strItem = "\t\t\t\t\t\t\t\t";
                fgFinanceiro.AddItem(strItem);
                // Here the label sits in field 4 (four leading tabs) and the amount in field 7,
                // with no trailing tab after the amount.
                strItem = "\t\t\t\tTotal receitas\t\t\t" + valorReceita.ToString("###,###,##0.00");
                fgFinanceiro.AddItem(strItem);
                strItem = "\t\t\t\tTotal despesas\t\t\t" + valorDespesa.ToString("###,###,##0.00");
                fgFinanceiro.AddItem(strItem);
                comiss = valorReceita - valorDespesa;
                strItem = "\t\t\t\tResultado\t\t\t" + comiss.ToString("###,###,##0.00");
                fgFinanceiro.AddItem(strItem);
                CellStyle NewStyle = fgFinanceiro.Styles.Add("EstiloTotal");
                NewStyle.Font = new Font(fgFinanceiro.Font, FontStyle.Bold);

                NewStyle = fgFinanceiro.Styles.Add("EstiloNegativo");
                NewStyle.Font = new Font(fgFinanceiro.Font, FontStyle.Bold);
                NewStyle.ForeColor = Color.Red;

                // With −200 as the result (for example 300 − 500), the last row gets
                // EstiloNegativo; the two rows above it get EstiloTotal.
                int totlLinha = fgFinanceiro.Rows.Count - 1;

                if (comiss < 0)
                {
                    fgFinanceiro.Rows[totlLinha].Style = fgFinanceiro.Styles["EstiloNegativo"];
                }
                else
                {
                    fgFinanceiro.Rows[totlLinha].Style = fgFinanceiro.Styles["EstiloTotal"];
                }

                totlLinha--;

                fgFinanceiro.Rows[totlLinha].Style = fgFinanceiro.Styles["EstiloTotal"];

                totlLinha--;

                fgFinanceiro.Rows[totlLinha].Style = fgFinanceiro.Styles["EstiloTotal"];
                #endregion
            }
            else
            {
                // Any tab other than the three above ends up here and works on fg. The label goes
                // in field 4 and the amount in field 7, followed by a trailing tab.
                string strItem = "";

                #region
                //Joga para FE o resultado final
                if (Check_receitas.Checked == true)
                {
                    double comiss = 0;
                    strItem = "\t\t\t\t\t\t\t\t\t";
                    fg.AddItem(strItem);
                    strItem = "\t\t\t\tTotal receitas\t\t\t" + valorReceita.ToString("###,###,##0.00") + "\t";
                    fg.AddItem(strItem);
                    strItem = "\t\t\t\tTotal despesas\t\t\t" + valorDespesa.ToString("###,###,##0.00") + "\t";
                    fg.AddItem(strItem);
                    comiss = valorReceita - valorDespesa;
                    strItem = "\t\t\t\tResultado\t\t\t" + comiss.ToString("###,###,##0.00") + "\t";
                    fg.AddItem(strItem);
                    CellStyle NewStyle = fg.Styles.Add("EstiloTotal");
                    NewStyle.Font = new Font(fg.Font, FontStyle.Bold);

                    NewStyle = fg.Styles.Add("EstiloNegativo");
                    NewStyle.Font = new Font(fg.Font, FontStyle.Bold);
                    NewStyle.ForeColor = Color.Red;

                    // The same three-row styling as above; the row count is read after the four
                    // AddItem calls.
                    int totlLinha = fg.Rows.Count - 1;

                    if (comiss < 0)
                    {
                        fg.Rows[totlLinha].Style = fg.Styles["EstiloNegativo"];
                    }
                    else
                    {
                        fg.Rows[totlLinha].Style = fg.Styles["EstiloTotal"];
                    }

                    totlLinha--;

                    fg.Rows[totlLinha].Style = fg.Styles["EstiloTotal"];

                    totlLinha--;

                    fg.Rows[totlLinha].Style = fg.Styles["EstiloTotal"];
                }
                #endregion
            }
        }
        /// <summary>
        /// Contrai a grid da guia selecionada, ocultando colunas e recuando um nível da árvore.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void bt_contrair_Click(object sender, EventArgs e)
        {
            // Collapsing hides three detail columns and moves the outline one level up.
            if (GuiaAnalitico.IsSelected)
            {
                // Without sectors the detail columns are 6–8; the sector layout shifts them to
                // 7–9.
                if (mostraSetor == "N")
                {
                    _flex.Cols[6].Visible = false;
                    _flex.Cols[7].Visible = false;
                    _flex.Cols[8].Visible = false;
                }
                else
                {
                    _flex.Cols[7].Visible = false;
                    _flex.Cols[8].Visible = false;
                    _flex.Cols[9].Visible = false;
                }

                // The level drops by one per click and stops at 0. From 3 a click gives 2; at 0
                // the level stays 0 and the grid keeps showing only the top nodes.
                nivelContraido -= 1;

                if (nivelContraido < 0)
                {
                    nivelContraido = 0;
                }

                // Tree.Show displays the outline nodes up to the given level and collapses the
                // deeper ones.
                _flex.Tree.Show(nivelContraido);
            }
            else if (GuiaAgrupador.IsSelected)
            {
                // Only column 6 is hidden here, while expand shows columns 6 to 8.
                fgAgrupador.Cols[6].Visible = false;

                // The grouped grid keeps its own counter, so collapsing it does not change the
                // level of _flex or fg.
                nivelContraidoAgrupado -= 1;

                if (nivelContraidoAgrupado < 0)
                {
                    nivelContraidoAgrupado = 0;
                }

                fgAgrupador.Tree.Show(nivelContraidoAgrupado);
            }
            else
            {
                // Every tab not matched above, GuiaFinanceiro included, lands here and works on fg
                // with the nivelContraido counter it shares with _flex. No columns are hidden.
                nivelContraido -= 1;

                if (nivelContraido < 0)
                {
                    nivelContraido = 0;
                }

                fg.Tree.Show(nivelContraido);
            }
        }

        /// <summary>
        /// Expande a grid da guia selecionada, exibindo colunas e todos os níveis da árvore.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void bt_expandir_Click(object sender, EventArgs e)
        {
            // Expanding shows the columns that collapse hid, then opens every outline level.
            if (GuiaAnalitico.IsSelected)
            {
                if (mostraSetor == "N")
                {
                    _flex.Cols[6].Visible = true;
                    _flex.Cols[7].Visible = true;
                    _flex.Cols[8].Visible = true;
                }
                else
                {
                    _flex.Cols[7].Visible = true;
                    _flex.Cols[8].Visible = true;
                    _flex.Cols[9].Visible = true;
                }

                // maxNiveis + 1 goes one level beyond the deepest node, so all nodes are shown.
                _flex.Tree.Show(maxNiveis + 1);

                // Storing the same value means the next collapse click shows maxNiveis. With
                // maxNiveis = 2 the counter becomes 3, and one collapse brings it to 2.
                nivelContraido = maxNiveis + 1;
            }
            else if (GuiaAgrupador.IsSelected)
            {
                // Shows columns 6 to 8, one more than the single column the collapse hides here.
                fgAgrupador.Cols[6].Visible = true;
                fgAgrupador.Cols[7].Visible = true;
                fgAgrupador.Cols[8].Visible = true;

                // Uses the grouped grid's own depth and counter, mirroring the collapse branch.
                fgAgrupador.Tree.Show(maxNiveisAgrupado + 1);

                nivelContraidoAgrupado = maxNiveisAgrupado + 1;
            }
            else
            { 
                // Tabs not matched above expand fg and reset the shared counter nivelContraido.
                fg.Tree.Show(maxNiveis + 1);

                nivelContraido = maxNiveis + 1;
            }
        }

        /// <summary>
        /// Exporta para Excel o conteúdo da grid da guia selecionada.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void BtExportarExcel_1_Click(object sender, EventArgs e)
        {
            // Each branch suggests its own default file name and the .xls filter, then saves the
            // grid the user is looking at.
            if (GuiaAnalitico.IsSelected)
            {
                // The catch has no filter, so any exception from the dialog or the save ends in
                // the same permission message.
                try
                {
                    DialogoBox.FileName = "DespesasAnalitico.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";

                    // The grid is saved only when the user confirms with OK and a file name is
                    // chosen; cancelling does nothing.
                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        _flex.SaveExcel(DialogoBox.FileName);
                        MessageBox.Show("Planilha exportada com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if (GuiaAgrupador.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "DespesasAgrupado.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";

                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        fgAgrupador.SaveExcel(DialogoBox.FileName);
                        MessageBox.Show("Planilha exportada com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else if(GuiaFinanceiro.IsSelected)
            {
                try
                {
                    DialogoBox.FileName = "Financeiro.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";

                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        // Only the financial grid is saved with FileFlags.IncludeFixedCells, so
                        // its fixed header rows and columns go into the spreadsheet too.
                        fgFinanceiro.SaveExcel(DialogoBox.FileName, FileFlags.IncludeFixedCells);
                        MessageBox.Show("Planilha exportada com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
                }
            }
            else
            {
                try
                {
                    DialogoBox.FileName = "DespesasSintetico.xls";
                    DialogoBox.Filter = "Arquivos de Excel |*.xls";

                    if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                    {
                        // Tabs not matched above export fg under the default name
                        // DespesasSintetico.xls.
                        fg.SaveExcel(DialogoBox.FileName);
                        MessageBox.Show("Planilha exportada com sucesso");
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
                }
            }
        }

        /// <summary>
        /// Imprime o conteúdo da grid da guia selecionada.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void BtImprimir_1_Click(object sender, EventArgs e)
        {
            // Each branch prints its grid with the same settings; only the grid differs.
            if (GuiaAnalitico.IsSelected)
            {
                // FitToPageWidth scales the grid to the page width, and ShowPreviewDialog opens a
                // preview before printing.
                PrintGridFlags pg = PrintGridFlags.FitToPageWidth | PrintGridFlags.ShowPreviewDialog;

                //Atribui a fonte que sera usada no cabeçalho da página:
                _flex.PrintParameters.HeaderFont = new Font("Arial Narrow", 7, FontStyle.Bold);
                //Atribui a fonte que sera usada no rodapé da página:
                _flex.PrintParameters.FooterFont = new Font("Arial Narrow", 7, FontStyle.Italic);

                string empresa = "";
                // The query joins the name in fantasia with the company and branch codes using the
                // SQL || operator, for example "Name(1/2)". It selects the row by the company and
                // branch codes in the connection settings.
                empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);

                // In the header and footer, tabs split the text into left, center and right
                // sections, and PrintGrid fills {0} and {1} with the page number and page count.
                // The text in data_inicial and data_final must parse as dates, or
                // Convert.ToDateTime throws before anything is printed.
                _flex.PrintGrid("rel1097", pg, empresa + "   Despesas no período de: " + System.Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + System.Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + System.Convert.ToDateTime(DateTime.Now), "\tPágina {0} de {1}\tBelvebex Tecnologia");
            }
            else if (GuiaAgrupador.IsSelected)
            {
                PrintGridFlags pg = PrintGridFlags.FitToPageWidth | PrintGridFlags.ShowPreviewDialog;

                //Atribui a fonte que sera usada no cabeçalho da página:
                fgAgrupador.PrintParameters.HeaderFont = new Font("Arial Narrow", 7, FontStyle.Bold);
                //Atribui a fonte que sera usada no rodapé da página:
                fgAgrupador.PrintParameters.FooterFont = new Font("Arial Narrow", 7, FontStyle.Italic);

                string empresa = "";
                // Same company lookup as the analytic branch; the header and footer text do not
                // depend on the selected tab.
                empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);

                fgAgrupador.PrintGrid("rel1097", pg, empresa + "   Despesas no período de: " + System.Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + System.Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + System.Convert.ToDateTime(DateTime.Now), "\tPágina {0} de {1}\tBelvebex Tecnologia");
            }
            else if(GuiaFinanceiro.IsSelected)
            {
                PrintGridFlags pg = PrintGridFlags.FitToPageWidth | PrintGridFlags.ShowPreviewDialog;

                //Atribui a fonte que sera usada no cabeçalho da página:
                fgFinanceiro.PrintParameters.HeaderFont = new Font("Arial Narrow", 7, FontStyle.Bold);
                //Atribui a fonte que sera usada no rodapé da página:
                fgFinanceiro.PrintParameters.FooterFont = new Font("Arial Narrow", 7, FontStyle.Italic);

                string empresa = "";
                empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);

                // The financial grid gets the same header, including the word "Despesas", and the
                // same footer as the other grids.
                fgFinanceiro.PrintGrid("rel1097", pg, empresa + "   Despesas no período de: " + System.Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + System.Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + System.Convert.ToDateTime(DateTime.Now), "\tPágina {0} de {1}\tBelvebex Tecnologia");
            }
            else
            {
                PrintGridFlags pg = PrintGridFlags.FitToPageWidth | PrintGridFlags.ShowPreviewDialog;

                //Atribui a fonte que sera usada no cabeçalho da página:
                fg.PrintParameters.HeaderFont = new Font("Arial Narrow", 7, FontStyle.Bold);
                //Atribui a fonte que sera usada no rodapé da página:
                fg.PrintParameters.FooterFont = new Font("Arial Narrow", 7, FontStyle.Italic);

                string empresa = "";
                empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);

                // Tabs not matched above print fg with the same header, footer and print options.
                fg.PrintGrid("rel1097", pg, empresa + "   Despesas no período de: " + System.Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + System.Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + System.Convert.ToDateTime(DateTime.Now), "\tPágina {0} de {1}\tBelvebex Tecnologia");
            }
        }
    }
}
