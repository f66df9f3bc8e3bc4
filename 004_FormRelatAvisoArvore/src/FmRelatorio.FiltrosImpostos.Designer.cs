namespace FormRelatAvisoArvore
{
    partial class FmRelatorio
    {
        #region Código gerado pelo Designer do Windows Form

        /// <summary>
        /// Método necessário para suporte ao Designer - não modifique 
        /// o conteúdo deste método com o editor de código.
        /// </summary>
        private void InitializeComponentPart2()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FmRelatorio));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery14 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter1 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter2 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter3 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery15 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter4 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter5 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter6 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery16 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter7 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter8 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter9 = new DevExpress.DataAccess.Sql.QueryParameter();
            this.CbGrupoEmpresas.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 25, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Descrição", 70, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbGrupoEmpresas.Properties.DataSource = this.qFilGrupoEmpresasBindingSource;
            this.CbGrupoEmpresas.Properties.DisplayMember = "DESCRICAO";
            this.CbGrupoEmpresas.Properties.ValueMember = "CODIGO";
            this.CbGrupoEmpresas.Size = new System.Drawing.Size(336, 22);
            this.CbGrupoEmpresas.TabIndex = 7;
            // 
            // qFilGrupoEmpresasBindingSource
            // 
            this.qFilGrupoEmpresasBindingSource.DataMember = "QFilGrupoEmpresas";
            this.qFilGrupoEmpresasBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl9
            // 
            this.labelControl9.Location = new System.Drawing.Point(391, 113);
            this.labelControl9.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl9.Name = "labelControl9";
            this.labelControl9.Size = new System.Drawing.Size(101, 16);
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
            this.CbMarcaProdutos.Location = new System.Drawing.Point(391, 135);
            this.CbMarcaProdutos.Margin = new System.Windows.Forms.Padding(4);
            this.CbMarcaProdutos.Name = "CbMarcaProdutos";
            this.CbMarcaProdutos.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbMarcaProdutos.Properties.DataSource = this.qFilMarcaProdutosBindingSource;
            this.CbMarcaProdutos.Properties.DisplayMember = "NOME";
            this.CbMarcaProdutos.Properties.ValueMember = "CODIGO";
            this.CbMarcaProdutos.Size = new System.Drawing.Size(367, 22);
            this.CbMarcaProdutos.TabIndex = 5;
            // 
            // qFilMarcaProdutosBindingSource
            // 
            this.qFilMarcaProdutosBindingSource.DataMember = "QFilMarcaProdutos";
            this.qFilMarcaProdutosBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl8
            // 
            this.labelControl8.Location = new System.Drawing.Point(391, 58);
            this.labelControl8.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl8.Name = "labelControl8";
            this.labelControl8.Size = new System.Drawing.Size(44, 16);
            this.labelControl8.TabIndex = 18;
            this.labelControl8.Text = "Produto";
            // 
            // CbProdutos
            // 
            this.CbProdutos.EditValue = "-1";
            this.CbProdutos.Location = new System.Drawing.Point(391, 80);
            this.CbProdutos.Margin = new System.Windows.Forms.Padding(4);
            this.CbProdutos.Name = "CbProdutos";
            this.CbProdutos.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbProdutos.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("PRODUTO", "Código", 25, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRICAO", "Descrição", 75, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbProdutos.Properties.DataSource = this.qFilProdutosBindingSource;
            this.CbProdutos.Properties.DisplayMember = "DESCRICAO";
            this.CbProdutos.Properties.ValueMember = "PRODUTO";
            this.CbProdutos.Size = new System.Drawing.Size(367, 22);
            this.CbProdutos.TabIndex = 4;
            // 
            // qFilProdutosBindingSource
            // 
            this.qFilProdutosBindingSource.DataMember = "QFilProdutos";
            this.qFilProdutosBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl7
            // 
            this.labelControl7.Location = new System.Drawing.Point(16, 113);
            this.labelControl7.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl7.Name = "labelControl7";
            this.labelControl7.Size = new System.Drawing.Size(49, 16);
            this.labelControl7.TabIndex = 16;
            this.labelControl7.Text = "Situação";
            // 
            // CbSituacao
            // 
            this.CbSituacao.EditValue = "-1";
            this.CbSituacao.Location = new System.Drawing.Point(16, 135);
            this.CbSituacao.Margin = new System.Windows.Forms.Padding(4);
            this.CbSituacao.Name = "CbSituacao";
            this.CbSituacao.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbSituacao.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 25, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "Nome", 70, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbSituacao.Properties.DataSource = this.qFilSituacoesBindingSource;
            this.CbSituacao.Properties.DisplayMember = "NOME";
            this.CbSituacao.Properties.ValueMember = "CODIGO";
            this.CbSituacao.Size = new System.Drawing.Size(367, 22);
            this.CbSituacao.TabIndex = 2;
            // 
            // qFilSituacoesBindingSource
            // 
            this.qFilSituacoesBindingSource.DataMember = "QFilSituacoes";
            this.qFilSituacoesBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl6
            // 
            this.labelControl6.Location = new System.Drawing.Point(391, 9);
            this.labelControl6.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl6.Name = "labelControl6";
            this.labelControl6.Size = new System.Drawing.Size(113, 16);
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
            this.CbFamilia.Location = new System.Drawing.Point(391, 31);
            this.CbFamilia.Margin = new System.Windows.Forms.Padding(4);
            this.CbFamilia.Name = "CbFamilia";
            this.CbFamilia.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFamilia.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 25, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "Família", 75, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbFamilia.Properties.DataSource = this.qFilFamiliaProdutosBindingSource;
            this.CbFamilia.Properties.DisplayMember = "NOME";
            this.CbFamilia.Properties.ValueMember = "CODIGO";
            this.CbFamilia.Size = new System.Drawing.Size(367, 22);
            this.CbFamilia.TabIndex = 3;
            // 
            // qFilFamiliaProdutosBindingSource
            // 
            this.qFilFamiliaProdutosBindingSource.DataMember = "QFilFamiliaProdutos";
            this.qFilFamiliaProdutosBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl5
            // 
            this.labelControl5.Location = new System.Drawing.Point(16, 58);
            this.labelControl5.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl5.Name = "labelControl5";
            this.labelControl5.Size = new System.Drawing.Size(45, 16);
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
            this.CbCidades.Location = new System.Drawing.Point(16, 80);
            this.CbCidades.Margin = new System.Windows.Forms.Padding(4);
            this.CbCidades.Name = "CbCidades";
            this.CbCidades.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbCidades.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO", "Código", 20, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME", "Cidade", 80, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbCidades.Properties.DataSource = this.qFilCidadesBindingSource;
            this.CbCidades.Properties.DisplayMember = "NOME";
            this.CbCidades.Properties.ValueMember = "CODIGO";
            this.CbCidades.Size = new System.Drawing.Size(367, 22);
            this.CbCidades.TabIndex = 1;
            // 
            // qFilCidadesBindingSource
            // 
            this.qFilCidadesBindingSource.DataMember = "QFilCidades";
            this.qFilCidadesBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl4
            // 
            this.labelControl4.Location = new System.Drawing.Point(765, 9);
            this.labelControl4.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl4.Name = "labelControl4";
            this.labelControl4.Size = new System.Drawing.Size(32, 16);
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
            this.CbFiliais.Location = new System.Drawing.Point(765, 31);
            this.CbFiliais.Margin = new System.Windows.Forms.Padding(4);
            this.CbFiliais.Name = "CbFiliais";
            this.CbFiliais.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.CbFiliais.Properties.Columns.AddRange(new DevExpress.XtraEditors.Controls.LookUpColumnInfo[] {
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODIGO_FILIAL", "Código", 50, DevExpress.Utils.FormatType.Numeric, "", true, DevExpress.Utils.HorzAlignment.Far),
            new DevExpress.XtraEditors.Controls.LookUpColumnInfo("NOME_FILIAL", "Filial", 200, DevExpress.Utils.FormatType.None, "", true, DevExpress.Utils.HorzAlignment.Near)});
            this.CbFiliais.Properties.DataSource = this.qFilFiliaisBindingSource;
            this.CbFiliais.Properties.DisplayMember = "NOME_FILIAL";
            this.CbFiliais.Properties.ValueMember = "CODIGO_FILIAL";
            this.CbFiliais.Size = new System.Drawing.Size(336, 22);
            this.CbFiliais.TabIndex = 6;
            // 
            // qFilFiliaisBindingSource
            // 
            this.qFilFiliaisBindingSource.DataMember = "QFilFiliais";
            this.qFilFiliaisBindingSource.DataSource = this.DsFiltros;
            // 
            // labelControl3
            // 
            this.labelControl3.Location = new System.Drawing.Point(16, 9);
            this.labelControl3.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl3.Name = "labelControl3";
            this.labelControl3.Size = new System.Drawing.Size(65, 16);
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
            this.CbFornecedor.Location = new System.Drawing.Point(16, 31);
            this.CbFornecedor.Margin = new System.Windows.Forms.Padding(4);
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
            this.CbFornecedor.Size = new System.Drawing.Size(367, 22);
            this.CbFornecedor.TabIndex = 0;
            // 
            // qFilClientesBindingSource
            // 
            this.qFilClientesBindingSource.DataMember = "QFilFornecedores";
            this.qFilClientesBindingSource.DataSource = this.DsFiltros;
            // 
            // BtContrair
            // 
            this.BtContrair.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.BtContrair.Image = ((System.Drawing.Image)(resources.GetObject("BtContrair.Image")));
            this.BtContrair.Location = new System.Drawing.Point(1657, 132);
            this.BtContrair.Margin = new System.Windows.Forms.Padding(4);
            this.BtContrair.Name = "BtContrair";
            this.BtContrair.Size = new System.Drawing.Size(32, 28);
            this.BtContrair.TabIndex = 14;
            this.BtContrair.Text = "-";
            this.BtContrair.ToolTip = "Contrair Grupos";
            this.BtContrair.Click += new System.EventHandler(this.BtContrair_Click);
            // 
            // BtExpandir
            // 
            this.BtExpandir.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExpandir.Image = ((System.Drawing.Image)(resources.GetObject("BtExpandir.Image")));
            this.BtExpandir.Location = new System.Drawing.Point(1623, 132);
            this.BtExpandir.Margin = new System.Windows.Forms.Padding(4);
            this.BtExpandir.Name = "BtExpandir";
            this.BtExpandir.Size = new System.Drawing.Size(32, 28);
            this.BtExpandir.TabIndex = 13;
            this.BtExpandir.Text = "+";
            this.BtExpandir.ToolTip = "Expandir Grupos";
            this.BtExpandir.Click += new System.EventHandler(this.BtExpandir_Click_1);
            // 
            // groupControl1
            // 
            this.groupControl1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.groupControl1.AppearanceCaption.Font = new System.Drawing.Font("Tahoma", 8F);
            this.groupControl1.AppearanceCaption.Options.UseFont = true;
            this.groupControl1.Controls.Add(this.labelControl2);
            this.groupControl1.Controls.Add(this.EdDataFinal);
            this.groupControl1.Controls.Add(this.EdDataInicial);
            this.groupControl1.Controls.Add(this.labelControl1);
            this.groupControl1.Location = new System.Drawing.Point(1509, 58);
            this.groupControl1.Margin = new System.Windows.Forms.Padding(4);
            this.groupControl1.Name = "groupControl1";
            this.groupControl1.Size = new System.Drawing.Size(295, 71);
            this.groupControl1.TabIndex = 9;
            this.groupControl1.Text = "Período de Emissão";
            // 
            // labelControl2
            // 
            this.labelControl2.Location = new System.Drawing.Point(153, 26);
            this.labelControl2.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl2.Name = "labelControl2";
            this.labelControl2.Size = new System.Drawing.Size(57, 16);
            this.labelControl2.TabIndex = 6;
            this.labelControl2.Text = "Data Final";
            // 
            // EdDataFinal
            // 
            this.EdDataFinal.EditValue = null;
            this.EdDataFinal.Location = new System.Drawing.Point(153, 42);
            this.EdDataFinal.Margin = new System.Windows.Forms.Padding(4);
            this.EdDataFinal.Name = "EdDataFinal";
            this.EdDataFinal.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFinal.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataFinal.Properties.WeekDayAbbreviationLength = 1;
            this.EdDataFinal.Size = new System.Drawing.Size(133, 22);
            this.EdDataFinal.TabIndex = 11;
            // 
            // EdDataInicial
            // 
            this.EdDataInicial.EditValue = null;
            this.EdDataInicial.Location = new System.Drawing.Point(12, 42);
            this.EdDataInicial.Margin = new System.Windows.Forms.Padding(4);
            this.EdDataInicial.Name = "EdDataInicial";
            this.EdDataInicial.Properties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataInicial.Properties.CalendarTimeProperties.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.EdDataInicial.Properties.WeekDayAbbreviationLength = 1;
            this.EdDataInicial.Size = new System.Drawing.Size(133, 22);
            this.EdDataInicial.TabIndex = 10;
            // 
            // labelControl1
            // 
            this.labelControl1.Location = new System.Drawing.Point(12, 26);
            this.labelControl1.Margin = new System.Windows.Forms.Padding(4);
            this.labelControl1.Name = "labelControl1";
            this.labelControl1.Size = new System.Drawing.Size(63, 16);
            this.labelControl1.TabIndex = 3;
            this.labelControl1.Text = "Data Inicial";
            // 
            // BtConsultar
            // 
            this.BtConsultar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConsultar.Image = ((System.Drawing.Image)(resources.GetObject("BtConsultar.Image")));
            this.BtConsultar.Location = new System.Drawing.Point(1509, 132);
            this.BtConsultar.Margin = new System.Windows.Forms.Padding(4);
            this.BtConsultar.Name = "BtConsultar";
            this.BtConsultar.Size = new System.Drawing.Size(107, 28);
            this.BtConsultar.TabIndex = 12;
            this.BtConsultar.Text = "Consultar";
            this.BtConsultar.Click += new System.EventHandler(this.BtConsultar_Click);
            // 
            // BtExcel
            // 
            this.BtExcel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExcel.Image = ((System.Drawing.Image)(resources.GetObject("BtExcel.Image")));
            this.BtExcel.Location = new System.Drawing.Point(1697, 132);
            this.BtExcel.Margin = new System.Windows.Forms.Padding(4);
            this.BtExcel.Name = "BtExcel";
            this.BtExcel.Size = new System.Drawing.Size(107, 28);
            this.BtExcel.TabIndex = 15;
            this.BtExcel.Text = "Excel";
            this.BtExcel.Click += new System.EventHandler(this.BtExcel_Click);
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
            // DsCurvaFornecedor
            // 
            this.DsCurvaFornecedor.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsCurvaFornecedor.Name = "DsCurvaFornecedor";
            customSqlQuery14.Name = "QryCurvaFornecedor";
            queryParameter1.Name = "empresa";
            queryParameter1.Type = typeof(string);
            queryParameter1.ValueInfo = "0";
            queryParameter2.Name = "data_inicial";
            queryParameter2.Type = typeof(System.DateTime);
            queryParameter2.ValueInfo = "1753-01-01";
            queryParameter3.Name = "data_final";
            queryParameter3.Type = typeof(System.DateTime);
            queryParameter3.ValueInfo = "1753-01-01";
            customSqlQuery14.Parameters.Add(queryParameter1);
            customSqlQuery14.Parameters.Add(queryParameter2);
            customSqlQuery14.Parameters.Add(queryParameter3);
            customSqlQuery14.Sql = resources.GetString("customSqlQuery14.Sql");
            this.DsCurvaFornecedor.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery14});
            this.DsCurvaFornecedor.ResultSchemaSerializable = resources.GetString("DsCurvaFornecedor.ResultSchemaSerializable");
            // 
            // TbCFOP
            // 
            this.TbCFOP.Controls.Add(this.GdCFOP);
            this.TbCFOP.Margin = new System.Windows.Forms.Padding(4);
            this.TbCFOP.Name = "TbCFOP";
            this.TbCFOP.Size = new System.Drawing.Size(1813, 518);
            this.TbCFOP.Text = "Por CFOP";
            // 
            // GdCFOP
            // 
            this.GdCFOP.DataMember = "QryCFOP";
            this.GdCFOP.DataSource = this.DsCFOP;
            this.GdCFOP.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdCFOP.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdCFOP.Location = new System.Drawing.Point(0, 0);
            this.GdCFOP.MainView = this.GvCFOP;
            this.GdCFOP.Margin = new System.Windows.Forms.Padding(4);
            this.GdCFOP.Name = "GdCFOP";
            this.GdCFOP.Size = new System.Drawing.Size(1813, 518);
            this.GdCFOP.TabIndex = 7;
            this.GdCFOP.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvCFOP,
            this.gridView13});
            // 
            // DsCFOP
            // 
            this.DsCFOP.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsCFOP.Name = "DsCFOP";
            customSqlQuery15.Name = "QryCFOP";
            queryParameter4.Name = "empresa";
            queryParameter4.Type = typeof(int);
            queryParameter4.ValueInfo = "0";
            queryParameter5.Name = "data_inicial";
            queryParameter5.Type = typeof(System.DateTime);
            queryParameter5.ValueInfo = "1753-01-01";
            queryParameter6.Name = "data_final";
            queryParameter6.Type = typeof(System.DateTime);
            queryParameter6.ValueInfo = "1753-01-01";
            customSqlQuery15.Parameters.Add(queryParameter4);
            customSqlQuery15.Parameters.Add(queryParameter5);
            customSqlQuery15.Parameters.Add(queryParameter6);
            customSqlQuery15.Sql = resources.GetString("customSqlQuery15.Sql");
            this.DsCFOP.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery15});
            this.DsCFOP.ResultSchemaSerializable = resources.GetString("DsCFOP.ResultSchemaSerializable");
            // 
            // GvCFOP
            // 
            this.GvCFOP.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvCFOP.Appearance.FooterPanel.Options.UseFont = true;
            this.GvCFOP.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvCFOP.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvCFOP.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colTIPO,
            this.colCFOP,
            this.colSIGLA,
            this.colANO_MES,
            this.colDATA_DOCTO,
            this.colDATAESTOQUE,
            this.colNF1,
            this.colNOME_FORNECEDOR5,
            this.colSITUACAO3,
            this.gridColumn1,
            this.colQTDE8,
            this.colPRECO_UNITARIO3,
            this.colUNIDADE1,
            this.colVALOR_COMPRA8,
            this.colVALOR_ICMS2,
            this.colVALOR_IPI2,
            this.colVALOR_ICMS_SUB2,
            this.colVALOR_ISS});
            this.GvCFOP.CustomizationFormBounds = new System.Drawing.Rectangle(909, 521, 210, 172);
            this.GvCFOP.GridControl = this.GdCFOP;
            this.GvCFOP.GroupCount = 4;
            this.GvCFOP.Name = "GvCFOP";
            this.GvCFOP.OptionsBehavior.Editable = false;
            this.GvCFOP.OptionsView.EnableAppearanceEvenRow = true;
            this.GvCFOP.OptionsView.ShowFooter = true;
            this.GvCFOP.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colTIPO, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colCFOP, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colSIGLA, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colANO_MES, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colVALOR_COMPRA8, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colTIPO
            // 
            this.colTIPO.FieldName = "TIPO";
            this.colTIPO.Name = "colTIPO";
            this.colTIPO.Visible = true;
            this.colTIPO.VisibleIndex = 0;
            // 
            // colCFOP
            // 
            this.colCFOP.FieldName = "CFOP";
            this.colCFOP.Name = "colCFOP";
            this.colCFOP.Visible = true;
            this.colCFOP.VisibleIndex = 0;
            // 
            // colSIGLA
            // 
            this.colSIGLA.FieldName = "SIGLA";
            this.colSIGLA.Name = "colSIGLA";
            this.colSIGLA.Visible = true;
            this.colSIGLA.VisibleIndex = 0;
            // 
            // colANO_MES
            // 
            this.colANO_MES.FieldName = "ANO_MES";
            this.colANO_MES.Name = "colANO_MES";
            this.colANO_MES.Visible = true;
            this.colANO_MES.VisibleIndex = 0;
            this.colANO_MES.Width = 83;
            // 
            // colDATA_DOCTO
            // 
            this.colDATA_DOCTO.Caption = "Dt. Docto";
            this.colDATA_DOCTO.DisplayFormat.FormatString = "d";
            this.colDATA_DOCTO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colDATA_DOCTO.FieldName = "DATA_DOCTO";
            this.colDATA_DOCTO.Name = "colDATA_DOCTO";
            this.colDATA_DOCTO.Visible = true;
            this.colDATA_DOCTO.VisibleIndex = 0;
            this.colDATA_DOCTO.Width = 104;
            // 
            // colDATAESTOQUE
            // 
            this.colDATAESTOQUE.Caption = "Dt. Estoque";
            this.colDATAESTOQUE.DisplayFormat.FormatString = "d";
            this.colDATAESTOQUE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colDATAESTOQUE.FieldName = "DATAESTOQUE";
            this.colDATAESTOQUE.Name = "colDATAESTOQUE";
            this.colDATAESTOQUE.Visible = true;
            this.colDATAESTOQUE.VisibleIndex = 1;
            this.colDATAESTOQUE.Width = 69;
            // 
            // colNF1
            // 
            this.colNF1.Caption = "NF";
            this.colNF1.FieldName = "NF";
            this.colNF1.Name = "colNF1";
            this.colNF1.Visible = true;
            this.colNF1.VisibleIndex = 2;
            this.colNF1.Width = 66;
            // 
            // colNOME_FORNECEDOR5
            // 
            this.colNOME_FORNECEDOR5.Caption = "Fornecedor";
            this.colNOME_FORNECEDOR5.FieldName = "NOME_FORNECEDOR";
            this.colNOME_FORNECEDOR5.Name = "colNOME_FORNECEDOR5";
            this.colNOME_FORNECEDOR5.Visible = true;
            this.colNOME_FORNECEDOR5.VisibleIndex = 3;
            this.colNOME_FORNECEDOR5.Width = 214;
            // 
            // colSITUACAO3
            // 
            this.colSITUACAO3.Caption = "Situação";
            this.colSITUACAO3.FieldName = "SITUACAO";
            this.colSITUACAO3.Name = "colSITUACAO3";
            this.colSITUACAO3.Visible = true;
            this.colSITUACAO3.VisibleIndex = 4;
            this.colSITUACAO3.Width = 88;
            // 
            // gridColumn1
            // 
            this.gridColumn1.Caption = "Produto";
            this.gridColumn1.FieldName = "ITENS.PRODUTO||\'-\'||F_SIST_RETORNA_NOME_PRODUTO(ITENS.EMPRESA,ITENS.PRODUTO)";
            this.gridColumn1.Name = "gridColumn1";
            this.gridColumn1.Visible = true;
            this.gridColumn1.VisibleIndex = 5;
            this.gridColumn1.Width = 262;
            // 
            // colQTDE8
            // 
            this.colQTDE8.Caption = "Qtde.";
            this.colQTDE8.DisplayFormat.FormatString = "{0:n2}";
            this.colQTDE8.FieldName = "QTDE";
            this.colQTDE8.Name = "colQTDE8";
            this.colQTDE8.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:n2}")});
            this.colQTDE8.Visible = true;
            this.colQTDE8.VisibleIndex = 7;
            this.colQTDE8.Width = 69;
            // 
            // colPRECO_UNITARIO3
            // 
            this.colPRECO_UNITARIO3.Caption = "Valor Unitário";
            this.colPRECO_UNITARIO3.DisplayFormat.FormatString = "c2";
            this.colPRECO_UNITARIO3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPRECO_UNITARIO3.FieldName = "PRECO_UNITARIO";
            this.colPRECO_UNITARIO3.Name = "colPRECO_UNITARIO3";
            this.colPRECO_UNITARIO3.Visible = true;
            this.colPRECO_UNITARIO3.VisibleIndex = 8;
            this.colPRECO_UNITARIO3.Width = 67;
            // 
            // colUNIDADE1
            // 
            this.colUNIDADE1.Caption = "Un";
            this.colUNIDADE1.FieldName = "UNIDADE";
            this.colUNIDADE1.Name = "colUNIDADE1";
            this.colUNIDADE1.Visible = true;
            this.colUNIDADE1.VisibleIndex = 6;
            this.colUNIDADE1.Width = 24;
            // 
            // colVALOR_COMPRA8
            // 
            this.colVALOR_COMPRA8.Caption = "Valor Compra";
            this.colVALOR_COMPRA8.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_COMPRA8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA8.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA8.Name = "colVALOR_COMPRA8";
            this.colVALOR_COMPRA8.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:c2}")});
            this.colVALOR_COMPRA8.Visible = true;
            this.colVALOR_COMPRA8.VisibleIndex = 9;
            this.colVALOR_COMPRA8.Width = 91;
            // 
            // colVALOR_ICMS2
            // 
            this.colVALOR_ICMS2.Caption = "Valor ICMS";
            this.colVALOR_ICMS2.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_ICMS2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_ICMS2.FieldName = "VALOR_ICMS";
            this.colVALOR_ICMS2.Name = "colVALOR_ICMS2";
            this.colVALOR_ICMS2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_ICMS", "{0:c2}")});
            this.colVALOR_ICMS2.Visible = true;
            this.colVALOR_ICMS2.VisibleIndex = 10;
            this.colVALOR_ICMS2.Width = 61;
            // 
            // colVALOR_IPI2
            // 
            this.colVALOR_IPI2.Caption = "Valor IPI";
            this.colVALOR_IPI2.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_IPI2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_IPI2.FieldName = "VALOR_IPI";
            this.colVALOR_IPI2.Name = "colVALOR_IPI2";
            this.colVALOR_IPI2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_IPI", "{0:c2}")});
            this.colVALOR_IPI2.Visible = true;
            this.colVALOR_IPI2.VisibleIndex = 11;
            this.colVALOR_IPI2.Width = 61;
            // 
            // colVALOR_ICMS_SUB2
            // 
            this.colVALOR_ICMS_SUB2.Caption = "Valor ICMS ST";
            this.colVALOR_ICMS_SUB2.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_ICMS_SUB2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_ICMS_SUB2.FieldName = "VALOR_ICMS_SUB";
            this.colVALOR_ICMS_SUB2.Name = "colVALOR_ICMS_SUB2";
            this.colVALOR_ICMS_SUB2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_ICMS_SUB", "{0:c2}")});
            this.colVALOR_ICMS_SUB2.Visible = true;
            this.colVALOR_ICMS_SUB2.VisibleIndex = 12;
            this.colVALOR_ICMS_SUB2.Width = 61;
            // 
            // colVALOR_ISS
            // 
            this.colVALOR_ISS.Caption = "Valor ISS";
            this.colVALOR_ISS.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_ISS.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_ISS.FieldName = "VALOR_ISS";
            this.colVALOR_ISS.Name = "colVALOR_ISS";
            this.colVALOR_ISS.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_ISS", "{0:c2}")});
            this.colVALOR_ISS.Visible = true;
            this.colVALOR_ISS.VisibleIndex = 13;
            this.colVALOR_ISS.Width = 104;
            // 
            // gridView13
            // 
            this.gridView13.GridControl = this.GdCFOP;
            this.gridView13.Name = "gridView13";
            // 
            // TbSTIPI
            // 
            this.TbSTIPI.Controls.Add(this.GdNF);
            this.TbSTIPI.Margin = new System.Windows.Forms.Padding(4);
            this.TbSTIPI.Name = "TbSTIPI";
            this.TbSTIPI.Size = new System.Drawing.Size(1813, 518);
            this.TbSTIPI.Text = "NF com Produtos+ST+IPI";
            // 
            // GdNF
            // 
            this.GdNF.DataMember = "QryNF";
            this.GdNF.DataSource = this.DsNF;
            this.GdNF.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdNF.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdNF.Location = new System.Drawing.Point(0, 0);
            this.GdNF.MainView = this.GvNF;
            this.GdNF.Margin = new System.Windows.Forms.Padding(4);
            this.GdNF.Name = "GdNF";
            this.GdNF.Size = new System.Drawing.Size(1813, 518);
            this.GdNF.TabIndex = 7;
            this.GdNF.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvNF,
            this.gridView12});
            // 
            // DsNF
            // 
            this.DsNF.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsNF.Name = "DsNF";
            customSqlQuery16.Name = "QryNF";
            queryParameter7.Name = "empresa";
            queryParameter7.Type = typeof(int);
            queryParameter7.ValueInfo = "0";
            queryParameter8.Name = "data_inicial";
            queryParameter8.Type = typeof(System.DateTime);
            queryParameter8.ValueInfo = "1753-01-01";
            queryParameter9.Name = "data_final";
            queryParameter9.Type = typeof(System.DateTime);
            queryParameter9.ValueInfo = "1753-01-01";
            customSqlQuery16.Parameters.Add(queryParameter7);
            customSqlQuery16.Parameters.Add(queryParameter8);
            customSqlQuery16.Parameters.Add(queryParameter9);
            customSqlQuery16.Sql = resources.GetString("customSqlQuery16.Sql");
            this.DsNF.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery16});
            this.DsNF.ResultSchemaSerializable = resources.GetString("DsNF.ResultSchemaSerializable");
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
            this.colUN8,
            this.colQTDE7,
            this.colPRECO_UNITARIO1,
            this.colVALOR_COMPRA7,
            this.colVALOR_ICMS1,
            this.colVALOR_IPI1,
            this.colVALOR_ICMS_SUB1,
            this.colVALOR_PRODUTO});
            this.GvNF.CustomizationFormBounds = new System.Drawing.Rectangle(909, 521, 210, 172);
            this.GvNF.GridControl = this.GdNF;
            this.GvNF.GroupCount = 2;
            this.GvNF.Name = "GvNF";
            this.GvNF.OptionsBehavior.Editable = false;
            this.GvNF.OptionsView.EnableAppearanceEvenRow = true;
            this.GvNF.OptionsView.ShowFooter = true;
            this.GvNF.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colEMISSAO, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNF, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colQTDE7, DevExpress.Data.ColumnSortOrder.Ascending)});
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
            this.colNF.Caption = "NF";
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
            this.colPRODUTO1.Width = 111;
            // 
            // colUN8
            // 
            this.colUN8.Caption = "Un";
            this.colUN8.FieldName = "UNIDADE";
            this.colUN8.Name = "colUN8";
            this.colUN8.Visible = true;
            this.colUN8.VisibleIndex = 1;
            this.colUN8.Width = 49;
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
            this.colQTDE7.Width = 157;
            // 
            // colPRECO_UNITARIO1
            // 
            this.colPRECO_UNITARIO1.Caption = "Valor Unitário";
            this.colPRECO_UNITARIO1.DisplayFormat.FormatString = "{0:c2}";
            this.colPRECO_UNITARIO1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPRECO_UNITARIO1.FieldName = "PRECO_UNITARIO";
            this.colPRECO_UNITARIO1.Name = "colPRECO_UNITARIO1";
            this.colPRECO_UNITARIO1.Visible = true;
            this.colPRECO_UNITARIO1.VisibleIndex = 3;
            this.colPRECO_UNITARIO1.Width = 157;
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
            this.colVALOR_COMPRA7.Width = 157;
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
            this.colVALOR_ICMS1.Width = 157;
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
            this.colVALOR_IPI1.Width = 157;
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
            this.colVALOR_ICMS_SUB1.Width = 157;
            // 
            // colVALOR_PRODUTO
            // 
            this.colVALOR_PRODUTO.Caption = "(Produto+IPI+ST)";
            this.colVALOR_PRODUTO.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_PRODUTO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_PRODUTO.FieldName = "VALOR_PRODUTO";
            this.colVALOR_PRODUTO.Name = "colVALOR_PRODUTO";
            this.colVALOR_PRODUTO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_PRODUTO", "{0:c2}")});
            this.colVALOR_PRODUTO.Visible = true;
            this.colVALOR_PRODUTO.VisibleIndex = 8;
            this.colVALOR_PRODUTO.Width = 167;
            // 
            // gridView12
            // 
            this.gridView12.GridControl = this.GdNF;
        }
        #endregion
    }
}
