using C1.Win.C1FlexGrid;
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Imaging;
using C1.Win.C1Input;
using C1.Win.C1InputPanel;
using C1.Win.C1Command;

namespace Belvebex
{
    public partial class FormReceitaDespesa : Form
    {

        /// <summary>
        /// Layout is suspended first and resumed last, so controls are arranged only once.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormReceitaDespesa));
            this.painelParametros = new System.Windows.Forms.Panel();
            this.LblGrupoEmpresa = new System.Windows.Forms.Label();
            this.cbGrupoEmpresas = new System.Windows.Forms.ComboBox();
            this.ckResumoBancario = new System.Windows.Forms.CheckBox();
            this.check_setor = new System.Windows.Forms.CheckBox();
            this.txtContaCusto = new C1.Win.C1Input.C1TextBox();
            this.label6 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.cbSituacao = new System.Windows.Forms.ComboBox();
            this.label4 = new System.Windows.Forms.Label();
            this.cbTipoDespesa = new System.Windows.Forms.ComboBox();
            this.TxtParteNome = new C1.Win.C1Input.C1TextBox();
            this.LblFornecedor = new System.Windows.Forms.Label();
            this.Check_receitas = new System.Windows.Forms.CheckBox();
            this.bt_retirarCores = new System.Windows.Forms.Button();
            this.LblFiltroData = new System.Windows.Forms.Label();
            this.cbFiltrarData = new System.Windows.Forms.ComboBox();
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
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.ToolTipBelvebex = new System.Windows.Forms.ToolTip(this.components);
            this.painelDespesa = new System.Windows.Forms.Panel();
            this.c1DockingTab1 = new C1.Win.C1Command.C1DockingTab();
            this.GuiaFinanceiro = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeFinanceiro = new System.Windows.Forms.Panel();
            this.GuiaAgrupador = new C1.Win.C1Command.C1DockingTabPage();
            this.painelAgrupador = new System.Windows.Forms.Panel();
            this.c1InputPanel1 = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaSintetico = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeSintetico = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaAnalitico = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeAnalitico = new C1.Win.C1InputPanel.C1InputPanel();
            this.colorDialog1 = new System.Windows.Forms.ColorDialog();
            this.painelParametros.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtContaCusto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtParteNome)).BeginInit();
            this.painelDespesa.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).BeginInit();
            this.c1DockingTab1.SuspendLayout();
            this.GuiaFinanceiro.SuspendLayout();
            this.GuiaAgrupador.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel1)).BeginInit();
            this.GuiaSintetico.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeSintetico)).BeginInit();
            this.GuiaAnalitico.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeAnalitico)).BeginInit();
            this.SuspendLayout();
            // 
            // painelParametros
            // 
            this.painelParametros.AccessibleRole = System.Windows.Forms.AccessibleRole.None;
            this.painelParametros.BackColor = System.Drawing.Color.White;
            this.painelParametros.Controls.Add(this.LblGrupoEmpresa);
            this.painelParametros.Controls.Add(this.cbGrupoEmpresas);
            this.painelParametros.Controls.Add(this.ckResumoBancario);
            this.painelParametros.Controls.Add(this.check_setor);
            this.painelParametros.Controls.Add(this.txtContaCusto);
            this.painelParametros.Controls.Add(this.label6);
            this.painelParametros.Controls.Add(this.label5);
            this.painelParametros.Controls.Add(this.cbSituacao);
            this.painelParametros.Controls.Add(this.label4);
            this.painelParametros.Controls.Add(this.cbTipoDespesa);
            this.painelParametros.Controls.Add(this.TxtParteNome);
            this.painelParametros.Controls.Add(this.LblFornecedor);
            this.painelParametros.Controls.Add(this.Check_receitas);
            this.painelParametros.Controls.Add(this.bt_retirarCores);
            this.painelParametros.Controls.Add(this.LblFiltroData);
            this.painelParametros.Controls.Add(this.cbFiltrarData);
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
            this.painelParametros.Size = new System.Drawing.Size(1241, 91);
            this.painelParametros.TabIndex = 20;
            // 
            // LblGrupoEmpresa
            // 
            this.LblGrupoEmpresa.AutoSize = true;
            this.LblGrupoEmpresa.BackColor = System.Drawing.Color.White;
            this.LblGrupoEmpresa.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.LblGrupoEmpresa.Location = new System.Drawing.Point(3, 68);
            this.LblGrupoEmpresa.Name = "LblGrupoEmpresa";
            this.LblGrupoEmpresa.Size = new System.Drawing.Size(116, 13);
            this.LblGrupoEmpresa.TabIndex = 178;
            this.LblGrupoEmpresa.Text = "Grupo de empresas";
            // 
            // cbGrupoEmpresas
            // 
            this.cbGrupoEmpresas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbGrupoEmpresas.FormattingEnabled = true;
            this.cbGrupoEmpresas.Location = new System.Drawing.Point(125, 63);
            this.cbGrupoEmpresas.Name = "cbGrupoEmpresas";
            this.cbGrupoEmpresas.Size = new System.Drawing.Size(202, 21);
            this.cbGrupoEmpresas.TabIndex = 177;
            // 
            // ckResumoBancario
            // 
            this.ckResumoBancario.AutoSize = true;
            this.ckResumoBancario.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.ckResumoBancario.Location = new System.Drawing.Point(514, 39);
            this.ckResumoBancario.Name = "ckResumoBancario";
            this.ckResumoBancario.Size = new System.Drawing.Size(171, 17);
            this.ckResumoBancario.TabIndex = 176;
            this.ckResumoBancario.Text = "Mostrar Resumo Bancário";
            this.ckResumoBancario.UseVisualStyleBackColor = true;
            // 
            // check_setor
            // 
            this.check_setor.AutoSize = true;
            this.check_setor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.check_setor.Location = new System.Drawing.Point(514, 13);
            this.check_setor.Name = "check_setor";
            this.check_setor.Size = new System.Drawing.Size(113, 17);
            this.check_setor.TabIndex = 175;
            this.check_setor.Text = "Mostrar setores";
            this.check_setor.UseVisualStyleBackColor = true;
            this.check_setor.CheckedChanged += new System.EventHandler(this.check_setor_CheckedChanged);
            // 
            // txtContaCusto
            // 
            this.txtContaCusto.BackColor = System.Drawing.Color.White;
            this.txtContaCusto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtContaCusto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtContaCusto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.txtContaCusto.Location = new System.Drawing.Point(414, 64);
            this.txtContaCusto.MaxLength = 50;
            this.txtContaCusto.Name = "txtContaCusto";
            this.txtContaCusto.Size = new System.Drawing.Size(94, 18);
            this.txtContaCusto.TabIndex = 174;
            this.txtContaCusto.Tag = null;
            this.ToolTipBelvebex.SetToolTip(this.txtContaCusto, "Você pode utilizar parte do nome do fornecedor ou colaborador para a pesquisa");
            this.txtContaCusto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.White;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.label6.Location = new System.Drawing.Point(332, 66);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(76, 13);
            this.label6.TabIndex = 173;
            this.label6.Text = "Conta Custo";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.White;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.label5.Location = new System.Drawing.Point(297, 40);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(57, 13);
            this.label5.TabIndex = 172;
            this.label5.Text = "Situação";
            // 
            // cbSituacao
            // 
            this.cbSituacao.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.cbSituacao.FormattingEnabled = true;
            this.cbSituacao.Location = new System.Drawing.Point(360, 37);
            this.cbSituacao.Name = "cbSituacao";
            this.cbSituacao.Size = new System.Drawing.Size(148, 21);
            this.cbSituacao.TabIndex = 171;
            this.ToolTipBelvebex.SetToolTip(this.cbSituacao, "Escolhe como o relatório deve filtrar a situação dos titulos");
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.White;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.label4.Location = new System.Drawing.Point(5, 40);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(83, 13);
            this.label4.TabIndex = 170;
            this.label4.Text = "Tipo despesa";
            // 
            // cbTipoDespesa
            // 
            this.cbTipoDespesa.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.cbTipoDespesa.FormattingEnabled = true;
            this.cbTipoDespesa.Location = new System.Drawing.Point(94, 37);
            this.cbTipoDespesa.Name = "cbTipoDespesa";
            this.cbTipoDespesa.Size = new System.Drawing.Size(165, 21);
            this.cbTipoDespesa.TabIndex = 169;
            this.ToolTipBelvebex.SetToolTip(this.cbTipoDespesa, "Escolhe como o relatório deve filtrar o tipo das despesas");
            // 
            // TxtParteNome
            // 
            this.TxtParteNome.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtParteNome.BackColor = System.Drawing.Color.White;
            this.TxtParteNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtParteNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtParteNome.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.TxtParteNome.Location = new System.Drawing.Point(993, 38);
            this.TxtParteNome.MaxLength = 50;
            this.TxtParteNome.Name = "TxtParteNome";
            this.TxtParteNome.Size = new System.Drawing.Size(236, 18);
            this.TxtParteNome.TabIndex = 168;
            this.TxtParteNome.Tag = null;
            this.ToolTipBelvebex.SetToolTip(this.TxtParteNome, "Você pode utilizar parte do nome do fornecedor ou colaborador para a pesquisa");
            this.TxtParteNome.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblFornecedor
            // 
            this.LblFornecedor.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblFornecedor.AutoSize = true;
            this.LblFornecedor.BackColor = System.Drawing.Color.White;
            this.LblFornecedor.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.LblFornecedor.Location = new System.Drawing.Point(844, 40);
            this.LblFornecedor.Name = "LblFornecedor";
            this.LblFornecedor.Size = new System.Drawing.Size(145, 13);
            this.LblFornecedor.TabIndex = 35;
            this.LblFornecedor.Text = "Fornecedor/Colaborador";
            // 
            // Check_receitas
            // 
            this.Check_receitas.AutoSize = true;
            this.Check_receitas.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.Check_receitas.Location = new System.Drawing.Point(514, 65);
            this.Check_receitas.Name = "Check_receitas";
            this.Check_receitas.Size = new System.Drawing.Size(117, 17);
            this.Check_receitas.TabIndex = 34;
            this.Check_receitas.Text = "Mostrar receitas";
            this.Check_receitas.UseVisualStyleBackColor = true;
            this.Check_receitas.CheckedChanged += new System.EventHandler(this.Check_receitas_CheckedChanged);
            // 
            // bt_retirarCores
            // 
            this.bt_retirarCores.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_retirarCores.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.bt_retirarCores.Location = new System.Drawing.Point(1084, 60);
            this.bt_retirarCores.Name = "bt_retirarCores";
            this.bt_retirarCores.Size = new System.Drawing.Size(53, 29);
            this.bt_retirarCores.TabIndex = 33;
            this.bt_retirarCores.Text = "Cores";
            this.ToolTipBelvebex.SetToolTip(this.bt_retirarCores, "Utilize a remoção de cores para imprimir a planilha em preto e branco");
            this.bt_retirarCores.UseVisualStyleBackColor = true;
            this.bt_retirarCores.Click += new System.EventHandler(this.bt_retirarCores_Click);
            // 
            // LblFiltroData
            // 
            this.LblFiltroData.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LblFiltroData.AutoSize = true;
            this.LblFiltroData.BackColor = System.Drawing.Color.White;
            this.LblFiltroData.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.LblFiltroData.Location = new System.Drawing.Point(703, 14);
            this.LblFiltroData.Name = "LblFiltroData";
            this.LblFiltroData.Size = new System.Drawing.Size(68, 13);
            this.LblFiltroData.TabIndex = 32;
            this.LblFiltroData.Text = "Filtrar data";
            // 
            // cbFiltrarData
            // 
            this.cbFiltrarData.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbFiltrarData.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.cbFiltrarData.FormattingEnabled = true;
            this.cbFiltrarData.Location = new System.Drawing.Point(774, 11);
            this.cbFiltrarData.Name = "cbFiltrarData";
            this.cbFiltrarData.Size = new System.Drawing.Size(160, 21);
            this.cbFiltrarData.TabIndex = 31;
            this.ToolTipBelvebex.SetToolTip(this.cbFiltrarData, "Escolhe como o relatório deve filtrar a data das despesas");
            // 
            // label1
            // 
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.White;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.label1.Location = new System.Drawing.Point(39, 15);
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
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.label2.Location = new System.Drawing.Point(1103, 15);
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
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.label3.Location = new System.Drawing.Point(936, 15);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(52, 13);
            this.label3.TabIndex = 28;
            this.label3.Text = "Período";
            // 
            // cbFilial
            // 
            this.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFilial.FormattingEnabled = true;
            this.cbFilial.Location = new System.Drawing.Point(94, 12);
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.Size = new System.Drawing.Size(414, 21);
            this.cbFilial.TabIndex = 25;
            // 
            // data_final
            // 
            this.data_final.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.data_final.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_final.Location = new System.Drawing.Point(1121, 12);
            this.data_final.Name = "data_final";
            this.data_final.Size = new System.Drawing.Size(104, 20);
            this.data_final.TabIndex = 27;
            // 
            // data_inicial
            // 
            this.data_inicial.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.data_inicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.data_inicial.Location = new System.Drawing.Point(989, 12);
            this.data_inicial.Name = "data_inicial";
            this.data_inicial.Size = new System.Drawing.Size(104, 20);
            this.data_inicial.TabIndex = 26;
            // 
            // bt_expandir
            // 
            this.bt_expandir.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_expandir.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.bt_expandir.Location = new System.Drawing.Point(1013, 60);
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
            this.bt_contrair.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.bt_contrair.Location = new System.Drawing.Point(942, 60);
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
            this.BtImprimir_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.BtImprimir_1.Image = ((System.Drawing.Image)(resources.GetObject("BtImprimir_1.Image")));
            this.BtImprimir_1.Location = new System.Drawing.Point(1183, 60);
            this.BtImprimir_1.Name = "BtImprimir_1";
            this.BtImprimir_1.Size = new System.Drawing.Size(44, 29);
            this.BtImprimir_1.TabIndex = 22;
            this.BtImprimir_1.UseVisualStyleBackColor = true;
            this.BtImprimir_1.Click += new System.EventHandler(this.BtImprimir_1_Click);
            // 
            // BtExportarExcel_1
            // 
            this.BtExportarExcel_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.BtExportarExcel_1.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel_1.Image")));
            this.BtExportarExcel_1.Location = new System.Drawing.Point(1138, 60);
            this.BtExportarExcel_1.Name = "BtExportarExcel_1";
            this.BtExportarExcel_1.Size = new System.Drawing.Size(44, 29);
            this.BtExportarExcel_1.TabIndex = 17;
            this.ToolTipBelvebex.SetToolTip(this.BtExportarExcel_1, "Exporte a planilha para o excel");
            this.BtExportarExcel_1.UseVisualStyleBackColor = true;
            this.BtExportarExcel_1.Click += new System.EventHandler(this.BtExportarExcel_1_Click);
            // 
            // BtGerarConsulta_1
            // 
            this.BtGerarConsulta_1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtGerarConsulta_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.BtGerarConsulta_1.Location = new System.Drawing.Point(835, 60);
            this.BtGerarConsulta_1.Name = "BtGerarConsulta_1";
            this.BtGerarConsulta_1.Size = new System.Drawing.Size(100, 29);
            this.BtGerarConsulta_1.TabIndex = 16;
            this.BtGerarConsulta_1.Text = "Gerar Consulta";
            this.BtGerarConsulta_1.UseVisualStyleBackColor = true;
            this.BtGerarConsulta_1.Click += new System.EventHandler(this.BtGerarConsulta_1_Click);
            // 
            // ToolTipBelvebex
            // 
            this.ToolTipBelvebex.AutomaticDelay = 1000;
            this.ToolTipBelvebex.ShowAlways = true;
            // 
            // painelDespesa
            // 
            this.painelDespesa.Controls.Add(this.c1DockingTab1);
            this.painelDespesa.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelDespesa.Location = new System.Drawing.Point(0, 91);
            this.painelDespesa.Name = "painelDespesa";
            this.painelDespesa.Size = new System.Drawing.Size(1241, 472);
            this.painelDespesa.TabIndex = 21;
            // 
            // c1DockingTab1
            // 
            this.c1DockingTab1.Controls.Add(this.GuiaFinanceiro);
            this.c1DockingTab1.Controls.Add(this.GuiaAgrupador);
            this.c1DockingTab1.Controls.Add(this.GuiaSintetico);
            this.c1DockingTab1.Controls.Add(this.GuiaAnalitico);
            this.c1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1DockingTab1.Indent = 0;
            this.c1DockingTab1.Location = new System.Drawing.Point(0, 0);
            this.c1DockingTab1.MultiLine = true;
            this.c1DockingTab1.Name = "c1DockingTab1";
            this.c1DockingTab1.SelectedIndex = 3;
            this.c1DockingTab1.Size = new System.Drawing.Size(1241, 472);
            this.c1DockingTab1.TabIndex = 2;
            this.c1DockingTab1.TabsSpacing = 5;
            this.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
            this.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
            this.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
            // 
            // GuiaFinanceiro
            // 
            this.GuiaFinanceiro.Controls.Add(this.painelGradeFinanceiro);
            this.GuiaFinanceiro.Location = new System.Drawing.Point(1, 24);
            this.GuiaFinanceiro.Name = "GuiaFinanceiro";
            this.GuiaFinanceiro.Size = new System.Drawing.Size(1239, 447);
            this.GuiaFinanceiro.TabIndex = 25;
            this.GuiaFinanceiro.Text = "Financeiro";
            // 
            // painelGradeFinanceiro
            // 
            this.painelGradeFinanceiro.BackColor = System.Drawing.Color.White;
            this.painelGradeFinanceiro.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeFinanceiro.Location = new System.Drawing.Point(0, 0);
            this.painelGradeFinanceiro.Name = "painelGradeFinanceiro";
            this.painelGradeFinanceiro.Size = new System.Drawing.Size(1239, 447);
            this.painelGradeFinanceiro.TabIndex = 29;
            // 
            // GuiaAgrupador
            // 
            this.GuiaAgrupador.Controls.Add(this.painelAgrupador);
            this.GuiaAgrupador.Controls.Add(this.c1InputPanel1);
            this.GuiaAgrupador.Location = new System.Drawing.Point(1, 24);
            this.GuiaAgrupador.Name = "GuiaAgrupador";
            this.GuiaAgrupador.Size = new System.Drawing.Size(1239, 447);
            this.GuiaAgrupador.TabIndex = 24;
            this.GuiaAgrupador.Text = "Agrupador";
            // 
            // painelAgrupador
            // 
            this.painelAgrupador.BackColor = System.Drawing.Color.White;
            this.painelAgrupador.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelAgrupador.Location = new System.Drawing.Point(0, 0);
            this.painelAgrupador.Name = "painelAgrupador";
            this.painelAgrupador.Size = new System.Drawing.Size(1239, 447);
            this.painelAgrupador.TabIndex = 28;
            // 
            // c1InputPanel1
            // 
            this.c1InputPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1InputPanel1.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.c1InputPanel1.Location = new System.Drawing.Point(0, 0);
            this.c1InputPanel1.Name = "c1InputPanel1";
            this.c1InputPanel1.Size = new System.Drawing.Size(1239, 447);
            this.c1InputPanel1.TabIndex = 27;
            // 
            // GuiaSintetico
            // 
            this.GuiaSintetico.Controls.Add(this.painelGradeSintetico);
            this.GuiaSintetico.Location = new System.Drawing.Point(1, 24);
            this.GuiaSintetico.Name = "GuiaSintetico";
            this.GuiaSintetico.Size = new System.Drawing.Size(1239, 447);
            this.GuiaSintetico.TabIndex = 23;
            this.GuiaSintetico.Text = "Sintético";
            // 
            // painelGradeSintetico
            // 
            this.painelGradeSintetico.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeSintetico.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelGradeSintetico.Location = new System.Drawing.Point(0, 0);
            this.painelGradeSintetico.Name = "painelGradeSintetico";
            this.painelGradeSintetico.Size = new System.Drawing.Size(1239, 447);
            this.painelGradeSintetico.TabIndex = 28;
            // 
            // GuiaAnalitico
            // 
            this.GuiaAnalitico.Controls.Add(this.painelGradeAnalitico);
            this.GuiaAnalitico.Location = new System.Drawing.Point(1, 24);
            this.GuiaAnalitico.Name = "GuiaAnalitico";
            this.GuiaAnalitico.Size = new System.Drawing.Size(1239, 447);
            this.GuiaAnalitico.TabIndex = 22;
            this.GuiaAnalitico.Text = "Analítico";
            // 
            // painelGradeAnalitico
            // 
            this.painelGradeAnalitico.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGradeAnalitico.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.painelGradeAnalitico.Location = new System.Drawing.Point(0, 0);
            this.painelGradeAnalitico.Name = "painelGradeAnalitico";
            this.painelGradeAnalitico.Size = new System.Drawing.Size(1239, 447);
            this.painelGradeAnalitico.TabIndex = 26;
            // 
            // FormReceitaDespesa
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1241, 563);
            this.Controls.Add(this.painelDespesa);
            this.Controls.Add(this.painelParametros);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormReceitaDespesa";
            this.Text = "Relatório de custos do exercício";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormReceitaDespesa_Load);
            this.painelParametros.ResumeLayout(false);
            this.painelParametros.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtContaCusto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtParteNome)).EndInit();
            this.painelDespesa.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1DockingTab1)).EndInit();
            this.c1DockingTab1.ResumeLayout(false);
            this.GuiaFinanceiro.ResumeLayout(false);
            this.GuiaAgrupador.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel1)).EndInit();
            this.GuiaSintetico.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeSintetico)).EndInit();
            this.GuiaAnalitico.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.painelGradeAnalitico)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
