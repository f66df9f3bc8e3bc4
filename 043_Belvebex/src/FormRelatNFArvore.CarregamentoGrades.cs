/*
 * Sets up the filters of an invoice report form and refreshes two Telerik grids from Oracle. The
 * Load handler reads the session, company and branch from BelvebexConecta, fills each combo from
 * SQL and preselects an "all" sentinel or a default row. It also hooks the FlexGrid sort handlers
 * and creates the _db helper that later reads depend on, so it must run before any grid refresh.
 * Each refresh method rebuilds its grid's top summary row and then fills rows between BeginUpdate
 * and EndUpdate. FillGridMetaSegmento turns combo selections into stored procedure parameters,
 * runs P_COML_nota_Meta_segmento, then copies TEMP_META_SEGMENTO rows into the grid by position.
 */
namespace Belvebex
{
    using Microsoft.VisualBasic;
    using Newtonsoft.Json;
    using System;
    using System.Data;
    using System.Data.OracleClient;
    using System.Drawing;
    using System.IO.Ports;
    using System.Linq;
    using System.Net.Http;
    using System.Net.NetworkInformation;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security.Cryptography;
    using System.ServiceProcess;
    using System.Timers;
    using System.Windows.Forms;
    using ClasseBelvebex;
    using ComboBelvebex;
    using C1.Win.C1FlexGrid;

    using Font = System.Drawing.Font;
    using Telerik.WinControls.UI.Localization;
	using Telerik.WinControls.UI;

    public partial class FormRelatNFArvore : Form
    {
        /// <summary>
        /// Runs once when the form loads and does all setup. The date range, the window title, the
        /// combo lists and their default selections, the sort handlers, the Telerik localization
        /// and _db are all prepared here before the user can ask for data.
        /// </summary>
        private void FormRelatNF_Load(System.Object sender, EventArgs e)
        {
            // Classe gets the session before its first query below, because DBRetornaValor and the
            // connection helpers are used right after.
            this.Classe.Sessao = BelvebexConecta.Default.Sessao;

            // Company and branch are cached in fields because most SQL strings below concatenate
            // them, and FillGridMetaSegmento sends them as procedure parameters.
            this._empresa = BelvebexConecta.Default.CodigoEmpresa;
            this._filial = BelvebexConecta.Default.CodigoFilial;

            // Steps back Day - 1 days to reach the first of the current month. On day 15, for
            // example, AddDays(-14) lands on day 1.
            this.data_inicial.Text = DateTime.Now.AddDays((-(System.DateTime.Now.Day - 1))).ToShortDateString();
            // From the first of the month it adds one month and subtracts one day, giving the
            // month's last day. Day 1 of a 30-day month becomes day 1 of the next month, then day
            // 30.
            this.data_final.Text = DateTime.Now.AddDays((-(System.DateTime.Now.Day - 1)))
                .AddMonths(1)
                .AddDays(-1)
                .ToShortDateString();

            // Builds the label "fantasia(empresa/filial)" for the current company and branch,
            // which is appended to the form caption.
            var empresa = this.Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + this._empresa + " and filial = " + this._filial);

            this.Text = this.Text + " - " + empresa;

            // Lists only the branches this user is linked to in the current company, plus a -1
            // "Todas as filiais" row. ORDER BY 2 sorts by display text, so the sentinel is placed
            // alphabetically among the branches rather than forced to the top.
            var sql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + this._empresa + " union all select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbFilial, "codigo_empresa", "nome_empresa", sql);

            // The sentinel is set as the decimal -1M because numeric Oracle columns come back as
            // decimal, and SelectedValue only matches an item of the same type and value.
            this.cbFilial.SelectedValue = -1M;

            //Verifica se tem algum parametro para representante
            repres_parametro = this.Classe.DBRetornaValor("Select valor from sist_usuario_parametro_valor where usuario = " + BelvebexConecta.Default.CodigoUsuario + " and codigo = 94");

