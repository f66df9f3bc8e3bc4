namespace FormRelatAvisoArvore
{
    partial class FmRelatorio
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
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
            this.DsNotas = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.DsProdutos = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.DsCurvaProd = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.PnTop = new DevExpress.XtraEditors.PanelControl();
            this.labelControl16 = new DevExpress.XtraEditors.LabelControl();
            this.CbMateriaPrima = new DevExpress.XtraEditors.ComboBoxEdit();
            this.TxtOC = new DevExpress.XtraEditors.TextEdit();
            this.labelControl14 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl13 = new DevExpress.XtraEditors.LabelControl();
            this.CbConsiderar = new DevExpress.XtraEditors.ComboBoxEdit();
            this.CbTipoNotas = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilTipoNotaBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.DsFiltros = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.labelControl12 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl11 = new DevExpress.XtraEditors.LabelControl();
            this.CbSegmentos = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilSegmentosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl10 = new DevExpress.XtraEditors.LabelControl();
            this.CbGrupoEmpresas = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilGrupoEmpresasBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl9 = new DevExpress.XtraEditors.LabelControl();
            this.CbMarcaProdutos = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilMarcaProdutosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl8 = new DevExpress.XtraEditors.LabelControl();
            this.CbProdutos = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilProdutosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl7 = new DevExpress.XtraEditors.LabelControl();
            this.CbSituacao = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilSituacoesBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl6 = new DevExpress.XtraEditors.LabelControl();
            this.CbFamilia = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilFamiliaProdutosBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl5 = new DevExpress.XtraEditors.LabelControl();
            this.CbCidades = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilCidadesBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.CbFiliais = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilFiliaisBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.CbFornecedor = new DevExpress.XtraEditors.LookUpEdit();
            this.qFilClientesBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.BtContrair = new DevExpress.XtraEditors.SimpleButton();
            this.BtExpandir = new DevExpress.XtraEditors.SimpleButton();
            this.groupControl1 = new DevExpress.XtraEditors.GroupControl();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.EdDataFinal = new DevExpress.XtraEditors.DateEdit();
            this.EdDataInicial = new DevExpress.XtraEditors.DateEdit();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.BtConsultar = new DevExpress.XtraEditors.SimpleButton();
            this.BtExcel = new DevExpress.XtraEditors.SimpleButton();
            this.colPERCENT = new DevExpress.XtraGrid.Columns.GridColumn();
            this.DsCurvaFornecedor = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.TbCFOP = new DevExpress.XtraTab.XtraTabPage();
            this.GdCFOP = new DevExpress.XtraGrid.GridControl();
            this.DsCFOP = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.GvCFOP = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colTIPO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCFOP = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSIGLA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colANO_MES = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_DOCTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATAESTOQUE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNF1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FORNECEDOR5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSITUACAO3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE8 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRECO_UNITARIO3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUNIDADE1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA8 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ICMS2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_IPI2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ICMS_SUB2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ISS = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView13 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbSTIPI = new DevExpress.XtraTab.XtraTabPage();
            this.GdNF = new DevExpress.XtraGrid.GridControl();
            this.DsNF = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.GvNF = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colEMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNF = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRODUTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN8 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRECO_UNITARIO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ICMS1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_IPI1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ICMS_SUB1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_PRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView12 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbSituacao = new DevExpress.XtraTab.XtraTabPage();
            this.GdSituacao = new DevExpress.XtraGrid.GridControl();
            this.DsSituacao = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.GvSituacao = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colSITUACAO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_EMISSAO4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FORNECEDOR4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOTA_FISCAL3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDES = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_UNITARIO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA8 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENTSit = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_CANCTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colMOTIVO_CANCTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView11 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbCliente = new DevExpress.XtraTab.XtraTabPage();
            this.GdFornecedor = new DevExpress.XtraGrid.GridControl();
            this.DsFornecedor = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.GvFornecedor = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colNOME_FORNECEDOR3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_EMISSAO3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOTA_FISCAL2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSITUACAO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRECO_UNITARIO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView10 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbEmissao = new DevExpress.XtraTab.XtraTabPage();
            this.GdEmissao = new DevExpress.XtraGrid.GridControl();
            this.DsEmissao = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.GvEmissao = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDATA_EMISSAO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDOCTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FORNECEDOR2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSITUACAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_UNITARIO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView9 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbAnaliseFamiliaProd = new DevExpress.XtraTab.XtraTabPage();
            this.GdAnaliseFamilia = new DevExpress.XtraGrid.GridControl();
            this.DsAnaliseFamilia = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.GvAnaliseFamilia = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDESC_FAMILIA_PRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESC_PRODUTO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRIMEIRA_COMPRA3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colULTIMA_COMPRA3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView8 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbCurvaABCGrupo = new DevExpress.XtraTab.XtraTabPage();
            this.GdCurvaGrupoEco = new DevExpress.XtraGrid.GridControl();
            this.DsCurvaGrupoEco = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.GvCurvaGrupoEco = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colCOD = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESCRICAO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRIMEIRA_COMPRA2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colULTIMA_COMPRA2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView7 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TbCurvaABCClientes = new DevExpress.XtraTab.XtraTabPage();
            this.GdCurvaFornecedor = new DevExpress.XtraGrid.GridControl();
            this.GvCurvaFornecedor = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colFORN = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCNPJ = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFONE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRIMEIRA_COMPRA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colULTIMA_COMPRA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENTVALORNOTA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridView1 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.GdCurvaProd = new DevExpress.XtraGrid.GridControl();
            this.GvCurvaProd = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDESC_PRODUTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRIMEIRA_COMPRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colULTIMA_COMPRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPORCENTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.TbCurvaABCProd = new DevExpress.XtraTab.XtraTabPage();
            this.gridView2 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.GdProdutos = new DevExpress.XtraGrid.GridControl();
            this.GvProdutos = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDESC_PRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colMES_ANO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FORNECEDOR1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOTA_FISCAL1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUNIDADE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_UNITARIO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_VENDA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENT1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_EMISSAO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ICMS = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_IPI = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ICMS_SUB = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemCalcEdit2 = new DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit();
            this.TpProdutos = new DevExpress.XtraTab.XtraTabPage();
            this.gridView3 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.GdNotas = new DevExpress.XtraGrid.GridControl();
            this.GvNotas = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colMES_ANO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colEMISSAOFORN = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_ENTRADA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FORNECEDOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOTA_FISCAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESCRICAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRECO_UNITARIO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_VENDA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPERCENT2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_EMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemCalcEdit1 = new DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit();
            this.gridView4 = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.TpNotas = new DevExpress.XtraTab.XtraTabPage();
            this.TbRelatorio = new DevExpress.XtraTab.XtraTabControl();
            this.TbEntradaPeriodo = new DevExpress.XtraTab.XtraTabPage();
            this.GdEntradaPeriodo = new DevExpress.XtraGrid.GridControl();
            this.DsEntradaPeriodo = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.GvEntradaPeriodo = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colDESC_PRODUTO3 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN9 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE9 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_COMPRA9 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_NOTA9 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.TbTranportadora = new DevExpress.XtraTab.XtraTabPage();
            this.GdTransportadora = new DevExpress.XtraGrid.GridControl();
            this.DsaTransportadora = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.GvTransportadora = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridColumn4 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn5 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn6 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn7 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn8 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn9 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn10 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN10 = new DevExpress.XtraGrid.Columns.GridColumn();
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
            this.PgCredito = new DevExpress.XtraTab.XtraTabPage();
            this.GdCredito = new DevExpress.XtraGrid.GridControl();
            this.DsCreditoIPIICMS = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.gvCredito = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.gridColumn17 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUN11 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn18 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn19 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn20 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn21 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn22 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn23 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.gridColumn24 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCREDITO_ICMS = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCREDITO_IPI = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCREDITO_ICMS_ST = new DevExpress.XtraGrid.Columns.GridColumn();
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.PnTop)).BeginInit();
            this.PnTop.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbMateriaPrima.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtOC.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbConsiderar.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbTipoNotas.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qFilTipoNotaBindingSource)).BeginInit();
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
            this.TbCFOP.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdCFOP)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCFOP)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView13)).BeginInit();
            this.TbSTIPI.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdNF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvNF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView12)).BeginInit();
            this.TbSituacao.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdSituacao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvSituacao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView11)).BeginInit();
            this.TbCliente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView10)).BeginInit();
            this.TbEmissao.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdEmissao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvEmissao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView9)).BeginInit();
            this.TbAnaliseFamiliaProd.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdAnaliseFamilia)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvAnaliseFamilia)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView8)).BeginInit();
            this.TbCurvaABCGrupo.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaGrupoEco)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaGrupoEco)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView7)).BeginInit();
            this.TbCurvaABCClientes.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaFornecedor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdCurvaProd)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvCurvaProd)).BeginInit();
            this.TbCurvaABCProd.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridView2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdProdutos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvProdutos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit2)).BeginInit();
            this.TpProdutos.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridView3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdNotas)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvNotas)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView4)).BeginInit();
            this.TpNotas.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TbRelatorio)).BeginInit();
            this.TbRelatorio.SuspendLayout();
            this.TbEntradaPeriodo.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdEntradaPeriodo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvEntradaPeriodo)).BeginInit();
            this.TbTranportadora.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdTransportadora)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvTransportadora)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCalcEdit3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridView14)).BeginInit();
            this.PgCredito.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdCredito)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gvCredito)).BeginInit();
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
            this.DsCurvaProd.ConnectionName = "192.168.7.2:1521/XE_Connection";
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
            this.PnTop.Controls.Add(this.labelControl16);
            this.PnTop.Controls.Add(this.CbMateriaPrima);
            this.PnTop.Controls.Add(this.TxtOC);
            this.PnTop.Controls.Add(this.labelControl14);
            this.PnTop.Controls.Add(this.labelControl13);
            this.PnTop.Controls.Add(this.CbConsiderar);
            this.PnTop.Controls.Add(this.CbTipoNotas);
            this.PnTop.Controls.Add(this.labelControl12);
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
            this.PnTop.Margin = new System.Windows.Forms.Padding(4);
            this.PnTop.Name = "PnTop";
            this.PnTop.Size = new System.Drawing.Size(1820, 177);
            this.PnTop.TabIndex = 1;
            // 
            // labelControl16
            // 
            this.labelControl16.Location = new System.Drawing.Point(1275, 116);
            this.labelControl16.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl16.Name = "labelControl16";
            this.labelControl16.Size = new System.Drawing.Size(83, 16);
            this.labelControl16.TabIndex = 34;
            this.labelControl16.Text = "Matéria_Prima";
            // 
            // CbMateriaPrima
            // 
            this.CbMateriaPrima.EditValue = "Todos";
            this.CbMateriaPrima.Location = new System.Drawing.Point(1275, 135);
            this.CbMateriaPrima.Margin = new System.Windows.Forms.Padding(4);
            this.CbMateriaPrima.Name = "CbMateriaPrima";
            this.CbMateriaPrima.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbMateriaPrima.Properties.Items.AddRange(new object[] {
            "Sim",
            "Não",
            "Todos"});
            this.CbMateriaPrima.Size = new System.Drawing.Size(123, 22);
            this.CbMateriaPrima.TabIndex = 32;
            // 
            // TxtOC
            // 
            this.TxtOC.EditValue = "";
            this.TxtOC.Location = new System.Drawing.Point(1108, 135);
            this.TxtOC.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.TxtOC.Name = "TxtOC";
            this.TxtOC.Size = new System.Drawing.Size(100, 22);
            this.TxtOC.TabIndex = 31;
            // 
            // labelControl14
            // 
            this.labelControl14.Location = new System.Drawing.Point(1112, 116);
            this.labelControl14.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl14.Name = "labelControl14";
            this.labelControl14.Size = new System.Drawing.Size(88, 16);
            this.labelControl14.TabIndex = 30;
            this.labelControl14.Text = "Ordem Compra";
            // 
            // labelControl13
            // 
            this.labelControl13.Location = new System.Drawing.Point(1108, 58);
            this.labelControl13.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl13.Name = "labelControl13";
            this.labelControl13.Size = new System.Drawing.Size(162, 16);
            this.labelControl13.TabIndex = 29;
            this.labelControl13.Text = "Considerar apenas Compras";
            // 
            // CbConsiderar
            // 
            this.CbConsiderar.EditValue = "Não";
            this.CbConsiderar.Location = new System.Drawing.Point(1108, 80);
            this.CbConsiderar.Margin = new System.Windows.Forms.Padding(4);
            this.CbConsiderar.Name = "CbConsiderar";
            this.CbConsiderar.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbConsiderar.Properties.Items.AddRange(new object[] {
            "Sim",
            "Não"});
            this.CbConsiderar.Size = new System.Drawing.Size(123, 22);
            this.CbConsiderar.TabIndex = 28;
            // 
            // CbTipoNotas
            // 
            this.CbTipoNotas.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbTipoNotas.Location = new System.Drawing.Point(1108, 31);
            this.CbTipoNotas.Margin = new System.Windows.Forms.Padding(4);
            this.CbTipoNotas.Name = "CbTipoNotas";
            this.CbTipoNotas.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbTipoNotas.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 50, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODNOME", "Descrição", 200, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbTipoNotas.Properties.DataSource = this.qFilTipoNotaBindingSource;
            this.CbTipoNotas.Properties.DisplayMember = "CODNOME";
            this.CbTipoNotas.Properties.ValueMember = "CODIGO";
            this.CbTipoNotas.Size = new System.Drawing.Size(336, 22);
            this.CbTipoNotas.TabIndex = 27;
            // 
            // qFilTipoNotaBindingSource
            // 
            this.qFilTipoNotaBindingSource.DataMember = "QFilTipoNota";
            this.qFilTipoNotaBindingSource.DataSource = this.DsFiltros;
            // 
            // DsFiltros
            // 
            this.DsFiltros.ConnectionName = "Connection 2";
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
            customSqlQuery6.Sql = "select codigo, descricao || \' (\'||codigo||\')\' nome \r\n from cpag_tipo_fornecedor" +
    " \r\n union all \r\nselect -1 codigo, \'Todos os segmentos\' nome from dual \r\n order" +
    " by 2";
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
            customSqlQuery9.Sql = "select \'0\' codigo, \'Normal\' nome from dual \r\n union all\r\nselect \'1\' codigo, \'Ca" +
    "ncelada\' nome from dual \r\n union all \r\nselect \'-1\' codigo, \'Todas as situaçõe" +
    "s\' nome from dual\r\n order by 2";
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
            customSqlQuery11.Sql = "select codigo, codigo || \'-\' || nome nome \r\n  from admm_familia_produto \r\n  whe" +
    "re empresa =  :empresa\r\nunion all select -1 codigo, \'Todas as Familias\' nome fr" +
    "om dual \r\n  order by nome";
            customSqlQuery12.Name = "QFilMarcaProdutos";
            queryParameter16.Name = "empresa";
            queryParameter16.Type = typeof(int);
            queryParameter16.ValueInfo = "0";
            customSqlQuery12.Parameters.Add(queryParameter16);
            customSqlQuery12.Sql = "select codigo, codigo || \'-\' || descricao nome \r\n  from enge_produto_marca \r\n " +
    "where empresa = :empresa\r\n union all select -1 codigo, \'Todas as Marcas\' nome fr" +
    "om dual \r\n order by nome";
            customSqlQuery13.Name = "QFilTipoNota";
            customSqlQuery13.Sql = resources.GetString("customSqlQuery13.Sql");
            this.DsFiltros.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery4,
            customSqlQuery5,
            customSqlQuery6,
            customSqlQuery7,
            customSqlQuery8,
            customSqlQuery9,
            customSqlQuery10,
            customSqlQuery11,
            customSqlQuery12,
            customSqlQuery13});
            this.DsFiltros.ResultSchemaSerializable = resources.GetString("DsFiltros.ResultSchemaSerializable");
            // 
            // labelControl12
            // 
            this.labelControl12.Location = new System.Drawing.Point(1108, 9);
            this.labelControl12.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl12.Name = "labelControl12";
            this.labelControl12.Size = new System.Drawing.Size(73, 16);
            this.labelControl12.TabIndex = 26;
            this.labelControl12.Text = "Tipo da Nota";
            // 
            // labelControl11
            // 
            this.labelControl11.Location = new System.Drawing.Point(765, 113);
            this.labelControl11.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl11.Name = "labelControl11";
            this.labelControl11.Size = new System.Drawing.Size(58, 16);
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
            this.CbSegmentos.Location = new System.Drawing.Point(765, 135);
            this.CbSegmentos.Margin = new System.Windows.Forms.Padding(4);
            this.CbSegmentos.Name = "CbSegmentos";
            this.CbSegmentos.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbSegmentos.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 25, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "Nome", 70, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbSegmentos.Properties.DataSource = this.qFilSegmentosBindingSource;
            this.CbSegmentos.Properties.DisplayMember = "NOME";
            this.CbSegmentos.Properties.ValueMember = "CODIGO";
            this.CbSegmentos.Size = new System.Drawing.Size(336, 22);
            this.CbSegmentos.TabIndex = 8;
            // 
            // qFilSegmentosBindingSource
            // 
            this.qFilSegmentosBindingSource.DataMember = "QFilSegmentos";
            this.qFilSegmentosBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl10
            // 
            this.labelControl10.Location = new System.Drawing.Point(765, 58);
            this.labelControl10.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl10.Name = "labelControl10";
            this.labelControl10.Size = new System.Drawing.Size(112, 16);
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
            this.CbGrupoEmpresas.Location = new System.Drawing.Point(765, 80);
            this.CbGrupoEmpresas.Margin = new System.Windows.Forms.Padding(4);
            this.CbGrupoEmpresas.Name = "CbGrupoEmpresas";
            this.CbGrupoEmpresas.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            InitializeComponentPart2();
            InitializeComponentPart3();
            InitializeComponentPart4();
            InitializeComponentPart5();
        }

        #endregion
    }
}
