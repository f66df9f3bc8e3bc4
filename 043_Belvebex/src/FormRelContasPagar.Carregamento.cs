/*
 * Prepares the accounts-payable report form when it loads. It takes the session, company and
 * branch from the connection settings, sets the date range and puts the company name into the
 * window title. Each filter combo is filled from a query that adds a -1 "all" row to the real
 * rows, and that row is then selected. The company and branch codes must be set first, because
 * they are pasted into most of the SQL strings that follow.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using System.Data.OracleClient;
using ClasseBelvebex;
using Telerik.WinControls.UI;
using Telerik.WinControls.Data;
using Telerik.WinControls;
using C1.Win.C1FlexGrid;
using Telerik.WinControls.Layouts;
using C1.Win.C1Schedule;
using Telerik.WinControls.Primitives;
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;

namespace Belvebex
{
    public partial class FormRelContasPagar : Form
    {
        private void FormRelContasPagar_Load(object sender, EventArgs e)
        {
            Classe.Sessao = BelvebexConecta.Default.Sessao;

            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;

            // The range starts on 1 January of the current year, written day/month/year.
            data_inicial.Text = "01/01/" + DateTime.Now.Year;

            // Gives the last day of the current month. For example, on 15 March it goes back 14
            // days to 1 March, forward a month to 1 April, then back a day to 31 March.
            data_final.Text = DateTime.Now.AddDays(-(DateTime.Now.Day - 1)).AddMonths(1).AddDays(-1).ToShortDateString();

            string strSql;

            // Returns text shaped like "fantasia(empresa/filial)" for the current company and
            // branch.
            string nomeFilialEmpresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);

            tituloPrograma = Belvebex.Default.DescricaoPrograma;

            this.Text = tituloPrograma + " - " + nomeFilialEmpresa;
 

            // Lists only the branches of the current company that are linked to the logged-in
            // user. The value column is the branch code, despite its alias. The -1 row stands for
            // all branches, and "order by 2" sorts it by name among the real rows.
            strSql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa" +
                      " from sist_empresa_usuario a," +
                      " sist_empresa b" +
                      " where(a.empresa = b.empresa)" +
                      " and a.filial = b.filial" +
                      " and a.usuario = " + BelvebexConecta.Default.CodigoUsuario +
                      " and b.empresa = " + _empresa +
                      " union all" +
                      " select -1 codigo_empresa, 'Todas as filiais' nome_empresa" +
                      " from dual" +
                      "  order by 2";

            Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", strSql);
            // The M suffix makes -1 a decimal, so it can match the decimal values that the Oracle
            // numeric column puts into the combo.
            cbFilial.SelectedValue = -1M;

             // Unlike the branch query, this one filters by company only, not by branch.
             strSql = "select codigo, descricao||' ('||codigo||')' nome " +
                     " from coml_condicoes_pagto " +
                     " where empresa = " + _empresa +
                     " union all " +
                     " select -1 codigo, 'Todas as formas de pagamento' nome from dual " +
                     " order by 2";
            Belvebex.Default.PreencherCbo(cbCondPagto, "codigo", "nome", strSql);
            cbCondPagto.SelectedValue = -1M;

             strSql = "select a.codigo, " +
                     " f_sist_retorna_cidade(codigo) nome" +
                     " from sist_cidade a " +
                     " union all " +
                     " select -1 codigo, 'Todas as cidades' nome from dual " +
                     " order by 2";
            Belvebex.Default.PreencherCbo(cbCidade, "codigo", "nome", strSql);
            cbCidade.SelectedValue = -1M;

            strSql = "select b.codigo, " +
                " b.sigla||' '||b.descricao nome" +
                " from sist_moeda b " +
                " union all " +
                " select -1 codigo, 'Todas as moedas' nome from dual " +
                " order by 2";
            Belvebex.Default.PreencherCbo(cbMoeda, "codigo", "nome", strSql);
            cbMoeda.SelectedValue = -1M;

            // Shows nome_fantasia when it is not null and otherwise nome, and keeps only suppliers
            // whose baixa is null. The results go into cbCliente.
            strSql = " select codigo, decode(nome_fantasia,null,nome,nome_fantasia)||' ('||codigo||')' nome " +
                      " from v_cpag_fornecedor " +
                        " where baixa is null " +
                      " union all " +
                      " select -1 codigo, 'Todos os fornecedores' nome from dual " +
                      " order by 2";
            Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", strSql);
            cbCliente.SelectedValue = -1M;

            strSql = "select codigo, descricao " +
                     " from sist_grupo_empresa " +
                     " where empresa = " + _empresa + 
                     " and filial = " + _filial +
                     " union all " +
                     " select -1, 'Todos' descricao from dual " +
                     " order by 2 ";
            Belvebex.Default.PreencherCbo(cbGrupoEmpresas, "codigo", "descricao", strSql);
            cbGrupoEmpresas.SelectedValue = -1M;

            strSql = "select codigo, nome from crec_cobranca " +
                     " union all select -1 codigo, 'Todas as cobranças' nome from dual " +
                     " order by 2";
            Belvebex.Default.PreencherCbo(cbCobranca, "codigo", "nome", strSql);
            cbCobranca.SelectedValue = -1M;

            // Only bank accounts with no data_inativo for this company and branch are listed.
            strSql = "select codigo, nome from cont_conta_banco " +
                     " where data_inativo is null " +
                     " and empresa = " + _empresa +
                     " and filial = " + _filial +
                     " union all " +
                     " select -1 codigo, 'Todas as contas' nome from dual " +
                     " order by 2";
            Belvebex.Default.PreencherCbo(cbContaBanco, "codigo", "nome", strSql);
            cbContaBanco.SelectedValue = -1M;

            // Each entry appears as "codigo - titulo" and is sorted by that text.
            strSql = "select codigo, codigo||' - '||titulo titulo from cust_plano_contas " +
                     " where empresa = " +_empresa +
                     " union all  select -1 codigo, 'Todas as contas' titulo from dual " +
                     " order by 2";
            Belvebex.Default.PreencherCbo(cbContaReceita, "codigo", "titulo", strSql);
            cbContaReceita.SelectedValue = -1M;

            // Reads system parameter 362 for this company and branch through a database function
            // and shows the returned text unchanged.
            TxtJuros.Text = Classe.DBRetornaValor("select f_sist_valor_parametrodef("+_empresa+", "+_filial+", 362, 'N') from dual");

        }

    }

}
