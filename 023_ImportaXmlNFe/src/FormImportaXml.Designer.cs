namespace ImportaXmlNFe
{
    partial class FormImportaXml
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormImportaXml));
            this.painelPrincipal = new System.Windows.Forms.Panel();
            this.BarraProgresso = new System.Windows.Forms.ProgressBar();
            this.LblMensagem = new System.Windows.Forms.Label();
            this.painelPrincipal.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelPrincipal
            // 
            this.painelPrincipal.BackColor = System.Drawing.SystemColors.Window;
            this.painelPrincipal.Controls.Add(this.LblMensagem);
            this.painelPrincipal.Controls.Add(this.BarraProgresso);
            this.painelPrincipal.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelPrincipal.Location = new System.Drawing.Point(0, 0);
            this.painelPrincipal.Name = "painelPrincipal";
            this.painelPrincipal.Size = new System.Drawing.Size(356, 123);
            this.painelPrincipal.TabIndex = 0;
            // 
            // BarraProgresso
            // 
            this.BarraProgresso.Location = new System.Drawing.Point(0, 94);
            this.BarraProgresso.Name = "BarraProgresso";
            this.BarraProgresso.Size = new System.Drawing.Size(356, 29);
            this.BarraProgresso.TabIndex = 1;
            // 
            // LblMensagem
            // 
            this.LblMensagem.AutoSize = true;
            this.LblMensagem.Location = new System.Drawing.Point(4, 75);
            this.LblMensagem.Name = "LblMensagem";
            this.LblMensagem.Size = new System.Drawing.Size(62, 13);
            this.LblMensagem.TabIndex = 2;
            this.LblMensagem.Text = "Mensagem:";
            // 
            // FormImportaXml
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(356, 123);
            this.Controls.Add(this.painelPrincipal);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormImportaXml";
            this.ShowIcon = false;
            this.Text = "Importação de XML";
            this.TopMost = true;
            this.Load += new System.EventHandler(this.Form1_Load);
            this.Shown += new System.EventHandler(this.FormImportaXml_Shown);
            this.painelPrincipal.ResumeLayout(false);
            this.painelPrincipal.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Panel painelPrincipal;
        public System.Windows.Forms.ProgressBar BarraProgresso;
        private System.Windows.Forms.Label LblMensagem;


    }
}
