/*
 * Builds an A4 report that prints one order subreport in three bordered panels, each passed
 * p_empresa, p_filial and p_pedido.
 */
#region Using directives

using DevExpress.XtraReports.UI;

#endregion

namespace _ReportDesign.Relatorios 
{
    public partial class xrImpPedidoMEA42 : DevExpress.XtraReports.UI.XtraReport 
    {
        public xrImpPedidoMEA42() 
        {
            InitializeComponent();
        }
	}
}