            // User parameter 94 holds a representative code list. When it is non-empty, it is
            // spliced into the IN (...) clause so only those active representatives are offered.
            // When it is empty, every representative with baixa null is listed.
            if(repres_parametro.Length > 0)
            {
                sql = "select b.codigo,  decode(b.nome_fantasia,null,b.nome, b.nome_fantasia)||' ('||b.codigo||')' nome from v_coml_repres b  where b.baixa is null  and b.codigo in(" + repres_parametro + ") union all  select -1 codigo, 'Todos os representantes' nome from dual  order by 2";
            }
            else
            {
                sql = "select b.codigo,  decode(b.nome_fantasia,null,b.nome, b.nome_fantasia)||' ('||b.codigo||')' nome from v_coml_repres b  where b.baixa is null  union all  select -1 codigo, 'Todos os representantes' nome from dual  order by 2";
            }

            Belvebex.Default.PreencherCbo(this.cbRepres, "codigo", "nome", sql);

            this.cbRepres.SelectedValue = -1M;

            // The external representative combo reads the same view but ignores parameter 94, so
            // it always lists every active representative.
            sql = "select b.codigo,  decode(b.nome_fantasia,null,b.nome, b.nome_fantasia)||' ('||b.codigo||')' nome from v_coml_repres b  where b.baixa is null  union all  select -1 codigo, 'Todos os representantes Externos' nome from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbRepresExterno, "codigo", "nome", sql);

            this.cbRepresExterno.SelectedValue = -1M;

            // Region codes are text, so the sentinel is the string '-1', and the selection must
            // also be the string "-1" to match it.
            sql = "select regiao codigo, nome||' ('||regiao||')' nome from coml_regiao  union all  select '-1' codigo, 'Todas Regiões' nome from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbRegiao, "codigo", "nome", sql);

            this.cbRegiao.SelectedValue = "-1";


            sql = "select 1 codigo, 'Sim' nome from dual  union all select 2 codigo, 'Não' nome from dual  union all  select -1 codigo, 'Todos' nome from dual  order by 1";

            Belvebex.Default.PreencherCbo(this.cbConsideraFat, "codigo", "nome", sql);

            this.cbConsideraFat.SelectedValue = 1M;


            sql = "select 1 codigo, 'Sim' nome from dual  union all select 2 codigo, 'Não' nome from dual  union all  select -1 codigo, 'Todos' nome from dual  order by 1";

            Belvebex.Default.PreencherCbo(this.cbNotaAvulsa, "codigo", "nome", sql);

            this.cbNotaAvulsa.SelectedValue = -1M;


            sql = "select 1 codigo, 'Sim' nome from dual  union all select 2 codigo, 'Não' nome from dual  order by 1";

            Belvebex.Default.PreencherCbo(this.cbNotaDevolvida, "codigo", "nome", sql);

            this.cbNotaDevolvida.SelectedValue = 1M;


            // Codes are strings, and '-1' sorts before 'E' and 'S' because '-' precedes letters.
            // The default selection is Saidas.
            sql = "select 'E' codigo, 'Entradas' nome from dual  union all select 'S' codigo, 'Saidas' nome from dual  union all  select '-1' codigo, 'Todas' nome from dual  order by 1";

            Belvebex.Default.PreencherCbo(this.cbEntradaSaida, "codigo", "nome", sql);

            this.cbEntradaSaida.SelectedValue = "S";

            sql = "select codigo, codigo||'-'||nome nome  from fisc_nota_tipo  where considerar = 'F'  union all select -1 codigo, 'Todos os tipos' nome from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbTipoNota, "codigo", "nome", sql);

            this.cbTipoNota.SelectedValue = -1M;

            //Verifica se tem algum parametro para grupo
            grupo_parametro = this.Classe.DBRetornaValor("Select valor from sist_usuario_parametro_valor where usuario = " + BelvebexConecta.Default.CodigoUsuario + " and codigo = 115");

