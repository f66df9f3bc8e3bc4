/*
 * Builds a manager's commission report for one competence month, company `_empresa` and branch
 * `_filial`, and shows it in the grid `fg`. `parametroCalculo` picks one of two branches, and only
 * one runs per click. Each branch first sums the base value, derives a percentage from that sum
 * and writes it to `coml_repres.comissao` for the manager. It then runs a detail query and a
 * totals query that read that stored percentage back through a subselect, so the update has to run
 * before both. `AdicionarFiltros` binds the `:titulo` and `:pedido` placeholders that each query's
 * filter suffix may contain.
 */
namespace Belvebex
{
    using C1.Win.C1FlexGrid;
    using DevExpress.XtraBars;
    using DevExpress.XtraEditors;
    using System;
    using System.Data;
    using System.Data.OracleClient;
    using System.Windows.Forms;
    using Telerik.WinControls;
    using System.Linq;

    public partial class FormMultiCalculo : Form
    {
        /// <summary>
        /// Binds the named parameters that the handler appends to `sqlAux` as `:titulo` and
        /// `:pedido`. The tests match the ones used to build `sqlAux` (non-empty text), so a
        /// parameter is added only when its placeholder is present. Each query creates a new
        /// `OracleCommand` with its own parameter collection, so this is called once per command.
        /// </summary>
        private void AdicionarFiltros(OracleCommand cmd)
        {
            if (tbTitulo.Text.Length != 0)
            {
                cmd.Parameters.AddWithValue("titulo", tbTitulo.Text);
            }
            if (tbPedido.Text.Length != 0)
            {
                cmd.Parameters.AddWithValue("pedido", tbPedido.Text);
            }
        }

