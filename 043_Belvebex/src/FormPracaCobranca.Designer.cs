using System.Windows.Forms;
namespace Belvebex
{
    public partial class FormPracaCobranca : System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.Panel painelGeral;
        private C1.Win.C1InputPanel.C1InputPanel c1PainelPracaCobranca;
        private C1.Win.C1InputPanel.InputDataNavigator NavPracaCobranca;
        private C1.Win.C1InputPanel.InputButton BtGravarPracaCobranca;
        private C1.Win.C1InputPanel.InputButton BtRefreshPracaCobranca;
        private System.Windows.Forms.Panel painelGridPracaCobranca;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Código gerado pelo Windows Form Designer

        /// <summary>
        /// Método necessário para suporte do Designer - não modifique 
        /// o conteúdo deste método com o editor de código.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormPracaCobranca));
            this.painelGeral = new System.Windows.Forms.Panel();
            this.painelGridPracaCobranca = new System.Windows.Forms.Panel();
            this.c1PainelPracaCobranca = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavPracaCobranca = new C1.Win.C1InputPanel.InputDataNavigator();
            this.BtGravarPracaCobranca = new C1.Win.C1InputPanel.InputButton();
            this.BtRefreshPracaCobranca = new C1.Win.C1InputPanel.InputButton();
            this.painelGeral.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelPracaCobranca)).BeginInit();
            this.SuspendLayout();
            // 
            // painelGeral
            // 
            this.painelGeral.BackColor = System.Drawing.Color.White;
            this.painelGeral.Controls.Add(this.painelGridPracaCobranca);
            this.painelGeral.Controls.Add(this.c1PainelPracaCobranca);
            this.painelGeral.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGeral.Location = new System.Drawing.Point(0, 0);
            this.painelGeral.Name = "painelGeral";
            this.painelGeral.Size = new System.Drawing.Size(534, 298);
            this.painelGeral.TabIndex = 0;
            // 
            // painelGridPracaCobranca
            // 
            this.painelGridPracaCobranca.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGridPracaCobranca.Location = new System.Drawing.Point(0, 40);
            this.painelGridPracaCobranca.Name = "painelGridPracaCobranca";
            this.painelGridPracaCobranca.Size = new System.Drawing.Size(534, 258);
            this.painelGridPracaCobranca.TabIndex = 21;
            // 
            // c1PainelPracaCobranca
            // 
            this.c1PainelPracaCobranca.Dock = System.Windows.Forms.DockStyle.Top;
            this.c1PainelPracaCobranca.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.c1PainelPracaCobranca.Items.Add(this.NavPracaCobranca);
            this.c1PainelPracaCobranca.Items.Add(this.BtGravarPracaCobranca);
            this.c1PainelPracaCobranca.Items.Add(this.BtRefreshPracaCobranca);
            this.c1PainelPracaCobranca.Location = new System.Drawing.Point(0, 0);
            this.c1PainelPracaCobranca.Name = "c1PainelPracaCobranca";
            this.c1PainelPracaCobranca.Size = new System.Drawing.Size(534, 40);
            this.c1PainelPracaCobranca.TabIndex = 20;
            this.c1PainelPracaCobranca.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System;
            // 
            // NavPracaCobranca
            // 
            this.NavPracaCobranca.AddNewImage = ((System.Drawing.Image)(resources.GetObject("NavPracaCobranca.AddNewImage")));
            this.NavPracaCobranca.AddNewToolTip = "Novo";
            this.NavPracaCobranca.ApplyImage = ((System.Drawing.Image)(resources.GetObject("NavPracaCobranca.ApplyImage")));
            this.NavPracaCobranca.ApplyToolTip = "Aplicar alterações";
            this.NavPracaCobranca.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavPracaCobranca.CancelImage = ((System.Drawing.Image)(resources.GetObject("NavPracaCobranca.CancelImage")));
            this.NavPracaCobranca.CancelToolTip = "Cancelar alterações";
            this.NavPracaCobranca.CountLabelFormat = "de {0}";
            this.NavPracaCobranca.DeleteImage = ((System.Drawing.Image)(resources.GetObject("NavPracaCobranca.DeleteImage")));
            this.NavPracaCobranca.DeleteToolTip = "Excluir";
            this.NavPracaCobranca.Height = 35;
            this.NavPracaCobranca.MoveFirstImage = ((System.Drawing.Image)(resources.GetObject("NavPracaCobranca.MoveFirstImage")));
            this.NavPracaCobranca.MoveFirstToolTip = "Primeiro";
            this.NavPracaCobranca.MoveLastImage = ((System.Drawing.Image)(resources.GetObject("NavPracaCobranca.MoveLastImage")));
            this.NavPracaCobranca.MoveLastToolTip = "Último";
            this.NavPracaCobranca.MoveNextImage = ((System.Drawing.Image)(resources.GetObject("NavPracaCobranca.MoveNextImage")));
            this.NavPracaCobranca.MoveNextToolTip = "Próximo";
            this.NavPracaCobranca.MovePreviousImage = ((System.Drawing.Image)(resources.GetObject("NavPracaCobranca.MovePreviousImage")));
            this.NavPracaCobranca.MovePreviousToolTip = "Anterior";
            this.NavPracaCobranca.Name = "NavPracaCobranca";
            this.NavPracaCobranca.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.All;
            this.NavPracaCobranca.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            // 
            // BtGravarPracaCobranca
            // 
            this.BtGravarPracaCobranca.Break = C1.Win.C1InputPanel.BreakType.None;
            this.BtGravarPracaCobranca.Image = ((System.Drawing.Image)(resources.GetObject("BtGravarPracaCobranca.Image")));
            this.BtGravarPracaCobranca.Name = "BtGravarPracaCobranca";
            this.BtGravarPracaCobranca.Text = "Gravar";
            this.BtGravarPracaCobranca.Click += new System.EventHandler(this.BtGravarPracaCobranca_Click);
            // 
            // BtRefreshPracaCobranca
            // 
            this.BtRefreshPracaCobranca.Image = ((System.Drawing.Image)(resources.GetObject("BtRefreshPracaCobranca.Image")));
            this.BtRefreshPracaCobranca.Name = "BtRefreshPracaCobranca";
            this.BtRefreshPracaCobranca.Text = "Atualizar tela";
            this.BtRefreshPracaCobranca.Click += new System.EventHandler(this.BtRefreshPracaCobranca_Click);
            // 
            // FormPracaCobranca
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(534, 298);
            this.Controls.Add(this.painelGeral);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormPracaCobranca";
            this.Text = "FormPracaCobranca";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormPracaCobranca_Load);
            this.painelGeral.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1PainelPracaCobranca)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
    }
}
