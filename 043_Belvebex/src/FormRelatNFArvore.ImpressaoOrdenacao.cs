/*
 * Prints the report on whichever tab of the form is selected, and re-sorts the five ABC-curve
 * grids and recomputes their totals. The print handler first prepares the shared print flags,
 * fonts, a company label read from the database and the note-type text. It then walks the tab
 * checks in a fixed order: the C1FlexGrid tabs print with a header built from the date range and
 * print time, while the two Telerik grids open their own print preview. The sort handlers share
 * the order, _ultimaColuna and _ultimaGrade fields, so the direction a click sorts in depends on
 * what the previous click on any curve grid left in them.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Printing;
using C1.Win.C1FlexGrid;
using Telerik.WinControls.Data;
using Telerik.WinControls.UI;


namespace Belvebex
{ 
	public partial class FormRelatNFArvore : Form
	{
		#region BtImprimir

		/// <summary>
		/// Runs the print path for the selected tab. The checks above GuiaCFOP have no return, so
		/// control goes on to the later checks after printing; from GuiaCFOP onward each match
		/// prints and returns, so at most one of those prints.
		/// </summary>
		private void BtImprimir_1_Click(object sender, System.EventArgs e)
		{
			// FitToPageWidth scales the columns to one page width, and ShowPageSetupDialog lets
			// the user adjust page settings before printing; every PrintGrid call below reuses
			// these same flags.
			PrintGridFlags flags = PrintGridFlags.FitToPageWidth |
								PrintGridFlags.ShowPageSetupDialog;

			// These fonts are set only on fg's PrintParameters, so the other C1FlexGrid grids
			// printed below keep whatever header and footer fonts they already have.
			fg.PrintParameters.HeaderFont = new Font("Arial Narrow", 6, FontStyle.Bold);
			fg.PrintParameters.FooterFont = new Font("Arial Narrow", 6, FontStyle.Italic);

			string EmpresaAtual = "";
			// Builds a label of the form fantasia(empresa/filial) for the current _empresa and
			// _filial, e.g. a row with empresa 1 and filial 2 gives name(1/2); it opens every
			// C1FlexGrid header below.
			EmpresaAtual = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);

			string TipoNota = "Tipo de Nota: " + cbTipoNota.Text;

			// Tabs in the header split it into left, centre and right parts, so the title sits
			// left and the print time right. Convert.ToDateTime throws FormatException if
			// data_inicial or data_final holds text that is not a date, and ToShortDateString
			// keeps only the date. In the footer, {0} and {1} become the page number and page
			// count.
			if (this.GuiaNotas.IsSelected == true){
				fg.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Faturamento no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
			}

            // The Telerik grids open their own preview and are not given flags, EmpresaAtual,
            // TipoNota or the date range.
            if (this.GuiaPersonalizada.IsSelected == true)
            {
                this.radGridCfop.PrintPreview();
            }

			if (this.GuiaMetaSegmento.IsSelected == true) {
				this.radGridMeta.PrintPreview();
			}

			if (this.GuiaTipoInsc.IsSelected == true){
				fgTipoInsc.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Notas por Tipo Inscrição Estadual no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
			}

			// This header joins its parts with plain spaces instead of tabs, so company, title and
			// print time are not split into separate aligned parts.
			if (this.GuiaNFProdutosSTIPI.IsSelected == true){
				fgProdutoNFSTIPI.PrintGrid("rel0217", flags, EmpresaAtual + " [0217] Faturamento no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + " Impresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
			}

			if (this.GuiaCFOP.IsSelected == true){
				fgCFOP.PrintGrid("rel0217", flags, EmpresaAtual + " [0217] Notas por CFOP no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + " Impresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				// From this check on, each matching tab prints and returns, so the checks after it
				// are skipped.
				return;
			}

			if (this.GuiaProdutos.IsSelected == true){
				fgProduto.PrintGrid("rel0217", flags, EmpresaAtual + " [0217] Faturamento por produto no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			if (this.GuiaCurvaProdutos.IsSelected == true){
				fgCurvaProduto.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Curva ABC de produtos (NF) no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia"); 
				return;
			}

			if (this.GuiaCurvaABCClientes.IsSelected == true){
				fgCurvaClientes.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Curva ABC Clientes (NF) no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + " Impresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			if (this.GuiaCurvaABCSegmento.IsSelected == true){
				fgCurvaSegmento.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Curva ABC Segmento (NF) no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + " Impresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			if (this.GuiaCurvaGrupoEconomico.IsSelected == true){
				fgCurvaGrupoEconomico.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Curva ABC Grupo Economico (NF) no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + " Impresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			if (this.GuiaCurvaABCRepresentante.IsSelected == true){
				fgCurvaRepresentante.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Curva ABC Representante (NF) no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + " Impresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			if (this.GuiaAnaliseFamilia.IsSelected == true){
				fgCurvaFamiliaProduto.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Análise família de produtos (NF) no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			if (this.GuiaPedidosEmissao.IsSelected == true){
				fgEmissao.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Faturamento emitido no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			if (this.GuiaPedidosCliente.IsSelected == true){
				fgCliente.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Faturamento por cliente no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			if (this.GuiaRepresentante.IsSelected == true){
				fgRepresentante.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Faturamento por representante no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			if (this.GuiaPedidosSituacao.IsSelected == true){
				fgSituacao.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Faturamento por situação no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			if (this.GuiaPedidosCidade.IsSelected == true){
				fgCidade.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Faturamento por cidade no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			if (this.GuiaCidadeProduto.IsSelected == true){
				fgCidadeProduto.PrintGrid("rel0217", flags, EmpresaAtual + " [0217] Faturamento cidade/produto no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
				return;
			}

			// Last check in the chain; no return is needed because the method ends right after it.
			if (this.GuiaPedidosEstado.IsSelected == true){
				fgEstado.PrintGrid("rel0217", flags, EmpresaAtual + "  [0217] Faturamento por estado no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now), "\t" + TipoNota + " - Página {0} de {1}\tBelvebex Tecnologia");
			}
		}
		#endregion
        #region Totalizadores
        /// <summary>
        /// The order, _ultimaColuna and _ultimaGrade fields are shared by all five curve grids;
        /// a click on another curve grid starts at Descending.
        /// </summary>
        private void fgCurvaProduto_AfterSort(object sender, C1.Win.C1FlexGrid.SortColEventArgs e)
		{
			// Only the same column on the same grid flips the direction; any other column or grid
			// resets it to Descending. Example: starting after a click elsewhere, clicking column
			// 4 on fgCurvaProduto three times gives Descending, Ascending, Descending.
			if (e.Col == this._ultimaColuna && this._ultimaGrade == fgCurvaProduto){
				if (order == SortFlags.Descending){
					order = SortFlags.Ascending;
				}else{
					order = SortFlags.Descending;
				}
			}else{
				order = SortFlags.Descending;
			}
			// Stored before sorting, so the next AfterSort on any of the curve grids compares
			// against this click.
			this._ultimaColuna = e.Col;
			this._ultimaGrade = fgCurvaProduto;
			// Sorts again with the computed direction, replacing the order the grid's own sort
			// produced, and only then runs TotalizaLinhasCurvaProduto, so it works on the rows in
			// their final order.
			fgCurvaProduto.Sort(order, e.Col);
			TotalizaLinhasCurvaProduto();
		}

		private void fgCurvaClientes_AfterSort(object sender, C1.Win.C1FlexGrid.SortColEventArgs e)
		{
			// Same toggle as for fgCurvaProduto, but compared against fgCurvaClientes. Example:
			// clicking column 4 here right after column 4 on fgCurvaProduto still gives
			// Descending, because _ultimaGrade differs.
			if (e.Col == this._ultimaColuna && this._ultimaGrade == fgCurvaClientes){
				if (order == SortFlags.Descending){
					order = SortFlags.Ascending;
				}else{
					order = SortFlags.Descending;
				}
			}else{
				order = SortFlags.Descending;
			}
			this._ultimaColuna = e.Col;
			this._ultimaGrade = fgCurvaClientes;
			// Re-sort first and total second; swapping these would run TotalizaLinhasCurvaCliente
			// on the grid's earlier row order.
			fgCurvaClientes.Sort(order, e.Col);
			TotalizaLinhasCurvaCliente();
		}

		private void fgCurvaSegmento_AfterSort(object sender, C1.Win.C1FlexGrid.SortColEventArgs e)
		{
			// Toggles against fgCurvaSegmento; the order value left by another curve grid is
			// ignored here, because a grid change always resets to Descending.
			if (e.Col == this._ultimaColuna && this._ultimaGrade == fgCurvaSegmento){
				if (order == SortFlags.Descending){
					order = SortFlags.Ascending;
				}else{
					order = SortFlags.Descending;
				}
			}else{
				order = SortFlags.Descending;
			}
			this._ultimaColuna = e.Col;
			this._ultimaGrade = fgCurvaSegmento;
			// Applies the chosen direction before TotalizaLinhasCurvaSegmento, so the totalling
			// follows the displayed order.
			fgCurvaSegmento.Sort(order, e.Col);
			TotalizaLinhasCurvaSegmento();
		}

		private void fgCurvaGrupoEconomico_AfterSort(object sender, C1.Win.C1FlexGrid.SortColEventArgs e)
		{
			// Toggles against fgCurvaGrupoEconomico. Example: if order is Descending from a second
			// click elsewhere, the first click here still yields Descending rather than flipping
			// it.
			if (e.Col == this._ultimaColuna && this._ultimaGrade == fgCurvaGrupoEconomico){
				if (order == SortFlags.Descending){
					order = SortFlags.Ascending;
				}else{
					order = SortFlags.Descending;
				}
			}else{
				order = SortFlags.Descending;
			}
			this._ultimaColuna = e.Col;
			this._ultimaGrade = fgCurvaGrupoEconomico;
			// Re-sorts and then calls TotalizaLinhasCurvaGrupoEconomico, keeping the same
			// sort-then-total order as the other curve grids.
			fgCurvaGrupoEconomico.Sort(order, e.Col);
			TotalizaLinhasCurvaGrupoEconomico();
		}

		private void fgCurvaRepresentante_AfterSort(object sender, C1.Win.C1FlexGrid.SortColEventArgs e)
		{
			// Toggles against fgCurvaRepresentante, the fifth grid that shares _ultimaColuna and
			// _ultimaGrade; a click here overwrites both for the other four.
			if (e.Col == this._ultimaColuna && this._ultimaGrade == fgCurvaRepresentante){
				if (order == SortFlags.Descending){
					order = SortFlags.Ascending;
				}else{
					order = SortFlags.Descending;
				}
			}else{
				order = SortFlags.Descending;
			}
			this._ultimaColuna = e.Col;
			this._ultimaGrade = fgCurvaRepresentante;
			// Sorts with the chosen direction, then TotalizaLinhasCurvaRepres runs on the rows in
			// their final order.
			fgCurvaRepresentante.Sort(order, e.Col);
			TotalizaLinhasCurvaRepres();
		}

        #endregion
    }
}
