/*
 * Builds the synthetic monthly report in the fg grid, and routes the query button to the report
 * for whichever tab is selected. For the synthetic tab, the click handler checks the date span and
 * PlanilhaSintetico then runs the chain. GetDataSource runs a stored procedure and reads
 * temp_rel_1097 into the shared ds and dt fields. valoresTotais sums each month column of dt into
 * totalMes, and the grid fills each percent column with each row's share of that month's total.
 * Subtotals then add a grand total and one level per account tier, and LabelsDatas titles the
 * month columns and hides those past the period.
 */
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using C1.Win.C1Command;
using SControle;
using System;
using System.Data;
using System.Drawing;
using System.Drawing.Text;
using System.Windows.Forms;
using System.Data.OleDb;
using System.Data.OracleClient;
using C1.Win.C1FlexGrid.Util;
using C1.Win.C1SuperTooltip;
using C1.Win.C1List;
using ClasseBelvebex;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using Telerik.WinControls;
using Telerik.WinControls.UI;
using Telerik.WinControls.UI.Export;

namespace Belvebex
{
	public partial class FormReceitaDespesa : Form
	{
		/// <summary>
		/// Picks the report from the selected tab. On the analytic tab, mostraSetor equal to "N"
		/// chooses the report without sectors and any other value chooses the per-sector one. Only
		/// the synthetic branch, the final else, checks the dates before building.
		/// </summary>
		private void BtGerarConsulta_1_Click ( object sender , EventArgs e )
			{
			if ( GuiaAnalitico.IsSelected ) {
				if ( mostraSetor == "N" ) {
					PlanilhaDespesas () ;
					}
				else {
					PlanilhaDespesasSetor () ;
					}
				}
			else if ( GuiaAgrupador.IsSelected ) {
				PlanilhaAgrupadora () ;
				}
			else if ( GuiaFinanceiro.IsSelected ) {
				PlanilhaDespesasFinanceiro () ;
				}
			else {
				// A date that fails to parse leaves result at DateTime.MinValue. An unreadable
				// start date gives a span far over 366 days, an unreadable end date gives a
				// negative one, and two unreadable dates give zero, so each case is stopped below.
				DateTime result ;
				DateTime.TryParse ( data_inicial.Text , out result ) ;
				DateTime dt_ini = result ;
				DateTime.TryParse ( data_final.Text , out result ) ;
				DateTime dt_fim = result ;
				TimeSpan ts ;
				ts = dt_fim.Subtract ( dt_ini ) ;
				// Days counts whole days between the two dates. A whole non-leap year from its
				// first to its last day is 364 days and passes, while 367 days or more is refused.
				if ( ts.Days > 366 ) {
					MessageBox.Show ( "O período para o relatório sintético não pode ser superior a 12 meses" ) ;
					return ;
					}
				else {
					// Equal dates give 0 days and are refused here, so the period has to span at
					// least two calendar days.
					if ( ts.Days < 1 ) {
						MessageBox.Show ( "O período para o relatório precisa ser superior a 12 meses" ) ;
						return ;
						}
					}

				PlanilhaSintetico () ;
				}

			}

