namespace FormRelatAvisoArvore
{
    partial class FmRelatorio
    {

        private void InitializeComponentPart4()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FmRelatorio));
            DevExpress.DataAccess.Sql.CustomSqlQuery QryEntradaPeriodo = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter empresa4 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter data_inicial4 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter data_final4 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.CustomSqlQuery QryTransportadora = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter data_inicial5 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter data_final5 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter empresa5 = new DevExpress.DataAccess.Sql.QueryParameter();
            // 
            // colVALOR_COMPRA1
            // 
            this.colVALOR_COMPRA1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_COMPRA", "{0:c2}")});
            this.colVALOR_COMPRA1.Visible = true;
            this.colVALOR_COMPRA1.VisibleIndex = 7;
            this.colVALOR_COMPRA1.Width = 157;
            // 
            // colVALOR_NOTA6
            // 
            this.colVALOR_NOTA6.Caption = "Valor Nota";
            this.colVALOR_NOTA6.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_NOTA6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA6.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA6.Name = "colVALOR_NOTA6";
            this.colVALOR_NOTA6.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA6.Visible = true;
            this.colVALOR_NOTA6.VisibleIndex = 8;
            this.colVALOR_NOTA6.Width = 222;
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
            this.GdCurvaProd.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdCurvaProd.Location = new System.Drawing.Point(0, 0);
            this.GdCurvaProd.MainView = this.GvCurvaProd;
            this.GdCurvaProd.Margin = new System.Windows.Forms.Padding(4);
            this.GdCurvaProd.Name = "GdCurvaProd";
            this.GdCurvaProd.Size = new System.Drawing.Size(1813, 518);
            this.GdCurvaProd.TabIndex = 0;
            this.GdCurvaProd.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvCurvaProd,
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
            this.colUN1,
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
            this.GvCurvaProd.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colULTIMA_COMPRA, DevExpress.Data.ColumnSortOrder.Ascending)});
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
            // colUN1
            // 
            this.colUN1.Caption = "Un";
            this.colUN1.FieldName = "UN";
            this.colUN1.Name = "colUN1";
            this.colUN1.Visible = true;
            this.colUN1.VisibleIndex = 3;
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
            this.colQTDE2.VisibleIndex = 4;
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
            this.colVALOR_COMPRA.VisibleIndex = 5;
            // 
            // colVALOR_NOTA2
            // 
            this.colVALOR_NOTA2.Caption = "Valor Nota";
            this.colVALOR_NOTA2.DisplayFormat.FormatString = "c2";
            this.colVALOR_NOTA2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA2.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA2.Name = "colVALOR_NOTA2";
            this.colVALOR_NOTA2.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA2.Visible = true;
            this.colVALOR_NOTA2.VisibleIndex = 6;
            // 
            // colPORCENTO
            // 
            this.colPORCENTO.Caption = "(%) Sobre Total";
            this.colPORCENTO.Name = "colPORCENTO";
            this.colPORCENTO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QryCurvaProd.VALOR_COMPRA", "SUM={0:0.##}")});
            // 
            // TbCurvaABCProd
            // 
            this.TbCurvaABCProd.Controls.Add(this.GdCurvaProd);
            this.TbCurvaABCProd.Margin = new System.Windows.Forms.Padding(4);
            this.TbCurvaABCProd.Name = "TbCurvaABCProd";
            this.TbCurvaABCProd.Size = new System.Drawing.Size(1813, 518);
            this.TbCurvaABCProd.Text = "Curva ABC Produtos";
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
            this.GdProdutos.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdProdutos.Location = new System.Drawing.Point(0, 0);
            this.GdProdutos.MainView = this.GvProdutos;
            this.GdProdutos.Margin = new System.Windows.Forms.Padding(4);
            this.GdProdutos.Name = "GdProdutos";
            this.GdProdutos.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.repositoryItemCalcEdit2});
            this.GdProdutos.Size = new System.Drawing.Size(1813, 518);
            this.GdProdutos.TabIndex = 1;
            this.GdProdutos.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvProdutos,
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
            this.colNOTA_FISCAL1,
            this.colUNIDADE,
            this.colQTDE1,
            this.colVALOR_UNITARIO,
            this.colVALOR_VENDA1,
            this.colVALOR_NOTA1,
            this.colPERCENT1,
            this.colDATA_EMISSAO1,
            this.colVALOR_ICMS,
            this.colVALOR_IPI,
            this.colVALOR_ICMS_SUB});
            this.GvProdutos.GridControl = this.GdProdutos;
            this.GvProdutos.GroupCount = 3;
            this.GvProdutos.GroupSummary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QryProdutos.QTDE", null, "{0:n2}", "1")});
            this.GvProdutos.Name = "GvProdutos";
            this.GvProdutos.OptionsBehavior.AlignGroupSummaryInGroupRow = DevExpress.Utils.DefaultBoolean.True;
            this.GvProdutos.OptionsBehavior.Editable = false;
            this.GvProdutos.OptionsView.EnableAppearanceEvenRow = true;
            this.GvProdutos.OptionsView.ShowFooter = true;
            this.GvProdutos.SortInfo.AddRange(new DevExpress.XtraGrid.Columns.GridColumnSortInfo[] {
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colDESC_PRODUTO, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colMES_ANO1, DevExpress.Data.ColumnSortOrder.Descending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOME_FORNECEDOR1, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colVALOR_UNITARIO, DevExpress.Data.ColumnSortOrder.Ascending)});
            // 
            // colDESC_PRODUTO
            // 
            this.colDESC_PRODUTO.Caption = "Produto";
            this.colDESC_PRODUTO.FieldName = "DESC_PRODUTO";
            this.colDESC_PRODUTO.Name = "colDESC_PRODUTO";
            this.colDESC_PRODUTO.Visible = true;
            this.colDESC_PRODUTO.VisibleIndex = 0;
            this.colDESC_PRODUTO.Width = 387;
            // 
            // colMES_ANO1
            // 
            this.colMES_ANO1.Caption = "Ano/Mês";
            this.colMES_ANO1.FieldName = "MES_ANO";
            this.colMES_ANO1.Name = "colMES_ANO1";
            this.colMES_ANO1.Visible = true;
            this.colMES_ANO1.VisibleIndex = 1;
            this.colMES_ANO1.Width = 84;
            // 
            // colNOME_FORNECEDOR1
            // 
            this.colNOME_FORNECEDOR1.Caption = "Fornecedor";
            this.colNOME_FORNECEDOR1.FieldName = "NOME_FORNECEDOR";
            this.colNOME_FORNECEDOR1.Name = "colNOME_FORNECEDOR1";
            this.colNOME_FORNECEDOR1.Visible = true;
            this.colNOME_FORNECEDOR1.VisibleIndex = 2;
            this.colNOME_FORNECEDOR1.Width = 84;
            // 
            // colNOTA_FISCAL1
            // 
            this.colNOTA_FISCAL1.Caption = "Aviso";
            this.colNOTA_FISCAL1.FieldName = "NOTA_FISCAL";
            this.colNOTA_FISCAL1.Name = "colNOTA_FISCAL1";
            this.colNOTA_FISCAL1.Visible = true;
            this.colNOTA_FISCAL1.VisibleIndex = 3;
            this.colNOTA_FISCAL1.Width = 93;
            // 
            // colUNIDADE
            // 
            this.colUNIDADE.Caption = "Unid.";
            this.colUNIDADE.FieldName = "UNIDADE";
            this.colUNIDADE.Name = "colUNIDADE";
            this.colUNIDADE.Visible = true;
            this.colUNIDADE.VisibleIndex = 4;
            this.colUNIDADE.Width = 84;
            // 
            // colQTDE1
            // 
            this.colQTDE1.Caption = "Qtde.";
            this.colQTDE1.DisplayFormat.FormatString = "n2";
            this.colQTDE1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colQTDE1.FieldName = "QTDE";
            this.colQTDE1.Name = "colQTDE1";
            this.colQTDE1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTDE", "{0:n2}")});
            this.colQTDE1.Visible = true;
            this.colQTDE1.VisibleIndex = 5;
            this.colQTDE1.Width = 82;
            // 
            // colVALOR_UNITARIO
            // 
            this.colVALOR_UNITARIO.Caption = "Valor Unitário";
            this.colVALOR_UNITARIO.DisplayFormat.FormatString = "c2";
            this.colVALOR_UNITARIO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_UNITARIO.FieldName = "VALOR_UNITARIO";
            this.colVALOR_UNITARIO.Name = "colVALOR_UNITARIO";
            this.colVALOR_UNITARIO.Visible = true;
            this.colVALOR_UNITARIO.VisibleIndex = 6;
            this.colVALOR_UNITARIO.Width = 94;
            // 
            // colVALOR_VENDA1
            // 
            this.colVALOR_VENDA1.Caption = "Subtotal";
            this.colVALOR_VENDA1.DisplayFormat.FormatString = "c2";
            this.colVALOR_VENDA1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_VENDA1.FieldName = "VALOR_VENDA";
            this.colVALOR_VENDA1.Name = "colVALOR_VENDA1";
            this.colVALOR_VENDA1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_VENDA", "{0:c2}")});
            this.colVALOR_VENDA1.Visible = true;
            this.colVALOR_VENDA1.VisibleIndex = 7;
            this.colVALOR_VENDA1.Width = 82;
            // 
            // colVALOR_NOTA1
            // 
            this.colVALOR_NOTA1.Caption = "Vl. Total";
            this.colVALOR_NOTA1.DisplayFormat.FormatString = "c2";
            this.colVALOR_NOTA1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA1.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA1.Name = "colVALOR_NOTA1";
            this.colVALOR_NOTA1.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA1.Visible = true;
            this.colVALOR_NOTA1.VisibleIndex = 8;
            this.colVALOR_NOTA1.Width = 82;
            // 
            // colPERCENT1
            // 
            this.colPERCENT1.Caption = "(%)";
            this.colPERCENT1.DisplayFormat.FormatString = "{0} %";
            this.colPERCENT1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPERCENT1.FieldName = "PERCENT";
            this.colPERCENT1.Name = "colPERCENT1";
            // 
            // colDATA_EMISSAO1
            // 
            this.colDATA_EMISSAO1.Caption = "Emissão";
            this.colDATA_EMISSAO1.FieldName = "DATA_EMISSAO";
            this.colDATA_EMISSAO1.Name = "colDATA_EMISSAO1";
            // 
            // colVALOR_ICMS
            // 
            this.colVALOR_ICMS.Caption = "Vl. ICMS";
            this.colVALOR_ICMS.DisplayFormat.FormatString = "c2";
            this.colVALOR_ICMS.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_ICMS.FieldName = "VALOR_ICMS";
            this.colVALOR_ICMS.Name = "colVALOR_ICMS";
            this.colVALOR_ICMS.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_ICMS", "{0:c2}")});
            this.colVALOR_ICMS.Visible = true;
            this.colVALOR_ICMS.VisibleIndex = 9;
            this.colVALOR_ICMS.Width = 82;
            // 
            // colVALOR_IPI
            // 
            this.colVALOR_IPI.Caption = "Vl. IPI";
            this.colVALOR_IPI.DisplayFormat.FormatString = "c2";
            this.colVALOR_IPI.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_IPI.FieldName = "VALOR_IPI";
            this.colVALOR_IPI.Name = "colVALOR_IPI";
            this.colVALOR_IPI.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_IPI", "{0:c2}")});
            this.colVALOR_IPI.Visible = true;
            this.colVALOR_IPI.VisibleIndex = 10;
            this.colVALOR_IPI.Width = 82;
            // 
            // colVALOR_ICMS_SUB
            // 
            this.colVALOR_ICMS_SUB.Caption = "Vl. ICMS ST";
            this.colVALOR_ICMS_SUB.DisplayFormat.FormatString = "c2";
            this.colVALOR_ICMS_SUB.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_ICMS_SUB.FieldName = "VALOR_ICMS_SUB";
            this.colVALOR_ICMS_SUB.Name = "colVALOR_ICMS_SUB";
            this.colVALOR_ICMS_SUB.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_ICMS_SUB", "{0:c2}")});
            this.colVALOR_ICMS_SUB.Visible = true;
            this.colVALOR_ICMS_SUB.VisibleIndex = 11;
            this.colVALOR_ICMS_SUB.Width = 105;
            // 
            // repositoryItemCalcEdit2
            // 
            this.repositoryItemCalcEdit2.AutoHeight = false;
            this.repositoryItemCalcEdit2.Buttons.AddRange(new DevExpress.XtraEditors.Controls.EditorButton[] {
            new DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)});
            this.repositoryItemCalcEdit2.Name = "repositoryItemCalcEdit2";
            // 
            // TpProdutos
            // 
            this.TpProdutos.Controls.Add(this.GdProdutos);
            this.TpProdutos.Margin = new System.Windows.Forms.Padding(4);
            this.TpProdutos.Name = "TpProdutos";
            this.TpProdutos.Size = new System.Drawing.Size(1813, 518);
            this.TpProdutos.Text = "Análise de Produtos";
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
            this.GdNotas.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdNotas.Location = new System.Drawing.Point(0, 0);
            this.GdNotas.MainView = this.GvNotas;
            this.GdNotas.Margin = new System.Windows.Forms.Padding(4);
            this.GdNotas.Name = "GdNotas";
            this.GdNotas.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.repositoryItemCalcEdit1});
            this.GdNotas.Size = new System.Drawing.Size(1813, 518);
            this.GdNotas.TabIndex = 0;
            this.GdNotas.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvNotas,
            this.gridView4,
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
            this.colEMISSAOFORN,
            this.colDATA_ENTRADA,
            this.colNOME_FORNECEDOR,
            this.colNOTA_FISCAL,
            this.colPRODUTO,
            this.colDESCRICAO,
            this.colUN,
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
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colNOTA_FISCAL, DevExpress.Data.ColumnSortOrder.Ascending),
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.colPRODUTO, DevExpress.Data.ColumnSortOrder.Ascending)});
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
            // colEMISSAOFORN
            // 
            this.colEMISSAOFORN.Caption = "Dt. Emissão";
            this.colEMISSAOFORN.DisplayFormat.FormatString = "d";
            this.colEMISSAOFORN.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colEMISSAOFORN.FieldName = "EMISSAOFORN";
            this.colEMISSAOFORN.Name = "colEMISSAOFORN";
            this.colEMISSAOFORN.Visible = true;
            this.colEMISSAOFORN.VisibleIndex = 0;
            this.colEMISSAOFORN.Width = 102;
            // 
            // colDATA_ENTRADA
            // 
            this.colDATA_ENTRADA.Caption = "Dt. Entrada";
            this.colDATA_ENTRADA.DisplayFormat.FormatString = "d";
            this.colDATA_ENTRADA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.colDATA_ENTRADA.FieldName = "DATA_ENTRADA";
            this.colDATA_ENTRADA.Name = "colDATA_ENTRADA";
            this.colDATA_ENTRADA.Visible = true;
            this.colDATA_ENTRADA.VisibleIndex = 1;
            this.colDATA_ENTRADA.Width = 92;
            // 
            // colNOME_FORNECEDOR
            // 
            this.colNOME_FORNECEDOR.Caption = "Fornecedor";
            this.colNOME_FORNECEDOR.FieldName = "NOME_FORNECEDOR";
            this.colNOME_FORNECEDOR.Name = "colNOME_FORNECEDOR";
            this.colNOME_FORNECEDOR.Visible = true;
            this.colNOME_FORNECEDOR.VisibleIndex = 2;
            // 
            // colNOTA_FISCAL
            // 
            this.colNOTA_FISCAL.Caption = "Aviso";
            this.colNOTA_FISCAL.FieldName = "NOTA_FISCAL";
            this.colNOTA_FISCAL.Name = "colNOTA_FISCAL";
            this.colNOTA_FISCAL.Visible = true;
            this.colNOTA_FISCAL.VisibleIndex = 2;
            // 
            // colPRODUTO
            // 
            this.colPRODUTO.Caption = "Produto";
            this.colPRODUTO.FieldName = "PRODUTO";
            this.colPRODUTO.Name = "colPRODUTO";
            this.colPRODUTO.Visible = true;
            this.colPRODUTO.VisibleIndex = 2;
            this.colPRODUTO.Width = 140;
            // 
            // colDESCRICAO
            // 
            this.colDESCRICAO.Caption = "Descrição";
            this.colDESCRICAO.FieldName = "DESCRICAO";
            this.colDESCRICAO.Name = "colDESCRICAO";
            this.colDESCRICAO.Visible = true;
            this.colDESCRICAO.VisibleIndex = 3;
            this.colDESCRICAO.Width = 338;
            // 
            // colUN
            // 
            this.colUN.Caption = "Un";
            this.colUN.FieldName = "UN";
            this.colUN.Name = "colUN";
            this.colUN.Visible = true;
            this.colUN.VisibleIndex = 4;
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
            this.colQTDE.VisibleIndex = 5;
            this.colQTDE.Width = 92;
            // 
            // colPRECO_UNITARIO
            // 
            this.colPRECO_UNITARIO.Caption = "Valor Unitário";
            this.colPRECO_UNITARIO.DisplayFormat.FormatString = "{0:c2}";
            this.colPRECO_UNITARIO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colPRECO_UNITARIO.FieldName = "PRECO_UNITARIO";
            this.colPRECO_UNITARIO.Name = "colPRECO_UNITARIO";
            this.colPRECO_UNITARIO.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PRECO_UNITARIO", "{0:c2}")});
            this.colPRECO_UNITARIO.Visible = true;
            this.colPRECO_UNITARIO.VisibleIndex = 6;
            this.colPRECO_UNITARIO.Width = 92;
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
            this.colVALOR_VENDA.VisibleIndex = 7;
            this.colVALOR_VENDA.Width = 92;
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
            this.colVALOR_NOTA.VisibleIndex = 8;
            this.colVALOR_NOTA.Width = 97;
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
            // TbRelatorio
            // 
            this.TbRelatorio.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TbRelatorio.Location = new System.Drawing.Point(0, 177);
            this.TbRelatorio.Margin = new System.Windows.Forms.Padding(4);
            this.TbRelatorio.Name = "TbRelatorio";
            this.TbRelatorio.SelectedTabPage = this.TpNotas;
            this.TbRelatorio.Size = new System.Drawing.Size(1820, 552);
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
            this.TbCFOP,
            this.TbEntradaPeriodo,
            this.TbTranportadora,
            this.PgCredito});
            // 
            // TpNotas
            // 
            this.TpNotas.Controls.Add(this.GdNotas);
            this.TpNotas.Margin = new System.Windows.Forms.Padding(4);
            this.TpNotas.Name = "TpNotas";
            this.TpNotas.Size = new System.Drawing.Size(1813, 518);
            this.TpNotas.Text = "Análise de Notas";
            // 
            // TbEntradaPeriodo
            // 
            this.TbEntradaPeriodo.Controls.Add(this.GdEntradaPeriodo);
            this.TbEntradaPeriodo.Margin = new System.Windows.Forms.Padding(4);
            this.TbEntradaPeriodo.Name = "TbEntradaPeriodo";
            this.TbEntradaPeriodo.Size = new System.Drawing.Size(1813, 518);
            this.TbEntradaPeriodo.Text = "Entrada do Período";
            // 
            // GdEntradaPeriodo
            // 
            this.GdEntradaPeriodo.DataMember = "QryEntradaPeriodo";
            this.GdEntradaPeriodo.DataSource = this.DsEntradaPeriodo;
            this.GdEntradaPeriodo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdEntradaPeriodo.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdEntradaPeriodo.Location = new System.Drawing.Point(0, 0);
            this.GdEntradaPeriodo.MainView = this.GvEntradaPeriodo;
            this.GdEntradaPeriodo.Margin = new System.Windows.Forms.Padding(4);
            this.GdEntradaPeriodo.Name = "GdEntradaPeriodo";
            this.GdEntradaPeriodo.Size = new System.Drawing.Size(1813, 518);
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
            this.colUN9,
            this.colQTDE9,
            this.colVALOR_COMPRA9,
            this.colVALOR_NOTA9});
            this.GvEntradaPeriodo.GridControl = this.GdEntradaPeriodo;
            this.GvEntradaPeriodo.Name = "GvEntradaPeriodo";
            this.GvEntradaPeriodo.OptionsBehavior.Editable = false;
            this.GvEntradaPeriodo.OptionsView.EnableAppearanceEvenRow = true;
            this.GvEntradaPeriodo.OptionsView.ShowFooter = true;
            // 
            // DsEntradaPeriodo
            // 
            this.DsEntradaPeriodo.ConnectionName = "192.168.7.2:1521/XE_Connection";
            this.DsEntradaPeriodo.Name = "DsEntradaPeriodo";
            QryEntradaPeriodo.Name = "QryEntradaPeriodo";
            empresa4.Name = "empresa";
            empresa4.Type = typeof(int);
            empresa4.ValueInfo = "0";
            data_inicial4.Name = "data_inicial";
            data_inicial4.Type = typeof(System.DateTime);
            data_inicial4.ValueInfo = "1753-01-01";
            data_final4.Name = "data_final";
            data_final4.Type = typeof(System.DateTime);
            data_final4.ValueInfo = "1753-01-01";
            QryEntradaPeriodo.Parameters.Add(empresa4);
            QryEntradaPeriodo.Parameters.Add(data_inicial4);
            QryEntradaPeriodo.Parameters.Add(data_final4);
            QryEntradaPeriodo.Sql = resources.GetString("customSqlQuery22.Sql");
            this.DsEntradaPeriodo.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            QryEntradaPeriodo});
            this.DsEntradaPeriodo.ResultSchemaSerializable = resources.GetString("DsEntradaPeriodo.ResultSchemaSerializable");
            // 
            // colDESC_PRODUTO3
            // 
            this.colDESC_PRODUTO3.Caption = "Produto";
            this.colDESC_PRODUTO3.FieldName = "DESC_PRODUTO";
            this.colDESC_PRODUTO3.Name = "colDESC_PRODUTO3";
            this.colDESC_PRODUTO3.Visible = true;
            this.colDESC_PRODUTO3.VisibleIndex = 0;
            this.colDESC_PRODUTO3.Width = 561;
            // 
            // colUN9
            // 
            this.colUN9.Caption = "Un";
            this.colUN9.FieldName = "UN";
            this.colUN9.Name = "colUN9";
            this.colUN9.Visible = true;
            this.colUN9.VisibleIndex = 1;
            this.colUN9.Width = 127;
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
            this.colQTDE9.VisibleIndex = 2;
            this.colQTDE9.Width = 313;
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
            this.colVALOR_COMPRA9.VisibleIndex = 3;
            this.colVALOR_COMPRA9.Width = 313;
            // 
            // colVALOR_NOTA9
            // 
            this.colVALOR_NOTA9.Caption = "Valor Nota";
            this.colVALOR_NOTA9.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_NOTA9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_NOTA9.FieldName = "VALOR_NOTA";
            this.colVALOR_NOTA9.Name = "colVALOR_NOTA9";
            this.colVALOR_NOTA9.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "VALOR_NOTA", "{0:c2}")});
            this.colVALOR_NOTA9.Visible = true;
            this.colVALOR_NOTA9.VisibleIndex = 4;
            this.colVALOR_NOTA9.Width = 318;
            // 
            // TbTranportadora
            // 
            this.TbTranportadora.Controls.Add(this.GdTransportadora);
            this.TbTranportadora.Margin = new System.Windows.Forms.Padding(4);
            this.TbTranportadora.Name = "TbTranportadora";
            this.TbTranportadora.Size = new System.Drawing.Size(1813, 518);
            this.TbTranportadora.Text = "Transportadora";
            // 
            // GdTransportadora
            // 
            this.GdTransportadora.DataMember = "QryTransportadora";
            this.GdTransportadora.DataSource = this.DsaTransportadora;
            this.GdTransportadora.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GdTransportadora.EmbeddedNavigator.Margin = new System.Windows.Forms.Padding(4);
            this.GdTransportadora.Location = new System.Drawing.Point(0, 0);
            this.GdTransportadora.MainView = this.GvTransportadora;
            this.GdTransportadora.Margin = new System.Windows.Forms.Padding(4);
            this.GdTransportadora.Name = "GdTransportadora";
            this.GdTransportadora.RepositoryItems.AddRange(new DevExpress.XtraEditors.Repository.RepositoryItem[] {
            this.repositoryItemCalcEdit3});
            this.GdTransportadora.Size = new System.Drawing.Size(1813, 518);
            this.GdTransportadora.TabIndex = 1;
            this.GdTransportadora.ViewCollection.AddRange(new DevExpress.XtraGrid.Views.Base.BaseView[] {
            this.GvTransportadora,
            this.gridView6,
            this.gridView14});
            // 
            // DsaTransportadora
            // 
            this.DsaTransportadora.ConnectionName = "DEMO";
            this.DsaTransportadora.Name = "DsaTransportadora";
            QryTransportadora.Name = "QryTransportadora";
            data_inicial5.Name = "data_inicial";
            data_inicial5.Type = typeof(System.DateTime);
            data_inicial5.ValueInfo = "2016-01-01";
            data_final5.Name = "data_final";
            data_final5.Type = typeof(System.DateTime);
            data_final5.ValueInfo = "2016-09-14";
            empresa5.Name = "empresa";
            empresa5.Type = typeof(int);
            empresa5.ValueInfo = "0";
            QryTransportadora.Parameters.Add(data_inicial5);
            QryTransportadora.Parameters.Add(data_final5);
            QryTransportadora.Parameters.Add(empresa5);
            QryTransportadora.Sql = resources.GetString("customSqlQuery23.Sql");
            this.DsaTransportadora.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            QryTransportadora});
            this.DsaTransportadora.ResultSchemaSerializable = resources.GetString("DsaTransportadora.ResultSchemaSerializable");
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
            this.colUN10,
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
            new DevExpress.XtraGrid.Columns.GridColumnSortInfo(this.gridColumn5, DevExpress.Data.ColumnSortOrder.Ascending)});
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
            this.gridColumn5.VisibleIndex = 1;
            this.gridColumn5.Width = 91;
            // 
            // gridColumn6
            // 
            this.gridColumn6.Caption = "Dt. Entrada";
            this.gridColumn6.DisplayFormat.FormatString = "d";
            this.gridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime;
            this.gridColumn6.FieldName = "DATA_ENTRADA";
            this.gridColumn6.Name = "gridColumn6";
            this.gridColumn6.Visible = true;
            this.gridColumn6.VisibleIndex = 2;
            this.gridColumn6.Width = 90;
            // 
            // gridColumn7
            // 
            this.gridColumn7.Caption = "fornecedor";
            this.gridColumn7.FieldName = "NOME_FORNECEDOR";
            this.gridColumn7.Name = "gridColumn7";
            this.gridColumn7.Visible = true;
            this.gridColumn7.VisibleIndex = 3;
            this.gridColumn7.Width = 189;
            // 
            // gridColumn8
            // 
            this.gridColumn8.Caption = "Aviso";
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
            this.gridColumn9.VisibleIndex = 4;
            this.gridColumn9.Width = 57;
            // 
            // gridColumn10
            // 
            this.gridColumn10.Caption = "Descrição";
            this.gridColumn10.FieldName = "DESCRICAO";
            this.gridColumn10.Name = "gridColumn10";
            this.gridColumn10.Visible = true;
            this.gridColumn10.VisibleIndex = 5;
            this.gridColumn10.Width = 373;
            // 
            // colUN10
            // 
            this.colUN10.Caption = "Un";
            this.colUN10.FieldName = "UN";
            this.colUN10.Name = "colUN10";
            this.colUN10.Visible = true;
            this.colUN10.VisibleIndex = 6;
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
            this.gridColumn11.VisibleIndex = 7;
            this.gridColumn11.Width = 101;
            // 
            // gridColumn12
            // 
            this.gridColumn12.Caption = "Valor Unitário";
            this.gridColumn12.DisplayFormat.FormatString = "{0:c2}";
            this.gridColumn12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.gridColumn12.FieldName = "PRECO_UNITARIO";
            this.gridColumn12.Name = "gridColumn12";
            this.gridColumn12.Summary.AddRange(new DevExpress.XtraGrid.GridSummaryItem[] {
            new DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PRECO_UNITARIO", "{0:c2}")});
            this.gridColumn12.Visible = true;
            this.gridColumn12.VisibleIndex = 8;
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
            this.gridColumn13.VisibleIndex = 12;
            this.gridColumn13.Width = 101;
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
            this.gridColumn14.VisibleIndex = 13;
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
            this.colVALOR_FRETE.VisibleIndex = 10;
            this.colVALOR_FRETE.Width = 100;
            // 
            // colVALOR_CUSTO
            // 
            this.colVALOR_CUSTO.Caption = "Valor Custo";
            this.colVALOR_CUSTO.DisplayFormat.FormatString = "{0:c2}";
            this.colVALOR_CUSTO.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric;
            this.colVALOR_CUSTO.FieldName = "colVALOR_CUSTO";
            this.colVALOR_CUSTO.Name = "colVALOR_CUSTO";
        }
    }
}
