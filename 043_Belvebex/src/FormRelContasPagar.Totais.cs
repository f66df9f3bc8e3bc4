using System.Data.OracleClient;
using System.Windows.Forms;
using System.Windows.Forms.DataVisualization.Charting;
using Telerik.WinControls.UI;
using Telerik.WinControls.UI.Export;
using Telerik.WinControls;
using SControle;
using ClasseBelvebex;
namespace Belvebex
{
	public partial class FormRelContasPagar : System.Windows.Forms.Form
	{
		private void UpdateTotals()
		{
			if (GuiaVencto.IsSelected)
			{
				fgVencto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
				try
				{
					fgVencto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,10,"{0}");
					fgVencto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,11,"{0}");
					fgVencto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,20,"{0}");
				}

				catch {
				}
				fgVencto.Cols[10].Format = "###,###,##0.00";
				fgVencto.Cols[11].Format = "###,###,##0.00";
				fgVencto.Cols[20].Format = "###,###,##0.00";
				fgVencto.Cols[21].Format = "###,###,##0.00";

				fgVencto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,10,"Total Geral");
				fgVencto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,11,"Total Geral");
				fgVencto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,20,"Total Geral");
				fgVencto.AutoSizeCols();
			}
			else if (GuiaEmissao.IsSelected)
			{
				fgEmissao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
				try
				{
					fgEmissao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,10,"{0}");
					fgEmissao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,11,"{0}");
				}
				catch {
				}
				fgEmissao.Cols[10].Format = "###,###,##0.00";
				fgEmissao.Cols[11].Format = "###,###,##0.00";
				fgEmissao.Cols[20].Format = "###,###,##0.00";
				fgEmissao.Cols[21].Format = "###,###,##0.00";

				fgEmissao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,10,"Total Geral");
				fgEmissao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,11,"Total Geral");
				fgEmissao.AutoSizeCols();
			}
			else if (GuiaCurvaABC.IsSelected)
			{
				fgCurvaABC.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);

				fgCurvaABC.Cols[3].Format = "###,###,##0.00";
				fgCurvaABC.Cols[4].Format = "###,###,##0.00";
				fgCurvaABC.Cols[5].Format = "###,###,##0.00";
				fgCurvaABC.Cols[6].Format = "###,###,##0.00";
				fgCurvaABC.Cols[7].Format = "###,###,##0.00";

				fgCurvaABC.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,3,"Total Geral");
				fgCurvaABC.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,4,"Total Geral");
				fgCurvaABC.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,5,"Total Geral");
				fgCurvaABC.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,6,"Total Geral");
				fgCurvaABC.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,7,"Total Geral");
				fgCurvaABC.AutoSizeCols();
			}
			else if (GuiaContaBanco.IsSelected)
			{
				fgContaBanco.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);

				try
				{
					fgContaBanco.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,10,"{0}");
					fgContaBanco.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,11,"{0}");
				}
				catch {
				}
				fgContaBanco.Cols[10].Format = "###,###,##0.00";
				fgContaBanco.Cols[11].Format = "###,###,##0.00";
				fgContaBanco.Cols[19].Format = "###,###,##0.00";
				fgContaBanco.Cols[20].Format = "###,###,##0.00";

				fgContaBanco.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,10,"Total Geral");
				fgContaBanco.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,11,"Total Geral");
				fgContaBanco.AutoSizeCols();
			}
			else if (GuiaCliente.IsSelected)
			{
				fgCliente.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);

				try
				{
					fgCliente.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,9,"{0}");
					fgCliente.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,10,"{0}");
				}
				catch {
				}
				fgCliente.Cols[9].Format = "###,###,##0.00";
				fgCliente.Cols[10].Format ="###,###,##0.00";
				fgCliente.Cols[19].Format = "###,###,##0.00";
				fgCliente.Cols[20].Format = "###,###,##0.00";

				fgCliente.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,9,"Total Geral");
				fgCliente.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,10,"Total Geral");
				fgCliente.AutoSizeCols();
			}
			else if (GuiaCidade.IsSelected)
			{
				fgCidade.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);

				try
				{
					fgCidade.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,9,"{0}");
					fgCidade.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,10,"{0}");
				}
				catch 
				{
				}
				fgCidade.Cols[9].Format = "###,###,##0.00";
				fgCidade.Cols[10].Format ="###,###,##0.00";
				fgCidade.Cols[19].Format = "###,###,##0.00";
				fgCidade.Cols[20].Format = "###,###,##0.00";
				
				fgCidade.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,9,"Total Geral");
				fgCidade.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,10,"Total Geral");
				fgCidade.AutoSizeCols();

			}
			else if (GuiaCobranca.IsSelected)
			{
				fgCobranca.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);

				try
				{
					fgCobranca.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,9,"{0}");
					fgCobranca.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,10,"{0}");
				}
				catch 
				{
				}
				fgCobranca.Cols[9].Format = "###,###,##0.00";
				fgCobranca.Cols[10].Format ="###,###,##0.00";
				fgCobranca.Cols[18].Format = "###,###,##0.00";
				fgCobranca.Cols[19].Format = "###,###,##0.00";
				
				fgCobranca.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,9,"Total Geral");
				fgCobranca.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,10,"Total Geral");
				fgCobranca.AutoSizeCols();

			}
			else if (GuiaContaReceita.IsSelected)
			{
				fgContaCusto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);

				try
				{
					fgContaCusto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,9,"{0}");
					fgContaCusto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,0,2,10,"{0}");
				}
				catch 
				{
				}
				fgContaCusto.Cols[9].Format = "###,###,##0.00";
				fgContaCusto.Cols[10].Format ="###,###,##0.00";
				fgContaCusto.Cols[19].Format = "###,###,##0.00";
				fgContaCusto.Cols[20].Format = "###,###,##0.00";
				
				fgContaCusto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,9,"Total Geral");
				fgContaCusto.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum,-1,-1,10,"Total Geral");
				fgContaCusto.AutoSizeCols();
			}
		}
	}
}
