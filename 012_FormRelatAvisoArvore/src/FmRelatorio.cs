/*
 * A Windows Forms report screen for entry notices. It runs one of twelve SQL queries held in
 * DevExpress SqlDataSource components, picking the query from the selected tab, and can export the
 * matching grid to an .xlsx file. BtConsultar_Click turns the filter controls into SQL "and"
 * conditions and hands them to FitroSQL with the active tab's data source and query name. FitroSQL
 * splices the conditions into the stored query text before its "order by" or "group by" clause,
 * sets the company and date parameters, fills the data source and then puts the original text
 * back. BtExcel_Click uses the same tab index to choose the grid view that GeraExcel exports, so
 * both switches must follow the same tab order.
 */
using ClasseBelvebex;
using System;
using System.ComponentModel;
using DevExpress.Data;
using DevExpress.DataAccess.Sql;
using DevExpress.XtraReports.Parameters;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraTab;

namespace FormRelatAvisoArvore
{
    public partial class FmRelatorio : Form
    {
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// _empresa and _filial go into the company-group subqueries built in BtConsultar_Click.
        /// _empresa is also the value of the "empresa" query parameter, and it starts at 1.
        /// </summary>
        private int _filial;
        private int _empresa = 1;
        private int _usuario = 25;
        private string Sessao;
        public string sessaoAmbiente = "";
        public string usuarioAmbiente = "";
        public string empresaAmbiente = "";
        public string filialAmbiente = "";
        public string programaAmbiente = "";

