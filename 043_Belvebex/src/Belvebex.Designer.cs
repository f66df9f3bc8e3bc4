using System;
using System.Diagnostics;
using System.Security;
using System.Security.Cryptography;
using System.ComponentModel;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using System.Windows;
using System.Threading;
using System.Data.OleDb;
using System.Xml.XPath;
using Telerik.WinControls;
using Telerik.WinControls.UI;



namespace Belvebex
{
	public partial class Belvebex : System.Windows.Forms.Form
	{
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Belvebex));
			System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
			System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
			System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
			System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
			System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle6 = new System.Windows.Forms.DataGridViewCellStyle();
			System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle7 = new System.Windows.Forms.DataGridViewCellStyle();
			System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle8 = new System.Windows.Forms.DataGridViewCellStyle();
			System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle9 = new System.Windows.Forms.DataGridViewCellStyle();
			this.DicaBelvebex = new System.Windows.Forms.ToolTip(this.components);
			this.BotaoAdm = new System.Windows.Forms.PictureBox();
			this.BotaoControladoria = new System.Windows.Forms.PictureBox();
			this.BotaoEngenharia = new System.Windows.Forms.PictureBox();
			this.BotaoComercial = new System.Windows.Forms.PictureBox();
			this.BotaoFinanceiro = new System.Windows.Forms.PictureBox();
			this.CbEmpresa = new System.Windows.Forms.ComboBox();
			this.CBFavoritos = new System.Windows.Forms.ComboBox();
			this.TxtPrograma = new System.Windows.Forms.TextBox();
			this.MnuAtalhoPrograma = new System.Windows.Forms.ContextMenuStrip(this.components);
			this.MnuProgramaFavoritos = new System.Windows.Forms.ToolStripMenuItem();
			this.MnuRemoverFavorito = new System.Windows.Forms.ToolStripMenuItem();
			this.MnuProgramaExecutar = new System.Windows.Forms.ToolStripMenuItem();
			this.CbUltimosAcessos = new System.Windows.Forms.ComboBox();
			this.MnuUltimosAcessos = new System.Windows.Forms.ContextMenuStrip(this.components);
			this.MnuUltimosFavoritos = new System.Windows.Forms.ToolStripMenuItem();
			this.MnuUltimosRemoveFav = new System.Windows.Forms.ToolStripMenuItem();
			this.MnuUltimosExecutar = new System.Windows.Forms.ToolStripMenuItem();
			this.BotaoCentroControle = new System.Windows.Forms.PictureBox();
			this.CalendarioAgenda = new System.Windows.Forms.MonthCalendar();
			this.btAtualizador = new System.Windows.Forms.PictureBox();
			this.toolStripStatusLabel1 = new System.Windows.Forms.ToolStripStatusLabel();
			this.PainelGrade = new System.Windows.Forms.Panel();
			this.panel3 = new System.Windows.Forms.Panel();
			this.PainelGradeCompromisso = new System.Windows.Forms.Panel();
			this.DGCompromisso = new System.Windows.Forms.DataGridView();
			this.hora = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.Compromisso = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.Data = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.PictureBox2 = new System.Windows.Forms.PictureBox();
			this.MnuOpcoesGerais = new System.Windows.Forms.ContextMenuStrip(this.components);
			this.AlterarMinhaSenhaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.VerificarMeuCadastroParaChatToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.FinanceiroPessoalToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.meuEstiloToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.TempoparaChat = new System.Windows.Forms.Timer(this.components);
			this.TxtUsuario = new System.Windows.Forms.TextBox();
			this.LblUsuario = new System.Windows.Forms.Label();
			this.LblEmpresa = new System.Windows.Forms.Label();
			this.LblFavoritos = new System.Windows.Forms.Label();
			this.FiguraLogoCliente = new System.Windows.Forms.PictureBox();
			this.LblPrograma = new System.Windows.Forms.Label();
			this.Label2 = new System.Windows.Forms.Label();
			this.FiguraEmpresa = new System.Windows.Forms.PictureBox();
			this.PainelPrincipal = new System.Windows.Forms.Panel();
			this.pictureBox1 = new System.Windows.Forms.PictureBox();
			this.label7 = new System.Windows.Forms.Label();
			this.label6 = new System.Windows.Forms.Label();
			this.label5 = new System.Windows.Forms.Label();
			this.label4 = new System.Windows.Forms.Label();
			this.label3 = new System.Windows.Forms.Label();
			this.label1 = new System.Windows.Forms.Label();
			this.LblSuporte = new System.Windows.Forms.Label();
			this.LblVersao = new System.Windows.Forms.Label();
			this.SombraIconeControle = new System.Windows.Forms.PictureBox();
			this.SombraIconeControladoria = new System.Windows.Forms.PictureBox();
			this.SombraIconeEngenharia = new System.Windows.Forms.PictureBox();
			this.SombraIconeFinanceiro = new System.Windows.Forms.PictureBox();
			this.SombraIconeComercial = new System.Windows.Forms.PictureBox();
			this.SombraIconeAdm = new System.Windows.Forms.PictureBox();
			this.Panel1 = new System.Windows.Forms.Panel();
			this.tileBarProgramas = new DevExpress.XtraBars.Navigation.TileBar();
			this.tileBarFavoritos = new DevExpress.XtraBars.Navigation.TileBar();
			this.tileBarAtalhos = new DevExpress.XtraBars.Navigation.TileBar();
			this.timerComanda = new System.Windows.Forms.Timer(this.components);
			this.timerAssistencia = new System.Windows.Forms.Timer(this.components);
			this.bwComanda = new System.ComponentModel.BackgroundWorker();
			this.timerTitulosGerencial = new System.Windows.Forms.Timer(this.components);
			this.bwTitulosGerencial = new System.ComponentModel.BackgroundWorker();
			this.bwAssistencia = new System.ComponentModel.BackgroundWorker();
			this.timerPedidoBling = new System.Windows.Forms.Timer(this.components);
			this.bwPedidoBling = new System.ComponentModel.BackgroundWorker();
			this.bwConsultaPortalBelvebex = new System.ComponentModel.BackgroundWorker();
			this.timercoletapedido = new System.Windows.Forms.Timer(this.components);
			this.bwpedidoscoleta = new System.ComponentModel.BackgroundWorker();
			this.bwPedidos2054 = new System.ComponentModel.BackgroundWorker();
			this.timerPedidos2054 = new System.Windows.Forms.Timer(this.components);
			this.timerpedidomonetizze = new System.Windows.Forms.Timer(this.components);
			this.bwmonetizze = new System.ComponentModel.BackgroundWorker();
			this.timerCienciaFocus = new System.Windows.Forms.Timer(this.components);
			this.timerLicenca = new System.Windows.Forms.Timer(this.components);
			this.timerPedidoLojaIntegrada = new System.Windows.Forms.Timer(this.components);
			this.bwLojaIntegrada = new System.ComponentModel.BackgroundWorker();
			((System.ComponentModel.ISupportInitialize)(this.BotaoAdm)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.BotaoControladoria)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.BotaoEngenharia)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.BotaoComercial)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.BotaoFinanceiro)).BeginInit();
			this.MnuAtalhoPrograma.SuspendLayout();
			this.MnuUltimosAcessos.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.BotaoCentroControle)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.btAtualizador)).BeginInit();
			this.PainelGrade.SuspendLayout();
			this.panel3.SuspendLayout();
			this.PainelGradeCompromisso.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.DGCompromisso)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.PictureBox2)).BeginInit();
			this.MnuOpcoesGerais.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.FiguraLogoCliente)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.FiguraEmpresa)).BeginInit();
			this.PainelPrincipal.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeControle)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeControladoria)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeEngenharia)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeFinanceiro)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeComercial)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeAdm)).BeginInit();
			this.Panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// DicaBelvebex
			// 
			this.DicaBelvebex.AutomaticDelay = 0;
			this.DicaBelvebex.AutoPopDelay = 8300;
			this.DicaBelvebex.InitialDelay = 0;
			this.DicaBelvebex.ReshowDelay = 166;
			this.DicaBelvebex.ShowAlways = true;
			// 
			// BotaoAdm
			// 
			this.BotaoAdm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.BotaoAdm.Cursor = System.Windows.Forms.Cursors.Hand;
			this.BotaoAdm.Image = ((System.Drawing.Image)(resources.GetObject("BotaoAdm.Image")));
			this.BotaoAdm.Location = new System.Drawing.Point(115, 24);
			this.BotaoAdm.Name = "BotaoAdm";
			this.BotaoAdm.Size = new System.Drawing.Size(45, 42);
			this.BotaoAdm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.BotaoAdm.TabIndex = 2;
			this.BotaoAdm.TabStop = false;
			this.DicaBelvebex.SetToolTip(this.BotaoAdm, "Sistema Administrativo");
			this.BotaoAdm.WaitOnLoad = true;
			this.BotaoAdm.Click += new System.EventHandler(this.BotaoAdm_Click);
			this.BotaoAdm.MouseDown += new System.Windows.Forms.MouseEventHandler(this.BotaoAdm_MouseDown);
			// 
			// BotaoControladoria
			// 
			this.BotaoControladoria.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.BotaoControladoria.Cursor = System.Windows.Forms.Cursors.Hand;
			this.BotaoControladoria.Image = ((System.Drawing.Image)(resources.GetObject("BotaoControladoria.Image")));
			this.BotaoControladoria.Location = new System.Drawing.Point(539, 24);
			this.BotaoControladoria.Name = "BotaoControladoria";
			this.BotaoControladoria.Size = new System.Drawing.Size(45, 42);
			this.BotaoControladoria.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.BotaoControladoria.TabIndex = 11;
			this.BotaoControladoria.TabStop = false;
			this.DicaBelvebex.SetToolTip(this.BotaoControladoria, "Sistema Controladoria");
			this.BotaoControladoria.WaitOnLoad = true;
			this.BotaoControladoria.Click += new System.EventHandler(this.BotaoControladoria_Click);
			this.BotaoControladoria.MouseDown += new System.Windows.Forms.MouseEventHandler(this.BotaoControladoria_MouseDown);
			// 
			// BotaoEngenharia
			// 
			this.BotaoEngenharia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.BotaoEngenharia.Cursor = System.Windows.Forms.Cursors.Hand;
			this.BotaoEngenharia.Image = ((System.Drawing.Image)(resources.GetObject("BotaoEngenharia.Image")));
			this.BotaoEngenharia.Location = new System.Drawing.Point(433, 24);
			this.BotaoEngenharia.Name = "BotaoEngenharia";
			this.BotaoEngenharia.Size = new System.Drawing.Size(45, 42);
			this.BotaoEngenharia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.BotaoEngenharia.TabIndex = 12;
			this.BotaoEngenharia.TabStop = false;
			this.DicaBelvebex.SetToolTip(this.BotaoEngenharia, "Sistema Engenharia");
			this.BotaoEngenharia.WaitOnLoad = true;
			this.BotaoEngenharia.Click += new System.EventHandler(this.BotaoEngenharia_Click);
			this.BotaoEngenharia.MouseDown += new System.Windows.Forms.MouseEventHandler(this.BotaoEngenharia_MouseDown);
			// 
			// BotaoComercial
			// 
			this.BotaoComercial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.BotaoComercial.Cursor = System.Windows.Forms.Cursors.Hand;
			this.BotaoComercial.Image = ((System.Drawing.Image)(resources.GetObject("BotaoComercial.Image")));
			this.BotaoComercial.Location = new System.Drawing.Point(223, 24);
			this.BotaoComercial.Name = "BotaoComercial";
			this.BotaoComercial.Size = new System.Drawing.Size(45, 42);
			this.BotaoComercial.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.BotaoComercial.TabIndex = 10;
			this.BotaoComercial.TabStop = false;
			this.DicaBelvebex.SetToolTip(this.BotaoComercial, "Sistema comercial");
			this.BotaoComercial.WaitOnLoad = true;
			this.BotaoComercial.Click += new System.EventHandler(this.BotaoComercial_Click);
			this.BotaoComercial.MouseDown += new System.Windows.Forms.MouseEventHandler(this.BotaoComercial_MouseDown);
			// 
			// BotaoFinanceiro
			// 
			this.BotaoFinanceiro.AccessibleDescription = "Financeiro";
			this.BotaoFinanceiro.AccessibleName = "Financeiro";
			this.BotaoFinanceiro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.BotaoFinanceiro.Cursor = System.Windows.Forms.Cursors.Hand;
			this.BotaoFinanceiro.Image = ((System.Drawing.Image)(resources.GetObject("BotaoFinanceiro.Image")));
			this.BotaoFinanceiro.Location = new System.Drawing.Point(330, 24);
			this.BotaoFinanceiro.Name = "BotaoFinanceiro";
			this.BotaoFinanceiro.Size = new System.Drawing.Size(45, 42);
			this.BotaoFinanceiro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.BotaoFinanceiro.TabIndex = 13;
			this.BotaoFinanceiro.TabStop = false;
			this.BotaoFinanceiro.Tag = "";
			this.DicaBelvebex.SetToolTip(this.BotaoFinanceiro, "Sistema financeiro");
			this.BotaoFinanceiro.WaitOnLoad = true;
			this.BotaoFinanceiro.Click += new System.EventHandler(this.BotaoFinanceiro_Click);
			this.BotaoFinanceiro.MouseDown += new System.Windows.Forms.MouseEventHandler(this.BotaoFinanceiro_MouseDown);
			// 
			// CbEmpresa
			// 
			this.CbEmpresa.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.CbEmpresa.BackColor = System.Drawing.Color.Lavender;
			this.CbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.CbEmpresa.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CbEmpresa.ForeColor = System.Drawing.Color.SteelBlue;
			this.CbEmpresa.FormattingEnabled = true;
			this.CbEmpresa.Location = new System.Drawing.Point(158, 34);
			this.CbEmpresa.MaxDropDownItems = 14;
			this.CbEmpresa.Name = "CbEmpresa";
			this.CbEmpresa.Size = new System.Drawing.Size(383, 21);
			this.CbEmpresa.TabIndex = 1;
			this.DicaBelvebex.SetToolTip(this.CbEmpresa, "Escolha a empresa/filial que você deseja acessar as informações");
			this.CbEmpresa.SelectedValueChanged += new System.EventHandler(this.CbEmpresa_SelectedValueChanged);
			// 
			// CBFavoritos
			// 
			this.CBFavoritos.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.CBFavoritos.BackColor = System.Drawing.Color.Lavender;
			this.CBFavoritos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.CBFavoritos.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CBFavoritos.ForeColor = System.Drawing.Color.SteelBlue;
			this.CBFavoritos.FormattingEnabled = true;
			this.CBFavoritos.Items.AddRange(new object[] {
			"100 Cadastro teste"});
			this.CBFavoritos.Location = new System.Drawing.Point(158, 54);
			this.CBFavoritos.MaxDropDownItems = 14;
			this.CBFavoritos.Name = "CBFavoritos";
			this.CBFavoritos.Size = new System.Drawing.Size(383, 21);
			this.CBFavoritos.TabIndex = 2;
			this.DicaBelvebex.SetToolTip(this.CBFavoritos, "Meus programas favoritos");
			this.CBFavoritos.KeyDown += new System.Windows.Forms.KeyEventHandler(this.CBFavoritos_KeyDown);
			// 
			// TxtPrograma
			// 
			this.TxtPrograma.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.TxtPrograma.BackColor = System.Drawing.Color.Lavender;
			this.TxtPrograma.ContextMenuStrip = this.MnuAtalhoPrograma;
			this.TxtPrograma.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.TxtPrograma.ForeColor = System.Drawing.Color.SteelBlue;
			this.TxtPrograma.Location = new System.Drawing.Point(158, 94);
			this.TxtPrograma.MaxLength = 7;
			this.TxtPrograma.Name = "TxtPrograma";
			this.TxtPrograma.Size = new System.Drawing.Size(52, 21);
			this.TxtPrograma.TabIndex = 0;
			this.TxtPrograma.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			this.DicaBelvebex.SetToolTip(this.TxtPrograma, "Digite aqui o código do programa que você deseja acessar");
			this.TxtPrograma.TextChanged += new System.EventHandler(this.TxtPrograma_TextChanged);
			this.TxtPrograma.Enter += new System.EventHandler(this.TxtPrograma_Enter);
			this.TxtPrograma.KeyDown += new System.Windows.Forms.KeyEventHandler(this.TxtPrograma_KeyDown);
			this.TxtPrograma.PreviewKeyDown += new System.Windows.Forms.PreviewKeyDownEventHandler(this.TxtPrograma_PreviewKeyDown);
			// 
			// MnuAtalhoPrograma
			// 
			this.MnuAtalhoPrograma.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
			this.MnuProgramaFavoritos,
			this.MnuRemoverFavorito,
			this.MnuProgramaExecutar});
			this.MnuAtalhoPrograma.Name = "MnuAtalhoProgramas";
			this.MnuAtalhoPrograma.Size = new System.Drawing.Size(199, 70);
			// 
			// MnuProgramaFavoritos
			// 
			this.MnuProgramaFavoritos.Name = "MnuProgramaFavoritos";
			this.MnuProgramaFavoritos.Size = new System.Drawing.Size(198, 22);
			this.MnuProgramaFavoritos.Text = "Adicionar aos  favoritos";
			this.MnuProgramaFavoritos.Click += new System.EventHandler(this.MnuProgramaFavoritos_Click);
			// 
			// MnuRemoverFavorito
			// 
			this.MnuRemoverFavorito.Name = "MnuRemoverFavorito";
			this.MnuRemoverFavorito.Size = new System.Drawing.Size(198, 22);
			this.MnuRemoverFavorito.Text = "Remover dos Favoritos";
			this.MnuRemoverFavorito.Click += new System.EventHandler(this.MnuRemoverFavoritos_Click);
			// 
			// MnuProgramaExecutar
			// 
			this.MnuProgramaExecutar.Name = "MnuProgramaExecutar";
			this.MnuProgramaExecutar.Size = new System.Drawing.Size(198, 22);
			this.MnuProgramaExecutar.Text = "Executar o programa";
			this.MnuProgramaExecutar.Click += new System.EventHandler(this.MnuProgramaExecutar_Click);
			// 
			// CbUltimosAcessos
			// 
			this.CbUltimosAcessos.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.CbUltimosAcessos.BackColor = System.Drawing.Color.Lavender;
			this.CbUltimosAcessos.ContextMenuStrip = this.MnuUltimosAcessos;
			this.CbUltimosAcessos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.CbUltimosAcessos.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.CbUltimosAcessos.ForeColor = System.Drawing.Color.SteelBlue;
			this.CbUltimosAcessos.FormattingEnabled = true;
			this.CbUltimosAcessos.Location = new System.Drawing.Point(158, 74);
			this.CbUltimosAcessos.MaxDropDownItems = 14;
			this.CbUltimosAcessos.Name = "CbUltimosAcessos";
			this.CbUltimosAcessos.Size = new System.Drawing.Size(383, 21);
			this.CbUltimosAcessos.TabIndex = 3;
			this.DicaBelvebex.SetToolTip(this.CbUltimosAcessos, "Últimos programas que eu acessei");
			this.CbUltimosAcessos.KeyDown += new System.Windows.Forms.KeyEventHandler(this.CbUltimosAcessos_KeyDown);
			// 
			// MnuUltimosAcessos
			// 
			this.MnuUltimosAcessos.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
			this.MnuUltimosFavoritos,
			this.MnuUltimosRemoveFav,
			this.MnuUltimosExecutar});
			this.MnuUltimosAcessos.Name = "MnuAtalhoProgramas";
			this.MnuUltimosAcessos.Size = new System.Drawing.Size(199, 70);
			// 
			// MnuUltimosFavoritos
			// 
			this.MnuUltimosFavoritos.Name = "MnuUltimosFavoritos";
			this.MnuUltimosFavoritos.Size = new System.Drawing.Size(198, 22);
			this.MnuUltimosFavoritos.Text = "Adicionar aos  favoritos";
			this.MnuUltimosFavoritos.Click += new System.EventHandler(this.MnuUltimosFavoritos_Click);
			// 
			// MnuUltimosRemoveFav
			// 
			this.MnuUltimosRemoveFav.Name = "MnuUltimosRemoveFav";
			this.MnuUltimosRemoveFav.Size = new System.Drawing.Size(198, 22);
			this.MnuUltimosRemoveFav.Text = "Remover dos Favoritos";
			this.MnuUltimosRemoveFav.Click += new System.EventHandler(this.MnuUltimosRemove_Click);
			// 
			// MnuUltimosExecutar
			// 
			this.MnuUltimosExecutar.Name = "MnuUltimosExecutar";
			this.MnuUltimosExecutar.Size = new System.Drawing.Size(198, 22);
			this.MnuUltimosExecutar.Text = "Executar o programa";
			this.MnuUltimosExecutar.Click += new System.EventHandler(this.MnuUltimosExecutar_Click);
			// 
			// BotaoCentroControle
			// 
			this.BotaoCentroControle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.BotaoCentroControle.Cursor = System.Windows.Forms.Cursors.Hand;
			this.BotaoCentroControle.Image = ((System.Drawing.Image)(resources.GetObject("BotaoCentroControle.Image")));
			this.BotaoCentroControle.Location = new System.Drawing.Point(647, 24);
			this.BotaoCentroControle.Name = "BotaoCentroControle";
			this.BotaoCentroControle.Size = new System.Drawing.Size(45, 42);
			this.BotaoCentroControle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.BotaoCentroControle.TabIndex = 14;
			this.BotaoCentroControle.TabStop = false;
			this.DicaBelvebex.SetToolTip(this.BotaoCentroControle, "Centro de Controle");
			this.BotaoCentroControle.WaitOnLoad = true;
			this.BotaoCentroControle.Click += new System.EventHandler(this.BotaoCentroControle_Click);
			this.BotaoCentroControle.MouseDown += new System.Windows.Forms.MouseEventHandler(this.BotaoCentroControle_MouseDown);
			// 
			// CalendarioAgenda
			// 
			this.CalendarioAgenda.BackColor = System.Drawing.Color.Lavender;
			this.CalendarioAgenda.Cursor = System.Windows.Forms.Cursors.Hand;
			this.CalendarioAgenda.Dock = System.Windows.Forms.DockStyle.Left;
			this.CalendarioAgenda.FirstDayOfWeek = System.Windows.Forms.Day.Sunday;
			this.CalendarioAgenda.Font = new System.Drawing.Font("Arial", 8F);
			this.CalendarioAgenda.ForeColor = System.Drawing.Color.SteelBlue;
			this.CalendarioAgenda.Location = new System.Drawing.Point(0, 0);
			this.CalendarioAgenda.Name = "CalendarioAgenda";
			this.CalendarioAgenda.RightToLeftLayout = true;
			this.CalendarioAgenda.ShowTodayCircle = false;
			this.CalendarioAgenda.ShowWeekNumbers = true;
			this.CalendarioAgenda.TabIndex = 41;
			this.CalendarioAgenda.TitleBackColor = System.Drawing.Color.SteelBlue;
			this.CalendarioAgenda.TitleForeColor = System.Drawing.SystemColors.ButtonFace;
			this.DicaBelvebex.SetToolTip(this.CalendarioAgenda, "Para abrir a agenda de compromissos clique no dia!");
			this.CalendarioAgenda.TrailingForeColor = System.Drawing.SystemColors.ControlDark;
			this.CalendarioAgenda.DateSelected += new System.Windows.Forms.DateRangeEventHandler(this.CalendarioAgenda_DateSelected);
			// 
			// btAtualizador
			// 
			this.btAtualizador.BackColor = System.Drawing.Color.Transparent;
			this.btAtualizador.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.btAtualizador.Cursor = System.Windows.Forms.Cursors.Hand;
			this.btAtualizador.Image = ((System.Drawing.Image)(resources.GetObject("btAtualizador.Image")));
			this.btAtualizador.Location = new System.Drawing.Point(64, 482);
			this.btAtualizador.Name = "btAtualizador";
			this.btAtualizador.Size = new System.Drawing.Size(42, 42);
			this.btAtualizador.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.btAtualizador.TabIndex = 56;
			this.btAtualizador.TabStop = false;
			this.DicaBelvebex.SetToolTip(this.btAtualizador, "Atualizador Banco de Dados e Objetos");
			this.btAtualizador.Visible = false;
			this.btAtualizador.WaitOnLoad = true;
			this.btAtualizador.Click += new System.EventHandler(this.pictureBox1_Click);
			// 
			// toolStripStatusLabel1
			// 
			this.toolStripStatusLabel1.Name = "toolStripStatusLabel1";
			this.toolStripStatusLabel1.Size = new System.Drawing.Size(52, 17);
			this.toolStripStatusLabel1.Text = "Belvebex: ";
			// 
			// PainelGrade
			// 
			this.PainelGrade.BackColor = System.Drawing.Color.White;
			this.PainelGrade.Controls.Add(this.panel3);
			this.PainelGrade.Controls.Add(this.PictureBox2);
			this.PainelGrade.Location = new System.Drawing.Point(64, 272);
			this.PainelGrade.Name = "PainelGrade";
			this.PainelGrade.Size = new System.Drawing.Size(678, 204);
			this.PainelGrade.TabIndex = 39;
			// 
			// panel3
			// 
			this.panel3.Controls.Add(this.PainelGradeCompromisso);
			this.panel3.Controls.Add(this.CalendarioAgenda);
			this.panel3.Location = new System.Drawing.Point(0, 33);
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(678, 168);
			this.panel3.TabIndex = 45;
			// 
			// PainelGradeCompromisso
			// 
			this.PainelGradeCompromisso.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
			this.PainelGradeCompromisso.Controls.Add(this.DGCompromisso);
			this.PainelGradeCompromisso.Dock = System.Windows.Forms.DockStyle.Right;
			this.PainelGradeCompromisso.Location = new System.Drawing.Point(191, 0);
			this.PainelGradeCompromisso.Name = "PainelGradeCompromisso";
			this.PainelGradeCompromisso.Size = new System.Drawing.Size(487, 168);
			this.PainelGradeCompromisso.TabIndex = 42;
			// 
			// DGCompromisso
			// 
			this.DGCompromisso.AllowUserToAddRows = false;
			this.DGCompromisso.AllowUserToDeleteRows = false;
			dataGridViewCellStyle2.BackColor = System.Drawing.Color.Lavender;
			dataGridViewCellStyle2.ForeColor = System.Drawing.Color.SteelBlue;
			dataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.SteelBlue;
			dataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Lavender;
			this.DGCompromisso.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle2;
			this.DGCompromisso.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
			| System.Windows.Forms.AnchorStyles.Right)));
			this.DGCompromisso.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
			this.DGCompromisso.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells;
			this.DGCompromisso.BackgroundColor = System.Drawing.Color.White;
			this.DGCompromisso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
			dataGridViewCellStyle3.BackColor = System.Drawing.Color.Lavender;
			dataGridViewCellStyle3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			dataGridViewCellStyle3.ForeColor = System.Drawing.Color.SteelBlue;
			dataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.SteelBlue;
			dataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Lavender;
			dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
			this.DGCompromisso.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle3;
			this.DGCompromisso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.DGCompromisso.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
			this.hora,
			this.Compromisso,
			this.Data});
			dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
			dataGridViewCellStyle4.BackColor = System.Drawing.Color.Lavender;
			dataGridViewCellStyle4.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			dataGridViewCellStyle4.ForeColor = System.Drawing.Color.SteelBlue;
			dataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.SteelBlue;
			dataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Lavender;
			dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
			this.DGCompromisso.DefaultCellStyle = dataGridViewCellStyle4;
			this.DGCompromisso.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter;
			this.DGCompromisso.EnableHeadersVisualStyles = false;
			this.DGCompromisso.GridColor = System.Drawing.Color.Gainsboro;
			this.DGCompromisso.Location = new System.Drawing.Point(5, 0);
			this.DGCompromisso.Name = "DGCompromisso";
			dataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
			dataGridViewCellStyle5.BackColor = System.Drawing.Color.Lavender;
			dataGridViewCellStyle5.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			dataGridViewCellStyle5.ForeColor = System.Drawing.Color.SteelBlue;
			dataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.SteelBlue;
			dataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Lavender;
			dataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
			this.DGCompromisso.RowHeadersDefaultCellStyle = dataGridViewCellStyle5;
			this.DGCompromisso.RowHeadersVisible = false;
			dataGridViewCellStyle6.BackColor = System.Drawing.Color.Lavender;
			dataGridViewCellStyle6.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.DGCompromisso.RowsDefaultCellStyle = dataGridViewCellStyle6;
			this.DGCompromisso.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
			this.DGCompromisso.Size = new System.Drawing.Size(480, 160);
			this.DGCompromisso.TabIndex = 43;
			this.DGCompromisso.RowLeave += new System.Windows.Forms.DataGridViewCellEventHandler(this.DGCopromisso_RowLeave);
			this.DGCompromisso.Leave += new System.EventHandler(this.DGCompromisso_Leave);
			// 
			// hora
			// 
			this.hora.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None;
			dataGridViewCellStyle7.BackColor = System.Drawing.Color.Gainsboro;
			dataGridViewCellStyle7.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.hora.DefaultCellStyle = dataGridViewCellStyle7;
			this.hora.FillWeight = 50F;
			this.hora.HeaderText = "Hora";
			this.hora.Name = "hora";
			this.hora.Width = 50;
			// 
			// Compromisso
			// 
			dataGridViewCellStyle8.BackColor = System.Drawing.Color.Gainsboro;
			dataGridViewCellStyle8.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Compromisso.DefaultCellStyle = dataGridViewCellStyle8;
			this.Compromisso.FillWeight = 118.0582F;
			this.Compromisso.HeaderText = "Compromisso";
			this.Compromisso.Name = "compromisso";
			// 
			// Data
			// 
			dataGridViewCellStyle9.BackColor = System.Drawing.Color.Gainsboro;
			dataGridViewCellStyle9.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Data.DefaultCellStyle = dataGridViewCellStyle9;
			this.Data.HeaderText = "Data";
			this.Data.Name = "data";
			this.Data.Visible = false;
			// 
			// PictureBox2
			// 
			this.PictureBox2.Image = ((System.Drawing.Image)(resources.GetObject("PictureBox2.Image")));
			this.PictureBox2.Location = new System.Drawing.Point(5, 0);
			this.PictureBox2.Name = "PictureBox2";
			this.PictureBox2.Size = new System.Drawing.Size(107, 27);
			this.PictureBox2.TabIndex = 44;
			this.PictureBox2.TabStop = false;
			// 
			// MnuOpcoesGerais
			// 
			this.MnuOpcoesGerais.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
			this.AlterarMinhaSenhaToolStripMenuItem,
			this.VerificarMeuCadastroParaChatToolStripMenuItem,
			this.FinanceiroPessoalToolStripMenuItem,
			this.meuEstiloToolStripMenuItem});
			this.MnuOpcoesGerais.Name = "MnuOpcoesGerais";
			this.MnuOpcoesGerais.Size = new System.Drawing.Size(244, 92);
			// 
			// AlterarMinhaSenhaToolStripMenuItem
			// 
			this.AlterarMinhaSenhaToolStripMenuItem.Name = "AlterarMinhaSenhaToolStripMenuItem";
			this.AlterarMinhaSenhaToolStripMenuItem.Size = new System.Drawing.Size(243, 22);
			this.AlterarMinhaSenhaToolStripMenuItem.Text = "Alterar minha senha";
			this.AlterarMinhaSenhaToolStripMenuItem.Click += new System.EventHandler(this.AlterarMinhaSenhaToolStripMenuItem_Click);
			// 
			// VerificarMeuCadastroParaChatToolStripMenuItem
			// 
			this.VerificarMeuCadastroParaChatToolStripMenuItem.Name = "VerificarMeuCadastroParaChatToolStripMenuItem";
			this.VerificarMeuCadastroParaChatToolStripMenuItem.Size = new System.Drawing.Size(243, 22);
			this.VerificarMeuCadastroParaChatToolStripMenuItem.Text = "Verificar meu cadastro para chat";
			this.VerificarMeuCadastroParaChatToolStripMenuItem.Click += new System.EventHandler(this.VerificarMeuCadastroParaChatToolStripMenuItem_Click);
			// 
			// FinanceiroPessoalToolStripMenuItem
			// 
			this.FinanceiroPessoalToolStripMenuItem.Name = "FinanceiroPessoalToolStripMenuItem";
			this.FinanceiroPessoalToolStripMenuItem.Size = new System.Drawing.Size(243, 22);
			this.FinanceiroPessoalToolStripMenuItem.Text = "Meu Controle Financeiro";
			this.FinanceiroPessoalToolStripMenuItem.Click += new System.EventHandler(this.FinanceiroPessoalToolStripMenuItem_Click);
			// 
			// meuEstiloToolStripMenuItem
			// 
			this.meuEstiloToolStripMenuItem.Name = "meuEstiloToolStripMenuItem";
			this.meuEstiloToolStripMenuItem.Size = new System.Drawing.Size(243, 22);
			this.meuEstiloToolStripMenuItem.Text = "Meu Estilo";
			this.meuEstiloToolStripMenuItem.Click += new System.EventHandler(this.meuEstiloToolStripMenuItem_Click);
			// 
			// TempoparaChat
			// 
			this.TempoparaChat.Enabled = true;
			this.TempoparaChat.Interval = 1024;
			this.TempoparaChat.Tick += new System.EventHandler(this.TempoparaChat_Tick);
			// 
			// TxtUsuario
			// 
			this.TxtUsuario.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.TxtUsuario.BackColor = System.Drawing.Color.Lavender;
			this.TxtUsuario.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.TxtUsuario.ForeColor = System.Drawing.Color.SteelBlue;
			this.TxtUsuario.Location = new System.Drawing.Point(158, 114);
			this.TxtUsuario.MaxLength = 10;
			this.TxtUsuario.Name = "TxtUsuario";
			this.TxtUsuario.ReadOnly = true;
			this.TxtUsuario.Size = new System.Drawing.Size(383, 21);
			this.TxtUsuario.TabIndex = 16;
			// 
			// LblUsuario
			// 
			this.LblUsuario.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.LblUsuario.AutoSize = true;
			this.LblUsuario.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblUsuario.ForeColor = System.Drawing.Color.SteelBlue;
			this.LblUsuario.Location = new System.Drawing.Point(39, 119);
			this.LblUsuario.Name = "LblUsuario";
			this.LblUsuario.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.LblUsuario.Size = new System.Drawing.Size(113, 13);
			this.LblUsuario.TabIndex = 17;
			this.LblUsuario.Text = "Usuário Conectado";
			// 
			// LblEmpresa
			// 
			this.LblEmpresa.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.LblEmpresa.AutoSize = true;
			this.LblEmpresa.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblEmpresa.ForeColor = System.Drawing.Color.SteelBlue;
			this.LblEmpresa.Location = new System.Drawing.Point(97, 37);
			this.LblEmpresa.Name = "LblEmpresa";
			this.LblEmpresa.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.LblEmpresa.Size = new System.Drawing.Size(56, 13);
			this.LblEmpresa.TabIndex = 21;
			this.LblEmpresa.Text = "Empresa";
			// 
			// LblFavoritos
			// 
			this.LblFavoritos.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.LblFavoritos.AutoSize = true;
			this.LblFavoritos.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblFavoritos.ForeColor = System.Drawing.Color.SteelBlue;
			this.LblFavoritos.Location = new System.Drawing.Point(93, 57);
			this.LblFavoritos.Name = "LblFavoritos";
			this.LblFavoritos.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.LblFavoritos.Size = new System.Drawing.Size(60, 13);
			this.LblFavoritos.TabIndex = 23;
			this.LblFavoritos.Text = "Favoritos";
			// 
			// FiguraLogoCliente
			// 
			this.FiguraLogoCliente.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.FiguraLogoCliente.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("FiguraLogoCliente.BackgroundImage")));
			this.FiguraLogoCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.FiguraLogoCliente.Image = ((System.Drawing.Image)(resources.GetObject("FiguraLogoCliente.Image")));
			this.FiguraLogoCliente.Location = new System.Drawing.Point(546, 33);
			this.FiguraLogoCliente.Name = "FiguraLogoCliente";
			this.FiguraLogoCliente.Size = new System.Drawing.Size(122, 105);
			this.FiguraLogoCliente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.FiguraLogoCliente.TabIndex = 40;
			this.FiguraLogoCliente.TabStop = false;
			// 
			// LblPrograma
			// 
			this.LblPrograma.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.LblPrograma.AutoSize = true;
			this.LblPrograma.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblPrograma.ForeColor = System.Drawing.Color.SteelBlue;
			this.LblPrograma.Location = new System.Drawing.Point(32, 97);
			this.LblPrograma.Name = "LblPrograma";
			this.LblPrograma.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.LblPrograma.Size = new System.Drawing.Size(120, 13);
			this.LblPrograma.TabIndex = 25;
			this.LblPrograma.Text = "Atalho do Programa";
			// 
			// Label2
			// 
			this.Label2.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.Label2.AutoSize = true;
			this.Label2.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Label2.ForeColor = System.Drawing.Color.SteelBlue;
			this.Label2.Location = new System.Drawing.Point(54, 77);
			this.Label2.Name = "Label2";
			this.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			this.Label2.Size = new System.Drawing.Size(98, 13);
			this.Label2.TabIndex = 35;
			this.Label2.Text = "Últimos acessos";
			// 
			// FiguraEmpresa
			// 
			this.FiguraEmpresa.Image = ((System.Drawing.Image)(resources.GetObject("FiguraEmpresa.Image")));
			this.FiguraEmpresa.Location = new System.Drawing.Point(6, 1);
			this.FiguraEmpresa.Name = "FiguraEmpresa";
			this.FiguraEmpresa.Size = new System.Drawing.Size(84, 27);
			this.FiguraEmpresa.TabIndex = 43;
			this.FiguraEmpresa.TabStop = false;
			// 
			// PainelPrincipal
			// 
			this.PainelPrincipal.Anchor = System.Windows.Forms.AnchorStyles.None;
			this.PainelPrincipal.BackColor = System.Drawing.Color.White;
			this.PainelPrincipal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.PainelPrincipal.Controls.Add(this.pictureBox1);
			this.PainelPrincipal.Controls.Add(this.label7);
			this.PainelPrincipal.Controls.Add(this.label6);
			this.PainelPrincipal.Controls.Add(this.label5);
			this.PainelPrincipal.Controls.Add(this.label4);
			this.PainelPrincipal.Controls.Add(this.label3);
			this.PainelPrincipal.Controls.Add(this.label1);
			this.PainelPrincipal.Controls.Add(this.btAtualizador);
			this.PainelPrincipal.Controls.Add(this.LblSuporte);
			this.PainelPrincipal.Controls.Add(this.LblVersao);
			this.PainelPrincipal.Controls.Add(this.SombraIconeControle);
			this.PainelPrincipal.Controls.Add(this.SombraIconeControladoria);
			this.PainelPrincipal.Controls.Add(this.SombraIconeEngenharia);
			this.PainelPrincipal.Controls.Add(this.SombraIconeFinanceiro);
			this.PainelPrincipal.Controls.Add(this.SombraIconeComercial);
			this.PainelPrincipal.Controls.Add(this.SombraIconeAdm);
			this.PainelPrincipal.Controls.Add(this.BotaoFinanceiro);
			this.PainelPrincipal.Controls.Add(this.BotaoComercial);
			this.PainelPrincipal.Controls.Add(this.BotaoAdm);
			this.PainelPrincipal.Controls.Add(this.BotaoEngenharia);
			this.PainelPrincipal.Controls.Add(this.BotaoControladoria);
			this.PainelPrincipal.Controls.Add(this.Panel1);
			this.PainelPrincipal.Controls.Add(this.PainelGrade);
			this.PainelPrincipal.Controls.Add(this.BotaoCentroControle);
			this.PainelPrincipal.Location = new System.Drawing.Point(329, 111);
			this.PainelPrincipal.Name = "PainelPrincipal";
			this.PainelPrincipal.Padding = new System.Windows.Forms.Padding(100);
			this.PainelPrincipal.Size = new System.Drawing.Size(801, 583);
			this.PainelPrincipal.TabIndex = 40;
			this.PainelPrincipal.Click += new System.EventHandler(this.PainelPrincipal_Click);
			this.PainelPrincipal.MouseLeave += new System.EventHandler(this.PainelPrincipal_MouseLeave);
			// 
			// pictureBox1
			// 
			this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
			this.pictureBox1.Location = new System.Drawing.Point(597, 482);
			this.pictureBox1.Name = "pictureBox1";
			this.pictureBox1.Size = new System.Drawing.Size(145, 100);
			this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.pictureBox1.TabIndex = 63;
			this.pictureBox1.TabStop = false;
			// 
			// label7
			// 
			this.label7.AutoSize = true;
			this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label7.ForeColor = System.Drawing.Color.DarkCyan;
			this.label7.Location = new System.Drawing.Point(622, 70);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(95, 13);
			this.label7.TabIndex = 62;
			this.label7.Text = "Centro Controle";
			// 
			// label6
			// 
			this.label6.AutoSize = true;
			this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label6.ForeColor = System.Drawing.Color.DarkCyan;
			this.label6.Location = new System.Drawing.Point(520, 70);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(82, 13);
			this.label6.TabIndex = 61;
			this.label6.Text = "Controladoria";
			// 
			// label5
			// 
			this.label5.AutoSize = true;
			this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label5.ForeColor = System.Drawing.Color.DarkCyan;
			this.label5.Location = new System.Drawing.Point(420, 70);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(71, 13);
			this.label5.TabIndex = 60;
			this.label5.Text = "Engenharia";
			// 
			// label4
			// 
			this.label4.AutoSize = true;
			this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label4.ForeColor = System.Drawing.Color.DarkCyan;
			this.label4.Location = new System.Drawing.Point(319, 70);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(66, 13);
			this.label4.TabIndex = 59;
			this.label4.Text = "Financeiro";
			// 
			// label3
			// 
			this.label3.AutoSize = true;
			this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label3.ForeColor = System.Drawing.Color.DarkCyan;
			this.label3.Location = new System.Drawing.Point(214, 70);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(62, 13);
			this.label3.TabIndex = 58;
			this.label3.Text = "Comercial";
			// 
			// label1
			// 
			this.label1.AutoSize = true;
			this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.label1.ForeColor = System.Drawing.Color.DarkCyan;
			this.label1.Location = new System.Drawing.Point(94, 70);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(86, 13);
			this.label1.TabIndex = 57;
			this.label1.Text = "Administrativo";
			// 
			// LblSuporte
			// 
			this.LblSuporte.BackColor = System.Drawing.Color.White;
			this.LblSuporte.Font = new System.Drawing.Font("Arial Narrow", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblSuporte.ForeColor = System.Drawing.Color.SteelBlue;
			this.LblSuporte.Location = new System.Drawing.Point(64, 556);
			this.LblSuporte.Name = "LblSuporte";
			this.LblSuporte.Size = new System.Drawing.Size(252, 16);
			this.LblSuporte.TabIndex = 55;
			this.LblSuporte.Text = "Para suporte ligue: ";
			this.LblSuporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// LblVersao
			// 
			this.LblVersao.BackColor = System.Drawing.Color.Transparent;
			this.LblVersao.Font = new System.Drawing.Font("Arial Narrow", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LblVersao.ForeColor = System.Drawing.Color.SteelBlue;
			this.LblVersao.Location = new System.Drawing.Point(64, 540);
			this.LblVersao.Name = "LblVersao";
			this.LblVersao.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.LblVersao.Size = new System.Drawing.Size(223, 16);
			this.LblVersao.TabIndex = 54;
			this.LblVersao.Text = ":Versão";
			this.LblVersao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// SombraIconeControle
			// 
			this.SombraIconeControle.Image = ((System.Drawing.Image)(resources.GetObject("SombraIconeControle.Image")));
			this.SombraIconeControle.Location = new System.Drawing.Point(636, 86);
			this.SombraIconeControle.Name = "SombraIconeControle";
			this.SombraIconeControle.Size = new System.Drawing.Size(67, 10);
			this.SombraIconeControle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.SombraIconeControle.TabIndex = 53;
			this.SombraIconeControle.TabStop = false;
			// 
			// SombraIconeControladoria
			// 
			this.SombraIconeControladoria.Image = ((System.Drawing.Image)(resources.GetObject("SombraIconeControladoria.Image")));
			this.SombraIconeControladoria.Location = new System.Drawing.Point(528, 86);
			this.SombraIconeControladoria.Name = "SombraIconeControladoria";
			this.SombraIconeControladoria.Size = new System.Drawing.Size(67, 10);
			this.SombraIconeControladoria.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.SombraIconeControladoria.TabIndex = 52;
			this.SombraIconeControladoria.TabStop = false;
			// 
			// SombraIconeEngenharia
			// 
			this.SombraIconeEngenharia.Image = ((System.Drawing.Image)(resources.GetObject("SombraIconeEngenharia.Image")));
			this.SombraIconeEngenharia.Location = new System.Drawing.Point(422, 86);
			this.SombraIconeEngenharia.Name = "SombraIconeEngenharia";
			this.SombraIconeEngenharia.Size = new System.Drawing.Size(67, 10);
			this.SombraIconeEngenharia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.SombraIconeEngenharia.TabIndex = 51;
			this.SombraIconeEngenharia.TabStop = false;
			// 
			// SombraIconeFinanceiro
			// 
			this.SombraIconeFinanceiro.Image = ((System.Drawing.Image)(resources.GetObject("SombraIconeFinanceiro.Image")));
			this.SombraIconeFinanceiro.Location = new System.Drawing.Point(319, 86);
			this.SombraIconeFinanceiro.Name = "SombraIconeFinanceiro";
			this.SombraIconeFinanceiro.Size = new System.Drawing.Size(67, 10);
			this.SombraIconeFinanceiro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.SombraIconeFinanceiro.TabIndex = 50;
			this.SombraIconeFinanceiro.TabStop = false;
			// 
			// SombraIconeComercial
			// 
			this.SombraIconeComercial.Image = ((System.Drawing.Image)(resources.GetObject("SombraIconeComercial.Image")));
			this.SombraIconeComercial.Location = new System.Drawing.Point(212, 86);
			this.SombraIconeComercial.Name = "SombraIconeComercial";
			this.SombraIconeComercial.Size = new System.Drawing.Size(67, 10);
			this.SombraIconeComercial.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.SombraIconeComercial.TabIndex = 49;
			this.SombraIconeComercial.TabStop = false;
			// 
			// SombraIconeAdm
			// 
			this.SombraIconeAdm.Image = ((System.Drawing.Image)(resources.GetObject("SombraIconeAdm.Image")));
			this.SombraIconeAdm.Location = new System.Drawing.Point(104, 86);
			this.SombraIconeAdm.Name = "SombraIconeAdm";
			this.SombraIconeAdm.Size = new System.Drawing.Size(67, 10);
			this.SombraIconeAdm.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.SombraIconeAdm.TabIndex = 48;
			this.SombraIconeAdm.TabStop = false;
			// 
			// Panel1
			// 
			this.Panel1.BackColor = System.Drawing.Color.White;
			this.Panel1.Controls.Add(this.FiguraEmpresa);
			this.Panel1.Controls.Add(this.Label2);
			this.Panel1.Controls.Add(this.CBFavoritos);
			this.Panel1.Controls.Add(this.LblEmpresa);
			this.Panel1.Controls.Add(this.CbUltimosAcessos);
			this.Panel1.Controls.Add(this.LblFavoritos);
			this.Panel1.Controls.Add(this.CbEmpresa);
			this.Panel1.Controls.Add(this.LblPrograma);
			this.Panel1.Controls.Add(this.TxtPrograma);
			this.Panel1.Controls.Add(this.TxtUsuario);
			this.Panel1.Controls.Add(this.LblUsuario);
			this.Panel1.Controls.Add(this.FiguraLogoCliente);
			this.Panel1.Location = new System.Drawing.Point(64, 106);
			this.Panel1.Name = "Panel1";
			this.Panel1.Size = new System.Drawing.Size(678, 151);
			this.Panel1.TabIndex = 45;
			// 
			// tileBarProgramas
			// 
			this.tileBarProgramas.AllowDrag = false;
			((DevExpress.XtraEditors.TileControl)(this.tileBarProgramas)).AllowSelectedItem = true;
			((DevExpress.XtraEditors.TileControl)(this.tileBarProgramas)).AppearanceGroupText.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular);
			((DevExpress.XtraEditors.TileControl)(this.tileBarProgramas)).AppearanceGroupText.ForeColor = System.Drawing.Color.White;
			((DevExpress.XtraEditors.TileControl)(this.tileBarProgramas)).AppearanceGroupText.Options.UseFont = true;
			((DevExpress.XtraEditors.TileControl)(this.tileBarProgramas)).AppearanceGroupText.Options.UseForeColor = true;
			this.tileBarProgramas.BackColor = System.Drawing.Color.Transparent;
			this.tileBarProgramas.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.tileBarProgramas.DropDownOptions.BeakColor = System.Drawing.Color.Empty;
			this.tileBarProgramas.DropDownShowDirection = DevExpress.XtraBars.Navigation.ShowDirection.Up;
			((DevExpress.XtraEditors.TileControl)(this.tileBarProgramas)).HorizontalContentAlignment = DevExpress.Utils.HorzAlignment.Center;
			this.tileBarProgramas.Location = new System.Drawing.Point(0, 788);
			((DevExpress.XtraEditors.TileControl)(this.tileBarProgramas)).MaxId = 2;
			this.tileBarProgramas.Name = "tileBarProgramas";
			((DevExpress.XtraEditors.TileControl)(this.tileBarProgramas)).ScrollMode = DevExpress.XtraEditors.TileControlScrollMode.ScrollButtons;
			this.tileBarProgramas.Size = new System.Drawing.Size(1440, 104);
			this.tileBarProgramas.TabIndex = 41;
			this.tileBarProgramas.Text = "tileBar1";
			// 
			// tileBarFavoritos
			// 
			this.tileBarFavoritos.AllowDrag = false;
			((DevExpress.XtraEditors.TileControl)(this.tileBarFavoritos)).AllowSelectedItem = true;
			((DevExpress.XtraEditors.TileControl)(this.tileBarFavoritos)).AppearanceGroupText.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			((DevExpress.XtraEditors.TileControl)(this.tileBarFavoritos)).AppearanceGroupText.ForeColor = System.Drawing.Color.White;
			((DevExpress.XtraEditors.TileControl)(this.tileBarFavoritos)).AppearanceGroupText.Options.UseFont = true;
			((DevExpress.XtraEditors.TileControl)(this.tileBarFavoritos)).AppearanceGroupText.Options.UseForeColor = true;
			this.tileBarFavoritos.BackColor = System.Drawing.Color.Transparent;
			this.tileBarFavoritos.Dock = System.Windows.Forms.DockStyle.Right;
			this.tileBarFavoritos.DropDownOptions.BeakColor = System.Drawing.Color.Empty;
			this.tileBarFavoritos.Location = new System.Drawing.Point(1256, 0);
			this.tileBarFavoritos.Name = "tileBarFavoritos";
			((DevExpress.XtraEditors.TileControl)(this.tileBarFavoritos)).ScrollMode = DevExpress.XtraEditors.TileControlScrollMode.ScrollButtons;
			this.tileBarFavoritos.Size = new System.Drawing.Size(184, 788);
			this.tileBarFavoritos.TabIndex = 42;
			this.tileBarFavoritos.Text = "tileBar2";
			((DevExpress.XtraEditors.TileControl)(this.tileBarFavoritos)).VerticalContentAlignment = DevExpress.Utils.VertAlignment.Center;
			// 
			// tileBarAtalhos
			// 
			this.tileBarAtalhos.AllowDrag = false;
			((DevExpress.XtraEditors.TileControl)(this.tileBarAtalhos)).AllowSelectedItem = true;
			((DevExpress.XtraEditors.TileControl)(this.tileBarAtalhos)).AppearanceGroupText.Font = new System.Drawing.Font("Tahoma", 9F);
			((DevExpress.XtraEditors.TileControl)(this.tileBarAtalhos)).AppearanceGroupText.ForeColor = System.Drawing.Color.White;
			((DevExpress.XtraEditors.TileControl)(this.tileBarAtalhos)).AppearanceGroupText.Options.UseFont = true;
			((DevExpress.XtraEditors.TileControl)(this.tileBarAtalhos)).AppearanceGroupText.Options.UseForeColor = true;
			this.tileBarAtalhos.BackColor = System.Drawing.Color.Transparent;
			this.tileBarAtalhos.Dock = System.Windows.Forms.DockStyle.Left;
			this.tileBarAtalhos.DropDownOptions.BeakColor = System.Drawing.Color.Empty;
			this.tileBarAtalhos.Location = new System.Drawing.Point(0, 0);
			this.tileBarAtalhos.Name = "tileBarAtalhos";
			((DevExpress.XtraEditors.TileControl)(this.tileBarAtalhos)).ScrollMode = DevExpress.XtraEditors.TileControlScrollMode.ScrollButtons;
			this.tileBarAtalhos.Size = new System.Drawing.Size(184, 788);
			this.tileBarAtalhos.TabIndex = 43;
			this.tileBarAtalhos.Text = "tileBar2";
			((DevExpress.XtraEditors.TileControl)(this.tileBarAtalhos)).VerticalContentAlignment = DevExpress.Utils.VertAlignment.Center;
			// 
			// timerComanda
			// 
			this.timerComanda.Interval = 60000;
			this.timerComanda.Tick += new System.EventHandler(this.timerComanda_Tick);
			// 
			// timerAssistencia
			// 
			this.timerAssistencia.Interval = 180000;
			this.timerAssistencia.Tick += new System.EventHandler(this.timerAssistencia_Tick);
			// 
			// bwComanda
			// 
			this.bwComanda.WorkerReportsProgress = true;
			this.bwComanda.WorkerSupportsCancellation = true;
			this.bwComanda.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwComanda_DoWork);
			this.bwComanda.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwComanda_RunWorkerCompleted);
			// 
			// timerTitulosGerencial
			// 
			this.timerTitulosGerencial.Interval = 3600000;
			this.timerTitulosGerencial.Tick += new System.EventHandler(this.timerTitulosGerencial_Tick);
			// 
			// bwTitulosGerencial
			// 
			this.bwTitulosGerencial.WorkerReportsProgress = true;
			this.bwTitulosGerencial.WorkerSupportsCancellation = true;
			this.bwTitulosGerencial.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwTitulosGerencial_DoWork);
			this.bwTitulosGerencial.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwTitulosGerencial_RunWorkerCompleted);
			// 
			// bwAssistencia
			// 
			this.bwAssistencia.WorkerReportsProgress = true;
			this.bwAssistencia.WorkerSupportsCancellation = true;
			this.bwAssistencia.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwAssistencia_DoWork);
			this.bwAssistencia.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwAssistencia_RunWorkerCompleted);
			// 
			// timerPedidoBling
			// 
			this.timerPedidoBling.Interval = 200000;
			this.timerPedidoBling.Tick += new System.EventHandler(this.timerPedidoBling_Tick);
			// 
			// bwPedidoBling
			// 
			this.bwPedidoBling.WorkerReportsProgress = true;
			this.bwPedidoBling.WorkerSupportsCancellation = true;
			this.bwPedidoBling.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwPedidoBling_DoWork);
			this.bwPedidoBling.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwPedidoBling_RunWorkerCompleted);
			// 
			// bwConsultaPortalBelvebex
			// 
			this.bwConsultaPortalBelvebex.WorkerReportsProgress = true;
			this.bwConsultaPortalBelvebex.WorkerSupportsCancellation = true;
			this.bwConsultaPortalBelvebex.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwConsultaPortalBelvebex_DoWork);
			// 
			// timercoletapedido
			// 
			this.timercoletapedido.Enabled = true;
			this.timercoletapedido.Interval = 60000;
			this.timercoletapedido.Tick += new System.EventHandler(this.timercoletapedido_Tick);
			// 
			// bwpedidoscoleta
			// 
			this.bwpedidoscoleta.WorkerReportsProgress = true;
			this.bwpedidoscoleta.WorkerSupportsCancellation = true;
			this.bwpedidoscoleta.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwpedidoscoleta_DoWork);
			this.bwpedidoscoleta.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwpedidoscoleta_RunWorkerCompleted);
			// 
			// bwPedidos2054
			// 
			this.bwPedidos2054.WorkerReportsProgress = true;
			this.bwPedidos2054.WorkerSupportsCancellation = true;
			this.bwPedidos2054.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwPedidos2054_DoWork);
			this.bwPedidos2054.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwPedidos2054_RunWorkerCompleted);
			// 
			// timerPedidos2054
			// 
			this.timerPedidos2054.Interval = 600000;
			this.timerPedidos2054.Tick += new System.EventHandler(this.timerPedidos2054_Tick);
			// 
			// timerpedidomonetizze
			// 
			this.timerpedidomonetizze.Interval = 900000;
			this.timerpedidomonetizze.Tick += new System.EventHandler(this.timerpedidomonetizze_Tick);
			// 
			// bwmonetizze
			// 
			this.bwmonetizze.WorkerReportsProgress = true;
			this.bwmonetizze.WorkerSupportsCancellation = true;
			this.bwmonetizze.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwmonetizze_DoWork);
			this.bwmonetizze.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwmonetizze_RunWorkerCompleted);
			// 
			// timerCienciaFocus
			// 
			this.timerCienciaFocus.Enabled = true;
			this.timerCienciaFocus.Interval = 7200000;
			this.timerCienciaFocus.Tick += new System.EventHandler(this.timerCienciaFocus_Tick);
			// 
			// timerLicenca
			// 
			this.timerLicenca.Interval = 8000;
			this.timerLicenca.Tick += new System.EventHandler(this.timerLicenca_Tick);
			// 
			// timerPedidoLojaIntegrada
			// 
			this.timerPedidoLojaIntegrada.Interval = 900000;
			this.timerPedidoLojaIntegrada.Tick += new System.EventHandler(this.timerPedidoLojaIntegrada_Tick);
			// 
			// bwLojaIntegrada
			// 
			this.bwLojaIntegrada.WorkerReportsProgress = true;
			this.bwLojaIntegrada.WorkerSupportsCancellation = true;
			this.bwLojaIntegrada.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bwLojaIntegrada_DoWork);
			this.bwLojaIntegrada.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bwLojaIntegrada_RunWorkerCompleted);
			// 
			// Belvebex
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.SystemColors.Window;
			this.BackgroundImage = global::My.Resources.Resources.wall1;
			this.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.ClientSize = new System.Drawing.Size(1440, 892);
			this.ContextMenuStrip = this.MnuOpcoesGerais;
			this.Controls.Add(this.tileBarAtalhos);
			this.Controls.Add(this.tileBarFavoritos);
			this.Controls.Add(this.tileBarProgramas);
			this.Controls.Add(this.PainelPrincipal);
			this.DoubleBuffered = true;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.ImeMode = System.Windows.Forms.ImeMode.Close;
			this.Name = "Belvebex";
			this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
			this.Text = "Belvebex";
			this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
			this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.Belvebex_FormClosed);
			this.Load += new System.EventHandler(this.Belvebex_Load);
			((System.ComponentModel.ISupportInitialize)(this.BotaoAdm)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.BotaoControladoria)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.BotaoEngenharia)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.BotaoComercial)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.BotaoFinanceiro)).EndInit();
			this.MnuAtalhoPrograma.ResumeLayout(false);
			this.MnuUltimosAcessos.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.BotaoCentroControle)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.btAtualizador)).EndInit();
			this.PainelGrade.ResumeLayout(false);
			this.panel3.ResumeLayout(false);
			this.PainelGradeCompromisso.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.DGCompromisso)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.PictureBox2)).EndInit();
			this.MnuOpcoesGerais.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.FiguraLogoCliente)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.FiguraEmpresa)).EndInit();
			this.PainelPrincipal.ResumeLayout(false);
			this.PainelPrincipal.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeControle)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeControladoria)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeEngenharia)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeFinanceiro)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeComercial)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.SombraIconeAdm)).EndInit();
			this.Panel1.ResumeLayout(false);
			this.Panel1.PerformLayout();
			this.ResumeLayout(false);
		}
	}
}
