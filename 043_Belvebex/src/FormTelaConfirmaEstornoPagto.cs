/*
 * A modal prompt for the date of a payment reversal, which hands back whether the user confirmed
 * and which date they chose. The date picker is preset from
 * FormConsultaTituloPagar.Default.datapadraoestorno twice, once in the constructor and again on
 * Load, and a value that fails to convert is ignored so the picker keeps its current value. The
 * caller reads the public fields after the form closes. The static Default property lazily creates
 * one shared instance, and its FormClosed handler clears it so the next access builds a fresh
 * form.
 */
using System;
using System.Windows.Forms;

namespace Belvebex
{
    public class FormTelaConfirmaEstornoPagto : Form
    {
        /// <summary>
        /// Set to true only by Confirmar and false only by Cancelar; it keeps its default of false
        /// if the window is closed some other way.
        /// </summary>
        public bool retornoDialogo;
        /// <summary>
        /// Copied from the picker only on confirmation; after a cancel it keeps whatever value it
        /// had before.
        /// </summary>
        public DateTime retornodataEstorno;
        public string datapadraoestorno;

        //static instance
        static FormTelaConfirmaEstornoPagto defaultInstance;

        #region "Inicializador de componentes"
        public FormTelaConfirmaEstornoPagto()
        {
            InitializeComponent();

            // The first instance built, by any path, becomes the shared one, but only an instance
            // created through Default gets the FormClosed handler that clears it.
            if ((defaultInstance == null))
                defaultInstance = this;

            try
            {
                this.dataEstornar.Value = Convert.ToDateTime(FormConsultaTituloPagar.Default.datapadraoestorno);
            }
            catch
            {

            }
        }

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel painelEstorno;
        private System.Windows.Forms.Label LblDataEstorno;
        private System.Windows.Forms.DateTimePicker dataEstornar;
        private C1.Win.C1Input.C1Button BtCancelar;
        private C1.Win.C1Input.C1Button BtConfirmar;
        #endregion
        public static FormTelaConfirmaEstornoPagto Default
        {
            get
            {
                if ((defaultInstance == null))
                {
                    defaultInstance = new FormTelaConfirmaEstornoPagto();
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }
                return defaultInstance;
            }
        }
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        private void BtConfirmar_Click(object sender, EventArgs e)
        {
            this.retornoDialogo = true;
            // The date is read before Close, while the picker still holds the user's choice.
            this.retornodataEstorno = this.dataEstornar.Value;
            this.Close();
        }

        private void BtCancelar_Click(object sender, EventArgs e)
        {
            this.retornoDialogo = false;
            this.Close();
        }

        private void FormTelaConfirmaEstornoPagto_Load(object sender, EventArgs e)
        {
            try
            {
                this.dataEstornar.Value = Convert.ToDateTime(FormConsultaTituloPagar.Default.datapadraoestorno);
            }
            catch
            {

            }
        }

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormTelaConfirmaEstornoPagto));
            this.painelEstorno = new System.Windows.Forms.Panel();
            this.BtCancelar = new C1.Win.C1Input.C1Button();
            this.BtConfirmar = new C1.Win.C1Input.C1Button();
            this.LblDataEstorno = new System.Windows.Forms.Label();
            this.dataEstornar = new System.Windows.Forms.DateTimePicker();
            this.painelEstorno.SuspendLayout();
            this.SuspendLayout();
            // 
            // painelEstorno
            // 
            this.painelEstorno.BackColor = System.Drawing.Color.White;
            this.painelEstorno.Controls.Add(this.BtCancelar);
            this.painelEstorno.Controls.Add(this.BtConfirmar);
            this.painelEstorno.Controls.Add(this.LblDataEstorno);
            this.painelEstorno.Controls.Add(this.dataEstornar);
            this.painelEstorno.Dock = System.Windows.Forms.DockStyle.Fill;
            this.painelEstorno.Location = new System.Drawing.Point(0, 0);
            this.painelEstorno.Name = "painelEstorno";
            this.painelEstorno.Size = new System.Drawing.Size(297, 144);
            this.painelEstorno.TabIndex = 0;
            // 
            // BtCancelar
            // 
            this.BtCancelar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtCancelar.Location = new System.Drawing.Point(151, 76);
            this.BtCancelar.Name = "BtCancelar";
            this.BtCancelar.Size = new System.Drawing.Size(111, 23);
            this.BtCancelar.TabIndex = 146;
            this.BtCancelar.Text = "Cancelar";
            this.BtCancelar.UseVisualStyleBackColor = true;
            this.BtCancelar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.BtCancelar.Click += new System.EventHandler(this.BtCancelar_Click);
            // 
            // BtConfirmar
            // 
            this.BtConfirmar.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.BtConfirmar.Location = new System.Drawing.Point(34, 76);
            this.BtConfirmar.Name = "BtConfirmar";
            this.BtConfirmar.Size = new System.Drawing.Size(111, 23);
            this.BtConfirmar.TabIndex = 145;
            this.BtConfirmar.Text = "Confirmar estorno";
            this.BtConfirmar.UseVisualStyleBackColor = true;
            this.BtConfirmar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.BtConfirmar.Click += new System.EventHandler(this.BtConfirmar_Click);
            // 
            // LblDataEstorno
            // 
            this.LblDataEstorno.AutoSize = true;
            this.LblDataEstorno.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblDataEstorno.Location = new System.Drawing.Point(48, 33);
            this.LblDataEstorno.Name = "LblDataEstorno";
            this.LblDataEstorno.Size = new System.Drawing.Size(83, 13);
            this.LblDataEstorno.TabIndex = 144;
            this.LblDataEstorno.Text = "Data do estorno";
            // 
            // dataEstornar
            // 
            this.dataEstornar.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.dataEstornar.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dataEstornar.Location = new System.Drawing.Point(137, 33);
            this.dataEstornar.Name = "dataEstornar";
            this.dataEstornar.Size = new System.Drawing.Size(104, 20);
            this.dataEstornar.TabIndex = 143;
            // 
            // FormTelaConfirmaEstornoPagto
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(297, 144);
            this.Controls.Add(this.painelEstorno);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormTelaConfirmaEstornoPagto";
            this.Text = "Estorno de pagamento";
            this.Load += new System.EventHandler(this.FormTelaConfirmaEstornoPagto_Load);
            this.painelEstorno.ResumeLayout(false);
            this.painelEstorno.PerformLayout();
            this.ResumeLayout(false);

        }
    }
}