            // User parameter 115 restricts the product groups to an IN list in the same way
            // parameter 94 restricts representatives.
            if(grupo_parametro.Length > 0)
            {
                // Group codes are text, and "all" here is the string '00000000' rather than -1.
                // FillGridMetaSegmento tests for that exact string.
                sql = "select a.codigo codigo, a.nome||' ('||a.codigo||')' descricao  from admm_grupo a  where a.empresa = " + this._empresa + " and a.codigo in(" + grupo_parametro + ") union all select '00000000' codigo, 'Todos' descricao from dual  order by 2";
            }
            else
            {
                sql = "select a.codigo codigo, a.nome||' ('||a.codigo||')' descricao  from admm_grupo a  where a.empresa = " + this._empresa + " union all select '00000000' codigo, 'Todos' descricao from dual  order by 2";
            }

            Belvebex.Default.PreencherCbo(this.cbGrupoProd, "codigo", "descricao", sql);

            this.cbGrupoProd.SelectedValue = "00000000";


            // Subgroups are listed for the whole company. They are not filtered by the chosen
            // group or by any user parameter.
            sql = "select b.sub_grupo codigo, b.nome||' ('||b.sub_grupo||')' descricao  from admm_sub_grupo b  where b.empresa = " + this._empresa + " union all select '00000000' codigo, 'Todos' descricao from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbSubGrupoProd, "codigo", "descricao", sql);

            this.cbSubGrupoProd.SelectedValue = "00000000";


            sql = "select 'C' codigo, 'Contribuinte' nome from dual  union all select 'I' codigo, 'Isento' nome from dual  union all select 'N' codigo, 'Não Contribuinte' nome from dual  union all select '-1' codigo, 'Todos' nome from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbInscCliente, "codigo", "nome", sql);

            this.cbInscCliente.SelectedValue = "-1";

            //Verifica se tem algum parametro para segmento
            segmento_parametro = this.Classe.DBRetornaValor("Select valor from sist_usuario_parametro_valor where usuario = " + BelvebexConecta.Default.CodigoUsuario + " and codigo = 116");
            // User parameter 116 limits the segment list to the codes it holds; when it is empty,
            // all segments are shown.
            if(segmento_parametro.Length > 0)
            {
                sql = "select codigo, descricao||' ('||codigo||')' nome  from coml_tipo_cliente  where codigo in(" + segmento_parametro + ") union all select -1 codigo, 'Todos os segmentos' nome from dual  order by 2";
            }
            else
            {
                sql = "select codigo, descricao||' ('||codigo||')' nome  from coml_tipo_cliente  union all select -1 codigo, 'Todos os segmentos' nome from dual  order by 2";
            }

            Belvebex.Default.PreencherCbo(this.cbSegmento, "codigo", "nome", sql);

            this.cbSegmento.SelectedValue = -1M;


            // Offers only active products (data_inativo null) of this company whose tipo_produto
            // is V or S. The product code is text, so the sentinel is the string '-1'.
            sql = "select produto, desc_produto||' ('||produto||')' descricao   from v_enge_produto_cadastro  where data_inativo is null  and empresa = " + this._empresa + " and tipo_produto in ('V','S') union all select '-1' produto, 'Todos os produtos' descricao from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbProduto, "produto", "descricao", sql);

            this.cbProduto.SelectedValue = "-1";


            // Codes are the strings '0' and '1'. The default '0' (Normal) is later converted to
            // the integer 0 for the procedure.
            sql = "select '0' codigo, 'Normal' nome from dual  union all select '1' codigo, 'Cancelada' nome from dual  union all select '-1' codigo, 'Todas as situações' nome from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbSituacao, "codigo", "nome", sql);

            this.cbSituacao.SelectedValue = "0";


            // City names come from the database function f_sist_retorna_cidade applied to each
            // code.
            sql = "select a.codigo,  f_sist_retorna_cidade(codigo) nome from sist_cidade a  union all  select -1 codigo, 'Todas as cidades' nome from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbCidade, "codigo", "nome", sql);

            this.cbCidade.SelectedValue = -1M;


