using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using ClasseBelvebex;
using DevExpress.Utils;
using DevExpress.XtraGrid.Columns;

namespace FormRelatAvisoArvore
{
    public partial class FmRelatorio : Form
    {
        /// <summary>
        /// Designer-built layout; CustomSqlQuery parameter values here are design-time samples,
        /// replaced at run time.
        /// </summary>
        private void InitializeComponent()
        {
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery1 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter1 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter2 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter3 = new DevExpress.DataAccess.Sql.QueryParameter();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FmRelatorio));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery2 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter4 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter5 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter6 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery3 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter7 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter8 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter9 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.ConnectionParameters.OracleConnectionParameters oracleConnectionParameters1 = new DevExpress.DataAccess.ConnectionParameters.OracleConnectionParameters();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery4 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery5 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter10 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter11 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery6 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery7 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter12 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery8 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery9 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery10 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter13 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter14 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery11 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter15 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery12 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter16 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery13 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter17 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter18 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter19 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery14 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter20 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter21 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter22 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery15 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter23 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter24 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter25 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery16 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter26 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter27 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter28 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery17 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter29 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter30 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter31 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery18 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter32 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter33 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter34 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery19 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter35 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter36 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter37 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery20 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter38 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter39 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter40 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery21 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter41 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter42 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter43 = new DevExpress.DataAccess.Sql.QueryParameter();
            this.DsNotas = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.DsProdutos = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.DsCurvaProd = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.PnTop = new DevExpress.XtraEditors.PanelControl();
            this.TxtOC = new DevExpress.XtraEditors.TextEdit();
            this.labelControl14 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl11 = new DevExpress.XtraEditors.LabelControl();
            this.CbSegmentos = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilSegmentosBindingSource = new System.Windows.Forms.BindingSource();
            this.DsFiltros = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.labelControl10 = new DevExpress.XtraEditors.LabelControl();
            this.CbGrupoEmpresas = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilGrupoEmpresasBindingSource = new System.Windows.Forms.BindingSource();
            this.labelControl9 = new DevExpress.XtraEditors.LabelControl();
            this.CbMarcaProdutos = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilMarcaProdutosBindingSource = new System.Windows.Forms.BindingSource();
            this.labelControl8 = new DevExpress.XtraEditors.LabelControl();
            this.CbProdutos = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilProdutosBindingSource = new System.Windows.Forms.BindingSource();
            this.labelControl7 = new DevExpress.XtraEditors.LabelControl();
            this.CbSituacao = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilSituacoesBindingSource = new System.Windows.Forms.BindingSource();
            this.labelControl6 = new DevExpress.XtraEditors.LabelControl();
            this.CbFamilia = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilFamiliaProdutosBindingSource = new System.Windows.Forms.BindingSource();
            this.labelControl5 = new DevExpress.XtraEditors.LabelControl();
            this.CbCidades = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilCidadesBindingSource = new System.Windows.Forms.BindingSource();
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.CbFiliais = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilFiliaisBindingSource = new System.Windows.Forms.BindingSource();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.CbFornecedor = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilClientesBindingSource = new System.Windows.Forms.BindingSource();
            this.BtContrair = new DevExpress.XtraEditors.SimpleButton();
            this.BtExpandir = new DevExpress.XtraEditors.SimpleButton();
            this.groupControl1 = new DevExpress.XtraEditors.GroupControl();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.EdDataFinal = new DevExpress.XtraEditors.DateEdit();
            this.EdDataInicial = new DevExpress.XtraEditors.DateEdit();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.BtConsultar = new DevExpress.XtraEditors.SimpleButton();
            this.BtExcel = new DevExpress.XtraEditors.SimpleButton();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.GdCurvaProd = new DevExpress.XtraGrid.GridControl();
            this.GvCurvaProd = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDESC_PRODUTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRIMEIRA_COMPRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colULTIMA_COMPRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPORCENTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView18 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbTranportadora = new DevExpress.XtraTab.XtraTabPage();
            this.GdTransportadora = new DevExpress.XtraGrid.GridControl();
            this.GvTransportadora = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridColumn4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn8 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn9 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn10 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn11 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn12 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn13 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn14 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn15 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn16 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_TRANSPORTADOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_FRETE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_CUSTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_IPI3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemCalcEdit3 = new DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit();
            this.gridView6 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridView14 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridView2 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.GdProdutos = new DevExpress.XtraGrid.GridControl();
            this.GvProdutos = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDESC_PRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colMES_ANO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FORNECEDOR1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOTA_FISCAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUNIDADE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ICMS = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_IPI = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_SUBST_TRIBUT = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_VENDA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemCalcEdit2 = new DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit();
            this.gridView19 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbEntradaPeriodo = new DevExpress.XtraTab.XtraTabPage();
            this.GdEntradaPeriodo = new DevExpress.XtraGrid.GridControl();
            this.GvEntradaPeriodo = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDESC_PRODUTO3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE9 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA9 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA9 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView3 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.GdNotas = new DevExpress.XtraGrid.GridControl();
            this.GvNotas = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colMES_ANO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FORNECEDOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colORDEM_COMPRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colEMISSAOFORN = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESCRICAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRECO_UNITARIO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_VENDA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENT2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_EMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemCalcEdit1 = new DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit();
            this.gridView4 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridView20 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbSTIPI = new DevExpress.XtraTab.XtraTabPage();
            this.GdNF = new DevExpress.XtraGrid.GridControl();
            this.GvNF = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colEMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNF = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRODUTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESCRICAO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRECO_UNITARIO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ICMS1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_IPI1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ICMS_SUB1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ST_IPI = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView12 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridView5 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbSituacao = new DevExpress.XtraTab.XtraTabPage();
            this.GdSituacao = new DevExpress.XtraGrid.GridControl();
            this.GvSituacao = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colSITUACAO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_EMISSAO4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FORNECEDOR4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOTA_FISCAL3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDES = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA8 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENTSit = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_CANCTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colMOTIVO_CANCTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView11 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridView7 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.GdCurvaGrupoEco = new DevExpress.XtraGrid.GridControl();
            this.GvCurvaGrupoEco = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colCOD = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESCRICAO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRIMEIRA_COMPRA2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colULTIMA_COMPRA2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView16 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbCliente = new DevExpress.XtraTab.XtraTabPage();
            this.GdFornecedor = new DevExpress.XtraGrid.GridControl();
            this.GvFornecedor = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colNOME_FORNECEDOR3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_EMISSAO3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOTA_FISCAL2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSITUACAO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView10 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridView8 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.GdAnaliseFamilia = new DevExpress.XtraGrid.GridControl();
            this.GvAnaliseFamilia = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDESC_FAMILIA_PRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESC_PRODUTO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRIMEIRA_COMPRA3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colULTIMA_COMPRA3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView15 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbEmissao = new DevExpress.XtraTab.XtraTabPage();
            this.GdEmissao = new DevExpress.XtraGrid.GridControl();
            this.GvEmissao = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDATA_EMISSAO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDOCTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FORNECEDOR2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSITUACAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView9 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbAnaliseFamiliaProd = new DevExpress.XtraTab.XtraTabPage();
            this.TbCurvaABCGrupo = new DevExpress.XtraTab.XtraTabPage();
            this.TbCurvaABCClientes = new DevExpress.XtraTab.XtraTabPage();
            this.GdCurvaFornecedor = new DevExpress.XtraGrid.GridControl();
            this.GvCurvaFornecedor = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colFORN = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRIMEIRA_COMPRA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colULTIMA_COMPRA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENTVALORNOTA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView17 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbCurvaABCProd = new DevExpress.XtraTab.XtraTabPage();
            this.TpProdutos = new DevExpress.XtraTab.XtraTabPage();
            this.TpNotas = new DevExpress.XtraTab.XtraTabPage();
            this.TbRelatorio = new DevExpress.XtraTab.XtraTabControl();
            this.DsNF = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.DsSituacao = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.DsFornecedor = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.DsEmissao = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.DsAnaliseFamilia = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.DsCurvaGrupoEco = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.DsEntradaPeriodo = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.DsaTransportadora = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel();
            this.DsCurvaFornecedor = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.colPERCENT = new DevExpress.XtraGrid.Columns.GridColumn();
            ((System.ComponentModel.ISupportInitialize)(this.PnTop)).BeginInit();
            this.PnTop.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtOC.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSegmentos.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilSegmentosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbGrupoEmpresas.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilGrupoEmpresasBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbMarcaProdutos.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilMarcaProdutosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProdutos.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilProdutosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSituacao.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilSituacoesBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFamilia.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilFamiliaProdutosBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCidades.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilCidadesBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFiliais.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilFiliaisBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFornecedor.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilClientesBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).BeginInit();
            this.groupControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFinal.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFinal.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataInicial.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataInicial.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaProd)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaProd)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView18)).BeginInit();
            this.TbTranportadora.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdTransportadora)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvTransportadora)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView14)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdProdutos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvProdutos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView19)).BeginInit();
            this.TbEntradaPeriodo.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdEntradaPeriodo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvEntradaPeriodo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdNotas)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvNotas)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView20)).BeginInit();
            this.TbSTIPI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdNF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvNF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView12)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView5)).BeginInit();
            this.TbSituacao.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdSituacao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvSituacao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView11)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView7)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaGrupoEco)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaGrupoEco)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView16)).BeginInit();
            this.TbCliente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView10)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView8)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdAnaliseFamilia)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvAnaliseFamilia)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView15)).BeginInit();
            this.TbEmissao.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdEmissao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvEmissao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView9)).BeginInit();
            this.TbAnaliseFamiliaProd.SuspendLayout();
            this.TbCurvaABCGrupo.SuspendLayout();
            this.TbCurvaABCClientes.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView17)).BeginInit();
            this.TbCurvaABCProd.SuspendLayout();
            this.TpProdutos.SuspendLayout();
            this.TpNotas.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TbRelatorio)).BeginInit();
            this.TbRelatorio.SuspendLayout();
            this.SuspendLayout();
            // 
            // DsNotas
            // 
            this.DsNotas.ConnectionName = "localhost:1521/XE_Connection";
            this.DsNotas.Name = "DsNotas";
            customSqlQuery1.Name = "QryNotas";
            queryParameter1.Name = "data_inicial";
            queryParameter1.Type = typeof(System.DateTime);
            queryParameter1.ValueInfo = "2016-03-01";
            queryParameter2.Name = "data_final";
            queryParameter2.Type = typeof(System.DateTime);
            queryParameter2.ValueInfo = "2016-03-31";
            queryParameter3.Name = "empresa";
            queryParameter3.Type = typeof(int);
            queryParameter3.ValueInfo = "999";
            customSqlQuery1.Parameters.Add(queryParameter1);
            customSqlQuery1.Parameters.Add(queryParameter2);
            customSqlQuery1.Parameters.Add(queryParameter3);
            customSqlQuery1.Sql = resources.GetString("customSqlQuery1.Sql");
            this.DsNotas.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1});
            this.DsNotas.ResultSchemaSerializable = resources.GetString("DsNotas.ResultSchemaSerializable");
            // 
            // DsProdutos
            // 
            this.DsProdutos.ConnectionName = "localhost:1521/XE_Connection";
            this.DsProdutos.Name = "DsProdutos";
            customSqlQuery2.Name = "QryProdutos";
            queryParameter4.Name = "empresa";
            queryParameter4.Type = typeof(int);
            queryParameter4.ValueInfo = "999";
            queryParameter5.Name = "data_inicial";
            queryParameter5.Type = typeof(System.DateTime);
            queryParameter5.ValueInfo = "2016-03-01";
            queryParameter6.Name = "data_final";
            queryParameter6.Type = typeof(System.DateTime);
            queryParameter6.ValueInfo = "2016-03-31";
            customSqlQuery2.Parameters.Add(queryParameter4);
            customSqlQuery2.Parameters.Add(queryParameter5);
            customSqlQuery2.Parameters.Add(queryParameter6);
            customSqlQuery2.Sql = resources.GetString("customSqlQuery2.Sql");
            this.DsProdutos.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery2});
            this.DsProdutos.ResultSchemaSerializable = resources.GetString("DsProdutos.ResultSchemaSerializable");
            // 
            // DsCurvaProd
            // 
            this.DsCurvaProd.ConnectionName = "localhost:1521/XE_Connection";
            this.DsCurvaProd.Name = "DsCurvaProd";
            customSqlQuery3.Name = "QryCurvaProd";
            queryParameter7.Name = "empresa";
            queryParameter7.Type = typeof(int);
            queryParameter7.ValueInfo = "0";
            queryParameter8.Name = "data_inicial";
            queryParameter8.Type = typeof(System.DateTime);
            queryParameter8.ValueInfo = "2016-05-16";
            queryParameter9.Name = "data_final";
            queryParameter9.Type = typeof(System.DateTime);
            queryParameter9.ValueInfo = "2016-05-16";
            customSqlQuery3.Parameters.Add(queryParameter7);
            customSqlQuery3.Parameters.Add(queryParameter8);
            customSqlQuery3.Parameters.Add(queryParameter9);
            customSqlQuery3.Sql = resources.GetString("customSqlQuery3.Sql");
            this.DsCurvaProd.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery3});
            this.DsCurvaProd.ResultSchemaSerializable = resources.GetString("DsCurvaProd.ResultSchemaSerializable");
            // 
            // PnTop
            // 
            this.PnTop.Controls.Add(this.TxtOC);
            this.PnTop.Controls.Add(this.labelControl14);
            this.PnTop.Controls.Add(this.labelControl11);
            this.PnTop.Controls.Add(this.CbSegmentos);
            this.PnTop.Controls.Add(this.labelControl10);
            this.PnTop.Controls.Add(this.CbGrupoEmpresas);
            this.PnTop.Controls.Add(this.labelControl9);
            this.PnTop.Controls.Add(this.CbMarcaProdutos);
            this.PnTop.Controls.Add(this.labelControl8);
            this.PnTop.Controls.Add(this.CbProdutos);
            this.PnTop.Controls.Add(this.labelControl7);
            this.PnTop.Controls.Add(this.CbSituacao);
            this.PnTop.Controls.Add(this.labelControl6);
            this.PnTop.Controls.Add(this.CbFamilia);
            this.PnTop.Controls.Add(this.labelControl5);
            this.PnTop.Controls.Add(this.CbCidades);
            this.PnTop.Controls.Add(this.labelControl4);
            this.PnTop.Controls.Add(this.CbFiliais);
            this.PnTop.Controls.Add(this.labelControl3);
            this.PnTop.Controls.Add(this.CbFornecedor);
            this.PnTop.Controls.Add(this.BtContrair);
            this.PnTop.Controls.Add(this.BtExpandir);
            this.PnTop.Controls.Add(this.groupControl1);
            this.PnTop.Controls.Add(this.BtConsultar);
            this.PnTop.Controls.Add(this.BtExcel);
            this.PnTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.PnTop.Location = new System.Drawing.Point(0, 0);
            this.PnTop.Name = "PnTop";
            this.PnTop.Size = new System.Drawing.Size(1155, 144);
            this.PnTop.TabIndex = 1;
            // 
            // TxtOC
            // 
            this.TxtOC.EditValue = "";
            this.TxtOC.Location = new System.Drawing.Point(831, 110);
            this.TxtOC.Margin = new System.Windows.Forms.Padding(2);
            this.TxtOC.Name = "TxtOC";
            this.TxtOC.Size = new System.Drawing.Size(75, 20);
            this.TxtOC.TabIndex = 31;
            // 
            // labelControl14
            // 
            this.labelControl14.Location = new System.Drawing.Point(834, 94);
            this.labelControl14.Name = "labelControl14";
            this.labelControl14.Size = new System.Drawing.Size(72, 13);
            this.labelControl14.TabIndex = 30;
            this.labelControl14.Text = "Ordem Compra";
            // 
            // labelControl11
            // 
            this.labelControl11.Location = new System.Drawing.Point(574, 92);
            this.labelControl11.Name = "labelControl11";
            this.labelControl11.Size = new System.Drawing.Size(48, 13);
            this.labelControl11.TabIndex = 24;
            this.labelControl11.Text = "Segmento";
            // 
            // CbSegmentos
            // 
            this.CbSegmentos.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbSegmentos.Location = new System.Drawing.Point(574, 110);
            this.CbSegmentos.Name = "CbSegmentos";
            this.CbSegmentos.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbSegmentos.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 25, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "Nome", 70, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbSegmentos.Properties.DataSource = this.qFilSegmentosBindingSource;
            this.CbSegmentos.Properties.DisplayMember = "NOME";
            this.CbSegmentos.Properties.ValueMember = "CODIGO";
            this.CbSegmentos.Size = new System.Drawing.Size(252, 20);
            this.CbSegmentos.TabIndex = 8;
            // 
            // qFilSegmentosBindingSource
            // 
            this.qFilSegmentosBindingSource.DataMember = "QFilSegmentos";
            this.qFilSegmentosBindingSource.DataSource = this.DsFiltros;
            // 
            // DsFiltros
            // 
            this.DsFiltros.ConnectionName = "192.168.7.2:1521/XE_Connection";
            oracleConnectionParameters1.ServerName = "192.168.7.2:1521/XE";
            this.DsFiltros.ConnectionParameters = oracleConnectionParameters1;
            this.DsFiltros.Name = "DsFiltros";
            customSqlQuery4.Name = "QFilFornecedores";
            customSqlQuery4.Sql = "select codigo, decode(nome, null, nome_fantasia, nome) nome \r\n  from v_cpag_fo" +
    "rnecedor \r\n  where baixa is null \r\nunion all \r\n  select -1 codigo, \'Todos os Fo" +
    "rnecedoes\' nome from dual \r\n  order by 2";
            customSqlQuery5.Name = "QFilFiliais";
            queryParameter10.Name = "empresa";
            queryParameter10.Type = typeof(int);
            queryParameter10.ValueInfo = "0";
            queryParameter11.Name = "usuario";
            queryParameter11.Type = typeof(int);
            queryParameter11.ValueInfo = "0";
            customSqlQuery5.Parameters.Add(queryParameter10);
            customSqlQuery5.Parameters.Add(queryParameter11);
            customSqlQuery5.Sql = resources.GetString("customSqlQuery5.Sql");
            customSqlQuery6.Name = "QFilSegmentos";
            customSqlQuery6.Sql = "select codigo, descricao || \' (\'||codigo||\')\' nome \r\n from cpag_tipo_fornecedor \r" +
    "\n union all \r\nselect -1 codigo, \'Todos os segmentos\' nome from dual \r\n order by" +
    " 2";
            customSqlQuery7.Name = "QFilProdutos";
            queryParameter12.Name = "empresa";
            queryParameter12.Type = typeof(int);
            queryParameter12.ValueInfo = "0";
            customSqlQuery7.Parameters.Add(queryParameter12);
            customSqlQuery7.Sql = resources.GetString("customSqlQuery7.Sql");
            customSqlQuery8.Name = "QFilCidades";
            customSqlQuery8.Sql = "select a.codigo, f_sist_retorna_cidade(codigo) nome\r\n  from sist_cidade a\r\nunion" +
    " all \r\n  select -1 codigo, \'Todas as cidades\' nome from dual \r\n  order by 2";
            customSqlQuery9.Name = "QFilSituacoes";
            customSqlQuery9.Sql = resources.GetString("customSqlQuery9.Sql");
            customSqlQuery10.Name = "QFilGrupoEmpresas";
            queryParameter13.Name = "empresa";
            queryParameter13.Type = typeof(int);
            queryParameter13.ValueInfo = "0";
            queryParameter14.Name = "filial";
            queryParameter14.Type = typeof(int);
            queryParameter14.ValueInfo = "0";
            customSqlQuery10.Parameters.Add(queryParameter13);
            customSqlQuery10.Parameters.Add(queryParameter14);
            customSqlQuery10.Sql = "select codigo, descricao \r\n  from sist_grupo_empresa \r\n where empresa = :empre" +
    "sa\r\n   and filial = :filial\r\nunion all \r\n  select -1, \'Todos\' descricao from d" +
    "ual\r\n  order by 2";
            customSqlQuery11.Name = "QFilFamiliaProdutos";
            queryParameter15.Name = "empresa";
            queryParameter15.Type = typeof(int);
            queryParameter15.ValueInfo = "0";
            customSqlQuery11.Parameters.Add(queryParameter15);
            customSqlQuery11.Sql = "select codigo, codigo || \'-\' || nome nome \r\n  from admm_familia_produto \r\n  where" +
    " empresa =  :empresa\r\nunion all select -1 codigo, \'Todas as Familias\' nome from" +
    " dual \r\n  order by nome";
            customSqlQuery12.Name = "QFilMarcaProdutos";
            queryParameter16.Name = "empresa";
            queryParameter16.Type = typeof(int);
            queryParameter16.ValueInfo = "0";
            customSqlQuery12.Parameters.Add(queryParameter16);
            customSqlQuery12.Sql = "select codigo, codigo || \'-\' || descricao nome \r\n  from enge_produto_marca \r\n whe" +
    "re empresa = :empresa\r\n union all select -1 codigo, \'Todas as Marcas\' nome from" +
    " dual \r\n order by nome";
            this.DsFiltros.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery4,
            customSqlQuery5,
            customSqlQuery6,
            customSqlQuery7,
            customSqlQuery8,
            customSqlQuery9,
            customSqlQuery10,
            customSqlQuery11,
            customSqlQuery12});
            this.DsFiltros.ResultSchemaSerializable = resources.GetString("DsFiltros.ResultSchemaSerializable");
            // 
            // labelControl10
            // 
            this.labelControl10.Location = new System.Drawing.Point(574, 47);
            this.labelControl10.Name = "labelControl10";
            this.labelControl10.Size = new System.Drawing.Size(93, 13);
            this.labelControl10.TabIndex = 22;
            this.labelControl10.Text = "Grupo de Empresas";
            // 
            // CbGrupoEmpresas
            // 
            this.CbGrupoEmpresas.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbGrupoEmpresas.Location = new System.Drawing.Point(574, 65);
            this.CbGrupoEmpresas.Name = "CbGrupoEmpresas";
            this.CbGrupoEmpresas.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbGrupoEmpresas.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 25, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Descrição", 70, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbGrupoEmpresas.Properties.DataSource = this.qFilGrupoEmpresasBindingSource;
            this.CbGrupoEmpresas.Properties.DisplayMember = "DESCRICAO";
            this.CbGrupoEmpresas.Properties.ValueMember = "CODIGO";
            this.CbGrupoEmpresas.Size = new System.Drawing.Size(252, 20);
            this.CbGrupoEmpresas.TabIndex = 7;
            // 
            // qFilGrupoEmpresasBindingSource
            // 
            this.qFilGrupoEmpresasBindingSource.DataMember = "QFilGrupoEmpresas";
            this.qFilGrupoEmpresasBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl9
            // 
            this.labelControl9.Location = new System.Drawing.Point(293, 92);
            this.labelControl9.Name = "labelControl9";
            this.labelControl9.Size = new System.Drawing.Size(85, 13);
            this.labelControl9.TabIndex = 20;
            this.labelControl9.Text = "Marca de Produto";
            // 
            // CbMarcaProdutos
            // 
            this.CbMarcaProdutos.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbMarcaProdutos.Location = new System.Drawing.Point(293, 110);
            this.CbMarcaProdutos.Name = "CbMarcaProdutos";
            this.CbMarcaProdutos.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbMarcaProdutos.Properties.DataSource = this.qFilMarcaProdutosBindingSource;
            this.CbMarcaProdutos.Properties.DisplayMember = "NOME";
            this.CbMarcaProdutos.Properties.ValueMember = "CODIGO";
            this.CbMarcaProdutos.Size = new System.Drawing.Size(275, 20);
            this.CbMarcaProdutos.TabIndex = 5;
            // 
            // qFilMarcaProdutosBindingSource
            // 
            this.qFilMarcaProdutosBindingSource.DataMember = "QFilMarcaProdutos";
            this.qFilMarcaProdutosBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl8
            // 
            this.labelControl8.Location = new System.Drawing.Point(293, 47);
            this.labelControl8.Name = "labelControl8";
            this.labelControl8.Size = new System.Drawing.Size(38, 13);
            this.labelControl8.TabIndex = 18;
            this.labelControl8.Text = "Produto";
            // 
            // CbProdutos
            // 
            this.CbProdutos.EditValue = "-1";
            this.CbProdutos.Location = new System.Drawing.Point(293, 65);
            this.CbProdutos.Name = "CbProdutos";
            this.CbProdutos.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbProdutos.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("PRODUTO", "Código", 25, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Descrição", 75, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbProdutos.Properties.DataSource = this.qFilProdutosBindingSource;
            this.CbProdutos.Properties.DisplayMember = "DESCRICAO";
            this.CbProdutos.Properties.ValueMember = "PRODUTO";
            this.CbProdutos.Size = new System.Drawing.Size(275, 20);
            this.CbProdutos.TabIndex = 4;
            // 
            // qFilProdutosBindingSource
            // 
            this.qFilProdutosBindingSource.DataMember = "QFilProdutos";
            this.qFilProdutosBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl7
            // 
            this.labelControl7.Location = new System.Drawing.Point(12, 92);
            this.labelControl7.Name = "labelControl7";
            this.labelControl7.Size = new System.Drawing.Size(41, 13);
            this.labelControl7.TabIndex = 16;
            this.labelControl7.Text = "Situação";
            // 
            // CbSituacao
            // 
            this.CbSituacao.EditValue = "-1";
            this.CbSituacao.Location = new System.Drawing.Point(12, 110);
            this.CbSituacao.Name = "CbSituacao";
            this.CbSituacao.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbSituacao.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 25, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "Nome", 70, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbSituacao.Properties.DataSource = this.qFilSituacoesBindingSource;
            this.CbSituacao.Properties.DisplayMember = "NOME";
            this.CbSituacao.Properties.ValueMember = "CODIGO";
            this.CbSituacao.Size = new System.Drawing.Size(275, 20);
            this.CbSituacao.TabIndex = 2;
            // 
            // qFilSituacoesBindingSource
            // 
            this.qFilSituacoesBindingSource.DataMember = "QFilSituacoes";
            this.qFilSituacoesBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl6
            // 
            this.labelControl6.Location = new System.Drawing.Point(293, 7);
            this.labelControl6.Name = "labelControl6";
            this.labelControl6.Size = new System.Drawing.Size(93, 13);
            this.labelControl6.TabIndex = 14;
            this.labelControl6.Text = "Família de Produtos";
            // 
            // CbFamilia
            // 
            this.CbFamilia.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbFamilia.Location = new System.Drawing.Point(293, 25);
            this.CbFamilia.Name = "CbFamilia";
            this.CbFamilia.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFamilia.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 25, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "Família", 75, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbFamilia.Properties.DataSource = this.qFilFamiliaProdutosBindingSource;
            this.CbFamilia.Properties.DisplayMember = "NOME";
            this.CbFamilia.Properties.ValueMember = "CODIGO";
            this.CbFamilia.Size = new System.Drawing.Size(275, 20);
            this.CbFamilia.TabIndex = 3;
            // 
            // qFilFamiliaProdutosBindingSource
            // 
            this.qFilFamiliaProdutosBindingSource.DataMember = "QFilFamiliaProdutos";
            this.qFilFamiliaProdutosBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl5
            // 
            this.labelControl5.Location = new System.Drawing.Point(12, 47);
            this.labelControl5.Name = "labelControl5";
            this.labelControl5.Size = new System.Drawing.Size(38, 13);
            this.labelControl5.TabIndex = 12;
            this.labelControl5.Text = "Cidades";
            // 
            // CbCidades
            // 
            this.CbCidades.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbCidades.Location = new System.Drawing.Point(12, 65);
            this.CbCidades.Name = "CbCidades";
            this.CbCidades.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbCidades.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 20, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "Cidade", 80, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbCidades.Properties.DataSource = this.qFilCidadesBindingSource;
            this.CbCidades.Properties.DisplayMember = "NOME";
            this.CbCidades.Properties.ValueMember = "CODIGO";
            this.CbCidades.Size = new System.Drawing.Size(275, 20);
            this.CbCidades.TabIndex = 1;
            // 
            // qFilCidadesBindingSource
            // 
            this.qFilCidadesBindingSource.DataMember = "QFilCidades";
            this.qFilCidadesBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(574, 7);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(25, 13);
            this.labelControl4.TabIndex = 10;
            this.labelControl4.Text = "Filiais";
            // 
            // CbFiliais
            // 
            this.CbFiliais.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbFiliais.Location = new System.Drawing.Point(574, 25);
            this.CbFiliais.Name = "CbFiliais";
            this.CbFiliais.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFiliais.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO_FILIAL", "Código", 50, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME_FILIAL", "Filial", 200, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbFiliais.Properties.DataSource = this.qFilFiliaisBindingSource;
            this.CbFiliais.Properties.DisplayMember = "NOME_FILIAL";
            this.CbFiliais.Properties.ValueMember = "CODIGO_FILIAL";
            this.CbFiliais.Size = new System.Drawing.Size(252, 20);
            this.CbFiliais.TabIndex = 6;
            // 
            // qFilFiliaisBindingSource
            // 
            this.qFilFiliaisBindingSource.DataMember = "QFilFiliais";
            this.qFilFiliaisBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(12, 7);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(55, 13);
            this.labelControl3.TabIndex = 8;
            this.labelControl3.Text = "Fornecedor";
            // 
            // CbFornecedor
            // 
            this.CbFornecedor.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbFornecedor.Location = new System.Drawing.Point(12, 25);
            this.CbFornecedor.Name = "CbFornecedor";
            this.CbFornecedor.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFornecedor.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 75, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "Nome", 400, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbFornecedor.Properties.DataSource = this.qFilClientesBindingSource;
            this.CbFornecedor.Properties.DisplayMember = "NOME";
            this.CbFornecedor.Properties.NullText = "";
            this.CbFornecedor.Properties.ValueMember = "CODIGO";
            this.CbFornecedor.Size = new System.Drawing.Size(275, 20);
            this.CbFornecedor.TabIndex = 0;
            // 
            // qFilClientesBindingSource
            // 
            this.qFilClientesBindingSource.DataMember = "QFilFornecedores";
            this.qFilClientesBindingSource.DataSource = this.DsFiltros;
            // 
            // BtContrair
            // 
            this.BtContrair.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.BtContrair.Image = ((System.Drawing.Image)(resources.GetObject("BtContrair.Image")));
            this.BtContrair.Location = new System.Drawing.Point(1033, 107);
            this.BtContrair.Name = "BtContrair";
            this.BtContrair.Size = new System.Drawing.Size(24, 23);
            this.BtContrair.TabIndex = 14;
            this.BtContrair.Text = "-";
            this.BtContrair.ToolTip = "Contrair Grupos";
            this.BtContrair.Click += new System.EventHandler(this.BtContrair_Click);
            // 
            // BtExpandir
            // 
            this.BtExpandir.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.BtExpandir.Image = ((System.Drawing.Image)(resources.GetObject("BtExpandir.Image")));
            this.BtExpandir.Location = new System.Drawing.Point(1007, 107);
            this.BtExpandir.Name = "BtExpandir";
            this.BtExpandir.Size = new System.Drawing.Size(24, 23);
            this.BtExpandir.TabIndex = 13;
            this.BtExpandir.Text = "+";
            this.BtExpandir.ToolTip = "Expandir Grupos";
            this.BtExpandir.Click += new System.EventHandler(this.BtExpandir_Click_1);
            // 
            // groupControl1
            // 
            this.groupControl1.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.groupControl1.AppearanceCaption.Font = new System.Drawing.Font("Tahoma", 8F);
            this.groupControl1.AppearanceCaption.Options.UseFont = true;
            this.groupControl1.Controls.Add(this.labelControl2);
            this.groupControl1.Controls.Add(this.EdDataFinal);
            this.groupControl1.Controls.Add(this.EdDataInicial);
            this.groupControl1.Controls.Add(this.labelControl1);
            this.groupControl1.Location = new System.Drawing.Point(922, 47);
            this.groupControl1.Name = "groupControl1";
            this.groupControl1.Size = new System.Drawing.Size(221, 58);
            this.groupControl1.TabIndex = 9;
            this.groupControl1.Text = "Período de Emissão";
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(115, 21);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(48, 13);
            this.labelControl2.TabIndex = 6;
            this.labelControl2.Text = "Data Final";
            // 
            // EdDataFinal
            // 
            this.EdDataFinal.EditValue = null;
            this.EdDataFinal.Location = new System.Drawing.Point(115, 34);
            this.EdDataFinal.Name = "EdDataFinal";
            this.EdDataFinal.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFinal.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFinal.Properties.WeekDayAbbreviationLength = 1;
            this.EdDataFinal.Size = new System.Drawing.Size(100, 20);
            this.EdDataFinal.TabIndex = 11;
            // 
            // EdDataInicial
            // 
            this.EdDataInicial.EditValue = null;
            this.EdDataInicial.Location = new System.Drawing.Point(9, 34);
            this.EdDataInicial.Name = "EdDataInicial";
            this.EdDataInicial.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataInicial.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataInicial.Properties.WeekDayAbbreviationLength = 1;
            this.EdDataInicial.Size = new System.Drawing.Size(100, 20);
            this.EdDataInicial.TabIndex = 10;
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(9, 21);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(53, 13);
            this.labelControl1.TabIndex = 3;
            this.labelControl1.Text = "Data Inicial";
            // 
            // BtConsultar
            // 
            this.BtConsultar.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.BtConsultar.Image = ((System.Drawing.Image)(resources.GetObject("BtConsultar.Image")));
            this.BtConsultar.Location = new System.Drawing.Point(922, 107);
            this.BtConsultar.Name = "BtConsultar";
            this.BtConsultar.Size = new System.Drawing.Size(80, 23);
            this.BtConsultar.TabIndex = 12;
            this.BtConsultar.Text = "Consultar";
            this.BtConsultar.Click += new System.EventHandler(this.BtConsultar_Click);
            // 
            // BtExcel
            // 
            this.BtExcel.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            this.BtExcel.Image = ((System.Drawing.Image)(resources.GetObject("BtExcel.Image")));
            this.BtExcel.Location = new System.Drawing.Point(1063, 107);
            this.BtExcel.Name = "BtExcel";
            this.BtExcel.Size = new System.Drawing.Size(80, 23);
            this.BtExcel.TabIndex = 15;
            this.BtExcel.Text = "Excel";
            this.BtExcel.Click += new System.EventHandler(this.BtExcel_Click);
            // 
            // gridView1
            // 
            this.gridView1.GridControl = this.GdCurvaProd;
            this.gridView1.Name = "gridView1";
            // 
            // GdCurvaProd
            // 
            this.GdCurvaProd.DataMember = "QryCurvaProd";
            this.GdCurvaProd.DataSource = this.DsCurvaProd;
            this.GdCurvaProd.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdCurvaProd.Location = new System.Drawing.Point(0, 0);
            this.GdCurvaProd.MainView = this.GvCurvaProd;
            this.GdCurvaProd.Name = "GdCurvaProd";
            this.GdCurvaProd.Size = new System.Drawing.Size(1149, 420);
            this.GdCurvaProd.TabIndex = 0;
            this.GdCurvaProd.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvCurvaProd,
            this.gridView18,
            this.gridView1});
            // 
            // GvCurvaProd
            // 
            this.GvCurvaProd.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvCurvaProd.Appearance.FooterPanel.Options.UseFont = true;
            this.GvCurvaProd.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvCurvaProd.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvCurvaProd.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colDESC_PRODUTO1,
            this.colPRIMEIRA_COMPRA,
            this.colULTIMA_COMPRA,
            this.colQTDE2,
            this.colVALOR_COMPRA,
            this.colVALOR_NOTA2,
            this.colPORCENTO});
            this.GvCurvaProd.CustomizationFormBounds = new System.Drawing.Rectangle(909, 521, 210, 172);
            this.GvCurvaProd.GridControl = this.GdCurvaProd;
            this.GvCurvaProd.Name = "GvCurvaProd";
            this.GvCurvaProd.OptionsBehavior.Editable = false;
            this.GvCurvaProd.OptionsView.EnableAppearanceEvenRow = true;
            this.GvCurvaProd.OptionsView.ShowFooter = true;
            // 
            // colDESC_PRODUTO1
            // 
            this.colDESC_PRODUTO1.Caption = "Produto";
            this.colDESC_PRODUTO1.FieldName = "DESC_PRODUTO";
            this.colDESC_PRODUTO1.Name = "colDESC_PRODUTO1";
            this.colDESC_PRODUTO1.Visible = true;
            this.colDESC_PRODUTO1.VisibleIndex = 0;
            // 
            // colPRIMEIRA_COMPRA
            // 
            this.colPRIMEIRA_COMPRA.Caption = "Primeira Compra";
            this.colPRIMEIRA_COMPRA.DisplayFormat.FormatString = "d";
            this.colPRIMEIRA_COMPRA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colPRIMEIRA_COMPRA.FieldName = "PRIMEIRA_COMPRA";
            this.colPRIMEIRA_COMPRA.Name = "colPRIMEIRA_COMPRA";
            this.colPRIMEIRA_COMPRA.Visible = true;
            this.colPRIMEIRA_COMPRA.VisibleIndex = 1;
            // 
            // colULTIMA_COMPRA
            // 
            this.colULTIMA_COMPRA.Caption = "Última Compra";
            this.colULTIMA_COMPRA.DisplayFormat.FormatString = "d";
            this.colULTIMA_COMPRA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colULTIMA_COMPRA.FieldName = "ULTIMA_COMPRA";
            this.colULTIMA_COMPRA.Name = "colULTIMA_COMPRA";
            this.colULTIMA_COMPRA.Visible = true;
            this.colULTIMA_COMPRA.VisibleIndex = 2;
            // 
            // colQTDE2
            // 
            this.colQTDE2.Caption = "Qtde.";
            this.colQTDE2.DisplayFormat.FormatString = "#,##0.00";
            this.colQTDE2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE2.FieldName = "QTDE";
            this.colQTDE2.Name = "colQTDE2";
            this.colQTDE2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:#,##0.00}")});
            this.colQTDE2.Visible = true;
            this.colQTDE2.VisibleIndex = 3;
            // 
            // colVALOR_COMPRA
            // 
            this.colVALOR_COMPRA.Caption = "Valor Compra";
            this.colVALOR_COMPRA.DisplayFormat.FormatString = "c2";
            this.colVALOR_COMPRA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA.Name = "colVALOR_COMPRA";
            this.colVALOR_COMPRA.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:c2}")});
            this.colVALOR_COMPRA.Visible = true;
            this.colVALOR_COMPRA.VisibleIndex = 4;
            // 
            // colVALOR_NOTA2
            // 
            this.colVALOR_NOTA2.Caption = "Valor Total";
            this.colVALOR_NOTA2.DisplayFormat.FormatString = "c2";
            this.colVALOR_NOTA2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA2.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA2.Name = "colVALOR_NOTA2";
            this.colVALOR_NOTA2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA2.Visible = true;
            this.colVALOR_NOTA2.VisibleIndex = 5;
            // 
            // colPORCENTO
            // 
            this.colPORCENTO.Caption = "(%) Sobre Total";
            this.colPORCENTO.Name = "colPORCENTO";
            this.colPORCENTO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QryCurvaProd.VALOR_COMPRA", "SUM={0:0.##}")});
            // 
            // gridView18
            // 
            this.gridView18.GridControl = this.GdCurvaProd;
            this.gridView18.Name = "gridView18";
            // 
            // TbTranportadora
            // 
            this.TbTranportadora.Controls.Add(this.GdTransportadora);
            this.TbTranportadora.Name = "TbTranportadora";
            this.TbTranportadora.Size = new System.Drawing.Size(1359, 420);
            this.TbTranportadora.Text = "Transportadora";
            // 
            // GdTransportadora
            // 
            this.GdTransportadora.DataMember = "QryTransportadora";
            this.GdTransportadora.DataSource = this.DsaTransportadora;
            this.GdTransportadora.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdTransportadora.Location = new System.Drawing.Point(0, 0);
            this.GdTransportadora.MainView = this.GvTransportadora;
            this.GdTransportadora.Name = "GdTransportadora";
            this.GdTransportadora.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.repositoryItemCalcEdit3});
            this.GdTransportadora.Size = new System.Drawing.Size(1359, 420);
            this.GdTransportadora.TabIndex = 1;
            this.GdTransportadora.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvTransportadora,
            this.gridView6,
            this.gridView14});
            // 
            // GvTransportadora
            // 
            this.GvTransportadora.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvTransportadora.Appearance.FooterPanel.Options.UseFont = true;
            this.GvTransportadora.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvTransportadora.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvTransportadora.AppearancePrint.EvenRow.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(192)))));
            this.GvTransportadora.AppearancePrint.EvenRow.Options.UseBackColor = true;
            this.GvTransportadora.AppearancePrint.Lines.BackColor = System.Drawing.Color.White;
            this.GvTransportadora.AppearancePrint.Lines.Options.UseBackColor = true;
            this.GvTransportadora.AppearancePrint.Row.BackColor = System.Drawing.Color.White;
            this.GvTransportadora.AppearancePrint.Row.Options.UseBackColor = true;
            this.GvTransportadora.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.gridColumn4,
            this.gridColumn5,
            this.gridColumn6,
            this.gridColumn7,
            this.gridColumn8,
            this.gridColumn9,
            this.gridColumn10,
            this.gridColumn11,
            this.gridColumn12,
            this.gridColumn13,
            this.gridColumn14,
            this.gridColumn15,
            this.gridColumn16,
            this.colNOME_TRANSPORTADOR,
            this.colVALOR_FRETE,
            this.colVALOR_CUSTO,
            this.colVALOR_IPI3});
            this.GvTransportadora.GridControl = this.GdTransportadora;
            this.GvTransportadora.GroupCount = 2;
            this.GvTransportadora.Name = "GvTransportadora";
            this.GvTransportadora.OptionsBehavior.AlignGroupSummaryInGroupRow = DevExpress.Utils.DefaultBoolean.False;
            this.GvTransportadora.OptionsBehavior.Editable = false;
            this.GvTransportadora.OptionsView.ColumnAutoWidth = false;
            this.GvTransportadora.OptionsView.EnableAppearanceEvenRow = true;
            this.GvTransportadora.OptionsView.ShowFooter = true;
            this.GvTransportadora.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.gridColumn4, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOME_TRANSPORTADOR, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.gridColumn8, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // gridColumn4
            // 
            this.gridColumn4.Caption = "Mês/Ano";
            this.gridColumn4.DisplayFormat.FormatString = "yyyy/MM";
            this.gridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.gridColumn4.FieldName = "MES_ANO";
            this.gridColumn4.Name = "gridColumn4";
            this.gridColumn4.Visible = true;
            this.gridColumn4.VisibleIndex = 0;
            this.gridColumn4.Width = 83;
            // 
            // gridColumn5
            // 
            this.gridColumn5.Caption = "Dt. Emissão";
            this.gridColumn5.DisplayFormat.FormatString = "d";
            this.gridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.gridColumn5.FieldName = "EMISSAOFORN";
            this.gridColumn5.Name = "gridColumn5";
            this.gridColumn5.Visible = true;
            this.gridColumn5.VisibleIndex = 4;
            this.gridColumn5.Width = 112;
            // 
            // gridColumn6
            // 
            this.gridColumn6.Caption = "Dt. Entrega";
            this.gridColumn6.DisplayFormat.FormatString = "d";
            this.gridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.gridColumn6.FieldName = "DATA_ENTRADA";
            this.gridColumn6.Name = "gridColumn6";
            this.gridColumn6.Visible = true;
            this.gridColumn6.VisibleIndex = 5;
            this.gridColumn6.Width = 101;
            // 
            // gridColumn7
            // 
            this.gridColumn7.Caption = "fornecedor";
            this.gridColumn7.FieldName = "NOME_FORNECEDOR";
            this.gridColumn7.Name = "gridColumn7";
            this.gridColumn7.Visible = true;
            this.gridColumn7.VisibleIndex = 1;
            this.gridColumn7.Width = 161;
            // 
            // gridColumn8
            // 
            this.gridColumn8.Caption = "Ordem Compra";
            this.gridColumn8.FieldName = "NOTA_FISCAL";
            this.gridColumn8.Name = "gridColumn8";
            this.gridColumn8.Visible = true;
            this.gridColumn8.VisibleIndex = 0;
            this.gridColumn8.Width = 195;
            // 
            // gridColumn9
            // 
            this.gridColumn9.Caption = "Produto";
            this.gridColumn9.FieldName = "PRODUTO";
            this.gridColumn9.Name = "gridColumn9";
            this.gridColumn9.Visible = true;
            this.gridColumn9.VisibleIndex = 2;
            this.gridColumn9.Width = 57;
            // 
            // gridColumn10
            // 
            this.gridColumn10.Caption = "Descrição";
            this.gridColumn10.FieldName = "DESCRICAO";
            this.gridColumn10.Name = "gridColumn10";
            this.gridColumn10.Visible = true;
            this.gridColumn10.VisibleIndex = 3;
            this.gridColumn10.Width = 373;
            // 
            // gridColumn11
            // 
            this.gridColumn11.Caption = "Qtde.";
            this.gridColumn11.DisplayFormat.FormatString = "{0:n2}";
            this.gridColumn11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn11.FieldName = "QTDE";
            this.gridColumn11.Name = "gridColumn11";
            this.gridColumn11.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:n2}")});
            this.gridColumn11.Visible = true;
            this.gridColumn11.VisibleIndex = 6;
            this.gridColumn11.Width = 101;
            // 
            // gridColumn12
            // 
            this.gridColumn12.Caption = "Vl. Unit.";
            this.gridColumn12.DisplayFormat.FormatString = "{0:c2}";
            this.gridColumn12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn12.FieldName = "PRECO_UNITARIO";
            this.gridColumn12.Name = "gridColumn12";
            this.gridColumn12.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PRECO_UNITARIO", "{0:c2}")});
            this.gridColumn12.Visible = true;
            this.gridColumn12.VisibleIndex = 7;
            this.gridColumn12.Width = 101;
            // 
            // gridColumn13
            // 
            this.gridColumn13.Caption = "SubTotal";
            this.gridColumn13.DisplayFormat.FormatString = "{0:c2}";
            this.gridColumn13.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn13.FieldName = "VALOR_VENDA";
            this.gridColumn13.Name = "gridColumn13";
            this.gridColumn13.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_VENDA", "{0:c2}")});
            this.gridColumn13.Visible = true;
            this.gridColumn13.VisibleIndex = 11;
            this.gridColumn13.Width = 116;
            // 
            // gridColumn14
            // 
            this.gridColumn14.Caption = "Total";
            this.gridColumn14.DisplayFormat.FormatString = "{0:c2}";
            this.gridColumn14.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn14.FieldName = "VALOR_NOTA";
            this.gridColumn14.Name = "gridColumn14";
            this.gridColumn14.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.gridColumn14.Visible = true;
            this.gridColumn14.VisibleIndex = 12;
            this.gridColumn14.Width = 106;
            // 
            // gridColumn15
            // 
            this.gridColumn15.FieldName = "PERCENT";
            this.gridColumn15.Name = "gridColumn15";
            // 
            // gridColumn16
            // 
            this.gridColumn16.FieldName = "DATA_EMISSAO";
            this.gridColumn16.Name = "gridColumn16";
            // 
            // colNOME_TRANSPORTADOR
            // 
            this.colNOME_TRANSPORTADOR.Caption = "Transportadora";
            this.colNOME_TRANSPORTADOR.FieldName = "NOME_TRANSPORTADOR";
            this.colNOME_TRANSPORTADOR.Name = "colNOME_TRANSPORTADOR";
            this.colNOME_TRANSPORTADOR.Visible = true;
            this.colNOME_TRANSPORTADOR.VisibleIndex = 9;
            this.colNOME_TRANSPORTADOR.Width = 189;
            // 
            // colVALOR_FRETE
            // 
            this.colVALOR_FRETE.Caption = "Valor Frete";
            this.colVALOR_FRETE.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_FRETE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_FRETE.FieldName = "VALOR_FRETE";
            this.colVALOR_FRETE.Name = "colVALOR_FRETE";
            this.colVALOR_FRETE.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_FRETE", "{0:c2}")});
            this.colVALOR_FRETE.Visible = true;
            this.colVALOR_FRETE.VisibleIndex = 9;
            this.colVALOR_FRETE.Width = 100;
            // 
            // colVALOR_CUSTO
            // 
            this.colVALOR_CUSTO.Caption = "Valor Custo";
            this.colVALOR_CUSTO.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_CUSTO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_CUSTO.FieldName = "colVALOR_CUSTO";
            this.colVALOR_CUSTO.Name = "colVALOR_CUSTO";
            this.colVALOR_CUSTO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "colVALOR_CUSTO", "{0:c2}")});
            this.colVALOR_CUSTO.UnboundExpression = "[PRECO_UNITARIO] + [VALOR_FRETE] / [QTDE] + [VALOR_IPI] / [QTDE]";
            this.colVALOR_CUSTO.UnboundType = DevExpress.Data.UnboundColumnType.Decimal;
            this.colVALOR_CUSTO.Visible = true;
            this.colVALOR_CUSTO.VisibleIndex = 10;
            this.colVALOR_CUSTO.Width = 88;
            // 
            // colVALOR_IPI3
            // 
            this.colVALOR_IPI3.Caption = "Valor IPI";
            this.colVALOR_IPI3.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_IPI3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_IPI3.FieldName = "VALOR_IPI";
            this.colVALOR_IPI3.Name = "colVALOR_IPI3";
            this.colVALOR_IPI3.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_IPI", "{0:c2}")});
            this.colVALOR_IPI3.Visible = true;
            this.colVALOR_IPI3.VisibleIndex = 8;
            // 
            // repositoryItemCalcEdit3
            // 
            this.repositoryItemCalcEdit3.AutoHeight = false;
            this.repositoryItemCalcEdit3.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemCalcEdit3.Name = "repositoryItemCalcEdit3";
            // 
            // gridView6
            // 
            this.gridView6.GridControl = this.GdTransportadora;
            this.gridView6.Name = "gridView6";
            // 
            // gridView14
            // 
            this.gridView14.GridControl = this.GdTransportadora;
            this.gridView14.Name = "gridView14";
            // 
            // gridView2
            // 
            this.gridView2.GridControl = this.GdProdutos;
            this.gridView2.Name = "gridView2";
            // 
            // GdProdutos
            // 
            this.GdProdutos.DataMember = "QryProdutos";
            this.GdProdutos.DataSource = this.DsProdutos;
            this.GdProdutos.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdProdutos.Location = new System.Drawing.Point(0, 0);
            this.GdProdutos.MainView = this.GvProdutos;
            this.GdProdutos.Name = "GdProdutos";
            this.GdProdutos.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.repositoryItemCalcEdit2});
            this.GdProdutos.Size = new System.Drawing.Size(1149, 420);
            this.GdProdutos.TabIndex = 1;
            this.GdProdutos.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvProdutos,
            this.gridView19,
            this.gridView2});
            // 
            // GvProdutos
            // 
            this.GvProdutos.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvProdutos.Appearance.FooterPanel.Options.UseFont = true;
            this.GvProdutos.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvProdutos.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvProdutos.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colDESC_PRODUTO,
            this.colMES_ANO1,
            this.colNOME_FORNECEDOR1,
            this.colNOTA_FISCAL,
            this.colQTDE1,
            this.colUNIDADE,
            this.colVALOR_ICMS,
            this.colVALOR_IPI,
            this.colVALOR_NOTA1,
            this.colVALOR_SUBST_TRIBUT,
            this.colVALOR_VENDA1});
            this.GvProdutos.GridControl = this.GdProdutos;
            this.GvProdutos.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QryProdutos.QTDE", null, "{0:n2}", "1")});
            this.GvProdutos.Name = "GvProdutos";
            this.GvProdutos.OptionsBehavior.AlignGroupSummaryInGroupRow = DevExpress.Utils.DefaultBoolean.True;
            this.GvProdutos.OptionsBehavior.Editable = false;
            this.GvProdutos.OptionsView.EnableAppearanceEvenRow = true;
            this.GvProdutos.OptionsView.ShowFooter = true;
            // 
            // colDESC_PRODUTO
            // 
            this.colDESC_PRODUTO.Caption = "Produto";
            this.colDESC_PRODUTO.FieldName = "DESC_PRODUTO";
            this.colDESC_PRODUTO.Name = "colDESC_PRODUTO";
            this.colDESC_PRODUTO.Visible = true;
            this.colDESC_PRODUTO.VisibleIndex = 0;
            // 
            // colMES_ANO1
            // 
            this.colMES_ANO1.Caption = "Mês/Ano";
            this.colMES_ANO1.FieldName = "MES_ANO";
            this.colMES_ANO1.Name = "colMES_ANO1";
            this.colMES_ANO1.Visible = true;
            this.colMES_ANO1.VisibleIndex = 1;
            // 
            // colNOME_FORNECEDOR1
            // 
            this.colNOME_FORNECEDOR1.Caption = "Fornecedor";
            this.colNOME_FORNECEDOR1.FieldName = "NOME_FORNECEDOR";
            this.colNOME_FORNECEDOR1.Name = "colNOME_FORNECEDOR1";
            this.colNOME_FORNECEDOR1.Visible = true;
            this.colNOME_FORNECEDOR1.VisibleIndex = 2;
            // 
            // colNOTA_FISCAL
            // 
            this.colNOTA_FISCAL.Caption = "Ordem de Compra";
            this.colNOTA_FISCAL.FieldName = "NOTA_FISCAL";
            this.colNOTA_FISCAL.Name = "colNOTA_FISCAL";
            this.colNOTA_FISCAL.Visible = true;
            this.colNOTA_FISCAL.VisibleIndex = 3;
            // 
            // colQTDE1
            // 
            this.colQTDE1.Caption = "Qtde";
            this.colQTDE1.FieldName = "QTDE";
            this.colQTDE1.Name = "colQTDE1";
            this.colQTDE1.Visible = true;
            this.colQTDE1.VisibleIndex = 4;
            // 
            // colUNIDADE
            // 
            this.colUNIDADE.Caption = "UN";
            this.colUNIDADE.FieldName = "UNIDADE";
            this.colUNIDADE.Name = "colUNIDADE";
            this.colUNIDADE.Visible = true;
            this.colUNIDADE.VisibleIndex = 5;
            // 
            // colVALOR_ICMS
            // 
            this.colVALOR_ICMS.Caption = "Valor Icms";
            this.colVALOR_ICMS.FieldName = "VALOR_ICMS";
            this.colVALOR_ICMS.Name = "colVALOR_ICMS";
            this.colVALOR_ICMS.Visible = true;
            this.colVALOR_ICMS.VisibleIndex = 6;
            // 
            // colVALOR_IPI
            // 
            this.colVALOR_IPI.Caption = "Valor IPI";
            this.colVALOR_IPI.FieldName = "VALOR_IPI";
            this.colVALOR_IPI.Name = "colVALOR_IPI";
            this.colVALOR_IPI.Visible = true;
            this.colVALOR_IPI.VisibleIndex = 7;
            // 
            // colVALOR_NOTA1
            // 
            this.colVALOR_NOTA1.Caption = "Valor Nota";
            this.colVALOR_NOTA1.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA1.Name = "colVALOR_NOTA1";
            this.colVALOR_NOTA1.Visible = true;
            this.colVALOR_NOTA1.VisibleIndex = 8;
            // 
            // colVALOR_SUBST_TRIBUT
            // 
            this.colVALOR_SUBST_TRIBUT.Caption = "Valor ICMS ST";
            this.colVALOR_SUBST_TRIBUT.FieldName = "VALOR_SUBST_TRIBUT";
            this.colVALOR_SUBST_TRIBUT.Name = "colVALOR_SUBST_TRIBUT";
            this.colVALOR_SUBST_TRIBUT.Visible = true;
            this.colVALOR_SUBST_TRIBUT.VisibleIndex = 9;
            // 
            // colVALOR_VENDA1
            // 
            this.colVALOR_VENDA1.Caption = "Valor Total";
            this.colVALOR_VENDA1.FieldName = "VALOR_VENDA";
            this.colVALOR_VENDA1.Name = "colVALOR_VENDA1";
            this.colVALOR_VENDA1.Visible = true;
            this.colVALOR_VENDA1.VisibleIndex = 10;
            // 
            // repositoryItemCalcEdit2
            // 
            this.repositoryItemCalcEdit2.AutoHeight = false;
            this.repositoryItemCalcEdit2.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemCalcEdit2.Name = "repositoryItemCalcEdit2";
            // 
            // gridView19
            // 
            this.gridView19.GridControl = this.GdProdutos;
            this.gridView19.Name = "gridView19";
            // 
            // TbEntradaPeriodo
            // 
            this.TbEntradaPeriodo.Controls.Add(this.GdEntradaPeriodo);
            this.TbEntradaPeriodo.Name = "TbEntradaPeriodo";
            this.TbEntradaPeriodo.Size = new System.Drawing.Size(1359, 420);
            this.TbEntradaPeriodo.Text = "Resumo do Período";
            // 
            // GdEntradaPeriodo
            // 
            this.GdEntradaPeriodo.DataMember = "QryEntradaPeriodo";
            this.GdEntradaPeriodo.DataSource = this.DsEntradaPeriodo;
            this.GdEntradaPeriodo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdEntradaPeriodo.Location = new System.Drawing.Point(0, 0);
            this.GdEntradaPeriodo.MainView = this.GvEntradaPeriodo;
            this.GdEntradaPeriodo.Name = "GdEntradaPeriodo";
            this.GdEntradaPeriodo.Size = new System.Drawing.Size(1359, 420);
            this.GdEntradaPeriodo.TabIndex = 0;
            this.GdEntradaPeriodo.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvEntradaPeriodo});
            // 
            // GvEntradaPeriodo
            // 
            this.GvEntradaPeriodo.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvEntradaPeriodo.Appearance.FooterPanel.Options.UseFont = true;
            this.GvEntradaPeriodo.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvEntradaPeriodo.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvEntradaPeriodo.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colDESC_PRODUTO3,
            this.colQTDE9,
            this.colVALOR_COMPRA9,
            this.colVALOR_NOTA9});
            this.GvEntradaPeriodo.GridControl = this.GdEntradaPeriodo;
            this.GvEntradaPeriodo.Name = "GvEntradaPeriodo";
            this.GvEntradaPeriodo.OptionsBehavior.Editable = false;
            this.GvEntradaPeriodo.OptionsView.EnableAppearanceEvenRow = true;
            this.GvEntradaPeriodo.OptionsView.ShowFooter = true;
            // 
            // colDESC_PRODUTO3
            // 
            this.colDESC_PRODUTO3.Caption = "Produto";
            this.colDESC_PRODUTO3.FieldName = "DESC_PRODUTO";
            this.colDESC_PRODUTO3.Name = "colDESC_PRODUTO3";
            this.colDESC_PRODUTO3.Visible = true;
            this.colDESC_PRODUTO3.VisibleIndex = 0;
            // 
            // colQTDE9
            // 
            this.colQTDE9.Caption = "Qtde.";
            this.colQTDE9.DisplayFormat.FormatString = "{0:n2}";
            this.colQTDE9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE9.FieldName = "QTDE";
            this.colQTDE9.Name = "colQTDE9";
            this.colQTDE9.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:n2}")});
            this.colQTDE9.Visible = true;
            this.colQTDE9.VisibleIndex = 1;
            // 
            // colVALOR_COMPRA9
            // 
            this.colVALOR_COMPRA9.Caption = "Valor compra";
            this.colVALOR_COMPRA9.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_COMPRA9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA9.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA9.Name = "colVALOR_COMPRA9";
            this.colVALOR_COMPRA9.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:c2}")});
            this.colVALOR_COMPRA9.Visible = true;
            this.colVALOR_COMPRA9.VisibleIndex = 2;
            // 
            // colVALOR_NOTA9
            // 
            this.colVALOR_NOTA9.Caption = "Valor Total";
            this.colVALOR_NOTA9.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_NOTA9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA9.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA9.Name = "colVALOR_NOTA9";
            this.colVALOR_NOTA9.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA9.Visible = true;
            this.colVALOR_NOTA9.VisibleIndex = 3;
            // 
            // gridView3
            // 
            this.gridView3.GridControl = this.GdNotas;
            this.gridView3.Name = "gridView3";
            // 
            // GdNotas
            // 
            this.GdNotas.DataMember = "QryNotas";
            this.GdNotas.DataSource = this.DsNotas;
            this.GdNotas.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdNotas.Location = new System.Drawing.Point(0, 0);
            this.GdNotas.MainView = this.GvNotas;
            this.GdNotas.Name = "GdNotas";
            this.GdNotas.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.repositoryItemCalcEdit1});
            this.GdNotas.Size = new System.Drawing.Size(1149, 420);
            this.GdNotas.TabIndex = 0;
            this.GdNotas.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvNotas,
            this.gridView4,
            this.gridView20,
            this.gridView3});
            // 
            // GvNotas
            // 
            this.GvNotas.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvNotas.Appearance.FooterPanel.Options.UseFont = true;
            this.GvNotas.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvNotas.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvNotas.AppearancePrint.EvenRow.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(192)))));
            this.GvNotas.AppearancePrint.EvenRow.Options.UseBackColor = true;
            this.GvNotas.AppearancePrint.Lines.BackColor = System.Drawing.Color.White;
            this.GvNotas.AppearancePrint.Lines.Options.UseBackColor = true;
            this.GvNotas.AppearancePrint.Row.BackColor = System.Drawing.Color.White;
            this.GvNotas.AppearancePrint.Row.Options.UseBackColor = true;
            this.GvNotas.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colMES_ANO,
            this.colNOME_FORNECEDOR,
            this.colORDEM_COMPRA,
            this.colEMISSAOFORN,
            this.colPRODUTO,
            this.colDESCRICAO,
            this.colQTDE,
            this.colPRECO_UNITARIO,
            this.colVALOR_VENDA,
            this.colVALOR_NOTA,
            this.colPERCENT2,
            this.colDATA_EMISSAO});
            this.GvNotas.GridControl = this.GdNotas;
            this.GvNotas.GroupCount = 3;
            this.GvNotas.Name = "GvNotas";
            this.GvNotas.OptionsBehavior.AlignGroupSummaryInGroupRow = DevExpress.Utils.DefaultBoolean.False;
            this.GvNotas.OptionsBehavior.Editable = false;
            this.GvNotas.OptionsView.EnableAppearanceEvenRow = true;
            this.GvNotas.OptionsView.ShowFooter = true;
            this.GvNotas.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colMES_ANO, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOME_FORNECEDOR, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colORDEM_COMPRA, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colVALOR_NOTA, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colMES_ANO
            // 
            this.colMES_ANO.Caption = "Mês/Ano";
            this.colMES_ANO.DisplayFormat.FormatString = "yyyy/MM";
            this.colMES_ANO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colMES_ANO.FieldName = "MES_ANO";
            this.colMES_ANO.Name = "colMES_ANO";
            this.colMES_ANO.Visible = true;
            this.colMES_ANO.VisibleIndex = 0;
            // 
            // colNOME_FORNECEDOR
            // 
            this.colNOME_FORNECEDOR.Caption = "Fornecedor";
            this.colNOME_FORNECEDOR.FieldName = "NOME_FORNECEDOR";
            this.colNOME_FORNECEDOR.Name = "colNOME_FORNECEDOR";
            this.colNOME_FORNECEDOR.Visible = true;
            this.colNOME_FORNECEDOR.VisibleIndex = 2;
            // 
            // colORDEM_COMPRA
            // 
            this.colORDEM_COMPRA.Caption = "Ordem Compra";
            this.colORDEM_COMPRA.FieldName = "ORDEM_COMPRA";
            this.colORDEM_COMPRA.Name = "colORDEM_COMPRA";
            this.colORDEM_COMPRA.Visible = true;
            this.colORDEM_COMPRA.VisibleIndex = 2;
            this.colORDEM_COMPRA.Width = 121;
            // 
            // colEMISSAOFORN
            // 
            this.colEMISSAOFORN.Caption = "Emissão";
            this.colEMISSAOFORN.FieldName = "EMISSAOFORN";
            this.colEMISSAOFORN.Name = "colEMISSAOFORN";
            this.colEMISSAOFORN.Visible = true;
            this.colEMISSAOFORN.VisibleIndex = 0;
            this.colEMISSAOFORN.Width = 242;
            // 
            // colPRODUTO
            // 
            this.colPRODUTO.Caption = "Produto";
            this.colPRODUTO.FieldName = "PRODUTO";
            this.colPRODUTO.Name = "colPRODUTO";
            this.colPRODUTO.Visible = true;
            this.colPRODUTO.VisibleIndex = 1;
            this.colPRODUTO.Width = 190;
            // 
            // colDESCRICAO
            // 
            this.colDESCRICAO.Caption = "Descrição";
            this.colDESCRICAO.FieldName = "DESCRICAO";
            this.colDESCRICAO.Name = "colDESCRICAO";
            this.colDESCRICAO.Visible = true;
            this.colDESCRICAO.VisibleIndex = 2;
            this.colDESCRICAO.Width = 782;
            // 
            // colQTDE
            // 
            this.colQTDE.Caption = "Qtde.";
            this.colQTDE.DisplayFormat.FormatString = "{0:n2}";
            this.colQTDE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE.FieldName = "QTDE";
            this.colQTDE.Name = "colQTDE";
            this.colQTDE.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:n2}")});
            this.colQTDE.Visible = true;
            this.colQTDE.VisibleIndex = 3;
            this.colQTDE.Width = 104;
            // 
            // colPRECO_UNITARIO
            // 
            this.colPRECO_UNITARIO.Caption = "Vl. Unit.";
            this.colPRECO_UNITARIO.DisplayFormat.FormatString = "{0:c2}";
            this.colPRECO_UNITARIO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPRECO_UNITARIO.FieldName = "PRECO_UNITARIO";
            this.colPRECO_UNITARIO.Name = "colPRECO_UNITARIO";
            this.colPRECO_UNITARIO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PRECO_UNITARIO", "{0:c2}")});
            this.colPRECO_UNITARIO.Visible = true;
            this.colPRECO_UNITARIO.VisibleIndex = 4;
            this.colPRECO_UNITARIO.Width = 114;
            // 
            // colVALOR_VENDA
            // 
            this.colVALOR_VENDA.Caption = "SubTotal";
            this.colVALOR_VENDA.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_VENDA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_VENDA.FieldName = "VALOR_VENDA";
            this.colVALOR_VENDA.Name = "colVALOR_VENDA";
            this.colVALOR_VENDA.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_VENDA", "{0:c2}")});
            this.colVALOR_VENDA.Visible = true;
            this.colVALOR_VENDA.VisibleIndex = 5;
            this.colVALOR_VENDA.Width = 149;
            // 
            // colVALOR_NOTA
            // 
            this.colVALOR_NOTA.Caption = "Total";
            this.colVALOR_NOTA.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_NOTA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA.Name = "colVALOR_NOTA";
            this.colVALOR_NOTA.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA.Visible = true;
            this.colVALOR_NOTA.VisibleIndex = 6;
            this.colVALOR_NOTA.Width = 529;
            // 
            // colPERCENT2
            // 
            this.colPERCENT2.FieldName = "PERCENT";
            this.colPERCENT2.Name = "colPERCENT2";
            // 
            // colDATA_EMISSAO
            // 
            this.colDATA_EMISSAO.FieldName = "DATA_EMISSAO";
            this.colDATA_EMISSAO.Name = "colDATA_EMISSAO";
            // 
            // repositoryItemCalcEdit1
            // 
            this.repositoryItemCalcEdit1.AutoHeight = false;
            this.repositoryItemCalcEdit1.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemCalcEdit1.Name = "repositoryItemCalcEdit1";
            // 
            // gridView4
            // 
            this.gridView4.GridControl = this.GdNotas;
            this.gridView4.Name = "gridView4";
            // 
            // gridView20
            // 
            this.gridView20.GridControl = this.GdNotas;
            this.gridView20.Name = "gridView20";
            // 
            // TbSTIPI
            // 
            this.TbSTIPI.Controls.Add(this.GdNF);
            this.TbSTIPI.Name = "TbSTIPI";
            this.TbSTIPI.Size = new System.Drawing.Size(1359, 420);
            this.TbSTIPI.Text = "NF com Produtos+ST+IPI";
            // 
            // GdNF
            // 
            this.GdNF.DataMember = "QryNF";
            this.GdNF.DataSource = this.DsNF;
            this.GdNF.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdNF.Location = new System.Drawing.Point(0, 0);
            this.GdNF.MainView = this.GvNF;
            this.GdNF.Name = "GdNF";
            this.GdNF.Size = new System.Drawing.Size(1359, 420);
            this.GdNF.TabIndex = 7;
            this.GdNF.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvNF,
            this.gridView12,
            this.gridView5});
            // 
            // GvNF
            // 
            this.GvNF.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvNF.Appearance.FooterPanel.Options.UseFont = true;
            this.GvNF.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvNF.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvNF.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colEMISSAO,
            this.colNF,
            this.colPRODUTO1,
            this.colDESCRICAO2,
            this.colQTDE7,
            this.colPRECO_UNITARIO1,
            this.colVALOR_COMPRA7,
            this.colVALOR_ICMS1,
            this.colVALOR_IPI1,
            this.colVALOR_ICMS_SUB1,
            this.colVALOR_ST_IPI});
            this.GvNF.CustomizationFormBounds = new System.Drawing.Rectangle(909, 521, 210, 172);
            this.GvNF.GridControl = this.GdNF;
            this.GvNF.GroupCount = 2;
            this.GvNF.Name = "GvNF";
            this.GvNF.OptionsBehavior.Editable = false;
            this.GvNF.OptionsView.EnableAppearanceEvenRow = true;
            this.GvNF.OptionsView.ShowFooter = true;
            this.GvNF.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colEMISSAO, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNF, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colEMISSAO
            // 
            this.colEMISSAO.Caption = "Emissão";
            this.colEMISSAO.DisplayFormat.FormatString = "d";
            this.colEMISSAO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colEMISSAO.FieldName = "EMISSAO";
            this.colEMISSAO.Name = "colEMISSAO";
            this.colEMISSAO.Visible = true;
            this.colEMISSAO.VisibleIndex = 0;
            // 
            // colNF
            // 
            this.colNF.Caption = "Ordem Compra";
            this.colNF.FieldName = "NF";
            this.colNF.Name = "colNF";
            this.colNF.Visible = true;
            this.colNF.VisibleIndex = 0;
            // 
            // colPRODUTO1
            // 
            this.colPRODUTO1.Caption = "Produto";
            this.colPRODUTO1.FieldName = "PRODUTO";
            this.colPRODUTO1.Name = "colPRODUTO1";
            this.colPRODUTO1.Visible = true;
            this.colPRODUTO1.VisibleIndex = 0;
            // 
            // colDESCRICAO2
            // 
            this.colDESCRICAO2.Caption = "Descrição";
            this.colDESCRICAO2.FieldName = "DESCRICAO";
            this.colDESCRICAO2.Name = "colDESCRICAO2";
            this.colDESCRICAO2.Visible = true;
            this.colDESCRICAO2.VisibleIndex = 1;
            // 
            // colQTDE7
            // 
            this.colQTDE7.Caption = "Qtde.";
            this.colQTDE7.DisplayFormat.FormatString = "{0:n2}";
            this.colQTDE7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE7.FieldName = "QTDE";
            this.colQTDE7.Name = "colQTDE7";
            this.colQTDE7.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:n2}")});
            this.colQTDE7.Visible = true;
            this.colQTDE7.VisibleIndex = 2;
            // 
            // colPRECO_UNITARIO1
            // 
            this.colPRECO_UNITARIO1.Caption = "Preço Unit.";
            this.colPRECO_UNITARIO1.DisplayFormat.FormatString = "{0:c2}";
            this.colPRECO_UNITARIO1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPRECO_UNITARIO1.FieldName = "PRECO_UNITARIO";
            this.colPRECO_UNITARIO1.Name = "colPRECO_UNITARIO1";
            this.colPRECO_UNITARIO1.Visible = true;
            this.colPRECO_UNITARIO1.VisibleIndex = 3;
            // 
            // colVALOR_COMPRA7
            // 
            this.colVALOR_COMPRA7.Caption = "Valor Compra";
            this.colVALOR_COMPRA7.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_COMPRA7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA7.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA7.Name = "colVALOR_COMPRA7";
            this.colVALOR_COMPRA7.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:c2}")});
            this.colVALOR_COMPRA7.Visible = true;
            this.colVALOR_COMPRA7.VisibleIndex = 4;
            // 
            // colVALOR_ICMS1
            // 
            this.colVALOR_ICMS1.Caption = "Valor ICMS";
            this.colVALOR_ICMS1.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_ICMS1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_ICMS1.FieldName = "VALOR_ICMS";
            this.colVALOR_ICMS1.Name = "colVALOR_ICMS1";
            this.colVALOR_ICMS1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_ICMS", "{0:c2}")});
            this.colVALOR_ICMS1.Visible = true;
            this.colVALOR_ICMS1.VisibleIndex = 5;
            // 
            // colVALOR_IPI1
            // 
            this.colVALOR_IPI1.Caption = "Valor IPI";
            this.colVALOR_IPI1.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_IPI1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_IPI1.FieldName = "VALOR_IPI";
            this.colVALOR_IPI1.Name = "colVALOR_IPI1";
            this.colVALOR_IPI1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_IPI", "{0:c2}")});
            this.colVALOR_IPI1.Visible = true;
            this.colVALOR_IPI1.VisibleIndex = 6;
            // 
            // colVALOR_ICMS_SUB1
            // 
            this.colVALOR_ICMS_SUB1.Caption = "Valor ST";
            this.colVALOR_ICMS_SUB1.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_ICMS_SUB1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_ICMS_SUB1.FieldName = "VALOR_ICMS_SUB";
            this.colVALOR_ICMS_SUB1.Name = "colVALOR_ICMS_SUB1";
            this.colVALOR_ICMS_SUB1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_ICMS_SUB", "{0:c2}")});
            this.colVALOR_ICMS_SUB1.Visible = true;
            this.colVALOR_ICMS_SUB1.VisibleIndex = 7;
            // 
            // colVALOR_ST_IPI
            // 
            this.colVALOR_ST_IPI.Caption = "(Produto+IPI+ST)";
            this.colVALOR_ST_IPI.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_ST_IPI.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_ST_IPI.FieldName = "VALOR_ST_IPI";
            this.colVALOR_ST_IPI.Name = "colVALOR_ST_IPI";
            this.colVALOR_ST_IPI.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_ST_IPI", "{0:c2}")});
            this.colVALOR_ST_IPI.Visible = true;
            this.colVALOR_ST_IPI.VisibleIndex = 8;
            // 
            // gridView12
            // 
            this.gridView12.GridControl = this.GdNF;
            this.gridView12.Name = "gridView12";
            // 
            // gridView5
            // 
            this.gridView5.GridControl = this.GdNF;
            this.gridView5.Name = "gridView5";
            // 
            // TbSituacao
            // 
            this.TbSituacao.Controls.Add(this.GdSituacao);
            this.TbSituacao.Name = "TbSituacao";
            this.TbSituacao.Size = new System.Drawing.Size(1149, 420);
            this.TbSituacao.Text = "Por Situação";
            // 
            // GdSituacao
            // 
            this.GdSituacao.DataMember = "QrySituacao";
            this.GdSituacao.DataSource = this.DsSituacao;
            this.GdSituacao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdSituacao.Location = new System.Drawing.Point(0, 0);
            this.GdSituacao.MainView = this.GvSituacao;
            this.GdSituacao.Name = "GdSituacao";
            this.GdSituacao.Size = new System.Drawing.Size(1149, 420);
            this.GdSituacao.TabIndex = 6;
            this.GdSituacao.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvSituacao,
            this.gridView11});
            // 
            // GvSituacao
            // 
            this.GvSituacao.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvSituacao.Appearance.FooterPanel.Options.UseFont = true;
            this.GvSituacao.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvSituacao.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvSituacao.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colSITUACAO2,
            this.colDATA_EMISSAO4,
            this.colNOME_FORNECEDOR4,
            this.colNOTA_FISCAL3,
            this.colQTDES,
            this.colVALOR_COMPRA6,
            this.colVALOR_NOTA8,
            this.colPERCENTSit,
            this.colDATA_CANCTO,
            this.colMOTIVO_CANCTO});
            this.GvSituacao.CustomizationFormBounds = new System.Drawing.Rectangle(909, 521, 210, 172);
            this.GvSituacao.GridControl = this.GdSituacao;
            this.GvSituacao.GroupCount = 1;
            this.GvSituacao.Name = "GvSituacao";
            this.GvSituacao.OptionsBehavior.Editable = false;
            this.GvSituacao.OptionsView.EnableAppearanceEvenRow = true;
            this.GvSituacao.OptionsView.ShowFooter = true;
            this.GvSituacao.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colSITUACAO2, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colSITUACAO2
            // 
            this.colSITUACAO2.Caption = "Situação";
            this.colSITUACAO2.FieldName = "SITUACAO";
            this.colSITUACAO2.Name = "colSITUACAO2";
            this.colSITUACAO2.Visible = true;
            this.colSITUACAO2.VisibleIndex = 0;
            // 
            // colDATA_EMISSAO4
            // 
            this.colDATA_EMISSAO4.Caption = "Emissão";
            this.colDATA_EMISSAO4.DisplayFormat.FormatString = "d";
            this.colDATA_EMISSAO4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colDATA_EMISSAO4.FieldName = "DATA_EMISSAO";
            this.colDATA_EMISSAO4.Name = "colDATA_EMISSAO4";
            this.colDATA_EMISSAO4.Visible = true;
            this.colDATA_EMISSAO4.VisibleIndex = 0;
            this.colDATA_EMISSAO4.Width = 257;
            // 
            // colNOME_FORNECEDOR4
            // 
            this.colNOME_FORNECEDOR4.Caption = "Fornecedor";
            this.colNOME_FORNECEDOR4.FieldName = "NOME_FORNECEDOR";
            this.colNOME_FORNECEDOR4.Name = "colNOME_FORNECEDOR4";
            this.colNOME_FORNECEDOR4.Visible = true;
            this.colNOME_FORNECEDOR4.VisibleIndex = 1;
            this.colNOME_FORNECEDOR4.Width = 442;
            // 
            // colNOTA_FISCAL3
            // 
            this.colNOTA_FISCAL3.Caption = "Ordem Compra";
            this.colNOTA_FISCAL3.FieldName = "NOTA_FISCAL";
            this.colNOTA_FISCAL3.Name = "colNOTA_FISCAL3";
            this.colNOTA_FISCAL3.Visible = true;
            this.colNOTA_FISCAL3.VisibleIndex = 2;
            this.colNOTA_FISCAL3.Width = 114;
            // 
            // colQTDES
            // 
            this.colQTDES.Caption = "Qtde.";
            this.colQTDES.DisplayFormat.FormatString = "{0:n2}";
            this.colQTDES.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDES.FieldName = "QTDES";
            this.colQTDES.Name = "colQTDES";
            this.colQTDES.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDES", "{0:n2}")});
            this.colQTDES.Visible = true;
            this.colQTDES.VisibleIndex = 3;
            this.colQTDES.Width = 90;
            // 
            // colVALOR_COMPRA6
            // 
            this.colVALOR_COMPRA6.Caption = "Valor Compra";
            this.colVALOR_COMPRA6.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_COMPRA6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA6.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA6.Name = "colVALOR_COMPRA6";
            this.colVALOR_COMPRA6.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:c2}")});
            this.colVALOR_COMPRA6.Visible = true;
            this.colVALOR_COMPRA6.VisibleIndex = 4;
            this.colVALOR_COMPRA6.Width = 109;
            // 
            // colVALOR_NOTA8
            // 
            this.colVALOR_NOTA8.Caption = "Valor Nota";
            this.colVALOR_NOTA8.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_NOTA8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA8.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA8.Name = "colVALOR_NOTA8";
            this.colVALOR_NOTA8.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA8.Visible = true;
            this.colVALOR_NOTA8.VisibleIndex = 5;
            this.colVALOR_NOTA8.Width = 89;
            // 
            // colPERCENTSit
            // 
            this.colPERCENTSit.Caption = "(%) Sobre Total";
            this.colPERCENTSit.Name = "colPERCENTSit";
            // 
            // colDATA_CANCTO
            // 
            this.colDATA_CANCTO.Caption = "Data Cancelado";
            this.colDATA_CANCTO.FieldName = "DATA_CANCTO";
            this.colDATA_CANCTO.Name = "colDATA_CANCTO";
            this.colDATA_CANCTO.Visible = true;
            this.colDATA_CANCTO.VisibleIndex = 6;
            this.colDATA_CANCTO.Width = 99;
            // 
            // colMOTIVO_CANCTO
            // 
            this.colMOTIVO_CANCTO.Caption = "Motivo Cancelado";
            this.colMOTIVO_CANCTO.FieldName = "MOTIVO_CANCTO";
            this.colMOTIVO_CANCTO.Name = "colMOTIVO_CANCTO";
            this.colMOTIVO_CANCTO.Visible = true;
            this.colMOTIVO_CANCTO.VisibleIndex = 7;
            this.colMOTIVO_CANCTO.Width = 593;
            // 
            // gridView11
            // 
            this.gridView11.GridControl = this.GdSituacao;
            this.gridView11.Name = "gridView11";
            // 
            // gridView7
            // 
            this.gridView7.GridControl = this.GdCurvaGrupoEco;
            this.gridView7.Name = "gridView7";
            // 
            // GdCurvaGrupoEco
            // 
            this.GdCurvaGrupoEco.DataMember = "QryCurvaGrupoEco";
            this.GdCurvaGrupoEco.DataSource = this.DsCurvaGrupoEco;
            this.GdCurvaGrupoEco.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdCurvaGrupoEco.Location = new System.Drawing.Point(0, 0);
            this.GdCurvaGrupoEco.MainView = this.GvCurvaGrupoEco;
            this.GdCurvaGrupoEco.Name = "GdCurvaGrupoEco";
            this.GdCurvaGrupoEco.Size = new System.Drawing.Size(1359, 420);
            this.GdCurvaGrupoEco.TabIndex = 2;
            this.GdCurvaGrupoEco.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvCurvaGrupoEco,
            this.gridView16,
            this.gridView7});
            // 
            // GvCurvaGrupoEco
            // 
            this.GvCurvaGrupoEco.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvCurvaGrupoEco.Appearance.FooterPanel.Options.UseFont = true;
            this.GvCurvaGrupoEco.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvCurvaGrupoEco.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvCurvaGrupoEco.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colCOD,
            this.colDESCRICAO1,
            this.colPRIMEIRA_COMPRA2,
            this.colULTIMA_COMPRA2,
            this.colVALOR_COMPRA2,
            this.gridColumn2,
            this.colVALOR_NOTA3});
            this.GvCurvaGrupoEco.CustomizationFormBounds = new System.Drawing.Rectangle(909, 521, 210, 172);
            this.GvCurvaGrupoEco.GridControl = this.GdCurvaGrupoEco;
            this.GvCurvaGrupoEco.Name = "GvCurvaGrupoEco";
            this.GvCurvaGrupoEco.OptionsBehavior.Editable = false;
            this.GvCurvaGrupoEco.OptionsView.EnableAppearanceEvenRow = true;
            this.GvCurvaGrupoEco.OptionsView.ShowFooter = true;
            // 
            // colCOD
            // 
            this.colCOD.Caption = "Código";
            this.colCOD.FieldName = "COD";
            this.colCOD.Name = "colCOD";
            this.colCOD.Visible = true;
            this.colCOD.VisibleIndex = 0;
            this.colCOD.Width = 130;
            // 
            // colDESCRICAO1
            // 
            this.colDESCRICAO1.Caption = "Grupo Econômico";
            this.colDESCRICAO1.FieldName = "DESCRICAO";
            this.colDESCRICAO1.Name = "colDESCRICAO1";
            this.colDESCRICAO1.Visible = true;
            this.colDESCRICAO1.VisibleIndex = 1;
            this.colDESCRICAO1.Width = 401;
            // 
            // colPRIMEIRA_COMPRA2
            // 
            this.colPRIMEIRA_COMPRA2.Caption = "Primeira Compra";
            this.colPRIMEIRA_COMPRA2.DisplayFormat.FormatString = "d";
            this.colPRIMEIRA_COMPRA2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colPRIMEIRA_COMPRA2.FieldName = "PRIMEIRA_COMPRA";
            this.colPRIMEIRA_COMPRA2.Name = "colPRIMEIRA_COMPRA2";
            this.colPRIMEIRA_COMPRA2.Visible = true;
            this.colPRIMEIRA_COMPRA2.VisibleIndex = 2;
            this.colPRIMEIRA_COMPRA2.Width = 252;
            // 
            // colULTIMA_COMPRA2
            // 
            this.colULTIMA_COMPRA2.Caption = "Última Compra";
            this.colULTIMA_COMPRA2.DisplayFormat.FormatString = "d";
            this.colULTIMA_COMPRA2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colULTIMA_COMPRA2.FieldName = "ULTIMA_COMPRA";
            this.colULTIMA_COMPRA2.Name = "colULTIMA_COMPRA2";
            this.colULTIMA_COMPRA2.Visible = true;
            this.colULTIMA_COMPRA2.VisibleIndex = 3;
            this.colULTIMA_COMPRA2.Width = 252;
            // 
            // colVALOR_COMPRA2
            // 
            this.colVALOR_COMPRA2.Caption = "Valor Compra";
            this.colVALOR_COMPRA2.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_COMPRA2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA2.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA2.Name = "colVALOR_COMPRA2";
            this.colVALOR_COMPRA2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:c2}")});
            this.colVALOR_COMPRA2.Visible = true;
            this.colVALOR_COMPRA2.VisibleIndex = 5;
            this.colVALOR_COMPRA2.Width = 227;
            // 
            // gridColumn2
            // 
            this.gridColumn2.Caption = "Qtde.";
            this.gridColumn2.DisplayFormat.FormatString = "{0:n2}";
            this.gridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn2.FieldName = "SUM(ITENS.QTDE)";
            this.gridColumn2.Name = "gridColumn2";
            this.gridColumn2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SUM(ITENS.QTDE)", "{0:n2}")});
            this.gridColumn2.Visible = true;
            this.gridColumn2.VisibleIndex = 4;
            this.gridColumn2.Width = 175;
            // 
            // colVALOR_NOTA3
            // 
            this.colVALOR_NOTA3.Caption = "Valor Total";
            this.colVALOR_NOTA3.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_NOTA3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA3.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA3.Name = "colVALOR_NOTA3";
            this.colVALOR_NOTA3.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA3.Visible = true;
            this.colVALOR_NOTA3.VisibleIndex = 6;
            this.colVALOR_NOTA3.Width = 356;
            // 
            // gridView16
            // 
            this.gridView16.GridControl = this.GdCurvaGrupoEco;
            this.gridView16.Name = "gridView16";
            // 
            // TbCliente
            // 
            this.TbCliente.Controls.Add(this.GdFornecedor);
            this.TbCliente.Name = "TbCliente";
            this.TbCliente.Size = new System.Drawing.Size(1359, 420);
            this.TbCliente.Text = "Por Fornecedor";
            // 
            // GdFornecedor
            // 
            this.GdFornecedor.DataMember = "QryFornecedor";
            this.GdFornecedor.DataSource = this.DsFornecedor;
            this.GdFornecedor.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdFornecedor.Location = new System.Drawing.Point(0, 0);
            this.GdFornecedor.MainView = this.GvFornecedor;
            this.GdFornecedor.Name = "GdFornecedor";
            this.GdFornecedor.Size = new System.Drawing.Size(1359, 420);
            this.GdFornecedor.TabIndex = 5;
            this.GdFornecedor.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvFornecedor,
            this.gridView10});
            // 
            // GvFornecedor
            // 
            this.GvFornecedor.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvFornecedor.Appearance.FooterPanel.Options.UseFont = true;
            this.GvFornecedor.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvFornecedor.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvFornecedor.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colNOME_FORNECEDOR3,
            this.colDATA_EMISSAO3,
            this.colNOTA_FISCAL2,
            this.colSITUACAO1,
            this.colQTDE6,
            this.colVALOR_COMPRA5,
            this.colVALOR_NOTA7});
            this.GvFornecedor.CustomizationFormBounds = new System.Drawing.Rectangle(909, 521, 210, 172);
            this.GvFornecedor.GridControl = this.GdFornecedor;
            this.GvFornecedor.GroupCount = 1;
            this.GvFornecedor.Name = "GvFornecedor";
            this.GvFornecedor.OptionsBehavior.Editable = false;
            this.GvFornecedor.OptionsView.EnableAppearanceEvenRow = true;
            this.GvFornecedor.OptionsView.ShowFooter = true;
            this.GvFornecedor.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOME_FORNECEDOR3, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colNOME_FORNECEDOR3
            // 
            this.colNOME_FORNECEDOR3.Caption = " Fornecedor";
            this.colNOME_FORNECEDOR3.FieldName = "NOME_FORNECEDOR";
            this.colNOME_FORNECEDOR3.Name = "colNOME_FORNECEDOR3";
            this.colNOME_FORNECEDOR3.Visible = true;
            this.colNOME_FORNECEDOR3.VisibleIndex = 0;
            // 
            // colDATA_EMISSAO3
            // 
            this.colDATA_EMISSAO3.Caption = "Emissão";
            this.colDATA_EMISSAO3.DisplayFormat.FormatString = "d";
            this.colDATA_EMISSAO3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colDATA_EMISSAO3.FieldName = "DATA_EMISSAO";
            this.colDATA_EMISSAO3.Name = "colDATA_EMISSAO3";
            this.colDATA_EMISSAO3.Visible = true;
            this.colDATA_EMISSAO3.VisibleIndex = 0;
            // 
            // colNOTA_FISCAL2
            // 
            this.colNOTA_FISCAL2.Caption = "Ordem Compra";
            this.colNOTA_FISCAL2.FieldName = "ORDEM_COMPRA";
            this.colNOTA_FISCAL2.Name = "colNOTA_FISCAL2";
            this.colNOTA_FISCAL2.Visible = true;
            this.colNOTA_FISCAL2.VisibleIndex = 1;
            // 
            // colSITUACAO1
            // 
            this.colSITUACAO1.Caption = "Situação";
            this.colSITUACAO1.FieldName = "SITUACAO";
            this.colSITUACAO1.Name = "colSITUACAO1";
            this.colSITUACAO1.Visible = true;
            this.colSITUACAO1.VisibleIndex = 2;
            // 
            // colQTDE6
            // 
            this.colQTDE6.Caption = "Qtde.";
            this.colQTDE6.DisplayFormat.FormatString = "#,##0.00";
            this.colQTDE6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE6.FieldName = "QTDE";
            this.colQTDE6.Name = "colQTDE6";
            this.colQTDE6.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:#,##0.00}")});
            this.colQTDE6.Visible = true;
            this.colQTDE6.VisibleIndex = 3;
            // 
            // colVALOR_COMPRA5
            // 
            this.colVALOR_COMPRA5.Caption = "Valor Compra";
            this.colVALOR_COMPRA5.DisplayFormat.FormatString = "c2";
            this.colVALOR_COMPRA5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA5.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA5.Name = "colVALOR_COMPRA5";
            this.colVALOR_COMPRA5.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:c2}")});
            this.colVALOR_COMPRA5.Visible = true;
            this.colVALOR_COMPRA5.VisibleIndex = 4;
            // 
            // colVALOR_NOTA7
            // 
            this.colVALOR_NOTA7.Caption = "Valor Total";
            this.colVALOR_NOTA7.DisplayFormat.FormatString = "c2";
            this.colVALOR_NOTA7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA7.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA7.Name = "colVALOR_NOTA7";
            this.colVALOR_NOTA7.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA7.Visible = true;
            this.colVALOR_NOTA7.VisibleIndex = 5;
            // 
            // gridView10
            // 
            this.gridView10.GridControl = this.GdFornecedor;
            this.gridView10.Name = "gridView10";
            // 
            // gridView8
            // 
            this.gridView8.GridControl = this.GdAnaliseFamilia;
            this.gridView8.Name = "gridView8";
            // 
            // GdAnaliseFamilia
            // 
            this.GdAnaliseFamilia.DataMember = "QryAnaliseFamilia";
            this.GdAnaliseFamilia.DataSource = this.DsAnaliseFamilia;
            this.GdAnaliseFamilia.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdAnaliseFamilia.Location = new System.Drawing.Point(0, 0);
            this.GdAnaliseFamilia.MainView = this.GvAnaliseFamilia;
            this.GdAnaliseFamilia.Name = "GdAnaliseFamilia";
            this.GdAnaliseFamilia.Size = new System.Drawing.Size(1359, 420);
            this.GdAnaliseFamilia.TabIndex = 3;
            this.GdAnaliseFamilia.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvAnaliseFamilia,
            this.gridView15,
            this.gridView8});
            // 
            // GvAnaliseFamilia
            // 
            this.GvAnaliseFamilia.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvAnaliseFamilia.Appearance.FooterPanel.Options.UseFont = true;
            this.GvAnaliseFamilia.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvAnaliseFamilia.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvAnaliseFamilia.AppearancePrint.EvenRow.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(192)))));
            this.GvAnaliseFamilia.AppearancePrint.EvenRow.Options.UseBackColor = true;
            this.GvAnaliseFamilia.AppearancePrint.OddRow.BackColor = System.Drawing.Color.White;
            this.GvAnaliseFamilia.AppearancePrint.OddRow.Options.UseBackColor = true;
            this.GvAnaliseFamilia.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colDESC_FAMILIA_PRODUTO,
            this.colDESC_PRODUTO2,
            this.colPRIMEIRA_COMPRA3,
            this.colULTIMA_COMPRA3,
            this.colQTDE3,
            this.colVALOR_COMPRA3,
            this.colVALOR_NOTA4});
            this.GvAnaliseFamilia.CustomizationFormBounds = new System.Drawing.Rectangle(909, 521, 210, 172);
            this.GvAnaliseFamilia.GridControl = this.GdAnaliseFamilia;
            this.GvAnaliseFamilia.GroupCount = 1;
            this.GvAnaliseFamilia.Name = "GvAnaliseFamilia";
            this.GvAnaliseFamilia.OptionsBehavior.Editable = false;
            this.GvAnaliseFamilia.OptionsPrint.EnableAppearanceEvenRow = true;
            this.GvAnaliseFamilia.OptionsPrint.EnableAppearanceOddRow = true;
            this.GvAnaliseFamilia.OptionsView.EnableAppearanceEvenRow = true;
            this.GvAnaliseFamilia.OptionsView.ShowFooter = true;
            this.GvAnaliseFamilia.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colDESC_FAMILIA_PRODUTO, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colDESC_FAMILIA_PRODUTO
            // 
            this.colDESC_FAMILIA_PRODUTO.Caption = "Família";
            this.colDESC_FAMILIA_PRODUTO.FieldName = "DESC_FAMILIA_PRODUTO";
            this.colDESC_FAMILIA_PRODUTO.Name = "colDESC_FAMILIA_PRODUTO";
            this.colDESC_FAMILIA_PRODUTO.Visible = true;
            this.colDESC_FAMILIA_PRODUTO.VisibleIndex = 0;
            // 
            // colDESC_PRODUTO2
            // 
            this.colDESC_PRODUTO2.Caption = "Produto";
            this.colDESC_PRODUTO2.FieldName = "DESC_PRODUTO";
            this.colDESC_PRODUTO2.Name = "colDESC_PRODUTO2";
            this.colDESC_PRODUTO2.Visible = true;
            this.colDESC_PRODUTO2.VisibleIndex = 0;
            // 
            // colPRIMEIRA_COMPRA3
            // 
            this.colPRIMEIRA_COMPRA3.Caption = "Primeira Compra";
            this.colPRIMEIRA_COMPRA3.DisplayFormat.FormatString = "d";
            this.colPRIMEIRA_COMPRA3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colPRIMEIRA_COMPRA3.FieldName = "PRIMEIRA_COMPRA";
            this.colPRIMEIRA_COMPRA3.Name = "colPRIMEIRA_COMPRA3";
            this.colPRIMEIRA_COMPRA3.Visible = true;
            this.colPRIMEIRA_COMPRA3.VisibleIndex = 1;
            // 
            // colULTIMA_COMPRA3
            // 
            this.colULTIMA_COMPRA3.Caption = "Última Compra";
            this.colULTIMA_COMPRA3.DisplayFormat.FormatString = "d";
            this.colULTIMA_COMPRA3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colULTIMA_COMPRA3.FieldName = "ULTIMA_COMPRA";
            this.colULTIMA_COMPRA3.Name = "colULTIMA_COMPRA3";
            this.colULTIMA_COMPRA3.Visible = true;
            this.colULTIMA_COMPRA3.VisibleIndex = 2;
            // 
            // colQTDE3
            // 
            this.colQTDE3.Caption = "Qtde.";
            this.colQTDE3.DisplayFormat.FormatString = "#,##0.00";
            this.colQTDE3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE3.FieldName = "QTDE";
            this.colQTDE3.Name = "colQTDE3";
            this.colQTDE3.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:#,##0.00}")});
            this.colQTDE3.Visible = true;
            this.colQTDE3.VisibleIndex = 3;
            // 
            // colVALOR_COMPRA3
            // 
            this.colVALOR_COMPRA3.Caption = "Valor Compra";
            this.colVALOR_COMPRA3.DisplayFormat.FormatString = "c2";
            this.colVALOR_COMPRA3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA3.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA3.Name = "colVALOR_COMPRA3";
            this.colVALOR_COMPRA3.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:c2}")});
            this.colVALOR_COMPRA3.Visible = true;
            this.colVALOR_COMPRA3.VisibleIndex = 4;
            // 
            // colVALOR_NOTA4
            // 
            this.colVALOR_NOTA4.Caption = "Valor Total";
            this.colVALOR_NOTA4.DisplayFormat.FormatString = "c2";
            this.colVALOR_NOTA4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA4.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA4.Name = "colVALOR_NOTA4";
            this.colVALOR_NOTA4.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA4.Visible = true;
            this.colVALOR_NOTA4.VisibleIndex = 5;
            // 
            // gridView15
            // 
            this.gridView15.GridControl = this.GdAnaliseFamilia;
            this.gridView15.Name = "gridView15";
            // 
            // TbEmissao
            // 
            this.TbEmissao.Controls.Add(this.GdEmissao);
            this.TbEmissao.Name = "TbEmissao";
            this.TbEmissao.Size = new System.Drawing.Size(1359, 420);
            this.TbEmissao.Text = "Por Emissão";
            // 
            // GdEmissao
            // 
            this.GdEmissao.DataMember = "QryEmissao";
            this.GdEmissao.DataSource = this.DsEmissao;
            this.GdEmissao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdEmissao.Location = new System.Drawing.Point(0, 0);
            this.GdEmissao.MainView = this.GvEmissao;
            this.GdEmissao.Name = "GdEmissao";
            this.GdEmissao.Size = new System.Drawing.Size(1359, 420);
            this.GdEmissao.TabIndex = 4;
            this.GdEmissao.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvEmissao,
            this.gridView9});
            // 
            // GvEmissao
            // 
            this.GvEmissao.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvEmissao.Appearance.FooterPanel.Options.UseFont = true;
            this.GvEmissao.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvEmissao.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvEmissao.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colDATA_EMISSAO2,
            this.colDOCTO,
            this.colNOME_FORNECEDOR2,
            this.colSITUACAO,
            this.colQTDE4,
            this.colVALOR_COMPRA4,
            this.colVALOR_NOTA5});
            this.GvEmissao.CustomizationFormBounds = new System.Drawing.Rectangle(909, 521, 210, 172);
            this.GvEmissao.GridControl = this.GdEmissao;
            this.GvEmissao.GroupCount = 1;
            this.GvEmissao.Name = "GvEmissao";
            this.GvEmissao.OptionsBehavior.Editable = false;
            this.GvEmissao.OptionsView.EnableAppearanceEvenRow = true;
            this.GvEmissao.OptionsView.ShowFooter = true;
            this.GvEmissao.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colDATA_EMISSAO2, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colDATA_EMISSAO2
            // 
            this.colDATA_EMISSAO2.Caption = "Emissão";
            this.colDATA_EMISSAO2.DisplayFormat.FormatString = "d";
            this.colDATA_EMISSAO2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colDATA_EMISSAO2.FieldName = "DATA_EMISSAO";
            this.colDATA_EMISSAO2.Name = "colDATA_EMISSAO2";
            this.colDATA_EMISSAO2.Visible = true;
            this.colDATA_EMISSAO2.VisibleIndex = 0;
            // 
            // colDOCTO
            // 
            this.colDOCTO.Caption = "NF";
            this.colDOCTO.FieldName = "DOCTO";
            this.colDOCTO.Name = "colDOCTO";
            this.colDOCTO.Visible = true;
            this.colDOCTO.VisibleIndex = 0;
            // 
            // colNOME_FORNECEDOR2
            // 
            this.colNOME_FORNECEDOR2.Caption = "Fornecedor";
            this.colNOME_FORNECEDOR2.FieldName = "NOME_FORNECEDOR";
            this.colNOME_FORNECEDOR2.Name = "colNOME_FORNECEDOR2";
            this.colNOME_FORNECEDOR2.Visible = true;
            this.colNOME_FORNECEDOR2.VisibleIndex = 1;
            // 
            // colSITUACAO
            // 
            this.colSITUACAO.Caption = "Situação";
            this.colSITUACAO.FieldName = "SITUACAO";
            this.colSITUACAO.Name = "colSITUACAO";
            this.colSITUACAO.Visible = true;
            this.colSITUACAO.VisibleIndex = 2;
            // 
            // colQTDE4
            // 
            this.colQTDE4.Caption = "Qtde.";
            this.colQTDE4.DisplayFormat.FormatString = "#,##0.00";
            this.colQTDE4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE4.FieldName = "QTDE";
            this.colQTDE4.Name = "colQTDE4";
            this.colQTDE4.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:#,##0.00}")});
            this.colQTDE4.Visible = true;
            this.colQTDE4.VisibleIndex = 3;
            // 
            // colVALOR_COMPRA4
            // 
            this.colVALOR_COMPRA4.Caption = "Valor Compra";
            this.colVALOR_COMPRA4.DisplayFormat.FormatString = "c2";
            this.colVALOR_COMPRA4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA4.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA4.Name = "colVALOR_COMPRA4";
            this.colVALOR_COMPRA4.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", " {0:c2}")});
            this.colVALOR_COMPRA4.Visible = true;
            this.colVALOR_COMPRA4.VisibleIndex = 4;
            // 
            // colVALOR_NOTA5
            // 
            this.colVALOR_NOTA5.Caption = "Valor Total";
            this.colVALOR_NOTA5.DisplayFormat.FormatString = "c2";
            this.colVALOR_NOTA5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA5.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA5.Name = "colVALOR_NOTA5";
            this.colVALOR_NOTA5.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA5.Visible = true;
            this.colVALOR_NOTA5.VisibleIndex = 5;
            // 
            // gridView9
            // 
            this.gridView9.GridControl = this.GdEmissao;
            this.gridView9.Name = "gridView9";
            // 
            // TbAnaliseFamiliaProd
            // 
            this.TbAnaliseFamiliaProd.Controls.Add(this.GdAnaliseFamilia);
            this.TbAnaliseFamiliaProd.Name = "TbAnaliseFamiliaProd";
            this.TbAnaliseFamiliaProd.Size = new System.Drawing.Size(1359, 420);
            this.TbAnaliseFamiliaProd.Text = "Análise da Familía de Produtos";
            // 
            // TbCurvaABCGrupo
            // 
            this.TbCurvaABCGrupo.Controls.Add(this.GdCurvaGrupoEco);
            this.TbCurvaABCGrupo.Name = "TbCurvaABCGrupo";
            this.TbCurvaABCGrupo.Size = new System.Drawing.Size(1359, 420);
            this.TbCurvaABCGrupo.Text = "Curva ABC Grupo Ecônomico";
            // 
            // TbCurvaABCClientes
            // 
            this.TbCurvaABCClientes.Controls.Add(this.GdCurvaFornecedor);
            this.TbCurvaABCClientes.Name = "TbCurvaABCClientes";
            this.TbCurvaABCClientes.Size = new System.Drawing.Size(1359, 420);
            this.TbCurvaABCClientes.Text = "Curva ABC Fornecedores";
            // 
            // GdCurvaFornecedor
            // 
            this.GdCurvaFornecedor.DataMember = "QryCurvaFornecedor";
            this.GdCurvaFornecedor.DataSource = this.DsCurvaFornecedor;
            this.GdCurvaFornecedor.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdCurvaFornecedor.Location = new System.Drawing.Point(0, 0);
            this.GdCurvaFornecedor.MainView = this.GvCurvaFornecedor;
            this.GdCurvaFornecedor.Name = "GdCurvaFornecedor";
            this.GdCurvaFornecedor.Size = new System.Drawing.Size(1359, 420);
            this.GdCurvaFornecedor.TabIndex = 0;
            this.GdCurvaFornecedor.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvCurvaFornecedor,
            this.gridView17});
            // 
            // GvCurvaFornecedor
            // 
            this.GvCurvaFornecedor.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvCurvaFornecedor.Appearance.FooterPanel.Options.UseFont = true;
            this.GvCurvaFornecedor.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvCurvaFornecedor.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvCurvaFornecedor.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colFORN,
            this.colQTDE5,
            this.colPRIMEIRA_COMPRA1,
            this.colULTIMA_COMPRA1,
            this.colVALOR_COMPRA1,
            this.colVALOR_NOTA6,
            this.colPERCENTVALORNOTA,
            this.gridColumn3});
            this.GvCurvaFornecedor.GridControl = this.GdCurvaFornecedor;
            this.GvCurvaFornecedor.Name = "GvCurvaFornecedor";
            this.GvCurvaFornecedor.OptionsBehavior.Editable = false;
            this.GvCurvaFornecedor.OptionsView.EnableAppearanceEvenRow = true;
            this.GvCurvaFornecedor.OptionsView.ShowFooter = true;
            // 
            // colFORN
            // 
            this.colFORN.Caption = "Fornecedor";
            this.colFORN.FieldName = "FORN";
            this.colFORN.Name = "colFORN";
            this.colFORN.Visible = true;
            this.colFORN.VisibleIndex = 0;
            // 
            // colQTDE5
            // 
            this.colQTDE5.Caption = "Qtde.";
            this.colQTDE5.DisplayFormat.FormatString = "{0:n2}";
            this.colQTDE5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE5.FieldName = "QTDE";
            this.colQTDE5.Name = "colQTDE5";
            this.colQTDE5.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:n2}")});
            this.colQTDE5.Visible = true;
            this.colQTDE5.VisibleIndex = 3;
            // 
            // colPRIMEIRA_COMPRA1
            // 
            this.colPRIMEIRA_COMPRA1.Caption = "Primeira Compra";
            this.colPRIMEIRA_COMPRA1.DisplayFormat.FormatString = "d";
            this.colPRIMEIRA_COMPRA1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colPRIMEIRA_COMPRA1.FieldName = "PRIMEIRA_COMPRA";
            this.colPRIMEIRA_COMPRA1.Name = "colPRIMEIRA_COMPRA1";
            this.colPRIMEIRA_COMPRA1.Visible = true;
            this.colPRIMEIRA_COMPRA1.VisibleIndex = 1;
            // 
            // colULTIMA_COMPRA1
            // 
            this.colULTIMA_COMPRA1.Caption = "Última Compra";
            this.colULTIMA_COMPRA1.DisplayFormat.FormatString = "d";
            this.colULTIMA_COMPRA1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colULTIMA_COMPRA1.FieldName = "ULTIMA_COMPRA";
            this.colULTIMA_COMPRA1.Name = "colULTIMA_COMPRA1";
            this.colULTIMA_COMPRA1.Visible = true;
            this.colULTIMA_COMPRA1.VisibleIndex = 2;
            // 
            // colVALOR_COMPRA1
            // 
            this.colVALOR_COMPRA1.Caption = "Valor Compra";
            this.colVALOR_COMPRA1.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_COMPRA1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA1.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA1.Name = "colVALOR_COMPRA1";
            this.colVALOR_COMPRA1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:c2}")});
            this.colVALOR_COMPRA1.Visible = true;
            this.colVALOR_COMPRA1.VisibleIndex = 4;
            // 
            // colVALOR_NOTA6
            // 
            this.colVALOR_NOTA6.Caption = "Valor Total";
            this.colVALOR_NOTA6.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_NOTA6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA6.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA6.Name = "colVALOR_NOTA6";
            this.colVALOR_NOTA6.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA6.Visible = true;
            this.colVALOR_NOTA6.VisibleIndex = 5;
            // 
            // colPERCENTVALORNOTA
            // 
            this.colPERCENTVALORNOTA.DisplayFormat.FormatString = "{0:c2}";
            this.colPERCENTVALORNOTA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPERCENTVALORNOTA.FieldName = "PERCENTVALORNOTA";
            this.colPERCENTVALORNOTA.Name = "colPERCENTVALORNOTA";
            this.colPERCENTVALORNOTA.UnboundType = DevExpress.Data.UnboundColumnType.Decimal;
            // 
            // gridColumn3
            // 
            this.gridColumn3.Caption = "gridColumn3";
            this.gridColumn3.DisplayFormat.FormatString = "{0:n2}";
            this.gridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn3.FieldName = "gridColumn3";
            this.gridColumn3.Name = "gridColumn3";
            this.gridColumn3.UnboundExpression = "[VALOR_NOTA] * 100 / (1 - [PERCENTVALORNOTA])";
            this.gridColumn3.UnboundType = DevExpress.Data.UnboundColumnType.Decimal;
            // 
            // gridView17
            // 
            this.gridView17.GridControl = this.GdCurvaFornecedor;
            this.gridView17.Name = "gridView17";
            // 
            // TbCurvaABCProd
            // 
            this.TbCurvaABCProd.Controls.Add(this.GdCurvaProd);
            this.TbCurvaABCProd.Name = "TbCurvaABCProd";
            this.TbCurvaABCProd.Size = new System.Drawing.Size(1149, 420);
            this.TbCurvaABCProd.Text = "Curva ABC Produtos";
            // 
            // TpProdutos
            // 
            this.TpProdutos.Controls.Add(this.GdProdutos);
            this.TpProdutos.Name = "TpProdutos";
            this.TpProdutos.Size = new System.Drawing.Size(1149, 420);
            this.TpProdutos.Text = "Análise de Produtos";
            // 
            // TpNotas
            // 
            this.TpNotas.Controls.Add(this.GdNotas);
            this.TpNotas.Name = "TpNotas";
            this.TpNotas.Size = new System.Drawing.Size(1149, 420);
            this.TpNotas.Text = "Análise de Ordem Compra";
            // 
            // TbRelatorio
            // 
            this.TbRelatorio.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TbRelatorio.Location = new System.Drawing.Point(0, 144);
            this.TbRelatorio.Name = "TbRelatorio";
            this.TbRelatorio.SelectedTabPage = this.TpNotas;
            this.TbRelatorio.Size = new System.Drawing.Size(1155, 448);
            this.TbRelatorio.TabIndex = 0;
            this.TbRelatorio.TabPages.AddRange(new DevExpress.XtraTab.XtraTabPage[] {
            this.TpNotas,
            this.TpProdutos,
            this.TbCurvaABCProd,
            this.TbCurvaABCClientes,
            this.TbCurvaABCGrupo,
            this.TbAnaliseFamiliaProd,
            this.TbEmissao,
            this.TbCliente,
            this.TbSituacao,
            this.TbSTIPI,
            this.TbEntradaPeriodo,
            this.TbTranportadora});
            // 
            // DsNF
            // 
            this.DsNF.ConnectionName = "localhost:1521/XE_Connection";
            this.DsNF.Name = "DsNF";
            customSqlQuery14.Name = "QryNF";
            queryParameter20.Name = "empresa";
            queryParameter20.Type = typeof(int);
            queryParameter20.ValueInfo = "0";
            queryParameter21.Name = "data_inicial";
            queryParameter21.Type = typeof(System.DateTime);
            queryParameter21.ValueInfo = "1753-01-01";
            queryParameter22.Name = "data_final";
            queryParameter22.Type = typeof(System.DateTime);
            queryParameter22.ValueInfo = "1753-01-01";
            customSqlQuery14.Parameters.Add(queryParameter20);
            customSqlQuery14.Parameters.Add(queryParameter21);
            customSqlQuery14.Parameters.Add(queryParameter22);
            customSqlQuery14.Sql = resources.GetString("customSqlQuery14.Sql");
            this.DsNF.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery14});
            this.DsNF.ResultSchemaSerializable = resources.GetString("DsNF.ResultSchemaSerializable");
            // 
            // DsSituacao
            // 
            this.DsSituacao.ConnectionName = "localhost:1521/XE_Connection";
            this.DsSituacao.Name = "DsSituacao";
            customSqlQuery15.Name = "QrySituacao";
            queryParameter23.Name = "empresa";
            queryParameter23.Type = typeof(int);
            queryParameter23.ValueInfo = "0";
            queryParameter24.Name = "data_inicial";
            queryParameter24.Type = typeof(System.DateTime);
            queryParameter24.ValueInfo = "1753-01-01";
            queryParameter25.Name = "data_final";
            queryParameter25.Type = typeof(System.DateTime);
            queryParameter25.ValueInfo = "1753-01-01";
            customSqlQuery15.Parameters.Add(queryParameter23);
            customSqlQuery15.Parameters.Add(queryParameter24);
            customSqlQuery15.Parameters.Add(queryParameter25);
            customSqlQuery15.Sql = resources.GetString("customSqlQuery15.Sql");
            this.DsSituacao.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery15});
            this.DsSituacao.ResultSchemaSerializable = resources.GetString("DsSituacao.ResultSchemaSerializable");
            // 
            // DsFornecedor
            // 
            this.DsFornecedor.ConnectionName = "localhost:1521/XE_Connection";
            this.DsFornecedor.Name = "DsFornecedor";
            customSqlQuery16.Name = "QryFornecedor";
            queryParameter26.Name = "empresa";
            queryParameter26.Type = typeof(int);
            queryParameter26.ValueInfo = "0";
            queryParameter27.Name = "data_inicial";
            queryParameter27.Type = typeof(System.DateTime);
            queryParameter27.ValueInfo = "1753-01-01";
            queryParameter28.Name = "data_final";
            queryParameter28.Type = typeof(System.DateTime);
            queryParameter28.ValueInfo = "1753-01-01";
            customSqlQuery16.Parameters.Add(queryParameter26);
            customSqlQuery16.Parameters.Add(queryParameter27);
            customSqlQuery16.Parameters.Add(queryParameter28);
            customSqlQuery16.Sql = resources.GetString("customSqlQuery16.Sql");
            this.DsFornecedor.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery16});
            this.DsFornecedor.ResultSchemaSerializable = resources.GetString("DsFornecedor.ResultSchemaSerializable");
            // 
            // DsEmissao
            // 
            this.DsEmissao.ConnectionName = "localhost:1521/XE_Connection";
            this.DsEmissao.Name = "DsEmissao";
            customSqlQuery17.Name = "QryEmissao";
            queryParameter29.Name = "empresa";
            queryParameter29.Type = typeof(int);
            queryParameter29.ValueInfo = "0";
            queryParameter30.Name = "data_inicial";
            queryParameter30.Type = typeof(System.DateTime);
            queryParameter30.ValueInfo = "1753-01-01";
            queryParameter31.Name = "data_final";
            queryParameter31.Type = typeof(System.DateTime);
            queryParameter31.ValueInfo = "1753-01-01";
            customSqlQuery17.Parameters.Add(queryParameter29);
            customSqlQuery17.Parameters.Add(queryParameter30);
            customSqlQuery17.Parameters.Add(queryParameter31);
            customSqlQuery17.Sql = resources.GetString("customSqlQuery17.Sql");
            this.DsEmissao.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery17});
            this.DsEmissao.ResultSchemaSerializable = resources.GetString("DsEmissao.ResultSchemaSerializable");
            // 
            // DsAnaliseFamilia
            // 
            this.DsAnaliseFamilia.ConnectionName = "localhost:1521/XE_Connection";
            this.DsAnaliseFamilia.Name = "DsAnaliseFamilia";
            customSqlQuery18.Name = "QryAnaliseFamilia";
            queryParameter32.Name = "empresa";
            queryParameter32.Type = typeof(int);
            queryParameter32.ValueInfo = "0";
            queryParameter33.Name = "data_inicial";
            queryParameter33.Type = typeof(System.DateTime);
            queryParameter33.ValueInfo = "1753-01-01";
            queryParameter34.Name = "data_final";
            queryParameter34.Type = typeof(System.DateTime);
            queryParameter34.ValueInfo = "1753-01-01";
            customSqlQuery18.Parameters.Add(queryParameter32);
            customSqlQuery18.Parameters.Add(queryParameter33);
            customSqlQuery18.Parameters.Add(queryParameter34);
            customSqlQuery18.Sql = resources.GetString("customSqlQuery18.Sql");
            this.DsAnaliseFamilia.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery18});
            this.DsAnaliseFamilia.ResultSchemaSerializable = resources.GetString("DsAnaliseFamilia.ResultSchemaSerializable");
            // 
            // DsCurvaGrupoEco
            // 
            this.DsCurvaGrupoEco.ConnectionName = "localhost:1521/XE_Connection";
            this.DsCurvaGrupoEco.Name = "DsCurvaGrupoEco";
            customSqlQuery19.Name = "QryCurvaGrupoEco";
            queryParameter35.Name = "empresa";
            queryParameter35.Type = typeof(string);
            queryParameter35.ValueInfo = "0";
            queryParameter36.Name = "data_inicial";
            queryParameter36.Type = typeof(System.DateTime);
            queryParameter36.ValueInfo = "1753-01-01";
            queryParameter37.Name = "data_final";
            queryParameter37.Type = typeof(System.DateTime);
            queryParameter37.ValueInfo = "1753-01-01";
            customSqlQuery19.Parameters.Add(queryParameter35);
            customSqlQuery19.Parameters.Add(queryParameter36);
            customSqlQuery19.Parameters.Add(queryParameter37);
            customSqlQuery19.Sql = resources.GetString("customSqlQuery19.Sql");
            this.DsCurvaGrupoEco.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery19});
            this.DsCurvaGrupoEco.ResultSchemaSerializable = resources.GetString("DsCurvaGrupoEco.ResultSchemaSerializable");
            // 
            // DsEntradaPeriodo
            // 
            this.DsEntradaPeriodo.ConnectionName = "localhost:1521/XE_Connection";
            this.DsEntradaPeriodo.Name = "DsEntradaPeriodo";
            customSqlQuery20.Name = "QryEntradaPeriodo";
            queryParameter38.Name = "empresa";
            queryParameter38.Type = typeof(int);
            queryParameter38.ValueInfo = "0";
            queryParameter39.Name = "data_inicial";
            queryParameter39.Type = typeof(System.DateTime);
            queryParameter39.ValueInfo = "1753-01-01";
            queryParameter40.Name = "data_final";
            queryParameter40.Type = typeof(System.DateTime);
            queryParameter40.ValueInfo = "1753-01-01";
            customSqlQuery20.Parameters.Add(queryParameter38);
            customSqlQuery20.Parameters.Add(queryParameter39);
            customSqlQuery20.Parameters.Add(queryParameter40);
            customSqlQuery20.Sql = resources.GetString("customSqlQuery20.Sql");
            this.DsEntradaPeriodo.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery20});
            this.DsEntradaPeriodo.ResultSchemaSerializable = resources.GetString("DsEntradaPeriodo.ResultSchemaSerializable");
            // 
            // DsaTransportadora
            // 
            this.DsaTransportadora.ConnectionName = "localhost:1521/XE_Connection";
            this.DsaTransportadora.Name = "DsaTransportadora";
            customSqlQuery21.Name = "QryTransportadora";
            queryParameter41.Name = "data_inicial";
            queryParameter41.Type = typeof(System.DateTime);
            queryParameter41.ValueInfo = "2016-01-01";
            queryParameter42.Name = "data_final";
            queryParameter42.Type = typeof(System.DateTime);
            queryParameter42.ValueInfo = "2016-09-14";
            queryParameter43.Name = "empresa";
            queryParameter43.Type = typeof(int);
            queryParameter43.ValueInfo = "0";
            customSqlQuery21.Parameters.Add(queryParameter41);
            customSqlQuery21.Parameters.Add(queryParameter42);
            customSqlQuery21.Parameters.Add(queryParameter43);
            customSqlQuery21.Sql = resources.GetString("customSqlQuery21.Sql");
            this.DsaTransportadora.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery21});
            this.DsaTransportadora.ResultSchemaSerializable = resources.GetString("DsaTransportadora.ResultSchemaSerializable");
            // 
            // saveFileDialog
            // 
            this.saveFileDialog.FileName = "AvisoDeEntrada";
            this.saveFileDialog.Filter = ".xls|.xlsx";
            this.saveFileDialog.InitialDirectory = "C:\\";
            this.saveFileDialog.RestoreDirectory = true;
            // 
            // defaultLookAndFeel1
            // 
            this.defaultLookAndFeel1.LookAndFeel.SkinName = "Office 2010 Blue";
            // 
            // DsCurvaFornecedor
            // 
            this.DsCurvaFornecedor.ConnectionName = "localhost:1521/XE_Connection";
            this.DsCurvaFornecedor.Name = "DsCurvaFornecedor";
            customSqlQuery13.Name = "QryCurvaFornecedor";
            queryParameter17.Name = "empresa";
            queryParameter17.Type = typeof(string);
            queryParameter17.ValueInfo = "0";
            queryParameter18.Name = "data_inicial";
            queryParameter18.Type = typeof(System.DateTime);
            queryParameter18.ValueInfo = "1753-01-01";
            queryParameter19.Name = "data_final";
            queryParameter19.Type = typeof(System.DateTime);
            queryParameter19.ValueInfo = "1753-01-01";
            customSqlQuery13.Parameters.Add(queryParameter17);
            customSqlQuery13.Parameters.Add(queryParameter18);
            customSqlQuery13.Parameters.Add(queryParameter19);
            customSqlQuery13.Sql = resources.GetString("customSqlQuery13.Sql");
            this.DsCurvaFornecedor.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery13});
            this.DsCurvaFornecedor.ResultSchemaSerializable = resources.GetString("DsCurvaFornecedor.ResultSchemaSerializable");
            // 
            // colPERCENT
            // 
            this.colPERCENT.Caption = "(%)";
            this.colPERCENT.DisplayFormat.FormatString = "{0} %";
            this.colPERCENT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPERCENT.FieldName = "PERCENT";
            this.colPERCENT.Name = "colPERCENT";
            this.colPERCENT.Visible = true;
            this.colPERCENT.VisibleIndex = 6;
            this.colPERCENT.Width = 105;
            // 
            // FmRelatorio
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1155, 592);
            this.Controls.Add(this.TbRelatorio);
            this.Controls.Add(this.PnTop);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FmRelatorio";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "2430 - [Relatório de avisos de entrada]";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FmRelatorio_Load);
            ((System.ComponentModel.ISupportInitialize)(this.PnTop)).EndInit();
            this.PnTop.ResumeLayout(false);
            this.PnTop.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtOC.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSegmentos.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilSegmentosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbGrupoEmpresas.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilGrupoEmpresasBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbMarcaProdutos.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilMarcaProdutosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProdutos.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilProdutosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSituacao.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilSituacoesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFamilia.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilFamiliaProdutosBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCidades.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilCidadesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFiliais.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilFiliaisBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFornecedor.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilClientesBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.groupControl1)).EndInit();
            this.groupControl1.ResumeLayout(false);
            this.groupControl1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFinal.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFinal.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataInicial.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataInicial.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaProd)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaProd)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView18)).EndInit();
            this.TbTranportadora.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdTransportadora)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvTransportadora)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView14)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdProdutos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvProdutos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView19)).EndInit();
            this.TbEntradaPeriodo.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdEntradaPeriodo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvEntradaPeriodo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdNotas)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvNotas)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView20)).EndInit();
            this.TbSTIPI.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdNF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvNF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView12)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView5)).EndInit();
            this.TbSituacao.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdSituacao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvSituacao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView11)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView7)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaGrupoEco)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaGrupoEco)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView16)).EndInit();
            this.TbCliente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView10)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView8)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdAnaliseFamilia)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvAnaliseFamilia)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView15)).EndInit();
            this.TbEmissao.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdEmissao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvEmissao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView9)).EndInit();
            this.TbAnaliseFamiliaProd.ResumeLayout(false);
            this.TbCurvaABCGrupo.ResumeLayout(false);
            this.TbCurvaABCClientes.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaFornecedor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView17)).EndInit();
            this.TbCurvaABCProd.ResumeLayout(false);
            this.TpProdutos.ResumeLayout(false);
            this.TpNotas.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.TbRelatorio)).EndInit();
            this.TbRelatorio.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
