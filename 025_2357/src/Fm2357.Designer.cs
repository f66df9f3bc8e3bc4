namespace _2357
{
    partial class Fm2357
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery1 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Fm2357));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery2 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery3 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter1 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter2 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery4 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter3 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery5 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery6 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter4 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter5 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery7 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter6 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery8 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter7 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter8 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter9 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter10 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter11 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter12 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter13 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter14 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter15 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter16 = new DevExpress.DataAccess.Sql.QueryParameter();
            this.PainelFiltro = new DevExpress.XtraEditors.PanelControl();
            this.labelControl9 = new DevExpress.XtraEditors.LabelControl();
            this.CbFamilia = new DevExpress.XtraEditors.LookUpEdit();
            this.qryFamiliaBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.DsFiltro = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.labelControl8 = new DevExpress.XtraEditors.LabelControl();
            this.CbSubgrupo = new DevExpress.XtraEditors.LookUpEdit();
            this.qrySubGrupoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl7 = new DevExpress.XtraEditors.LabelControl();
            this.CbGrupo = new DevExpress.XtraEditors.LookUpEdit();
            this.qryGrupoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.labelControl2 = new DevExpress.XtraEditors.LabelControl();
            this.CbFilial = new DevExpress.XtraEditors.LookUpEdit();
            this.qryFilialBindingSource = new System.Windows.Forms.BindingSource(this.components);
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
            this.qryNotaBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.CbProduto = new DevExpress.XtraEditors.LookUpEdit();
            this.qryProdutoBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.CbCliente = new DevExpress.XtraEditors.LookUpEdit();
            this.qryClienteBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.PainelGrid = new DevExpress.XtraEditors.PanelControl();
            this.pivotGridControl1 = new DevExpress.XtraPivotGrid.PivotGridControl();
            this.DsGrid = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.fieldDESCPRODUTO1 = new DevExpress.XtraPivotGrid.PivotGridField();
            this.fieldCOMPETENCIA1 = new DevExpress.XtraPivotGrid.PivotGridField();
            this.fieldVLUNITARIO1 = new DevExpress.XtraPivotGrid.PivotGridField();
            this.fieldQTDE1 = new DevExpress.XtraPivotGrid.PivotGridField();
            this.fieldVLTOTAL1 = new DevExpress.XtraPivotGrid.PivotGridField();
            this.fieldORDEM = new DevExpress.XtraPivotGrid.PivotGridField();
            this.saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            this.defaultLookAndFeel1 = new DevExpress.LookAndFeel.DefaultLookAndFeel(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).BeginInit();
            this.PainelFiltro.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbFamilia.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFamiliaBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSubgrupo.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qrySubGrupoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbGrupo.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryGrupoBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFilial.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFilialBindingSource)).BeginInit();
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
            ((System.ComponentModel.ISupportInitialize)(this.pivotGridControl1)).BeginInit();
            this.SuspendLayout();
            // 
            // PainelFiltro
            // 
            this.PainelFiltro.Controls.Add(this.labelControl9);
            this.PainelFiltro.Controls.Add(this.CbFamilia);
            this.PainelFiltro.Controls.Add(this.labelControl8);
            this.PainelFiltro.Controls.Add(this.CbSubgrupo);
            this.PainelFiltro.Controls.Add(this.labelControl7);
            this.PainelFiltro.Controls.Add(this.CbGrupo);
            this.PainelFiltro.Controls.Add(this.labelControl2);
            this.PainelFiltro.Controls.Add(this.CbFilial);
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
            this.PainelFiltro.Margin = new System.Windows.Forms.Padding(4);
            this.PainelFiltro.Name = "PainelFiltro";
            this.PainelFiltro.Size = new System.Drawing.Size(1661, 138);
            this.PainelFiltro.TabIndex = 0;
            // 
            // labelControl9
            // 
            this.labelControl9.Location = new System.Drawing.Point(21, 82);
            this.labelControl9.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl9.Name = "labelControl9";
            this.labelControl9.Size = new System.Drawing.Size(46, 16);
            this.labelControl9.TabIndex = 18;
            this.labelControl9.Text = "Família:";
            // 
            // CbFamilia
            // 
            this.CbFamilia.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbFamilia.Location = new System.Drawing.Point(81, 79);
            this.CbFamilia.Margin = new System.Windows.Forms.Padding(4);
            this.CbFamilia.Name = "CbFamilia";
            this.CbFamilia.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFamilia.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód.", 25, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "Nome", 100, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbFamilia.Properties.DataSource = this.qryFamiliaBindingSource;
            this.CbFamilia.Properties.DisplayMember = "NOME";
            this.CbFamilia.Properties.ImmediatePopup = true;
            this.CbFamilia.Properties.NullText = "";
            this.CbFamilia.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbFamilia.Properties.PopupSizeable = false;
            this.CbFamilia.Properties.PopupWidth = 500;
            this.CbFamilia.Properties.ValueMember = "CODIGO";
            this.CbFamilia.Size = new System.Drawing.Size(336, 22);
            this.CbFamilia.TabIndex = 2;
            // 
            // qryFamiliaBindingSource
            // 
            this.qryFamiliaBindingSource.DataMember = "QryFamilia";
            this.qryFamiliaBindingSource.DataSource = this.DsFiltro;
            // 
            // DsFiltro
            // 
            this.DsFiltro.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsFiltro.Name = "DsFiltro";
            customSqlQuery1.Name = "QryCliente";
            customSqlQuery1.Sql = resources.GetString("customSqlQuery1.Sql");
            customSqlQuery2.Name = "QryProduto";
            customSqlQuery2.Sql = "SELECT PRODUTO, DESC_PRODUTO||\' (\'||PRODUTO||\')\' DESCRICAO FROM V_ENGE_PRODUTO_CADASTRO\r\nWHERE TIPO_PRODUTO = \'V\' \r\nUNION ALL\r\nSELECT  \'-1\' , \'Todos\' FROM DUAL\r\nORDER BY PRODUTO\r\n";
            customSqlQuery3.Name = "QryNota";
            queryParameter1.Name = "P_EMPRESA";
            queryParameter1.Type = typeof(int);
            queryParameter1.ValueInfo = "0";
            queryParameter2.Name = "P_FILIAL";
            queryParameter2.Type = typeof(int);
            queryParameter2.ValueInfo = "0";
            customSqlQuery3.Parameters.Add(queryParameter1);
            customSqlQuery3.Parameters.Add(queryParameter2);
            customSqlQuery3.Sql = resources.GetString("customSqlQuery3.Sql");
            customSqlQuery4.Name = "QryFilial";
            queryParameter3.Name = "P_EMPRESA";
            queryParameter3.Type = typeof(int);
            queryParameter3.ValueInfo = "0";
            customSqlQuery4.Parameters.Add(queryParameter3);
            customSqlQuery4.Sql = "SELECT FILIAL, RAZAO_SOCIAL\r\nFROM SIST_EMPRESA\r\nWHERE EMPRESA = :P_EMPRESA\r\nUNION ALL\r\nSELECT  -1, \'Todos\' FROM DUAL\r\nORDER BY FILIAL";
            customSqlQuery5.Name = "QryGrupo";
            customSqlQuery5.Sql = "SELECT \'-1\' CODIGO, \'Todos\' DESCRICAO FROM DUAL\r\nUNION ALL\r\nSELECT CODIGO, INITCAP(NOME) DESCRICAO FROM ADMM_GRUPO\r\nORDER BY DESCRICAO";
            customSqlQuery6.Name = "QrySubGrupo";
            queryParameter4.Name = "P_EMPRESA";
            queryParameter4.Type = typeof(int);
            queryParameter4.ValueInfo = "0";
            queryParameter5.Name = "P_GRUPO";
            queryParameter5.Type = typeof(int);
            queryParameter5.ValueInfo = "0";
            customSqlQuery6.Parameters.Add(queryParameter4);
            customSqlQuery6.Parameters.Add(queryParameter5);
            customSqlQuery6.Sql = resources.GetString("customSqlQuery6.Sql");
            customSqlQuery7.Name = "QryFamilia";
            queryParameter6.Name = "P_EMPRESA";
            queryParameter6.Type = typeof(int);
            queryParameter6.ValueInfo = "0";
            customSqlQuery7.Parameters.Add(queryParameter6);
            customSqlQuery7.Sql = "SELECT -1 CODIGO, \'Todos\' NOME FROM DUAL\r\nUNION ALL\r\nSELECT CODIGO, NOME\r\n  FROM ADMM_FAMILIA_PRODUTO\r\n WHERE EMPRESA = :P_EMPRESA ";
            this.DsFiltro.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1,
            customSqlQuery2,
            customSqlQuery3,
            customSqlQuery4,
            customSqlQuery5,
            customSqlQuery6,
            customSqlQuery7});
            this.DsFiltro.ResultSchemaSerializable = resources.GetString("DsFiltro.ResultSchemaSerializable");
            // 
            // labelControl8
            // 
            this.labelControl8.Location = new System.Drawing.Point(436, 49);
            this.labelControl8.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl8.Name = "labelControl8";
            this.labelControl8.Size = new System.Drawing.Size(60, 16);
            this.labelControl8.TabIndex = 16;
            this.labelControl8.Text = "Subgrupo:";
            // 
            // CbSubgrupo
            // 
            this.CbSubgrupo.EditValue = "-1";
            this.CbSubgrupo.Location = new System.Drawing.Point(511, 46);
            this.CbSubgrupo.Margin = new System.Windows.Forms.Padding(4);
            this.CbSubgrupo.Name = "CbSubgrupo";
            this.CbSubgrupo.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbSubgrupo.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód.", 64, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Descrição", 69, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbSubgrupo.Properties.DataSource = this.qrySubGrupoBindingSource;
            this.CbSubgrupo.Properties.DisplayMember = "DESCRICAO";
            this.CbSubgrupo.Properties.ImmediatePopup = true;
            this.CbSubgrupo.Properties.NullText = "";
            this.CbSubgrupo.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbSubgrupo.Properties.PopupSizeable = false;
            this.CbSubgrupo.Properties.PopupWidth = 500;
            this.CbSubgrupo.Properties.ValueMember = "CODIGO";
            this.CbSubgrupo.Size = new System.Drawing.Size(336, 22);
            this.CbSubgrupo.TabIndex = 4;
            // 
            // qrySubGrupoBindingSource
            // 
            this.qrySubGrupoBindingSource.DataMember = "QrySubGrupo";
            this.qrySubGrupoBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl7
            // 
            this.labelControl7.Location = new System.Drawing.Point(436, 18);
            this.labelControl7.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl7.Name = "labelControl7";
            this.labelControl7.Size = new System.Drawing.Size(39, 16);
            this.labelControl7.TabIndex = 14;
            this.labelControl7.Text = "Grupo:";
            // 
            // CbGrupo
            // 
            this.CbGrupo.EditValue = "-1";
            this.CbGrupo.Location = new System.Drawing.Point(511, 15);
            this.CbGrupo.Margin = new System.Windows.Forms.Padding(4);
            this.CbGrupo.Name = "CbGrupo";
            this.CbGrupo.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbGrupo.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Cód.", 25, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Descrição", 100, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbGrupo.Properties.DataSource = this.qryGrupoBindingSource;
            this.CbGrupo.Properties.DisplayMember = "DESCRICAO";
            this.CbGrupo.Properties.ImmediatePopup = true;
            this.CbGrupo.Properties.NullText = "";
            this.CbGrupo.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbGrupo.Properties.PopupSizeable = false;
            this.CbGrupo.Properties.PopupWidth = 500;
            this.CbGrupo.Properties.ValueMember = "CODIGO";
            this.CbGrupo.Size = new System.Drawing.Size(336, 22);
            this.CbGrupo.TabIndex = 3;
            // 
            // qryGrupoBindingSource
            // 
            this.qryGrupoBindingSource.DataMember = "QryGrupo";
            this.qryGrupoBindingSource.DataSource = this.DsFiltro;
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(21, 18);
            this.labelControl2.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(31, 16);
            this.labelControl2.TabIndex = 12;
            this.labelControl2.Text = "Filial:";
            this.labelControl2.Click += new System.EventHandler(this.labelControl2_Click);
            // 
            // CbFilial
            // 
            this.CbFilial.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbFilial.Location = new System.Drawing.Point(81, 15);
            this.CbFilial.Margin = new System.Windows.Forms.Padding(4);
            this.CbFilial.Name = "CbFilial";
            this.CbFilial.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFilial.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("FILIAL", "Filial", 25, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("RAZAO_SOCIAL", "Razão Social", 100, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbFilial.Properties.DataSource = this.qryFilialBindingSource;
            this.CbFilial.Properties.DisplayMember = "RAZAO_SOCIAL";
            this.CbFilial.Properties.ImmediatePopup = true;
            this.CbFilial.Properties.NullText = "";
            this.CbFilial.Properties.NullValuePromptShowForEmptyValue = true;
            this.CbFilial.Properties.PopupWidth = 500;
            this.CbFilial.Properties.ValueMember = "FILIAL";
            this.CbFilial.Size = new System.Drawing.Size(336, 22);
            this.CbFilial.TabIndex = 0;
            // 
            // qryFilialBindingSource
            // 
            this.qryFilialBindingSource.DataMember = "QryFilial";
            this.qryFilialBindingSource.DataSource = this.DsFiltro;
            // 
            // BtExcel
            // 
            this.BtExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExcel.Image = ((System.Drawing.Image)(resources.GetObject("BtExcel.Image")));
            this.BtExcel.Location = new System.Drawing.Point(1531, 90);
            this.BtExcel.Margin = new System.Windows.Forms.Padding(4);
            this.BtExcel.Name = "BtExcel";
            this.BtExcel.Size = new System.Drawing.Size(120, 28);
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
            this.GroupData.Location = new System.Drawing.Point(1320, 6);
            this.GroupData.Margin = new System.Windows.Forms.Padding(4);
            this.GroupData.Name = "GroupData";
            this.GroupData.Size = new System.Drawing.Size(331, 81);
            this.GroupData.TabIndex = 4;
            this.GroupData.Text = "Período de Emissão";
            // 
            // labelControl6
            // 
            this.labelControl6.Location = new System.Drawing.Point(168, 28);
            this.labelControl6.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl6.Name = "labelControl6";
            this.labelControl6.Size = new System.Drawing.Size(57, 16);
            this.labelControl6.TabIndex = 10;
            this.labelControl6.Text = "Data Final";
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(9, 28);
            this.labelControl1.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(63, 16);
            this.labelControl1.TabIndex = 9;
            this.labelControl1.Text = "Data Inicial";
            // 
            // EdDataFim
            // 
            this.EdDataFim.EditValue = null;
            this.EdDataFim.Location = new System.Drawing.Point(168, 52);
            this.EdDataFim.Margin = new System.Windows.Forms.Padding(4);
            this.EdDataFim.Name = "EdDataFim";
            this.EdDataFim.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFim.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFim.Size = new System.Drawing.Size(153, 22);
            this.EdDataFim.TabIndex = 6;
            // 
            // EdDataIni
            // 
            this.EdDataIni.EditValue = null;
            this.EdDataIni.Location = new System.Drawing.Point(9, 52);
            this.EdDataIni.Margin = new System.Windows.Forms.Padding(4);
            this.EdDataIni.Name = "EdDataIni";
            this.EdDataIni.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataIni.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataIni.Size = new System.Drawing.Size(153, 22);
            this.EdDataIni.TabIndex = 5;
            // 
            // BtAgrupar
            // 
            this.BtAgrupar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtAgrupar.Image = ((System.Drawing.Image)(resources.GetObject("BtAgrupar.Image")));
            this.BtAgrupar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter;
            this.BtAgrupar.Location = new System.Drawing.Point(1488, 90);
            this.BtAgrupar.Margin = new System.Windows.Forms.Padding(4);
            this.BtAgrupar.Name = "BtAgrupar";
            this.BtAgrupar.Size = new System.Drawing.Size(37, 28);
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
            this.BtDesagrupar.Location = new System.Drawing.Point(1445, 90);
            this.BtDesagrupar.Margin = new System.Windows.Forms.Padding(4);
            this.BtDesagrupar.Name = "BtDesagrupar";
            this.BtDesagrupar.Size = new System.Drawing.Size(37, 28);
            this.BtDesagrupar.TabIndex = 8;
            this.BtDesagrupar.ToolTip = "Desagrupar";
            this.BtDesagrupar.ToolTipTitle = "Desagrupar";
            this.BtDesagrupar.Click += new System.EventHandler(this.BtDesagrupar_Click);
            // 
            // BtConsulta
            // 
            this.BtConsulta.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsulta.Image = ((System.Drawing.Image)(resources.GetObject("BtConsulta.Image")));
            this.BtConsulta.Location = new System.Drawing.Point(1320, 90);
            this.BtConsulta.Margin = new System.Windows.Forms.Padding(4);
            this.BtConsulta.Name = "BtConsulta";
            this.BtConsulta.Size = new System.Drawing.Size(120, 28);
            this.BtConsulta.TabIndex = 7;
            this.BtConsulta.Text = "Consultar";
            this.BtConsulta.Click += new System.EventHandler(this.BtConsulta_Click);
            // 
            // labelControl5
            // 
            this.labelControl5.Location = new System.Drawing.Point(876, 18);
            this.labelControl5.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl5.Name = "labelControl5";
            this.labelControl5.Size = new System.Drawing.Size(37, 16);
            this.labelControl5.TabIndex = 7;
            this.labelControl5.Text = "n° NF:";
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(436, 81);
            this.labelControl4.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(49, 16);
            this.labelControl4.TabIndex = 6;
            this.labelControl4.Text = "Produto:";
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(21, 50);
            this.labelControl3.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(44, 16);
            this.labelControl3.TabIndex = 5;
            this.labelControl3.Text = "Cliente:";
            // 
            // CbNota
            // 
            this.CbNota.EditValue = new decimal(new int[] {
            1,
            0,
            0,
            -2147483648});
            this.CbNota.Location = new System.Drawing.Point(925, 15);
            this.CbNota.Margin = new System.Windows.Forms.Padding(4);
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
            this.CbNota.Size = new System.Drawing.Size(76, 22);
            this.CbNota.TabIndex = 6;
            // 
            // qryNotaBindingSource
            // 
            this.qryNotaBindingSource.DataMember = "QryNota";
            this.qryNotaBindingSource.DataSource = this.DsFiltro;
            // 
            // CbProduto
            // 
            this.CbProduto.EditValue = "-1";
            this.CbProduto.Location = new System.Drawing.Point(511, 78);
            this.CbProduto.Margin = new System.Windows.Forms.Padding(4);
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
            this.CbProduto.Size = new System.Drawing.Size(336, 22);
            this.CbProduto.TabIndex = 5;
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
            this.CbCliente.Location = new System.Drawing.Point(81, 47);
            this.CbCliente.Margin = new System.Windows.Forms.Padding(4);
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
            this.CbCliente.Size = new System.Drawing.Size(336, 22);
            this.CbCliente.TabIndex = 1;
            // 
            // qryClienteBindingSource
            // 
            this.qryClienteBindingSource.DataMember = "QryCliente";
            this.qryClienteBindingSource.DataSource = this.DsFiltro;
            // 
            // PainelGrid
            // 
            this.PainelGrid.Controls.Add(this.pivotGridControl1);
            this.PainelGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelGrid.Location = new System.Drawing.Point(0, 138);
            this.PainelGrid.Margin = new System.Windows.Forms.Padding(4);
            this.PainelGrid.Name = "PainelGrid";
            this.PainelGrid.Size = new System.Drawing.Size(1661, 672);
            this.PainelGrid.TabIndex = 1;
            // 
            // pivotGridControl1
            // 
            this.pivotGridControl1.DataMember = "QryMargemContrib";
            this.pivotGridControl1.DataSource = this.DsGrid;
            this.pivotGridControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pivotGridControl1.Fields.AddRange(new DevExpress.XtraPivotGrid.PivotGridField[] {
            this.fieldDESCPRODUTO1,
            this.fieldCOMPETENCIA1,
            this.fieldVLUNITARIO1,
            this.fieldQTDE1,
            this.fieldVLTOTAL1,
            this.fieldORDEM});
            this.pivotGridControl1.Location = new System.Drawing.Point(2, 2);
            this.pivotGridControl1.Margin = new System.Windows.Forms.Padding(4);
            this.pivotGridControl1.Name = "pivotGridControl1";
            this.pivotGridControl1.Size = new System.Drawing.Size(1657, 668);
            this.pivotGridControl1.TabIndex = 0;
            this.pivotGridControl1.CustomFieldSort += new DevExpress.XtraPivotGrid.PivotGridCustomFieldSortEventHandler(this.pivotGridControl1_CustomFieldSort);
            // 
            // DsGrid
            // 
            this.DsGrid.ConnectionName = "db-server.example:1522/orcl_Connection";
            this.DsGrid.Name = "DsGrid";
            customSqlQuery8.Name = "QryMargemContrib";
            queryParameter7.Name = "P_EMPRESA";
            queryParameter7.Type = typeof(int);
            queryParameter7.ValueInfo = "999";
            queryParameter8.Name = "P_FILIAL";
            queryParameter8.Type = typeof(int);
            queryParameter8.ValueInfo = "0";
            queryParameter9.Name = "P_DATAINI";
            queryParameter9.Type = typeof(System.DateTime);
            queryParameter9.ValueInfo = "2016-07-01";
            queryParameter10.Name = "P_DATAFIM";
            queryParameter10.Type = typeof(System.DateTime);
            queryParameter10.ValueInfo = "2016-12-31";
            queryParameter11.Name = "P_PRODUTO";
            queryParameter11.Type = typeof(string);
            queryParameter11.ValueInfo = "-1";
            queryParameter12.Name = "P_CLIENTE";
            queryParameter12.Type = typeof(decimal);
            queryParameter12.ValueInfo = "-1";
            queryParameter13.Name = "P_NOTA";
            queryParameter13.Type = typeof(decimal);
            queryParameter13.ValueInfo = "-1";
            queryParameter14.Name = "P_GRUPO";
            queryParameter14.Type = typeof(string);
            queryParameter14.ValueInfo = "-1";
            queryParameter15.Name = "P_SUB_GRUPO";
            queryParameter15.Type = typeof(string);
            queryParameter15.ValueInfo = "-1";
            queryParameter16.Name = "P_FAMILIA_PRODUTO";
            queryParameter16.Type = typeof(int);
            queryParameter16.ValueInfo = "-1";
            customSqlQuery8.Parameters.Add(queryParameter7);
            customSqlQuery8.Parameters.Add(queryParameter8);
            customSqlQuery8.Parameters.Add(queryParameter9);
            customSqlQuery8.Parameters.Add(queryParameter10);
            customSqlQuery8.Parameters.Add(queryParameter11);
            customSqlQuery8.Parameters.Add(queryParameter12);
            customSqlQuery8.Parameters.Add(queryParameter13);
            customSqlQuery8.Parameters.Add(queryParameter14);
            customSqlQuery8.Parameters.Add(queryParameter15);
            customSqlQuery8.Parameters.Add(queryParameter16);
            customSqlQuery8.Sql = resources.GetString("customSqlQuery8.Sql");
            this.DsGrid.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery8});
            this.DsGrid.ResultSchemaSerializable = resources.GetString("DsGrid.ResultSchemaSerializable");
            // 
            // fieldDESCPRODUTO1
            // 
            this.fieldDESCPRODUTO1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea;
            this.fieldDESCPRODUTO1.AreaIndex = 0;
            this.fieldDESCPRODUTO1.Caption = "Produto";
            this.fieldDESCPRODUTO1.FieldName = "DESC_PRODUTO";
            this.fieldDESCPRODUTO1.Name = "fieldDESCPRODUTO1";
            this.fieldDESCPRODUTO1.Width = 337;
            // 
            // fieldCOMPETENCIA1
            // 
            this.fieldCOMPETENCIA1.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea;
            this.fieldCOMPETENCIA1.AreaIndex = 0;
            this.fieldCOMPETENCIA1.Caption = "Competência";
            this.fieldCOMPETENCIA1.CellFormat.FormatString = "d";
            this.fieldCOMPETENCIA1.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.fieldCOMPETENCIA1.FieldName = "COMPETENCIA";
            this.fieldCOMPETENCIA1.Name = "fieldCOMPETENCIA1";
            this.fieldCOMPETENCIA1.SortMode = DevExpress.XtraPivotGrid.PivotSortMode.Custom;
            // 
            // fieldVLUNITARIO1
            // 
            this.fieldVLUNITARIO1.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea;
            this.fieldVLUNITARIO1.AreaIndex = 0;
            this.fieldVLUNITARIO1.Caption = "Vl. Unitário";
            this.fieldVLUNITARIO1.CellFormat.FormatString = "c2";
            this.fieldVLUNITARIO1.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.fieldVLUNITARIO1.FieldName = "VL_UNITARIO";
            this.fieldVLUNITARIO1.Name = "fieldVLUNITARIO1";
            // 
            // fieldQTDE1
            // 
            this.fieldQTDE1.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea;
            this.fieldQTDE1.AreaIndex = 1;
            this.fieldQTDE1.Caption = "Qtde.";
            this.fieldQTDE1.CellFormat.FormatString = "n2";
            this.fieldQTDE1.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.fieldQTDE1.FieldName = "QTDE";
            this.fieldQTDE1.Name = "fieldQTDE1";
            // 
            // fieldVLTOTAL1
            // 
            this.fieldVLTOTAL1.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea;
            this.fieldVLTOTAL1.AreaIndex = 2;
            this.fieldVLTOTAL1.Caption = "Vl. Total";
            this.fieldVLTOTAL1.CellFormat.FormatString = "c2";
            this.fieldVLTOTAL1.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.fieldVLTOTAL1.FieldName = "VL_TOTAL";
            this.fieldVLTOTAL1.Name = "fieldVLTOTAL1";
            // 
            // fieldORDEM
            // 
            this.fieldORDEM.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea;
            this.fieldORDEM.AreaIndex = 1;
            this.fieldORDEM.FieldName = "ORDEM";
            this.fieldORDEM.Name = "fieldORDEM";
            this.fieldORDEM.Visible = false;
            // 
            // Fm2357
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSize = true;
            this.ClientSize = new System.Drawing.Size(1661, 810);
            this.Controls.Add(this.PainelGrid);
            this.Controls.Add(this.PainelFiltro);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.Name = "Fm2357";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "2357 - [Relatório Resumo Mensal de Vendas]";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Fm2333_Load);
            ((System.ComponentModel.ISupportInitialize)(this.PainelFiltro)).EndInit();
            this.PainelFiltro.ResumeLayout(false);
            this.PainelFiltro.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CbFamilia.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFamiliaBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbSubgrupo.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qrySubGrupoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbGrupo.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryGrupoBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CbFilial.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.qryFilialBindingSource)).EndInit();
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
            ((System.ComponentModel.ISupportInitialize)(this.pivotGridControl1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private DevExpress.XtraEditors.PanelControl PainelFiltro;
        private DevExpress.XtraEditors.PanelControl PainelGrid;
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
        private DevExpress.XtraPivotGrid.PivotGridControl pivotGridControl1;
        private DevExpress.XtraPivotGrid.PivotGridField fieldDESCPRODUTO1;
        private DevExpress.XtraPivotGrid.PivotGridField fieldCOMPETENCIA1;
        private DevExpress.XtraPivotGrid.PivotGridField fieldVLUNITARIO1;
        private DevExpress.XtraPivotGrid.PivotGridField fieldQTDE1;
        private DevExpress.XtraPivotGrid.PivotGridField fieldVLTOTAL1;
        private DevExpress.XtraPivotGrid.PivotGridField fieldORDEM;
        private DevExpress.XtraEditors.LabelControl labelControl2;
        private DevExpress.XtraEditors.LookUpEdit CbFilial;
        private DevExpress.XtraEditors.LabelControl labelControl7;
        private DevExpress.XtraEditors.LookUpEdit CbGrupo;
        private DevExpress.XtraEditors.LabelControl labelControl9;
        private DevExpress.XtraEditors.LookUpEdit CbFamilia;
        private DevExpress.XtraEditors.LabelControl labelControl8;
        private DevExpress.XtraEditors.LookUpEdit CbSubgrupo;
        private System.Windows.Forms.BindingSource qryFilialBindingSource;
        private System.Windows.Forms.BindingSource qryFamiliaBindingSource;
        private System.Windows.Forms.BindingSource qryGrupoBindingSource;
        private System.Windows.Forms.BindingSource qrySubGrupoBindingSource;
    }
}