        /// <summary>
        /// Clears and rebuilds the grid, then runs three queries in a fixed order: percentage
        /// update, detail rows, totals row. Each query opens and disposes its own connection.
        /// </summary>
        private void btConsultaComGerentes_Click(object sender, EventArgs e)
        {
            int fgRows;
            // Any value other than `"V3"`, including null, takes the tiered-percentage branch on
            // clients whose external seller is the manager. The `"V3"` branch below uses the
            // supervisor relation instead.
            if (parametroCalculo != "V3")
            {
                try
                {
                    // Removes rows from the bottom up to row 1, so the header in row 0 stays and
                    // the remaining indexes stay valid while removing.
                    for (fgRows = fg.Rows.Count - 1; fgRows > 0; fgRows--)
                    {
                        fg.RemoveItem(fgRows);
                    }
                    pode_gerar_titulo = "N";
                    // Seventeen columns means indexes 0 to 16 (`0x10`). Column 0 is hidden because
                    // every added row starts with a tab, which leaves that cell empty.
                    fg.Cols.Count = 17;
                    fg.Cols[0].Visible = false;
                    fg.Cols[0x10].Visible = true;
                    fg[0, 1] = "Título";
                    fg[0, 2] = "Pedido";
                    fg[0, 3] = "Emissão";
                    fg[0, 4] = "Data Baixa";
                    fg[0, 5] = "Representante";
                    fg[0, 6] = "Nome Representante";
                    fg[0, 7] = "Competência";
                    fg[0, 8] = "Plano";
                    fg[0, 9] = "Nivel";
                    fg[0, 10] = "Nome Plano";
                    fg[0, 11] = "Valor Recebido";
                    fg[0, 12] = "Valor Base";
                    fg[0, 13] = "% Comissão";
                    fg[0, 14] = "Valor Comissão";
                    fg[0, 15] = "Cliente";
                    fg[0, 0x10] = "Nome Cliente";
                    fg.Cols[1].Width = 80;
                    fg.Cols[2].Width = 80;
                    fg.Cols[3].Width = 80;
                    fg.Cols[4].Width = 80;
                    fg.Cols[5].Width = 80;
                    fg.Cols[6].Width = 200;
                    fg.Cols[7].Width = 80;
                    fg.Cols[8].Width = 80;
                    fg.Cols[9].Width = 80;
                    fg.Cols[10].Width = 160;
                    fg.Cols[11].Width = 100;
                    fg.Cols[12].Width = 100;
                    fg.Cols[13].Width = 80;
                    fg.Cols[14].Width = 100;
                    fg.Cols[15].Width = 80;
                    fg.Cols[0x10].Width = 200;
                    fg.Cols[1].AllowEditing = false;
                    fg.Cols[2].AllowEditing = false;
                    fg.Cols[3].AllowEditing = false;
                    fg.Cols[4].AllowEditing = false;
                    fg.Cols[5].AllowEditing = false;
                    fg.Cols[6].AllowEditing = false;
                    fg.Cols[7].AllowEditing = false;
                    fg.Cols[8].AllowEditing = false;
                    fg.Cols[9].AllowEditing = false;
                    fg.Cols[10].AllowEditing = false;
                    fg.Cols[11].AllowEditing = false;
                    fg.Cols[12].AllowEditing = false;
                    fg.Cols[13].AllowEditing = false;
                    fg.Cols[14].AllowEditing = false;
                    fg.Cols[15].AllowEditing = false;
                    fg.Cols[0x10].AllowEditing = false;
                    string sql = "";
                    string sqlAux = "";

                    // `sqlAux` is the filter suffix shared by all three queries in this branch.
                    // The representative code is concatenated directly as a number; title and
                    // order go in as bind placeholders.
                    if ((cbRepres.SelectedValue != null) && (cbRepres.SelectedValue.ToString().Length != 0))
                    {
                        sqlAux = sqlAux + " and a.repres = " + cbRepres.SelectedValue;
                    }
                    // A null `SelectedValue` makes `ToString` throw, and the catch shows the same
                    // message. So both a missing and an empty manager stop the handler here, after
                    // the grid has already been cleared and re-headed.
                    try
                    {
                        if (string.IsNullOrEmpty(cbGerente.SelectedValue.ToString()))
                        {
                            MessageBox.Show("Selecione um Gerente para emissão deste relatório!");
                            return;
                        }
                    }
                    catch
                    {
                        MessageBox.Show("Selecione um Gerente para emissão deste relatório!");
                        return;
                    }

                    // These placeholders rely on `AdicionarFiltros` adding a parameter under the
                    // same condition. Otherwise the command would carry an unbound name.
                    if (tbTitulo.Text.Length != 0)
                    {
                        sqlAux = sqlAux + " and a.titulo = :titulo";
                    }
                    if (tbPedido.Text.Length != 0)
                    {
                        sqlAux = sqlAux + " and a.pedido = :pedido";
                    }

                    // Starts at 0 and keeps that value when the summed base is below 5000. It is
                    // declared outside the read loop, but the aggregate query has no `GROUP BY`
                    // and returns a single row.
                    int percAux = 0;

                    /*  
                     * Atualiza Percentual de Comissão do Representante Gerente 
                     * De  R$ 5.000,00 a R$ 9.999,99 - 5%
                     * De R$ 10.000,00 a R$ 14.999,99 - 10%
                     * De R$ 15.000,00 a R$ 19.999,99 - 15%
                     * Acima ou igual a R$ 20.000,00 - 20%
                    */
                    sql = " SELECT sum(A.VALOR_RECEBIDO) VALOR_RECEBIDO,  sum(A.VALOR_BASE) valor_base,  sum(round(((A.VALOR_BASE) * (  (select comissao from coml_repres where codigo = " + cbGerente.SelectedValue + ") /100)),2)) valor_comissao  FROM COML_MULTI_PLANO_COMISSAO A, SIST_CORRENTISTA B, COML_MULTI_PLANO C, coml_pedido D  WHERE A.EMPRESA = " + _empresa + " AND A.FILIAL = " + _filial + " AND A.REPRES = B.CODIGO  AND C.CODIGO = A.PLANO  and A.competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "' and d.pedido = a.pedido  and d.empresa = a.empresa  and d.filial = a.filial  and D.CLIENTE in (select codigo from coml_cliente                   where vendedor_externo = " + cbGerente.SelectedValue + ") and a.nivel = (select max(nivel) from COML_MULTI_PLANO_COMISSAO                where titulo = a.titulo                and competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "')" + sqlAux;
                    // The query just built sums the base value over the manager's clients for the
                    // month. It keeps only commission rows at the highest level recorded for each
                    // title in that month, plus the optional filters. The competence literal fixes
                    // the day at `01` of the month chosen in `pdRelComissao`.
                    OracleConnection conn = Classe.ConexaoBanco();
                    OracleCommand cmd = Classe.ConexaoComando(sql);
                    cmd.Connection = conn;
                    cmd.CommandType = CommandType.Text;
                    AdicionarFiltros(cmd);
                    try
                    {
                        conn.Open();
                        OracleDataReader rs = Classe.DBReader();
                        rs = cmd.ExecuteReader();

                        // The loop body runs once for the single aggregate row.
                        while (rs.Read())
                        {
                            // When nothing matches, the sum is null and its text is empty, so the
                            // conversion throws. The catch below returns, and no detail or totals
                            // rows are added.
                            try
                            {
                                /* Atualiza o % de Comissão de acordo com o que esta no If */
                                double valor = Convert.ToDouble(rs["valor_base"].ToString());
                                String valorAux = valor.ToString("###,###,##0.00");

                                // The checks run in ascending order and each one overwrites the
                                // previous, so the highest threshold reached wins. For example,
                                // 12,000 passes 5000 and 10000 but not 15000, which gives 10.
                                if (valor >= 5000)
                                {
                                    percAux = 5;
                                }
                                if (valor >= 10000)
                                {
                                    percAux = 10;
                                }
                                if (valor >= 15000)
                                {
                                    percAux = 15;
                                }
                                if (valor >= 20000)
                                {
                                    percAux = 20;
                                }

                                /* Realiza Update no cadastro de Vendedor */
                                try
                                {
                                    // Saves the tier as the manager's stored commission. The
                                    // detail and totals queries below read it from `coml_repres`,
                                    // so they show the percentage just written.
                                    String updatePerc = "UPDATE coml_repres  SET comissao = " + percAux + " WHERE codigo = " + cbGerente.SelectedValue;
                                    OracleConnection conO = Classe.ConexaoBanco();
                                    OracleCommand cmdO = Classe.ConexaoComando(updatePerc);
                                    // A failure while running the update shows the error and ends
                                    // the handler before any rows are loaded. Exceptions raised
                                    // outside this inner block are swallowed by the empty catch
                                    // after it.
                                    try
                                    {
                                        cmdO.Connection = conO;
                                        cmdO.CommandType = CommandType.Text;
                                        conO.Open();
                                        cmdO.ExecuteNonQuery();
                                        conO.Close();
                                    }
                                    catch (Exception err)
                                    {
                                        MessageBox.Show("Erro ao atualizar comissao do Gerente: " + err);
                                        cmdO.Dispose();
                                        conO.Dispose();
                                        conO.Close();
                                        return;
                                    }
                                    cmdO.Dispose();
                                    conO.Dispose();
                                    conO.Close();

                                }
                                catch { }

                            }
                            catch
                            {
                                // A conversion failure on the aggregate leaves the handler
                                // silently, with only the headers shown.
                                return;
                            }
                        }
                    }
                    catch (Exception err)
                    {
                        // After an error here execution falls through to the disposal lines and
                        // continues with the detail query, whether or not the stored percentage
                        // was updated.
                        MessageBox.Show("Erro: " + err);
                        cmd.Dispose();
                        conn.Dispose();
                        conn.Close();
                    }

                    cmd.Dispose();
                    conn.Dispose();
                    conn.Close();

                    // The detail query uses the same joins and filters as the aggregate. It adds
                    // the percentage and a per-row commission rounded to 2 decimals, both taken
                    // from the value just stored for the manager.
                    sql = " SELECT A.EMPRESA, A.FILIAL, A.REPRES, d.cliente, f_sist_nome_correntista(d.empresa, d.cliente) nome_cliente,  A.TITULO, A.VALOR_RECEBIDO,  A.VALOR_BASE,  (select comissao from coml_repres where codigo = " + cbGerente.SelectedValue + ") PERC_COMISSAO,  to_char(A.DATA_BAIXA,'dd/MM/yyyy') data_baixa, To_char(A.COMPETENCIA,'MM/yyyy') COMPETENCIA,  A.PLANO, To_char(A.EMISSAO_TITULO,'dd/MM/yyyy') emissao_titulo, B.NOME,  C.DESCRICAO, a.nivel,  round((A.VALOR_BASE * ( (select comissao from coml_repres where codigo = " + cbGerente.SelectedValue + ") /100)),2) valor_comissao,  a.pedido"
                        + " FROM COML_MULTI_PLANO_COMISSAO A, SIST_CORRENTISTA B, COML_MULTI_PLANO C, coml_pedido D"
                        + " WHERE A.EMPRESA = " + _empresa
                        + " AND A.FILIAL = " + _filial
                        + " AND A.REPRES = B.CODIGO"
                        + " AND C.CODIGO = A.PLANO"
                        + " and A.competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "'"
                        + " and d.pedido = a.pedido"
                        + " and d.empresa = a.empresa"
                        + " and d.filial = a.filial"
                        + " and D.CLIENTE in (select codigo from coml_cliente "
                        + "                   where vendedor_externo = " + cbGerente.SelectedValue + ")"
                        + " and a.nivel = (select max(nivel) from COML_MULTI_PLANO_COMISSAO "
                        + "                where titulo = a.titulo"
                        + "                and competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "')"
                         + sqlAux;

                    conn = Classe.ConexaoBanco();
                    cmd = Classe.ConexaoComando(sql);
                    cmd.Connection = conn;
                    cmd.CommandType = CommandType.Text;
                    // Parameters are bound again because this is a new command object.
                    AdicionarFiltros(cmd);
                    try
                    {
                        conn.Open();
                        OracleDataReader rs = Classe.DBReader();
                        rs = cmd.ExecuteReader();
                        while (rs.Read())
                        {
                            Double valorRecebido = Convert.ToDouble(rs["valor_recebido"].ToString());
                            String valor_1 = valorRecebido.ToString("###,###,##0.00");

                            Double valorBase = Convert.ToDouble(rs["valor_base"].ToString());
                            String valor_2 = valorBase.ToString("###,###,##0.00");

                            Double valorComissao = Convert.ToDouble(rs["valor_comissao"].ToString());
                            String valor_4 = valorComissao.ToString("###,###,##0.00");

                            String strItemAdd = "";
                            // Tab-separated cells in grid column order. The leading tab fills
                            // hidden column 0, then 16 values fill columns 1 to 16, matching the
                            // header order set above.
                            strItemAdd = "\t" + rs["titulo"] + "\t" + rs["pedido"] + "\t" + rs["emissao_titulo"] + "\t" + rs["data_baixa"] + "\t" + rs["repres"] + "\t" + rs["nome"] + "\t" + rs["competencia"] + "\t" + rs["plano"] + "\t" + rs["nivel"] + "\t" + rs["descricao"] + "\t" + valor_1 + "\t" + valor_2 + "\t" + rs["perc_comissao"] + "\t" + valor_4 + "\t" + rs["cliente"] + "\t" + rs["nome_cliente"];
                            fg.AddItem(strItemAdd);
                        }
                    }
                    catch (Exception err)
                    {
                        // On error, the rows read so far stay in the grid and the totals query
                        // still runs.
                        MessageBox.Show("Erro: " + err);
                        cmd.Dispose();
                        conn.Dispose();
                        conn.Close();

                    }

                    cmd.Dispose();
                    conn.Dispose();
                    conn.Close();

                    /* Totais */
                    sql = " SELECT sum(A.VALOR_RECEBIDO) VALOR_RECEBIDO,  sum(A.VALOR_BASE) valor_base,  sum(round(((A.VALOR_BASE) * (  (select comissao from coml_repres where codigo = " + cbGerente.SelectedValue + ") /100)),2)) valor_comissao  FROM COML_MULTI_PLANO_COMISSAO A, SIST_CORRENTISTA B, COML_MULTI_PLANO C, coml_pedido D  WHERE A.EMPRESA = " + _empresa + " AND A.FILIAL = " + _filial + " AND A.REPRES = B.CODIGO  AND C.CODIGO = A.PLANO  and A.competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "' and d.pedido = a.pedido  and d.empresa = a.empresa  and d.filial = a.filial  and D.CLIENTE in (select codigo from coml_cliente                   where vendedor_externo = " + cbGerente.SelectedValue + ") and a.nivel = (select max(nivel) from COML_MULTI_PLANO_COMISSAO                where titulo = a.titulo                and competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "')" + sqlAux;

                    // Same aggregate as the first query. Here `valor_comissao` now reflects the
                    // updated percentage and is shown rather than used to set the tier.
                    conn = Classe.ConexaoBanco();
                    cmd = Classe.ConexaoComando(sql);
                    cmd.Connection = conn;
                    cmd.CommandType = CommandType.Text;
                    AdicionarFiltros(cmd);
                    try
                    {
                        conn.Open();
                        OracleDataReader rs = Classe.DBReader();
                        rs = cmd.ExecuteReader();

                        while (rs.Read())
                        {
                            try
                            {
                                Double valorRecebido = Convert.ToDouble(rs["valor_recebido"].ToString());
                                String valor_1 = valorRecebido.ToString("###,###,##0.00");

                                Double valorBase = Convert.ToDouble(rs["valor_base"].ToString());
                                String valor_2 = valorBase.ToString("###,###,##0.00");

                                Double valorComissao = Convert.ToDouble(rs["valor_comissao"].ToString());
                                String valor_4 = valorComissao.ToString("###,###,##0.00");

                                String strItemAdd_1 = "";
                                // After the leading tab, `TOTAIS` lands in column 1. The ten
                                // following tabs put received value in column 11, base value in 12
                                // and commission in 14, leaving 13, 15 and 16 empty.
                                strItemAdd_1 = "\tTOTAIS\t\t\t\t\t\t\t\t\t\t" + valor_1 + "\t" + valor_2 + "\t\t" + valor_4 + "\t\t";
                                fg.AddItem(strItemAdd_1);
                            }
                            catch
                            {
                                // When nothing matches, the null sums fail to convert and no
                                // totals row is added.
                                return;
                            }

                        }
                    }
                    catch (Exception err)
                    {
                        MessageBox.Show("Erro: " + err);
                        cmd.Dispose();
                        conn.Dispose();
                        conn.Close();
                    }

                    cmd.Dispose();
                    conn.Dispose();
                    conn.Close();
                }
                catch { }
            }

