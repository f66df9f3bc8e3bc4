using SEngenharia;
using System;
using System.Collections.Generic;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using Telerik.WinControls.Data;
using Telerik.WinControls.UI;
using Telerik.WinControls.UI.Export;

namespace Belvebex
{
    public partial class FormRelatPedidoArvore : Form
    {
        /// <summary>
        /// Designer-generated layout; grids use fixed columns (AutoGenerateColumns false), so code
        /// must fill cells by column name.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRelatPedidoArvore));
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
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn30 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn31 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn32 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn33 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn34 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn35 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn36 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn75 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn76 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn77 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn78 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn79 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn80 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn81 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn82 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn83 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn84 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn85 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn86 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn87 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn88 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn89 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn90 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn91 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn92 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn93 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn94 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn95 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn96 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn97 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn98 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn99 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn100 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.Data.SortDescriptor sortDescriptor1 = new Telerik.WinControls.Data.SortDescriptor();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn101 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn102 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn103 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn104 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn105 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn106 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn107 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn108 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn109 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn110 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn111 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn112 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn113 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn114 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn115 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn116 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn117 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn118 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn119 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn120 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn121 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn122 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn123 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn124 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn125 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn126 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn127 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn128 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn129 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn130 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn131 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn132 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn133 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn134 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            this.painelParametros = new System.Windows.Forms.Panel();
            this.label13 = new System.Windows.Forms.Label();
            this.cbPedidoInternet = new System.Windows.Forms.ComboBox();
            this.label12 = new System.Windows.Forms.Label();
            this.cbSubGrupoProd = new System.Windows.Forms.ComboBox();
            this.label11 = new System.Windows.Forms.Label();
            this.cbGrupoProd = new System.Windows.Forms.ComboBox();
            this.label10 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.cbSegmento = new System.Windows.Forms.ComboBox();
            this.cbFormaPagto = new System.Windows.Forms.ComboBox();
            this.label8 = new System.Windows.Forms.Label();
            this.cbFamiliaProduto = new System.Windows.Forms.ComboBox();
            this.label7 = new System.Windows.Forms.Label();
            this.cbInscCliente = new System.Windows.Forms.ComboBox();
            this.label6 = new System.Windows.Forms.Label();
            this.cbMoeda = new System.Windows.Forms.ComboBox();
            this.cbRepresExt = new System.Windows.Forms.ComboBox();
            this.label5 = new System.Windows.Forms.Label();
            this.tbCliente = new System.Windows.Forms.TextBox();
            this.tbProduto = new System.Windows.Forms.TextBox();
            this.cbProduto = new System.Windows.Forms.ComboBox();
            this.LblProduto = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.cbGrupoEconomico = new System.Windows.Forms.ComboBox();
            this.BtGrafico = new System.Windows.Forms.Button();
            this.LblGrupoEmpresa = new System.Windows.Forms.Label();
            this.LblUFCliente = new System.Windows.Forms.Label();
            this.cbGrupoEmpresas = new System.Windows.Forms.ComboBox();
            this.cbUFCliente = new System.Windows.Forms.ComboBox();
            this.LblCliente = new System.Windows.Forms.Label();
            this.cbCliente = new System.Windows.Forms.ComboBox();
            this.LblCidade = new System.Windows.Forms.Label();
            this.cbCidade = new System.Windows.Forms.ComboBox();
            this.LblFiltroSituacao = new System.Windows.Forms.Label();
            this.cbSituacao = new System.Windows.Forms.ComboBox();
            this.LblTipoPedido = new System.Windows.Forms.Label();
            this.cbTipoPedido = new System.Windows.Forms.ComboBox();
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
            this.GuiaCurvaABCCliente = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCurvaClientes = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaAnaliseFamilia = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeFamilia = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaPedidosEmissao = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeEmissao = new System.Windows.Forms.Panel();
            this.GuiaPedidosCliente = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCliente = new System.Windows.Forms.Panel();
            this.GuiaPedidosSituacao = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeSituacao = new System.Windows.Forms.Panel();
            this.GuiaPedidosCidade = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeCidade = new System.Windows.Forms.Panel();
            this.GuiaPedidosEstado = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeEstado = new System.Windows.Forms.Panel();
            this.GuiaPedidosMoeda = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeMoeda = new System.Windows.Forms.Panel();
            this.GuiaPedidosRepresentante = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeRepresentante = new System.Windows.Forms.Panel();
            this.GuiaPedidosCP = new C1.Win.C1Command.C1DockingTabPage();
            this.radGridCP = new Telerik.WinControls.UI.RadGridView();
            this.GuiaLiberacoes = new C1.Win.C1Command.C1DockingTabPage();
            this.radGridLiberacoes = new Telerik.WinControls.UI.RadGridView();
            this.GuiaMetaSegmento = new C1.Win.C1Command.C1DockingTabPage();
            this.radGridMeta = new Telerik.WinControls.UI.RadGridView();
            this.GuiaAnaliseVendas = new C1.Win.C1Command.C1DockingTabPage();
            this.radGridAnalisedeVendas = new Telerik.WinControls.UI.RadGridView();
            this.GuiaPedidos = new C1.Win.C1Command.C1DockingTabPage();
            this.DicaRelatorio = new System.Windows.Forms.ToolTip(this.components);
            this.painelParametros.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).BeginInit();
            this.c1DockingTab1.SuspendLayout();
            this.GuiaProdutos.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeProdutos)).BeginInit();
            this.GuiaCurvaProdutos.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeCurvaProdutos)).BeginInit();
            this.GuiaCurvaABCCliente.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeCurvaClientes)).BeginInit();
            this.GuiaAnaliseFamilia.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeFamilia)).BeginInit();
            this.GuiaPedidosEmissao.SuspendLayout();
            this.GuiaPedidosCliente.SuspendLayout();
            this.GuiaPedidosSituacao.SuspendLayout();
            this.GuiaPedidosCidade.SuspendLayout();
            this.GuiaPedidosEstado.SuspendLayout();
            this.GuiaPedidosMoeda.SuspendLayout();
            this.GuiaPedidosRepresentante.SuspendLayout();
            this.GuiaPedidosCP.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.radGridCP)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridCP.MasterTemplate)).BeginInit();
            this.GuiaLiberacoes.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.radGridLiberacoes)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridLiberacoes.MasterTemplate)).BeginInit();
            this.GuiaMetaSegmento.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.radGridMeta)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridMeta.MasterTemplate)).BeginInit();
            this.GuiaAnaliseVendas.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.radGridAnalisedeVendas)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridAnalisedeVendas.MasterTemplate)).BeginInit();
            this.GuiaPedidos.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelParametros
            // 
            this.painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelParametros.BackColor = System.Drawing.Color.White;
            this.painelParametros.Controls.Add(this.label13);
            this.painelParametros.Controls.Add(this.cbPedidoInternet);
            this.painelParametros.Controls.Add(this.label12);
            this.painelParametros.Controls.Add(this.cbSubGrupoProd);
            this.painelParametros.Controls.Add(this.label11);
            this.painelParametros.Controls.Add(this.cbGrupoProd);
            this.painelParametros.Controls.Add(this.label10);
            this.painelParametros.Controls.Add(this.label9);
            this.painelParametros.Controls.Add(this.cbSegmento);
            this.painelParametros.Controls.Add(this.cbFormaPagto);
            this.painelParametros.Controls.Add(this.label8);
            this.painelParametros.Controls.Add(this.cbFamiliaProduto);
            this.painelParametros.Controls.Add(this.label7);
            this.painelParametros.Controls.Add(this.cbInscCliente);
            this.painelParametros.Controls.Add(this.label6);
            this.painelParametros.Controls.Add(this.cbMoeda);
            this.painelParametros.Controls.Add(this.cbRepresExt);
            this.painelParametros.Controls.Add(this.label5);
            this.painelParametros.Controls.Add(this.tbCliente);
            this.painelParametros.Controls.Add(this.tbProduto);
            this.painelParametros.Controls.Add(this.cbProduto);
            this.painelParametros.Controls.Add(this.LblProduto);
            this.painelParametros.Controls.Add(this.label4);
            this.painelParametros.Controls.Add(this.cbGrupoEconomico);
            this.painelParametros.Controls.Add(this.BtGrafico);
            this.painelParametros.Controls.Add(this.LblGrupoEmpresa);
            this.painelParametros.Controls.Add(this.LblUFCliente);
            this.painelParametros.Controls.Add(this.cbGrupoEmpresas);
            this.painelParametros.Controls.Add(this.cbUFCliente);
            this.painelParametros.Controls.Add(this.LblCliente);
            this.painelParametros.Controls.Add(this.cbCliente);
            this.painelParametros.Controls.Add(this.LblCidade);
            this.painelParametros.Controls.Add(this.cbCidade);
            this.painelParametros.Controls.Add(this.LblFiltroSituacao);
            this.painelParametros.Controls.Add(this.cbSituacao);
            this.painelParametros.Controls.Add(this.LblTipoPedido);
            this.painelParametros.Controls.Add(this.cbTipoPedido);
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
            this.painelParametros.Size = new System.Drawing.Size(1363, 154);
            this.painelParametros.TabIndex = 21;
            // 
            // label13
            // 
            this.label13.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label13.AutoSize = true;
            this.label13.BackColor = System.Drawing.Color.White;
            this.label13.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label13.Location = new System.Drawing.Point(196, 133);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(94, 13);
            this.label13.TabIndex = 91;
            this.label13.Text = "Pedido Internet";
            // 
            // cbPedidoInternet
            // 
            this.cbPedidoInternet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbPedidoInternet.FormattingEnabled = true;
            this.cbPedidoInternet.Location = new System.Drawing.Point(296, 130);
            this.cbPedidoInternet.Name = "cbPedidoInternet";
            this.cbPedidoInternet.Size = new System.Drawing.Size(71, 21);
            this.cbPedidoInternet.TabIndex = 90;
            this.DicaRelatorio.SetToolTip(this.cbPedidoInternet, "Filtro da Inscrição do Cliente");
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.BackColor = System.Drawing.Color.White;
            this.label12.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label12.Location = new System.Drawing.Point(731, 107);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(67, 13);
            this.label12.TabIndex = 89;
            this.label12.Text = "Sub Grupo";
            // 
            // cbSubGrupoProd
            // 
            this.cbSubGrupoProd.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbSubGrupoProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbSubGrupoProd.FormattingEnabled = true;
            this.cbSubGrupoProd.Location = new System.Drawing.Point(806, 103);
            this.cbSubGrupoProd.Name = "cbSubGrupoProd";
            this.cbSubGrupoProd.Size = new System.Drawing.Size(197, 21);
            this.cbSubGrupoProd.TabIndex = 88;
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.BackColor = System.Drawing.Color.White;
            this.label11.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label11.Location = new System.Drawing.Point(364, 107);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(75, 13);
            this.label11.TabIndex = 87;
            this.label11.Text = "Grupo Prod.";
            // 
            // cbGrupoProd
            // 
            this.cbGrupoProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbGrupoProd.FormattingEnabled = true;
            this.cbGrupoProd.Location = new System.Drawing.Point(445, 103);
            this.cbGrupoProd.Name = "cbGrupoProd";
            this.cbGrupoProd.Size = new System.Drawing.Size(280, 21);
            this.cbGrupoProd.TabIndex = 86;
            this.cbGrupoProd.SelectedValueChanged += new System.EventHandler(this.cbGrupoProd_SelectedValueChanged);
            // 
            // label10
            // 
            this.label10.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label10.AutoSize = true;
            this.label10.BackColor = System.Drawing.Color.White;
            this.label10.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label10.Location = new System.Drawing.Point(1035, 56);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(63, 13);
            this.label10.TabIndex = 85;
            this.label10.Text = "Segmento";
            // 
            // label9
            // 
            this.label9.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label9.AutoSize = true;
            this.label9.BackColor = System.Drawing.Color.White;
            this.label9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.Location = new System.Drawing.Point(981, 32);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(260, 13);
            this.label9.TabIndex = 80;
            this.label9.Text = "Forma de Pagamento Considera Faturamento";
            // 
            // cbSegmento
            // 
            this.cbSegmento.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbSegmento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbSegmento.FormattingEnabled = true;
            this.cbSegmento.Location = new System.Drawing.Point(1104, 53);
            this.cbSegmento.Name = "cbSegmento";
            this.cbSegmento.Size = new System.Drawing.Size(250, 21);
            this.cbSegmento.TabIndex = 84;
            // 
            // cbFormaPagto
            // 
            this.cbFormaPagto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbFormaPagto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFormaPagto.FormattingEnabled = true;
            this.cbFormaPagto.Location = new System.Drawing.Point(1247, 29);
            this.cbFormaPagto.Name = "cbFormaPagto";
            this.cbFormaPagto.Size = new System.Drawing.Size(107, 21);
            this.cbFormaPagto.TabIndex = 79;
            // 
            // label8
            // 
            this.label8.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label8.AutoSize = true;
            this.label8.BackColor = System.Drawing.Color.White;
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.Location = new System.Drawing.Point(612, 55);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(48, 13);
            this.label8.TabIndex = 78;
            this.label8.Text = "Família";
            // 
            // cbFamiliaProduto
            // 
            this.cbFamiliaProduto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbFamiliaProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFamiliaProduto.FormattingEnabled = true;
            this.cbFamiliaProduto.Location = new System.Drawing.Point(664, 53);
            this.cbFamiliaProduto.Name = "cbFamiliaProduto";
            this.cbFamiliaProduto.Size = new System.Drawing.Size(336, 21);
            this.cbFamiliaProduto.TabIndex = 77;
            this.DicaRelatorio.SetToolTip(this.cbFamiliaProduto, "Filtro da Família do produto");
            // 
            // label7
            // 
            this.label7.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label7.AutoSize = true;
            this.label7.BackColor = System.Drawing.Color.White;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.Location = new System.Drawing.Point(9, 132);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(106, 13);
            this.label7.TabIndex = 76;
            this.label7.Text = "Tipo Reg. Cliente";
            // 
            // cbInscCliente
            // 
            this.cbInscCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbInscCliente.FormattingEnabled = true;
            this.cbInscCliente.Location = new System.Drawing.Point(119, 128);
            this.cbInscCliente.Name = "cbInscCliente";
            this.cbInscCliente.Size = new System.Drawing.Size(75, 21);
            this.cbInscCliente.TabIndex = 75;
            this.DicaRelatorio.SetToolTip(this.cbInscCliente, "Filtro da Inscrição do Cliente");
            // 
            // label6
            // 
            this.label6.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.White;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.Location = new System.Drawing.Point(401, 55);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(45, 13);
            this.label6.TabIndex = 74;
            this.label6.Text = "Moeda";
            // 
            // cbMoeda
            // 
            this.cbMoeda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbMoeda.FormattingEnabled = true;
            this.cbMoeda.Location = new System.Drawing.Point(445, 53);
            this.cbMoeda.Name = "cbMoeda";
            this.cbMoeda.Size = new System.Drawing.Size(163, 21);
            this.cbMoeda.TabIndex = 73;
            this.DicaRelatorio.SetToolTip(this.cbMoeda, "Filtro da Moeda");
            // 
            // cbRepresExt
            // 
            this.cbRepresExt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbRepresExt.FormattingEnabled = true;
            this.cbRepresExt.Location = new System.Drawing.Point(119, 53);
            this.cbRepresExt.Name = "cbRepresExt";
            this.cbRepresExt.Size = new System.Drawing.Size(248, 21);
            this.cbRepresExt.TabIndex = 72;
            // 
            // label5
            // 
            this.label5.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.White;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(17, 56);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(98, 13);
            this.label5.TabIndex = 71;
            this.label5.Text = "Repres. Externo";
            // 
            // tbCliente
            // 
            this.tbCliente.Location = new System.Drawing.Point(445, 128);
            this.tbCliente.Name = "tbCliente";
            this.tbCliente.Size = new System.Drawing.Size(64, 20);
            this.tbCliente.TabIndex = 70;
            this.tbCliente.TextChanged += new System.EventHandler(this.tbCliente_TextChanged);
            // 
            // tbProduto
            // 
            this.tbProduto.Location = new System.Drawing.Point(445, 78);
            this.tbProduto.Name = "tbProduto";
            this.tbProduto.Size = new System.Drawing.Size(96, 20);
            this.tbProduto.TabIndex = 69;
            this.tbProduto.TextChanged += new System.EventHandler(this.tbProduto_TextChanged);
            // 
            // cbProduto
            // 
            this.cbProduto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbProduto.FormattingEnabled = true;
            this.cbProduto.Location = new System.Drawing.Point(543, 78);
            this.cbProduto.Name = "cbProduto";
            this.cbProduto.Size = new System.Drawing.Size(457, 21);
            this.cbProduto.TabIndex = 68;
            this.DicaRelatorio.SetToolTip(this.cbProduto, "Filtrar um produto");
            // 
            // LblProduto
            // 
            this.LblProduto.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblProduto.AutoSize = true;
            this.LblProduto.BackColor = System.Drawing.Color.White;
            this.LblProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblProduto.Location = new System.Drawing.Point(388, 81);
            this.LblProduto.Name = "LblProduto";
            this.LblProduto.Size = new System.Drawing.Size(51, 13);
            this.LblProduto.TabIndex = 67;
            this.LblProduto.Text = "Produto";
            // 
            // label4
            // 
            this.label4.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.White;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(332, 7);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(107, 13);
            this.label4.TabIndex = 66;
            this.label4.Text = "Grupo Econômico";
            // 
            // cbGrupoEconomico
            // 
            this.cbGrupoEconomico.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbGrupoEconomico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbGrupoEconomico.FormattingEnabled = true;
            this.cbGrupoEconomico.Location = new System.Drawing.Point(445, 3);
            this.cbGrupoEconomico.Name = "cbGrupoEconomico";
            this.cbGrupoEconomico.Size = new System.Drawing.Size(555, 21);
            this.cbGrupoEconomico.TabIndex = 65;
            this.DicaRelatorio.SetToolTip(this.cbGrupoEconomico, "Filtro do grupo econômico do cliente");
            // 
            // BtGrafico
            // 
            this.BtGrafico.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtGrafico.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtGrafico.Image = global::My.Resources.Resources.Grafico32x32;
            this.BtGrafico.Location = new System.Drawing.Point(1070, 120);
            this.BtGrafico.Name = "BtGrafico";
            this.BtGrafico.Size = new System.Drawing.Size(30, 29);
            this.BtGrafico.TabIndex = 64;
            this.BtGrafico.UseVisualStyleBackColor = true;
            this.BtGrafico.Click += new System.EventHandler(this.BtGrafico_Click);
            // 
            // LblGrupoEmpresa
            // 
            this.LblGrupoEmpresa.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblGrupoEmpresa.AutoSize = true;
            this.LblGrupoEmpresa.BackColor = System.Drawing.Color.White;
            this.LblGrupoEmpresa.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblGrupoEmpresa.Location = new System.Drawing.Point(976, 9);
            this.LblGrupoEmpresa.Name = "LblGrupoEmpresa";
            this.LblGrupoEmpresa.Size = new System.Drawing.Size(116, 13);
            this.LblGrupoEmpresa.TabIndex = 52;
            this.LblGrupoEmpresa.Text = "Grupo de empresas";
            // 
            // LblUFCliente
            // 
            this.LblUFCliente.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblUFCliente.AutoSize = true;
            this.LblUFCliente.BackColor = System.Drawing.Color.White;
            this.LblUFCliente.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblUFCliente.Location = new System.Drawing.Point(47, 107);
            this.LblUFCliente.Name = "LblUFCliente";
            this.LblUFCliente.Size = new System.Drawing.Size(66, 13);
            this.LblUFCliente.TabIndex = 46;
            this.LblUFCliente.Text = "UF Cliente";
            // 
            // cbGrupoEmpresas
            // 
            this.cbGrupoEmpresas.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbGrupoEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbGrupoEmpresas.FormattingEnabled = true;
            this.cbGrupoEmpresas.Location = new System.Drawing.Point(1104, 5);
            this.cbGrupoEmpresas.Name = "cbGrupoEmpresas";
            this.cbGrupoEmpresas.Size = new System.Drawing.Size(250, 21);
            this.cbGrupoEmpresas.TabIndex = 51;
            // 
            // cbUFCliente
            // 
            this.cbUFCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbUFCliente.FormattingEnabled = true;
            this.cbUFCliente.Location = new System.Drawing.Point(119, 103);
            this.cbUFCliente.Name = "cbUFCliente";
            this.cbUFCliente.Size = new System.Drawing.Size(185, 21);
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
            this.LblCliente.Location = new System.Drawing.Point(394, 132);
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
            this.cbCliente.Location = new System.Drawing.Point(515, 127);
            this.cbCliente.Name = "cbCliente";
            this.cbCliente.Size = new System.Drawing.Size(485, 21);
            this.cbCliente.TabIndex = 43;
            // 
            // LblCidade
            // 
            this.LblCidade.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblCidade.AutoSize = true;
            this.LblCidade.BackColor = System.Drawing.Color.White;
            this.LblCidade.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblCidade.Location = new System.Drawing.Point(1048, 81);
            this.LblCidade.Name = "LblCidade";
            this.LblCidade.Size = new System.Drawing.Size(46, 13);
            this.LblCidade.TabIndex = 42;
            this.LblCidade.Text = "Cidade";
            // 
            // cbCidade
            // 
            this.cbCidade.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbCidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbCidade.FormattingEnabled = true;
            this.cbCidade.Location = new System.Drawing.Point(1104, 76);
            this.cbCidade.Name = "cbCidade";
            this.cbCidade.Size = new System.Drawing.Size(250, 21);
            this.cbCidade.TabIndex = 41;
            this.DicaRelatorio.SetToolTip(this.cbCidade, "Filtro da cidade do cliente");
            // 
            // LblFiltroSituacao
            // 
            this.LblFiltroSituacao.AutoSize = true;
            this.LblFiltroSituacao.BackColor = System.Drawing.Color.White;
            this.LblFiltroSituacao.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblFiltroSituacao.Location = new System.Drawing.Point(16, 81);
            this.LblFiltroSituacao.Name = "LblFiltroSituacao";
            this.LblFiltroSituacao.Size = new System.Drawing.Size(99, 13);
            this.LblFiltroSituacao.TabIndex = 40;
            this.LblFiltroSituacao.Text = "Situação pedido";
            // 
            // cbSituacao
            // 
            this.cbSituacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbSituacao.FormattingEnabled = true;
            this.cbSituacao.Location = new System.Drawing.Point(119, 78);
            this.cbSituacao.Name = "cbSituacao";
            this.cbSituacao.Size = new System.Drawing.Size(185, 21);
            this.cbSituacao.TabIndex = 39;
            // 
            // LblTipoPedido
            // 
            this.LblTipoPedido.AutoSize = true;
            this.LblTipoPedido.BackColor = System.Drawing.Color.White;
            this.LblTipoPedido.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTipoPedido.Location = new System.Drawing.Point(41, 9);
            this.LblTipoPedido.Name = "LblTipoPedido";
            this.LblTipoPedido.Size = new System.Drawing.Size(74, 13);
            this.LblTipoPedido.TabIndex = 38;
            this.LblTipoPedido.Text = "Tipo pedido";
            // 
            // cbTipoPedido
            // 
            this.cbTipoPedido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbTipoPedido.FormattingEnabled = true;
            this.cbTipoPedido.Location = new System.Drawing.Point(119, 5);
            this.cbTipoPedido.Name = "cbTipoPedido";
            this.cbTipoPedido.Size = new System.Drawing.Size(196, 21);
            this.cbTipoPedido.TabIndex = 37;
            // 
            // cbRepres
            // 
            this.cbRepres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbRepres.FormattingEnabled = true;
            this.cbRepres.Location = new System.Drawing.Point(119, 28);
            this.cbRepres.Name = "cbRepres";
            this.cbRepres.Size = new System.Drawing.Size(248, 21);
            this.cbRepres.TabIndex = 36;
            // 
            // LblFornecedor
            // 
            this.LblFornecedor.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.LblFornecedor.AutoSize = true;
            this.LblFornecedor.BackColor = System.Drawing.Color.White;
            this.LblFornecedor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblFornecedor.Location = new System.Drawing.Point(25, 31);
            this.LblFornecedor.Name = "LblFornecedor";
            this.LblFornecedor.Size = new System.Drawing.Size(90, 13);
            this.LblFornecedor.TabIndex = 35;
            this.LblFornecedor.Text = "Representante";
            // 
            // bt_retirarCores
            // 
            this.bt_retirarCores.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_retirarCores.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_retirarCores.Location = new System.Drawing.Point(1203, 125);
            this.bt_retirarCores.Name = "bt_retirarCores";
            this.bt_retirarCores.Size = new System.Drawing.Size(48, 23);
            this.bt_retirarCores.TabIndex = 33;
            this.bt_retirarCores.Text = "Cores";
            this.bt_retirarCores.UseVisualStyleBackColor = true;
            this.bt_retirarCores.Click += new System.EventHandler(this.bt_retirarCores_Click);
            // 
            // label1
            // 
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.White;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(406, 33);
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
            this.label2.Location = new System.Drawing.Point(1261, 102);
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
            this.label3.Location = new System.Drawing.Point(1007, 103);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(119, 13);
            this.label3.TabIndex = 28;
            this.label3.Text = "Período de emissão";
            // 
            // cbFilial
            // 
            this.cbFilial.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFilial.FormattingEnabled = true;
            this.cbFilial.Location = new System.Drawing.Point(445, 28);
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.Size = new System.Drawing.Size(555, 21);
            this.cbFilial.TabIndex = 25;
            // 
            // data_final
            // 
            this.data_final.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_final.Location = new System.Drawing.Point(1282, 99);
            this.data_final.Name = "data_final";
            this.data_final.Size = new System.Drawing.Size(75, 20);
            this.data_final.TabIndex = 27;
            // 
            // data_inicial
            // 
            this.data_inicial.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_inicial.Location = new System.Drawing.Point(1130, 99);
            this.data_inicial.Name = "data_inicial";
            this.data_inicial.Size = new System.Drawing.Size(75, 20);
            this.data_inicial.TabIndex = 26;
            // 
            // bt_expandir
            // 
            this.bt_expandir.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_expandir.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_expandir.Location = new System.Drawing.Point(1155, 125);
            this.bt_expandir.Name = "bt_expandir";
            this.bt_expandir.Size = new System.Drawing.Size(46, 23);
            this.bt_expandir.TabIndex = 24;
            this.bt_expandir.Text = "Expandir";
            this.bt_expandir.UseVisualStyleBackColor = true;
            this.bt_expandir.Click += new System.EventHandler(this.bt_expandir_Click);
            // 
            // bt_contrair
            // 
            this.bt_contrair.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_contrair.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_contrair.Location = new System.Drawing.Point(1102, 125);
            this.bt_contrair.Name = "bt_contrair";
            this.bt_contrair.Size = new System.Drawing.Size(46, 23);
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
            this.BtImprimir_1.Location = new System.Drawing.Point(1300, 120);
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
            this.BtExportarExcel_1.Location = new System.Drawing.Point(1256, 120);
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
            this.BtGerarConsulta_1.Location = new System.Drawing.Point(959, 125);
            this.BtGerarConsulta_1.Name = "BtGerarConsulta_1";
            this.BtGerarConsulta_1.Size = new System.Drawing.Size(109, 23);
            this.BtGerarConsulta_1.TabIndex = 16;
            this.BtGerarConsulta_1.Text = "Gerar Consulta";
            this.BtGerarConsulta_1.UseVisualStyleBackColor = true;
            this.BtGerarConsulta_1.Click += new System.EventHandler(this.BtGerarConsulta_1_Click);
            // 
            // painelGrade
            // 
            this.painelGrade.BackColor = System.Drawing.Color.White;
            this.painelGrade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGrade.Location = new System.Drawing.Point(0, 0);
            this.painelGrade.Name = "painelGrade";
            this.painelGrade.Size = new System.Drawing.Size(1361, 349);
            this.painelGrade.TabIndex = 22;
            // 
            // c1DockingTab1
            // 
            this.c1DockingTab1.Controls.Add(this.GuiaProdutos);
            this.c1DockingTab1.Controls.Add(this.GuiaCurvaProdutos);
            this.c1DockingTab1.Controls.Add(this.GuiaCurvaABCCliente);
            this.c1DockingTab1.Controls.Add(this.GuiaAnaliseFamilia);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosEmissao);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosCliente);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosSituacao);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosCidade);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosEstado);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosMoeda);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosRepresentante);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidosCP);
            this.c1DockingTab1.Controls.Add(this.GuiaLiberacoes);
            this.c1DockingTab1.Controls.Add(this.GuiaMetaSegmento);
            this.c1DockingTab1.Controls.Add(this.GuiaAnaliseVendas);
            this.c1DockingTab1.Controls.Add(this.GuiaPedidos);
            this.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1DockingTab1.Indent = 0;
            this.c1DockingTab1.Location = new System.Drawing.Point(0, 154);
            this.c1DockingTab1.MultiLine = true;
            this.c1DockingTab1.Name = "c1DockingTab1";
            this.c1DockingTab1.SelectedIndex = 15;
            this.c1DockingTab1.Size = new System.Drawing.Size(1363, 395);
            this.c1DockingTab1.TabIndex = 23;
            this.c1DockingTab1.TabsSpacing = 5;
            this.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
            this.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
            this.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
            // 
            // GuiaProdutos
            // 
            this.GuiaProdutos.Controls.Add(this.painelGradeProdutos);
            this.GuiaProdutos.Location = new System.Drawing.Point(1, 45);
            this.GuiaProdutos.Name = "GuiaProdutos";
            this.GuiaProdutos.Size = new System.Drawing.Size(1361, 349);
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
            this.painelGradeProdutos.Size = new System.Drawing.Size(1361, 349);
            this.painelGradeProdutos.TabIndex = 28;
            // 
            // GuiaCurvaProdutos
            // 
            this.GuiaCurvaProdutos.Controls.Add(this.painelGradeCurvaProdutos);
            this.GuiaCurvaProdutos.Location = new System.Drawing.Point(1, 45);
            this.GuiaCurvaProdutos.Name = "GuiaCurvaProdutos";
            this.GuiaCurvaProdutos.Size = new System.Drawing.Size(1361, 349);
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
            this.painelGradeCurvaProdutos.Size = new System.Drawing.Size(1361, 349);
            this.painelGradeCurvaProdutos.TabIndex = 29;
            // 
            // GuiaCurvaABCCliente
            // 
            this.GuiaCurvaABCCliente.Controls.Add(this.painelGradeCurvaClientes);
            this.GuiaCurvaABCCliente.Location = new System.Drawing.Point(1, 45);
            this.GuiaCurvaABCCliente.Name = "GuiaCurvaABCCliente";
            this.GuiaCurvaABCCliente.Size = new System.Drawing.Size(1361, 349);
            this.GuiaCurvaABCCliente.TabIndex = 31;
            this.GuiaCurvaABCCliente.Text = "Curva ABC Clientes";
            // 
            // painelGradeCurvaClientes
            // 
            this.painelGradeCurvaClientes.BackColor = System.Drawing.Color.White;
            this.painelGradeCurvaClientes.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCurvaClientes.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelGradeCurvaClientes.Location = new System.Drawing.Point(0, 0);
            this.painelGradeCurvaClientes.Name = "painelGradeCurvaClientes";
            this.painelGradeCurvaClientes.Size = new System.Drawing.Size(1361, 349);
            this.painelGradeCurvaClientes.TabIndex = 30;
            // 
            // GuiaAnaliseFamilia
            // 
            this.GuiaAnaliseFamilia.Controls.Add(this.painelGradeFamilia);
            this.GuiaAnaliseFamilia.Location = new System.Drawing.Point(1, 45);
            this.GuiaAnaliseFamilia.Name = "GuiaAnaliseFamilia";
            this.GuiaAnaliseFamilia.Size = new System.Drawing.Size(1361, 349);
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
            this.painelGradeFamilia.Size = new System.Drawing.Size(1361, 349);
            this.painelGradeFamilia.TabIndex = 30;
            // 
            // GuiaPedidosEmissao
            // 
            this.GuiaPedidosEmissao.Controls.Add(this.painelGradeEmissao);
            this.GuiaPedidosEmissao.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosEmissao.Name = "GuiaPedidosEmissao";
            this.GuiaPedidosEmissao.Size = new System.Drawing.Size(1361, 349);
            this.GuiaPedidosEmissao.TabIndex = 26;
            this.GuiaPedidosEmissao.Text = "Por emissão";
            // 
            // painelGradeEmissao
            // 
            this.painelGradeEmissao.BackColor = System.Drawing.Color.White;
            this.painelGradeEmissao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeEmissao.Location = new System.Drawing.Point(0, 0);
            this.painelGradeEmissao.Name = "painelGradeEmissao";
            this.painelGradeEmissao.Size = new System.Drawing.Size(1361, 349);
            this.painelGradeEmissao.TabIndex = 23;
            // 
            // GuiaPedidosCliente
            // 
            this.GuiaPedidosCliente.Controls.Add(this.painelGradeCliente);
            this.GuiaPedidosCliente.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosCliente.Name = "GuiaPedidosCliente";
            this.GuiaPedidosCliente.Size = new System.Drawing.Size(1361, 349);
            this.GuiaPedidosCliente.TabIndex = 27;
            this.GuiaPedidosCliente.Text = "Por cliente";
            // 
            // painelGradeCliente
            // 
            this.painelGradeCliente.BackColor = System.Drawing.Color.White;
            this.painelGradeCliente.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCliente.Location = new System.Drawing.Point(0, 0);
            this.painelGradeCliente.Name = "painelGradeCliente";
            this.painelGradeCliente.Size = new System.Drawing.Size(1361, 349);
            this.painelGradeCliente.TabIndex = 24;
            // 
            // GuiaPedidosSituacao
            // 
            this.GuiaPedidosSituacao.Controls.Add(this.painelGradeSituacao);
            this.GuiaPedidosSituacao.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosSituacao.Name = "GuiaPedidosSituacao";
            this.GuiaPedidosSituacao.Size = new System.Drawing.Size(1361, 349);
            this.GuiaPedidosSituacao.TabIndex = 30;
            this.GuiaPedidosSituacao.Text = "Por Situação";
            // 
            // painelGradeSituacao
            // 
            this.painelGradeSituacao.BackColor = System.Drawing.Color.White;
            this.painelGradeSituacao.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeSituacao.Location = new System.Drawing.Point(0, 0);
            this.painelGradeSituacao.Name = "painelGradeSituacao";
            this.painelGradeSituacao.Size = new System.Drawing.Size(1361, 349);
            this.painelGradeSituacao.TabIndex = 25;
            // 
            // GuiaPedidosCidade
            // 
            this.GuiaPedidosCidade.Controls.Add(this.painelGradeCidade);
            this.GuiaPedidosCidade.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosCidade.Name = "GuiaPedidosCidade";
            this.GuiaPedidosCidade.Size = new System.Drawing.Size(1361, 349);
            this.GuiaPedidosCidade.TabIndex = 28;
            this.GuiaPedidosCidade.Text = "Por cidade";
            // 
            // painelGradeCidade
            // 
            this.painelGradeCidade.BackColor = System.Drawing.Color.White;
            this.painelGradeCidade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeCidade.Location = new System.Drawing.Point(0, 0);
            this.painelGradeCidade.Name = "painelGradeCidade";
            this.painelGradeCidade.Size = new System.Drawing.Size(1361, 349);
            this.painelGradeCidade.TabIndex = 24;
            // 
            // GuiaPedidosEstado
            // 
            this.GuiaPedidosEstado.Controls.Add(this.painelGradeEstado);
            this.GuiaPedidosEstado.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosEstado.Name = "GuiaPedidosEstado";
            this.GuiaPedidosEstado.Size = new System.Drawing.Size(1361, 349);
            this.GuiaPedidosEstado.TabIndex = 29;
            this.GuiaPedidosEstado.Text = "Por UF (Estado)";
            // 
            // painelGradeEstado
            // 
            this.painelGradeEstado.BackColor = System.Drawing.Color.White;
            this.painelGradeEstado.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeEstado.Location = new System.Drawing.Point(0, 0);
            this.painelGradeEstado.Name = "painelGradeEstado";
            this.painelGradeEstado.Size = new System.Drawing.Size(1361, 349);
            this.painelGradeEstado.TabIndex = 24;
            // 
            // GuiaPedidosMoeda
            // 
            this.GuiaPedidosMoeda.Controls.Add(this.painelGradeMoeda);
            this.GuiaPedidosMoeda.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosMoeda.Name = "GuiaPedidosMoeda";
            this.GuiaPedidosMoeda.Size = new System.Drawing.Size(1361, 349);
            this.GuiaPedidosMoeda.TabIndex = 32;
            this.GuiaPedidosMoeda.Text = "Por Moeda";
            // 
            // painelGradeMoeda
            // 
            this.painelGradeMoeda.BackColor = System.Drawing.Color.White;
            this.painelGradeMoeda.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeMoeda.Location = new System.Drawing.Point(0, 0);
            this.painelGradeMoeda.Name = "painelGradeMoeda";
            this.painelGradeMoeda.Size = new System.Drawing.Size(1361, 349);
            this.painelGradeMoeda.TabIndex = 25;
            // 
            // GuiaPedidosRepresentante
            // 
            this.GuiaPedidosRepresentante.Controls.Add(this.painelGradeRepresentante);
            this.GuiaPedidosRepresentante.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosRepresentante.Name = "GuiaPedidosRepresentante";
            this.GuiaPedidosRepresentante.Size = new System.Drawing.Size(1361, 349);
            this.GuiaPedidosRepresentante.TabIndex = 33;
            this.GuiaPedidosRepresentante.Text = "Por Representante";
            // 
            // painelGradeRepresentante
            // 
            this.painelGradeRepresentante.BackColor = System.Drawing.Color.White;
            this.painelGradeRepresentante.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeRepresentante.Location = new System.Drawing.Point(0, 0);
            this.painelGradeRepresentante.Name = "painelGradeRepresentante";
            this.painelGradeRepresentante.Size = new System.Drawing.Size(1361, 349);
            this.painelGradeRepresentante.TabIndex = 26;
            // 
            // GuiaPedidosCP
            // 
            this.GuiaPedidosCP.Controls.Add(this.radGridCP);
            this.GuiaPedidosCP.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidosCP.Name = "GuiaPedidosCP";
            this.GuiaPedidosCP.Size = new System.Drawing.Size(1361, 349);
            this.GuiaPedidosCP.TabIndex = 34;
            this.GuiaPedidosCP.Text = "Condição Pagamento";
            // 
            // radGridCP
            // 
            this.radGridCP.BackColor = System.Drawing.SystemColors.Control;
            this.radGridCP.Cursor = System.Windows.Forms.Cursors.Default;
            this.radGridCP.Dock = System.Windows.Forms.DockStyle.Fill;
            this.radGridCP.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.radGridCP.ForeColor = System.Drawing.SystemColors.ControlText;
            this.radGridCP.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radGridCP.Location = new System.Drawing.Point(0, 0);
            this.radGridCP.Margin = new System.Windows.Forms.Padding(2);
            this.radGridCP.MasterTemplate.AllowAddNewRow = false;
            this.radGridCP.MasterTemplate.AutoGenerateColumns = false;
            gridViewTextBoxColumn13.EnableExpressionEditor = false;
            gridViewTextBoxColumn13.HeaderText = "Cliente";
            gridViewTextBoxColumn13.Name = "column34";
            gridViewTextBoxColumn13.Width = 250;
            gridViewTextBoxColumn14.EnableExpressionEditor = false;
            gridViewTextBoxColumn14.HeaderText = "CPF/CNPJ";
            gridViewTextBoxColumn14.Name = "column1";
            gridViewTextBoxColumn14.Width = 100;
            gridViewTextBoxColumn15.EnableExpressionEditor = false;
            gridViewTextBoxColumn15.HeaderText = "Insc. Estadual";
            gridViewTextBoxColumn15.Name = "column2";
            gridViewTextBoxColumn15.Width = 100;
            gridViewTextBoxColumn16.EnableExpressionEditor = false;
            gridViewTextBoxColumn16.HeaderText = "Cidade";
            gridViewTextBoxColumn16.Name = "column3";
            gridViewTextBoxColumn16.Width = 150;
            gridViewTextBoxColumn17.EnableExpressionEditor = false;
            gridViewTextBoxColumn17.HeaderText = "Estado";
            gridViewTextBoxColumn17.Name = "column4";
            gridViewTextBoxColumn17.Width = 100;
            gridViewTextBoxColumn18.EnableExpressionEditor = false;
            gridViewTextBoxColumn18.HeaderText = "Tabela de Preços";
            gridViewTextBoxColumn18.Name = "column5";
            gridViewTextBoxColumn18.Width = 150;
            gridViewTextBoxColumn19.EnableExpressionEditor = false;
            gridViewTextBoxColumn19.HeaderText = "Segmento";
            gridViewTextBoxColumn19.Name = "column6";
            gridViewTextBoxColumn19.Width = 150;
            gridViewTextBoxColumn20.EnableExpressionEditor = false;
            gridViewTextBoxColumn20.HeaderText = "Limite Crédito";
            gridViewTextBoxColumn20.Name = "column8";
            gridViewTextBoxColumn20.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn20.Width = 100;
            gridViewTextBoxColumn21.EnableExpressionEditor = false;
            gridViewTextBoxColumn21.HeaderText = "Credito Liberado";
            gridViewTextBoxColumn21.Name = "column9";
            gridViewTextBoxColumn21.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn21.Width = 100;
            gridViewTextBoxColumn22.EnableExpressionEditor = false;
            gridViewTextBoxColumn22.HeaderText = "Condição de Pagto";
            gridViewTextBoxColumn22.Name = "column10";
            gridViewTextBoxColumn22.Width = 150;
            gridViewTextBoxColumn23.EnableExpressionEditor = false;
            gridViewTextBoxColumn23.HeaderText = "Prazo";
            gridViewTextBoxColumn23.Name = "column11";
            gridViewTextBoxColumn23.Width = 100;
            gridViewTextBoxColumn24.EnableExpressionEditor = false;
            gridViewTextBoxColumn24.HeaderText = "Altera Prazo";
            gridViewTextBoxColumn24.Name = "column12";
            gridViewTextBoxColumn24.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn24.Width = 75;
            gridViewTextBoxColumn25.EnableExpressionEditor = false;
            gridViewTextBoxColumn25.HeaderText = "Representante";
            gridViewTextBoxColumn25.Name = "column13";
            gridViewTextBoxColumn25.Width = 200;
            gridViewTextBoxColumn26.EnableExpressionEditor = false;
            gridViewTextBoxColumn26.HeaderText = "Filial";
            gridViewTextBoxColumn26.Name = "column7";
            gridViewTextBoxColumn26.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn26.Width = 60;
            gridViewTextBoxColumn27.EnableExpressionEditor = false;
            gridViewTextBoxColumn27.HeaderText = "Percentual";
            gridViewTextBoxColumn27.Name = "column14";
            gridViewTextBoxColumn27.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn27.Width = 65;
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn13);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn14);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn15);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn16);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn17);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn18);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn19);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn20);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn21);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn22);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn23);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn24);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn25);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn26);
            this.radGridCP.MasterTemplate.Columns.Add(gridViewTextBoxColumn27);
            this.radGridCP.MasterTemplate.EnableFiltering = true;
            this.radGridCP.Name = "radGridCP";
            this.radGridCP.ReadOnly = true;
            this.radGridCP.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.radGridCP.Size = new System.Drawing.Size(1361, 349);
            this.radGridCP.TabIndex = 3;
            this.radGridCP.Text = "radGridView1";
            // 
            // GuiaLiberacoes
            // 
            this.GuiaLiberacoes.CaptionText = "Liberações";
            this.GuiaLiberacoes.Controls.Add(this.radGridLiberacoes);
            this.GuiaLiberacoes.Location = new System.Drawing.Point(1, 45);
            this.GuiaLiberacoes.Name = "GuiaLiberacoes";
            this.GuiaLiberacoes.Size = new System.Drawing.Size(1361, 349);
            this.GuiaLiberacoes.TabIndex = 35;
            this.GuiaLiberacoes.Text = "Liberações";
            // 
            // radGridLiberacoes
            // 
            this.radGridLiberacoes.BackColor = System.Drawing.SystemColors.Control;
            this.radGridLiberacoes.Cursor = System.Windows.Forms.Cursors.Default;
            this.radGridLiberacoes.Dock = System.Windows.Forms.DockStyle.Fill;
            this.radGridLiberacoes.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.radGridLiberacoes.ForeColor = System.Drawing.SystemColors.ControlText;
            this.radGridLiberacoes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radGridLiberacoes.Location = new System.Drawing.Point(0, 0);
            this.radGridLiberacoes.Margin = new System.Windows.Forms.Padding(2);
            this.radGridLiberacoes.MasterTemplate.AllowAddNewRow = false;
            this.radGridLiberacoes.MasterTemplate.AutoGenerateColumns = false;
            gridViewTextBoxColumn28.EnableExpressionEditor = false;
            gridViewTextBoxColumn28.HeaderText = "Pedido";
            gridViewTextBoxColumn28.Name = "column34";
            gridViewTextBoxColumn28.Width = 100;
            gridViewTextBoxColumn29.EnableExpressionEditor = false;
            gridViewTextBoxColumn29.HeaderText = "Tipo";
            gridViewTextBoxColumn29.Name = "column1";
            gridViewTextBoxColumn29.Width = 100;
            gridViewTextBoxColumn30.EnableExpressionEditor = false;
            gridViewTextBoxColumn30.HeaderText = "Cliente - Fantasia";
            gridViewTextBoxColumn30.Name = "column2";
            gridViewTextBoxColumn30.Width = 250;
            gridViewTextBoxColumn31.EnableExpressionEditor = false;
            gridViewTextBoxColumn31.HeaderText = "Emissão";
            gridViewTextBoxColumn31.Name = "column3";
            gridViewTextBoxColumn31.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn31.Width = 100;
            gridViewTextBoxColumn32.EnableExpressionEditor = false;
            gridViewTextBoxColumn32.HeaderText = "Impresso";
            gridViewTextBoxColumn32.Name = "column4";
            gridViewTextBoxColumn32.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn32.Width = 60;
            gridViewTextBoxColumn33.EnableExpressionEditor = false;
            gridViewTextBoxColumn33.HeaderText = "Situação";
            gridViewTextBoxColumn33.Name = "column5";
            gridViewTextBoxColumn33.Width = 120;
            gridViewTextBoxColumn34.EnableExpressionEditor = false;
            gridViewTextBoxColumn34.FormatString = "{0:C}";
            gridViewTextBoxColumn34.HeaderText = "Valor Venda";
            gridViewTextBoxColumn34.Name = "column6";
            gridViewTextBoxColumn34.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn34.Width = 100;
            gridViewTextBoxColumn35.EnableExpressionEditor = false;
            gridViewTextBoxColumn35.HeaderText = "Data Aprovação";
            gridViewTextBoxColumn35.Name = "column8";
            gridViewTextBoxColumn35.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn35.Width = 100;
            gridViewTextBoxColumn36.EnableExpressionEditor = false;
            gridViewTextBoxColumn36.HeaderText = "Pedido Gerado";
            gridViewTextBoxColumn36.Name = "column9";
            gridViewTextBoxColumn36.Width = 100;
            gridViewTextBoxColumn75.EnableExpressionEditor = false;
            gridViewTextBoxColumn75.HeaderText = "Filial Ped. Gerado";
            gridViewTextBoxColumn75.Name = "column10";
            gridViewTextBoxColumn75.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn75.Width = 100;
            gridViewTextBoxColumn76.EnableExpressionEditor = false;
            gridViewTextBoxColumn76.HeaderText = "Forma Pagamento";
            gridViewTextBoxColumn76.Name = "column11";
            gridViewTextBoxColumn76.Width = 150;
            gridViewTextBoxColumn77.EnableExpressionEditor = false;
            gridViewTextBoxColumn77.HeaderText = "Prazo";
            gridViewTextBoxColumn77.Name = "column12";
            gridViewTextBoxColumn77.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn77.Width = 150;
            gridViewTextBoxColumn78.EnableExpressionEditor = false;
            gridViewTextBoxColumn78.HeaderText = "Representante";
            gridViewTextBoxColumn78.Name = "column13";
            gridViewTextBoxColumn78.Width = 200;
            gridViewTextBoxColumn79.EnableExpressionEditor = false;
            gridViewTextBoxColumn79.HeaderText = "Comissão Repres.";
            gridViewTextBoxColumn79.Name = "column7";
            gridViewTextBoxColumn79.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn79.Width = 100;
            gridViewTextBoxColumn80.EnableExpressionEditor = false;
            gridViewTextBoxColumn80.HeaderText = "Data Bloqueio Crédito";
            gridViewTextBoxColumn80.Name = "column14";
            gridViewTextBoxColumn80.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn80.Width = 120;
            gridViewTextBoxColumn81.EnableExpressionEditor = false;
            gridViewTextBoxColumn81.HeaderText = "Login Lib Bloqueio";
            gridViewTextBoxColumn81.Name = "column15";
            gridViewTextBoxColumn81.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn81.Width = 100;
            gridViewTextBoxColumn82.EnableExpressionEditor = false;
            gridViewTextBoxColumn82.HeaderText = "Data Lib Crédito";
            gridViewTextBoxColumn82.Name = "column16";
            gridViewTextBoxColumn82.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn82.Width = 120;
            gridViewTextBoxColumn83.EnableExpressionEditor = false;
            gridViewTextBoxColumn83.HeaderText = "Data Fechamento";
            gridViewTextBoxColumn83.Name = "column17";
            gridViewTextBoxColumn83.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn83.Width = 120;
            gridViewTextBoxColumn84.EnableExpressionEditor = false;
            gridViewTextBoxColumn84.HeaderText = "Data Lib Comercial";
            gridViewTextBoxColumn84.Name = "column19";
            gridViewTextBoxColumn84.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn84.Width = 120;
            gridViewTextBoxColumn85.EnableExpressionEditor = false;
            gridViewTextBoxColumn85.HeaderText = "Supervisor";
            gridViewTextBoxColumn85.Name = "column20";
            gridViewTextBoxColumn85.Width = 200;
            gridViewTextBoxColumn86.EnableExpressionEditor = false;
            gridViewTextBoxColumn86.HeaderText = "Comissão Fat Supervisor";
            gridViewTextBoxColumn86.Name = "column21";
            gridViewTextBoxColumn86.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn86.Width = 150;
            gridViewTextBoxColumn87.EnableExpressionEditor = false;
            gridViewTextBoxColumn87.HeaderText = "Cliente - Razão Social";
            gridViewTextBoxColumn87.Name = "column22";
            gridViewTextBoxColumn87.Width = 250;
            gridViewTextBoxColumn88.EnableExpressionEditor = false;
            gridViewTextBoxColumn88.HeaderText = "Data Cancelamento";
            gridViewTextBoxColumn88.Name = "column18";
            gridViewTextBoxColumn88.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn88.Width = 120;
            gridViewTextBoxColumn89.EnableExpressionEditor = false;
            gridViewTextBoxColumn89.HeaderText = "Motivo Cancelamento";
            gridViewTextBoxColumn89.Name = "column23";
            gridViewTextBoxColumn89.Width = 200;
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn28);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn29);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn30);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn31);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn32);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn33);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn34);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn35);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn36);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn75);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn76);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn77);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn78);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn79);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn80);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn81);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn82);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn83);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn84);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn85);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn86);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn87);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn88);
            this.radGridLiberacoes.MasterTemplate.Columns.Add(gridViewTextBoxColumn89);
            this.radGridLiberacoes.MasterTemplate.EnableFiltering = true;
            this.radGridLiberacoes.Name = "radGridLiberacoes";
            this.radGridLiberacoes.ReadOnly = true;
            this.radGridLiberacoes.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.radGridLiberacoes.Size = new System.Drawing.Size(1361, 349);
            this.radGridLiberacoes.TabIndex = 4;
            this.radGridLiberacoes.Text = "radGridView1";
            // 
            // GuiaMetaSegmento
            // 
            this.GuiaMetaSegmento.Controls.Add(this.radGridMeta);
            this.GuiaMetaSegmento.Location = new System.Drawing.Point(1, 45);
            this.GuiaMetaSegmento.Margin = new System.Windows.Forms.Padding(2);
            this.GuiaMetaSegmento.Name = "GuiaMetaSegmento";
            this.GuiaMetaSegmento.Size = new System.Drawing.Size(1361, 349);
            this.GuiaMetaSegmento.TabIndex = 36;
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
            this.radGridMeta.MasterTemplate.AllowAddNewRow = false;
            this.radGridMeta.MasterTemplate.AutoGenerateColumns = false;
            gridViewTextBoxColumn90.EnableExpressionEditor = false;
            gridViewTextBoxColumn90.HeaderText = "Empresa";
            gridViewTextBoxColumn90.Name = "column34";
            gridViewTextBoxColumn90.SortOrder = Telerik.WinControls.UI.RadSortOrder.Descending;
            gridViewTextBoxColumn90.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn90.Width = 54;
            gridViewTextBoxColumn91.EnableExpressionEditor = false;
            gridViewTextBoxColumn91.HeaderText = "Filial";
            gridViewTextBoxColumn91.Name = "column1";
            gridViewTextBoxColumn91.TextAlignment = System.Drawing.ContentAlignment.MiddleRight;
            gridViewTextBoxColumn91.Width = 47;
            gridViewTextBoxColumn92.EnableExpressionEditor = false;
            gridViewTextBoxColumn92.HeaderText = "Cliente";
            gridViewTextBoxColumn92.Name = "column2";
            gridViewTextBoxColumn92.Width = 200;
            gridViewTextBoxColumn93.EnableExpressionEditor = false;
            gridViewTextBoxColumn93.HeaderText = "Segmento";
            gridViewTextBoxColumn93.Name = "column3";
            gridViewTextBoxColumn93.Width = 200;
            gridViewTextBoxColumn94.EnableExpressionEditor = false;
            gridViewTextBoxColumn94.HeaderText = "Vendas Anterior";
            gridViewTextBoxColumn94.Name = "column4";
            gridViewTextBoxColumn94.Width = 102;
            gridViewTextBoxColumn95.EnableExpressionEditor = false;
            gridViewTextBoxColumn95.HeaderText = "% Meta";
            gridViewTextBoxColumn95.Name = "column5";
            gridViewTextBoxColumn95.Width = 69;
            gridViewTextBoxColumn96.EnableExpressionEditor = false;
            gridViewTextBoxColumn96.HeaderText = "Meta Atual";
            gridViewTextBoxColumn96.Name = "column6";
            gridViewTextBoxColumn96.Width = 78;
            gridViewTextBoxColumn97.EnableExpressionEditor = false;
            gridViewTextBoxColumn97.HeaderText = "Meta Média Mensal";
            gridViewTextBoxColumn97.Name = "column7";
            gridViewTextBoxColumn97.Width = 117;
            gridViewTextBoxColumn98.EnableExpressionEditor = false;
            gridViewTextBoxColumn98.HeaderText = "Real Média Mensal";
            gridViewTextBoxColumn98.Name = "column8";
            gridViewTextBoxColumn98.Width = 120;
            gridViewTextBoxColumn99.EnableExpressionEditor = false;
            gridViewTextBoxColumn99.HeaderText = "Janeiro";
            gridViewTextBoxColumn99.Name = "column9";
            gridViewTextBoxColumn99.Width = 90;
            gridViewTextBoxColumn100.EnableExpressionEditor = false;
            gridViewTextBoxColumn100.HeaderText = "Fevereiro";
            gridViewTextBoxColumn100.Name = "column10";
            gridViewTextBoxColumn100.Width = 90;
            gridViewTextBoxColumn101.EnableExpressionEditor = false;
            gridViewTextBoxColumn101.HeaderText = "Março";
            gridViewTextBoxColumn101.Name = "column11";
            gridViewTextBoxColumn101.Width = 90;
            gridViewTextBoxColumn102.EnableExpressionEditor = false;
            gridViewTextBoxColumn102.HeaderText = "Abril";
            gridViewTextBoxColumn102.Name = "column12";
            gridViewTextBoxColumn102.Width = 90;
            gridViewTextBoxColumn103.EnableExpressionEditor = false;
            gridViewTextBoxColumn103.HeaderText = "Maio";
            gridViewTextBoxColumn103.Name = "column13";
            gridViewTextBoxColumn103.Width = 90;
            gridViewTextBoxColumn104.EnableExpressionEditor = false;
            gridViewTextBoxColumn104.HeaderText = "Junho";
            gridViewTextBoxColumn104.Name = "column14";
            gridViewTextBoxColumn104.Width = 90;
            gridViewTextBoxColumn105.EnableExpressionEditor = false;
            gridViewTextBoxColumn105.HeaderText = "Julho";
            gridViewTextBoxColumn105.Name = "column15";
            gridViewTextBoxColumn105.Width = 90;
            gridViewTextBoxColumn106.EnableExpressionEditor = false;
            gridViewTextBoxColumn106.HeaderText = "Agosto";
            gridViewTextBoxColumn106.Name = "column16";
            gridViewTextBoxColumn106.Width = 90;
            gridViewTextBoxColumn107.EnableExpressionEditor = false;
            gridViewTextBoxColumn107.HeaderText = "Setembro";
            gridViewTextBoxColumn107.Name = "column17";
            gridViewTextBoxColumn107.Width = 90;
            gridViewTextBoxColumn108.EnableExpressionEditor = false;
            gridViewTextBoxColumn108.HeaderText = "Outubro";
            gridViewTextBoxColumn108.Name = "column18";
            gridViewTextBoxColumn108.Width = 90;
            gridViewTextBoxColumn109.EnableExpressionEditor = false;
            gridViewTextBoxColumn109.HeaderText = "Novembro";
            gridViewTextBoxColumn109.Name = "column19";
            gridViewTextBoxColumn109.Width = 90;
            gridViewTextBoxColumn110.EnableExpressionEditor = false;
            gridViewTextBoxColumn110.HeaderText = "Dezembro";
            gridViewTextBoxColumn110.Name = "column20";
            gridViewTextBoxColumn110.Width = 90;
            gridViewTextBoxColumn111.EnableExpressionEditor = false;
            gridViewTextBoxColumn111.HeaderText = "Total Metas Real";
            gridViewTextBoxColumn111.Name = "column21";
            gridViewTextBoxColumn111.Width = 98;
            gridViewTextBoxColumn112.EnableExpressionEditor = false;
            gridViewTextBoxColumn112.HeaderText = "Região";
            gridViewTextBoxColumn112.Name = "column22";
            gridViewTextBoxColumn112.Width = 200;
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn90);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn91);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn92);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn93);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn94);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn95);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn96);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn97);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn98);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn99);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn100);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn101);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn102);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn103);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn104);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn105);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn106);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn107);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn108);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn109);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn110);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn111);
            this.radGridMeta.MasterTemplate.Columns.Add(gridViewTextBoxColumn112);
            this.radGridMeta.MasterTemplate.EnableFiltering = true;
            sortDescriptor1.Direction = System.ComponentModel.ListSortDirection.Descending;
            sortDescriptor1.PropertyName = "column34";
            this.radGridMeta.MasterTemplate.SortDescriptors.AddRange(new Telerik.WinControls.Data.SortDescriptor[] {
            sortDescriptor1});
            this.radGridMeta.Name = "radGridMeta";
            this.radGridMeta.ReadOnly = true;
            this.radGridMeta.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.radGridMeta.Size = new System.Drawing.Size(1361, 349);
            this.radGridMeta.TabIndex = 4;
            this.radGridMeta.Text = "radGridView1";
            // 
            // GuiaAnaliseVendas
            // 
            this.GuiaAnaliseVendas.Controls.Add(this.radGridAnalisedeVendas);
            this.GuiaAnaliseVendas.Location = new System.Drawing.Point(1, 45);
            this.GuiaAnaliseVendas.Name = "GuiaAnaliseVendas";
            this.GuiaAnaliseVendas.Size = new System.Drawing.Size(1361, 349);
            this.GuiaAnaliseVendas.TabIndex = 37;
            this.GuiaAnaliseVendas.Text = "Análise de Vendas";
            // 
            // radGridAnalisedeVendas
            // 
            this.radGridAnalisedeVendas.BackColor = System.Drawing.SystemColors.Control;
            this.radGridAnalisedeVendas.Cursor = System.Windows.Forms.Cursors.Default;
            this.radGridAnalisedeVendas.Dock = System.Windows.Forms.DockStyle.Fill;
            this.radGridAnalisedeVendas.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.radGridAnalisedeVendas.ForeColor = System.Drawing.SystemColors.ControlText;
            this.radGridAnalisedeVendas.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radGridAnalisedeVendas.Location = new System.Drawing.Point(0, 0);
            this.radGridAnalisedeVendas.Margin = new System.Windows.Forms.Padding(2);
            this.radGridAnalisedeVendas.MasterTemplate.AllowAddNewRow = false;
            this.radGridAnalisedeVendas.MasterTemplate.AutoGenerateColumns = false;
            gridViewTextBoxColumn113.EnableExpressionEditor = false;
            gridViewTextBoxColumn113.HeaderText = "Cliente";
            gridViewTextBoxColumn113.Name = "column1";
            gridViewTextBoxColumn113.Width = 78;
            gridViewTextBoxColumn114.EnableExpressionEditor = false;
            gridViewTextBoxColumn114.HeaderText = "Nome";
            gridViewTextBoxColumn114.Name = "column2";
            gridViewTextBoxColumn114.Width = 302;
            gridViewTextBoxColumn115.EnableExpressionEditor = false;
            gridViewTextBoxColumn115.HeaderText = "Situação";
            gridViewTextBoxColumn115.Name = "column3";
            gridViewTextBoxColumn115.Width = 82;
            gridViewTextBoxColumn116.EnableExpressionEditor = false;
            gridViewTextBoxColumn116.HeaderText = "Cidade";
            gridViewTextBoxColumn116.Name = "column4";
            gridViewTextBoxColumn116.Width = 98;
            gridViewTextBoxColumn117.EnableExpressionEditor = false;
            gridViewTextBoxColumn117.HeaderText = "Estado";
            gridViewTextBoxColumn117.Name = "column5";
            gridViewTextBoxColumn118.EnableExpressionEditor = false;
            gridViewTextBoxColumn118.HeaderText = "Repres";
            gridViewTextBoxColumn118.Name = "column6";
            gridViewTextBoxColumn119.EnableExpressionEditor = false;
            gridViewTextBoxColumn119.HeaderText = "Nome Repres";
            gridViewTextBoxColumn119.Name = "column7";
            gridViewTextBoxColumn119.Width = 152;
            gridViewTextBoxColumn120.EnableExpressionEditor = false;
            gridViewTextBoxColumn120.ExcelExportType = Telerik.WinControls.UI.Export.DisplayFormatType.ShortDate;
            gridViewTextBoxColumn120.HeaderText = "Data Última Compra";
            gridViewTextBoxColumn120.Name = "column8";
            gridViewTextBoxColumn120.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn120.Width = 120;
            gridViewTextBoxColumn121.EnableExpressionEditor = false;
            gridViewTextBoxColumn121.HeaderText = "Valor Última Compra";
            gridViewTextBoxColumn121.Name = "column9";
            gridViewTextBoxColumn121.Width = 120;
            gridViewTextBoxColumn122.EnableExpressionEditor = false;
            gridViewTextBoxColumn122.ExcelExportType = Telerik.WinControls.UI.Export.DisplayFormatType.ShortDate;
            gridViewTextBoxColumn122.HeaderText = "Data Maior Compra";
            gridViewTextBoxColumn122.Name = "column10";
            gridViewTextBoxColumn122.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn122.Width = 120;
            gridViewTextBoxColumn123.EnableExpressionEditor = false;
            gridViewTextBoxColumn123.HeaderText = "Valor Maior Compra";
            gridViewTextBoxColumn123.Name = "column11";
            gridViewTextBoxColumn123.Width = 120;
            gridViewTextBoxColumn124.EnableExpressionEditor = false;
            gridViewTextBoxColumn124.ExcelExportType = Telerik.WinControls.UI.Export.DisplayFormatType.ShortDate;
            gridViewTextBoxColumn124.HeaderText = "Data Último Orçamento";
            gridViewTextBoxColumn124.Name = "column12";
            gridViewTextBoxColumn124.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn124.Width = 130;
            gridViewTextBoxColumn125.EnableExpressionEditor = false;
            gridViewTextBoxColumn125.HeaderText = "Valor Último Orçamento";
            gridViewTextBoxColumn125.Name = "column13";
            gridViewTextBoxColumn125.Width = 130;
            gridViewTextBoxColumn126.EnableExpressionEditor = false;
            gridViewTextBoxColumn126.ExcelExportType = Telerik.WinControls.UI.Export.DisplayFormatType.ShortDate;
            gridViewTextBoxColumn126.HeaderText = "Data Maior Orçamento";
            gridViewTextBoxColumn126.Name = "column14";
            gridViewTextBoxColumn126.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            gridViewTextBoxColumn126.Width = 130;
            gridViewTextBoxColumn127.EnableExpressionEditor = false;
            gridViewTextBoxColumn127.HeaderText = "Valor Maior Orçamento";
            gridViewTextBoxColumn127.Name = "column15";
            gridViewTextBoxColumn127.Width = 130;
            gridViewTextBoxColumn128.EnableExpressionEditor = false;
            gridViewTextBoxColumn128.HeaderText = "E-mail";
            gridViewTextBoxColumn128.Name = "column16";
            gridViewTextBoxColumn128.Width = 200;
            gridViewTextBoxColumn129.EnableExpressionEditor = false;
            gridViewTextBoxColumn129.ExcelExportType = Telerik.WinControls.UI.Export.DisplayFormatType.ShortDate;
            gridViewTextBoxColumn129.HeaderText = "Data Cadastro";
            gridViewTextBoxColumn129.Name = "column17";
            gridViewTextBoxColumn129.Width = 100;
            gridViewTextBoxColumn130.EnableExpressionEditor = false;
            gridViewTextBoxColumn130.HeaderText = "Repres Última Compra";
            gridViewTextBoxColumn130.Name = "column18";
            gridViewTextBoxColumn130.Width = 200;
            gridViewTextBoxColumn131.EnableExpressionEditor = false;
            gridViewTextBoxColumn131.HeaderText = "Repres Último Orçamento";
            gridViewTextBoxColumn131.Name = "column19";
            gridViewTextBoxColumn131.Width = 200;
            gridViewTextBoxColumn132.EnableExpressionEditor = false;
            gridViewTextBoxColumn132.HeaderText = "Fone";
            gridViewTextBoxColumn132.Name = "column20";
            gridViewTextBoxColumn132.Width = 100;
            gridViewTextBoxColumn133.EnableExpressionEditor = false;
            gridViewTextBoxColumn133.HeaderText = "Celular";
            gridViewTextBoxColumn133.Name = "column21";
            gridViewTextBoxColumn133.Width = 100;
            gridViewTextBoxColumn134.EnableExpressionEditor = false;
            gridViewTextBoxColumn134.HeaderText = "Whatsapp";
            gridViewTextBoxColumn134.Name = "column22";
            gridViewTextBoxColumn134.Width = 100;
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn113);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn114);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn115);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn116);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn117);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn118);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn119);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn120);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn121);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn122);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn123);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn124);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn125);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn126);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn127);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn128);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn129);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn130);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn131);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn132);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn133);
            this.radGridAnalisedeVendas.MasterTemplate.Columns.Add(gridViewTextBoxColumn134);
            this.radGridAnalisedeVendas.MasterTemplate.EnableFiltering = true;
            this.radGridAnalisedeVendas.Name = "radGridAnalisedeVendas";
            this.radGridAnalisedeVendas.ReadOnly = true;
            this.radGridAnalisedeVendas.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.radGridAnalisedeVendas.Size = new System.Drawing.Size(1361, 349);
            this.radGridAnalisedeVendas.TabIndex = 5;
            this.radGridAnalisedeVendas.Text = "radGridView1";
            // 
            // GuiaPedidos
            // 
            this.GuiaPedidos.Controls.Add(this.painelGrade);
            this.GuiaPedidos.Location = new System.Drawing.Point(1, 45);
            this.GuiaPedidos.Name = "GuiaPedidos";
            this.GuiaPedidos.Size = new System.Drawing.Size(1361, 349);
            this.GuiaPedidos.TabIndex = 22;
            this.GuiaPedidos.Text = "Análise dos pedidos";
            // 
            // DicaRelatorio
            // 
            this.DicaRelatorio.IsBalloon = true;
            this.DicaRelatorio.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info;
            this.DicaRelatorio.ToolTipTitle = "Dica";
            // 
            // FormRelatPedidoArvore
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1363, 549);
            this.Controls.Add(this.c1DockingTab1);
            this.Controls.Add(this.painelParametros);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormRelatPedidoArvore";
            this.Text = "Relatório de pedidos";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormRelatPedidoArvore_Load);
            this.painelParametros.ResumeLayout(false);
            this.painelParametros.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).EndInit();
            this.c1DockingTab1.ResumeLayout(false);
            this.GuiaProdutos.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeProdutos)).EndInit();
            this.GuiaCurvaProdutos.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeCurvaProdutos)).EndInit();
            this.GuiaCurvaABCCliente.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeCurvaClientes)).EndInit();
            this.GuiaAnaliseFamilia.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeFamilia)).EndInit();
            this.GuiaPedidosEmissao.ResumeLayout(false);
            this.GuiaPedidosCliente.ResumeLayout(false);
            this.GuiaPedidosSituacao.ResumeLayout(false);
            this.GuiaPedidosCidade.ResumeLayout(false);
            this.GuiaPedidosEstado.ResumeLayout(false);
            this.GuiaPedidosMoeda.ResumeLayout(false);
            this.GuiaPedidosRepresentante.ResumeLayout(false);
            this.GuiaPedidosCP.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.radGridCP.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridCP)).EndInit();
            this.GuiaLiberacoes.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.radGridLiberacoes.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridLiberacoes)).EndInit();
            this.GuiaMetaSegmento.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.radGridMeta.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridMeta)).EndInit();
            this.GuiaAnaliseVendas.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.radGridAnalisedeVendas.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radGridAnalisedeVendas)).EndInit();
            this.GuiaPedidos.ResumeLayout(false);
            this.ResumeLayout(false);

        }
    }
}