            sql = " select codigo, descricao||' ('||sigla||')' nome  from sist_estado  union all  select -1 codigo, 'Todos os estados' nome from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbUFCliente, "codigo", "nome", sql);

            this.cbUFCliente.SelectedValue = -1M;


            sql = " select codigo, descricao nome  from sist_grupo_economico  union all  select -1 codigo, 'Todos os Grupos Econômicos' nome from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbGrupoEconomico, "codigo", "nome", sql);

            this.cbGrupoEconomico.SelectedValue = -1M;


            // Only clients with baixa null are listed. decode shows nome_fantasia when nome is
            // null.
            sql = " select codigo, decode(nome,null,nome_fantasia,nome)||' ('||codigo||')' nome  from v_coml_cliente  where baixa is null  union all  select -1 codigo, 'Todos os clientes' nome from dual  order by 2";

            Belvebex.Default.PreencherCbo(this.cbCliente, "codigo", "nome", sql);

            this.cbCliente.SelectedValue = -1M;


            // Company groups are filtered by both company and branch, unlike most other lists,
            // which filter by company only.
            sql = "select codigo, descricao  from sist_grupo_empresa  where empresa = " + this._empresa + " and filial = " + this._filial + " union all  select -1, 'Todos' descricao from dual  order by 2 ";

            Belvebex.Default.PreencherCbo(this.cbGrupoEmpresas, "codigo", "descricao", sql);

            this.cbGrupoEmpresas.SelectedValue = -1M;

            familia_parametro = this.Classe.DBRetornaValor("Select valor from sist_usuario_parametro_valor where usuario = " + BelvebexConecta.Default.CodigoUsuario + " and codigo = 117");

            string familia_sql = "";
            // User parameter 117 limits the families to an IN list. Both variants sort by the
            // alias nome, which has the same effect as ORDER BY 2.
            if(familia_parametro.Length > 0)
            {
                familia_sql = "select codigo, codigo||'-'||nome nome from admm_familia_produto  where empresa = " + this._empresa + " and codigo in(" + familia_parametro + ") union all select -1 codigo, 'Todas as Familias' nome from dual  order by nome";
            }
            else
            {
                familia_sql = "select codigo, codigo||'-'||nome nome from admm_familia_produto  where empresa = " + this._empresa + " union all select -1 codigo, 'Todas as Familias' nome from dual  order by nome";
            }


            Belvebex.Default.PreencherCbo(this.cbFamiliaConsulta, "codigo", "nome", familia_sql);

            this.cbFamiliaConsulta.SelectedValue = -1M;


            string marca_sql = "select codigo, codigo||'-'||descricao nome from enge_produto_marca  where empresa = " + this._empresa + " union all select -1 codigo, 'Todas as Marcas' nome from dual  order by nome";

            Belvebex.Default.PreencherCbo(this.cbMarcaConsulta, "codigo", "nome", marca_sql);

            this.cbMarcaConsulta.SelectedValue = -1M;


            // The five curve FlexGrids get their AfterSort handlers here. These handlers are
            // attached only once, since Load runs once per form.
            this.fgCurvaProduto.AfterSort += new SortColEventHandler(this.fgCurvaProduto_AfterSort);
            this.fgCurvaClientes.AfterSort += new SortColEventHandler(this.fgCurvaClientes_AfterSort);
            this.fgCurvaSegmento.AfterSort += new SortColEventHandler(this.fgCurvaSegmento_AfterSort);
            this.fgCurvaGrupoEconomico.AfterSort += new SortColEventHandler(this.fgCurvaGrupoEconomico_AfterSort);
            this.fgCurvaRepresentante.AfterSort += new SortColEventHandler(this.fgCurvaRepresentante_AfterSort);


            this.GuiaNotas.Select();

