/*
 * Turns the form's filters into a pair of parameterised Oracle queries for the selected report tab
 * and loads both. GetDataSource puts bind values into one dictionary, while FiltroCombo appends
 * equality tests and adds its own values to that dictionary. A shared FROM/WHERE clause then feeds
 * a detail select and a totals select for the chart. Comando binds only the names each SQL text
 * uses, so both commands can share the dictionary. The results fill the tab's DataSet and its dt
 * fields, and the detail table is returned. Tabs are tested in one fixed order, so the first
 * selected tab decides the branch.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OracleClient;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormRelContasPagar : Form
    {
        /// <summary>
        /// Builds the detail query and the chart-totals query of the selected tab over the open
        /// payables (cpag_titulo), fills that tab's DataSet and returns its detail table, in the
        /// column order its MontaPlanilha method captions.
        /// </summary>
        private DataTable GetDataSource()
        {
            // Both commands built below use this one connection.
            OracleConnection DB = Classe.ConexaoBanco();
            double Juros;
            // Any text that does not parse, including empty, falls back to 0, so no interest is
            // added. Example: 3 gives 3 / 100 / 30 = 0.001 per day.
            try
            {
                // Monthly percentage to a simple daily rate.
                Juros = Convert.ToDouble(TxtJuros.Text) / 100 / 30;
            }
            catch { Juros = 0; }

            // Keys are bind names without the colon. Comando skips any key the SQL text lacks, so
            // entries can be added here even when one query does not use them.
            var parametros = new Dictionary<string, object>();
            parametros["empresa"] = _empresa;
            parametros["juros"] = Juros;
            parametros["data_inicial"] = data_inicial.Value.Date;
            parametros["data_final"] = data_final.Value.Date;

            // Every combo box uses -1 as its "all" entry.
            string Filtro = FiltroCombo(cbFilial, "a.filial", parametros)
                + FiltroCombo(cbCondPagto, "a.condicao_pagto", parametros)
                + FiltroCombo(cbCliente, "a.fornecedor", parametros)
                + FiltroCombo(cbCobranca, "a.cobranca", parametros)
                + FiltroCombo(cbCidade, "b.cidade", parametros)
                + FiltroCombo(cbContaBanco, "a.conta_banco", parametros)
                + FiltroCombo(cbMoeda, "a.moeda", parametros);
            // The value is compared as text against "-1", the same test FiltroCombo uses.
            if (Convert.ToString(cbGrupoEmpresas.SelectedValue) != "-1")
            {
                parametros["grupo_empresa"] = cbGrupoEmpresas.SelectedValue;
                // The current branch gets its own key, filial1, because FiltroCombo may add
                // "filial" for cbFilial and both can be bound in the same query.
                parametros["filial1"] = _filial;
                // A title passes only when both its company and its branch appear among the
                // group's items for the current company and branch.
                Filtro += " and a.empresa in (select x.empresa from sist_grupo_empresa_item x where x.grupo_empresa = :grupo_empresa and x.empresa1 = :empresa and x.filial1 = :filial1 and x.filial = a.filial)" +
                          " and a.filial in (select y.filial from sist_grupo_empresa_item y where y.grupo_empresa = :grupo_empresa and y.empresa1 = :empresa and y.filial1 = :filial1)";
            }
            // The alias w stands only in the cost account tab's queries.
            if (GuiaContaReceita.IsSelected)
                Filtro += FiltroCombo(cbContaReceita, "w.conta_custo", parametros);
            // The period applies to the issue or the due date depending on this radio button,
            // whatever tab is selected.
            if (RBEmissao.Checked)
                Filtro += " and trunc(a.emissao) between :data_inicial and :data_final ";
            else
                Filtro += " and trunc(a.vencto) between :data_inicial and :data_final ";
            // Empty text adds no condition. Non-empty text must match exactly as typed, spaces
            // included.
            if (TxtNotaFiscal.Text.Length > 0)
            {
                Filtro += " and a.nota_fiscal = :nota_fiscal";
                parametros["nota_fiscal"] = TxtNotaFiscal.Text;
            }
            if (TxtSerie.Text.Length > 0)
            {
                Filtro += " and a.serie = :serie";
                parametros["serie"] = TxtSerie.Text;
            }

            // With all currencies (-1) every amount is converted at today's rate, so titles in
            // different currencies add up; one currency keeps its own amounts.
            bool todasMoedas = Convert.ToString(cbMoeda.SelectedValue) == "-1";
            string cotacao = todasMoedas ? " * F_SIST_MOEDA_VALOR(a.moeda, sysdate)" : "";
            // Every currency except code 1 gets '->R$' appended, which marks amounts converted at
            // today's rate.
            string moeda = todasMoedas ? "d.sigla||decode(a.moeda,1,null,'->R$')" : "d.sigla";
            string saldo = "(a.saldo" + cotacao + ")";
            // Simple interest on a.saldo for each day past the due date, truncated to 2 decimals,
            // and 0 on or before the due date. Example: saldo 1000, :juros 0.001, 10 days late
            // gives 1000 * 0.001 * 10 = 10.00.
            string juros = "case when trunc(sysdate) > trunc(a.vencto) then trunc(a.saldo * :juros * (trunc(sysdate) - trunc(a.vencto))" + cotacao + ",2) else 0 end";
            // Balance plus the same interest, so the example above gives 1010.00. A title that is
            // not overdue falls back to the saldo expression.
            string corrigido = "case when trunc(sysdate) > trunc(a.vencto) then trunc((a.saldo + a.saldo * :juros * (trunc(sysdate) - trunc(a.vencto)))" + cotacao + ",2) else " + saldo + " end";
            string fornecedor = "decode(b.nome_fantasia, null, b.nome, b.nome_fantasia)";
            string contaBanco = "decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')')";
            string cobranca = "e.nome||' ('||a.cobranca||')'";
            string cidade = "g.descricao||' ('||b.cidade||')'";
            // A title with no matching cost account title shows 'Sem conta de custo' with its
            // code.
            string contaCusto = "decode(z.titulo, null, 'Sem conta de custo', z.titulo)||' ('||w.conta_custo||')'";

            // The (+) outer joins keep titles with no collection, bank account or supplier city.
            // The supplier and currency joins are inner, so a title missing either is dropped.
            // Filtro comes last, so every piece of it must begin with " and".
            string origem = " from cpag_titulo a, v_cpag_fornecedor b, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g" +
                (GuiaContaReceita.IsSelected ? ", cpag_titulo_conta_custo w, cust_plano_contas z" : "") +
                " where a.empresa = :empresa and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                " and a.data_cancto is null " +
                " and a.fornecedor = b.codigo " +
                " and a.moeda = d.codigo " +
                " and a.cobranca = e.codigo(+) " +
                " and a.empresa = f.empresa(+) " +
                " and a.filial_conta = f.filial(+) " +
                " and a.conta_banco = f.codigo(+) " +
                " and b.cidade = g.codigo(+) " +
                (GuiaContaReceita.IsSelected ? " and a.empresa = w.empresa(+) and a.filial = w.filial(+) and a.titulo = w.titulo(+) and w.empresa = z.empresa(+) and w.conta_custo = z.codigo(+) " : "") +
                Filtro;

            // The columns after the grouping one; the tab that groups by a column leaves it out
            // here, as its captions do.
            string colunas(bool comFornecedor, bool comObs, bool comContaBanco, bool comCobranca) =>
                " a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, " +
                (comFornecedor ? fornecedor + " nome_cliente, " : "") +
                "f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                (comObs ? "a.obs, " : "") +
                moeda + " moeda, " + saldo + " valor_aberto, " + corrigido + " valor_corrigido, " +
                (comContaBanco ? contaBanco + " conta_banco, " : "") +
                "a.nr_documento, a.nota_fiscal, a.serie, a.ordem_compra, " +
                (comCobranca ? cobranca + " desc_cobranca, " : "") +
                "a.filial, case when trunc(sysdate) > trunc(a.vencto) then 'V' else 'N' end vencido, " +
                "a.saldo valor_aberto_moeda, " + juros + " valor_juros, " +
                "case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end atraso ";

            string strSql, strSql1;
            DataSet ds;
            string tabela, grupo, campoGrafico, ordem;
            // tabela names the DataTable, grupo is the SQL grouping expression, campoGrafico is
            // the chart view's sort column, and ordem is the detail view's sort, or null.
            if (GuiaVencto.IsSelected || GuiaEmissao.IsSelected)
            {
                string data = GuiaVencto.IsSelected ? "vencto" : "emissao";
                ds = GuiaVencto.IsSelected ? dsVencto : dsEmissao;
                tabela = data;
                // 'YYYY/month' gives one break key per month. Order by 6 is the sixth select
                // column: vazio, quebra, titulo, vencto, emissao, then nome_cliente. So rows sort
                // by date, then by supplier.
                strSql = "select '' vazio, to_char(a." + data + ", 'YYYY/month') quebra_" + data + "," + colunas(true, true, true, true) + origem + " order by a." + data + ", 6";
                // The chart gets one total per day, not per month.
                strSql1 = "select trunc(a." + data + ") " + data + ", sum" + saldo + " valor_aberto" + origem + " group by trunc(a." + data + ") order by 1";
                ordem = data + ", nome_cliente";
                campoGrafico = data;
            }
            else if (GuiaCurvaABC.IsSelected)
            {
                ds = dsCurvaABC;
                tabela = "curvaabc";
                // The supplier's name is joined to its code, so two suppliers with the same name
                // stay separate groups.
                grupo = fornecedor + "||' - '||b.codigo";
                // One row per supplier and currency, largest original value first.
                strSql = "select '' vazio, " + grupo + " nome_cliente, sum(a.valor" + cotacao + ") valor_original, sum" + saldo + " valor_aberto, " +
                         "sum(" + corrigido + ") valor_corrigido, sum(a.saldo) valor_aberto_moeda, sum(" + juros + ") valor_juros, d.sigla" +
                         origem + " group by " + grupo + ", d.sigla order by 3 desc";
                // The chart's label is named "emissao", the column its view sorts on.
                strSql1 = "select " + grupo + " emissao, sum" + saldo + " valor_aberto" + origem + " group by " + grupo + " order by 1";
                // A null ordem leaves the view in query order, largest original value first.
                ordem = null;
                campoGrafico = "emissao";
            }
            else
            {
                // alias serves as the SQL column name, the sort key and the chart label, so it has
                // to match the column the tab's grid reads.
                string alias;
                // Each branch drops the column it groups on from colunas. For example, the bank
                // tab passes false for the bank account and the client tab passes false for the
                // supplier.
                if (GuiaContaBanco.IsSelected)
                {
                    ds = dsContaBanco; tabela = "conta_banco"; grupo = contaBanco; alias = "conta_banco";
                    strSql = colunas(true, true, false, true);
                }
                else if (GuiaCliente.IsSelected)
                {
                    ds = dsCliente; tabela = "cliente"; grupo = fornecedor; alias = "nome_cliente";
                    strSql = colunas(false, true, true, true);
                }
                else if (GuiaCidade.IsSelected)
                {
                    ds = dsCidade; tabela = "cidade"; grupo = cidade; alias = "desc_cidade";
                    strSql = colunas(true, false, true, true);
                }
                else if (GuiaCobranca.IsSelected)
                {
                    ds = dsCobranca; tabela = "cobranca"; grupo = cobranca; alias = "desc_cobranca";
                    strSql = colunas(true, false, true, false);
                }
                else
                {
                    // Any tab not matched above, including the cost account tab, lands here.
                    ds = dsContaCusto; tabela = "conta_custo"; grupo = contaCusto; alias = "desc_conta_custo";
                    strSql = colunas(true, false, true, true);
                }
                // Order by 2 sorts on the grouping column, then on the due date.
                strSql = "select '' vazio, " + grupo + " " + alias + "," + strSql + origem + " order by 2, a.vencto";
                strSql1 = "select " + grupo + " " + alias + ", sum" + saldo + " valor_aberto" + origem + " group by " + grupo + " order by 1";
                ordem = alias + ", vencto";
                campoGrafico = alias;
            }

            // Fill adds to what the DataSet holds, so the tab's tables are cleared first.
            ds.Clear();
            // Removing the tables as well as their rows lets Fill rebuild the columns from the new
            // query.
            ds.Tables.Clear();
            // adapter and adapterGrafico are fields, so after the call they still hold the last
            // tab's adapters.
            adapter = new OracleDataAdapter(Comando(strSql, DB, parametros));
            adapterGrafico = new OracleDataAdapter(Comando(strSql1, DB, parametros));
            adapter.Fill(ds, tabela);
            // The chart table's name is the tab's name plus "Grafico", for example
            // "venctoGrafico".
            adapterGrafico.Fill(ds, tabela + "Grafico");
            DataTable dt = ds.Tables[tabela], dtGrafico = ds.Tables[tabela + "Grafico"];
            if (ordem != null)
                dt.DefaultView.Sort = ordem;
            dtGrafico.DefaultView.Sort = campoGrafico;

            // The tabs are tested in the same order as above, so these fields receive the tables
            // of the DataSet that was just filled.
            if (GuiaVencto.IsSelected) { dtVencto = dt; dtVenctoGrafico = dtGrafico; }
            else if (GuiaEmissao.IsSelected) { dtEmissao = dt; dtEmissaoGrafico = dtGrafico; }
            else if (GuiaCurvaABC.IsSelected) { dtCurvaABC = dt; dtCurvaABCGrafico = dtGrafico; }
            else if (GuiaContaBanco.IsSelected) { dtContaBanco = dt; dtContaBancoGrafico = dtGrafico; }
            else if (GuiaCliente.IsSelected) { dtCliente = dt; dtClienteGrafico = dtGrafico; }
            else if (GuiaCidade.IsSelected) { dtCidade = dt; dtCidadeGrafico = dtGrafico; }
            else if (GuiaCobranca.IsSelected) { dtCobranca = dt; dtCobrancaGrafico = dtGrafico; }
            else { dtContaCusto = dt; dtContaCustoGrafico = dtGrafico; }
            return dt;
        }

        /// <summary>
        /// An equality test of the column against the combo's value, bound under the column's name,
        /// unless the combo stands on its "all" entry (-1).
        /// </summary>
        private static string FiltroCombo(ComboBox combo, string coluna, Dictionary<string, object> parametros)
        {
            // Comparing as text matches -1 whatever numeric type SelectedValue holds, such as the
            // -1M the combos are set to.
            if (Convert.ToString(combo.SelectedValue) == "-1")
                return "";
            // Drops the two-character alias, so "a.condicao_pagto" binds as condicao_pagto and
            // "w.conta_custo" binds as conta_custo.
            string nome = coluna.Substring(2);
            parametros[nome] = combo.SelectedValue;
            return " and " + coluna + " = :" + nome;
        }

        /// <summary>
        /// Builds a text command on the given connection. The \b after each name keeps ":filial"
        /// from matching inside ":filial1", so a key binds only where its full name appears.
        /// </summary>
        private static OracleCommand Comando(string sql, OracleConnection DB, Dictionary<string, object> parametros)
        {
            OracleCommand cmd = new OracleCommand(sql, DB);
            cmd.CommandType = CommandType.Text;
            // Only the names the text carries are bound.
            foreach (KeyValuePair<string, object> parametro in parametros)
                if (Regex.IsMatch(sql, ":" + parametro.Key + @"\b"))
                    cmd.Parameters.AddWithValue(parametro.Key, parametro.Value);
            return cmd;
        }
    }
}
