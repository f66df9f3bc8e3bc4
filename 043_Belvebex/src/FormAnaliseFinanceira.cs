/*
 * Shows a financial analysis for the logged-in company over a range of payment dates. It has three
 * tabs: a monthly chart of paid, received and profit totals, and two tree grids that list receipts
 * and payments with a subtotal for each month and a grand total. The Load handler reads the
 * session's company and branch, fills the chart-type, branch and group combos, sets the default
 * period and draws the chart once. After that, the Gerar button rebuilds only the selected tab.
 * The grids are filled through GetDataSource, which uses AdicionaParametros to bind the same
 * filter values the chart query uses. Most helpers check which tab is selected, so each one acts
 * only on the visible grid. Each grid keeps its own tree-level counter and colour toggle.
 */
using System;
using System.Data;
using C1.Win.C1FlexGrid;
using System.Windows.Forms;
using System.Data.OracleClient;
using System.ComponentModel;
using ClasseBelvebex;
using System.Drawing;
using DataVisualization = System.Windows.Forms.DataVisualization;

namespace Belvebex
{
	/// <summary>
	/// The window's title, the SQL filters and the print header all use the company and branch
	/// copied from BelvebexConecta at load. The two grids are built in code after the designer
	/// controls exist, because they must be placed inside the designer's panels.
	/// </summary>
	public class FormAnaliseFinanceira : Form
	{
		/// <summary>
		/// Company code, set in the Load handler. It is concatenated straight into every query, so
		/// it must be set before the first query runs.
		/// </summary>
		private  int _empresa;
		/// <summary>
		/// Branch code of the session, set in the Load handler. It identifies the logged-in branch
		/// in the group subqueries and the title lookup. It is separate from the branch picked in
		/// cbFilial.
		/// </summary>
		private int _filial;
		/// <summary>
		/// Holds the "Financeiro" table behind the chart. GerarGrafico clears it and refills it on
		/// each run.
		/// </summary>
		readonly DataSet ds = new DataSet();
		/// <summary>
		/// Holds the "pagamento" table that fgPagamento is bound to. GetDataSource clears it before
		/// refilling.
		/// </summary>
		readonly DataSet dsPagamento = new DataSet();
		/// <summary>
		/// Holds the "recebimento" table that fgRecebimento is bound to. GetDataSource clears it
		/// before refilling.
		/// </summary>
		readonly DataSet dsRecebimento = new DataSet();
		/// <summary>
		/// Gives the form its database connection and single-value lookups. It needs the session
		/// assigned in the Load handler before any query.
		/// </summary>
		public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
		/// <summary>
		/// Each query builds a new adapter here, so this only ever refers to the most recent query.
		/// </summary>
		OracleDataAdapter adapter;
		/// <summary>
		/// Payment grid, created and docked into painelPagamento by InicializaFlex rather than by
		/// the designer.
		/// </summary>
		DataTree.C1FlexDataTree fgPagamento;
		/// <summary>
		/// Receipt grid, created and docked into painelRecebimento by InicializaFlex.
		/// </summary>
		DataTree.C1FlexDataTree fgRecebimento;
		/// <summary>
		/// Points at the "Financeiro" table of ds after the chart query. The starting empty table
		/// is replaced on the first run.
		/// </summary>
		private System.Data.DataTable dt = new System.Data.DataTable();
		private System.Data.DataTable dtPagamento = new System.Data.DataTable();
		private System.Data.DataTable dtRecebimento = new System.Data.DataTable();
		/// <summary>
		/// Upper bound for the expand button. The payment level counter may rise to this value plus
		/// one, which is 3 here.
		/// </summary>
		int maxNiveisPagamento = 2;
		int maxNiveisRecebimento = 2;
		string tituloPrograma = "";
		/// <summary>
		/// Tree level currently shown in the payment grid. Each rebuild resets it to 1. The
		/// contract button lowers it to 0 at most, and the expand button raises it to
		/// maxNiveisPagamento + 1 at most.
		/// </summary>
		int nivelContraidoPagamento = 1;
		int nivelContraidoRecebimento = 1;
		/// <summary>
		/// Colour state for the payment grid, flipped by each call to MostrarCores. A rebuild sets
		/// it to false just before calling MostrarCores, so a freshly built grid always starts
		/// coloured.
		/// </summary>
		bool mostraCoresPagamento = false;
		bool mostraCoresRecebimento = false;
		
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.Panel painelCabecalho;
		private System.Windows.Forms.RadioButton RB2D;
		private System.Windows.Forms.RadioButton RB3D;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.ComboBox cbTipoGrafico;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.DateTimePicker data_final;
		private System.Windows.Forms.DateTimePicker data_inicial;
		private System.Windows.Forms.Button BtGerar;
		private C1.Win.C1Command.C1DockingTab GuiasRelatorio;
		private C1.Win.C1Command.C1DockingTabPage GuiaGrafico;
		private C1.Win.C1InputPanel.C1InputPanel painelGrafico;
		private C1.Win.C1Command.C1DockingTabPage GuiaRecebimento;
		private C1.Win.C1InputPanel.C1InputPanel painelRecebimento;
		private C1.Win.C1Command.C1DockingTabPage GuiaPagamento;
		private C1.Win.C1InputPanel.C1InputPanel painelPagamento;
		private DataVisualization.Charting.Chart Grafico;
		internal System.Windows.Forms.ToolTip ToolTipBelvebex;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.ComboBox cbFilial;
		private System.Windows.Forms.Label LblGrupoEmpresa;
		private System.Windows.Forms.ComboBox cbGrupoEmpresas;
		private System.Windows.Forms.Button bt_retirarCores;
		private System.Windows.Forms.Button bt_expandir;
		private System.Windows.Forms.Button bt_contrair;
		private System.Windows.Forms.Button BtImprimir;
		private System.Windows.Forms.Button BtExportarExcel;
		private System.Windows.Forms.SaveFileDialog DialogoBox;
		
		/// <summary>
		/// InitializeComponent must run first: InicializaFlex adds the grids to painelRecebimento
		/// and painelPagamento, which only exist once the designer code has created them.
		/// </summary>
		public FormAnaliseFinanceira()
		{
			//
			// The InitializeComponent() call is required for Windows Forms designer support.
			//
			InitializeComponent();
			InicializaFlex();
		}
		
		/// <summary>
		/// Builds the receipt and payment grids with identical settings. Each follows the same
		/// pattern: BeginInit, set properties, add the grid to its tab's panel, EndInit.
		/// </summary>
		void InicializaFlex()
		{
			//RECEBIMENTOS
			this.fgRecebimento = new DataTree.C1FlexDataTree();
			((System.ComponentModel.ISupportInitialize)(this.fgRecebimento)).BeginInit();
			
			this.fgRecebimento.Anchor = ((AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right));
			this.fgRecebimento.BackColor = System.Drawing.SystemColors.Window;
			// Initial column layout string, replaced by the data-bound columns once a DataSource
			// is assigned.
			this.fgRecebimento.ColumnInfo = "10,1,0,0,0,75,Columns:";
			this.fgRecebimento.Location = new System.Drawing.Point(8, 32);
			this.fgRecebimento.Name = "fgRecebimento";
			this.fgRecebimento.Size = new System.Drawing.Size(536, 280);
			// Style set that includes Subtotal0 to Subtotal5. MostrarCores later overwrites the
			// colours and fonts of those six subtotal styles.
			this.fgRecebimento.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
			this.fgRecebimento.TabIndex = 0;
			// Dock Fill makes the grid cover the whole panel, so the Location and Size above only
			// matter before docking takes effect.
			this.fgRecebimento.Dock = DockStyle.Fill;
			this.fgRecebimento.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
			this.painelRecebimento.Controls.Add(this.fgRecebimento);
			((System.ComponentModel.ISupportInitialize)(this.fgRecebimento)).EndInit();
			
			
			//PAGAMENTOS
			this.fgPagamento = new DataTree.C1FlexDataTree();
			((System.ComponentModel.ISupportInitialize)(this.fgPagamento)).BeginInit();
			this.fgPagamento.Anchor = ((AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right));
			this.fgPagamento.BackColor = System.Drawing.SystemColors.Window;
			this.fgPagamento.ColumnInfo = "10,1,0,0,0,75,Columns:";
			this.fgPagamento.Location = new System.Drawing.Point(8, 32);
			this.fgPagamento.Name = "fgPagamento";
			this.fgPagamento.Size = new System.Drawing.Size(536, 280);
			this.fgPagamento.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
			this.fgPagamento.TabIndex = 0;
			this.fgPagamento.Dock = DockStyle.Fill;
			this.fgPagamento.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
			this.painelPagamento.Controls.Add(this.fgPagamento);
			((System.ComponentModel.ISupportInitialize)(this.fgPagamento)).EndInit();
			this.ResumeLayout(false);
			
			

		}
		
