/*
 * Runs a tabbed report form over purchase records, one grid and one SQL data source per tab. On
 * load it reads the session, user, company and branch from the command line, builds one Oracle
 * connection shared by every data source, sets the period to the current month and fills the
 * lookup combos. Consultar turns the combo selections into SQL condition fragments, splices them
 * into the current tab's query ahead of its ordering or grouping clause, fills the source and puts
 * the query text back. The expand and collapse buttons act on the current tab's grid, and all
 * three switches use the same tab index order, 0 to 13.
 */
namespace FormRelatAvisoArvore
{
    using DevExpress.DataAccess.ConnectionParameters;
    using DevExpress.DataAccess.Sql;
    using DevExpress.XtraGrid.Views.Grid;
    using DevExpress.XtraReports.Parameters;
    using System;
    using System.Windows.Forms;

    public partial class FmRelatorio : Form
    {
        /// <summary>
        /// Builds two condition strings from the filter controls, then passes them to FitroSQL for
        /// the data source of the selected tab. It relies on FmRelatorio_Load having set _empresa,
        /// _filial and the connection parameters on every data source.
        /// </summary>
        private void BtConsultar_Click(object sender, EventArgs e)
        {
            // sFiltro holds the main conditions and sFiltro2 the product conditions. Each fragment
            // starts with " and", so the target query must already have a WHERE clause at the
            // point where the fragments are inserted.
            string sFiltro = "";
            string sFiltro2 = "";
            // A value of -1 in a lookup combo means no filter. Numeric codes are concatenated into
            // the SQL as they are, with no quotes.
            if (Convert.ToInt32(this.CbFornecedor.EditValue) != -1)
            {
                sFiltro = sFiltro + " and avi.fornecedor = " + this.CbFornecedor.EditValue;
            }
            if (Convert.ToInt32(this.CbCidades.EditValue) != -1)
            {
                sFiltro = sFiltro + " and forn.cidade = " + this.CbCidades.EditValue;
            }
            if (Convert.ToInt32(this.CbSituacao.EditValue) != -1)
            {
                sFiltro = sFiltro + " and avi.situacao = " + this.CbSituacao.EditValue;
            }
            // The family condition is added to both strings, so on tabs that also append sFiltro2
            // it appears twice, which gives the same rows.
            if (Convert.ToInt32(this.CbFamilia.EditValue) != -1)
            {
                sFiltro2 = sFiltro2 + " and prod.familia_produto = " + this.CbFamilia.EditValue;
                sFiltro = sFiltro + " and prod.familia_produto = " + this.CbFamilia.EditValue;
            }
            // Product codes are compared as text. The value is quoted and any single quote is
            // doubled, so a code such as A'B becomes 'A''B'.
            if (Convert.ToString(this.CbProdutos.EditValue) != "-1")
            {
                sFiltro = sFiltro + " and itens.produto = '" + Convert.ToString(this.CbProdutos.EditValue).Replace("'", "''") + "'";
            }
            // Convert.ToString returns an empty string for a null EditValue, so an empty or
            // cleared order number adds no condition.
            if (Convert.ToString(this.TxtOC.EditValue) != "")
            {
                sFiltro = sFiltro + " and z.ordem_compra = '" + Convert.ToString(this.TxtOC.EditValue).Replace("'", "''") + "'";
            }
            // The brand condition goes only into sFiltro2, so it takes effect only on tabs called
            // with the last flag true (tabs 1, 2, 3, 4, 5 and 11).
            if (Convert.ToInt32(this.CbMarcaProdutos.EditValue) != -1)
            {
                sFiltro2 = sFiltro2 + " and prod.marca = " + this.CbMarcaProdutos.EditValue;
            }
            if (Convert.ToInt32(this.CbFiliais.EditValue) != -1)
            {
                sFiltro = sFiltro + " and avi.filial = " + this.CbFiliais.EditValue;
            }
            // These two subqueries limit companies and branches to the members of the chosen
            // company group, as seen from the current company and branch. They are checked
            // separately, so a row passes if its company and its branch each appear somewhere in
            // the group.
            if (Convert.ToInt32(this.CbGrupoEmpresas.EditValue) != -1)
            {
                sFiltro = sFiltro + " and avi.empresa in ( select grupo.empresa " +
                          " from sist_grupo_empresa_item grupo " +
                          " where grupo.grupo_empresa = " + this.CbGrupoEmpresas.EditValue +
                          " and grupo.empresa1 =  " + this._empresa + " and grupo.filial1 =  " + this._filial +
                          " )";
                sFiltro = sFiltro + " and avi.filial in ( select grupo.filial " +
                          " from sist_grupo_empresa_item grupo " +
                          " where grupo.grupo_empresa = " + this.CbGrupoEmpresas.EditValue +
                          " and grupo.empresa1 =  " + this._empresa + " and grupo.filial1 =   " + this._filial +
                          " )";
            }
            if (Convert.ToInt32(this.CbSegmentos.EditValue) != -1)
            {
                sFiltro = sFiltro + " and forn.tipo = " + this.CbSegmentos.EditValue;
            }
            // The document-type test passes every type when the value is -1. With iTipoNota = -1
            // the SQL reads "(tipo.codigo = -1) or (-1 = -1)", which is always true. With
            // iTipoNota = 5 it reads "(tipo.codigo = 5) or (5 = -1)", so only type 5 passes.
            string sFiltroBase = sFiltro;
            int iTipoNota = Convert.ToInt32(this.CbTipoNotas.EditValue);
            sFiltro = sFiltroBase + " and ((tipo.codigo = " + iTipoNota + ") or ( " +
                      iTipoNota + " = -1)) ";
            // Index 0 of CbConsiderar restricts the rows to types flagged 'C'. Any other index
            // adds nothing.
            if (this.CbConsiderar.SelectedIndex == 0)
            {
                sFiltro += " and tipo.considerar = 'C' ";
            }
            // Index 0 keeps raw-material products ('S'), index 1 keeps the others ('N'), and any
            // other index adds no condition.
            if (this.CbMateriaPrima.SelectedIndex == 0)
            {
                sFiltro2 += " and prod.materia_prima = 'S' ";
                sFiltro += " and prod.materia_prima = 'S' ";
            }
            else if (this.CbMateriaPrima.SelectedIndex == 1)
            {
                sFiltro2 += " and prod.materia_prima = 'N' ";
                sFiltro += " and prod.materia_prima = 'N' ";
            }
            // Each case names the data source, its query, the keyword before which the filters are
            // inserted, and whether sFiltro2 is appended. A tab index outside 0 to 13 runs no
            // query.
            switch (this.TbRelatorio.SelectedTabPageIndex)
            {
                // Tabs 0 and 12 split their SQL at "order by". All the others split at "group by".
                case 0:
                    this.FitroSQL(this.DsNotas, ((CustomSqlQuery) this.DsNotas.Queries["QryNotas"]).Sql, "QryNotas",
                        "order by", sFiltro, true, sFiltro2, false);
                    return;

                case 1:
                    this.FitroSQL(this.DsProdutos, ((CustomSqlQuery) this.DsProdutos.Queries["QryProdutos"]).Sql,
                        "QryProdutos", "order by", sFiltro, true, sFiltro2, true);
                    return;

                case 2:
                    this.FitroSQL(this.DsCurvaProd, ((CustomSqlQuery) this.DsCurvaProd.Queries["QryCurvaProd"]).Sql,
                        "QryCurvaProd", "group by", sFiltro, true, sFiltro2, true);
                    return;

                case 3:
                    this.FitroSQL(this.DsCurvaFornecedor,
                        ((CustomSqlQuery) this.DsCurvaFornecedor.Queries["QryCurvaFornecedor"]).Sql,
                        "QryCurvaFornecedor", "group by", sFiltro, true, sFiltro2, true);
                    return;

                case 4:
                    this.FitroSQL(this.DsCurvaGrupoEco,
                        ((CustomSqlQuery) this.DsCurvaGrupoEco.Queries["QryCurvaGrupoEco"]).Sql, "QryCurvaGrupoEco",
                        "group by", sFiltro, true, sFiltro2, true);
                    return;

                case 5:
                    this.FitroSQL(this.DsAnaliseFamilia,
                        ((CustomSqlQuery) this.DsAnaliseFamilia.Queries["QryAnaliseFamilia"]).Sql, "QryAnaliseFamilia",
                        "group by", sFiltro, true, sFiltro2, true);
                    return;

                case 6:
                    this.FitroSQL(this.DsEmissao, ((CustomSqlQuery) this.DsEmissao.Queries["QryEmissao"]).Sql, "QryEmissao",
                        "group by", sFiltro, true, sFiltro2, false);
                    return;

                case 7:
                    this.FitroSQL(this.DsFornecedor, ((CustomSqlQuery) this.DsFornecedor.Queries["QryFornecedor"]).Sql,
                        "QryFornecedor", "group by", sFiltro, true, sFiltro2, false);
                    return;

                case 8:
                    this.FitroSQL(this.DsSituacao, ((CustomSqlQuery) this.DsSituacao.Queries["QrySituacao"]).Sql,
                        "QrySituacao", "group by", sFiltro, true, sFiltro2, false);
                    return;

                case 9:
                    this.FitroSQL(this.DsNF, ((CustomSqlQuery) this.DsNF.Queries["QryNF"]).Sql, "QryNF", "group by",
                        sFiltro, true, sFiltro2, false);
                    return;

                case 10:
                    this.FitroSQL(this.DsCFOP, ((CustomSqlQuery) this.DsCFOP.Queries["QryCFOP"]).Sql, "QryCFOP",
                        "group by", sFiltro, true, sFiltro2, false);
                    return;

                case 11:
                    this.FitroSQL(this.DsEntradaPeriodo,
                        ((CustomSqlQuery) this.DsEntradaPeriodo.Queries["QryEntradaPeriodo"]).Sql, "QryEntradaPeriodo",
                        "group by", sFiltro, true, sFiltro2, true);
                    return;

                case 12:
                    this.FitroSQL(this.DsaTransportadora,
                        ((CustomSqlQuery) this.DsaTransportadora.Queries["QryTransportadora"]).Sql, "QryTransportadora",
                        "order by", sFiltro, true, sFiltro2, false);
                    return;

                case 13:
                    this.FitroSQL(this.DsCreditoIPIICMS,
                        ((CustomSqlQuery) this.DsCreditoIPIICMS.Queries["QryCredito"]).Sql, "QryCredito", "group by",
                        sFiltro, true, sFiltro2, false);
                    return;
            }
        }