		/// <summary>
		/// Fills the shared ds and dt fields in two steps: the stored procedure call, then a select
		/// joined against the account plan. It returns dt, the same table valoresTotais later sums.
		/// </summary>
		private DataTable GetDataSource ()
			{
			// Empties every table in ds. Fill appends to an existing EMP table, so without this a
			// second query would stack its rows on top of the previous ones.
			ds . Clear () ;
			OracleConnection conn = Classe . ConexaoBanco () ;
			OracleCommand cmd = Classe . ConexaoComando ( "pkgBelvebex.p_gera_1097_sintetico" ) ;
			cmd . Connection = conn ;
			cmd . CommandType = CommandType . StoredProcedure ;
			// Company and branch come from saved connection settings. The chosen branch, date
			// filter kind, expense type, company group and supplier text come from the form
			// controls, the dates go as the text typed, and p_conta is always sent as null.
			cmd . Parameters . Add ( "p_empresa" , OracleType . Number , 20 ) . Value = BelvebexConecta.Default . CodigoEmpresa ;
			cmd . Parameters . Add ( "p_filial" , OracleType . Number , 20 ) . Value = BelvebexConecta.Default . CodigoFilial ;
			cmd . Parameters . Add ( "p_filial_escolhida" , OracleType . Number , 20 ) . Value = cbFilial . SelectedValue ;
			cmd . Parameters . Add ( "p_data_inicial" , OracleType . DateTime ) . Value = data_inicial . Text ;
			cmd . Parameters . Add ( "p_data_final" , OracleType . DateTime ) . Value = data_final . Text ;
			cmd . Parameters . Add ( "p_conta" , OracleType . Number , 20 ) . Value = DBNull.Value ;
			cmd . Parameters . Add ( "p_tipo_data_filtrar" , OracleType . Number , 20 ) . Value = cbFiltrarData . SelectedValue ;
			cmd . Parameters . Add ( "p_tipo_despesa" , OracleType . VarChar , 1 ) . Value = cbTipoDespesa . SelectedValue ;
			cmd . Parameters . Add ( "p_grupo_empresa" , OracleType . Number , 2 ) . Value = cbGrupoEmpresas . SelectedValue ;
			cmd . Parameters . Add ( "p_fornecedor" , OracleType . VarChar , 100 ) . Value = TxtParteNome.Text ;
			// A failed procedure call only closes the connection and shows the message. The method
			// then still goes on to the select below.
			try {
				conn . Open () ;
				cmd . ExecuteNonQuery () ;
				conn . Close () ;
				}
			catch ( Exception ex ) {
				conn . Close () ;
				MessageBox.Show ( "Erro na geração dos dados: " + ex ) ;
				}

			// With Check_receitas ticked no filter is added and rows of every tipo come back.
			// Otherwise only tipo 1 rows are kept. The decode below labels tipo 0 as receitas.
			string despesa = "" ;
			if ( Check_receitas.Checked == true ) {
				despesa = "" ;
				}
			else {
				despesa = " and a.tipo = 1" ;
				}

			// Each level column reads code, hyphen, title, and a level code of 0 takes a fixed
			// label by tipo; for example, nivel_1 = 0 with tipo = 1 gives "0-Despesas sem conta de
			// custo". The (+) outer joins keep rows whose level has no match in cust_plano_contas.
			// The zero percent_n columns only reserve columns for PlanilhaSintetico to fill. After
			// the grid's fixed column, valor_1 lands at grid column 6 and percent_1 at 7, up to
			// percent_12 at 29, and the percent loop and LabelsDatas count on that layout.
			string mysqlselect = "select a.nivel_1||'-'||decode(a.nivel_1,0,decode(a.tipo,0,'Receitas sem conta de custo','Despesas sem conta de custo'),b.titulo) nivel_1," + "  a.nivel_2||'-'||decode(a.nivel_2,0,decode(a.tipo,0,'Receitas sem conta de custo','Despesas sem conta de custo'),c.titulo) nivel_2," + "  a.nivel_3||'-'||decode(a.nivel_3,0,decode(a.tipo,0,'Receitas sem conta de custo','Despesas sem conta de custo'),d.titulo) nivel_3," + "  a.codigo_conta, a.codigo_conta||' - '||a.descricao descricao," + "  a.valor_1, 0 percent_1, a.valor_2, 0 percent_2," + "  a.valor_3, 0 percent_3, a.valor_4, 0 percent_4, a.valor_5, 0 percent_5, a.valor_6, 0 percent_6, a.valor_7, 0 percent_7," + "  a.valor_8, 0 percent_8, a.valor_9, 0 percent_9, a.valor_10, 0 percent_10, a.valor_11, 0 percent_11, a.valor_12, 0 percent_12," + "  a.tipo " +
			" from temp_rel_1097 a, cust_plano_contas b, cust_plano_contas c, cust_plano_contas d" + " where a.empresa = b.empresa(+)" + "  and a.nivel_1 = b.codigo(+)" +
			"  and a.empresa = c.empresa(+)" + "  and a.nivel_2 = c.codigo(+)" + "  and a.empresa = d.empresa(+)" + "  and a.nivel_3 = d.codigo(+) " + despesa.ToString () +
			" order by a.tipo, a.codigo_conta";
			// The connection was closed after the procedure, so it is opened again here. An error
			// while opening is outside the try and reaches the caller.
			conn . Open () ;
			OracleCommand vendorSelCommand = null;
			try {
				vendorSelCommand = new OracleCommand ( mysqlselect , conn ) ;
				vendorSelCommand . CommandType = CommandType . Text ;
				adapter = new OracleDataAdapter ();
				// the variable name may appear confusing, but this is the one that retrieve data from table
				// to sum up
				adapter.SelectCommand = vendorSelCommand ;
				adapter.Fill ( ds , "EMP" ) ;
				dt = ds.Tables [ "EMP" ] ;
				string sortstring = "tipo, codigo_conta" ;
				// A bound DataTable is shown through its default view, so this sort keeps the grid
				// in the same order as the SQL order by.
				dt.DefaultView.Sort = sortstring ;
				}
			finally {
				if ( vendorSelCommand != null ) vendorSelCommand . Dispose () ;
				conn.Close ();
				}
			return dt ;
			}

