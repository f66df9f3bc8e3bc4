using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Belvebex.View
{
    public partial class FormDREContabil : Form
    {
        private void btBalanco_Click(object sender, EventArgs e)
        {
            balanco();
        }

        private void btDREfinanceiroanual_Click(object sender, EventArgs e)
        {
            DRE_financeiro_anual();
        }

        private void btDREcontabilmodelo2_Click(object sender, EventArgs e)
        {
            FormDREContabil formDREContabil = this;
            Cursor cursor = Cursors.WaitCursor;
            // Set on both the thread and the form, so the wait cursor shows while DRE_modelo2
            // blocks the UI thread and the form's own cursor doesn't override it.
            Cursor.Current = cursor;
            formDREContabil.Cursor = cursor;
            DRE_modelo2();
            FormDREContabil formDREContabil1 = this;
            Cursor @default = Cursors.Default;
            Cursor.Current = @default;
            formDREContabil1.Cursor = @default;
            Cursor.Current = Cursors.Default;
        }

        protected override void Dispose(bool disposing)
        {
            // InitializeComponent never assigns components, so it can still be null here.
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            ComponentResourceManager componentResourceManager = new ComponentResourceManager(typeof(FormDREContabil));
            this.panel1 = new Panel();
            this.btBalanco = new Button();
            this.btDREFinanceiro = new Button();
            this.tbAno = new TextBox();
            this.label3 = new Label();
            this.BtExportarExcel_1 = new Button();
            this.BtGerarConsulta_1 = new Button();
            this.c1DockingTab1 = new C1.Win.C1Command.C1DockingTab();
            this.GuiaLancamentos = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGrade = new Panel();
            this.DialogoBox = new SaveFileDialog();
            this.btDREfinanceiroanual = new Button();
            this.btDREcontabilmodelo2 = new Button();
            this.tbGrupos = new TextBox();
            this.label1 = new Label();
            this.panel1.SuspendLayout();
            ((ISupportInitialize)this.c1DockingTab1).BeginInit();
            this.c1DockingTab1.SuspendLayout();
            this.GuiaLancamentos.SuspendLayout();
            base.SuspendLayout();
            this.panel1.BackColor = Color.White;
            this.panel1.Controls.Add(this.label1);
            this.panel1.Controls.Add(this.tbGrupos);
            this.panel1.Controls.Add(this.btDREcontabilmodelo2);
            this.panel1.Controls.Add(this.btDREfinanceiroanual);
            this.panel1.Controls.Add(this.btBalanco);
            this.panel1.Controls.Add(this.btDREFinanceiro);
            this.panel1.Controls.Add(this.tbAno);
            this.panel1.Controls.Add(this.label3);
            this.panel1.Controls.Add(this.BtExportarExcel_1);
            this.panel1.Controls.Add(this.BtGerarConsulta_1);
            this.panel1.Dock = DockStyle.Top;
            this.panel1.Location = new Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new Size(1426, 79);
            this.panel1.TabIndex = 2;
            this.btBalanco.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.btBalanco.Location = new Point(537, 3);
            this.btBalanco.Name = "btBalanco";
            this.btBalanco.Size = new Size(137, 35);
            this.btBalanco.TabIndex = 47;
            this.btBalanco.Text = "Balanço Patrimonial";
            this.btBalanco.UseVisualStyleBackColor = true;
            this.btBalanco.Click += new EventHandler(this.btBalanco_Click);
            this.btDREFinanceiro.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.btDREFinanceiro.Location = new Point(394, 3);
            this.btDREFinanceiro.Name = "btDREFinanceiro";
            this.btDREFinanceiro.Size = new Size(137, 35);
            this.btDREFinanceiro.TabIndex = 46;
            this.btDREFinanceiro.Text = "DRE Financeiro\r\nAcumulado Ano";
            this.btDREFinanceiro.UseVisualStyleBackColor = true;
            this.btDREFinanceiro.Click += new EventHandler(this.btDREFinanceiro_Click);
            this.tbAno.Location = new Point(114, 6);
            this.tbAno.Name = "tbAno";
            this.tbAno.Size = new Size(73, 20);
            this.tbAno.TabIndex = 45;
            this.label3.AutoSize = true;
            this.label3.BackColor = Color.White;
            this.label3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.label3.Location = new Point(12, 9);
            this.label3.Name = "label3";
            this.label3.Size = new Size(96, 13);
            this.label3.TabIndex = 44;
            this.label3.Text = "Ano de emissão";
            this.BtExportarExcel_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.BtExportarExcel_1.Image = (Image)componentResourceManager.GetObject("BtExportarExcel_1.Image");
            this.BtExportarExcel_1.Location = new Point(537, 41);
            this.BtExportarExcel_1.Name = "BtExportarExcel_1";
            this.BtExportarExcel_1.Size = new Size(44, 35);
            this.BtExportarExcel_1.TabIndex = 40;
            this.BtExportarExcel_1.UseVisualStyleBackColor = true;
            this.BtExportarExcel_1.Click += new EventHandler(this.BtExportarExcel_1_Click);
            this.BtGerarConsulta_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.BtGerarConsulta_1.Location = new Point(251, 3);
            this.BtGerarConsulta_1.Name = "BtGerarConsulta_1";
            this.BtGerarConsulta_1.Size = new Size(137, 35);
            this.BtGerarConsulta_1.TabIndex = 39;
            this.BtGerarConsulta_1.Text = "DRE Contábil\r\nModelo 1";
            this.BtGerarConsulta_1.UseVisualStyleBackColor = true;
            this.BtGerarConsulta_1.Click += new EventHandler(this.BtGerarConsulta_1_Click);
            this.c1DockingTab1.Controls.Add(this.GuiaLancamentos);
            this.c1DockingTab1.Dock = DockStyle.Fill;
            this.c1DockingTab1.Indent = 0;
            this.c1DockingTab1.Location = new Point(0, 79);
            this.c1DockingTab1.MultiLine = true;
            this.c1DockingTab1.Name = "c1DockingTab1";
            this.c1DockingTab1.SelectedIndex = 18;
            this.c1DockingTab1.Size = new Size(1426, 742);
            this.c1DockingTab1.TabIndex = 26;
            this.c1DockingTab1.TabsSpacing = 5;
            this.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2010;
            this.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
            this.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
            this.GuiaLancamentos.Controls.Add(this.painelGrade);
            this.GuiaLancamentos.Location = new Point(1, 24);
            this.GuiaLancamentos.Name = "GuiaLancamentos";
            this.GuiaLancamentos.Size = new Size(1424, 717);
            this.GuiaLancamentos.TabIndex = 1;
            this.GuiaLancamentos.Text = "DRE";
            this.painelGrade.BackColor = Color.White;
            this.painelGrade.Dock = DockStyle.Fill;
            this.painelGrade.Location = new Point(0, 0);
            this.painelGrade.Name = "painelGrade";
            this.painelGrade.Size = new Size(1424, 717);
            this.painelGrade.TabIndex = 22;
            this.btDREfinanceiroanual.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.btDREfinanceiroanual.Location = new Point(394, 41);
            this.btDREfinanceiroanual.Name = "btDREfinanceiroanual";
            this.btDREfinanceiroanual.Size = new Size(137, 35);
            this.btDREfinanceiroanual.TabIndex = 48;
            this.btDREfinanceiroanual.Text = "DRE Financeiro Mensal";
            this.btDREfinanceiroanual.UseVisualStyleBackColor = true;
            this.btDREfinanceiroanual.Click += new EventHandler(this.btDREfinanceiroanual_Click);
            this.btDREcontabilmodelo2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.btDREcontabilmodelo2.Location = new Point(251, 41);
            this.btDREcontabilmodelo2.Name = "btDREcontabilmodelo2";
            this.btDREcontabilmodelo2.Size = new Size(137, 35);
            this.btDREcontabilmodelo2.TabIndex = 49;
            this.btDREcontabilmodelo2.Text = "DRE Contábil\r\nModelo 2";
            this.btDREcontabilmodelo2.UseVisualStyleBackColor = true;
            this.btDREcontabilmodelo2.Click += new EventHandler(this.btDREcontabilmodelo2_Click);
            this.tbGrupos.Location = new Point(114, 41);
            this.tbGrupos.Name = "tbGrupos";
            this.tbGrupos.Size = new Size(73, 20);
            this.tbGrupos.TabIndex = 50;
            this.tbGrupos.Tag = "Informar grupos separados por vírgula.";
            this.tbGrupos.Text = "3, 4";
            this.label1.AutoSize = true;
            this.label1.BackColor = Color.White;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.label1.Location = new Point(31, 41);
            this.label1.Name = "label1";
            this.label1.Size = new Size(77, 26);
            this.label1.TabIndex = 51;
            this.label1.Text = "Grupos DRE\r\nModelo 2";
            base.AutoScaleDimensions = new SizeF(6f, 13f);
            base.AutoScaleMode = AutoScaleMode.Font;
            base.ClientSize = new Size(1426, 821);
            base.Controls.Add(this.c1DockingTab1);
            base.Controls.Add(this.panel1);
            base.Icon = (Icon)componentResourceManager.GetObject("$this.Icon");
            base.Name = "FormDREContabil";
            this.Text = "DRE Contábil e Financeiro";
            base.WindowState = FormWindowState.Maximized;
            base.Load += new EventHandler(this.FormDREContabil_Load);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((ISupportInitialize)this.c1DockingTab1).EndInit();
            this.c1DockingTab1.ResumeLayout(false);
            this.GuiaLancamentos.ResumeLayout(false);
            base.ResumeLayout(false);
        }
    }
}
