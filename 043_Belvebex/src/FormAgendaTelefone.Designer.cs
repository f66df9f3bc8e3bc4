namespace Belvebex
{
    partial class FormAgendaTelefone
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

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormAgendaTelefone));
            this.c1InputPanel3 = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavAGEN_TELEFONE = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtGravarTelefone = new C1.Win.C1InputPanel.InputButton();
            this.BtRefreshTelefone = new C1.Win.C1InputPanel.InputButton();
            this.PainelAgenda = new System.Windows.Forms.Panel();
            this.c1Button1 = new C1.Win.C1Input.C1Button();
            this.c1Button2 = new C1.Win.C1Input.C1Button();
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel3)).BeginInit();
            this.SuspendLayout();
            // 
            // c1InputPanel3
            // 
            this.c1InputPanel3.Dock = System.Windows.Forms.DockStyle.Top;
            // 
            // 
            // 
            this.c1InputPanel3.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.c1InputPanel3.Items.AddRange(new C1.Win.C1InputPanel.InputComponent[] {
            this.NavAGEN_TELEFONE,
            this.BtGravarTelefone,
            this.BtRefreshTelefone});
            this.c1InputPanel3.Location = new System.Drawing.Point(0, 0);
            this.c1InputPanel3.Name = "c1InputPanel3";
            this.c1InputPanel3.Size = new System.Drawing.Size(870, 41);
            this.c1InputPanel3.TabIndex = 5;
            // 
            // NavAGEN_TELEFONE
            // 
            this.NavAGEN_TELEFONE.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavAGEN_TELEFONE.AddNewImage")));
            this.NavAGEN_TELEFONE.AddNewToolTip = "Novo";
            this.NavAGEN_TELEFONE.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavAGEN_TELEFONE.ApplyImage")));
            this.NavAGEN_TELEFONE.ApplyToolTip = "Aplicar alterações";
            this.NavAGEN_TELEFONE.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavAGEN_TELEFONE.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavAGEN_TELEFONE.CancelImage")));
            this.NavAGEN_TELEFONE.CancelToolTip = "Cancelar alterações";
            this.NavAGEN_TELEFONE.CountLabelFormat = "de {0}";
            this.NavAGEN_TELEFONE.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavAGEN_TELEFONE.DeleteImage")));
            this.NavAGEN_TELEFONE.DeleteToolTip = "Excluir";
            this.NavAGEN_TELEFONE.Height = 35;
            this.NavAGEN_TELEFONE.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavAGEN_TELEFONE.MoveFirstImage")));
            this.NavAGEN_TELEFONE.MoveFirstToolTip = "Primeiro";
            this.NavAGEN_TELEFONE.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavAGEN_TELEFONE.MoveLastImage")));
            this.NavAGEN_TELEFONE.MoveLastToolTip = "Último";
            this.NavAGEN_TELEFONE.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavAGEN_TELEFONE.MoveNextImage")));
            this.NavAGEN_TELEFONE.MoveNextToolTip = "Próximo";
            this.NavAGEN_TELEFONE.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavAGEN_TELEFONE.MovePreviousImage")));
            this.NavAGEN_TELEFONE.MovePreviousToolTip = "Anterior";
            this.NavAGEN_TELEFONE.Name = "NavAGEN_TELEFONE";
            this.NavAGEN_TELEFONE.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtGravarTelefone
            // 
            this.BtGravarTelefone.Break = C1.Win.C1InputPanel.BreakType.None;
            this.BtGravarTelefone.Image = ((System.Drawing.Image)(resources.GetObject("BtGravarTelefone.Image")));
            this.BtGravarTelefone.Name = "BtGravarTelefone";
            this.BtGravarTelefone.Text = "Gravar";
            this.BtGravarTelefone.Click += new System.EventHandler(this.BtGravar_Click);
            // 
            // BtRefreshTelefone
            // 
            this.BtRefreshTelefone.Image = ((System.Drawing.Image)(resources.GetObject("BtRefreshTelefone.Image")));
            this.BtRefreshTelefone.Name = "BtRefreshTelefone";
            this.BtRefreshTelefone.Text = "Refresh";
            this.BtRefreshTelefone.Click += new System.EventHandler(this.BtRefresh_Click);
            // 
            // PainelAgenda
            // 
            this.PainelAgenda.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelAgenda.Location = new System.Drawing.Point(0, 41);
            this.PainelAgenda.Name = "PainelAgenda";
            this.PainelAgenda.Size = new System.Drawing.Size(870, 416);
            this.PainelAgenda.TabIndex = 6;
            // 
            // c1Button1
            // 
            this.c1Button1.Location = new System.Drawing.Point(463, 9);
            this.c1Button1.Name = "c1Button1";
            this.c1Button1.Size = new System.Drawing.Size(26, 22);
            this.c1Button1.TabIndex = 291;
            this.c1Button1.Text = "%";
            this.c1Button1.UseVisualStyleBackColor = false;
            this.c1Button1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2013;
            this.c1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2013;
            this.c1Button1.Click += new System.EventHandler(this.c1Button1_Click);
            // 
            // c1Button2
            // 
            this.c1Button2.Location = new System.Drawing.Point(492, 9);
            this.c1Button2.Name = "c1Button2";
            this.c1Button2.Size = new System.Drawing.Size(26, 22);
            this.c1Button2.TabIndex = 292;
            this.c1Button2.Text = "=";
            this.c1Button2.UseVisualStyleBackColor = false;
            this.c1Button2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2013;
            this.c1Button2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2013;
            this.c1Button2.Click += new System.EventHandler(this.c1Button2_Click);
            // 
            // FormAgendaTelefone
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(870, 457);
            this.Controls.Add(this.c1Button2);
            this.Controls.Add(this.c1Button1);
            this.Controls.Add(this.PainelAgenda);
            this.Controls.Add(this.c1InputPanel3);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormAgendaTelefone";
            this.Text = "Agenda de telefones";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormAgendaTelefone_FormClosing);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FormAgendaTelefone_FormClosed);
            this.Load += new System.EventHandler(this.FormAgendaTelefone_Load);
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel3)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private C1.Win.C1InputPanel.C1InputPanel c1InputPanel3;
        private C1.Win.C1InputPanel.InputDataNavigator NavAGEN_TELEFONE;
        private C1.Win.C1InputPanel.InputButton BtGravarTelefone;
        private C1.Win.C1InputPanel.InputButton BtRefreshTelefone;
        private System.Windows.Forms.Panel PainelAgenda;
        private C1.Win.C1Input.C1Button c1Button1;
        private C1.Win.C1Input.C1Button c1Button2;
    }
}