		/// <summary>
		/// Runs once when the form loads. It copies the session into Classe and the company and
		/// branch fields, then sets the default period. It fills the three combos, wires the
		/// chart-type handler, creates the three chart series and draws the first chart. The steps
		/// must stay in this order, because later steps rely on the state set by earlier ones.
		/// </summary>
		void FormAnaliseFinanceira_Load(object sender, EventArgs e)
		{
			// Must come before every Classe database call below, including the title lookup and
			// the combo queries.
			Classe.Sessao = BelvebexConecta.Default.Sessao;
			
			_empresa = BelvebexConecta.Default.CodigoEmpresa;
			_filial = BelvebexConecta.Default.CodigoFilial;
			
			DateTime p;
			
			// Sets January 1 of the current year. "01/01" reads the same whether the culture puts
			// the day or the month first.
			data_inicial.Text = "01/01/" + DateTime.Now.Year;
			p = DateTime.Now;
			p = DateTime.Now;
			// Moves to the last day of the current month. For the 15th of a 31-day month:
			// subtracting 14 days gives the 1st, adding a month gives the 1st of the next month,
			// and subtracting a day gives the 31st. This also works for February and 30-day
			// months.
			data_final.Text = p.AddDays(-((p.Day - 1))).AddMonths(1).AddDays(-1).ToShortDateString();
			String r;
			// Builds a label made of the company's trade name followed by (company/branch). The
			// window title shows it next to the program description.
			r = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' " +
			                                        "from sist_empresa " +
			                                        "where empresa = " +_empresa + " and filial = " + _filial + "");
			tituloPrograma = Belvebex.Default.DescricaoPrograma;
			this.Text =  tituloPrograma + " - " + r;
			
			// Chart types come from a fixed list built on dual. The codes 1 to 6 match the
			// branches in cbTipoGrafico_SelectedValueChanged, and "order by 2" sorts the entries
			// by name rather than by code.
			String sql = "select 1 codigo, 'Pontos' nome from dual "+
			 "union all select 2 codigo, 'Linha' nome from dual "+
			 "union all select 3 codigo, 'Linhas espaçadas' nome from dual "+
			 "union all select 4 codigo, 'Barras' nome from dual "+
			 "union all select 5 codigo, 'Coluna' nome from dual "+
			 "union all select 6 codigo, 'Área' nome from dual "+
			 " order by 2";
			Belvebex.Default.PreencherCbo(cbTipoGrafico, "codigo", "nome", sql);
			// Preselects code 4, Barras, which matches the Bar type given to every series below.
			// The M suffix makes the value a decimal to match the numeric codes in the list.
			cbTipoGrafico.SelectedValue = 4M;
			
			
			// Lists only the branches of this company that the current user is linked to, plus a
			// -1 "Todas as filiais" entry. The column named codigo_empresa actually carries the
			// branch number, and that number becomes the :filial parameter.
			sql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa "+
  "from sist_empresa_usuario a, sist_empresa b "+
 "where( a.empresa = b.empresa) "+
   "and a.filial = b.filial "+
   "and a.usuario = " + BelvebexConecta.Default.CodigoUsuario+
   " and b.empresa = " + _empresa + " " +
" union all "+
"select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual "+
 " order by 2";
			Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", sql);
			// -1 means every branch: the filter builders and AdicionaParametros then add no branch
			// condition and no :filial parameter.
			cbFilial.SelectedValue = -1M;
			
			
			sql = "select codigo, descricao "+
			 " from sist_grupo_empresa "+
			 " where empresa = "+_empresa +
			 " and filial = "+_filial+
			 
			 " union all "+
				 
			" select -1, 'Todos' descricao from dual "+
			" order by 2 ";

			Belvebex.Default.PreencherCbo(cbGrupoEmpresas, "codigo", "descricao", sql);
			cbGrupoEmpresas.SelectedValue = -1M;
			
			
			
			


			// The handler is attached only after the default chart type has been set and before
			// the series exist. Setting SelectedValue above therefore does not fire it. Had it
			// fired then, Series[0] would not exist yet and the error message would appear at
			// load.
			cbTipoGrafico.SelectedValueChanged += new EventHandler(this.cbTipoGrafico_SelectedValueChanged);

			// Series order matters: index 0 is paid, 1 is received and 2 is profit. Both the
			// chart-type handler and GerarGrafico address the series by these indexes.
			Grafico.Series.Add("Pago");
			Grafico.Series.Add("Recebido");
			Grafico.Series.Add("Lucro");
			Grafico.Series[0].ChartType = DataVisualization.Charting.SeriesChartType.Bar;
			Grafico.Series[1].ChartType = DataVisualization.Charting.SeriesChartType.Bar;
			Grafico.Series[2].ChartType = DataVisualization.Charting.SeriesChartType.Bar;

			// Draws the chart once with the default filters, so the chart tab is not empty when
			// the form opens.
			GerarGrafico();

		}
		
		/// <summary>
		/// Maps the selected code to a chart type and applies it to all three series at once. A
		/// code outside 1 to 6 leaves the current type in place. Any exception, including one from
		/// a null SelectedValue, is caught and reported in a message box.
		/// </summary>
		void cbTipoGrafico_SelectedValueChanged(object sender, EventArgs e)
		{
			try
			{
				// The decimal code converts to "1" through "6" with ToString, so the string
				// comparisons match the codes from the dual list.
				if (cbTipoGrafico.SelectedValue.ToString() == "1")
				{
					Grafico.Series[0].ChartType = DataVisualization.Charting.SeriesChartType.Point;
					Grafico.Series[1].ChartType = DataVisualization.Charting.SeriesChartType.Point;
					Grafico.Series[2].ChartType = DataVisualization.Charting.SeriesChartType.Point;
				}
				else if (cbTipoGrafico.SelectedValue.ToString() == "2")
				{
					Grafico.Series[0].ChartType = DataVisualization.Charting.SeriesChartType.Line;
					Grafico.Series[1].ChartType = DataVisualization.Charting.SeriesChartType.Line;
					Grafico.Series[2].ChartType = DataVisualization.Charting.SeriesChartType.Line;
				}
				else if (cbTipoGrafico.SelectedValue.ToString() == "3")
				{
					Grafico.Series[0].ChartType = DataVisualization.Charting.SeriesChartType.StepLine;
					Grafico.Series[1].ChartType = DataVisualization.Charting.SeriesChartType.StepLine;
					Grafico.Series[2].ChartType = DataVisualization.Charting.SeriesChartType.StepLine;
				}
				else if (cbTipoGrafico.SelectedValue.ToString() == "4")
				{
					Grafico.Series[0].ChartType = DataVisualization.Charting.SeriesChartType.Bar;
					Grafico.Series[1].ChartType = DataVisualization.Charting.SeriesChartType.Bar;
					Grafico.Series[2].ChartType = DataVisualization.Charting.SeriesChartType.Bar;
				}
				else if (cbTipoGrafico.SelectedValue.ToString() == "5")
				{
					Grafico.Series[0].ChartType = DataVisualization.Charting.SeriesChartType.Column;
					Grafico.Series[1].ChartType = DataVisualization.Charting.SeriesChartType.Column;
					Grafico.Series[2].ChartType = DataVisualization.Charting.SeriesChartType.Column;
				}
				else if (cbTipoGrafico.SelectedValue.ToString() == "6")
				{
					Grafico.Series[0].ChartType = DataVisualization.Charting.SeriesChartType.Area;
					Grafico.Series[1].ChartType = DataVisualization.Charting.SeriesChartType.Area;
					Grafico.Series[2].ChartType = DataVisualization.Charting.SeriesChartType.Area;
				}
			}
			catch
			{
				MessageBox.Show("Houve um erro na escolha do tipo de gráfico");
			}
		}