            // CurrentProvider is static, so these translators apply to every RadGridView and print
            // dialog in the application, not only to this form.
            Telerik.WinControls.Localization.LocalizationProvider<Telerik.WinControls.UI.Localization.RadGridLocalizationProvider>.CurrentProvider = new WindowsFormsApplication1.UI.Translate.RadGridTranslate();
            Telerik.WinControls.Localization.LocalizationProvider<Telerik.WinControls.UI.PrintDialogsLocalizationProvider>.CurrentProvider = new global::Belvebex.UI.Translate.PrintPreviewTranslate();


            // _db is created last. FillGridMetaSegmento reads through it, so calling that method
            // before Load has finished would fail.
            this._db = new BancoDados(this.Classe.ConexaoString());
        }

        /// <summary>
        /// Refreshes the CFOP grid. It rebuilds the totals row, then delegates the row filling to
        /// FillGridCfop.
        /// </summary>
        private void AtualizaGrid()

        {
            // Lets pending window messages, such as repaints, run before the potentially slow fill
            // starts.
            Application.DoEvents();

            // Clearing first keeps repeated refreshes from stacking another totals row on top of
            // the previous one.
            this.radGridCfop.SummaryRowsTop.Clear();
            this.radGridCfop.MasterTemplate.ShowTotals = true;
            // Each item sums one named column. "{0}" shows the plain sum, while "{0:C}" formats it
            // as currency in the current culture.
            var summaryItem1 = new GridViewSummaryItem("column11", "{0}", GridAggregateFunction.Sum);
            var summaryItem2 = new GridViewSummaryItem("column22", "{0}", GridAggregateFunction.Sum);
            var summaryItem3 = new GridViewSummaryItem("column13", "{0:C}", GridAggregateFunction.Sum);
            var summaryItem4 = new GridViewSummaryItem("column14", "{0:C}", GridAggregateFunction.Sum);
            var summaryItem5 = new GridViewSummaryItem("column15", "{0:C}", GridAggregateFunction.Sum);
            var summaryItem6 = new GridViewSummaryItem("column18", "{0}", GridAggregateFunction.Sum);
            var summaryItem7 = new GridViewSummaryItem("column23", "{0:C}", GridAggregateFunction.Sum);
            var summaryItem8 = new GridViewSummaryItem("column27", "{0}", GridAggregateFunction.Sum);
            // All eight sums share one row, which is shown above the data because it is added to
            // SummaryRowsTop.
            var row = new GridViewSummaryRowItem(new GridViewSummaryItem[] {
                summaryItem1,
                summaryItem3,
                summaryItem4,
                summaryItem5,
                summaryItem6,
                summaryItem2,
                summaryItem7,
                summaryItem8 });
            this.radGridCfop.SummaryRowsTop.Add(row);


            // BeginUpdate and EndUpdate suspend layout and repainting while FillGridCfop adds
            // rows, so the grid redraws once at the end.
            this.radGridCfop.BeginUpdate();
            this.FillGridCfop(this.radGridCfop);
            this.radGridCfop.EndUpdate();
        }

        /// <summary>
        /// Refreshes the goal-by-segment grid using the same pattern as AtualizaGrid: rebuild the
        /// totals row, then fill rows inside an update block.
        /// </summary>
        private void AtualizaGridMetaSegmento()