        /// <summary>
        /// Splits the query text at the first occurrence of stipo, inserts the filters before it,
        /// binds the fixed parameters, fills the source and puts the text back. For example, "...
        /// where a = :empresa order by 1" with sFiltro " and avi.situacao = 2" runs as "... where a
        /// = :empresa  and avi.situacao = 2 order by 1".
        /// </summary>
        private void FitroSQL(SqlDataSource Ds, string SqlOrigem, string Qry, string stipo, string sFiltro, bool f1,
            string sFiltro2, bool f2)
        {
            // The SqlOrigem argument is replaced with the query's current text. That text is what
            // gets restored after Fill.
            SqlOrigem = ((CustomSqlQuery) Ds.Queries[Qry]).Sql;
            // IndexOf is case-sensitive and finds the first match. An earlier "group by" inside a
            // subquery would become the split point. If stipo is absent, index is -1 and Substring
            // throws ArgumentOutOfRangeException before anything runs.
            int index = ((CustomSqlQuery) Ds.Queries[Qry]).Sql.IndexOf(stipo);
            string sInicio = ((CustomSqlQuery) Ds.Queries[Qry]).Sql.Substring(0, index);
            string sFim = ((CustomSqlQuery) Ds.Queries[Qry]).Sql.Substring(index);
            // f1 selects sFiltro and f2 selects sFiltro2. Every caller in this class passes f1
            // true, so only the first two branches are reached.
            if (f1 && (f2 != false))
            {
                ((CustomSqlQuery) Ds.Queries[Qry]).Sql = sInicio + " " + sFiltro + sFiltro2 + @" ";
            }
            else if (f1 && !f2)
            {
                ((CustomSqlQuery) Ds.Queries[Qry]).Sql = sInicio + " " + sFiltro + @" ";
            }
            else if (!f1)
            {
                if (f2)
                {
                    ((CustomSqlQuery) Ds.Queries[Qry]).Sql = sInicio + " " + sFiltro2 + @" ";
                }
            }
            ((CustomSqlQuery) Ds.Queries[Qry]).Sql = ((CustomSqlQuery) Ds.Queries[Qry]).Sql + sFim;
            // Every query filled through here must declare parameters named empresa, data_inicial
            // and data_final. The date editors supply their DateTime values.
            ParameterHelper.GetByName(Ds.Queries[Qry].Parameters, "empresa").Value = this._empresa;
            ParameterHelper.GetByName(Ds.Queries[Qry].Parameters, "data_inicial").Value = this.EdDataInicial.DateTime;
            ParameterHelper.GetByName(Ds.Queries[Qry].Parameters, "data_final").Value = this.EdDataFinal.DateTime;
            // After Fill, the unfiltered text is restored so that the next call splits clean SQL.
            // If Fill throws, the restore is skipped and the next call inserts its filters into
            // SQL that is already filtered.
            Ds.Fill();
            ((CustomSqlQuery) Ds.Queries[Qry]).Sql = SqlOrigem;
        }

