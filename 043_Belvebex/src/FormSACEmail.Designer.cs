namespace Belvebex
{
    partial class FormSACEmail : System.Windows.Forms.Form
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
        private void InitializeComponent() {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSACEmail));
            this.btnPesqEmails = new System.Windows.Forms.Button();
            this.painelAnexos = new System.Windows.Forms.Panel();
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.btnPesqEmailsBanco = new System.Windows.Forms.Button();
            this.webMensagem = new System.Windows.Forms.RichTextBox();
            this.cbStatus = new C1.Win.C1List.C1Combo();
            this.label1 = new System.Windows.Forms.Label();
            this.panel1 = new System.Windows.Forms.Panel();
            ((System.ComponentModel.ISupportInitialize)(this.cbStatus)).BeginInit();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnPesqEmails
            // 
            this.btnPesqEmails.Location = new System.Drawing.Point(12, 12);
            this.btnPesqEmails.Name = "btnPesqEmails";
            this.btnPesqEmails.Size = new System.Drawing.Size(123, 31);
            this.btnPesqEmails.TabIndex = 0;
            this.btnPesqEmails.Text = "Receber E-mails Gmail";
            this.btnPesqEmails.UseVisualStyleBackColor = true;
            this.btnPesqEmails.Click += new System.EventHandler(this.btnPesqEmails_Click);
            // 
            // painelAnexos
            // 
            this.painelAnexos.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.painelAnexos.Location = new System.Drawing.Point(12, 310);
            this.painelAnexos.Name = "painelAnexos";
            this.painelAnexos.Size = new System.Drawing.Size(1131, 88);
            this.painelAnexos.TabIndex = 21;
            // 
            // painelCabecalho
            // 
            this.painelCabecalho.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.painelCabecalho.Location = new System.Drawing.Point(12, 129);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new System.Drawing.Size(1131, 175);
            this.painelCabecalho.TabIndex = 20;
            // 
            // btnPesqEmailsBanco
            // 
            this.btnPesqEmailsBanco.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnPesqEmailsBanco.BackColor = System.Drawing.SystemColors.Control;
            this.btnPesqEmailsBanco.Location = new System.Drawing.Point(1019, 69);
            this.btnPesqEmailsBanco.Name = "btnPesqEmailsBanco";
            this.btnPesqEmailsBanco.Size = new System.Drawing.Size(121, 45);
            this.btnPesqEmailsBanco.TabIndex = 22;
            this.btnPesqEmailsBanco.Text = "Pesquisar";
            this.btnPesqEmailsBanco.UseVisualStyleBackColor = false;
            this.btnPesqEmailsBanco.Click += new System.EventHandler(this.btnPesqEmailsBanco_Click);
            // 
            // webMensagem
            // 
            this.webMensagem.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.webMensagem.Location = new System.Drawing.Point(12, 404);
            this.webMensagem.Name = "webMensagem";
            this.webMensagem.Size = new System.Drawing.Size(1131, 266);
            this.webMensagem.TabIndex = 23;
            this.webMensagem.Text = "";
            // 
            // cbStatus
            // 
            this.cbStatus.AddItemSeparator = ';';
            this.cbStatus.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cbStatus.Caption = "";
            this.cbStatus.CaptionHeight = 17;
            this.cbStatus.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.cbStatus.ColumnCaptionHeight = 17;
            this.cbStatus.ColumnFooterHeight = 17;
            this.cbStatus.ContentHeight = 15;
            this.cbStatus.DeadAreaBackColor = System.Drawing.Color.Empty;
            this.cbStatus.EditorBackColor = System.Drawing.SystemColors.Window;
            this.cbStatus.EditorFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbStatus.EditorForeColor = System.Drawing.SystemColors.WindowText;
            this.cbStatus.EditorHeight = 15;
            this.cbStatus.Images.Add(((System.Drawing.Image)(resources.GetObject("cbStatus.Images"))));
            this.cbStatus.ItemHeight = 15;
            this.cbStatus.Location = new System.Drawing.Point(892, 93);
            this.cbStatus.MatchEntryTimeout = ((long)(2000));
            this.cbStatus.MaxDropDownItems = ((short)(5));
            this.cbStatus.MaxLength = 32767;
            this.cbStatus.MouseCursor = System.Windows.Forms.Cursors.Default;
            this.cbStatus.Name = "cbStatus";
            this.cbStatus.RowDivider.Color = System.Drawing.Color.DarkGray;
            this.cbStatus.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbStatus.RowSubDividerColor = System.Drawing.Color.DarkGray;
            this.cbStatus.Size = new System.Drawing.Size(121, 21);
            this.cbStatus.TabIndex = 26;
            this.cbStatus.Text = "c1Combo1";
            this.cbStatus.PropBag = resources.GetString("cbStatus.PropBag");
            // 
            // label1
            // 
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.White;
            this.label1.Location = new System.Drawing.Point(849, 93);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(37, 13);
            this.label1.TabIndex = 27;
            this.label1.Text = "Status";
            // 
            // panel1
            // 
            this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.Controls.Add(this.label1);
            this.panel1.Controls.Add((System.Windows.Forms.Control)this.btnPesqEmailsBanco);
            this.panel1.Controls.Add((System.Windows.Forms.Control)this.cbStatus);
            this.panel1.Location = new System.Drawing.Point(3, 5);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1149, 672);
            this.panel1.TabIndex = 28;
            // 
            // FormSACEmail
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1155, 682);
            this.Controls.Add(this.webMensagem);
            this.Controls.Add(this.painelAnexos);
            this.Controls.Add(this.painelCabecalho);
            this.Controls.Add(this.btnPesqEmails);
            this.Controls.Add(this.panel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormSACEmail";
            this.Text = "Consulta E-Mails SAC";
            this.Load += new System.EventHandler(this.FormSACEmail_Load);
            ((System.ComponentModel.ISupportInitialize)(this.cbStatus)).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.ResumeLayout(false);

        }


        #endregion
        private System.Windows.Forms.Button btnPesqEmails;
        private System.Windows.Forms.Panel painelAnexos;
        private System.Windows.Forms.Panel painelCabecalho;
        private System.Windows.Forms.Button btnPesqEmailsBanco;
        private System.Windows.Forms.RichTextBox webMensagem;
        private C1.Win.C1List.C1Combo cbStatus;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Panel panel1;
    }
}
