namespace _2328
{
    partial class XtraForm1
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
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery1 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(XtraForm1));
            this.panelControl1 = new DevExpress.XtraEditors.PanelControl();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.BtConsultar = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.EdDataFim = new DevExpress.XtraEditors.DateEdit();
            this.EdDataIni = new DevExpress.XtraEditors.DateEdit();
            this.panelControl4 = new DevExpress.XtraEditors.PanelControl();
            this.CbFornecedor = new DevExpress.XtraEditors.LookUpEdit();
            this.qryFornecedorBindingSource1 = new System.Windows.Forms.BindingSource();
            this.DsFiltro = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.layoutControl1 = new DevExpress.XtraLayout.LayoutControl();
            this.BtAtivarTit = new DevExpress.XtraEditors.SimpleButton();
            this.GdTitPrevistos = new DevExpress.XtraGrid.GridControl();
            this.BsPrev = new System.Windows.Forms.BindingSource();
            this.DsTitulosPrev = new _2328.DsTitulos();
            this.gvTitPrevistos = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colFILIAL2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTITULO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colEMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVENCTO2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSITUACAO_NOME2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSALDO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTIPO_NOME2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFORNECEDOR2 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colEMPRESA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.locTipoTitulo = new DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit();
            this.BtCancelarTit = new DevExpress.XtraEditors.SimpleButton();
            this.GdTitCancelados = new DevExpress.XtraGrid.GridControl();
            this.BsCanc = new System.Windows.Forms.BindingSource();
            this.DsTitulosCanc = new _2328.DsTitulos();
            this.GvTitCancelados = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colFILIAL1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTITULO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colEMISSAO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVENCTO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSITUACAO_NOME1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSALDO1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTIPO_NOME1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFORNECEDOR1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colEMPRESA1 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.layoutControlGroup1 = new DevExpress.XtraLayout.LayoutControlGroup();
            this.layoutControlItem2 = new DevExpress.XtraLayout.LayoutControlItem();
            this.layoutControlItem3 = new DevExpress.XtraLayout.LayoutControlItem();
            this.layoutControlItem1 = new DevExpress.XtraLayout.LayoutControlItem();
            this.emptySpaceItem1 = new DevExpress.XtraLayout.EmptySpaceItem();
            this.layoutControlItem4 = new DevExpress.XtraLayout.LayoutControlItem();
            this.simpleSeparator2 = new DevExpress.XtraLayout.SimpleSeparator();
            this.colFILIAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTITULO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFORNECEDOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVENCTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSITUACAO_NOME = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTIPO_NOME = new DevExpress.XtraGrid.Columns.GridColumn();
            this.dTAdapterPrev_Canc = new _2328.DsTitulosTableAdapters.DTAdapterPrev_Canc();
            this.dTAdapterCanc_Prev = new _2328.DsTitulosTableAdapters.DTAdapterCanc_Prev();
            ((System.ComponentModel.ISupportInitialize)(this.panelControl1)).BeginInit();
            this.panelControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.panelControl4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFornecedor.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFornecedorBindingSource1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControl1)).BeginInit();
            this.layoutControl1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdTitPrevistos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.BsPrev)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.DsTitulosPrev)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gvTitPrevistos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.locTipoTitulo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdTitCancelados)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.BsCanc)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.DsTitulosCanc)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvTitCancelados)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControlGroup1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControlItem2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControlItem3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControlItem1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.emptySpaceItem1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControlItem4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.simpleSeparator2)).BeginInit();
            this.SuspendLayout();
            // 
            // panelControl1
            // 
            this.panelControl1.Controls.Add(this.labelControl3);
            this.panelControl1.Controls.Add(this.BtConsultar);
            this.panelControl1.Controls.Add(this.labelControl2);
            this.panelControl1.Controls.Add(this.labelControl1);
            this.panelControl1.Controls.Add(this.EdDataFim);
            this.panelControl1.Controls.Add(this.EdDataIni);
            this.panelControl1.Controls.Add(this.panelControl4);
            this.panelControl1.Controls.Add(this.CbFornecedor);
            this.panelControl1.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelControl1.Location = new System.Drawing.Point(0, 0);
            this.panelControl1.Name = "panelControl1";
            this.panelControl1.Size = new System.Drawing.Size(200, 714);
            this.panelControl1.TabIndex = 1;
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(12, 64);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(59, 13);
            this.labelControl3.TabIndex = 12;
            this.labelControl3.Text = "Fornecedor:";
            // 
            // BtConsultar
            // 
            this.BtConsultar.Location = new System.Drawing.Point(119, 88);
            this.BtConsultar.Name = "BtConsultar";
            this.BtConsultar.Size = new System.Drawing.Size(75, 23);
            this.BtConsultar.TabIndex = 11;
            this.BtConsultar.Text = "Consultar";
            this.BtConsultar.Click += new System.EventHandler(this.BtConsultar_Click);
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(12, 38);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(44, 13);
            this.labelControl2.TabIndex = 9;
            this.labelControl2.Text = "Dt. Final:";
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(12, 12);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(49, 13);
            this.labelControl1.TabIndex = 7;
            this.labelControl1.Text = "Dt. Inicial:";
            // 
            // EdDataFim
            // 
            this.EdDataFim.EditValue = null;
            this.EdDataFim.Location = new System.Drawing.Point(74, 35);
            this.EdDataFim.Name = "EdDataFim";
            this.EdDataFim.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFim.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFim.Size = new System.Drawing.Size(120, 20);
            this.EdDataFim.TabIndex = 6;
            // 
            // EdDataIni
            // 
            this.EdDataIni.EditValue = null;
            this.EdDataIni.Location = new System.Drawing.Point(74, 9);
            this.EdDataIni.Name = "EdDataIni";
            this.EdDataIni.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataIni.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataIni.Size = new System.Drawing.Size(120, 20);
            this.EdDataIni.TabIndex = 5;
            // 
            // panelControl4
            // 
            this.panelControl4.Location = new System.Drawing.Point(526, 88);
            this.panelControl4.Name = "panelControl4";
            this.panelControl4.Size = new System.Drawing.Size(58, 489);
            this.panelControl4.TabIndex = 4;
            // 
            // CbFornecedor
            // 
            this.CbFornecedor.EditValue = -1;
            this.CbFornecedor.Location = new System.Drawing.Point(74, 61);
            this.CbFornecedor.Name = "CbFornecedor";
            this.CbFornecedor.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFornecedor.Properties.DataSource = this.qryFornecedorBindingSource1;
            this.CbFornecedor.Properties.DisplayMember = "NOME";
            this.CbFornecedor.Properties.ImmediatePopup = true;
            this.CbFornecedor.Properties.NullText = " Todos";
            this.CbFornecedor.Properties.PopupFormMinSize = new System.Drawing.Size(500, 250);
            this.CbFornecedor.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard;
            this.CbFornecedor.Properties.ValueMember = "CODIGO";
            this.CbFornecedor.Size = new System.Drawing.Size(120, 20);
            this.CbFornecedor.TabIndex = 10;
            // 
            // qryFornecedorBindingSource1
            // 
            this.qryFornecedorBindingSource1.DataMember = "QryFornecedor";
            this.qryFornecedorBindingSource1.DataSource = this.DsFiltro;
            // 
            // DsFiltro
            // 
            this.DsFiltro.ConnectionName = "Connection";
            this.DsFiltro.Name = "DsFiltro";
            customSqlQuery1.Name = "QryFornecedor";
            customSqlQuery1.Sql = "SELECT CODIGO, NOME\r\nFROM V_CPAG_FORNECEDOR\r\nUNION ALL\r\nSELECT -1, \' Todos\'\r\nFROM DUAL" +
    "\r\nORDER BY NOME ";
            this.DsFiltro.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1});
            this.DsFiltro.ResultSchemaSerializable = "PERhdGFTZXQgTmFtZT0iRHNGaWx0cm8iPjxWaWV3IE5hbWU9IlFyeUZvcm5lY2Vkb3IiPjxGaWVsZCBOYW1lPS" +
    "JDT0RJR08iIFR5cGU9IkRlY2ltYWwiIC8+PEZpZWxkIE5hbWU9Ik5PTUUiIFR5cGU9IlN0cmluZyIgLz48L1ZpZXc+" +
    "PC9EYXRhU2V0Pg==";
            // 
            // layoutControl1
            // 
            this.layoutControl1.Controls.Add(this.BtAtivarTit);
            this.layoutControl1.Controls.Add(this.GdTitPrevistos);
            this.layoutControl1.Controls.Add(this.BtCancelarTit);
            this.layoutControl1.Controls.Add(this.GdTitCancelados);
            this.layoutControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.layoutControl1.Location = new System.Drawing.Point(200, 0);
            this.layoutControl1.Name = "layoutControl1";
            this.layoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = new System.Drawing.Rectangle(863, 358, 815, 423);
            this.layoutControl1.Root = this.layoutControlGroup1;
            this.layoutControl1.Size = new System.Drawing.Size(1034, 714);
            this.layoutControl1.TabIndex = 2;
            this.layoutControl1.Text = "layoutControl1";
            // 
            // BtAtivarTit
            // 
            this.BtAtivarTit.Image = ((System.Drawing.Image)(resources.GetObject("BtAtivarTit.Image")));
            this.BtAtivarTit.Location = new System.Drawing.Point(107, 319);
            this.BtAtivarTit.Name = "BtAtivarTit";
            this.BtAtivarTit.Size = new System.Drawing.Size(103, 22);
            this.BtAtivarTit.StyleController = this.layoutControl1;
            this.BtAtivarTit.TabIndex = 7;
            this.BtAtivarTit.Text = "Voltar Previsão";
            this.BtAtivarTit.Click += new System.EventHandler(this.BtAtivarTitOnClick);
            // 
            // GdTitPrevistos
            // 
            this.GdTitPrevistos.DataSource = this.BsPrev;
            this.GdTitPrevistos.Location = new System.Drawing.Point(12, 12);
            this.GdTitPrevistos.LookAndFeel.SkinName = "Office 2010 Blue";
            this.GdTitPrevistos.MainView = this.gvTitPrevistos;
            this.GdTitPrevistos.Name = "GdTitPrevistos";
            this.GdTitPrevistos.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.locTipoTitulo});
            this.GdTitPrevistos.Size = new System.Drawing.Size(1010, 303);
            this.GdTitPrevistos.TabIndex = 0;
            this.GdTitPrevistos.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.gvTitPrevistos});
            // 
            // BsPrev
            // 
            this.BsPrev.DataMember = "DTPrev_Canc";
            this.BsPrev.DataSource = this.DsTitulosPrev;
            this.BsPrev.Sort = "";
            // 
            // DsTitulosPrev
            // 
            this.DsTitulosPrev.DataSetName = "DsTitulosPrev";
            this.DsTitulosPrev.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // gvTitPrevistos
            // 
            this.gvTitPrevistos.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            this.gvTitPrevistos.Appearance.EvenRow.Options.UseBackColor = true;
            this.gvTitPrevistos.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colFILIAL2,
            this.colTITULO2,
            this.colEMISSAO,
            this.colVENCTO2,
            this.colSITUACAO_NOME2,
            this.colVALOR2,
            this.colSALDO,
            this.colTIPO_NOME2,
            this.colFORNECEDOR2,
            this.colEMPRESA});
            this.gvTitPrevistos.GridControl = this.GdTitPrevistos;
            this.gvTitPrevistos.Name = "gvTitPrevistos";
            this.gvTitPrevistos.OptionsBehavior.Editable = false;
            this.gvTitPrevistos.OptionsView.ShowGroupPanel = false;
            // 
            // colFILIAL2
            // 
            this.colFILIAL2.FieldName = "FILIAL";
            this.colFILIAL2.Name = "colFILIAL2";
            // 
            // colTITULO2
            // 
            this.colTITULO2.Caption = "Título";
            this.colTITULO2.FieldName = "TITULO";
            this.colTITULO2.Name = "colTITULO2";
            this.colTITULO2.Visible = true;
            this.colTITULO2.VisibleIndex = 0;
            this.colTITULO2.Width = 114;
            // 
            // colEMISSAO
            // 
            this.colEMISSAO.FieldName = "EMISSAO";
            this.colEMISSAO.Name = "colEMISSAO";
            // 
            // colVENCTO2
            // 
            this.colVENCTO2.Caption = "Dt. Vencto";
            this.colVENCTO2.DisplayFormat.FormatString = "d";
            this.colVENCTO2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colVENCTO2.FieldName = "VENCTO";
            this.colVENCTO2.Name = "colVENCTO2";
            this.colVENCTO2.Visible = true;
            this.colVENCTO2.VisibleIndex = 2;
            this.colVENCTO2.Width = 160;
            // 
            // colSITUACAO_NOME2
            // 
            this.colSITUACAO_NOME2.FieldName = "SITUACAO_NOME";
            this.colSITUACAO_NOME2.Name = "colSITUACAO_NOME2";
            // 
            // colVALOR2
            // 
            this.colVALOR2.Caption = "Valor";
            this.colVALOR2.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR2.FieldName = "VALOR";
            this.colVALOR2.Name = "colVALOR2";
            this.colVALOR2.Visible = true;
            this.colVALOR2.VisibleIndex = 3;
            this.colVALOR2.Width = 140;
            // 
            // colSALDO
            // 
            this.colSALDO.FieldName = "SALDO";
            this.colSALDO.Name = "colSALDO";
            // 
            // colTIPO_NOME2
            // 
            this.colTIPO_NOME2.FieldName = "TIPO_NOME";
            this.colTIPO_NOME2.Name = "colTIPO_NOME2";
            // 
            // colFORNECEDOR2
            // 
            this.colFORNECEDOR2.Caption = "Fornecedor";
            this.colFORNECEDOR2.FieldName = "FORNECEDOR";
            this.colFORNECEDOR2.Name = "colFORNECEDOR2";
            this.colFORNECEDOR2.Visible = true;
            this.colFORNECEDOR2.VisibleIndex = 1;
            this.colFORNECEDOR2.Width = 578;
            // 
            // colEMPRESA
            // 
            this.colEMPRESA.FieldName = "EMPRESA";
            this.colEMPRESA.Name = "colEMPRESA";
            // 
            // locTipoTitulo
            // 
            this.locTipoTitulo.AutoHeight = false;
            this.locTipoTitulo.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.locTipoTitulo.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "CODIGO", 64, DevExpress.Utils.FormatType.Numeric, "", false, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "NOME", 39, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.locTipoTitulo.DisplayMember = "NOME";
            this.locTipoTitulo.Name = "locTipoTitulo";
            this.locTipoTitulo.ReadOnly = true;
            this.locTipoTitulo.ValueMember = "CODIGO";
            // 
            // BtCancelarTit
            // 
            this.BtCancelarTit.Image = ((System.Drawing.Image)(resources.GetObject("BtCancelarTit.Image")));
            this.BtCancelarTit.Location = new System.Drawing.Point(12, 319);
            this.BtCancelarTit.Name = "BtCancelarTit";
            this.BtCancelarTit.Size = new System.Drawing.Size(89, 22);
            this.BtCancelarTit.StyleController = this.layoutControl1;
            this.BtCancelarTit.TabIndex = 5;
            this.BtCancelarTit.Text = "Efetivar";
            this.BtCancelarTit.Click += new System.EventHandler(this.BtCancelarTitOnClick);
            // 
            // GdTitCancelados
            // 
            this.GdTitCancelados.DataSource = this.BsCanc;
            this.GdTitCancelados.Location = new System.Drawing.Point(12, 345);
            this.GdTitCancelados.LookAndFeel.SkinName = "Office 2007 Blue";
            this.GdTitCancelados.MainView = this.GvTitCancelados;
            this.GdTitCancelados.Name = "GdTitCancelados";
            this.GdTitCancelados.Size = new System.Drawing.Size(1010, 357);
            this.GdTitCancelados.TabIndex = 4;
            this.GdTitCancelados.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvTitCancelados});
            // 
            // BsCanc
            // 
            this.BsCanc.DataMember = "DTCanc_Prev";
            this.BsCanc.DataSource = this.DsTitulosCanc;
            this.BsCanc.Sort = "";
            // 
            // DsTitulosCanc
            // 
            this.DsTitulosCanc.DataSetName = "DsTitulosCanc";
            this.DsTitulosCanc.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // GvTitCancelados
            // 
            this.GvTitCancelados.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            this.GvTitCancelados.Appearance.EvenRow.Options.UseBackColor = true;
            this.GvTitCancelados.Appearance.GroupRow.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvTitCancelados.Appearance.GroupRow.Options.UseFont = true;
            this.GvTitCancelados.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colFILIAL1,
            this.colTITULO1,
            this.colEMISSAO1,
            this.colVENCTO1,
            this.colSITUACAO_NOME1,
            this.colVALOR1,
            this.colSALDO1,
            this.colTIPO_NOME1,
            this.colFORNECEDOR1,
            this.colEMPRESA1});
            this.GvTitCancelados.GridControl = this.GdTitCancelados;
            this.GvTitCancelados.Name = "GvTitCancelados";
            this.GvTitCancelados.OptionsBehavior.Editable = false;
            this.GvTitCancelados.OptionsView.ShowGroupPanel = false;
            // 
            // colFILIAL1
            // 
            this.colFILIAL1.FieldName = "FILIAL";
            this.colFILIAL1.Name = "colFILIAL1";
            // 
            // colTITULO1
            // 
            this.colTITULO1.Caption = "Título";
            this.colTITULO1.FieldName = "TITULO";
            this.colTITULO1.Name = "colTITULO1";
            this.colTITULO1.Visible = true;
            this.colTITULO1.VisibleIndex = 0;
            this.colTITULO1.Width = 118;
            // 
            // colEMISSAO1
            // 
            this.colEMISSAO1.FieldName = "EMISSAO";
            this.colEMISSAO1.Name = "colEMISSAO1";
            // 
            // colVENCTO1
            // 
            this.colVENCTO1.Caption = "Dt. Vencto";
            this.colVENCTO1.DisplayFormat.FormatString = "d";
            this.colVENCTO1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colVENCTO1.FieldName = "VENCTO";
            this.colVENCTO1.Name = "colVENCTO1";
            this.colVENCTO1.Visible = true;
            this.colVENCTO1.VisibleIndex = 2;
            this.colVENCTO1.Width = 147;
            // 
            // colSITUACAO_NOME1
            // 
            this.colSITUACAO_NOME1.FieldName = "SITUACAO_NOME";
            this.colSITUACAO_NOME1.Name = "colSITUACAO_NOME1";
            // 
            // colVALOR1
            // 
            this.colVALOR1.Caption = "Valor";
            this.colVALOR1.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR1.FieldName = "VALOR";
            this.colVALOR1.Name = "colVALOR1";
            this.colVALOR1.Visible = true;
            this.colVALOR1.VisibleIndex = 3;
            this.colVALOR1.Width = 148;
            // 
            // colSALDO1
            // 
            this.colSALDO1.FieldName = "SALDO";
            this.colSALDO1.Name = "colSALDO1";
            // 
            // colTIPO_NOME1
            // 
            this.colTIPO_NOME1.FieldName = "TIPO_NOME";
            this.colTIPO_NOME1.Name = "colTIPO_NOME1";
            // 
            // colFORNECEDOR1
            // 
            this.colFORNECEDOR1.Caption = "Fornecedor";
            this.colFORNECEDOR1.FieldName = "FORNECEDOR";
            this.colFORNECEDOR1.Name = "colFORNECEDOR1";
            this.colFORNECEDOR1.Visible = true;
            this.colFORNECEDOR1.VisibleIndex = 1;
            this.colFORNECEDOR1.Width = 579;
            // 
            // colEMPRESA1
            // 
            this.colEMPRESA1.FieldName = "EMPRESA";
            this.colEMPRESA1.Name = "colEMPRESA1";
            // 
            // layoutControlGroup1
            // 
            this.layoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True;
            this.layoutControlGroup1.GroupBordersVisible = false;
            this.layoutControlGroup1.Items.AddRange(new DevExpress.XtraLayout.BaseLayoutItem[] {
            this.layoutControlItem1,
            this.emptySpaceItem1,
            this.layoutControlItem2,
            this.layoutControlItem3,
            this.layoutControlItem4,
            this.simpleSeparator2});
            this.layoutControlGroup1.Location = new System.Drawing.Point(0, 0);
            this.layoutControlGroup1.Name = "Root";
            this.layoutControlGroup1.Size = new System.Drawing.Size(1034, 714);
            this.layoutControlGroup1.TextVisible = false;
            // 
            // layoutControlItem2
            // 
            this.layoutControlItem2.Control = this.GdTitCancelados;
            this.layoutControlItem2.Location = new System.Drawing.Point(0, 333);
            this.layoutControlItem2.Name = "layoutControlItem2";
            this.layoutControlItem2.Size = new System.Drawing.Size(1014, 361);
            this.layoutControlItem2.TextSize = new System.Drawing.Size(0, 0);
            this.layoutControlItem2.TextVisible = false;
            // 
            // layoutControlItem3
            // 
            this.layoutControlItem3.Control = this.BtCancelarTit;
            this.layoutControlItem3.Location = new System.Drawing.Point(0, 307);
            this.layoutControlItem3.Name = "layoutControlItem3";
            this.layoutControlItem3.Size = new System.Drawing.Size(93, 26);
            this.layoutControlItem3.TextSize = new System.Drawing.Size(0, 0);
            this.layoutControlItem3.TextVisible = false;
            // 
            // layoutControlItem1
            // 
            this.layoutControlItem1.Control = this.GdTitPrevistos;
            this.layoutControlItem1.Location = new System.Drawing.Point(0, 0);
            this.layoutControlItem1.Name = "layoutControlItem1";
            this.layoutControlItem1.Size = new System.Drawing.Size(1014, 307);
            this.layoutControlItem1.TextSize = new System.Drawing.Size(0, 0);
            this.layoutControlItem1.TextVisible = false;
            // 
            // emptySpaceItem1
            // 
            this.emptySpaceItem1.AllowHotTrack = false;
            this.emptySpaceItem1.Location = new System.Drawing.Point(202, 307);
            this.emptySpaceItem1.Name = "emptySpaceItem1";
            this.emptySpaceItem1.Size = new System.Drawing.Size(812, 26);
            this.emptySpaceItem1.TextSize = new System.Drawing.Size(0, 0);
            // 
            // layoutControlItem4
            // 
            this.layoutControlItem4.Control = this.BtAtivarTit;
            this.layoutControlItem4.Location = new System.Drawing.Point(95, 307);
            this.layoutControlItem4.Name = "layoutControlItem4";
            this.layoutControlItem4.Size = new System.Drawing.Size(107, 26);
            this.layoutControlItem4.TextSize = new System.Drawing.Size(0, 0);
            this.layoutControlItem4.TextVisible = false;
            // 
            // simpleSeparator2
            // 
            this.simpleSeparator2.AllowHotTrack = false;
            this.simpleSeparator2.CustomizationFormText = "simpleSeparator2";
            this.simpleSeparator2.Location = new System.Drawing.Point(93, 307);
            this.simpleSeparator2.Name = "simpleSeparator2";
            this.simpleSeparator2.Size = new System.Drawing.Size(2, 26);
            this.simpleSeparator2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom;
            // 
            // colFILIAL
            // 
            this.colFILIAL.FieldName = "FILIAL";
            this.colFILIAL.Name = "colFILIAL";
            this.colFILIAL.Visible = true;
            this.colFILIAL.VisibleIndex = 0;
            this.colFILIAL.Width = 40;
            // 
            // colTITULO
            // 
            this.colTITULO.FieldName = "TITULO";
            this.colTITULO.Name = "colTITULO";
            this.colTITULO.Visible = true;
            this.colTITULO.VisibleIndex = 1;
            this.colTITULO.Width = 66;
            // 
            // colFORNECEDOR
            // 
            this.colFORNECEDOR.FieldName = "FORNECEDOR";
            this.colFORNECEDOR.Name = "colFORNECEDOR";
            this.colFORNECEDOR.Visible = true;
            this.colFORNECEDOR.VisibleIndex = 6;
            // 
            // colVENCTO
            // 
            this.colVENCTO.FieldName = "VENCTO";
            this.colVENCTO.Name = "colVENCTO";
            this.colVENCTO.Visible = true;
            this.colVENCTO.VisibleIndex = 2;
            this.colVENCTO.Width = 66;
            // 
            // colVALOR
            // 
            this.colVALOR.FieldName = "VALOR";
            this.colVALOR.Name = "colVALOR";
            this.colVALOR.Visible = true;
            this.colVALOR.VisibleIndex = 3;
            this.colVALOR.Width = 66;
            // 
            // colSITUACAO_NOME
            // 
            this.colSITUACAO_NOME.FieldName = "SITUACAO_NOME";
            this.colSITUACAO_NOME.Name = "colSITUACAO_NOME";
            this.colSITUACAO_NOME.Visible = true;
            this.colSITUACAO_NOME.VisibleIndex = 4;
            this.colSITUACAO_NOME.Width = 66;
            // 
            // colTIPO_NOME
            // 
            this.colTIPO_NOME.FieldName = "TIPO_NOME";
            this.colTIPO_NOME.Name = "colTIPO_NOME";
            this.colTIPO_NOME.Visible = true;
            this.colTIPO_NOME.VisibleIndex = 5;
            this.colTIPO_NOME.Width = 66;
            // 
            // dTAdapterPrev_Canc
            // 
            this.dTAdapterPrev_Canc.ClearBeforeFill = true;
            // 
            // dTAdapterCanc_Prev
            // 
            this.dTAdapterCanc_Prev.ClearBeforeFill = true;
            // 
            // XtraForm1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1234, 714);
            this.Controls.Add(this.layoutControl1);
            this.Controls.Add(this.panelControl1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "XtraForm1";
            this.Text = "2328 - [Efetivação de títulos previstos]";
            this.Load += new System.EventHandler(this.XtraForm1_Load);
            ((System.ComponentModel.ISupportInitialize)(this.panelControl1)).EndInit();
            this.panelControl1.ResumeLayout(false);
            this.panelControl1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.panelControl4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFornecedor.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFornecedorBindingSource1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControl1)).EndInit();
            this.layoutControl1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdTitPrevistos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.BsPrev)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.DsTitulosPrev)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gvTitPrevistos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.locTipoTitulo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GdTitCancelados)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.BsCanc)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.DsTitulosCanc)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvTitCancelados)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControlGroup1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControlItem2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControlItem3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControlItem1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.emptySpaceItem1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.layoutControlItem4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.simpleSeparator2)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevExpress.XtraEditors.PanelControl panelControl1;
        private DevExpress.XtraEditors.PanelControl panelControl4;
        private DevExpress.XtraLayout.LayoutControl layoutControl1;
        private DevExpress.XtraGrid.GridControl GdTitCancelados;
        private DevExpress.XtraGrid.Views.Grid.GridView GvTitCancelados;
        private DevExpress.XtraGrid.GridControl GdTitPrevistos;
        private DevExpress.XtraGrid.Views.Grid.GridView gvTitPrevistos;
        private DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit locTipoTitulo;
        private DevExpress.XtraLayout.LayoutControlGroup layoutControlGroup1;
        private DevExpress.XtraLayout.LayoutControlItem layoutControlItem2;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL;
        private DevExpress.XtraGrid.Columns.GridColumn colTITULO;
        private DevExpress.XtraGrid.Columns.GridColumn colFORNECEDOR;
        private DevExpress.XtraGrid.Columns.GridColumn colVENCTO;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR;
        private DevExpress.XtraGrid.Columns.GridColumn colSITUACAO_NOME;
        private DevExpress.XtraGrid.Columns.GridColumn colTIPO_NOME;
        private DevExpress.XtraEditors.SimpleButton BtCancelarTit;
        private DevExpress.XtraLayout.LayoutControlItem layoutControlItem3;
        private DevExpress.XtraLayout.LayoutControlItem layoutControlItem1;
        private DevExpress.XtraEditors.SimpleButton BtAtivarTit;
        private DevExpress.XtraLayout.LayoutControlItem layoutControlItem4;
        private _2328.DsTitulos DsTitulosPrev;
        private _2328.DsTitulosTableAdapters.DTAdapterPrev_Canc dTAdapterPrev_Canc;
        private _2328.DsTitulos DsTitulosCanc;
        private System.Windows.Forms.BindingSource BsPrev;
        private System.Windows.Forms.BindingSource BsCanc;
        private _2328.DsTitulosTableAdapters.DTAdapterCanc_Prev dTAdapterCanc_Prev;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.DateEdit EdDataFim;
        private DevExpress.XtraEditors.DateEdit EdDataIni;
        private DevExpress.XtraEditors.SimpleButton BtConsultar;
        private DevExpress.XtraLayout.EmptySpaceItem emptySpaceItem1;
        private DevExpress.XtraLayout.SimpleSeparator simpleSeparator2;
        private DevExpress.XtraEditors.LabelControl labelControl3;
        private DevExpress.DataAccess.Sql.SqlDataSource DsFiltro;
        private System.Windows.Forms.BindingSource qryFornecedorBindingSource1;
        private DevExpress.XtraEditors.LookUpEdit CbFornecedor;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL2;
        private DevExpress.XtraGrid.Columns.GridColumn colTITULO2;
        private DevExpress.XtraGrid.Columns.GridColumn colEMISSAO;
        private DevExpress.XtraGrid.Columns.GridColumn colVENCTO2;
        private DevExpress.XtraGrid.Columns.GridColumn colSITUACAO_NOME2;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR2;
        private DevExpress.XtraGrid.Columns.GridColumn colSALDO;
        private DevExpress.XtraGrid.Columns.GridColumn colTIPO_NOME2;
        private DevExpress.XtraGrid.Columns.GridColumn colFORNECEDOR2;
        private DevExpress.XtraGrid.Columns.GridColumn colEMPRESA;
        private DevExpress.XtraGrid.Columns.GridColumn colFILIAL1;
        private DevExpress.XtraGrid.Columns.GridColumn colTITULO1;
        private DevExpress.XtraGrid.Columns.GridColumn colEMISSAO1;
        private DevExpress.XtraGrid.Columns.GridColumn colVENCTO1;
        private DevExpress.XtraGrid.Columns.GridColumn colSITUACAO_NOME1;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR1;
        private DevExpress.XtraGrid.Columns.GridColumn colSALDO1;
        private DevExpress.XtraGrid.Columns.GridColumn colTIPO_NOME1;
        private DevExpress.XtraGrid.Columns.GridColumn colFORNECEDOR1;
        private DevExpress.XtraGrid.Columns.GridColumn colEMPRESA1;
    }
}
