namespace FormRelatAvisoArvore
{
    public partial class FmRelatorio : System.Windows.Forms.Form
    {
        #region Código gerado pelo Designer do Windows Forms

        /// <summary>
        /// Método necessário para suporte ao Designer - não modifique 
        /// o conteúdo deste método com o editor de código.
        /// </summary>
        private void InitializeComponentPart3()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FmRelatorio));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery17 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter1 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter2 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter3 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery18 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter4 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter5 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter6 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery19 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter7 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter8 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter9 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery20 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter10 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter11 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter12 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery21 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter13 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter14 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter15 = new DevExpress.DataAccess.Sql.QueryParameter();
            // 
            // gridView12
            // 
            this.gridView12.Name = "gridView12";
            // 
            // TbSituacao
            // 
            this.TbSituacao.Controls.Add(this.GdSituacao);
            this.TbSituacao.Margin = new System.Windows.Forms.Padding(4);
            this.TbSituacao.Name = "TbSituacao";
            this.TbSituacao.Size = new System.Drawing.Size(1813, 518);
            this.TbSituacao.Text = "Por Situação";
            // 
            // GdSituacao
            // 
            this.GdSituacao.DataMember = "QrySituacao";
            this.GdSituacao.DataSource = this.DsSituacao;
            this.GdSituacao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdSituacao.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdSituacao.Location = new System.Drawing.Point(0, 0);
            this.GdSituacao.MainView = this.GvSituacao;
            this.GdSituacao.Margin = new System.Windows.Forms.Padding(4);
            this.GdSituacao.Name = "GdSituacao";
            this.GdSituacao.Size = new System.Drawing.Size(1813, 518);
            this.GdSituacao.TabIndex = 6;
            this.GdSituacao.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvSituacao,
            this.gridView11});
            // 
            // DsSituacao
            // 
            this.DsSituacao.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsSituacao.Name = "DsSituacao";
            customSqlQuery17.Name = "QrySituacao";
            queryParameter1.Name = "empresa";
            queryParameter1.Type = typeof(int);
            queryParameter1.ValueInfo = "0";
            queryParameter2.Name = "data_inicial";
            queryParameter2.Type = typeof(System.DateTime);
            queryParameter2.ValueInfo = "1753-01-01";
            queryParameter3.Name = "data_final";
            queryParameter3.Type = typeof(System.DateTime);
            queryParameter3.ValueInfo = "1753-01-01";
            customSqlQuery17.Parameters.Add(queryParameter1);
            customSqlQuery17.Parameters.Add(queryParameter2);
            customSqlQuery17.Parameters.Add(queryParameter3);
            customSqlQuery17.Sql = resources.GetString("customSqlQuery17.Sql");
            this.DsSituacao.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery17});
            this.DsSituacao.ResultSchemaSerializable = resources.GetString("DsSituacao.ResultSchemaSerializable");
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
            this.colUN7,
            this.colQTDES,
            this.colVALOR_UNITARIO2,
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
            this.colDATA_EMISSAO4.Width = 80;
            // 
            // colNOME_FORNECEDOR4
            // 
            this.colNOME_FORNECEDOR4.Caption = "Fornecedor";
            this.colNOME_FORNECEDOR4.FieldName = "NOME_FORNECEDOR";
            this.colNOME_FORNECEDOR4.Name = "colNOME_FORNECEDOR4";
            this.colNOME_FORNECEDOR4.Visible = true;
            this.colNOME_FORNECEDOR4.VisibleIndex = 1;
            this.colNOME_FORNECEDOR4.Width = 386;
            // 
            // colNOTA_FISCAL3
            // 
            this.colNOTA_FISCAL3.Caption = "NF";
            this.colNOTA_FISCAL3.FieldName = "NOTA_FISCAL";
            this.colNOTA_FISCAL3.Name = "colNOTA_FISCAL3";
            this.colNOTA_FISCAL3.Visible = true;
            this.colNOTA_FISCAL3.VisibleIndex = 2;
            this.colNOTA_FISCAL3.Width = 67;
            // 
            // colUN7
            // 
            this.colUN7.Caption = "Un";
            this.colUN7.FieldName = "UN";
            this.colUN7.Name = "colUN7";
            this.colUN7.Visible = true;
            this.colUN7.VisibleIndex = 4;
            this.colUN7.Width = 69;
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
            this.colQTDES.Width = 88;
            // 
            // colVALOR_UNITARIO2
            // 
            this.colVALOR_UNITARIO2.Caption = "Valor Unitário";
            this.colVALOR_UNITARIO2.DisplayFormat.FormatString = "c2";
            this.colVALOR_UNITARIO2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_UNITARIO2.FieldName = "VALOR_UNITARIO";
            this.colVALOR_UNITARIO2.Name = "colVALOR_UNITARIO2";
            this.colVALOR_UNITARIO2.Visible = true;
            this.colVALOR_UNITARIO2.VisibleIndex = 6;
            this.colVALOR_UNITARIO2.Width = 109;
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
            this.colVALOR_COMPRA6.VisibleIndex = 5;
            this.colVALOR_COMPRA6.Width = 108;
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
            this.colVALOR_NOTA8.VisibleIndex = 7;
            this.colVALOR_NOTA8.Width = 83;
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
            this.colDATA_CANCTO.VisibleIndex = 8;
            this.colDATA_CANCTO.Width = 98;
            // 
            // colMOTIVO_CANCTO
            // 
            this.colMOTIVO_CANCTO.Caption = "Motivo Cancelado";
            this.colMOTIVO_CANCTO.FieldName = "MOTIVO_CANCTO";
            this.colMOTIVO_CANCTO.Name = "colMOTIVO_CANCTO";
            this.colMOTIVO_CANCTO.Visible = true;
            this.colMOTIVO_CANCTO.VisibleIndex = 9;
            this.colMOTIVO_CANCTO.Width = 544;
            // 
            // gridView11
            // 
            this.gridView11.GridControl = this.GdSituacao;
            this.gridView11.Name = "gridView11";
            // 
            // TbCliente
            // 
            this.TbCliente.Controls.Add(this.GdFornecedor);
            this.TbCliente.Margin = new System.Windows.Forms.Padding(4);
            this.TbCliente.Name = "TbCliente";
            this.TbCliente.Size = new System.Drawing.Size(1813, 518);
            this.TbCliente.Text = "Por Fornecedor";
            // 
            // GdFornecedor
            // 
            this.GdFornecedor.DataMember = "QryFornecedor";
            this.GdFornecedor.DataSource = this.DsFornecedor;
            this.GdFornecedor.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdFornecedor.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdFornecedor.Location = new System.Drawing.Point(0, 0);
            this.GdFornecedor.MainView = this.GvFornecedor;
            this.GdFornecedor.Margin = new System.Windows.Forms.Padding(4);
            this.GdFornecedor.Name = "GdFornecedor";
            this.GdFornecedor.Size = new System.Drawing.Size(1813, 518);
            this.GdFornecedor.TabIndex = 5;
            this.GdFornecedor.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvFornecedor,
            this.gridView10});
            // 
            // DsFornecedor
            // 
            this.DsFornecedor.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsFornecedor.Name = "DsFornecedor";
            customSqlQuery18.Name = "QryFornecedor";
            queryParameter4.Name = "empresa";
            queryParameter4.Type = typeof(int);
            queryParameter4.ValueInfo = "0";
            queryParameter5.Name = "data_inicial";
            queryParameter5.Type = typeof(System.DateTime);
            queryParameter5.ValueInfo = "1753-01-01";
            queryParameter6.Name = "data_final";
            queryParameter6.Type = typeof(System.DateTime);
            queryParameter6.ValueInfo = "1753-01-01";
            customSqlQuery18.Parameters.Add(queryParameter4);
            customSqlQuery18.Parameters.Add(queryParameter5);
            customSqlQuery18.Parameters.Add(queryParameter6);
            customSqlQuery18.Sql = resources.GetString("customSqlQuery18.Sql");
            this.DsFornecedor.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery18});
            this.DsFornecedor.ResultSchemaSerializable = resources.GetString("DsFornecedor.ResultSchemaSerializable");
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
            this.colUN6,
            this.colQTDE6,
            this.colPRECO_UNITARIO2,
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
            this.colDATA_EMISSAO3.Width = 139;
            // 
            // colNOTA_FISCAL2
            // 
            this.colNOTA_FISCAL2.Caption = "NF";
            this.colNOTA_FISCAL2.FieldName = "NOTA_FISCAL";
            this.colNOTA_FISCAL2.Name = "colNOTA_FISCAL2";
            this.colNOTA_FISCAL2.Visible = true;
            this.colNOTA_FISCAL2.VisibleIndex = 1;
            this.colNOTA_FISCAL2.Width = 130;
            // 
            // colSITUACAO1
            // 
            this.colSITUACAO1.Caption = "Situação";
            this.colSITUACAO1.FieldName = "SITUACAO";
            this.colSITUACAO1.Name = "colSITUACAO1";
            this.colSITUACAO1.Visible = true;
            this.colSITUACAO1.VisibleIndex = 2;
            this.colSITUACAO1.Width = 237;
            // 
            // colUN6
            // 
            this.colUN6.Caption = "Un";
            this.colUN6.FieldName = "UN";
            this.colUN6.Name = "colUN6";
            this.colUN6.Visible = true;
            this.colUN6.VisibleIndex = 3;
            this.colUN6.Width = 221;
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
            this.colQTDE6.VisibleIndex = 4;
            this.colQTDE6.Width = 221;
            // 
            // colPRECO_UNITARIO2
            // 
            this.colPRECO_UNITARIO2.Caption = "Valor Unitário";
            this.colPRECO_UNITARIO2.DisplayFormat.FormatString = "c2";
            this.colPRECO_UNITARIO2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPRECO_UNITARIO2.FieldName = "PRECO_UNITARIO";
            this.colPRECO_UNITARIO2.Name = "colPRECO_UNITARIO2";
            this.colPRECO_UNITARIO2.Visible = true;
            this.colPRECO_UNITARIO2.VisibleIndex = 5;
            this.colPRECO_UNITARIO2.Width = 221;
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
            this.colVALOR_COMPRA5.VisibleIndex = 6;
            this.colVALOR_COMPRA5.Width = 221;
            // 
            // colVALOR_NOTA7
            // 
            this.colVALOR_NOTA7.Caption = "Valor Nota";
            this.colVALOR_NOTA7.DisplayFormat.FormatString = "c2";
            this.colVALOR_NOTA7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA7.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA7.Name = "colVALOR_NOTA7";
            this.colVALOR_NOTA7.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA7.Visible = true;
            this.colVALOR_NOTA7.VisibleIndex = 7;
            this.colVALOR_NOTA7.Width = 242;
            // 
            // gridView10
            // 
            this.gridView10.GridControl = this.GdFornecedor;
            this.gridView10.Name = "gridView10";
            // 
            // TbEmissao
            // 
            this.TbEmissao.Controls.Add(this.GdEmissao);
            this.TbEmissao.Margin = new System.Windows.Forms.Padding(4);
            this.TbEmissao.Name = "TbEmissao";
            this.TbEmissao.Size = new System.Drawing.Size(1813, 518);
            this.TbEmissao.Text = "Por Emissão";
            // 
            // GdEmissao
            // 
            this.GdEmissao.DataMember = "QryEmissao";
            this.GdEmissao.DataSource = this.DsEmissao;
            this.GdEmissao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdEmissao.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdEmissao.Location = new System.Drawing.Point(0, 0);
            this.GdEmissao.MainView = this.GvEmissao;
            this.GdEmissao.Margin = new System.Windows.Forms.Padding(4);
            this.GdEmissao.Name = "GdEmissao";
            this.GdEmissao.Size = new System.Drawing.Size(1813, 518);
            this.GdEmissao.TabIndex = 4;
            this.GdEmissao.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvEmissao,
            this.gridView9});
            // 
            // DsEmissao
            // 
            this.DsEmissao.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsEmissao.Name = "DsEmissao";
            customSqlQuery19.Name = "QryEmissao";
            queryParameter7.Name = "empresa";
            queryParameter7.Type = typeof(int);
            queryParameter7.ValueInfo = "0";
            queryParameter8.Name = "data_inicial";
            queryParameter8.Type = typeof(System.DateTime);
            queryParameter8.ValueInfo = "1753-01-01";
            queryParameter9.Name = "data_final";
            queryParameter9.Type = typeof(System.DateTime);
            queryParameter9.ValueInfo = "1753-01-01";
            customSqlQuery19.Parameters.Add(queryParameter7);
            customSqlQuery19.Parameters.Add(queryParameter8);
            customSqlQuery19.Parameters.Add(queryParameter9);
            customSqlQuery19.Sql = resources.GetString("customSqlQuery19.Sql");
            this.DsEmissao.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery19});
            this.DsEmissao.ResultSchemaSerializable = resources.GetString("DsEmissao.ResultSchemaSerializable");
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
            this.colUN5,
            this.colQTDE4,
            this.colVALOR_UNITARIO1,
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
            this.colDOCTO.Width = 156;
            // 
            // colNOME_FORNECEDOR2
            // 
            this.colNOME_FORNECEDOR2.Caption = "Fornecedor";
            this.colNOME_FORNECEDOR2.FieldName = "NOME_FORNECEDOR";
            this.colNOME_FORNECEDOR2.Name = "colNOME_FORNECEDOR2";
            this.colNOME_FORNECEDOR2.Visible = true;
            this.colNOME_FORNECEDOR2.VisibleIndex = 1;
            this.colNOME_FORNECEDOR2.Width = 402;
            // 
            // colSITUACAO
            // 
            this.colSITUACAO.Caption = "Situação";
            this.colSITUACAO.FieldName = "SITUACAO";
            this.colSITUACAO.Name = "colSITUACAO";
            this.colSITUACAO.Visible = true;
            this.colSITUACAO.VisibleIndex = 2;
            this.colSITUACAO.Width = 239;
            // 
            // colUN5
            // 
            this.colUN5.Caption = "Un";
            this.colUN5.FieldName = "UN";
            this.colUN5.Name = "colUN5";
            this.colUN5.Visible = true;
            this.colUN5.VisibleIndex = 3;
            this.colUN5.Width = 131;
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
            this.colQTDE4.VisibleIndex = 4;
            this.colQTDE4.Width = 132;
            // 
            // colVALOR_UNITARIO1
            // 
            this.colVALOR_UNITARIO1.Caption = "Valor Unitário";
            this.colVALOR_UNITARIO1.DisplayFormat.FormatString = "c2";
            this.colVALOR_UNITARIO1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_UNITARIO1.FieldName = "VALOR_UNITARIO";
            this.colVALOR_UNITARIO1.Name = "colVALOR_UNITARIO1";
            this.colVALOR_UNITARIO1.Visible = true;
            this.colVALOR_UNITARIO1.VisibleIndex = 5;
            this.colVALOR_UNITARIO1.Width = 137;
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
            this.colVALOR_COMPRA4.VisibleIndex = 6;
            this.colVALOR_COMPRA4.Width = 209;
            // 
            // colVALOR_NOTA5
            // 
            this.colVALOR_NOTA5.Caption = "Valor Nota";
            this.colVALOR_NOTA5.DisplayFormat.FormatString = "c2";
            this.colVALOR_NOTA5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA5.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA5.Name = "colVALOR_NOTA5";
            this.colVALOR_NOTA5.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA5.Visible = true;
            this.colVALOR_NOTA5.VisibleIndex = 7;
            this.colVALOR_NOTA5.Width = 226;
            // 
            // gridView9
            // 
            this.gridView9.GridControl = this.GdEmissao;
            this.gridView9.Name = "gridView9";
            // 
            // TbAnaliseFamiliaProd
            // 
            this.TbAnaliseFamiliaProd.Controls.Add(this.GdAnaliseFamilia);
            this.TbAnaliseFamiliaProd.Margin = new System.Windows.Forms.Padding(4);
            this.TbAnaliseFamiliaProd.Name = "TbAnaliseFamiliaProd";
            this.TbAnaliseFamiliaProd.Size = new System.Drawing.Size(1813, 518);
            this.TbAnaliseFamiliaProd.Text = "Análise da Familía de Produtos";
            // 
            // GdAnaliseFamilia
            // 
            this.GdAnaliseFamilia.DataMember = "QryAnaliseFamilia";
            this.GdAnaliseFamilia.DataSource = this.DsAnaliseFamilia;
            this.GdAnaliseFamilia.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdAnaliseFamilia.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdAnaliseFamilia.Location = new System.Drawing.Point(0, 0);
            this.GdAnaliseFamilia.MainView = this.GvAnaliseFamilia;
            this.GdAnaliseFamilia.Margin = new System.Windows.Forms.Padding(4);
            this.GdAnaliseFamilia.Name = "GdAnaliseFamilia";
            this.GdAnaliseFamilia.Size = new System.Drawing.Size(1813, 518);
            this.GdAnaliseFamilia.TabIndex = 3;
            this.GdAnaliseFamilia.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvAnaliseFamilia,
            this.gridView8});
            // 
            // DsAnaliseFamilia
            // 
            this.DsAnaliseFamilia.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsAnaliseFamilia.Name = "DsAnaliseFamilia";
            customSqlQuery20.Name = "QryAnaliseFamilia";
            queryParameter10.Name = "empresa";
            queryParameter10.Type = typeof(int);
            queryParameter10.ValueInfo = "0";
            queryParameter11.Name = "data_inicial";
            queryParameter11.Type = typeof(System.DateTime);
            queryParameter11.ValueInfo = "1753-01-01";
            queryParameter12.Name = "data_final";
            queryParameter12.Type = typeof(System.DateTime);
            queryParameter12.ValueInfo = "1753-01-01";
            customSqlQuery20.Parameters.Add(queryParameter10);
            customSqlQuery20.Parameters.Add(queryParameter11);
            customSqlQuery20.Parameters.Add(queryParameter12);
            customSqlQuery20.Sql = resources.GetString("customSqlQuery20.Sql");
            this.DsAnaliseFamilia.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery20});
            this.DsAnaliseFamilia.ResultSchemaSerializable = resources.GetString("DsAnaliseFamilia.ResultSchemaSerializable");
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
            this.colUN4,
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
            this.colDESC_PRODUTO2.Width = 476;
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
            this.colPRIMEIRA_COMPRA3.Width = 192;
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
            this.colULTIMA_COMPRA3.Width = 192;
            // 
            // colUN4
            // 
            this.colUN4.Caption = "Un";
            this.colUN4.FieldName = "UN";
            this.colUN4.Name = "colUN4";
            this.colUN4.Visible = true;
            this.colUN4.VisibleIndex = 3;
            this.colUN4.Width = 192;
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
            this.colQTDE3.VisibleIndex = 4;
            this.colQTDE3.Width = 192;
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
            this.colVALOR_COMPRA3.VisibleIndex = 5;
            this.colVALOR_COMPRA3.Width = 192;
            // 
            // colVALOR_NOTA4
            // 
            this.colVALOR_NOTA4.Caption = "Valor Nota";
            this.colVALOR_NOTA4.DisplayFormat.FormatString = "c2";
            this.colVALOR_NOTA4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA4.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA4.Name = "colVALOR_NOTA4";
            this.colVALOR_NOTA4.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA4.Visible = true;
            this.colVALOR_NOTA4.VisibleIndex = 6;
            this.colVALOR_NOTA4.Width = 196;
            // 
            // gridView8
            // 
            this.gridView8.GridControl = this.GdAnaliseFamilia;
            this.gridView8.Name = "gridView8";
            // 
            // TbCurvaABCGrupo
            // 
            this.TbCurvaABCGrupo.Controls.Add(this.GdCurvaGrupoEco);
            this.TbCurvaABCGrupo.Margin = new System.Windows.Forms.Padding(4);
            this.TbCurvaABCGrupo.Name = "TbCurvaABCGrupo";
            this.TbCurvaABCGrupo.Size = new System.Drawing.Size(1813, 518);
            this.TbCurvaABCGrupo.Text = "Curva ABC Grupo Ecônomico";
            // 
            // GdCurvaGrupoEco
            // 
            this.GdCurvaGrupoEco.DataMember = "QryCurvaGrupoEco";
            this.GdCurvaGrupoEco.DataSource = this.DsCurvaGrupoEco;
            this.GdCurvaGrupoEco.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdCurvaGrupoEco.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdCurvaGrupoEco.Location = new System.Drawing.Point(0, 0);
            this.GdCurvaGrupoEco.MainView = this.GvCurvaGrupoEco;
            this.GdCurvaGrupoEco.Margin = new System.Windows.Forms.Padding(4);
            this.GdCurvaGrupoEco.Name = "GdCurvaGrupoEco";
            this.GdCurvaGrupoEco.Size = new System.Drawing.Size(1813, 518);
            this.GdCurvaGrupoEco.TabIndex = 2;
            this.GdCurvaGrupoEco.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvCurvaGrupoEco,
            this.gridView7});
            // 
            // DsCurvaGrupoEco
            // 
            this.DsCurvaGrupoEco.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsCurvaGrupoEco.Name = "DsCurvaGrupoEco";
            customSqlQuery21.Name = "QryCurvaGrupoEco";
            queryParameter13.Name = "empresa";
            queryParameter13.Type = typeof(string);
            queryParameter13.ValueInfo = "0";
            queryParameter14.Name = "data_inicial";
            queryParameter14.Type = typeof(System.DateTime);
            queryParameter14.ValueInfo = "1753-01-01";
            queryParameter15.Name = "data_final";
            queryParameter15.Type = typeof(System.DateTime);
            queryParameter15.ValueInfo = "1753-01-01";
            customSqlQuery21.Parameters.Add(queryParameter13);
            customSqlQuery21.Parameters.Add(queryParameter14);
            customSqlQuery21.Parameters.Add(queryParameter15);
            customSqlQuery21.Sql = resources.GetString("customSqlQuery21.Sql");
            this.DsCurvaGrupoEco.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery21});
            this.DsCurvaGrupoEco.ResultSchemaSerializable = resources.GetString("DsCurvaGrupoEco.ResultSchemaSerializable");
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
            this.colUN3,
            this.gridColumn2,
            this.colVALOR_NOTA3});
            this.GvCurvaGrupoEco.CustomizationFormBounds = new System.Drawing.Rectangle(909, 521, 210, 172);
            this.GvCurvaGrupoEco.GridControl = this.GdCurvaGrupoEco;
            this.GvCurvaGrupoEco.Name = "GvCurvaGrupoEco";
            this.GvCurvaGrupoEco.OptionsBehavior.Editable = false;
            this.GvCurvaGrupoEco.OptionsView.EnableAppearanceEvenRow = true;
            this.GvCurvaGrupoEco.OptionsView.ShowFooter = true;
            this.GvCurvaGrupoEco.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colUN3, DevExpress.Data.ColumnSortOrder.Ascending)});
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
            this.colDESCRICAO1.Width = 395;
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
            this.colPRIMEIRA_COMPRA2.Width = 184;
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
            this.colULTIMA_COMPRA2.Width = 184;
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
            this.colVALOR_COMPRA2.VisibleIndex = 6;
            this.colVALOR_COMPRA2.Width = 205;
            // 
            // colUN3
            // 
            this.colUN3.Caption = "Un";
            this.colUN3.FieldName = "UN";
            this.colUN3.Name = "colUN3";
            this.colUN3.Visible = true;
            this.colUN3.VisibleIndex = 4;
            this.colUN3.Width = 119;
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
            this.gridColumn2.VisibleIndex = 5;
            this.gridColumn2.Width = 205;
            // 
            // colVALOR_NOTA3
            // 
            this.colVALOR_NOTA3.Caption = "Valor Nota";
            this.colVALOR_NOTA3.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_NOTA3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA3.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA3.Name = "colVALOR_NOTA3";
            this.colVALOR_NOTA3.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA3.Visible = true;
            this.colVALOR_NOTA3.VisibleIndex = 7;
            this.colVALOR_NOTA3.Width = 210;
            // 
            // gridView7
            // 
            this.gridView7.GridControl = this.GdCurvaGrupoEco;
            this.gridView7.Name = "gridView7";
            // 
            // TbCurvaABCClientes
            // 
            this.TbCurvaABCClientes.Controls.Add(this.GdCurvaFornecedor);
            this.TbCurvaABCClientes.Margin = new System.Windows.Forms.Padding(4);
            this.TbCurvaABCClientes.Name = "TbCurvaABCClientes";
            this.TbCurvaABCClientes.Size = new System.Drawing.Size(1813, 518);
            this.TbCurvaABCClientes.Text = "Curva ABC Fornecedores";
            // 
            // GdCurvaFornecedor
            // 
            this.GdCurvaFornecedor.DataMember = "QryCurvaFornecedor";
            this.GdCurvaFornecedor.DataSource = this.DsCurvaFornecedor;
            this.GdCurvaFornecedor.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdCurvaFornecedor.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdCurvaFornecedor.Location = new System.Drawing.Point(0, 0);
            this.GdCurvaFornecedor.MainView = this.GvCurvaFornecedor;
            this.GdCurvaFornecedor.Margin = new System.Windows.Forms.Padding(4);
            this.GdCurvaFornecedor.Name = "GdCurvaFornecedor";
            this.GdCurvaFornecedor.Size = new System.Drawing.Size(1813, 518);
            this.GdCurvaFornecedor.TabIndex = 0;
            this.GdCurvaFornecedor.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvCurvaFornecedor});
            // 
            // GvCurvaFornecedor
            // 
            this.GvCurvaFornecedor.Appearance.FooterPanel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold);
            this.GvCurvaFornecedor.Appearance.FooterPanel.Options.UseFont = true;
            this.GvCurvaFornecedor.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black;
            this.GvCurvaFornecedor.Appearance.GroupRow.Options.UseForeColor = true;
            this.GvCurvaFornecedor.Columns.AddRange(new DevExpress.XtraGrid.Columns.GridColumn[] {
            this.colFORN,
            this.colCNPJ,
            this.colFONE,
            this.colUN2,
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
            this.colFORN.Width = 512;
            // 
            // colCNPJ
            // 
            this.colCNPJ.Caption = "Cnpj";
            this.colCNPJ.FieldName = "CNPJ";
            this.colCNPJ.Name = "colCNPJ";
            this.colCNPJ.Visible = true;
            this.colCNPJ.VisibleIndex = 1;
            this.colCNPJ.Width = 184;
            // 
            // colFONE
            // 
            this.colFONE.Caption = "Fone";
            this.colFONE.FieldName = "FONE";
            this.colFONE.Name = "colFONE";
            this.colFONE.Visible = true;
            this.colFONE.VisibleIndex = 2;
            this.colFONE.Width = 139;
            // 
            // colUN2
            // 
            this.colUN2.Caption = "Un";
            this.colUN2.FieldName = "UN";
            this.colUN2.Name = "colUN2";
            this.colUN2.Visible = true;
            this.colUN2.VisibleIndex = 5;
            this.colUN2.Width = 88;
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
            this.colQTDE5.VisibleIndex = 6;
            this.colQTDE5.Width = 93;
            // 
            // colPRIMEIRA_COMPRA1
            // 
            this.colPRIMEIRA_COMPRA1.Caption = "Primeira Compra";
            this.colPRIMEIRA_COMPRA1.DisplayFormat.FormatString = "d";
            this.colPRIMEIRA_COMPRA1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colPRIMEIRA_COMPRA1.FieldName = "PRIMEIRA_COMPRA";
            this.colPRIMEIRA_COMPRA1.Name = "colPRIMEIRA_COMPRA1";
            this.colPRIMEIRA_COMPRA1.Visible = true;
            this.colPRIMEIRA_COMPRA1.VisibleIndex = 3;
            this.colPRIMEIRA_COMPRA1.Width = 123;
            // 
            // colULTIMA_COMPRA1
            // 
            this.colULTIMA_COMPRA1.Caption = "Última Compra";
            this.colULTIMA_COMPRA1.DisplayFormat.FormatString = "d";
            this.colULTIMA_COMPRA1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colULTIMA_COMPRA1.FieldName = "ULTIMA_COMPRA";
            this.colULTIMA_COMPRA1.Name = "colULTIMA_COMPRA1";
            this.colULTIMA_COMPRA1.Visible = true;
            this.colULTIMA_COMPRA1.VisibleIndex = 4;
            this.colULTIMA_COMPRA1.Width = 114;
            // 
            // colVALOR_COMPRA1
            // 
            this.colVALOR_COMPRA1.Caption = "Valor Compra";
            this.colVALOR_COMPRA1.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_COMPRA1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_COMPRA1.FieldName = "VALOR_COMPRA";
            this.colVALOR_COMPRA1.Name = "colVALOR_COMPRA1";
        }

        #endregion
    }
}
