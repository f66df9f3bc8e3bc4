namespace Belvebex
{
    partial class FormGrade
    {
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private System.ComponentModel.IContainer components;
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormGrade));
            this.painelGrade = new System.Windows.Forms.Panel();
            this.painelRodape = new System.Windows.Forms.Panel();
            this.LblEscolhido = new System.Windows.Forms.Label();
            this.LblSelecao = new System.Windows.Forms.Label();
            this.BtCancelar = new C1.Win.C1Input.C1Button();
            this.BtConfirmar = new C1.Win.C1Input.C1Button();
            this.painelRodape.SuspendLayout();
            this.SuspendLayout();
            this.painelGrade.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGrade.Location = new System.Drawing.Point(0, 0);
            this.painelGrade.Name = "painelGrade";
            this.painelGrade.Size = new System.Drawing.Size(540, 245);
            this.painelGrade.TabIndex = 0;
            this.painelRodape.Controls.Add(this.LblEscolhido);
            this.painelRodape.Controls.Add(this.LblSelecao);
            this.painelRodape.Controls.Add(this.BtCancelar);
            this.painelRodape.Controls.Add(this.BtConfirmar);
            this.painelRodape.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.painelRodape.Location = new System.Drawing.Point(0, 245);
            this.painelRodape.Name = "painelRodape";
            this.painelRodape.Size = new System.Drawing.Size(540, 27);
            this.painelRodape.TabIndex = 1;
            this.LblEscolhido.AutoSize = true;
            this.LblEscolhido.Location = new System.Drawing.Point(3, 7);
            this.LblEscolhido.Name = "LblEscolhido";
            this.LblEscolhido.Size = new System.Drawing.Size(49, 13);
            this.LblEscolhido.TabIndex = 3;
            this.LblEscolhido.Text = "Seleção:";
            this.LblSelecao.AutoSize = true;
            this.LblSelecao.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblSelecao.ForeColor = System.Drawing.Color.Red;
            this.LblSelecao.Location = new System.Drawing.Point(53, 7);
            this.LblSelecao.Name = "LblSelecao";
            this.LblSelecao.Size = new System.Drawing.Size(53, 13);
            this.LblSelecao.TabIndex = 2;
            this.LblSelecao.Text = "Selecao";
            this.LblSelecao.Visible = false;
            this.BtCancelar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.BtCancelar.Location = new System.Drawing.Point(475, 2);
            this.BtCancelar.Name = "BtCancelar";
            this.BtCancelar.Size = new System.Drawing.Size(60, 23);
            this.BtCancelar.TabIndex = 1;
            this.BtCancelar.Text = "Cancelar";
            this.BtCancelar.UseVisualStyleBackColor = true;
            this.BtCancelar.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.BtCancelar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.BtCancelar.Click += new System.EventHandler(this.BtCancelar_Click);
            this.BtConfirmar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConfirmar.Location = new System.Drawing.Point(406, 2);
            this.BtConfirmar.Name = "BtConfirmar";
            this.BtConfirmar.Size = new System.Drawing.Size(65, 23);
            this.BtConfirmar.TabIndex = 0;
            this.BtConfirmar.Text = "Confirmar";
            this.BtConfirmar.UseVisualStyleBackColor = true;
            this.BtConfirmar.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.BtConfirmar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.BtConfirmar.Click += new System.EventHandler(this.BtConfirmar_Click);
            this.AcceptButton = this.BtConfirmar;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0F, 13.0F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.BtCancelar;
            this.ClientSize = new System.Drawing.Size(540, 272);
            this.Controls.Add(this.painelGrade);
            this.Controls.Add(this.painelRodape);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormGrade";
            this.Text = "FormGrade";
            this.Load += new System.EventHandler(this.FormGrade_Load);
            this.painelRodape.ResumeLayout(false);
            this.painelRodape.PerformLayout();
            this.ResumeLayout(false);
        }
        private System.Windows.Forms.Panel painelGrade;
        private System.Windows.Forms.Panel painelRodape;
        private C1.Win.C1Input.C1Button BtCancelar;
        private C1.Win.C1Input.C1Button BtConfirmar;
        private System.Windows.Forms.Label LblSelecao;
        private System.Windows.Forms.Label LblEscolhido;
    }
}
