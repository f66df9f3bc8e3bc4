/*
 * Handles the print and chart buttons of a payables report form, and refills the supplier combo
 * box from text typed in a search box. Both button handlers test the report tabs in a fixed order
 * and act only on the first selected tab they find, so a later tab is reached only when the
 * earlier ones are not selected. Printing builds one header string from a company lookup, the
 * form's start and end date boxes and the current time, then hands it to the chosen grid. The
 * chart button passes a prepared DataTable and two column names to a new chart window. The search
 * handlers each build a SQL query around the typed text and load its rows into the same combo.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using DataTree;
using Telerik.WinControls;
using Belvebex;

namespace Belvebex
{
	public partial class FormRelContasPagar : Form
	{
		private void BtImprimir_1_Click(object sender, EventArgs e)
		{
			// Fit-to-page-width and the page setup and print dialogs apply to every tab, so all
			// branches share this one flag set.
			PrintGridFlags flags = PrintGridFlags.FitToPageWidth | PrintGridFlags.ShowPageSetupDialog | PrintGridFlags.ShowPrintDialog;
			string empFantasia = "";
			// The query joins the company's display name with its company and branch codes, so
			// fantasia "LOJA", empresa 1 and filial 2 give "LOJA(1/2)". It runs before any tab is
			// checked, so it runs even when no tab matches and nothing is printed.
			empFantasia = this.Classe.DBRetornaValor(string.Concat(new object[] { "Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = ", this._empresa, " and filial = ", this._filial }));
			// Each branch repeats the same steps with a different grid: set a small bold header
			// font and an italic footer font, build the header, print under the "rel2425" name,
			// then return.
			if (this.GuiaVencto.IsSelected)
			{
				this.fgVencto.PrintParameters.HeaderFont = new Font("Arial Narrow", 6f, FontStyle.Bold);
				this.fgVencto.PrintParameters.FooterFont = new Font("Arial Narrow", 6f, FontStyle.Italic);
				C1FlexDataTree c1FlexDataTree = this.fgVencto;
				// Convert.ToDateTime throws a FormatException if either date box holds text that
				// is not a date, which stops the print before any dialog opens. Dates use the
				// current culture's short format, and string.Concat turns DateTime.Now into text
				// with its default format.
				object[] objArray = new object[] { empFantasia, "  [2425] Contas a pagar no período de: ", Convert.ToDateTime(this.data_inicial.Text).ToShortDateString(), " à ", Convert.ToDateTime(this.data_final.Text).ToShortDateString(), "\t\tImpresso em: ", DateTime.Now };
				// The grid fills the footer's {0} and {1} placeholders with the page number and
				// page count at print time.
				c1FlexDataTree.PrintGrid("rel2425", flags, string.Concat(objArray), "\t - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}
			if (this.GuiaEmissao.IsSelected)
			{
				this.fgEmissao.PrintParameters.HeaderFont = new Font("Arial Narrow", 6f, FontStyle.Bold);
				this.fgEmissao.PrintParameters.FooterFont = new Font("Arial Narrow", 6f, FontStyle.Italic);
				C1FlexDataTree _C1FlexDataTree = this.fgEmissao;
				object[] objArray1 = new object[] { empFantasia, "  [2425] Contas a pagar no período de: ", Convert.ToDateTime(this.data_inicial.Text).ToShortDateString(), " à ", Convert.ToDateTime(this.data_final.Text).ToShortDateString(), "\t\tImpresso em: ", DateTime.Now };
				_C1FlexDataTree.PrintGrid("rel2425", flags, string.Concat(objArray1), "\t - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}
			if (this.GuiaCurvaABC.IsSelected)
			{
				this.fgCurvaABC.PrintParameters.HeaderFont = new Font("Arial Narrow", 6f, FontStyle.Bold);
				this.fgCurvaABC.PrintParameters.FooterFont = new Font("Arial Narrow", 6f, FontStyle.Italic);
				C1FlexDataTree c1FlexDataTree1 = this.fgCurvaABC;
				object[] objArray2 = new object[] { empFantasia, "  [2425] Contas a pagar no período de: ", Convert.ToDateTime(this.data_inicial.Text).ToShortDateString(), " à ", Convert.ToDateTime(this.data_final.Text).ToShortDateString(), "\t\tImpresso em: ", DateTime.Now };
				c1FlexDataTree1.PrintGrid("rel2425", flags, string.Concat(objArray2), "\t - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}
			if (this.GuiaContaBanco.IsSelected)
			{
				this.fgContaBanco.PrintParameters.HeaderFont = new Font("Arial Narrow", 6f, FontStyle.Bold);
				this.fgContaBanco.PrintParameters.FooterFont = new Font("Arial Narrow", 6f, FontStyle.Italic);
				C1FlexDataTree c1FlexDataTree2 = this.fgContaBanco;
				object[] objArray3 = new object[] { empFantasia, "  [2425] Contas a pagar no período de: ", Convert.ToDateTime(this.data_inicial.Text).ToShortDateString(), " à ", Convert.ToDateTime(this.data_final.Text).ToShortDateString(), "\t\tImpresso em: ", DateTime.Now };
				c1FlexDataTree2.PrintGrid("rel2425", flags, string.Concat(objArray3), "\t - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}
			if (this.GuiaCliente.IsSelected)
			{
				this.fgCliente.PrintParameters.HeaderFont = new Font("Arial Narrow", 6f, FontStyle.Bold);
				this.fgCliente.PrintParameters.FooterFont = new Font("Arial Narrow", 6f, FontStyle.Italic);
				C1FlexDataTree _C1FlexDataTree1 = this.fgCliente;
				object[] objArray4 = new object[] { empFantasia, "  [2425] Contas a pagar no período de: ", Convert.ToDateTime(this.data_inicial.Text).ToShortDateString(), " à ", Convert.ToDateTime(this.data_final.Text).ToShortDateString(), "\t\tImpresso em: ", DateTime.Now };
				_C1FlexDataTree1.PrintGrid("rel2425", flags, string.Concat(objArray4), "\t - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}
			if (this.GuiaCidade.IsSelected)
			{
				this.fgCidade.PrintParameters.HeaderFont = new Font("Arial Narrow", 6f, FontStyle.Bold);
				this.fgCidade.PrintParameters.FooterFont = new Font("Arial Narrow", 6f, FontStyle.Italic);
				C1FlexDataTree _C1FlexDataTree2 = this.fgCidade;
				object[] objArray5 = new object[] { empFantasia, "  [2425] Contas a pagar no período de: ", Convert.ToDateTime(this.data_inicial.Text).ToShortDateString(), " à ", Convert.ToDateTime(this.data_final.Text).ToShortDateString(), "\t\tImpresso em: ", DateTime.Now };
				_C1FlexDataTree2.PrintGrid("rel2425", flags, string.Concat(objArray5), "\t - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}
			if (this.GuiaCobranca.IsSelected)
			{
				this.fgCobranca.PrintParameters.HeaderFont = new Font("Arial Narrow", 6f, FontStyle.Bold);
				this.fgCobranca.PrintParameters.FooterFont = new Font("Arial Narrow", 6f, FontStyle.Italic);
				C1FlexDataTree c1FlexDataTree3 = this.fgCobranca;
				object[] objArray6 = new object[] { empFantasia, "  [2425] Contas a pagar no período de: ", Convert.ToDateTime(this.data_inicial.Text).ToShortDateString(), " à ", Convert.ToDateTime(this.data_final.Text).ToShortDateString(), "\t\tImpresso em: ", DateTime.Now };
				c1FlexDataTree3.PrintGrid("rel2425", flags, string.Concat(objArray6), "\t - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}
			// The tab named GuiaContaReceita prints the fgContaCusto grid. This last branch has no
			// return because nothing follows it.
			if (this.GuiaContaReceita.IsSelected)
			{
				this.fgContaCusto.PrintParameters.HeaderFont = new Font("Arial Narrow", 6f, FontStyle.Bold);
				this.fgContaCusto.PrintParameters.FooterFont = new Font("Arial Narrow", 6f, FontStyle.Italic);
				C1FlexDataTree _C1FlexDataTree3 = this.fgContaCusto;
				object[] objArray7 = new object[] { empFantasia, "  [2425] Contas a pagar no período de: ", Convert.ToDateTime(this.data_inicial.Text).ToShortDateString(), " à ", Convert.ToDateTime(this.data_final.Text).ToShortDateString(), "\t\tImpresso em: ", DateTime.Now };
				_C1FlexDataTree3.PrintGrid("rel2425", flags, string.Concat(objArray7), "\t - Página {0} de {1}\tBelvebex Tecnologia");
			}
		}

		/// <summary>
		/// Opens a chart window for the selected tab's data. Show opens it modelessly, so this form
		/// stays usable while the chart is open.
		/// </summary>
		private void BtGrafico_Click(object sender, EventArgs e)
		{
			FormGrafico formGrafico = new FormGrafico();
			if (this.GuiaVencto.IsSelected)
			{
				formGrafico.dt = new System.Data.DataTable();
				formGrafico.dt = this.dtVenctoGrafico;
				// Each branch pairs its own grouping column as CampoX with valor_aberto as CampoY,
				// set on the table just assigned to dt.
				formGrafico.CampoX = "vencto";
				formGrafico.CampoY = "valor_aberto";
				formGrafico.Show();
				return;
			}
			if (this.GuiaEmissao.IsSelected)
			{
				formGrafico.dt = new System.Data.DataTable();
				formGrafico.dt = this.dtEmissaoGrafico;
				formGrafico.CampoX = "emissao";
				formGrafico.CampoY = "valor_aberto";
				formGrafico.Show();
				return;
			}
			if (this.GuiaCurvaABC.IsSelected)
			{
				formGrafico.dt = new System.Data.DataTable();
				formGrafico.dt = this.dtCurvaABCGrafico;
				// The curve ABC branch uses emissao as CampoX, the same column as the GuiaEmissao
				// branch, but takes its data from dtCurvaABCGrafico.
				formGrafico.CampoX = "emissao";
				formGrafico.CampoY = "valor_aberto";
				formGrafico.Show();
				return;
			}
			if (this.GuiaContaBanco.IsSelected)
			{
				formGrafico.dt = new System.Data.DataTable();
				formGrafico.dt = this.dtContaBancoGrafico;
				formGrafico.CampoX = "conta_banco";
				formGrafico.CampoY = "valor_aberto";
				formGrafico.Show();
				return;
			}
			if (this.GuiaCliente.IsSelected)
			{
				formGrafico.dt = new System.Data.DataTable();
				formGrafico.dt = this.dtClienteGrafico;
				formGrafico.CampoX = "nome_cliente";
				formGrafico.CampoY = "valor_aberto";
				formGrafico.Show();
				return;
			}
			if (this.GuiaCidade.IsSelected)
			{
				formGrafico.dt = new System.Data.DataTable();
				formGrafico.dt = this.dtCidadeGrafico;
				formGrafico.CampoX = "desc_cidade";
				formGrafico.CampoY = "valor_aberto";
				formGrafico.Show();
				return;
			}
			if (this.GuiaCobranca.IsSelected)
			{
				formGrafico.dt = new System.Data.DataTable();
				formGrafico.dt = this.dtCobrancaGrafico;
				formGrafico.CampoX = "desc_cobranca";
				formGrafico.CampoY = "valor_aberto";
				formGrafico.Show();
				return;
			}
			// As in printing, GuiaContaReceita is paired with the dtContaCustoGrafico table and
			// the desc_conta_custo column.
			if (this.GuiaContaReceita.IsSelected)
			{
				formGrafico.dt = new System.Data.DataTable();
				formGrafico.dt = this.dtContaCustoGrafico;
				formGrafico.CampoX = "desc_conta_custo";
				formGrafico.CampoY = "valor_aberto";
				formGrafico.Show();
			}
		}

		/// <summary>
		/// Runs on every change to tbCliente, so each keystroke re-queries the database and refills
		/// cbCliente.
		/// </summary>
		private void tbCliente_TextChanged(object sender, EventArgs e)
		{
			string strSql = string.Concat(new string[] { " select codigo, decode(nome_fantasia,null,nome,nome_fantasia)||' ('||codigo||')' nome  from v_cpag_fornecedor  where baixa is null  and decode(nome_fantasia,null,nome,nome_fantasia) like upper('%", this.tbCliente.Text.Replace("'", "''"), "%') union all  select -1 codigo, 'Todos os clientes' nome from dual  order by 2" });
			// The column names passed here, codigo for the value and nome for the display text,
			// match the aliases in the query.
			Belvebex.Default.PreencherCbo(this.cbCliente, "codigo", "nome", strSql);
		}

		private void btPesqCliCnpj_Click(object sender, EventArgs e)
		{
			// Matches the typed text against cpf_cnpj as typed, without upper(), and puts the
			// document number in parentheses instead of the code. Unlike the text-changed search,
			// it adds no -1 row.
			string strSql = string.Concat(new string[] { " select codigo, decode(nome_fantasia,null,nome,nome_fantasia)||' ('||cpf_cnpj||')' nome  from v_cpag_fornecedor  where baixa is null  and cpf_cnpj like ('%", this.tbCliente.Text.Replace("'", "''"), "%') order by 2" });
			Belvebex.Default.PreencherCbo(this.cbCliente, "codigo", "nome", strSql);
		}

		private void btPesqCliFant_Click(object sender, EventArgs e)
		{
			// Runs the same name search as typing in tbCliente, but only when the button is
			// clicked and without the -1 row.
			string strSql = string.Concat(new string[] { " select codigo, decode(nome_fantasia,null,nome,nome_fantasia)||' ('||codigo||')' nome  from v_cpag_fornecedor  where baixa is null  and decode(nome_fantasia,null,nome,nome_fantasia) like upper('%", this.tbCliente.Text.Replace("'", "''"), "%') order by 2" });
			Belvebex.Default.PreencherCbo(this.cbCliente, "codigo", "nome", strSql);
		}

		private void btPesqCliRaz_Click(object sender, EventArgs e)
		{
			// Reverses the decode order, so both the label and the match use nome and fall back to
			// nome_fantasia only when nome is null.
			string strSql = string.Concat(new string[] { " select codigo, decode( nome, null, nome_fantasia, nome)||' ('||codigo||')' nome  from v_cpag_fornecedor  where baixa is null  and decode( nome, null, nome_fantasia, nome) like upper('%", this.tbCliente.Text.Replace("'", "''"), "%') order by 2" });
			Belvebex.Default.PreencherCbo(this.cbCliente, "codigo", "nome", strSql);
		}

		/// <summary>
		/// Disposes the components container only when called through Dispose rather than from the
		/// finalizer, then lets the base Form release its own resources.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && this.components != null)
			{
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}
	}
}