        private IContainer components;
        private PanelControl PnTop;
        /// <summary>
        /// Each SqlDataSource holds one named CustomSqlQuery. FitroSQL edits that query's text for
        /// a single Fill and then restores it.
        /// </summary>
        private SqlDataSource DsNotas;
        private SimpleButton BtExcel;
        private SimpleButton BtConsultar;
        private LabelControl labelControl1;
        private DateEdit EdDataInicial;
        private GroupControl groupControl1;
        private LabelControl labelControl2;
        private DateEdit EdDataFinal;
        private SimpleButton BtExpandir;
        private SimpleButton BtContrair;
        private SqlDataSource DsProdutos;
        /// <summary>
        /// The lookup editors use an EditValue of -1 to mean "no filter". Any other value becomes a
        /// condition in the query.
        /// </summary>
        private LookUpEdit CbFornecedor;
        private SqlDataSource DsFiltros;
        private BindingSource qFilClientesBindingSource;
        private LabelControl labelControl3;
        private LookUpEdit CbFiliais;
        private LabelControl labelControl4;
        private BindingSource qFilFiliaisBindingSource;
        private LabelControl labelControl5;
        private LookUpEdit CbCidades;
        private LabelControl labelControl7;
        private LookUpEdit CbSituacao;
        private LabelControl labelControl6;
        private LookUpEdit CbFamilia;
        private LabelControl labelControl8;
        private LookUpEdit CbProdutos;
        private LabelControl labelControl11;
        private LookUpEdit CbSegmentos;
        private LabelControl labelControl10;
        private LookUpEdit CbGrupoEmpresas;
        private LabelControl labelControl9;
        private LookUpEdit CbMarcaProdutos;
        private BindingSource qFilFamiliaProdutosBindingSource;
        private BindingSource qFilProdutosBindingSource;
        private BindingSource qFilMarcaProdutosBindingSource;
        private BindingSource qFilGrupoEmpresasBindingSource;
        private BindingSource qFilSegmentosBindingSource;
        private BindingSource qFilSituacoesBindingSource;
        private BindingSource qFilCidadesBindingSource;
        private SqlDataSource DsCurvaProd;
        private GridColumn colPERCENT;
        private SqlDataSource DsCurvaFornecedor;
        private SqlDataSource DsCurvaGrupoEco;
        private SqlDataSource DsAnaliseFamilia;
        private SqlDataSource DsEmissao;
        private SqlDataSource DsFornecedor;
        private SqlDataSource DsSituacao;
        private SqlDataSource DsNF;
        private SaveFileDialog saveFileDialog;
        private SqlDataSource DsEntradaPeriodo;
        private DefaultLookAndFeel defaultLookAndFeel1;
        private SqlDataSource DsaTransportadora;
        /// <summary>
        /// The order-number box adds a filter only when its text is not empty.
        /// </summary>
        private TextEdit TxtOC;
        private LabelControl labelControl14;
        private GridView gridView1;
        private GridControl GdCurvaProd;
        private GridView GvCurvaProd;
        private GridColumn colDESC_PRODUTO1;
        private GridColumn colPRIMEIRA_COMPRA;
        private GridColumn colULTIMA_COMPRA;
        private GridColumn colQTDE2;
        private GridColumn colVALOR_COMPRA;
        private GridColumn colVALOR_NOTA2;
        private GridColumn colPORCENTO;
        private XtraTabPage TbTranportadora;
        private GridControl GdTransportadora;
        private GridView GvTransportadora;
        private GridColumn gridColumn4;
        private GridColumn gridColumn5;
        private GridColumn gridColumn6;
        private GridColumn gridColumn7;
        private GridColumn gridColumn8;
        private GridColumn gridColumn9;
        private GridColumn gridColumn10;
        private GridColumn gridColumn11;
        private GridColumn gridColumn12;
        private GridColumn gridColumn13;
        private GridColumn gridColumn14;
        private GridColumn gridColumn15;
        private GridColumn gridColumn16;
        private GridColumn colNOME_TRANSPORTADOR;
        private GridColumn colVALOR_FRETE;
        private GridColumn colVALOR_CUSTO;
        private GridColumn colVALOR_IPI3;
        private RepositoryItemCalcEdit repositoryItemCalcEdit3;
        private GridView gridView6;
        private GridView gridView14;
        private GridView gridView2;
        private GridControl GdProdutos;
        private GridView GvProdutos;
        private RepositoryItemCalcEdit repositoryItemCalcEdit2;
        private XtraTabPage TbEntradaPeriodo;
        private GridControl GdEntradaPeriodo;
        private GridView GvEntradaPeriodo;
        private GridColumn colDESC_PRODUTO3;
        private GridColumn colQTDE9;
        private GridColumn colVALOR_COMPRA9;
        private GridColumn colVALOR_NOTA9;
        private GridView gridView3;
        private GridControl GdNotas;
        private GridView GvNotas;
        private GridColumn colMES_ANO;
        private GridColumn colNOME_FORNECEDOR;
        private GridColumn colORDEM_COMPRA;
        private GridColumn colEMISSAOFORN;
        private GridColumn colPRODUTO;
        private GridColumn colDESCRICAO;
        private GridColumn colQTDE;
        private GridColumn colPRECO_UNITARIO;
        private GridColumn colVALOR_VENDA;
        private GridColumn colVALOR_NOTA;
        private GridColumn colPERCENT2;
        private GridColumn colDATA_EMISSAO;
        private RepositoryItemCalcEdit repositoryItemCalcEdit1;
        private GridView gridView4;
        private XtraTabPage TbSTIPI;
        private GridControl GdNF;
        private GridView GvNF;
        private GridColumn colEMISSAO;
        private GridColumn colNF;
        private GridColumn colPRODUTO1;
        private GridColumn colDESCRICAO2;
        private GridColumn colQTDE7;
        private GridColumn colPRECO_UNITARIO1;
        private GridColumn colVALOR_COMPRA7;
        private GridColumn colVALOR_ICMS1;
        private GridColumn colVALOR_IPI1;
        private GridColumn colVALOR_ICMS_SUB1;
        private GridView gridView12;
        private GridView gridView5;
        private XtraTabPage TbSituacao;
        private GridControl GdSituacao;
        private GridView GvSituacao;
        private GridColumn colSITUACAO2;
        private GridColumn colDATA_EMISSAO4;
        private GridColumn colNOME_FORNECEDOR4;
        private GridColumn colNOTA_FISCAL3;
        private GridColumn colQTDES;
        private GridColumn colVALOR_COMPRA6;
        private GridColumn colVALOR_NOTA8;
        private GridColumn colPERCENTSit;
        private GridColumn colDATA_CANCTO;
        private GridColumn colMOTIVO_CANCTO;
        private GridView gridView11;
        private GridView gridView7;
        private GridControl GdCurvaGrupoEco;
        private GridView GvCurvaGrupoEco;
        private GridColumn colCOD;
        private GridColumn colDESCRICAO1;
        private GridColumn colPRIMEIRA_COMPRA2;
        private GridColumn colULTIMA_COMPRA2;
        private GridColumn colVALOR_COMPRA2;
        private GridColumn gridColumn2;
        private GridColumn colVALOR_NOTA3;
        private XtraTabPage TbCliente;
        private GridControl GdFornecedor;
        private GridView GvFornecedor;
        private GridColumn colNOME_FORNECEDOR3;
        private GridColumn colDATA_EMISSAO3;
        private GridColumn colNOTA_FISCAL2;
        private GridColumn colSITUACAO1;
        private GridColumn colQTDE6;
        private GridColumn colVALOR_COMPRA5;
        private GridColumn colVALOR_NOTA7;
        private GridView gridView10;
        private GridView gridView8;
        private GridControl GdAnaliseFamilia;
        private GridView GvAnaliseFamilia;
        private GridColumn colDESC_FAMILIA_PRODUTO;
        private GridColumn colDESC_PRODUTO2;
        private GridColumn colPRIMEIRA_COMPRA3;
        private GridColumn colULTIMA_COMPRA3;
        private GridColumn colQTDE3;
        private GridColumn colVALOR_COMPRA3;
        private GridColumn colVALOR_NOTA4;
        private XtraTabPage TbEmissao;
        private GridControl GdEmissao;
        private GridView GvEmissao;
        private GridColumn colDATA_EMISSAO2;
        private GridColumn colDOCTO;
        private GridColumn colNOME_FORNECEDOR2;
        private GridColumn colSITUACAO;
        private GridColumn colQTDE4;
        private GridColumn colVALOR_COMPRA4;
        private GridColumn colVALOR_NOTA5;
        private GridView gridView9;
        private XtraTabPage TbAnaliseFamiliaProd;
        private GridView gridView15;
        private XtraTabPage TbCurvaABCGrupo;
        private GridView gridView16;
        private XtraTabPage TbCurvaABCClientes;
        private GridControl GdCurvaFornecedor;
        private GridView GvCurvaFornecedor;
        private GridColumn colFORN;
        private GridColumn colQTDE5;
        private GridColumn colPRIMEIRA_COMPRA1;
        private GridColumn colULTIMA_COMPRA1;
        private GridColumn colVALOR_COMPRA1;
        private GridColumn colVALOR_NOTA6;
        private GridColumn colPERCENTVALORNOTA;
        private GridColumn gridColumn3;
        private GridView gridView17;
        private XtraTabPage TbCurvaABCProd;
        private GridView gridView18;
        private XtraTabPage TpProdutos;
        private GridView gridView19;
        private XtraTabPage TpNotas;
        private GridView gridView20;
        /// <summary>
        /// The selected page index of this tab control decides which query BtConsultar_Click runs
        /// and which grid BtExcel_Click exports.
        /// </summary>
        private XtraTabControl TbRelatorio;
        private GridColumn colDESC_PRODUTO;
        private GridColumn colMES_ANO1;
        private GridColumn colNOME_FORNECEDOR1;
        private GridColumn colNOTA_FISCAL;
        private GridColumn colQTDE1;
        private GridColumn colUNIDADE;
        private GridColumn colVALOR_ICMS;
        private GridColumn colVALOR_IPI;
        private GridColumn colVALOR_NOTA1;
        private GridColumn colVALOR_SUBST_TRIBUT;
        private GridColumn colVALOR_VENDA1;
        private GridColumn colVALOR_ST_IPI;

