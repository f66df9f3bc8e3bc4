namespace _2339
{
    partial class FmApontamentoLote
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FmApontamentoLote));
            DevExpress.Utils.SerializableAppearanceObject serializableAppearanceObject4 = new DevExpress.Utils.SerializableAppearanceObject();
            DevExpress.XtraGrid.GridLevelNode gridLevelNode1 = new DevExpress.XtraGrid.GridLevelNode();
            DevExpress.XtraGrid.GridLevelNode gridLevelNode2 = new DevExpress.XtraGrid.GridLevelNode();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery1 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery2 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.Utils.SerializableAppearanceObject serializableAppearanceObject1 = new DevExpress.Utils.SerializableAppearanceObject();
            DevExpress.Utils.SerializableAppearanceObject serializableAppearanceObject2 = new DevExpress.Utils.SerializableAppearanceObject();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery3 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter1 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter2 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter3 = new DevExpress.DataAccess.Sql.QueryParameter();
            this.GvItens = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colEMPRESA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPEDIDO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRODUTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESCRICAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ITEM = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSALDO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_DESCONTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colUNIDADE_VENDA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRECO_UNITARIO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colBUTTOMLOTE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.Btlote = new DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit();
            this.colLOTE1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALIDADE1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.GdApontamentoLote = new DevExpress.XtraGrid.GridControl();
            this.BsPedido = new System.Windows.Forms.BindingSource(this.components);
            this.dsGridMasterDetail = new _2339.DsGridMasterDetail();
            this.GvApontamentoLote = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colEMPRESA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPEDIDO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colEMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCLIENTE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSITUACAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colENDERECO_ENT = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colBAIRRO_ENT = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCIDADE_ENT = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESCRICAO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSIGLA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCEP_ENT = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTIPO_VENDA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.Cbtipo = new DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox();
            this.colLOTECOMP = new DevExpress.XtraGrid.Columns.GridColumn();
            this.repositoryItemLookUpEdit1 = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.GvLote = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colEMPRESA2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFILIAL2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRODUTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colLOTE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colQTDE2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFABRICACAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALIDADE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.PanelConsulta = new DevExpress.XtraEditors.PanelControl();
            this.RgTipo = new DevExpress.XtraEditors.RadioGroup();
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.CbCliente = new DevExpress.XtraEditors.LookUpEdit();
            this.qryClienteBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.DsFiltros = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.BtConsultar = new DevExpress.XtraEditors.SimpleButton();
            this.GroupData = new DevExpress.XtraEditors.GroupControl();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.EdDatafim = new DevExpress.XtraEditors.DateEdit();
            this.EdDataini = new DevExpress.XtraEditors.DateEdit();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.CbOrcamento = new DevExpress.XtraEditors.LookUpEdit();
            this.BsFiltro = new System.Windows.Forms.BindingSource(this.components);
            this.BsItens = new System.Windows.Forms.BindingSource(this.components);
            this.TableAdapterGrid = new _2339.DsGridMasterDetailTableAdapters.TaPedido();
            this.TableAdapterItens = new _2339.DsGridMasterDetailTableAdapters.TaItens();
            this.TableAdapterLote = new _2339.DsGridMasterDetailTableAdapters.TaLote();
            this.itensDoPedidoOrçamentoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.GdApontarLote = new DevExpress.XtraGrid.GridControl();
            this.GvApontarLote = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.repositoryItemCheckEdit1 = new DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit();
            this.BtExcluir = new DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit();
            this.EdSpinQTDE = new DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit();
            this.CbLote = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.LookupLotebindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.DsLote = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.CbValidade = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.CbQtdeLote = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.loteBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.tableAdapterESTO_LOTE1 = new _2339.DsGridMasterDetailTableAdapters.TableAdapterESTO_LOTE();
            this.BtGravar = new DevExpress.XtraEditors.SimpleButton();
            this.BtCancelar = new DevExpress.XtraEditors.SimpleButton();
            this.tableAdapterCopy = new _2339.DsGridMasterDetailTableAdapters.TableAdapterCopy();
            ((System.ComponentModel.ISupportInitialize)(this.GvItens)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.Btlote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdApontamentoLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.BsPedido)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dsGridMasterDetail)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvApontamentoLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.Cbtipo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemLookUpEdit1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.PanelConsulta)).BeginInit();
            this.PanelConsulta.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.RgTipo.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCliente.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).BeginInit();
            this.GroupData.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDatafim.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDatafim.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataini.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataini.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbOrcamento.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.BsFiltro)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.BsItens)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.itensDoPedidoOrçamentoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdApontarLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvApontarLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCheckEdit1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.BtExcluir)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdSpinQTDE)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.LookupLotebindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbValidade)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbQtdeLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.loteBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // GvItens
            // 
            this.GvItens.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colEMPRESA1,
            this.colFILIAL1,
            this.colPEDIDO1,
            this.colPRODUTO,
            this.colDESCRICAO,
            this.colQTDE1,
            this.colVALOR_ITEM,
            this.colSALDO,
            this.colVALOR_DESCONTO,
            this.colUNIDADE_VENDA,
            this.colPRECO_UNITARIO,
            this.colBUTTOMLOTE,
            this.colLOTE1,
            this.colVALIDADE1});
            this.GvItens.GridControl = this.GdApontamentoLote;
            this.GvItens.Name = "GvItens";
            this.GvItens.OptionsView.ColumnAutoWidth = false;
            this.GvItens.OptionsView.ShowGroupPanel = false;
            this.GvItens.CellValueChanged += new DevExpress.XtraGrid.Views.Base.CellValueChangedEventHandler(this.GvItens_CellValueChanged);
            // 
            // colEMPRESA1
            // 
            this.colEMPRESA1.FieldName = "EMPRESA";
            this.colEMPRESA1.Name = "colEMPRESA1";
            // 
            // colFILIAL1
            // 
            this.colFILIAL1.FieldName = "FILIAL";
            this.colFILIAL1.Name = "colFILIAL1";
            // 
            // colPEDIDO1
            // 
            this.colPEDIDO1.Caption = "Pedido";
            this.colPEDIDO1.FieldName = "PEDIDO";
            this.colPEDIDO1.Name = "colPEDIDO1";
            this.colPEDIDO1.OptionsColumn.AllowEdit = false;
            this.colPEDIDO1.Visible = true;
            this.colPEDIDO1.VisibleIndex = 0;
            this.colPEDIDO1.Width = 80;
            // 
            // colPRODUTO
            // 
            this.colPRODUTO.Caption = "Cód. Produto";
            this.colPRODUTO.FieldName = "PRODUTO";
            this.colPRODUTO.Name = "colPRODUTO";
            this.colPRODUTO.OptionsColumn.AllowEdit = false;
            this.colPRODUTO.Visible = true;
            this.colPRODUTO.VisibleIndex = 1;
            this.colPRODUTO.Width = 80;
            // 
            // colDESCRICAO
            // 
            this.colDESCRICAO.Caption = "Desc. Produto";
            this.colDESCRICAO.FieldName = "DESCRICAO";
            this.colDESCRICAO.Name = "colDESCRICAO";
            this.colDESCRICAO.OptionsColumn.AllowEdit = false;
            this.colDESCRICAO.Visible = true;
            this.colDESCRICAO.VisibleIndex = 2;
            this.colDESCRICAO.Width = 250;
            // 
            // colQTDE1
            // 
            this.colQTDE1.Caption = "Qtde.";
            this.colQTDE1.DisplayFormat.FormatString = "{0:n2}";
            this.colQTDE1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE1.FieldName = "QTDE";
            this.colQTDE1.Name = "colQTDE1";
            this.colQTDE1.Visible = true;
            this.colQTDE1.VisibleIndex = 4;
            this.colQTDE1.Width = 80;
            // 
            // colVALOR_ITEM
            // 
            this.colVALOR_ITEM.Caption = "Valor";
            this.colVALOR_ITEM.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_ITEM.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_ITEM.FieldName = "VALOR_ITEM";
            this.colVALOR_ITEM.Name = "colVALOR_ITEM";
            this.colVALOR_ITEM.OptionsColumn.AllowEdit = false;
            this.colVALOR_ITEM.Visible = true;
            this.colVALOR_ITEM.VisibleIndex = 6;
            this.colVALOR_ITEM.Width = 100;
            // 
            // colSALDO
            // 
            this.colSALDO.Caption = "Saldo";
            this.colSALDO.DisplayFormat.FormatString = "{0:n2}";
            this.colSALDO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colSALDO.FieldName = "SALDO";
            this.colSALDO.Name = "colSALDO";
            this.colSALDO.OptionsColumn.AllowEdit = false;
            this.colSALDO.Width = 80;
            // 
            // colVALOR_DESCONTO
            // 
            this.colVALOR_DESCONTO.Caption = "Desconto";
            this.colVALOR_DESCONTO.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_DESCONTO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_DESCONTO.FieldName = "VALOR_DESCONTO";
            this.colVALOR_DESCONTO.Name = "colVALOR_DESCONTO";
            this.colVALOR_DESCONTO.OptionsColumn.AllowEdit = false;
            this.colVALOR_DESCONTO.Width = 100;
            // 
            // colUNIDADE_VENDA
            // 
            this.colUNIDADE_VENDA.Caption = "Unidade";
            this.colUNIDADE_VENDA.FieldName = "UNIDADE_VENDA";
            this.colUNIDADE_VENDA.Name = "colUNIDADE_VENDA";
            this.colUNIDADE_VENDA.OptionsColumn.AllowEdit = false;
            this.colUNIDADE_VENDA.Visible = true;
            this.colUNIDADE_VENDA.VisibleIndex = 3;
            this.colUNIDADE_VENDA.Width = 50;
            // 
            // colPRECO_UNITARIO
            // 
            this.colPRECO_UNITARIO.Caption = "Vl. Unitário";
            this.colPRECO_UNITARIO.DisplayFormat.FormatString = "{0:c2}";
            this.colPRECO_UNITARIO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPRECO_UNITARIO.FieldName = "PRECO_UNITARIO";
            this.colPRECO_UNITARIO.Name = "colPRECO_UNITARIO";
            this.colPRECO_UNITARIO.OptionsColumn.AllowEdit = false;
            this.colPRECO_UNITARIO.Visible = true;
            this.colPRECO_UNITARIO.VisibleIndex = 5;
            this.colPRECO_UNITARIO.Width = 80;
            // 
            // colBUTTOMLOTE
            // 
            this.colBUTTOMLOTE.AppearanceCell.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            this.colBUTTOMLOTE.AppearanceCell.ForeColor = System.Drawing.SystemColors.GradientActiveCaption;
            this.colBUTTOMLOTE.AppearanceCell.Options.UseBackColor = true;
            this.colBUTTOMLOTE.AppearanceCell.Options.UseFont = true;
            this.colBUTTOMLOTE.AppearanceCell.Options.UseForeColor = true;
            this.colBUTTOMLOTE.ColumnEdit = this.Btlote;
            this.colBUTTOMLOTE.Name = "colBUTTOMLOTE";
            this.colBUTTOMLOTE.OptionsColumn.ShowCaption = false;
            this.colBUTTOMLOTE.OptionsEditForm.CaptionLocation = DevExpress.XtraGrid.EditForm.EditFormColumnCaptionLocation.Top;
            this.colBUTTOMLOTE.ToolTip = "Alterar Lote";
            this.colBUTTOMLOTE.Visible = true;
            this.colBUTTOMLOTE.VisibleIndex = 9;
            this.colBUTTOMLOTE.Width = 27;
            // 
            // Btlote
            // 
            this.Btlote.Appearance.Image = ((System.Drawing.Image)(resources.GetObject("Btlote.Appearance.Image")));
            this.Btlote.Appearance.Options.UseImage = true;
            this.Btlote.AutoHeight = false;
            this.Btlote.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            this.Btlote.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, true, true, false, DevExpress.XtraEditors.ImageLocation.MiddleCenter, ((System.Drawing.Image)(resources.GetObject("Btlote.Buttons"))), new DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), serializableAppearanceObject4, "", null, null, true)});
            this.Btlote.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            this.Btlote.ContextImage = ((System.Drawing.Image)(resources.GetObject("Btlote.ContextImage")));
            this.Btlote.Name = "Btlote";
            this.Btlote.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor;
            this.Btlote.Click += new System.EventHandler(this.Btlote_Click);
            // 
            // colLOTE1
            // 
            this.colLOTE1.Caption = "Lote";
            this.colLOTE1.FieldName = "LOTE_ESTOQUE";
            this.colLOTE1.Name = "colLOTE1";
            this.colLOTE1.OptionsColumn.AllowEdit = false;
            this.colLOTE1.Visible = true;
            this.colLOTE1.VisibleIndex = 7;
            // 
            // colVALIDADE1
            // 
            this.colVALIDADE1.Caption = "Validade";
            this.colVALIDADE1.DisplayFormat.FormatString = "d";
            this.colVALIDADE1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colVALIDADE1.FieldName = "LOTE_VALIDADE";
            this.colVALIDADE1.Name = "colVALIDADE1";
            this.colVALIDADE1.OptionsColumn.AllowEdit = false;
            this.colVALIDADE1.Visible = true;
            this.colVALIDADE1.VisibleIndex = 8;
            // 
            // GdApontamentoLote
            // 
            this.GdApontamentoLote.DataSource = this.BsPedido;
            this.GdApontamentoLote.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdApontamentoLote.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            gridLevelNode1.LevelTemplate = this.GvItens;
            gridLevelNode2.LevelTemplate = this.GvLote;
            gridLevelNode2.RelationName = "Lote";
            gridLevelNode1.Nodes.AddRange(new DevExpress.XtraGrid.GridLevelNode[] {
            gridLevelNode2});
            gridLevelNode1.RelationName = "Itens do Pedido/Orçamento";
            this.GdApontamentoLote.LevelTree.Nodes.AddRange(new DevExpress.XtraGrid.GridLevelNode[] {
            gridLevelNode1});
            this.GdApontamentoLote.Location = new System.Drawing.Point(0, 137);
            this.GdApontamentoLote.MainView = this.GvApontamentoLote;
            this.GdApontamentoLote.Margin = new System.Windows.Forms.Padding(4);
            this.GdApontamentoLote.Name = "GdApontamentoLote";
            this.GdApontamentoLote.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.Cbtipo,
            this.repositoryItemLookUpEdit1,
            this.Btlote});
            this.GdApontamentoLote.Size = new System.Drawing.Size(1925, 647);
            this.GdApontamentoLote.TabIndex = 1;
            this.GdApontamentoLote.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvApontamentoLote,
            this.GvLote,
            this.GvItens});
            this.GdApontamentoLote.FocusedViewChanged += new DevExpress.XtraGrid.ViewFocusEventHandler(this.GdApontamentoLote_FocusedViewChanged);
            this.GdApontamentoLote.Click += new System.EventHandler(this.GdApontamentoLote_Click);
            // 
            // BsPedido
            // 
            this.BsPedido.DataMember = "TdPedido";
            this.BsPedido.DataSource = this.dsGridMasterDetail;
            // 
            // dsGridMasterDetail
            // 
            this.dsGridMasterDetail.DataSetName = "DsGridMasterDetail";
            this.dsGridMasterDetail.EnforceConstraints = false;
            this.dsGridMasterDetail.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // GvApontamentoLote
            // 
            this.GvApontamentoLote.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            this.GvApontamentoLote.Appearance.EvenRow.Options.UseBackColor = true;
            this.GvApontamentoLote.Appearance.GroupRow.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvApontamentoLote.Appearance.GroupRow.Options.UseFont = true;
            this.GvApontamentoLote.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colEMPRESA,
            this.colFILIAL,
            this.colPEDIDO,
            this.colEMISSAO,
            this.colCLIENTE,
            this.colNOME,
            this.colSITUACAO,
            this.colENDERECO_ENT,
            this.colBAIRRO_ENT,
            this.colCIDADE_ENT,
            this.colDESCRICAO1,
            this.colSIGLA,
            this.colCEP_ENT,
            this.colQTDE,
            this.colVALOR,
            this.colTIPO_VENDA,
            this.colLOTECOMP});
            this.GvApontamentoLote.GridControl = this.GdApontamentoLote;
            this.GvApontamentoLote.Name = "GvApontamentoLote";
            this.GvApontamentoLote.OptionsBehavior.Editable = false;
            this.GvApontamentoLote.OptionsBehavior.ReadOnly = true;
            this.GvApontamentoLote.OptionsDetail.AllowOnlyOneMasterRowExpanded = true;
            this.GvApontamentoLote.OptionsPrint.ExpandAllDetails = true;
            this.GvApontamentoLote.OptionsView.ColumnAutoWidth = false;
            this.GvApontamentoLote.OptionsView.EnableAppearanceEvenRow = true;
            this.GvApontamentoLote.OptionsView.EnableAppearanceOddRow = true;
            this.GvApontamentoLote.RowCellStyle += new DevExpress.XtraGrid.Views.Grid.RowCellStyleEventHandler(this.GvApontamentoLote_RowCellStyle);
            // 
            // colEMPRESA
            // 
            this.colEMPRESA.Caption = "Empresa";
            this.colEMPRESA.FieldName = "EMPRESA";
            this.colEMPRESA.Name = "colEMPRESA";
            this.colEMPRESA.Visible = true;
            this.colEMPRESA.VisibleIndex = 0;
            this.colEMPRESA.Width = 60;
            // 
            // colFILIAL
            // 
            this.colFILIAL.Caption = "Filial";
            this.colFILIAL.FieldName = "FILIAL";
            this.colFILIAL.Name = "colFILIAL";
            this.colFILIAL.Visible = true;
            this.colFILIAL.VisibleIndex = 1;
            this.colFILIAL.Width = 60;
            // 
            // colPEDIDO
            // 
            this.colPEDIDO.Caption = "Pedido";
            this.colPEDIDO.FieldName = "PEDIDO";
            this.colPEDIDO.Name = "colPEDIDO";
            this.colPEDIDO.Visible = true;
            this.colPEDIDO.VisibleIndex = 2;
            this.colPEDIDO.Width = 80;
            // 
            // colEMISSAO
            // 
            this.colEMISSAO.Caption = "Dt. Emissão";
            this.colEMISSAO.DisplayFormat.FormatString = "d";
            this.colEMISSAO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colEMISSAO.FieldName = "EMISSAO";
            this.colEMISSAO.Name = "colEMISSAO";
            this.colEMISSAO.Visible = true;
            this.colEMISSAO.VisibleIndex = 3;
            this.colEMISSAO.Width = 80;
            // 
            // colCLIENTE
            // 
            this.colCLIENTE.Caption = "Cód. Cliente";
            this.colCLIENTE.FieldName = "CLIENTE";
            this.colCLIENTE.Name = "colCLIENTE";
            this.colCLIENTE.Visible = true;
            this.colCLIENTE.VisibleIndex = 4;
            this.colCLIENTE.Width = 80;
            // 
            // colNOME
            // 
            this.colNOME.Caption = "Cliente";
            this.colNOME.FieldName = "NOME";
            this.colNOME.Name = "colNOME";
            this.colNOME.Visible = true;
            this.colNOME.VisibleIndex = 5;
            this.colNOME.Width = 250;
            // 
            // colSITUACAO
            // 
            this.colSITUACAO.FieldName = "SITUACAO";
            this.colSITUACAO.Name = "colSITUACAO";
            // 
            // colENDERECO_ENT
            // 
            this.colENDERECO_ENT.Caption = "Endereço";
            this.colENDERECO_ENT.FieldName = "ENDERECO_ENT";
            this.colENDERECO_ENT.Name = "colENDERECO_ENT";
            this.colENDERECO_ENT.Width = 200;
            // 
            // colBAIRRO_ENT
            // 
            this.colBAIRRO_ENT.Caption = "Bairro";
            this.colBAIRRO_ENT.FieldName = "BAIRRO_ENT";
            this.colBAIRRO_ENT.Name = "colBAIRRO_ENT";
            this.colBAIRRO_ENT.Width = 150;
            // 
            // colCIDADE_ENT
            // 
            this.colCIDADE_ENT.Caption = "Cód. Cidade";
            this.colCIDADE_ENT.FieldName = "CIDADE_ENT";
            this.colCIDADE_ENT.Name = "colCIDADE_ENT";
            this.colCIDADE_ENT.Visible = true;
            this.colCIDADE_ENT.VisibleIndex = 6;
            this.colCIDADE_ENT.Width = 80;
            // 
            // colDESCRICAO1
            // 
            this.colDESCRICAO1.Caption = "Cidade";
            this.colDESCRICAO1.FieldName = "DESCRICAO";
            this.colDESCRICAO1.Name = "colDESCRICAO1";
            this.colDESCRICAO1.Visible = true;
            this.colDESCRICAO1.VisibleIndex = 7;
            this.colDESCRICAO1.Width = 150;
            // 
            // colSIGLA
            // 
            this.colSIGLA.Caption = "UF";
            this.colSIGLA.FieldName = "SIGLA";
            this.colSIGLA.Name = "colSIGLA";
            this.colSIGLA.Visible = true;
            this.colSIGLA.VisibleIndex = 10;
            this.colSIGLA.Width = 45;
            // 
            // colCEP_ENT
            // 
            this.colCEP_ENT.Caption = "CEP";
            this.colCEP_ENT.FieldName = "CEP_ENT";
            this.colCEP_ENT.Name = "colCEP_ENT";
            this.colCEP_ENT.Width = 100;
            // 
            // colQTDE
            // 
            this.colQTDE.Caption = "Qtde.";
            this.colQTDE.DisplayFormat.FormatString = "{0:n2}";
            this.colQTDE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE.FieldName = "QTDE";
            this.colQTDE.Name = "colQTDE";
            this.colQTDE.Visible = true;
            this.colQTDE.VisibleIndex = 8;
            this.colQTDE.Width = 80;
            // 
            // colVALOR
            // 
            this.colVALOR.Caption = "Valor";
            this.colVALOR.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR.FieldName = "VALOR";
            this.colVALOR.Name = "colVALOR";
            this.colVALOR.Visible = true;
            this.colVALOR.VisibleIndex = 9;
            this.colVALOR.Width = 90;
            // 
            // colTIPO_VENDA
            // 
            this.colTIPO_VENDA.Caption = "Tipo";
            this.colTIPO_VENDA.ColumnEdit = this.Cbtipo;
            this.colTIPO_VENDA.FieldName = "TIPO_PEDIDO";
            this.colTIPO_VENDA.Name = "colTIPO_VENDA";
            this.colTIPO_VENDA.Visible = true;
            this.colTIPO_VENDA.VisibleIndex = 11;
            this.colTIPO_VENDA.Width = 80;
            // 
            // Cbtipo
            // 
            this.Cbtipo.AutoHeight = false;
            this.Cbtipo.Items.AddRange(new DevExpress.XtraEditors.Controls.ImageComboBoxItem[] {
            new DevExpress.XtraEditors.Controls.ImageComboBoxItem("Orçamento", "3", -1),
            new DevExpress.XtraEditors.Controls.ImageComboBoxItem("Pedido", "0", -1),
            new DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bonificação", "5", -1)});
            this.Cbtipo.Name = "Cbtipo";
            // 
            // colLOTECOMP
            // 
            this.colLOTECOMP.FieldName = "LOTECOMP";
            this.colLOTECOMP.Name = "colLOTECOMP";
            // 
            // repositoryItemLookUpEdit1
            // 
            this.repositoryItemLookUpEdit1.AutoHeight = false;
            this.repositoryItemLookUpEdit1.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemLookUpEdit1.ImmediatePopup = true;
            this.repositoryItemLookUpEdit1.Name = "repositoryItemLookUpEdit1";
            // 
            // GvLote
            // 
            this.GvLote.Appearance.Row.ForeColor = System.Drawing.Color.Black;
            this.GvLote.Appearance.Row.Options.UseForeColor = true;
            this.GvLote.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colEMPRESA2,
            this.colFILIAL2,
            this.colPRODUTO1,
            this.colLOTE,
            this.colQTDE2,
            this.colFABRICACAO,
            this.colVALIDADE});
            this.GvLote.GridControl = this.GdApontamentoLote;
            this.GvLote.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", this.colQTDE2, "{0:n2}")});
            this.GvLote.Name = "GvLote";
            this.GvLote.OptionsBehavior.Editable = false;
            this.GvLote.OptionsBehavior.ReadOnly = true;
            this.GvLote.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.GvLote.OptionsSelection.EnableAppearanceFocusedRow = false;
            this.GvLote.OptionsView.ColumnAutoWidth = false;
            this.GvLote.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleIfExpanded;
            this.GvLote.OptionsView.RowAutoHeight = true;
            this.GvLote.OptionsView.ShowGroupPanel = false;
            // 
            // colEMPRESA2
            // 
            this.colEMPRESA2.FieldName = "EMPRESA";
            this.colEMPRESA2.Name = "colEMPRESA2";
            // 
            // colFILIAL2
            // 
            this.colFILIAL2.FieldName = "FILIAL";
            this.colFILIAL2.Name = "colFILIAL2";
            // 
            // colPRODUTO1
            // 
            this.colPRODUTO1.Caption = "Cód. Produto";
            this.colPRODUTO1.FieldName = "PRODUTO";
            this.colPRODUTO1.Name = "colPRODUTO1";
            this.colPRODUTO1.Width = 80;
            // 
            // colLOTE
            // 
            this.colLOTE.Caption = "Lote";
            this.colLOTE.FieldName = "LOTE";
            this.colLOTE.Name = "colLOTE";
            this.colLOTE.Visible = true;
            this.colLOTE.VisibleIndex = 0;
            this.colLOTE.Width = 110;
            // 
            // colQTDE2
            // 
            this.colQTDE2.Caption = "Qtde.";
            this.colQTDE2.DisplayFormat.FormatString = "{0:n2}";
            this.colQTDE2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE2.FieldName = "QTDE";
            this.colQTDE2.Name = "colQTDE2";
            this.colQTDE2.Visible = true;
            this.colQTDE2.VisibleIndex = 1;
            this.colQTDE2.Width = 80;
            // 
            // colFABRICACAO
            // 
            this.colFABRICACAO.Caption = "Dt. Fabricação";
            this.colFABRICACAO.DisplayFormat.FormatString = "d";
            this.colFABRICACAO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colFABRICACAO.FieldName = "FABRICACAO";
            this.colFABRICACAO.Name = "colFABRICACAO";
            this.colFABRICACAO.Visible = true;
            this.colFABRICACAO.VisibleIndex = 2;
            this.colFABRICACAO.Width = 80;
            // 
            // colVALIDADE
            // 
            this.colVALIDADE.Caption = "Dt. Validade";
            this.colVALIDADE.DisplayFormat.FormatString = "d";
            this.colVALIDADE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colVALIDADE.FieldName = "VALIDADE";
            this.colVALIDADE.Name = "colVALIDADE";
            this.colVALIDADE.Visible = true;
            this.colVALIDADE.VisibleIndex = 3;
            this.colVALIDADE.Width = 80;
            // 
            // PanelConsulta
            // 
            this.PanelConsulta.Controls.Add(this.RgTipo);
            this.PanelConsulta.Controls.Add(this.labelControl4);
            this.PanelConsulta.Controls.Add(this.CbCliente);
            this.PanelConsulta.Controls.Add(this.BtConsultar);
            this.PanelConsulta.Controls.Add(this.GroupData);
            this.PanelConsulta.Controls.Add(this.labelControl1);
            this.PanelConsulta.Controls.Add(this.CbOrcamento);
            this.PanelConsulta.Dock = System.Windows.Forms.DockStyle.Top;
            this.PanelConsulta.Location = new System.Drawing.Point(0, 0);
            this.PanelConsulta.Margin = new System.Windows.Forms.Padding(4);
            this.PanelConsulta.Name = "PanelConsulta";
            this.PanelConsulta.Size = new System.Drawing.Size(1925, 137);
            this.PanelConsulta.TabIndex = 0;
            // 
            // RgTipo
            // 
            this.RgTipo.EditValue = "0,2,3,5";
            this.RgTipo.Location = new System.Drawing.Point(300, 9);
            this.RgTipo.Margin = new System.Windows.Forms.Padding(4);
            this.RgTipo.Name = "RgTipo";
            this.RgTipo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent;
            this.RgTipo.Properties.Appearance.Options.UseBackColor = true;
            this.RgTipo.Properties.Columns = 4;
            this.RgTipo.Properties.Items.AddRange(new DevExpress.XtraEditors.Controls.RadioGroupItem[] {
            new DevExpress.XtraEditors.Controls.RadioGroupItem("3", "Orçamento"),
            new DevExpress.XtraEditors.Controls.RadioGroupItem("0,2", "Pedido"),
            new DevExpress.XtraEditors.Controls.RadioGroupItem("5", "Bonificação"),
            new DevExpress.XtraEditors.Controls.RadioGroupItem("0,2,3,5", "Todos")});
            this.RgTipo.Size = new System.Drawing.Size(412, 30);
            this.RgTipo.TabIndex = 7;
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(7, 47);
            this.labelControl4.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(44, 16);
            this.labelControl4.TabIndex = 5;
            this.labelControl4.Text = "Cliente:";
            // 
            // CbCliente
            // 
            this.CbCliente.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbCliente.Location = new System.Drawing.Point(163, 43);
            this.CbCliente.Margin = new System.Windows.Forms.Padding(4);
            this.CbCliente.Name = "CbCliente";
            this.CbCliente.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbCliente.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód. ", 64, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOMECLI", "Cliente", 55, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbCliente.Properties.DataSource = this.qryClienteBindingSource;
            this.CbCliente.Properties.DisplayMember = "NOMECLI";
            this.CbCliente.Properties.ValueMember = "CODIGO";
            this.CbCliente.Size = new System.Drawing.Size(549, 22);
            this.CbCliente.TabIndex = 4;
            // 
            // qryClienteBindingSource
            // 
            this.qryClienteBindingSource.DataMember = "QryCliente";
            this.qryClienteBindingSource.DataSource = this.DsFiltros;
            // 
            // DsFiltros
            // 
            this.DsFiltros.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsFiltros.Name = "DsFiltros";
            customSqlQuery1.Name = "QryPedidoOrc";
            customSqlQuery1.Sql = "SELECT DISTINCT PED.PEDIDO, PED.PEDIDO STR\r\nFROM COML_PEDIDO PED\r\nWHERE PED.TIPO_VEN" +
    "DA IN (\'O\',\'P\')\r\n  AND PED.SITUACAO = 0\r\nUNION ALL\r\nSELECT \'-1\', \'Todos\' FROM DUAL  " +
    "\r\nORDER BY PEDIDO  ";
            customSqlQuery2.Name = "QryCliente";
            customSqlQuery2.Sql = "SELECT TO_NUMBER(CODIGO) CODIGO, NOME ||\' (\'||CODIGO||\')\' NOMECLI  FROM V_COML_CLI" +
    "ENTE\r\nUNION ALL\r\nSELECT  -1 CODIGO ,\'Todos\' NOMECLI FROM DUAL\r\nORDER BY CODIGO\r\n";
            this.DsFiltros.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1,
            customSqlQuery2});
            this.DsFiltros.ResultSchemaSerializable = resources.GetString("DsFiltros.ResultSchemaSerializable");
            // 
            // BtConsultar
            // 
            this.BtConsultar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsultar.Location = new System.Drawing.Point(1620, 100);
            this.BtConsultar.Margin = new System.Windows.Forms.Padding(4);
            this.BtConsultar.Name = "BtConsultar";
            this.BtConsultar.Size = new System.Drawing.Size(100, 28);
            this.BtConsultar.TabIndex = 3;
            this.BtConsultar.Text = "Consultar";
            this.BtConsultar.Click += new System.EventHandler(this.BtConsultar_Click);
            // 
            // GroupData
            // 
            this.GroupData.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.GroupData.Controls.Add(this.labelControl3);
            this.GroupData.Controls.Add(this.labelControl2);
            this.GroupData.Controls.Add(this.EdDatafim);
            this.GroupData.Controls.Add(this.EdDataini);
            this.GroupData.Location = new System.Drawing.Point(1620, 6);
            this.GroupData.Margin = new System.Windows.Forms.Padding(4);
            this.GroupData.Name = "GroupData";
            this.GroupData.Size = new System.Drawing.Size(299, 86);
            this.GroupData.TabIndex = 2;
            this.GroupData.Text = "Período";
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(153, 32);
            this.labelControl3.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(57, 16);
            this.labelControl3.TabIndex = 3;
            this.labelControl3.Text = "Data Final";
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(7, 32);
            this.labelControl2.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(63, 16);
            this.labelControl2.TabIndex = 2;
            this.labelControl2.Text = "Data Inicial";
            // 
            // EdDatafim
            // 
            this.EdDatafim.EditValue = null;
            this.EdDatafim.Location = new System.Drawing.Point(153, 55);
            this.EdDatafim.Margin = new System.Windows.Forms.Padding(4);
            this.EdDatafim.Name = "EdDatafim";
            this.EdDatafim.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDatafim.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDatafim.Size = new System.Drawing.Size(133, 22);
            this.EdDatafim.TabIndex = 1;
            // 
            // EdDataini
            // 
            this.EdDataini.EditValue = null;
            this.EdDataini.Location = new System.Drawing.Point(7, 55);
            this.EdDataini.Margin = new System.Windows.Forms.Padding(4);
            this.EdDataini.Name = "EdDataini";
            this.EdDataini.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataini.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataini.Size = new System.Drawing.Size(133, 22);
            this.EdDataini.TabIndex = 0;
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(7, 15);
            this.labelControl1.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(133, 16);
            this.labelControl1.TabIndex = 1;
            this.labelControl1.Text = "N° Orçamento/Pedido :";
            // 
            // CbOrcamento
            // 
            this.CbOrcamento.EditValue = "-1";
            this.CbOrcamento.Location = new System.Drawing.Point(163, 11);
            this.CbOrcamento.Margin = new System.Windows.Forms.Padding(4);
            this.CbOrcamento.Name = "CbOrcamento";
            this.CbOrcamento.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbOrcamento.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("PEDIDO", "N°", 61, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbOrcamento.Properties.DataSource = this.BsFiltro;
            this.CbOrcamento.Properties.DisplayMember = "STR";
            this.CbOrcamento.Properties.NullText = "";
            this.CbOrcamento.Properties.ValueMember = "PEDIDO";
            this.CbOrcamento.Size = new System.Drawing.Size(129, 22);
            this.CbOrcamento.TabIndex = 0;
            // 
            // BsFiltro
            // 
            this.BsFiltro.DataMember = "QryPedidoOrc";
            this.BsFiltro.DataSource = this.DsFiltros;
            // 
            // BsItens
            // 
            this.BsItens.DataMember = "TdItens";
            this.BsItens.DataSource = this.dsGridMasterDetail;
            // 
            // TableAdapterGrid
            // 
            this.TableAdapterGrid.ClearBeforeFill = true;
            // 
            // TableAdapterItens
            // 
            this.TableAdapterItens.ClearBeforeFill = true;
            // 
            // TableAdapterLote
            // 
            this.TableAdapterLote.ClearBeforeFill = true;
            // 
            // itensDoPedidoOrçamentoBindingSource
            // 
            this.itensDoPedidoOrçamentoBindingSource.DataMember = "Itens do Pedido/Orçamento";
            this.itensDoPedidoOrçamentoBindingSource.DataSource = this.BsPedido;
            // 
            // GdApontarLote
            // 
            this.GdApontarLote.Dock = System.Windows.Forms.DockStyle.Right;
            this.GdApontarLote.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdApontarLote.Location = new System.Drawing.Point(1656, 137);
            this.GdApontarLote.MainView = this.GvApontarLote;
            this.GdApontarLote.Margin = new System.Windows.Forms.Padding(4);
            this.GdApontarLote.Name = "GdApontarLote";
            this.GdApontarLote.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.repositoryItemCheckEdit1,
            this.BtExcluir,
            this.EdSpinQTDE,
            this.CbLote,
            this.CbValidade,
            this.CbQtdeLote});
            this.GdApontarLote.Size = new System.Drawing.Size(269, 647);
            this.GdApontarLote.TabIndex = 2;
            this.GdApontarLote.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvApontarLote});
            this.GdApontarLote.Visible = false;
            // 
            // GvApontarLote
            // 
            this.GvApontarLote.GridControl = this.GdApontarLote;
            this.GvApontarLote.Name = "GvApontarLote";
            this.GvApontarLote.NewItemRowText = "Clique aqui para adicionar lotes para o produto";
            this.GvApontarLote.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top;
            this.GvApontarLote.OptionsView.ShowFooter = true;
            this.GvApontarLote.OptionsView.ShowGroupPanel = false;
            // 
            // repositoryItemCheckEdit1
            // 
            this.repositoryItemCheckEdit1.AutoHeight = false;
            this.repositoryItemCheckEdit1.Name = "repositoryItemCheckEdit1";
            // 
            // BtExcluir
            // 
            this.BtExcluir.AutoHeight = false;
            this.BtExcluir.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, true, true, false, DevExpress.XtraEditors.ImageLocation.MiddleCenter, ((System.Drawing.Image)(resources.GetObject("BtExcluir.Buttons"))), new DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), serializableAppearanceObject1, "", null, null, true)});
            this.BtExcluir.Name = "BtExcluir";
            this.BtExcluir.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor;
            this.BtExcluir.Click += new System.EventHandler(this.BtExcluir_Click);
            // 
            // EdSpinQTDE
            // 
            this.EdSpinQTDE.AutoHeight = false;
            this.EdSpinQTDE.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, true, false, false, DevExpress.XtraEditors.ImageLocation.MiddleCenter, null, new DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), serializableAppearanceObject2, "", null, null, true)});
            this.EdSpinQTDE.Name = "EdSpinQTDE";
            this.EdSpinQTDE.Spin += new DevExpress.XtraEditors.Controls.SpinEventHandler(this.EdSpinQTDE_Spin);
            // 
            // CbLote
            // 
            this.CbLote.AutoHeight = false;
            this.CbLote.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbLote.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("LOTE", "Lote", 60, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("QTDE", "Qtde.", 60, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("VALIDADE", "Validade", 60, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbLote.DataSource = this.LookupLotebindingSource;
            this.CbLote.DisplayMember = "LOTE";
            this.CbLote.ImmediatePopup = true;
            this.CbLote.Name = "CbLote";
            this.CbLote.NullText = "";
            this.CbLote.ValueMember = "LOTE";
            this.CbLote.EditValueChanged += new System.EventHandler(this.CbLote_EditValueChanged);
            // 
            // LookupLotebindingSource
            // 
            this.LookupLotebindingSource.DataMember = "QryLote";
            this.LookupLotebindingSource.DataSource = this.DsLote;
            // 
            // DsLote
            // 
            this.DsLote.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsLote.Name = "DsLote";
            customSqlQuery3.Name = "QryLote";
            queryParameter1.Name = "P_EMPRESA";
            queryParameter1.Type = typeof(int);
            queryParameter1.ValueInfo = "0";
            queryParameter2.Name = "P_FILIAL";
            queryParameter2.Type = typeof(int);
            queryParameter2.ValueInfo = "0";
            queryParameter3.Name = "P_PRODUTO";
            queryParameter3.Type = typeof(string);
            queryParameter3.ValueInfo = "0";
            customSqlQuery3.Parameters.Add(queryParameter1);
            customSqlQuery3.Parameters.Add(queryParameter2);
            customSqlQuery3.Parameters.Add(queryParameter3);
            customSqlQuery3.Sql = "SELECT LOTE, QTDE, VALIDADE \r\nFROM ESTO_LOTE\r\nWHERE EMPRESA = :P_EMPRESA\r\n  AND " +
    "FILIAL = :P_FILIAL\r\n  AND PRODUTO = :P_PRODUTO\r\n  AND QTDE > 0\r\nORDER BY VALIDADE  \r\n";
            this.DsLote.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery3});
            this.DsLote.ResultSchemaSerializable = resources.GetString("DsLote.ResultSchemaSerializable");
            // 
            // CbValidade
            // 
            this.CbValidade.AutoHeight = false;
            this.CbValidade.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbValidade.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("LOTE", "LOTE", 48, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("QTDE", "QTDE", 37, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("VALIDADE", "VALIDADE", 59, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbValidade.DataSource = this.LookupLotebindingSource;
            this.CbValidade.DisplayMember = "VALIDADE";
            this.CbValidade.ImmediatePopup = true;
            this.CbValidade.Name = "CbValidade";
            this.CbValidade.NullText = "";
            this.CbValidade.ValueMember = "VALIDADE";
            // 
            // CbQtdeLote
            // 
            this.CbQtdeLote.AutoHeight = false;
            this.CbQtdeLote.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbQtdeLote.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("LOTE", "LOTE", 48, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("QTDE", "QTDE", 37, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("VALIDADE", "VALIDADE", 59, DevExpress.Utils.FormatType.DateTime, "dd/MM/yyyy", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbQtdeLote.DataSource = this.LookupLotebindingSource;
            this.CbQtdeLote.DisplayMember = "QTDE";
            this.CbQtdeLote.ImmediatePopup = true;
            this.CbQtdeLote.Name = "CbQtdeLote";
            this.CbQtdeLote.NullText = "";
            this.CbQtdeLote.ValueMember = "QTDE";
            // 
            // loteBindingSource
            // 
            this.loteBindingSource.DataMember = "Lote";
            this.loteBindingSource.DataSource = this.BsItens;
            // 
            // tableAdapterESTO_LOTE1
            // 
            this.tableAdapterESTO_LOTE1.ClearBeforeFill = true;
            // 
            // BtGravar
            // 
            this.BtGravar.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.BtGravar.Image = ((System.Drawing.Image)(resources.GetObject("BtGravar.Image")));
            this.BtGravar.Location = new System.Drawing.Point(1812, 601);
            this.BtGravar.Margin = new System.Windows.Forms.Padding(4);
            this.BtGravar.Name = "BtGravar";
            this.BtGravar.Size = new System.Drawing.Size(107, 28);
            this.BtGravar.TabIndex = 3;
            this.BtGravar.Text = "Gravar";
            this.BtGravar.Visible = false;
            this.BtGravar.Click += new System.EventHandler(this.BtGravar_Click);
            // 
            // BtCancelar
            // 
            this.BtCancelar.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.BtCancelar.Image = ((System.Drawing.Image)(resources.GetObject("BtCancelar.Image")));
            this.BtCancelar.Location = new System.Drawing.Point(1812, 636);
            this.BtCancelar.Margin = new System.Windows.Forms.Padding(4);
            this.BtCancelar.Name = "BtCancelar";
            this.BtCancelar.Size = new System.Drawing.Size(107, 28);
            this.BtCancelar.TabIndex = 4;
            this.BtCancelar.Text = "Cancelar";
            this.BtCancelar.Visible = false;
            this.BtCancelar.Click += new System.EventHandler(this.BtCancelar_Click);
            // 
            // tableAdapterCopy
            // 
            this.tableAdapterCopy.ClearBeforeFill = true;
            // 
            // FmApontamentoLote
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1925, 784);
            this.Controls.Add(this.BtCancelar);
            this.Controls.Add(this.BtGravar);
            this.Controls.Add(this.GdApontarLote);
            this.Controls.Add(this.GdApontamentoLote);
            this.Controls.Add(this.PanelConsulta);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.Name = "FmApontamentoLote";
            this.Text = "Produção de Apontamento por Lote - [2339]  v. 1.1";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FmApontamentoLote_Load);
            ((System.ComponentModel.ISupportInitialize)(this.GvItens)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.Btlote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdApontamentoLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.BsPedido)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dsGridMasterDetail)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvApontamentoLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.Cbtipo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemLookUpEdit1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.PanelConsulta)).EndInit();
            this.PanelConsulta.ResumeLayout(false);
            this.PanelConsulta.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.RgTipo.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCliente.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).EndInit();
            this.GroupData.ResumeLayout(false);
            this.GroupData.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDatafim.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDatafim.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataini.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataini.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbOrcamento.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.BsFiltro)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.BsItens)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.itensDoPedidoOrçamentoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdApontarLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvApontarLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.repositoryItemCheckEdit1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.BtExcluir)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdSpinQTDE)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.LookupLotebindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbValidade)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbQtdeLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.loteBindingSource)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevExpress.XtraEditors.PanelControl PanelConsulta;
        private DevExpress.XtraEditors.LookUpEdit CbOrcamento;
        private DevExpress.XtraEditors.GroupControl GroupData;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.DateEdit EdDatafim;
        private DevExpress.XtraEditors.DateEdit EdDataini;
        private DevExpress.XtraEditors.LabelControl labelControl3;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.SimpleButton BtConsultar;
        private DevExpress.XtraGrid.GridControl GdApontamentoLote;
        private DevExpress.XtraGrid.Views.Grid.GridView GvApontamentoLote;
        private DevExpress.DataAccess.Sql.SqlDataSource DsFiltros;
        private System.Windows.Forms.BindingSource BsFiltro;
        private DevExpress.XtraGrid.Views.Grid.GridView GvItens;
        private DsGridMasterDetail dsGridMasterDetail;
        private System.Windows.Forms.BindingSource BsPedido;
        private DsGridMasterDetailTableAdapters.TaPedido TableAdapterGrid;
        private System.Windows.Forms.BindingSource BsItens;
        private DsGridMasterDetailTableAdapters.TaItens TableAdapterItens;
        private DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox Cbtipo;
        private DevExpress.XtraGrid.Views.Grid.GridView GvLote;
        private DevExpress.XtraGrid.Columns.GridColumn colEMPRESA2;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL2;
        private DevExpress.XtraGrid.Columns.GridColumn colLOTE;
        private DevExpress.XtraGrid.Columns.GridColumn colQTDE2;
        private DevExpress.XtraGrid.Columns.GridColumn colFABRICACAO;
        private DevExpress.XtraGrid.Columns.GridColumn colVALIDADE;
        private DevExpress.XtraGrid.Columns.GridColumn colEMPRESA;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL;
        private DevExpress.XtraGrid.Columns.GridColumn colPEDIDO;
        private DevExpress.XtraGrid.Columns.GridColumn colEMISSAO;
        private DevExpress.XtraGrid.Columns.GridColumn colSITUACAO;
        private DevExpress.XtraGrid.Columns.GridColumn colENDERECO_ENT;
        private DevExpress.XtraGrid.Columns.GridColumn colBAIRRO_ENT;
        private DevExpress.XtraGrid.Columns.GridColumn colCIDADE_ENT;
        private DevExpress.XtraGrid.Columns.GridColumn colCEP_ENT;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR;
        private DevExpress.XtraGrid.Columns.GridColumn colQTDE;
        private DevExpress.XtraGrid.Columns.GridColumn colCLIENTE;
        private DevExpress.XtraGrid.Columns.GridColumn colTIPO_VENDA;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME;
        private DevExpress.XtraGrid.Columns.GridColumn colDESCRICAO1;
        private DevExpress.XtraGrid.Columns.GridColumn colSIGLA;
        private DsGridMasterDetailTableAdapters.TaLote TableAdapterLote;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit repositoryItemLookUpEdit1;
        private DevExpress.XtraGrid.Columns.GridColumn colEMPRESA1;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL1;
        private DevExpress.XtraGrid.Columns.GridColumn colPEDIDO1;
        private DevExpress.XtraGrid.Columns.GridColumn colPRODUTO;
        private DevExpress.XtraGrid.Columns.GridColumn colDESCRICAO;
        private DevExpress.XtraGrid.Columns.GridColumn colQTDE1;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_ITEM;
        private DevExpress.XtraGrid.Columns.GridColumn colSALDO;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_DESCONTO;
        private DevExpress.XtraGrid.Columns.GridColumn colUNIDADE_VENDA;
        private DevExpress.XtraGrid.Columns.GridColumn colPRECO_UNITARIO;
        private System.Windows.Forms.BindingSource itensDoPedidoOrçamentoBindingSource;
        private DevExpress.XtraEditors.RadioGroup RgTipo;
        private DevExpress.XtraEditors.LabelControl labelControl4;
        private DevExpress.XtraEditors.LookUpEdit CbCliente;
        private DevExpress.XtraGrid.Columns.GridColumn colBUTTOMLOTE;
        private DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit Btlote;
        private System.Windows.Forms.BindingSource qryClienteBindingSource;
        public DevExpress.XtraGrid.Columns.GridColumn colPRODUTO1;
        private DevExpress.XtraGrid.GridControl GdApontarLote;
        private DevExpress.XtraGrid.Views.Grid.GridView GvApontarLote;
        private DsGridMasterDetailTableAdapters.TableAdapterESTO_LOTE tableAdapterESTO_LOTE1;
        private System.Windows.Forms.BindingSource loteBindingSource;
        private DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit repositoryItemCheckEdit1;
        private DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit BtExcluir;
        private DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit EdSpinQTDE;
        private DevExpress.XtraEditors.SimpleButton BtGravar;
        private DevExpress.XtraEditors.SimpleButton BtCancelar;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit CbLote;
        private DevExpress.DataAccess.Sql.SqlDataSource DsLote;
        private System.Windows.Forms.BindingSource LookupLotebindingSource;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit CbValidade;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit CbQtdeLote;
        private DsGridMasterDetailTableAdapters.TableAdapterCopy tableAdapterCopy;
        private DevExpress.XtraGrid.Columns.GridColumn colLOTE1;
        private DevExpress.XtraGrid.Columns.GridColumn colVALIDADE1;
        private DevExpress.XtraGrid.Columns.GridColumn colLOTECOMP;
    }
}
