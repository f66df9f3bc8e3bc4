namespace Belvebex
{
    partial class FormPerdComp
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormPerdComp));
            this.panel1 = new System.Windows.Forms.Panel();
            this.btGerar12 = new C1.Win.C1Input.C1Button();
            this.BtGerar11 = new C1.Win.C1Input.C1Button();
            this.label1 = new System.Windows.Forms.Label();
            this.tbDiretorio = new System.Windows.Forms.TextBox();
            this.btDiretorio = new C1.Win.C1Input.C1Button();
            this.DataFinal_1 = new System.Windows.Forms.DateTimePicker();
            this.label14 = new System.Windows.Forms.Label();
            this.label15 = new System.Windows.Forms.Label();
            this.DataInicial_1 = new System.Windows.Forms.DateTimePicker();
            this.BtGerar = new C1.Win.C1Input.C1Button();
            this.folderBrowserDialog1 = new System.Windows.Forms.FolderBrowserDialog();
            this.btGerar21 = new C1.Win.C1Input.C1Button();
            this.label2 = new System.Windows.Forms.Label();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.Controls.Add(this.label2);
            this.panel1.Controls.Add(this.btGerar21);
            this.panel1.Controls.Add(this.btGerar12);
            this.panel1.Controls.Add(this.BtGerar11);
            this.panel1.Controls.Add(this.label1);
            this.panel1.Controls.Add(this.tbDiretorio);
            this.panel1.Controls.Add(this.btDiretorio);
            this.panel1.Controls.Add(this.DataFinal_1);
            this.panel1.Controls.Add(this.label14);
            this.panel1.Controls.Add(this.label15);
            this.panel1.Controls.Add(this.DataInicial_1);
            this.panel1.Controls.Add(this.BtGerar);
            this.panel1.Location = new System.Drawing.Point(2, 2);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(503, 254);
            this.panel1.TabIndex = 2;
            // 
            // btGerar12
            // 
            this.btGerar12.Location = new System.Drawing.Point(282, 122);
            this.btGerar12.Name = "btGerar12";
            this.btGerar12.Size = new System.Drawing.Size(113, 42);
            this.btGerar12.TabIndex = 191;
            this.btGerar12.Text = "Gerar Registro 12 -Livro RAIPI Saidas";
            this.btGerar12.UseVisualStyleBackColor = true;
            this.btGerar12.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.btGerar12.Click += new System.EventHandler(this.btGerar12_Click);
            // 
            // BtGerar11
            // 
            this.BtGerar11.Location = new System.Drawing.Point(163, 122);
            this.BtGerar11.Name = "BtGerar11";
            this.BtGerar11.Size = new System.Drawing.Size(113, 42);
            this.BtGerar11.TabIndex = 190;
            this.BtGerar11.Text = "Gerar Registro 11 -Livro RAIPI Entradas";
            this.BtGerar11.UseVisualStyleBackColor = true;
            this.BtGerar11.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.BtGerar11.Click += new System.EventHandler(this.BtGerar11_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.White;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(41, 43);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(204, 13);
            this.label1.TabIndex = 189;
            this.label1.Text = "Selecione o diretório para gerar o arquivo:";
            // 
            // tbDiretorio
            // 
            this.tbDiretorio.Location = new System.Drawing.Point(44, 66);
            this.tbDiretorio.Name = "tbDiretorio";
            this.tbDiretorio.Size = new System.Drawing.Size(352, 20);
            this.tbDiretorio.TabIndex = 188;
            // 
            // btDiretorio
            // 
            this.btDiretorio.Location = new System.Drawing.Point(402, 57);
            this.btDiretorio.Name = "btDiretorio";
            this.btDiretorio.Size = new System.Drawing.Size(46, 29);
            this.btDiretorio.TabIndex = 187;
            this.btDiretorio.Text = "...";
            this.btDiretorio.UseVisualStyleBackColor = true;
            this.btDiretorio.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.btDiretorio.Click += new System.EventHandler(this.btDiretorio_Click);
            // 
            // DataFinal_1
            // 
            this.DataFinal_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataFinal_1.Location = new System.Drawing.Point(214, 10);
            this.DataFinal_1.Name = "DataFinal_1";
            this.DataFinal_1.Size = new System.Drawing.Size(104, 20);
            this.DataFinal_1.TabIndex = 185;
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.BackColor = System.Drawing.Color.White;
            this.label14.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label14.Location = new System.Drawing.Point(197, 13);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(13, 13);
            this.label14.TabIndex = 186;
            this.label14.Text = "à";
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.BackColor = System.Drawing.Color.White;
            this.label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label15.Location = new System.Drawing.Point(41, 13);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(45, 13);
            this.label15.TabIndex = 183;
            this.label15.Text = "Período";
            // 
            // DataInicial_1
            // 
            this.DataInicial_1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DataInicial_1.Location = new System.Drawing.Point(89, 10);
            this.DataInicial_1.Name = "DataInicial_1";
            this.DataInicial_1.Size = new System.Drawing.Size(104, 20);
            this.DataInicial_1.TabIndex = 184;
            // 
            // BtGerar
            // 
            this.BtGerar.Location = new System.Drawing.Point(44, 122);
            this.BtGerar.Name = "BtGerar";
            this.BtGerar.Size = new System.Drawing.Size(113, 42);
            this.BtGerar.TabIndex = 182;
            this.BtGerar.Text = "Gerar Registro 13 - Entradas";
            this.BtGerar.UseVisualStyleBackColor = true;
            this.BtGerar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.BtGerar.Click += new System.EventHandler(this.BtGerar_Click);
            // 
            // btGerar21
            // 
            this.btGerar21.Location = new System.Drawing.Point(44, 170);
            this.btGerar21.Name = "btGerar21";
            this.btGerar21.Size = new System.Drawing.Size(147, 42);
            this.btGerar21.TabIndex = 192;
            this.btGerar21.Text = "Gerar Registro 21 -Apuração Após o Período do Ressarcimento";
            this.btGerar21.UseVisualStyleBackColor = true;
            this.btGerar21.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.btGerar21.Click += new System.EventHandler(this.btGerar21_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(197, 186);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(266, 26);
            this.label2.TabIndex = 193;
            this.label2.Text = "Obs: Para gerar o registro 21, deverá estar cadastrado \r\no mesmo periodo dentro do programa 495.";
            // 
            // FormPerdComp
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(507, 255);
            this.Controls.Add(this.panel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormPerdComp";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "FormPerDcomp";
            this.Load += new System.EventHandler(this.FormPerdComp_Load);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.ResumeLayout(false);

        }

        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.DateTimePicker DataFinal_1;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.DateTimePicker DataInicial_1;
        private C1.Win.C1Input.C1Button BtGerar;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox tbDiretorio;
        private C1.Win.C1Input.C1Button btDiretorio;
        private System.Windows.Forms.FolderBrowserDialog folderBrowserDialog1;
        private C1.Win.C1Input.C1Button btGerar12;
        private C1.Win.C1Input.C1Button BtGerar11;
        private C1.Win.C1Input.C1Button btGerar21;
        private System.Windows.Forms.Label label2;
    }
}
