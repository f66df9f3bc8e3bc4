using System;
using System.Data;
using Belvebex;
namespace Belvebex
{
	public class FormControleFidelidade : global::System.Windows.Forms.Form
	{
		//Descartar substituições de formulário para limpar a lista de componentes.
		[global::System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			if (disposing && this.components != null) {
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}

		private static FormControleFidelidade defaultInstance;

		public static FormControleFidelidade Default {
			get {
				if (defaultInstance == null) {
					defaultInstance = new FormControleFidelidade();
					defaultInstance.FormClosed += new System.Windows.Forms.FormClosedEventHandler(defaultInstance_FormClosed);
				}

				return defaultInstance;
			}
		}
		private static void defaultInstance_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)
		{
			defaultInstance = null;
		}
		private readonly System.Data.DataSet ds = new System.Data.DataSet();

		public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

		private ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();

		private int _empresa;

		public decimal MeuEstilo = 1;

		private C1.Win.C1FlexGrid.C1FlexGrid _flex;
		private global::System.Data.OracleClient.OracleDataAdapter adapterMarkPontosFidelidade;
		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridMarkPontosFidelidade;

		private global::System.ComponentModel.IContainer components;
		private global::System.Windows.Forms.Panel painelParametros;
		private global::System.Windows.Forms.Button BtExportarExcel_1;
		private global::System.Windows.Forms.Label label2;
		private global::System.Windows.Forms.Label label3;
		private global::System.Windows.Forms.DateTimePicker data_final;
		private global::System.Windows.Forms.DateTimePicker data_inicial;
		private global::System.Windows.Forms.Button BtImprimir_1;
		private global::System.Windows.Forms.Button BtGerarConsulta_1;
		private global::System.Windows.Forms.Label LblCliente;
		private global::C1.Win.C1List.C1Combo cbCliente;
		private global::System.Windows.Forms.Panel painelPlanilha;
		private global::System.Windows.Forms.SaveFileDialog DialogoBox;
		private global::System.Windows.Forms.Button btGerar_Consulta_2;

