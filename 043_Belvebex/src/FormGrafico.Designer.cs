namespace Belvebex
{
    partial class FormGrafico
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
            System.Windows.Forms.DataVisualization.Charting.ChartArea ChartArea1 = new System.Windows.Forms.DataVisualization.Charting.ChartArea();
            System.Windows.Forms.DataVisualization.Charting.Legend Legend1 = new System.Windows.Forms.DataVisualization.Charting.Legend();
            System.Windows.Forms.DataVisualization.Charting.Series Series1 = new System.Windows.Forms.DataVisualization.Charting.Series();
            this.Grafico = new System.Windows.Forms.DataVisualization.Charting.Chart();
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.RB2D = new System.Windows.Forms.RadioButton();
            this.RB3D = new System.Windows.Forms.RadioButton();
            this.label1 = new System.Windows.Forms.Label();
            this.cbTipoGrafico = new System.Windows.Forms.ComboBox();
            ((System.ComponentModel.ISupportInitialize)(this.Grafico)).BeginInit();
            this.painelCabecalho.SuspendLayout();
            this.SuspendLayout();
            ChartArea1.Area3DStyle.Enable3D = true;
            ChartArea1.Name = "ChartArea1";
            this.Grafico.ChartAreas.Add(ChartArea1);
            this.Grafico.Dock = System.Windows.Forms.DockStyle.Fill;
            Legend1.Name = "Legend1";
            this.Grafico.Legends.Add(Legend1);
            this.Grafico.Location = new System.Drawing.Point(0, 43);
            this.Grafico.Name = "Grafico";
            Series1.ChartArea = "ChartArea1";
            Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pyramid;
            Series1.Legend = "Legend1";
            Series1.Name = "Series1";
            this.Grafico.Series.Add(Series1);
            this.Grafico.Size = new System.Drawing.Size(705, 480);
            this.Grafico.TabIndex = 1;
            this.Grafico.Text = "chart1";
            this.painelCabecalho.BackColor = System.Drawing.Color.White;
            this.painelCabecalho.Controls.Add(this.RB2D);
            this.painelCabecalho.Controls.Add(this.RB3D);
            this.painelCabecalho.Controls.Add(this.label1);
            this.painelCabecalho.Controls.Add(this.cbTipoGrafico);
            this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new System.Drawing.Size(705, 43);
            this.painelCabecalho.TabIndex = 2;
            this.RB2D.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.RB2D.AutoSize = true;
            this.RB2D.Location = new System.Drawing.Point(654, 2);
            this.RB2D.Name = "RB2D";
            this.RB2D.Size = new System.Drawing.Size(39, 17);
            this.RB2D.TabIndex = 48;
            this.RB2D.Text = "2D";
            this.RB2D.UseVisualStyleBackColor = true;
            this.RB2D.CheckedChanged += new System.EventHandler(this.RB2D_CheckedChanged);
            this.RB3D.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.RB3D.AutoSize = true;
            this.RB3D.Checked = true;
            this.RB3D.Location = new System.Drawing.Point(654, 21);
            this.RB3D.Name = "RB3D";
            this.RB3D.Size = new System.Drawing.Size(39, 17);
            this.RB3D.TabIndex = 47;
            this.RB3D.TabStop = true;
            this.RB3D.Text = "3D";
            this.RB3D.UseVisualStyleBackColor = true;
            this.RB3D.CheckedChanged += new System.EventHandler(this.RB3D_CheckedChanged);
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.White;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(12, 12);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(77, 13);
            this.label1.TabIndex = 46;
            this.label1.Text = "Tipo Gráfico";
            this.cbTipoGrafico.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.cbTipoGrafico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbTipoGrafico.FormattingEnabled = true;
            this.cbTipoGrafico.Location = new System.Drawing.Point(95, 9);
            this.cbTipoGrafico.Name = "cbTipoGrafico";
            this.cbTipoGrafico.Size = new System.Drawing.Size(294, 21);
            this.cbTipoGrafico.TabIndex = 45;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0F, 13.0F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(705, 523);
            this.Controls.Add(this.Grafico);
            this.Controls.Add(this.painelCabecalho);
            this.Name = "FormGrafico";
            this.Text = "Belvebex - Gráfico para análise de dados";
            this.Load += new System.EventHandler(this.FormGrafico_Load);
            ((System.ComponentModel.ISupportInitialize)(this.Grafico)).EndInit();
            this.painelCabecalho.ResumeLayout(false);
            this.painelCabecalho.PerformLayout();
            this.ResumeLayout(false);
        }
        private System.Windows.Forms.DataVisualization.Charting.Chart Grafico;
        private System.Windows.Forms.Panel painelCabecalho;
        private System.Windows.Forms.RadioButton RB2D;
        private System.Windows.Forms.RadioButton RB3D;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ComboBox cbTipoGrafico;
    }
}
