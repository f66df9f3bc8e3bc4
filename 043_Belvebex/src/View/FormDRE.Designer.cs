namespace Belvebex.View
{
    partial class FormDRE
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormDRE));
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.BtExportarExcel_1 = new System.Windows.Forms.Button();
            this.btImprimir = new System.Windows.Forms.Button();
            this.gpFatura = new System.Windows.Forms.GroupBox();
            this.label1 = new System.Windows.Forms.Label();
            this.cbTipoPeriodo = new System.Windows.Forms.ComboBox();
            this.btTitulosEmitidos = new System.Windows.Forms.Button();
            this.label9 = new System.Windows.Forms.Label();
            this.label8 = new System.Windows.Forms.Label();
            this.pdBaixaFin = new System.Windows.Forms.DateTimePicker();
            this.pdBaixaIni = new System.Windows.Forms.DateTimePicker();
            this.gpItens = new System.Windows.Forms.GroupBox();
            this.painelGrid = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.label2 = new System.Windows.Forms.Label();
            this.cbSetor = new System.Windows.Forms.ComboBox();
            this.painelCabecalho.SuspendLayout();
            this.gpFatura.SuspendLayout();
            this.gpItens.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelCabecalho
            // 
            this.painelCabecalho.Controls.Add(this.BtExportarExcel_1);
            this.painelCabecalho.Controls.Add(this.btImprimir);
            this.painelCabecalho.Controls.Add(this.gpFatura);
            this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new System.Drawing.Size(1285, 92);
            this.painelCabecalho.TabIndex = 285;
            // 
            // BtExportarExcel_1
            // 
            this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtExportarExcel_1.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel_1.Image")));
            this.BtExportarExcel_1.Location = new System.Drawing.Point(608, 26);
            this.BtExportarExcel_1.Name = "BtExportarExcel_1";
            this.BtExportarExcel_1.Size = new System.Drawing.Size(44, 29);
            this.BtExportarExcel_1.TabIndex = 298;
            this.BtExportarExcel_1.UseVisualStyleBackColor = true;
            this.BtExportarExcel_1.Click += new System.EventHandler(this.BtExportarExcel_1_Click);
            // 
            // btImprimir
            // 
            this.btImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btImprimir.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btImprimir.Image = global::My.Resources.Resources.printer;
            this.btImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btImprimir.Location = new System.Drawing.Point(658, 27);
            this.btImprimir.Name = "btImprimir";
            this.btImprimir.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btImprimir.Size = new System.Drawing.Size(79, 28);
            this.btImprimir.TabIndex = 289;
            this.btImprimir.Text = "Imprimir";
            this.btImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btImprimir.UseVisualStyleBackColor = true;
            this.btImprimir.Click += new System.EventHandler(this.btImprimir_Click);
            // 
            // gpFatura
            // 
            this.gpFatura.Controls.Add(this.label2);
            this.gpFatura.Controls.Add(this.cbSetor);
            this.gpFatura.Controls.Add(this.label1);
            this.gpFatura.Controls.Add(this.cbTipoPeriodo);
            this.gpFatura.Controls.Add(this.btTitulosEmitidos);
            this.gpFatura.Controls.Add(this.label9);
            this.gpFatura.Controls.Add(this.label8);
            this.gpFatura.Controls.Add(this.pdBaixaFin);
            this.gpFatura.Controls.Add(this.pdBaixaIni);
            this.gpFatura.Location = new System.Drawing.Point(3, 3);
            this.gpFatura.Name = "gpFatura";
            this.gpFatura.Size = new System.Drawing.Size(599, 82);
            this.gpFatura.TabIndex = 214;
            this.gpFatura.TabStop = false;
            this.gpFatura.Text = "Filtros do Relatório";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.ForeColor = System.Drawing.Color.Black;
            this.label1.Location = new System.Drawing.Point(243, 23);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(58, 13);
            this.label1.TabIndex = 317;
            this.label1.Text = "Filtrar Data";
            // 
            // cbTipoPeriodo
            // 
            this.cbTipoPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbTipoPeriodo.FormattingEnabled = true;
            this.cbTipoPeriodo.Location = new System.Drawing.Point(307, 23);
            this.cbTipoPeriodo.Name = "cbTipoPeriodo";
            this.cbTipoPeriodo.Size = new System.Drawing.Size(126, 21);
            this.cbTipoPeriodo.TabIndex = 316;
            // 
            // btTitulosEmitidos
            // 
            this.btTitulosEmitidos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btTitulosEmitidos.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btTitulosEmitidos.Image = global::My.Resources.Resources.zoom;
            this.btTitulosEmitidos.Location = new System.Drawing.Point(468, 23);
            this.btTitulosEmitidos.Name = "btTitulosEmitidos";
            this.btTitulosEmitidos.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btTitulosEmitidos.Size = new System.Drawing.Size(125, 29);
            this.btTitulosEmitidos.TabIndex = 315;
            this.btTitulosEmitidos.Text = "Emitir Relatório";
            this.btTitulosEmitidos.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btTitulosEmitidos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btTitulosEmitidos.UseVisualStyleBackColor = true;
            this.btTitulosEmitidos.Click += new System.EventHandler(this.btTitulosEmitidos_Click);
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.ForeColor = System.Drawing.Color.Black;
            this.label9.Location = new System.Drawing.Point(13, 49);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(70, 13);
            this.label9.TabIndex = 314;
            this.label9.Text = "Período Final";
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.ForeColor = System.Drawing.Color.Black;
            this.label8.Location = new System.Drawing.Point(8, 24);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(75, 13);
            this.label8.TabIndex = 313;
            this.label8.Text = "Período Inicial";
            // 
            // pdBaixaFin
            // 
            this.pdBaixaFin.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.pdBaixaFin.Location = new System.Drawing.Point(89, 49);
            this.pdBaixaFin.Name = "pdBaixaFin";
            this.pdBaixaFin.Size = new System.Drawing.Size(104, 20);
            this.pdBaixaFin.TabIndex = 312;
            // 
            // pdBaixaIni
            // 
            this.pdBaixaIni.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.pdBaixaIni.Location = new System.Drawing.Point(89, 23);
            this.pdBaixaIni.Name = "pdBaixaIni";
            this.pdBaixaIni.Size = new System.Drawing.Size(104, 20);
            this.pdBaixaIni.TabIndex = 311;
            // 
            // gpItens
            // 
            this.gpItens.Controls.Add(this.painelGrid);
            this.gpItens.Controls.Add(this.panel1);
            this.gpItens.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gpItens.Location = new System.Drawing.Point(0, 92);
            this.gpItens.Name = "gpItens";
            this.gpItens.Size = new System.Drawing.Size(1285, 571);
            this.gpItens.TabIndex = 286;
            this.gpItens.TabStop = false;
            // 
            // painelGrid
            // 
            this.painelGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGrid.Location = new System.Drawing.Point(3, 16);
            this.painelGrid.Name = "painelGrid";
            this.painelGrid.Size = new System.Drawing.Size(1279, 528);
            this.painelGrid.TabIndex = 2;
            // 
            // panel1
            // 
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(3, 544);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1279, 24);
            this.panel1.TabIndex = 1;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.ForeColor = System.Drawing.Color.Black;
            this.label2.Location = new System.Drawing.Point(241, 49);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(60, 13);
            this.label2.TabIndex = 319;
            this.label2.Text = "Filtrar Setor";
            // 
            // cbSetor
            // 
            this.cbSetor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbSetor.FormattingEnabled = true;
            this.cbSetor.Location = new System.Drawing.Point(307, 49);
            this.cbSetor.Name = "cbSetor";
            this.cbSetor.Size = new System.Drawing.Size(126, 21);
            this.cbSetor.TabIndex = 318;
            // 
            // FormDRE
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ButtonHighlight;
            this.ClientSize = new System.Drawing.Size(1285, 663);
            this.Controls.Add(this.gpItens);
            this.Controls.Add(this.painelCabecalho);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormDRE";
            this.Text = "DRE";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormDRE_Load);
            this.painelCabecalho.ResumeLayout(false);
            this.gpFatura.ResumeLayout(false);
            this.gpFatura.PerformLayout();
            this.gpItens.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        private System.Windows.Forms.Panel painelCabecalho;
        private System.Windows.Forms.Button BtExportarExcel_1;
        private System.Windows.Forms.Button btImprimir;
        private System.Windows.Forms.GroupBox gpFatura;
        private System.Windows.Forms.Button btTitulosEmitidos;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.DateTimePicker pdBaixaFin;
        private System.Windows.Forms.DateTimePicker pdBaixaIni;
        private System.Windows.Forms.GroupBox gpItens;
        private System.Windows.Forms.Panel painelGrid;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.ComboBox cbTipoPeriodo;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.ComboBox cbSetor;
    }
}
