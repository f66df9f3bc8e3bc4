namespace Belvebex
{
    partial class Form2259
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form2259));
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.label2 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.tbLeitura = new System.Windows.Forms.TextBox();
            this.pdCompPlano = new System.Windows.Forms.DateTimePicker();
            this.btPesquisarCargas = new System.Windows.Forms.Button();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.btGravarLeituras = new System.Windows.Forms.Button();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.btImportaArquivos = new System.Windows.Forms.Button();
            this.btGravaArquivos = new System.Windows.Forms.Button();
            this.gpItens = new System.Windows.Forms.GroupBox();
            this.painelGrid = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.painelCabecalho.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.gpItens.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelCabecalho
            // 
            this.painelCabecalho.Controls.Add(this.groupBox3);
            this.painelCabecalho.Controls.Add(this.groupBox2);
            this.painelCabecalho.Controls.Add(this.groupBox1);
            this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new System.Drawing.Size(917, 113);
            this.painelCabecalho.TabIndex = 284;
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.label2);
            this.groupBox3.Controls.Add(this.label1);
            this.groupBox3.Controls.Add(this.tbLeitura);
            this.groupBox3.Controls.Add(this.pdCompPlano);
            this.groupBox3.Controls.Add(this.btPesquisarCargas);
            this.groupBox3.Location = new System.Drawing.Point(12, 12);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(298, 90);
            this.groupBox3.TabIndex = 301;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Pesquisar Arquivos Importados";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(14, 31);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(69, 13);
            this.label2.TabIndex = 302;
            this.label2.Text = "Competência";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(14, 61);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(65, 13);
            this.label1.TabIndex = 301;
            this.label1.Text = "Data Leitura";
            // 
            // tbLeitura
            // 
            this.tbLeitura.Location = new System.Drawing.Point(85, 58);
            this.tbLeitura.Name = "tbLeitura";
            this.tbLeitura.Size = new System.Drawing.Size(100, 20);
            this.tbLeitura.TabIndex = 300;
            // 
            // pdCompPlano
            // 
            this.pdCompPlano.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.pdCompPlano.Location = new System.Drawing.Point(85, 25);
            this.pdCompPlano.Name = "pdCompPlano";
            this.pdCompPlano.Size = new System.Drawing.Size(100, 20);
            this.pdCompPlano.TabIndex = 264;
            // 
            // btPesquisarCargas
            // 
            this.btPesquisarCargas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btPesquisarCargas.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btPesquisarCargas.Image = global::My.Resources.Resources.zoom;
            this.btPesquisarCargas.Location = new System.Drawing.Point(191, 19);
            this.btPesquisarCargas.Name = "btPesquisarCargas";
            this.btPesquisarCargas.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btPesquisarCargas.Size = new System.Drawing.Size(101, 62);
            this.btPesquisarCargas.TabIndex = 299;
            this.btPesquisarCargas.Text = "Pesquisar";
            this.btPesquisarCargas.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btPesquisarCargas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btPesquisarCargas.UseVisualStyleBackColor = true;
            this.btPesquisarCargas.Click += new System.EventHandler(this.btPesquisarCargas_Click);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.btGravarLeituras);
            this.groupBox2.Location = new System.Drawing.Point(446, 12);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(115, 90);
            this.groupBox2.TabIndex = 300;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Gerar Leituras";
            // 
            // btGravarLeituras
            // 
            this.btGravarLeituras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btGravarLeituras.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btGravarLeituras.Image = global::My.Resources.Resources.gem_okay;
            this.btGravarLeituras.Location = new System.Drawing.Point(6, 19);
            this.btGravarLeituras.Name = "btGravarLeituras";
            this.btGravarLeituras.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btGravarLeituras.Size = new System.Drawing.Size(101, 62);
            this.btGravarLeituras.TabIndex = 294;
            this.btGravarLeituras.Text = "Gravar";
            this.btGravarLeituras.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btGravarLeituras.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btGravarLeituras.UseVisualStyleBackColor = true;
            this.btGravarLeituras.Click += new System.EventHandler(this.btGravarLeituras_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.btImportaArquivos);
            this.groupBox1.Controls.Add(this.btGravaArquivos);
            this.groupBox1.Location = new System.Drawing.Point(316, 12);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(124, 90);
            this.groupBox1.TabIndex = 267;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Importar Arquivos";
            // 
            // btImportaArquivos
            // 
            this.btImportaArquivos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btImportaArquivos.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btImportaArquivos.Image = global::My.Resources.Resources.update;
            this.btImportaArquivos.Location = new System.Drawing.Point(6, 19);
            this.btImportaArquivos.Name = "btImportaArquivos";
            this.btImportaArquivos.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btImportaArquivos.Size = new System.Drawing.Size(112, 28);
            this.btImportaArquivos.TabIndex = 297;
            this.btImportaArquivos.Text = "Importar";
            this.btImportaArquivos.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btImportaArquivos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btImportaArquivos.UseVisualStyleBackColor = true;
            this.btImportaArquivos.Click += new System.EventHandler(this.btImportaArquivos_Click);
            // 
            // btGravaArquivos
            // 
            this.btGravaArquivos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btGravaArquivos.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btGravaArquivos.Image = global::My.Resources.Resources.gem_okay;
            this.btGravaArquivos.Location = new System.Drawing.Point(6, 53);
            this.btGravaArquivos.Name = "btGravaArquivos";
            this.btGravaArquivos.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btGravaArquivos.Size = new System.Drawing.Size(112, 28);
            this.btGravaArquivos.TabIndex = 294;
            this.btGravaArquivos.Text = "Gravar";
            this.btGravaArquivos.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btGravaArquivos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btGravaArquivos.UseVisualStyleBackColor = true;
            this.btGravaArquivos.Click += new System.EventHandler(this.btGravaArquivos_Click);
            // 
            // gpItens
            // 
            this.gpItens.Controls.Add(this.painelGrid);
            this.gpItens.Controls.Add(this.panel1);
            this.gpItens.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gpItens.Location = new System.Drawing.Point(0, 113);
            this.gpItens.Name = "gpItens";
            this.gpItens.Size = new System.Drawing.Size(917, 392);
            this.gpItens.TabIndex = 285;
            this.gpItens.TabStop = false;
            this.gpItens.Text = "Leituras Importadas";
            // 
            // painelGrid
            // 
            this.painelGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGrid.Location = new System.Drawing.Point(3, 16);
            this.painelGrid.Name = "painelGrid";
            this.painelGrid.Size = new System.Drawing.Size(911, 349);
            this.painelGrid.TabIndex = 2;
            // 
            // panel1
            // 
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(3, 365);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(911, 24);
            this.panel1.TabIndex = 1;
            // 
            // Form2259
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ButtonHighlight;
            this.ClientSize = new System.Drawing.Size(917, 505);
            this.Controls.Add(this.gpItens);
            this.Controls.Add(this.painelCabecalho);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Form2259";
            this.Text = "Autômatização de Leitura de Impressão";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Form2259_Load);
            this.painelCabecalho.ResumeLayout(false);
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.gpItens.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        private System.Windows.Forms.Panel painelCabecalho;
        private System.Windows.Forms.DateTimePicker pdCompPlano;
        private System.Windows.Forms.GroupBox gpItens;
        private System.Windows.Forms.Panel painelGrid;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Button btGravaArquivos;
        private System.Windows.Forms.Button btImportaArquivos;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private System.Windows.Forms.Button btPesquisarCargas;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.Button btGravarLeituras;
        private System.Windows.Forms.GroupBox groupBox3;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox tbLeitura;
    }
}
