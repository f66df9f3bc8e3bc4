using ClasseBelvebex;

namespace Belvebex
{
    /// <summary>
    /// Summary description for BarraProgresso.
    /// </summary>
    public partial class FormBarraProgresso : System.Windows.Forms.Form
    {
        private System.ComponentModel.Container components = null;
        internal System.Windows.Forms.Panel PainelBarra;
        public System.Windows.Forms.Label LblBarraProgresso;
        public System.Windows.Forms.ProgressBar BarraProgresso;
        public System.Windows.Forms.Label LblPercentual;

        private readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public int MaximoBarra = 100;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing)
                {
                    if (!(components == null))
                        components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.PainelBarra = new System.Windows.Forms.Panel();
            this.LblPercentual = new System.Windows.Forms.Label();
            this.LblBarraProgresso = new System.Windows.Forms.Label();
            this.BarraProgresso = new System.Windows.Forms.ProgressBar();
            this.PainelBarra.SuspendLayout();
            this.SuspendLayout();
            // 
            // PainelBarra
            // 
            this.PainelBarra.BackColor = System.Drawing.Color.SeaGreen;
            this.PainelBarra.Controls.Add(this.LblPercentual);
            this.PainelBarra.Controls.Add(this.LblBarraProgresso);
            this.PainelBarra.Controls.Add(this.BarraProgresso);
            this.PainelBarra.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PainelBarra.ForeColor = System.Drawing.SystemColors.ControlText;
            this.PainelBarra.Location = new System.Drawing.Point(0, 0);
            this.PainelBarra.Name = "PainelBarra";
            this.PainelBarra.Size = new System.Drawing.Size(367, 110);
            this.PainelBarra.TabIndex = 0;
            // 
            // LblPercentual
            // 
            this.LblPercentual.AllowDrop = true;
            this.LblPercentual.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.LblPercentual.ForeColor = System.Drawing.Color.Azure;
            this.LblPercentual.Location = new System.Drawing.Point(294, 85);
            this.LblPercentual.Name = "LblPercentual";
            this.LblPercentual.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.LblPercentual.Size = new System.Drawing.Size(70, 20);
            this.LblPercentual.TabIndex = 2;
            this.LblPercentual.Text = "(%)";
            // 
            // LblBarraProgresso
            // 
            this.LblBarraProgresso.Font = new System.Drawing.Font("Verdana", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblBarraProgresso.ForeColor = System.Drawing.Color.Azure;
            this.LblBarraProgresso.Location = new System.Drawing.Point(3, 11);
            this.LblBarraProgresso.Name = "LblBarraProgresso";
            this.LblBarraProgresso.Size = new System.Drawing.Size(352, 21);
            this.LblBarraProgresso.TabIndex = 1;
            this.LblBarraProgresso.Text = "Aguarde...";
            // 
            // BarraProgresso
            // 
            this.BarraProgresso.Location = new System.Drawing.Point(0, 40);
            this.BarraProgresso.MarqueeAnimationSpeed = 1000;
            this.BarraProgresso.Name = "BarraProgresso";
            this.BarraProgresso.Size = new System.Drawing.Size(367, 29);
            this.BarraProgresso.TabIndex = 0;
            // 
            // FormBarraProgresso
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(367, 110);
            this.ControlBox = false;
            this.Controls.Add(this.PainelBarra);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormBarraProgresso";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Load += new System.EventHandler(this.FormBarraProgresso_Load);
            this.PainelBarra.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
