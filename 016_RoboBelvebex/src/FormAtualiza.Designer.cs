namespace RoboBelvebex
{
	public partial class FormAtualiza : global::System.Windows.Forms.Form
	{
		//Form overrides dispose to clean up the component list.
		[global::System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try {
				if (disposing && components != null) {
					components.Dispose();
				}
			} finally {
				base.Dispose(disposing);
			}
		}
		
		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[global::System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormAtualiza));
            this.BarraProgresso = new System.Windows.Forms.ProgressBar();
            this.NomeArquivo = new System.Windows.Forms.Label();
            this.ArquivosBaixados = new System.Windows.Forms.Label();
            this.TotalArquivos = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.BtAtualizar = new System.Windows.Forms.Button();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.label2 = new System.Windows.Forms.Label();
            this.dtInicial = new System.Windows.Forms.DateTimePicker();
            this.button2 = new System.Windows.Forms.Button();
            this.button1 = new System.Windows.Forms.Button();
            this.Tempo = new System.Windows.Forms.Timer(this.components);
            this.rtbLog = new System.Windows.Forms.RichTextBox();
            this.GroupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // BarraProgresso
            // 
            this.BarraProgresso.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.BarraProgresso.Location = new System.Drawing.Point(0, 436);
            this.BarraProgresso.Name = "BarraProgresso";
            this.BarraProgresso.Size = new System.Drawing.Size(639, 23);
            this.BarraProgresso.TabIndex = 0;
            // 
            // NomeArquivo
            // 
            this.NomeArquivo.AutoSize = true;
            this.NomeArquivo.Location = new System.Drawing.Point(12, 398);
            this.NomeArquivo.Name = "NomeArquivo";
            this.NomeArquivo.Size = new System.Drawing.Size(71, 13);
            this.NomeArquivo.TabIndex = 1;
            this.NomeArquivo.Text = "NomeArquivo";
            // 
            // ArquivosBaixados
            // 
            this.ArquivosBaixados.AutoSize = true;
            this.ArquivosBaixados.Location = new System.Drawing.Point(12, 420);
            this.ArquivosBaixados.Name = "ArquivosBaixados";
            this.ArquivosBaixados.Size = new System.Drawing.Size(97, 13);
            this.ArquivosBaixados.TabIndex = 2;
            this.ArquivosBaixados.Text = "Arquivos Baixados:";
            // 
            // TotalArquivos
            // 
            this.TotalArquivos.AutoSize = true;
            this.TotalArquivos.Location = new System.Drawing.Point(115, 420);
            this.TotalArquivos.Name = "TotalArquivos";
            this.TotalArquivos.Size = new System.Drawing.Size(13, 13);
            this.TotalArquivos.TabIndex = 3;
            this.TotalArquivos.Text = "0";
            // 
            // Label1
            // 
            this.Label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.Label1.Font = new System.Drawing.Font("Tahoma", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label1.ForeColor = System.Drawing.Color.SteelBlue;
            this.Label1.Location = new System.Drawing.Point(0, 0);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(639, 37);
            this.Label1.TabIndex = 4;
            this.Label1.Text = "Atualização do Belvebex ERP";
            this.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // BtAtualizar
            // 
            this.BtAtualizar.Location = new System.Drawing.Point(18, 28);
            this.BtAtualizar.Name = "BtAtualizar";
            this.BtAtualizar.Size = new System.Drawing.Size(284, 23);
            this.BtAtualizar.TabIndex = 6;
            this.BtAtualizar.Text = "Atualização Normal";
            this.BtAtualizar.UseVisualStyleBackColor = true;
            this.BtAtualizar.Click += new System.EventHandler(this.BtAtualizar_Click);
            // 
            // GroupBox2
            // 
            this.GroupBox2.Controls.Add(this.label2);
            this.GroupBox2.Controls.Add(this.dtInicial);
            this.GroupBox2.Controls.Add(this.button2);
            this.GroupBox2.Controls.Add(this.button1);
            this.GroupBox2.Controls.Add(this.BtAtualizar);
            this.GroupBox2.Location = new System.Drawing.Point(15, 40);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(475, 120);
            this.GroupBox2.TabIndex = 36;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "Atualização";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(360, 33);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(60, 13);
            this.label2.TabIndex = 10;
            this.label2.Text = "Data Inicial";
            // 
            // dtInicial
            // 
            this.dtInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtInicial.Location = new System.Drawing.Point(363, 56);
            this.dtInicial.Name = "dtInicial";
            this.dtInicial.Size = new System.Drawing.Size(100, 20);
            this.dtInicial.TabIndex = 9;
            // 
            // button2
            // 
            this.button2.Location = new System.Drawing.Point(18, 86);
            this.button2.Name = "button2";
            this.button2.Size = new System.Drawing.Size(284, 23);
            this.button2.TabIndex = 8;
            this.button2.Text = "Atualização Objetos";
            this.button2.UseVisualStyleBackColor = true;
            this.button2.Click += new System.EventHandler(this.button2_Click);
            // 
            // button1
            // 
            this.button1.Location = new System.Drawing.Point(18, 57);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(284, 23);
            this.button1.TabIndex = 7;
            this.button1.Text = "Atualização Banco de Dados";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // Tempo
            // 
            this.Tempo.Enabled = true;
            this.Tempo.Interval = 1800000;
            this.Tempo.Tick += new System.EventHandler(this.Tempo_Tick);
            // 
            // rtbLog
            // 
            this.rtbLog.Location = new System.Drawing.Point(12, 166);
            this.rtbLog.Name = "rtbLog";
            this.rtbLog.Size = new System.Drawing.Size(615, 216);
            this.rtbLog.TabIndex = 37;
            this.rtbLog.Text = "";
            // 
            // FormAtualiza
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(639, 459);
            this.Controls.Add(this.rtbLog);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.GroupBox2);
            this.Controls.Add(this.BarraProgresso);
            this.Controls.Add(this.TotalArquivos);
            this.Controls.Add(this.ArquivosBaixados);
            this.Controls.Add(this.NomeArquivo);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.ImeMode = System.Windows.Forms.ImeMode.On;
            this.MaximizeBox = false;
            this.Name = "FormAtualiza";
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Atualizador Belvebex";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormAtualiza_FormClosing);
            this.Load += new System.EventHandler(this.FormAtualiza_Load);
            this.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.FormAtualiza_MouseDoubleClick);
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

		}
		
		//Required by the Windows Form Designer
		internal System.Windows.Forms.ProgressBar BarraProgresso;
		internal System.Windows.Forms.Label NomeArquivo;
		internal System.Windows.Forms.Label ArquivosBaixados;
		internal System.Windows.Forms.Label TotalArquivos;
		internal System.Windows.Forms.Label Label1;
		internal System.Windows.Forms.Button BtAtualizar;
		internal System.Windows.Forms.GroupBox GroupBox2;
		internal System.Windows.Forms.Timer Tempo;

        internal System.Windows.Forms.Button button2;
		internal System.Windows.Forms.Button button1;
        private System.Windows.Forms.RichTextBox rtbLog;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.DateTimePicker dtInicial;
	}
}