		public FormControleFidelidade()
		{
			InitializeComponent();
			InicializaFlex();
		}

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormControleFidelidade));
			this.painelParametros = new System.Windows.Forms.Panel();
			this.btGerar_Consulta_2 = new System.Windows.Forms.Button();
			this.LblCliente = new System.Windows.Forms.Label();
			this.cbCliente = new C1.Win.C1List.C1Combo();
			this.BtExportarExcel_1 = new System.Windows.Forms.Button();
			this.label2 = new System.Windows.Forms.Label();
			this.label3 = new System.Windows.Forms.Label();
			this.data_final = new System.Windows.Forms.DateTimePicker();
			this.data_inicial = new System.Windows.Forms.DateTimePicker();
			this.BtImprimir_1 = new System.Windows.Forms.Button();
			this.BtGerarConsulta_1 = new System.Windows.Forms.Button();
			this.painelPlanilha = new System.Windows.Forms.Panel();
			this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
			this.painelParametros.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.cbCliente).BeginInit();
			this.SuspendLayout();
			//
			//painelParametros
			//
			this.painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
			this.painelParametros.BackColor = System.Drawing.Color.White;
			this.painelParametros.Controls.Add(this.btGerar_Consulta_2);
			this.painelParametros.Controls.Add(this.LblCliente);
			this.painelParametros.Controls.Add(this.cbCliente);
			this.painelParametros.Controls.Add(this.BtExportarExcel_1);
			this.painelParametros.Controls.Add(this.label2);
			this.painelParametros.Controls.Add(this.label3);
			this.painelParametros.Controls.Add(this.data_final);
			this.painelParametros.Controls.Add(this.data_inicial);
			this.painelParametros.Controls.Add(this.BtImprimir_1);
			this.painelParametros.Controls.Add(this.BtGerarConsulta_1);
			this.painelParametros.Dock = System.Windows.Forms.DockStyle.Top;
			this.painelParametros.Location = new System.Drawing.Point(0, 0);
			this.painelParametros.Name = "painelParametros";
			this.painelParametros.Size = new System.Drawing.Size(770, 97);
			this.painelParametros.TabIndex = 22;
			//
			//btGerar_Consulta_2
			//
			this.btGerar_Consulta_2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, (byte)0);
			this.btGerar_Consulta_2.Location = new System.Drawing.Point(263, 59);
			this.btGerar_Consulta_2.Name = "btGerar_Consulta_2";
			this.btGerar_Consulta_2.Size = new System.Drawing.Size(167, 29);
			this.btGerar_Consulta_2.TabIndex = 168;
			this.btGerar_Consulta_2.Text = "Gerar Consulta - Sintético";
			this.btGerar_Consulta_2.UseVisualStyleBackColor = true;
			this.btGerar_Consulta_2.Click += new System.EventHandler(this.btGerar_Consulta_2_Click);
			//
			//LblCliente
			//
			this.LblCliente.AutoSize = true;
			this.LblCliente.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte)0);
			this.LblCliente.Location = new System.Drawing.Point(45, 37);
			this.LblCliente.Name = "LblCliente";
			this.LblCliente.Size = new System.Drawing.Size(39, 13);
			this.LblCliente.TabIndex = 167;
			this.LblCliente.Text = "Cliente";
			//
			//cbCliente
			//
			this.cbCliente.AddItemSeparator = ';';
			this.cbCliente.AutoCompletion = true;
			this.cbCliente.AutoDropDown = true;
			this.cbCliente.AutoSelect = true;
			this.cbCliente.AutoSize = false;
			this.cbCliente.Caption = "";
			this.cbCliente.CaptionHeight = 14;
			this.cbCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.cbCliente.ColumnCaptionHeight = 14;
			this.cbCliente.ColumnFooterHeight = 14;
			this.cbCliente.ContentHeight = 12;
			this.cbCliente.DeadAreaBackColor = System.Drawing.Color.Empty;
			this.cbCliente.EditorBackColor = System.Drawing.SystemColors.Window;
			this.cbCliente.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte)0);
			this.cbCliente.EditorForeColor = System.Drawing.SystemColors.WindowText;
			this.cbCliente.EditorHeight = 12;
			this.cbCliente.Images.Add((System.Drawing.Image)resources.GetObject("cbCliente.Images"));
			this.cbCliente.ItemHeight = 15;
			this.cbCliente.Location = new System.Drawing.Point(90, 35);
			this.cbCliente.MatchEntryTimeout = 2000L;
			this.cbCliente.MaxDropDownItems = 5;
			this.cbCliente.MaxLength = 32767;
			this.cbCliente.MouseCursor = System.Windows.Forms.Cursors.Default;
			this.cbCliente.Name = "cbCliente";
			this.cbCliente.RowDivider.Color = System.Drawing.Color.DarkGray;
			this.cbCliente.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
			this.cbCliente.RowSubDividerColor = System.Drawing.Color.DarkGray;
			this.cbCliente.Size = new System.Drawing.Size(444, 18);
			this.cbCliente.TabIndex = 164;
			this.cbCliente.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
			this.cbCliente.BeforeOpen += new System.ComponentModel.CancelEventHandler(this.cbCliente_BeforeOpen);
			this.cbCliente.PropBag = resources.GetString("cbCliente.PropBag");
			//
			//BtExportarExcel_1
			//
			this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, (byte)0);
			this.BtExportarExcel_1.Image = (System.Drawing.Image)resources.GetObject("BtExportarExcel_1.Image");
			this.BtExportarExcel_1.Location = new System.Drawing.Point(440, 59);
			this.BtExportarExcel_1.Name = "BtExportarExcel_1";
			this.BtExportarExcel_1.Size = new System.Drawing.Size(44, 29);
			this.BtExportarExcel_1.TabIndex = 156;
			this.BtExportarExcel_1.UseVisualStyleBackColor = true;
			this.BtExportarExcel_1.Click += new System.EventHandler(this.BtExportarExcel_1_Click);
			//
			//label2
			//
			this.label2.AutoSize = true;
			this.label2.BackColor = System.Drawing.Color.White;
			this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, (byte)0);
			this.label2.Location = new System.Drawing.Point(198, 12);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(14, 13);
			this.label2.TabIndex = 29;
			this.label2.Text = "à";
			//
			//label3
			//
			this.label3.AutoSize = true;
			this.label3.BackColor = System.Drawing.Color.White;
			this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, (byte)0);
			this.label3.Location = new System.Drawing.Point(37, 12);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(52, 13);
			this.label3.TabIndex = 28;
			this.label3.Text = "Período";
			//
			//data_final
			//
			this.data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			this.data_final.Location = new System.Drawing.Point(214, 9);
			this.data_final.Name = "data_final";
			this.data_final.Size = new System.Drawing.Size(104, 20);
			this.data_final.TabIndex = 0;
			//
			//data_inicial
			//
			this.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			this.data_inicial.Location = new System.Drawing.Point(90, 9);
			this.data_inicial.Name = "data_inicial";
			this.data_inicial.Size = new System.Drawing.Size(104, 20);
			this.data_inicial.TabIndex = 0;
			//
			//BtImprimir_1
			//
			this.BtImprimir_1.AllowDrop = true;
			this.BtImprimir_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, (byte)0);
			this.BtImprimir_1.Image = (System.Drawing.Image)resources.GetObject("BtImprimir_1.Image");
			this.BtImprimir_1.Location = new System.Drawing.Point(490, 59);
			this.BtImprimir_1.Name = "BtImprimir_1";
			this.BtImprimir_1.Size = new System.Drawing.Size(44, 29);
			this.BtImprimir_1.TabIndex = 22;
			this.BtImprimir_1.UseVisualStyleBackColor = true;
			this.BtImprimir_1.Click += new System.EventHandler(this.BtImprimir_1_Click);
			//
			//BtGerarConsulta_1
			//
			this.BtGerarConsulta_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, (byte)0);
			this.BtGerarConsulta_1.Location = new System.Drawing.Point(90, 59);
			this.BtGerarConsulta_1.Name = "BtGerarConsulta_1";
			this.BtGerarConsulta_1.Size = new System.Drawing.Size(167, 29);
			this.BtGerarConsulta_1.TabIndex = 7;
			this.BtGerarConsulta_1.Text = "Gerar Consulta - Analitico";
			this.BtGerarConsulta_1.UseVisualStyleBackColor = true;
			this.BtGerarConsulta_1.Click += new System.EventHandler(this.BtGerarConsulta_1_Click);
			//
			//painelPlanilha
			//
			this.painelPlanilha.BackColor = System.Drawing.Color.White;
			this.painelPlanilha.Dock = System.Windows.Forms.DockStyle.Fill;
			this.painelPlanilha.Location = new System.Drawing.Point(0, 97);
			this.painelPlanilha.Name = "painelPlanilha";
			this.painelPlanilha.Size = new System.Drawing.Size(770, 484);
			this.painelPlanilha.TabIndex = 24;
			//
			//FormControleFidelidade
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(770, 581);
			this.Controls.Add(this.painelPlanilha);
			this.Controls.Add(this.painelParametros);
			this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
			this.Name = "FormControleFidelidade";
			this.Text = "Pontos de fidelidade";
			this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
			this.Load += new System.EventHandler(this.FormControleFidelidade_Load);
			this.painelParametros.ResumeLayout(false);
			this.painelParametros.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.cbCliente).EndInit();
			this.ResumeLayout(false);
		}

		private void InicializaFlex()
		{
			this._flex = new C1.Win.C1FlexGrid.C1FlexGrid();
			((System.ComponentModel.ISupportInitialize)this._flex).BeginInit();
			this.SuspendLayout();
			//
			//_flex
			//
			this._flex.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this._flex.BackColor = System.Drawing.SystemColors.Window;
			this._flex.ColumnInfo = "10,1,0,0,0,75,Columns:";
			this._flex.Location = new System.Drawing.Point(8, 32);
			this._flex.Name = "_flex";
			this._flex.Size = new System.Drawing.Size(536, 280);
			this._flex.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHigh" + "light{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;" + "ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorks" + "pace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:" + "White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackCo" + "lor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;Fore" + "Color:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4" + "{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDar" + "k;ForeColor:Black;}\t");
			this._flex.TabIndex = 0;
			this._flex.Dock = System.Windows.Forms.DockStyle.Fill;
			this._flex.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
			this.painelPlanilha.Controls.Add(this._flex);
			((System.ComponentModel.ISupportInitialize)this._flex).EndInit();
			this.ResumeLayout(false);
		}

		private void VerificaGravacao()
		{
			System.Windows.Forms.DialogResult Resp = System.Windows.Forms.DialogResult.No;
			System.Data.DataSet mudancas = null;
			AtualizarGrade();
			try {
				mudancas = ds.GetChanges();
				if (mudancas != null) {
					Resp = System.Windows.Forms.MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1);
					if ((Resp == System.Windows.Forms.DialogResult.Yes)) {
						Gravar();
					}
				}
			} catch (Exception ex) {
				System.Windows.Forms.MessageBox.Show(ex.ToString(), "ERRO: ", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
			}
		}

		private void Gravar()
		{
			adapterMarkPontosFidelidade.Update(ds.Tables["mark_pontos_fidelidade"]);
			ds.Tables["mark_pontos_fidelidade"].AcceptChanges();
		}

		private void AtualizarGrade()
		{
			c1TDBGridMarkPontosFidelidade.UpdateData();
		}

		private void FormControleFidelidade_Load(object sender, EventArgs e)
		{
			_empresa = BelvebexConecta.Default.CodigoEmpresa;
			Classe.Sessao = BelvebexConecta.Default.Sessao;

			DateTime TmpData = DateTime.Now;
			TmpData = new DateTime(DateTime.Now.Year, DateTime.Now.Month, 1);
			DateTime TmpData2 = TmpData.AddMonths(1).AddDays(-1);

			data_inicial.Value = TmpData;
			data_final.Value = TmpData2;

			AlimentaClientes();

		}

		private decimal totalClientes = 0;

		private void AlimentaClientes()
		{
			if (totalClientes == 0) {
				string SQL = "select count(*) from v_coml_cliente ";
				totalClientes = Classe.RetornaNumero(SQL);

				FormBarraProgresso.Default.MaximoBarra = Convert.ToInt32(totalClientes);
				FormBarraProgresso.Default.LblBarraProgresso.Text = "Alimentando tabela com " + totalClientes + " clientes...";
				FormBarraProgresso.Default.LblPercentual.Visible = false;
				FormBarraProgresso.Default.BarraProgresso.Visible = false;
				FormBarraProgresso.Default.LblBarraProgresso.Location = new System.Drawing.Point(FormBarraProgresso.Default.LblBarraProgresso.Location.X, 48);
				FormBarraProgresso.Default.Show();
				FormBarraProgresso.Default.Update();

				SQL = "select codigo, nome||' ('||codigo||') ' nome from v_coml_cliente where baixa is null  order by 2";
				Belvebex.Default.PreencherC1Combo(cbCliente, "codigo", "nome", SQL);

				FormBarraProgresso.Default.Visible = false;
				FormBarraProgresso.Default.Hide();
			}
		}

		private void Preenche()
		{
			try {
				adapterMarkPontosFidelidade.Fill(ds, "mark_pontos_fidelidade");
			} catch (Exception ex) {
				System.Windows.Forms.MessageBox.Show("Houve erro na alimentação da tabela de mark_pontos_fidelidade. " + ex.ToString());
			}
		}

		private void BtExportarExcel_1_Click(System.Object sender, System.EventArgs e)
		{
			try {
				DialogoBox.FileName = "PontosFidelidade.xls";
				DialogoBox.Filter = "Arquivos de Excel |*.xls";
				if (DialogoBox.ShowDialog() == System.Windows.Forms.DialogResult.OK && DialogoBox.FileName.Length > 0) {
					_flex.SaveExcel(DialogoBox.FileName);
					System.Windows.Forms.MessageBox.Show("Relatório exportado com sucesso");
				}
			} catch {
				System.Windows.Forms.MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
			}
		}

		private void BtGravarFormato_Click(System.Object sender, System.EventArgs e)
		{
			try {
				System.Windows.Forms.DialogResult Resp = System.Windows.Forms.DialogResult.No;
				Resp = System.Windows.Forms.MessageBox.Show("Deseja gravar?", "Salvar Cadastro", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2);
				if ((Resp == System.Windows.Forms.DialogResult.Yes)) {
					AtualizarGrade();
					Gravar();
				}
			} catch (Exception ex) {
				System.Windows.Forms.MessageBox.Show(ex.ToString(), "ERRO: ", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
			}
		}

		private void BtRefreshFidelidade_Click(System.Object sender, System.EventArgs e)
		{
			ds.Tables["mark_pontos_fidelidade"].Clear();
			Preenche();
		}

		private void btPDF_Click(System.Object sender, System.EventArgs e)
		{
		}


		private void cbCliente_BeforeOpen(object sender, System.ComponentModel.CancelEventArgs e)
		{
			AlimentaClientes();
		}

		private void BtGerarConsulta_1_Click(System.Object sender, System.EventArgs e)
		{
			ExtratoPontos();
		}

		private void ExtratoPontos()
		{
			string sDataIni = "";
			string sDataFim = "";
			if (cbCliente.SelectedValue == null) {
				System.Windows.Forms.MessageBox.Show("Selecione um cliente.");
				return;
			}
			this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting;

			System.Data.OracleClient.OracleConnection ConexaoDB = Classe.ConexaoBanco();
			string sSQL = "";

			_flex.Cols.Count = 6;
			_flex.Rows.Count = 1;

			_flex[0, 1] = "Código";
			_flex[0, 2] = "Data";
			_flex[0, 3] = "Histórico";
			_flex[0, 4] = "Pontos";
			_flex[0, 5] = "Vencto";

			sDataIni = data_inicial.Text;
			sDataFim = data_final.Text;

			sSQL = "\t\t\tExtrato de pontos no período de " + sDataIni + " à " + sDataFim;
			_flex.AddItem(sSQL);

			sSQL = "";
			_flex.AddItem(sSQL);

			sSQL = "\t\t\tCliente: " + cbCliente.Text;
			_flex.AddItem(sSQL);

			sSQL = "";
			_flex.AddItem(sSQL);

			ConexaoDB.Open();
			System.Data.OracleClient.OracleCommand cmdExec = Classe.ConexaoComando("pkgBelvebex.ExtratoPontosFidelidade");

			cmdExec.Connection = ConexaoDB;
			cmdExec.CommandType = CommandType.StoredProcedure;

			cmdExec.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa;
			cmdExec.Parameters.Add("p_filial", System.Data.OracleClient.OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoFilial;
			cmdExec.Parameters.Add("p_data_inicial", System.Data.OracleClient.OracleType.DateTime).Value = data_inicial.Text;
			cmdExec.Parameters.Add("p_data_final", System.Data.OracleClient.OracleType.DateTime).Value = data_final.Text;
			cmdExec.Parameters.Add("p_cliente", System.Data.OracleClient.OracleType.Number, 20).Value = cbCliente.SelectedValue.ToString();
			cmdExec.Parameters.Add("cursor_pontos", System.Data.OracleClient.OracleType.Cursor).Direction = ParameterDirection.Output;

			try {
				// Executa comando e obtem resultado
				System.Data.OracleClient.OracleDataReader DRFidelidade = null;
				DRFidelidade = Classe.DBReader();
				DRFidelidade = cmdExec.ExecuteReader();

				while (DRFidelidade.Read()) {
					sSQL = "\t" + DRFidelidade["codigo"] + "\t" + DRFidelidade["data"] + "\t" + DRFidelidade["historico"] + "\t" + DRFidelidade["pontos"] + "\t" + DRFidelidade["vencto"];
					_flex.AddItem(sSQL);
				}
			} catch (Exception ex) {
				cmdExec.Dispose();
				ConexaoDB.Close();
				ConexaoDB.Dispose();
				System.Windows.Forms.MessageBox.Show("Erro: " + ex);
			} finally {
				cmdExec.Dispose();
				ConexaoDB.Close();
				ConexaoDB.Dispose();
			}

			sSQL = "";
			_flex.AddItem(sSQL);

			long cliente = Convert.ToInt64(cbCliente.SelectedValue);

			sSQL = "select nvl(to_char(sum(pontos)),0) pontos from mark_pontos_fidelidade  where empresa = " + _empresa + " and cliente = " + cliente + " and trunc(data) between '" + data_inicial.Text + "' and '" + data_final.Text + "'";
			double res = Convert.ToDouble(Classe.DBRetornaValor(sSQL));

			sSQL = "select nvl(to_char(sum(decode(tipo, 1, pontos, pontos * -1))),0) pontos from mark_ajuste_pontos_fidelidade  where empresa = " + _empresa + " and cliente = " + cliente + " and trunc(data) between '" + data_inicial.Text + "' and '" + data_final.Text + "'";

			double restoAdj = Convert.ToDouble(Classe.DBRetornaValor(sSQL));
			sSQL = "\t\t\tPontos do Periodo \t" + (res + restoAdj);
			_flex.AddItem(sSQL);

			sSQL = "";
			_flex.AddItem(sSQL);

			sSQL = "\t\t\tR E S U M O   D E   P O N T O S";
			_flex.AddItem(sSQL);

			sSQL = "";
			_flex.AddItem(sSQL);

			double pAdquiridos = 0;
			double pResgatados = 0;
			double pEstornados = 0;
			double pCreditados = 0;
			double pDebitados = 0;
			double pTotal = 0;

			sSQL = "select nvl(to_char(sum(pontos)),0) pontos from mark_pontos_fidelidade  where empresa = " + _empresa + " and cliente = " + cliente + " and tipo = 0";
			pAdquiridos = Convert.ToDouble(Classe.DBRetornaValor(sSQL));

			sSQL = "select nvl(to_char(sum(pontos)),0) pontos from mark_pontos_fidelidade  where empresa = " + _empresa + " and cliente = " + cliente + " and tipo = 1";
			pResgatados = Convert.ToDouble(Classe.DBRetornaValor(sSQL));

			sSQL = "select nvl(to_char(sum(pontos)),0) pontos from mark_pontos_fidelidade  where empresa = " + _empresa + " and cliente = " + cliente + " and tipo = 2";
			pEstornados = Convert.ToDouble(Classe.DBRetornaValor(sSQL));

			sSQL = "select nvl(to_char(sum(pontos)),0) pontos from mark_ajuste_pontos_fidelidade  where empresa = " + _empresa + " and cliente = " + cliente + " and tipo = 1";
			pCreditados = Convert.ToDouble(Classe.DBRetornaValor(sSQL));

			sSQL = "select nvl(to_char(sum(pontos * -1)),0) pontos from mark_ajuste_pontos_fidelidade  where empresa = " + _empresa + " and cliente = " + cliente + " and tipo = 2";
			pDebitados = Convert.ToDouble(Classe.DBRetornaValor(sSQL));

			try {
				pTotal = pAdquiridos + pResgatados + pEstornados + pCreditados + pDebitados;
			} catch {
			}
			sSQL = "\t\t\tPontos adquiridos \t" + pAdquiridos;
			_flex.AddItem(sSQL);

			sSQL = "\t\t\tPontos resgatados \t" + pResgatados;
			_flex.AddItem(sSQL);

			sSQL = "\t\t\tPontos estornados \t" + pEstornados;
			_flex.AddItem(sSQL);

			sSQL = "\t\t\tPontos creditados \t" + pCreditados;
			_flex.AddItem(sSQL);

			sSQL = "\t\t\tPontos debitados \t" + pDebitados;
			_flex.AddItem(sSQL);

			sSQL = "\t\t\tSaldo \t" + pTotal;
			_flex.AddItem(sSQL);


			_flex.Cols[4].Format = "###,##0.00%";

			//-------------Fim da montagem do flex--------------------------
			_flex.Cols[0].Visible = false;

			_flex.AllowEditing = false;
			_flex.AutoSizeCols();

			this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
		}

		private void ExtratoPontos_2()
		{
			string sDataIni = "";
			string sDataFim = "";

			this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting;

			System.Data.OracleClient.OracleConnection ConexaoDB = Classe.ConexaoBanco();
			string sSQL = "";

			_flex.Cols.Count = 4;
			_flex.Rows.Count = 1;

			_flex[0, 1] = "Cliente";
			_flex[0, 2] = "Nome";
			_flex[0, 3] = "Pontos";

			sDataIni = data_inicial.Text;
			sDataFim = data_final.Text;

			sSQL = "\t\tExtrato de pontos no período de " + sDataIni + " à " + sDataFim;
			_flex.AddItem(sSQL);

			sSQL = "";
			_flex.AddItem(sSQL);

			ConexaoDB.Open();

			sSQL = " select cliente, " + "f_sist_nome_correntista(empresa, cliente) nome, " + "to_char(sum(pontos),'999g999g990d00') pontos " + " from mark_pontos_fidelidade " + " where empresa = :p_empresa " + " and trunc(data) between :p_data_inicial and :p_data_final " + " group by cliente, f_sist_nome_correntista(empresa, cliente) " + " order by 2";

			System.Data.OracleClient.OracleCommand cmdExec = new System.Data.OracleClient.OracleCommand(sSQL, ConexaoDB);

			cmdExec.Connection = ConexaoDB;
			cmdExec.CommandType = CommandType.Text;

			cmdExec.Parameters.Add("p_empresa", System.Data.OracleClient.OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoEmpresa;
			cmdExec.Parameters.Add("p_data_inicial", System.Data.OracleClient.OracleType.DateTime).Value = data_inicial.Text;
			cmdExec.Parameters.Add("p_data_final", System.Data.OracleClient.OracleType.DateTime).Value = data_final.Text;

			try {
				// Executa comando e obtem resultado
				System.Data.OracleClient.OracleDataReader DRFidelidade = null;
				DRFidelidade = Classe.DBReader();
				DRFidelidade = cmdExec.ExecuteReader();

				double adic = 0d;
				double desf = 0d;
				double pAdic = 0d;
				double pAjusts = 0d;

				while (DRFidelidade.Read()) {

					sSQL = "select nvl(to_char(sum(pontos)),0) pontos from mark_ajuste_pontos_fidelidade  where empresa = " + _empresa + " and cliente = " + DRFidelidade["cliente"] + " and tipo = 1";
					adic = Convert.ToDouble(Classe.DBRetornaValor(sSQL));
					sSQL = "select nvl(to_char(sum(pontos * -1)),0) pontos from mark_ajuste_pontos_fidelidade  where empresa = " + _empresa + " and cliente = " + DRFidelidade["cliente"] + " and tipo = 2";
					desf =  Convert.ToDouble(Classe.DBRetornaValor(sSQL));

					pAdic = Convert.ToDouble(DRFidelidade["pontos"].ToString());
					pAjusts = pAdic + adic + desf;

					sSQL = "\t" + DRFidelidade["cliente"] + "\t" + DRFidelidade["nome"] + "\t" + pAjusts;
					_flex.AddItem(sSQL);
				}
			} catch (Exception ex) {
				cmdExec.Dispose();
				ConexaoDB.Close();
				ConexaoDB.Dispose();
				System.Windows.Forms.MessageBox.Show("Erro: " + ex);
			} finally {
				cmdExec.Dispose();
				ConexaoDB.Close();
				ConexaoDB.Dispose();
			}
			sSQL = "";
			_flex.AddItem(sSQL);

			sSQL = "\t\tR E S U M O   S I N T É T I C O   D E   P O N T O S";
			_flex.AddItem(sSQL);

			sSQL = "";
			_flex.AddItem(sSQL);

			double pAdquiridos = 0;
			double pResgatados = 0;
			double pEstornados = 0;
			double pCreditados = 0;
			double pDebitados = 0;
			double pTotal = 0;

			sSQL = "select nvl(to_char(sum(pontos)),0) pontos from mark_pontos_fidelidade  where empresa = " + _empresa + " and tipo = 0";
			pAdquiridos = Convert.ToDouble(Classe.DBRetornaValor(sSQL));

			sSQL = "select nvl(to_char(sum(pontos)),0) pontos from mark_pontos_fidelidade  where empresa = " + _empresa + " and tipo = 1";
			pResgatados = Convert.ToDouble(Classe.DBRetornaValor(sSQL));

			sSQL = "select nvl(to_char(sum(pontos)),0) pontos from mark_pontos_fidelidade  where empresa = " + _empresa + " and tipo = 2";
			pEstornados = Convert.ToDouble(Classe.DBRetornaValor(sSQL));

			sSQL = "select nvl(to_char(sum(pontos)),0) pontos from mark_ajuste_pontos_fidelidade  where empresa = " + _empresa + " and tipo = 1";
			pCreditados = Convert.ToDouble(Classe.DBRetornaValor(sSQL));

			sSQL = "select nvl(to_char(sum(pontos * -1)),0) pontos from mark_ajuste_pontos_fidelidade  where empresa = " + _empresa + " and tipo = 2";
			pDebitados = Convert.ToDouble(Classe.DBRetornaValor(sSQL));

			try {
				pTotal = pAdquiridos + pResgatados + pEstornados + pCreditados + pDebitados;
			} catch {
			}
			sSQL = "\t\tPontos adquiridos \t" + pAdquiridos;
			_flex.AddItem(sSQL);

			sSQL = "\t\tPontos resgatados \t" + pResgatados;
			_flex.AddItem(sSQL);

			sSQL = "\t\tPontos estornados \t" + pEstornados;
			_flex.AddItem(sSQL);

			sSQL = "\t\tPontos creditados \t" + pCreditados;
			_flex.AddItem(sSQL);

			sSQL = "\t\tPontos debitados \t" + pDebitados;
			_flex.AddItem(sSQL);

			sSQL = "\t\tSaldo \t" + pTotal;
			_flex.AddItem(sSQL);


			_flex.Cols[3].Format = "###,##0.00%";

			//-------------Fim da montagem do flex--------------------------
			_flex.Cols[0].Visible = false;

			_flex.AllowEditing = false;
			_flex.AutoSizeCols();

			this.Cursor = System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
		}

		private void BtImprimir_1_Click(object sender, System.EventArgs e)
		{
			C1.Win.C1FlexGrid.PrintGridFlags printmode = C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth | C1.Win.C1FlexGrid.PrintGridFlags.ShowPageSetupDialog;

			_flex.PrintParameters.HeaderFont = new System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Bold);
			_flex.PrintParameters.FooterFont = new System.Drawing.Font("Arial Narrow", 6, System.Drawing.FontStyle.Italic);

			_flex.PrintGrid("Pontos fidelidade", printmode, "Relatório do período de: " + Convert.ToDateTime(data_inicial.Text).ToShortDateString() + " à " + Convert.ToDateTime(data_final.Text).ToShortDateString() + "\t\tImpresso em: " + Convert.ToDateTime(DateTime.Now) + " - Página {0} de {1}", "\t\tBelvebex Tecnologia");
		}

		private void btGerar_Consulta_2_Click(object sender, System.EventArgs e)
		{
			ExtratoPontos_2();
		}
	}
}
