namespace _02263
{
    partial class Form1
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn1 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewDateTimeColumn gridViewDateTimeColumn1 = new Telerik.WinControls.UI.GridViewDateTimeColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn2 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn1 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewCommandColumn gridViewCommandColumn1 = new Telerik.WinControls.UI.GridViewCommandColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn3 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn4 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn5 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn2 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn3 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn6 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn7 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewCommandColumn gridViewCommandColumn2 = new Telerik.WinControls.UI.GridViewCommandColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn8 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewMaskBoxColumn gridViewMaskBoxColumn1 = new Telerik.WinControls.UI.GridViewMaskBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn9 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn4 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewComboBoxColumn gridViewComboBoxColumn1 = new Telerik.WinControls.UI.GridViewComboBoxColumn();
            Telerik.WinControls.UI.GridViewCommandColumn gridViewCommandColumn3 = new Telerik.WinControls.UI.GridViewCommandColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn10 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewDateTimeColumn gridViewDateTimeColumn2 = new Telerik.WinControls.UI.GridViewDateTimeColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn5 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn6 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn7 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn8 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn9 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn11 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewCheckBoxColumn gridViewCheckBoxColumn1 = new Telerik.WinControls.UI.GridViewCheckBoxColumn();
            Telerik.WinControls.UI.GridViewCommandColumn gridViewCommandColumn4 = new Telerik.WinControls.UI.GridViewCommandColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn12 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewComboBoxColumn gridViewComboBoxColumn2 = new Telerik.WinControls.UI.GridViewComboBoxColumn();
            Telerik.WinControls.UI.GridViewComboBoxColumn gridViewComboBoxColumn3 = new Telerik.WinControls.UI.GridViewComboBoxColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn10 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewCommandColumn gridViewCommandColumn5 = new Telerik.WinControls.UI.GridViewCommandColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn13 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn14 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn15 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn16 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn11 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewDecimalColumn gridViewDecimalColumn12 = new Telerik.WinControls.UI.GridViewDecimalColumn();
            Telerik.WinControls.UI.GridViewTextBoxColumn gridViewTextBoxColumn17 = new Telerik.WinControls.UI.GridViewTextBoxColumn();
            Telerik.WinControls.UI.GridViewCommandColumn gridViewCommandColumn6 = new Telerik.WinControls.UI.GridViewCommandColumn();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
            this.radCommandBar1 = new Telerik.WinControls.UI.RadCommandBar();
            this.commandBarRowElement1 = new Telerik.WinControls.UI.CommandBarRowElement();
            this.cmdBar = new Telerik.WinControls.UI.CommandBarStripElement();
            this.cmdNewTrip = new Telerik.WinControls.UI.CommandBarButton();
            this.cmdSaveTrip = new Telerik.WinControls.UI.CommandBarButton();
            this.cmdSearchTrip = new Telerik.WinControls.UI.CommandBarButton();
            this.cmdPrintTrip = new Telerik.WinControls.UI.CommandBarButton();
            this.BtReabrir = new Telerik.WinControls.UI.CommandBarButton();
            this.lblTrip = new Telerik.WinControls.UI.RadLabel();
            this.lblDriver = new Telerik.WinControls.UI.RadLabel();
            this.lblDestiny = new Telerik.WinControls.UI.RadLabel();
            this.lblPlaca = new Telerik.WinControls.UI.RadLabel();
            this.pCabecalho = new System.Windows.Forms.Panel();
            this.txtValueDevolvido = new System.Windows.Forms.TextBox();
            this.EdTotalDesp = new System.Windows.Forms.TextBox();
            this.lblTotalValeMotorista = new Telerik.WinControls.UI.RadLabel();
            this.radLabel9 = new Telerik.WinControls.UI.RadLabel();
            this.EdTotalAdt = new System.Windows.Forms.TextBox();
            this.lblValoMotorista = new Telerik.WinControls.UI.RadLabel();
            this.radLabel8 = new Telerik.WinControls.UI.RadLabel();
            this.lvlDevolvido = new Telerik.WinControls.UI.RadLabel();
            this.cbxSituation = new System.Windows.Forms.ComboBox();
            this.lblSituation = new Telerik.WinControls.UI.RadLabel();
            this.cbxPlaca = new System.Windows.Forms.ComboBox();
            this.cbxDriver = new System.Windows.Forms.ComboBox();
            this.txtDestiny = new System.Windows.Forms.TextBox();
            this.txtCode = new System.Windows.Forms.TextBox();
            this.txtDateReturn = new System.Windows.Forms.MaskedTextBox();
            this.txtDateExit = new System.Windows.Forms.MaskedTextBox();
            this.txtDateFinish = new System.Windows.Forms.MaskedTextBox();
            this.txtDateCadastre = new System.Windows.Forms.MaskedTextBox();
            this.lblDateReturn = new Telerik.WinControls.UI.RadLabel();
            this.lblDateExit = new Telerik.WinControls.UI.RadLabel();
            this.lblDateFinish = new Telerik.WinControls.UI.RadLabel();
            this.lblDateCadastre = new Telerik.WinControls.UI.RadLabel();
            this.documentContainer1 = new Telerik.WinControls.UI.Docking.DocumentContainer();
            this.pgView = new Telerik.WinControls.UI.RadPageView();
            this.pvAdiantamento = new Telerik.WinControls.UI.RadPageViewPage();
            this.lblTotalGrid = new Telerik.WinControls.UI.RadLabel();
            this.btSearchTitulos = new Telerik.WinControls.UI.RadButton();
            this.lblTotalFrete = new Telerik.WinControls.UI.RadLabel();
            this.lblTotalTitulos = new Telerik.WinControls.UI.RadLabel();
            this.lblTotalAdiantamento = new Telerik.WinControls.UI.RadLabel();
            this.radLabel2 = new Telerik.WinControls.UI.RadLabel();
            this.radLabel6 = new Telerik.WinControls.UI.RadLabel();
            this.radLabel4 = new Telerik.WinControls.UI.RadLabel();
            this.radLabel5 = new Telerik.WinControls.UI.RadLabel();
            this.gridFreteRetorno = new Telerik.WinControls.UI.RadGridView();
            this.radLabel1 = new Telerik.WinControls.UI.RadLabel();
            this.radLabel3 = new Telerik.WinControls.UI.RadLabel();
            this.gridTitulosRecebidos = new Telerik.WinControls.UI.RadGridView();
            this.lblAdiantamento = new Telerik.WinControls.UI.RadLabel();
            this.gridAdiantamento = new Telerik.WinControls.UI.RadGridView();
            this.pvCombustivel = new Telerik.WinControls.UI.RadPageViewPage();
            this.LbTotalCTF = new Telerik.WinControls.UI.RadLabel();
            this.radLabel11 = new Telerik.WinControls.UI.RadLabel();
            this.lblTotalDespesasKM = new Telerik.WinControls.UI.RadLabel();
            this.lblDespKMTotal = new Telerik.WinControls.UI.RadLabel();
            this.lblTotalDespesasLitros = new Telerik.WinControls.UI.RadLabel();
            this.lblDespLitros = new Telerik.WinControls.UI.RadLabel();
            this.lblTotalespesasValor = new Telerik.WinControls.UI.RadLabel();
            this.lblDespValor = new Telerik.WinControls.UI.RadLabel();
            this.lblCombustivel = new Telerik.WinControls.UI.RadLabel();
            this.gridCombustivel = new Telerik.WinControls.UI.RadGridView();
            this.pvDespesas = new Telerik.WinControls.UI.RadPageViewPage();
            this.lblDespesaViagem = new Telerik.WinControls.UI.RadLabel();
            this.radLabel7 = new Telerik.WinControls.UI.RadLabel();
            this.lblDespesas = new Telerik.WinControls.UI.RadLabel();
            this.gridDespesas = new Telerik.WinControls.UI.RadGridView();
            this.pvRomaneios = new Telerik.WinControls.UI.RadPageViewPage();
            this.LbTotalVolume = new Telerik.WinControls.UI.RadLabel();
            this.radLabel12 = new Telerik.WinControls.UI.RadLabel();
            this.LbTotalPeso = new Telerik.WinControls.UI.RadLabel();
            this.radLabel14 = new Telerik.WinControls.UI.RadLabel();
            this.btnSearchRomaneio = new Telerik.WinControls.UI.RadButton();
            this.gridRomaneio = new Telerik.WinControls.UI.RadGridView();
            ((System.ComponentModel.ISupportInitialize)(this.radCommandBar1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTrip)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDriver)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDestiny)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblPlaca)).BeginInit();
            this.pCabecalho.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalValeMotorista)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel9)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblValoMotorista)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel8)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lvlDevolvido)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblSituation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDateReturn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDateExit)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDateFinish)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDateCadastre)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.documentContainer1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pgView)).BeginInit();
            this.pgView.SuspendLayout();
            this.pvAdiantamento.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalGrid)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btSearchTitulos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalFrete)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalTitulos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalAdiantamento)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridFreteRetorno)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridFreteRetorno.MasterTemplate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridTitulosRecebidos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridTitulosRecebidos.MasterTemplate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblAdiantamento)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridAdiantamento)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridAdiantamento.MasterTemplate)).BeginInit();
            this.pvCombustivel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.LbTotalCTF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel11)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalDespesasKM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDespKMTotal)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalDespesasLitros)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDespLitros)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalespesasValor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDespValor)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblCombustivel)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridCombustivel)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridCombustivel.MasterTemplate)).BeginInit();
            this.pvDespesas.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lblDespesaViagem)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel7)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDespesas)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridDespesas)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridDespesas.MasterTemplate)).BeginInit();
            this.pvRomaneios.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.LbTotalVolume)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel12)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.LbTotalPeso)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel14)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnSearchRomaneio)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridRomaneio)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridRomaneio.MasterTemplate)).BeginInit();
            this.SuspendLayout();
            // 
            // radCommandBar1
            // 
            this.radCommandBar1.Dock = System.Windows.Forms.DockStyle.Top;
            this.radCommandBar1.Location = new System.Drawing.Point(0, 0);
            this.radCommandBar1.Name = "radCommandBar1";
            this.radCommandBar1.Rows.AddRange(new Telerik.WinControls.UI.CommandBarRowElement[] {
            this.commandBarRowElement1});
            this.radCommandBar1.Size = new System.Drawing.Size(1186, 30);
            this.radCommandBar1.TabIndex = 0;
            this.radCommandBar1.Text = "radCommandBar1";
            // 
            // commandBarRowElement1
            // 
            this.commandBarRowElement1.MinSize = new System.Drawing.Size(25, 25);
            this.commandBarRowElement1.Strips.AddRange(new Telerik.WinControls.UI.CommandBarStripElement[] {
            this.cmdBar});
            // 
            // cmdBar
            // 
            this.cmdBar.DisplayName = "Barra de Tarefas";
            this.cmdBar.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.cmdBar.Items.AddRange(new Telerik.WinControls.UI.RadCommandBarBaseItem[] {
            this.cmdNewTrip,
            this.cmdSaveTrip,
            this.cmdSearchTrip,
            this.cmdPrintTrip,
            this.BtReabrir});
            this.cmdBar.Name = "commandBarStripElement1";
            // 
            // cmdNewTrip
            // 
            this.cmdNewTrip.AccessibleDescription = "Nova Viagem";
            this.cmdNewTrip.AccessibleName = "Nova Viagem";
            this.cmdNewTrip.DisplayName = "commandBarButton1";
            this.cmdNewTrip.DrawText = true;
            this.cmdNewTrip.Image = global::_02263.Properties.Resources._new;
            this.cmdNewTrip.Name = "cmdNewTrip";
            this.cmdNewTrip.Text = "Nova Viagem";
            this.cmdNewTrip.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.cmdNewTrip.Visibility = Telerik.WinControls.ElementVisibility.Visible;
            this.cmdNewTrip.Click += new System.EventHandler(this.cmdNewTrip_Click);
            // 
            // cmdSaveTrip
            // 
            this.cmdSaveTrip.AccessibleDescription = "Salvar Viagem";
            this.cmdSaveTrip.AccessibleName = "Salvar Viagem";
            this.cmdSaveTrip.DisplayName = "Salvar Viagem";
            this.cmdSaveTrip.DrawText = true;
            this.cmdSaveTrip.Image = global::_02263.Properties.Resources.save;
            this.cmdSaveTrip.Name = "cmdSaveTrip";
            this.cmdSaveTrip.Text = "Salvar Viagem";
            this.cmdSaveTrip.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.cmdSaveTrip.Visibility = Telerik.WinControls.ElementVisibility.Visible;
            this.cmdSaveTrip.Click += new System.EventHandler(this.cmdSaveTrip_Click);
            // 
            // cmdSearchTrip
            // 
            this.cmdSearchTrip.AccessibleDescription = "Pesquisar Viagem";
            this.cmdSearchTrip.AccessibleName = "Pesquisar Viagem";
            this.cmdSearchTrip.DisplayName = "commandBarButton1";
            this.cmdSearchTrip.DrawText = true;
            this.cmdSearchTrip.Image = global::_02263.Properties.Resources.search;
            this.cmdSearchTrip.Name = "cmdSearchTrip";
            this.cmdSearchTrip.Text = "Pesquisar Viagem";
            this.cmdSearchTrip.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.cmdSearchTrip.Visibility = Telerik.WinControls.ElementVisibility.Visible;
            this.cmdSearchTrip.Click += new System.EventHandler(this.cmdSearchTrip_Click);
            // 
            // cmdPrintTrip
            // 
            this.cmdPrintTrip.AccessibleDescription = "Imprimir Viagem";
            this.cmdPrintTrip.AccessibleName = "Imprimir Viagem";
            this.cmdPrintTrip.DisplayName = "Imprimir Viagem";
            this.cmdPrintTrip.DrawText = true;
            this.cmdPrintTrip.Image = global::_02263.Properties.Resources.print;
            this.cmdPrintTrip.Name = "cmdPrintTrip";
            this.cmdPrintTrip.Text = "Imprimir Viagem";
            this.cmdPrintTrip.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.cmdPrintTrip.Visibility = Telerik.WinControls.ElementVisibility.Visible;
            this.cmdPrintTrip.Click += new System.EventHandler(this.cmdPrintTrip_Click);
            // 
            // BtReabrir
            // 
            this.BtReabrir.AccessibleDescription = "Reabrir Viagem";
            this.BtReabrir.AccessibleName = "Reabrir Viagem";
            this.BtReabrir.DisplayName = "Reabrir Viagem";
            this.BtReabrir.DrawBorder = true;
            this.BtReabrir.DrawText = true;
            this.BtReabrir.FlipText = false;
            this.BtReabrir.Image = global::_02263.Properties.Resources.ok;
            this.BtReabrir.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            this.BtReabrir.Name = "BtReabrir";
            this.BtReabrir.RightToLeft = false;
            this.BtReabrir.Text = "Reabrir Viagem";
            this.BtReabrir.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            this.BtReabrir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.BtReabrir.Visibility = Telerik.WinControls.ElementVisibility.Visible;
            this.BtReabrir.Click += new System.EventHandler(this.BtReabrir_Click);
            // 
            // lblTrip
            // 
            this.lblTrip.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblTrip.Location = new System.Drawing.Point(14, 10);
            this.lblTrip.Name = "lblTrip";
            this.lblTrip.Size = new System.Drawing.Size(49, 19);
            this.lblTrip.TabIndex = 1;
            this.lblTrip.Text = "Viagem";
            // 
            // lblDriver
            // 
            this.lblDriver.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblDriver.Location = new System.Drawing.Point(2, 37);
            this.lblDriver.Name = "lblDriver";
            this.lblDriver.Size = new System.Drawing.Size(61, 19);
            this.lblDriver.TabIndex = 2;
            this.lblDriver.Text = "Motorista";
            // 
            // lblDestiny
            // 
            this.lblDestiny.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblDestiny.Location = new System.Drawing.Point(13, 92);
            this.lblDestiny.Name = "lblDestiny";
            this.lblDestiny.Size = new System.Drawing.Size(50, 19);
            this.lblDestiny.TabIndex = 4;
            this.lblDestiny.Text = "Destino";
            // 
            // lblPlaca
            // 
            this.lblPlaca.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblPlaca.Location = new System.Drawing.Point(27, 64);
            this.lblPlaca.Name = "lblPlaca";
            this.lblPlaca.Size = new System.Drawing.Size(36, 19);
            this.lblPlaca.TabIndex = 5;
            this.lblPlaca.Text = "Placa";
            // 
            // pCabecalho
            // 
            this.pCabecalho.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pCabecalho.Controls.Add(this.txtValueDevolvido);
            this.pCabecalho.Controls.Add(this.EdTotalDesp);
            this.pCabecalho.Controls.Add(this.lblTotalValeMotorista);
            this.pCabecalho.Controls.Add(this.radLabel9);
            this.pCabecalho.Controls.Add(this.EdTotalAdt);
            this.pCabecalho.Controls.Add(this.lblValoMotorista);
            this.pCabecalho.Controls.Add(this.radLabel8);
            this.pCabecalho.Controls.Add(this.lvlDevolvido);
            this.pCabecalho.Controls.Add(this.cbxSituation);
            this.pCabecalho.Controls.Add(this.lblSituation);
            this.pCabecalho.Controls.Add(this.cbxPlaca);
            this.pCabecalho.Controls.Add(this.cbxDriver);
            this.pCabecalho.Controls.Add(this.txtDestiny);
            this.pCabecalho.Controls.Add(this.txtCode);
            this.pCabecalho.Controls.Add(this.txtDateReturn);
            this.pCabecalho.Controls.Add(this.txtDateExit);
            this.pCabecalho.Controls.Add(this.txtDateFinish);
            this.pCabecalho.Controls.Add(this.txtDateCadastre);
            this.pCabecalho.Controls.Add(this.lblDateReturn);
            this.pCabecalho.Controls.Add(this.lblDateExit);
            this.pCabecalho.Controls.Add(this.lblDateFinish);
            this.pCabecalho.Controls.Add(this.lblDateCadastre);
            this.pCabecalho.Controls.Add(this.lblTrip);
            this.pCabecalho.Controls.Add(this.lblDestiny);
            this.pCabecalho.Controls.Add(this.lblPlaca);
            this.pCabecalho.Controls.Add(this.lblDriver);
            this.pCabecalho.Location = new System.Drawing.Point(12, 34);
            this.pCabecalho.Name = "pCabecalho";
            this.pCabecalho.Size = new System.Drawing.Size(1162, 119);
            this.pCabecalho.TabIndex = 6;
            // 
            // txtValueDevolvido
            // 
            this.txtValueDevolvido.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.txtValueDevolvido.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtValueDevolvido.Location = new System.Drawing.Point(1072, 57);
            this.txtValueDevolvido.Name = "txtValueDevolvido";
            this.txtValueDevolvido.Size = new System.Drawing.Size(83, 22);
            this.txtValueDevolvido.TabIndex = 21;
            this.txtValueDevolvido.TabStop = false;
            this.txtValueDevolvido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtValueDevolvido.TextChanged += new System.EventHandler(this.txtValueDevolvido_TextChanged);
            this.txtValueDevolvido.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtValueDevolvido_KeyPress);
            // 
            // EdTotalDesp
            // 
            this.EdTotalDesp.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.EdTotalDesp.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.EdTotalDesp.Location = new System.Drawing.Point(1072, 32);
            this.EdTotalDesp.Name = "EdTotalDesp";
            this.EdTotalDesp.ReadOnly = true;
            this.EdTotalDesp.Size = new System.Drawing.Size(83, 22);
            this.EdTotalDesp.TabIndex = 25;
            this.EdTotalDesp.TabStop = false;
            this.EdTotalDesp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblTotalValeMotorista
            // 
            this.lblTotalValeMotorista.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblTotalValeMotorista.AutoSize = false;
            this.lblTotalValeMotorista.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lblTotalValeMotorista.Location = new System.Drawing.Point(1069, 85);
            this.lblTotalValeMotorista.Name = "lblTotalValeMotorista";
            this.lblTotalValeMotorista.Size = new System.Drawing.Size(86, 21);
            this.lblTotalValeMotorista.TabIndex = 20;
            this.lblTotalValeMotorista.Text = "0000,00";
            this.lblTotalValeMotorista.TextAlignment = System.Drawing.ContentAlignment.TopRight;
            ((Telerik.WinControls.Primitives.TextPrimitive)(this.lblTotalValeMotorista.GetChildAt(0).GetChildAt(2).GetChildAt(1))).TextAlignment = System.Drawing.ContentAlignment.TopRight;
            ((Telerik.WinControls.Layouts.ImageAndTextLayoutPanel)(this.lblTotalValeMotorista.GetChildAt(0).GetChildAt(2))).TextAlignment = System.Drawing.ContentAlignment.TopRight;
            ((Telerik.WinControls.UI.RadLabelElement)(this.lblTotalValeMotorista.GetChildAt(0))).Text = "0000,00";
            ((Telerik.WinControls.UI.RadLabelElement)(this.lblTotalValeMotorista.GetChildAt(0))).TextAlignment = System.Drawing.ContentAlignment.TopRight;
            // 
            // radLabel9
            // 
            this.radLabel9.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radLabel9.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.radLabel9.Location = new System.Drawing.Point(976, 33);
            this.radLabel9.Name = "radLabel9";
            this.radLabel9.Size = new System.Drawing.Size(90, 19);
            this.radLabel9.TabIndex = 24;
            this.radLabel9.Text = "Total Despesas";
            // 
            // EdTotalAdt
            // 
            this.EdTotalAdt.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.EdTotalAdt.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.EdTotalAdt.Location = new System.Drawing.Point(1072, 7);
            this.EdTotalAdt.Name = "EdTotalAdt";
            this.EdTotalAdt.ReadOnly = true;
            this.EdTotalAdt.Size = new System.Drawing.Size(83, 22);
            this.EdTotalAdt.TabIndex = 23;
            this.EdTotalAdt.TabStop = false;
            this.EdTotalAdt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblValoMotorista
            // 
            this.lblValoMotorista.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblValoMotorista.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblValoMotorista.Location = new System.Drawing.Point(986, 85);
            this.lblValoMotorista.Name = "lblValoMotorista";
            this.lblValoMotorista.Size = new System.Drawing.Size(77, 19);
            this.lblValoMotorista.TabIndex = 18;
            this.lblValoMotorista.Text = "Valor Acerto";
            // 
            // radLabel8
            // 
            this.radLabel8.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radLabel8.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.radLabel8.Location = new System.Drawing.Point(949, 9);
            this.radLabel8.Name = "radLabel8";
            this.radLabel8.Size = new System.Drawing.Size(118, 19);
            this.radLabel8.TabIndex = 22;
            this.radLabel8.Text = "Total Adiantamento";
            // 
            // lvlDevolvido
            // 
            this.lvlDevolvido.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lvlDevolvido.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lvlDevolvido.Location = new System.Drawing.Point(970, 59);
            this.lvlDevolvido.Name = "lvlDevolvido";
            this.lvlDevolvido.Size = new System.Drawing.Size(96, 19);
            this.lvlDevolvido.TabIndex = 17;
            this.lvlDevolvido.Text = "Valor Devolvido";
            // 
            // cbxSituation
            // 
            this.cbxSituation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxSituation.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.cbxSituation.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbxSituation.FormattingEnabled = true;
            this.cbxSituation.Items.AddRange(new object[] {
            "ABERTO",
            "ENCERRADO",
            "CANCELADO"});
            this.cbxSituation.Location = new System.Drawing.Point(669, 62);
            this.cbxSituation.Name = "cbxSituation";
            this.cbxSituation.Size = new System.Drawing.Size(263, 21);
            this.cbxSituation.TabIndex = 6;
            this.cbxSituation.TabStop = false;
            this.cbxSituation.SelectedIndexChanged += new System.EventHandler(this.cbxSituation_SelectedIndexChanged);
            // 
            // lblSituation
            // 
            this.lblSituation.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblSituation.Location = new System.Drawing.Point(609, 62);
            this.lblSituation.Name = "lblSituation";
            this.lblSituation.Size = new System.Drawing.Size(54, 19);
            this.lblSituation.TabIndex = 8;
            this.lblSituation.Text = "Situação";
            // 
            // cbxPlaca
            // 
            this.cbxPlaca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxPlaca.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.cbxPlaca.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbxPlaca.FormattingEnabled = true;
            this.cbxPlaca.Location = new System.Drawing.Point(69, 62);
            this.cbxPlaca.Name = "cbxPlaca";
            this.cbxPlaca.Size = new System.Drawing.Size(304, 21);
            this.cbxPlaca.TabIndex = 2;
            // 
            // cbxDriver
            // 
            this.cbxDriver.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxDriver.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.cbxDriver.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbxDriver.FormattingEnabled = true;
            this.cbxDriver.Location = new System.Drawing.Point(69, 35);
            this.cbxDriver.Name = "cbxDriver";
            this.cbxDriver.Size = new System.Drawing.Size(304, 21);
            this.cbxDriver.TabIndex = 0;
            // 
            // txtDestiny
            // 
            this.txtDestiny.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.txtDestiny.Location = new System.Drawing.Point(69, 89);
            this.txtDestiny.Name = "txtDestiny";
            this.txtDestiny.Size = new System.Drawing.Size(863, 22);
            this.txtDestiny.TabIndex = 3;
            // 
            // txtCode
            // 
            this.txtCode.Enabled = false;
            this.txtCode.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtCode.Location = new System.Drawing.Point(69, 7);
            this.txtCode.Name = "txtCode";
            this.txtCode.Size = new System.Drawing.Size(76, 22);
            this.txtCode.TabIndex = 0;
            this.txtCode.TabStop = false;
            // 
            // txtDateReturn
            // 
            this.txtDateReturn.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtDateReturn.Location = new System.Drawing.Point(863, 33);
            this.txtDateReturn.Mask = "00/00/0000";
            this.txtDateReturn.Name = "txtDateReturn";
            this.txtDateReturn.Size = new System.Drawing.Size(69, 22);
            this.txtDateReturn.TabIndex = 5;
            this.txtDateReturn.ValidatingType = typeof(System.DateTime);
            // 
            // txtDateExit
            // 
            this.txtDateExit.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtDateExit.Location = new System.Drawing.Point(669, 34);
            this.txtDateExit.Mask = "00/00/0000";
            this.txtDateExit.Name = "txtDateExit";
            this.txtDateExit.Size = new System.Drawing.Size(84, 22);
            this.txtDateExit.TabIndex = 4;
            this.txtDateExit.ValidatingType = typeof(System.DateTime);
            // 
            // txtDateFinish
            // 
            this.txtDateFinish.Enabled = false;
            this.txtDateFinish.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtDateFinish.Location = new System.Drawing.Point(863, 7);
            this.txtDateFinish.Mask = "00/00/0000";
            this.txtDateFinish.Name = "txtDateFinish";
            this.txtDateFinish.Size = new System.Drawing.Size(69, 22);
            this.txtDateFinish.TabIndex = 9;
            this.txtDateFinish.ValidatingType = typeof(System.DateTime);
            // 
            // txtDateCadastre
            // 
            this.txtDateCadastre.Enabled = false;
            this.txtDateCadastre.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtDateCadastre.Location = new System.Drawing.Point(669, 7);
            this.txtDateCadastre.Mask = "00/00/0000";
            this.txtDateCadastre.Name = "txtDateCadastre";
            this.txtDateCadastre.Size = new System.Drawing.Size(84, 22);
            this.txtDateCadastre.TabIndex = 8;
            this.txtDateCadastre.ValidatingType = typeof(System.DateTime);
            // 
            // lblDateReturn
            // 
            this.lblDateReturn.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblDateReturn.Location = new System.Drawing.Point(779, 36);
            this.lblDateReturn.Name = "lblDateReturn";
            this.lblDateReturn.Size = new System.Drawing.Size(81, 19);
            this.lblDateReturn.TabIndex = 7;
            this.lblDateReturn.Text = "Data Retorno";
            // 
            // lblDateExit
            // 
            this.lblDateExit.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblDateExit.Location = new System.Drawing.Point(599, 37);
            this.lblDateExit.Name = "lblDateExit";
            this.lblDateExit.Size = new System.Drawing.Size(66, 19);
            this.lblDateExit.TabIndex = 7;
            this.lblDateExit.Text = "Data Saida";
            // 
            // lblDateFinish
            // 
            this.lblDateFinish.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblDateFinish.Location = new System.Drawing.Point(765, 10);
            this.lblDateFinish.Name = "lblDateFinish";
            this.lblDateFinish.Size = new System.Drawing.Size(98, 19);
            this.lblDateFinish.TabIndex = 7;
            this.lblDateFinish.Text = "Data Finalização";
            // 
            // lblDateCadastre
            // 
            this.lblDateCadastre.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblDateCadastre.Location = new System.Drawing.Point(586, 10);
            this.lblDateCadastre.Name = "lblDateCadastre";
            this.lblDateCadastre.Size = new System.Drawing.Size(86, 19);
            this.lblDateCadastre.TabIndex = 6;
            this.lblDateCadastre.Text = "Data Cadastro";
            // 
            // documentContainer1
            // 
            this.documentContainer1.Name = "documentContainer1";
            this.documentContainer1.Padding = new System.Windows.Forms.Padding(0);
            this.documentContainer1.RootElement.MinSize = new System.Drawing.Size(25, 25);
            this.documentContainer1.SizeInfo.SizeMode = Telerik.WinControls.UI.Docking.SplitPanelSizeMode.Fill;
            this.documentContainer1.SplitterWidth = 3;
            // 
            // pgView
            // 
            this.pgView.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pgView.Controls.Add(this.pvAdiantamento);
            this.pgView.Controls.Add(this.pvCombustivel);
            this.pgView.Controls.Add(this.pvDespesas);
            this.pgView.Controls.Add(this.pvRomaneios);
            this.pgView.Location = new System.Drawing.Point(0, 159);
            this.pgView.Name = "pgView";
            this.pgView.SelectedPage = this.pvDespesas;
            this.pgView.Size = new System.Drawing.Size(1186, 571);
            this.pgView.TabIndex = 7;
            ((Telerik.WinControls.UI.RadPageViewStripElement)(this.pgView.GetChildAt(0))).StripButtons = Telerik.WinControls.UI.StripViewButtons.All;
            // 
            // pvAdiantamento
            // 
            this.pvAdiantamento.Controls.Add(this.lblTotalGrid);
            this.pvAdiantamento.Controls.Add(this.btSearchTitulos);
            this.pvAdiantamento.Controls.Add(this.lblTotalFrete);
            this.pvAdiantamento.Controls.Add(this.lblTotalTitulos);
            this.pvAdiantamento.Controls.Add(this.lblTotalAdiantamento);
            this.pvAdiantamento.Controls.Add(this.radLabel2);
            this.pvAdiantamento.Controls.Add(this.radLabel6);
            this.pvAdiantamento.Controls.Add(this.radLabel4);
            this.pvAdiantamento.Controls.Add(this.radLabel5);
            this.pvAdiantamento.Controls.Add(this.gridFreteRetorno);
            this.pvAdiantamento.Controls.Add(this.radLabel1);
            this.pvAdiantamento.Controls.Add(this.radLabel3);
            this.pvAdiantamento.Controls.Add(this.gridTitulosRecebidos);
            this.pvAdiantamento.Controls.Add(this.lblAdiantamento);
            this.pvAdiantamento.Controls.Add(this.gridAdiantamento);
            this.pvAdiantamento.Location = new System.Drawing.Point(10, 37);
            this.pvAdiantamento.Name = "pvAdiantamento";
            this.pvAdiantamento.Size = new System.Drawing.Size(1165, 523);
            this.pvAdiantamento.Text = "Adiantamento";
            // 
            // lblTotalGrid
            // 
            this.lblTotalGrid.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblTotalGrid.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lblTotalGrid.Location = new System.Drawing.Point(953, 498);
            this.lblTotalGrid.Name = "lblTotalGrid";
            this.lblTotalGrid.Size = new System.Drawing.Size(54, 21);
            this.lblTotalGrid.TabIndex = 12;
            this.lblTotalGrid.Text = "0000,00";
            this.lblTotalGrid.TextAlignment = System.Drawing.ContentAlignment.TopRight;
            // 
            // btSearchTitulos
            // 
            this.btSearchTitulos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btSearchTitulos.Image = global::_02263.Properties.Resources.search;
            this.btSearchTitulos.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter;
            this.btSearchTitulos.Location = new System.Drawing.Point(151, 168);
            this.btSearchTitulos.Name = "btSearchTitulos";
            this.btSearchTitulos.Size = new System.Drawing.Size(28, 25);
            this.btSearchTitulos.TabIndex = 13;
            this.btSearchTitulos.Click += new System.EventHandler(this.radButton2_Click);
            // 
            // lblTotalFrete
            // 
            this.lblTotalFrete.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblTotalFrete.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lblTotalFrete.Location = new System.Drawing.Point(1099, 498);
            this.lblTotalFrete.Name = "lblTotalFrete";
            this.lblTotalFrete.Size = new System.Drawing.Size(54, 21);
            this.lblTotalFrete.TabIndex = 11;
            this.lblTotalFrete.Text = "0000,00";
            this.lblTotalFrete.TextAlignment = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblTotalTitulos
            // 
            this.lblTotalTitulos.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblTotalTitulos.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lblTotalTitulos.Location = new System.Drawing.Point(1099, 331);
            this.lblTotalTitulos.Name = "lblTotalTitulos";
            this.lblTotalTitulos.Size = new System.Drawing.Size(54, 21);
            this.lblTotalTitulos.TabIndex = 11;
            this.lblTotalTitulos.Text = "0000,00";
            this.lblTotalTitulos.TextAlignment = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblTotalAdiantamento
            // 
            this.lblTotalAdiantamento.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblTotalAdiantamento.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lblTotalAdiantamento.Location = new System.Drawing.Point(1099, 170);
            this.lblTotalAdiantamento.Name = "lblTotalAdiantamento";
            this.lblTotalAdiantamento.Size = new System.Drawing.Size(54, 21);
            this.lblTotalAdiantamento.TabIndex = 10;
            this.lblTotalAdiantamento.Text = "0000,00";
            this.lblTotalAdiantamento.TextAlignment = System.Drawing.ContentAlignment.TopRight;
            // 
            // radLabel2
            // 
            this.radLabel2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radLabel2.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.radLabel2.Location = new System.Drawing.Point(1013, 170);
            this.radLabel2.Name = "radLabel2";
            this.radLabel2.Size = new System.Drawing.Size(78, 21);
            this.radLabel2.TabIndex = 2;
            this.radLabel2.Text = "Subotal: R$";
            // 
            // radLabel6
            // 
            this.radLabel6.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radLabel6.Font = new System.Drawing.Font("Segoe UI", 10F, System.Drawing.FontStyle.Bold);
            this.radLabel6.Location = new System.Drawing.Point(874, 498);
            this.radLabel6.Name = "radLabel6";
            this.radLabel6.Size = new System.Drawing.Size(64, 21);
            this.radLabel6.TabIndex = 9;
            this.radLabel6.Text = "Total: R$";
            // 
            // radLabel4
            // 
            this.radLabel4.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radLabel4.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.radLabel4.Location = new System.Drawing.Point(1013, 498);
            this.radLabel4.Name = "radLabel4";
            this.radLabel4.Size = new System.Drawing.Size(78, 21);
            this.radLabel4.TabIndex = 8;
            this.radLabel4.Text = "Subotal: R$";
            // 
            // radLabel5
            // 
            this.radLabel5.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.radLabel5.Location = new System.Drawing.Point(10, 331);
            this.radLabel5.Name = "radLabel5";
            this.radLabel5.Size = new System.Drawing.Size(154, 21);
            this.radLabel5.TabIndex = 7;
            this.radLabel5.Text = "RECEITAS DE RETORNO";
            // 
            // gridFreteRetorno
            // 
            this.gridFreteRetorno.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.gridFreteRetorno.Location = new System.Drawing.Point(10, 358);
            // 
            // 
            // 
            this.gridFreteRetorno.MasterTemplate.AllowColumnReorder = false;
            gridViewTextBoxColumn1.HeaderText = "Código";
            gridViewTextBoxColumn1.IsVisible = false;
            gridViewTextBoxColumn1.Name = "Codigo";
            gridViewTextBoxColumn1.Width = 70;
            gridViewDateTimeColumn1.HeaderText = "Data";
            gridViewDateTimeColumn1.Name = "column2";
            gridViewDateTimeColumn1.Width = 85;
            gridViewTextBoxColumn2.HeaderText = "Descrição";
            gridViewTextBoxColumn2.Name = "column3";
            gridViewTextBoxColumn2.Width = 667;
            gridViewDecimalColumn1.FormatString = "{0:0.00}";
            gridViewDecimalColumn1.HeaderText = "Valor Adiantamento";
            gridViewDecimalColumn1.Name = "column4";
            gridViewDecimalColumn1.Width = 110;
            gridViewCommandColumn1.DefaultText = "Estornar";
            gridViewCommandColumn1.HeaderText = "Estornar";
            gridViewCommandColumn1.Name = "Estornar";
            gridViewCommandColumn1.UseDefaultText = true;
            this.gridFreteRetorno.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn1,
            gridViewDateTimeColumn1,
            gridViewTextBoxColumn2,
            gridViewDecimalColumn1,
            gridViewCommandColumn1});
            this.gridFreteRetorno.MasterTemplate.ShowRowHeaderColumn = false;
            this.gridFreteRetorno.Name = "gridFreteRetorno";
            this.gridFreteRetorno.ShowGroupPanel = false;
            this.gridFreteRetorno.Size = new System.Drawing.Size(1155, 134);
            this.gridFreteRetorno.TabIndex = 2;
            this.gridFreteRetorno.Text = "radGridView3";
            this.gridFreteRetorno.UserAddedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridFreteRetorno_UserAddedRow);
            this.gridFreteRetorno.UserDeletedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridFreteRetorno_UserDeletedRow);
            this.gridFreteRetorno.CellEndEdit += new Telerik.WinControls.UI.GridViewCellEventHandler(this.gridFreteRetorno_CellEndEdit);
            this.gridFreteRetorno.RowValidating += new Telerik.WinControls.UI.RowValidatingEventHandler(this.gridFreteRetorno_RowValidating);
            this.gridFreteRetorno.CommandCellClick += new Telerik.WinControls.UI.CommandCellClickEventHandler(this.gridFreteRetorno_CommandCellClick);
            // 
            // radLabel1
            // 
            this.radLabel1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radLabel1.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.radLabel1.Location = new System.Drawing.Point(1013, 331);
            this.radLabel1.Name = "radLabel1";
            this.radLabel1.Size = new System.Drawing.Size(78, 21);
            this.radLabel1.TabIndex = 5;
            this.radLabel1.Text = "Subotal: R$";
            // 
            // radLabel3
            // 
            this.radLabel3.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.radLabel3.Location = new System.Drawing.Point(10, 170);
            this.radLabel3.Name = "radLabel3";
            this.radLabel3.Size = new System.Drawing.Size(135, 21);
            this.radLabel3.TabIndex = 4;
            this.radLabel3.Text = "TITULOS RECEBIDOS";
            // 
            // gridTitulosRecebidos
            // 
            this.gridTitulosRecebidos.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.gridTitulosRecebidos.Location = new System.Drawing.Point(10, 197);
            // 
            // 
            // 
            this.gridTitulosRecebidos.MasterTemplate.AllowAddNewRow = false;
            this.gridTitulosRecebidos.MasterTemplate.AllowColumnReorder = false;
            gridViewTextBoxColumn3.HeaderText = "Filial";
            gridViewTextBoxColumn3.Name = "Filial";
            gridViewTextBoxColumn3.ReadOnly = true;
            gridViewTextBoxColumn3.Width = 60;
            gridViewTextBoxColumn4.HeaderText = "Cliente";
            gridViewTextBoxColumn4.Name = "column2";
            gridViewTextBoxColumn4.ReadOnly = true;
            gridViewTextBoxColumn4.Width = 485;
            gridViewTextBoxColumn5.HeaderText = "Titulo";
            gridViewTextBoxColumn5.Name = "Titulo";
            gridViewTextBoxColumn5.ReadOnly = true;
            gridViewTextBoxColumn5.Width = 98;
            gridViewDecimalColumn2.FormatString = "{0:0.00}";
            gridViewDecimalColumn2.HeaderText = "Valor Recebido";
            gridViewDecimalColumn2.Name = "column1";
            gridViewDecimalColumn2.Width = 110;
            gridViewDecimalColumn3.FormatString = "{0:0.00}";
            gridViewDecimalColumn3.HeaderText = "Valor Total";
            gridViewDecimalColumn3.Name = "Valor Total";
            gridViewDecimalColumn3.ReadOnly = true;
            gridViewDecimalColumn3.Width = 110;
            gridViewTextBoxColumn6.HeaderText = "column3";
            gridViewTextBoxColumn6.IsVisible = false;
            gridViewTextBoxColumn6.Name = "Empresa";
            gridViewTextBoxColumn7.HeaderText = "Código";
            gridViewTextBoxColumn7.IsVisible = false;
            gridViewTextBoxColumn7.Name = "Codigo";
            gridViewCommandColumn2.DefaultText = "Estornar";
            gridViewCommandColumn2.HeaderText = "Estornar";
            gridViewCommandColumn2.Name = "Estornar";
            gridViewCommandColumn2.UseDefaultText = true;
            this.gridTitulosRecebidos.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn3,
            gridViewTextBoxColumn4,
            gridViewTextBoxColumn5,
            gridViewDecimalColumn2,
            gridViewDecimalColumn3,
            gridViewTextBoxColumn6,
            gridViewTextBoxColumn7,
            gridViewCommandColumn2});
            this.gridTitulosRecebidos.MasterTemplate.ShowRowHeaderColumn = false;
            this.gridTitulosRecebidos.Name = "gridTitulosRecebidos";
            this.gridTitulosRecebidos.ShowGroupPanel = false;
            this.gridTitulosRecebidos.Size = new System.Drawing.Size(1155, 128);
            this.gridTitulosRecebidos.TabIndex = 1;
            this.gridTitulosRecebidos.UserAddedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridTitulosRecebidos_UserAddedRow);
            this.gridTitulosRecebidos.UserDeletedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridTitulosRecebidos_UserDeletedRow);
            this.gridTitulosRecebidos.CellEndEdit += new Telerik.WinControls.UI.GridViewCellEventHandler(this.gridTitulosRecebidos_CellEndEdit);
            this.gridTitulosRecebidos.CommandCellClick += new Telerik.WinControls.UI.CommandCellClickEventHandler(this.gridTitulosRecebidos_CommandCellClick);
            // 
            // lblAdiantamento
            // 
            this.lblAdiantamento.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.lblAdiantamento.Location = new System.Drawing.Point(14, -4);
            this.lblAdiantamento.Name = "lblAdiantamento";
            this.lblAdiantamento.Size = new System.Drawing.Size(115, 21);
            this.lblAdiantamento.TabIndex = 1;
            this.lblAdiantamento.Text = "ADIANTAMENTO";
            // 
            // gridAdiantamento
            // 
            this.gridAdiantamento.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.gridAdiantamento.Location = new System.Drawing.Point(10, 20);
            // 
            // 
            // 
            this.gridAdiantamento.MasterTemplate.AllowColumnReorder = false;
            this.gridAdiantamento.MasterTemplate.AllowEditRow = false;
            gridViewTextBoxColumn8.HeaderText = "Código";
            gridViewTextBoxColumn8.IsVisible = false;
            gridViewTextBoxColumn8.Name = "Codigo";
            gridViewMaskBoxColumn1.HeaderText = "Data";
            gridViewMaskBoxColumn1.MaskType = Telerik.WinControls.UI.MaskType.DateTime;
            gridViewMaskBoxColumn1.Name = "column7";
            gridViewMaskBoxColumn1.Width = 87;
            gridViewTextBoxColumn9.HeaderText = "Descrição";
            gridViewTextBoxColumn9.Name = "column3";
            gridViewTextBoxColumn9.Width = 505;
            gridViewDecimalColumn4.FormatString = "{0:0.00}";
            gridViewDecimalColumn4.HeaderText = "Valor Adiantamento";
            gridViewDecimalColumn4.Name = "column2";
            gridViewDecimalColumn4.Width = 110;
            gridViewComboBoxColumn1.HeaderText = "Conta Origem";
            gridViewComboBoxColumn1.Name = "ContaOrigem";
            gridViewComboBoxColumn1.Width = 160;
            gridViewCommandColumn3.DefaultText = "Estornar";
            gridViewCommandColumn3.HeaderText = "Estornar";
            gridViewCommandColumn3.Name = "Estornar";
            gridViewCommandColumn3.UseDefaultText = true;
            this.gridAdiantamento.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn8,
            gridViewMaskBoxColumn1,
            gridViewTextBoxColumn9,
            gridViewDecimalColumn4,
            gridViewComboBoxColumn1,
            gridViewCommandColumn3});
            this.gridAdiantamento.MasterTemplate.ShowRowHeaderColumn = false;
            this.gridAdiantamento.Name = "gridAdiantamento";
            this.gridAdiantamento.ShowGroupPanel = false;
            this.gridAdiantamento.Size = new System.Drawing.Size(1155, 144);
            this.gridAdiantamento.TabIndex = 0;
            this.gridAdiantamento.UserAddedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridAdiantamento_UserAddedRow);
            this.gridAdiantamento.UserDeletedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridAdiantamento_UserDeletedRow);
            this.gridAdiantamento.CellEndEdit += new Telerik.WinControls.UI.GridViewCellEventHandler(this.gridAdiantamento_CellEndEdit);
            this.gridAdiantamento.RowValidating += new Telerik.WinControls.UI.RowValidatingEventHandler(this.gridAdiantamento_RowValidating);
            this.gridAdiantamento.CommandCellClick += new Telerik.WinControls.UI.CommandCellClickEventHandler(this.gridAdiantamento_CommandCellClick);
            // 
            // pvCombustivel
            // 
            this.pvCombustivel.Controls.Add(this.LbTotalCTF);
            this.pvCombustivel.Controls.Add(this.radLabel11);
            this.pvCombustivel.Controls.Add(this.lblTotalDespesasKM);
            this.pvCombustivel.Controls.Add(this.lblDespKMTotal);
            this.pvCombustivel.Controls.Add(this.lblTotalDespesasLitros);
            this.pvCombustivel.Controls.Add(this.lblDespLitros);
            this.pvCombustivel.Controls.Add(this.lblTotalespesasValor);
            this.pvCombustivel.Controls.Add(this.lblDespValor);
            this.pvCombustivel.Controls.Add(this.lblCombustivel);
            this.pvCombustivel.Controls.Add(this.gridCombustivel);
            this.pvCombustivel.Location = new System.Drawing.Point(10, 37);
            this.pvCombustivel.Name = "pvCombustivel";
            this.pvCombustivel.Size = new System.Drawing.Size(1165, 523);
            this.pvCombustivel.Text = "Combustível";
            // 
            // LbTotalCTF
            // 
            this.LbTotalCTF.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.LbTotalCTF.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.LbTotalCTF.Location = new System.Drawing.Point(544, 466);
            this.LbTotalCTF.Name = "LbTotalCTF";
            this.LbTotalCTF.Size = new System.Drawing.Size(54, 21);
            this.LbTotalCTF.TabIndex = 17;
            this.LbTotalCTF.Text = "0000,00";
            this.LbTotalCTF.TextAlignment = System.Drawing.ContentAlignment.TopRight;
            // 
            // radLabel11
            // 
            this.radLabel11.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radLabel11.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.radLabel11.Location = new System.Drawing.Point(429, 466);
            this.radLabel11.Name = "radLabel11";
            this.radLabel11.Size = new System.Drawing.Size(92, 21);
            this.radLabel11.TabIndex = 16;
            this.radLabel11.Text = "Total CTF : R$";
            // 
            // lblTotalDespesasKM
            // 
            this.lblTotalDespesasKM.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblTotalDespesasKM.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lblTotalDespesasKM.Location = new System.Drawing.Point(1103, 466);
            this.lblTotalDespesasKM.Name = "lblTotalDespesasKM";
            this.lblTotalDespesasKM.Size = new System.Drawing.Size(54, 21);
            this.lblTotalDespesasKM.TabIndex = 13;
            this.lblTotalDespesasKM.Text = "0000,00";
            this.lblTotalDespesasKM.TextAlignment = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblDespKMTotal
            // 
            this.lblDespKMTotal.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblDespKMTotal.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.lblDespKMTotal.Location = new System.Drawing.Point(967, 466);
            this.lblDespKMTotal.Name = "lblDespKMTotal";
            this.lblDespKMTotal.Size = new System.Drawing.Size(139, 21);
            this.lblDespKMTotal.TabIndex = 12;
            this.lblDespKMTotal.Text = "Total Viagem (Km/L):";
            // 
            // lblTotalDespesasLitros
            // 
            this.lblTotalDespesasLitros.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblTotalDespesasLitros.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lblTotalDespesasLitros.Location = new System.Drawing.Point(888, 466);
            this.lblTotalDespesasLitros.Name = "lblTotalDespesasLitros";
            this.lblTotalDespesasLitros.Size = new System.Drawing.Size(54, 21);
            this.lblTotalDespesasLitros.TabIndex = 15;
            this.lblTotalDespesasLitros.Text = "0000,00";
            this.lblTotalDespesasLitros.TextAlignment = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblDespLitros
            // 
            this.lblDespLitros.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblDespLitros.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.lblDespLitros.Location = new System.Drawing.Point(802, 466);
            this.lblDespLitros.Name = "lblDespLitros";
            this.lblDespLitros.Size = new System.Drawing.Size(80, 21);
            this.lblDespLitros.TabIndex = 14;
            this.lblDespLitros.Text = "Total Litros:";
            // 
            // lblTotalespesasValor
            // 
            this.lblTotalespesasValor.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblTotalespesasValor.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lblTotalespesasValor.Location = new System.Drawing.Point(709, 466);
            this.lblTotalespesasValor.Name = "lblTotalespesasValor";
            this.lblTotalespesasValor.Size = new System.Drawing.Size(54, 21);
            this.lblTotalespesasValor.TabIndex = 13;
            this.lblTotalespesasValor.Text = "0000,00";
            this.lblTotalespesasValor.TextAlignment = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblDespValor
            // 
            this.lblDespValor.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblDespValor.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.lblDespValor.Location = new System.Drawing.Point(621, 466);
            this.lblDespValor.Name = "lblDespValor";
            this.lblDespValor.Size = new System.Drawing.Size(65, 21);
            this.lblDespValor.TabIndex = 12;
            this.lblDespValor.Text = "Total : R$";
            // 
            // lblCombustivel
            // 
            this.lblCombustivel.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.lblCombustivel.Location = new System.Drawing.Point(3, 3);
            this.lblCombustivel.Name = "lblCombustivel";
            this.lblCombustivel.Size = new System.Drawing.Size(201, 21);
            this.lblCombustivel.TabIndex = 2;
            this.lblCombustivel.Text = "DESPESAS COM COMBUSTÍVEL";
            // 
            // gridCombustivel
            // 
            this.gridCombustivel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.gridCombustivel.Location = new System.Drawing.Point(2, 27);
            // 
            // 
            // 
            this.gridCombustivel.MasterTemplate.AllowColumnReorder = false;
            this.gridCombustivel.MasterTemplate.AllowEditRow = false;
            gridViewTextBoxColumn10.HeaderText = "Descrição";
            gridViewTextBoxColumn10.Name = "column1";
            gridViewTextBoxColumn10.Width = 445;
            gridViewDateTimeColumn2.HeaderText = "Data";
            gridViewDateTimeColumn2.Name = "column2";
            gridViewDateTimeColumn2.Width = 75;
            gridViewDecimalColumn5.FormatString = "{0:0.00}";
            gridViewDecimalColumn5.HeaderText = "Valor (R$)";
            gridViewDecimalColumn5.Name = "column3";
            gridViewDecimalColumn5.Width = 70;
            gridViewDecimalColumn6.FormatString = "{0:0.00}";
            gridViewDecimalColumn6.HeaderText = "Litros";
            gridViewDecimalColumn6.Name = "column4";
            gridViewDecimalColumn6.Width = 70;
            gridViewDecimalColumn7.HeaderText = "KM Inicial";
            gridViewDecimalColumn7.Name = "column5";
            gridViewDecimalColumn7.Width = 70;
            gridViewDecimalColumn8.HeaderText = "KM Final";
            gridViewDecimalColumn8.Name = "column6";
            gridViewDecimalColumn8.Width = 70;
            gridViewDecimalColumn9.FormatString = "{0:0.00}";
            gridViewDecimalColumn9.HeaderText = "Média (Km/L)";
            gridViewDecimalColumn9.Name = "column7";
            gridViewDecimalColumn9.ReadOnly = true;
            gridViewDecimalColumn9.Width = 75;
            gridViewTextBoxColumn11.HeaderText = "Codigo";
            gridViewTextBoxColumn11.IsVisible = false;
            gridViewTextBoxColumn11.Name = "Codigo";
            gridViewCheckBoxColumn1.HeaderText = "CTF";
            gridViewCheckBoxColumn1.Name = "CTF";
            gridViewCommandColumn4.DefaultText = "Estornar";
            gridViewCommandColumn4.HeaderText = "Estornar";
            gridViewCommandColumn4.Name = "Estornar";
            gridViewCommandColumn4.UseDefaultText = true;
            this.gridCombustivel.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn10,
            gridViewDateTimeColumn2,
            gridViewDecimalColumn5,
            gridViewDecimalColumn6,
            gridViewDecimalColumn7,
            gridViewDecimalColumn8,
            gridViewDecimalColumn9,
            gridViewTextBoxColumn11,
            gridViewCheckBoxColumn1,
            gridViewCommandColumn4});
            this.gridCombustivel.MasterTemplate.ShowHeaderCellButtons = true;
            this.gridCombustivel.MasterTemplate.ShowRowHeaderColumn = false;
            this.gridCombustivel.Name = "gridCombustivel";
            this.gridCombustivel.ShowGroupPanel = false;
            this.gridCombustivel.ShowHeaderCellButtons = true;
            this.gridCombustivel.Size = new System.Drawing.Size(1160, 423);
            this.gridCombustivel.TabIndex = 0;
            this.gridCombustivel.UserAddedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridCombustivel_UserAddedRow);
            this.gridCombustivel.UserDeletedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridCombustivel_UserDeletedRow);
            this.gridCombustivel.CommandCellClick += new Telerik.WinControls.UI.CommandCellClickEventHandler(this.gridCombustivel_CommandCellClick);
            this.gridCombustivel.RowValidating += new Telerik.WinControls.UI.RowValidatingEventHandler(this.gridCombustivel_RowValidating);
            // 
            // pvDespesas
            // 
            this.pvDespesas.Controls.Add(this.lblDespesaViagem);
            this.pvDespesas.Controls.Add(this.radLabel7);
            this.pvDespesas.Controls.Add(this.lblDespesas);
            this.pvDespesas.Controls.Add(this.gridDespesas);
            this.pvDespesas.Location = new System.Drawing.Point(10, 37);
            this.pvDespesas.Name = "pvDespesas";
            this.pvDespesas.Size = new System.Drawing.Size(1165, 523);
            this.pvDespesas.Text = "Despesas";
            // 
            // lblDespesaViagem
            // 
            this.lblDespesaViagem.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblDespesaViagem.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.lblDespesaViagem.Location = new System.Drawing.Point(1110, 396);
            this.lblDespesaViagem.Name = "lblDespesaViagem";
            this.lblDespesaViagem.Size = new System.Drawing.Size(54, 21);
            this.lblDespesaViagem.TabIndex = 11;
            this.lblDespesaViagem.Text = "0000,00";
            // 
            // radLabel7
            // 
            this.radLabel7.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.radLabel7.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.radLabel7.Location = new System.Drawing.Point(1006, 396);
            this.radLabel7.Name = "radLabel7";
            this.radLabel7.Size = new System.Drawing.Size(65, 21);
            this.radLabel7.TabIndex = 16;
            this.radLabel7.Text = "Total : R$";
            // 
            // lblDespesas
            // 
            this.lblDespesas.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.lblDespesas.Location = new System.Drawing.Point(10, 3);
            this.lblDespesas.Name = "lblDespesas";
            this.lblDespesas.Size = new System.Drawing.Size(147, 21);
            this.lblDespesas.TabIndex = 16;
            this.lblDespesas.Text = "DESPESAS DE VIAGEM";
            // 
            // gridDespesas
            // 
            this.gridDespesas.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.gridDespesas.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(233)))), ((int)(((byte)(240)))), ((int)(((byte)(249)))));
            this.gridDespesas.Cursor = System.Windows.Forms.Cursors.Default;
            this.gridDespesas.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.gridDespesas.ForeColor = System.Drawing.SystemColors.ControlText;
            this.gridDespesas.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.gridDespesas.Location = new System.Drawing.Point(10, 28);
            // 
            // 
            // 
            gridViewTextBoxColumn12.EnableExpressionEditor = false;
            gridViewTextBoxColumn12.HeaderText = "Código";
            gridViewTextBoxColumn12.IsVisible = false;
            gridViewTextBoxColumn12.Name = "Codigo";
            gridViewTextBoxColumn12.Width = 70;
            gridViewComboBoxColumn2.EnableExpressionEditor = false;
            gridViewComboBoxColumn2.HeaderText = "Conta de Custo";
            gridViewComboBoxColumn2.Name = "column4";
            gridViewComboBoxColumn2.Width = 290;
            gridViewComboBoxColumn3.DataSource = new string[] {
        "Descarga",
        "Diária",
        "Balança",
        "Entrega",
        "Estacionamento",
        "Taxi",
        "Pedágio",
        "Borracharia",
        "Outros"};
            gridViewComboBoxColumn3.FieldName = "Despesa";
            gridViewComboBoxColumn3.HeaderText = "Descrição";
            gridViewComboBoxColumn3.Name = "column2";
            gridViewComboBoxColumn3.Width = 700;
            gridViewDecimalColumn10.EnableExpressionEditor = false;
            gridViewDecimalColumn10.FormatString = "{0:0.00}";
            gridViewDecimalColumn10.HeaderText = "Valor";
            gridViewDecimalColumn10.Name = "column3";
            gridViewDecimalColumn10.Width = 85;
            gridViewCommandColumn5.DefaultText = "Estornar";
            gridViewCommandColumn5.EnableExpressionEditor = false;
            gridViewCommandColumn5.HeaderText = "Estornar";
            gridViewCommandColumn5.Name = "Estornar";
            gridViewCommandColumn5.UseDefaultText = true;
            this.gridDespesas.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn12,
            gridViewComboBoxColumn2,
            gridViewComboBoxColumn3,
            gridViewDecimalColumn10,
            gridViewCommandColumn5});
            this.gridDespesas.MasterTemplate.ShowRowHeaderColumn = false;
            this.gridDespesas.Name = "gridDespesas";
            this.gridDespesas.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.gridDespesas.ShowGroupPanel = false;
            this.gridDespesas.Size = new System.Drawing.Size(1152, 362);
            this.gridDespesas.TabIndex = 0;
            this.gridDespesas.Text = "radGridView4";
            this.gridDespesas.UserAddedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridDespesas_UserAddedRow);
            this.gridDespesas.UserDeletedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridDespesas_UserDeletedRow);
            this.gridDespesas.CellEndEdit += new Telerik.WinControls.UI.GridViewCellEventHandler(this.gridDespesas_CellEndEdit);
            this.gridDespesas.CellEditorInitialized += new Telerik.WinControls.UI.GridViewCellEventHandler(this.gridDespesas_CellEditorInitialized);
            this.gridDespesas.CommandCellClick += new Telerik.WinControls.UI.CommandCellClickEventHandler(this.gridDespesas_CommandCellClick);
            this.gridDespesas.RowValidating += new Telerik.WinControls.UI.RowValidatingEventHandler(this.gridDespesas_RowValidating);
            // 
            // pvRomaneios
            // 
            this.pvRomaneios.Controls.Add(this.LbTotalVolume);
            this.pvRomaneios.Controls.Add(this.radLabel12);
            this.pvRomaneios.Controls.Add(this.LbTotalPeso);
            this.pvRomaneios.Controls.Add(this.radLabel14);
            this.pvRomaneios.Controls.Add(this.btnSearchRomaneio);
            this.pvRomaneios.Controls.Add(this.gridRomaneio);
            this.pvRomaneios.Location = new System.Drawing.Point(10, 37);
            this.pvRomaneios.Name = "pvRomaneios";
            this.pvRomaneios.Size = new System.Drawing.Size(1165, 523);
            this.pvRomaneios.Text = "Romaneios";
            // 
            // LbTotalVolume
            // 
            this.LbTotalVolume.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.LbTotalVolume.AutoSize = false;
            this.LbTotalVolume.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.LbTotalVolume.Location = new System.Drawing.Point(951, 459);
            this.LbTotalVolume.Name = "LbTotalVolume";
            this.LbTotalVolume.Size = new System.Drawing.Size(96, 21);
            this.LbTotalVolume.TabIndex = 19;
            this.LbTotalVolume.Text = "0000,00";
            this.LbTotalVolume.TextAlignment = System.Drawing.ContentAlignment.TopRight;
            // 
            // radLabel12
            // 
            this.radLabel12.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.radLabel12.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.radLabel12.Location = new System.Drawing.Point(823, 459);
            this.radLabel12.Name = "radLabel12";
            this.radLabel12.Size = new System.Drawing.Size(124, 21);
            this.radLabel12.TabIndex = 18;
            this.radLabel12.Text = "Total Volume (m³):";
            // 
            // LbTotalPeso
            // 
            this.LbTotalPeso.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.LbTotalPeso.AutoSize = false;
            this.LbTotalPeso.Font = new System.Drawing.Font("Segoe UI", 10F);
            this.LbTotalPeso.Location = new System.Drawing.Point(722, 459);
            this.LbTotalPeso.Name = "LbTotalPeso";
            this.LbTotalPeso.Size = new System.Drawing.Size(95, 21);
            this.LbTotalPeso.TabIndex = 17;
            this.LbTotalPeso.Text = "0000,00";
            this.LbTotalPeso.TextAlignment = System.Drawing.ContentAlignment.TopRight;
            // 
            // radLabel14
            // 
            this.radLabel14.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.radLabel14.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.radLabel14.Location = new System.Drawing.Point(611, 459);
            this.radLabel14.Name = "radLabel14";
            this.radLabel14.Size = new System.Drawing.Size(105, 21);
            this.radLabel14.TabIndex = 16;
            this.radLabel14.Text = "Total Peso (Kg):";
            // 
            // btnSearchRomaneio
            // 
            this.btnSearchRomaneio.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.btnSearchRomaneio.Image = global::_02263.Properties.Resources.search;
            this.btnSearchRomaneio.ImageAlignment = System.Drawing.ContentAlignment.TopCenter;
            this.btnSearchRomaneio.Location = new System.Drawing.Point(10, 3);
            this.btnSearchRomaneio.Name = "btnSearchRomaneio";
            this.btnSearchRomaneio.Size = new System.Drawing.Size(76, 34);
            this.btnSearchRomaneio.TabIndex = 1;
            this.btnSearchRomaneio.Text = "Pesquisar";
            this.btnSearchRomaneio.TextAlignment = System.Drawing.ContentAlignment.BottomCenter;
            this.btnSearchRomaneio.Click += new System.EventHandler(this.btnSearchRomaneio_Click);
            // 
            // gridRomaneio
            // 
            this.gridRomaneio.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.gridRomaneio.Location = new System.Drawing.Point(10, 42);
            // 
            // 
            // 
            this.gridRomaneio.MasterTemplate.AllowAddNewRow = false;
            this.gridRomaneio.MasterTemplate.AllowColumnReorder = false;
            gridViewTextBoxColumn13.HeaderText = "Empresa";
            gridViewTextBoxColumn13.Name = "column1";
            gridViewTextBoxColumn13.ReadOnly = true;
            gridViewTextBoxColumn13.Width = 75;
            gridViewTextBoxColumn14.HeaderText = "Filial";
            gridViewTextBoxColumn14.Name = "column4";
            gridViewTextBoxColumn14.ReadOnly = true;
            gridViewTextBoxColumn14.Width = 75;
            gridViewTextBoxColumn15.HeaderText = "Romaneio";
            gridViewTextBoxColumn15.Name = "column2";
            gridViewTextBoxColumn15.ReadOnly = true;
            gridViewTextBoxColumn15.Width = 215;
            gridViewTextBoxColumn16.HeaderText = "Descrição";
            gridViewTextBoxColumn16.Name = "column3";
            gridViewTextBoxColumn16.ReadOnly = true;
            gridViewTextBoxColumn16.Width = 480;
            gridViewDecimalColumn11.FormatString = "{0:0.00}";
            gridViewDecimalColumn11.HeaderText = "Peso (Kg)";
            gridViewDecimalColumn11.Name = "Peso";
            gridViewDecimalColumn11.Width = 100;
            gridViewDecimalColumn12.FormatString = "{0:0.00}";
            gridViewDecimalColumn12.HeaderText = "Volume (m³)";
            gridViewDecimalColumn12.Name = "Volume";
            gridViewDecimalColumn12.Width = 100;
            gridViewTextBoxColumn17.HeaderText = "Código";
            gridViewTextBoxColumn17.IsVisible = false;
            gridViewTextBoxColumn17.Name = "Codigo";
            gridViewCommandColumn6.DefaultText = "Estornar";
            gridViewCommandColumn6.HeaderText = "Estornar";
            gridViewCommandColumn6.Name = "Estornar";
            gridViewCommandColumn6.UseDefaultText = true;
            this.gridRomaneio.MasterTemplate.Columns.AddRange(new Telerik.WinControls.UI.GridViewDataColumn[] {
            gridViewTextBoxColumn13,
            gridViewTextBoxColumn14,
            gridViewTextBoxColumn15,
            gridViewTextBoxColumn16,
            gridViewDecimalColumn11,
            gridViewDecimalColumn12,
            gridViewTextBoxColumn17,
            gridViewCommandColumn6});
            this.gridRomaneio.MasterTemplate.ShowRowHeaderColumn = false;
            this.gridRomaneio.Name = "gridRomaneio";
            this.gridRomaneio.ReadOnly = true;
            this.gridRomaneio.ShowGroupPanel = false;
            this.gridRomaneio.Size = new System.Drawing.Size(1147, 411);
            this.gridRomaneio.TabIndex = 0;
            this.gridRomaneio.UserAddedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridRomaneio_UserAddedRow);
            this.gridRomaneio.UserDeletedRow += new Telerik.WinControls.UI.GridViewRowEventHandler(this.gridRomaneio_UserDeletedRow);
            this.gridRomaneio.CommandCellClick += new Telerik.WinControls.UI.CommandCellClickEventHandler(this.gridRomaneio_CommandCellClick);
            this.gridRomaneio.DoubleClick += new System.EventHandler(this.gridRomaneio_DoubleClick);
            this.gridRomaneio.HyperlinkOpened += new Telerik.WinControls.UI.HyperlinkOpenedEventHandler(this.gridRomaneio_HyperlinkOpened);
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 15F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.AliceBlue;
            this.ClientSize = new System.Drawing.Size(1186, 729);
            this.Controls.Add(this.pgView);
            this.Controls.Add(this.pCabecalho);
            this.Controls.Add(this.radCommandBar1);
            this.Font = new System.Drawing.Font("Segoe UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.KeyPreview = true;
            this.Name = "Form1";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2263] - Controle de Frotas";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Form1_Load);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.Form1_KeyDown);
            ((System.ComponentModel.ISupportInitialize)(this.radCommandBar1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTrip)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDriver)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDestiny)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblPlaca)).EndInit();
            this.pCabecalho.ResumeLayout(false);
            this.pCabecalho.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalValeMotorista)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel9)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblValoMotorista)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel8)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lvlDevolvido)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblSituation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDateReturn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDateExit)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDateFinish)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDateCadastre)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.documentContainer1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pgView)).EndInit();
            this.pgView.ResumeLayout(false);
            this.pvAdiantamento.ResumeLayout(false);
            this.pvAdiantamento.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalGrid)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btSearchTitulos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalFrete)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalTitulos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalAdiantamento)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridFreteRetorno.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridFreteRetorno)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridTitulosRecebidos.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridTitulosRecebidos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblAdiantamento)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridAdiantamento.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridAdiantamento)).EndInit();
            this.pvCombustivel.ResumeLayout(false);
            this.pvCombustivel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.LbTotalCTF)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel11)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalDespesasKM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDespKMTotal)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalDespesasLitros)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDespLitros)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTotalespesasValor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDespValor)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblCombustivel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridCombustivel.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridCombustivel)).EndInit();
            this.pvDespesas.ResumeLayout(false);
            this.pvDespesas.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lblDespesaViagem)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel7)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDespesas)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridDespesas.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridDespesas)).EndInit();
            this.pvRomaneios.ResumeLayout(false);
            this.pvRomaneios.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.LbTotalVolume)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel12)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.LbTotalPeso)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel14)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnSearchRomaneio)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridRomaneio.MasterTemplate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.gridRomaneio)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
        private Telerik.WinControls.UI.RadCommandBar radCommandBar1;
        private Telerik.WinControls.UI.CommandBarRowElement commandBarRowElement1;
        private Telerik.WinControls.UI.CommandBarStripElement cmdBar;
        private Telerik.WinControls.UI.RadLabel lblTrip;
        private Telerik.WinControls.UI.RadLabel lblDriver;
        private Telerik.WinControls.UI.RadLabel lblDestiny;
        private Telerik.WinControls.UI.RadLabel lblPlaca;
        private System.Windows.Forms.Panel pCabecalho;
        private System.Windows.Forms.ComboBox cbxPlaca;
        private System.Windows.Forms.ComboBox cbxDriver;
        private System.Windows.Forms.TextBox txtDestiny;
        private System.Windows.Forms.TextBox txtCode;
        private System.Windows.Forms.MaskedTextBox txtDateReturn;
        private System.Windows.Forms.MaskedTextBox txtDateExit;
        private System.Windows.Forms.MaskedTextBox txtDateFinish;
        private System.Windows.Forms.MaskedTextBox txtDateCadastre;
        private Telerik.WinControls.UI.RadLabel lblDateReturn;
        private Telerik.WinControls.UI.RadLabel lblDateExit;
        private Telerik.WinControls.UI.RadLabel lblDateFinish;
        private Telerik.WinControls.UI.RadLabel lblDateCadastre;
        private Telerik.WinControls.UI.Docking.DocumentContainer documentContainer1;
        private Telerik.WinControls.UI.RadPageView pgView;
        private Telerik.WinControls.UI.RadPageViewPage pvAdiantamento;
        private Telerik.WinControls.UI.RadGridView gridAdiantamento;
        private Telerik.WinControls.UI.RadPageViewPage pvDespesas;
        private Telerik.WinControls.UI.RadPageViewPage pvRomaneios;
        private Telerik.WinControls.UI.RadLabel radLabel1;
        private Telerik.WinControls.UI.RadLabel radLabel2;
        private Telerik.WinControls.UI.RadLabel radLabel4;
        private Telerik.WinControls.UI.RadLabel radLabel5;
        private Telerik.WinControls.UI.RadLabel radLabel3;
        private Telerik.WinControls.UI.RadLabel radLabel6;
        private Telerik.WinControls.UI.RadGridView gridFreteRetorno;
        private Telerik.WinControls.UI.RadGridView gridTitulosRecebidos;
        private Telerik.WinControls.UI.RadLabel lblAdiantamento;
        private Telerik.WinControls.UI.RadLabel radLabel7;
        private Telerik.WinControls.UI.RadLabel lblValoMotorista;
        private Telerik.WinControls.UI.RadLabel lvlDevolvido;
        private Telerik.WinControls.UI.RadLabel lblDespesas;
        private Telerik.WinControls.UI.RadGridView gridDespesas;
        private Telerik.WinControls.UI.RadGridView gridRomaneio;
        private Telerik.WinControls.UI.RadLabel lblTotalGrid;
        private Telerik.WinControls.UI.RadLabel lblTotalFrete;
        private Telerik.WinControls.UI.RadLabel lblTotalTitulos;
        private Telerik.WinControls.UI.RadLabel lblTotalAdiantamento;
        private Telerik.WinControls.UI.RadLabel lblDespesaViagem;
        private Telerik.WinControls.UI.RadLabel lblTotalValeMotorista;
        private System.Windows.Forms.TextBox txtValueDevolvido;
        private Telerik.WinControls.UI.RadButton btnSearchRomaneio;
        private Telerik.WinControls.UI.CommandBarButton cmdNewTrip;
        private Telerik.WinControls.UI.CommandBarButton cmdSaveTrip;
        private Telerik.WinControls.UI.CommandBarButton cmdSearchTrip;
        private Telerik.WinControls.UI.CommandBarButton cmdPrintTrip;
        private System.Windows.Forms.ComboBox cbxSituation;
        private Telerik.WinControls.UI.RadLabel lblSituation;
        private Telerik.WinControls.UI.RadButton btSearchTitulos;
        private Telerik.WinControls.UI.RadPageViewPage pvCombustivel;
        private Telerik.WinControls.UI.RadLabel lblCombustivel;
        private Telerik.WinControls.UI.RadGridView gridCombustivel;
        private Telerik.WinControls.UI.RadLabel lblTotalDespesasKM;
        private Telerik.WinControls.UI.RadLabel lblDespKMTotal;
        private Telerik.WinControls.UI.RadLabel lblTotalDespesasLitros;
        private Telerik.WinControls.UI.RadLabel lblDespLitros;
        private Telerik.WinControls.UI.RadLabel lblTotalespesasValor;
        private Telerik.WinControls.UI.RadLabel lblDespValor;
        private Telerik.WinControls.UI.CommandBarButton BtReabrir;
        private Telerik.WinControls.UI.RadLabel radLabel8;
        private System.Windows.Forms.TextBox EdTotalDesp;
        private Telerik.WinControls.UI.RadLabel radLabel9;
        private System.Windows.Forms.TextBox EdTotalAdt;
        private Telerik.WinControls.UI.RadLabel LbTotalCTF;
        private Telerik.WinControls.UI.RadLabel radLabel11;
        private Telerik.WinControls.UI.RadLabel LbTotalVolume;
        private Telerik.WinControls.UI.RadLabel radLabel12;
        private Telerik.WinControls.UI.RadLabel LbTotalPeso;
        private Telerik.WinControls.UI.RadLabel radLabel14;
    }
}
