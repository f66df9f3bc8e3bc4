namespace _02263
{
    partial class frmSearch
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSearch));
            this.lvlSearch = new System.Windows.Forms.ListView();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader5 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader6 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader7 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader8 = new System.Windows.Forms.ColumnHeader();
            this.btnCancel = new Telerik.WinControls.UI.RadButton();
            this.btnOk = new Telerik.WinControls.UI.RadButton();
            this.CbPlaca = new System.Windows.Forms.ComboBox();
            this.CbMotorista = new System.Windows.Forms.ComboBox();
            this.EdDestino = new System.Windows.Forms.TextBox();
            this.EdCodigo = new System.Windows.Forms.TextBox();
            this.lblTrip = new Telerik.WinControls.UI.RadLabel();
            this.lblDestiny = new Telerik.WinControls.UI.RadLabel();
            this.lblPlaca = new Telerik.WinControls.UI.RadLabel();
            this.lblDriver = new Telerik.WinControls.UI.RadLabel();
            this.EdDataFinal = new System.Windows.Forms.MaskedTextBox();
            this.EdDataInicial = new System.Windows.Forms.MaskedTextBox();
            this.radLabel2 = new Telerik.WinControls.UI.RadLabel();
            this.lblDateBegin = new Telerik.WinControls.UI.RadLabel();
            this.btnSearch = new Telerik.WinControls.UI.RadButton();
            ((System.ComponentModel.ISupportInitialize)(this.btnCancel)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnOk)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTrip)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDestiny)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblPlaca)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDriver)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDateBegin)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnSearch)).BeginInit();
            this.SuspendLayout();
            // 
            // lvlSearch
            // 
            this.lvlSearch.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lvlSearch.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeader2,
            this.columnHeader3,
            this.columnHeader4,
            this.columnHeader5,
            this.columnHeader6,
            this.columnHeader7,
            this.columnHeader8});
            this.lvlSearch.FullRowSelect = true;
            this.lvlSearch.GridLines = true;
            this.lvlSearch.Location = new System.Drawing.Point(1, 126);
            this.lvlSearch.MultiSelect = false;
            this.lvlSearch.Name = "lvlSearch";
            this.lvlSearch.Size = new System.Drawing.Size(942, 309);
            this.lvlSearch.TabIndex = 0;
            this.lvlSearch.UseCompatibleStateImageBehavior = false;
            this.lvlSearch.View = System.Windows.Forms.View.Details;
            this.lvlSearch.ItemSelectionChanged += new System.Windows.Forms.ListViewItemSelectionChangedEventHandler(this.lvlSearch_ItemSelectionChanged);
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Código";
            this.columnHeader1.Width = 55;
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "Motorista";
            this.columnHeader2.Width = 220;
            // 
            // columnHeader3
            // 
            this.columnHeader3.Text = "Placa";
            this.columnHeader3.Width = 100;
            // 
            // columnHeader4
            // 
            this.columnHeader4.Text = "Descrição";
            this.columnHeader4.Width = 320;
            // 
            // columnHeader5
            // 
            this.columnHeader5.Text = "Data de Cadastro";
            this.columnHeader5.Width = 111;
            // 
            // columnHeader6
            // 
            this.columnHeader6.Text = "Data de Finalização";
            this.columnHeader6.Width = 123;
            // 
            // columnHeader7
            // 
            this.columnHeader7.Width = 0;
            // 
            // columnHeader8
            // 
            this.columnHeader8.Width = 0;
            // 
            // btnCancel
            // 
            this.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnCancel.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.btnCancel.Image = global::_02263.Properties.Resources.error;
            this.btnCancel.ImageAlignment = System.Drawing.ContentAlignment.TopCenter;
            this.btnCancel.Location = new System.Drawing.Point(845, 441);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(98, 46);
            this.btnCancel.TabIndex = 1;
            this.btnCancel.Text = "Cancelar";
            this.btnCancel.TextAlignment = System.Drawing.ContentAlignment.BottomCenter;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // btnOk
            // 
            this.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnOk.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.btnOk.Image = global::_02263.Properties.Resources.ok;
            this.btnOk.ImageAlignment = System.Drawing.ContentAlignment.TopCenter;
            this.btnOk.Location = new System.Drawing.Point(738, 441);
            this.btnOk.Name = "btnOk";
            this.btnOk.Size = new System.Drawing.Size(101, 46);
            this.btnOk.TabIndex = 2;
            this.btnOk.Text = "Selecionar";
            this.btnOk.TextAlignment = System.Drawing.ContentAlignment.BottomCenter;
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            // 
            // CbPlaca
            // 
            this.CbPlaca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.CbPlaca.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.CbPlaca.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.CbPlaca.FormattingEnabled = true;
            this.CbPlaca.Items.AddRange(new object[] {
            ""});
            this.CbPlaca.Location = new System.Drawing.Point(78, 67);
            this.CbPlaca.Name = "CbPlaca";
            this.CbPlaca.Size = new System.Drawing.Size(304, 21);
            this.CbPlaca.TabIndex = 9;
            this.CbPlaca.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.CbPlaca_KeyPress);
            // 
            // CbMotorista
            // 
            this.CbMotorista.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.CbMotorista.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.CbMotorista.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.CbMotorista.FormattingEnabled = true;
            this.CbMotorista.Items.AddRange(new object[] {
            ""});
            this.CbMotorista.Location = new System.Drawing.Point(78, 40);
            this.CbMotorista.Name = "CbMotorista";
            this.CbMotorista.Size = new System.Drawing.Size(304, 21);
            this.CbMotorista.TabIndex = 6;
            this.CbMotorista.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.CbMotorista_KeyPress);
            // 
            // EdDestino
            // 
            this.EdDestino.Font = new System.Drawing.Font("Segoe UI", 8.25F);
            this.EdDestino.Location = new System.Drawing.Point(78, 94);
            this.EdDestino.Name = "EdDestino";
            this.EdDestino.Size = new System.Drawing.Size(304, 22);
            this.EdDestino.TabIndex = 11;
            // 
            // EdCodigo
            // 
            this.EdCodigo.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.EdCodigo.Location = new System.Drawing.Point(78, 12);
            this.EdCodigo.Name = "EdCodigo";
            this.EdCodigo.Size = new System.Drawing.Size(76, 22);
            this.EdCodigo.TabIndex = 7;
            this.EdCodigo.TabStop = false;
            // 
            // lblTrip
            // 
            this.lblTrip.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblTrip.Location = new System.Drawing.Point(23, 15);
            this.lblTrip.Name = "lblTrip";
            this.lblTrip.Size = new System.Drawing.Size(49, 19);
            this.lblTrip.TabIndex = 8;
            this.lblTrip.Text = "Viagem";
            // 
            // lblDestiny
            // 
            this.lblDestiny.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblDestiny.Location = new System.Drawing.Point(22, 97);
            this.lblDestiny.Name = "lblDestiny";
            this.lblDestiny.Size = new System.Drawing.Size(50, 19);
            this.lblDestiny.TabIndex = 12;
            this.lblDestiny.Text = "Destino";
            // 
            // lblPlaca
            // 
            this.lblPlaca.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblPlaca.Location = new System.Drawing.Point(36, 69);
            this.lblPlaca.Name = "lblPlaca";
            this.lblPlaca.Size = new System.Drawing.Size(36, 19);
            this.lblPlaca.TabIndex = 13;
            this.lblPlaca.Text = "Placa";
            // 
            // lblDriver
            // 
            this.lblDriver.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.lblDriver.Location = new System.Drawing.Point(11, 42);
            this.lblDriver.Name = "lblDriver";
            this.lblDriver.Size = new System.Drawing.Size(61, 19);
            this.lblDriver.TabIndex = 10;
            this.lblDriver.Text = "Motorista";
            // 
            // EdDataFinal
            // 
            this.EdDataFinal.Location = new System.Drawing.Point(857, 15);
            this.EdDataFinal.Mask = "00/00/0000";
            this.EdDataFinal.Name = "EdDataFinal";
            this.EdDataFinal.Size = new System.Drawing.Size(76, 23);
            this.EdDataFinal.TabIndex = 18;
            this.EdDataFinal.ValidatingType = typeof(System.DateTime);
            // 
            // EdDataInicial
            // 
            this.EdDataInicial.Location = new System.Drawing.Point(695, 15);
            this.EdDataInicial.Mask = "00/00/0000";
            this.EdDataInicial.Name = "EdDataInicial";
            this.EdDataInicial.Size = new System.Drawing.Size(75, 23);
            this.EdDataInicial.TabIndex = 17;
            this.EdDataInicial.ValidatingType = typeof(System.DateTime);
            // 
            // radLabel2
            // 
            this.radLabel2.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.radLabel2.Location = new System.Drawing.Point(782, 18);
            this.radLabel2.Name = "radLabel2";
            this.radLabel2.Size = new System.Drawing.Size(69, 21);
            this.radLabel2.TabIndex = 16;
            this.radLabel2.Text = "Data Final";
            // 
            // lblDateBegin
            // 
            this.lblDateBegin.Font = new System.Drawing.Font("Segoe UI Semibold", 10F);
            this.lblDateBegin.Location = new System.Drawing.Point(613, 17);
            this.lblDateBegin.Name = "lblDateBegin";
            this.lblDateBegin.Size = new System.Drawing.Size(76, 21);
            this.lblDateBegin.TabIndex = 15;
            this.lblDateBegin.Text = "Data Inicial";
            // 
            // btnSearch
            // 
            this.btnSearch.Font = new System.Drawing.Font("Segoe UI Semibold", 9F);
            this.btnSearch.Image = global::_02263.Properties.Resources.search;
            this.btnSearch.ImageAlignment = System.Drawing.ContentAlignment.TopCenter;
            this.btnSearch.Location = new System.Drawing.Point(845, 75);
            this.btnSearch.Name = "btnSearch";
            this.btnSearch.Size = new System.Drawing.Size(91, 41);
            this.btnSearch.TabIndex = 19;
            this.btnSearch.Text = "Pesquisar";
            this.btnSearch.TextAlignment = System.Drawing.ContentAlignment.BottomCenter;
            this.btnSearch.Click += new System.EventHandler(this.btnSearch_Click);
            // 
            // frmSearch
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.GradientInactiveCaption;
            this.ClientSize = new System.Drawing.Size(945, 494);
            this.Controls.Add(this.btnSearch);
            this.Controls.Add(this.EdDataFinal);
            this.Controls.Add(this.EdDataInicial);
            this.Controls.Add(this.radLabel2);
            this.Controls.Add(this.lblDateBegin);
            this.Controls.Add(this.CbPlaca);
            this.Controls.Add(this.CbMotorista);
            this.Controls.Add(this.EdDestino);
            this.Controls.Add(this.EdCodigo);
            this.Controls.Add(this.lblTrip);
            this.Controls.Add(this.lblDestiny);
            this.Controls.Add(this.lblPlaca);
            this.Controls.Add(this.lblDriver);
            this.Controls.Add(this.btnOk);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.lvlSearch);
            this.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmSearch";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "[2263] Busca de Viagens";
            ((System.ComponentModel.ISupportInitialize)(this.btnCancel)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnOk)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblTrip)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDestiny)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblPlaca)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDriver)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.radLabel2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.lblDateBegin)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.btnSearch)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Telerik.WinControls.UI.RadButton btnCancel;
        private Telerik.WinControls.UI.RadButton btnOk;
        private System.Windows.Forms.ColumnHeader columnHeader1;
        private System.Windows.Forms.ColumnHeader columnHeader2;
        private System.Windows.Forms.ColumnHeader columnHeader3;
        private System.Windows.Forms.ColumnHeader columnHeader4;
        private System.Windows.Forms.ColumnHeader columnHeader5;
        private System.Windows.Forms.ColumnHeader columnHeader6;
        public System.Windows.Forms.ListView lvlSearch;
        private System.Windows.Forms.ColumnHeader columnHeader7;
        private System.Windows.Forms.ColumnHeader columnHeader8;
        private System.Windows.Forms.ComboBox CbPlaca;
        private System.Windows.Forms.ComboBox CbMotorista;
        private System.Windows.Forms.TextBox EdDestino;
        private System.Windows.Forms.TextBox EdCodigo;
        private Telerik.WinControls.UI.RadLabel lblTrip;
        private Telerik.WinControls.UI.RadLabel lblDestiny;
        private Telerik.WinControls.UI.RadLabel lblPlaca;
        private Telerik.WinControls.UI.RadLabel lblDriver;
        private System.Windows.Forms.MaskedTextBox EdDataFinal;
        private System.Windows.Forms.MaskedTextBox EdDataInicial;
        private Telerik.WinControls.UI.RadLabel radLabel2;
        private Telerik.WinControls.UI.RadLabel lblDateBegin;
        private Telerik.WinControls.UI.RadButton btnSearch;
    }
}