		/// <summary>
		/// Writes a month title and a "%" title over each value and percent pair, starting at grid
		/// column 6 with one pair per month of the period, then hides every column after the last
		/// pair. The k-th pass titles the pair for valor_k with the k-th month counted from the
		/// start date.
		/// </summary>
		private void LabelsDatas ()
			{
			//label das datas (COLUNAS)
			DateTime dt ;
			DateTime.TryParse ( data_inicial.Text , out dt ) ;
			int mesIni = Convert.ToInt32 ( dt.Month ) ;
			int anoIni = dt.Year ;
			DateTime.TryParse ( data_final.Text , out dt ) ;
			int mesFim = Convert.ToInt32 ( dt.Month ) ;
			int anoFim = dt.Year ;
			int celula = 6 ;
			int ano = anoIni ;

			// A period that crosses a year end counts past 12. For example, a start month of 11
			// and an end month of 2 becomes 11 to 14, which gives four months. One that ends in
			// its start month of the next year gets the twelve months the grid holds.
			if ( mesFim < mesIni || anoFim > anoIni ) {
				mesFim = Math.Min ( mesFim + 12 , mesIni + 11 ) ;
				}

			int indexMes = mesIni ;
			int countMonth = 0 ;
			string title ;
			// For a period crossing a year end, i runs past 12 while indexMes holds the real
			// month. For November of one year to February of the next, i goes 11 to 14 and titles
			// November, December, January and February, the last two with the next year, in
			// columns 6, 8, 10 and 12.
			for ( int i = mesIni ; i <= mesFim ; i ++ ) {
				// TITULO DAS COLUNAS
				dt = new DateTime ( ano , indexMes , 1 , 0 , 0 , 0 , 0 ) ;
				// MMMM gives the full month name in the current culture.
				title = string . Format ( "{0:MMMM}" , dt ) + "/" + dt . Year ;
				fg [ 0 , celula ] = title ;
				fg [ 0 , celula + 1 ] = "%" ;
				fg . Cols [ celula ] . Width = 90 ;
				fg . Cols [ celula + 1 ] . Width = 80 ;
				celula = celula + 2 ;
				// The wrap is keyed on i, not indexMes. After the pass with i = 12 the next title
				// is January of the following year.
				if ( i == 12 ) {
					indexMes = 1 ;
					ano = ano + 1 ;
					}
				else {
					indexMes = indexMes + 1 ;
					}
				countMonth = countMonth + 1 ;
				}

			// In the four-month example countMonth is 4, so columns from 14 onward are hidden.
			// Since countMonth is at most 12, hideAfter is at most 30, which always reaches the
			// trailing tipo column.
			int hideAfter = 6 + countMonth * 2 ;
			for ( int i = hideAfter ; i <= fg . Cols . Count - 1 ; i ++ ) {
				fg . Cols [ i ] . Visible = false ;
				}
			}