        /// <summary>
        /// Collapses all groups in the grid of the selected tab. The case order matches
        /// BtConsultar_Click, and index 13 uses gvCredito.
        /// </summary>
        private void BtContrair_Click(object sender, EventArgs e)
        {
            switch (this.TbRelatorio.SelectedTabPageIndex)
            {
                case 0:
                    this.ContrairGrupo(this.GvNotas);
                    return;

                case 1:
                    this.ContrairGrupo(this.GvProdutos);
                    return;

                case 2:
                    this.ContrairGrupo(this.GvCurvaProd);
                    return;

                case 3:
                    this.ContrairGrupo(this.GvCurvaFornecedor);
                    return;

                case 4:
                    this.ContrairGrupo(this.GvCurvaGrupoEco);
                    return;

                case 5:
                    this.ContrairGrupo(this.GvAnaliseFamilia);
                    return;

                case 6:
                    this.ContrairGrupo(this.GvEmissao);
                    return;

                case 7:
                    this.ContrairGrupo(this.GvFornecedor);
                    return;

                case 8:
                    this.ContrairGrupo(this.GvSituacao);
                    return;

                case 9:
                    this.ContrairGrupo(this.GvNF);
                    return;

                case 10:
                    this.ContrairGrupo(this.GvCFOP);
                    return;

                case 11:
                    this.ContrairGrupo(this.GvEntradaPeriodo);
                    return;

                case 12:
                    this.ContrairGrupo(this.GvTransportadora);
                    return;

                case 13:
                    this.ContrairGrupo(this.gvCredito);
                    return;
            }
        }

