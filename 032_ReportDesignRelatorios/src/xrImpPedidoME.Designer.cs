namespace _ReportDesign.Relatorios {
    partial class xrImpPedidoME {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            DevExpress.DataAccess.Sql.CustomSqlQuery customSqlQuery1 = new DevExpress.DataAccess.Sql.CustomSqlQuery();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter1 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter2 = new DevExpress.DataAccess.Sql.QueryParameter();
            DevExpress.DataAccess.Sql.QueryParameter queryParameter3 = new DevExpress.DataAccess.Sql.QueryParameter();
            this.p_empresa = new DevExpress.XtraReports.Parameters.Parameter();
            this.p_filial = new DevExpress.XtraReports.Parameters.Parameter();
            this.p_pedido = new DevExpress.XtraReports.Parameters.Parameter();
            this.ReportHeader = new DevExpress.XtraReports.UI.ReportHeaderBand();
            this.lbEmpresa = new DevExpress.XtraReports.UI.XRLabel();
            this.lbPedido = new DevExpress.XtraReports.UI.XRLabel();
            this.lbMesa = new DevExpress.XtraReports.UI.XRLabel();
            this.lbEmissao = new DevExpress.XtraReports.UI.XRLabel();
            this.lbCliente = new DevExpress.XtraReports.UI.XRLabel();
            this.Detail = new DevExpress.XtraReports.UI.DetailBand();
            this.lbQtde = new DevExpress.XtraReports.UI.XRLabel();
            this.lbProduto = new DevExpress.XtraReports.UI.XRLabel();
            this.lbDescricao = new DevExpress.XtraReports.UI.XRLabel();
            this.lbValorItem = new DevExpress.XtraReports.UI.XRLabel();
            this.ReportFooter = new DevExpress.XtraReports.UI.ReportFooterBand();
            this.lbTituloTotal = new DevExpress.XtraReports.UI.XRLabel();
            this.lbTotal = new DevExpress.XtraReports.UI.XRLabel();
            this.DsRelatorio = new DevExpress.DataAccess.Sql.SqlDataSource(this.components);
            ((System.ComponentModel.ISupportInitialize)(this)).BeginInit();
            // 
            // p_empresa, p_filial, p_pedido
            // 
            this.p_empresa.Description = "Empresa";
            this.p_empresa.Name = "p_empresa";
            this.p_empresa.Type = typeof(int);
            this.p_empresa.ValueInfo = "0";
            this.p_filial.Description = "Filial";
            this.p_filial.Name = "p_filial";
            this.p_filial.Type = typeof(int);
            this.p_filial.ValueInfo = "0";
            this.p_pedido.Description = "Pedido";
            this.p_pedido.Name = "p_pedido";
            // 
            // ReportHeader
            // 
            this.ReportHeader.Controls.AddRange(new DevExpress.XtraReports.UI.XRControl[] {
            this.lbEmpresa,
            this.lbPedido,
            this.lbMesa,
            this.lbEmissao,
            this.lbCliente});
            this.ReportHeader.Dpi = 254F;
            this.ReportHeader.HeightF = 250F;
            this.ReportHeader.Name = "ReportHeader";
            this.lbEmpresa.DataBindings.AddRange(new DevExpress.XtraReports.UI.XRBinding[] {
            new DevExpress.XtraReports.UI.XRBinding("Text", null, "QryRelatorio.FANTASIA")});
            this.lbEmpresa.Dpi = 254F;
            this.lbEmpresa.LocationFloat = new DevExpress.Utils.PointFloat(0F, 0F);
            this.lbEmpresa.Name = "lbEmpresa";
            this.lbEmpresa.SizeF = new System.Drawing.SizeF(728F, 50F);
            this.lbEmpresa.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter;
            this.lbPedido.DataBindings.AddRange(new DevExpress.XtraReports.UI.XRBinding[] {
            new DevExpress.XtraReports.UI.XRBinding("Text", null, "QryRelatorio.PEDIDO", "Pedido: {0}")});
            this.lbPedido.Dpi = 254F;
            this.lbPedido.LocationFloat = new DevExpress.Utils.PointFloat(0F, 50F);
            this.lbPedido.Name = "lbPedido";
            this.lbPedido.SizeF = new System.Drawing.SizeF(364F, 50F);
            this.lbMesa.DataBindings.AddRange(new DevExpress.XtraReports.UI.XRBinding[] {
            new DevExpress.XtraReports.UI.XRBinding("Text", null, "QryRelatorio.MESA", "Mesa: {0}")});
            this.lbMesa.Dpi = 254F;
            this.lbMesa.LocationFloat = new DevExpress.Utils.PointFloat(364F, 50F);
            this.lbMesa.Name = "lbMesa";
            this.lbMesa.SizeF = new System.Drawing.SizeF(364F, 50F);
            this.lbEmissao.DataBindings.AddRange(new DevExpress.XtraReports.UI.XRBinding[] {
            new DevExpress.XtraReports.UI.XRBinding("Text", null, "QryRelatorio.EMISSAO", "Emissão: {0:dd/MM/yyyy}")});
            this.lbEmissao.Dpi = 254F;
            this.lbEmissao.LocationFloat = new DevExpress.Utils.PointFloat(0F, 100F);
            this.lbEmissao.Name = "lbEmissao";
            this.lbEmissao.SizeF = new System.Drawing.SizeF(728F, 50F);
            this.lbCliente.DataBindings.AddRange(new DevExpress.XtraReports.UI.XRBinding[] {
            new DevExpress.XtraReports.UI.XRBinding("Text", null, "QryRelatorio.CLIENTE", "Cliente: {0}")});
            this.lbCliente.Dpi = 254F;
            this.lbCliente.LocationFloat = new DevExpress.Utils.PointFloat(0F, 150F);
            this.lbCliente.Name = "lbCliente";
            this.lbCliente.SizeF = new System.Drawing.SizeF(728F, 50F);
            // 
            // Detail
            // 
            this.Detail.Controls.AddRange(new DevExpress.XtraReports.UI.XRControl[] {
            this.lbQtde,
            this.lbProduto,
            this.lbDescricao,
            this.lbValorItem});
            this.Detail.Dpi = 254F;
            this.Detail.HeightF = 50F;
            this.Detail.Name = "Detail";
            this.lbQtde.DataBindings.AddRange(new DevExpress.XtraReports.UI.XRBinding[] {
            new DevExpress.XtraReports.UI.XRBinding("Text", null, "QryRelatorio.QTDE", "{0:n2}")});
            this.lbQtde.Dpi = 254F;
            this.lbQtde.LocationFloat = new DevExpress.Utils.PointFloat(0F, 0F);
            this.lbQtde.Name = "lbQtde";
            this.lbQtde.SizeF = new System.Drawing.SizeF(100F, 50F);
            this.lbProduto.DataBindings.AddRange(new DevExpress.XtraReports.UI.XRBinding[] {
            new DevExpress.XtraReports.UI.XRBinding("Text", null, "QryRelatorio.PRODUTO")});
            this.lbProduto.Dpi = 254F;
            this.lbProduto.LocationFloat = new DevExpress.Utils.PointFloat(100F, 0F);
            this.lbProduto.Name = "lbProduto";
            this.lbProduto.SizeF = new System.Drawing.SizeF(150F, 50F);
            this.lbDescricao.DataBindings.AddRange(new DevExpress.XtraReports.UI.XRBinding[] {
            new DevExpress.XtraReports.UI.XRBinding("Text", null, "QryRelatorio.DESCRICAO")});
            this.lbDescricao.Dpi = 254F;
            this.lbDescricao.LocationFloat = new DevExpress.Utils.PointFloat(250F, 0F);
            this.lbDescricao.Name = "lbDescricao";
            this.lbDescricao.SizeF = new System.Drawing.SizeF(328F, 50F);
            this.lbValorItem.DataBindings.AddRange(new DevExpress.XtraReports.UI.XRBinding[] {
            new DevExpress.XtraReports.UI.XRBinding("Text", null, "QryRelatorio.VALOR_ITEM", "{0:n2}")});
            this.lbValorItem.Dpi = 254F;
            this.lbValorItem.LocationFloat = new DevExpress.Utils.PointFloat(578F, 0F);
            this.lbValorItem.Name = "lbValorItem";
            this.lbValorItem.SizeF = new System.Drawing.SizeF(150F, 50F);
            this.lbValorItem.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight;
            // 
            // ReportFooter
            // 
            this.ReportFooter.Controls.AddRange(new DevExpress.XtraReports.UI.XRControl[] {
            this.lbTituloTotal,
            this.lbTotal});
            this.ReportFooter.Dpi = 254F;
            this.ReportFooter.HeightF = 60F;
            this.ReportFooter.Name = "ReportFooter";
            this.lbTituloTotal.Dpi = 254F;
            this.lbTituloTotal.LocationFloat = new DevExpress.Utils.PointFloat(0F, 10F);
            this.lbTituloTotal.Name = "lbTituloTotal";
            this.lbTituloTotal.SizeF = new System.Drawing.SizeF(578F, 50F);
            this.lbTituloTotal.Text = "Total do pedido";
            this.lbTotal.DataBindings.AddRange(new DevExpress.XtraReports.UI.XRBinding[] {
            new DevExpress.XtraReports.UI.XRBinding("Text", null, "QryRelatorio.TOTAL", "{0:n2}")});
            this.lbTotal.Dpi = 254F;
            this.lbTotal.LocationFloat = new DevExpress.Utils.PointFloat(578F, 10F);
            this.lbTotal.Name = "lbTotal";
            this.lbTotal.SizeF = new System.Drawing.SizeF(150F, 50F);
            this.lbTotal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight;
            // 
            // DsRelatorio
            // 
            this.DsRelatorio.ConnectionName = "BELVEBEX_LOCAL";
            this.DsRelatorio.Name = "DsRelatorio";
            customSqlQuery1.Name = "QryRelatorio";
            queryParameter1.Name = "p_empresa";
            queryParameter1.ValueInfo = "[Parameters.p_empresa]";
            queryParameter2.Name = "p_filial";
            queryParameter2.ValueInfo = "[Parameters.p_filial]";
            queryParameter3.Name = "p_pedido";
            queryParameter3.ValueInfo = "[Parameters.p_pedido]";
            customSqlQuery1.Parameters.Add(queryParameter1);
            customSqlQuery1.Parameters.Add(queryParameter2);
            customSqlQuery1.Parameters.Add(queryParameter3);
            customSqlQuery1.Sql = "select e.fantasia, p.pedido, p.mesa, p.emissao, c.nome cliente,\r\n" +
                "       i.qtde, i.produto, pr.descricao, i.valor_item,\r\n" +
                "       (select sum(t.valor_item) from coml_pedido_itens t\r\n" +
                "         where t.empresa = p.empresa and t.filial = p.filial and t.pedido = p.pedido) total\r\n" +
                "  from coml_pedido p, coml_pedido_itens i, sist_empresa e, v_coml_cliente c, enge_produto pr\r\n" +
                " where p.empresa = :p_empresa\r\n" +
                "   and p.filial = :p_filial\r\n" +
                "   and p.pedido = :p_pedido\r\n" +
                "   and i.empresa = p.empresa\r\n" +
                "   and i.filial = p.filial\r\n" +
                "   and i.pedido = p.pedido\r\n" +
                "   and e.empresa = p.empresa\r\n" +
                "   and e.filial = p.filial\r\n" +
                "   and c.codigo(+) = p.cliente\r\n" +
                "   and pr.empresa(+) = i.empresa\r\n" +
                "   and pr.produto(+) = i.produto\r\n" +
                " order by i.produto";
            this.DsRelatorio.Queries.AddRange(new DevExpress.DataAccess.Sql.SqlQuery[] {
            customSqlQuery1});
            // 
            // xrImpPedidoME
            // 
            this.Bands.AddRange(new DevExpress.XtraReports.UI.Band[] {
            this.ReportHeader,
            this.Detail,
            this.ReportFooter});
            this.ComponentStorage.AddRange(new System.ComponentModel.IComponent[] {
            this.DsRelatorio});
            this.DataMember = "QryRelatorio";
            this.DataSource = this.DsRelatorio;
            this.Dpi = 254F;
            this.Parameters.AddRange(new DevExpress.XtraReports.Parameters.Parameter[] {
            this.p_empresa,
            this.p_filial,
            this.p_pedido});
            this.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter;
            this.Version = "15.2";
            ((System.ComponentModel.ISupportInitialize)(this)).EndInit();

        }

        #endregion

        private DevExpress.XtraReports.Parameters.Parameter p_empresa;
        private DevExpress.XtraReports.Parameters.Parameter p_filial;
        private DevExpress.XtraReports.Parameters.Parameter p_pedido;
        private DevExpress.XtraReports.UI.ReportHeaderBand ReportHeader;
        private DevExpress.XtraReports.UI.XRLabel lbEmpresa;
        private DevExpress.XtraReports.UI.XRLabel lbPedido;
        private DevExpress.XtraReports.UI.XRLabel lbMesa;
        private DevExpress.XtraReports.UI.XRLabel lbEmissao;
        private DevExpress.XtraReports.UI.XRLabel lbCliente;
        private DevExpress.XtraReports.UI.DetailBand Detail;
        private DevExpress.XtraReports.UI.XRLabel lbQtde;
        private DevExpress.XtraReports.UI.XRLabel lbProduto;
        private DevExpress.XtraReports.UI.XRLabel lbDescricao;
        private DevExpress.XtraReports.UI.XRLabel lbValorItem;
        private DevExpress.XtraReports.UI.ReportFooterBand ReportFooter;
        private DevExpress.XtraReports.UI.XRLabel lbTituloTotal;
        private DevExpress.XtraReports.UI.XRLabel lbTotal;
        private DevExpress.DataAccess.Sql.SqlDataSource DsRelatorio;
    }
}
