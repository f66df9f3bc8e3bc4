namespace _2334
{
    partial class Fm2334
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fm2334));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery17 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery18 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery19 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter1 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter2 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery20 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter3 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter4 = new DevExpress.DataAccess.Sql.QueryParameter();
            this.PainelFiltro = new DevExpress.XtraEditors.PanelControl();
            this.BtExcel = new DevExpress.XtraEditors.SimpleButton();
            this.GroupData = new DevExpress.XtraEditors.GroupControl();
            this.labelControl6 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl1 = new DevExpress.XtraEditors.LabelControl();
            this.EdDataFim = new DevExpress.XtraEditors.DateEdit();
            this.EdDataIni = new DevExpress.XtraEditors.DateEdit();
            this.BtAgrupar = new DevExpress.XtraEditors.SimpleButton();
            this.BtDesagrupar = new DevExpress.XtraEditors.SimpleButton();
            this.BtConsulta = new DevExpress.XtraEditors.SimpleButton();
            this.labelControl5 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl4 = new DevExpress.XtraEditors.LabelControl();
            this.labelControl3 = new DevExpress.XtraEditors.LabelControl();
            this.CbNota = new DevExpress.XtraEditors.LookUpEdit();
            this.qryNotaBindingSource = new System.Windows.Forms.BindingSource();
            this.DsFiltro = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.CbProduto = new DevExpress.XtraEditors.LookUpEdit();
            this.qryProdutoBindingSource = new System.Windows.Forms.BindingSource();
            this.CbCliente = new DevExpress.XtraEditors.LookUpEdit();
            this.qryClienteBindingSource = new System.Windows.Forms.BindingSource();
            this.PainelGrid = new DevExpress.XtraEditors.PanelControl();
            this.GdMargemContrib = new DevExpress.XtraGrid.GridControl();
            this.DsGrid = new DevExpress.DataAccess.Sql.SqlDataSource();
            this.GvMargemContrib = new DevExpress.XtraGrid.Views.Grid.GridView();
            this.colREPRES = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCODIGO_PDV = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colNOME_FANTASIA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colENDERECO_COM_NUMERO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colBAIRRO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCEP = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCIDADE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colSIGLA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCNPJ = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colINSC_ESTADUAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPESSOA_CONTATO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colATIVIDADE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colGRUPO_ECONOMICO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colE_MAIL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colEMAIL_NFE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colOPTANTE_SIMPLES = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTIPO_INSC_ESTADUAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVOLUME_MEDIO_SEMANAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_MEDIO_SEMANAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCONDICAO_PAGTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colPRAZO_PAGTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colLIMITE_CREDITO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDIA_VISITA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFREQUENCIA_VISITA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colORDEM_VISITA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTABELA_PRECO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCLASSIF_FISCAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colCONSUMIDOR_FINAL = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_CADASTRO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colINATIVO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colMOTIVO_INATIVACAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDATA_BAIXA = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDDD_FONE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFONE = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colMAX_EMISSAO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_ACORDO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colFORMULA_ACORDO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colTIPO_ACORDO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colDESCONTO_ATE_VENCTO = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVOLUME_TOTAL_2015 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.colVALOR_VENDA_2015 = new DevExpress.XtraGrid.Columns.GridColumn();
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel();
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).BeginInit();
            this.PainelFiltro.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).BeginInit();
            this.GroupData.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbNota.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryNotaBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProduto.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCliente.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).BeginInit();
            this.PainelGrid.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).BeginInit();
            this.SuspendLayout();
            // 
            // PainelFiltro
            // 
            this.PainelFiltro.Controls.Add(this.BtExcel);
            this.PainelFiltro.Controls.Add(this.GroupData);
            this.PainelFiltro.Controls.Add(this.BtAgrupar);
            this.PainelFiltro.Controls.Add(this.BtDesagrupar);
            this.PainelFiltro.Controls.Add(this.BtConsulta);
            this.PainelFiltro.Controls.Add(this.labelControl5);
            this.PainelFiltro.Controls.Add(this.labelControl4);
            this.PainelFiltro.Controls.Add(this.labelControl3);
            this.PainelFiltro.Controls.Add(this.CbNota);
            this.PainelFiltro.Controls.Add(this.CbProduto);
            this.PainelFiltro.Controls.Add(this.CbCliente);
            this.PainelFiltro.Dock = System.Windows.Forms.DockStyle.Top;
            this.PainelFiltro.Location = new System.Drawing.Point(0, 0);
            this.PainelFiltro.Name = "PainelFiltro";
            this.PainelFiltro.Size = new System.Drawing.Size(1532, 112);
            this.PainelFiltro.TabIndex = 0;
            // 
            // BtExcel
            // 
            this.BtExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExcel.Image = ((System.Drawing.Image)(resources.GetObject("BtExcel.Image")));
            this.BtExcel.Location = new System.Drawing.Point(1434, 73);
            this.BtExcel.Name = "BtExcel";
            this.BtExcel.Size = new System.Drawing.Size(90, 23);
            this.BtExcel.TabIndex = 10;
            this.BtExcel.Text = "Gerar Excel";
            this.BtExcel.Click += new System.EventHandler(this.BtExcel_Click);
            // 
            // GroupData
            // 
            this.GroupData.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.GroupData.Controls.Add(this.labelControl6);
            this.GroupData.Controls.Add(this.labelControl1);
            this.GroupData.Controls.Add(this.EdDataFim);
            this.GroupData.Controls.Add(this.EdDataIni);
            this.GroupData.Location = new System.Drawing.Point(1276, 5);
            this.GroupData.Name = "GroupData";
            this.GroupData.Size = new System.Drawing.Size(248, 66);
            this.GroupData.TabIndex = 4;
            this.GroupData.Text = "Período de Emissão";
            // 
            // labelControl6
            // 
            this.labelControl6.Location = new System.Drawing.Point(126, 23);
            this.labelControl6.Name = "labelControl6";
            this.labelControl6.Size = new System.Drawing.Size(48, 13);
            this.labelControl6.TabIndex = 10;
            this.labelControl6.Text = "Data Final";
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(7, 23);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(53, 13);
            this.labelControl1.TabIndex = 9;
            this.labelControl1.Text = "Data Inicial";
            // 
            // EdDataFim
            // 
            this.EdDataFim.EditValue = null;
            this.EdDataFim.Location = new System.Drawing.Point(126, 42);
            this.EdDataFim.Name = "EdDataFim";
            this.EdDataFim.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFim.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFim.Size = new System.Drawing.Size(115, 20);
            this.EdDataFim.TabIndex = 6;
            // 
            // EdDataIni
            // 
            this.EdDataIni.EditValue = null;
            this.EdDataIni.Location = new System.Drawing.Point(7, 42);
            this.EdDataIni.Name = "EdDataIni";
            this.EdDataIni.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataIni.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataIni.Size = new System.Drawing.Size(115, 20);
            this.EdDataIni.TabIndex = 5;
            // 
            // BtAgrupar
            // 
            this.BtAgrupar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtAgrupar.Image = ((System.Drawing.Image)(resources.GetObject("BtAgrupar.Image")));
            this.BtAgrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter;
            this.BtAgrupar.Location = new System.Drawing.Point(1402, 73);
            this.BtAgrupar.Name = "BtAgrupar";
            this.BtAgrupar.Size = new System.Drawing.Size(28, 23);
            this.BtAgrupar.TabIndex = 9;
            this.BtAgrupar.ToolTip = "Agrupar";
            this.BtAgrupar.ToolTipTitle = "Agrupar";
            this.BtAgrupar.Click += new System.EventHandler(this.BtAgrupar_Click);
            // 
            // BtDesagrupar
            // 
            this.BtDesagrupar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtDesagrupar.Image = ((System.Drawing.Image)(resources.GetObject("BtDesagrupar.Image")));
            this.BtDesagrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter;
            this.BtDesagrupar.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.BtDesagrupar.Location = new System.Drawing.Point(1370, 73);
            this.BtDesagrupar.Name = "BtDesagrupar";
            this.BtDesagrupar.Size = new System.Drawing.Size(28, 23);
            this.BtDesagrupar.TabIndex = 8;
            this.BtDesagrupar.ToolTip = "Desagrupar";
            this.BtDesagrupar.ToolTipTitle = "Desagrupar";
            this.BtDesagrupar.Click += new System.EventHandler(this.BtDesagrupar_Click);
            // 
            // BtConsulta
            // 
            this.BtConsulta.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsulta.Image = ((System.Drawing.Image)(resources.GetObject("BtConsulta.Image")));
            this.BtConsulta.Location = new System.Drawing.Point(1276, 73);
            this.BtConsulta.Name = "BtConsulta";
            this.BtConsulta.Size = new System.Drawing.Size(90, 23);
            this.BtConsulta.TabIndex = 7;
            this.BtConsulta.Text = "Consultar";
            this.BtConsulta.Click += new System.EventHandler(this.BtConsulta_Click);
            // 
            // labelControl5
            // 
            this.labelControl5.Location = new System.Drawing.Point(5, 67);
            this.labelControl5.Name = "labelControl5";
            this.labelControl5.Size = new System.Drawing.Size(31, 13);
            this.labelControl5.TabIndex = 7;
            this.labelControl5.Text = "n° NF:";
            this.labelControl5.Visible = false;
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(5, 41);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(42, 13);
            this.labelControl4.TabIndex = 6;
            this.labelControl4.Text = "Produto:";
            this.labelControl4.Visible = false;
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(5, 15);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(37, 13);
            this.labelControl3.TabIndex = 5;
            this.labelControl3.Text = "Cliente:";
            this.labelControl3.Visible = false;
            // 
            // CbNota
            // 
            this.CbNota.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbNota.Location = new System.Drawing.Point(59, 64);
            this.CbNota.Name = "CbNota";
            this.CbNota.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbNota.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOTA_FISCAL", "NF", 20, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbNota.Properties.DataSource = this.qryNotaBindingSource;
            this.CbNota.Properties.DisplayMember = "NF";
            this.CbNota.Properties.ImmediatePopup = true;
            this.CbNota.Properties.NullText = "";
            this.CbNota.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbNota.Properties.ValueMember = "NOTA_FISCAL";
            this.CbNota.Size = new System.Drawing.Size(57, 20);
            this.CbNota.TabIndex = 2;
            this.CbNota.Visible = false;
            // 
            // qryNotaBindingSource
            // 
            this.qryNotaBindingSource.DataMember = "QryNota";
            this.qryNotaBindingSource.DataSource = this.DsFiltro;
            // 
            // DsFiltro
            // 
            this.DsFiltro.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsFiltro.Name = "DsFiltro";
            customSqlQuery17.Name = "QryCliente";
            customSqlQuery17.Sql = resources.GetString("customSqlQuery17.Sql");
            customSqlQuery18.Name = "QryProduto";
            customSqlQuery18.Sql = "SELECT PRODUTO, DESC_PRODUTO||\' (\'||PRODUTO||\')\' DESCRICAO FROM V_SOLMELOR_PRODUTO_CADASTRO\r\nWH" +
    "ERE TIPO_PRODUTO = \'V\' \r\nUNION ALL\r\nSELECT  \'-1\' , \'Todos\' FROM DUAL\r\nORDER BY PRODUT" +
    "O\r\n";
            customSqlQuery19.Name = "QryNota";
            queryParameter1.Name = "P_EMPRESA";
            queryParameter1.Type = typeof(int);
            queryParameter1.ValueInfo = "0";
            queryParameter2.Name = "P_FILIAL";
            queryParameter2.Type = typeof(int);
            queryParameter2.ValueInfo = "0";
            customSqlQuery19.Parameters.Add(queryParameter1);
            customSqlQuery19.Parameters.Add(queryParameter2);
            customSqlQuery19.Sql = resources.GetString("customSqlQuery19.Sql");
            this.DsFiltro.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery17,
            customSqlQuery18,
            customSqlQuery19});
            this.DsFiltro.ResultSchemaSerializable = resources.GetString("DsFiltro.ResultSchemaSerializable");
            // 
            // CbProduto
            // 
            this.CbProduto.EditValue = "-1";
            this.CbProduto.Location = new System.Drawing.Point(59, 38);
            this.CbProduto.Name = "CbProduto";
            this.CbProduto.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbProduto.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("PRODUTO", "Cód.", 80, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Produto", 500, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbProduto.Properties.DataSource = this.qryProdutoBindingSource;
            this.CbProduto.Properties.DisplayMember = "DESCRICAO";
            this.CbProduto.Properties.ImmediatePopup = true;
            this.CbProduto.Properties.NullText = "";
            this.CbProduto.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbProduto.Properties.PopupSizeable = false;
            this.CbProduto.Properties.PopupWidth = 500;
            this.CbProduto.Properties.ValueMember = "PRODUTO";
            this.CbProduto.Size = new System.Drawing.Size(252, 20);
            this.CbProduto.TabIndex = 1;
            this.CbProduto.Visible = false;
            // 
            // qryProdutoBindingSource
            // 
            this.qryProdutoBindingSource.DataMember = "QryProduto";
            this.qryProdutoBindingSource.DataSource = this.DsFiltro;
            // 
            // CbCliente
            // 
            this.CbCliente.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbCliente.Location = new System.Drawing.Point(59, 12);
            this.CbCliente.Name = "CbCliente";
            this.CbCliente.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbCliente.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód", 60, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOMECLI", "Cliente", 500, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbCliente.Properties.DataSource = this.qryClienteBindingSource;
            this.CbCliente.Properties.DisplayMember = "NOMECLI";
            this.CbCliente.Properties.ImmediatePopup = true;
            this.CbCliente.Properties.NullText = "";
            this.CbCliente.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbCliente.Properties.PopupWidth = 500;
            this.CbCliente.Properties.ValueMember = "CODIGO";
            this.CbCliente.Size = new System.Drawing.Size(252, 20);
            this.CbCliente.TabIndex = 0;
            this.CbCliente.Visible = false;
            // 
            // qryClienteBindingSource
            // 
            this.qryClienteBindingSource.DataMember = "QryCliente";
            this.qryClienteBindingSource.DataSource = this.DsFiltro;
            // 
            // PainelGrid
            // 
            this.PainelGrid.Controls.Add(this.GdMargemContrib);
            this.PainelGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelGrid.Location = new System.Drawing.Point(0, 112);
            this.PainelGrid.Name = "PainelGrid";
            this.PainelGrid.Size = new System.Drawing.Size(1532, 609);
            this.PainelGrid.TabIndex = 1;
            // 
            // GdMargemContrib
            // 
            this.GdMargemContrib.DataMember = "QryMargemContrib";
            this.GdMargemContrib.DataSource = this.DsGrid;
            this.GdMargemContrib.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdMargemContrib.Location = new System.Drawing.Point(2, 2);
            this.GdMargemContrib.MainView = this.GvMargemContrib;
            this.GdMargemContrib.Name = "GdMargemContrib";
            this.GdMargemContrib.Size = new System.Drawing.Size(1528, 605);
            this.GdMargemContrib.TabIndex = 0;
            this.GdMargemContrib.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvMargemContrib});
            // 
            // DsGrid
            // 
            this.DsGrid.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsGrid.Name = "DsGrid";
            customSqlQuery20.Name = "QryMargemContrib";
            queryParameter3.Name = "P_DATAINI";
            queryParameter3.Type = typeof(System.DateTime);
            queryParameter3.ValueInfo = "2016-08-01";
            queryParameter4.Name = "P_DATAFIM";
            queryParameter4.Type = typeof(System.DateTime);
            queryParameter4.ValueInfo = "2016-08-29";
            customSqlQuery20.Parameters.Add(queryParameter3);
            customSqlQuery20.Parameters.Add(queryParameter4);
            customSqlQuery20.Sql = resources.GetString("customSqlQuery20.Sql");
            this.DsGrid.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery20});
            this.DsGrid.ResultSchemaSerializable = resources.GetString("DsGrid.ResultSchemaSerializable");
            // 
            // GvMargemContrib
            // 
            this.GvMargemContrib.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.GvMargemContrib.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black;
            this.GvMargemContrib.Appearance.EvenRow.Options.UseBackColor = true;
            this.GvMargemContrib.Appearance.EvenRow.Options.UseForeColor = true;
            this.GvMargemContrib.Appearance.FocusedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.GvMargemContrib.Appearance.FocusedRow.Options.UseBackColor = true;
            this.GvMargemContrib.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvMargemContrib.Appearance.FooterPanel.Options.UseFont = true;
            this.GvMargemContrib.Appearance.GroupFooter.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.GvMargemContrib.Appearance.GroupFooter.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvMargemContrib.Appearance.GroupFooter.Options.UseBackColor = true;
            this.GvMargemContrib.Appearance.GroupFooter.Options.UseFont = true;
            this.GvMargemContrib.Appearance.GroupFooter.Options.UseTextOptions = true;
            this.GvMargemContrib.Appearance.GroupFooter.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far;
            this.GvMargemContrib.Appearance.GroupFooter.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center;
            this.GvMargemContrib.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvMargemContrib.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvMargemContrib.Appearance.OddRow.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.GvMargemContrib.Appearance.OddRow.Options.UseBackColor = true;
            this.GvMargemContrib.Appearance.SelectedRow.BackColor = System.Drawing.Color.LightSkyBlue;
            this.GvMargemContrib.Appearance.SelectedRow.Options.UseBackColor = true;
            this.GvMargemContrib.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colREPRES,
            this.colCODIGO_PDV,
            this.colNOME,
            this.colNOME_FANTASIA,
            this.colENDERECO_COM_NUMERO,
            this.colBAIRRO,
            this.colCIDADE,
            this.colSIGLA,
            this.colCEP,
            this.colCNPJ,
            this.colINSC_ESTADUAL,
            this.colPESSOA_CONTATO,
            this.colATIVIDADE,
            this.colGRUPO_ECONOMICO,
            this.colE_MAIL,
            this.colEMAIL_NFE,
            this.colOPTANTE_SIMPLES,
            this.colTIPO_INSC_ESTADUAL,
            this.colVOLUME_MEDIO_SEMANAL,
            this.colVALOR_MEDIO_SEMANAL,
            this.colCONDICAO_PAGTO,
            this.colPRAZO_PAGTO,
            this.colLIMITE_CREDITO,
            this.colDIA_VISITA,
            this.colFREQUENCIA_VISITA,
            this.colORDEM_VISITA,
            this.colTABELA_PRECO,
            this.colCLASSIF_FISCAL,
            this.colCONSUMIDOR_FINAL,
            this.colDATA_CADASTRO,
            this.colINATIVO,
            this.colMOTIVO_INATIVACAO,
            this.colDATA_BAIXA,
            this.colDDD_FONE,
            this.colFONE,
            this.colMAX_EMISSAO,
            this.colVALOR_ACORDO,
            this.colFORMULA_ACORDO,
            this.colTIPO_ACORDO,
            this.colDESCONTO_ATE_VENCTO,
            this.colVOLUME_TOTAL_2015,
            this.colVALOR_VENDA_2015});
            this.GvMargemContrib.GridControl = this.GdMargemContrib;
            this.GvMargemContrib.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_MARGEM", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_IMPOSTOS", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_BONUS", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_COMISSAO", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_CUSTO", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_FRETE", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_FATURAMENTO", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_PROMOTOR", null, "{0:c2}"),
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VL_ACORDO", this.colVALOR_ACORDO, "{0:c2}")});
            this.GvMargemContrib.Name = "GvMargemContrib";
            this.GvMargemContrib.OptionsBehavior.Editable = false;
            this.GvMargemContrib.OptionsPrint.EnableAppearanceEvenRow = true;
            this.GvMargemContrib.OptionsPrint.EnableAppearanceOddRow = true;
            this.GvMargemContrib.OptionsSelection.EnableAppearanceFocusedCell = false;
            this.GvMargemContrib.OptionsSelection.MultiSelect = true;
            this.GvMargemContrib.OptionsView.ColumnAutoWidth = false;
            this.GvMargemContrib.OptionsView.EnableAppearanceEvenRow = true;
            this.GvMargemContrib.OptionsView.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways;
            this.GvMargemContrib.OptionsView.ShowFooter = true;
            this.GvMargemContrib.CustomDrawFooterCell += new DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventHandler(this.GvMargemContrib_CustomDrawFooterCell);
            this.GvMargemContrib.RowCellStyle += new DevExpress.XtraGrid.Views.Grid.RowCellStyleEventHandler(this.GvMargemContrib_RowCellStyle);
            this.GvMargemContrib.MouseMove += new System.Windows.Forms.MouseEventHandler(this.GvMargemContrib_MouseMove);
            // 
            // colREPRES
            // 
            this.colREPRES.Caption = "Representante";
            this.colREPRES.FieldName = "REPRES";
            this.colREPRES.Name = "colREPRES";
            this.colREPRES.Visible = true;
            this.colREPRES.VisibleIndex = 0;
            // 
            // colCODIGO_PDV
            // 
            this.colCODIGO_PDV.Caption = "Código Ped. Venda";
            this.colCODIGO_PDV.FieldName = "CODIGO_PDV";
            this.colCODIGO_PDV.Name = "colCODIGO_PDV";
            this.colCODIGO_PDV.Visible = true;
            this.colCODIGO_PDV.VisibleIndex = 1;
            // 
            // colNOME
            // 
            this.colNOME.Caption = "Razão Social";
            this.colNOME.FieldName = "NOME";
            this.colNOME.Name = "colNOME";
            this.colNOME.Visible = true;
            this.colNOME.VisibleIndex = 2;
            // 
            // colNOME_FANTASIA
            // 
            this.colNOME_FANTASIA.Caption = "Nome Fantasia";
            this.colNOME_FANTASIA.FieldName = "NOME_FANTASIA";
            this.colNOME_FANTASIA.Name = "colNOME_FANTASIA";
            this.colNOME_FANTASIA.Visible = true;
            this.colNOME_FANTASIA.VisibleIndex = 3;
            // 
            // colENDERECO_COM_NUMERO
            // 
            this.colENDERECO_COM_NUMERO.Caption = "Endereço";
            this.colENDERECO_COM_NUMERO.FieldName = "ENDERECO_COM_NUMERO";
            this.colENDERECO_COM_NUMERO.Name = "colENDERECO_COM_NUMERO";
            this.colENDERECO_COM_NUMERO.Visible = true;
            this.colENDERECO_COM_NUMERO.VisibleIndex = 4;
            // 
            // colBAIRRO
            // 
            this.colBAIRRO.Caption = "Bairro";
            this.colBAIRRO.FieldName = "BAIRRO";
            this.colBAIRRO.Name = "colBAIRRO";
            this.colBAIRRO.Visible = true;
            this.colBAIRRO.VisibleIndex = 5;
            // 
            // colCEP
            // 
            this.colCEP.Caption = "CEP";
            this.colCEP.FieldName = "CEP";
            this.colCEP.Name = "colCEP";
            this.colCEP.Visible = true;
            this.colCEP.VisibleIndex = 6;
            // 
            // colCIDADE
            // 
            this.colCIDADE.Caption = "Cidade";
            this.colCIDADE.FieldName = "CIDADE";
            this.colCIDADE.Name = "colCIDADE";
            this.colCIDADE.Visible = true;
            this.colCIDADE.VisibleIndex = 7;
            // 
            // colSIGLA
            // 
            this.colSIGLA.Caption = "UF";
            this.colSIGLA.FieldName = "SIGLA";
            this.colSIGLA.Name = "colSIGLA";
            this.colSIGLA.Visible = true;
            this.colSIGLA.VisibleIndex = 8;
            // 
            // colCNPJ
            // 
            this.colCNPJ.Caption = "CNPJ";
            this.colCNPJ.FieldName = "CNPJ";
            this.colCNPJ.Name = "colCNPJ";
            this.colCNPJ.Visible = true;
            this.colCNPJ.VisibleIndex = 9;
            // 
            // colINSC_ESTADUAL
            // 
            this.colINSC_ESTADUAL.Caption = "Insc. Estadual";
            this.colINSC_ESTADUAL.FieldName = "INSC_ESTADUAL";
            this.colINSC_ESTADUAL.Name = "colINSC_ESTADUAL";
            this.colINSC_ESTADUAL.Visible = true;
            this.colINSC_ESTADUAL.VisibleIndex = 10;
            // 
            // colPESSOA_CONTATO
            // 
            this.colPESSOA_CONTATO.Caption = "Pessoa Contato";
            this.colPESSOA_CONTATO.FieldName = "PESSOA_CONTATO";
            this.colPESSOA_CONTATO.Name = "colPESSOA_CONTATO";
            this.colPESSOA_CONTATO.Visible = true;
            this.colPESSOA_CONTATO.VisibleIndex = 11;
            // 
            // colATIVIDADE
            // 
            this.colATIVIDADE.Caption = "Atividade";
            this.colATIVIDADE.FieldName = "ATIVIDADE";
            this.colATIVIDADE.Name = "colATIVIDADE";
            this.colATIVIDADE.Visible = true;
            this.colATIVIDADE.VisibleIndex = 12;
            // 
            // colGRUPO_ECONOMICO
            // 
            this.colGRUPO_ECONOMICO.Caption = "Grupo Econômico";
            this.colGRUPO_ECONOMICO.FieldName = "GRUPO_ECONOMICO";
            this.colGRUPO_ECONOMICO.Name = "colGRUPO_ECONOMICO";
            this.colGRUPO_ECONOMICO.Visible = true;
            this.colGRUPO_ECONOMICO.VisibleIndex = 13;
            // 
            // colE_MAIL
            // 
            this.colE_MAIL.Caption = "E-mail";
            this.colE_MAIL.FieldName = "E_MAIL";
            this.colE_MAIL.Name = "colE_MAIL";
            this.colE_MAIL.Visible = true;
            this.colE_MAIL.VisibleIndex = 14;
            // 
            // colEMAIL_NFE
            // 
            this.colEMAIL_NFE.Caption = "E-mail NF-e";
            this.colEMAIL_NFE.FieldName = "EMAIL_NFE";
            this.colEMAIL_NFE.Name = "colEMAIL_NFE";
            this.colEMAIL_NFE.Visible = true;
            this.colEMAIL_NFE.VisibleIndex = 15;
            // 
            // colOPTANTE_SIMPLES
            // 
            this.colOPTANTE_SIMPLES.Caption = "Optante Simples";
            this.colOPTANTE_SIMPLES.FieldName = "OPTANTE_SIMPLES";
            this.colOPTANTE_SIMPLES.Name = "colOPTANTE_SIMPLES";
            this.colOPTANTE_SIMPLES.Visible = true;
            this.colOPTANTE_SIMPLES.VisibleIndex = 16;
            // 
            // colTIPO_INSC_ESTADUAL
            // 
            this.colTIPO_INSC_ESTADUAL.Caption = "Tipo Insc. Estadual";
            this.colTIPO_INSC_ESTADUAL.FieldName = "TIPO_INSC_ESTADUAL";
            this.colTIPO_INSC_ESTADUAL.Name = "colTIPO_INSC_ESTADUAL";
            this.colTIPO_INSC_ESTADUAL.Visible = true;
            this.colTIPO_INSC_ESTADUAL.VisibleIndex = 17;
            // 
            // colVOLUME_MEDIO_SEMANAL
            // 
            this.colVOLUME_MEDIO_SEMANAL.Caption = "Volume Médio Semanal";
            this.colVOLUME_MEDIO_SEMANAL.FieldName = "VOLUME_MEDIO_SEMANAL";
            this.colVOLUME_MEDIO_SEMANAL.Name = "colVOLUME_MEDIO_SEMANAL";
            this.colVOLUME_MEDIO_SEMANAL.Visible = true;
            this.colVOLUME_MEDIO_SEMANAL.VisibleIndex = 18;
            // 
            // colVALOR_MEDIO_SEMANAL
            // 
            this.colVALOR_MEDIO_SEMANAL.Caption = "Valor Médio Semanal";
            this.colVALOR_MEDIO_SEMANAL.FieldName = "VALOR_MEDIO_SEMANAL";
            this.colVALOR_MEDIO_SEMANAL.Name = "colVALOR_MEDIO_SEMANAL";
            this.colVALOR_MEDIO_SEMANAL.Visible = true;
            this.colVALOR_MEDIO_SEMANAL.VisibleIndex = 19;
            // 
            // colCONDICAO_PAGTO
            // 
            this.colCONDICAO_PAGTO.Caption = "Cond. Pgto.";
            this.colCONDICAO_PAGTO.FieldName = "CONDICAO_PAGTO";
            this.colCONDICAO_PAGTO.Name = "colCONDICAO_PAGTO";
            this.colCONDICAO_PAGTO.Visible = true;
            this.colCONDICAO_PAGTO.VisibleIndex = 20;
            // 
            // colPRAZO_PAGTO
            // 
            this.colPRAZO_PAGTO.Caption = "Prazo Pgto.";
            this.colPRAZO_PAGTO.FieldName = "PRAZO_PAGTO";
            this.colPRAZO_PAGTO.Name = "colPRAZO_PAGTO";
            this.colPRAZO_PAGTO.Visible = true;
            this.colPRAZO_PAGTO.VisibleIndex = 21;
            // 
            // colLIMITE_CREDITO
            // 
            this.colLIMITE_CREDITO.Caption = "Limite de Crédito";
            this.colLIMITE_CREDITO.FieldName = "LIMITE_CREDITO";
            this.colLIMITE_CREDITO.Name = "colLIMITE_CREDITO";
            this.colLIMITE_CREDITO.Visible = true;
            this.colLIMITE_CREDITO.VisibleIndex = 22;
            // 
            // colDIA_VISITA
            // 
            this.colDIA_VISITA.Caption = "Dia Visita";
            this.colDIA_VISITA.FieldName = "DIA_VISITA";
            this.colDIA_VISITA.Name = "colDIA_VISITA";
            this.colDIA_VISITA.Visible = true;
            this.colDIA_VISITA.VisibleIndex = 23;
            // 
            // colFREQUENCIA_VISITA
            // 
            this.colFREQUENCIA_VISITA.Caption = "Frequência Visita";
            this.colFREQUENCIA_VISITA.FieldName = "FREQUENCIA_VISITA";
            this.colFREQUENCIA_VISITA.Name = "colFREQUENCIA_VISITA";
            this.colFREQUENCIA_VISITA.Visible = true;
            this.colFREQUENCIA_VISITA.VisibleIndex = 24;
            // 
            // colORDEM_VISITA
            // 
            this.colORDEM_VISITA.Caption = "Ordem Visita";
            this.colORDEM_VISITA.FieldName = "ORDEM_VISITA";
            this.colORDEM_VISITA.Name = "colORDEM_VISITA";
            this.colORDEM_VISITA.Visible = true;
            this.colORDEM_VISITA.VisibleIndex = 25;
            // 
            // colTABELA_PRECO
            // 
            this.colTABELA_PRECO.Caption = "Tabela de Preço";
            this.colTABELA_PRECO.FieldName = "TABELA_PRECO";
            this.colTABELA_PRECO.Name = "colTABELA_PRECO";
            this.colTABELA_PRECO.Visible = true;
            this.colTABELA_PRECO.VisibleIndex = 26;
            // 
            // colCLASSIF_FISCAL
            // 
            this.colCLASSIF_FISCAL.Caption = "Classificação Fiscal";
            this.colCLASSIF_FISCAL.FieldName = "CLASSIF_FISCAL";
            this.colCLASSIF_FISCAL.Name = "colCLASSIF_FISCAL";
            this.colCLASSIF_FISCAL.Visible = true;
            this.colCLASSIF_FISCAL.VisibleIndex = 27;
            // 
            // colCONSUMIDOR_FINAL
            // 
            this.colCONSUMIDOR_FINAL.Caption = "Consumidor Final";
            this.colCONSUMIDOR_FINAL.FieldName = "CONSUMIDOR_FINAL";
            this.colCONSUMIDOR_FINAL.Name = "colCONSUMIDOR_FINAL";
            this.colCONSUMIDOR_FINAL.Visible = true;
            this.colCONSUMIDOR_FINAL.VisibleIndex = 28;
            // 
            // colDATA_CADASTRO
            // 
            this.colDATA_CADASTRO.Caption = "Dt. Cadastro";
            this.colDATA_CADASTRO.FieldName = "DATA_CADASTRO";
            this.colDATA_CADASTRO.Name = "colDATA_CADASTRO";
            this.colDATA_CADASTRO.Visible = true;
            this.colDATA_CADASTRO.VisibleIndex = 29;
            // 
            // colINATIVO
            // 
            this.colINATIVO.Caption = "Inativo";
            this.colINATIVO.FieldName = "INATIVO";
            this.colINATIVO.Name = "colINATIVO";
            this.colINATIVO.Visible = true;
            this.colINATIVO.VisibleIndex = 30;
            // 
            // colMOTIVO_INATIVACAO
            // 
            this.colMOTIVO_INATIVACAO.Caption = "Motivo Inativação";
            this.colMOTIVO_INATIVACAO.FieldName = "MOTIVO_INATIVACAO";
            this.colMOTIVO_INATIVACAO.Name = "colMOTIVO_INATIVACAO";
            this.colMOTIVO_INATIVACAO.Visible = true;
            this.colMOTIVO_INATIVACAO.VisibleIndex = 31;
            // 
            // colDATA_BAIXA
            // 
            this.colDATA_BAIXA.Caption = "Data de Baixa";
            this.colDATA_BAIXA.FieldName = "DATA_BAIXA";
            this.colDATA_BAIXA.Name = "colDATA_BAIXA";
            this.colDATA_BAIXA.Visible = true;
            this.colDATA_BAIXA.VisibleIndex = 32;
            // 
            // colDDD_FONE
            // 
            this.colDDD_FONE.Caption = "DDD";
            this.colDDD_FONE.FieldName = "DDD_FONE";
            this.colDDD_FONE.Name = "colDDD_FONE";
            this.colDDD_FONE.Visible = true;
            this.colDDD_FONE.VisibleIndex = 33;
            // 
            // colFONE
            // 
            this.colFONE.Caption = "Telefone";
            this.colFONE.FieldName = "FONE";
            this.colFONE.Name = "colFONE";
            this.colFONE.Visible = true;
            this.colFONE.VisibleIndex = 34;
            // 
            // colMAX_EMISSAO
            // 
            this.colMAX_EMISSAO.Caption = "Máx. Emissão";
            this.colMAX_EMISSAO.FieldName = "MAX_EMISSAO";
            this.colMAX_EMISSAO.Name = "colMAX_EMISSAO";
            this.colMAX_EMISSAO.Visible = true;
            this.colMAX_EMISSAO.VisibleIndex = 35;
            // 
            // colVALOR_ACORDO
            // 
            this.colVALOR_ACORDO.Caption = "Valor Acordo";
            this.colVALOR_ACORDO.FieldName = "VALOR_ACORDO";
            this.colVALOR_ACORDO.Name = "colVALOR_ACORDO";
            this.colVALOR_ACORDO.Visible = true;
            this.colVALOR_ACORDO.VisibleIndex = 36;
            // 
            // colFORMULA_ACORDO
            // 
            this.colFORMULA_ACORDO.Caption = "Fórmula Acordo";
            this.colFORMULA_ACORDO.FieldName = "FORMULA_ACORDO";
            this.colFORMULA_ACORDO.Name = "colFORMULA_ACORDO";
            this.colFORMULA_ACORDO.Visible = true;
            this.colFORMULA_ACORDO.VisibleIndex = 37;
            // 
            // colTIPO_ACORDO
            // 
            this.colTIPO_ACORDO.Caption = "Tipo Acordo";
            this.colTIPO_ACORDO.FieldName = "TIPO_ACORDO";
            this.colTIPO_ACORDO.Name = "colTIPO_ACORDO";
            this.colTIPO_ACORDO.Visible = true;
            this.colTIPO_ACORDO.VisibleIndex = 38;
            // 
            // colDESCONTO_ATE_VENCTO
            // 
            this.colDESCONTO_ATE_VENCTO.Caption = "Desconto até Vecto.";
            this.colDESCONTO_ATE_VENCTO.FieldName = "DESCONTO_ATE_VENCTO";
            this.colDESCONTO_ATE_VENCTO.Name = "colDESCONTO_ATE_VENCTO";
            this.colDESCONTO_ATE_VENCTO.Visible = true;
            this.colDESCONTO_ATE_VENCTO.VisibleIndex = 39;
            // 
            // colVOLUME_TOTAL_2015
            // 
            this.colVOLUME_TOTAL_2015.Caption = "Volume Total Ano";
            this.colVOLUME_TOTAL_2015.FieldName = "VOLUME_TOTAL_2015";
            this.colVOLUME_TOTAL_2015.Name = "colVOLUME_TOTAL_2015";
            this.colVOLUME_TOTAL_2015.Visible = true;
            this.colVOLUME_TOTAL_2015.VisibleIndex = 40;
            // 
            // colVALOR_VENDA_2015
            // 
            this.colVALOR_VENDA_2015.Caption = "Valor Venda Ano";
            this.colVALOR_VENDA_2015.FieldName = "VALOR_VENDA_2015";
            this.colVALOR_VENDA_2015.Name = "colVALOR_VENDA_2015";
            this.colVALOR_VENDA_2015.Visible = true;
            this.colVALOR_VENDA_2015.VisibleIndex = 41;
            // 
            // Fm2334
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSize = true;
            this.ClientSize = new System.Drawing.Size(1532, 721);
            this.Controls.Add(this.PainelGrid);
            this.Controls.Add(this.PainelFiltro);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Fm2334";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2334] - Relatório de Vendas no Período";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Fm2333_Load);
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).EndInit();
            this.PainelFiltro.ResumeLayout(false);
            this.PainelFiltro.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.GroupData)).EndInit();
            this.GroupData.ResumeLayout(false);
            this.GroupData.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataFim.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties.CalendarTimeProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.EdDataIni.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbNota.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryNotaBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbProduto.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryProdutoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbCliente.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryClienteBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.PainelGrid)).EndInit();
            this.PainelGrid.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.GdMargemContrib)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.GvMargemContrib)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevExpress.XtraEditors.PanelControl PainelFiltro;
        private DevExpress.XtraEditors.PanelControl PainelGrid;
        private DevExpress.XtraGrid.GridControl GdMargemContrib;
        private DevExpress.XtraGrid.Views.Grid.GridView GvMargemContrib;
        private DevExpress.XtraEditors.LookUpEdit CbNota;
        private DevExpress.XtraEditors.LookUpEdit CbProduto;
        private DevExpress.XtraEditors.LookUpEdit CbCliente;
        private DevExpress.XtraEditors.LabelControl labelControl5;
        private DevExpress.XtraEditors.LabelControl labelControl4;
        private DevExpress.XtraEditors.LabelControl labelControl3;
        private DevExpress.XtraEditors.SimpleButton BtAgrupar;
        private DevExpress.XtraEditors.SimpleButton BtDesagrupar;
        private DevExpress.XtraEditors.SimpleButton BtConsulta;
        private DevExpress.XtraEditors.GroupControl GroupData;
        private DevExpress.XtraEditors.LabelControl labelControl6;
        private DevExpress.XtraEditors.LabelControl labelControl1;
        private DevExpress.XtraEditors.DateEdit EdDataFim;
        private DevExpress.XtraEditors.DateEdit EdDataIni;
        private DevExpress.XtraEditors.SimpleButton BtExcel;
        private DevExpress.DataAccess.Sql.SqlDataSource DsFiltro;
        private System.Windows.Forms.BindingSource qryClienteBindingSource;
        private System.Windows.Forms.BindingSource qryProdutoBindingSource;
        private System.Windows.Forms.BindingSource qryNotaBindingSource;
        private System.Windows.Forms.SaveFileDialog saveFileDialog;
        private DevExpress.DataAccess.Sql.SqlDataSource DsGrid;
        private DevExpress.LookAndFeel.DefaultLookAndFeel defaultLookAndFeel1;
        private DevExpress.XtraGrid.Columns.GridColumn colREPRES;
        private DevExpress.XtraGrid.Columns.GridColumn colCODIGO_PDV;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME;
        private DevExpress.XtraGrid.Columns.GridColumn colNOME_FANTASIA;
        private DevExpress.XtraGrid.Columns.GridColumn colENDERECO_COM_NUMERO;
        private DevExpress.XtraGrid.Columns.GridColumn colBAIRRO;
        private DevExpress.XtraGrid.Columns.GridColumn colCEP;
        private DevExpress.XtraGrid.Columns.GridColumn colCIDADE;
        private DevExpress.XtraGrid.Columns.GridColumn colSIGLA;
        private DevExpress.XtraGrid.Columns.GridColumn colCNPJ;
        private DevExpress.XtraGrid.Columns.GridColumn colINSC_ESTADUAL;
        private DevExpress.XtraGrid.Columns.GridColumn colPESSOA_CONTATO;
        private DevExpress.XtraGrid.Columns.GridColumn colATIVIDADE;
        private DevExpress.XtraGrid.Columns.GridColumn colGRUPO_ECONOMICO;
        private DevExpress.XtraGrid.Columns.GridColumn colE_MAIL;
        private DevExpress.XtraGrid.Columns.GridColumn colEMAIL_NFE;
        private DevExpress.XtraGrid.Columns.GridColumn colOPTANTE_SIMPLES;
        private DevExpress.XtraGrid.Columns.GridColumn colTIPO_INSC_ESTADUAL;
        private DevExpress.XtraGrid.Columns.GridColumn colVOLUME_MEDIO_SEMANAL;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_MEDIO_SEMANAL;
        private DevExpress.XtraGrid.Columns.GridColumn colCONDICAO_PAGTO;
        private DevExpress.XtraGrid.Columns.GridColumn colPRAZO_PAGTO;
        private DevExpress.XtraGrid.Columns.GridColumn colLIMITE_CREDITO;
        private DevExpress.XtraGrid.Columns.GridColumn colDIA_VISITA;
        private DevExpress.XtraGrid.Columns.GridColumn colFREQUENCIA_VISITA;
        private DevExpress.XtraGrid.Columns.GridColumn colORDEM_VISITA;
        private DevExpress.XtraGrid.Columns.GridColumn colTABELA_PRECO;
        private DevExpress.XtraGrid.Columns.GridColumn colCLASSIF_FISCAL;
        private DevExpress.XtraGrid.Columns.GridColumn colCONSUMIDOR_FINAL;
        private DevExpress.XtraGrid.Columns.GridColumn colDATA_CADASTRO;
        private DevExpress.XtraGrid.Columns.GridColumn colINATIVO;
        private DevExpress.XtraGrid.Columns.GridColumn colMOTIVO_INATIVACAO;
        private DevExpress.XtraGrid.Columns.GridColumn colDATA_BAIXA;
        private DevExpress.XtraGrid.Columns.GridColumn colDDD_FONE;
        private DevExpress.XtraGrid.Columns.GridColumn colFONE;
        private DevExpress.XtraGrid.Columns.GridColumn colMAX_EMISSAO;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_ACORDO;
        private DevExpress.XtraGrid.Columns.GridColumn colFORMULA_ACORDO;
        private DevExpress.XtraGrid.Columns.GridColumn colTIPO_ACORDO;
        private DevExpress.XtraGrid.Columns.GridColumn colDESCONTO_ATE_VENCTO;
        private DevExpress.XtraGrid.Columns.GridColumn colVOLUME_TOTAL_2015;
        private DevExpress.XtraGrid.Columns.GridColumn colVALOR_VENDA_2015;

    }
}
