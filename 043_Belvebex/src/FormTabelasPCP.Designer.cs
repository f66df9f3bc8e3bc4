namespace Belvebex
{
	public class FormTabelasPCP : global::System.Windows.Forms.Form
	{
		private global::System.Data.OracleClient.OracleDataAdapter adapterComlAmbientes;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeAcaoPreventiva;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeAplicacao;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeDefeito;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeDesenhista;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeDisposicao;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeGrauDificuldade;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeLaudoInspecao;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeMaterialTipo;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeMedidas;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeNaoConformidade;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeOpSituacao;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeParaMotivo;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeSolucao;

		private global::System.Data.OracleClient.OracleDataAdapter adapterEngeTipoProtecao;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridComlAmbientes;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeAcaoPreventiva;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeAplicacao;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeDefeito;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeDesenhista;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeDisposicao;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeGrauDificuldade;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeLaudoInspecao;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeMaterialTipo;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeMedidas;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeNaoConformidade;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeOpSituacao;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeParaMotivo;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeSolucao;

		private global::C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridEngeTipoProtecao;

		private bool sair;

		private bool falhaGravacao;

		private global::C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;

		private global::C1.Win.C1FlexGrid.C1FlexGrid fg;

		private global::System.ComponentModel.IContainer components;

		private global::C1.Win.C1Command.C1DockingTab c1DockingTab1;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaAplicacao;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeAplicacao;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelAplicacao;

		private global::C1.Win.C1InputPanel.InputDataNavigator NavEnge_aplicacao;

		private global::C1.Win.C1InputPanel.InputButton BtGravarAplicacao;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshAplicacao;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaProtecaoProduto;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeTipoProtecao;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelProtecaoProduto;

		private global::C1.Win.C1InputPanel.InputDataNavigator NavEnge_tipo_protecao;

		private global::C1.Win.C1InputPanel.InputButton BtGravarProtecao_produto;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshProtecaoProduto;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaLaudoInspecao;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaMedidas;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaSituacaoOP;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaNaoConformidade;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaMotivosParada;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaDefeito;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaSolucao;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeLaudoInspecao;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelLaudoInspecao;

		private global::C1.Win.C1InputPanel.InputDataNavigator NavEnge_laudo_inspecao;

		private global::C1.Win.C1InputPanel.InputButton BtGravarLaudo;

		private global::C1.Win.C1InputPanel.InputButton BtRefresh;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeMedidas;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelMedidas;

		private global::C1.Win.C1InputPanel.InputDataNavigator NavEnge_medidas;

		private global::C1.Win.C1InputPanel.InputButton BtGravarMedidas;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshMedidas;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeNaoConformidade;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelNaoConformidade;

		private global::C1.Win.C1InputPanel.InputDataNavigator NavEnge_nao_conformidade;

		private global::C1.Win.C1InputPanel.InputButton BtGravarNaoConformidade;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshNaoConformidade;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeSituacaoOp;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelSituacaoOp;

		private global::C1.Win.C1InputPanel.InputDataNavigator NavEnge_op_situacao;

		private global::C1.Win.C1InputPanel.InputButton BtGravarSituacaoOp;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshSituacaoOp;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeMotivoParada;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelMotivoParada;

		private global::C1.Win.C1InputPanel.InputDataNavigator NavEnge_parada_motivo;

		private global::C1.Win.C1InputPanel.InputButton BtGravarMotivoParada;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshMotivoParada;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaAcaoPreventiva;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaDesenhista;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaDisposicao;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeDefeito;

		private global::C1.Win.C1InputPanel.C1InputPanel C1PainelDefeito;

		private global::C1.Win.C1InputPanel.InputDataNavigator Nav_enge_defeito;

		private global::C1.Win.C1InputPanel.InputButton BtGravarDefeito;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshDefeito;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeSolucao;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelSolucao;

		private global::C1.Win.C1InputPanel.InputDataNavigator Nav_enge_solucao;

		private global::C1.Win.C1InputPanel.InputButton BtGravarSolucao;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshSolucao;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeAcaoPreventiva;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelAcaoPreventiva;

		private global::C1.Win.C1InputPanel.InputDataNavigator Nav_enge_acao_preventiva;

		private global::C1.Win.C1InputPanel.InputButton BtGravarAcaoPreventiva;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshAcaoPreventiva;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeDesenhista;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelDesenhista;

		private global::C1.Win.C1InputPanel.InputDataNavigator Nav_enge_desenhista;

		private global::C1.Win.C1InputPanel.InputButton BtGravarDesenhista;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshDesenhista;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeDisposicao;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelDisposicao;

		private global::C1.Win.C1InputPanel.InputDataNavigator NavEnge_disposicao;

		private global::C1.Win.C1InputPanel.InputButton BtGravarDisposicao;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshDisposicao;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaMaterial;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelGradeMaterial;

		private global::C1.Win.C1InputPanel.C1InputPanel c1PainelMaterial;

		private global::C1.Win.C1InputPanel.InputDataNavigator Nav_enge_material_tipo;

		private global::C1.Win.C1InputPanel.InputButton BtGravarMaterial;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshMaterial;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaGrauDificuldade;

		private global::C1.Win.C1InputPanel.C1InputPanel c1painelGradeGrauDificuldade;

		private global::C1.Win.C1InputPanel.C1InputPanel c1painelGrauDificuldade;

		private global::C1.Win.C1InputPanel.InputDataNavigator Nav_enge_grau_dificuldade;

		private global::C1.Win.C1InputPanel.InputButton BtGravarGrauDificuldade;

		private global::C1.Win.C1InputPanel.InputButton BtRefreshGrauDificuldade;

		private global::C1.Win.C1Command.C1DockingTabPage GuiaAmbientes;

		private global::C1.Win.C1InputPanel.C1InputPanel painelGradeComlAmbientes;

		private global::C1.Win.C1InputPanel.C1InputPanel painelComlAmbientes;

		private global::C1.Win.C1InputPanel.InputDataNavigator Nav_coml_ambientes;

		private global::C1.Win.C1InputPanel.InputButton BtGravarAmbiente;

		private global::C1.Win.C1InputPanel.InputButton BtGrefreshAmbiente;

		private global::C1.Win.C1InputPanel.InputButton BtExcelMaterial;

		private global::System.Windows.Forms.SaveFileDialog DialogoBox;

		private global::C1.Win.C1InputPanel.C1InputPanel c1FGgradeMaterial;

		private readonly global::SEngenharia.SEngenharia SEngenharia = new global::SEngenharia.SEngenharia();

		private readonly global::System.Data.DataSet ds = new global::System.Data.DataSet();

		public global::ClasseBelvebex.ClasseBelvebex Classe = new global::ClasseBelvebex.ClasseBelvebex();

		public decimal MeuEstilo = global::Belvebex.BelvebexConecta.Default.MeuEstilo;

		private static global::Belvebex.FormTabelasPCP defaultInstance;

		public static global::Belvebex.FormTabelasPCP Default
		{
			[global::System.Diagnostics.DebuggerNonUserCode]
			get
			{
				if (global::Belvebex.FormTabelasPCP.defaultInstance == null)
				{
					global::Belvebex.FormTabelasPCP.defaultInstance = new global::Belvebex.FormTabelasPCP();
					global::Belvebex.FormTabelasPCP.defaultInstance.FormClosed += new global::System.Windows.Forms.FormClosedEventHandler(global::Belvebex.FormTabelasPCP.defaultInstance_FormClosed);
				}
				return global::Belvebex.FormTabelasPCP.defaultInstance;
			}
		}

		[global::System.Diagnostics.DebuggerNonUserCode]
		private static void defaultInstance_FormClosed(object sender, global::System.Windows.Forms.FormClosedEventArgs e)
		{
			global::Belvebex.FormTabelasPCP.defaultInstance = null;
		}

		public FormTabelasPCP()
		{
			InitializeComponent();
			InicializaFlex();
		}

		private void InicializaFlex()
		{
			fg = new C1.Win.C1FlexGrid.C1FlexGrid();
			((System.ComponentModel.ISupportInitialize)fg).BeginInit();
			this.SuspendLayout();
			// 
			// fg
			// 
			fg.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			fg.BackColor = System.Drawing.SystemColors.Window;
			fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
			fg.Location = new System.Drawing.Point(8, 32);
			fg.Name = "fg";
			fg.Size = new System.Drawing.Size(536, 280);
			fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\t" +
           "Highlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlig" +
           "ht;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWo" +
           "rkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeCo" +
           "lor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{Ba" +
           "ckColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;F" +
           "oreColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtota" +
           "l4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkD" +
           "ark;ForeColor:Black;}\t");
			fg.TabIndex = 0;
			fg.Dock = System.Windows.Forms.DockStyle.Fill;
			fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
			this.c1FGgradeMaterial.Controls.Add(fg);
			((System.ComponentModel.ISupportInitialize)fg).EndInit();
			this.ResumeLayout(false);
		}

		private void VerificaGravacao()
		{
			if (!this.sair)
			{
				global::System.Windows.Forms.DialogResult resposta = global::System.Windows.Forms.DialogResult.No;
				global::System.Data.DataSet alteracoes = null;
				this.AtualizarGrade();
				try
				{
					alteracoes = this.ds.GetChanges();
					if (alteracoes != null)
					{
						resposta = global::System.Windows.Forms.MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", global::System.Windows.Forms.MessageBoxButtons.YesNo, global::System.Windows.Forms.MessageBoxIcon.Question, global::System.Windows.Forms.MessageBoxDefaultButton.Button1);
						if (resposta == global::System.Windows.Forms.DialogResult.Yes)
						{
							this.Gravar();
						}
					}
				}
				catch (global::System.Exception ex)
				{
					this.falhaGravacao = true;
					global::System.Windows.Forms.MessageBox.Show(ex.ToString(), "ERRO: ", global::System.Windows.Forms.MessageBoxButtons.OK, global::System.Windows.Forms.MessageBoxIcon.Hand);
				}
			}
		}
		
		private void FormTabelasPCP_Load(object sender, global::System.EventArgs e)
		{
			Classe.Sessao = global::Belvebex.BelvebexConecta.Default.Sessao;
			Classe.EsconderCampos(1559, this);
			this.adapterEngeAplicacao = this.SEngenharia.ENGE_APLICACAO(Classe.Sessao);
			this.adapterEngeAplicacao.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeTipoProtecao = this.SEngenharia.ENGE_TIPO_PROTECAO(Classe.Sessao);
			this.adapterEngeTipoProtecao.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeLaudoInspecao = this.SEngenharia.ENGE_LAUDO_INSPECAO(Classe.Sessao);
			this.adapterEngeLaudoInspecao.SelectCommand.Parameters[":empresa"].Value = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.adapterEngeLaudoInspecao.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeMedidas = this.SEngenharia.ENGE_MEDIDAS(Classe.Sessao);
			this.adapterEngeMedidas.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeNaoConformidade = this.SEngenharia.ENGE_NAO_CONFORMIDADE(Classe.Sessao);
			this.adapterEngeNaoConformidade.SelectCommand.Parameters[":empresa"].Value = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.adapterEngeNaoConformidade.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeOpSituacao = this.SEngenharia.ENGE_OP_SITUACAO(Classe.Sessao);
			this.adapterEngeOpSituacao.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeParaMotivo = this.SEngenharia.ENGE_PARADA_MOTIVO(Classe.Sessao);
			this.adapterEngeParaMotivo.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeDefeito = this.SEngenharia.ENGE_DEFEITO(Classe.Sessao);
			this.adapterEngeDefeito.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeDesenhista = this.SEngenharia.ENGE_DESENHISTA(Classe.Sessao);
			this.adapterEngeDesenhista.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeSolucao = this.SEngenharia.ENGE_SOLUCAO(Classe.Sessao);
			this.adapterEngeSolucao.SelectCommand.Parameters[":empresa"].Value = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.adapterEngeSolucao.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeAcaoPreventiva = this.SEngenharia.ENGE_ACAO_PREVENTIVA(Classe.Sessao);
			this.adapterEngeAcaoPreventiva.SelectCommand.Parameters[":empresa"].Value = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.adapterEngeAcaoPreventiva.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeDisposicao = this.SEngenharia.ENGE_DISPOSICAO(Classe.Sessao);
			this.adapterEngeDisposicao.SelectCommand.Parameters[":empresa"].Value = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.adapterEngeDisposicao.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeMaterialTipo = this.SEngenharia.ENGE_MATERIAL_TIPO(Classe.Sessao);
			this.adapterEngeMaterialTipo.SelectCommand.Parameters[":empresa"].Value = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.adapterEngeMaterialTipo.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterEngeGrauDificuldade = this.SEngenharia.ENGE_GRAU_DIFICULDADE(Classe.Sessao);
			this.adapterEngeGrauDificuldade.SelectCommand.Parameters[":codigo"].Value = global::System.DBNull.Value;
			this.adapterComlAmbientes = this.SEngenharia.COML_AMBIENTES(Classe.Sessao);
			this.adapterComlAmbientes.SelectCommand.Parameters[":empresa"].Value = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.adapterComlAmbientes.SelectCommand.Parameters[":ambiente"].Value = global::System.DBNull.Value;
			this.Preenche();
			if (this.sair)
			{
				this.Hide();
				this.BeginInvoke(new global::System.Windows.Forms.MethodInvoker(this.Close));
			}
			else
			{
				this.c1TDBGridEngeAplicacao = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeAplicacao.Controls.Add(this.c1TDBGridEngeAplicacao);
				this.c1TDBGridEngeTipoProtecao = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeTipoProtecao.Controls.Add(this.c1TDBGridEngeTipoProtecao);
				this.c1TDBGridEngeLaudoInspecao = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeLaudoInspecao.Controls.Add(this.c1TDBGridEngeLaudoInspecao);
				this.c1TDBGridEngeMedidas = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeMedidas.Controls.Add(this.c1TDBGridEngeMedidas);
				this.c1TDBGridEngeNaoConformidade = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeNaoConformidade.Controls.Add(this.c1TDBGridEngeNaoConformidade);
				this.c1TDBGridEngeOpSituacao = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeSituacaoOp.Controls.Add(this.c1TDBGridEngeOpSituacao);
				this.c1TDBGridEngeParaMotivo = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeMotivoParada.Controls.Add(this.c1TDBGridEngeParaMotivo);
				this.c1TDBGridEngeDefeito = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeDefeito.Controls.Add(this.c1TDBGridEngeDefeito);
				this.c1TDBGridEngeSolucao = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeSolucao.Controls.Add(this.c1TDBGridEngeSolucao);
				this.c1TDBGridEngeAcaoPreventiva = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeAcaoPreventiva.Controls.Add(this.c1TDBGridEngeAcaoPreventiva);
				this.c1TDBGridEngeDesenhista = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeDesenhista.Controls.Add(this.c1TDBGridEngeDesenhista);
				this.c1TDBGridEngeDisposicao = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeDisposicao.Controls.Add(this.c1TDBGridEngeDisposicao);
				this.c1TDBGridEngeMaterialTipo = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1PainelGradeMaterial.Controls.Add(this.c1TDBGridEngeMaterialTipo);
				this.c1PainelAplicacao.VisualStyle = this.Classe.EstiloPainel(this.MeuEstilo);
				this.c1PainelProtecaoProduto.VisualStyle = this.Classe.EstiloPainel(this.MeuEstilo);
				this.c1painelGrauDificuldade.VisualStyle = this.Classe.EstiloPainel(this.MeuEstilo);
				this.c1TDBGridEngeGrauDificuldade = this.Classe.CriaGrade(this.MeuEstilo);
				this.c1painelGradeGrauDificuldade.Controls.Add(this.c1TDBGridEngeGrauDificuldade);
				this.painelComlAmbientes.VisualStyle = this.Classe.EstiloPainel(this.MeuEstilo);
				this.c1TDBGridComlAmbientes = this.Classe.CriaGrade(this.MeuEstilo);
				this.painelGradeComlAmbientes.Controls.Add(this.c1TDBGridComlAmbientes);
				// 
				// Eventos
				// 
				this.c1TDBGridEngeLaudoInspecao.OnAddNew += new global::System.EventHandler(this.c1TDBGridEngeLaudoInspecao_OnAddNew);
				this.c1TDBGridEngeNaoConformidade.OnAddNew += new global::System.EventHandler(this.c1TDBGridEngeNaoConformidade_OnAddNew);
				this.c1TDBGridEngeSolucao.OnAddNew += new global::System.EventHandler(this.c1TDBGridEngeSolucao_OnAddNew);
				this.c1TDBGridEngeAcaoPreventiva.OnAddNew += new global::System.EventHandler(this.c1TDBGridEngeAcaoPreventiva_OnAddNew);
				this.c1TDBGridEngeDisposicao.OnAddNew += new global::System.EventHandler(this.c1TDBGridEngeDisposicao_OnAddNew);
				this.c1TDBGridEngeAplicacao.OnAddNew += new global::System.EventHandler(this.c1TDBGridEngeAplicacao_OnAddNew);
				this.c1TDBGridEngeDesenhista.OnAddNew += new global::System.EventHandler(this.c1TDBGridEngeDesenhista_OnAddNew);
				this.c1TDBGridEngeMaterialTipo.OnAddNew += new global::System.EventHandler(this.c1TDBGridEngeMaterialTipo_OnAddNew);
				this.c1TDBGridEngeMaterialTipo.AfterColUpdate += new global::C1.Win.C1TrueDBGrid.ColEventHandler(this.c1TDBGridEngeMaterialTipo_AfterColUpdate);
				this.c1TDBGridComlAmbientes.OnAddNew += new global::System.EventHandler(this.c1TDBGridComlAmbientes_OnAddNew);
				// 
				// c1TDBGridEngeAplicacao
				// 
				this.c1TDBGridEngeAplicacao.SetDataBinding(this.ds, "enge_aplicacao");
				// 
				// NavEnge_aplicacao
				// 
				this.NavEnge_aplicacao.SetDataBinding(this.ds, "enge_aplicacao");
				// 
				// c1TDBGridEngeAplicacao
				// 
				this.c1TDBGridEngeAplicacao.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeAplicacao.Columns["descricao"].Caption = "Descrição";
				this.c1TDBGridEngeAplicacao.Columns["ativo"].Caption = "Ativo";
				this.Cols = this.c1TDBGridEngeAplicacao.Splits[0].DisplayColumns;
				this.c1TDBGridEngeAplicacao.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["ativo"].Width = 80;
				this.Cols["codigo"].Locked = true;
				global::C1.Win.C1TrueDBGrid.ValueItems valueItems = this.c1TDBGridEngeAplicacao.Columns["ativo"].ValueItems;
				valueItems.Presentation = global::C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
				valueItems.Values.Clear();
				valueItems.Values.Add(new global::C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
				valueItems.Values.Add(new global::C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
				valueItems.Translate = true;
				this.c1TDBGridEngeAplicacao.Splits[0].DisplayColumns["ativo"].ButtonAlways = true;
				// 
				// c1TDBGridEngeTipoProtecao
				// 
				this.c1TDBGridEngeTipoProtecao.SetDataBinding(this.ds, "enge_tipo_protecao");
				// 
				// NavEnge_tipo_protecao
				// 
				this.NavEnge_tipo_protecao.SetDataBinding(this.ds, "enge_tipo_protecao");
				// 
				// c1TDBGridEngeTipoProtecao
				// 
				this.c1TDBGridEngeTipoProtecao.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeTipoProtecao.Columns["descricao"].Caption = "Descrição";
				this.Cols = this.c1TDBGridEngeTipoProtecao.Splits[0].DisplayColumns;
				this.c1TDBGridEngeTipoProtecao.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["codigo"].Locked = true;
				// 
				// c1TDBGridEngeLaudoInspecao
				// 
				this.c1TDBGridEngeLaudoInspecao.SetDataBinding(this.ds, "enge_laudo_inspecao");
				// 
				// NavEnge_laudo_inspecao
				// 
				this.NavEnge_laudo_inspecao.SetDataBinding(this.ds, "enge_laudo_inspecao");
				// 
				// c1TDBGridEngeLaudoInspecao
				// 
				this.c1TDBGridEngeLaudoInspecao.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeLaudoInspecao.Columns["descricao"].Caption = "Descrição";
				this.Cols = this.c1TDBGridEngeLaudoInspecao.Splits[0].DisplayColumns;
				this.c1TDBGridEngeLaudoInspecao.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["empresa"].Visible = false;
				this.Cols["codigo"].Locked = true;
				// 
				// c1TDBGridEngeMedidas
				// 
				this.c1TDBGridEngeMedidas.SetDataBinding(this.ds, "enge_medidas");
				// 
				// NavEnge_medidas
				// 
				this.NavEnge_medidas.SetDataBinding(this.ds, "enge_medidas");
				// 
				// c1TDBGridEngeMedidas
				// 
				this.c1TDBGridEngeMedidas.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeMedidas.Columns["descricao"].Caption = "Descrição";
				this.Cols = this.c1TDBGridEngeMedidas.Splits[0].DisplayColumns;
				this.c1TDBGridEngeMedidas.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["codigo"].Locked = true;
				// 
				// c1TDBGridEngeNaoConformidade
				// 
				this.c1TDBGridEngeNaoConformidade.SetDataBinding(this.ds, "enge_nao_conformidade");
				// 
				// NavEnge_nao_conformidade
				// 
				this.NavEnge_nao_conformidade.SetDataBinding(this.ds, "enge_nao_conformidade");
				// 
				// c1TDBGridEngeNaoConformidade
				// 
				this.c1TDBGridEngeNaoConformidade.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeNaoConformidade.Columns["descricao"].Caption = "Descrição";
				this.Cols = this.c1TDBGridEngeNaoConformidade.Splits[0].DisplayColumns;
				this.c1TDBGridEngeNaoConformidade.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["codigo"].Locked = true;
				this.Cols["empresa"].Visible = false;
				// 
				// c1TDBGridEngeOpSituacao
				// 
				this.c1TDBGridEngeOpSituacao.SetDataBinding(this.ds, "enge_op_situacao");
				// 
				// NavEnge_op_situacao
				// 
				this.NavEnge_op_situacao.SetDataBinding(this.ds, "enge_op_situacao");
				// 
				// c1TDBGridEngeOpSituacao
				// 
				this.c1TDBGridEngeOpSituacao.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeOpSituacao.Columns["descricao"].Caption = "Descrição";
				this.Cols = this.c1TDBGridEngeOpSituacao.Splits[0].DisplayColumns;
				this.c1TDBGridEngeOpSituacao.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["codigo"].Locked = true;
				// 
				// c1TDBGridEngeParaMotivo
				// 
				this.c1TDBGridEngeParaMotivo.SetDataBinding(this.ds, "enge_parada_motivo");
				// 
				// NavEnge_parada_motivo
				// 
				this.NavEnge_parada_motivo.SetDataBinding(this.ds, "enge_parada_motivo");
				// 
				// c1TDBGridEngeParaMotivo
				// 
				this.c1TDBGridEngeParaMotivo.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeParaMotivo.Columns["descricao"].Caption = "Descrição";
				this.Cols = this.c1TDBGridEngeParaMotivo.Splits[0].DisplayColumns;
				this.c1TDBGridEngeParaMotivo.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["codigo"].Locked = true;
				// 
				// c1TDBGridEngeDefeito
				// 
				this.c1TDBGridEngeDefeito.SetDataBinding(this.ds, "enge_defeito");
				// 
				// Nav_enge_defeito
				// 
				this.Nav_enge_defeito.SetDataBinding(this.ds, "enge_defeito");
				// 
				// c1TDBGridEngeDefeito
				// 
				this.c1TDBGridEngeDefeito.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeDefeito.Columns["descricao"].Caption = "Descrição";
				this.Cols = this.c1TDBGridEngeDefeito.Splits[0].DisplayColumns;
				this.c1TDBGridEngeDefeito.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["codigo"].Locked = true;
				// 
				// c1TDBGridEngeDesenhista
				// 
				this.c1TDBGridEngeDesenhista.SetDataBinding(this.ds, "enge_desenhista");
				// 
				// Nav_enge_desenhista
				// 
				this.Nav_enge_desenhista.SetDataBinding(this.ds, "enge_desenhista");
				// 
				// c1TDBGridEngeDesenhista
				// 
				this.c1TDBGridEngeDesenhista.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeDesenhista.Columns["nome"].Caption = "Nome";
				this.c1TDBGridEngeDesenhista.Columns["ativo"].Caption = "Ativo";
				this.Cols = this.c1TDBGridEngeDesenhista.Splits[0].DisplayColumns;
				this.c1TDBGridEngeDesenhista.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["nome"].Width = 250;
				this.Cols["ativo"].Width = 80;
				valueItems = this.c1TDBGridEngeDesenhista.Columns["ativo"].ValueItems;
				valueItems.Presentation = global::C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
				valueItems.Values.Clear();
				valueItems.Values.Add(new global::C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
				valueItems.Values.Add(new global::C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
				valueItems.Translate = true;
				this.c1TDBGridEngeDesenhista.Splits[0].DisplayColumns["ativo"].ButtonAlways = true;
				// 
				// c1TDBGridEngeSolucao
				// 
				this.c1TDBGridEngeSolucao.SetDataBinding(this.ds, "enge_solucao");
				// 
				// Nav_enge_solucao
				// 
				this.Nav_enge_solucao.SetDataBinding(this.ds, "enge_solucao");
				// 
				// c1TDBGridEngeSolucao
				// 
				this.c1TDBGridEngeSolucao.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeSolucao.Columns["descricao"].Caption = "Descrição";
				this.Cols = this.c1TDBGridEngeSolucao.Splits[0].DisplayColumns;
				this.c1TDBGridEngeSolucao.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["codigo"].Locked = true;
				this.Cols["empresa"].Visible = false;
				// 
				// c1TDBGridEngeAcaoPreventiva
				// 
				this.c1TDBGridEngeAcaoPreventiva.SetDataBinding(this.ds, "enge_acao_preventiva");
				// 
				// Nav_enge_acao_preventiva
				// 
				this.Nav_enge_acao_preventiva.SetDataBinding(this.ds, "enge_acao_preventiva");
				// 
				// c1TDBGridEngeAcaoPreventiva
				// 
				this.c1TDBGridEngeAcaoPreventiva.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeAcaoPreventiva.Columns["descricao"].Caption = "Descrição";
				this.Cols = this.c1TDBGridEngeAcaoPreventiva.Splits[0].DisplayColumns;
				this.c1TDBGridEngeAcaoPreventiva.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["codigo"].Locked = true;
				this.Cols["empresa"].Visible = false;
				// 
				// c1TDBGridEngeDisposicao
				// 
				this.c1TDBGridEngeDisposicao.SetDataBinding(this.ds, "enge_disposicao");
				// 
				// NavEnge_disposicao
				// 
				this.NavEnge_disposicao.SetDataBinding(this.ds, "enge_disposicao");
				// 
				// c1TDBGridEngeDisposicao
				// 
				this.c1TDBGridEngeDisposicao.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeDisposicao.Columns["descricao"].Caption = "Descrição";
				this.c1TDBGridEngeDisposicao.Columns["controle"].Caption = "Controle";
				this.Cols = this.c1TDBGridEngeDisposicao.Splits[0].DisplayColumns;
				this.c1TDBGridEngeDisposicao.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["controle"].Width = 100;
				this.Cols["codigo"].Locked = true;
				this.Cols["empresa"].Visible = false;
				this.Cols["controle"].Style.HorizontalAlignment = global::C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
				this.Cols["controle"].HeadingStyle.HorizontalAlignment = global::C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
				valueItems = this.c1TDBGridEngeDisposicao.Columns["controle"].ValueItems;
				valueItems.Presentation = global::C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
				valueItems.Values.Clear();
				valueItems.Values.Add(new global::C1.Win.C1TrueDBGrid.ValueItem("1", "Retrabalho"));
				valueItems.Values.Add(new global::C1.Win.C1TrueDBGrid.ValueItem("2", "Sucatear"));
				valueItems.Values.Add(new global::C1.Win.C1TrueDBGrid.ValueItem("3", "Aceitar"));
				valueItems.Translate = true;
				this.c1TDBGridEngeDisposicao.Splits[0].DisplayColumns["controle"].ButtonAlways = true;
				// 
				// c1TDBGridEngeMaterialTipo
				// 
				this.c1TDBGridEngeMaterialTipo.SetDataBinding(this.ds, "enge_material_tipo");
				// 
				// Nav_enge_material_tipo
				// 
				this.Nav_enge_material_tipo.SetDataBinding(this.ds, "enge_material_tipo");
				// 
				// c1TDBGridEngeMaterialTipo
				// 
				this.c1TDBGridEngeMaterialTipo.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeMaterialTipo.Columns["descricao"].Caption = "Descrição";
				this.c1TDBGridEngeMaterialTipo.Columns["sequencia"].Caption = "Sequência";
				this.c1TDBGridEngeMaterialTipo.Columns["codigo_internacional"].Caption = "Código Internacional";
				this.c1TDBGridEngeMaterialTipo.Columns["data_inativo"].Caption = "Data Inativo";
				this.c1TDBGridEngeMaterialTipo.Columns["ativo"].Caption = "Ativo";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza"].Caption = "Dureza";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_c_minima"].Caption = "An.Quim.C Min";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_c_maxima"].Caption = "An.Quim.C Max";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_mn_minima"].Caption = "An.Quim.Mn Min";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_mn_maxima"].Caption = "An.Quim.Mn Max";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_si_minima"].Caption = "An.Quim.Si Min";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_si_maxima"].Caption = "An.Quim.Si Max";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_p_minima"].Caption = "An.Quim.P Min";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_p_maxima"].Caption = "An.Quim.P Max";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_s_minima"].Caption = "An.Quim.S Min";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_s_maxima"].Caption = "An.Quim.S Max";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_cr_minima"].Caption = "An.Quim.Cr Min";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_cr_maxima"].Caption = "An.Quim.Cr Max";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_ni_minima"].Caption = "An.Quim.Ni Min";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_ni_maxima"].Caption = "An.Quim.Ni Max";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_mo_minima"].Caption = "An.Quim.Mo Min";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_mo_maxima"].Caption = "An.Quim.Mo Max";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_v_minima"].Caption = "An.Quim.V Min";
				this.c1TDBGridEngeMaterialTipo.Columns["aq_v_maxima"].Caption = "An.Quim.V Max";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_01_minima"].Caption = "Dureza 01 Min";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_01_maxima"].Caption = "Dureza 01 Max";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_02_minima"].Caption = "Dureza 02 Min";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_02_maxima"].Caption = "Dureza 02 Max";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_03_minima"].Caption = "Dureza 03 Min";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_03_maxima"].Caption = "Dureza 03 Max";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_04_minima"].Caption = "Dureza 04 Min";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_04_maxima"].Caption = "Dureza 04 Max";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_05_minima"].Caption = "Dureza 05 Min";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_05_maxima"].Caption = "Dureza 05 Max";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_06_minima"].Caption = "Dureza 06 Min";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_06_maxima"].Caption = "Dureza 06 Max";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_07_minima"].Caption = "Dureza 07 Min";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_07_maxima"].Caption = "Dureza 07 Max";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_08_minima"].Caption = "Dureza 08 Min";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_08_maxima"].Caption = "Dureza 08 Max";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_09_minima"].Caption = "Dureza 09 Min";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_09_maxima"].Caption = "Dureza 09 Max";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_10_minima"].Caption = "Dureza 10 Min";
				this.c1TDBGridEngeMaterialTipo.Columns["dureza_10_maxima"].Caption = "Dureza 10 Max";
				this.Cols = this.c1TDBGridEngeMaterialTipo.Splits[0].DisplayColumns;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["ativo"].Width = 80;
				this.Cols["sequencia"].Width = 80;
				this.Cols["codigo_internacional"].Width = 150;
				this.Cols["data_inativo"].Width = 90;
				this.Cols["dureza"].Width = 100;
				this.Cols["aq_c_minima"].Width = 110;
				this.Cols["aq_c_maxima"].Width = 110;
				this.Cols["aq_mn_minima"].Width = 110;
				this.Cols["aq_mn_maxima"].Width = 110;
				this.Cols["aq_si_minima"].Width = 110;
				this.Cols["aq_si_maxima"].Width = 110;
				this.Cols["aq_p_minima"].Width = 110;
				this.Cols["aq_p_maxima"].Width = 110;
				this.Cols["aq_s_minima"].Width = 110;
				this.Cols["aq_s_maxima"].Width = 110;
				this.Cols["aq_cr_minima"].Width = 110;
				this.Cols["aq_cr_maxima"].Width = 110;
				this.Cols["aq_ni_minima"].Width = 110;
				this.Cols["aq_ni_maxima"].Width = 110;
				this.Cols["aq_v_minima"].Width = 110;
				this.Cols["aq_v_maxima"].Width = 110;
				this.Cols["dureza_01_minima"].Width = 110;
				this.Cols["dureza_01_maxima"].Width = 110;
				this.Cols["dureza_02_minima"].Width = 110;
				this.Cols["dureza_02_maxima"].Width = 110;
				this.Cols["dureza_03_minima"].Width = 110;
				this.Cols["dureza_03_maxima"].Width = 110;
				this.Cols["dureza_04_minima"].Width = 110;
				this.Cols["dureza_04_maxima"].Width = 110;
				this.Cols["dureza_05_minima"].Width = 110;
				this.Cols["dureza_05_maxima"].Width = 110;
				this.Cols["dureza_06_minima"].Width = 110;
				this.Cols["dureza_06_maxima"].Width = 110;
				this.Cols["dureza_07_minima"].Width = 110;
				this.Cols["dureza_07_maxima"].Width = 110;
				this.Cols["dureza_08_minima"].Width = 110;
				this.Cols["dureza_08_maxima"].Width = 110;
				this.Cols["dureza_09_minima"].Width = 110;
				this.Cols["dureza_09_maxima"].Width = 110;
				this.Cols["dureza_10_minima"].Width = 110;
				this.Cols["dureza_10_maxima"].Width = 110;
				// 
				// Cols
				// 
				this.Cols["empresa"].Visible = false;
				valueItems = this.c1TDBGridEngeMaterialTipo.Columns["ativo"].ValueItems;
				valueItems.Presentation = global::C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
				valueItems.Values.Clear();
				valueItems.Values.Add(new global::C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
				valueItems.Values.Add(new global::C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
				valueItems.Translate = true;
				this.c1TDBGridEngeMaterialTipo.Splits[0].DisplayColumns["ativo"].ButtonAlways = true;
				// 
				// fg
				// 
				fg.Tree.Clear();
				fg.Clear();
				fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
				fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly;
				fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;
				fg.Cols[0].Width = fg.Cols.DefaultSize / 4;
				fg.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Lines |
               C1.Win.C1FlexGrid.TreeStyleFlags.Symbols |
               C1.Win.C1FlexGrid.TreeStyleFlags.ButtonBar;
				fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Raised;
				fg.Styles.Normal.Trimming = System.Drawing.StringTrimming.EllipsisCharacter;
				fg.Styles.Add("Vermelho").ForeColor = System.Drawing.Color.Red;
				fg.Styles.Add("Azul").ForeColor = System.Drawing.Color.Blue;
				fg.Styles.Add("Branco2").BackColor = System.Drawing.Color.White;
				fg.Styles.Add("Azul2").BackColor = System.Drawing.Color.SkyBlue;
				fg.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw;
				fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
				fg.DataSource = this.ds.Tables["enge_material_tipo"];
				fg.Tree.Column = 1;
				fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
				fg.AllowAddNew = false;
				fg.AllowDelete = false;
				// 
				// c1TDBGridEngeGrauDificuldade
				// 
				this.c1TDBGridEngeGrauDificuldade.SetDataBinding(this.ds, "enge_grau_dificuldade");
				// 
				// Nav_enge_grau_dificuldade
				// 
				this.Nav_enge_grau_dificuldade.SetDataBinding(this.ds, "enge_grau_dificuldade");
				// 
				// c1TDBGridEngeGrauDificuldade
				// 
				this.c1TDBGridEngeGrauDificuldade.Columns["codigo"].Caption = "Código";
				this.c1TDBGridEngeGrauDificuldade.Columns["descricao"].Caption = "Descrição";
				this.Cols = this.c1TDBGridEngeGrauDificuldade.Splits[0].DisplayColumns;
				this.c1TDBGridEngeGrauDificuldade.ExtendRightColumn = true;
				this.Cols["codigo"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["codigo"].Locked = true;
				// 
				// c1TDBGridComlAmbientes
				// 
				this.c1TDBGridComlAmbientes.SetDataBinding(this.ds, "coml_ambientes");
				// 
				// Nav_coml_ambientes
				// 
				this.Nav_coml_ambientes.SetDataBinding(this.ds, "coml_ambientes");
				// 
				// c1TDBGridComlAmbientes
				// 
				this.c1TDBGridComlAmbientes.Columns["ambiente"].Caption = "Código";
				this.c1TDBGridComlAmbientes.Columns["descricao"].Caption = "Descrição";
				this.Cols = this.c1TDBGridComlAmbientes.Splits[0].DisplayColumns;
				this.c1TDBGridComlAmbientes.ExtendRightColumn = true;
				this.Cols["ambiente"].Width = 80;
				this.Cols["descricao"].Width = 250;
				this.Cols["ambiente"].Locked = true;
				this.Cols["empresa"].Visible = false;
			}
		}

		private void BtRefresh_Click(object sender, global::System.EventArgs e)
		{
			this.ds.Tables["enge_aplicacao"].Clear();
			this.ds.Tables["enge_tipo_protecao"].Clear();
			this.ds.Tables["enge_laudo_inspecao"].Clear();
			this.ds.Tables["enge_medidas"].Clear();
			this.ds.Tables["enge_nao_conformidade"].Clear();
			this.ds.Tables["enge_op_situacao"].Clear();
			this.ds.Tables["enge_parada_motivo"].Clear();
			this.ds.Tables["enge_defeito"].Clear();
			this.ds.Tables["enge_solucao"].Clear();
			this.ds.Tables["enge_acao_preventiva"].Clear();
			this.ds.Tables["enge_desenhista"].Clear();
			this.ds.Tables["enge_disposicao"].Clear();
			this.ds.Tables["enge_material_tipo"].Clear();
			this.ds.Tables["enge_grau_dificuldade"].Clear();
			this.ds.Tables["coml_ambientes"].Clear();
			this.sair = false;
			this.Preenche();
		}

		private void BtGravar_Click(object sender, global::System.EventArgs e)
		{
			try
			{
				global::System.Windows.Forms.DialogResult resposta = global::System.Windows.Forms.MessageBox.Show("Deseja gravar?", "Salvar Cadastro", global::System.Windows.Forms.MessageBoxButtons.YesNo, global::System.Windows.Forms.MessageBoxIcon.Question, global::System.Windows.Forms.MessageBoxDefaultButton.Button2);
				if (resposta == global::System.Windows.Forms.DialogResult.Yes)
				{
					this.Gravar();
				}
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show(ex.ToString(), "ERRO: ", global::System.Windows.Forms.MessageBoxButtons.OK, global::System.Windows.Forms.MessageBoxIcon.Hand);
			}
		}

		private void AtualizarGrade()
		{
			this.c1TDBGridEngeAplicacao.UpdateData();
			this.c1TDBGridEngeTipoProtecao.UpdateData();
			this.c1TDBGridEngeLaudoInspecao.UpdateData();
			this.c1TDBGridEngeMedidas.UpdateData();
			this.c1TDBGridEngeNaoConformidade.UpdateData();
			this.c1TDBGridEngeOpSituacao.UpdateData();
			this.c1TDBGridEngeParaMotivo.UpdateData();
			this.c1TDBGridEngeDefeito.UpdateData();
			this.c1TDBGridEngeSolucao.UpdateData();
			this.c1TDBGridEngeAcaoPreventiva.UpdateData();
			this.c1TDBGridEngeDesenhista.UpdateData();
			this.c1TDBGridEngeDisposicao.UpdateData();
			if (this.c1TDBGridEngeMaterialTipo[this.c1TDBGridEngeMaterialTipo.Row, 1].ToString().Length > 10)
			{
				global::System.Windows.Forms.MessageBox.Show("O campo código não pode possuir mais de 10 caracteres", "Erro", global::System.Windows.Forms.MessageBoxButtons.OK, global::System.Windows.Forms.MessageBoxIcon.Hand);
				return;
			}
			this.c1TDBGridEngeMaterialTipo.UpdateData();
			this.c1TDBGridEngeGrauDificuldade.UpdateData();
			this.c1TDBGridComlAmbientes.UpdateData();
		}

		private void Gravar()
		{
			this.adapterEngeAplicacao.Update(this.ds.Tables["enge_aplicacao"]);
			this.ds.Tables["enge_aplicacao"].AcceptChanges();
			this.adapterEngeTipoProtecao.Update(this.ds.Tables["enge_tipo_protecao"]);
			this.ds.Tables["enge_tipo_protecao"].AcceptChanges();
			this.adapterEngeLaudoInspecao.Update(this.ds.Tables["enge_laudo_inspecao"]);
			this.ds.Tables["enge_laudo_inspecao"].AcceptChanges();
			this.adapterEngeMedidas.Update(this.ds.Tables["enge_medidas"]);
			this.ds.Tables["enge_medidas"].AcceptChanges();
			this.adapterEngeNaoConformidade.Update(this.ds.Tables["enge_nao_conformidade"]);
			this.ds.Tables["enge_nao_conformidade"].AcceptChanges();
			this.adapterEngeOpSituacao.Update(this.ds.Tables["enge_op_situacao"]);
			this.ds.Tables["enge_op_situacao"].AcceptChanges();
			this.adapterEngeParaMotivo.Update(this.ds.Tables["enge_parada_motivo"]);
			this.ds.Tables["enge_parada_motivo"].AcceptChanges();
			this.adapterEngeDefeito.Update(this.ds.Tables["enge_defeito"]);
			this.ds.Tables["enge_defeito"].AcceptChanges();
			this.adapterEngeSolucao.Update(this.ds.Tables["enge_solucao"]);
			this.ds.Tables["enge_solucao"].AcceptChanges();
			this.adapterEngeAcaoPreventiva.Update(this.ds.Tables["enge_acao_preventiva"]);
			this.ds.Tables["enge_acao_preventiva"].AcceptChanges();
			this.adapterEngeDesenhista.Update(this.ds.Tables["enge_desenhista"]);
			this.ds.Tables["enge_desenhista"].AcceptChanges();
			this.adapterEngeDisposicao.Update(this.ds.Tables["enge_disposicao"]);
			this.ds.Tables["enge_disposicao"].AcceptChanges();
			this.adapterEngeMaterialTipo.Update(this.ds.Tables["enge_material_tipo"]);
			this.ds.Tables["enge_material_tipo"].AcceptChanges();
			this.adapterEngeGrauDificuldade.Update(this.ds.Tables["enge_grau_dificuldade"]);
			this.ds.Tables["enge_grau_dificuldade"].AcceptChanges();
			this.adapterComlAmbientes.Update(this.ds.Tables["coml_ambientes"]);
			this.ds.Tables["coml_ambientes"].AcceptChanges();
			this.BtRefresh_Click(null, null);
			global::System.Windows.Forms.MessageBox.Show("Cadastro salvo com sucesso");
		}

		private void Preenche()
		{
			try
			{
				this.adapterEngeAplicacao.Fill(this.ds, "enge_aplicacao");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_aplicacao. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeTipoProtecao.Fill(this.ds, "enge_tipo_protecao");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_tipo_protecao. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeLaudoInspecao.Fill(this.ds, "enge_laudo_inspecao");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_laudo_inspecao. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeMedidas.Fill(this.ds, "enge_medidas");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_medidas. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeNaoConformidade.Fill(this.ds, "enge_nao_conformidade");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_nao_conformidade. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeOpSituacao.Fill(this.ds, "enge_op_situacao");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_op_situacao. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeParaMotivo.Fill(this.ds, "enge_parada_motivo");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_parada_motivo. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeDefeito.Fill(this.ds, "enge_defeito");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_defeito. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeSolucao.Fill(this.ds, "enge_solucao");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_solucao. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeAcaoPreventiva.Fill(this.ds, "enge_acao_preventiva");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_acao_preventiva. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeDesenhista.Fill(this.ds, "enge_desenhista");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_desenhista. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeDisposicao.Fill(this.ds, "enge_disposicao");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_disposicao. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeMaterialTipo.Fill(this.ds, "enge_material_tipo");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_material_tipo. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterEngeGrauDificuldade.Fill(this.ds, "enge_grau_dificuldade");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela enge_grau_dificuldade. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
			try
			{
				this.adapterComlAmbientes.Fill(this.ds, "coml_ambientes");
			}
			catch (global::System.Exception ex)
			{
				global::System.Windows.Forms.MessageBox.Show("Problemas com a tabela coml_ambientes. Por favor contacte o suporte. Erro retornado: " + ex);
				this.sair = true;
			}
		}

		private void FormTabelasPCP_FormClosing(object sender, global::System.Windows.Forms.FormClosingEventArgs e)
		{
			this.falhaGravacao = false;
			this.VerificaGravacao();
			if (this.falhaGravacao)
			{
				e.Cancel = true;
				return;
			}
			this.ds.Dispose();
		}

		private void c1TDBGridEngeLaudoInspecao_OnAddNew(object sender, global::System.EventArgs e)
		{
			this.c1TDBGridEngeLaudoInspecao[this.c1TDBGridEngeLaudoInspecao.Row, 0] = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.c1TDBGridEngeLaudoInspecao.UpdateData();
		}

		private void c1TDBGridEngeNaoConformidade_OnAddNew(object sender, global::System.EventArgs e)
		{
			this.c1TDBGridEngeNaoConformidade[this.c1TDBGridEngeNaoConformidade.Row, 0] = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.c1TDBGridEngeNaoConformidade.UpdateData();
		}

		private void c1TDBGridEngeAcaoPreventiva_OnAddNew(object sender, global::System.EventArgs e)
		{
			this.c1TDBGridEngeAcaoPreventiva[this.c1TDBGridEngeAcaoPreventiva.Row, 0] = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.c1TDBGridEngeAcaoPreventiva.UpdateData();
		}

		private void c1TDBGridEngeSolucao_OnAddNew(object sender, global::System.EventArgs e)
		{
			this.c1TDBGridEngeSolucao[this.c1TDBGridEngeSolucao.Row, 0] = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.c1TDBGridEngeSolucao.UpdateData();
		}

		private void c1TDBGridEngeDisposicao_OnAddNew(object sender, global::System.EventArgs e)
		{
			this.c1TDBGridEngeDisposicao[this.c1TDBGridEngeDisposicao.Row, 0] = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.c1TDBGridEngeDisposicao[this.c1TDBGridEngeDisposicao.Row, 2] = 1;
			this.c1TDBGridEngeDisposicao.UpdateData();
		}

		private void c1TDBGridEngeAplicacao_OnAddNew(object sender, global::System.EventArgs e)
		{
			this.c1TDBGridEngeAplicacao[this.c1TDBGridEngeAplicacao.Row, 1] = "S";
			this.c1TDBGridEngeAplicacao.UpdateData();
		}

		private void c1TDBGridEngeDesenhista_OnAddNew(object sender, global::System.EventArgs e)
		{
			this.c1TDBGridEngeDesenhista[this.c1TDBGridEngeDesenhista.Row, 1] = "S";
			this.c1TDBGridEngeDesenhista.UpdateData();
		}

		private void c1TDBGridEngeMaterialTipo_OnAddNew(object sender, global::System.EventArgs e)
		{
			this.c1TDBGridEngeMaterialTipo[this.c1TDBGridEngeMaterialTipo.Row, 0] = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.c1TDBGridEngeMaterialTipo[this.c1TDBGridEngeMaterialTipo.Row, 44] = "S";
			if (this.c1TDBGridEngeMaterialTipo[this.c1TDBGridEngeMaterialTipo.Row, 1].ToString().Length > 10)
			{
				global::System.Windows.Forms.MessageBox.Show("O campo código não pode possuir mais de 10 caracteres", "Erro", global::System.Windows.Forms.MessageBoxButtons.OK, global::System.Windows.Forms.MessageBoxIcon.Hand);
				return;
			}
			this.c1TDBGridEngeMaterialTipo.UpdateData();
		}

		private void c1TDBGridEngeMaterialTipo_AfterColUpdate(object sender, global::C1.Win.C1TrueDBGrid.ColEventArgs e)
		{
			if (e.ColIndex == 44)
			{
				if (this.c1TDBGridEngeMaterialTipo[this.c1TDBGridEngeMaterialTipo.Row, 44].ToString() == "N")
				{
					this.c1TDBGridEngeMaterialTipo[this.c1TDBGridEngeMaterialTipo.Row, 45] = global::System.DateTime.Now;
				}
				else
				{
					this.c1TDBGridEngeMaterialTipo[this.c1TDBGridEngeMaterialTipo.Row, 45] = global::System.DBNull.Value;
				}
			}
			if (this.c1TDBGridEngeMaterialTipo[this.c1TDBGridEngeMaterialTipo.Row, 1].ToString().Length > 10)
			{
				global::System.Windows.Forms.MessageBox.Show("O campo código não pode possuir mais de 10 caracteres", "Erro", global::System.Windows.Forms.MessageBoxButtons.OK, global::System.Windows.Forms.MessageBoxIcon.Hand);
			}
		}

		private void c1TDBGridComlAmbientes_OnAddNew(object sender, global::System.EventArgs e)
		{
			this.c1TDBGridComlAmbientes[this.c1TDBGridComlAmbientes.Row, 0] = global::Belvebex.BelvebexConecta.Default.CodigoEmpresa;
			this.c1TDBGridComlAmbientes.UpdateData();
		}

		private void FormTabelasPCP_FormClosed(object sender, global::System.Windows.Forms.FormClosedEventArgs e)
		{
			base.Dispose();
		}

		private void BtExcelMaterial_Click(object sender, global::System.EventArgs e)
		{
			try
			{
				this.DialogoBox.FileName = "GradeMaterial.xls";
				this.DialogoBox.Filter = "Arquivos de Excel |*.xls";
				if (this.DialogoBox.ShowDialog() == global::System.Windows.Forms.DialogResult.OK && this.DialogoBox.FileName.Length > 0)
				{
					this.Cursor = global::System.Windows.Forms.Cursors.WaitCursor;
					fg.SaveExcel(this.DialogoBox.FileName, global::C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells);
					this.Cursor = global::System.Windows.Forms.Cursors.Default;
					global::System.Windows.Forms.MessageBox.Show("Relatório exportado com sucesso");
				}
			}
			catch
			{
				global::System.Windows.Forms.MessageBox.Show("Não foi possível exportar o relatório. Verifique se você tem permissão na pasta selecionada");
			}
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && this.components != null)
			{
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}

		[global::System.Diagnostics.DebuggerNonUserCode]
		private void InitializeComponent()
		{
			global::System.ComponentModel.ComponentResourceManager resources = new global::System.ComponentModel.ComponentResourceManager(typeof(global::Belvebex.FormTabelasPCP));
			this.c1DockingTab1 = new global::C1.Win.C1Command.C1DockingTab();
			this.GuiaAplicacao = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeAplicacao = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelAplicacao = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.NavEnge_aplicacao = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarAplicacao = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshAplicacao = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaProtecaoProduto = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeTipoProtecao = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelProtecaoProduto = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.NavEnge_tipo_protecao = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarProtecao_produto = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshProtecaoProduto = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaSituacaoOP = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeSituacaoOp = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelSituacaoOp = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.NavEnge_op_situacao = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarSituacaoOp = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshSituacaoOp = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaLaudoInspecao = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeLaudoInspecao = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelLaudoInspecao = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.NavEnge_laudo_inspecao = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarLaudo = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefresh = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaMedidas = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeMedidas = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelMedidas = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.NavEnge_medidas = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarMedidas = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshMedidas = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaNaoConformidade = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeNaoConformidade = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelNaoConformidade = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.NavEnge_nao_conformidade = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarNaoConformidade = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshNaoConformidade = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaMotivosParada = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeMotivoParada = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelMotivoParada = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.NavEnge_parada_motivo = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarMotivoParada = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshMotivoParada = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaDefeito = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeDefeito = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.C1PainelDefeito = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.Nav_enge_defeito = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarDefeito = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshDefeito = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaSolucao = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeSolucao = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelSolucao = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.Nav_enge_solucao = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarSolucao = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshSolucao = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaAcaoPreventiva = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeAcaoPreventiva = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelAcaoPreventiva = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.Nav_enge_acao_preventiva = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarAcaoPreventiva = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshAcaoPreventiva = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaDesenhista = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeDesenhista = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelDesenhista = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.Nav_enge_desenhista = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarDesenhista = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshDesenhista = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaDisposicao = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1PainelGradeDisposicao = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelDisposicao = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.NavEnge_disposicao = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarDisposicao = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshDisposicao = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaMaterial = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1FGgradeMaterial = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelGradeMaterial = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1PainelMaterial = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.Nav_enge_material_tipo = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarMaterial = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshMaterial = new global::C1.Win.C1InputPanel.InputButton();
			this.BtExcelMaterial = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaGrauDificuldade = new global::C1.Win.C1Command.C1DockingTabPage();
			this.c1painelGradeGrauDificuldade = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.c1painelGrauDificuldade = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.Nav_enge_grau_dificuldade = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarGrauDificuldade = new global::C1.Win.C1InputPanel.InputButton();
			this.BtRefreshGrauDificuldade = new global::C1.Win.C1InputPanel.InputButton();
			this.GuiaAmbientes = new global::C1.Win.C1Command.C1DockingTabPage();
			this.painelGradeComlAmbientes = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.painelComlAmbientes = new global::C1.Win.C1InputPanel.C1InputPanel();
			this.Nav_coml_ambientes = new global::C1.Win.C1InputPanel.InputDataNavigator();
			this.BtGravarAmbiente = new global::C1.Win.C1InputPanel.InputButton();
			this.BtGrefreshAmbiente = new global::C1.Win.C1InputPanel.InputButton();
			this.DialogoBox = new global::System.Windows.Forms.SaveFileDialog();
			((global::System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).BeginInit();
			this.c1DockingTab1.SuspendLayout();
			this.GuiaAplicacao.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeAplicacao)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelAplicacao)).BeginInit();
			this.GuiaProtecaoProduto.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeTipoProtecao)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelProtecaoProduto)).BeginInit();
			this.GuiaSituacaoOP.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeSituacaoOp)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelSituacaoOp)).BeginInit();
			this.GuiaLaudoInspecao.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeLaudoInspecao)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelLaudoInspecao)).BeginInit();
			this.GuiaMedidas.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeMedidas)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelMedidas)).BeginInit();
			this.GuiaNaoConformidade.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeNaoConformidade)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelNaoConformidade)).BeginInit();
			this.GuiaMotivosParada.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeMotivoParada)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelMotivoParada)).BeginInit();
			this.GuiaDefeito.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeDefeito)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.C1PainelDefeito)).BeginInit();
			this.GuiaSolucao.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeSolucao)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelSolucao)).BeginInit();
			this.GuiaAcaoPreventiva.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeAcaoPreventiva)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelAcaoPreventiva)).BeginInit();
			this.GuiaDesenhista.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeDesenhista)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelDesenhista)).BeginInit();
			this.GuiaDisposicao.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeDisposicao)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelDisposicao)).BeginInit();
			this.GuiaMaterial.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1FGgradeMaterial)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeMaterial)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelMaterial)).BeginInit();
			this.GuiaGrauDificuldade.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.c1painelGradeGrauDificuldade)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1painelGrauDificuldade)).BeginInit();
			this.GuiaAmbientes.SuspendLayout();
			((global::System.ComponentModel.ISupportInitialize)(this.painelGradeComlAmbientes)).BeginInit();
			((global::System.ComponentModel.ISupportInitialize)(this.painelComlAmbientes)).BeginInit();
			this.SuspendLayout();
			// 
			// c1DockingTab1
			// 
			this.c1DockingTab1.Controls.Add(this.GuiaAplicacao);
			this.c1DockingTab1.Controls.Add(this.GuiaProtecaoProduto);
			this.c1DockingTab1.Controls.Add(this.GuiaSituacaoOP);
			this.c1DockingTab1.Controls.Add(this.GuiaLaudoInspecao);
			this.c1DockingTab1.Controls.Add(this.GuiaMedidas);
			this.c1DockingTab1.Controls.Add(this.GuiaNaoConformidade);
			this.c1DockingTab1.Controls.Add(this.GuiaMotivosParada);
			this.c1DockingTab1.Controls.Add(this.GuiaDefeito);
			this.c1DockingTab1.Controls.Add(this.GuiaSolucao);
			this.c1DockingTab1.Controls.Add(this.GuiaAcaoPreventiva);
			this.c1DockingTab1.Controls.Add(this.GuiaDesenhista);
			this.c1DockingTab1.Controls.Add(this.GuiaDisposicao);
			this.c1DockingTab1.Controls.Add(this.GuiaMaterial);
			this.c1DockingTab1.Controls.Add(this.GuiaGrauDificuldade);
			this.c1DockingTab1.Controls.Add(this.GuiaAmbientes);
			this.c1DockingTab1.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1DockingTab1.Indent = 0;
			this.c1DockingTab1.Location = new global::System.Drawing.Point(0, 0);
			this.c1DockingTab1.MultiLine = true;
			this.c1DockingTab1.Name = "c1DockingTab1";
			this.c1DockingTab1.Size = new global::System.Drawing.Size(814, 539);
			this.c1DockingTab1.TabIndex = 0;
			this.c1DockingTab1.TabsSpacing = 5;
			this.c1DockingTab1.TabStyle = global::C1.Win.C1Command.TabStyleEnum.Office2003;
			this.c1DockingTab1.VisualStyle = global::C1.Win.C1Command.VisualStyle.Office2007Blue;
			this.c1DockingTab1.VisualStyleBase = global::C1.Win.C1Command.VisualStyle.Office2007Blue;
			// 
			// GuiaAplicacao
			// 
			this.GuiaAplicacao.Controls.Add(this.c1PainelGradeAplicacao);
			this.GuiaAplicacao.Controls.Add(this.c1PainelAplicacao);
			this.GuiaAplicacao.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaAplicacao.Name = "GuiaAplicacao";
			this.GuiaAplicacao.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaAplicacao.TabIndex = 0;
			this.GuiaAplicacao.Text = "Aplicação";
			// 
			// c1PainelGradeAplicacao
			// 
			this.c1PainelGradeAplicacao.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeAplicacao.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeAplicacao.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeAplicacao.Name = "c1PainelGradeAplicacao";
			this.c1PainelGradeAplicacao.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeAplicacao.TabIndex = 18;
			// 
			// c1PainelAplicacao
			// 
			this.c1PainelAplicacao.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelAplicacao.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelAplicacao.Items.Add(this.NavEnge_aplicacao);
			this.c1PainelAplicacao.Items.Add(this.BtGravarAplicacao);
			this.c1PainelAplicacao.Items.Add(this.BtRefreshAplicacao);
			this.c1PainelAplicacao.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelAplicacao.Name = "c1PainelAplicacao";
			this.c1PainelAplicacao.Size = new global::System.Drawing.Size(812, 41);
			this.c1PainelAplicacao.TabIndex = 19;
			this.c1PainelAplicacao.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// NavEnge_aplicacao
			// 
			this.NavEnge_aplicacao.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_aplicacao.AddNewImage")));
			this.NavEnge_aplicacao.AddNewToolTip = "Novo";
			this.NavEnge_aplicacao.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_aplicacao.ApplyImage")));
			this.NavEnge_aplicacao.ApplyToolTip = "Aplicar alterações";
			this.NavEnge_aplicacao.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.NavEnge_aplicacao.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_aplicacao.CancelImage")));
			this.NavEnge_aplicacao.CancelToolTip = "Cancelar alterações";
			this.NavEnge_aplicacao.CountLabelFormat = "de {0}";
			this.NavEnge_aplicacao.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_aplicacao.DeleteImage")));
			this.NavEnge_aplicacao.DeleteToolTip = "Excluir";
			this.NavEnge_aplicacao.Height = 35;
			this.NavEnge_aplicacao.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_aplicacao.MoveFirstImage")));
			this.NavEnge_aplicacao.MoveFirstToolTip = "Primeiro";
			this.NavEnge_aplicacao.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_aplicacao.MoveLastImage")));
			this.NavEnge_aplicacao.MoveLastToolTip = "Último";
			this.NavEnge_aplicacao.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_aplicacao.MoveNextImage")));
			this.NavEnge_aplicacao.MoveNextToolTip = "Próximo";
			this.NavEnge_aplicacao.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_aplicacao.MovePreviousImage")));
			this.NavEnge_aplicacao.MovePreviousToolTip = "Anterior";
			this.NavEnge_aplicacao.Name = "NavEnge_aplicacao";
			this.NavEnge_aplicacao.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.NavEnge_aplicacao.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarAplicacao
			// 
			this.BtGravarAplicacao.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarAplicacao.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarAplicacao.Image")));
			this.BtGravarAplicacao.Name = "BtGravarAplicacao";
			this.BtGravarAplicacao.Text = "Gravar";
			this.BtGravarAplicacao.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshAplicacao
			// 
			this.BtRefreshAplicacao.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshAplicacao.Image")));
			this.BtRefreshAplicacao.Name = "BtRefreshAplicacao";
			this.BtRefreshAplicacao.Text = "Refresh";
			this.BtRefreshAplicacao.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaProtecaoProduto
			// 
			this.GuiaProtecaoProduto.Controls.Add(this.c1PainelGradeTipoProtecao);
			this.GuiaProtecaoProduto.Controls.Add(this.c1PainelProtecaoProduto);
			this.GuiaProtecaoProduto.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaProtecaoProduto.Name = "GuiaProtecaoProduto";
			this.GuiaProtecaoProduto.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaProtecaoProduto.TabIndex = 2;
			this.GuiaProtecaoProduto.Text = "Proteção do produto";
			// 
			// c1PainelGradeTipoProtecao
			// 
			this.c1PainelGradeTipoProtecao.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeTipoProtecao.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeTipoProtecao.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeTipoProtecao.Name = "c1PainelGradeTipoProtecao";
			this.c1PainelGradeTipoProtecao.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeTipoProtecao.TabIndex = 20;
			// 
			// c1PainelProtecaoProduto
			// 
			this.c1PainelProtecaoProduto.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelProtecaoProduto.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelProtecaoProduto.Items.Add(this.NavEnge_tipo_protecao);
			this.c1PainelProtecaoProduto.Items.Add(this.BtGravarProtecao_produto);
			this.c1PainelProtecaoProduto.Items.Add(this.BtRefreshProtecaoProduto);
			this.c1PainelProtecaoProduto.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelProtecaoProduto.Name = "c1PainelProtecaoProduto";
			this.c1PainelProtecaoProduto.Size = new global::System.Drawing.Size(812, 41);
			this.c1PainelProtecaoProduto.TabIndex = 21;
			this.c1PainelProtecaoProduto.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// NavEnge_tipo_protecao
			// 
			this.NavEnge_tipo_protecao.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_tipo_protecao.AddNewImage")));
			this.NavEnge_tipo_protecao.AddNewToolTip = "Novo";
			this.NavEnge_tipo_protecao.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_tipo_protecao.ApplyImage")));
			this.NavEnge_tipo_protecao.ApplyToolTip = "Aplicar alterações";
			this.NavEnge_tipo_protecao.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.NavEnge_tipo_protecao.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_tipo_protecao.CancelImage")));
			this.NavEnge_tipo_protecao.CancelToolTip = "Cancelar alterações";
			this.NavEnge_tipo_protecao.CountLabelFormat = "de {0}";
			this.NavEnge_tipo_protecao.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_tipo_protecao.DeleteImage")));
			this.NavEnge_tipo_protecao.DeleteToolTip = "Excluir";
			this.NavEnge_tipo_protecao.Height = 35;
			this.NavEnge_tipo_protecao.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_tipo_protecao.MoveFirstImage")));
			this.NavEnge_tipo_protecao.MoveFirstToolTip = "Primeiro";
			this.NavEnge_tipo_protecao.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_tipo_protecao.MoveLastImage")));
			this.NavEnge_tipo_protecao.MoveLastToolTip = "Último";
			this.NavEnge_tipo_protecao.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_tipo_protecao.MoveNextImage")));
			this.NavEnge_tipo_protecao.MoveNextToolTip = "Próximo";
			this.NavEnge_tipo_protecao.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_tipo_protecao.MovePreviousImage")));
			this.NavEnge_tipo_protecao.MovePreviousToolTip = "Anterior";
			this.NavEnge_tipo_protecao.Name = "NavEnge_tipo_protecao";
			this.NavEnge_tipo_protecao.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.NavEnge_tipo_protecao.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarProtecao_produto
			// 
			this.BtGravarProtecao_produto.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarProtecao_produto.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarProtecao_produto.Image")));
			this.BtGravarProtecao_produto.Name = "BtGravarProtecao_produto";
			this.BtGravarProtecao_produto.Text = "Gravar";
			this.BtGravarProtecao_produto.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshProtecaoProduto
			// 
			this.BtRefreshProtecaoProduto.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshProtecaoProduto.Image")));
			this.BtRefreshProtecaoProduto.Name = "BtRefreshProtecaoProduto";
			this.BtRefreshProtecaoProduto.Text = "Refresh";
			this.BtRefreshProtecaoProduto.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaSituacaoOP
			// 
			this.GuiaSituacaoOP.Controls.Add(this.c1PainelGradeSituacaoOp);
			this.GuiaSituacaoOP.Controls.Add(this.c1PainelSituacaoOp);
			this.GuiaSituacaoOP.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaSituacaoOP.Name = "GuiaSituacaoOP";
			this.GuiaSituacaoOP.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaSituacaoOP.TabIndex = 11;
			this.GuiaSituacaoOP.Text = "Situação da OP";
			// 
			// c1PainelGradeSituacaoOp
			// 
			this.c1PainelGradeSituacaoOp.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeSituacaoOp.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeSituacaoOp.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeSituacaoOp.Name = "c1PainelGradeSituacaoOp";
			this.c1PainelGradeSituacaoOp.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeSituacaoOp.TabIndex = 20;
			// 
			// c1PainelSituacaoOp
			// 
			this.c1PainelSituacaoOp.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelSituacaoOp.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelSituacaoOp.Items.Add(this.NavEnge_op_situacao);
			this.c1PainelSituacaoOp.Items.Add(this.BtGravarSituacaoOp);
			this.c1PainelSituacaoOp.Items.Add(this.BtRefreshSituacaoOp);
			this.c1PainelSituacaoOp.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelSituacaoOp.Name = "c1PainelSituacaoOp";
			this.c1PainelSituacaoOp.Size = new global::System.Drawing.Size(812, 41);
			this.c1PainelSituacaoOp.TabIndex = 21;
			this.c1PainelSituacaoOp.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// NavEnge_op_situacao
			// 
			this.NavEnge_op_situacao.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_op_situacao.AddNewImage")));
			this.NavEnge_op_situacao.AddNewToolTip = "Novo";
			this.NavEnge_op_situacao.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_op_situacao.ApplyImage")));
			this.NavEnge_op_situacao.ApplyToolTip = "Aplicar alterações";
			this.NavEnge_op_situacao.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.NavEnge_op_situacao.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_op_situacao.CancelImage")));
			this.NavEnge_op_situacao.CancelToolTip = "Cancelar alterações";
			this.NavEnge_op_situacao.CountLabelFormat = "de {0}";
			this.NavEnge_op_situacao.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_op_situacao.DeleteImage")));
			this.NavEnge_op_situacao.DeleteToolTip = "Excluir";
			this.NavEnge_op_situacao.Height = 35;
			this.NavEnge_op_situacao.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_op_situacao.MoveFirstImage")));
			this.NavEnge_op_situacao.MoveFirstToolTip = "Primeiro";
			this.NavEnge_op_situacao.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_op_situacao.MoveLastImage")));
			this.NavEnge_op_situacao.MoveLastToolTip = "Último";
			this.NavEnge_op_situacao.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_op_situacao.MoveNextImage")));
			this.NavEnge_op_situacao.MoveNextToolTip = "Próximo";
			this.NavEnge_op_situacao.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_op_situacao.MovePreviousImage")));
			this.NavEnge_op_situacao.MovePreviousToolTip = "Anterior";
			this.NavEnge_op_situacao.Name = "NavEnge_op_situacao";
			this.NavEnge_op_situacao.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.NavEnge_op_situacao.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarSituacaoOp
			// 
			this.BtGravarSituacaoOp.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarSituacaoOp.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarSituacaoOp.Image")));
			this.BtGravarSituacaoOp.Name = "BtGravarSituacaoOp";
			this.BtGravarSituacaoOp.Text = "Gravar";
			this.BtGravarSituacaoOp.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshSituacaoOp
			// 
			this.BtRefreshSituacaoOp.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshSituacaoOp.Image")));
			this.BtRefreshSituacaoOp.Name = "BtRefreshSituacaoOp";
			this.BtRefreshSituacaoOp.Text = "Refresh";
			this.BtRefreshSituacaoOp.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaLaudoInspecao
			// 
			this.GuiaLaudoInspecao.Controls.Add(this.c1PainelGradeLaudoInspecao);
			this.GuiaLaudoInspecao.Controls.Add(this.c1PainelLaudoInspecao);
			this.GuiaLaudoInspecao.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaLaudoInspecao.Name = "GuiaLaudoInspecao";
			this.GuiaLaudoInspecao.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaLaudoInspecao.TabIndex = 6;
			this.GuiaLaudoInspecao.Text = "Laudo inspeção";
			// 
			// c1PainelGradeLaudoInspecao
			// 
			this.c1PainelGradeLaudoInspecao.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeLaudoInspecao.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeLaudoInspecao.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeLaudoInspecao.Name = "c1PainelGradeLaudoInspecao";
			this.c1PainelGradeLaudoInspecao.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeLaudoInspecao.TabIndex = 20;
			// 
			// c1PainelLaudoInspecao
			// 
			this.c1PainelLaudoInspecao.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelLaudoInspecao.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelLaudoInspecao.Items.Add(this.NavEnge_laudo_inspecao);
			this.c1PainelLaudoInspecao.Items.Add(this.BtGravarLaudo);
			this.c1PainelLaudoInspecao.Items.Add(this.BtRefresh);
			this.c1PainelLaudoInspecao.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelLaudoInspecao.Name = "c1PainelLaudoInspecao";
			this.c1PainelLaudoInspecao.Size = new global::System.Drawing.Size(812, 41);
			this.c1PainelLaudoInspecao.TabIndex = 21;
			this.c1PainelLaudoInspecao.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// NavEnge_laudo_inspecao
			// 
			this.NavEnge_laudo_inspecao.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_laudo_inspecao.AddNewImage")));
			this.NavEnge_laudo_inspecao.AddNewToolTip = "Novo";
			this.NavEnge_laudo_inspecao.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_laudo_inspecao.ApplyImage")));
			this.NavEnge_laudo_inspecao.ApplyToolTip = "Aplicar alterações";
			this.NavEnge_laudo_inspecao.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.NavEnge_laudo_inspecao.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_laudo_inspecao.CancelImage")));
			this.NavEnge_laudo_inspecao.CancelToolTip = "Cancelar alterações";
			this.NavEnge_laudo_inspecao.CountLabelFormat = "de {0}";
			this.NavEnge_laudo_inspecao.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_laudo_inspecao.DeleteImage")));
			this.NavEnge_laudo_inspecao.DeleteToolTip = "Excluir";
			this.NavEnge_laudo_inspecao.Height = 35;
			this.NavEnge_laudo_inspecao.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_laudo_inspecao.MoveFirstImage")));
			this.NavEnge_laudo_inspecao.MoveFirstToolTip = "Primeiro";
			this.NavEnge_laudo_inspecao.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_laudo_inspecao.MoveLastImage")));
			this.NavEnge_laudo_inspecao.MoveLastToolTip = "Último";
			this.NavEnge_laudo_inspecao.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_laudo_inspecao.MoveNextImage")));
			this.NavEnge_laudo_inspecao.MoveNextToolTip = "Próximo";
			this.NavEnge_laudo_inspecao.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_laudo_inspecao.MovePreviousImage")));
			this.NavEnge_laudo_inspecao.MovePreviousToolTip = "Anterior";
			this.NavEnge_laudo_inspecao.Name = "NavEnge_laudo_inspecao";
			this.NavEnge_laudo_inspecao.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.NavEnge_laudo_inspecao.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarLaudo
			// 
			this.BtGravarLaudo.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarLaudo.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarLaudo.Image")));
			this.BtGravarLaudo.Name = "BtGravarLaudo";
			this.BtGravarLaudo.Text = "Gravar";
			this.BtGravarLaudo.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefresh
			// 
			this.BtRefresh.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefresh.Image")));
			this.BtRefresh.Name = "BtRefresh";
			this.BtRefresh.Text = "Refresh";
			this.BtRefresh.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaMedidas
			// 
			this.GuiaMedidas.Controls.Add(this.c1PainelGradeMedidas);
			this.GuiaMedidas.Controls.Add(this.c1PainelMedidas);
			this.GuiaMedidas.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaMedidas.Name = "GuiaMedidas";
			this.GuiaMedidas.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaMedidas.TabIndex = 8;
			this.GuiaMedidas.Text = "Medidas";
			// 
			// c1PainelGradeMedidas
			// 
			this.c1PainelGradeMedidas.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeMedidas.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeMedidas.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeMedidas.Name = "c1PainelGradeMedidas";
			this.c1PainelGradeMedidas.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeMedidas.TabIndex = 20;
			// 
			// c1PainelMedidas
			// 
			this.c1PainelMedidas.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelMedidas.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelMedidas.Items.Add(this.NavEnge_medidas);
			this.c1PainelMedidas.Items.Add(this.BtGravarMedidas);
			this.c1PainelMedidas.Items.Add(this.BtRefreshMedidas);
			this.c1PainelMedidas.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelMedidas.Name = "c1PainelMedidas";
			this.c1PainelMedidas.Size = new global::System.Drawing.Size(812, 41);
			this.c1PainelMedidas.TabIndex = 21;
			this.c1PainelMedidas.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// NavEnge_medidas
			// 
			this.NavEnge_medidas.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_medidas.AddNewImage")));
			this.NavEnge_medidas.AddNewToolTip = "Novo";
			this.NavEnge_medidas.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_medidas.ApplyImage")));
			this.NavEnge_medidas.ApplyToolTip = "Aplicar alterações";
			this.NavEnge_medidas.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.NavEnge_medidas.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_medidas.CancelImage")));
			this.NavEnge_medidas.CancelToolTip = "Cancelar alterações";
			this.NavEnge_medidas.CountLabelFormat = "de {0}";
			this.NavEnge_medidas.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_medidas.DeleteImage")));
			this.NavEnge_medidas.DeleteToolTip = "Excluir";
			this.NavEnge_medidas.Height = 35;
			this.NavEnge_medidas.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_medidas.MoveFirstImage")));
			this.NavEnge_medidas.MoveFirstToolTip = "Primeiro";
			this.NavEnge_medidas.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_medidas.MoveLastImage")));
			this.NavEnge_medidas.MoveLastToolTip = "Último";
			this.NavEnge_medidas.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_medidas.MoveNextImage")));
			this.NavEnge_medidas.MoveNextToolTip = "Próximo";
			this.NavEnge_medidas.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_medidas.MovePreviousImage")));
			this.NavEnge_medidas.MovePreviousToolTip = "Anterior";
			this.NavEnge_medidas.Name = "NavEnge_medidas";
			this.NavEnge_medidas.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.NavEnge_medidas.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarMedidas
			// 
			this.BtGravarMedidas.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarMedidas.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarMedidas.Image")));
			this.BtGravarMedidas.Name = "BtGravarMedidas";
			this.BtGravarMedidas.Text = "Gravar";
			this.BtGravarMedidas.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshMedidas
			// 
			this.BtRefreshMedidas.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshMedidas.Image")));
			this.BtRefreshMedidas.Name = "BtRefreshMedidas";
			this.BtRefreshMedidas.Text = "Refresh";
			this.BtRefreshMedidas.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaNaoConformidade
			// 
			this.GuiaNaoConformidade.Controls.Add(this.c1PainelGradeNaoConformidade);
			this.GuiaNaoConformidade.Controls.Add(this.c1PainelNaoConformidade);
			this.GuiaNaoConformidade.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaNaoConformidade.Name = "GuiaNaoConformidade";
			this.GuiaNaoConformidade.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaNaoConformidade.TabIndex = 12;
			this.GuiaNaoConformidade.Text = "Não conformidade";
			// 
			// c1PainelGradeNaoConformidade
			// 
			this.c1PainelGradeNaoConformidade.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeNaoConformidade.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeNaoConformidade.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeNaoConformidade.Name = "c1PainelGradeNaoConformidade";
			this.c1PainelGradeNaoConformidade.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeNaoConformidade.TabIndex = 20;
			// 
			// c1PainelNaoConformidade
			// 
			this.c1PainelNaoConformidade.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelNaoConformidade.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelNaoConformidade.Items.Add(this.NavEnge_nao_conformidade);
			this.c1PainelNaoConformidade.Items.Add(this.BtGravarNaoConformidade);
			this.c1PainelNaoConformidade.Items.Add(this.BtRefreshNaoConformidade);
			this.c1PainelNaoConformidade.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelNaoConformidade.Name = "c1PainelNaoConformidade";
			this.c1PainelNaoConformidade.Size = new global::System.Drawing.Size(812, 41);
			this.c1PainelNaoConformidade.TabIndex = 21;
			this.c1PainelNaoConformidade.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// NavEnge_nao_conformidade
			// 
			this.NavEnge_nao_conformidade.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_nao_conformidade.AddNewImage")));
			this.NavEnge_nao_conformidade.AddNewToolTip = "Novo";
			this.NavEnge_nao_conformidade.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_nao_conformidade.ApplyImage")));
			this.NavEnge_nao_conformidade.ApplyToolTip = "Aplicar alterações";
			this.NavEnge_nao_conformidade.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.NavEnge_nao_conformidade.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_nao_conformidade.CancelImage")));
			this.NavEnge_nao_conformidade.CancelToolTip = "Cancelar alterações";
			this.NavEnge_nao_conformidade.CountLabelFormat = "de {0}";
			this.NavEnge_nao_conformidade.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_nao_conformidade.DeleteImage")));
			this.NavEnge_nao_conformidade.DeleteToolTip = "Excluir";
			this.NavEnge_nao_conformidade.Height = 35;
			this.NavEnge_nao_conformidade.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_nao_conformidade.MoveFirstImage")));
			this.NavEnge_nao_conformidade.MoveFirstToolTip = "Primeiro";
			this.NavEnge_nao_conformidade.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_nao_conformidade.MoveLastImage")));
			this.NavEnge_nao_conformidade.MoveLastToolTip = "Último";
			this.NavEnge_nao_conformidade.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_nao_conformidade.MoveNextImage")));
			this.NavEnge_nao_conformidade.MoveNextToolTip = "Próximo";
			this.NavEnge_nao_conformidade.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_nao_conformidade.MovePreviousImage")));
			this.NavEnge_nao_conformidade.MovePreviousToolTip = "Anterior";
			this.NavEnge_nao_conformidade.Name = "NavEnge_nao_conformidade";
			this.NavEnge_nao_conformidade.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.NavEnge_nao_conformidade.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarNaoConformidade
			// 
			this.BtGravarNaoConformidade.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarNaoConformidade.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarNaoConformidade.Image")));
			this.BtGravarNaoConformidade.Name = "BtGravarNaoConformidade";
			this.BtGravarNaoConformidade.Text = "Gravar";
			this.BtGravarNaoConformidade.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshNaoConformidade
			// 
			this.BtRefreshNaoConformidade.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshNaoConformidade.Image")));
			this.BtRefreshNaoConformidade.Name = "BtRefreshNaoConformidade";
			this.BtRefreshNaoConformidade.Text = "Refresh";
			this.BtRefreshNaoConformidade.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaMotivosParada
			// 
			this.GuiaMotivosParada.Controls.Add(this.c1PainelGradeMotivoParada);
			this.GuiaMotivosParada.Controls.Add(this.c1PainelMotivoParada);
			this.GuiaMotivosParada.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaMotivosParada.Name = "GuiaMotivosParada";
			this.GuiaMotivosParada.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaMotivosParada.TabIndex = 13;
			this.GuiaMotivosParada.Text = "Motivos de parada";
			// 
			// c1PainelGradeMotivoParada
			// 
			this.c1PainelGradeMotivoParada.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeMotivoParada.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeMotivoParada.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeMotivoParada.Name = "c1PainelGradeMotivoParada";
			this.c1PainelGradeMotivoParada.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeMotivoParada.TabIndex = 20;
			// 
			// c1PainelMotivoParada
			// 
			this.c1PainelMotivoParada.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelMotivoParada.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelMotivoParada.Items.Add(this.NavEnge_parada_motivo);
			this.c1PainelMotivoParada.Items.Add(this.BtGravarMotivoParada);
			this.c1PainelMotivoParada.Items.Add(this.BtRefreshMotivoParada);
			this.c1PainelMotivoParada.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelMotivoParada.Name = "c1PainelMotivoParada";
			this.c1PainelMotivoParada.Size = new global::System.Drawing.Size(812, 41);
			this.c1PainelMotivoParada.TabIndex = 21;
			this.c1PainelMotivoParada.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// NavEnge_parada_motivo
			// 
			this.NavEnge_parada_motivo.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_parada_motivo.AddNewImage")));
			this.NavEnge_parada_motivo.AddNewToolTip = "Novo";
			this.NavEnge_parada_motivo.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_parada_motivo.ApplyImage")));
			this.NavEnge_parada_motivo.ApplyToolTip = "Aplicar alterações";
			this.NavEnge_parada_motivo.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.NavEnge_parada_motivo.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_parada_motivo.CancelImage")));
			this.NavEnge_parada_motivo.CancelToolTip = "Cancelar alterações";
			this.NavEnge_parada_motivo.CountLabelFormat = "de {0}";
			this.NavEnge_parada_motivo.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_parada_motivo.DeleteImage")));
			this.NavEnge_parada_motivo.DeleteToolTip = "Excluir";
			this.NavEnge_parada_motivo.Height = 35;
			this.NavEnge_parada_motivo.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_parada_motivo.MoveFirstImage")));
			this.NavEnge_parada_motivo.MoveFirstToolTip = "Primeiro";
			this.NavEnge_parada_motivo.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_parada_motivo.MoveLastImage")));
			this.NavEnge_parada_motivo.MoveLastToolTip = "Último";
			this.NavEnge_parada_motivo.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_parada_motivo.MoveNextImage")));
			this.NavEnge_parada_motivo.MoveNextToolTip = "Próximo";
			this.NavEnge_parada_motivo.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_parada_motivo.MovePreviousImage")));
			this.NavEnge_parada_motivo.MovePreviousToolTip = "Anterior";
			this.NavEnge_parada_motivo.Name = "NavEnge_parada_motivo";
			this.NavEnge_parada_motivo.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.NavEnge_parada_motivo.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarMotivoParada
			// 
			this.BtGravarMotivoParada.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarMotivoParada.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarMotivoParada.Image")));
			this.BtGravarMotivoParada.Name = "BtGravarMotivoParada";
			this.BtGravarMotivoParada.Text = "Gravar";
			this.BtGravarMotivoParada.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshMotivoParada
			// 
			this.BtRefreshMotivoParada.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshMotivoParada.Image")));
			this.BtRefreshMotivoParada.Name = "BtRefreshMotivoParada";
			this.BtRefreshMotivoParada.Text = "Refresh";
			this.BtRefreshMotivoParada.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaDefeito
			// 
			this.GuiaDefeito.CaptionText = "Defeitos";
			this.GuiaDefeito.Controls.Add(this.c1PainelGradeDefeito);
			this.GuiaDefeito.Controls.Add(this.C1PainelDefeito);
			this.GuiaDefeito.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaDefeito.Name = "GuiaDefeito";
			this.GuiaDefeito.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaDefeito.TabIndex = 14;
			this.GuiaDefeito.Text = "Defeitos";
			// 
			// c1PainelGradeDefeito
			// 
			this.c1PainelGradeDefeito.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeDefeito.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeDefeito.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeDefeito.Name = "c1PainelGradeDefeito";
			this.c1PainelGradeDefeito.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeDefeito.TabIndex = 22;
			// 
			// C1PainelDefeito
			// 
			this.C1PainelDefeito.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.C1PainelDefeito.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.C1PainelDefeito.Items.Add(this.Nav_enge_defeito);
			this.C1PainelDefeito.Items.Add(this.BtGravarDefeito);
			this.C1PainelDefeito.Items.Add(this.BtRefreshDefeito);
			this.C1PainelDefeito.Location = new global::System.Drawing.Point(0, 0);
			this.C1PainelDefeito.Name = "C1PainelDefeito";
			this.C1PainelDefeito.Size = new global::System.Drawing.Size(812, 41);
			this.C1PainelDefeito.TabIndex = 23;
			this.C1PainelDefeito.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// Nav_enge_defeito
			// 
			this.Nav_enge_defeito.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_defeito.AddNewImage")));
			this.Nav_enge_defeito.AddNewToolTip = "Novo";
			this.Nav_enge_defeito.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_defeito.ApplyImage")));
			this.Nav_enge_defeito.ApplyToolTip = "Aplicar alterações";
			this.Nav_enge_defeito.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.Nav_enge_defeito.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_defeito.CancelImage")));
			this.Nav_enge_defeito.CancelToolTip = "Cancelar alterações";
			this.Nav_enge_defeito.CountLabelFormat = "de {0}";
			this.Nav_enge_defeito.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_defeito.DeleteImage")));
			this.Nav_enge_defeito.DeleteToolTip = "Excluir";
			this.Nav_enge_defeito.Height = 35;
			this.Nav_enge_defeito.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_defeito.MoveFirstImage")));
			this.Nav_enge_defeito.MoveFirstToolTip = "Primeiro";
			this.Nav_enge_defeito.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_defeito.MoveLastImage")));
			this.Nav_enge_defeito.MoveLastToolTip = "Último";
			this.Nav_enge_defeito.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_defeito.MoveNextImage")));
			this.Nav_enge_defeito.MoveNextToolTip = "Próximo";
			this.Nav_enge_defeito.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_defeito.MovePreviousImage")));
			this.Nav_enge_defeito.MovePreviousToolTip = "Anterior";
			this.Nav_enge_defeito.Name = "Nav_enge_defeito";
			this.Nav_enge_defeito.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.Nav_enge_defeito.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarDefeito
			// 
			this.BtGravarDefeito.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarDefeito.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarDefeito.Image")));
			this.BtGravarDefeito.Name = "BtGravarDefeito";
			this.BtGravarDefeito.Text = "Gravar";
			this.BtGravarDefeito.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshDefeito
			// 
			this.BtRefreshDefeito.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshDefeito.Image")));
			this.BtRefreshDefeito.Name = "BtRefreshDefeito";
			this.BtRefreshDefeito.Text = "Refresh";
			this.BtRefreshDefeito.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaSolucao
			// 
			this.GuiaSolucao.CaptionText = "Solução";
			this.GuiaSolucao.Controls.Add(this.c1PainelGradeSolucao);
			this.GuiaSolucao.Controls.Add(this.c1PainelSolucao);
			this.GuiaSolucao.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaSolucao.Name = "GuiaSolucao";
			this.GuiaSolucao.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaSolucao.TabIndex = 16;
			this.GuiaSolucao.Text = "Solução";
			// 
			// c1PainelGradeSolucao
			// 
			this.c1PainelGradeSolucao.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeSolucao.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeSolucao.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeSolucao.Name = "c1PainelGradeSolucao";
			this.c1PainelGradeSolucao.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeSolucao.TabIndex = 22;
			// 
			// c1PainelSolucao
			// 
			this.c1PainelSolucao.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelSolucao.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelSolucao.Items.Add(this.Nav_enge_solucao);
			this.c1PainelSolucao.Items.Add(this.BtGravarSolucao);
			this.c1PainelSolucao.Items.Add(this.BtRefreshSolucao);
			this.c1PainelSolucao.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelSolucao.Name = "c1PainelSolucao";
			this.c1PainelSolucao.Size = new global::System.Drawing.Size(812, 41);
			this.c1PainelSolucao.TabIndex = 23;
			this.c1PainelSolucao.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// Nav_enge_solucao
			// 
			this.Nav_enge_solucao.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_solucao.AddNewImage")));
			this.Nav_enge_solucao.AddNewToolTip = "Novo";
			this.Nav_enge_solucao.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_solucao.ApplyImage")));
			this.Nav_enge_solucao.ApplyToolTip = "Aplicar alterações";
			this.Nav_enge_solucao.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.Nav_enge_solucao.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_solucao.CancelImage")));
			this.Nav_enge_solucao.CancelToolTip = "Cancelar alterações";
			this.Nav_enge_solucao.CountLabelFormat = "de {0}";
			this.Nav_enge_solucao.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_solucao.DeleteImage")));
			this.Nav_enge_solucao.DeleteToolTip = "Excluir";
			this.Nav_enge_solucao.Height = 35;
			this.Nav_enge_solucao.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_solucao.MoveFirstImage")));
			this.Nav_enge_solucao.MoveFirstToolTip = "Primeiro";
			this.Nav_enge_solucao.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_solucao.MoveLastImage")));
			this.Nav_enge_solucao.MoveLastToolTip = "Último";
			this.Nav_enge_solucao.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_solucao.MoveNextImage")));
			this.Nav_enge_solucao.MoveNextToolTip = "Próximo";
			this.Nav_enge_solucao.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_solucao.MovePreviousImage")));
			this.Nav_enge_solucao.MovePreviousToolTip = "Anterior";
			this.Nav_enge_solucao.Name = "Nav_enge_solucao";
			this.Nav_enge_solucao.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.Nav_enge_solucao.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarSolucao
			// 
			this.BtGravarSolucao.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarSolucao.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarSolucao.Image")));
			this.BtGravarSolucao.Name = "BtGravarSolucao";
			this.BtGravarSolucao.Text = "Gravar";
			this.BtGravarSolucao.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshSolucao
			// 
			this.BtRefreshSolucao.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshSolucao.Image")));
			this.BtRefreshSolucao.Name = "BtRefreshSolucao";
			this.BtRefreshSolucao.Text = "Refresh";
			this.BtRefreshSolucao.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaAcaoPreventiva
			// 
			this.GuiaAcaoPreventiva.Controls.Add(this.c1PainelGradeAcaoPreventiva);
			this.GuiaAcaoPreventiva.Controls.Add(this.c1PainelAcaoPreventiva);
			this.GuiaAcaoPreventiva.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaAcaoPreventiva.Name = "GuiaAcaoPreventiva";
			this.GuiaAcaoPreventiva.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaAcaoPreventiva.TabIndex = 18;
			this.GuiaAcaoPreventiva.Text = "Ação preventiva";
			// 
			// c1PainelGradeAcaoPreventiva
			// 
			this.c1PainelGradeAcaoPreventiva.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeAcaoPreventiva.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeAcaoPreventiva.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeAcaoPreventiva.Name = "c1PainelGradeAcaoPreventiva";
			this.c1PainelGradeAcaoPreventiva.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeAcaoPreventiva.TabIndex = 22;
			// 
			// c1PainelAcaoPreventiva
			// 
			this.c1PainelAcaoPreventiva.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelAcaoPreventiva.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelAcaoPreventiva.Items.Add(this.Nav_enge_acao_preventiva);
			this.c1PainelAcaoPreventiva.Items.Add(this.BtGravarAcaoPreventiva);
			this.c1PainelAcaoPreventiva.Items.Add(this.BtRefreshAcaoPreventiva);
			this.c1PainelAcaoPreventiva.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelAcaoPreventiva.Name = "c1PainelAcaoPreventiva";
			this.c1PainelAcaoPreventiva.Size = new global::System.Drawing.Size(812, 41);
			this.c1PainelAcaoPreventiva.TabIndex = 23;
			this.c1PainelAcaoPreventiva.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// Nav_enge_acao_preventiva
			// 
			this.Nav_enge_acao_preventiva.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_acao_preventiva.AddNewImage")));
			this.Nav_enge_acao_preventiva.AddNewToolTip = "Novo";
			this.Nav_enge_acao_preventiva.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_acao_preventiva.ApplyImage")));
			this.Nav_enge_acao_preventiva.ApplyToolTip = "Aplicar alterações";
			this.Nav_enge_acao_preventiva.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.Nav_enge_acao_preventiva.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_acao_preventiva.CancelImage")));
			this.Nav_enge_acao_preventiva.CancelToolTip = "Cancelar alterações";
			this.Nav_enge_acao_preventiva.CountLabelFormat = "de {0}";
			this.Nav_enge_acao_preventiva.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_acao_preventiva.DeleteImage")));
			this.Nav_enge_acao_preventiva.DeleteToolTip = "Excluir";
			this.Nav_enge_acao_preventiva.Height = 35;
			this.Nav_enge_acao_preventiva.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_acao_preventiva.MoveFirstImage")));
			this.Nav_enge_acao_preventiva.MoveFirstToolTip = "Primeiro";
			this.Nav_enge_acao_preventiva.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_acao_preventiva.MoveLastImage")));
			this.Nav_enge_acao_preventiva.MoveLastToolTip = "Último";
			this.Nav_enge_acao_preventiva.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_acao_preventiva.MoveNextImage")));
			this.Nav_enge_acao_preventiva.MoveNextToolTip = "Próximo";
			this.Nav_enge_acao_preventiva.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_acao_preventiva.MovePreviousImage")));
			this.Nav_enge_acao_preventiva.MovePreviousToolTip = "Anterior";
			this.Nav_enge_acao_preventiva.Name = "Nav_enge_acao_preventiva";
			this.Nav_enge_acao_preventiva.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.Nav_enge_acao_preventiva.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarAcaoPreventiva
			// 
			this.BtGravarAcaoPreventiva.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarAcaoPreventiva.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarAcaoPreventiva.Image")));
			this.BtGravarAcaoPreventiva.Name = "BtGravarAcaoPreventiva";
			this.BtGravarAcaoPreventiva.Text = "Gravar";
			this.BtGravarAcaoPreventiva.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshAcaoPreventiva
			// 
			this.BtRefreshAcaoPreventiva.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshAcaoPreventiva.Image")));
			this.BtRefreshAcaoPreventiva.Name = "BtRefreshAcaoPreventiva";
			this.BtRefreshAcaoPreventiva.Text = "Refresh";
			this.BtRefreshAcaoPreventiva.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaDesenhista
			// 
			this.GuiaDesenhista.Controls.Add(this.c1PainelGradeDesenhista);
			this.GuiaDesenhista.Controls.Add(this.c1PainelDesenhista);
			this.GuiaDesenhista.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaDesenhista.Name = "GuiaDesenhista";
			this.GuiaDesenhista.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaDesenhista.TabIndex = 19;
			this.GuiaDesenhista.Text = "Desenhista";
			// 
			// c1PainelGradeDesenhista
			// 
			this.c1PainelGradeDesenhista.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeDesenhista.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeDesenhista.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeDesenhista.Name = "c1PainelGradeDesenhista";
			this.c1PainelGradeDesenhista.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeDesenhista.TabIndex = 22;
			// 
			// c1PainelDesenhista
			// 
			this.c1PainelDesenhista.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelDesenhista.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelDesenhista.Items.Add(this.Nav_enge_desenhista);
			this.c1PainelDesenhista.Items.Add(this.BtGravarDesenhista);
			this.c1PainelDesenhista.Items.Add(this.BtRefreshDesenhista);
			this.c1PainelDesenhista.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelDesenhista.Name = "c1PainelDesenhista";
			this.c1PainelDesenhista.Size = new global::System.Drawing.Size(812, 41);
			this.c1PainelDesenhista.TabIndex = 23;
			this.c1PainelDesenhista.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// Nav_enge_desenhista
			// 
			this.Nav_enge_desenhista.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_desenhista.AddNewImage")));
			this.Nav_enge_desenhista.AddNewToolTip = "Novo";
			this.Nav_enge_desenhista.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_desenhista.ApplyImage")));
			this.Nav_enge_desenhista.ApplyToolTip = "Aplicar alterações";
			this.Nav_enge_desenhista.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.Nav_enge_desenhista.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_desenhista.CancelImage")));
			this.Nav_enge_desenhista.CancelToolTip = "Cancelar alterações";
			this.Nav_enge_desenhista.CountLabelFormat = "de {0}";
			this.Nav_enge_desenhista.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_desenhista.DeleteImage")));
			this.Nav_enge_desenhista.DeleteToolTip = "Excluir";
			this.Nav_enge_desenhista.Height = 35;
			this.Nav_enge_desenhista.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_desenhista.MoveFirstImage")));
			this.Nav_enge_desenhista.MoveFirstToolTip = "Primeiro";
			this.Nav_enge_desenhista.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_desenhista.MoveLastImage")));
			this.Nav_enge_desenhista.MoveLastToolTip = "Último";
			this.Nav_enge_desenhista.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_desenhista.MoveNextImage")));
			this.Nav_enge_desenhista.MoveNextToolTip = "Próximo";
			this.Nav_enge_desenhista.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_desenhista.MovePreviousImage")));
			this.Nav_enge_desenhista.MovePreviousToolTip = "Anterior";
			this.Nav_enge_desenhista.Name = "Nav_enge_desenhista";
			this.Nav_enge_desenhista.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.Nav_enge_desenhista.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarDesenhista
			// 
			this.BtGravarDesenhista.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarDesenhista.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarDesenhista.Image")));
			this.BtGravarDesenhista.Name = "BtGravarDesenhista";
			this.BtGravarDesenhista.Text = "Gravar";
			this.BtGravarDesenhista.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshDesenhista
			// 
			this.BtRefreshDesenhista.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshDesenhista.Image")));
			this.BtRefreshDesenhista.Name = "BtRefreshDesenhista";
			this.BtRefreshDesenhista.Text = "Refresh";
			this.BtRefreshDesenhista.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaDisposicao
			// 
			this.GuiaDisposicao.Controls.Add(this.c1PainelGradeDisposicao);
			this.GuiaDisposicao.Controls.Add(this.c1PainelDisposicao);
			this.GuiaDisposicao.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaDisposicao.Name = "GuiaDisposicao";
			this.GuiaDisposicao.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaDisposicao.TabIndex = 20;
			this.GuiaDisposicao.Text = "Disposição";
			// 
			// c1PainelGradeDisposicao
			// 
			this.c1PainelGradeDisposicao.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeDisposicao.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeDisposicao.Location = new global::System.Drawing.Point(0, 41);
			this.c1PainelGradeDisposicao.Name = "c1PainelGradeDisposicao";
			this.c1PainelGradeDisposicao.Size = new global::System.Drawing.Size(812, 452);
			this.c1PainelGradeDisposicao.TabIndex = 22;
			// 
			// c1PainelDisposicao
			// 
			this.c1PainelDisposicao.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelDisposicao.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelDisposicao.Items.Add(this.NavEnge_disposicao);
			this.c1PainelDisposicao.Items.Add(this.BtGravarDisposicao);
			this.c1PainelDisposicao.Items.Add(this.BtRefreshDisposicao);
			this.c1PainelDisposicao.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelDisposicao.Name = "c1PainelDisposicao";
			this.c1PainelDisposicao.Size = new global::System.Drawing.Size(812, 41);
			this.c1PainelDisposicao.TabIndex = 23;
			this.c1PainelDisposicao.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// NavEnge_disposicao
			// 
			this.NavEnge_disposicao.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_disposicao.AddNewImage")));
			this.NavEnge_disposicao.AddNewToolTip = "Novo";
			this.NavEnge_disposicao.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_disposicao.ApplyImage")));
			this.NavEnge_disposicao.ApplyToolTip = "Aplicar alterações";
			this.NavEnge_disposicao.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.NavEnge_disposicao.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_disposicao.CancelImage")));
			this.NavEnge_disposicao.CancelToolTip = "Cancelar alterações";
			this.NavEnge_disposicao.CountLabelFormat = "de {0}";
			this.NavEnge_disposicao.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_disposicao.DeleteImage")));
			this.NavEnge_disposicao.DeleteToolTip = "Excluir";
			this.NavEnge_disposicao.Height = 35;
			this.NavEnge_disposicao.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_disposicao.MoveFirstImage")));
			this.NavEnge_disposicao.MoveFirstToolTip = "Primeiro";
			this.NavEnge_disposicao.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_disposicao.MoveLastImage")));
			this.NavEnge_disposicao.MoveLastToolTip = "Último";
			this.NavEnge_disposicao.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_disposicao.MoveNextImage")));
			this.NavEnge_disposicao.MoveNextToolTip = "Próximo";
			this.NavEnge_disposicao.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("NavEnge_disposicao.MovePreviousImage")));
			this.NavEnge_disposicao.MovePreviousToolTip = "Anterior";
			this.NavEnge_disposicao.Name = "NavEnge_disposicao";
			this.NavEnge_disposicao.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.NavEnge_disposicao.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarDisposicao
			// 
			this.BtGravarDisposicao.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarDisposicao.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarDisposicao.Image")));
			this.BtGravarDisposicao.Name = "BtGravarDisposicao";
			this.BtGravarDisposicao.Text = "Gravar";
			this.BtGravarDisposicao.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshDisposicao
			// 
			this.BtRefreshDisposicao.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshDisposicao.Image")));
			this.BtRefreshDisposicao.Name = "BtRefreshDisposicao";
			this.BtRefreshDisposicao.Text = "Refresh";
			this.BtRefreshDisposicao.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaMaterial
			// 
			this.GuiaMaterial.Controls.Add(this.c1FGgradeMaterial);
			this.GuiaMaterial.Controls.Add(this.c1PainelGradeMaterial);
			this.GuiaMaterial.Controls.Add(this.c1PainelMaterial);
			this.GuiaMaterial.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaMaterial.Name = "GuiaMaterial";
			this.GuiaMaterial.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaMaterial.TabIndex = 21;
			this.GuiaMaterial.Text = "Material";
			// 
			// c1FGgradeMaterial
			// 
			this.c1FGgradeMaterial.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1FGgradeMaterial.Location = new global::System.Drawing.Point(0, 408);
			this.c1FGgradeMaterial.Name = "c1FGgradeMaterial";
			this.c1FGgradeMaterial.Size = new global::System.Drawing.Size(812, 74);
			this.c1FGgradeMaterial.TabIndex = 26;
			this.c1FGgradeMaterial.Visible = false;
			// 
			// c1PainelGradeMaterial
			// 
			this.c1PainelGradeMaterial.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1PainelGradeMaterial.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelGradeMaterial.Location = new global::System.Drawing.Point(0, 70);
			this.c1PainelGradeMaterial.Name = "c1PainelGradeMaterial";
			this.c1PainelGradeMaterial.Size = new global::System.Drawing.Size(812, 423);
			this.c1PainelGradeMaterial.TabIndex = 24;
			// 
			// c1PainelMaterial
			// 
			this.c1PainelMaterial.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1PainelMaterial.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1PainelMaterial.Items.Add(this.Nav_enge_material_tipo);
			this.c1PainelMaterial.Items.Add(this.BtGravarMaterial);
			this.c1PainelMaterial.Items.Add(this.BtRefreshMaterial);
			this.c1PainelMaterial.Items.Add(this.BtExcelMaterial);
			this.c1PainelMaterial.Location = new global::System.Drawing.Point(0, 0);
			this.c1PainelMaterial.Name = "c1PainelMaterial";
			this.c1PainelMaterial.Size = new global::System.Drawing.Size(812, 70);
			this.c1PainelMaterial.TabIndex = 25;
			this.c1PainelMaterial.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// Nav_enge_material_tipo
			// 
			this.Nav_enge_material_tipo.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_material_tipo.AddNewImage")));
			this.Nav_enge_material_tipo.AddNewToolTip = "Novo";
			this.Nav_enge_material_tipo.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_material_tipo.ApplyImage")));
			this.Nav_enge_material_tipo.ApplyToolTip = "Aplicar alterações";
			this.Nav_enge_material_tipo.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.Nav_enge_material_tipo.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_material_tipo.CancelImage")));
			this.Nav_enge_material_tipo.CancelToolTip = "Cancelar alterações";
			this.Nav_enge_material_tipo.CountLabelFormat = "de {0}";
			this.Nav_enge_material_tipo.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_material_tipo.DeleteImage")));
			this.Nav_enge_material_tipo.DeleteToolTip = "Excluir";
			this.Nav_enge_material_tipo.Height = 35;
			this.Nav_enge_material_tipo.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_material_tipo.MoveFirstImage")));
			this.Nav_enge_material_tipo.MoveFirstToolTip = "Primeiro";
			this.Nav_enge_material_tipo.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_material_tipo.MoveLastImage")));
			this.Nav_enge_material_tipo.MoveLastToolTip = "Último";
			this.Nav_enge_material_tipo.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_material_tipo.MoveNextImage")));
			this.Nav_enge_material_tipo.MoveNextToolTip = "Próximo";
			this.Nav_enge_material_tipo.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_material_tipo.MovePreviousImage")));
			this.Nav_enge_material_tipo.MovePreviousToolTip = "Anterior";
			this.Nav_enge_material_tipo.Name = "Nav_enge_material_tipo";
			this.Nav_enge_material_tipo.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.Nav_enge_material_tipo.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarMaterial
			// 
			this.BtGravarMaterial.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarMaterial.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarMaterial.Image")));
			this.BtGravarMaterial.Name = "BtGravarMaterial";
			this.BtGravarMaterial.Text = "Gravar";
			this.BtGravarMaterial.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshMaterial
			// 
			this.BtRefreshMaterial.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshMaterial.Image")));
			this.BtRefreshMaterial.Name = "BtRefreshMaterial";
			this.BtRefreshMaterial.Text = "Refresh";
			this.BtRefreshMaterial.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// BtExcelMaterial
			// 
			this.BtExcelMaterial.Image = ((global::System.Drawing.Image)(resources.GetObject("BtExcelMaterial.Image")));
			this.BtExcelMaterial.Name = "BtExcelMaterial";
			this.BtExcelMaterial.Text = "Excel";
			this.BtExcelMaterial.Width = 70;
			this.BtExcelMaterial.Click += new global::System.EventHandler(this.BtExcelMaterial_Click);
			// 
			// GuiaGrauDificuldade
			// 
			this.GuiaGrauDificuldade.Controls.Add(this.c1painelGradeGrauDificuldade);
			this.GuiaGrauDificuldade.Controls.Add(this.c1painelGrauDificuldade);
			this.GuiaGrauDificuldade.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaGrauDificuldade.Name = "GuiaGrauDificuldade";
			this.GuiaGrauDificuldade.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaGrauDificuldade.TabIndex = 22;
			this.GuiaGrauDificuldade.Text = "Grau Dificuldade";
			// 
			// c1painelGradeGrauDificuldade
			// 
			this.c1painelGradeGrauDificuldade.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.c1painelGradeGrauDificuldade.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1painelGradeGrauDificuldade.Location = new global::System.Drawing.Point(0, 41);
			this.c1painelGradeGrauDificuldade.Name = "c1painelGradeGrauDificuldade";
			this.c1painelGradeGrauDificuldade.Size = new global::System.Drawing.Size(812, 452);
			this.c1painelGradeGrauDificuldade.TabIndex = 26;
			// 
			// c1painelGrauDificuldade
			// 
			this.c1painelGrauDificuldade.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.c1painelGrauDificuldade.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.c1painelGrauDificuldade.Items.Add(this.Nav_enge_grau_dificuldade);
			this.c1painelGrauDificuldade.Items.Add(this.BtGravarGrauDificuldade);
			this.c1painelGrauDificuldade.Items.Add(this.BtRefreshGrauDificuldade);
			this.c1painelGrauDificuldade.Location = new global::System.Drawing.Point(0, 0);
			this.c1painelGrauDificuldade.Name = "c1painelGrauDificuldade";
			this.c1painelGrauDificuldade.Size = new global::System.Drawing.Size(812, 41);
			this.c1painelGrauDificuldade.TabIndex = 27;
			this.c1painelGrauDificuldade.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// Nav_enge_grau_dificuldade
			// 
			this.Nav_enge_grau_dificuldade.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.AddNewImage")));
			this.Nav_enge_grau_dificuldade.AddNewToolTip = "Novo";
			this.Nav_enge_grau_dificuldade.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.ApplyImage")));
			this.Nav_enge_grau_dificuldade.ApplyToolTip = "Aplicar alterações";
			this.Nav_enge_grau_dificuldade.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.Nav_enge_grau_dificuldade.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.CancelImage")));
			this.Nav_enge_grau_dificuldade.CancelToolTip = "Cancelar alterações";
			this.Nav_enge_grau_dificuldade.CountLabelFormat = "de {0}";
			this.Nav_enge_grau_dificuldade.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.DeleteImage")));
			this.Nav_enge_grau_dificuldade.DeleteToolTip = "Excluir";
			this.Nav_enge_grau_dificuldade.Height = 35;
			this.Nav_enge_grau_dificuldade.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.MoveFirstImage")));
			this.Nav_enge_grau_dificuldade.MoveFirstToolTip = "Primeiro";
			this.Nav_enge_grau_dificuldade.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.MoveLastImage")));
			this.Nav_enge_grau_dificuldade.MoveLastToolTip = "Último";
			this.Nav_enge_grau_dificuldade.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.MoveNextImage")));
			this.Nav_enge_grau_dificuldade.MoveNextToolTip = "Próximo";
			this.Nav_enge_grau_dificuldade.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_enge_grau_dificuldade.MovePreviousImage")));
			this.Nav_enge_grau_dificuldade.MovePreviousToolTip = "Anterior";
			this.Nav_enge_grau_dificuldade.Name = "Nav_enge_grau_dificuldade";
			this.Nav_enge_grau_dificuldade.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.Nav_enge_grau_dificuldade.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarGrauDificuldade
			// 
			this.BtGravarGrauDificuldade.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarGrauDificuldade.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarGrauDificuldade.Image")));
			this.BtGravarGrauDificuldade.Name = "BtGravarGrauDificuldade";
			this.BtGravarGrauDificuldade.Text = "Gravar";
			this.BtGravarGrauDificuldade.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtRefreshGrauDificuldade
			// 
			this.BtRefreshGrauDificuldade.Image = ((global::System.Drawing.Image)(resources.GetObject("BtRefreshGrauDificuldade.Image")));
			this.BtRefreshGrauDificuldade.Name = "BtRefreshGrauDificuldade";
			this.BtRefreshGrauDificuldade.Text = "Refresh";
			this.BtRefreshGrauDificuldade.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// GuiaAmbientes
			// 
			this.GuiaAmbientes.Controls.Add(this.painelGradeComlAmbientes);
			this.GuiaAmbientes.Controls.Add(this.painelComlAmbientes);
			this.GuiaAmbientes.Location = new global::System.Drawing.Point(1, 45);
			this.GuiaAmbientes.Name = "GuiaAmbientes";
			this.GuiaAmbientes.Size = new global::System.Drawing.Size(812, 493);
			this.GuiaAmbientes.TabIndex = 23;
			this.GuiaAmbientes.Text = "Ambientes";
			// 
			// painelGradeComlAmbientes
			// 
			this.painelGradeComlAmbientes.Dock = global::System.Windows.Forms.DockStyle.Fill;
			this.painelGradeComlAmbientes.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.painelGradeComlAmbientes.Location = new global::System.Drawing.Point(0, 41);
			this.painelGradeComlAmbientes.Name = "painelGradeComlAmbientes";
			this.painelGradeComlAmbientes.Size = new global::System.Drawing.Size(812, 452);
			this.painelGradeComlAmbientes.TabIndex = 28;
			// 
			// painelComlAmbientes
			// 
			this.painelComlAmbientes.Dock = global::System.Windows.Forms.DockStyle.Top;
			this.painelComlAmbientes.Font = new global::System.Drawing.Font("Tahoma", 8.25f);
			this.painelComlAmbientes.Items.Add(this.Nav_coml_ambientes);
			this.painelComlAmbientes.Items.Add(this.BtGravarAmbiente);
			this.painelComlAmbientes.Items.Add(this.BtGrefreshAmbiente);
			this.painelComlAmbientes.Location = new global::System.Drawing.Point(0, 0);
			this.painelComlAmbientes.Name = "painelComlAmbientes";
			this.painelComlAmbientes.Size = new global::System.Drawing.Size(812, 41);
			this.painelComlAmbientes.TabIndex = 29;
			this.painelComlAmbientes.VisualStyle = global::C1.Win.C1InputPanel.VisualStyle.Office2007Blue;
			// 
			// Nav_coml_ambientes
			// 
			this.Nav_coml_ambientes.AddNewImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.AddNewImage")));
			this.Nav_coml_ambientes.AddNewToolTip = "Novo";
			this.Nav_coml_ambientes.ApplyImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.ApplyImage")));
			this.Nav_coml_ambientes.ApplyToolTip = "Aplicar alterações";
			this.Nav_coml_ambientes.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.Nav_coml_ambientes.CancelImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.CancelImage")));
			this.Nav_coml_ambientes.CancelToolTip = "Cancelar alterações";
			this.Nav_coml_ambientes.CountLabelFormat = "de {0}";
			this.Nav_coml_ambientes.DeleteImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.DeleteImage")));
			this.Nav_coml_ambientes.DeleteToolTip = "Excluir";
			this.Nav_coml_ambientes.Height = 35;
			this.Nav_coml_ambientes.MoveFirstImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.MoveFirstImage")));
			this.Nav_coml_ambientes.MoveFirstToolTip = "Primeiro";
			this.Nav_coml_ambientes.MoveLastImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.MoveLastImage")));
			this.Nav_coml_ambientes.MoveLastToolTip = "Último";
			this.Nav_coml_ambientes.MoveNextImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.MoveNextImage")));
			this.Nav_coml_ambientes.MoveNextToolTip = "Próximo";
			this.Nav_coml_ambientes.MovePreviousImage = ((global::System.Drawing.Image)(resources.GetObject("Nav_coml_ambientes.MovePreviousImage")));
			this.Nav_coml_ambientes.MovePreviousToolTip = "Anterior";
			this.Nav_coml_ambientes.Name = "Nav_coml_ambientes";
			this.Nav_coml_ambientes.NavigatorItems = ((global::C1.Win.C1InputPanel.InputNavigatorItems)(191));
			this.Nav_coml_ambientes.Padding = new global::System.Windows.Forms.Padding(0, 5, 0, 0);
			// 
			// BtGravarAmbiente
			// 
			this.BtGravarAmbiente.Break = global::C1.Win.C1InputPanel.BreakType.None;
			this.BtGravarAmbiente.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGravarAmbiente.Image")));
			this.BtGravarAmbiente.Name = "BtGravarAmbiente";
			this.BtGravarAmbiente.Text = "Gravar";
			this.BtGravarAmbiente.Click += new global::System.EventHandler(this.BtGravar_Click);
			// 
			// BtGrefreshAmbiente
			// 
			this.BtGrefreshAmbiente.Image = ((global::System.Drawing.Image)(resources.GetObject("BtGrefreshAmbiente.Image")));
			this.BtGrefreshAmbiente.Name = "BtGrefreshAmbiente";
			this.BtGrefreshAmbiente.Text = "Refresh";
			this.BtGrefreshAmbiente.Click += new global::System.EventHandler(this.BtRefresh_Click);
			// 
			// FormTabelasPCP
			// 
			this.AutoScaleDimensions = new global::System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new global::System.Drawing.Size(814, 539);
			this.Controls.Add(this.c1DockingTab1);
			this.Icon = ((global::System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "FormTabelasPCP";
			this.Text = "Tabelas do PCP";
			this.WindowState = global::System.Windows.Forms.FormWindowState.Maximized;
			this.FormClosing += new global::System.Windows.Forms.FormClosingEventHandler(this.FormTabelasPCP_FormClosing);
			this.FormClosed += new global::System.Windows.Forms.FormClosedEventHandler(this.FormTabelasPCP_FormClosed);
			this.Load += new global::System.EventHandler(this.FormTabelasPCP_Load);
			((global::System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).EndInit();
			this.c1DockingTab1.ResumeLayout(false);
			this.GuiaAplicacao.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeAplicacao)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelAplicacao)).EndInit();
			this.GuiaProtecaoProduto.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeTipoProtecao)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelProtecaoProduto)).EndInit();
			this.GuiaSituacaoOP.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeSituacaoOp)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelSituacaoOp)).EndInit();
			this.GuiaLaudoInspecao.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeLaudoInspecao)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelLaudoInspecao)).EndInit();
			this.GuiaMedidas.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeMedidas)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelMedidas)).EndInit();
			this.GuiaNaoConformidade.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeNaoConformidade)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelNaoConformidade)).EndInit();
			this.GuiaMotivosParada.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeMotivoParada)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelMotivoParada)).EndInit();
			this.GuiaDefeito.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeDefeito)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.C1PainelDefeito)).EndInit();
			this.GuiaSolucao.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeSolucao)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelSolucao)).EndInit();
			this.GuiaAcaoPreventiva.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeAcaoPreventiva)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelAcaoPreventiva)).EndInit();
			this.GuiaDesenhista.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeDesenhista)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelDesenhista)).EndInit();
			this.GuiaDisposicao.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeDisposicao)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelDisposicao)).EndInit();
			this.GuiaMaterial.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1FGgradeMaterial)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelGradeMaterial)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1PainelMaterial)).EndInit();
			this.GuiaGrauDificuldade.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.c1painelGradeGrauDificuldade)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.c1painelGrauDificuldade)).EndInit();
			this.GuiaAmbientes.ResumeLayout(false);
			((global::System.ComponentModel.ISupportInitialize)(this.painelGradeComlAmbientes)).EndInit();
			((global::System.ComponentModel.ISupportInitialize)(this.painelComlAmbientes)).EndInit();
			this.ResumeLayout(false);
		}
	}
}
