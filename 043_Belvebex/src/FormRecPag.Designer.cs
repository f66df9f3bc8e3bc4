using System.Drawing;
using System.Windows.Forms;

namespace Belvebex
{
    partial class FormRecPag : System.Windows.Forms.Form
    {
        #region Windows Form Designer generated code
        private System.Windows.Forms.Panel painelCabecalho;
        private System.Windows.Forms.Button btImprimir;
        private System.Windows.Forms.GroupBox gpItens;
        private System.Windows.Forms.Panel painelGrid;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Button BtExportarExcel_1;
        private System.Windows.Forms.SaveFileDialog DialogoBox;
        private System.Windows.Forms.GroupBox groupBox3;
        private System.Windows.Forms.Button btTitulosRecebidos;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.DateTimePicker pdBaixaFin;
        private System.Windows.Forms.DateTimePicker pdBaixaIni;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Button btTitulosPagos;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.DateTimePicker pdBaixaFin2;
        private System.Windows.Forms.DateTimePicker pdBaixaIni2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.ComboBox cbFilial;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        #endregion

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
        private void InitializeComponent()

        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRecPag));
            this.painelCabecalho = new System.Windows.Forms.Panel();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.btTitulosPagos = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.pdBaixaFin2 = new System.Windows.Forms.DateTimePicker();
            this.pdBaixaIni2 = new System.Windows.Forms.DateTimePicker();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.btTitulosRecebidos = new System.Windows.Forms.Button();
            this.label9 = new System.Windows.Forms.Label();
            this.label8 = new System.Windows.Forms.Label();
            this.pdBaixaFin = new System.Windows.Forms.DateTimePicker();
            this.pdBaixaIni = new System.Windows.Forms.DateTimePicker();
            this.BtExportarExcel_1 = new System.Windows.Forms.Button();
            this.btImprimir = new System.Windows.Forms.Button();
            this.gpItens = new System.Windows.Forms.GroupBox();
            this.painelGrid = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.DialogoBox = new System.Windows.Forms.SaveFileDialog();
            this.label3 = new System.Windows.Forms.Label();
            this.cbFilial = new System.Windows.Forms.ComboBox();
            this.painelCabecalho.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.gpItens.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelCabecalho
            // 
            this.painelCabecalho.Controls.Add(this.label3);
            this.painelCabecalho.Controls.Add(this.cbFilial);
            this.painelCabecalho.Controls.Add(this.groupBox1);
            this.painelCabecalho.Controls.Add(this.groupBox3);
            this.painelCabecalho.Controls.Add(this.BtExportarExcel_1);
            this.painelCabecalho.Controls.Add(this.btImprimir);
            this.painelCabecalho.Dock = System.Windows.Forms.DockStyle.Top;
            this.painelCabecalho.Location = new System.Drawing.Point(0, 0);
            this.painelCabecalho.Name = "painelCabecalho";
            this.painelCabecalho.Size = new System.Drawing.Size(1281, 177);
            this.painelCabecalho.TabIndex = 284;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.btTitulosPagos);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.pdBaixaFin2);
            this.groupBox1.Controls.Add(this.pdBaixaIni2);
            this.groupBox1.Location = new System.Drawing.Point(211, 56);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(193, 115);
            this.groupBox1.TabIndex = 313;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Titulos Pagos";
            // 
            // btTitulosPagos
            // 
            this.btTitulosPagos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btTitulosPagos.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btTitulosPagos.Image = global::My.Resources.Resources.zoom;
            this.btTitulosPagos.Location = new System.Drawing.Point(13, 79);
            this.btTitulosPagos.Name = "btTitulosPagos";
            this.btTitulosPagos.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btTitulosPagos.Size = new System.Drawing.Size(165, 24);
            this.btTitulosPagos.TabIndex = 316;
            this.btTitulosPagos.Text = "Pagos";
            this.btTitulosPagos.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btTitulosPagos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btTitulosPagos.UseVisualStyleBackColor = true;
            this.btTitulosPagos.Click += new System.EventHandler(this.btTitulosPagos_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.ForeColor = System.Drawing.Color.Black;
            this.label1.Location = new System.Drawing.Point(10, 56);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(58, 13);
            this.label1.TabIndex = 314;
            this.label1.Text = "Baixa Final";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.ForeColor = System.Drawing.Color.Black;
            this.label2.Location = new System.Drawing.Point(5, 32);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(63, 13);
            this.label2.TabIndex = 313;
            this.label2.Text = "Baixa Inicial";
            // 
            // pdBaixaFin2
            // 
            this.pdBaixaFin2.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.pdBaixaFin2.Location = new System.Drawing.Point(74, 52);
            this.pdBaixaFin2.Name = "pdBaixaFin2";
            this.pdBaixaFin2.Size = new System.Drawing.Size(104, 20);
            this.pdBaixaFin2.TabIndex = 312;
            // 
            // pdBaixaIni2
            // 
            this.pdBaixaIni2.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.pdBaixaIni2.Location = new System.Drawing.Point(74, 26);
            this.pdBaixaIni2.Name = "pdBaixaIni2";
            this.pdBaixaIni2.Size = new System.Drawing.Size(104, 20);
            this.pdBaixaIni2.TabIndex = 311;
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.btTitulosRecebidos);
            this.groupBox3.Controls.Add(this.label9);
            this.groupBox3.Controls.Add(this.label8);
            this.groupBox3.Controls.Add(this.pdBaixaFin);
            this.groupBox3.Controls.Add(this.pdBaixaIni);
            this.groupBox3.Location = new System.Drawing.Point(12, 56);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(193, 115);
            this.groupBox3.TabIndex = 312;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Titulos Recebidos";
            // 
            // btTitulosRecebidos
            // 
            this.btTitulosRecebidos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btTitulosRecebidos.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btTitulosRecebidos.Image = global::My.Resources.Resources.zoom;
            this.btTitulosRecebidos.Location = new System.Drawing.Point(13, 79);
            this.btTitulosRecebidos.Name = "btTitulosRecebidos";
            this.btTitulosRecebidos.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btTitulosRecebidos.Size = new System.Drawing.Size(165, 24);
            this.btTitulosRecebidos.TabIndex = 316;
            this.btTitulosRecebidos.Text = "Recebidos";
            this.btTitulosRecebidos.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btTitulosRecebidos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btTitulosRecebidos.UseVisualStyleBackColor = true;
            this.btTitulosRecebidos.Click += new System.EventHandler(this.btTitulosRecebidos_Click);
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.ForeColor = System.Drawing.Color.Black;
            this.label9.Location = new System.Drawing.Point(10, 56);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(58, 13);
            this.label9.TabIndex = 314;
            this.label9.Text = "Baixa Final";
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.ForeColor = System.Drawing.Color.Black;
            this.label8.Location = new System.Drawing.Point(5, 32);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(63, 13);
            this.label8.TabIndex = 313;
            this.label8.Text = "Baixa Inicial";
            // 
            // pdBaixaFin
            // 
            this.pdBaixaFin.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.pdBaixaFin.Location = new System.Drawing.Point(74, 52);
            this.pdBaixaFin.Name = "pdBaixaFin";
            this.pdBaixaFin.Size = new System.Drawing.Size(104, 20);
            this.pdBaixaFin.TabIndex = 312;
            // 
            // pdBaixaIni
            // 
            this.pdBaixaIni.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.pdBaixaIni.Location = new System.Drawing.Point(74, 26);
            this.pdBaixaIni.Name = "pdBaixaIni";
            this.pdBaixaIni.Size = new System.Drawing.Size(104, 20);
            this.pdBaixaIni.TabIndex = 311;
            // 
            // BtExportarExcel_1
            // 
            this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.BtExportarExcel_1.Image = ((System.Drawing.Image)(resources.GetObject("BtExportarExcel_1.Image")));
            this.BtExportarExcel_1.Location = new System.Drawing.Point(1181, 15);
            this.BtExportarExcel_1.Name = "BtExportarExcel_1";
            this.BtExportarExcel_1.Size = new System.Drawing.Size(79, 29);
            this.BtExportarExcel_1.TabIndex = 298;
            this.BtExportarExcel_1.UseVisualStyleBackColor = true;
            this.BtExportarExcel_1.Click += new System.EventHandler(this.BtExportarExcel_1_Click);
            // 
            // btImprimir
            // 
            this.btImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.btImprimir.Font = new System.Drawing.Font("Arial Rounded MT Bold", 8.25F);
            this.btImprimir.Image = global::My.Resources.Resources.printer;
            this.btImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btImprimir.Location = new System.Drawing.Point(1181, 50);
            this.btImprimir.Name = "btImprimir";
            this.btImprimir.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.btImprimir.Size = new System.Drawing.Size(79, 29);
            this.btImprimir.TabIndex = 289;
            this.btImprimir.Text = "Imprimir";
            this.btImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btImprimir.UseVisualStyleBackColor = true;
            this.btImprimir.Click += new System.EventHandler(this.btImprimir_Click);
            // 
            // gpItens
            // 
            this.gpItens.Controls.Add(this.painelGrid);
            this.gpItens.Controls.Add(this.panel1);
            this.gpItens.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gpItens.Location = new System.Drawing.Point(0, 177);
            this.gpItens.Name = "gpItens";
            this.gpItens.Size = new System.Drawing.Size(1281, 563);
            this.gpItens.TabIndex = 285;
            this.gpItens.TabStop = false;
            this.gpItens.Text = "Titulos Recebidos / Pagos";
            // 
            // painelGrid
            // 
            this.painelGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelGrid.Location = new System.Drawing.Point(3, 16);
            this.painelGrid.Name = "painelGrid";
            this.painelGrid.Size = new System.Drawing.Size(1275, 520);
            this.painelGrid.TabIndex = 2;
            // 
            // panel1
            // 
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(3, 536);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1275, 24);
            this.panel1.TabIndex = 1;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.White;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new System.Drawing.Point(14, 15);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(100, 13);
            this.label3.TabIndex = 315;
            this.label3.Text = "Filial Pagamento";
            // 
            // cbFilial
            // 
            this.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbFilial.FormattingEnabled = true;
            this.cbFilial.Location = new System.Drawing.Point(120, 12);
            this.cbFilial.Name = "cbFilial";
            this.cbFilial.Size = new System.Drawing.Size(284, 21);
            this.cbFilial.TabIndex = 314;
            // 
            // FormRecPag
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ButtonHighlight;
            this.ClientSize = new System.Drawing.Size(1281, 740);
            this.Controls.Add(this.gpItens);
            this.Controls.Add(this.painelCabecalho);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormRecPag";
            this.Text = "Relatório de Recebimentos e Pagamentos - Contábil";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FormRecPag_Load);
            this.painelCabecalho.ResumeLayout(false);
            this.painelCabecalho.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            this.gpItens.ResumeLayout(false);
            this.ResumeLayout(false);

        }

    }
}