        /// <summary>
        /// Shared by BtExpandir_Click_1 for every tab's grid.
        /// </summary>
        private void ExpandirGrupo(GridView aGridView)
        {
            aGridView.ExpandAllGroups();
        }

        /// <summary>
        /// Shared by BtContrair_Click for every tab's grid.
        /// </summary>
        private void ContrairGrupo(GridView aGridView)
        {
            aGridView.CollapseAllGroups();
        }

        /// <summary>
        /// Sets up the form in a fixed order: grids, command-line context, caption and default
        /// document type, connection, period, lookup data, then the report sources. If the context
        /// check fails, it returns early and none of the data sources gets connection parameters.
        /// </summary>
        private void FmRelatorio_Load(object sender, EventArgs e)
        {
            this.InicializaGrid(this.GvNotas);
            this.InicializaGrid(this.GvProdutos);
            this.InicializaGrid(this.GvCurvaProd);
            this.InicializaGrid(this.GvCurvaFornecedor);
            this.InicializaGrid(this.GvCurvaGrupoEco);
            this.InicializaGrid(this.GvAnaliseFamilia);
            this.InicializaGrid(this.GvEmissao);
            this.InicializaGrid(this.GvFornecedor);
            this.InicializaGrid(this.GvSituacao);
            this.InicializaGrid(this.GvNF);
            this.InicializaGrid(this.GvCFOP);
            this.InicializaGrid(this.GvEntradaPeriodo);
            this.InicializaGrid(this.gvCredito);
            // Element 0 is normally the executable path, which is expected to match none of the
            // prefixes.
            string[] commandLineArgs = Environment.GetCommandLineArgs();
            try
            {
                // Each argument's first two characters choose the field, and the rest is its
                // value, so "-u42" sets usuarioAmbiente to "42". An argument shorter than two
                // characters makes Substring throw. The empty catch then ends the loop, and later
                // arguments are not read.
                for (int i = 0; i < commandLineArgs.Length; i++)
                {
                    if (commandLineArgs[i].Substring(0, 2) == "-s")
                    {
                        this.sessaoAmbiente = commandLineArgs[i].Substring(2, commandLineArgs[i].Length - 2);
                    }
                    else if (commandLineArgs[i].Substring(0, 2) == "-u")
                    {
                        this.usuarioAmbiente = commandLineArgs[i].Substring(2, commandLineArgs[i].Length - 2);
                    }
                    else if (commandLineArgs[i].Substring(0, 2) == "-e")
                    {
                        this.empresaAmbiente = commandLineArgs[i].Substring(2, commandLineArgs[i].Length - 2);
                    }
                    else if (commandLineArgs[i].Substring(0, 2) == "-f")
                    {
                        this.filialAmbiente = commandLineArgs[i].Substring(2, commandLineArgs[i].Length - 2);
                    }
                    else if (commandLineArgs[i].Substring(0, 2) == "-p")
                    {
                        this.programaAmbiente = commandLineArgs[i].Substring(2, commandLineArgs[i].Length - 2);
                    }
                }
            }
            catch
            {
            }
            // Session, user, company and branch are required. The -p value is not checked.
            if (string.IsNullOrEmpty(this.sessaoAmbiente) || string.IsNullOrEmpty(this.usuarioAmbiente) ||
                string.IsNullOrEmpty(this.empresaAmbiente) || string.IsNullOrEmpty(this.filialAmbiente))
            {
                MessageBox.Show("O programa Belvebex não está ativo!");
                return;
            }
            // A value that is not numeric throws FormatException here, and nothing catches it.
            this._empresa = Convert.ToInt32(this.empresaAmbiente);
            this._filial = Convert.ToInt32(this.filialAmbiente);
            this._usuario = Convert.ToInt32(this.usuarioAmbiente);
            this.Sessao = this.sessaoAmbiente;
            this.Classe.Sessao = this.Sessao;
            // The returned company name and user login are appended to the form caption.
            string sCmd = "select '     Empresa: '||E.FANTASIA||'     Usuário: '||U.LOGIN   from sist_empresa e, sist_usuario u  where e.empresa = " +
                          this._empresa + "   and e.filial = " + this._filial + "   and u.CODIGO = " + this._usuario;
            string sTitulo = this.Classe.DBRetornaValor(sCmd);
            this.Text += sTitulo;
            // Gives CbTipoNotas its starting value from a company and branch parameter, with '-1'
            // passed as the default. BtConsultar_Click reads it with Convert.ToInt32, so the
            // result must be numeric text, and -1 means all types.
            string sParametro = "select F_SIST_VALOR_PARAMETRODEF(" + this._empresa + "," + this._filial +
                          ",  377, '-1') from dual ";
            this.CbTipoNotas.EditValue = this.Classe.DBRetornaValor(sParametro);

            // The XpoProvider=Oracle prefix tells the DevExpress data layer which provider to use.
            // The same parameters object is assigned to every data source below.
            CustomStringConnectionParameters connectionParameters = new CustomStringConnectionParameters();
            connectionParameters.ConnectionString = "XpoProvider=Oracle;" + this.Classe.ConexaoString();
            CustomStringConnectionParameters parametrosConexao = connectionParameters;

            // The default period runs from day 1 to the last day of the current month. DaysInMonth
            // gives 28, 29, 30 or 31, so a 30-day month yields day 1 to day 30, both at midnight.
            this.EdDataInicial.EditValue = new DateTime(DateTime.Now.Year, DateTime.Now.Month, 1);
            this.EdDataFinal.EditValue = new DateTime(DateTime.Now.Year, DateTime.Now.Month,
                DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month));
            this.DsFiltros.ConnectionParameters = parametrosConexao;
            // The lookup query parameters must be set before DsFiltros.Fill below, which loads
            // every combo's list in one call.
            ParameterHelper.GetByName(this.DsFiltros.Queries["QFilFiliais"].Parameters, "empresa").Value =
                this._empresa;
            ParameterHelper.GetByName(this.DsFiltros.Queries["QFilFiliais"].Parameters, "usuario").Value = this._usuario;
            ParameterHelper.GetByName(this.DsFiltros.Queries["QFilFamiliaProdutos"].Parameters, "empresa").Value =
                this._empresa;
            ParameterHelper.GetByName(this.DsFiltros.Queries["QFilProdutos"].Parameters, "empresa").Value =
                this._empresa;
            ParameterHelper.GetByName(this.DsFiltros.Queries["QFilMarcaProdutos"].Parameters, "empresa").Value =
                this._empresa;
            ParameterHelper.GetByName(this.DsFiltros.Queries["QFilGrupoEmpresas"].Parameters, "empresa").Value =
                this._empresa;
            ParameterHelper.GetByName(this.DsFiltros.Queries["QFilGrupoEmpresas"].Parameters, "filial").Value =
                this._filial;
            this.DsFiltros.Fill();
            // Only CbCidades is reset to -1 after the lookups are filled.
            this.CbCidades.EditValue = -1;
            // Report data sources get the connection only here, so Consultar cannot run before
            // this point of Load has completed.
            this.DsNotas.ConnectionParameters = parametrosConexao;
            this.DsProdutos.ConnectionParameters = parametrosConexao;
            this.DsCurvaProd.ConnectionParameters = parametrosConexao;
            this.DsCurvaFornecedor.ConnectionParameters = parametrosConexao;
            this.DsCurvaGrupoEco.ConnectionParameters = parametrosConexao;
            this.DsAnaliseFamilia.ConnectionParameters = parametrosConexao;
            this.DsEmissao.ConnectionParameters = parametrosConexao;
            this.DsFornecedor.ConnectionParameters = parametrosConexao;
            this.DsSituacao.ConnectionParameters = parametrosConexao;
            this.DsNF.ConnectionParameters = parametrosConexao;
            this.DsCFOP.ConnectionParameters = parametrosConexao;
            this.DsEntradaPeriodo.ConnectionParameters = parametrosConexao;
            this.DsaTransportadora.ConnectionParameters = parametrosConexao;
            this.DsCreditoIPIICMS.ConnectionParameters = parametrosConexao;
        }