            // Tested separately from the first branch, and the first branch does not change
            // `parametroCalculo`, so only one of the two runs.
            if (parametroCalculo == "V3")
            {
                try
                {
                    // Same bottom-up clearing that keeps header row 0.
                    for (fgRows = fg.Rows.Count - 1; fgRows > 0; fgRows--)
                    {
                        fg.RemoveItem(fgRows);
                    }
                    pode_gerar_titulo = "N";
                    // Eleven columns for this layout. Column 0 is again hidden to absorb the
                    // leading tab of each row.
                    fg.Cols.Count = 11;
                    fg.Cols[0].Visible = false;
                    fg[0, 1] = "Pedido";
                    fg[0, 2] = "Emissão";
                    fg[0, 3] = "Representante";
                    fg[0, 4] = "Nome Representante";
                    fg[0, 5] = "Competência";                    
                    fg[0, 6] = "Valor Base";
                    fg[0, 7] = "% Comissão";
                    fg[0, 8] = "Valor Comissão";
                    fg[0, 9] = "Cliente";
                    fg[0, 10] = "Nome Cliente";
                    fg.Cols[1].Width = 80;
                    fg.Cols[2].Width = 80;
                    fg.Cols[3].Width = 80;
                    fg.Cols[4].Width = 200;
                    fg.Cols[5].Width = 80;
                    fg.Cols[6].Width = 80;
                    fg.Cols[7].Width = 80;
                    fg.Cols[8].Width = 80;
                    fg.Cols[9].Width = 80;
                    fg.Cols[10].Width = 260;
                    fg.Cols[1].AllowEditing = false;
                    fg.Cols[2].AllowEditing = false;
                    fg.Cols[3].AllowEditing = false;
                    fg.Cols[4].AllowEditing = false;
                    fg.Cols[5].AllowEditing = false;
                    fg.Cols[6].AllowEditing = false;
                    fg.Cols[7].AllowEditing = false;
                    fg.Cols[8].AllowEditing = false;
                    fg.Cols[9].AllowEditing = false;
                    fg.Cols[10].AllowEditing = false;
                    

                    string sql = "";
                    string sqlAux = "";                    
                    // Builds the same kind of filter suffix as the other branch, used by all three
                    // queries below.
                    if ((cbRepres.SelectedValue != null) && (cbRepres.SelectedValue.ToString().Length != 0))
                    {
                        sqlAux = sqlAux + " and a.repres = " + cbRepres.SelectedValue;
                    }
                    try
                    {
                        // A null or empty manager selection shows the message and stops before any
                        // query runs.
                        if (string.IsNullOrEmpty(cbGerente.SelectedValue.ToString()))
                        {
                            MessageBox.Show("Selecione um Gerente para emissão deste relatório!");
                            return;
                        }
                    }
                    catch
                    {
                        MessageBox.Show("Selecione um Gerente para emissão deste relatório!");
                        return;
                    }
                    // These placeholders must stay in step with `AdicionarFiltros`, which adds
                    // parameters under the same text-length tests.
                    if (tbTitulo.Text.Length != 0)
                    {
                        sqlAux = sqlAux + " and a.titulo = :titulo";
                    }
                    if (tbPedido.Text.Length != 0)
                    {
                        sqlAux = sqlAux + " and a.pedido = :pedido";
                    }

                    /*  
                     * Atualiza Percentual de Comissão do Representante Gerente 
                     * De  Menor ou igual a R$ 1.200.000,00 - 1% 
                     * De R$ 1.200.000,00 - 1%
                     * (a partir de R$1.200.000,00) + 1,5%
                     * Ex: Valor base de 1.300.000,00
                     * Até 1.200.000,00 - 1% sobre o valor
                     * De R$ 1.200.000,00 - 1% 12.100.000,00
                     * (a partir de R$1.200.000,00) = 1,5 x 
                     * R$ 100.000,00
                     * Ai será 1% de 1.200.000,00 = R$ 12.000,00 + 1,5% de 100.000,00 = R$1.500,00 
                     * Total de Comissão R$ 13.500,00                     
                    */
                                        
                    /* Valor de 0 a 1.200.000,00 1% */
                    /* Valor acima de 1.200.000,00 1.5% */
                    double percAux = 0;
                    /* Faz o calculo do % do representante */
                    sql = "SELECT sum(A.VALOR_BASE) valor_base FROM COML_MULTI_PLANO_COMISSAO A, SIST_CORRENTISTA B, COML_MULTI_PLANO C, coml_pedido D  WHERE A.EMPRESA = " + _empresa + " AND A.FILIAL = " + _filial + " AND A.REPRES = B.CODIGO  AND C.CODIGO = A.PLANO and A.competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "' and d.pedido = a.pedido  and d.empresa = a.empresa  and d.filial = a.filial_pedido  and d.repres in (select codigo from coml_repres"
                                + "                where supervisor = " + cbGerente.SelectedValue + ") " + sqlAux;
                    // The query sums base value over orders whose representative has the manager
                    // as supervisor for the month. The order's branch is joined on
                    // `a.filial_pedido` rather than `a.filial`, and there is no level filter.
                    OracleConnection conn = Classe.ConexaoBanco();
                    OracleCommand cmd = Classe.ConexaoComando(sql);
                    cmd.Connection = conn;
                    cmd.CommandType = CommandType.Text;
                    AdicionarFiltros(cmd);
                    try
                    {
                        conn.Open();
                        OracleDataReader rs = Classe.DBReader();
                        rs = cmd.ExecuteReader();

                        // One aggregate row is read, and the blended percentage is derived from
                        // it.
                        while (rs.Read())
                        {
                            try
                            {
                                double valor = Convert.ToDouble(rs["valor_base"].ToString());
                                String valorAux = valor.ToString("###,###,##0.00");

                                /* Se for menor ou igual a 1.200.000,00 - 1% */
                                double valorPercAux1 = 0;
                                double valorPercAux2 = 0;
                                // Up to 1,200,000 the whole base earns 1%, so the blended
                                // percentage below comes out as exactly 1 for any positive base.
                                if (valor <= 1200000)
                                {
                                    percAux = 1; /* Percentual */
                                    valorPercAux1 = (valor * percAux) / 100;
                                }
                                /* Se for maior que 1.200.000,00 - 1.5% para o valor excedente */
                                if (valor > 1200000)
                                {
                                    // Above the limit, the first 1,200,000 earns 1% and only the
                                    // excess earns 1.5%. For example, 1,300,000 gives 12,000 plus
                                    // 1,500 = 13,500.
                                    percAux = 1; /* Percentual até 1.200.000 */
                                    valorPercAux1 = (1200000 * percAux) / 100;
                                    /* Agora o número para excedente */
                                    percAux = 1.5; /* Percentual excedente */
                                    valorPercAux2 = ((valor - 1200000) * percAux) / 100;                                    
                                }
                                // Turns the two-band amount into one effective percentage so a
                                // single rate can be stored. For example, 13,500 / 1,300,000 × 100
                                // = 1.03846, rounded to 1.04. A base of exactly zero gives 0/0,
                                // which is NaN rather than a number.
                                percAux = Math.Round(((valorPercAux1 + valorPercAux2) / valor) * 100, 2) ;

                                /* Realiza Update no cadastro de Vendedor */
                                try
                                {
                                    // `ToString` follows the current culture, which may write a
                                    // comma as the decimal separator, as in `1,04`. The `Replace`
                                    // turns it into `1.04` so the SQL numeric literal uses a dot.
                                    String updatePerc = "UPDATE coml_repres  SET comissao = " + percAux.ToString().Replace(",",".") + " WHERE codigo = " + cbGerente.SelectedValue;
                                    OracleConnection conO = Classe.ConexaoBanco();
                                    OracleCommand cmdO = Classe.ConexaoComando(updatePerc);
                                    try
                                    {
                                        cmdO.Connection = conO;
                                        cmdO.CommandType = CommandType.Text;
                                        conO.Open();
                                        cmdO.ExecuteNonQuery();
                                        conO.Close();
                                    }
                                    catch (Exception err)
                                    {
                                        MessageBox.Show("Erro ao atualizar comissao do Gerente: " + err);
                                        cmdO.Dispose();
                                        conO.Dispose();
                                        conO.Close();
                                        // An update failure ends the handler before detail rows
                                        // are loaded. Other exceptions in this block are swallowed
                                        // by the empty catch below.
                                        return;
                                    }
                                    cmdO.Dispose();
                                    conO.Dispose();
                                    conO.Close();

                                }
                                catch { }

                            }
                            catch
                            {
                                // A null sum for a month with no matching rows fails conversion
                                // here, and the handler exits with only headers in the grid.
                                return;
                            }
                        }
                    }
                    catch (Exception err)
                    {
                        // After this error, execution continues to the detail query with whatever
                        // percentage is currently stored.
                        MessageBox.Show("Erro: " + err);
                        cmd.Dispose();
                        conn.Dispose();
                        conn.Close();
                    }

                    cmd.Dispose();
                    conn.Dispose();
                    conn.Close();
                    

                    /* 
                     * Pesquisa a carteira completa. 
                     * Não pode buscar somente os que foram pagos.
                    */
                    sql = "SELECT a.empresa, a.filial, d.cliente, f_sist_nome_correntista(d.empresa, d.cliente) nome_cliente, a.valor_base, (select comissao from coml_repres where codigo = " + cbGerente.SelectedValue + ") PERC_COMISSAO, To_char(A.COMPETENCIA,'MM/yyyy') COMPETENCIA, To_char(A.EMISSAO_TITULO,'dd/MM/yyyy') emissao_titulo, B.NOME, round((A.VALOR_BASE * ((select comissao from coml_repres where codigo = " + cbGerente.SelectedValue + " ) /100)),2) valor_comissao,  a.pedido, d.repres"                        
                        + " FROM COML_MULTI_PLANO_COMISSAO A, SIST_CORRENTISTA B, COML_MULTI_PLANO C, coml_pedido D"
                        + " WHERE A.EMPRESA = " + _empresa
                        + " AND A.FILIAL = " + _filial
                        + " AND A.REPRES = B.CODIGO"
                        + " AND C.CODIGO = A.PLANO"
                        + " and A.competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "'"
                        + " and d.pedido = a.pedido"
                        + " and d.empresa = a.empresa"
                        + " and d.filial = a.filial_pedido"
                        + " and d.repres in (select codigo from coml_repres"
                        + "                where supervisor = " + cbGerente.SelectedValue + ") "
                         + sqlAux 
                         + " order by d.repres, a.emissao_titulo";

                    // Detail rows use the same joins and filters as the aggregate. The commission
                    // is computed per row from the stored blended percentage and rounded to 2
                    // decimals. Rows are ordered by representative, then by title issue date.
                    conn = Classe.ConexaoBanco();
                    cmd = Classe.ConexaoComando(sql);
                    cmd.Connection = conn;
                    cmd.CommandType = CommandType.Text;
                    AdicionarFiltros(cmd);
                    try
                    {
                        conn.Open();
                        OracleDataReader rs = Classe.DBReader();
                        rs = cmd.ExecuteReader();
                        while (rs.Read())
                        {
                            Double valorBase = Convert.ToDouble(rs["valor_base"].ToString());
                            String valor_1 = valorBase.ToString("###,###,##0.00");

                            Double valorComissao = Convert.ToDouble(rs["valor_comissao"].ToString());
                            String valor_2 = valorComissao.ToString("###,###,##0.00");

                            String strItemAdd = "";
                            // The leading tab fills hidden column 0, then ten values fill columns
                            // 1 to 10 in header order.
                            strItemAdd = "\t" + rs["pedido"] + "\t" + rs["emissao_titulo"] + "\t" + rs["repres"] + "\t" + rs["nome"] + "\t" + rs["competencia"]  + "\t" + valor_1 + "\t" + rs["perc_comissao"] + "\t" + valor_2 + "\t" + rs["cliente"] + "\t" + rs["nome_cliente"];
                            fg.AddItem(strItemAdd);
                        }
                    }
                    catch (Exception err)
                    {
                        MessageBox.Show("Erro: " + err);
                        cmd.Dispose();
                        conn.Dispose();
                        conn.Close();

                    }

                    cmd.Dispose();
                    conn.Dispose();
                    conn.Close();

                    

                    /* Totais */
                    sql = "SELECT sum(a.valor_base) valor_base, sum(round((A.VALOR_BASE * ((select comissao from coml_repres where codigo = " + cbGerente.SelectedValue + " ) /100)),2)) valor_comissao  FROM COML_MULTI_PLANO_COMISSAO A, SIST_CORRENTISTA B, COML_MULTI_PLANO C, coml_pedido D  WHERE A.EMPRESA = " + _empresa + " AND A.FILIAL = " + _filial + " AND A.REPRES = B.CODIGO  AND C.CODIGO = A.PLANO and A.competencia = '01/" + pdRelComissao.Value.ToString("MM/yyyy") + "' and d.pedido = a.pedido  and d.empresa = a.empresa  and d.filial = a.filial_pedido  and d.repres in (select codigo from coml_repres"
                                + "                where supervisor = " + cbGerente.SelectedValue + ") " + sqlAux;

                    // Totals sum base value and the per-row rounded commission. Because each row
                    // is rounded first, the commission total can differ by cents from the rounded
                    // total base times the percentage.
                    conn = Classe.ConexaoBanco();
                    cmd = Classe.ConexaoComando(sql);
                    cmd.Connection = conn;
                    cmd.CommandType = CommandType.Text;
                    AdicionarFiltros(cmd);
                    try
                    {
                        conn.Open();
                        OracleDataReader rs = Classe.DBReader();
                        rs = cmd.ExecuteReader();

                        while (rs.Read())
                        {
                            try
                            {
                                Double valorBase = Convert.ToDouble(rs["valor_base"].ToString());
                                String valor_1 = valorBase.ToString("###,###,##0.00");

                                Double valorComissao = Convert.ToDouble(rs["valor_comissao"].ToString());
                                String valor_4 = valorComissao.ToString("###,###,##0.00");

                                String strItemAdd_1 = "";
                                // Five leading tabs put `TOTAIS` in column 5 (competence). Base
                                // value goes in column 6 and commission in column 8; columns 7, 9
                                // and 10 stay empty.
                                strItemAdd_1 = "\t\t\t\t\tTOTAIS\t" + valor_1 + "\t\t" + valor_4 + "\t\t";
                                fg.AddItem(strItemAdd_1);
                            }
                            catch
                            {
                                // When the sums are null and fail to convert, no totals row is
                                // added and the handler returns.
                                return;
                            }

                        }
                    }
                    catch (Exception err)
                    {
                        MessageBox.Show("Erro: " + err);
                        cmd.Dispose();
                        conn.Dispose();
                        conn.Close();
                    }

                    cmd.Dispose();
                    conn.Dispose();
                    // Any exception that escapes the steps above reaches the empty catch after
                    // this, so the grid keeps whatever rows were added before the failure.
                    conn.Close();
                }
                catch
                {
                }
            }
        }
    }
}
