/*
 * Builds and runs the Oracle queries behind a receivables report form. The form has one tab per
 * way of grouping open titles: due date, issue date, customer ranking, bank account, customer,
 * representative, city, collection type and revenue account. GetDataSource first turns the filter
 * controls into one shared SQL condition string and a rate literal. It then picks a grid query and
 * a chart query for the selected tab and currency mode, and fills that tab's DataSet through two
 * adapters kept in form fields. AdicionaParametrosFiltro binds the date, invoice and series values
 * to each command, and it must test the same conditions GetDataSource used when writing the
 * placeholders.
 */
#region Using Directives

using System;
using System.Data;
using System.Windows.Forms;
using System.Data.OracleClient;
using C1.Win.C1List;
using Telerik.WinControls;
using Telerik.WinControls.UI;
using Telerik.WinControls.Data;

#endregion

namespace Belvebex
{
	public partial class FormRelContasReceber : Form
	{
        /// <summary>
        /// Builds the detail query and the chart-totals query for whichever tab is selected, fills
        /// that tab's DataSet, and returns its detail table. Only one tab's tables are reloaded per
        /// call; the others keep their previous contents.
        /// </summary>
        private DataTable GetDataSource()
        {
            // One connection object serves both commands built below, and it is opened only while
            // each command is being created.
            OracleConnection DB;
            // The connection is opened later without any check of its state, so it must come back
            // closed. OracleConnection.Open throws on a connection that is already open.
            DB = Classe.ConexaoBanco();           
            // Juros holds the daily rate as a plain fraction, not a percent. It reaches the SQL
            // only as text, through Ajustes.
            double Juros=0;
            try
            {
                // The box holds a monthly percentage; dividing by 100 and then by 30 gives a
                // simple daily rate. For example, 3 becomes 0.03 / 30 = 0.001 per day. Empty or
                // unparsable text falls back to 0, which leaves valor_corrigido equal to the
                // balance and valor_juros at 0.
                Juros = Convert.ToDouble(TxtJuros.Text) / 100 / 30;
            }
            catch{Juros=0;}                                   

            // Ajustes is the only way the rate gets into the SQL. Every interest expression in the
            // queries below splices it in as a literal inside parentheses, so it must always be a
            // valid Oracle number.
            string Ajustes = "";
            // With the rate at 0 this gives "0", so every interest term in the queries multiplies
            // to 0 and valor_juros comes out as 0 on all tabs.
            Ajustes = Juros.ToString();
            // ToString follows the current culture, so a comma-decimal culture yields "0,001". The
            // rate is spliced into the SQL as a numeric literal, and Oracle needs "0.001" there.
            Ajustes = Ajustes.Replace(",", ".");

            // Filtro collects the extra conditions appended after each query's fixed where clause.
            // Every fragment must therefore begin with " and ", and it may use only aliases that
            // exist in the query it lands in: a and b exist in all of them, w only on the
            // revenue-account tab.
            string Filtro;
            // Even with every combo set to -1, the date range below is always appended, so Filtro
            // is never empty when the queries are built.
            Filtro = "";

            // Every combo box uses -1 as its "all" entry. Any other value adds an equality test
            // against the matching column.
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
                Filtro += " and a.filial = " + cbFilial.SelectedValue;
            // This condition touches only a.repres, so it also works on the ranking tab, whose
            // queries do not join the representative view.
            if (Convert.ToInt32(cbRepres.SelectedValue) != -1)
                Filtro += " and a.repres = " + cbRepres.SelectedValue;
            // condicao_pagto is only filtered on; no grid or chart query selects it as a column.
            if (Convert.ToInt32(cbCondPagto.SelectedValue) != -1)
                Filtro += " and a.condicao_pagto = " + cbCondPagto.SelectedValue;
            // These combos are compared as strings, while the ones above are converted to Int32.
            // Both forms still treat -1 as "no filter".
            if (Convert.ToString(cbCliente.SelectedValue) != "-1")
                Filtro += " and a.cliente = " + cbCliente.SelectedValue;
            // The selected value is concatenated without quotes, so it ends up in the SQL as a
            // bare literal, just like the integer-tested combos above.
            if (Convert.ToString(cbCobranca.SelectedValue) != "-1")
                Filtro += " and a.cobranca = " + cbCobranca.SelectedValue;
            // b.cidade comes from the client view, not the city table. That is why this filter
            // also works on tabs whose queries never join sist_cidade.
            if (Convert.ToString(cbCidade.SelectedValue) != "-1")
                Filtro += " and b.cidade = " + cbCidade.SelectedValue;
            // A company group restricts empresa and filial to the group rows taken for the current
            // company and branch; a title passes only when one group row holds both.
            if (Convert.ToString(cbGrupoEmpresas.SelectedValue) != "-1")
            {
                // The outer where clause already fixes a.empresa to _empresa. This subquery also
                // requires that this company appear in a group row for the title's own branch,
                // since it is correlated on x.filial = a.filial.
                Filtro += " and a.empresa in ( select x.empresa " +
                        " from sist_grupo_empresa_item x " +
                        " where x.grupo_empresa = " + cbGrupoEmpresas.SelectedValue +
                        " and x.empresa1 = " + _empresa +
                        " and x.filial1 = " + _filial +
                        " and x.filial = a.filial)";
                // This second subquery is not correlated with the title. A branch therefore passes
                // when any row for the chosen group, current company and current branch lists it.
                Filtro += " and a.filial in ( select y.filial " +
                        " from sist_grupo_empresa_item y " +
                        " where y.grupo_empresa = " + cbGrupoEmpresas.SelectedValue +
                        " and y.empresa1 = " + _empresa +
                        " and y.filial1 = " + _filial + ")";
            }
            // The alias w exists only in the revenue-account queries. This condition must stay
            // tied to that tab, or every other query would reference an unknown alias.
            if (GuiaContaReceita.IsSelected && Convert.ToString(cbContaReceita.SelectedValue) != "-1")
                Filtro += " and w.conta_custo = " + cbContaReceita.SelectedValue;
            // grupo_economico is read from the client view, so titles are kept or dropped
            // according to their customer's economic group, not by any column of the title.
            if (Convert.ToString(cbGrupoEconomico.SelectedValue) != "-1")
                Filtro += " and b.grupo_economico = " + cbGrupoEconomico.SelectedValue;
            // a.conta_banco is null for titles with no account. A null never equals the chosen
            // code, so picking any account hides every title that is not in a bank.
            if (Convert.ToString(cbContaBanco.SelectedValue) != "-1")
                Filtro += " and a.conta_banco = " + cbContaBanco.SelectedValue;
            // The same combo also decides, on every tab below, between the unconverted and the
            // converted query. So choosing a currency both filters the titles and switches off
            // conversion.
            if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
                Filtro += " and a.moeda = " + cbMoeda.SelectedValue;
            // The period applies to either the issue date or the due date, depending on the radio
            // button. The bounds are bind variables, filled in by AdicionaParametrosFiltro.
            if (RBEmissao.Checked)
                Filtro +=   " and trunc(a.emissao) between :data_inicial and :data_final ";
            else
                Filtro += " and trunc(a.vencto) between :data_inicial and :data_final ";
            // These length checks must match the ones in AdicionaParametrosFiltro, so that each
            // placeholder added here gets a value bound to it and no value is bound without a
            // placeholder.
            if (TxtNotaFiscal.Text.Length > 0)
                Filtro += " and a.nota_fiscal = :nota_fiscal";
            // This uses the same Length test as the invoice filter. A box that holds only spaces
            // still counts as filled, so it adds the condition and gets the spaces bound as its
            // value.
            if (TxtSerie.Text.Length > 0)
                Filtro += " and a.serie = :serie";

            // strSql feeds the grid. strSql1 feeds the chart, and it appends the same Filtro and
            // joins so that its totals cover the same titles as the grid.
            string strSql = "";
            // Every chart query returns exactly two columns: a label, which is a date or text
            // depending on the tab, and valor_aberto, the summed open balance for that label.
            string strSql1 = "";
            // The tabs are tested in a fixed order, and the first selected one wins. The Fill
            // block and the return block repeat this same order, so the queries, the filled tables
            // and the returned table always belong to the same tab.
            if (GuiaVencto.IsSelected)
            {
                // Clearing first keeps Fill from adding the new rows to rows left over from an
                // earlier run.
                dsVencto.Clear();
                // The detail table is emptied too. It is then replaced after Fill by the table
                // looked up in dsVencto under the name "vencto".
                dtVencto.Clear();
                // The chart table is emptied as well. Fill puts it into the same DataSet under
                // "venctoGrafico", so one dsVencto.Clear on the next run resets both.
                dtVenctoGrafico.Clear();
                // A specific currency keeps amounts in that currency. With "all" (-1), the else
                // branch converts each amount with F_SIST_MOEDA_VALOR at today's date, so titles
                // in different currencies can be added together.
                if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
                {
                    // Interest is simple and runs only once the day is past due: corrected = saldo
                    // + saldo * daily rate * days late, truncated (not rounded) to 2 decimals.
                    // Example: saldo 1000, rate 0.001, 10 days late gives 1000 + 1000 * 0.001 * 10
                    // = 1010.00. atraso is the day difference whenever saldo > 0, so it is
                    // negative for titles not yet due. valor_aberto_moeda always carries the
                    // unconverted balance. nomecliente 1 picks the legal name; any other value
                    // picks the trade name. The situacao list together with "data_cancto is null"
                    // is the set of titles the report counts as open. Client, representative and
                    // currency are inner joins, so a title without a matching row there is
                    // dropped. Collection type and bank account are outer joins, so their absence
                    // keeps the row and only blanks the description.
                    strSql = "select '' vazio, to_char(a.vencto, 'YYYY/month') quebra_vencto, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        c.nome nome_repres, d.sigla moeda, a.saldo valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else a.saldo  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso, f_retorna_nfse( a.empresa, a.filial, a.nota_fiscal, a.serie) nfse, b.codigo_cliente " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " order by a.vencto, b.nome ";

                    // One chart row per due day. The sum uses the raw balance, without interest.
                    strSql1 = "select trunc(a.vencto) vencto, sum(a.saldo) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = "+_empresa+" and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by trunc(a.vencto) " + 
                        " order by 1 ";
                }
                else
                {
                    // Only currency code 1 has no "->R$" suffix on its label. The rate is taken at
                    // sysdate, so the same query run on another day can give different converted
                    // amounts. In valor_corrigido the interest is added before converting and
                    // truncating; in the not-yet-due branch the converted value is left
                    // untruncated.
                    strSql = "select '' vazio, to_char(a.vencto, 'YYYY/month') quebra_vencto, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, " +
                        " decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        c.nome nome_repres, d.sigla||decode(a.moeda,1,null,'->R$') moeda, trunc(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else " +
                        " a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso, f_retorna_nfse( a.empresa, a.filial, a.nota_fiscal, a.serie) nfse, b.codigo_cliente " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " order by a.vencto, b.nome ";

                    // The converted sum, so the chart matches the converted grid when all
                    // currencies are shown.
                    strSql1 = "select trunc(a.vencto) vencto, sum(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by trunc(a.vencto) " +
                        " order by 1 ";
                }
            }
            else if (GuiaEmissao.IsSelected)
            {
                // Same reset as on the due-date tab, so Fill does not append to old rows.
                dsEmissao.Clear();
                // The issue-date detail table is reset before Fill, and is replaced afterwards by
                // the table named "emissao".
                dtEmissao.Clear();
                // The issue-date chart table is reset before Fill, and is replaced afterwards by
                // the table named "emissaoGrafico".
                dtEmissaoGrafico.Clear();
                // Here too a chosen currency keeps the stored amounts. With -1 the queries
                // multiply each amount by F_SIST_MOEDA_VALOR at sysdate, and every moeda label
                // gets "->R$".
                if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
                {
                    // Same columns as the due-date grid, plus sigla_cliente and estado, and
                    // without nfse. The break column is built from the issue month instead of the
                    // due month.
                    strSql = "select '' vazio, to_char(a.emissao, 'YYYY/month') quebra_emissao, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, b.codigo_cliente sigla_cliente, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        c.nome nome_repres, d.sigla moeda, a.saldo valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else a.saldo  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso, F_SIST_ESTADO_CORRENTISTA(a.empresa, a.cliente) estado " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " order by a.emissao, b.nome ";
                    // Chart grouped by issue day.
                    strSql1 = "select trunc(a.emissao) emissao, sum(a.saldo) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by trunc(a.emissao) " +
                        " order by 1 ";
                }
                else
                {
                    // Unlike the due-date tab, every currency is given the "->R$" suffix here,
                    // including code 1.
                    strSql = "select '' vazio, to_char(a.emissao, 'YYYY/month') quebra_emissao, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, b.codigo_cliente sigla_cliente, " +
                        " decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        c.nome nome_repres, d.sigla||'->R$' moeda, trunc(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else " +
                        " a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, "  +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso , F_SIST_ESTADO_CORRENTISTA(a.empresa, a.cliente) estado " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " order by a.emissao, b.nome ";
                    // Converted sum per issue day.
                    strSql1 = "select trunc(a.emissao) emissao, sum(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by trunc(a.emissao) " +
                        " order by 1 ";
                }
            }
            else if (GuiaCurvaABC.IsSelected)
            {
                // Customer ranking tab: one row per customer and currency, with no title detail.
                dsCurvaABC.Clear();
                // The ranking grid holds aggregates, so after Fill the detail table has one row
                // per customer and currency rather than one row per title.
                dtCurvaABC.Clear();
                // The ranking chart table is reset before Fill, and is replaced afterwards by the
                // table named "curvaabcGrafico".
                dtCurvaABCGrafico.Clear();
                // With a currency chosen, Filtro keeps only that currency, so every row shares one
                // sigla, and grouping by d.sigla adds no extra rows per customer.
                if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
                {
                    // The grouping includes d.sigla, so a customer with titles in two currencies
                    // gets two rows. "order by 3" sorts by the sum of original values
                    // (valor_original), not by the open balance, largest first. The grouping key
                    // is the name plus the code, so two customers with the same name stay
                    // separate.
                    strSql = "select '' vazio, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) ||' - '||b.codigo nome_cliente, " +
                        "  sum(a.valor) valor_original, " +
                        "  sum(a.saldo) valor_aberto, " +
                        "  sum(case " +
                        "      when trunc(sysdate) > trunc(vencto) then trunc(a.saldo + (a.saldo * ( " + Ajustes + " ) * (trunc(sysdate) - trunc(a.vencto))),2) " +
                        "  else a.saldo " +
                        "  end) as valor_corrigido, " +
                        "  sum(a.saldo) valor_aberto_moeda, " +
                        "  sum(case " +
                        "  when trunc(sysdate) > trunc(vencto) then trunc((a.saldo * ( " + Ajustes + " ) * (trunc(sysdate) - trunc(a.vencto))),2) else 0 " +
                        "  end) as valor_juros, " +
                        "  d.sigla " +
                        "from crec_titulo a, v_coml_cliente b, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by '' , decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) ||' - '||b.codigo, d.sigla " +
                        " order by 3 desc ";
                    // The label is aliased "emissao" because the chart table's DefaultView is
                    // sorted on a column of that name. Renaming the alias would break that Sort
                    // assignment.
                    strSql1 = "select decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) ||' - '||b.codigo emissao, sum(a.saldo) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) ||' - '||b.codigo " +
                        " order by 1 ";
                }
                else
                {
                    // Each title's amounts are converted and truncated before being summed.
                    // valor_aberto_moeda is still an unconverted sum, which mixes currencies only
                    // inside a single currency's group.
                    strSql = "select '' vazio, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) ||' - '||b.codigo nome_cliente, " +
                        "  sum(trunc(a.valor * F_SIST_MOEDA_VALOR( a.moeda, sysdate),2)) valor_original, " +
                        "  sum(trunc(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate),2)) valor_aberto, " +
                        "  sum(case " +
                        "      when trunc(sysdate) > trunc(vencto) then trunc((a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)) + (a.saldo * ( " + Ajustes + " ) * (trunc(sysdate) - trunc(a.vencto))) * F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) " +
                        "  else a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate) " +
                        "  end) as valor_corrigido, " +
                        "  sum(a.saldo) valor_aberto_moeda, " +
                        "  sum(case " +
                        "  when trunc(sysdate) > trunc(vencto) then trunc((a.saldo * ( " + Ajustes + " ) * (trunc(sysdate) - trunc(a.vencto))) * F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else 0 " +
                        "  end) as valor_juros, " +
                        "  d.sigla " +
                        "from crec_titulo a, v_coml_cliente b, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by '' , decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) ||' - '||b.codigo, d.sigla " +
                        " order by 3 desc ";
                    // Converted total per customer, for the chart.
                    strSql1 = "select decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) ||' - '||b.codigo emissao, sum(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) ||' - '||b.codigo " +
                        " order by 1 ";
                }
            }
            else if (GuiaContaBanco.IsSelected)
            {
                // Bank-account tab: titles without an account group under a fixed "not in a bank"
                // label instead of under null.
                dsContaBanco.Clear();
                // The bank-account detail table is reset before Fill, and is replaced afterwards
                // by the table named "conta_banco".
                dtContaBanco.Clear();
                // The bank-account chart table is reset before Fill, and is replaced afterwards by
                // "ContaBancoGrafico".
                dtContaBancoGrafico.Clear();
                // A title whose account code has no matching row in cont_conta_banco is not
                // labeled "Não está em banco". The outer join gives a null name, and Oracle's
                // concatenation skips nulls, so the label is just the code in parentheses.
                if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
                {
                    // The "Conta: " prefix appears only in the grid column. The chart query uses
                    // the label without the prefix.
                    strSql = "select '' vazio, 'Conta: '||decode(a.conta_banco, null, 'Não está em banco', f.nome||' ('||a.conta_banco||')') conta_banco, a.titulo, " +
                        " trunc(a.vencto) vencto, trunc(a.emissao) emissao, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente,  " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        c.nome nome_repres, d.sigla moeda, a.saldo valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else a.saldo  end as valor_corrigido, " +
                        " a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " order by a.emissao, b.nome ";
                    // The grouping expression repeats the select expression exactly, as Oracle
                    // requires for a non-aggregated column.
                    strSql1 = "select decode(a.conta_banco, null, 'Não está em banco', f.nome||' ('||a.conta_banco||')') conta_banco, sum(a.saldo) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by decode(a.conta_banco, null, 'Não está em banco', f.nome||' ('||a.conta_banco||')') " +
                        " order by 1 ";
                }
                else
                {
                    // The converted variant of the bank-account grid.
                    strSql = "select '' vazio, 'Conta: '||decode(a.conta_banco, null, 'Não está em banco', f.nome||' ('||a.conta_banco||')') conta_banco, a.titulo, " +
                        " trunc(a.vencto) vencto, trunc(a.emissao) emissao, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente,  " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        c.nome nome_repres, d.sigla||'->R$' moeda, trunc(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else " +
                        " a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)  end as valor_corrigido, " +
                        " a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " order by a.emissao, b.nome ";
                    // Converted totals per account label.
                    strSql1 = "select decode(a.conta_banco, null, 'Não está em banco', f.nome||' ('||a.conta_banco||')') conta_banco, sum(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by decode(a.conta_banco, null, 'Não está em banco', f.nome||' ('||a.conta_banco||')') " +
                        " order by 1 ";
                }
            }
            else if (GuiaCliente.IsSelected)
            {
                // Customer tab.
                dsCliente.Clear();
                // The customer detail table is reset before Fill, and is replaced afterwards by
                // the table named "cliente".
                dtCliente.Clear();
                // The customer chart table is reset before Fill, and is replaced afterwards by
                // "ClienteGrafico".
                dtClienteGrafico.Clear();
                // The grid label is the chosen name, then the client code in parentheses, then
                // "Fone: " with the area code and number joined by a dash. Oracle's concatenation
                // skips nulls, so a client with no phone shows "Fone: -".
                if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
                {
                    // The grid key includes the client code and phone number, but the chart groups
                    // only by name. Customers with the same name are therefore separate in the
                    // grid and merged in the chart.
                    strSql = "select '' vazio, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia)||' ('||a.cliente||') '||'Fone: '||b.ddd_fone||'-'||b.fone nome_cliente, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        c.nome nome_repres, d.sigla moeda, a.saldo valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else a.saldo  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso, F_SIST_ESTADO_CORRENTISTA(a.empresa, a.cliente) estado  " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " order by b.nome, a.vencto ";
                    // Chart total per displayed customer name.
                    strSql1 = "select decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, sum(a.saldo) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) " +
                        " order by 1 ";
                }
                else
                {
                    // The converted variant of the customer grid.
                    strSql = "select '' vazio, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia)||' ('||a.cliente||') '||'Fone: '||b.ddd_fone||'-'||b.fone nome_cliente, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, c.nome nome_repres, d.sigla||'->R$' moeda, trunc(a.saldo* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else " +
                        " a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso, F_SIST_ESTADO_CORRENTISTA(a.empresa, a.cliente) estado " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " order by b.nome, a.vencto ";
                    // Converted totals per customer name.
                    strSql1 = "select decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, sum(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) " +
                        " order by 1 ";
                }
            }
            else if (GuiaRepresentante.IsSelected)
            {
                // Sales-representative tab; this one also exposes the commission columns.
                dsRepresentante.Clear();
                // The representative detail table is reset before Fill, and is replaced afterwards
                // by the table named "representante".
                dtRepresentante.Clear();
                // The representative chart table is reset before Fill, and is replaced afterwards
                // by "RepresGrafico".
                dtRepresentanteGrafico.Clear();
                // The grid label reads c.ddd_fone and c.fone from the representative view. Because
                // null parts vanish in Oracle's concatenation, a representative with no phone
                // shows " Fone: -" after the code.
                if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
                {
                    // The grid key adds the representative code and phone number, while the chart
                    // groups by c.nome alone.
                    strSql = "select '' vazio, c.nome||' ('||a.repres||')'||' Fone: '||c.ddd_fone||'-'||c.fone nome_repres, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, " +
                        " decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        d.sigla moeda, a.saldo valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else a.saldo  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.comissao, a.comissao_2, a.valor_comissao, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso, F_SIST_ESTADO_CORRENTISTA(a.empresa, a.cliente) estado " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " order by c.nome, a.vencto ";
                    // Chart total per representative name.
                    strSql1 = "select c.nome nome_repres, sum(a.saldo) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by c.nome " +
                        " order by 1 ";
                }
                else
                {
                    // The converted variant. Commission columns are returned as stored, without
                    // conversion.
                    strSql = "select '' vazio, c.nome||' ('||a.repres||')'||' Fone: '||c.ddd_fone||'-'||c.fone nome_repres, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, " +
                        " decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        d.sigla||'->R$' moeda, trunc(a.saldo* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else " +
                        " a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.comissao, a.comissao_2, a.valor_comissao, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso, F_SIST_ESTADO_CORRENTISTA(a.empresa, a.cliente) estado " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " order by c.nome, a.vencto ";
                    // Converted totals per representative name.
                    strSql1 = "select c.nome nome_repres, sum(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " + Filtro +
                        " group by c.nome " +
                        " order by 1 ";
                }
            }
            else if (GuiaCidade.IsSelected)
            {
                // City tab: the city is an outer join, so a client without a city still appears,
                // under a label with an empty description.
                dsCidade.Clear();
                // The city detail table is reset before Fill, and is replaced afterwards by the
                // table named "cidade".
                dtCidade.Clear();
                // The city chart table is reset before Fill, and is replaced afterwards by
                // "CidadeGrafico".
                dtCidadeGrafico.Clear();
                // When the client's city code has no row in sist_cidade, g.descricao is null and
                // the label is only the code in parentheses. Those titles still appear, grouped
                // under that label in both the grid and the chart.
                if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
                {
                    // Ordered by city description, then by due date.
                    strSql = "select '' vazio, g.descricao||' ('||b.cidade||')' desc_cidade, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        d.sigla moeda, a.saldo valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else a.saldo  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " + Filtro +
                        " order by g.descricao, a.vencto ";
                    // Chart total per city label.
                    strSql1 = "select g.descricao||' ('||b.cidade||')' desc_cidade, sum(a.saldo) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " + Filtro +
                        " group by g.descricao||' ('||b.cidade||')' " +
                        " order by 1 ";
                }
                else
                {
                    // The converted variant of the city grid.
                    strSql = "select '' vazio, g.descricao||' ('||b.cidade||')' desc_cidade, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        d.sigla||'->R$' moeda, trunc(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else " +
                        " a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " + Filtro +
                        " order by g.descricao, a.vencto ";
                    // Converted totals per city label.
                    strSql1 = "select g.descricao||' ('||b.cidade||')' desc_cidade, sum(a.saldo* F_SIST_MOEDA_VALOR( a.moeda, sysdate)) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " + Filtro +
                        " group by g.descricao||' ('||b.cidade||')' " +
                        " order by 1 ";
                }
            }
            else if (GuiaCobranca.IsSelected)
            {
                // Collection-type tab. desc_cobranca is the grouping column here, so it is not
                // repeated in the detail list.
                dsCobranca.Clear();
                // The collection-type detail table is reset before Fill, and is replaced
                // afterwards by the table named "cobranca".
                dtCobranca.Clear();
                // The collection-type chart table is reset before Fill, and is replaced afterwards
                // by "CobrancaGrafico".
                dtCobrancaGrafico.Clear();
                // The city table is joined on these queries but none of its columns is selected.
                // It is an outer join on b.cidade, so it does not drop titles whose client has no
                // city.
                if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
                {
                    // Ordered by collection name, then by due date.
                    strSql = "select '' vazio, e.nome||' ('||a.cobranca||')' desc_cobranca, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        d.sigla moeda, a.saldo valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else a.saldo  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " + Filtro +
                        " order by e.nome, a.vencto ";
                    // Chart total per collection label.
                    strSql1 = "select e.nome||' ('||a.cobranca||')' desc_cobranca, sum(a.saldo) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " + Filtro +
                        " group by e.nome||' ('||a.cobranca||')' " +
                        " order by 1 ";
                }
                else
                {
                    // The converted variant of the collection grid.
                    strSql = "select '' vazio, e.nome||' ('||a.cobranca||')' desc_cobranca, a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        d.sigla||'->R$' moeda, trunc(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((a.saldo + (a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else " +
                        " a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(((a.saldo * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso " +
                        "from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " + Filtro +
                        " order by e.nome, a.vencto ";
                    // Converted totals per collection label.
                    strSql1 = "select e.nome||' ('||a.cobranca||')' desc_cobranca, sum(a.saldo * F_SIST_MOEDA_VALOR( a.moeda, sysdate)) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " + Filtro +
                        " group by e.nome||' ('||a.cobranca||')' " +
                        " order by 1 ";
                }
            }

            else if (GuiaContaReceita.IsSelected)
            {
                // Revenue-account tab. This is the only tab whose Filtro can include the
                // w.conta_custo condition.
                dsContaCusto.Clear();
                // The revenue-account detail table is reset before Fill, and is replaced
                // afterwards by the table named "conta_custo".
                dtContaCusto.Clear();
                // The revenue-account chart table is reset before Fill, and is replaced afterwards
                // by "conta_custoGrafico".
                dtContaCustoGrafico.Clear();
                // When Filtro holds w.conta_custo = value, that test sits outside the (+) join.
                // Titles with no split row have a null w.conta_custo and are therefore excluded,
                // so choosing an account shows only titles split into it.
                if (Convert.ToString(cbMoeda.SelectedValue) != "-1")
                {
                    // A title split across several accounts in crec_titulo_conta_custo appears
                    // once per account. valor_aberto, valor_corrigido and valor_juros are scaled by
                    // w.percentual. Example:
                    // a balance of 1000 split 60/40 shows 600 and 400 as open, and 600 and 400 as
                    // the basis for interest. Titles with no split get the "no cost
                    // account" label and their full balance.
                    strSql = "select '' vazio, decode(Z.titulo,null,'Sem conta de custo',z.titulo) ||' ('||W.conta_custo||')' desc_conta_custo, " +
                        " a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        d.sigla moeda, decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100)) valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100)) + (decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100)) * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100))  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100)) * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g, crec_titulo_conta_custo w, " +
                        " cust_plano_contas z " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " +
                        " and a.empresa = w.empresa(+) " +
                        " and a.filial = w.filial(+) " +
                        " and a.titulo = w.titulo(+) " +
                        " and w.empresa = z.empresa(+) " +
                        " and w.conta_custo = z.codigo(+) " +
                        Filtro +
                        " order by 2, a.vencto ";
                    // The chart sums the percentage share per account row, as the grid does,
                    // so a split title adds only its share to each account it is in.
                    strSql1 = "select decode(Z.titulo,null,'Sem conta de custo',z.titulo) ||' ('||W.conta_custo||')' desc_conta_custo, " +
                        " sum(decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100))) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g, crec_titulo_conta_custo w, " +
                        " cust_plano_contas z " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " +
                        " and a.empresa = w.empresa(+) " +
                        " and a.filial = w.filial(+) " +
                        " and a.titulo = w.titulo(+) " +
                        " and w.empresa = z.empresa(+) " +
                        " and w.conta_custo = z.codigo(+) " +
                        Filtro +
                        " group by decode(Z.titulo,null,'Sem conta de custo',z.titulo) ||' ('||W.conta_custo||')' " +
                        " order by 1 ";
                }
                else
                {
                    // Here the percentage share is converted as well, and corrected value and
                    // interest are based on the same share.
                    strSql = "select '' vazio, decode(Z.titulo,null,'Sem conta de custo',z.titulo) ||' ('||W.conta_custo||')' desc_conta_custo, " +
                        " a.titulo, trunc(a.vencto) vencto, trunc(a.emissao) emissao, decode(" + nomecliente + ", 1, b.nome, b.nome_fantasia) nome_cliente, " +
                        "         f_sist_mascara_cpf_cnpj(b.cpf_cnpj) cpf_cnpj, " +
                        "        d.sigla||'->R$' moeda, decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100)) * F_SIST_MOEDA_VALOR( a.moeda, sysdate) valor_aberto, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc((decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100)) + (decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100)) * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else " +
                        " decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100)) * F_SIST_MOEDA_VALOR( a.moeda, sysdate)  end as valor_corrigido, " +
                        " decode(a.conta_banco, null, null, f.nome||' ('||a.conta_banco||')') conta_banco, a.nosso_numero, " +
                        " a.nota_fiscal, a.serie, a.pedido, e.nome||' ('||a.cobranca||')' desc_cobranca, a.filial, " +
                        "  case" +
                        "    when trunc(sysdate) > trunc(a.vencto) then 'V'" +
                        "    else 'N'" +
                        "  end as vencido, a.saldo valor_aberto_moeda, " +
                        " case when trunc(sysdate) > trunc(vencto) then trunc(((decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100)) * (" + Ajustes + ") * (trunc(sysdate) - trunc(a.vencto))))* F_SIST_MOEDA_VALOR( a.moeda, sysdate),2) else 0 end as valor_juros,  " +
                        " case when a.saldo > 0 then (trunc(sysdate) - trunc(a.vencto)) else 0 end as atraso " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g, crec_titulo_conta_custo w, " +
                        " cust_plano_contas z " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " +
                        " and a.empresa = w.empresa(+) " +
                        " and a.filial = w.filial(+) " +
                        " and a.titulo = w.titulo(+) " +
                        " and w.empresa = z.empresa(+) " +
                        " and w.conta_custo = z.codigo(+) " +
                        Filtro +
                        " order by 2, a.vencto ";
                    // Converted chart totals, again using the percentage share per account row.
                    strSql1 = "select decode(Z.titulo,null,'Sem conta de custo',z.titulo) ||' ('||W.conta_custo||')' desc_conta_custo, " +
                        " sum(decode(w.percentual,null, a.saldo, a.saldo * (w.percentual / 100)) * F_SIST_MOEDA_VALOR( a.moeda, sysdate)) valor_aberto " +
                        " from crec_titulo a, v_coml_cliente b, v_coml_repres c, sist_moeda d, crec_cobranca e, cont_conta_banco f, sist_cidade g, crec_titulo_conta_custo w, " +
                        " cust_plano_contas z " +
                        " where a.empresa = " + _empresa + " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11,22) " +
                        " and a.data_cancto is null " +
                        " and a.cliente = b.codigo " +
                        " and a.repres = c.codigo " +
                        " and a.moeda = d.codigo " +
                        " and a.cobranca = e.codigo(+) " +
                        " and a.empresa = f.empresa(+) " +
                        " and a.filial_conta = f.filial(+) " +
                        " and a.conta_banco = f.codigo(+) " +
                        " and b.cidade = g.codigo(+) " +
                        " and a.empresa = w.empresa(+) " +
                        " and a.filial = w.filial(+) " +
                        " and a.titulo = w.titulo(+) " +
                        " and w.empresa = z.empresa(+) " +
                        " and w.conta_custo = z.codigo(+) " +
                        Filtro +
                        " group by decode(Z.titulo,null,'Sem conta de custo',z.titulo) ||' ('||W.conta_custo||')' " +
                        " order by 1 ";
                }
            }

            // One variable holds each command in turn. Each adapter keeps its own command through
            // SelectCommand, so reusing the variable does not disturb the first adapter.
            OracleCommand cmd;

            // The connection is opened and closed only around building the commands. Fill opens a
            // closed connection itself and closes it again afterwards.
            DB.Open();
            // Setting the variable to null only drops this local reference. Nothing happens to any
            // earlier command.
            cmd = null;
            // The grid command carries the tab's detail SQL and is bound to the shared connection
            // DB.
            cmd = new OracleCommand(strSql, DB);
            // The command is run as plain SQL text, not as a stored procedure name.
            cmd.CommandType = CommandType.Text;
            // Both commands need the same bind values, because both SQL texts carry the same
            // Filtro.
            AdicionaParametrosFiltro(cmd);
            // adapter is a form field, not a local, so each call replaces the previous adapter.
            // The Fill calls further down use this new instance.
            adapter = new OracleDataAdapter();
            // From here on the adapter runs this exact command, with the bind values already
            // attached.
            adapter.SelectCommand = cmd;
            // DB is closed again before any Fill, so each Fill finds it closed and manages the
            // open and close itself.
            DB.Close();

            // The connection is reopened only while the chart command is built, the same way as
            // for the grid command.
            DB.Open();
            cmd = null;
            // The chart command runs strSql1 on the same connection object as the grid command.
            cmd = new OracleCommand(strSql1, DB);
            cmd.CommandType = CommandType.Text;
            // The chart SQL contains the same Filtro and therefore the same placeholders, so it
            // gets its own identical set of bind values.
            AdicionaParametrosFiltro(cmd);
            // adapterGrafico is also a form field and is replaced on each call. It feeds only the
            // chart table of the selected tab.
            adapterGrafico = new OracleDataAdapter();
            adapterGrafico.SelectCommand = cmd;
            // DB is closed once more, leaving it closed for both Fill calls below.
            DB.Close();


            // Tables are looked up by name after Fill, and the dt fields are replaced with them.
            // The names used here must be the ones Fill received.
            if (GuiaVencto.IsSelected)
            {
                // Fill creates the "vencto" table on the first run and adds rows to it on later
                // runs. The earlier dsVencto.Clear emptied it, so rows do not pile up.
                adapter.Fill(dsVencto, "vencto");
                // The field now points at the DataSet's own table, which is why later Clear calls
                // on dsVencto and on this field reach the same rows.
                dtVencto = dsVencto.Tables["vencto"];
                // The view's Sort strings refer to column aliases from the SQL. Renaming an alias
                // there breaks the matching Sort assignment.
                dtVencto.DefaultView.Sort = "vencto, nome_cliente";

                // The chart table goes into the same DataSet under its own name, so dsVencto ends
                // up holding both of the tab's tables.
                adapterGrafico.Fill(dsVencto, "venctoGrafico");
                dtVenctoGrafico = dsVencto.Tables["venctoGrafico"];
                // This is the same order as the chart SQL's "order by 1", so the view and the
                // fetched rows agree.
                dtVenctoGrafico.DefaultView.Sort = "vencto";

            }
            else if (GuiaEmissao.IsSelected)
            {
                // Fill creates or refills the "emissao" table in dsEmissao, which the Clear above
                // left empty.
                adapter.Fill(dsEmissao, "emissao");
                // The field is repointed to the DataSet's table, so it is what the caller receives
                // for this tab.
                dtEmissao = dsEmissao.Tables["emissao"];
                // Here emissao is the truncated issue date column. Ties sort by the displayed
                // customer name, which may be the trade name rather than b.nome used in the SQL.
                dtEmissao.DefaultView.Sort = "emissao, nome_cliente";

                // The issue-date chart rows go into the same DataSet under their own table name.
                adapterGrafico.Fill(dsEmissao, "emissaoGrafico");
                dtEmissaoGrafico = dsEmissao.Tables["emissaoGrafico"];
                // The sort is on the issue-day column returned by the chart query.
                dtEmissaoGrafico.DefaultView.Sort = "emissao";
            }
            else if (GuiaCurvaABC.IsSelected)
            {
                // No Sort is set, so the grid keeps the SQL order, largest original value first.
                adapter.Fill(dsCurvaABC, "curvaabc");
                // The field now points at the DataSet's ranking table, in the SQL order of largest
                // summed original value first.
                dtCurvaABC = dsCurvaABC.Tables["curvaabc"];

                // The ranking chart is filled with one row per customer label, summed across all
                // currencies that pass the filter.
                adapterGrafico.Fill(dsCurvaABC, "curvaabcGrafico");
                // The field is repointed to the chart table just filled under "curvaabcGrafico".
                dtCurvaABCGrafico = dsCurvaABC.Tables["curvaabcGrafico"];
                // This sorts on the alias "emissao", which the ranking chart query gives to the
                // customer label.
                dtCurvaABCGrafico.DefaultView.Sort = "emissao";
            }
            else if (GuiaContaBanco.IsSelected)
            {
                // Fill creates or refills the "conta_banco" table. Its rows carry the "Conta: "
                // prefix on the account label.
                adapter.Fill(dsContaBanco, "conta_banco");
                // The field is repointed to the DataSet's table, which is what the caller receives
                // for this tab.
                dtContaBanco = dsContaBanco.Tables["conta_banco"];
                // All grid labels start with "Conta: ", so sorting on the prefixed label gives the
                // same account order as the unprefixed chart labels.
                dtContaBanco.DefaultView.Sort = "conta_banco, vencto, nome_cliente";

                // The bank-account chart rows go into the same DataSet under "ContaBancoGrafico".
                adapterGrafico.Fill(dsContaBanco, "ContaBancoGrafico");
                dtContaBancoGrafico = dsContaBanco.Tables["ContaBancoGrafico"];
                // The sort is on the unprefixed account label, which matches the chart SQL's order
                // by 1.
                dtContaBancoGrafico.DefaultView.Sort = "conta_banco";
            }
            else if (GuiaCliente.IsSelected)
            {
                // Fill creates or refills the "cliente" table, which the Clear above left empty.
                adapter.Fill(dsCliente, "cliente");
                // The field is repointed to the DataSet's table, which is what the caller receives
                // for this tab.
                dtCliente = dsCliente.Tables["cliente"];
                // nome_cliente here is the full label including the code and phone. Two customers
                // with the same name therefore sort as separate blocks ordered by that suffix.
                dtCliente.DefaultView.Sort = "nome_cliente, vencto";

                // The customer chart rows go into the same DataSet under "ClienteGrafico", one row
                // per displayed name.
                adapterGrafico.Fill(dsCliente, "ClienteGrafico");
                dtClienteGrafico = dsCliente.Tables["ClienteGrafico"];
                // The sort uses the plain name returned by the chart query, without the code or
                // phone suffix.
                dtClienteGrafico.DefaultView.Sort = "nome_cliente";
            }
            else if (GuiaRepresentante.IsSelected)
            {
                // Fill creates or refills the "representante" table, including the commission
                // columns.
                adapter.Fill(dsRepresentante, "representante");
                // The field is repointed to the DataSet's table, which is what the caller receives
                // for this tab.
                dtRepresentante = dsRepresentante.Tables["representante"];
                // nome_repres in the grid is the label with the code and phone suffix, so it
                // groups per representative code even when names repeat.
                dtRepresentante.DefaultView.Sort = "nome_repres, vencto";

                // The representative chart rows go into the same DataSet under "RepresGrafico",
                // one row per c.nome.
                adapterGrafico.Fill(dsRepresentante, "RepresGrafico");
                dtRepresentanteGrafico = dsRepresentante.Tables["RepresGrafico"];
                // The sort is on the bare representative name that the chart query returns.
                dtRepresentanteGrafico.DefaultView.Sort = "nome_repres";
            }
            else if (GuiaCidade.IsSelected)
            {
                // Fill creates or refills the "cidade" table, which the Clear above left empty.
                adapter.Fill(dsCidade, "cidade");
                // The field is repointed to the DataSet's table, which is what the caller receives
                // for this tab.
                dtCidade = dsCidade.Tables["cidade"];
                // The view sorts on the full city label including the code, which can order
                // differently from the SQL's sort on g.descricao alone.
                dtCidade.DefaultView.Sort = "desc_cidade, vencto";

                // The city chart rows go into the same DataSet under "CidadeGrafico".
                adapterGrafico.Fill(dsCidade, "CidadeGrafico");
                dtCidadeGrafico = dsCidade.Tables["CidadeGrafico"];
                // The sort is on the same label that the chart query groups by.
                dtCidadeGrafico.DefaultView.Sort = "desc_cidade";
            }
            else if (GuiaCobranca.IsSelected)
            {
                // Fill creates or refills the "cobranca" table, which the Clear above left empty.
                adapter.Fill(dsCobranca, "cobranca");
                // The field is repointed to the DataSet's table, which is what the caller receives
                // for this tab.
                dtCobranca = dsCobranca.Tables["cobranca"];
                // desc_cobranca is the collection name with the code in parentheses. A title whose
                // collection code has no row shows only the code part.
                dtCobranca.DefaultView.Sort = "desc_cobranca, vencto";

                // The collection-type chart rows go into the same DataSet under "CobrancaGrafico".
                adapterGrafico.Fill(dsCobranca, "CobrancaGrafico");
                dtCobrancaGrafico = dsCobranca.Tables["CobrancaGrafico"];
                // The sort is on the same collection label that the chart query groups by.
                dtCobrancaGrafico.DefaultView.Sort = "desc_cobranca";
            }
            else if (GuiaContaReceita.IsSelected)
            {
                // Fill creates or refills the "conta_custo" table. A split title contributes one
                // row per account here.
                adapter.Fill(dsContaCusto, "conta_custo");
                // The field is repointed to the DataSet's table. This table is also what the final
                // else of the return chain hands back.
                dtContaCusto = dsContaCusto.Tables["conta_custo"];
                // desc_conta_custo is the second column of the grid SQL, so this sort matches that
                // query's "order by 2, a.vencto".
                dtContaCusto.DefaultView.Sort = "desc_conta_custo, vencto";

                // The revenue-account chart rows go into the same DataSet under
                // "conta_custoGrafico".
                adapterGrafico.Fill(dsContaCusto, "conta_custoGrafico");
                dtContaCustoGrafico = dsContaCusto.Tables["conta_custoGrafico"];
                // The sort is on the account label that the chart query groups by. Titles with no
                // split row appear under the "Sem conta de custo" label.
                dtContaCustoGrafico.DefaultView.Sort = "desc_conta_custo";
            }

            // When no tab matches, the revenue-account table is returned as the default.
            if (GuiaVencto.IsSelected)
                return dtVencto;
            else if (GuiaEmissao.IsSelected)
                return dtEmissao;
            else if (GuiaCurvaABC.IsSelected)
                return dtCurvaABC;
            else if (GuiaContaBanco.IsSelected)
                return dtContaBanco;
            else if (GuiaCliente.IsSelected)
                return dtCliente;
            else if (GuiaRepresentante.IsSelected)
                return dtRepresentante;
            else if (GuiaCidade.IsSelected)
                return dtCidade;
            else if (GuiaCobranca.IsSelected)
                return dtCobranca;
            else
                return dtContaCusto;

        }

        /// <summary>
        /// Binds the placeholders that GetDataSource put into Filtro. The conditions here mirror
        /// the ones there.
        /// </summary>
        private void AdicionaParametrosFiltro(OracleCommand cmd)
        {
            // The dates are bound as text, so Oracle converts them using the session's date
            // format. A different format in these boxes would fail the conversion or select a
            // different period.
            cmd.Parameters.AddWithValue("data_inicial", data_inicial.Text);
            // Both date values are always added, because the date range is always part of Filtro.
            // Each name matches a placeholder in the SQL, written here without the colon.
            cmd.Parameters.AddWithValue("data_final", data_final.Text);
            // This is the same Length test used when the :nota_fiscal placeholder was added. A
            // blank box adds neither the condition nor the value.
            if (TxtNotaFiscal.Text.Length > 0)
                cmd.Parameters.AddWithValue("nota_fiscal", TxtNotaFiscal.Text);
            // The series is added only when the box has text, mirroring the test that wrote the
            // :serie placeholder.
            if (TxtSerie.Text.Length > 0)
                cmd.Parameters.AddWithValue("serie", TxtSerie.Text);
        }
	}
}