		/// <summary>
		/// Turns 3D rendering of the first chart area on or off to follow RB3D. Both radio buttons
		/// call this, so a switch that fires both handlers leaves the same result.
		/// </summary>
		private void Habilita3D2D()
		{
			if (RB3D.Checked)
			{
				Grafico.ChartAreas[0].Area3DStyle.Enable3D = true;
			}
			else
			{
				Grafico.ChartAreas[0].Area3DStyle.Enable3D = false;
			}
		}

		private void RB3D_CheckedChanged(object sender, System.EventArgs e)
		{
			Habilita3D2D();
		}

		private void RB2D_CheckedChanged(object sender, System.EventArgs e)
		{
			Habilita3D2D();
		}
		
		/// <summary>
		/// Rebuilds only the tab currently shown. The other tabs keep whatever data they last
		/// showed until the user selects them and clicks again.
		/// </summary>
		void BtGerar_Click(object sender, EventArgs e)
		{
			if (GuiaGrafico.IsSelected==true)
				GerarGrafico();
			else
			if (GuiaRecebimento.IsSelected == true)
				MontaPlanilhaRecebimento();
			else
			if (GuiaPagamento.IsSelected == true)
				MontaPlanilhaPagamento();
		}
	
		/// <summary>
		/// Queries monthly totals of received, paid and profit for the selected period and filters,
		/// then binds them to the chart. The filter text built here is duplicated in GetDataSource.
		/// The two copies must stay in step with each other and with AdicionaParametros.
		/// </summary>
		void GerarGrafico()
		{
			String filtro = "";
			// -1 is the "all branches" entry, so no branch condition is added.
			if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
				filtro = filtro + " and a.filial = :filial";

			if (Convert.ToString(cbGrupoEmpresas.SelectedValue) != "-1")
			{
				// Keeps only company and branch pairs that appear in the chosen group, among the
				// group items of the logged-in company and branch.
				filtro = filtro + " and a.empresa in ( select x.empresa "+
					" from sist_grupo_empresa_item x "+
					" where x.grupo_empresa = :grupo_empresa"+
					" and x.empresa1 = " + _empresa+
					" and x.filial1 = " + _filial +
					" and x.filial = a.filial)";
				
				// Also restricts the branch to any branch listed in the chosen group for the
				// logged-in company and branch.
				filtro = filtro + " and a.filial in ( select y.filial " +
					" from sist_grupo_empresa_item y"+
					" where y.grupo_empresa = :grupo_empresa"+
					" and y.empresa1 = " + _empresa+
					" and y.filial1 = " + _filial + ")";
			}
			
			// trunc drops the time of day, so a payment at any hour on the final date still falls
			// inside the range.
			filtro = filtro + " and trunc(a.data_pagto) between :data_inicial and :data_final ";

			string sql = "";
			OracleConnection con = Classe.ConexaoBanco();
			// Groups by the month-name label and also by the numeric year/month, then orders by
			// the numeric form. The order is then chronological: ordering by the month-name label
			// alone would put April before January.
			sql = " select to_char(a.data_pagto,'YYYY/MONTH') data, sum(a.valor_receber) recebido, sum(a.valor_pagar) pago, " +
				"sum(a.valor_receber) - sum(a.valor_pagar) lucro " +
				" from v_analise_financeira a where a.empresa = " + _empresa + filtro +
				" group by to_char(a.data_pagto,'YYYY/MONTH'), to_char(a.data_pagto,'YYYY/MM') " +
				" order by to_char(a.data_pagto,'YYYY/MM')";
			
			try
			{
				// Empties the previous chart data so the refill does not append to old rows.
				// Errors from the clear are ignored.
				ds.Clear();
			}
			catch {}
			con.Open();
			OracleCommand selectCMD = null;
			selectCMD = new OracleCommand(sql, con);
			selectCMD.CommandType = System.Data.CommandType.Text;
			// Adds only the parameters whose placeholders the filter actually contains, using the
			// same combo conditions as above.
			AdicionaParametros(selectCMD);
			adapter = new OracleDataAdapter();
			adapter.SelectCommand = selectCMD;
			

			// The connection is closed before Fill. Fill opens a closed connection itself and
			// closes it again when done, as DbDataAdapter does.
			con.Close();
			adapter.Fill(ds, "Financeiro");
			dt = ds.Tables["Financeiro"];
			
			// Clears any sort on the view, so the rows keep the month order of the SQL.
			dt.DefaultView.Sort = "";
			
			
			Grafico.DataSource = dt;
			
			
			// The x axis uses the month label; each series takes its y values from the matching
			// column.
			Grafico.Series[0].XValueMember = "data";
			Grafico.Series[0].YValueMembers = "pago";
			Grafico.Series[1].YValueMembers = "recebido";
			Grafico.Series[2].YValueMembers = "lucro";
			Grafico.DataBind();


		}
		
