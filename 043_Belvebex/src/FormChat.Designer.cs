namespace Belvebex
{
    partial class FormChat
    {
        private System.ComponentModel.IContainer components = null;
        internal System.Windows.Forms.RichTextBox RTBMensagem;
        internal System.Windows.Forms.RichTextBox RTBCaixaGeral;
        internal System.Windows.Forms.Timer TimerPiscar;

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
            this.components = new System.ComponentModel.Container();
            this.RTBMensagem = new System.Windows.Forms.RichTextBox();
            this.RTBCaixaGeral = new System.Windows.Forms.RichTextBox();
            this.TimerPiscar = new System.Windows.Forms.Timer(this.components);
            this.SuspendLayout();
            this.RTBMensagem.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.RTBMensagem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.RTBMensagem.Location = new System.Drawing.Point(0, 245);
            this.RTBMensagem.Name = "RTBMensagem";
            this.RTBMensagem.ShowSelectionMargin = true;
            this.RTBMensagem.Size = new System.Drawing.Size(754, 197);
            this.RTBMensagem.TabIndex = 0;
            this.RTBMensagem.KeyUp += new System.Windows.Forms.KeyEventHandler(this.RTBMensagem_KeyUp);
            this.RTBCaixaGeral.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.RTBCaixaGeral.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.RTBCaixaGeral.Location = new System.Drawing.Point(0, 2);
            this.RTBCaixaGeral.Name = "RTBCaixaGeral";
            this.RTBCaixaGeral.ReadOnly = true;
            this.RTBCaixaGeral.Size = new System.Drawing.Size(754, 237);
            this.RTBCaixaGeral.TabIndex = 19;
            this.TimerPiscar.Interval = 500;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(754, 439);
            this.Controls.Add(this.RTBCaixaGeral);
            this.Controls.Add(this.RTBMensagem);
            this.Name = "FormChat";
            this.Text = "Chat";
            this.Load += new System.EventHandler(this.FormChat_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormChat_FormClosing);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FormChat_FormClosed);
            this.ResumeLayout(false);
        }
    }
}
