namespace _ReportDesign.Relatorios {
    partial class xrImpPedidoMEA42 {
        /// <summary> 
        /// Variável de designer necessária.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Limpar os recursos que estão sendo usados.
        /// </summary>
        /// <param name="disposing">true se for necessário descartar os recursos gerenciados; caso contrário, false.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Método necessário para suporte ao Designer - não modifique 
        /// o conteúdo deste método com o editor de código.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(xrImpPedidoMEA42));
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery1 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            this.p_pedido = new DevExpress.XtraReports.Parameters.Parameter();
            this.xrSubreport3 = new DevExpress.XtraReports.UI.XRSubreport();
            this.xrImpPedidoME22 = new xrImpPedidoME2();
            this.p_empresa = new DevExpress.XtraReports.Parameters.Parameter();
            this.p_filial = new DevExpress.XtraReports.Parameters.Parameter();
            this.topMarginBand1 = new DevExpress.XtraReports.UI.TopMarginBand();
            this.xrPanel3 = new DevExpress.XtraReports.UI.XRPanel();
            this.xrLine1 = new DevExpress.XtraReports.UI.XRLine();
            this.bottomMarginBand1 = new DevExpress.XtraReports.UI.BottomMarginBand();
            this.Detail = new DevExpress.XtraReports.UI.DetailBand();
            this.xrLine3 = new DevExpress.XtraReports.UI.XRLine();
            this.xrLine2 = new DevExpress.XtraReports.UI.XRLine();
            this.xrSubreport2 = new DevExpress.XtraReports.UI.XRSubreport();
            this.xrPanel2 = new DevExpress.XtraReports.UI.XRPanel();
            this.xrSubreport1 = new DevExpress.XtraReports.UI.XRSubreport();
            this.xrPanel1 = new DevExpress.XtraReports.UI.XRPanel();
            this.DsRelatorio1 = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            this.xrImpPedidoME1 = new xrImpPedidoME();
            ((System.ComponentModel.ISupportInitialize)(this.xrImpPedidoME22)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.xrImpPedidoME1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this)).BeginInit();
            // 
            // p_pedido
            // 
            this.p_pedido.Description = "Pedido";
            this.p_pedido.Name = "p_pedido";
            // 
            // xrSubreport3
            // 
            this.xrSubreport3.Dpi = 254F;
            this.xrSubreport3.LocationFloat = new DevExpress.Utils.PointFloat(12.95827F, 1437.708F);
            this.xrSubreport3.Name = "xrSubreport3";
            this.xrSubreport3.ParameterBindings.AddRange(new DevExpress.XtraReports.UI.ParameterBinding[] {
            new DevExpress.XtraReports.UI.ParameterBinding("p_empresa", this.p_empresa, ""),
            new DevExpress.XtraReports.UI.ParameterBinding("p_filial", this.p_filial, ""),
            new DevExpress.XtraReports.UI.ParameterBinding("p_pedido", this.p_pedido, "")});
            this.xrSubreport3.ReportSource = this.xrImpPedidoME22;
            this.xrSubreport3.Scripts.OnBeforePrint = "xrSubreport1_BeforePrint";
            this.xrSubreport3.SizeF = new System.Drawing.SizeF(901.5209F, 1313.292F);
            // 
            // xrImpPedidoME22
            // 
            this.xrImpPedidoME22.BorderColor = System.Drawing.Color.White;
            this.xrImpPedidoME22.DataMember = "QryRelatorio";
            this.xrImpPedidoME22.Dpi = 254F;
            this.xrImpPedidoME22.Font = new System.Drawing.Font("Tahoma", 8F);
            this.xrImpPedidoME22.Margins = new System.Drawing.Printing.Margins(0, 0, 0, 0);
            this.xrImpPedidoME22.Name = "xrImpPedidoME22";
            this.xrImpPedidoME22.PageHeight = 2969;
            this.xrImpPedidoME22.PageWidth = 900;
            this.xrImpPedidoME22.PaperKind = System.Drawing.Printing.PaperKind.Custom;
            this.xrImpPedidoME22.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter;
            this.xrImpPedidoME22.RollPaper = true;
            this.xrImpPedidoME22.ScriptReferencesString = resources.GetString("xrImpPedidoME22.ScriptReferencesString");
            this.xrImpPedidoME22.Scripts.OnParametersRequestSubmit = "ScriptParametersRequestSubmit";
            this.xrImpPedidoME22.SnapGridSize = 31.75F;
            this.xrImpPedidoME22.Version = "15.2";
            // 
            // p_empresa
            // 
            this.p_empresa.Description = "Empresa";
            this.p_empresa.Name = "p_empresa";
            this.p_empresa.Type = typeof(int);
            this.p_empresa.ValueInfo = "0";
            // 
            // p_filial
            // 
            this.p_filial.Description = "Filial";
            this.p_filial.Name = "p_filial";
            this.p_filial.Type = typeof(int);
            this.p_filial.ValueInfo = "0";
            // 
            // topMarginBand1
            // 
            this.topMarginBand1.Dpi = 254F;
            this.topMarginBand1.HeightF = 100F;
            this.topMarginBand1.Name = "topMarginBand1";
            // 
            // xrPanel3
            // 
            this.xrPanel3.Borders = ((DevExpress.XtraPrinting.BorderSide)((((DevExpress.XtraPrinting.BorderSide.Left | DevExpress.XtraPrinting.BorderSide.Top) 
            | DevExpress.XtraPrinting.BorderSide.Right) 
            | DevExpress.XtraPrinting.BorderSide.Bottom)));
            this.xrPanel3.CanGrow = false;
            this.xrPanel3.Dpi = 254F;
            this.xrPanel3.LocationFloat = new DevExpress.Utils.PointFloat(0F, 1417F);
            this.xrPanel3.Name = "xrPanel3";
            this.xrPanel3.SizeF = new System.Drawing.SizeF(924.46F, 1350F);
            // 
            // xrLine1
            // 
            this.xrLine1.Dpi = 254F;
            this.xrLine1.LineStyle = System.Drawing.Drawing2D.DashStyle.Dash;
            this.xrLine1.LineWidth = 3;
            this.xrLine1.LocationFloat = new DevExpress.Utils.PointFloat(0F, 1372.417F);
            this.xrLine1.Name = "xrLine1";
            this.xrLine1.SizeF = new System.Drawing.SizeF(1900F, 21.16663F);
            // 
            // bottomMarginBand1
            // 
            this.bottomMarginBand1.Dpi = 254F;
            this.bottomMarginBand1.HeightF = 100F;
            this.bottomMarginBand1.Name = "bottomMarginBand1";
            // 
            // Detail
            // 
            this.Detail.Controls.AddRange(new DevExpress.XtraReports.UI.XRControl[] {
            this.xrLine3,
            this.xrLine2,
            this.xrLine1,
            this.xrSubreport3,
            this.xrSubreport2,
            this.xrPanel3,
            this.xrPanel2,
            this.xrSubreport1,
            this.xrPanel1});
            this.Detail.Dpi = 254F;
            this.Detail.HeightF = 2767F;
            // 
            // Detail - MultiColumn
            // 
            this.Detail.MultiColumn.ColumnSpacing = 100F;
            this.Detail.MultiColumn.ColumnWidth = 850F;
            this.Detail.MultiColumn.Layout = DevExpress.XtraPrinting.ColumnLayout.AcrossThenDown;
            this.Detail.Name = "Detail";
            this.Detail.Padding = new DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 254F);
            this.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft;
            // 
            // xrLine3
            // 
            this.xrLine3.AnchorHorizontal = DevExpress.XtraReports.UI.HorizontalAnchorStyles.Right;
            this.xrLine3.Dpi = 254F;
            this.xrLine3.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant;
            this.xrLine3.LineStyle = System.Drawing.Drawing2D.DashStyle.Dash;
            this.xrLine3.LineWidth = 3;
            this.xrLine3.LocationFloat = new DevExpress.Utils.PointFloat(931.0434F, 1398.584F);
            this.xrLine3.Name = "xrLine3";
            this.xrLine3.SizeF = new System.Drawing.SizeF(33.41498F, 1368.417F);
            // 
            // xrLine2
            // 
            this.xrLine2.AnchorHorizontal = DevExpress.XtraReports.UI.HorizontalAnchorStyles.Right;
            this.xrLine2.Dpi = 254F;
            this.xrLine2.LineDirection = DevExpress.XtraReports.UI.LineDirection.BackSlant;
            this.xrLine2.LineStyle = System.Drawing.Drawing2D.DashStyle.Dash;
            this.xrLine2.LineWidth = 3;
            this.xrLine2.LocationFloat = new DevExpress.Utils.PointFloat(931.0434F, 0F);
            this.xrLine2.Name = "xrLine2";
            this.xrLine2.SizeF = new System.Drawing.SizeF(33.41498F, 1368.417F);
            // 
            // xrSubreport2
            // 
            this.xrSubreport2.AnchorHorizontal = DevExpress.XtraReports.UI.HorizontalAnchorStyles.Right;
            this.xrSubreport2.Dpi = 254F;
            this.xrSubreport2.LocationFloat = new DevExpress.Utils.PointFloat(984.9166F, 12.22915F);
            this.xrSubreport2.Name = "xrSubreport2";
            this.xrSubreport2.ParameterBindings.AddRange(new DevExpress.XtraReports.UI.ParameterBinding[] {
            new DevExpress.XtraReports.UI.ParameterBinding("p_empresa", this.p_empresa, ""),
            new DevExpress.XtraReports.UI.ParameterBinding("p_filial", this.p_filial, ""),
            new DevExpress.XtraReports.UI.ParameterBinding("p_pedido", this.p_pedido, "")});
            this.xrSubreport2.ReportSource = this.xrImpPedidoME22;
            this.xrSubreport2.Scripts.OnBeforePrint = "xrSubreport1_BeforePrint";
            this.xrSubreport2.SizeF = new System.Drawing.SizeF(901.3539F, 1319.292F);
            // 
            // xrPanel2
            // 
            this.xrPanel2.AnchorHorizontal = DevExpress.XtraReports.UI.HorizontalAnchorStyles.Right;
            this.xrPanel2.Borders = ((DevExpress.XtraPrinting.BorderSide)((((DevExpress.XtraPrinting.BorderSide.Left | DevExpress.XtraPrinting.BorderSide.Top) 
            | DevExpress.XtraPrinting.BorderSide.Right) 
            | DevExpress.XtraPrinting.BorderSide.Bottom)));
            this.xrPanel2.CanGrow = false;
            this.xrPanel2.Dpi = 254F;
            this.xrPanel2.LocationFloat = new DevExpress.Utils.PointFloat(973.4584F, 0F);
            this.xrPanel2.Name = "xrPanel2";
            this.xrPanel2.SizeF = new System.Drawing.SizeF(924.5416F, 1350F);
            // 
            // xrSubreport1
            // 
            this.xrSubreport1.Dpi = 254F;
            this.xrSubreport1.LocationFloat = new DevExpress.Utils.PointFloat(12.95828F, 12.22913F);
            this.xrSubreport1.Name = "xrSubreport1";
            this.xrSubreport1.ParameterBindings.AddRange(new DevExpress.XtraReports.UI.ParameterBinding[] {
            new DevExpress.XtraReports.UI.ParameterBinding("p_empresa", this.p_empresa, ""),
            new DevExpress.XtraReports.UI.ParameterBinding("p_filial", this.p_filial, ""),
            new DevExpress.XtraReports.UI.ParameterBinding("p_pedido", this.p_pedido, "")});
            this.xrSubreport1.ReportSource = this.xrImpPedidoME22;
            this.xrSubreport1.Scripts.OnBeforePrint = "xrSubreport1_BeforePrint";
            this.xrSubreport1.SizeF = new System.Drawing.SizeF(901.5209F, 1319.292F);
            // 
            // xrPanel1
            // 
            this.xrPanel1.Borders = ((DevExpress.XtraPrinting.BorderSide)((((DevExpress.XtraPrinting.BorderSide.Left | DevExpress.XtraPrinting.BorderSide.Top) 
            | DevExpress.XtraPrinting.BorderSide.Right) 
            | DevExpress.XtraPrinting.BorderSide.Bottom)));
            this.xrPanel1.CanGrow = false;
            this.xrPanel1.Dpi = 254F;
            this.xrPanel1.LocationFloat = new DevExpress.Utils.PointFloat(0F, 0F);
            this.xrPanel1.Name = "xrPanel1";
            this.xrPanel1.SizeF = new System.Drawing.SizeF(924.46F, 1350F);
            // 
            // DsRelatorio1
            // 
            this.DsRelatorio1.ConnectionName = "BELVEBEX_LOCAL";
            this.DsRelatorio1.Name = "DsRelatorio1";
            customSqlQuery1.Name = "Query";
            customSqlQuery1.Sql = "select \'a\' from dual";
            this.DsRelatorio1.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1});
            this.DsRelatorio1.ResultSchemaSerializable = "PERhdGFTZXQgTmFtZT0iRHNSZWxhdG9yaW8xIj48VmlldyBOYW1lPSJRdWVyeSI+PEZpZWxkIE5hbWU9IidBJyIgVHlwZT0iU3RyaW5nIiAvPjwvVmlldz48L0RhdGFTZXQ+";
            // 
            // xrImpPedidoME1
            // 
            this.xrImpPedidoME1.BorderColor = System.Drawing.Color.White;
            this.xrImpPedidoME1.DataMember = "QryRelatorio";
            this.xrImpPedidoME1.Dpi = 254F;
            this.xrImpPedidoME1.Font = new System.Drawing.Font("Tahoma", 8F);
            this.xrImpPedidoME1.Margins = new System.Drawing.Printing.Margins(35, 35, 0, 3);
            this.xrImpPedidoME1.Name = "xrImpPedidoME1";
            this.xrImpPedidoME1.PageHeight = 2969;
            this.xrImpPedidoME1.PageWidth = 798;
            this.xrImpPedidoME1.PaperKind = System.Drawing.Printing.PaperKind.Custom;
            this.xrImpPedidoME1.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter;
            this.xrImpPedidoME1.RollPaper = true;
            this.xrImpPedidoME1.ScriptReferencesString = resources.GetString("xrImpPedidoME1.ScriptReferencesString");
            this.xrImpPedidoME1.Scripts.OnParametersRequestSubmit = "ScriptParametersRequestSubmit";
            this.xrImpPedidoME1.SnapGridSize = 31.75F;
            this.xrImpPedidoME1.Version = "15.2";
            // 
            // xrImpPedidoMEA42
            // 
            this.Bands.AddRange(new DevExpress.XtraReports.UI.Band[] {
            this.Detail,
            this.topMarginBand1,
            this.bottomMarginBand1});
            this.ComponentStorage.AddRange(new System.ComponentModel.IComponent[] {
            this.DsRelatorio1});
            this.DataMember = "Query";
            this.DataSource = this.DsRelatorio1;
            this.Dpi = 254F;
            this.PageHeight = 2970;
            this.PageWidth = 2100;
            this.PaperKind = System.Drawing.Printing.PaperKind.A4;
            this.Parameters.AddRange(new DevExpress.XtraReports.Parameters.Parameter[] {
            this.p_pedido,
            this.p_empresa,
            this.p_filial});
            this.ReportPrintOptions.DetailCountOnEmptyDataSource = 4;
            this.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter;
            this.ScriptsSource = resources.GetString("$this.ScriptsSource");
            this.Version = "15.2";
            ((System.ComponentModel.ISupportInitialize)(this.xrImpPedidoME22)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.xrImpPedidoME1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this)).EndInit();

        }

        #endregion

        private DevExpress.XtraReports.Parameters.Parameter p_pedido;
        private DevExpress.XtraReports.UI.XRSubreport xrSubreport3;
        private DevExpress.XtraReports.Parameters.Parameter p_empresa;
        private DevExpress.XtraReports.Parameters.Parameter p_filial;
        private DevExpress.XtraReports.UI.TopMarginBand topMarginBand1;
        private DevExpress.XtraReports.UI.XRPanel xrPanel3;
        private DevExpress.XtraReports.UI.XRLine xrLine1;
        private xrImpPedidoME2 xrImpPedidoME22;
        private DevExpress.XtraReports.UI.BottomMarginBand bottomMarginBand1;
        private DevExpress.XtraReports.UI.DetailBand Detail;
        private DevExpress.XtraReports.UI.XRLine xrLine3;
        private DevExpress.XtraReports.UI.XRLine xrLine2;
        private DevExpress.XtraReports.UI.XRSubreport xrSubreport2;
        private DevExpress.XtraReports.UI.XRPanel xrPanel2;
        private DevExpress.XtraReports.UI.XRSubreport xrSubreport1;
        private DevExpress.XtraReports.UI.XRPanel xrPanel1;
        private DevExpress.DataAccess.Sql.SqlDataSource DsRelatorio1;
        private xrImpPedidoME xrImpPedidoME1;

    }
}