		/// <summary>
		/// Binds the query parameters from the current controls. Branch and group parameters are
		/// added under exactly the conditions that put their placeholders into the SQL. A
		/// :grupo_empresa used twice is served by one parameter, because System.Data.OracleClient
		/// binds by name. The dates are passed without their time part so they compare with
		/// trunc(data_pagto).
		/// </summary>
		void AdicionaParametros(OracleCommand comando)
		{
			if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
				comando.Parameters.AddWithValue("filial", Convert.ToInt32(cbFilial.SelectedValue));
			if (Convert.ToString(cbGrupoEmpresas.SelectedValue) != "-1")
				comando.Parameters.AddWithValue("grupo_empresa", cbGrupoEmpresas.SelectedValue);
			comando.Parameters.AddWithValue("data_inicial", data_inicial.Value.Date);
			comando.Parameters.AddWithValue("data_final", data_final.Value.Date);
		}
		
		
		/// <summary>
		/// Builds the filter exactly as GerarGrafico does, then picks the receipt or payment query
		/// by the selected tab. It fills that tab's dataset and returns the table with a default
		/// sort. Callers reach it only while one of the two grid tabs is selected.
		/// </summary>
		DataTable GetDataSource()
		{
			OracleConnection con = Classe.ConexaoBanco();
			
			string filtro = "";
			if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
				filtro = filtro + " and a.filial = :filial";

			if (Convert.ToString(cbGrupoEmpresas.SelectedValue) != "-1")
			{
				filtro = filtro + " and a.empresa in ( select x.empresa "+
					" from sist_grupo_empresa_item x "+
					" where x.grupo_empresa = :grupo_empresa"+
					" and x.empresa1 = " + _empresa+
					" and x.filial1 = " + _filial +
					" and x.filial = a.filial)";
				
				filtro = filtro + " and a.filial in ( select y.filial " +
					" from sist_grupo_empresa_item y"+
					" where y.grupo_empresa = :grupo_empresa"+
					" and y.empresa1 = " + _empresa+
					" and y.filial1 = " + _filial + ")";
			}
			
			filtro = filtro + " and trunc(a.data_pagto) between :data_inicial and :data_final ";
			string sql = "";
			
			if (GuiaRecebimento.IsSelected == true)
			{
				dsRecebimento.Clear();
				dtRecebimento.Clear();

				
				// Column order fixes the grid column indexes used later: 1 is the empty tree
				// column, 2 the month label used for grouping, 3 the date and 4 the title. Then
				// come 5 the name, 6 the amount, 7 the bank account, 8 to 10 the invoice, series
				// and order, and 11 the branch. Columns 12 and 13 hold the cost-centre fields. The
				// outer joins keep entries that have no bank account or no matching client.
				sql = "select '' vazio, 'Mês recebimento: '||to_char(a.data_pagto,'YYYY/MM') mes_pagto, a.data_pagto, a.titulo, " +
					"decode(c.nome,null, a.historico,c.nome||' ('||a.correntista||')'||' - '||a.historico ) nome_cliente, a.valor_receber, " +
					"b.nome||' ('||a.conta||')' desc_conta_banco,  a.nota_fiscal, a.serie, a.pedido, a.filial, a.conta_custo, a.desc_conta_custo " +
					" from v_analise_financeira a, cont_conta_banco b, v_coml_cliente c " +
					" where a.empresa = b.empresa(+) " +
					" and a.filial = b.filial(+) " +
					" and a.conta = b.codigo(+) " +
					" and a.correntista = c.codigo(+) " +
					" and a.valor_receber > 0 " +
					" and a.empresa = " + _empresa + filtro +
					" order by a.data_pagto, c.nome ";
			}
				
			else
			if	(GuiaPagamento.IsSelected == true)
			{
				dsPagamento.Clear();
				dtPagamento.Clear();
				// Mirrors the receipt query for amounts paid, with suppliers instead of clients.
				// Here column 12 is the combined cost-centre description and code, and column 13
				// the raw code.
				sql = "select '' vazio, 'Mês pagamento: '||to_char(a.data_pagto,'YYYY/MM') mes_pagto, a.data_pagto, a.titulo, " +
					"decode(c.nome,null, a.historico,c.nome||' ('||a.correntista||')'||' - '||a.historico) nome_fornecedor, a.valor_pagar, " +
					"b.nome||' ('||a.conta||')' desc_conta_banco,  a.nota_fiscal, a.serie, a.pedido, a.filial, a.desc_conta_custo||' ('||a.conta_custo||')', a.conta_custo " +
					" from v_analise_financeira a, cont_conta_banco b, v_cpag_fornecedor c " +
					" where a.empresa = b.empresa(+) " +
					" and a.filial = b.filial(+) " +
					" and a.conta = b.codigo(+) " +
					" and a.correntista = c.codigo(+) " +
					" and a.valor_pagar > 0 " +
					" and a.empresa = " + _empresa + filtro +
					" order by a.data_pagto, c.nome ";
			}
			
			
			con.Open();
			OracleCommand selectCMD = null;
			selectCMD = new OracleCommand(sql, con);
			selectCMD.CommandType = System.Data.CommandType.Text;
			AdicionaParametros(selectCMD);
			adapter = new OracleDataAdapter();
			adapter.SelectCommand = selectCMD;
			

			con.Close();

			if (GuiaRecebimento.IsSelected == true)
			{
				// Fill runs on a closed connection and opens it itself. The table is then taken by
				// name from the dataset, replacing the field's previous reference.
				adapter.Fill(dsRecebimento, "recebimento");
				dtRecebimento = dsRecebimento.Tables["recebimento"];
				dtRecebimento.DefaultView.Sort = "data_pagto, nome_cliente";
				return dtRecebimento;
			}
				
				else
			{
				adapter.Fill(dsPagamento, "pagamento");
				dtPagamento = dsPagamento.Tables["pagamento"];
				dtPagamento.DefaultView.Sort = "data_pagto, nome_fornecedor";
				return dtPagamento;
			}
		}
		
		/// <summary>
		/// Rebuilds the receipt grid. The order of steps matters: it clears the old tree and cells,
		/// sets display options and binds fresh data. It then labels the columns and hides the
		/// cost-centre columns, adds the subtotals, applies colours, hides the month column and
		/// opens the tree to level 1.
		/// </summary>
		void MontaPlanilhaRecebimento()
		{
			this.Cursor = Cursor.Current = Cursors.AppStarting;
			this.fgRecebimento.Tree.Clear();
			this.fgRecebimento.Clear();
			
			fgRecebimento.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
			fgRecebimento.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes;
			fgRecebimento.SelectionMode = SelectionModeEnum.Cell;
			fgRecebimento.Cols[0].Width = (fgRecebimento.Cols.DefaultSize / 4);
			fgRecebimento.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete;
			fgRecebimento.Tree.Column = 1;
			fgRecebimento.Styles.Normal.Border.Style = BorderStyleEnum.None;
			fgRecebimento.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
			fgRecebimento.SelectionMode = SelectionModeEnum.RowRange;
			fgRecebimento.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid;
			fgRecebimento.Styles.Highlight.BackColor = Color.Red;
			// Binding calls GetDataSource, which queries receipts only because this tab is the
			// selected one.
			fgRecebimento.DataSource = GetDataSource();
			fgRecebimento.Tree.Column = 1;
			// Removes any subtotal rows before the headers are set. UpdateTotals then adds the
			// current ones.
			fgRecebimento.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
			fgRecebimento.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
			fgRecebimento.AllowAddNew = false;
			fgRecebimento.AllowDelete = false;
			
			fgRecebimento[0, 1] = "";
			fgRecebimento[0, 3] = "Data pagto";
			fgRecebimento[0, 4] = "Título";
			fgRecebimento[0, 5] = "Cliente";
			fgRecebimento[0, 6] = "Valor recebido";
			fgRecebimento[0, 7] = "Conta/Banco";
			fgRecebimento[0, 8] = "NF";
			fgRecebimento[0, 9] = "Série";
			fgRecebimento[0, 10] = "Pedido";
			fgRecebimento[0, 11] = "Filial";
			fgRecebimento.Cols[12].Visible = false;
			fgRecebimento.Cols[13].Visible = false;
			// Must run after binding, because the subtotals group on the month values that the
			// rows now hold.
			UpdateTotals();
			fgRecebimento.Cols[6].Width = 100;
			// Resetting to false first means the MostrarCores call applies the coloured styles and
			// sets the flag to true.
			mostraCoresRecebimento = false;
			MostrarCores();
			// The month column is hidden only after the subtotals are built from it. Each month
			// subtotal row still shows the month text through its "{0}" caption.
			fgRecebimento.Cols[2].Visible = false;
			this.Cursor = Cursor.Current = Cursors.Default;
			fgRecebimento.AllowEditing = false;
			// Opens the tree to level 1 and records that level, so the expand and contract buttons
			// step from 1.
			fgRecebimento.Tree.Show(1);
			nivelContraidoRecebimento = 1;
		}
		
		/// <summary>
		/// Same build sequence as MontaPlanilhaRecebimento, applied to the payment grid. Here
		/// column 12 stays visible as the cost-centre description and only column 13 is hidden.
		/// </summary>
		void MontaPlanilhaPagamento()
		{
			this.Cursor = Cursor.Current = Cursors.AppStarting;
			this.fgPagamento.Tree.Clear();
			this.fgPagamento.Clear();
			
			fgPagamento.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
			fgPagamento.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes;
			fgPagamento.SelectionMode = SelectionModeEnum.Cell;
			fgPagamento.Cols[0].Width = (fgPagamento.Cols.DefaultSize / 4);
			fgPagamento.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete;
			fgPagamento.Tree.Column = 1;
			fgPagamento.Styles.Normal.Border.Style = BorderStyleEnum.None;
			fgPagamento.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
			fgPagamento.SelectionMode = SelectionModeEnum.RowRange;
			fgPagamento.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid;
			fgPagamento.Styles.Highlight.BackColor = Color.Red;
			fgPagamento.DataSource = GetDataSource();
			fgPagamento.Tree.Column = 1;
			fgPagamento.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
			fgPagamento.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
			fgPagamento.AllowAddNew = false;
			fgPagamento.AllowDelete = false;
			
			fgPagamento[0, 1] = "";
			fgPagamento[0, 3] = "Data pagto";
			fgPagamento[0, 4] = "Título";
			fgPagamento[0, 5] = "Cliente/Histórico";
			fgPagamento[0, 6] = "Valor pago";
			fgPagamento[0, 7] = "Conta/Banco";
			fgPagamento[0, 8] = "NF";
			fgPagamento[0, 9] = "Série";
			fgPagamento[0, 10] = "Pedido";
			fgPagamento[0, 11] = "Filial";
			fgPagamento[0, 12] = "Conta Custo";
			fgPagamento.Cols[13].Visible = false;
			UpdateTotals();
			fgPagamento.Cols[6].Width = 100;
			mostraCoresPagamento = false;
			MostrarCores();
			fgPagamento.Cols[2].Visible = false;
			this.Cursor = Cursor.Current = Cursors.Default;
			fgPagamento.AllowEditing = false;
			fgPagamento.Tree.Show(1);
			nivelContraidoPagamento = 1;
		}
		
		
		
