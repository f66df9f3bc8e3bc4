namespace Belvebex
{
    partial class FormConsultaMovtoEstoque
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormConsultaMovtoEstoque));
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.cbMovimento = new C1.Win.C1List.C1Combo();
            this.label4 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.tbHistorico = new C1.Win.C1Input.C1TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.txtConsPedido = new C1.Win.C1Input.C1TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.txtLote = new C1.Win.C1Input.C1TextBox();
            this.BtImprimir_1 = new System.Windows.Forms.Button();
            this.BtExportarExcel_1 = new System.Windows.Forms.Button();
            this.DataFinal_1 = new System.Windows.Forms.DateTimePicker();
            this.label14 = new System.Windows.Forms.Label();
            this.label15 = new System.Windows.Forms.Label();
            this.DataInicial_1 = new System.Windows.Forms.DateTimePicker();
            this.LblEntrada = new System.Windows.Forms.Label();
            this.LblSaida = new System.Windows.Forms.Label();
            this.panel3 = new System.Windows.Forms.Panel();
            this.LegendaSaida = new System.Windows.Forms.Panel();
            this.BtOutrasInformacoes = new C1.Win.C1Input.C1Button();
            this.LblDocumento = new System.Windows.Forms.Label();
            this.TxtDocumento = new C1.Win.C1Input.C1TextBox();
            this.cbTipoProduto = new C1.Win.C1List.C1Combo();
            this.LblTipoProduto = new System.Windows.Forms.Label();
            this.TxtCodigoProduto = new C1.Win.C1Input.C1TextBox();
            this.cbEstoque = new C1.Win.C1List.C1Combo();
            this.LblEstoque = new System.Windows.Forms.Label();
            this.LblPartedoNome = new System.Windows.Forms.Label();
            this.TxtParteNome = new C1.Win.C1Input.C1TextBox();
            this.BtConsultar = new C1.Win.C1Input.C1Button();
            this.cbProduto = new C1.Win.C1List.C1Combo();
            this.LblProduto = new System.Windows.Forms.Label();
            this.cbFamilia = new C1.Win.C1List.C1Combo();
            this.LblFamilia = new System.Windows.Forms.Label();
            this.cbGrupoProduto = new C1.Win.C1List.C1Combo();
            this.LblGrupo = new System.Windows.Forms.Label();
            this.cbFilial = new C1.Win.C1List.C1Combo();
            this.LblFilial = new System.Windows.Forms.Label();
            this.painelEstoque = new System.Windows.Forms.Panel();
            this.painelRodape = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.grupoOutrasInformacoes = new System.Windows.Forms.GroupBox();
            this.LblOBS = new System.Windows.Forms.Label();
            this.TxtOBS = new C1.Win.C1Input.C1TextBox();
            this.LblLocalConsumo = new System.Windows.Forms.Label();
            this.TxtLocalConsumo = new C1.Win.C1Input.C1TextBox();
            this.LblFilialLote = new System.Windows.Forms.Label();
            this.TxtFilialLote = new C1.Win.C1Input.C1TextBox();
            this.LblLoteContabil = new System.Windows.Forms.Label();
            this.TxtLoteContabil = new C1.Win.C1Input.C1TextBox();
            this.LblContaCusto = new System.Windows.Forms.Label();
            this.TxtContaCusto = new C1.Win.C1Input.C1TextBox();
            this.LblPercIPI = new System.Windows.Forms.Label();
            this.TxtPercIPI = new C1.Win.C1Input.C1TextBox();
            this.LblPercICMS = new System.Windows.Forms.Label();
            this.TxtPercICMS = new C1.Win.C1Input.C1TextBox();
            this.LblRequisicao = new System.Windows.Forms.Label();
            this.TxtRequisicao = new C1.Win.C1Input.C1TextBox();
            this.LblAviso = new System.Windows.Forms.Label();
            this.TxtAviso = new C1.Win.C1Input.C1TextBox();
            this.LblNF = new System.Windows.Forms.Label();
            this.TxtNotaFiscal = new C1.Win.C1Input.C1TextBox();
            this.LblPedido = new System.Windows.Forms.Label();
            this.TxtPedido = new C1.Win.C1Input.C1TextBox();
            this.LblIpTerminal = new System.Windows.Forms.Label();
            this.TxtIPTerminal = new C1.Win.C1Input.C1TextBox();
            this.LblLogin = new System.Windows.Forms.Label();
            this.TxtLogin = new C1.Win.C1Input.C1TextBox();
            this.LblSeqEntradaSaida = new System.Windows.Forms.Label();
            this.TxtSeqEntradaSaida = new C1.Win.C1Input.C1TextBox();
            this.LblSeqMovto = new System.Windows.Forms.Label();
            this.TxtSeqMovto = new C1.Win.C1Input.C1TextBox();
            this.LblDataSistema = new System.Windows.Forms.Label();
            this.TxtDataSistema = new C1.Win.C1Input.C1TextBox();
            this.panel2 = new System.Windows.Forms.Panel();
            this.grupoLoteFabril = new System.Windows.Forms.GroupBox();
            this.LblDataFabricacao = new System.Windows.Forms.Label();
            this.TxtDataFabricacao = new C1.Win.C1Input.C1TextBox();
            this.LblValidade = new System.Windows.Forms.Label();
            this.TxtDataValidade = new C1.Win.C1Input.C1TextBox();
            this.LblLote = new System.Windows.Forms.Label();
            this.TxtLoteFabricacao = new C1.Win.C1Input.C1TextBox();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.painelCabecalho.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbMovimento)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbHistorico)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtConsPedido)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDocumento)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTipoProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCodigoProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEstoque)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtParteNome)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFamilia)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGrupoProduto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFilial)).BeginInit();
            this.painelRodape.SuspendLayout();
            this.panel1.SuspendLayout();
            this.grupoOutrasInformacoes.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtOBS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLocalConsumo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFilialLote)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLoteContabil)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtContaCusto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtPercIPI)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtPercICMS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtRequisicao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtAviso)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtNotaFiscal)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtPedido)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtIPTerminal)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLogin)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtSeqEntradaSaida)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtSeqMovto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDataSistema)).BeginInit();
            this.panel2.SuspendLayout();
            this.grupoLoteFabril.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDataFabricacao)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDataValidade)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLoteFabricacao)).BeginInit();
            this.SuspendLayout();
            // 
            // painelCabecalho
            // 
            this.painelCabecalho.BackColor = System.Drawing.Color.White;
            this.painelCabecalho.Controls.Add(this.cbMovimento);
            this.painelCabecalho.Controls.Add(this.label4);
            this.painelCabecalho.Controls.Add(this.label3);
            this.painelCabecalho.Controls.Add(this.tbHistorico);
            this.painelCabecalho.Controls.Add(this.label2);
            this.painelCabecalho.Controls.Add(this.txtConsPedido);
            this.painelCabecalho.Controls.Add(this.label1);
            this.painelCabecalho.Controls.Add(this.txtLote);
            this.painelCabecalho.Controls.Add(this.BtImprimir_1);
            this.painelCabecalho.Controls.Add(this.BtExportarExcel_1);
            this.painelCabecalho.Controls.Add(this.DataFinal_1);
            this.painelCabecalho.Controls.Add(this.label14);
            this.painelCabecalho.Controls.Add(this.label15);
            this.painelCabecalho.Controls.Add(this.DataInicial_1);
            this.painelCabecalho.Controls.Add(this.LblEntrada);
            this.painelCabecalho.Controls.Add(this.LblSaida);
            this.painelCabecalho.Controls.Add(this.panel3);
            this.painelCabecalho.Controls.Add(this.LegendaSaida);
            this.painelCabecalho.Controls.Add(this.BtOutrasInformacoes);
            this.painelCabecalho.Controls.Add(this.LblDocumento);
            this.painelCabecalho.Controls.Add(this.TxtDocumento);
            this.painelCabecalho.Controls.Add(this.cbTipoProduto);
            this.painelCabecalho.Controls.Add(this.LblTipoProduto);
            this.painelCabecalho.Controls.Add(this.TxtCodigoProduto);
            this.painelCabecalho.Controls.Add(this.cbEstoque);
            this.painelCabecalho.Controls.Add(this.LblEstoque);
            this.painelCabecalho.Controls.Add(this.LblPartedoNome);
            this.painelCabecalho.Controls.Add(this.TxtParteNome);
            this.painelCabecalho.Controls.Add(this.BtConsultar);
            this.painelCabecalho.Controls.Add(this.cbProduto);
            this.painelCabecalho.Controls.Add(this.LblProduto);
            this.painelCabecalho.Controls.Add(this.cbFamilia);
            this.painelCabecalho.Controls.Add(this.LblFamilia);
            this.painelCabecalho.Controls.Add(this.cbGrupoProduto);
            this.painelCabecalho.Controls.Add(this.LblGrupo);
            this.painelCabecalho.Controls.Add(this.cbFilial);
            this.painelCabecalho.Controls.Add(this.LblFilial);
            this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new System.Drawing.Size(1219, 119);
            this.painelCabecalho.TabIndex = 1;
            // 
            // cbMovimento
            // 
            this.cbMovimento.AddItemSeparator = ';';
            this.cbMovimento.AutoCompletion = true;
            this.cbMovimento.AutoDropDown = true;
            this.cbMovimento.AutoSelect = true;
            this.cbMovimento.AutoSize = false;
            this.cbMovimento.Caption = "";
            this.cbMovimento.CaptionHeight = 14;
            this.cbMovimento.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbMovimento.ColumnCaptionHeight = 14;
            this.cbMovimento.ColumnFooterHeight = 14;
            this.cbMovimento.ContentHeight = 12;
            this.cbMovimento.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbMovimento.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbMovimento.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbMovimento.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbMovimento.EditorHeight = 12;
            this.cbMovimento.Images.Add(((System.Drawing.Image)(resources.GetObject("cbMovimento.Images"))));
            this.cbMovimento.ItemHeight = 15;
            this.cbMovimento.Location = new System.Drawing.Point(533, 93);
            this.cbMovimento.MatchEntryTimeout = ((long)(2000));
            this.cbMovimento.MaxDropDownItems = ((short)(5));
            this.cbMovimento.MaxLength = 32767;
            this.cbMovimento.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbMovimento.Name = "cbMovimento";
            this.cbMovimento.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbMovimento.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbMovimento.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbMovimento.Size = new System.Drawing.Size(147, 18);
            this.cbMovimento.TabIndex = 190;
            this.cbMovimento.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbMovimento.PropBag = resources.GetString("cbMovimento.PropBag");
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label4.Location = new System.Drawing.Point(433, 98);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(94, 13);
            this.label4.TabIndex = 191;
            this.label4.Text = "Entradas / Saídas";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(190, 88);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(48, 13);
            this.label3.TabIndex = 189;
            this.label3.Text = "Histórico";
            // 
            // tbHistorico
            // 
            this.tbHistorico.AcceptsTab = true;
            this.tbHistorico.BackColor = System.Drawing.Color.White;
            this.tbHistorico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tbHistorico.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.tbHistorico.Location = new System.Drawing.Point(244, 85);
            this.tbHistorico.MaxLength = 50;
            this.tbHistorico.Name = "tbHistorico";
            this.tbHistorico.Size = new System.Drawing.Size(139, 18);
            this.tbHistorico.TabIndex = 188;
            this.tbHistorico.Tag = null;
            this.tbHistorico.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(685, 75);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(40, 13);
            this.label2.TabIndex = 187;
            this.label2.Text = "Pedido";
            // 
            // txtConsPedido
            // 
            this.txtConsPedido.AcceptsTab = true;
            this.txtConsPedido.BackColor = System.Drawing.Color.White;
            this.txtConsPedido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtConsPedido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtConsPedido.Location = new System.Drawing.Point(729, 72);
            this.txtConsPedido.MaxLength = 50;
            this.txtConsPedido.Name = "txtConsPedido";
            this.txtConsPedido.Size = new System.Drawing.Size(86, 18);
            this.txtConsPedido.TabIndex = 186;
            this.txtConsPedido.Tag = null;
            this.txtConsPedido.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(443, 74);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(84, 13);
            this.label1.TabIndex = 185;
            this.label1.Text = "Lote Fabricação";
            // 
            // txtLote
            // 
            this.txtLote.AcceptsTab = true;
            this.txtLote.BackColor = System.Drawing.Color.White;
            this.txtLote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtLote.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.txtLote.Location = new System.Drawing.Point(533, 72);
            this.txtLote.MaxLength = 50;
            this.txtLote.Name = "txtLote";
            this.txtLote.Size = new System.Drawing.Size(146, 18);
            this.txtLote.TabIndex = 184;
            this.txtLote.Tag = null;
            this.txtLote.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // BtImprimir_1
            // 
            this.BtImprimir_1.AllowDrop = true;
            this.BtImprimir_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtImprimir_1.Image = ((System.Drawing.Image)(resources.GetObject("BtImprimir_1.Image")));
            this.BtImprimir_1.Location = new System.Drawing.Point(949, 62);
            this.BtImprimir_1.Name = "BtImprimir_1";
            this.BtImprimir_1.Size = new System.Drawing.Size(44, 29);
            this.BtImprimir_1.TabIndex = 183;
            this.BtImprimir_1.UseVisualStyleBackColor = true;
            this.BtImprimir_1.Click += new System.EventHandler(this.BtImprimir_1_Click);
            // 
            // BtExportarExcel_1
            // 
            this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtExportarExcel_1.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel_1.Image")));
            this.BtExportarExcel_1.Location = new System.Drawing.Point(893, 62);
            this.BtExportarExcel_1.Name = "BtExportarExcel_1";
            this.BtExportarExcel_1.Size = new System.Drawing.Size(44, 29);
            this.BtExportarExcel_1.TabIndex = 182;
            this.BtExportarExcel_1.UseVisualStyleBackColor = true;
            this.BtExportarExcel_1.Click += new System.EventHandler(this.BtExportarExcel_1_Click);
            // 
            // DataFinal_1
            // 
            this.DataFinal_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataFinal_1.Location = new System.Drawing.Point(889, 93);
            this.DataFinal_1.Name = "DataFinal_1";
            this.DataFinal_1.Size = new System.Drawing.Size(104, 20);
            this.DataFinal_1.TabIndex = 180;
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.BackColor = System.Drawing.Color.White;
            this.label14.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label14.Location = new System.Drawing.Point(872, 96);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(13, 13);
            this.label14.TabIndex = 181;
            this.label14.Text = "à";
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.BackColor = System.Drawing.Color.White;
            this.label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label15.Location = new System.Drawing.Point(716, 98);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(45, 13);
            this.label15.TabIndex = 178;
            this.label15.Text = "Período";
            // 
            // DataInicial_1
            // 
            this.DataInicial_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataInicial_1.Location = new System.Drawing.Point(764, 93);
            this.DataInicial_1.Name = "DataInicial_1";
            this.DataInicial_1.Size = new System.Drawing.Size(104, 20);
            this.DataInicial_1.TabIndex = 179;
            // 
            // LblEntrada
            // 
            this.LblEntrada.AutoSize = true;
            this.LblEntrada.Location = new System.Drawing.Point(849, 27);
            this.LblEntrada.Name = "LblEntrada";
            this.LblEntrada.Size = new System.Drawing.Size(44, 13);
            this.LblEntrada.TabIndex = 177;
            this.LblEntrada.Text = "Entrada";
            // 
            // LblSaida
            // 
            this.LblSaida.AutoSize = true;
            this.LblSaida.Location = new System.Drawing.Point(849, 7);
            this.LblSaida.Name = "LblSaida";
            this.LblSaida.Size = new System.Drawing.Size(36, 13);
            this.LblSaida.TabIndex = 176;
            this.LblSaida.Text = "Saída";
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.Blue;
            this.panel3.Location = new System.Drawing.Point(825, 25);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(22, 19);
            this.panel3.TabIndex = 175;
            // 
            // LegendaSaida
            // 
            this.LegendaSaida.BackColor = System.Drawing.Color.Red;
            this.LegendaSaida.Location = new System.Drawing.Point(825, 4);
            this.LegendaSaida.Name = "LegendaSaida";
            this.LegendaSaida.Size = new System.Drawing.Size(22, 19);
            this.LegendaSaida.TabIndex = 174;
            // 
            // BtOutrasInformacoes
            // 
            this.BtOutrasInformacoes.Location = new System.Drawing.Point(894, 31);
            this.BtOutrasInformacoes.Name = "BtOutrasInformacoes";
            this.BtOutrasInformacoes.Size = new System.Drawing.Size(98, 30);
            this.BtOutrasInformacoes.TabIndex = 173;
            this.BtOutrasInformacoes.Text = "Mostrar outras informações";
            this.BtOutrasInformacoes.UseVisualStyleBackColor = true;
            this.BtOutrasInformacoes.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.BtOutrasInformacoes.Click += new System.EventHandler(this.BtOutrasInformacoes_Click);
            // 
            // LblDocumento
            // 
            this.LblDocumento.AutoSize = true;
            this.LblDocumento.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblDocumento.Location = new System.Drawing.Point(31, 87);
            this.LblDocumento.Name = "LblDocumento";
            this.LblDocumento.Size = new System.Drawing.Size(62, 13);
            this.LblDocumento.TabIndex = 172;
            this.LblDocumento.Text = "Documento";
            // 
            // TxtDocumento
            // 
            this.TxtDocumento.AcceptsTab = true;
            this.TxtDocumento.BackColor = System.Drawing.Color.White;
            this.TxtDocumento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtDocumento.Location = new System.Drawing.Point(96, 85);
            this.TxtDocumento.MaxLength = 50;
            this.TxtDocumento.Name = "TxtDocumento";
            this.TxtDocumento.Size = new System.Drawing.Size(86, 18);
            this.TxtDocumento.TabIndex = 171;
            this.TxtDocumento.Tag = null;
            this.TxtDocumento.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // cbTipoProduto
            // 
            this.cbTipoProduto.AddItemSeparator = ';';
            this.cbTipoProduto.AutoCompletion = true;
            this.cbTipoProduto.AutoDropDown = true;
            this.cbTipoProduto.AutoSelect = true;
            this.cbTipoProduto.AutoSize = false;
            this.cbTipoProduto.Caption = "";
            this.cbTipoProduto.CaptionHeight = 14;
            this.cbTipoProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbTipoProduto.ColumnCaptionHeight = 14;
            this.cbTipoProduto.ColumnFooterHeight = 14;
            this.cbTipoProduto.ContentHeight = 12;
            this.cbTipoProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbTipoProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbTipoProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbTipoProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbTipoProduto.EditorHeight = 12;
            this.cbTipoProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbTipoProduto.Images"))));
            this.cbTipoProduto.ItemHeight = 15;
            this.cbTipoProduto.Location = new System.Drawing.Point(96, 65);
            this.cbTipoProduto.MatchEntryTimeout = ((long)(2000));
            this.cbTipoProduto.MaxDropDownItems = ((short)(5));
            this.cbTipoProduto.MaxLength = 32767;
            this.cbTipoProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbTipoProduto.Name = "cbTipoProduto";
            this.cbTipoProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbTipoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbTipoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbTipoProduto.Size = new System.Drawing.Size(287, 18);
            this.cbTipoProduto.TabIndex = 169;
            this.cbTipoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbTipoProduto.PropBag = resources.GetString("cbTipoProduto.PropBag");
            // 
            // LblTipoProduto
            // 
            this.LblTipoProduto.AutoSize = true;
            this.LblTipoProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTipoProduto.Location = new System.Drawing.Point(12, 68);
            this.LblTipoProduto.Name = "LblTipoProduto";
            this.LblTipoProduto.Size = new System.Drawing.Size(82, 13);
            this.LblTipoProduto.TabIndex = 170;
            this.LblTipoProduto.Text = "Tipo de produto";
            // 
            // TxtCodigoProduto
            // 
            this.TxtCodigoProduto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtCodigoProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtCodigoProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtCodigoProduto.Location = new System.Drawing.Point(447, 5);
            this.TxtCodigoProduto.MaxLength = 50;
            this.TxtCodigoProduto.Name = "TxtCodigoProduto";
            this.TxtCodigoProduto.Size = new System.Drawing.Size(84, 18);
            this.TxtCodigoProduto.TabIndex = 0;
            this.TxtCodigoProduto.Tag = null;
            this.TxtCodigoProduto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.TxtCodigoProduto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.TxtCodigoProduto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.TxtCodigoProduto.Validating += new System.ComponentModel.CancelEventHandler(this.TxtCodigoProduto_Validating);
            // 
            // cbEstoque
            // 
            this.cbEstoque.AddItemSeparator = ';';
            this.cbEstoque.AutoCompletion = true;
            this.cbEstoque.AutoDropDown = true;
            this.cbEstoque.AutoSelect = true;
            this.cbEstoque.AutoSize = false;
            this.cbEstoque.Caption = "";
            this.cbEstoque.CaptionHeight = 14;
            this.cbEstoque.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbEstoque.ColumnCaptionHeight = 14;
            this.cbEstoque.ColumnFooterHeight = 14;
            this.cbEstoque.ContentHeight = 12;
            this.cbEstoque.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbEstoque.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbEstoque.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbEstoque.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbEstoque.EditorHeight = 12;
            this.cbEstoque.Images.Add(((System.Drawing.Image)(resources.GetObject("cbEstoque.Images"))));
            this.cbEstoque.ItemHeight = 15;
            this.cbEstoque.Location = new System.Drawing.Point(533, 49);
            this.cbEstoque.MatchEntryTimeout = ((long)(2000));
            this.cbEstoque.MaxDropDownItems = ((short)(5));
            this.cbEstoque.MaxLength = 32767;
            this.cbEstoque.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbEstoque.Name = "cbEstoque";
            this.cbEstoque.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbEstoque.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbEstoque.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbEstoque.Size = new System.Drawing.Size(282, 18);
            this.cbEstoque.TabIndex = 4;
            this.cbEstoque.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbEstoque.PropBag = resources.GetString("cbEstoque.PropBag");
            // 
            // LblEstoque
            // 
            this.LblEstoque.AutoSize = true;
            this.LblEstoque.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblEstoque.Location = new System.Drawing.Point(484, 52);
            this.LblEstoque.Name = "LblEstoque";
            this.LblEstoque.Size = new System.Drawing.Size(46, 13);
            this.LblEstoque.TabIndex = 166;
            this.LblEstoque.Text = "Estoque";
            // 
            // LblPartedoNome
            // 
            this.LblPartedoNome.AutoSize = true;
            this.LblPartedoNome.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblPartedoNome.Location = new System.Drawing.Point(400, 30);
            this.LblPartedoNome.Name = "LblPartedoNome";
            this.LblPartedoNome.Size = new System.Drawing.Size(130, 13);
            this.LblPartedoNome.TabIndex = 165;
            this.LblPartedoNome.Text = "Parte do nome do produto";
            // 
            // TxtParteNome
            // 
            this.TxtParteNome.BackColor = System.Drawing.Color.White;
            this.TxtParteNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtParteNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtParteNome.Location = new System.Drawing.Point(533, 27);
            this.TxtParteNome.MaxLength = 50;
            this.TxtParteNome.Name = "TxtParteNome";
            this.TxtParteNome.Size = new System.Drawing.Size(282, 18);
            this.TxtParteNome.TabIndex = 2;
            this.TxtParteNome.Tag = null;
            this.TxtParteNome.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // BtConsultar
            // 
            this.BtConsultar.Location = new System.Drawing.Point(894, 4);
            this.BtConsultar.Name = "BtConsultar";
            this.BtConsultar.Size = new System.Drawing.Size(98, 25);
            this.BtConsultar.TabIndex = 3;
            this.BtConsultar.Text = "Consultar";
            this.BtConsultar.UseVisualStyleBackColor = true;
            this.BtConsultar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.BtConsultar.Click += new System.EventHandler(this.BtConsultar_Click);
            // 
            // cbProduto
            // 
            this.cbProduto.AddItemSeparator = ';';
            this.cbProduto.AutoCompletion = true;
            this.cbProduto.AutoDropDown = true;
            this.cbProduto.AutoSelect = true;
            this.cbProduto.AutoSize = false;
            this.cbProduto.Caption = "";
            this.cbProduto.CaptionHeight = 14;
            this.cbProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbProduto.ColumnCaptionHeight = 14;
            this.cbProduto.ColumnFooterHeight = 14;
            this.cbProduto.ContentHeight = 12;
            this.cbProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbProduto.EditorHeight = 12;
            this.cbProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbProduto.Images"))));
            this.cbProduto.ItemHeight = 15;
            this.cbProduto.Location = new System.Drawing.Point(533, 5);
            this.cbProduto.MatchEntryTimeout = ((long)(2000));
            this.cbProduto.MaxDropDownItems = ((short)(5));
            this.cbProduto.MaxLength = 32767;
            this.cbProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbProduto.Name = "cbProduto";
            this.cbProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbProduto.Size = new System.Drawing.Size(282, 18);
            this.cbProduto.TabIndex = 1;
            this.cbProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbProduto.PropBag = resources.GetString("cbProduto.PropBag");
            // 
            // LblProduto
            // 
            this.LblProduto.AutoSize = true;
            this.LblProduto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblProduto.Location = new System.Drawing.Point(401, 8);
            this.LblProduto.Name = "LblProduto";
            this.LblProduto.Size = new System.Drawing.Size(44, 13);
            this.LblProduto.TabIndex = 161;
            this.LblProduto.Text = "Produto";
            // 
            // cbFamilia
            // 
            this.cbFamilia.AddItemSeparator = ';';
            this.cbFamilia.AutoCompletion = true;
            this.cbFamilia.AutoDropDown = true;
            this.cbFamilia.AutoSelect = true;
            this.cbFamilia.AutoSize = false;
            this.cbFamilia.Caption = "";
            this.cbFamilia.CaptionHeight = 14;
            this.cbFamilia.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbFamilia.ColumnCaptionHeight = 14;
            this.cbFamilia.ColumnFooterHeight = 14;
            this.cbFamilia.ContentHeight = 12;
            this.cbFamilia.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbFamilia.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbFamilia.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbFamilia.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbFamilia.EditorHeight = 12;
            this.cbFamilia.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFamilia.Images"))));
            this.cbFamilia.ItemHeight = 15;
            this.cbFamilia.Location = new System.Drawing.Point(96, 45);
            this.cbFamilia.MatchEntryTimeout = ((long)(2000));
            this.cbFamilia.MaxDropDownItems = ((short)(5));
            this.cbFamilia.MaxLength = 32767;
            this.cbFamilia.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbFamilia.Name = "cbFamilia";
            this.cbFamilia.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbFamilia.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbFamilia.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbFamilia.Size = new System.Drawing.Size(287, 18);
            this.cbFamilia.TabIndex = 7;
            this.cbFamilia.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbFamilia.PropBag = resources.GetString("cbFamilia.PropBag");
            // 
            // LblFamilia
            // 
            this.LblFamilia.AutoSize = true;
            this.LblFamilia.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblFamilia.Location = new System.Drawing.Point(52, 48);
            this.LblFamilia.Name = "LblFamilia";
            this.LblFamilia.Size = new System.Drawing.Size(41, 13);
            this.LblFamilia.TabIndex = 159;
            this.LblFamilia.Text = "Família";
            // 
            // cbGrupoProduto
            // 
            this.cbGrupoProduto.AddItemSeparator = ';';
            this.cbGrupoProduto.AutoCompletion = true;
            this.cbGrupoProduto.AutoDropDown = true;
            this.cbGrupoProduto.AutoSelect = true;
            this.cbGrupoProduto.AutoSize = false;
            this.cbGrupoProduto.Caption = "";
            this.cbGrupoProduto.CaptionHeight = 14;
            this.cbGrupoProduto.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbGrupoProduto.ColumnCaptionHeight = 14;
            this.cbGrupoProduto.ColumnFooterHeight = 14;
            this.cbGrupoProduto.ContentHeight = 12;
            this.cbGrupoProduto.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbGrupoProduto.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbGrupoProduto.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbGrupoProduto.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbGrupoProduto.EditorHeight = 12;
            this.cbGrupoProduto.Images.Add(((System.Drawing.Image)(resources.GetObject("cbGrupoProduto.Images"))));
            this.cbGrupoProduto.ItemHeight = 15;
            this.cbGrupoProduto.Location = new System.Drawing.Point(96, 25);
            this.cbGrupoProduto.MatchEntryTimeout = ((long)(2000));
            this.cbGrupoProduto.MaxDropDownItems = ((short)(5));
            this.cbGrupoProduto.MaxLength = 32767;
            this.cbGrupoProduto.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbGrupoProduto.Name = "cbGrupoProduto";
            this.cbGrupoProduto.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbGrupoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbGrupoProduto.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbGrupoProduto.Size = new System.Drawing.Size(287, 18);
            this.cbGrupoProduto.TabIndex = 6;
            this.cbGrupoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbGrupoProduto.PropBag = resources.GetString("cbGrupoProduto.PropBag");
            // 
            // LblGrupo
            // 
            this.LblGrupo.AutoSize = true;
            this.LblGrupo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblGrupo.Location = new System.Drawing.Point(6, 28);
            this.LblGrupo.Name = "LblGrupo";
            this.LblGrupo.Size = new System.Drawing.Size(88, 13);
            this.LblGrupo.TabIndex = 157;
            this.LblGrupo.Text = "Grupo/sub-grupo";
            // 
            // cbFilial
            // 
            this.cbFilial.AddItemSeparator = ';';
            this.cbFilial.AutoCompletion = true;
            this.cbFilial.AutoDropDown = true;
            this.cbFilial.AutoSelect = true;
            this.cbFilial.AutoSize = false;
            this.cbFilial.Caption = "";
            this.cbFilial.CaptionHeight = 14;
            this.cbFilial.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbFilial.ColumnCaptionHeight = 14;
            this.cbFilial.ColumnFooterHeight = 14;
            this.cbFilial.ContentHeight = 12;
            this.cbFilial.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbFilial.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbFilial.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbFilial.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbFilial.EditorHeight = 12;
            this.cbFilial.Images.Add(((System.Drawing.Image)(resources.GetObject("cbFilial.Images"))));
            this.cbFilial.ItemHeight = 15;
            this.cbFilial.Location = new System.Drawing.Point(96, 5);
            this.cbFilial.MatchEntryTimeout = ((long)(2000));
            this.cbFilial.MaxDropDownItems = ((short)(5));
            this.cbFilial.MaxLength = 32767;
            this.cbFilial.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbFilial.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbFilial.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbFilial.Size = new System.Drawing.Size(287, 18);
            this.cbFilial.TabIndex = 5;
            this.cbFilial.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbFilial.PropBag = resources.GetString("cbFilial.PropBag");
            // 
            // LblFilial
            // 
            this.LblFilial.AutoSize = true;
            this.LblFilial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblFilial.Location = new System.Drawing.Point(46, 8);
            this.LblFilial.Name = "LblFilial";
            this.LblFilial.Size = new System.Drawing.Size(48, 13);
            this.LblFilial.TabIndex = 155;
            this.LblFilial.Text = "Filial/loja";
            // 
            // painelEstoque
            // 
            this.painelEstoque.BackColor = System.Drawing.Color.White;
            this.painelEstoque.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelEstoque.Location = new System.Drawing.Point(0, 119);
            this.painelEstoque.Name = "painelEstoque";
            this.painelEstoque.Size = new System.Drawing.Size(1219, 346);
            this.painelEstoque.TabIndex = 2;
            // 
            // painelRodape
            // 
            this.painelRodape.BackColor = System.Drawing.Color.White;
            this.painelRodape.Controls.Add(this.panel1);
            this.painelRodape.Controls.Add(this.panel2);
            this.painelRodape.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.painelRodape.Location = new System.Drawing.Point(0, 465);
            this.painelRodape.Name = "painelRodape";
            this.painelRodape.Size = new System.Drawing.Size(1219, 133);
            this.painelRodape.TabIndex = 3;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.grupoOutrasInformacoes);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1024, 133);
            this.panel1.TabIndex = 1;
            // 
            // grupoOutrasInformacoes
            // 
            this.grupoOutrasInformacoes.Controls.Add(this.LblOBS);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtOBS);
            this.grupoOutrasInformacoes.Controls.Add(this.LblLocalConsumo);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtLocalConsumo);
            this.grupoOutrasInformacoes.Controls.Add(this.LblFilialLote);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtFilialLote);
            this.grupoOutrasInformacoes.Controls.Add(this.LblLoteContabil);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtLoteContabil);
            this.grupoOutrasInformacoes.Controls.Add(this.LblContaCusto);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtContaCusto);
            this.grupoOutrasInformacoes.Controls.Add(this.LblPercIPI);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtPercIPI);
            this.grupoOutrasInformacoes.Controls.Add(this.LblPercICMS);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtPercICMS);
            this.grupoOutrasInformacoes.Controls.Add(this.LblRequisicao);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtRequisicao);
            this.grupoOutrasInformacoes.Controls.Add(this.LblAviso);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtAviso);
            this.grupoOutrasInformacoes.Controls.Add(this.LblNF);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtNotaFiscal);
            this.grupoOutrasInformacoes.Controls.Add(this.LblPedido);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtPedido);
            this.grupoOutrasInformacoes.Controls.Add(this.LblIpTerminal);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtIPTerminal);
            this.grupoOutrasInformacoes.Controls.Add(this.LblLogin);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtLogin);
            this.grupoOutrasInformacoes.Controls.Add(this.LblSeqEntradaSaida);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtSeqEntradaSaida);
            this.grupoOutrasInformacoes.Controls.Add(this.LblSeqMovto);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtSeqMovto);
            this.grupoOutrasInformacoes.Controls.Add(this.LblDataSistema);
            this.grupoOutrasInformacoes.Controls.Add(this.TxtDataSistema);
            this.grupoOutrasInformacoes.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grupoOutrasInformacoes.Location = new System.Drawing.Point(0, 0);
            this.grupoOutrasInformacoes.Name = "grupoOutrasInformacoes";
            this.grupoOutrasInformacoes.Size = new System.Drawing.Size(1024, 133);
            this.grupoOutrasInformacoes.TabIndex = 1;
            this.grupoOutrasInformacoes.TabStop = false;
            this.grupoOutrasInformacoes.Text = "Outras informações";
            // 
            // LblOBS
            // 
            this.LblOBS.AutoSize = true;
            this.LblOBS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblOBS.Location = new System.Drawing.Point(191, 17);
            this.LblOBS.Name = "LblOBS";
            this.LblOBS.Size = new System.Drawing.Size(29, 13);
            this.LblOBS.TabIndex = 206;
            this.LblOBS.Text = "OBS";
            this.LblOBS.UseMnemonic = false;
            // 
            // TxtOBS
            // 
            this.TxtOBS.AcceptsTab = true;
            this.TxtOBS.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.TxtOBS.BackColor = System.Drawing.Color.White;
            this.TxtOBS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtOBS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtOBS.Location = new System.Drawing.Point(224, 15);
            this.TxtOBS.MaxLength = 5000;
            this.TxtOBS.Name = "TxtOBS";
            this.TxtOBS.Size = new System.Drawing.Size(793, 18);
            this.TxtOBS.TabIndex = 205;
            this.TxtOBS.Tag = null;
            this.TxtOBS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblLocalConsumo
            // 
            this.LblLocalConsumo.AutoSize = true;
            this.LblLocalConsumo.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblLocalConsumo.Location = new System.Drawing.Point(0, 55);
            this.LblLocalConsumo.Name = "LblLocalConsumo";
            this.LblLocalConsumo.Size = new System.Drawing.Size(79, 13);
            this.LblLocalConsumo.TabIndex = 204;
            this.LblLocalConsumo.Text = "Local consumo";
            this.LblLocalConsumo.UseMnemonic = false;
            // 
            // TxtLocalConsumo
            // 
            this.TxtLocalConsumo.AcceptsTab = true;
            this.TxtLocalConsumo.BackColor = System.Drawing.Color.White;
            this.TxtLocalConsumo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtLocalConsumo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtLocalConsumo.Location = new System.Drawing.Point(82, 53);
            this.TxtLocalConsumo.MaxLength = 1000;
            this.TxtLocalConsumo.Name = "TxtLocalConsumo";
            this.TxtLocalConsumo.Size = new System.Drawing.Size(316, 18);
            this.TxtLocalConsumo.TabIndex = 203;
            this.TxtLocalConsumo.Tag = null;
            this.TxtLocalConsumo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblFilialLote
            // 
            this.LblFilialLote.AutoSize = true;
            this.LblFilialLote.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblFilialLote.Location = new System.Drawing.Point(578, 94);
            this.LblFilialLote.Name = "LblFilialLote";
            this.LblFilialLote.Size = new System.Drawing.Size(47, 13);
            this.LblFilialLote.TabIndex = 202;
            this.LblFilialLote.Text = "Filial lote";
            // 
            // TxtFilialLote
            // 
            this.TxtFilialLote.AcceptsTab = true;
            this.TxtFilialLote.BackColor = System.Drawing.Color.White;
            this.TxtFilialLote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtFilialLote.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtFilialLote.Location = new System.Drawing.Point(628, 91);
            this.TxtFilialLote.MaxLength = 50;
            this.TxtFilialLote.Name = "TxtFilialLote";
            this.TxtFilialLote.Size = new System.Drawing.Size(52, 18);
            this.TxtFilialLote.TabIndex = 201;
            this.TxtFilialLote.Tag = null;
            this.TxtFilialLote.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblLoteContabil
            // 
            this.LblLoteContabil.AutoSize = true;
            this.LblLoteContabil.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblLoteContabil.Location = new System.Drawing.Point(397, 94);
            this.LblLoteContabil.Name = "LblLoteContabil";
            this.LblLoteContabil.Size = new System.Drawing.Size(68, 13);
            this.LblLoteContabil.TabIndex = 200;
            this.LblLoteContabil.Text = "Lote contábil";
            // 
            // TxtLoteContabil
            // 
            this.TxtLoteContabil.AcceptsTab = true;
            this.TxtLoteContabil.BackColor = System.Drawing.Color.White;
            this.TxtLoteContabil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtLoteContabil.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtLoteContabil.Location = new System.Drawing.Point(468, 91);
            this.TxtLoteContabil.MaxLength = 50;
            this.TxtLoteContabil.Name = "TxtLoteContabil";
            this.TxtLoteContabil.Size = new System.Drawing.Size(86, 18);
            this.TxtLoteContabil.TabIndex = 199;
            this.TxtLoteContabil.Tag = null;
            this.TxtLoteContabil.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblContaCusto
            // 
            this.LblContaCusto.AutoSize = true;
            this.LblContaCusto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblContaCusto.Location = new System.Drawing.Point(10, 36);
            this.LblContaCusto.Name = "LblContaCusto";
            this.LblContaCusto.Size = new System.Drawing.Size(64, 13);
            this.LblContaCusto.TabIndex = 198;
            this.LblContaCusto.Text = "Conta custo";
            this.LblContaCusto.UseMnemonic = false;
            // 
            // TxtContaCusto
            // 
            this.TxtContaCusto.AcceptsTab = true;
            this.TxtContaCusto.BackColor = System.Drawing.Color.White;
            this.TxtContaCusto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtContaCusto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtContaCusto.Location = new System.Drawing.Point(82, 34);
            this.TxtContaCusto.MaxLength = 1000;
            this.TxtContaCusto.Name = "TxtContaCusto";
            this.TxtContaCusto.Size = new System.Drawing.Size(316, 18);
            this.TxtContaCusto.TabIndex = 197;
            this.TxtContaCusto.Tag = null;
            this.TxtContaCusto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblPercIPI
            // 
            this.LblPercIPI.AutoSize = true;
            this.LblPercIPI.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblPercIPI.Location = new System.Drawing.Point(593, 76);
            this.LblPercIPI.Name = "LblPercIPI";
            this.LblPercIPI.Size = new System.Drawing.Size(31, 13);
            this.LblPercIPI.TabIndex = 196;
            this.LblPercIPI.Text = "% IPI";
            // 
            // TxtPercIPI
            // 
            this.TxtPercIPI.AcceptsTab = true;
            this.TxtPercIPI.BackColor = System.Drawing.Color.White;
            this.TxtPercIPI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtPercIPI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtPercIPI.Location = new System.Drawing.Point(628, 72);
            this.TxtPercIPI.MaxLength = 50;
            this.TxtPercIPI.Name = "TxtPercIPI";
            this.TxtPercIPI.Size = new System.Drawing.Size(52, 18);
            this.TxtPercIPI.TabIndex = 195;
            this.TxtPercIPI.Tag = null;
            this.TxtPercIPI.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblPercICMS
            // 
            this.LblPercICMS.AutoSize = true;
            this.LblPercICMS.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblPercICMS.Location = new System.Drawing.Point(580, 57);
            this.LblPercICMS.Name = "LblPercICMS";
            this.LblPercICMS.Size = new System.Drawing.Size(44, 13);
            this.LblPercICMS.TabIndex = 194;
            this.LblPercICMS.Text = "% ICMS";
            // 
            // TxtPercICMS
            // 
            this.TxtPercICMS.AcceptsTab = true;
            this.TxtPercICMS.BackColor = System.Drawing.Color.White;
            this.TxtPercICMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtPercICMS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtPercICMS.Location = new System.Drawing.Point(628, 53);
            this.TxtPercICMS.MaxLength = 50;
            this.TxtPercICMS.Name = "TxtPercICMS";
            this.TxtPercICMS.Size = new System.Drawing.Size(52, 18);
            this.TxtPercICMS.TabIndex = 193;
            this.TxtPercICMS.Tag = null;
            this.TxtPercICMS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblRequisicao
            // 
            this.LblRequisicao.AutoSize = true;
            this.LblRequisicao.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblRequisicao.Location = new System.Drawing.Point(405, 56);
            this.LblRequisicao.Name = "LblRequisicao";
            this.LblRequisicao.Size = new System.Drawing.Size(60, 13);
            this.LblRequisicao.TabIndex = 192;
            this.LblRequisicao.Text = "Requisição";
            // 
            // TxtRequisicao
            // 
            this.TxtRequisicao.AcceptsTab = true;
            this.TxtRequisicao.BackColor = System.Drawing.Color.White;
            this.TxtRequisicao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtRequisicao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtRequisicao.Location = new System.Drawing.Point(468, 53);
            this.TxtRequisicao.MaxLength = 50;
            this.TxtRequisicao.Name = "TxtRequisicao";
            this.TxtRequisicao.Size = new System.Drawing.Size(86, 18);
            this.TxtRequisicao.TabIndex = 191;
            this.TxtRequisicao.Tag = null;
            this.TxtRequisicao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblAviso
            // 
            this.LblAviso.AutoSize = true;
            this.LblAviso.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblAviso.Location = new System.Drawing.Point(432, 75);
            this.LblAviso.Name = "LblAviso";
            this.LblAviso.Size = new System.Drawing.Size(33, 13);
            this.LblAviso.TabIndex = 190;
            this.LblAviso.Text = "Aviso";
            // 
            // TxtAviso
            // 
            this.TxtAviso.AcceptsTab = true;
            this.TxtAviso.BackColor = System.Drawing.Color.White;
            this.TxtAviso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtAviso.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtAviso.Location = new System.Drawing.Point(468, 72);
            this.TxtAviso.MaxLength = 50;
            this.TxtAviso.Name = "TxtAviso";
            this.TxtAviso.Size = new System.Drawing.Size(86, 18);
            this.TxtAviso.TabIndex = 189;
            this.TxtAviso.Tag = null;
            this.TxtAviso.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblNF
            // 
            this.LblNF.AutoSize = true;
            this.LblNF.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblNF.Location = new System.Drawing.Point(408, 36);
            this.LblNF.Name = "LblNF";
            this.LblNF.Size = new System.Drawing.Size(57, 13);
            this.LblNF.TabIndex = 188;
            this.LblNF.Text = "Nota fiscal";
            // 
            // TxtNotaFiscal
            // 
            this.TxtNotaFiscal.AcceptsTab = true;
            this.TxtNotaFiscal.BackColor = System.Drawing.Color.White;
            this.TxtNotaFiscal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtNotaFiscal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtNotaFiscal.Location = new System.Drawing.Point(468, 34);
            this.TxtNotaFiscal.MaxLength = 50;
            this.TxtNotaFiscal.Name = "TxtNotaFiscal";
            this.TxtNotaFiscal.Size = new System.Drawing.Size(86, 18);
            this.TxtNotaFiscal.TabIndex = 187;
            this.TxtNotaFiscal.Tag = null;
            this.TxtNotaFiscal.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblPedido
            // 
            this.LblPedido.AutoSize = true;
            this.LblPedido.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblPedido.Location = new System.Drawing.Point(585, 37);
            this.LblPedido.Name = "LblPedido";
            this.LblPedido.Size = new System.Drawing.Size(40, 13);
            this.LblPedido.TabIndex = 186;
            this.LblPedido.Text = "Pedido";
            // 
            // TxtPedido
            // 
            this.TxtPedido.AcceptsTab = true;
            this.TxtPedido.BackColor = System.Drawing.Color.White;
            this.TxtPedido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtPedido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtPedido.Location = new System.Drawing.Point(628, 34);
            this.TxtPedido.MaxLength = 50;
            this.TxtPedido.Name = "TxtPedido";
            this.TxtPedido.Size = new System.Drawing.Size(86, 18);
            this.TxtPedido.TabIndex = 185;
            this.TxtPedido.Tag = null;
            this.TxtPedido.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblIpTerminal
            // 
            this.LblIpTerminal.AutoSize = true;
            this.LblIpTerminal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblIpTerminal.Location = new System.Drawing.Point(10, 93);
            this.LblIpTerminal.Name = "LblIpTerminal";
            this.LblIpTerminal.Size = new System.Drawing.Size(70, 13);
            this.LblIpTerminal.TabIndex = 184;
            this.LblIpTerminal.Text = "Ip do terminal";
            // 
            // TxtIPTerminal
            // 
            this.TxtIPTerminal.AcceptsTab = true;
            this.TxtIPTerminal.BackColor = System.Drawing.Color.White;
            this.TxtIPTerminal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtIPTerminal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtIPTerminal.Location = new System.Drawing.Point(82, 91);
            this.TxtIPTerminal.MaxLength = 1000;
            this.TxtIPTerminal.Name = "TxtIPTerminal";
            this.TxtIPTerminal.Size = new System.Drawing.Size(257, 18);
            this.TxtIPTerminal.TabIndex = 183;
            this.TxtIPTerminal.Tag = null;
            this.TxtIPTerminal.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblLogin
            // 
            this.LblLogin.AutoSize = true;
            this.LblLogin.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblLogin.Location = new System.Drawing.Point(46, 75);
            this.LblLogin.Name = "LblLogin";
            this.LblLogin.Size = new System.Drawing.Size(33, 13);
            this.LblLogin.TabIndex = 182;
            this.LblLogin.Text = "Login";
            // 
            // TxtLogin
            // 
            this.TxtLogin.AcceptsTab = true;
            this.TxtLogin.BackColor = System.Drawing.Color.White;
            this.TxtLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtLogin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtLogin.Location = new System.Drawing.Point(82, 72);
            this.TxtLogin.MaxLength = 1000;
            this.TxtLogin.Name = "TxtLogin";
            this.TxtLogin.Size = new System.Drawing.Size(257, 18);
            this.TxtLogin.TabIndex = 181;
            this.TxtLogin.Tag = null;
            this.TxtLogin.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblSeqEntradaSaida
            // 
            this.LblSeqEntradaSaida.AutoSize = true;
            this.LblSeqEntradaSaida.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblSeqEntradaSaida.Location = new System.Drawing.Point(180, 113);
            this.LblSeqEntradaSaida.Name = "LblSeqEntradaSaida";
            this.LblSeqEntradaSaida.Size = new System.Drawing.Size(96, 13);
            this.LblSeqEntradaSaida.TabIndex = 180;
            this.LblSeqEntradaSaida.Text = "Seq.Entrada saída";
            // 
            // TxtSeqEntradaSaida
            // 
            this.TxtSeqEntradaSaida.AcceptsTab = true;
            this.TxtSeqEntradaSaida.BackColor = System.Drawing.Color.White;
            this.TxtSeqEntradaSaida.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtSeqEntradaSaida.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtSeqEntradaSaida.Location = new System.Drawing.Point(280, 110);
            this.TxtSeqEntradaSaida.MaxLength = 50;
            this.TxtSeqEntradaSaida.Name = "TxtSeqEntradaSaida";
            this.TxtSeqEntradaSaida.Size = new System.Drawing.Size(87, 18);
            this.TxtSeqEntradaSaida.TabIndex = 179;
            this.TxtSeqEntradaSaida.Tag = null;
            this.TxtSeqEntradaSaida.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblSeqMovto
            // 
            this.LblSeqMovto.AutoSize = true;
            this.LblSeqMovto.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblSeqMovto.Location = new System.Drawing.Point(20, 112);
            this.LblSeqMovto.Name = "LblSeqMovto";
            this.LblSeqMovto.Size = new System.Drawing.Size(59, 13);
            this.LblSeqMovto.TabIndex = 178;
            this.LblSeqMovto.Text = "Seq.Movto";
            // 
            // TxtSeqMovto
            // 
            this.TxtSeqMovto.AcceptsTab = true;
            this.TxtSeqMovto.BackColor = System.Drawing.Color.White;
            this.TxtSeqMovto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtSeqMovto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtSeqMovto.Location = new System.Drawing.Point(82, 110);
            this.TxtSeqMovto.MaxLength = 50;
            this.TxtSeqMovto.Name = "TxtSeqMovto";
            this.TxtSeqMovto.Size = new System.Drawing.Size(87, 18);
            this.TxtSeqMovto.TabIndex = 177;
            this.TxtSeqMovto.Tag = null;
            this.TxtSeqMovto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblDataSistema
            // 
            this.LblDataSistema.AutoSize = true;
            this.LblDataSistema.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblDataSistema.Location = new System.Drawing.Point(10, 16);
            this.LblDataSistema.Name = "LblDataSistema";
            this.LblDataSistema.Size = new System.Drawing.Size(68, 13);
            this.LblDataSistema.TabIndex = 174;
            this.LblDataSistema.Text = "Data sistema";
            // 
            // TxtDataSistema
            // 
            this.TxtDataSistema.AcceptsTab = true;
            this.TxtDataSistema.BackColor = System.Drawing.Color.White;
            this.TxtDataSistema.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtDataSistema.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtDataSistema.Location = new System.Drawing.Point(82, 15);
            this.TxtDataSistema.MaxLength = 50;
            this.TxtDataSistema.Name = "TxtDataSistema";
            this.TxtDataSistema.Size = new System.Drawing.Size(108, 18);
            this.TxtDataSistema.TabIndex = 173;
            this.TxtDataSistema.Tag = null;
            this.TxtDataSistema.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.grupoLoteFabril);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel2.Location = new System.Drawing.Point(1024, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(195, 133);
            this.panel2.TabIndex = 2;
            // 
            // grupoLoteFabril
            // 
            this.grupoLoteFabril.Controls.Add(this.LblDataFabricacao);
            this.grupoLoteFabril.Controls.Add(this.TxtDataFabricacao);
            this.grupoLoteFabril.Controls.Add(this.LblValidade);
            this.grupoLoteFabril.Controls.Add(this.TxtDataValidade);
            this.grupoLoteFabril.Controls.Add(this.LblLote);
            this.grupoLoteFabril.Controls.Add(this.TxtLoteFabricacao);
            this.grupoLoteFabril.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grupoLoteFabril.Location = new System.Drawing.Point(0, 0);
            this.grupoLoteFabril.Name = "grupoLoteFabril";
            this.grupoLoteFabril.Size = new System.Drawing.Size(195, 133);
            this.grupoLoteFabril.TabIndex = 0;
            this.grupoLoteFabril.TabStop = false;
            this.grupoLoteFabril.Text = "Lote/validade Fabricação";
            // 
            // LblDataFabricacao
            // 
            this.LblDataFabricacao.AutoSize = true;
            this.LblDataFabricacao.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblDataFabricacao.Location = new System.Drawing.Point(13, 77);
            this.LblDataFabricacao.Name = "LblDataFabricacao";
            this.LblDataFabricacao.Size = new System.Drawing.Size(83, 13);
            this.LblDataFabricacao.TabIndex = 194;
            this.LblDataFabricacao.Text = "Data fabricação";
            // 
            // TxtDataFabricacao
            // 
            this.TxtDataFabricacao.AcceptsTab = true;
            this.TxtDataFabricacao.BackColor = System.Drawing.Color.White;
            this.TxtDataFabricacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtDataFabricacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtDataFabricacao.Location = new System.Drawing.Point(101, 75);
            this.TxtDataFabricacao.MaxLength = 50;
            this.TxtDataFabricacao.Name = "TxtDataFabricacao";
            this.TxtDataFabricacao.Size = new System.Drawing.Size(86, 18);
            this.TxtDataFabricacao.TabIndex = 193;
            this.TxtDataFabricacao.Tag = null;
            this.TxtDataFabricacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblValidade
            // 
            this.LblValidade.AutoSize = true;
            this.LblValidade.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblValidade.Location = new System.Drawing.Point(23, 57);
            this.LblValidade.Name = "LblValidade";
            this.LblValidade.Size = new System.Drawing.Size(73, 13);
            this.LblValidade.TabIndex = 192;
            this.LblValidade.Text = "Data validade";
            // 
            // TxtDataValidade
            // 
            this.TxtDataValidade.AcceptsTab = true;
            this.TxtDataValidade.BackColor = System.Drawing.Color.White;
            this.TxtDataValidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtDataValidade.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtDataValidade.Location = new System.Drawing.Point(101, 55);
            this.TxtDataValidade.MaxLength = 50;
            this.TxtDataValidade.Name = "TxtDataValidade";
            this.TxtDataValidade.Size = new System.Drawing.Size(86, 18);
            this.TxtDataValidade.TabIndex = 191;
            this.TxtDataValidade.Tag = null;
            this.TxtDataValidade.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // LblLote
            // 
            this.LblLote.AutoSize = true;
            this.LblLote.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblLote.Location = new System.Drawing.Point(68, 37);
            this.LblLote.Name = "LblLote";
            this.LblLote.Size = new System.Drawing.Size(28, 13);
            this.LblLote.TabIndex = 190;
            this.LblLote.Text = "Lote";
            // 
            // TxtLoteFabricacao
            // 
            this.TxtLoteFabricacao.AcceptsTab = true;
            this.TxtLoteFabricacao.BackColor = System.Drawing.Color.White;
            this.TxtLoteFabricacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.TxtLoteFabricacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper;
            this.TxtLoteFabricacao.Location = new System.Drawing.Point(101, 35);
            this.TxtLoteFabricacao.MaxLength = 50;
            this.TxtLoteFabricacao.Name = "TxtLoteFabricacao";
            this.TxtLoteFabricacao.Size = new System.Drawing.Size(86, 18);
            this.TxtLoteFabricacao.TabIndex = 189;
            this.TxtLoteFabricacao.Tag = null;
            this.TxtLoteFabricacao.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver;
            // 
            // FormConsultaMovtoEstoque
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1219, 598);
            this.Controls.Add(this.painelEstoque);
            this.Controls.Add(this.painelRodape);
            this.Controls.Add(this.painelCabecalho);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormConsultaMovtoEstoque";
            this.Text = "Consulta movimentação do estoque";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormConsultaMovtoEstoque_Load);
            this.painelCabecalho.ResumeLayout(false);
            this.painelCabecalho.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.cbMovimento)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbHistorico)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtConsPedido)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDocumento)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbTipoProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtCodigoProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbEstoque)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtParteNome)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFamilia)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbGrupoProduto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbFilial)).EndInit();
            this.painelRodape.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.grupoOutrasInformacoes.ResumeLayout(false);
            this.grupoOutrasInformacoes.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtOBS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLocalConsumo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtFilialLote)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLoteContabil)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtContaCusto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtPercIPI)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtPercICMS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtRequisicao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtAviso)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtNotaFiscal)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtPedido)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtIPTerminal)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLogin)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtSeqEntradaSaida)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtSeqMovto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDataSistema)).EndInit();
            this.panel2.ResumeLayout(false);
            this.grupoLoteFabril.ResumeLayout(false);
            this.grupoLoteFabril.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDataFabricacao)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtDataValidade)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.TxtLoteFabricacao)).EndInit();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.Panel painelCabecalho;
        private C1.Win.C1List.C1Combo cbTipoProduto;
        private System.Windows.Forms.Label LblTipoProduto;
        private C1.Win.C1Input.C1TextBox TxtCodigoProduto;
        private C1.Win.C1List.C1Combo cbEstoque;
        private System.Windows.Forms.Label LblEstoque;
        private System.Windows.Forms.Label LblPartedoNome;
        private C1.Win.C1Input.C1TextBox TxtParteNome;
        private C1.Win.C1Input.C1Button BtConsultar;
        private C1.Win.C1List.C1Combo cbProduto;
        private System.Windows.Forms.Label LblProduto;
        private C1.Win.C1List.C1Combo cbFamilia;
        private System.Windows.Forms.Label LblFamilia;
        private C1.Win.C1List.C1Combo cbGrupoProduto;
        private System.Windows.Forms.Label LblGrupo;
        private C1.Win.C1List.C1Combo cbFilial;
        private System.Windows.Forms.Label LblFilial;
        private System.Windows.Forms.Label LblDocumento;
        private C1.Win.C1Input.C1TextBox TxtDocumento;
        private System.Windows.Forms.Panel painelEstoque;
        private System.Windows.Forms.Panel painelRodape;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.GroupBox grupoOutrasInformacoes;
        private System.Windows.Forms.Label LblFilialLote;
        private C1.Win.C1Input.C1TextBox TxtFilialLote;
        private System.Windows.Forms.Label LblLoteContabil;
        private C1.Win.C1Input.C1TextBox TxtLoteContabil;
        private System.Windows.Forms.Label LblContaCusto;
        private C1.Win.C1Input.C1TextBox TxtContaCusto;
        private System.Windows.Forms.Label LblPercIPI;
        private C1.Win.C1Input.C1TextBox TxtPercIPI;
        private System.Windows.Forms.Label LblPercICMS;
        private C1.Win.C1Input.C1TextBox TxtPercICMS;
        private System.Windows.Forms.Label LblRequisicao;
        private C1.Win.C1Input.C1TextBox TxtRequisicao;
        private System.Windows.Forms.Label LblAviso;
        private C1.Win.C1Input.C1TextBox TxtAviso;
        private System.Windows.Forms.Label LblNF;
        private C1.Win.C1Input.C1TextBox TxtNotaFiscal;
        private System.Windows.Forms.Label LblPedido;
        private C1.Win.C1Input.C1TextBox TxtPedido;
        private System.Windows.Forms.Label LblIpTerminal;
        private C1.Win.C1Input.C1TextBox TxtIPTerminal;
        private System.Windows.Forms.Label LblLogin;
        private C1.Win.C1Input.C1TextBox TxtLogin;
        private System.Windows.Forms.Label LblSeqEntradaSaida;
        private C1.Win.C1Input.C1TextBox TxtSeqEntradaSaida;
        private System.Windows.Forms.Label LblSeqMovto;
        private C1.Win.C1Input.C1TextBox TxtSeqMovto;
        private System.Windows.Forms.Label LblDataSistema;
        private C1.Win.C1Input.C1TextBox TxtDataSistema;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.GroupBox grupoLoteFabril;
        private System.Windows.Forms.Label LblDataFabricacao;
        private C1.Win.C1Input.C1TextBox TxtDataFabricacao;
        private System.Windows.Forms.Label LblValidade;
        private C1.Win.C1Input.C1TextBox TxtDataValidade;
        private System.Windows.Forms.Label LblLote;
        private C1.Win.C1Input.C1TextBox TxtLoteFabricacao;
        private C1.Win.C1Input.C1Button BtOutrasInformacoes;
        private System.Windows.Forms.Label LblLocalConsumo;
        private C1.Win.C1Input.C1TextBox TxtLocalConsumo;
        private System.Windows.Forms.Label LblEntrada;
        private System.Windows.Forms.Label LblSaida;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.Panel LegendaSaida;
        private System.Windows.Forms.Label LblOBS;
        private C1.Win.C1Input.C1TextBox TxtOBS;
        private System.Windows.Forms.DateTimePicker DataFinal_1;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.DateTimePicker DataInicial_1;
        private System.Windows.Forms.Button BtImprimir_1;
        private System.Windows.Forms.Button BtExportarExcel_1;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private System.Windows.Forms.Label label1;
        private C1.Win.C1Input.C1TextBox txtLote;
        private System.Windows.Forms.Label label2;
        private C1.Win.C1Input.C1TextBox txtConsPedido;
        private C1.Win.C1List.C1Combo cbMovimento;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label3;
        private C1.Win.C1Input.C1TextBox tbHistorico;
    }
}
