#region Using directives

using DevExpress.XtraReports.UI;

#endregion

namespace _ReportDesign.Relatorios
{
    /// <summary>
    /// Impressão do pedido (p_empresa, p_filial, p_pedido) em bobina: empresa, pedido, mesa,
    /// emissão e cliente no cabeçalho, uma linha por item e o total do pedido no rodapé.
    /// </summary>
    public partial class xrImpPedidoME : DevExpress.XtraReports.UI.XtraReport
    {
        public xrImpPedidoME()
        {
            InitializeComponent();
        }
    }
}