		/// <summary>
		/// Recomputes the totals of the selected tab's grid. It clears existing subtotals, then
		/// adds a level-0 subtotal each time columns 0 through 2 change, which the month label in
		/// column 2 drives. The amount column 6 is summed, and each subtotal row's caption is the
		/// group value. A grand total labelled "Total Geral" closes the grid.
		/// </summary>
		void UpdateTotals()
		{
			if (GuiaRecebimento.IsSelected ==true)
			{
				fgRecebimento.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
				
				try
				{
					// Any exception from the month subtotal is swallowed, leaving the grid with
					// only the grand total.
					this.fgRecebimento.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, 2, 6, "{0}");
				}
				catch{}
				
				// Shows amounts with thousands grouping and two decimals. For example, 1234567.5
				// shows as 1,234,567.50 under an en-US culture.
				fgRecebimento.Cols[6].Format = "###,###,##0.00";
				
				fgRecebimento.Subtotal(AggregateEnum.Sum, -1, -1, 6, "Total Geral");
				
				this.fgRecebimento.AutoSizeCols();
			}
			else
				if (GuiaPagamento.IsSelected ==true)
			{
				fgPagamento.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear);
				
				try
				{
					this.fgPagamento.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, 2, 6, "{0}");
				}
				catch {}
				fgPagamento.Cols[6].Format = "###,###,##0.00";
				
				fgPagamento.Subtotal(AggregateEnum.Sum, -1, -1, 6, "Total Geral");
				
				this.fgPagamento.AutoSizeCols();
			}
		}
		
		
		/// <summary>
		/// Toggles the subtotal styling of the selected tab's grid. When the flag is true, levels 0
		/// to 5 turn white and the flag becomes false. Otherwise each level gets its own colour,
		/// from DarkSeaGreen at level 0 to LemonChiffon at level 5, and the flag becomes true.
		/// Subtotal rows stay bold in both states.
		/// </summary>
		void MostrarCores()
		{
			if (GuiaRecebimento.IsSelected == true)
			{
				if (mostraCoresRecebimento == true)
				{
					C1.Win.C1FlexGrid.CellStyle csTree0 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0];
					csTree0.BackColor = System.Drawing.Color.White;
					csTree0.ForeColor = System.Drawing.Color.Black;
					csTree0.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree1 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1];
					csTree1.BackColor = System.Drawing.Color.White;
					csTree1.ForeColor = System.Drawing.Color.Black;
					csTree1.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree2 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2];
					csTree2.BackColor = System.Drawing.Color.White;
					csTree2.ForeColor = System.Drawing.Color.Black;
					csTree2.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree3 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3];
					csTree3.BackColor = System.Drawing.Color.White;
					csTree3.ForeColor = System.Drawing.Color.Black;
					csTree3.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree4 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal4];
					csTree4.BackColor = System.Drawing.Color.White;
					csTree4.ForeColor = System.Drawing.Color.Black;
					csTree4.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree5 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal5];
					csTree5.BackColor = System.Drawing.Color.White;
					csTree5.ForeColor = System.Drawing.Color.Black;
					csTree5.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);

					mostraCoresRecebimento =false;
					
				}
				else
				{
					C1.Win.C1FlexGrid.CellStyle csTree0 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0];
					csTree0.BackColor = System.Drawing.Color.DarkSeaGreen;
					csTree0.ForeColor = System.Drawing.Color.Black;
					csTree0.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree1 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1];
					csTree1.BackColor = System.Drawing.Color.Tan;
					csTree1.ForeColor = System.Drawing.Color.Black;
					csTree1.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree2 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2];
					csTree2.BackColor = System.Drawing.Color.Wheat;
					csTree2.ForeColor = System.Drawing.Color.Black;
					csTree2.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree3 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3];
					csTree3.BackColor = System.Drawing.Color.AntiqueWhite;
					csTree3.ForeColor = System.Drawing.Color.Black;
					csTree3.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree4 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal4];
					csTree4.BackColor = System.Drawing.Color.Khaki;
					csTree4.ForeColor = System.Drawing.Color.Black;
					csTree4.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree5 = this.fgRecebimento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal5];
					csTree5.BackColor = System.Drawing.Color.LemonChiffon;
					csTree5.ForeColor = System.Drawing.Color.Black;
					csTree5.Font = new System.Drawing.Font(this.fgRecebimento.Font, System.Drawing.FontStyle.Bold);
					
					mostraCoresRecebimento =true;
				}
			}
			
			else
			if (GuiaPagamento.IsSelected == true)
			{
				if (mostraCoresPagamento == true)
				{
					C1.Win.C1FlexGrid.CellStyle csTree0 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0];
					csTree0.BackColor = System.Drawing.Color.White;
					csTree0.ForeColor = System.Drawing.Color.Black;
					csTree0.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree1 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1];
					csTree1.BackColor = System.Drawing.Color.White;
					csTree1.ForeColor = System.Drawing.Color.Black;
					csTree1.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree2 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2];
					csTree2.BackColor = System.Drawing.Color.White;
					csTree2.ForeColor = System.Drawing.Color.Black;
					csTree2.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree3 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3];
					csTree3.BackColor = System.Drawing.Color.White;
					csTree3.ForeColor = System.Drawing.Color.Black;
					csTree3.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree4 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal4];
					csTree4.BackColor = System.Drawing.Color.White;
					csTree4.ForeColor = System.Drawing.Color.Black;
					csTree4.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree5 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal5];
					csTree5.BackColor = System.Drawing.Color.White;
					csTree5.ForeColor = System.Drawing.Color.Black;
					csTree5.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);

					mostraCoresPagamento =false;
					
				}
				else
				{
					C1.Win.C1FlexGrid.CellStyle csTree0 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0];
					csTree0.BackColor = System.Drawing.Color.DarkSeaGreen;
					csTree0.ForeColor = System.Drawing.Color.Black;
					csTree0.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree1 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1];
					csTree1.BackColor = System.Drawing.Color.Tan;
					csTree1.ForeColor = System.Drawing.Color.Black;
					csTree1.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree2 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2];
					csTree2.BackColor = System.Drawing.Color.Wheat;
					csTree2.ForeColor = System.Drawing.Color.Black;
					csTree2.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree3 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal3];
					csTree3.BackColor = System.Drawing.Color.AntiqueWhite;
					csTree3.ForeColor = System.Drawing.Color.Black;
					csTree3.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree4 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal4];
					csTree4.BackColor = System.Drawing.Color.Khaki;
					csTree4.ForeColor = System.Drawing.Color.Black;
					csTree4.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);
					
					C1.Win.C1FlexGrid.CellStyle csTree5 = this.fgPagamento.Styles[C1.Win.C1FlexGrid.CellStyleEnum.Subtotal5];
					csTree5.BackColor = System.Drawing.Color.LemonChiffon;
					csTree5.ForeColor = System.Drawing.Color.Black;
					csTree5.Font = new System.Drawing.Font(this.fgPagamento.Font, System.Drawing.FontStyle.Bold);
					
					mostraCoresPagamento =true;
				}
			}
		}

		
		/// <summary>
		/// Lowers the selected grid's shown tree level by one, stopping at 0, and redisplays the
		/// tree at that level.
		/// </summary>
		void bt_contrair_Click(object sender, EventArgs e)
		{
			if (GuiaRecebimento.IsSelected==true)
			{
				if (nivelContraidoRecebimento > 0)
					nivelContraidoRecebimento = nivelContraidoRecebimento - 1;
				
				
				fgRecebimento.Tree.Show(nivelContraidoRecebimento);
			}
			else
			if(GuiaPagamento.IsSelected == true)
			
				{
				if (nivelContraidoPagamento > 0)
					nivelContraidoPagamento = nivelContraidoPagamento - 1;
					
					
					fgPagamento.Tree.Show(nivelContraidoPagamento);
				}
		}
		

		/// <summary>
		/// Raises the selected grid's tree level by one, up to the maximum plus one. With a maximum
		/// of 2, repeated clicks from 1 go to 2 and then 3, then stay at 3.
		/// </summary>
		void bt_expandir_Click(object sender, EventArgs e)
		{
			if (GuiaRecebimento.IsSelected==true)
			   {
				if (nivelContraidoRecebimento < maxNiveisRecebimento + 1)
					nivelContraidoRecebimento = nivelContraidoRecebimento + 1;
				
				
				fgRecebimento.Tree.Show(nivelContraidoRecebimento);
			   }
			else
			if(GuiaPagamento.IsSelected == true)
			
				{
				if (nivelContraidoPagamento < maxNiveisPagamento + 1)
					nivelContraidoPagamento = nivelContraidoPagamento + 1;
					
					
					fgPagamento.Tree.Show(nivelContraidoPagamento);
				}
		}


		/// <summary>
		/// Each click flips between coloured and white subtotal rows on the selected grid, through
		/// MostrarCores' toggle flag.
		/// </summary>
		void bt_retirarCores_Click(object sender, EventArgs e)
		{
			MostrarCores();
		}


		/// <summary>
		/// Exports the selected grid to an .xls file chosen in the save dialog. The chart tab only
		/// shows a message, and cancelling the dialog does nothing. Any failure during the dialog
		/// or the save shows the same permission message.
		/// </summary>
		void BtExportarExcel_Click(object sender, EventArgs e)
		{
			if (GuiaGrafico.IsSelected == true)
			{
				MessageBox.Show("O gráfico não pode ser exportado para o excel, apenas os relatórios");
			}
			else
			{
				if (GuiaRecebimento.IsSelected == true)
				{
					try{
						DialogoBox.FileName = "Recebimentos.xls";
						DialogoBox.Filter = "Arquivos de Excel |*.xls";
						if (DialogoBox.ShowDialog() == System.Windows.Forms.DialogResult.OK
						    && DialogoBox.FileName.Length > 0)
						{
							fgRecebimento.SaveExcel(DialogoBox.FileName);
							MessageBox.Show("Relatório exportado com sucesso");
						}
					} catch {
						MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
					}
				}
				
				if (GuiaPagamento.IsSelected == true)
				{
					try {
						DialogoBox.FileName = "Pagamentos.xls";
						DialogoBox.Filter = "Arquivos de Excel |*.xls";
						if (DialogoBox.ShowDialog() == System.Windows.Forms.DialogResult.OK
						    && DialogoBox.FileName.Length > 0)
						{
							fgPagamento.SaveExcel(DialogoBox.FileName);
							MessageBox.Show("Relatório exportado com sucesso");
						}
					}
					catch {
						MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
					}
				}
			}
		}


		/// <summary>
		/// Prints the selected grid with a preview dialog, scaled to fit the page width. Before
		/// checking the tab, it looks up the company label for the header. The chart tab only shows
		/// a message.
		/// </summary>
		void BtImprimir_Click(object sender, EventArgs e)
		{
			C1.Win.C1FlexGrid.PrintGridFlags flag = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth | C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog;
			
			string c = "";
			c = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' " +
			                          "from sist_empresa " +
			                          "where empresa = " +_empresa + " and filial = " + _filial + "");
			if (GuiaGrafico.IsSelected == true)
			{
				MessageBox.Show("O programa não permite a impressão do gráfico apenas visualização em tela");
			}
				
			if (GuiaRecebimento.IsSelected == true)
			{
				fgRecebimento.PrintParameters.HeaderFont = new Font("Arial Narrow", 6 , FontStyle.Bold);
				fgRecebimento.PrintParameters.FooterFont = new Font("Arial Narrow", 6 , FontStyle.Italic);
				// Tabs in the header and footer split them into sections. In the footer, {0} and
				// {1} become the page number and page count. The period dates are parsed back from
				// the pickers' text.
				fgRecebimento.PrintGrid("rel0294", flag, c + "  [0294] Recebimentos no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() +" à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\t" +"Impresso em: " + Convert.ToDateTime(DateTime.Now), "\t - Página {0} de {1}\t" + "Belvebex Tecnologia");
			}
			else
				
				if (GuiaPagamento.IsSelected == true)
				{
					fgPagamento.PrintParameters.HeaderFont = new Font("Arial Narrow", 6 , FontStyle.Bold);
					fgPagamento.PrintParameters.FooterFont = new Font("Arial Narrow", 6 , FontStyle.Italic);
					fgPagamento.PrintGrid("rel0294", flag, c + "  [0294] Pagamentos no período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\t" + "Impresso em: " + Convert.ToDateTime(DateTime.Now), "\t - Página {0} de {1}\t" + "Belvebex Tecnologia");			}
			
		}
		
		/// <summary>
		/// Disposes the designer components container before the base form cleanup.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		/// <summary>
		/// Creates and lays out the header panel, the three tabs, the chart and the empty grid
		/// panels. It also wires the button, radio and Load handlers. RB2D starts checked, so the
		/// chart opens in 2D. The grids themselves are not created here but in InicializaFlex.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormAnaliseFinanceira));
			DataVisualization.Charting.ChartArea chartArea1 = new DataVisualization.Charting.ChartArea();
			DataVisualization.Charting.Legend legend1 = new DataVisualization.Charting.Legend();
			this.painelCabecalho = new System.Windows.Forms.Panel();
			this.bt_retirarCores = new System.Windows.Forms.Button();
			this.bt_expandir = new System.Windows.Forms.Button();
			this.bt_contrair = new System.Windows.Forms.Button();
			this.BtImprimir = new System.Windows.Forms.Button();
			this.BtExportarExcel = new System.Windows.Forms.Button();
			this.LblGrupoEmpresa = new System.Windows.Forms.Label();
			this.cbGrupoEmpresas = new System.Windows.Forms.ComboBox();
			this.label4 = new System.Windows.Forms.Label();
			this.cbFilial = new System.Windows.Forms.ComboBox();
			this.BtGerar = new System.Windows.Forms.Button();
			this.label2 = new System.Windows.Forms.Label();
			this.label3 = new System.Windows.Forms.Label();
			this.data_final = new System.Windows.Forms.DateTimePicker();
			this.data_inicial = new System.Windows.Forms.DateTimePicker();
			this.RB2D = new System.Windows.Forms.RadioButton();
			this.RB3D = new System.Windows.Forms.RadioButton();
			this.label1 = new System.Windows.Forms.Label();
			this.cbTipoGrafico = new System.Windows.Forms.ComboBox();
			this.GuiasRelatorio = new C1.Win.C1Command.C1DockingTab();
			this.GuiaGrafico = new C1.Win.C1Command.C1DockingTabPage();
			this.Grafico = new DataVisualization.Charting.Chart();
			this.painelGrafico = new C1.Win.C1InputPanel.C1InputPanel();
			this.GuiaRecebimento = new C1.Win.C1Command.C1DockingTabPage();
			this.painelRecebimento = new C1.Win.C1InputPanel.C1InputPanel();
			this.GuiaPagamento = new C1.Win.C1Command.C1DockingTabPage();
			this.painelPagamento = new C1.Win.C1InputPanel.C1InputPanel();
			this.ToolTipBelvebex = new System.Windows.Forms.ToolTip(this.components);
			this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
			this.painelCabecalho.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.GuiasRelatorio)).BeginInit();
			this.GuiasRelatorio.SuspendLayout();
			this.GuiaGrafico.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.Grafico)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.painelGrafico)).BeginInit();
			this.GuiaRecebimento.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.painelRecebimento)).BeginInit();
			this.GuiaPagamento.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.painelPagamento)).BeginInit();
			this.SuspendLayout();
			// 
			// painelCabecalho
			// 
			this.painelCabecalho.BackColor = System.Drawing.Color.White;
			this.painelCabecalho.Controls.Add(this.bt_retirarCores);
			this.painelCabecalho.Controls.Add(this.bt_expandir);
			this.painelCabecalho.Controls.Add(this.bt_contrair);
			this.painelCabecalho.Controls.Add(this.BtImprimir);
			this.painelCabecalho.Controls.Add(this.BtExportarExcel);
			this.painelCabecalho.Controls.Add(this.LblGrupoEmpresa);
			this.painelCabecalho.Controls.Add(this.cbGrupoEmpresas);
			this.painelCabecalho.Controls.Add(this.label4);
			this.painelCabecalho.Controls.Add(this.cbFilial);
			this.painelCabecalho.Controls.Add(this.BtGerar);
			this.painelCabecalho.Controls.Add(this.label2);
			this.painelCabecalho.Controls.Add(this.label3);
			this.painelCabecalho.Controls.Add(this.data_final);
			this.painelCabecalho.Controls.Add(this.data_inicial);
			this.painelCabecalho.Controls.Add(this.RB2D);
			this.painelCabecalho.Controls.Add(this.RB3D);
			this.painelCabecalho.Controls.Add(this.label1);
			this.painelCabecalho.Controls.Add(this.cbTipoGrafico);
			this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
			this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
			this.painelCabecalho.Name = "painelCabecalho";
			this.painelCabecalho.Size = new System.Drawing.Size(851, 93);
			this.painelCabecalho.TabIndex = 4;
			// 
			// bt_retirarCores
			// 
			this.bt_retirarCores.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.bt_retirarCores.Location = new System.Drawing.Point(191, 62);
			this.bt_retirarCores.Name = "bt_retirarCores";
			this.bt_retirarCores.Size = new System.Drawing.Size(53, 29);
			this.bt_retirarCores.TabIndex = 62;
			this.bt_retirarCores.Text = "Cores";
			this.bt_retirarCores.UseVisualStyleBackColor = true;
			this.bt_retirarCores.Click += new System.EventHandler(this.bt_retirarCores_Click);
			// 
			// bt_expandir
			// 
			this.bt_expandir.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.bt_expandir.Location = new System.Drawing.Point(127, 62);
			this.bt_expandir.Name = "bt_expandir";
			this.bt_expandir.Size = new System.Drawing.Size(64, 29);
			this.bt_expandir.TabIndex = 61;
			this.bt_expandir.Text = "Expandir";
			this.bt_expandir.UseVisualStyleBackColor = true;
			this.bt_expandir.Click += new System.EventHandler(this.bt_expandir_Click);
			// 
			// bt_contrair
			// 
			this.bt_contrair.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.bt_contrair.Location = new System.Drawing.Point(63, 62);
			this.bt_contrair.Name = "bt_contrair";
			this.bt_contrair.Size = new System.Drawing.Size(64, 29);
			this.bt_contrair.TabIndex = 60;
			this.bt_contrair.Text = "Contrair";
			this.bt_contrair.UseVisualStyleBackColor = true;
			this.bt_contrair.Click += new System.EventHandler(this.bt_contrair_Click);
			// 
			// BtImprimir
			// 
			this.BtImprimir.AllowDrop = true;
			this.BtImprimir.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.BtImprimir.Image = ((System.Drawing.Image)(resources.GetObject("BtImprimir.Image")));
			this.BtImprimir.Location = new System.Drawing.Point(288, 62);
			this.BtImprimir.Name = "BtImprimir";
			this.BtImprimir.Size = new System.Drawing.Size(44, 29);
			this.BtImprimir.TabIndex = 59;
			this.BtImprimir.UseVisualStyleBackColor = true;
			this.BtImprimir.Click += new System.EventHandler(this.BtImprimir_Click);
			// 
			// BtExportarExcel
			// 
			this.BtExportarExcel.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.BtExportarExcel.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel.Image")));
			this.BtExportarExcel.Location = new System.Drawing.Point(244, 62);
			this.BtExportarExcel.Name = "BtExportarExcel";
			this.BtExportarExcel.Size = new System.Drawing.Size(44, 29);
			this.BtExportarExcel.TabIndex = 58;
			this.BtExportarExcel.UseVisualStyleBackColor = true;
			this.BtExportarExcel.Click += new System.EventHandler(this.BtExportarExcel_Click);
			// 
			// LblGrupoEmpresa
			// 
			this.LblGrupoEmpresa.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.LblGrupoEmpresa.AutoSize = true;
			this.LblGrupoEmpresa.BackColor = System.Drawing.Color.White;
			this.LblGrupoEmpresa.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblGrupoEmpresa.Location = new System.Drawing.Point(103, 42);
			this.LblGrupoEmpresa.Name = "LblGrupoEmpresa";
			this.LblGrupoEmpresa.Size = new System.Drawing.Size(116, 13);
			this.LblGrupoEmpresa.TabIndex = 57;
			this.LblGrupoEmpresa.Text = "Grupo de empresas";
			// 
			// cbGrupoEmpresas
			// 
			this.cbGrupoEmpresas.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.cbGrupoEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.cbGrupoEmpresas.FormattingEnabled = true;
			this.cbGrupoEmpresas.Location = new System.Drawing.Point(223, 38);
			this.cbGrupoEmpresas.Name = "cbGrupoEmpresas";
			this.cbGrupoEmpresas.Size = new System.Drawing.Size(240, 21);
			this.cbGrupoEmpresas.TabIndex = 56;
			// 
			// label4
			// 
			this.label4.AutoSize = true;
			this.label4.BackColor = System.Drawing.Color.White;
			this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label4.Location = new System.Drawing.Point(372, 12);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(33, 13);
			this.label4.TabIndex = 55;
			this.label4.Text = "Filial";
			// 
			// cbFilial
			// 
			this.cbFilial.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
			| System.Windows.Forms.AnchorStyles.Right)));
			this.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.cbFilial.FormattingEnabled = true;
			this.cbFilial.Location = new System.Drawing.Point(409, 8);
			this.cbFilial.Name = "cbFilial";
			this.cbFilial.Size = new System.Drawing.Size(372, 21);
			this.cbFilial.TabIndex = 54;
			// 
			// BtGerar
			// 
			this.BtGerar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.BtGerar.Location = new System.Drawing.Point(4, 62);
			this.BtGerar.Name = "BtGerar";
			this.BtGerar.Size = new System.Drawing.Size(59, 29);
			this.BtGerar.TabIndex = 53;
			this.BtGerar.Text = "Gerar";
			this.BtGerar.UseVisualStyleBackColor = true;
			this.BtGerar.Click += new System.EventHandler(this.BtGerar_Click);
			// 
			// label2
			// 
			this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.label2.AutoSize = true;
			this.label2.BackColor = System.Drawing.Color.White;
			this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label2.Location = new System.Drawing.Point(632, 41);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(14, 13);
			this.label2.TabIndex = 52;
			this.label2.Text = "à";
			// 
			// label3
			// 
			this.label3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.label3.AutoSize = true;
			this.label3.BackColor = System.Drawing.Color.White;
			this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label3.Location = new System.Drawing.Point(468, 41);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(52, 13);
			this.label3.TabIndex = 51;
			this.label3.Text = "Período";
			// 
			// data_final
			// 
			this.data_final.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			this.data_final.Location = new System.Drawing.Point(652, 38);
			this.data_final.Name = "data_final";
			this.data_final.Size = new System.Drawing.Size(104, 20);
			this.data_final.TabIndex = 50;
			this.ToolTipBelvebex.SetToolTip(this.data_final, "Este período é de recebimento e de pagamentos (Data da baixa)");
			// 
			// data_inicial
			// 
			this.data_inicial.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			this.data_inicial.Location = new System.Drawing.Point(523, 38);
			this.data_inicial.Name = "data_inicial";
			this.data_inicial.Size = new System.Drawing.Size(104, 20);
			this.data_inicial.TabIndex = 49;
			this.ToolTipBelvebex.SetToolTip(this.data_inicial, "Este período é de recebimento e de pagamentos (Data da baixa)");
			// 
			// RB2D
			// 
			this.RB2D.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.RB2D.AutoSize = true;
			this.RB2D.Checked = true;
			this.RB2D.Location = new System.Drawing.Point(800, 1);
			this.RB2D.Name = "RB2D";
			this.RB2D.Size = new System.Drawing.Size(39, 17);
			this.RB2D.TabIndex = 48;
			this.RB2D.TabStop = true;
			this.RB2D.Text = "2D";
			this.RB2D.UseVisualStyleBackColor = true;
			this.RB2D.CheckedChanged += new System.EventHandler(this.RB2D_CheckedChanged);
			// 
			// RB3D
			// 
			this.RB3D.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.RB3D.AutoSize = true;
			this.RB3D.Location = new System.Drawing.Point(800, 19);
			this.RB3D.Name = "RB3D";
			this.RB3D.Size = new System.Drawing.Size(39, 17);
			this.RB3D.TabIndex = 47;
			this.RB3D.Text = "3D";
			this.RB3D.UseVisualStyleBackColor = true;
			this.RB3D.CheckedChanged += new System.EventHandler(this.RB3D_CheckedChanged);
			// 
			// label1
			// 
			this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
			| System.Windows.Forms.AnchorStyles.Right)));
			this.label1.AutoSize = true;
			this.label1.BackColor = System.Drawing.Color.White;
			this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label1.Location = new System.Drawing.Point(43, 12);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(77, 13);
			this.label1.TabIndex = 46;
			this.label1.Text = "Tipo Gráfico";
			// 
			// cbTipoGrafico
			// 
			this.cbTipoGrafico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.cbTipoGrafico.FormattingEnabled = true;
			this.cbTipoGrafico.Location = new System.Drawing.Point(126, 8);
			this.cbTipoGrafico.Name = "cbTipoGrafico";
			this.cbTipoGrafico.Size = new System.Drawing.Size(240, 21);
			this.cbTipoGrafico.TabIndex = 45;
			// 
			// GuiasRelatorio
			// 
			this.GuiasRelatorio.Controls.Add(this.GuiaGrafico);
			this.GuiasRelatorio.Controls.Add(this.GuiaRecebimento);
			this.GuiasRelatorio.Controls.Add(this.GuiaPagamento);
			this.GuiasRelatorio.Dock = System.Windows.Forms.DockStyle.Fill;
			this.GuiasRelatorio.Indent = 0;
			this.GuiasRelatorio.Location = new System.Drawing.Point(0, 93);
			this.GuiasRelatorio.MultiLine = true;
			this.GuiasRelatorio.Name = "GuiasRelatorio";
			this.GuiasRelatorio.Size = new System.Drawing.Size(851, 567);
			this.GuiasRelatorio.TabIndex = 25;
			this.GuiasRelatorio.TabsSpacing = 5;
			this.GuiasRelatorio.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
			this.GuiasRelatorio.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
			this.GuiasRelatorio.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
			// 
			// GuiaGrafico
			// 
			this.GuiaGrafico.Controls.Add(this.Grafico);
			this.GuiaGrafico.Controls.Add(this.painelGrafico);
			this.GuiaGrafico.Location = new System.Drawing.Point(1, 24);
			this.GuiaGrafico.Name = "GuiaGrafico";
			this.GuiaGrafico.Size = new System.Drawing.Size(849, 542);
			this.GuiaGrafico.TabIndex = 36;
			this.GuiaGrafico.Text = "Gráfico da análise";
			// 
			// Grafico
			// 
			chartArea1.AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated90;
			chartArea1.Name = "ChartArea1";
			this.Grafico.ChartAreas.Add(chartArea1);
			this.Grafico.Dock = System.Windows.Forms.DockStyle.Fill;
			legend1.Font = new System.Drawing.Font("Arial Narrow", 8F);
			legend1.IsTextAutoFit = false;
			legend1.Name = "Legenda";
			legend1.TextWrapThreshold = 0;
			legend1.TitleFont = new System.Drawing.Font("Arial Narrow", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			legend1.TitleSeparator = DataVisualization.Charting.LegendSeparatorStyle.GradientLine;
			this.Grafico.Legends.Add(legend1);
			this.Grafico.Location = new System.Drawing.Point(0, 0);
			this.Grafico.Name = "Grafico";
			this.Grafico.Size = new System.Drawing.Size(849, 542);
			this.Grafico.TabIndex = 31;
			this.Grafico.Text = "chart1";
			// 
			// painelGrafico
			// 
			this.painelGrafico.BackColor = System.Drawing.Color.White;
			this.painelGrafico.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelGrafico.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.painelGrafico.Location = new System.Drawing.Point(0, 0);
			this.painelGrafico.Name = "painelGrafico";
			this.painelGrafico.Size = new System.Drawing.Size(849, 542);
			this.painelGrafico.TabIndex = 30;
			// 
			// GuiaRecebimento
			// 
			this.GuiaRecebimento.Controls.Add(this.painelRecebimento);
			this.GuiaRecebimento.Location = new System.Drawing.Point(1, 24);
			this.GuiaRecebimento.Name = "GuiaRecebimento";
			this.GuiaRecebimento.Size = new System.Drawing.Size(849, 542);
			this.GuiaRecebimento.TabIndex = 24;
			this.GuiaRecebimento.Text = "Recebimentos no período";
			// 
			// painelRecebimento
			// 
			this.painelRecebimento.BackColor = System.Drawing.Color.White;
			this.painelRecebimento.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelRecebimento.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.painelRecebimento.Location = new System.Drawing.Point(0, 0);
			this.painelRecebimento.Name = "painelRecebimento";
			this.painelRecebimento.Size = new System.Drawing.Size(849, 542);
			this.painelRecebimento.TabIndex = 29;
			// 
			// GuiaPagamento
			// 
			this.GuiaPagamento.Controls.Add(this.painelPagamento);
			this.GuiaPagamento.Location = new System.Drawing.Point(1, 24);
			this.GuiaPagamento.Name = "GuiaPagamento";
			this.GuiaPagamento.Size = new System.Drawing.Size(849, 542);
			this.GuiaPagamento.TabIndex = 32;
			this.GuiaPagamento.Text = "Pagamentos no período";
			// 
			// painelPagamento
			// 
			this.painelPagamento.BackColor = System.Drawing.Color.White;
			this.painelPagamento.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelPagamento.Font = new System.Drawing.Font("Tahoma", 8.25F);
			this.painelPagamento.Location = new System.Drawing.Point(0, 0);
			this.painelPagamento.Name = "painelPagamento";
			this.painelPagamento.Size = new System.Drawing.Size(849, 542);
			this.painelPagamento.TabIndex = 30;
			// 
			// ToolTipBelvebex
			// 
			this.ToolTipBelvebex.AutomaticDelay = 1000;
			this.ToolTipBelvebex.ShowAlways = true;
			// 
			// FormAnaliseFinanceira
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(851, 660);
			this.Controls.Add(this.GuiasRelatorio);
			this.Controls.Add(this.painelCabecalho);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "FormAnaliseFinanceira";
			this.Text = "FormAnaliseFinanceira";
			this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
			this.Load += new System.EventHandler(this.FormAnaliseFinanceira_Load);
			this.painelCabecalho.ResumeLayout(false);
			this.painelCabecalho.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.GuiasRelatorio)).EndInit();
			this.GuiasRelatorio.ResumeLayout(false);
			this.GuiaGrafico.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.Grafico)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.painelGrafico)).EndInit();
			this.GuiaRecebimento.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.painelRecebimento)).EndInit();
			this.GuiaPagamento.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.painelPagamento)).EndInit();
			this.ResumeLayout(false);
		}
		
	}
}