        public FmRelatorio()
        {
            InitializeComponent();
        }
        /// <summary>
        /// Setting ShowGroupPanel to false hides the strip above the given view where columns can
        /// be dragged to group rows.
        /// </summary>
        private void InicializaGrid(GridView aGridView)
        {
            aGridView.OptionsView.ShowGroupPanel = false;
        }

        /// <summary>
        /// Maps the selected tab index to its grid view and a file-name suffix. For example, tab 3
        /// proposes "AvisoDeEntradaCurvaForn.xlsx". An index outside 0–11 exports nothing.
        /// </summary>
        private void BtExcel_Click(object sender, System.EventArgs e)
        {
            switch (TbRelatorio.SelectedTabPageIndex)
            {
                // The case numbers must match the tab order used by the query switch in
                // BtConsultar_Click, or the export would write a grid other than the one shown.
                case 0: GeraExcel(GvNotas, "Notas"); break;
                case 1: GeraExcel(GvProdutos, "Produtos"); break;
                case 2: GeraExcel(GvCurvaProd, "CurvaProd"); break;
                case 3: GeraExcel(GvCurvaFornecedor, "CurvaForn"); break;
                case 4: GeraExcel(GvCurvaGrupoEco, "CurvaGrupo"); break;
                case 5: GeraExcel(GvAnaliseFamilia, "Familia"); break;
                case 6: GeraExcel(GvEmissao, "Emissao"); break;
                case 7: GeraExcel(GvFornecedor, "fornecedor"); break;
                case 8: GeraExcel(GvSituacao, "Situacao"); break;
                case 9: GeraExcel(GvNF, "NF"); break;
                case 10: GeraExcel(GvEntradaPeriodo, "EntradaPeriodo"); break;
                case 11: GeraExcel(GvTransportadora, "Transportadora"); break;
                default: break;
            }
        }
        /// <summary>
        /// Asks for a target file, then writes the given view to it as .xlsx. The suggested name is
        /// "AvisoDeEntrada" plus the suffix, and the filter limits the choice to .xlsx files.
        /// </summary>
        private void GeraExcel(GridView aGridView, string Complemento)
        {
            try
            {
                saveFileDialog.FileName = "AvisoDeEntrada" + Complemento + ".xlsx";
                saveFileDialog.Filter = "Arquivos de Excel |*.xlsx";
                // Cancelling the dialog skips the export and shows no message.
                if (saveFileDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    // An OK result with an empty file name is ignored.
                    if (saveFileDialog.FileName.Length > 0)
                    {
                        // ExportToXlsx writes the view's rows to the chosen path and overwrites an
                        // existing file of that name.
                        aGridView.ExportToXlsx(saveFileDialog.FileName);
                        MessageBox.Show("Relatório exportado com sucesso", "Informação", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                }
            }
            catch
            {
                // Any exception in the try block, from the dialog or from the export, shows this
                // permission message. The exception's own text is not shown.
                MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada", "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }

        /// <summary>
        /// Builds the filter strings from every control and then runs the query for the active tab.
        /// Each piece begins with " and", so it can be appended to an existing WHERE clause.
        /// </summary>
        private void BtConsultar_Click(object sender, System.EventArgs e)
        {
            // Filtro collects conditions on the avi, forn and itens aliases. Filtro2 collects
            // conditions on the prod alias, and only queries whose case passes true as the last
            // argument use it.
            string Filtro = "";
            string Filtro2 = "";

            // Convert.ToInt32 turns the lookup's EditValue into a number so it can be compared
            // with the -1 "all" entry. The raw EditValue is what gets concatenated into the SQL.
            if (Convert.ToInt32(this.CbFornecedor.EditValue) != -1)
            {
                Filtro = Filtro + " and avi.fornecedor = " + this.CbFornecedor.EditValue;
            }
            if (Convert.ToInt32(this.CbCidades.EditValue) != -1)
            {
                Filtro = Filtro + " and forn.cidade = " + this.CbCidades.EditValue;
            }
            if (Convert.ToInt32(this.CbSituacao.EditValue) != -1)
            {
                // Situation 4 is not a stored value. It widens the filter to situations 2 and 3
                // together, so choosing 4 produces " and avi.situacao in (2,3) ".
                if (Convert.ToInt32(this.CbSituacao.EditValue) != 4)
                {
                    Filtro = Filtro + " and avi.situacao = " + this.CbSituacao.EditValue;
                }
                else if (Convert.ToInt32(this.CbSituacao.EditValue) == 4)
                {
                    Filtro = Filtro + " and avi.situacao in (2,3) ";
                }

            }
            if (Convert.ToInt32(this.CbFamilia.EditValue) != -1)
            {
                Filtro2 = Filtro2 + " and prod.familia_produto = " + this.CbFamilia.EditValue;
            }
            // Product codes are compared as text, so the -1 check uses the string "-1". Single
            // quotes are doubled to keep the literal valid: a code O'X becomes 'O''X'.
            if (Convert.ToString(this.CbProdutos.EditValue) != "-1")
            {
                Filtro = Filtro + " and itens.produto = '" + Convert.ToString(this.CbProdutos.EditValue).Replace("'", "''") + "'";
            }
            // Convert.ToString returns an empty string for a null EditValue, so an empty or
            // cleared box adds no order-number filter.
            if (Convert.ToString(this.TxtOC.EditValue) != "")
            {

                Filtro = Filtro + " and avi.ordem_compra = '" + Convert.ToString(this.TxtOC.EditValue).Replace("'", "''") + "'";
            }
            if (Convert.ToInt32(this.CbMarcaProdutos.EditValue) != -1)
            {
                Filtro2 = Filtro2 + " and prod.marca = " + this.CbMarcaProdutos.EditValue;
            }
            if (Convert.ToInt32(this.CbFiliais.EditValue) != -1)
            {
                Filtro = Filtro + " and avi.filial = " + this.CbFiliais.EditValue;
            }
            // A company group adds two subqueries on sist_grupo_empresa_item. They keep only rows
            // whose empresa, and separately whose filial, belong to the chosen group for the
            // current _empresa and _filial.
            if (Convert.ToInt32(this.CbGrupoEmpresas.EditValue) != -1)
            {
                Filtro = Filtro + " and avi.empresa in ( select grupo.empresa " +
                                          " from sist_grupo_empresa_item grupo " +
                                          " where grupo.grupo_empresa = " +
                                          this.CbGrupoEmpresas.EditValue + " and grupo.empresa1 =  " + _empresa + " and grupo.filial1 =  " + _filial + " )";

                Filtro = Filtro + " and avi.filial in ( select grupo.filial " +
                                          " from sist_grupo_empresa_item grupo " +
                                          " where grupo.grupo_empresa = " +
                                          this.CbGrupoEmpresas.EditValue + " and grupo.empresa1 =  " + _empresa + " and grupo.filial1 =   " + _filial + " )";
            }
            // The segment lookup filters on the supplier's tipo column.
            if (Convert.ToInt32(this.CbSegmentos.EditValue) != -1)
            {
                Filtro = Filtro + " and forn.tipo = " + this.CbSegmentos.EditValue;
            }
            // Each case names its data source, its query and the keyword that separates the
            // filterable part of the SQL from the rest. Tabs 0 and 11 split at "order by" and the
            // others at "group by". Every call passes true for f1. The last argument decides
            // whether the product filters in Filtro2 are added.
            switch (TbRelatorio.SelectedTabPageIndex)
            {
                case 0: FitroSQL(DsNotas, ((CustomSqlQuery)DsNotas.Queries["QryNotas"]).Sql, "QryNotas", "order by", Filtro, true, Filtro2, false); break;
                case 1: FitroSQL(DsProdutos, ((CustomSqlQuery)DsProdutos.Queries["QryProdutos"]).Sql, "QryProdutos", "order by", Filtro, true, Filtro2, true); break;
                case 2: FitroSQL(DsCurvaProd, ((CustomSqlQuery)DsCurvaProd.Queries["QryCurvaProd"]).Sql, "QryCurvaProd", "group by", Filtro, true, Filtro2, true); break;
                case 3: FitroSQL(DsCurvaFornecedor, ((CustomSqlQuery)DsCurvaFornecedor.Queries["QryCurvaFornecedor"]).Sql, "QryCurvaFornecedor", "group by", Filtro, true, Filtro2, true); break;
                case 4: FitroSQL(DsCurvaGrupoEco, ((CustomSqlQuery)DsCurvaGrupoEco.Queries["QryCurvaGrupoEco"]).Sql, "QryCurvaGrupoEco", "group by", Filtro, true, Filtro2, true); break;
                case 5: FitroSQL(DsAnaliseFamilia, ((CustomSqlQuery)DsAnaliseFamilia.Queries["QryAnaliseFamilia"]).Sql, "QryAnaliseFamilia", "group by", Filtro, true, Filtro2, true); break;
                case 6: FitroSQL(DsEmissao, ((CustomSqlQuery)DsEmissao.Queries["QryEmissao"]).Sql, "QryEmissao", "group by", Filtro, true, Filtro2, false); break;
                case 7: FitroSQL(DsFornecedor, ((CustomSqlQuery)DsFornecedor.Queries["QryFornecedor"]).Sql, "QryFornecedor", "group by", Filtro, true, Filtro2, false); break;
                case 8: FitroSQL(DsSituacao, ((CustomSqlQuery)DsSituacao.Queries["QrySituacao"]).Sql, "QrySituacao", "group by", Filtro, true, Filtro2, false); break;
                case 9: FitroSQL(DsNF, ((CustomSqlQuery)DsNF.Queries["QryNF"]).Sql, "QryNF", "group by", Filtro, true, Filtro2, false); break;
                case 10: FitroSQL(DsEntradaPeriodo, ((CustomSqlQuery)DsEntradaPeriodo.Queries["QryEntradaPeriodo"]).Sql, "QryEntradaPeriodo", "group by", Filtro, true, Filtro2, true); break;
                case 11: FitroSQL(DsaTransportadora, ((CustomSqlQuery)DsaTransportadora.Queries["QryTransportadora"]).Sql, "QryTransportadora", "order by", Filtro, true, Filtro2, false); break;
                default: break;
            }
        }
        /// <summary>
        /// Temporarily rewrites the named query so the filters sit just before the keyword in
        /// stipo, sets the parameters, fills Ds and restores the query text. The finally block
        /// makes the restore happen even when Fill throws.
        /// </summary>
        private void FitroSQL(SqlDataSource Ds, string SqlOrigem, string Qry, string stipo, string sFiltro, bool f1, string sFiltro2, bool f2)
        {
            // SqlOrigem is reloaded from the query itself. The text restored at the end is
            // therefore exactly what was stored before this call.
            SqlOrigem = ((CustomSqlQuery)Ds.Queries[Qry]).Sql;
            // IndexOf finds the first occurrence of the keyword, compared case-sensitively. If the
            // keyword is missing, i1 is -1 and Substring throws before the try block, leaving the
            // query text unchanged.
            int i1 = ((CustomSqlQuery)Ds.Queries[Qry]).Sql.IndexOf(stipo);
            // S1 is everything before the keyword and S2 is the keyword and everything after it.
            // For "select ... where a=1 group by x", S1 is "select ... where a=1 " and S2 is
            // "group by x".
            string S1 = ((CustomSqlQuery)Ds.Queries[Qry]).Sql.Substring(0, i1);
            string S2 = ((CustomSqlQuery)Ds.Queries[Qry]).Sql.Substring(i1);

            // With both flags true, both filter strings go between S1 and S2. With f2 false, only
            // sFiltro is inserted. Spaces on each side stop the filter from running into the
            // surrounding SQL.
            if (f1 == true && f2 != false)
            {
                ((CustomSqlQuery)Ds.Queries[Qry]).Sql = S1 + " " + sFiltro + sFiltro2 + " ";
            }
            else if (f1 == true && f2 == false)
            {
                ((CustomSqlQuery)Ds.Queries[Qry]).Sql = S1 + " " + sFiltro + " ";
            }
            else if (f1 == false)
            {
                // With f1 false, only sFiltro2 is inserted, and only when f2 is true.
                if (f2 == true)
                {
                    ((CustomSqlQuery)Ds.Queries[Qry]).Sql = S1 + " " + sFiltro2 + " ";
                }
            }

            // Appending S2 rebuilds the full statement, for example "select ... where a=1  and
            // avi.filial = 2 group by x".
            try
            {
                ((CustomSqlQuery)Ds.Queries[Qry]).Sql = ((CustomSqlQuery)Ds.Queries[Qry]).Sql + S2;

                // Every query reached from BtConsultar_Click must declare parameters named
                // empresa, data_inicial and data_final. The values are set on the query's
                // parameter collection before the fill.
                IParameter prmEmpresa = ParameterHelper.GetByName(Ds.Queries[Qry].Parameters, "empresa");
                prmEmpresa.Value = _empresa;

                IParameter prmDataInicial = ParameterHelper.GetByName(Ds.Queries[Qry].Parameters, "data_inicial");
                // The DateTime values of the date editors bound the period.
                prmDataInicial.Value = EdDataInicial.DateTime;

                IParameter prmDataFinal = ParameterHelper.GetByName(Ds.Queries[Qry].Parameters, "data_final");
                prmDataFinal.Value = EdDataFinal.DateTime;

                // Fill runs the modified SQL. Grids bound to this data source then show the new
                // rows.
                Ds.Fill();
            }
            finally
            {
                ((CustomSqlQuery)Ds.Queries[Qry]).Sql = SqlOrigem;
            }
        }
    }
}
