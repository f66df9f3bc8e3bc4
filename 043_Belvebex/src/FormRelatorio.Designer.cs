namespace Belvebex
{
    partial class FormRelatorio
    {
        //Descartar substituições de formulário para limpar a lista de componentes.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        //Exigido pelo Windows Form Designer
        private System.ComponentModel.IContainer components;

        //OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
        //Pode ser modificado usando o Windows Form Designer.  
        //Não o modifique usando o editor de códigos.
        private C1.Win.C1InputPanel.C1InputPanel c1Painel;
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRelatorio));
            this.c1Painel = new C1.Win.C1InputPanel.C1InputPanel();
            ((System.ComponentModel.ISupportInitialize)(this.c1Painel)).BeginInit();
            this.SuspendLayout();
            // 
            // c1Painel
            // 
            this.c1Painel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1Painel.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.c1Painel.Location = new System.Drawing.Point(0, 0);
            this.c1Painel.Name = "c1Painel";
            this.c1Painel.Size = new System.Drawing.Size(547, 241);
            this.c1Painel.TabIndex = 0;
            this.c1Painel.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Custom;
            // 
            // FormRelatorio
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0F, 13.0F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(547, 241);
            this.Controls.Add(this.c1Painel);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "FormRelatorio";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Parâmetros do relatório";
            this.Load += new System.EventHandler(this.FormRelatorio_Load);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FormRelatorio_FormClosed);
            ((System.ComponentModel.ISupportInitialize)(this.c1Painel)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
