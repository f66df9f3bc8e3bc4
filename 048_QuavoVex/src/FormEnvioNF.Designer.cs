namespace QuavoVex
{
    partial class FormEnvioNF
    {
        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormEnvioNF));
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.GuiaNFe = new C1.Win.C1Command.C1DockingTab();
            this.guiaNFeLote = new C1.Win.C1Command.C1DockingTabPage();
            this.c1StatusBar1 = new C1.Win.C1Ribbon.C1StatusBar();
            this.lbMensagemStatus = new C1.Win.C1Ribbon.RibbonLabel();
            this.btCertificadoDigital = new C1.Win.C1Ribbon.RibbonButton();
            this.btVerificarCon = new C1.Win.C1Ribbon.RibbonButton();
            this.btVersaoBib = new C1.Win.C1Ribbon.RibbonButton();
            this.painelResumoNFeLote = new System.Windows.Forms.Panel();
            this.panelResumoEmail = new System.Windows.Forms.Panel();
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.toolStripLabel1 = new System.Windows.Forms.ToolStripLabel();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.btSalvarResumoEmail = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            this.btFecharResumoEmail = new System.Windows.Forms.ToolStripButton();
            this.tlResumoEmail = new System.Windows.Forms.TableLayoutPanel();
            this.painelMenuNFeLote = new System.Windows.Forms.Panel();
            this.btNovoLote = new C1.Win.C1Input.C1Button();
            this.btImprimir = new C1.Win.C1Input.C1Button();
            this.btXMLDanfe = new C1.Win.C1Input.C1Button();
            this.btGerarPDFlote = new C1.Win.C1Input.C1Button();
            this.btEnviarEmail = new C1.Win.C1Input.C1Button();
            this.btBuscarNFautorizadas = new C1.Win.C1Input.C1Button();
            this.ImgBarra = new System.Windows.Forms.PictureBox();
            this.codBarraLote = new C1.Win.C1BarCode.C1BarCode();
            this.gbLotesSemValidacao = new System.Windows.Forms.GroupBox();
            this.btConsultaLote = new C1.Win.C1Input.C1Button();
            this.cbConsultaLote = new System.Windows.Forms.ComboBox();
            this.label8 = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.cbTpEmissao = new System.Windows.Forms.ComboBox();
            this.gbNFeLote = new System.Windows.Forms.GroupBox();
            this.txtNFinicial = new C1.Win.C1Input.C1TextBox();
            this.txtSerieLote = new C1.Win.C1Input.C1TextBox();
            this.txtNFfinal = new C1.Win.C1Input.C1TextBox();
            this.btGerarNFeLote = new C1.Win.C1Input.C1Button();
            this.lbSerieLote = new System.Windows.Forms.Label();
            this.lbNFfinal = new System.Windows.Forms.Label();
            this.lbNFinicial = new System.Windows.Forms.Label();
            this.GuiaXml = new C1.Win.C1Command.C1DockingTabPage();
            this.painelBackupXML = new System.Windows.Forms.Panel();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.label1 = new System.Windows.Forms.Label();
            this.btGerarLoteBackup = new System.Windows.Forms.Button();
            this.txtNotaFinal = new System.Windows.Forms.TextBox();
            this.txtNotaInicial = new System.Windows.Forms.TextBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.tbCliente = new System.Windows.Forms.TextBox();
            this.label5 = new System.Windows.Forms.Label();
            this.btProcessar = new System.Windows.Forms.Button();
            this.LblPeriodo = new System.Windows.Forms.Label();
            this.DataFinal_1 = new System.Windows.Forms.DateTimePicker();
            this.DataInicial_1 = new System.Windows.Forms.DateTimePicker();
            this.LblEmpresa = new System.Windows.Forms.Label();
            this.CbEmpresa = new System.Windows.Forms.ComboBox();
            this.BarraProgresso = new System.Windows.Forms.ProgressBar();
            this.LblPeriodoFinal = new System.Windows.Forms.Label();
            this.guiaAssinatura = new C1.Win.C1Command.C1DockingTabPage();
            this.groupBox5 = new System.Windows.Forms.GroupBox();
            this.tbInativaIni = new C1.Win.C1Input.C1TextBox();
            this.tbInativaSerie = new C1.Win.C1Input.C1TextBox();
            this.tbInativaFin = new C1.Win.C1Input.C1TextBox();
            this.btInativar = new C1.Win.C1Input.C1Button();
            this.label6 = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.btCriarProtNFe = new C1.Win.C1Input.C1Button();
            this.btAssinar = new C1.Win.C1Input.C1Button();
            this.groupBox4 = new System.Windows.Forms.GroupBox();
            this.txtSerieAssinatura = new C1.Win.C1Input.C1TextBox();
            this.txtNFassinatura = new C1.Win.C1Input.C1TextBox();
            this.toolTipLote = new System.Windows.Forms.ToolTip(this.components);
            this.folderDialog = new System.Windows.Forms.FolderBrowserDialog();
            ((System.ComponentModel.ISupportInitialize)(this.GuiaNFe)).BeginInit();
            this.GuiaNFe.SuspendLayout();
            this.guiaNFeLote.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1StatusBar1)).BeginInit();
            this.painelResumoNFeLote.SuspendLayout();
            this.panelResumoEmail.SuspendLayout();
            this.toolStrip1.SuspendLayout();
            this.painelMenuNFeLote.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ImgBarra)).BeginInit();
            this.gbLotesSemValidacao.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.gbNFeLote.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtNFinicial)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSerieLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNFfinal)).BeginInit();
            this.GuiaXml.SuspendLayout();
            this.painelBackupXML.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.guiaAssinatura.SuspendLayout();
            this.groupBox5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbInativaIni)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbInativaSerie)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbInativaFin)).BeginInit();
            this.groupBox4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtSerieAssinatura)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNFassinatura)).BeginInit();
            this.SuspendLayout();
            // 
            // GuiaNFe
            // 
            this.GuiaNFe.Controls.Add(this.guiaNFeLote);
            this.GuiaNFe.Controls.Add(this.GuiaXml);
            this.GuiaNFe.Controls.Add(this.guiaAssinatura);
            this.GuiaNFe.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GuiaNFe.Location = new System.Drawing.Point(0, 0);
            this.GuiaNFe.Name = "GuiaNFe";
            this.GuiaNFe.Size = new System.Drawing.Size(847, 535);
            this.GuiaNFe.TabIndex = 2;
            this.GuiaNFe.TabsSpacing = 5;
            this.GuiaNFe.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2010;
            this.GuiaNFe.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue;
            this.GuiaNFe.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue;
            // 
            // guiaNFeLote
            // 
            this.guiaNFeLote.Controls.Add(this.c1StatusBar1);
            this.guiaNFeLote.Controls.Add(this.painelResumoNFeLote);
            this.guiaNFeLote.Controls.Add(this.painelMenuNFeLote);
            this.guiaNFeLote.Location = new System.Drawing.Point(1, 24);
            this.guiaNFeLote.Name = "guiaNFeLote";
            this.guiaNFeLote.Size = new System.Drawing.Size(845, 510);
            this.guiaNFeLote.TabIndex = 1;
            this.guiaNFeLote.Text = "NFe Dpec Lote";
            // 
            // c1StatusBar1
            // 
            this.c1StatusBar1.LeftPaneItems.Add(this.lbMensagemStatus);
            this.c1StatusBar1.Name = "c1StatusBar1";
            this.c1StatusBar1.RightPaneItems.Add(this.btCertificadoDigital);
            this.c1StatusBar1.RightPaneItems.Add(this.btVerificarCon);
            this.c1StatusBar1.RightPaneItems.Add(this.btVersaoBib);
            // 
            // lbMensagemStatus
            // 
            this.lbMensagemStatus.ID = "lbMensagemStatus";
            // 
            // btCertificadoDigital
            // 
            this.btCertificadoDigital.ID = "btCertificadoDigital";
            this.btCertificadoDigital.SmallImage = ((System.Drawing.Image)(resources.GetObject("btCertificadoDigital.SmallImage")));
            this.btCertificadoDigital.Text = "Certificado";
            this.btCertificadoDigital.ToolTip = "Informações do certificado";
            this.btCertificadoDigital.Click += new System.EventHandler(this.btCertificadoDigital_Click);
            // 
            // btVerificarCon
            // 
            this.btVerificarCon.ID = "btVerificarCon";
            this.btVerificarCon.SmallImage = global::QuavoVex.Properties.Resources.server_connect;
            this.btVerificarCon.Text = "Conexão";
            this.btVerificarCon.ToolTip = "Verificar Conexão com o Serviço de Recepção de NF-e";
            this.btVerificarCon.Click += new System.EventHandler(this.btVerificarCon_Click);
            // 
            // btVersaoBib
            // 
            this.btVersaoBib.ID = "btVersaoBib";
            this.btVersaoBib.SmallImage = global::QuavoVex.Properties.Resources.book_open;
            this.btVersaoBib.Text = "Bibliotecas";
            this.btVersaoBib.ToolTip = "Verificar a Versão da Biblioteca";
            this.btVersaoBib.Click += new System.EventHandler(this.btVersaoBib_Click);
            // 
            // painelResumoNFeLote
            // 
            this.painelResumoNFeLote.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.painelResumoNFeLote.BackColor = System.Drawing.Color.Silver;
            this.painelResumoNFeLote.Controls.Add(this.panelResumoEmail);
            this.painelResumoNFeLote.Location = new System.Drawing.Point(0, 136);
            this.painelResumoNFeLote.Name = "painelResumoNFeLote";
            this.painelResumoNFeLote.Size = new System.Drawing.Size(845, 353);
            this.painelResumoNFeLote.TabIndex = 3;
            // 
            // panelResumoEmail
            // 
            this.panelResumoEmail.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelResumoEmail.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panelResumoEmail.Controls.Add(this.toolStrip1);
            this.panelResumoEmail.Controls.Add(this.tlResumoEmail);
            this.panelResumoEmail.Location = new System.Drawing.Point(0, 3);
            this.panelResumoEmail.Name = "panelResumoEmail";
            this.panelResumoEmail.Size = new System.Drawing.Size(843, 349);
            this.panelResumoEmail.TabIndex = 4;
            this.panelResumoEmail.Visible = false;
            // 
            // toolStrip1
            // 
            this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripLabel1,
            this.toolStripSeparator1,
            this.btSalvarResumoEmail,
            this.toolStripSeparator2,
            this.btFecharResumoEmail});
            this.toolStrip1.Location = new System.Drawing.Point(0, 0);
            this.toolStrip1.Name = "toolStrip1";
            this.toolStrip1.Size = new System.Drawing.Size(843, 25);
            this.toolStrip1.TabIndex = 150;
            this.toolStrip1.Text = "toolStrip1";
            // 
            // toolStripLabel1
            // 
            this.toolStripLabel1.Font = new System.Drawing.Font("Segoe UI", 9F, System.Drawing.FontStyle.Bold);
            this.toolStripLabel1.Name = "toolStripLabel1";
            this.toolStripLabel1.Size = new System.Drawing.Size(161, 22);
            this.toolStripLabel1.Text = "Resumo de Envios de E-mail";
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(6, 25);
            // 
            // btSalvarResumoEmail
            // 
            this.btSalvarResumoEmail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btSalvarResumoEmail.Image = global::QuavoVex.Properties.Resources.disk;
            this.btSalvarResumoEmail.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btSalvarResumoEmail.Name = "btSalvarResumoEmail";
            this.btSalvarResumoEmail.Size = new System.Drawing.Size(23, 22);
            this.btSalvarResumoEmail.Text = "Salvar Conteúdo da Grade de Resumo";
            this.btSalvarResumoEmail.Click += new System.EventHandler(this.btSalvarResumoEmail_Click);
            // 
            // toolStripSeparator2
            // 
            this.toolStripSeparator2.Name = "toolStripSeparator2";
            this.toolStripSeparator2.Size = new System.Drawing.Size(6, 25);
            // 
            // btFecharResumoEmail
            // 
            this.btFecharResumoEmail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btFecharResumoEmail.Image = global::QuavoVex.Properties.Resources.cross;
            this.btFecharResumoEmail.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btFecharResumoEmail.Name = "btFecharResumoEmail";
            this.btFecharResumoEmail.Size = new System.Drawing.Size(23, 22);
            this.btFecharResumoEmail.Text = "Fechar Grade de Resumo";
            this.btFecharResumoEmail.Click += new System.EventHandler(this.btFecharResumoEmail_Click);
            // 
            // tlResumoEmail
            // 
            this.tlResumoEmail.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tlResumoEmail.ColumnCount = 1;
            this.tlResumoEmail.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlResumoEmail.Location = new System.Drawing.Point(3, 28);
            this.tlResumoEmail.Name = "tlResumoEmail";
            this.tlResumoEmail.RowCount = 1;
            this.tlResumoEmail.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlResumoEmail.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 344F));
            this.tlResumoEmail.Size = new System.Drawing.Size(839, 344);
            this.tlResumoEmail.TabIndex = 149;
            // 
            // painelMenuNFeLote
            // 
            this.painelMenuNFeLote.BackColor = System.Drawing.Color.White;
            this.painelMenuNFeLote.Controls.Add(this.btNovoLote);
            this.painelMenuNFeLote.Controls.Add(this.btImprimir);
            this.painelMenuNFeLote.Controls.Add(this.btXMLDanfe);
            this.painelMenuNFeLote.Controls.Add(this.btGerarPDFlote);
            this.painelMenuNFeLote.Controls.Add(this.btEnviarEmail);
            this.painelMenuNFeLote.Controls.Add(this.btBuscarNFautorizadas);
            this.painelMenuNFeLote.Controls.Add(this.ImgBarra);
            this.painelMenuNFeLote.Controls.Add(this.codBarraLote);
            this.painelMenuNFeLote.Controls.Add(this.gbLotesSemValidacao);
            this.painelMenuNFeLote.Controls.Add(this.groupBox1);
            this.painelMenuNFeLote.Controls.Add(this.gbNFeLote);
            this.painelMenuNFeLote.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelMenuNFeLote.Location = new System.Drawing.Point(0, 0);
            this.painelMenuNFeLote.Name = "painelMenuNFeLote";
            this.painelMenuNFeLote.Size = new System.Drawing.Size(845, 130);
            this.painelMenuNFeLote.TabIndex = 0;
            // 
            // btNovoLote
            // 
            this.btNovoLote.Image = global::QuavoVex.Properties.Resources.novolote;
            this.btNovoLote.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btNovoLote.Location = new System.Drawing.Point(446, 71);
            this.btNovoLote.Name = "btNovoLote";
            this.btNovoLote.Size = new System.Drawing.Size(24, 23);
            this.btNovoLote.TabIndex = 90;
            this.toolTipLote.SetToolTip(this.btNovoLote, "Novo Lote");
            this.btNovoLote.UseVisualStyleBackColor = true;
            this.btNovoLote.Click += new System.EventHandler(this.btNovoLote_Click);
            // 
            // btImprimir
            // 
            this.btImprimir.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btImprimir.Image = global::QuavoVex.Properties.Resources.printer;
            this.btImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btImprimir.Location = new System.Drawing.Point(693, 4);
            this.btImprimir.Name = "btImprimir";
            this.btImprimir.Size = new System.Drawing.Size(147, 22);
            this.btImprimir.TabIndex = 30;
            this.btImprimir.Text = "Imprimir";
            this.btImprimir.UseVisualStyleBackColor = true;
            this.btImprimir.Click += new System.EventHandler(this.btImprimir_Click);
            // 
            // btXMLDanfe
            // 
            this.btXMLDanfe.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btXMLDanfe.Enabled = false;
            this.btXMLDanfe.Image = global::QuavoVex.Properties.Resources.script_code;
            this.btXMLDanfe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btXMLDanfe.Location = new System.Drawing.Point(693, 28);
            this.btXMLDanfe.Name = "btXMLDanfe";
            this.btXMLDanfe.Size = new System.Drawing.Size(147, 22);
            this.btXMLDanfe.TabIndex = 40;
            this.btXMLDanfe.Text = "Gerar XML Danfe";
            this.btXMLDanfe.UseVisualStyleBackColor = true;
            this.btXMLDanfe.Click += new System.EventHandler(this.btXMLDanfe_Click);
            // 
            // btGerarPDFlote
            // 
            this.btGerarPDFlote.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btGerarPDFlote.Enabled = false;
            this.btGerarPDFlote.Image = global::QuavoVex.Properties.Resources.pdf;
            this.btGerarPDFlote.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btGerarPDFlote.Location = new System.Drawing.Point(693, 52);
            this.btGerarPDFlote.Name = "btGerarPDFlote";
            this.btGerarPDFlote.Size = new System.Drawing.Size(147, 22);
            this.btGerarPDFlote.TabIndex = 50;
            this.btGerarPDFlote.Text = "Gerar PDF";
            this.btGerarPDFlote.UseVisualStyleBackColor = true;
            this.btGerarPDFlote.Click += new System.EventHandler(this.btGerarPDFlote_Click);
            // 
            // btEnviarEmail
            // 
            this.btEnviarEmail.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btEnviarEmail.Enabled = false;
            this.btEnviarEmail.Image = global::QuavoVex.Properties.Resources.email;
            this.btEnviarEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btEnviarEmail.Location = new System.Drawing.Point(693, 76);
            this.btEnviarEmail.Name = "btEnviarEmail";
            this.btEnviarEmail.Size = new System.Drawing.Size(147, 22);
            this.btEnviarEmail.TabIndex = 60;
            this.btEnviarEmail.Text = "Enviar E-mail NFe";
            this.btEnviarEmail.UseVisualStyleBackColor = true;
            this.btEnviarEmail.Click += new System.EventHandler(this.btEnviarEmail_Click);
            // 
            // btBuscarNFautorizadas
            // 
            this.btBuscarNFautorizadas.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btBuscarNFautorizadas.Image = global::QuavoVex.Properties.Resources.page_find;
            this.btBuscarNFautorizadas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btBuscarNFautorizadas.Location = new System.Drawing.Point(693, 100);
            this.btBuscarNFautorizadas.Name = "btBuscarNFautorizadas";
            this.btBuscarNFautorizadas.Size = new System.Drawing.Size(147, 22);
            this.btBuscarNFautorizadas.TabIndex = 70;
            this.btBuscarNFautorizadas.Text = "Consultar NFs Aut.";
            this.toolTipLote.SetToolTip(this.btBuscarNFautorizadas, "Consultar Notas Fiscais Autorizadas");
            this.btBuscarNFautorizadas.UseVisualStyleBackColor = true;
            this.btBuscarNFautorizadas.Click += new System.EventHandler(this.btBuscarNFautorizadas_Click);
            // 
            // ImgBarra
            // 
            this.ImgBarra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.ImgBarra.Location = new System.Drawing.Point(479, 4);
            this.ImgBarra.Name = "ImgBarra";
            this.ImgBarra.Size = new System.Drawing.Size(19, 11);
            this.ImgBarra.TabIndex = 141;
            this.ImgBarra.TabStop = false;
            this.ImgBarra.Visible = false;
            // 
            // codBarraLote
            // 
            this.codBarraLote.BackColor = System.Drawing.SystemColors.Control;
            this.codBarraLote.CodeType = C1.Win.C1BarCode.CodeTypeEnum.PDF417;
            this.codBarraLote.Location = new System.Drawing.Point(451, 20);
            this.codBarraLote.Name = "codBarraLote";
            this.codBarraLote.Size = new System.Drawing.Size(47, 6);
            this.codBarraLote.TabIndex = 41;
            this.codBarraLote.Visible = false;
            // 
            // gbLotesSemValidacao
            // 
            this.gbLotesSemValidacao.Controls.Add(this.btConsultaLote);
            this.gbLotesSemValidacao.Controls.Add(this.cbConsultaLote);
            this.gbLotesSemValidacao.Controls.Add(this.label8);
            this.gbLotesSemValidacao.ForeColor = System.Drawing.Color.MidnightBlue;
            this.gbLotesSemValidacao.Location = new System.Drawing.Point(233, 6);
            this.gbLotesSemValidacao.Name = "gbLotesSemValidacao";
            this.gbLotesSemValidacao.Size = new System.Drawing.Size(210, 55);
            this.gbLotesSemValidacao.TabIndex = 10;
            this.gbLotesSemValidacao.TabStop = false;
            this.gbLotesSemValidacao.Text = " Lotes sem validação";
            // 
            // btConsultaLote
            // 
            this.btConsultaLote.Enabled = false;
            this.btConsultaLote.Location = new System.Drawing.Point(129, 21);
            this.btConsultaLote.Name = "btConsultaLote";
            this.btConsultaLote.Size = new System.Drawing.Size(67, 22);
            this.btConsultaLote.TabIndex = 12;
            this.btConsultaLote.Text = "Consultar";
            this.btConsultaLote.UseVisualStyleBackColor = true;
            this.btConsultaLote.Click += new System.EventHandler(this.btConsultaLote_Click);
            // 
            // cbConsultaLote
            // 
            this.cbConsultaLote.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbConsultaLote.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbConsultaLote.Enabled = false;
            this.cbConsultaLote.FormattingEnabled = true;
            this.cbConsultaLote.Location = new System.Drawing.Point(46, 21);
            this.cbConsultaLote.Name = "cbConsultaLote";
            this.cbConsultaLote.Size = new System.Drawing.Size(77, 21);
            this.cbConsultaLote.TabIndex = 11;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.Location = new System.Drawing.Point(12, 26);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(28, 13);
            this.label8.TabIndex = 32;
            this.label8.Text = "Lote";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.cbTpEmissao);
            this.groupBox1.ForeColor = System.Drawing.Color.MidnightBlue;
            this.groupBox1.Location = new System.Drawing.Point(11, 6);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(216, 55);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = " Tipo de Emissão de NFe ";
            // 
            // cbTpEmissao
            // 
            this.cbTpEmissao.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbTpEmissao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbTpEmissao.Enabled = false;
            this.cbTpEmissao.FormattingEnabled = true;
            this.cbTpEmissao.Items.AddRange(new object[] {
            "1 - Normal",
            "2 - Contingência FS",
            "3 - Contingência SCAN",
            "4 - DPEC",
            "5 - Contigência FS-DA"});
            this.cbTpEmissao.Location = new System.Drawing.Point(26, 21);
            this.cbTpEmissao.Name = "cbTpEmissao";
            this.cbTpEmissao.Size = new System.Drawing.Size(164, 21);
            this.cbTpEmissao.TabIndex = 1;
            // 
            // gbNFeLote
            // 
            this.gbNFeLote.Controls.Add(this.txtNFinicial);
            this.gbNFeLote.Controls.Add(this.txtSerieLote);
            this.gbNFeLote.Controls.Add(this.txtNFfinal);
            this.gbNFeLote.Controls.Add(this.btGerarNFeLote);
            this.gbNFeLote.Controls.Add(this.lbSerieLote);
            this.gbNFeLote.Controls.Add(this.lbNFfinal);
            this.gbNFeLote.Controls.Add(this.lbNFinicial);
            this.gbNFeLote.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.gbNFeLote.ForeColor = System.Drawing.Color.MidnightBlue;
            this.gbNFeLote.Location = new System.Drawing.Point(11, 65);
            this.gbNFeLote.Name = "gbNFeLote";
            this.gbNFeLote.Size = new System.Drawing.Size(432, 45);
            this.gbNFeLote.TabIndex = 20;
            this.gbNFeLote.TabStop = false;
            this.gbNFeLote.Text = " Lote 0 ";
            // 
            // txtNFinicial
            // 
            this.txtNFinicial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtNFinicial.Enabled = false;
            this.txtNFinicial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtNFinicial.Location = new System.Drawing.Point(60, 16);
            this.txtNFinicial.MaxLength = 8;
            this.txtNFinicial.Name = "txtNFinicial";
            this.txtNFinicial.Size = new System.Drawing.Size(74, 18);
            this.txtNFinicial.TabIndex = 21;
            this.txtNFinicial.Tag = null;
            this.txtNFinicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtNFinicial.TextDetached = true;
            // 
            // txtSerieLote
            // 
            this.txtSerieLote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtSerieLote.Enabled = false;
            this.txtSerieLote.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtSerieLote.Location = new System.Drawing.Point(309, 16);
            this.txtSerieLote.MaxLength = 2;
            this.txtSerieLote.Name = "txtSerieLote";
            this.txtSerieLote.Size = new System.Drawing.Size(19, 18);
            this.txtSerieLote.TabIndex = 23;
            this.txtSerieLote.Tag = null;
            this.txtSerieLote.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtSerieLote.TextDetached = true;
            // 
            // txtNFfinal
            // 
            this.txtNFfinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtNFfinal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtNFfinal.Location = new System.Drawing.Point(192, 16);
            this.txtNFfinal.MaxLength = 8;
            this.txtNFfinal.Name = "txtNFfinal";
            this.txtNFfinal.Size = new System.Drawing.Size(74, 18);
            this.txtNFfinal.TabIndex = 22;
            this.txtNFfinal.Tag = null;
            this.txtNFfinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtNFfinal.TextDetached = true;
            this.txtNFfinal.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtNFfinal_KeyPress);
            // 
            // btGerarNFeLote
            // 
            this.btGerarNFeLote.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btGerarNFeLote.Location = new System.Drawing.Point(334, 14);
            this.btGerarNFeLote.Name = "btGerarNFeLote";
            this.btGerarNFeLote.Size = new System.Drawing.Size(91, 22);
            this.btGerarNFeLote.TabIndex = 24;
            this.btGerarNFeLote.Text = "Gerar NFe Lote";
            this.btGerarNFeLote.UseVisualStyleBackColor = true;
            this.btGerarNFeLote.Click += new System.EventHandler(this.btGerarNFeLote_Click);
            // 
            // lbSerieLote
            // 
            this.lbSerieLote.AutoSize = true;
            this.lbSerieLote.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbSerieLote.Location = new System.Drawing.Point(272, 18);
            this.lbSerieLote.Name = "lbSerieLote";
            this.lbSerieLote.Size = new System.Drawing.Size(31, 13);
            this.lbSerieLote.TabIndex = 34;
            this.lbSerieLote.Text = "Série";
            // 
            // lbNFfinal
            // 
            this.lbNFfinal.AutoSize = true;
            this.lbNFfinal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbNFfinal.Location = new System.Drawing.Point(140, 18);
            this.lbNFfinal.Name = "lbNFfinal";
            this.lbNFfinal.Size = new System.Drawing.Size(46, 13);
            this.lbNFfinal.TabIndex = 32;
            this.lbNFfinal.Text = "NF Final";
            // 
            // lbNFinicial
            // 
            this.lbNFinicial.AutoSize = true;
            this.lbNFinicial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbNFinicial.Location = new System.Drawing.Point(3, 18);
            this.lbNFinicial.Name = "lbNFinicial";
            this.lbNFinicial.Size = new System.Drawing.Size(51, 13);
            this.lbNFinicial.TabIndex = 31;
            this.lbNFinicial.Text = "NF Inicial";
            // 
            // GuiaXml
            // 
            this.GuiaXml.Controls.Add(this.painelBackupXML);
            this.GuiaXml.Location = new System.Drawing.Point(1, 24);
            this.GuiaXml.Name = "GuiaXml";
            this.GuiaXml.Size = new System.Drawing.Size(845, 510);
            this.GuiaXml.TabIndex = 2;
            this.GuiaXml.TabStop = false;
            this.GuiaXml.TabVisible = false;
            this.GuiaXml.Text = "Backup XML";
            // 
            // painelBackupXML
            // 
            this.painelBackupXML.BackColor = System.Drawing.Color.White;
            this.painelBackupXML.Controls.Add(this.groupBox3);
            this.painelBackupXML.Controls.Add(this.groupBox2);
            this.painelBackupXML.Controls.Add(this.BarraProgresso);
            this.painelBackupXML.Controls.Add(this.LblPeriodoFinal);
            this.painelBackupXML.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelBackupXML.Location = new System.Drawing.Point(0, 0);
            this.painelBackupXML.Name = "painelBackupXML";
            this.painelBackupXML.Size = new System.Drawing.Size(845, 510);
            this.painelBackupXML.TabIndex = 0;
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.label1);
            this.groupBox3.Controls.Add(this.btGerarLoteBackup);
            this.groupBox3.Controls.Add(this.txtNotaFinal);
            this.groupBox3.Controls.Add(this.txtNotaInicial);
            this.groupBox3.Location = new System.Drawing.Point(11, 178);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(532, 91);
            this.groupBox3.TabIndex = 32;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Gerar Lote de Intervalo de Notas Fiscais";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.Black;
            this.label1.Location = new System.Drawing.Point(112, 46);
            this.label1.Name = "label1";
            this.label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.label1.Size = new System.Drawing.Size(14, 13);
            this.label1.TabIndex = 35;
            this.label1.Text = "à";
            // 
            // btGerarLoteBackup
            // 
            this.btGerarLoteBackup.Location = new System.Drawing.Point(209, 43);
            this.btGerarLoteBackup.Name = "btGerarLoteBackup";
            this.btGerarLoteBackup.Size = new System.Drawing.Size(270, 23);
            this.btGerarLoteBackup.TabIndex = 40;
            this.btGerarLoteBackup.Text = "Processar";
            this.btGerarLoteBackup.UseVisualStyleBackColor = true;
            this.btGerarLoteBackup.Click += new System.EventHandler(this.btGerarLoteBackup_Click);
            // 
            // txtNotaFinal
            // 
            this.txtNotaFinal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtNotaFinal.Location = new System.Drawing.Point(129, 43);
            this.txtNotaFinal.MaxLength = 8;
            this.txtNotaFinal.Name = "txtNotaFinal";
            this.txtNotaFinal.Size = new System.Drawing.Size(74, 20);
            this.txtNotaFinal.TabIndex = 35;
            this.txtNotaFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // txtNotaInicial
            // 
            this.txtNotaInicial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtNotaInicial.Location = new System.Drawing.Point(34, 43);
            this.txtNotaInicial.MaxLength = 8;
            this.txtNotaInicial.Name = "txtNotaInicial";
            this.txtNotaInicial.Size = new System.Drawing.Size(74, 20);
            this.txtNotaInicial.TabIndex = 33;
            this.txtNotaInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.tbCliente);
            this.groupBox2.Controls.Add(this.label5);
            this.groupBox2.Controls.Add(this.btProcessar);
            this.groupBox2.Controls.Add(this.LblPeriodo);
            this.groupBox2.Controls.Add(this.DataFinal_1);
            this.groupBox2.Controls.Add(this.DataInicial_1);
            this.groupBox2.Controls.Add(this.LblEmpresa);
            this.groupBox2.Controls.Add(this.CbEmpresa);
            this.groupBox2.Location = new System.Drawing.Point(11, 14);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(532, 148);
            this.groupBox2.TabIndex = 31;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Gerar Backup do XML";
            // 
            // tbCliente
            // 
            this.tbCliente.Location = new System.Drawing.Point(115, 90);
            this.tbCliente.Name = "tbCliente";
            this.tbCliente.Size = new System.Drawing.Size(104, 20);
            this.tbCliente.TabIndex = 37;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.ForeColor = System.Drawing.Color.Black;
            this.label5.Location = new System.Drawing.Point(59, 93);
            this.label5.Name = "label5";
            this.label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.label5.Size = new System.Drawing.Size(46, 13);
            this.label5.TabIndex = 36;
            this.label5.Text = "Cliente";
            // 
            // btProcessar
            // 
            this.btProcessar.Location = new System.Drawing.Point(115, 116);
            this.btProcessar.Name = "btProcessar";
            this.btProcessar.Size = new System.Drawing.Size(236, 23);
            this.btProcessar.TabIndex = 35;
            this.btProcessar.Text = "Processar";
            this.btProcessar.UseVisualStyleBackColor = true;
            this.btProcessar.Click += new System.EventHandler(this.btProcessar_Click);
            // 
            // LblPeriodo
            // 
            this.LblPeriodo.AutoSize = true;
            this.LblPeriodo.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblPeriodo.ForeColor = System.Drawing.Color.Black;
            this.LblPeriodo.Location = new System.Drawing.Point(59, 67);
            this.LblPeriodo.Name = "LblPeriodo";
            this.LblPeriodo.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.LblPeriodo.Size = new System.Drawing.Size(50, 13);
            this.LblPeriodo.TabIndex = 34;
            this.LblPeriodo.Text = "Período";
            // 
            // DataFinal_1
            // 
            this.DataFinal_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataFinal_1.Location = new System.Drawing.Point(247, 63);
            this.DataFinal_1.Name = "DataFinal_1";
            this.DataFinal_1.Size = new System.Drawing.Size(104, 20);
            this.DataFinal_1.TabIndex = 33;
            // 
            // DataInicial_1
            // 
            this.DataInicial_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataInicial_1.Location = new System.Drawing.Point(115, 63);
            this.DataInicial_1.Name = "DataInicial_1";
            this.DataInicial_1.Size = new System.Drawing.Size(104, 20);
            this.DataInicial_1.TabIndex = 32;
            // 
            // LblEmpresa
            // 
            this.LblEmpresa.AutoSize = true;
            this.LblEmpresa.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblEmpresa.ForeColor = System.Drawing.Color.Black;
            this.LblEmpresa.Location = new System.Drawing.Point(22, 39);
            this.LblEmpresa.Name = "LblEmpresa";
            this.LblEmpresa.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.LblEmpresa.Size = new System.Drawing.Size(87, 13);
            this.LblEmpresa.TabIndex = 31;
            this.LblEmpresa.Text = "Empresa/Filial";
            // 
            // CbEmpresa
            // 
            this.CbEmpresa.BackColor = System.Drawing.Color.White;
            this.CbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.CbEmpresa.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.CbEmpresa.ForeColor = System.Drawing.Color.Black;
            this.CbEmpresa.FormattingEnabled = true;
            this.CbEmpresa.Location = new System.Drawing.Point(115, 36);
            this.CbEmpresa.MaxDropDownItems = 14;
            this.CbEmpresa.Name = "CbEmpresa";
            this.CbEmpresa.Size = new System.Drawing.Size(383, 21);
            this.CbEmpresa.TabIndex = 30;
            // 
            // BarraProgresso
            // 
            this.BarraProgresso.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.BarraProgresso.Location = new System.Drawing.Point(0, 481);
            this.BarraProgresso.Name = "BarraProgresso";
            this.BarraProgresso.Size = new System.Drawing.Size(845, 29);
            this.BarraProgresso.TabIndex = 30;
            // 
            // LblPeriodoFinal
            // 
            this.LblPeriodoFinal.AutoSize = true;
            this.LblPeriodoFinal.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblPeriodoFinal.ForeColor = System.Drawing.Color.Black;
            this.LblPeriodoFinal.Location = new System.Drawing.Point(265, 70);
            this.LblPeriodoFinal.Name = "LblPeriodoFinal";
            this.LblPeriodoFinal.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.LblPeriodoFinal.Size = new System.Drawing.Size(14, 13);
            this.LblPeriodoFinal.TabIndex = 28;
            this.LblPeriodoFinal.Text = "à";
            // 
            // guiaAssinatura
            // 
            this.guiaAssinatura.BackColor = System.Drawing.Color.White;
            this.guiaAssinatura.Controls.Add(this.groupBox5);
            this.guiaAssinatura.Controls.Add(this.btCriarProtNFe);
            this.guiaAssinatura.Controls.Add(this.btAssinar);
            this.guiaAssinatura.Controls.Add(this.groupBox4);
            this.guiaAssinatura.Location = new System.Drawing.Point(1, 24);
            this.guiaAssinatura.Name = "guiaAssinatura";
            this.guiaAssinatura.Size = new System.Drawing.Size(845, 510);
            this.guiaAssinatura.TabBackColor = System.Drawing.Color.White;
            this.guiaAssinatura.TabBackColorSelected = System.Drawing.Color.LightSteelBlue;
            this.guiaAssinatura.TabIndex = 3;
            this.guiaAssinatura.TabStop = false;
            this.guiaAssinatura.TabVisible = false;
            this.guiaAssinatura.Text = "Utilidades NFe";
            // 
            // groupBox5
            // 
            this.groupBox5.BackColor = System.Drawing.SystemColors.ButtonHighlight;
            this.groupBox5.Controls.Add(this.tbInativaIni);
            this.groupBox5.Controls.Add(this.tbInativaSerie);
            this.groupBox5.Controls.Add(this.tbInativaFin);
            this.groupBox5.Controls.Add(this.btInativar);
            this.groupBox5.Controls.Add(this.label6);
            this.groupBox5.Controls.Add(this.label7);
            this.groupBox5.Controls.Add(this.label9);
            this.groupBox5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.groupBox5.ForeColor = System.Drawing.Color.MidnightBlue;
            this.groupBox5.Location = new System.Drawing.Point(14, 140);
            this.groupBox5.Name = "groupBox5";
            this.groupBox5.Size = new System.Drawing.Size(432, 45);
            this.groupBox5.TabIndex = 21;
            this.groupBox5.TabStop = false;
            this.groupBox5.Text = "Inutilização por faixa de notas";
            // 
            // tbInativaIni
            // 
            this.tbInativaIni.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tbInativaIni.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbInativaIni.Location = new System.Drawing.Point(60, 16);
            this.tbInativaIni.MaxLength = 8;
            this.tbInativaIni.Name = "tbInativaIni";
            this.tbInativaIni.Size = new System.Drawing.Size(74, 18);
            this.tbInativaIni.TabIndex = 21;
            this.tbInativaIni.Tag = null;
            this.tbInativaIni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.tbInativaIni.TextDetached = true;
            // 
            // tbInativaSerie
            // 
            this.tbInativaSerie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tbInativaSerie.Enabled = false;
            this.tbInativaSerie.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbInativaSerie.Location = new System.Drawing.Point(309, 16);
            this.tbInativaSerie.MaxLength = 2;
            this.tbInativaSerie.Name = "tbInativaSerie";
            this.tbInativaSerie.Size = new System.Drawing.Size(19, 18);
            this.tbInativaSerie.TabIndex = 23;
            this.tbInativaSerie.Tag = null;
            this.tbInativaSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.tbInativaSerie.TextDetached = true;
            // 
            // tbInativaFin
            // 
            this.tbInativaFin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tbInativaFin.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbInativaFin.Location = new System.Drawing.Point(192, 16);
            this.tbInativaFin.MaxLength = 8;
            this.tbInativaFin.Name = "tbInativaFin";
            this.tbInativaFin.Size = new System.Drawing.Size(74, 18);
            this.tbInativaFin.TabIndex = 22;
            this.tbInativaFin.Tag = null;
            this.tbInativaFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.tbInativaFin.TextDetached = true;
            // 
            // btInativar
            // 
            this.btInativar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btInativar.Location = new System.Drawing.Point(334, 14);
            this.btInativar.Name = "btInativar";
            this.btInativar.Size = new System.Drawing.Size(91, 22);
            this.btInativar.TabIndex = 24;
            this.btInativar.Text = "Inutilizar";
            this.btInativar.UseVisualStyleBackColor = true;
            this.btInativar.Click += new System.EventHandler(this.btInativar_Click);
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.Location = new System.Drawing.Point(272, 18);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(31, 13);
            this.label6.TabIndex = 34;
            this.label6.Text = "Série";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.Location = new System.Drawing.Point(140, 18);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(46, 13);
            this.label7.TabIndex = 32;
            this.label7.Text = "NF Final";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.Location = new System.Drawing.Point(3, 18);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(51, 13);
            this.label9.TabIndex = 31;
            this.label9.Text = "NF Inicial";
            // 
            // btCriarProtNFe
            // 
            this.btCriarProtNFe.Location = new System.Drawing.Point(129, 81);
            this.btCriarProtNFe.Name = "btCriarProtNFe";
            this.btCriarProtNFe.Size = new System.Drawing.Size(108, 23);
            this.btCriarProtNFe.TabIndex = 2;
            this.btCriarProtNFe.Text = "Criar protNFe";
            this.btCriarProtNFe.UseVisualStyleBackColor = true;
            this.btCriarProtNFe.Click += new System.EventHandler(this.btCriarProtNFe_Click);
            // 
            // btAssinar
            // 
            this.btAssinar.Location = new System.Drawing.Point(14, 81);
            this.btAssinar.Name = "btAssinar";
            this.btAssinar.Size = new System.Drawing.Size(108, 23);
            this.btAssinar.TabIndex = 1;
            this.btAssinar.Text = "Assinar XML";
            this.btAssinar.UseVisualStyleBackColor = true;
            this.btAssinar.Click += new System.EventHandler(this.btAssinar_Click);
            // 
            // groupBox4
            // 
            this.groupBox4.BackColor = System.Drawing.Color.White;
            this.groupBox4.Controls.Add(this.txtSerieAssinatura);
            this.groupBox4.Controls.Add(this.txtNFassinatura);
            this.groupBox4.ForeColor = System.Drawing.Color.MidnightBlue;
            this.groupBox4.Location = new System.Drawing.Point(14, 9);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(223, 66);
            this.groupBox4.TabIndex = 0;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = " Nota Fiscal / Série ";
            // 
            // txtSerieAssinatura
            // 
            this.txtSerieAssinatura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtSerieAssinatura.Location = new System.Drawing.Point(162, 28);
            this.txtSerieAssinatura.MaxLength = 2;
            this.txtSerieAssinatura.Name = "txtSerieAssinatura";
            this.txtSerieAssinatura.Size = new System.Drawing.Size(44, 18);
            this.txtSerieAssinatura.TabIndex = 1;
            this.txtSerieAssinatura.Tag = null;
            this.txtSerieAssinatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // txtNFassinatura
            // 
            this.txtNFassinatura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtNFassinatura.Location = new System.Drawing.Point(18, 28);
            this.txtNFassinatura.MaxLength = 8;
            this.txtNFassinatura.Name = "txtNFassinatura";
            this.txtNFassinatura.Size = new System.Drawing.Size(138, 18);
            this.txtNFassinatura.TabIndex = 0;
            this.txtNFassinatura.Tag = null;
            this.txtNFassinatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // toolTipLote
            // 
            this.toolTipLote.AutoPopDelay = 5000;
            this.toolTipLote.InitialDelay = 100;
            this.toolTipLote.ReshowDelay = 100;
            // 
            // FormEnvioNF
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.ClientSize = new System.Drawing.Size(847, 535);
            this.Controls.Add(this.GuiaNFe);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "FormEnvioNF";
            this.Text = "NFe Dpec Belvebex";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FormEnvioNF_FormClosed);
            this.Load += new System.EventHandler(this.FormEnvioNF_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.FormEnvioNF_KeyDown);
            ((System.ComponentModel.ISupportInitialize)(this.GuiaNFe)).EndInit();
            this.GuiaNFe.ResumeLayout(false);
            this.guiaNFeLote.ResumeLayout(false);
            this.guiaNFeLote.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1StatusBar1)).EndInit();
            this.painelResumoNFeLote.ResumeLayout(false);
            this.panelResumoEmail.ResumeLayout(false);
            this.panelResumoEmail.PerformLayout();
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            this.painelMenuNFeLote.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ImgBarra)).EndInit();
            this.gbLotesSemValidacao.ResumeLayout(false);
            this.gbLotesSemValidacao.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.gbNFeLote.ResumeLayout(false);
            this.gbNFeLote.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.txtNFinicial)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtSerieLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNFfinal)).EndInit();
            this.GuiaXml.ResumeLayout(false);
            this.painelBackupXML.ResumeLayout(false);
            this.painelBackupXML.PerformLayout();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.guiaAssinatura.ResumeLayout(false);
            this.groupBox5.ResumeLayout(false);
            this.groupBox5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbInativaIni)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbInativaSerie)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbInativaFin)).EndInit();
            this.groupBox4.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.txtSerieAssinatura)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNFassinatura)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
