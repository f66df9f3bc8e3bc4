using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1TrueDBGrid;
using Telerik.WinControls.UI;
using System.Data.OracleClient;



namespace Belvebex {
	public partial class Form1791 : System.Windows.Forms.Form
	{
		private System.ComponentModel.Container components;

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

		[global::System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager c = new System.ComponentModel.ComponentResourceManager(typeof(Form1791));
			PainelCadastro = new System.Windows.Forms.Panel();
			Label4 = new System.Windows.Forms.Label();
			CbCidade = new System.Windows.Forms.ComboBox();
			CBTipo = new System.Windows.Forms.ComboBox();
			Label3 = new System.Windows.Forms.Label();
			Label2 = new System.Windows.Forms.Label();
			TxtTitulo = new System.Windows.Forms.TextBox();
			Label1 = new System.Windows.Forms.Label();
			TxtData = new System.Windows.Forms.MaskedTextBox();
			LblCodigo = new System.Windows.Forms.Label();
			TxtCodigo = new System.Windows.Forms.TextBox();
			PainelCadastro.SuspendLayout();
			this.SuspendLayout();
			//
			//PainelCadastro
			//
			PainelCadastro.Controls.Add(Label4);
			PainelCadastro.Controls.Add(CbCidade);
			PainelCadastro.Controls.Add(CBTipo);
			PainelCadastro.Controls.Add(Label3);
			PainelCadastro.Controls.Add(Label2);
			PainelCadastro.Controls.Add(TxtTitulo);
			PainelCadastro.Controls.Add(Label1);
			PainelCadastro.Controls.Add(TxtData);
			PainelCadastro.Controls.Add(LblCodigo);
			PainelCadastro.Controls.Add(TxtCodigo);
			PainelCadastro.Dock = System.Windows.Forms.DockStyle.Bottom;
			PainelCadastro.Location = new System.Drawing.Point(0, 255);
			PainelCadastro.Name = "PainelCadastro";
			PainelCadastro.Size = new System.Drawing.Size(583, 138);
			PainelCadastro.TabIndex = 0;
			//
			//Label4
			//
			Label4.AutoSize = true;
			Label4.Location = new System.Drawing.Point(77, 109);
			Label4.Name = "Label4";
			Label4.Size = new System.Drawing.Size(40, 13);
			Label4.TabIndex = 19;
			Label4.Text = "Cidade";
			//
			//CbCidade
			//
			CbCidade.FormattingEnabled = true;
			CbCidade.Location = new System.Drawing.Point(123, 109);
			CbCidade.Name = "CbCidade";
			CbCidade.Size = new System.Drawing.Size(409, 21);
			CbCidade.TabIndex = 18;
			//
			//CBTipo
			//
			CBTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			CBTipo.FormattingEnabled = true;
			CBTipo.Items.AddRange(new object[] {
			"Unico",
			"Anual"
		});
			CBTipo.Location = new System.Drawing.Point(123, 85);
			CBTipo.Name = "CBTipo";
			CBTipo.Size = new System.Drawing.Size(75, 21);
			CBTipo.TabIndex = 17;
			//
			//Label3
			//
			Label3.AutoSize = true;
			Label3.Location = new System.Drawing.Point(51, 87);
			Label3.Name = "Label3";
			Label3.Size = new System.Drawing.Size(66, 13);
			Label3.TabIndex = 16;
			Label3.Text = "Tipo Feriado";
			//
			//Label2
			//
			Label2.AutoSize = true;
			Label2.Location = new System.Drawing.Point(82, 63);
			Label2.Name = "Label2";
			Label2.Size = new System.Drawing.Size(35, 13);
			Label2.TabIndex = 15;
			Label2.Text = "Título";
			//
			//TxtTitulo
			//
			TxtTitulo.Location = new System.Drawing.Point(123, 62);
			TxtTitulo.MaxLength = 30;
			TxtTitulo.Name = "TxtTitulo";
			TxtTitulo.Size = new System.Drawing.Size(409, 20);
			TxtTitulo.TabIndex = 14;
			//
			//Label1
			//
			Label1.AutoSize = true;
			Label1.Location = new System.Drawing.Point(87, 42);
			Label1.Name = "Label1";
			Label1.Size = new System.Drawing.Size(30, 13);
			Label1.TabIndex = 13;
			Label1.Text = "Data";
			//
			//TxtData
			//
			TxtData.Location = new System.Drawing.Point(123, 39);
			TxtData.Mask = "00/00/0000";
			TxtData.Name = "TxtData";
			TxtData.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			TxtData.Size = new System.Drawing.Size(67, 20);
			TxtData.TabIndex = 12;
			//
			//LblCodigo
			//
			LblCodigo.AutoSize = true;
			LblCodigo.Location = new System.Drawing.Point(78, 19);
			LblCodigo.Name = "LblCodigo";
			LblCodigo.Size = new System.Drawing.Size(40, 13);
			LblCodigo.TabIndex = 11;
			LblCodigo.Text = "Código";
			//
			//TxtCodigo
			//
			TxtCodigo.Location = new System.Drawing.Point(123, 16);
			TxtCodigo.Name = "TxtCodigo";
			TxtCodigo.ReadOnly = true;
			TxtCodigo.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
			TxtCodigo.Size = new System.Drawing.Size(67, 20);
			TxtCodigo.TabIndex = 10;
			//
			//Form1791
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(583, 393);
			this.Controls.Add(PainelCadastro);
			this.Icon = (System.Drawing.Icon)c.GetObject("$this.Icon");
			this.Name = "Form1791";
			this.Text = "Cadastro de feriados para o calendário";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(Form1791_FormClosing);
			this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(Form_FormClosed);
			this.Load += new System.EventHandler(Form_Load);
			PainelCadastro.ResumeLayout(false);
			PainelCadastro.PerformLayout();
			this.ResumeLayout(false);
		}
		internal System.Windows.Forms.Panel PainelCadastro;
		internal System.Windows.Forms.Label Label4;
		internal System.Windows.Forms.ComboBox CbCidade;
		internal System.Windows.Forms.ComboBox CBTipo;
		internal System.Windows.Forms.Label Label3;
		internal System.Windows.Forms.Label Label2;
		internal System.Windows.Forms.TextBox TxtTitulo;
		internal System.Windows.Forms.Label Label1;
		internal System.Windows.Forms.MaskedTextBox TxtData;
		internal System.Windows.Forms.Label LblCodigo;
		internal System.Windows.Forms.TextBox TxtCodigo;
	}

}
