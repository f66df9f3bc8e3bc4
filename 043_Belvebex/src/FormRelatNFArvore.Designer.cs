using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using System;
using System.Windows.Forms;

namespace Belvebex
{
    partial class FormRelatNFArvore
    {
        #region Construtor
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRelatNFArvore));
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn1 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn2 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn3 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn4 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn5 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn6 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn7 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn8 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn9 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn10 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn11 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn12 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn13 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn14 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn15 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn16 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn17 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn18 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn19 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn20 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn21 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn22 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn23 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn24 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn25 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn26 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn27 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn28 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn29 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.Data.SortDescriptor sortDescriptor1 = new Telerik.WinControls.Data.SortDescriptor();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn30 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn31 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn32 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn33 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn34 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn35 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn36 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn37 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn38 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn39 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn40 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn41 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn42 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn43 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn44 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn45 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn46 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn47 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn48 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn49 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn50 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn51 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn52 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.Data.SortDescriptor sortDescriptor2 = new Telerik.WinControls.Data.SortDescriptor();
            this.painelParametros = new System.Windows.Forms.Panel();
            this.label18 = new System.Windows.Forms.Label();
            this.cbNotaAvulsa = new System.Windows.Forms.ComboBox();
            this.label17 = new System.Windows.Forms.Label();
            this.tbISSQN = new System.Windows.Forms.TextBox();
            this.label16 = new System.Windows.Forms.Label();
            this.cbNotaDevolvida = new System.Windows.Forms.ComboBox();
            this.tbTipoNota = new System.Windows.Forms.TextBox();
            this.label15 = new System.Windows.Forms.Label();
            this.cbRegiao = new System.Windows.Forms.ComboBox();
            this.label14 = new System.Windows.Forms.Label();
            this.cbInscCliente = new System.Windows.Forms.ComboBox();
            this.label13 = new System.Windows.Forms.Label();
            this.cbSubGrupoProd = new System.Windows.Forms.ComboBox();
            this.label12 = new System.Windows.Forms.Label();
            this.cbEntradaSaida = new System.Windows.Forms.ComboBox();
            this.label11 = new System.Windows.Forms.Label();
            this.cbGrupoProd = new System.Windows.Forms.ComboBox();
            this.label10 = new System.Windows.Forms.Label();
            this.cbSegmento = new System.Windows.Forms.ComboBox();
            this.label9 = new System.Windows.Forms.Label();
            this.cbMarcaConsulta = new System.Windows.Forms.ComboBox();
            this.label8 = new System.Windows.Forms.Label();
            this.cbFamiliaConsulta = new System.Windows.Forms.ComboBox();
            this.tbCliente = new System.Windows.Forms.TextBox();
            this.cbRepresExterno = new System.Windows.Forms.ComboBox();
            this.label7 = new System.Windows.Forms.Label();
            this.tbCST = new System.Windows.Forms.TextBox();
            this.label6 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.cbConsideraFat = new System.Windows.Forms.ComboBox();
            this.tbProduto = new System.Windows.Forms.TextBox();
            this.BtGrafico = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.cbGrupoEconomico = new System.Windows.Forms.ComboBox();
            this.LblGrupoEmpresa = new System.Windows.Forms.Label();
            this.cbGrupoEmpresas = new System.Windows.Forms.ComboBox();
            this.cbProduto = new System.Windows.Forms.ComboBox();
            this.LblProduto = new System.Windows.Forms.Label();
            this.LblUFCliente = new System.Windows.Forms.Label();
            this.cbUFCliente = new System.Windows.Forms.ComboBox();
            this.LblCliente = new System.Windows.Forms.Label();
            this.cbCliente = new System.Windows.Forms.ComboBox();
            this.LblCidade = new System.Windows.Forms.Label();
            this.cbCidade = new System.Windows.Forms.ComboBox();
            this.LblFiltroSituacao = new System.Windows.Forms.Label();
            this.cbSituacao = new System.Windows.Forms.ComboBox();
            this.LblTipoPedido = new System.Windows.Forms.Label();
            this.cbTipoNota = new System.Windows.Forms.ComboBox();
            this.cbRepres = new System.Windows.Forms.ComboBox();
            this.LblFornecedor = new System.Windows.Forms.Label();
            this.bt_retirarCores = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.cbFilial = new System.Windows.Forms.ComboBox();
            this.data_final = new System.Windows.Forms.DateTimePicker();
            this.data_inicial = new System.Windows.Forms.DateTimePicker();
            this.bt_expandir = new System.Windows.Forms.Button();
            this.bt_contrair = new System.Windows.Forms.Button();
            this.BtImprimir_1 = new System.Windows.Forms.Button();
            this.BtExportarExcel_1 = new System.Windows.Forms.Button();
            this.BtGerarConsulta_1 = new System.Windows.Forms.Button();
            this.painelGrade = new System.Windows.Forms.Panel();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.colorDialog1 = new System.Windows.Forms.ColorDialog();
            this.c1DockingTab1 = new C1.Win.C1Command.C1DockingTab();
            this.GuiaProdutos = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeProdutos = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaCurvaProdutos = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCurvaProdutos = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaCurvaABCClientes = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCurvaClientes = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaCurvaGrupoEconomico = new C1.Win.C1Command.C1DockingTabPage();
            this.PainelCurvaGrupoEconomico = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaCurvaABCRepresentante = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCurvaRepres = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaCurvaABCSegmento = new C1.Win.C1Command.C1DockingTabPage();
            this.PainelGradeCurvaSegmento = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaAnaliseFamilia = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeFamilia = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaPedidosEmissao = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeEmissao = new System.Windows.Forms.Panel();
            this.GuiaPedidosCliente = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCliente = new System.Windows.Forms.Panel();
            this.GuiaRepresentante = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeRepres = new System.Windows.Forms.Panel();
            this.GuiaPedidosSituacao = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeSituacao = new System.Windows.Forms.Panel();
            this.GuiaPedidosCidade = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCidade = new System.Windows.Forms.Panel();
            this.GuiaCidadeProduto = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCidadeProduto = new System.Windows.Forms.Panel();
            this.GuiaPedidosEstado = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeEstado = new System.Windows.Forms.Panel();
            this.GuiaNFProdutosSTIPI = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeNFProdutosSTIPI = new System.Windows.Forms.Panel();
            this.GuiaCFOP = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCFOP = new System.Windows.Forms.Panel();
            this.GuiaTipoInsc = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeTipoInsc = new System.Windows.Forms.Panel();
            this.GuiaPersonalizada = new C1.Win.C1Command.C1DockingTabPage();
            this.radGridCfop = new Telerik.WinControls.UI.RadGridView();
            this.GuiaMetaSegmento = new C1.Win.C1Command.C1DockingTabPage();
            this.radGridMeta = new Telerik.WinControls.UI.RadGridView();
            this.GuiaNotas = new C1.Win.C1Command.C1DockingTabPage();
            this.DicaRelatorio = new System.Windows.Forms.ToolTip(this.components);
            this.tbDescProduto = new System.Windows.Forms.TextBox();
            this.label19 = new System.Windows.Forms.Label();
            this.painelParametros.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).BeginInit();
            this.c1DockingTab1.SuspendLayout();
            this.GuiaProdutos.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeProdutos)).BeginInit();
            this.GuiaCurvaProdutos.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeCurvaProdutos)).BeginInit();
            this.GuiaCurvaABCClientes.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeCurvaClientes)).BeginInit();
            this.GuiaCurvaGrupoEconomico.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.PainelCurvaGrupoEconomico)).BeginInit();
            this.GuiaCurvaABCRepresentante.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeCurvaRepres)).BeginInit();
            this.GuiaCurvaABCSegmento.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.PainelGradeCurvaSegmento)).BeginInit();
            this.GuiaAnaliseFamilia.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeFamilia)).BeginInit();
            this.GuiaPedidosEmissao.SuspendLayout();
            this.GuiaPedidosCliente.SuspendLayout();
            this.GuiaRepresentante.SuspendLayout();
            this.GuiaPedidosSituacao.SuspendLayout();
            this.GuiaPedidosCidade.SuspendLayout();
            this.GuiaCidadeProduto.SuspendLayout();
            this.GuiaPedidosEstado.SuspendLayout();
            this.GuiaNFProdutosSTIPI.SuspendLayout();
            this.GuiaCFOP.SuspendLayout();
            this.GuiaTipoInsc.SuspendLayout();
            this.GuiaPersonalizada.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.radGridCfop)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridCfop.MasterTemplate)).BeginInit();
            this.GuiaMetaSegmento.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.radGridMeta)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridMeta.MasterTemplate)).BeginInit();
            this.GuiaNotas.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelParametros
            // 
            this.painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelParametros.BackColor = System.Drawing.Color.White;
            this.painelParametros.Controls.Add(this.label19);
            this.painelParametros.Controls.Add(this.tbDescProduto);
            this.painelParametros.Controls.Add(this.label18);
            this.painelParametros.Controls.Add(this.cbNotaAvulsa);
            this.painelParametros.Controls.Add(this.label17);
            this.painelParametros.Controls.Add(this.tbISSQN);
            this.painelParametros.Controls.Add(this.label16);
            this.painelParametros.Controls.Add(this.cbNotaDevolvida);
            this.painelParametros.Controls.Add(this.tbTipoNota);
            this.painelParametros.Controls.Add(this.label15);
            this.painelParametros.Controls.Add(this.cbRegiao);
            this.painelParametros.Controls.Add(this.label14);
            this.painelParametros.Controls.Add(this.cbInscCliente);
            this.painelParametros.Controls.Add(this.label13);
            this.painelParametros.Controls.Add(this.cbSubGrupoProd);
            this.painelParametros.Controls.Add(this.label12);
            this.painelParametros.Controls.Add(this.cbEntradaSaida);
            this.painelParametros.Controls.Add(this.label11);
            this.painelParametros.Controls.Add(this.cbGrupoProd);
            this.painelParametros.Controls.Add(this.label10);
            this.painelParametros.Controls.Add(this.cbSegmento);
            this.painelParametros.Controls.Add(this.label9);
            this.painelParametros.Controls.Add(this.cbMarcaConsulta);
            this.painelParametros.Controls.Add(this.label8);
            this.painelParametros.Controls.Add(this.cbFamiliaConsulta);
            this.painelParametros.Controls.Add(this.tbCliente);
            this.painelParametros.Controls.Add(this.cbRepresExterno);
            this.painelParametros.Controls.Add(this.label7);
            this.painelParametros.Controls.Add(this.tbCST);
            this.painelParametros.Controls.Add(this.label6);
            this.painelParametros.Controls.Add(this.label5);
            this.painelParametros.Controls.Add(this.cbConsideraFat);
            this.painelParametros.Controls.Add(this.tbProduto);
            this.painelParametros.Controls.Add(this.BtGrafico);
            this.painelParametros.Controls.Add(this.label4);
            this.painelParametros.Controls.Add(this.cbGrupoEconomico);
            this.painelParametros.Controls.Add(this.LblGrupoEmpresa);
            this.painelParametros.Controls.Add(this.cbGrupoEmpresas);
            this.painelParametros.Controls.Add(this.cbProduto);
            this.painelParametros.Controls.Add(this.LblProduto);
            this.painelParametros.Controls.Add(this.LblUFCliente);
            this.painelParametros.Controls.Add(this.cbUFCliente);
            this.painelParametros.Controls.Add(this.LblCliente);
            this.painelParametros.Controls.Add(this.cbCliente);
            this.painelParametros.Controls.Add(this.LblCidade);
            this.painelParametros.Controls.Add(this.cbCidade);
            this.painelParametros.Controls.Add(this.LblFiltroSituacao);
            this.painelParametros.Controls.Add(this.cbSituacao);
            this.painelParametros.Controls.Add(this.LblTipoPedido);
            this.painelParametros.Controls.Add(this.cbTipoNota);
            this.painelParametros.Controls.Add(this.cbRepres);
            this.painelParametros.Controls.Add(this.LblFornecedor);
            this.painelParametros.Controls.Add(this.bt_retirarCores);
            this.painelParametros.Controls.Add(this.label1);
            this.painelParametros.Controls.Add(this.label2);
            this.painelParametros.Controls.Add(this.label3);
            this.painelParametros.Controls.Add(this.cbFilial);
            this.painelParametros.Controls.Add(this.data_final);
            this.painelParametros.Controls.Add(this.data_inicial);
            this.painelParametros.Controls.Add(this.bt_expandir);
            this.painelParametros.Controls.Add(this.bt_contrair);
            this.painelParametros.Controls.Add(this.BtImprimir_1);
            this.painelParametros.Controls.Add(this.BtExportarExcel_1);
            this.painelParametros.Controls.Add(this.BtGerarConsulta_1);
            this.painelParametros.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelParametros.Location = new System.Drawing.Point(0, 0);
            this.painelParametros.Name = "painelParametros";
            this.painelParametros.Size = new System.Drawing.Size(1267, 177);
            this.painelParametros.TabIndex = 21;
            // 
            // label18
            // 
            this.label18.AutoSize = true;
            this.label18.BackColor = System.Drawing.Color.White;
            this.label18.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label18.Location = new System.Drawing.Point(203, 79);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(76, 13);
            this.label18.TabIndex = 102;
            this.label18.Text = "Nota Avulsa";
            // 
            // cbNotaAvulsa
            // 
            this.cbNotaAvulsa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbNotaAvulsa.FormattingEnabled = true;
            this.cbNotaAvulsa.Location = new System.Drawing.Point(285, 76);
            this.cbNotaAvulsa.Name = "cbNotaAvulsa";
            this.cbNotaAvulsa.Size = new System.Drawing.Size(74, 21);
            this.cbNotaAvulsa.TabIndex = 101;
            // 
            // label17
            // 
            this.label17.AutoSize = true;
            this.label17.BackColor = System.Drawing.Color.White;
            this.label17.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label17.Location = new System.Drawing.Point(369, 32);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(85, 13);
            this.label17.TabIndex = 100;
            this.label17.Text = "Ativid. ISSQN";
            // 
            // tbISSQN
            // 
            this.tbISSQN.Location = new System.Drawing.Point(458, 28);
            this.tbISSQN.Name = "tbISSQN";
            this.tbISSQN.Size = new System.Drawing.Size(72, 20);
            this.tbISSQN.TabIndex = 99;
            // 
            // label16
            // 
            this.label16.AutoSize = true;
            this.label16.BackColor = System.Drawing.Color.White;
            this.label16.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label16.Location = new System.Drawing.Point(204, 152);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(77, 13);
            this.label16.TabIndex = 98;
            this.label16.Text = "Faturamento";
            // 
            // cbNotaDevolvida
            // 
            this.cbNotaDevolvida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbNotaDevolvida.FormattingEnabled = true;
            this.cbNotaDevolvida.Location = new System.Drawing.Point(124, 148);
            this.cbNotaDevolvida.Name = "cbNotaDevolvida";
            this.cbNotaDevolvida.Size = new System.Drawing.Size(72, 21);
            this.cbNotaDevolvida.TabIndex = 97;
            // 
            // tbTipoNota
            // 
            this.tbTipoNota.Location = new System.Drawing.Point(302, 6);
            this.tbTipoNota.Name = "tbTipoNota";
            this.tbTipoNota.Size = new System.Drawing.Size(57, 20);
            this.tbTipoNota.TabIndex = 96;
            // 
            // label15
            // 
            this.label15.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label15.AutoSize = true;
            this.label15.BackColor = System.Drawing.Color.White;
            this.label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label15.Location = new System.Drawing.Point(931, 103);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(47, 13);
            this.label15.TabIndex = 95;
            this.label15.Text = "Região";
            // 
            // cbRegiao
            // 
            this.cbRegiao.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbRegiao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbRegiao.FormattingEnabled = true;
            this.cbRegiao.Location = new System.Drawing.Point(984, 98);
            this.cbRegiao.Name = "cbRegiao";
            this.cbRegiao.Size = new System.Drawing.Size(277, 21);
            this.cbRegiao.TabIndex = 94;
            this.DicaRelatorio.SetToolTip(this.cbRegiao, "Filtrar grupo econômico do cliente");
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.BackColor = System.Drawing.Color.White;
            this.label14.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label14.Location = new System.Drawing.Point(366, 55);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(88, 13);
            this.label14.TabIndex = 93;
            this.label14.Text = "Tipo Inscrição";
            // 
            // cbInscCliente
            // 
            this.cbInscCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbInscCliente.FormattingEnabled = true;
            this.cbInscCliente.Location = new System.Drawing.Point(458, 51);
            this.cbInscCliente.Name = "cbInscCliente";
            this.cbInscCliente.Size = new System.Drawing.Size(144, 21);
            this.cbInscCliente.TabIndex = 92;
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.BackColor = System.Drawing.Color.White;
            this.label13.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label13.Location = new System.Drawing.Point(608, 129);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(67, 13);
            this.label13.TabIndex = 91;
            this.label13.Text = "Sub Grupo";
            // 
            // cbSubGrupoProd
            // 
            this.cbSubGrupoProd.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbSubGrupoProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbSubGrupoProd.FormattingEnabled = true;
            this.cbSubGrupoProd.Location = new System.Drawing.Point(680, 125);
            this.cbSubGrupoProd.Name = "cbSubGrupoProd";
            this.cbSubGrupoProd.Size = new System.Drawing.Size(176, 21);
            this.cbSubGrupoProd.TabIndex = 90;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.BackColor = System.Drawing.Color.White;
            this.label12.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label12.Location = new System.Drawing.Point(250, 105);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(29, 13);
            this.label12.TabIndex = 87;
            this.label12.Text = "E/S";
            this.DicaRelatorio.SetToolTip(this.label12, "Notas de Entrada ou Saida");
            // 
            // cbEntradaSaida
            // 
            this.cbEntradaSaida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbEntradaSaida.FormattingEnabled = true;
            this.cbEntradaSaida.Location = new System.Drawing.Point(285, 101);
            this.cbEntradaSaida.Name = "cbEntradaSaida";
            this.cbEntradaSaida.Size = new System.Drawing.Size(74, 21);
            this.cbEntradaSaida.TabIndex = 86;
            this.DicaRelatorio.SetToolTip(this.cbEntradaSaida, "Notas de Entrada ou Saida");
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.BackColor = System.Drawing.Color.White;
            this.label11.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label11.Location = new System.Drawing.Point(379, 129);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(75, 13);
            this.label11.TabIndex = 85;
            this.label11.Text = "Grupo Prod.";
            // 
            // cbGrupoProd
            // 
            this.cbGrupoProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbGrupoProd.FormattingEnabled = true;
            this.cbGrupoProd.Location = new System.Drawing.Point(458, 125);
            this.cbGrupoProd.Name = "cbGrupoProd";
            this.cbGrupoProd.Size = new System.Drawing.Size(144, 21);
            this.cbGrupoProd.TabIndex = 84;
            this.cbGrupoProd.SelectedValueChanged += new System.EventHandler(this.cbGrupoProd_SelectedValueChanged);
            // 
            // label10
            // 
            this.label10.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label10.AutoSize = true;
            this.label10.BackColor = System.Drawing.Color.White;
            this.label10.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label10.Location = new System.Drawing.Point(916, 55);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(63, 13);
            this.label10.TabIndex = 83;
            this.label10.Text = "Segmento";
            // 
            // cbSegmento
            // 
            this.cbSegmento.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbSegmento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbSegmento.FormattingEnabled = true;
            this.cbSegmento.Location = new System.Drawing.Point(984, 52);
            this.cbSegmento.Name = "cbSegmento";
            this.cbSegmento.Size = new System.Drawing.Size(277, 21);
            this.cbSegmento.TabIndex = 82;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.BackColor = System.Drawing.Color.White;
            this.label9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.Location = new System.Drawing.Point(43, 129);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(76, 13);
            this.label9.TabIndex = 81;
            this.label9.Text = "Marca Prod.";
            // 
            // cbMarcaConsulta
            // 
            this.cbMarcaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbMarcaConsulta.FormattingEnabled = true;
            this.cbMarcaConsulta.Location = new System.Drawing.Point(124, 125);
            this.cbMarcaConsulta.Name = "cbMarcaConsulta";
            this.cbMarcaConsulta.Size = new System.Drawing.Size(235, 21);
            this.cbMarcaConsulta.TabIndex = 80;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.BackColor = System.Drawing.Color.White;
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.Location = new System.Drawing.Point(374, 152);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(80, 13);
            this.label8.TabIndex = 79;
            this.label8.Text = "Familia Prod.";
            // 
            // cbFamiliaConsulta
            // 
            this.cbFamiliaConsulta.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbFamiliaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFamiliaConsulta.FormattingEnabled = true;
            this.cbFamiliaConsulta.Location = new System.Drawing.Point(458, 148);
            this.cbFamiliaConsulta.Name = "cbFamiliaConsulta";
            this.cbFamiliaConsulta.Size = new System.Drawing.Size(398, 21);
            this.cbFamiliaConsulta.TabIndex = 78;
            // 
            // tbCliente
            // 
            this.tbCliente.Location = new System.Drawing.Point(458, 5);
            this.tbCliente.Name = "tbCliente";
            this.tbCliente.Size = new System.Drawing.Size(72, 20);
            this.tbCliente.TabIndex = 77;
            this.tbCliente.TextChanged += new System.EventHandler(this.tbCliente_TextChanged);
            // 
            // cbRepresExterno
            // 
            this.cbRepresExterno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbRepresExterno.FormattingEnabled = true;
            this.cbRepresExterno.Location = new System.Drawing.Point(124, 52);
            this.cbRepresExterno.Name = "cbRepresExterno";
            this.cbRepresExterno.Size = new System.Drawing.Size(235, 21);
            this.cbRepresExterno.TabIndex = 76;
            // 
            // label7
            // 
            this.label7.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label7.AutoSize = true;
            this.label7.BackColor = System.Drawing.Color.White;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.Location = new System.Drawing.Point(22, 55);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(98, 13);
            this.label7.TabIndex = 75;
            this.label7.Text = "Repres. Externo";
            // 
            // tbCST
            // 
            this.tbCST.Location = new System.Drawing.Point(124, 76);
            this.tbCST.Name = "tbCST";
            this.tbCST.Size = new System.Drawing.Size(70, 20);
            this.tbCST.TabIndex = 74;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.White;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.Location = new System.Drawing.Point(3, 79);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(115, 13);
            this.label6.TabIndex = 73;
            this.label6.Text = "Situação Tributária";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.White;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(23, 152);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(95, 13);
            this.label5.TabIndex = 72;
            this.label5.Text = "Nota Devolvida";
            // 
            // cbConsideraFat
            // 
            this.cbConsideraFat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbConsideraFat.FormattingEnabled = true;
            this.cbConsideraFat.Location = new System.Drawing.Point(285, 148);
            this.cbConsideraFat.Name = "cbConsideraFat";
            this.cbConsideraFat.Size = new System.Drawing.Size(74, 21);
            this.cbConsideraFat.TabIndex = 71;
            // 
            // tbProduto
            // 
            this.tbProduto.Location = new System.Drawing.Point(458, 75);
            this.tbProduto.Name = "tbProduto";
            this.tbProduto.Size = new System.Drawing.Size(72, 20);
            this.tbProduto.TabIndex = 70;
            this.tbProduto.TextChanged += new System.EventHandler(this.tbProduto_TextChanged);
            // 
            // BtGrafico
            // 
            this.BtGrafico.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtGrafico.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtGrafico.Image = global::My.Resources.Resources.Grafico32x32;
            this.BtGrafico.Location = new System.Drawing.Point(1132, 143);
            this.BtGrafico.Name = "BtGrafico";
            this.BtGrafico.Size = new System.Drawing.Size(44, 29);
            this.BtGrafico.TabIndex = 65;
            this.BtGrafico.UseVisualStyleBackColor = true;
            this.BtGrafico.Click += new System.EventHandler(this.BtGrafico_Click);
            // 
            // label4
            // 
            this.label4.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.White;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(873, 79);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(107, 13);
            this.label4.TabIndex = 52;
            this.label4.Text = "Grupo Econômico";
            // 
            // cbGrupoEconomico
            // 
            this.cbGrupoEconomico.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbGrupoEconomico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbGrupoEconomico.FormattingEnabled = true;
            this.cbGrupoEconomico.Location = new System.Drawing.Point(984, 75);
            this.cbGrupoEconomico.Name = "cbGrupoEconomico";
            this.cbGrupoEconomico.Size = new System.Drawing.Size(277, 21);
            this.cbGrupoEconomico.TabIndex = 51;
            this.DicaRelatorio.SetToolTip(this.cbGrupoEconomico, "Filtrar grupo econômico do cliente");
            // 
            // LblGrupoEmpresa
            // 
            this.LblGrupoEmpresa.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblGrupoEmpresa.AutoSize = true;
            this.LblGrupoEmpresa.BackColor = System.Drawing.Color.White;
            this.LblGrupoEmpresa.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblGrupoEmpresa.Location = new System.Drawing.Point(863, 32);
            this.LblGrupoEmpresa.Name = "LblGrupoEmpresa";
            this.LblGrupoEmpresa.Size = new System.Drawing.Size(116, 13);
            this.LblGrupoEmpresa.TabIndex = 50;
            this.LblGrupoEmpresa.Text = "Grupo de empresas";
            // 
            // cbGrupoEmpresas
            // 
            this.cbGrupoEmpresas.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbGrupoEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbGrupoEmpresas.FormattingEnabled = true;
            this.cbGrupoEmpresas.Location = new System.Drawing.Point(984, 29);
            this.cbGrupoEmpresas.Name = "cbGrupoEmpresas";
            this.cbGrupoEmpresas.Size = new System.Drawing.Size(277, 21);
            this.cbGrupoEmpresas.TabIndex = 49;
            // 
            // cbProduto
            // 
            this.cbProduto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbProduto.FormattingEnabled = true;
            this.cbProduto.Location = new System.Drawing.Point(532, 75);
            this.cbProduto.Name = "cbProduto";
            this.cbProduto.Size = new System.Drawing.Size(324, 21);
            this.cbProduto.TabIndex = 48;
            this.DicaRelatorio.SetToolTip(this.cbProduto, "Filtrar um produto");
            // 
            // LblProduto
            // 
            this.LblProduto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblProduto.AutoSize = true;
            this.LblProduto.BackColor = System.Drawing.Color.White;
            this.LblProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblProduto.Location = new System.Drawing.Point(403, 78);
            this.LblProduto.Name = "LblProduto";
            this.LblProduto.Size = new System.Drawing.Size(51, 13);
            this.LblProduto.TabIndex = 47;
            this.LblProduto.Text = "Produto";
            // 
            // LblUFCliente
            // 
            this.LblUFCliente.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblUFCliente.AutoSize = true;
            this.LblUFCliente.BackColor = System.Drawing.Color.White;
            this.LblUFCliente.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblUFCliente.Location = new System.Drawing.Point(608, 56);
            this.LblUFCliente.Name = "LblUFCliente";
            this.LblUFCliente.Size = new System.Drawing.Size(66, 13);
            this.LblUFCliente.TabIndex = 46;
            this.LblUFCliente.Text = "UF Cliente";
            // 
            // cbUFCliente
            // 
            this.cbUFCliente.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbUFCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbUFCliente.FormattingEnabled = true;
            this.cbUFCliente.Location = new System.Drawing.Point(680, 52);
            this.cbUFCliente.Name = "cbUFCliente";
            this.cbUFCliente.Size = new System.Drawing.Size(176, 21);
            this.cbUFCliente.TabIndex = 45;
            this.DicaRelatorio.SetToolTip(this.cbUFCliente, "Filtro da UF (Estado) do cliente");
            // 
            // LblCliente
            // 
            this.LblCliente.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblCliente.AutoSize = true;
            this.LblCliente.BackColor = System.Drawing.Color.White;
            this.LblCliente.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblCliente.Location = new System.Drawing.Point(408, 8);
            this.LblCliente.Name = "LblCliente";
            this.LblCliente.Size = new System.Drawing.Size(46, 13);
            this.LblCliente.TabIndex = 44;
            this.LblCliente.Text = "Cliente";
            // 
            // cbCliente
            // 
            this.cbCliente.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbCliente.FormattingEnabled = true;
            this.cbCliente.Location = new System.Drawing.Point(532, 5);
            this.cbCliente.Name = "cbCliente";
            this.cbCliente.Size = new System.Drawing.Size(324, 21);
            this.cbCliente.TabIndex = 43;
            // 
            // LblCidade
            // 
            this.LblCidade.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblCidade.AutoSize = true;
            this.LblCidade.BackColor = System.Drawing.Color.White;
            this.LblCidade.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblCidade.Location = new System.Drawing.Point(628, 31);
            this.LblCidade.Name = "LblCidade";
            this.LblCidade.Size = new System.Drawing.Size(46, 13);
            this.LblCidade.TabIndex = 42;
            this.LblCidade.Text = "Cidade";
            // 
            // cbCidade
            // 
            this.cbCidade.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbCidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbCidade.FormattingEnabled = true;
            this.cbCidade.Location = new System.Drawing.Point(680, 28);
            this.cbCidade.Name = "cbCidade";
            this.cbCidade.Size = new System.Drawing.Size(176, 21);
            this.cbCidade.TabIndex = 41;
            this.DicaRelatorio.SetToolTip(this.cbCidade, "Filtrar cidade do cliente");
            // 
            // LblFiltroSituacao
            // 
            this.LblFiltroSituacao.AutoSize = true;
            this.LblFiltroSituacao.BackColor = System.Drawing.Color.White;
            this.LblFiltroSituacao.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblFiltroSituacao.Location = new System.Drawing.Point(41, 105);
            this.LblFiltroSituacao.Name = "LblFiltroSituacao";
            this.LblFiltroSituacao.Size = new System.Drawing.Size(77, 13);
            this.LblFiltroSituacao.TabIndex = 40;
            this.LblFiltroSituacao.Text = "Situação NF";
            // 
            // cbSituacao
            // 
            this.cbSituacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbSituacao.FormattingEnabled = true;
            this.cbSituacao.Location = new System.Drawing.Point(124, 101);
            this.cbSituacao.Name = "cbSituacao";
            this.cbSituacao.Size = new System.Drawing.Size(120, 21);
            this.cbSituacao.TabIndex = 39;
            // 
            // LblTipoPedido
            // 
            this.LblTipoPedido.AutoSize = true;
            this.LblTipoPedido.BackColor = System.Drawing.Color.White;
            this.LblTipoPedido.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTipoPedido.Location = new System.Drawing.Point(67, 9);
            this.LblTipoPedido.Name = "LblTipoPedido";
            this.LblTipoPedido.Size = new System.Drawing.Size(52, 13);
            this.LblTipoPedido.TabIndex = 38;
            this.LblTipoPedido.Text = "Tipo NF";
            // 
            // cbTipoNota
            // 
            this.cbTipoNota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbTipoNota.FormattingEnabled = true;
            this.cbTipoNota.Location = new System.Drawing.Point(124, 6);
            this.cbTipoNota.Name = "cbTipoNota";
            this.cbTipoNota.Size = new System.Drawing.Size(176, 21);
            this.cbTipoNota.TabIndex = 37;
            // 
            // cbRepres
            // 
            this.cbRepres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbRepres.FormattingEnabled = true;
            this.cbRepres.Location = new System.Drawing.Point(124, 29);
            this.cbRepres.Name = "cbRepres";
            this.cbRepres.Size = new System.Drawing.Size(235, 21);
            this.cbRepres.TabIndex = 36;
            // 
            // LblFornecedor
            // 
            this.LblFornecedor.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblFornecedor.AutoSize = true;
            this.LblFornecedor.BackColor = System.Drawing.Color.White;
            this.LblFornecedor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblFornecedor.Location = new System.Drawing.Point(30, 32);
            this.LblFornecedor.Name = "LblFornecedor";
            this.LblFornecedor.Size = new System.Drawing.Size(90, 13);
            this.LblFornecedor.TabIndex = 35;
            this.LblFornecedor.Text = "Representante";
            // 
            // bt_retirarCores
            // 
            this.bt_retirarCores.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_retirarCores.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_retirarCores.Location = new System.Drawing.Point(1078, 143);
            this.bt_retirarCores.Name = "bt_retirarCores";
            this.bt_retirarCores.Size = new System.Drawing.Size(53, 29);
            this.bt_retirarCores.TabIndex = 33;
            this.bt_retirarCores.Text = "Cores";
            this.bt_retirarCores.UseVisualStyleBackColor = true;
            this.bt_retirarCores.Click += new System.EventHandler(this.bt_retirarCores_Click);
            // 
            // label1
            // 
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.White;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(947, 9);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(33, 13);
            this.label1.TabIndex = 30;
            this.label1.Text = "Filial";
            // 
            // label2
            // 
            this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.White;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(1138, 124);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(14, 13);
            this.label2.TabIndex = 29;
            this.label2.Text = "à";
            // 
            // label3
            // 
            this.label3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.White;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(902, 125);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(119, 13);
            this.label3.TabIndex = 28;
            this.label3.Text = "Período de emissão";
            // 
            // cbFilial
            // 
            this.cbFilial.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFilial.FormattingEnabled = true;
            this.cbFilial.Location = new System.Drawing.Point(984, 6);
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.Size = new System.Drawing.Size(277, 21);
            this.cbFilial.TabIndex = 25;
            // 
            // data_final
            // 
            this.data_final.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_final.Location = new System.Drawing.Point(1159, 122);
            this.data_final.Name = "data_final";
            this.data_final.Size = new System.Drawing.Size(104, 20);
            this.data_final.TabIndex = 27;
            // 
            // data_inicial
            // 
            this.data_inicial.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_inicial.Location = new System.Drawing.Point(1027, 122);
            this.data_inicial.Name = "data_inicial";
            this.data_inicial.Size = new System.Drawing.Size(104, 20);
            this.data_inicial.TabIndex = 26;
            // 
            // bt_expandir
            // 
            this.bt_expandir.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_expandir.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_expandir.Location = new System.Drawing.Point(1012, 143);
            this.bt_expandir.Name = "bt_expandir";
            this.bt_expandir.Size = new System.Drawing.Size(64, 29);
            this.bt_expandir.TabIndex = 24;
            this.bt_expandir.Text = "Expandir";
            this.bt_expandir.UseVisualStyleBackColor = true;
            this.bt_expandir.Click += new System.EventHandler(this.bt_expandir_Click);
            // 
            // bt_contrair
            // 
            this.bt_contrair.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_contrair.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_contrair.Location = new System.Drawing.Point(946, 143);
            this.bt_contrair.Name = "bt_contrair";
            this.bt_contrair.Size = new System.Drawing.Size(64, 29);
            this.bt_contrair.TabIndex = 23;
            this.bt_contrair.Text = "Contrair";
            this.bt_contrair.UseVisualStyleBackColor = true;
            this.bt_contrair.Click += new System.EventHandler(this.bt_contrair_Click);
            // 
            // BtImprimir_1
            // 
            this.BtImprimir_1.AllowDrop = true;
            this.BtImprimir_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtImprimir_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtImprimir_1.Image = ((System.Drawing.Image)(resources.GetObject("BtImprimir_1.Image")));
            this.BtImprimir_1.Location = new System.Drawing.Point(1221, 143);
            this.BtImprimir_1.Name = "BtImprimir_1";
            this.BtImprimir_1.Size = new System.Drawing.Size(44, 29);
            this.BtImprimir_1.TabIndex = 22;
            this.BtImprimir_1.UseVisualStyleBackColor = true;
            this.BtImprimir_1.Click += new System.EventHandler(this.BtImprimir_1_Click);
            // 
            // BtExportarExcel_1
            // 
            this.BtExportarExcel_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtExportarExcel_1.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel_1.Image")));
            this.BtExportarExcel_1.Location = new System.Drawing.Point(1177, 143);
            this.BtExportarExcel_1.Name = "BtExportarExcel_1";
            this.BtExportarExcel_1.Size = new System.Drawing.Size(44, 29);
            this.BtExportarExcel_1.TabIndex = 17;
            this.DicaRelatorio.SetToolTip(this.BtExportarExcel_1, "Exportar a planilha selecionada para o excel");
            this.BtExportarExcel_1.UseVisualStyleBackColor = true;
            this.BtExportarExcel_1.Click += new System.EventHandler(this.BtExportarExcel_1_Click);
            // 
            // BtGerarConsulta_1
            // 
            this.BtGerarConsulta_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtGerarConsulta_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtGerarConsulta_1.Location = new System.Drawing.Point(869, 143);
            this.BtGerarConsulta_1.Name = "BtGerarConsulta_1";
            this.BtGerarConsulta_1.Size = new System.Drawing.Size(74, 29);
            this.BtGerarConsulta_1.TabIndex = 16;
            this.BtGerarConsulta_1.Text = "Consultar";
            this.BtGerarConsulta_1.UseVisualStyleBackColor = true;
            this.BtGerarConsulta_1.Click += new System.EventHandler(this.BtGerarConsulta_1_Click);
            // 
            // painelGrade
            // 
            this.painelGrade.BackColor = System.Drawing.Color.White;
            this.painelGrade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGrade.Location = new System.Drawing.Point(0, 0);
            this.painelGrade.Name = "painelGrade";
            this.painelGrade.Size = new System.Drawing.Size(1265, 378);
            this.painelGrade.TabIndex = 22;
            // 
            // c1DockingTab1
            // 
            this.c1DockingTab1.Controls.Add(this.GuiaProdutos);
            this.c1DockingTab1.Controls.Add(this.GuiaCurvaProdutos);
            this.c1DockingTab1.Controls.Add(this.GuiaCurvaABCClientes);
            this.c1DockingTab1.Controls.Add(this.GuiaCurvaGrupoEconomico);
            this.c1DockingTab1.Controls.Add(this.GuiaCurvaABCRepresentante);
            this.c1DockingTab1.Controls.Add(this.GuiaCurvaABCSegmento);
            this.c1DockingTab1.Controls.Add(this.GuiaAnaliseFamilia);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosEmissao);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosCliente);
            this.c1DockingTab1.Controls.Add(this.GuiaRepresentante);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosSituacao);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosCidade);
            this.c1DockingTab1.Controls.Add(this.GuiaCidadeProduto);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosEstado);
            this.c1DockingTab1.Controls.Add(this.GuiaNFProdutosSTIPI);
            this.c1DockingTab1.Controls.Add(this.GuiaCFOP);
            this.c1DockingTab1.Controls.Add(this.GuiaTipoInsc);
            this.c1DockingTab1.Controls.Add(this.GuiaPersonalizada);
            this.c1DockingTab1.Controls.Add(this.GuiaMetaSegmento);
            this.c1DockingTab1.Controls.Add(this.GuiaNotas);
            this.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1DockingTab1.Indent = 0;
            this.c1DockingTab1.Location = new System.Drawing.Point(0, 177);
            this.c1DockingTab1.MultiLine = true;
            this.c1DockingTab1.Name = "c1DockingTab1";
            this.c1DockingTab1.SelectedIndex = 19;
            this.c1DockingTab1.Size = new System.Drawing.Size(1267, 424);
            this.c1DockingTab1.TabIndex = 23;
            this.c1DockingTab1.TabsSpacing = 5;
            this.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
            this.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue;
            this.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue;
            // 
            // GuiaProdutos
            // 
            this.GuiaProdutos.Controls.Add(this.painelGradeProdutos);
            this.GuiaProdutos.Location = new System.Drawing.Point(1, 45);
            this.GuiaProdutos.Name = "GuiaProdutos";
            this.GuiaProdutos.Size = new System.Drawing.Size(1265, 378);
            this.GuiaProdutos.TabIndex = 23;
            this.GuiaProdutos.Text = "Análise dos produtos";
            // 
            // painelGradeProdutos
            // 
            this.painelGradeProdutos.BackColor = System.Drawing.Color.White;
            this.painelGradeProdutos.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeProdutos.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelGradeProdutos.Location = new System.Drawing.Point(0, 0);
            this.painelGradeProdutos.Name = "painelGradeProdutos";
            this.painelGradeProdutos.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeProdutos.TabIndex = 28;
            // 
            // GuiaCurvaProdutos
            // 
            this.GuiaCurvaProdutos.Controls.Add(this.painelGradeCurvaProdutos);
            this.GuiaCurvaProdutos.Location = new System.Drawing.Point(1, 45);
            this.GuiaCurvaProdutos.Name = "GuiaCurvaProdutos";
            this.GuiaCurvaProdutos.Size = new System.Drawing.Size(1265, 378);
            this.GuiaCurvaProdutos.TabIndex = 24;
            this.GuiaCurvaProdutos.Text = "Curva ABC Produtos";
            // 
            // painelGradeCurvaProdutos
            // 
            this.painelGradeCurvaProdutos.BackColor = System.Drawing.Color.White;
            this.painelGradeCurvaProdutos.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCurvaProdutos.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelGradeCurvaProdutos.Location = new System.Drawing.Point(0, 0);
            this.painelGradeCurvaProdutos.Name = "painelGradeCurvaProdutos";
            this.painelGradeCurvaProdutos.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeCurvaProdutos.TabIndex = 29;
            // 
            // GuiaCurvaABCClientes
            // 
            this.GuiaCurvaABCClientes.Controls.Add(this.painelGradeCurvaClientes);
            this.GuiaCurvaABCClientes.Location = new System.Drawing.Point(1, 45);
            this.GuiaCurvaABCClientes.Name = "GuiaCurvaABCClientes";
            this.GuiaCurvaABCClientes.Size = new System.Drawing.Size(1265, 378);
            this.GuiaCurvaABCClientes.TabIndex = 32;
            this.GuiaCurvaABCClientes.Text = "Curva ABC Clientes";
            // 
            // painelGradeCurvaClientes
            // 
            this.painelGradeCurvaClientes.BackColor = System.Drawing.Color.White;
            this.painelGradeCurvaClientes.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCurvaClientes.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelGradeCurvaClientes.Location = new System.Drawing.Point(0, 0);
            this.painelGradeCurvaClientes.Name = "painelGradeCurvaClientes";
            this.painelGradeCurvaClientes.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeCurvaClientes.TabIndex = 30;
            // 
            // GuiaCurvaGrupoEconomico
            // 
            this.GuiaCurvaGrupoEconomico.Controls.Add(this.PainelCurvaGrupoEconomico);
            this.GuiaCurvaGrupoEconomico.Location = new System.Drawing.Point(1, 45);
            this.GuiaCurvaGrupoEconomico.Name = "GuiaCurvaGrupoEconomico";
            this.GuiaCurvaGrupoEconomico.Size = new System.Drawing.Size(1265, 378);
            this.GuiaCurvaGrupoEconomico.TabIndex = 37;
            this.GuiaCurvaGrupoEconomico.Text = "Curva ABC Grupo Econômico";
            // 
            // PainelCurvaGrupoEconomico
            // 
            this.PainelCurvaGrupoEconomico.BackColor = System.Drawing.Color.White;
            this.PainelCurvaGrupoEconomico.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelCurvaGrupoEconomico.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.PainelCurvaGrupoEconomico.Location = new System.Drawing.Point(0, 0);
            this.PainelCurvaGrupoEconomico.Name = "PainelCurvaGrupoEconomico";
            this.PainelCurvaGrupoEconomico.Size = new System.Drawing.Size(1265, 378);
            this.PainelCurvaGrupoEconomico.TabIndex = 31;
            // 
            // GuiaCurvaABCRepresentante
            // 
            this.GuiaCurvaABCRepresentante.Controls.Add(this.painelGradeCurvaRepres);
            this.GuiaCurvaABCRepresentante.Location = new System.Drawing.Point(1, 45);
            this.GuiaCurvaABCRepresentante.Name = "GuiaCurvaABCRepresentante";
            this.GuiaCurvaABCRepresentante.Size = new System.Drawing.Size(1265, 378);
            this.GuiaCurvaABCRepresentante.TabIndex = 34;
            this.GuiaCurvaABCRepresentante.Text = "Curva ABC Repres.";
            // 
            // painelGradeCurvaRepres
            // 
            this.painelGradeCurvaRepres.BackColor = System.Drawing.Color.White;
            this.painelGradeCurvaRepres.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCurvaRepres.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelGradeCurvaRepres.Location = new System.Drawing.Point(0, 0);
            this.painelGradeCurvaRepres.Name = "painelGradeCurvaRepres";
            this.painelGradeCurvaRepres.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeCurvaRepres.TabIndex = 31;
            // 
            // GuiaCurvaABCSegmento
            // 
            this.GuiaCurvaABCSegmento.Controls.Add(this.PainelGradeCurvaSegmento);
            this.GuiaCurvaABCSegmento.Location = new System.Drawing.Point(1, 45);
            this.GuiaCurvaABCSegmento.Margin = new System.Windows.Forms.Padding(2);
            this.GuiaCurvaABCSegmento.Name = "GuiaCurvaABCSegmento";
            this.GuiaCurvaABCSegmento.Size = new System.Drawing.Size(1265, 378);
            this.GuiaCurvaABCSegmento.TabIndex = 39;
            this.GuiaCurvaABCSegmento.Text = "Curva ABC Segmento";
            // 
            // PainelGradeCurvaSegmento
            // 
            this.PainelGradeCurvaSegmento.BackColor = System.Drawing.Color.White;
            this.PainelGradeCurvaSegmento.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelGradeCurvaSegmento.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.PainelGradeCurvaSegmento.Location = new System.Drawing.Point(0, 0);
            this.PainelGradeCurvaSegmento.Name = "PainelGradeCurvaSegmento";
            this.PainelGradeCurvaSegmento.Size = new System.Drawing.Size(1265, 378);
            this.PainelGradeCurvaSegmento.TabIndex = 31;
            // 
            // GuiaAnaliseFamilia
            // 
            this.GuiaAnaliseFamilia.Controls.Add(this.painelGradeFamilia);
            this.GuiaAnaliseFamilia.Location = new System.Drawing.Point(1, 45);
            this.GuiaAnaliseFamilia.Name = "GuiaAnaliseFamilia";
            this.GuiaAnaliseFamilia.Size = new System.Drawing.Size(1265, 378);
            this.GuiaAnaliseFamilia.TabIndex = 25;
            this.GuiaAnaliseFamilia.Text = "Análise da Família de produtos";
            // 
            // painelGradeFamilia
            // 
            this.painelGradeFamilia.BackColor = System.Drawing.Color.White;
            this.painelGradeFamilia.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeFamilia.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelGradeFamilia.Location = new System.Drawing.Point(0, 0);
            this.painelGradeFamilia.Name = "painelGradeFamilia";
            this.painelGradeFamilia.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeFamilia.TabIndex = 30;
            // 
            // GuiaPedidosEmissao
            // 
            this.GuiaPedidosEmissao.Controls.Add(this.painelGradeEmissao);
            this.GuiaPedidosEmissao.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosEmissao.Name = "GuiaPedidosEmissao";
            this.GuiaPedidosEmissao.Size = new System.Drawing.Size(1265, 378);
            this.GuiaPedidosEmissao.TabIndex = 26;
            this.GuiaPedidosEmissao.Text = "Por emissão";
            // 
            // painelGradeEmissao
            // 
            this.painelGradeEmissao.BackColor = System.Drawing.Color.White;
            this.painelGradeEmissao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeEmissao.Location = new System.Drawing.Point(0, 0);
            this.painelGradeEmissao.Name = "painelGradeEmissao";
            this.painelGradeEmissao.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeEmissao.TabIndex = 23;
            // 
            // GuiaPedidosCliente
            // 
            this.GuiaPedidosCliente.Controls.Add(this.painelGradeCliente);
            this.GuiaPedidosCliente.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosCliente.Name = "GuiaPedidosCliente";
            this.GuiaPedidosCliente.Size = new System.Drawing.Size(1265, 378);
            this.GuiaPedidosCliente.TabIndex = 27;
            this.GuiaPedidosCliente.Text = "Por cliente";
            // 
            // painelGradeCliente
            // 
            this.painelGradeCliente.BackColor = System.Drawing.Color.White;
            this.painelGradeCliente.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCliente.Location = new System.Drawing.Point(0, 0);
            this.painelGradeCliente.Name = "painelGradeCliente";
            this.painelGradeCliente.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeCliente.TabIndex = 24;
            // 
            // GuiaRepresentante
            // 
            this.GuiaRepresentante.Controls.Add(this.painelGradeRepres);
            this.GuiaRepresentante.Location = new System.Drawing.Point(1, 45);
            this.GuiaRepresentante.Name = "GuiaRepresentante";
            this.GuiaRepresentante.Size = new System.Drawing.Size(1265, 378);
            this.GuiaRepresentante.TabIndex = 35;
            this.GuiaRepresentante.Text = "Por representante";
            // 
            // painelGradeRepres
            // 
            this.painelGradeRepres.BackColor = System.Drawing.Color.White;
            this.painelGradeRepres.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeRepres.Location = new System.Drawing.Point(0, 0);
            this.painelGradeRepres.Name = "painelGradeRepres";
            this.painelGradeRepres.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeRepres.TabIndex = 25;
            // 
            // GuiaPedidosSituacao
            // 
            this.GuiaPedidosSituacao.Controls.Add(this.painelGradeSituacao);
            this.GuiaPedidosSituacao.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosSituacao.Name = "GuiaPedidosSituacao";
            this.GuiaPedidosSituacao.Size = new System.Drawing.Size(1265, 378);
            this.GuiaPedidosSituacao.TabIndex = 30;
            this.GuiaPedidosSituacao.Text = "Por Situação";
            // 
            // painelGradeSituacao
            // 
            this.painelGradeSituacao.BackColor = System.Drawing.Color.White;
            this.painelGradeSituacao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeSituacao.Location = new System.Drawing.Point(0, 0);
            this.painelGradeSituacao.Name = "painelGradeSituacao";
            this.painelGradeSituacao.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeSituacao.TabIndex = 25;
            // 
            // GuiaPedidosCidade
            // 
            this.GuiaPedidosCidade.Controls.Add(this.painelGradeCidade);
            this.GuiaPedidosCidade.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosCidade.Name = "GuiaPedidosCidade";
            this.GuiaPedidosCidade.Size = new System.Drawing.Size(1265, 378);
            this.GuiaPedidosCidade.TabIndex = 28;
            this.GuiaPedidosCidade.Text = "Por cidade";
            // 
            // painelGradeCidade
            // 
            this.painelGradeCidade.BackColor = System.Drawing.Color.White;
            this.painelGradeCidade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCidade.Location = new System.Drawing.Point(0, 0);
            this.painelGradeCidade.Name = "painelGradeCidade";
            this.painelGradeCidade.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeCidade.TabIndex = 24;
            // 
            // GuiaCidadeProduto
            // 
            this.GuiaCidadeProduto.Controls.Add(this.painelGradeCidadeProduto);
            this.GuiaCidadeProduto.Location = new System.Drawing.Point(1, 45);
            this.GuiaCidadeProduto.Name = "GuiaCidadeProduto";
            this.GuiaCidadeProduto.Size = new System.Drawing.Size(1265, 378);
            this.GuiaCidadeProduto.TabIndex = 36;
            this.GuiaCidadeProduto.Text = "Por cidade/produto";
            // 
            // painelGradeCidadeProduto
            // 
            this.painelGradeCidadeProduto.BackColor = System.Drawing.Color.White;
            this.painelGradeCidadeProduto.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCidadeProduto.Location = new System.Drawing.Point(0, 0);
            this.painelGradeCidadeProduto.Name = "painelGradeCidadeProduto";
            this.painelGradeCidadeProduto.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeCidadeProduto.TabIndex = 25;
            // 
            // GuiaPedidosEstado
            // 
            this.GuiaPedidosEstado.Controls.Add(this.painelGradeEstado);
            this.GuiaPedidosEstado.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosEstado.Name = "GuiaPedidosEstado";
            this.GuiaPedidosEstado.Size = new System.Drawing.Size(1265, 378);
            this.GuiaPedidosEstado.TabIndex = 29;
            this.GuiaPedidosEstado.Text = "Por UF (Estado)";
            // 
            // painelGradeEstado
            // 
            this.painelGradeEstado.BackColor = System.Drawing.Color.White;
            this.painelGradeEstado.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeEstado.Location = new System.Drawing.Point(0, 0);
            this.painelGradeEstado.Name = "painelGradeEstado";
            this.painelGradeEstado.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeEstado.TabIndex = 24;
            // 
            // GuiaNFProdutosSTIPI
            // 
            this.GuiaNFProdutosSTIPI.Controls.Add(this.painelGradeNFProdutosSTIPI);
            this.GuiaNFProdutosSTIPI.Location = new System.Drawing.Point(1, 45);
            this.GuiaNFProdutosSTIPI.Name = "GuiaNFProdutosSTIPI";
            this.GuiaNFProdutosSTIPI.Size = new System.Drawing.Size(1265, 378);
            this.GuiaNFProdutosSTIPI.TabIndex = 31;
            this.GuiaNFProdutosSTIPI.Text = "NF com Produtos+ST+IPI";
            // 
            // painelGradeNFProdutosSTIPI
            // 
            this.painelGradeNFProdutosSTIPI.BackColor = System.Drawing.Color.White;
            this.painelGradeNFProdutosSTIPI.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeNFProdutosSTIPI.Location = new System.Drawing.Point(0, 0);
            this.painelGradeNFProdutosSTIPI.Name = "painelGradeNFProdutosSTIPI";
            this.painelGradeNFProdutosSTIPI.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeNFProdutosSTIPI.TabIndex = 25;
            // 
            // GuiaCFOP
            // 
            this.GuiaCFOP.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.GuiaCFOP.Controls.Add(this.painelGradeCFOP);
            this.GuiaCFOP.Location = new System.Drawing.Point(1, 45);
            this.GuiaCFOP.Name = "GuiaCFOP";
            this.GuiaCFOP.Size = new System.Drawing.Size(1265, 378);
            this.GuiaCFOP.TabIndex = 33;
            this.GuiaCFOP.Text = "Por CFOP";
            // 
            // painelGradeCFOP
            // 
            this.painelGradeCFOP.BackColor = System.Drawing.Color.White;
            this.painelGradeCFOP.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCFOP.Location = new System.Drawing.Point(0, 0);
            this.painelGradeCFOP.Name = "painelGradeCFOP";
            this.painelGradeCFOP.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeCFOP.TabIndex = 26;
            // 
            // GuiaTipoInsc
            // 
            this.GuiaTipoInsc.Controls.Add(this.painelGradeTipoInsc);
            this.GuiaTipoInsc.Location = new System.Drawing.Point(1, 45);
            this.GuiaTipoInsc.Name = "GuiaTipoInsc";
            this.GuiaTipoInsc.Size = new System.Drawing.Size(1265, 378);
            this.GuiaTipoInsc.TabIndex = 38;
            this.GuiaTipoInsc.Text = "Tipo Inscrição Estadual";
            // 
            // painelGradeTipoInsc
            // 
            this.painelGradeTipoInsc.BackColor = System.Drawing.Color.White;
            this.painelGradeTipoInsc.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeTipoInsc.Location = new System.Drawing.Point(0, 0);
            this.painelGradeTipoInsc.Name = "painelGradeTipoInsc";
            this.painelGradeTipoInsc.Size = new System.Drawing.Size(1265, 378);
            this.painelGradeTipoInsc.TabIndex = 27;
            // 
            // GuiaPersonalizada
            // 
            this.GuiaPersonalizada.Controls.Add(this.radGridCfop);
            this.GuiaPersonalizada.Location = new System.Drawing.Point(1, 45);
            this.GuiaPersonalizada.Name = "GuiaPersonalizada";
            this.GuiaPersonalizada.Size = new System.Drawing.Size(1265, 378);
            this.GuiaPersonalizada.TabIndex = 40;
            this.GuiaPersonalizada.Text = "Personalizada";
            // 
            // radGridCfop
            // 
            this.radGridCfop.BackColor = System.Drawing.SystemColors.Control;
            this.radGridCfop.Cursor = System.Windows.Forms.Cursors.Default;
            this.radGridCfop.Dock = System.Windows.Forms.DockStyle.Fill;
            this.radGridCfop.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.radGridCfop.ForeColor = System.Drawing.SystemColors.ControlText;
            this.radGridCfop.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radGridCfop.Location = new System.Drawing.Point(0, 0);
            this.radGridCfop.Margin = new System.Windows.Forms.Padding(2);
            // 
            // 
            // 
            this.radGridCfop.MasterTemplate.AllowAddNewRow = false;
            this.radGridCfop.MasterTemplate.AutoGenerateColumns = false;
            gridViewTextBoxColumn1.EnableExpressionEditor = false;
            gridViewTextBoxColumn1.HeaderText = "Empresa";
            gridViewTextBoxColumn1.Name = "column34";
            gridViewTextBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn1.Width = 54;
            gridViewTextBoxColumn2.EnableExpressionEditor = false;
            gridViewTextBoxColumn2.HeaderText = "Filial";
            gridViewTextBoxColumn2.Name = "column1";
            gridViewTextBoxColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn2.Width = 47;
            gridViewTextBoxColumn3.EnableExpressionEditor = false;
            gridViewTextBoxColumn3.HeaderText = "Representante";
            gridViewTextBoxColumn3.Name = "column2";
            gridViewTextBoxColumn3.Width = 200;
            gridViewTextBoxColumn4.EnableExpressionEditor = false;
            gridViewTextBoxColumn4.HeaderText = "Emissão";
            gridViewTextBoxColumn4.Name = "column3";
            gridViewTextBoxColumn4.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn4.Width = 75;
            gridViewTextBoxColumn5.EnableExpressionEditor = false;
            gridViewTextBoxColumn5.HeaderText = "Cliente";
            gridViewTextBoxColumn5.Name = "column4";
            gridViewTextBoxColumn5.Width = 200;
            gridViewTextBoxColumn6.EnableExpressionEditor = false;
            gridViewTextBoxColumn6.HeaderText = "Nota Fiscal";
            gridViewTextBoxColumn6.Name = "column5";
            gridViewTextBoxColumn6.SortOrder = Telerik.WinControls.UI.RadSortOrder.Descending;
            gridViewTextBoxColumn6.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn6.Width = 75;
            gridViewTextBoxColumn7.EnableExpressionEditor = false;
            gridViewTextBoxColumn7.HeaderText = "Tipo de Nota";
            gridViewTextBoxColumn7.Name = "column6";
            gridViewTextBoxColumn7.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn7.Width = 119;
            gridViewTextBoxColumn8.EnableExpressionEditor = false;
            gridViewTextBoxColumn8.HeaderText = "Pedido";
            gridViewTextBoxColumn8.Name = "column24";
            gridViewTextBoxColumn8.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn8.Width = 75;
            gridViewTextBoxColumn9.EnableExpressionEditor = false;
            gridViewTextBoxColumn9.HeaderText = "Situação";
            gridViewTextBoxColumn9.Name = "column8";
            gridViewTextBoxColumn9.Width = 91;
            gridViewTextBoxColumn10.EnableExpressionEditor = false;
            gridViewTextBoxColumn10.HeaderText = "Produto";
            gridViewTextBoxColumn10.Name = "column9";
            gridViewTextBoxColumn10.Width = 84;
            gridViewTextBoxColumn11.EnableExpressionEditor = false;
            gridViewTextBoxColumn11.HeaderText = "Descrição Produto";
            gridViewTextBoxColumn11.Name = "column10";
            gridViewTextBoxColumn11.Width = 160;
            gridViewTextBoxColumn12.EnableExpressionEditor = false;
            gridViewTextBoxColumn12.HeaderText = "Unidade";
            gridViewTextBoxColumn12.Name = "column21";
            gridViewTextBoxColumn12.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn12.Width = 68;
            gridViewTextBoxColumn13.EnableExpressionEditor = false;
            gridViewTextBoxColumn13.HeaderText = "Qtde";
            gridViewTextBoxColumn13.Name = "column11";
            gridViewTextBoxColumn13.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn13.Width = 78;
            gridViewTextBoxColumn14.EnableExpressionEditor = false;
            gridViewTextBoxColumn14.HeaderText = "M2";
            gridViewTextBoxColumn14.Name = "column22";
            gridViewTextBoxColumn14.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn14.Width = 89;
            gridViewTextBoxColumn15.EnableExpressionEditor = false;
            gridViewTextBoxColumn15.HeaderText = "CFOP";
            gridViewTextBoxColumn15.Name = "column12";
            gridViewTextBoxColumn15.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn15.Width = 70;
            gridViewTextBoxColumn16.EnableExpressionEditor = false;
            gridViewTextBoxColumn16.HeaderText = "Preço Unitário";
            gridViewTextBoxColumn16.Name = "column13";
            gridViewTextBoxColumn16.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn16.Width = 90;
            gridViewTextBoxColumn17.EnableExpressionEditor = false;
            gridViewTextBoxColumn17.HeaderText = "Valor Venda";
            gridViewTextBoxColumn17.Name = "column14";
            gridViewTextBoxColumn17.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn17.Width = 90;
            gridViewTextBoxColumn18.EnableExpressionEditor = false;
            gridViewTextBoxColumn18.HeaderText = "Valor Nota";
            gridViewTextBoxColumn18.Name = "column15";
            gridViewTextBoxColumn18.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn18.Width = 90;
            gridViewTextBoxColumn19.EnableExpressionEditor = false;
            gridViewTextBoxColumn19.HeaderText = "Segmento";
            gridViewTextBoxColumn19.Name = "column7";
            gridViewTextBoxColumn19.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn19.Width = 100;
            gridViewTextBoxColumn20.EnableExpressionEditor = false;
            gridViewTextBoxColumn20.HeaderText = "Região";
            gridViewTextBoxColumn20.Name = "column16";
            gridViewTextBoxColumn20.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn20.Width = 150;
            gridViewTextBoxColumn21.EnableExpressionEditor = false;
            gridViewTextBoxColumn21.HeaderText = "Estado";
            gridViewTextBoxColumn21.Name = "column17";
            gridViewTextBoxColumn21.Width = 150;
            gridViewTextBoxColumn22.EnableExpressionEditor = false;
            gridViewTextBoxColumn22.HeaderText = "Percentual";
            gridViewTextBoxColumn22.Name = "column18";
            gridViewTextBoxColumn22.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn22.Width = 70;
            gridViewTextBoxColumn23.EnableExpressionEditor = false;
            gridViewTextBoxColumn23.HeaderText = "NCM";
            gridViewTextBoxColumn23.Name = "column19";
            gridViewTextBoxColumn23.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn23.Width = 80;
            gridViewTextBoxColumn24.EnableExpressionEditor = false;
            gridViewTextBoxColumn24.HeaderText = "Matéria Prima";
            gridViewTextBoxColumn24.Name = "column20";
            gridViewTextBoxColumn24.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn24.Width = 86;
            gridViewTextBoxColumn25.EnableExpressionEditor = false;
            gridViewTextBoxColumn25.HeaderText = "Docto Remessa";
            gridViewTextBoxColumn25.Name = "column26";
            gridViewTextBoxColumn25.Width = 120;
            gridViewTextBoxColumn26.EnableExpressionEditor = false;
            gridViewTextBoxColumn26.HeaderText = "Observações";
            gridViewTextBoxColumn26.Name = "column25";
            gridViewTextBoxColumn26.Width = 350;
            gridViewTextBoxColumn27.EnableExpressionEditor = false;
            gridViewTextBoxColumn27.HeaderText = "Custo";
            gridViewTextBoxColumn27.Name = "column23";
            gridViewTextBoxColumn27.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn27.Width = 96;
            gridViewTextBoxColumn28.EnableExpressionEditor = false;
            gridViewTextBoxColumn28.HeaderText = "Peso";
            gridViewTextBoxColumn28.Name = "column27";
            gridViewTextBoxColumn28.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn28.Width = 96;
            gridViewTextBoxColumn29.EnableExpressionEditor = false;
            gridViewTextBoxColumn29.HeaderText = "Tipo Exc.";
            gridViewTextBoxColumn29.Name = "column28";
            gridViewTextBoxColumn29.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn29.Width = 80;
            this.radGridCfop.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn1,
            gridViewTextBoxColumn2,
            gridViewTextBoxColumn3,
            gridViewTextBoxColumn4,
            gridViewTextBoxColumn5,
            gridViewTextBoxColumn6,
            gridViewTextBoxColumn7,
            gridViewTextBoxColumn8,
            gridViewTextBoxColumn9,
            gridViewTextBoxColumn10,
            gridViewTextBoxColumn11,
            gridViewTextBoxColumn12,
            gridViewTextBoxColumn13,
            gridViewTextBoxColumn14,
            gridViewTextBoxColumn15,
            gridViewTextBoxColumn16,
            gridViewTextBoxColumn17,
            gridViewTextBoxColumn18,
            gridViewTextBoxColumn19,
            gridViewTextBoxColumn20,
            gridViewTextBoxColumn21,
            gridViewTextBoxColumn22,
            gridViewTextBoxColumn23,
            gridViewTextBoxColumn24,
            gridViewTextBoxColumn25,
            gridViewTextBoxColumn26,
            gridViewTextBoxColumn27,
            gridViewTextBoxColumn28,
            gridViewTextBoxColumn29});
            this.radGridCfop.MasterTemplate.EnableFiltering = true;
            sortDescriptor1.Direction = System.ComponentModel.ListSortDirection.Descending;
            sortDescriptor1.PropertyName = "column5";
            this.radGridCfop.MasterTemplate.SortDescriptors.AddRange(new Telerik.WinControls.Data.SortDescriptor[] {
            sortDescriptor1});
            this.radGridCfop.Name = "radGridCfop";
            this.radGridCfop.ReadOnly = true;
            this.radGridCfop.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.radGridCfop.Size = new System.Drawing.Size(1265, 378);
            this.radGridCfop.TabIndex = 2;
            this.radGridCfop.Text = "radGridView1";
            this.radGridCfop.GroupSummaryEvaluate += new Telerik.WinControls.UI.GroupSummaryEvaluateEventHandler(this.radGridCfop_GroupSummaryEvaluate);
            // 
            // GuiaMetaSegmento
            // 
            this.GuiaMetaSegmento.Controls.Add(this.radGridMeta);
            this.GuiaMetaSegmento.Location = new System.Drawing.Point(1, 45);
            this.GuiaMetaSegmento.Name = "GuiaMetaSegmento";
            this.GuiaMetaSegmento.Size = new System.Drawing.Size(1265, 378);
            this.GuiaMetaSegmento.TabIndex = 41;
            this.GuiaMetaSegmento.Text = "Meta Segmento";
            // 
            // radGridMeta
            // 
            this.radGridMeta.BackColor = System.Drawing.SystemColors.Control;
            this.radGridMeta.Cursor = System.Windows.Forms.Cursors.Default;
            this.radGridMeta.Dock = System.Windows.Forms.DockStyle.Fill;
            this.radGridMeta.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.radGridMeta.ForeColor = System.Drawing.SystemColors.ControlText;
            this.radGridMeta.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radGridMeta.Location = new System.Drawing.Point(0, 0);
            this.radGridMeta.Margin = new System.Windows.Forms.Padding(2);
            // 
            // 
            // 
            this.radGridMeta.MasterTemplate.AllowAddNewRow = false;
            this.radGridMeta.MasterTemplate.AutoGenerateColumns = false;
            gridViewTextBoxColumn30.EnableExpressionEditor = false;
            gridViewTextBoxColumn30.HeaderText = "Empresa";
            gridViewTextBoxColumn30.Name = "column34";
            gridViewTextBoxColumn30.SortOrder = Telerik.WinControls.UI.RadSortOrder.Descending;
            gridViewTextBoxColumn30.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn30.Width = 54;
            gridViewTextBoxColumn31.EnableExpressionEditor = false;
            gridViewTextBoxColumn31.HeaderText = "Filial";
            gridViewTextBoxColumn31.Name = "column1";
            gridViewTextBoxColumn31.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn31.Width = 47;
            gridViewTextBoxColumn32.EnableExpressionEditor = false;
            gridViewTextBoxColumn32.HeaderText = "Cliente";
            gridViewTextBoxColumn32.Name = "column2";
            gridViewTextBoxColumn32.Width = 316;
            gridViewTextBoxColumn33.EnableExpressionEditor = false;
            gridViewTextBoxColumn33.HeaderText = "Segmento";
            gridViewTextBoxColumn33.Name = "column3";
            gridViewTextBoxColumn33.Width = 200;
            gridViewTextBoxColumn34.EnableExpressionEditor = false;
            gridViewTextBoxColumn34.HeaderText = "Vendas Anterior";
            gridViewTextBoxColumn34.Name = "column4";
            gridViewTextBoxColumn34.Width = 102;
            gridViewTextBoxColumn35.EnableExpressionEditor = false;
            gridViewTextBoxColumn35.HeaderText = "% Meta";
            gridViewTextBoxColumn35.Name = "column5";
            gridViewTextBoxColumn35.Width = 69;
            gridViewTextBoxColumn36.EnableExpressionEditor = false;
            gridViewTextBoxColumn36.HeaderText = "Meta Atual";
            gridViewTextBoxColumn36.Name = "column6";
            gridViewTextBoxColumn36.Width = 78;
            gridViewTextBoxColumn37.EnableExpressionEditor = false;
            gridViewTextBoxColumn37.HeaderText = "Meta Média Mensal";
            gridViewTextBoxColumn37.Name = "column7";
            gridViewTextBoxColumn37.Width = 117;
            gridViewTextBoxColumn38.EnableExpressionEditor = false;
            gridViewTextBoxColumn38.HeaderText = "Real Média Mensal";
            gridViewTextBoxColumn38.Name = "column8";
            gridViewTextBoxColumn38.Width = 120;
            gridViewTextBoxColumn39.EnableExpressionEditor = false;
            gridViewTextBoxColumn39.HeaderText = "Janeiro";
            gridViewTextBoxColumn39.Name = "column9";
            gridViewTextBoxColumn39.Width = 90;
            gridViewTextBoxColumn40.EnableExpressionEditor = false;
            gridViewTextBoxColumn40.HeaderText = "Fevereiro";
            gridViewTextBoxColumn40.Name = "column10";
            gridViewTextBoxColumn40.Width = 90;
            gridViewTextBoxColumn41.EnableExpressionEditor = false;
            gridViewTextBoxColumn41.HeaderText = "Março";
            gridViewTextBoxColumn41.Name = "column11";
            gridViewTextBoxColumn41.Width = 90;
            gridViewTextBoxColumn42.EnableExpressionEditor = false;
            gridViewTextBoxColumn42.HeaderText = "Abril";
            gridViewTextBoxColumn42.Name = "column12";
            gridViewTextBoxColumn42.Width = 90;
            gridViewTextBoxColumn43.EnableExpressionEditor = false;
            gridViewTextBoxColumn43.HeaderText = "Maio";
            gridViewTextBoxColumn43.Name = "column13";
            gridViewTextBoxColumn43.Width = 90;
            gridViewTextBoxColumn44.EnableExpressionEditor = false;
            gridViewTextBoxColumn44.HeaderText = "Junho";
            gridViewTextBoxColumn44.Name = "column14";
            gridViewTextBoxColumn44.Width = 90;
            gridViewTextBoxColumn45.EnableExpressionEditor = false;
            gridViewTextBoxColumn45.HeaderText = "Julho";
            gridViewTextBoxColumn45.Name = "column15";
            gridViewTextBoxColumn45.Width = 90;
            gridViewTextBoxColumn46.EnableExpressionEditor = false;
            gridViewTextBoxColumn46.HeaderText = "Agosto";
            gridViewTextBoxColumn46.Name = "column16";
            gridViewTextBoxColumn46.Width = 90;
            gridViewTextBoxColumn47.EnableExpressionEditor = false;
            gridViewTextBoxColumn47.HeaderText = "Setembro";
            gridViewTextBoxColumn47.Name = "column17";
            gridViewTextBoxColumn47.Width = 90;
            gridViewTextBoxColumn48.EnableExpressionEditor = false;
            gridViewTextBoxColumn48.HeaderText = "Outubro";
            gridViewTextBoxColumn48.Name = "column18";
            gridViewTextBoxColumn48.Width = 90;
            gridViewTextBoxColumn49.EnableExpressionEditor = false;
            gridViewTextBoxColumn49.HeaderText = "Novembro";
            gridViewTextBoxColumn49.Name = "column19";
            gridViewTextBoxColumn49.Width = 90;
            gridViewTextBoxColumn50.EnableExpressionEditor = false;
            gridViewTextBoxColumn50.HeaderText = "Dezembro";
            gridViewTextBoxColumn50.Name = "column20";
            gridViewTextBoxColumn50.Width = 90;
            gridViewTextBoxColumn51.EnableExpressionEditor = false;
            gridViewTextBoxColumn51.HeaderText = "Total Metas Real";
            gridViewTextBoxColumn51.Name = "column21";
            gridViewTextBoxColumn51.Width = 98;
            gridViewTextBoxColumn52.EnableExpressionEditor = false;
            gridViewTextBoxColumn52.HeaderText = "Região";
            gridViewTextBoxColumn52.Name = "column22";
            gridViewTextBoxColumn52.Width = 200;
            this.radGridMeta.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn30,
            gridViewTextBoxColumn31,
            gridViewTextBoxColumn32,
            gridViewTextBoxColumn33,
            gridViewTextBoxColumn34,
            gridViewTextBoxColumn35,
            gridViewTextBoxColumn36,
            gridViewTextBoxColumn37,
            gridViewTextBoxColumn38,
            gridViewTextBoxColumn39,
            gridViewTextBoxColumn40,
            gridViewTextBoxColumn41,
            gridViewTextBoxColumn42,
            gridViewTextBoxColumn43,
            gridViewTextBoxColumn44,
            gridViewTextBoxColumn45,
            gridViewTextBoxColumn46,
            gridViewTextBoxColumn47,
            gridViewTextBoxColumn48,
            gridViewTextBoxColumn49,
            gridViewTextBoxColumn50,
            gridViewTextBoxColumn51,
            gridViewTextBoxColumn52});
            this.radGridMeta.MasterTemplate.EnableFiltering = true;
            sortDescriptor2.Direction = System.ComponentModel.ListSortDirection.Descending;
            sortDescriptor2.PropertyName = "column34";
            this.radGridMeta.MasterTemplate.SortDescriptors.AddRange(new Telerik.WinControls.Data.SortDescriptor[] {
            sortDescriptor2});
            this.radGridMeta.Name = "radGridMeta";
            this.radGridMeta.ReadOnly = true;
            this.radGridMeta.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.radGridMeta.Size = new System.Drawing.Size(1265, 378);
            this.radGridMeta.TabIndex = 3;
            this.radGridMeta.Text = "radGridView1";
            // 
            // GuiaNotas
            // 
            this.GuiaNotas.Controls.Add(this.painelGrade);
            this.GuiaNotas.Location = new System.Drawing.Point(1, 45);
            this.GuiaNotas.Name = "GuiaNotas";
            this.GuiaNotas.Size = new System.Drawing.Size(1265, 378);
            this.GuiaNotas.TabIndex = 1;
            this.GuiaNotas.Text = "Análise das notas";
            // 
            // DicaRelatorio
            // 
            this.DicaRelatorio.IsBalloon = true;
            this.DicaRelatorio.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info;
            this.DicaRelatorio.ToolTipTitle = "Dica";
            // 
            // tbDescProduto
            // 
            this.tbDescProduto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tbDescProduto.Location = new System.Drawing.Point(458, 101);
            this.tbDescProduto.Name = "tbDescProduto";
            this.tbDescProduto.Size = new System.Drawing.Size(398, 20);
            this.tbDescProduto.TabIndex = 103;
            // 
            // label19
            // 
            this.label19.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label19.AutoSize = true;
            this.label19.BackColor = System.Drawing.Color.White;
            this.label19.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label19.Location = new System.Drawing.Point(376, 105);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(78, 13);
            this.label19.TabIndex = 104;
            this.label19.Text = "Descr. Prod.";
            // 
            // FormRelatNFArvore
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1267, 601);
            this.Controls.Add(this.c1DockingTab1);
            this.Controls.Add(this.painelParametros);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormRelatNFArvore";
            this.Text = "Relatório de faturamento";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormRelatNF_Load);
            this.painelParametros.ResumeLayout(false);
            this.painelParametros.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).EndInit();
            this.c1DockingTab1.ResumeLayout(false);
            this.GuiaProdutos.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeProdutos)).EndInit();
            this.GuiaCurvaProdutos.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeCurvaProdutos)).EndInit();
            this.GuiaCurvaABCClientes.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeCurvaClientes)).EndInit();
            this.GuiaCurvaGrupoEconomico.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.PainelCurvaGrupoEconomico)).EndInit();
            this.GuiaCurvaABCRepresentante.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeCurvaRepres)).EndInit();
            this.GuiaCurvaABCSegmento.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.PainelGradeCurvaSegmento)).EndInit();
            this.GuiaAnaliseFamilia.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeFamilia)).EndInit();
            this.GuiaPedidosEmissao.ResumeLayout(false);
            this.GuiaPedidosCliente.ResumeLayout(false);
            this.GuiaRepresentante.ResumeLayout(false);
            this.GuiaPedidosSituacao.ResumeLayout(false);
            this.GuiaPedidosCidade.ResumeLayout(false);
            this.GuiaCidadeProduto.ResumeLayout(false);
            this.GuiaPedidosEstado.ResumeLayout(false);
            this.GuiaNFProdutosSTIPI.ResumeLayout(false);
            this.GuiaCFOP.ResumeLayout(false);
            this.GuiaTipoInsc.ResumeLayout(false);
            this.GuiaPersonalizada.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.radGridCfop.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridCfop)).EndInit();
            this.GuiaMetaSegmento.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.radGridMeta.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridMeta)).EndInit();
            this.GuiaNotas.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