		/// <summary>
		/// Sums each valor_n column over the rows of dt into totalMes[1] to totalMes[12], leaving
		/// index 0 aside, and their overall sum into valorDespesa. It reads dt, not the grid, so
		/// grid subtotal rows never enter these sums.
		/// </summary>
		private void valoresTotais ()
			{
			int i ;
			for ( i = 1 ; i <= 12 ; i ++ ) {
				totalMes [ i ] = 0 ;
				}

			object sumObject ;
			string where = "" ;
			valorDespesa = 0 ;
			// An empty filter sums every row. With no rows, Compute returns DBNull, whose text
			// does not parse, so TryParse leaves totalConvert at 0 and that month's total is 0.
			sumObject = dt . Compute ( "Sum(valor_1)" , where ) ;
			double totalConvert ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 1 ] = totalConvert ;
			sumObject = dt . Compute ( "Sum(valor_2)" , where ) ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 2 ] = totalConvert ;
			sumObject = dt . Compute ( "Sum(valor_3)" , where ) ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 3 ] = totalConvert ;
			sumObject = dt . Compute ( "Sum(valor_4)" , where ) ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 4 ] = totalConvert ;
			sumObject = dt . Compute ( "Sum(valor_5)" , where ) ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 5 ] = totalConvert ;
			sumObject = dt . Compute ( "Sum(valor_6)" , where ) ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 6 ] = totalConvert ;
			sumObject = dt . Compute ( "Sum(valor_7)" , where ) ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 7 ] = totalConvert ;
			sumObject = dt . Compute ( "Sum(valor_8)" , where ) ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 8 ] = totalConvert ;
			sumObject = dt . Compute ( "Sum(valor_9)" , where ) ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 9 ] = totalConvert ;
			sumObject = dt . Compute ( "Sum(valor_10)" , where ) ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 10 ] = totalConvert ;
			sumObject = dt . Compute ( "Sum(valor_11)" , where ) ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 11 ] = totalConvert ;
			sumObject = dt . Compute ( "Sum(valor_12)" , where ) ;
			double . TryParse ( sumObject . ToString () , out totalConvert ) ;
			totalMes [ 12 ] = totalConvert ;

			// Like the monthly totals, this adds every row returned, so with Check_receitas ticked
			// it mixes tipo 0 and tipo 1 values.
			for ( i = 1 ; i <= 12 ; i ++ ) {
				valorDespesa = valorDespesa + totalMes [ i ] ;
				}

			}

		/// <summary>
		/// Rebuilds the grid for the synthetic report in a fixed order. It binds the data, then
		/// computes totals and percentages while the grid holds only data rows, then adds subtotal
		/// rows, and finally sets titles, colours and the tree view.
		/// </summary>
		private void PlanilhaSintetico ()
			{
			this . Cursor = Cursors.AppStarting ;
			Cursor . Current = Cursors.AppStarting ;
			fg . Tree.Clear () ;
			fg . Clear () ;
			fg . AllowSorting = AllowSortingEnum . None ;
			// Nodes merging lets each subtotal row's caption spread over the empty cells next to
			// it.
			fg . AllowMerging = AllowMergingEnum . Nodes ;
			fg . SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum . Cell ;
			fg . Cols [ 0 ] . Width = fg . Cols . DefaultSize / 4 ;
			fg . Tree.Style = TreeStyleFlags . Complete ;
			fg . Tree . Column = 1 ;
			fg . Styles . Normal . Border . Style = BorderStyleEnum . None ;
			fg . Styles . Normal . Trimming = StringTrimming.EllipsisCharacter ;

			//STYLE
			CellStyle CS_INDEX = fg . Styles [ CellStyleEnum . Subtotal0 ] ;
			// Subtotal0 styles the grand total row from level 0 below. Subtotal1 to Subtotal3
			// style the nivel_1 to nivel_3 group rows, going from gold to the lightest yellow as
			// the level deepens.
			CS_INDEX . BackColor = Color.Black ;
			CS_INDEX . ForeColor = Color.White ;
			CellStyle CS_GERAL = fg . Styles [ CellStyleEnum . Subtotal1 ] ;
			CS_GERAL . BackColor = Color.Gold ;
			CS_GERAL . ForeColor = Color.Black ;
			CellStyle CS_EMPRES = fg . Styles [ CellStyleEnum . Subtotal2 ] ;
			CS_EMPRES . BackColor = Color.Khaki ;
			CS_EMPRES . ForeColor = Color.Black ;
			CellStyle CS_ROW = fg . Styles [ CellStyleEnum . Subtotal3 ] ;
			CS_ROW . BackColor = Color.LightGoldenrodYellow ;
			CS_ROW . ForeColor = Color.Black ;
			// Binding creates the grid columns from the query's columns, so the percent values,
			// formats, titles and widths below have to be set after this line.
			fg . DataSource = GetDataSource () ;

			// Needs dt, which GetDataSource filled on the line above.
			valoresTotais () ;
			string RowFormat1 = "" ;
			RowFormat1 = "{0}" ;

			fg.Tree.Column = 1 ;
			// Removes any subtotal rows so that the row count below covers the header and data
			// rows only.
			fg.Subtotal ( AggregateEnum . Clear ) ;
			fg.AllowSorting = AllowSortingEnum.MultiColumn ;
			// Buscar as quantidades de linhas
			int Con_Linhas = Convert . ToInt32 ( fg . Rows . Count ) ;
			double res = 0 ;
			int colunaUsada = 0 ;
			// Percent columns are the odd columns 7 to 29, each holding the share of the value
			// column to its left. colunaUsada picks that month's total. For example, 250 out of
			// 1000 is 0.25, shown as 25.00%.
			for ( var tableIndex = 7 ; tableIndex <= 29 ; tableIndex += 2 ) {
				colunaUsada = colunaUsada + 1 ;
				for ( int lineFG = 1 ; lineFG < Con_Linhas ; lineFG ++ ) {

					try {
						// The divisor follows the column pairs: tableIndex 7 pairs with
						// totalMes[1], 9 with totalMes[2], and so on up to 29 with totalMes[12].
						res = Convert . ToDouble ( fg [ lineFG , tableIndex - 1 ] ) / totalMes [ colunaUsada ] ;
						}

					catch { }
					fg [ lineFG , tableIndex ] = res;
					}

				}
			// nomes dos levels 
			fg [ 0 , 1 ] = "Nível conta" ;
			// titulo das colunas
			fg [ 0 , 4 ] = "Código" ;
			fg [ 0 , 5 ] = "Descrição" ;
			// label das datas (COLUNAS)
			LabelsDatas () ;
			//AMPLITUDE DE VISUALIZAÇÃO DAS COLUUNAS
			fg . Cols [ 1 ] . Width = 220 ;
			fg . Cols [ 4 ] . Width = 100 ;
			fg . Cols [ 5 ] . Width = 220 ;
			// Columns are looked up by name. Given the query's order, the value columns sit at 6,
			// 8 up to 28, and the percent columns at 7, 9 up to 29.
			int colValor1 = fg . Cols [ "valor_1" ] . SafeIndex ;
			int colValor2 = fg . Cols [ "valor_2" ] . SafeIndex ;
			int colValor3 = fg . Cols [ "valor_3" ] . SafeIndex ;
			int colValor4 = fg . Cols [ "valor_4" ] . SafeIndex ;
			int colValor5 = fg . Cols [ "valor_5" ] . SafeIndex ;
			int colValor6 = fg . Cols [ "valor_6" ] . SafeIndex ;
			int colValor7 = fg . Cols [ "valor_7" ] . SafeIndex ;
			int colValor8 = fg . Cols [ "valor_8" ] . SafeIndex ;
			int colValor9 = fg . Cols [ "valor_9" ] . SafeIndex ;
			int colValor10 = fg . Cols [ "valor_10" ] . SafeIndex ;
			int colValor11 = fg . Cols [ "valor_11" ] . SafeIndex ;
			int colValor12 = fg . Cols [ "valor_12" ] . SafeIndex ;
			int colPercent_1 = fg . Cols [ "percent_1" ] . SafeIndex ;
			int colPercent_2 = fg . Cols [ "percent_2" ] . SafeIndex ;
			int colPercent_3 = fg . Cols [ "percent_3" ] . SafeIndex ;
			int colPercent_4 = fg . Cols [ "percent_4" ] . SafeIndex ;
			int colPercent_5 = fg . Cols [ "percent_5" ] . SafeIndex ;
			int colPercent_6 = fg . Cols [ "percent_6" ] . SafeIndex ;
			int colPercent_7 = fg . Cols [ "percent_7" ] . SafeIndex ;
			int colPercent_8 = fg . Cols [ "percent_8" ] . SafeIndex ;
			int colPercent_9 = fg . Cols [ "percent_9" ] . SafeIndex ;
			int colPercent_10 = fg . Cols [ "percent_10" ] . SafeIndex ;
			int colPercent_11 = fg . Cols [ "percent_11" ] . SafeIndex ;
			int colPercent_12 = fg . Cols [ "percent_12" ] . SafeIndex ;
			fg . Cols [ colValor1 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colValor2 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colValor3 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colValor4 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colValor5 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colValor6 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colValor7 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colValor8 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colValor9 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colValor10 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colValor11 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colValor12 ] . Format = "###,###,##0.00" ;
			fg . Cols [ colPercent_1 ] . Format = "###,##0.00%" ;
			fg . Cols [ colPercent_2 ] . Format = "###,##0.00%" ;
			fg . Cols [ colPercent_3 ] . Format = "###,##0.00%" ;
			fg . Cols [ colPercent_4 ] . Format = "###,##0.00%" ;
			fg . Cols [ colPercent_5 ] . Format = "###,##0.00%" ;
			fg . Cols [ colPercent_6 ] . Format = "###,##0.00%" ;
			fg . Cols [ colPercent_7 ] . Format = "###,##0.00%" ;
			fg . Cols [ colPercent_8 ] . Format = "###,##0.00%" ;
			fg . Cols [ colPercent_9 ] . Format = "###,##0.00%" ;
			fg . Cols [ colPercent_10 ] . Format = "###,##0.00%" ;
			fg . Cols [ colPercent_11 ] . Format = "###,##0.00%" ;
			fg . Cols [ colPercent_12 ] . Format = "###,##0.00%" ;
			// Level 0 with group column -1 adds one grand total row over the whole grid, captioned
			// Total Geral, for each value and percent column. Row shares of a month add up to the
			// whole, so that month's percent grand total reads 100.00% whenever its total is not
			// zero.
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor1 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor2 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor3 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor4 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor5 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor6 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor7 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor8 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor9 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor10 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor11 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colValor12 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_1 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_2 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_3 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_4 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_5 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_6 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_7 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_8 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_9 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_10 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_11 , "Total Geral" ) ;
			fg . Subtotal ( AggregateEnum . Sum , 0 , - 1 , colPercent_12 , "Total Geral" ) ;

			// soma dos levels 
			for ( var i = 1 ; i <= 3 ; i ++ ) {
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor1 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor2 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor3 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor4 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor5 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor6 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor7 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor8 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor9 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor10 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor11 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colValor12 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_1 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_2 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_3 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_4 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_5 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_6 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_7 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_8 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_9 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_10 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_11 , RowFormat1 ) ;
				fg . Subtotal ( AggregateEnum . Sum , i , i , colPercent_12 , RowFormat1 ) ;
				}
			// Each rebuild runs MostrarCores with mostraCores set to false.
			mostraCores = false ;
			MostrarCores () ;
			// nivel_2 and nivel_3 are hidden only after the subtotals have grouped on them. The
			// code column is hidden while codigo_conta also starts each descricao.
			fg.Cols [ 2 ] . Visible = false ;
			fg.Cols [ 3 ] . Visible = false ;
			fg.Cols [ 4 ] . Visible = false ;
			this . Cursor = Cursors.Default ;
			Cursor . Current = Cursors.Default ;
			fg . AllowEditing = false ;
			// Shows the tree down to level 1, meaning the grand total and the nivel_1 group rows,
			// with deeper levels collapsed.
			fg.Tree.Show ( 1 ) ;
			}

		/// <summary>
		/// Calls MostrarCores with mostraCores as it stands, without setting it to false first as
		/// PlanilhaSintetico does.
		/// </summary>
		private void bt_retirarCores_Click ( object sender , EventArgs e )
			{
			MostrarCores () ;
			}

		}
	}