        /// <summary>
        /// Expands all groups in the grid of the selected tab, with the same index-to-grid mapping
        /// as BtContrair_Click.
        /// </summary>
        private void BtExpandir_Click_1(object sender, EventArgs e)
        {
            switch (this.TbRelatorio.SelectedTabPageIndex)
            {
                case 0:
                    this.ExpandirGrupo(this.GvNotas);
                    return;

                case 1:
                    this.ExpandirGrupo(this.GvProdutos);
                    return;

                case 2:
                    this.ExpandirGrupo(this.GvCurvaProd);
                    return;

                case 3:
                    this.ExpandirGrupo(this.GvCurvaFornecedor);
                    return;

                case 4:
                    this.ExpandirGrupo(this.GvCurvaGrupoEco);
                    return;

                case 5:
                    this.ExpandirGrupo(this.GvAnaliseFamilia);
                    return;

                case 6:
                    this.ExpandirGrupo(this.GvEmissao);
                    return;

                case 7:
                    this.ExpandirGrupo(this.GvFornecedor);
                    return;

                case 8:
                    this.ExpandirGrupo(this.GvSituacao);
                    return;

                case 9:
                    this.ExpandirGrupo(this.GvNF);
                    return;

                case 10:
                    this.ExpandirGrupo(this.GvCFOP);
                    return;

                case 11:
                    this.ExpandirGrupo(this.GvEntradaPeriodo);
                    return;

                case 12:
                    this.ExpandirGrupo(this.GvTransportadora);
                    return;

                case 13:
                    this.ExpandirGrupo(this.gvCredito);
                    return;
            }
        }
    }
}
