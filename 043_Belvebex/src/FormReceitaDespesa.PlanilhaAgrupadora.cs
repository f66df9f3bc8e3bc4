/*
 * Builds the grouping sheet of the income/expense form. PlanilhaAgrupadora reads account rows from
 * a stored procedure and tracks a path of level labels, so each grid row carries the labels of its
 * latest ancestors in columns 1-5. UpdateTotals then inserts one subtotal level per account level,
 * and each row's percentage is computed against the income or expense total. UpdateTotals also
 * serves the analytic tab's _flex grid, choosing its value columns by mostraSetor. It decrements
 * the level counters maxNiveis and maxNiveisAgrupado on every call, so they must be set right
 * before it. Double-clicking an analytic row opens the payable or receivable title it came from.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.Data.OracleClient;
using ClasseBelvebex;
using C1.Win.C1FlexGrid;

namespace Belvebex
{
    public partial class FormReceitaDespesa : System.Windows.Forms.Form
    {
        /// <summary>
        /// Refills fgAgrupador from scratch. valorReceita and valorDespesa are reset here and end
        /// up holding the sums of the shown income (tipo 0) and expense (tipo 1) rows, which the
        /// percentage pass divides by.
        /// </summary>
        private void PlanilhaAgrupadora()
        {
            this.Cursor = Cursors.AppStarting;
            Cursor.Current = Cursors.AppStarting;

            OracleConnection cn = Classe.ConexaoBanco();

            string codigo;
            double txtvalor = 0;
            valorReceita = 0;
            valorDespesa = 0;
            string strsql = "";
            // Column 0 holds the running row number and has no caption. Columns 1-5 hold the five
            // level labels, 6 the account itself, 7 the value and 8 its share.
            fgAgrupador.Cols.Count = 9;
            fgAgrupador.Rows.Count = 1;
            fgAgrupador[0, 1] = "Contas totalizadas";
            fgAgrupador[0, 2] = "Nível 2";
            fgAgrupador[0, 3] = "Nível 3";
            fgAgrupador[0, 4] = "Nível 4";
            fgAgrupador[0, 5] = "Nível 5";
            fgAgrupador[0, 6] = "Conta do lançamento";
            fgAgrupador[0, 7] = "Valor";
            fgAgrupador[0, 8] = "%";

            cn.Open();

            OracleCommand cmdataTable = Classe.ConexaoComando("pkgBelvebex.p_1097_agrupador");

            cmdataTable.Connection = cn;
            cmdataTable.CommandType = CommandType.StoredProcedure;
            cmdataTable.Parameters.Add("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa;
            cmdataTable.Parameters.Add("p_filial", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial;
            cmdataTable.Parameters.Add("p_filial_escolhida", OracleType.Number, 20).Value = "-1";
            cmdataTable.Parameters.Add("p_data_inicial", OracleType.DateTime).Value = data_inicial.Text;
            cmdataTable.Parameters.Add("p_data_final", OracleType.DateTime).Value = data_final.Text;
            cmdataTable.Parameters.Add("p_conta", OracleType.Number, 20).Value = System.DBNull.Value;
            cmdataTable.Parameters.Add("p_tipo_data_filtrar", OracleType.Number, 20).Value = cbFiltrarData.SelectedValue;
            cmdataTable.Parameters.Add("p_fornecedor", OracleType.VarChar, 100).Value = TxtParteNome.Text;
            cmdataTable.Parameters.Add("p_situacao", OracleType.Number, 20).Value = cbSituacao.SelectedValue;
            cmdataTable.Parameters.Add("p_grupo_empresa", OracleType.Number, 2).Value = cbGrupoEmpresas.SelectedValue;
            cmdataTable.Parameters.Add("cur_despesas", OracleType.Cursor).Direction = ParameterDirection.Output;

            // w is the next data row index, since row 0 is the header. vlReceita stays -1 until
            // the first account whose code is not "0" is read.
            int w = 1;
            int vlReceita = -1;
            int nivel = 0;
            string txtnivel1 = "";
            string txtnivel2 = "";
            string txtnivel3 = "";
            string txtnivel4 = "";
            string txtnivel5 = "";

            // The company's highest account level bounds how many subtotal levels UpdateTotals
            // creates for this grid.
            strsql = "select max(a.nivel) from cust_plano_contas a  where a.empresa = " + BelvebexConecta.Default.CodigoEmpresa;

            decimal valorConsulta = Classe.RetornaNumero(strsql);

            maxNiveisAgrupado = Convert.ToInt32(valorConsulta);

            OracleDataReader dt;
            try
            {
                dt = Classe.DBReader();

                dt = cmdataTable.ExecuteReader();


                while (dt.Read())
                {
                    txtvalor = Convert.ToDouble(dt["valor"].ToString());

                    // Captured before that row is added, so it equals Rows.Count at that moment
                    // plus two. For example, with two rows already added, Rows.Count is 3 and
                    // vlReceita becomes 5. Later, with receitas checked, every row above this
                    // index is divided by the income total.
                    if (dt["codigo_conta"].ToString() != "0" && vlReceita == -1)
                    {
                        vlReceita = fgAgrupador.Rows.Count + 2;
                    }

                    nivel = Convert.ToInt32(dt["nivel"].ToString());

                    // A row at level n replaces the label for n and blanks every deeper label, so
                    // each added row carries the labels of its latest ancestors. Code "0" is
                    // treated as a level-1 node whatever its level.
                    if (dt["codigo_conta"].ToString() == "0" || nivel == 1)
                    {
                        txtnivel1 = dt["codigo_conta"] + " - " + dt["descricao_conta"];
                        txtnivel2 = "";
                        txtnivel3 = "";
                        txtnivel4 = "";
                        txtnivel5 = "";

                    }
                    else if (nivel == 2)
                    {
                        txtnivel2 = dt["codigo_conta"] + " - " + dt["descricao_conta"];
                        txtnivel3 = "";
                        txtnivel4 = "";
                        txtnivel5 = "";

                    }
                    else if (nivel == 3)
                    {
                        txtnivel3 = dt["codigo_conta"] + " - " + dt["descricao_conta"];
                        txtnivel4 = "";
                        txtnivel5 = "";

                    }
                    else if (nivel == 4)
                    {
                        txtnivel4 = dt["codigo_conta"] + " - " + dt["descricao_conta"];
                        txtnivel5 = "";

                    }
                    else if (nivel == 5)
                    {
                        txtnivel5 = dt["codigo_conta"] + " - " + dt["descricao_conta"];
                    }

                    // Zero-valued rows only update the level path and never become grid rows.
                    if (txtvalor != 0)
                    {

                        // Expense rows (tipo 1) are always shown; income rows (tipo 0) only when
                        // Check_receitas is checked. Any other tipo is skipped.
                        if ((Convert.ToInt16(dt["tipo"].ToString()) == 0 && Check_receitas.Checked) || Convert.ToInt16(dt["tipo"].ToString()) == 1)
                        {
                            // Tab-separated cells fill columns 0 to 8 in order. The leading tab
                            // leaves column 0 empty for the row number set next, and the trailing
                            // tab leaves column 8 for the percentage.
                            codigo = "\t" + txtnivel1 + "\t" + txtnivel2 + "\t" + txtnivel3 + "\t" + txtnivel4 + "\t" + txtnivel5 + "\t" + dt["codigo_conta"] + " - " + dt["descricao_conta"] + "\t" + txtvalor.ToString("###,###,##0.00") + "\t";
                            fgAgrupador.AddItem(codigo);
                            fgAgrupador[w, 0] = w;

                            w = w + 1;
                            if (Convert.ToInt16(dt["tipo"].ToString()) == 0)
                            {
                                valorReceita = valorReceita + txtvalor;
                            }
                            else
                            {
                                valorDespesa = valorDespesa + txtvalor;
                            }
                        }
                    }
                }

            }
            catch (Exception ex)
            {
                cmdataTable.Dispose();
                cn.Close();
                cn.Dispose();
                MessageBox.Show("Erro: " + ex);
            }
            finally
            {

                cmdataTable.Dispose();
                cn.Close();
                cn.Dispose();
            }
            fgAgrupador.AllowDragging = AllowDraggingEnum.None;
            C1.Win.C1FlexGrid.Column colu = fgAgrupador.Cols[0];
            colu.WidthDisplay = fgAgrupador.Cols.DefaultSize / 3;
            // Column 1 draws the tree outline, so subtotal nodes show their level label there.
            fgAgrupador.Tree.Column = 1;
            // Subtotals are inserted only when GuiaAgrupador is the selected tab. That call also
            // decrements maxNiveisAgrupado, so nivelContraidoAgrupado below is based on the
            // reduced value.
            UpdateTotals();

            // The labels in columns 2-5 only serve as grouping keys for the subtotals, so they are
            // hidden.
            fgAgrupador.Cols[2].Visible = false;
            fgAgrupador.Cols[3].Visible = false;
            fgAgrupador.Cols[4].Visible = false;
            fgAgrupador.Cols[5].Visible = false;

            fgAgrupador.Cols[1].Width = 260;
            fgAgrupador.Cols[6].Width = 180;
            fgAgrupador.Cols[7].Width = 100;
            fgAgrupador.Cols[8].Width = 70;
            int TotReg = Convert.ToInt32(fgAgrupador.Rows.Count);
            // The pass includes the header and subtotal rows. A cell that can't be converted, such
            // as the "Valor" caption, throws and the empty catch skips that row. Division by a
            // zero total yields infinity or NaN rather than an exception.
            for (int i = 0; i < TotReg; i++)
            {
                try
                {
                    double percentual = 0;
                    if (Check_receitas.Checked && i < vlReceita)
                    {
                        percentual = Convert.ToDouble(fgAgrupador[i, 7]) / valorReceita;
                    }
                    else
                    {
                        percentual = Convert.ToDouble(fgAgrupador[i, 7]) / valorDespesa;
                    }
                    fgAgrupador[i, 8] = percentual;

                    // Rows numbered during reading have column 1 cleared, so the level-1 label
                    // stays only on subtotal rows. On those rows column 0 is null, ToString
                    // throws, and the catch leaves them as they are after their percentage has
                    // been stored.
                    if (fgAgrupador[i, 0].ToString().Length > 0)
                    {
                        fgAgrupador[i, 1] = "";
                    }
                }
                catch
                {
                }
            }

            fgAgrupador.Cols[8].Format = "###,##0.00%";

            Totais();
            fgAgrupador.AllowEditing = false;

            // One above the subtotal level count in use; for example, 3 when maxNiveisAgrupado
            // ends at 2.
            nivelContraidoAgrupado = maxNiveisAgrupado + 1;
            mostraCoresAgrupado = false;
            MostrarCores();

            Cursor.Current = Cursors.Default;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// Rebuilds the subtotal rows of whichever result tab is selected; nothing happens if
        /// neither is.
        /// </summary>
        private void UpdateTotals()
        {
            if (GuiaAnalitico.IsSelected)
            {
                // The deepest level gets no subtotal, and at most five levels do, matching the
                // five label columns. For example, a maximum level of 4 gives subtotals grouped on
                // columns 1 to 3, while 8 becomes 7 and is capped to 5. Since each call subtracts
                // one, the counter must be reset before every call.
                maxNiveis = maxNiveis - 1;
                if (maxNiveis > 5)
                {
                    maxNiveis = 5;
                }
                // Clearing first keeps repeated calls from stacking subtotal rows.
                _flex.Subtotal(AggregateEnum.Clear);

                // When mostraSetor is "N" the summed value columns are 11 and 15. Otherwise the
                // layout sits one column further right, so they are 12 and 16.
                if (mostraSetor == "N")
                {
                    // A grand total row is added only when income rows are excluded, so it sums
                    // expenses alone.
                    if (!Check_receitas.Checked)
                    {
                        _flex.Subtotal(AggregateEnum.Sum, 0, -1, 11, "Total Geral");
                        _flex.Subtotal(AggregateEnum.Sum, 0, -1, 15, "Total Geral");
                    }
                    for (int p = 1; p <= maxNiveis; p++)
                    {
                        // Each level p is grouped on column p, and the "{0}" caption shows that
                        // group's value.
                        _flex.Subtotal(AggregateEnum.Sum, p, p, 11, "{0}");
                        _flex.Subtotal(AggregateEnum.Sum, p, p, 15, "{0}");
                    }
                    _flex.Cols[11].Format = "###,###,##0.00";
                    _flex.Cols[15].Format = "###,###,##0.00";
                }
                else
                {
                    if (!Check_receitas.Checked)
                    {
                        _flex.Subtotal(AggregateEnum.Sum, 0, -1, 12, "Total Geral");
                        _flex.Subtotal(AggregateEnum.Sum, 0, -1, 16, "Total Geral");
                    }
                    for (int p = 1; p <= maxNiveis; p++)
                    {
                        _flex.Subtotal(AggregateEnum.Sum, p, p, 12, "{0}");
                        _flex.Subtotal(AggregateEnum.Sum, p, p, 16, "{0}");
                    }
                    _flex.Cols[12].Format = "###,###,##0.00";
                    _flex.Cols[16].Format = "###,###,##0.00";
                }
                _flex.AutoSizeCols();
                return;

            }

            if (GuiaAgrupador.IsSelected)
            {
                maxNiveisAgrupado = maxNiveisAgrupado - 1;
                if (maxNiveisAgrupado > 5)
                {
                    maxNiveisAgrupado = 5;
                }

                fgAgrupador.Subtotal(AggregateEnum.Clear);

                // Same rule as the analytic grid: a grand total only without income rows, then one
                // subtotal per level on the value in column 7.
                if (!Check_receitas.Checked)
                {
                    fgAgrupador.Subtotal(AggregateEnum.Sum, 0, -1, 7, "Total Geral");
                }
                for (int p = 1; p <= maxNiveisAgrupado; p++)
                {
                    fgAgrupador.Subtotal(AggregateEnum.Sum, p, p, 7, "{0}");
                }
                fgAgrupador.Cols[7].Format = "###,###,##0.00";

                fgAgrupador.AutoSizeCols();

            }

        }

        /// <summary>
        /// Opens the title behind an analytic row. Column 14 (15 when mostraSetor isn't "N") gives
        /// the kind, "1" for a payable and "0" for a receivable. Column 13 (14) gives the branch
        /// and column 8 (9) the title. The values are left in the shared BelvebexConecta.Default
        /// settings before the form is created by name.
        /// </summary>
        private void ReceitaDespesa_BeforeDoubleClick(object sender, C1.Win.C1FlexGrid.BeforeMouseDownEventArgs e)
        {
            if (GuiaAnalitico.IsSelected)
            {
                if (mostraSetor == "N")
                {
                    // A row whose cells are null, such as a subtotal row, or whose branch isn't a
                    // number, throws and is ignored, so nothing opens.
                    try
                    {
                        if (_flex[_flex.Row, 14].ToString() == "1")
                        {
                            BelvebexConecta.Default.empresaConsulta = BelvebexConecta.Default.CodigoEmpresa;
                            BelvebexConecta.Default.filialConsulta = Convert.ToInt32(_flex[_flex.Row, 13].ToString());
                            BelvebexConecta.Default.tituloPagarConsulta = _flex[_flex.Row, 8].ToString();

                            Belvebex.Default.CriaInstancia("FormConsultaTituloPagar");
                        }

                        if (_flex[_flex.Row, 14].ToString() == "0")
                        {
                            BelvebexConecta.Default.empresaConsulta = BelvebexConecta.Default.CodigoEmpresa;
                            BelvebexConecta.Default.filialConsulta = Convert.ToInt32(_flex[_flex.Row, 13].ToString());
                            BelvebexConecta.Default.tituloPagarConsulta = _flex[_flex.Row, 8].ToString();

                            // tituloPagarConsulta also carries the receivable title number.
                            Belvebex.Default.CriaInstancia("FormConsultaTituloReceber");
                        }

                    }
                    catch
                    {
                    }
                }
                else
                {
                    // Same handling, with every column one place to the right.
                    try
                    {
                        if (_flex[_flex.Row, 15].ToString() == "1")
                        {
                            BelvebexConecta.Default.empresaConsulta = BelvebexConecta.Default.CodigoEmpresa;
                            BelvebexConecta.Default.filialConsulta = Convert.ToInt32(_flex[_flex.Row, 14].ToString());
                            BelvebexConecta.Default.tituloPagarConsulta = _flex[_flex.Row, 9].ToString();

                            Belvebex.Default.CriaInstancia("FormConsultaTituloPagar");
                        }

                        if (_flex[_flex.Row, 15].ToString() == "0")
                        {                            
                            BelvebexConecta.Default.empresaConsulta = BelvebexConecta.Default.CodigoEmpresa;
                            BelvebexConecta.Default.filialConsulta = Convert.ToInt32(_flex[_flex.Row, 14].ToString());
                            BelvebexConecta.Default.tituloPagarConsulta = _flex[_flex.Row, 9].ToString();

                            Belvebex.Default.CriaInstancia("FormConsultaTituloReceber");
                        }

                    }
                    catch
                    {
                    }
                }
            }
        }

    }
}