        {
            Application.DoEvents();

            // The old totals rows are removed before the new one is added, so only one totals row
            // exists after each refresh.
            this.radGridMeta.SummaryRowsTop.Clear();
            this.radGridMeta.MasterTemplate.ShowTotals = true;
            // Seventeen currency sums cover column4 and column6 through column21; column5 gets no
            // total.
            var MetaRealP1 = new GridViewSummaryItem("column4", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP2 = new GridViewSummaryItem("column6", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP3 = new GridViewSummaryItem("column7", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP4 = new GridViewSummaryItem("column8", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP5 = new GridViewSummaryItem("column9", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP6 = new GridViewSummaryItem("column10", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP7 = new GridViewSummaryItem("column11", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP8 = new GridViewSummaryItem("column12", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP9 = new GridViewSummaryItem("column13", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP10 = new GridViewSummaryItem("column14", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP11 = new GridViewSummaryItem("column15", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP12 = new GridViewSummaryItem("column16", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP13 = new GridViewSummaryItem("column17", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP14 = new GridViewSummaryItem("column18", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP15 = new GridViewSummaryItem("column19", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP16 = new GridViewSummaryItem("column20", "{0:C}", GridAggregateFunction.Sum);
            var MetaRealP17 = new GridViewSummaryItem("column21", "{0:C}", GridAggregateFunction.Sum);

            var row = new GridViewSummaryRowItem(new GridViewSummaryItem[] {
             MetaRealP1,
                MetaRealP2,
                MetaRealP3,
                MetaRealP4,
                MetaRealP5,
                MetaRealP6,
                MetaRealP7,
                MetaRealP8,
                MetaRealP9,
                MetaRealP10,
                MetaRealP11,
                MetaRealP12,
                MetaRealP13,
                MetaRealP14,
                MetaRealP15,
                MetaRealP16,
                MetaRealP17});

            this.radGridMeta.SummaryRowsTop.Add(row);

            this.radGridMeta.BeginUpdate();
            this.FillGridMetaSegmento(this.radGridMeta);
            this.radGridMeta.EndUpdate();

        }

        /// <summary>
        /// Applies the form's filters to the stored procedure, then loads TEMP_META_SEGMENTO into
        /// the given grid. Each call replaces the grid's rows.
        /// </summary>
        public void FillGridMetaSegmento(RadGridView gridView)
        {
            // Existing rows are dropped first, so a refresh shows only the rows of this run.
            gridView.Rows.Clear();

            OracleConnection conn = Classe.ConexaoBanco();
            // The command created with an empty name is immediately replaced by the procedure
            // command on the next line.
            OracleCommand cmd = Classe.ConexaoComando("");
            cmd = Classe.ConexaoComando("P_COML_nota_Meta_segmento");
            cmd.Connection = conn;
            cmd.CommandType = CommandType.StoredProcedure;

            // Company and branch are always sent. The remaining filters are sent only when a real
            // value is selected.
            cmd.Parameters.Add("p_empresa", OracleType.Number, 5).Value = this._empresa;
            cmd.Parameters.Add("p_filial", OracleType.Number, 5).Value = this._filial;

            // A filter left on its sentinel adds no parameter at all, so the procedure runs
            // without that argument instead of receiving -1. Convert.ToString(-1M) yields "-1", so
            // the string test also matches decimal sentinels.
            if(Convert.ToString(this.cbCliente.SelectedValue) != "-1")
            {
                var p_cliente = Convert.ToInt32(this.cbCliente.SelectedValue);
                cmd.Parameters.Add("p_cliente", OracleType.Number, 5).Value = p_cliente;
            }
            // The representative value is a decimal, and Convert.ToInt32 turns -1M into -1 for the
            // comparison.
            if(Convert.ToInt32(this.cbRepres.SelectedValue) != -1)
            {
                var p_repres = Convert.ToInt32(this.cbRepres.SelectedValue);
                cmd.Parameters.Add("p_repres", OracleType.Number, 5).Value = p_repres;
            }
            if(Convert.ToInt32(this.cbFamiliaConsulta.SelectedValue) != -1)
            {
                var p_familia_produto = Convert.ToInt32(this.cbFamiliaConsulta.SelectedValue);
                cmd.Parameters.Add("p_familia_produto", OracleType.Number, 5).Value = p_familia_produto;
            }
            var p_regiao_cliente = string.Empty;
            // Region is passed as text (VarChar 15), matching the string codes loaded in Load.
            if(Convert.ToString(this.cbRegiao.SelectedValue) != "-1")
            {
                p_regiao_cliente = Convert.ToString(this.cbRegiao.SelectedValue);
                cmd.Parameters.Add("p_regiao_cliente", OracleType.VarChar, 15).Value = p_regiao_cliente;
            }
            if(Convert.ToInt32(this.cbRepresExterno.SelectedValue) != -1)
            {
                var p_vendedor_externo = Convert.ToInt32(this.cbRepresExterno.SelectedValue);
                cmd.Parameters.Add("p_vendedor_externo", OracleType.Number, 5).Value = p_vendedor_externo;
            }
            if(Convert.ToInt32(this.cbTipoNota.SelectedValue) != -1)
            {
                var p_tipo_nota = Convert.ToInt32(this.cbTipoNota.SelectedValue);
                cmd.Parameters.Add("p_tipo_nota", OracleType.Number, 5).Value = p_tipo_nota;
            }
            var p_grupo = string.Empty;
            // Group and subgroup are compared with "00000000", the sentinel used for these two
            // combos, instead of -1.
            if(this.cbGrupoProd.SelectedValue.ToString() != "00000000")
            {
                p_grupo = this.cbGrupoProd.SelectedValue.ToString();
                cmd.Parameters.Add("p_grupo", OracleType.VarChar, 15).Value = p_grupo;
            }
            var p_sub_grupo = string.Empty;
            if(this.cbSubGrupoProd.SelectedValue.ToString() != "00000000")
            {
                p_sub_grupo = this.cbSubGrupoProd.SelectedValue.ToString();
                cmd.Parameters.Add("p_sub_grupo", OracleType.VarChar, 15).Value = p_sub_grupo;
            }
            if(Convert.ToInt32(this.cbMarcaConsulta.SelectedValue) != -1)
            {
                var p_marca = Convert.ToInt32(this.cbMarcaConsulta.SelectedValue);
                cmd.Parameters.Add("p_marca", OracleType.Number, 5).Value = p_marca;
            }
            // Direction is sent as the letter E or S. The "Todas" choice ('-1') omits the
            // parameter.
            var p_entrada_saida = string.Empty;
            if(Convert.ToString(this.cbEntradaSaida.SelectedValue) != "-1")
            {
                p_entrada_saida = Convert.ToString(this.cbEntradaSaida.SelectedValue);
                cmd.Parameters.Add("p_entrada_saida", OracleType.VarChar, 5).Value = p_entrada_saida;
            }
            var p_produto = string.Empty;
            if(Convert.ToString(this.cbProduto.SelectedValue) != "-1")
            {
                p_produto = Convert.ToString(this.cbProduto.SelectedValue);
                cmd.Parameters.Add("p_produto", OracleType.VarChar, 40).Value = p_produto;
            }
            if(Convert.ToString(this.cbGrupoEconomico.SelectedValue) != "-1")
            {
                var p_grupo_economico = Convert.ToInt32(this.cbGrupoEconomico.SelectedValue);
                cmd.Parameters.Add("p_grupo_economico", OracleType.Number, 5).Value = p_grupo_economico;
            }
            if(Convert.ToString(this.cbSegmento.SelectedValue) != "-1")
            {
                var p_tipo_cliente = Convert.ToInt32(this.cbSegmento.SelectedValue);
                cmd.Parameters.Add("p_tipo_cliente", OracleType.Number, 5).Value = p_tipo_cliente;
            }
            var p_tipo_insc_estadual = string.Empty;
            if(Convert.ToString(this.cbInscCliente.SelectedValue) != "-1")
            {
                p_tipo_insc_estadual = Convert.ToString(this.cbInscCliente.SelectedValue);
                cmd.Parameters.Add("p_tipo_insc_estadual", OracleType.VarChar, 5).Value = p_tipo_insc_estadual;
            }
            // The situation code '0' or '1' is stored as text and converted to an integer before
            // it is sent.
            if(Convert.ToString(this.cbSituacao.SelectedValue) != "-1")
            {
                var p_situacao = Convert.ToInt32(this.cbSituacao.SelectedValue);
                cmd.Parameters.Add("p_situacao", OracleType.Number, 5).Value = p_situacao;
            }
            if(Convert.ToString(this.cbCidade.SelectedValue) != "-1")
            {
                var p_cidade = Convert.ToInt32(this.cbCidade.SelectedValue);
                cmd.Parameters.Add("p_cidade", OracleType.Number, 5).Value = p_cidade;
            }
            if(Convert.ToString(this.cbUFCliente.SelectedValue) != "-1")
            {
                var p_estado = Convert.ToInt32(this.cbUFCliente.SelectedValue);
                cmd.Parameters.Add("p_estado", OracleType.Number, 5).Value = p_estado;
            }
            // The tax situation text is always sent, even when the box is empty, unlike the combo
            // filters.
            cmd.Parameters.Add("p_situacao_tributaria", OracleType.VarChar, 5).Value = this.tbCST.Text;

            // Only the month and year of data_final are used, sent as the first of that month. A
            // final date in March yields "01/03/" followed by its four-digit year. data_inicial is
            // not used here.
            cmd.Parameters.Add("p_data", OracleType.VarChar, 10).Value = "01/" + this.data_final.Value.ToString("MM/yyyy");
            // p_id is always sent with this fixed value.
            cmd.Parameters.Add("p_id", OracleType.VarChar, 10).Value = "010101";
            try
            {
                // The connection stays open only for the procedure call. The grid data is read
                // afterwards through _db, a separate connection.
                conn.Open();
                cmd.ExecuteNonQuery();
                conn.Close();
            }
            catch(Exception ex)
            {
                // On failure, the exception text is shown and execution continues to the table
                // read below, so the grid is filled from whatever TEMP_META_SEGMENTO holds.
                _ = MessageBox.Show("Erro: " + ex);
                cmd.Dispose();
                conn.Dispose();
                conn.Close();
            }

            // This disposal runs on both the success path and the error path.
            cmd.Dispose();
            conn.Dispose();
            conn.Close();

            // Selects 23 columns in a fixed order. Amounts are formatted by to_char with G and D,
            // which take the separators from the session's NLS settings, so they reach the grid as
            // text. Rows are filtered by company only, not branch, and ordered by the third
            // column, CLIENTE.
            String sql = "SELECT EMPRESA, FILIAL, CLIENTE,\r\n                            SEGMENTO, to_char(VENDAS_ANTERIOR, '999G999G990d00'), PERC_META,\r\n                            to_char(META_ATUAL, '999G999G990d00'), to_char(META_MEDIA_MENSAL, '999G999G990d00'), to_char(REAL_MEDIA_MENSAL, '999G999G990d00'),\r\n                            to_char(JANEIRO, '999G999G990d00'), to_char(FEVEREIRO, '999G999G990d00'),to_char(MARCO, '999G999G990d00') ,\r\n                            to_char(ABRIL, '999G999G990d00'), to_char(MAIO, '999G999G990d00'), to_char(JUNHO, '999G999G990d00'),\r\n                            to_char(JULHO, '999G999G990d00'), to_char(AGOSTO, '999G999G990d00'), to_char(SETEMBRO, '999G999G990d00'), \r\n                            to_char(OUTUBRO, '999G999G990d00'), to_char(NOVEMBRO, '999G999G990d00'), to_char(DEZEMBRO, '999G999G990d00'),   \r\n                            to_char(TOTAL_METAS_REAL, '999G999G990d00'), REGIAO         \r\n                            FROM TEMP_META_SEGMENTO where empresa    =  " + _empresa + " order by 3 ";

            // Relies on _db having been created at the end of Load.
            var reader = this._db.DataReader(sql);

            // Any exception while reading is swallowed silently, and the rows added before it stay
            // in the grid.
            try
            {
                int i;
                // Each record is copied field by field into an object array. Rows.Add then fills
                // the grid columns by position, so the grid's column order must follow the SELECT
                // order.
                while(reader.Read())
                {
                    object[] values = new object[reader.FieldCount];
                    for(i = 0; i < reader.FieldCount; i++)
                        values[i] = reader.GetValue(i);
                    gridView.Rows.Add(values);
                }
                // The reader is released only after every row has been copied into the grid.
                reader.Dispose();
                reader.Close();
            }
            catch
            {
            }
        }

    }
}
