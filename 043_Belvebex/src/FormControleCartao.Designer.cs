namespace Belvebex
{
    partial class FormControleCartao
    {
        /// <summary>
        /// Descartar substituições de formulário para limpar a lista de componentes.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        // Exigido pelo Windows Form Designer
        private System.ComponentModel.IContainer components = null;

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormControleCartao));
            this.painelCadastro = new System.Windows.Forms.Panel();
            this.painelControle = new System.Windows.Forms.Panel();
            this.bt_atualizar_tela = new C1.Win.C1Input.C1Button();
            this.bt_gravar = new C1.Win.C1Input.C1Button();
            this.painelRodape = new System.Windows.Forms.Panel();
            this.LblTotal = new System.Windows.Forms.Label();
            this.TxtValorVendas = new System.Windows.Forms.TextBox();
            this.LblValorVendas = new System.Windows.Forms.Label();
            this.LblValorTaxa = new System.Windows.Forms.Label();
            this.TxtValorTaxas = new System.Windows.Forms.TextBox();
            this.LblValorReceber = new System.Windows.Forms.Label();
            this.TxtValorReceber = new System.Windows.Forms.TextBox();
            this.painelControle.SuspendLayout();
            this.painelRodape.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelCadastro
            // 
            this.painelCadastro.BackColor = System.Drawing.Color.White;
            this.painelCadastro.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelCadastro.Location = new System.Drawing.Point(0, 36);
            this.painelCadastro.Name = "painelCadastro";
            this.painelCadastro.Size = new System.Drawing.Size(799, 373);
            this.painelCadastro.TabIndex = 1;
            // 
            // painelControle
            // 
            this.painelControle.BackColor = System.Drawing.Color.White;
            this.painelControle.Controls.Add(this.bt_atualizar_tela);
            this.painelControle.Controls.Add(this.bt_gravar);
            this.painelControle.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelControle.Location = new System.Drawing.Point(0, 0);
            this.painelControle.Name = "painelControle";
            this.painelControle.Size = new System.Drawing.Size(799, 36);
            this.painelControle.TabIndex = 2;
            // 
            // bt_atualizar_tela
            // 
            this.bt_atualizar_tela.Location = new System.Drawing.Point(5, 6);
            this.bt_atualizar_tela.Name = "bt_atualizar_tela";
            this.bt_atualizar_tela.Size = new System.Drawing.Size(99, 23);
            this.bt_atualizar_tela.TabIndex = 2;
            this.bt_atualizar_tela.Text = "Atualizar tela";
            this.bt_atualizar_tela.UseVisualStyleBackColor = true;
            this.bt_atualizar_tela.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.bt_atualizar_tela.Click += new System.EventHandler(this.bt_atualizar_tela_Click);
            // 
            // bt_gravar
            // 
            this.bt_gravar.Location = new System.Drawing.Point(107, 6);
            this.bt_gravar.Name = "bt_gravar";
            this.bt_gravar.Size = new System.Drawing.Size(99, 23);
            this.bt_gravar.TabIndex = 1;
            this.bt_gravar.Text = "Gravar";
            this.bt_gravar.UseVisualStyleBackColor = true;
            this.bt_gravar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.bt_gravar.Click += new System.EventHandler(this.bt_gravar_Click);
            // 
            // painelRodape
            // 
            this.painelRodape.BackColor = System.Drawing.Color.White;
            this.painelRodape.Controls.Add(this.LblValorReceber);
            this.painelRodape.Controls.Add(this.TxtValorReceber);
            this.painelRodape.Controls.Add(this.LblValorTaxa);
            this.painelRodape.Controls.Add(this.TxtValorTaxas);
            this.painelRodape.Controls.Add(this.LblValorVendas);
            this.painelRodape.Controls.Add(this.TxtValorVendas);
            this.painelRodape.Controls.Add(this.LblTotal);
            this.painelRodape.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.painelRodape.Location = new System.Drawing.Point(0, 409);
            this.painelRodape.Name = "painelRodape";
            this.painelRodape.Size = new System.Drawing.Size(799, 34);
            this.painelRodape.TabIndex = 3;
            // 
            // LblTotal
            // 
            this.LblTotal.AutoSize = true;
            this.LblTotal.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTotal.Location = new System.Drawing.Point(28, 12);
            this.LblTotal.Name = "LblTotal";
            this.LblTotal.Size = new System.Drawing.Size(54, 13);
            this.LblTotal.TabIndex = 0;
            this.LblTotal.Text = "Total =>";
            // 
            // TxtValorVendas
            // 
            this.TxtValorVendas.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtValorVendas.Location = new System.Drawing.Point(191, 9);
            this.TxtValorVendas.Name = "TxtValorVendas";
            this.TxtValorVendas.Size = new System.Drawing.Size(100, 20);
            this.TxtValorVendas.TabIndex = 1;
            this.TxtValorVendas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // LblValorVendas
            // 
            this.LblValorVendas.AutoSize = true;
            this.LblValorVendas.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblValorVendas.Location = new System.Drawing.Point(104, 12);
            this.LblValorVendas.Name = "LblValorVendas";
            this.LblValorVendas.Size = new System.Drawing.Size(81, 13);
            this.LblValorVendas.TabIndex = 2;
            this.LblValorVendas.Text = "Valor vendas";
            // 
            // LblValorTaxa
            // 
            this.LblValorTaxa.AutoSize = true;
            this.LblValorTaxa.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblValorTaxa.Location = new System.Drawing.Point(306, 12);
            this.LblValorTaxa.Name = "LblValorTaxa";
            this.LblValorTaxa.Size = new System.Drawing.Size(70, 13);
            this.LblValorTaxa.TabIndex = 4;
            this.LblValorTaxa.Text = "Valor taxas";
            // 
            // TxtValorTaxas
            // 
            this.TxtValorTaxas.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtValorTaxas.Location = new System.Drawing.Point(382, 9);
            this.TxtValorTaxas.Name = "TxtValorTaxas";
            this.TxtValorTaxas.Size = new System.Drawing.Size(100, 20);
            this.TxtValorTaxas.TabIndex = 3;
            this.TxtValorTaxas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // LblValorReceber
            // 
            this.LblValorReceber.AutoSize = true;
            this.LblValorReceber.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblValorReceber.Location = new System.Drawing.Point(505, 12);
            this.LblValorReceber.Name = "LblValorReceber";
            this.LblValorReceber.Size = new System.Drawing.Size(83, 13);
            this.LblValorReceber.TabIndex = 6;
            this.LblValorReceber.Text = "Valor receber";
            // 
            // TxtValorReceber
            // 
            this.TxtValorReceber.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.TxtValorReceber.Location = new System.Drawing.Point(592, 9);
            this.TxtValorReceber.Name = "TxtValorReceber";
            this.TxtValorReceber.Size = new System.Drawing.Size(100, 20);
            this.TxtValorReceber.TabIndex = 5;
            this.TxtValorReceber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // FormControleCartao
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(799, 443);
            this.Controls.Add(this.painelCadastro);
            this.Controls.Add(this.painelRodape);
            this.Controls.Add(this.painelControle);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormControleCartao";
            this.Text = "Controle de recebimentos cartão crédito/débito";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormControleCartao_Load);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FormControleCartao_FormClosed);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormControleCartao_FormClosing);
            this.painelControle.ResumeLayout(false);
            this.painelRodape.ResumeLayout(false);
            this.painelRodape.PerformLayout();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.Panel painelCadastro;
        private System.Windows.Forms.Panel painelControle;
        private C1.Win.C1Input.C1Button bt_atualizar_tela;
        private C1.Win.C1Input.C1Button bt_gravar;
        private System.Windows.Forms.Panel painelRodape;
        private System.Windows.Forms.Label LblValorReceber;
        private System.Windows.Forms.TextBox TxtValorReceber;
        private System.Windows.Forms.Label LblValorTaxa;
        private System.Windows.Forms.TextBox TxtValorTaxas;
        private System.Windows.Forms.Label LblValorVendas;
        private System.Windows.Forms.TextBox TxtValorVendas;
        private System.Windows.Forms.Label LblTotal;
    }
}
