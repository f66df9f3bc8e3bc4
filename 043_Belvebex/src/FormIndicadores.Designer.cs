namespace Belvebex
{
    partial class FormIndicadores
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormIndicadores));
            this.button1 = new System.Windows.Forms.Button();
            this.radPageView1 = new Telerik.WinControls.UI.RadPageView();
            this.radPageViewPage1 = new Telerik.WinControls.UI.RadPageViewPage();
            this.tbPagarReceberDiario = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.tbReceberDiario = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.tbCPdiario = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.radPageView1)).BeginInit();
            this.radPageView1.SuspendLayout();
            this.radPageViewPage1.SuspendLayout();
            this.SuspendLayout();
            // 
            // button1
            // 
            this.button1.Location = new System.Drawing.Point(921, 694);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(75, 23);
            this.button1.TabIndex = 0;
            this.button1.Text = "button1";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // radPageView1
            // 
            this.radPageView1.Controls.Add(this.radPageViewPage1);
            this.radPageView1.Location = new System.Drawing.Point(12, 12);
            this.radPageView1.Name = "radPageView1";
            this.radPageView1.SelectedPage = this.radPageViewPage1;
            this.radPageView1.Size = new System.Drawing.Size(507, 429);
            this.radPageView1.TabIndex = 2;
            this.radPageView1.Text = "Controle Financeiro";
            // 
            // radPageViewPage1
            // 
            this.radPageViewPage1.Controls.Add(this.tbPagarReceberDiario);
            this.radPageViewPage1.Controls.Add(this.label2);
            this.radPageViewPage1.Controls.Add(this.tbReceberDiario);
            this.radPageViewPage1.Controls.Add(this.label3);
            this.radPageViewPage1.Controls.Add(this.tbCPdiario);
            this.radPageViewPage1.Controls.Add(this.label1);
            this.radPageViewPage1.Location = new System.Drawing.Point(10, 37);
            this.radPageViewPage1.Name = "radPageViewPage1";
            this.radPageViewPage1.Size = new System.Drawing.Size(486, 381);
            this.radPageViewPage1.Text = "FINANCEIRO DIÁRIO";
            // 
            // tbPagarReceberDiario
            // 
            this.tbPagarReceberDiario.AutoSize = true;
            this.tbPagarReceberDiario.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbPagarReceberDiario.Location = new System.Drawing.Point(244, 108);
            this.tbPagarReceberDiario.Name = "tbPagarReceberDiario";
            this.tbPagarReceberDiario.Size = new System.Drawing.Size(124, 24);
            this.tbPagarReceberDiario.TabIndex = 7;
            this.tbPagarReceberDiario.Text = "pagarreceber";
            this.tbPagarReceberDiario.Click += new System.EventHandler(this.tbPagarReceberDiario_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(3, 108);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(235, 24);
            this.label2.TabIndex = 6;
            this.label2.Text = "Contas a Receber x Pagar:";
            // 
            // tbReceberDiario
            // 
            this.tbReceberDiario.AutoSize = true;
            this.tbReceberDiario.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbReceberDiario.Location = new System.Drawing.Point(175, 63);
            this.tbReceberDiario.Name = "tbReceberDiario";
            this.tbReceberDiario.Size = new System.Drawing.Size(76, 24);
            this.tbReceberDiario.TabIndex = 5;
            this.tbReceberDiario.Text = "receber";
            this.tbReceberDiario.Click += new System.EventHandler(this.tbReceberDiario_Click);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(3, 63);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(166, 24);
            this.label3.TabIndex = 4;
            this.label3.Text = "Contas a Receber:";
            // 
            // tbCPdiario
            // 
            this.tbCPdiario.AutoSize = true;
            this.tbCPdiario.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbCPdiario.Location = new System.Drawing.Point(151, 18);
            this.tbCPdiario.Name = "tbCPdiario";
            this.tbCPdiario.Size = new System.Drawing.Size(58, 24);
            this.tbCPdiario.TabIndex = 3;
            this.tbCPdiario.Text = "pagar";
            this.tbCPdiario.Click += new System.EventHandler(this.tbCPdiario_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(3, 18);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(142, 24);
            this.label1.TabIndex = 2;
            this.label1.Text = "Contas a Pagar:";
            // 
            // FormIndicadores
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(1008, 729);
            this.Controls.Add(this.radPageView1);
            this.Controls.Add(this.button1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormIndicadores";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Indicadores Gerenciais";
            this.Load += new System.EventHandler(this.FormIndicadores_Load);
            ((System.ComponentModel.ISupportInitialize)(this.radPageView1)).EndInit();
            this.radPageView1.ResumeLayout(false);
            this.radPageViewPage1.ResumeLayout(false);
            this.radPageViewPage1.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Data.OracleClient.OracleDataAdapter adapterGrafico;

        private int _empresa, _filial;

        private System.Windows.Forms.Button button1;
        private Telerik.WinControls.UI.RadPageView radPageView1;
        private Telerik.WinControls.UI.RadPageViewPage radPageViewPage1;
        private System.Windows.Forms.Label tbCPdiario;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label tbReceberDiario;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label tbPagarReceberDiario;
        private System.Windows.Forms.Label label2;
        private System.Data.DataTable dtGrafico = new System.Data.DataTable();
        private readonly System.Data.DataSet ds = new System.Data.DataSet();

        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
    }
}
