/*
 * Fills two report grids on the income and expense form from Oracle data. PlanilhaDespesasSetor
 * calls the p_despesa_custos stored procedure with the form's filters. It rebuilds _flex as a flat
 * list of postings, each carrying its account path in hidden columns, and adds revenue and expense
 * into valorReceita and valorDespesa. It then writes each row's share of the matching total.
 * PlanilhaDespesasFinanceiro runs two grouped queries over settled expenses and revenues, appends
 * both to fgFinanceiro and colours it through _flex_OwnerDrawCell; both methods end with Totais
 * and MostrarCores.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using System.Data.OracleClient;
using System.Data;

namespace Belvebex
{
    public partial class FormReceitaDespesa : Form
    {
        /// <summary>
        /// Builds the sector sheet in _flex in order: header, stored-procedure read, layout, then
        /// percentages. Errors in the read are caught and shown rather than thrown, so the method
        /// always reaches the layout steps and restores the default cursor at the end.
        /// </summary>
        private void PlanilhaDespesasSetor()
        {
            Cursor = System.Windows.Forms.Cursors.AppStarting;
            System.Windows.Forms.Cursor.Current = this.Cursor;

            OracleConnection conexao = Classe.ConexaoBanco();
            string linha = "";
            double valorR = 0;
            // Both totals are reset because the read loop only adds to them. The percentage pass
            // below divides by them.
            valorReceita = 0;
            valorDespesa = 0;
            string StrSQLMax = "";

            // Setting Rows.Count to 1 drops every data row from an earlier run but keeps the
            // header, so the first AddItem below lands on row 1.
            _flex.Cols.Count = 18;
            _flex.Rows.Count = 1;
            _flex[0, 1] = "Setor";
            _flex[0, 2] = "Contas Totalizadas";
            _flex[0, 3] = "Nível 2";
            _flex[0, 4] = "Nível 3";
            _flex[0, 5] = "Nível 4";
            _flex[0, 6] = "Nível 5";
            _flex[0, 7] = "Conta do lançamento";
            _flex[0, 8] = "Histórico/Fornecedor";
            _flex[0, 9] = "Docto";
            _flex[0, 10] = "Data";
            _flex[0, 11] = "NF";
            _flex[0, 12] = "Valor";
            _flex[0, 13] = "%";
            _flex[0, 14] = "Filial";
            _flex[0, 15] = "Tipo";
            _flex[0, 16] = "Saldo";
            _flex[0, 17] = "Setor";

            // The Tipo column is hidden but still holds each row's raw tipo value.
            _flex.Cols[15].Visible = false;
            conexao.Open();
            OracleCommand comando = Classe.ConexaoComando("pkgBelvebex.p_despesa_custos");
            comando.Connection = conexao;
            comando.CommandType = CommandType.StoredProcedure;

            comando.Parameters.Add("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa;
            comando.Parameters.Add("p_filial", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial;
            comando.Parameters.Add("p_filial_escolhida", OracleType.Number, 20).Value = cbFilial.SelectedValue;
            comando.Parameters.Add("p_data_inicial", OracleType.VarChar, 20).Value = data_inicial.Text;
            comando.Parameters.Add("p_data_final", OracleType.VarChar, 20).Value = data_final.Text;
            comando.Parameters.Add("p_conta", OracleType.Number, 20).Value = DBNull.Value;
            comando.Parameters.Add("p_tipo_data_filtrar", OracleType.Number, 20).Value = cbFiltrarData.SelectedValue;

            comando.Parameters.Add("p_fornecedor", OracleType.VarChar, 100).Value = TxtParteNome.Text;
            comando.Parameters.Add("P_FILTRA_CONTA", OracleType.VarChar, 100).Value = txtContaCusto.Text;
            comando.Parameters.Add("p_tipo_despesa", OracleType.VarChar, 1).Value = cbTipoDespesa.SelectedValue;

            comando.Parameters.Add("p_situacao", OracleType.Number, 20).Value = cbSituacao.SelectedValue;
            comando.Parameters.Add("p_grupo_empresa", OracleType.Number, 2).Value = cbGrupoEmpresas.SelectedValue;

            // The procedure returns its rows through this output cursor, which ExecuteReader
            // exposes as the reader used below.
            comando.Parameters.Add("cur_despesas", OracleType.Cursor).Direction = ParameterDirection.Output;
            // pulalinha1 is the index of the next data row, since row 0 is the header. pulalinha
            // stays -1 until the first posting with a non-zero account code is read; it then marks
            // the row index below which percentages may use the revenue total.
            int pulalinha1 = 1;
            int pulalinha = -1;
            int nivel = 0;

            // These hold the current path through the account tree, so each detail row is written
            // with all of its parent accounts.
            string linhaNivel1 = "";
            string linhaNivel2 = "";
            string linhaNivel3 = "";
            string linhaNivel4 = "";
            string linhaNivel5 = "";
            string setor = "";

            // The company code is concatenated into the SQL text. Example: if the deepest level in
            // the company's chart is 5, the query returns 6 and maxNiveis is 6; the end of the
            // method then sets nivelContraido to 7.
            StrSQLMax = "select max(a.nivel) + 1 from cust_plano_contas a " +
                                   " where a.empresa = " + BelvebexConecta.Default.CodigoEmpresa + "";

            decimal valor2 = Classe.RetornaNumero(StrSQLMax);
            maxNiveis = Convert.ToInt32(valor2);


            try
            {
                OracleDataReader reader = Classe.DBReader();
                reader = comando.ExecuteReader();

                while (reader.Read())
                {
                    // A valor that does not parse throws out of the loop into the catch below,
                    // ending the read with the rows added so far. saldo instead has its own
                    // fallback to 0.
                    valorR = Convert.ToDouble(reader["valor"].ToString());
                    double saldo = 0;
                    try
                    {
                        saldo = Convert.ToDouble(reader["saldo"].ToString());
                    }
                    catch
                    {
                        saldo = 0;
                    }
                    // Example: if four rows are in the grid when the first non-zero account
                    // arrives, pulalinha becomes 6.
                    if (reader["codigo_conta"].ToString() != "0" && pulalinha == -1)
                    {

                        pulalinha = (_flex.Rows.Count) + (2);
                    }
                    nivel = Convert.ToInt32(reader["nivel"].ToString());
                    // Account code 0 is handled like level 1: it starts a new top branch and
                    // clears levels 2 to 5, so a stale lower path never carries into the next
                    // branch. Each deeper level clears only the levels below it, and levels above
                    // 5 leave the path unchanged.
                    if (reader["codigo_conta"].ToString() == "0" || nivel == 1)
                    {
                        linhaNivel1 = reader["codigo_conta"] + " - " + reader["descricao_conta"];
                        linhaNivel2 = "";
                        linhaNivel3 = "";
                        linhaNivel4 = "";
                        linhaNivel5 = "";
                    }
                    else if (nivel == 2)
                    {
                        linhaNivel2 = reader["codigo_conta"] + " - " + reader["descricao_conta"];
                        linhaNivel3 = "";
                        linhaNivel4 = "";
                        linhaNivel5 = "";
                    }
                    else if (nivel == 3)
                    {
                        linhaNivel3 = reader["codigo_conta"] + " - " + reader["descricao_conta"];
                        linhaNivel4 = "";
                        linhaNivel5 = "";
                    }
                    else if (nivel == 4)
                    {
                        linhaNivel4 = reader["codigo_conta"] + " - " + reader["descricao_conta"];
                        linhaNivel5 = "";
                    }
                    else if (nivel == 5)
                    {
                        linhaNivel5 = reader["codigo_conta"] + " - " + reader["descricao_conta"];
                    }

                    setor = reader["setor"].ToString();

                    // Only non-zero values are listed. Type 0 rows appear only when Check_receitas
                    // is ticked, type 1 rows always, and any other type never; rows without a date
                    // are skipped too. The level strings above are updated before these checks, so
                    // a skipped row still becomes the parent of the postings after it.
                    if (valorR != 0)
                    {
                        if ((Convert.ToInt16(reader["tipo"].ToString()) == 0 && Check_receitas.Checked == true) || Convert.ToInt16(reader["tipo"].ToString()) == 1)
                        {
                            if (reader["data"].ToString().Length > 0)
                            {
                                // The leading tab leaves column 0 for the row number, and the
                                // double tab leaves the % column empty for the later pass. The
                                // field order must match the 18 headers set above, with setor
                                // landing in columns 1 and 17.
                                linha = "\t" + setor + "\t" + linhaNivel1 + "\t" + linhaNivel2 + "\t" + linhaNivel3 + "\t" + linhaNivel4 + "\t" + linhaNivel5 + "\t" + reader["codigo_conta"] + " - " + reader["descricao_conta"] + "\t" + reader["historico"] + "\t" + reader["docto"] + "\t" + reader["data"] + "\t" + reader["docto_entrada"] + "\t" + valorR.ToString("###,###,##0.00") + "\t\t" + reader["filial"] + "\t" + reader["tipo"] + "\t" + saldo.ToString("###,###,##0.00") + "\t" + reader["setor"];
                                _flex.AddItem(linha);
                                // The counter matches the new row only because each AddItem
                                // appends at the end and nothing else adds rows during the loop.
                                _flex[pulalinha1, 0] = pulalinha1;
                                pulalinha1 = pulalinha1 + 1;
                                // Only rows that were actually added count toward the totals, so
                                // revenue rows left out by the checkbox never enter valorReceita.
                                if (Convert.ToInt16(reader["tipo"].ToString()) == 0)
                                {
                                    valorReceita = valorReceita + valorR;
                                }
                                else
                                {
                                    valorDespesa = valorDespesa + valorR;
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                comando.Dispose();
                conexao.Close();
                conexao.Dispose();
                // After the message, the method goes on to lay out and format whatever rows were
                // loaded.
                MessageBox.Show("Erro: " + ex);
            }
            finally
            {
                // The finally block closes the connection on both the success and the failure
                // path.
                comando.Dispose();
                conexao.Close();
                conexao.Dispose();
            }
            _flex.AllowDragging = AllowDraggingEnum.None;
            _flex.Cols[0].WidthDisplay = _flex.Cols.DefaultSize / 3;
            // Column 1 (Setor) is the tree column.
            _flex.Tree.Column = 1;
            UpdateTotals();
            // Columns 2 to 6 keep the account path as data but are hidden from view.
            _flex.Cols[2].Visible = false;
            _flex.Cols[3].Visible = false;
            _flex.Cols[4].Visible = false;
            _flex.Cols[5].Visible = false;
            _flex.Cols[6].Visible = false;

            _flex.Cols[2].Width = 260;
            _flex.Cols[7].Width = 180;
            _flex.Cols[8].Width = 240;
            _flex.Cols[9].Width = 90;

            _flex.Cols[12].Width = 100;
            _flex.Cols[13].Width = 70;

            // The count is read after UpdateTotals, so the loop covers the grid as it stands after
            // that call.
            var rows_count = Convert.ToInt32(_flex.Rows.Count);

            for (var l = 0; l < rows_count; l++)
            {
                // A failed conversion lands in the empty catch and skips only the rest of that
                // row. The header row, whose column 12 holds the text Valor, always fails here and
                // is left unchanged.
                try
                {
                    double porcento = 0;
                    // Rows above pulalinha are divided by the revenue total only when revenues are
                    // included. In every other case the divisor is the expense total, and if
                    // pulalinha is still -1 every row uses valorDespesa. Example: 250 against
                    // valorDespesa 1000 stores 0.25.
                    if (Check_receitas.Checked == true && l < pulalinha)
                    {
                        porcento = Convert.ToDouble(_flex[l, 12]) / valorReceita;
                    }
                    else
                    {
                        porcento = Convert.ToDouble(_flex[l, 12]) / valorDespesa;
                    }
                    _flex[l, 13] = porcento;

                    // Column 2 is blanked for rows whose Setor cell has text. A null Setor throws
                    // here, but only after the percentage has been written.
                    if (_flex[l, 1].ToString().Length > 0)
                    {
                        _flex[l, 2] = "";
                    }

                }
                catch
                {
                }
            }


            // The % in this format multiplies the stored fraction by 100 for display, so 0.25
            // shows as 25.00%.
            _flex.Cols[13].Format = "###,##0.00%";
            Totais();
            _flex.AllowEditing = false;
            // nivelContraido is set one past the number maxNiveis holds, and mostraCores is
            // cleared before MostrarCores runs.
            nivelContraido = maxNiveis + 1;
            mostraCores = false;

            MostrarCores();
            Cursor = System.Windows.Forms.Cursors.Default;
            System.Windows.Forms.Cursor.Current = this.Cursor;
        }

        /// <summary>
        /// Chooses a style for each fgFinanceiro row as it is painted in owner-draw mode, reading
        /// fgFinanceiro whatever the sender is; the header row keeps its own style. Data rows
        /// alternate white on even and sky blue on odd rows. Then the last three rows are
        /// overridden: third-from-last Azul, second-from-last Vermelho, and the last Vermelho when
        /// resultado_financeiro is negative and Azul otherwise. Example: with 10 rows, row 7 is
        /// Azul, row 8 Vermelho, and row 9 depends on the result.
        /// </summary>
        private void _flex_OwnerDrawCell(object sender, OwnerDrawCellEventArgs e)
        {
            if (e.Row > 0)
            {
                for (int col = 1; col < fgFinanceiro.Rows.Count; col++)
                {
                    if (e.Row % 2 == 0)
                    {
                        e.Style = fgFinanceiro.Styles["Branco2"];
                    }
                    else
                    {
                        e.Style = fgFinanceiro.Styles["Azul2"];
                    }
                    if (e.Row == fgFinanceiro.Rows.Count - 3)
                    {
                        e.Style = fgFinanceiro.Styles["Azul"];
                    }
                    if (e.Row == fgFinanceiro.Rows.Count - 2)
                    {
                        e.Style = fgFinanceiro.Styles["Vermelho"];
                    }
                    if (e.Row == fgFinanceiro.Rows.Count - 1)
                    {
                        if (resultado_financeiro < 0)
                        {
                            e.Style = fgFinanceiro.Styles["Vermelho"];
                        }
                        else
                        {
                            e.Style = fgFinanceiro.Styles["Azul"];
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Rebuilds fgFinanceiro with settled expense and revenue sums per cost account and bank
        /// account for the chosen period. It passes the running totals to Totais and then zeroes
        /// them.
        /// </summary>
        private void PlanilhaDespesasFinanceiro()
        {
            Cursor = System.Windows.Forms.Cursors.AppStarting;
            System.Windows.Forms.Cursor.Current = this.Cursor;

            OracleConnection conexao = Classe.ConexaoBanco();

            // Rows are removed from the last one down to 1, so the indices of the remaining rows
            // stay valid and header row 0 survives.
            int total_linhas = fgFinanceiro.Rows.Count - 1;

            for (int area = total_linhas; area > 0; area--)
            {
                fgFinanceiro.RemoveItem(area);
            }

            // The grid is already cleared when this check runs, so any filter value other than "6"
            // leaves just the header and the message.
            if (cbFiltrarData.SelectedValue.ToString() != "6")
            {
                Cursor = System.Windows.Forms.Cursors.Default;
                System.Windows.Forms.Cursor.Current = this.Cursor;
                MessageBox.Show("Aba Financeiro somente filtra por Data de Baixa.", "Filtro Relatório", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }


            fgFinanceiro.Cols.Count = 9;
            fgFinanceiro[0, 1] = "Empresa";
            fgFinanceiro[0, 2] = "Filial";
            fgFinanceiro[0, 3] = "Tipo";
            fgFinanceiro[0, 4] = "Conta Custo";
            fgFinanceiro[0, 5] = "Nome Conta Custo";
            fgFinanceiro[0, 6] = "Conta Banco";
            fgFinanceiro[0, 7] = "Nome Conta Banco";
            fgFinanceiro[0, 8] = "Valor";

            fgFinanceiro.Cols[1].Width = 80;
            fgFinanceiro.Cols[2].Width = 80;
            fgFinanceiro.Cols[3].Width = 100;
            fgFinanceiro.Cols[4].Width = 100;
            fgFinanceiro.Cols[5].Width = 200;
            fgFinanceiro.Cols[6].Width = 100;
            fgFinanceiro.Cols[7].Width = 200;
            fgFinanceiro.Cols[8].Width = 150;

            fgFinanceiro.Cols[1].AllowEditing = false;
            fgFinanceiro.Cols[2].AllowEditing = false;
            fgFinanceiro.Cols[3].AllowEditing = false;
            fgFinanceiro.Cols[4].AllowEditing = false;
            fgFinanceiro.Cols[5].AllowEditing = false;
            fgFinanceiro.Cols[6].AllowEditing = false;
            fgFinanceiro.Cols[7].AllowEditing = false;
            fgFinanceiro.Cols[8].AllowEditing = false;

            // The owner-draw handler and the four named styles are set up here;
            // _flex_OwnerDrawCell looks these styles up by name.
            fgFinanceiro.OwnerDrawCell += new C1.Win.C1FlexGrid.OwnerDrawCellEventHandler(_flex_OwnerDrawCell);
            fgFinanceiro.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised;
            fgFinanceiro.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            fgFinanceiro.Styles.Add("Vermelho").ForeColor = Color.Red;
            fgFinanceiro.Styles.Add("Azul").ForeColor = Color.Blue;
            fgFinanceiro.Styles.Add("Branco2").BackColor = Color.White;
            fgFinanceiro.Styles.Add("Azul2").BackColor = Color.SkyBlue;
            // Owner-draw mode is what makes the grid raise OwnerDrawCell, so the row colours
            // depend on this setting.
            fgFinanceiro.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw;

            string strSQL = "";
            string linha = "";
            valorReceita = 0;
            valorDespesa = 0;

            // Sums valor_baixa per company, branch, cost account and bank account. A p_filial of
            // -1 selects every branch, and dates compare by day through trunc, with both ends
            // inclusive. Ordering by 3, 4, 6 sorts by the constant type, then cost account, then
            // bank account.
            strSQL = "select a.empresa, a.filial, 'Despesa' tipo, a.codigo_conta, a.descricao_conta, " +
                     " a.conta conta_banco, b.nome nome_banco, " +
                     " sum(valor_baixa) valor " +
                     " from v_despesas_baixa a, cont_conta_banco b " +
                     "  where a.data_baixa is not null " +
                     "  and a.conta is not null " +
                     "  and a.empresa = :p_empresa" +
                     "  and ((a.filial = :p_filial) or (:p_filial = -1 )) " +
                     " and trunc(a.data_baixa) between to_date(:p_data_inicial, 'dd/mm/yyyy') and to_date(:p_data_final, 'dd/mm/yyyy') " +
                     " and a.empresa = b.empresa " +
                     " and a.filial = b.filial " +
                     " and a.conta = b.codigo " +
                     " group by a.empresa, a.filial, a.codigo_conta, a.descricao_conta, a.conta, b.nome " +
                     " order by 3, 4, 6 ";
            conexao = Classe.ConexaoBanco();
            OracleCommand comando = Classe.ConexaoComando(strSQL);
            comando.Connection = conexao;
            comando.CommandType = CommandType.Text;
            // Parameters are bound by name, so the single p_filial value serves both places it
            // appears in the SQL.
            comando.Parameters.Add("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa;
            comando.Parameters.Add("p_filial", OracleType.Number, 20).Value = cbFilial.SelectedValue;
            // The dd/MM/yyyy text matches the dd/mm/yyyy mask that to_date uses in the query.
            comando.Parameters.Add("p_data_inicial", OracleType.VarChar, 20).Value = data_inicial.Value.ToString("dd/MM/yyyy");
            comando.Parameters.Add("p_data_final", OracleType.VarChar, 20).Value = data_final.Value.ToString("dd/MM/yyyy");
            try
            {
                conexao.Open();
                OracleDataReader reader = Classe.DBReader();
                reader = comando.ExecuteReader();

                while (reader.Read())
                {
                    // The grid cell holds the value as formatted text, while the running total
                    // uses the parsed double.
                    double valorR = Convert.ToDouble(reader["valor"].ToString());
                    string valor = valorR.ToString("###,###,##0.00");
                    linha = "";
                    linha = "\t" + reader["empresa"] + "\t" + reader["filial"] + "\t" + reader["tipo"] + "\t" + reader["codigo_conta"] + "\t" + reader["descricao_conta"] + "\t" + reader["conta_banco"] + "\t" + reader["nome_banco"] + "\t" + valor;
                    fgFinanceiro.AddItem(linha);

                    // valorDespesa is reset before the queries run, so it starts from zero and
                    // adds each settled expense to that.
                    valorDespesa = valorDespesa + valorR;
                }
            }
            catch (Exception ex)
            {
                // After the message, the method still runs the revenue query and Totais with
                // whatever was read.
                MessageBox.Show("Erro: " + ex);
                comando.Dispose();
                conexao.Dispose();
                conexao.Close();
            }

            comando.Dispose();
            conexao.Dispose();
            conexao.Close();

            // The same query over settled revenues. Its rows are appended after every expense row,
            // so the grid lists all expenses first.
            strSQL = " select a.empresa, a.filial, 'Receita' tipo, a.codigo_conta, a.descricao_conta, " +
                    "  a.conta conta_banco, b.nome nome_banco, " +
                    "  sum(valor_baixa) valor " +
                    "  from v_receitas_baixa a, cont_conta_banco b " +
                    "  where a.data_baixa is not null " +
                    "  and a.conta is not null " +
                    "  and a.empresa = :p_empresa" +
                    "  and ((a.filial = :p_filial) or (:p_filial = -1 )) " +
                    " and trunc(a.data_baixa) between to_date(:p_data_inicial, 'dd/mm/yyyy') and to_date(:p_data_final, 'dd/mm/yyyy') " +
                    "  and a.empresa = b.empresa " +
                    "  and a.filial = b.filial " +
                    "  and a.conta = b.codigo " +
                    "  group by a.empresa, a.filial, a.codigo_conta, a.descricao_conta, a.conta, b.nome " +
                    "  order by 3, 4, 6 ";

            conexao = Classe.ConexaoBanco();
            comando = Classe.ConexaoComando(strSQL);
            comando.Connection = conexao;
            comando.CommandType = CommandType.Text;
            comando.Parameters.Add("p_empresa", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa;
            comando.Parameters.Add("p_filial", OracleType.Number, 20).Value = cbFilial.SelectedValue;
            comando.Parameters.Add("p_data_inicial", OracleType.VarChar, 20).Value = data_inicial.Value.ToString("dd/MM/yyyy");
            comando.Parameters.Add("p_data_final", OracleType.VarChar, 20).Value = data_final.Value.ToString("dd/MM/yyyy");

            try
            {
                conexao.Open();

                OracleDataReader reader_receita = Classe.DBReader();
                reader_receita = comando.ExecuteReader();

                while (reader_receita.Read())
                {
                    double valorR = Convert.ToDouble(reader_receita["valor"].ToString());
                    string valor = valorR.ToString("###,###,##0.00");
                    linha = "";
                    linha = "\t" + reader_receita["empresa"] + "\t" + reader_receita["filial"] + "\t" + reader_receita["tipo"] + "\t" + reader_receita["codigo_conta"] + "\t" + reader_receita["descricao_conta"] + "\t" + reader_receita["conta_banco"] + "\t" + reader_receita["nome_banco"] + "\t" + valor;
                    fgFinanceiro.AddItem(linha);

                    valorReceita = valorReceita + valorR;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro: " + ex);
                comando.Dispose();
                conexao.Dispose();
                conexao.Close();
            }

            comando.Dispose();
            conexao.Dispose();
            conexao.Close();
            // Totais is called before the totals are zeroed, so the sums from both queries are
            // still set during that call.
            Totais();
            valorReceita = 0;
            valorDespesa = 0;
            // mostraCores is cleared before MostrarCores runs, as at the end of
            // PlanilhaDespesasSetor.
            mostraCores = false;
            MostrarCores();

            Cursor = System.Windows.Forms.Cursors.Default;
            System.Windows.Forms.Cursor.Current = this.Cursor;
        }
    }
}
