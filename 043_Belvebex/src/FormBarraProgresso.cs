/*
 * Keeps one shared progress window that other code moves forward step by step. The constructor or
 * the Default property records the first live instance, and the static FormClosed handler clears
 * it, so the next call to Default builds a new form instead of returning a closed one. Load
 * colours the panel and labels from the style in BelvebexConecta.Default.MeuEstilo.
 */
using System;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormBarraProgresso : Form
    {
        private static FormBarraProgresso defaultInstance;

        public FormBarraProgresso()
        {
            InitializeComponent();

            if (defaultInstance == null)
            {
                defaultInstance = this;
                FormClosed += defaultInstance_FormClosed;
            }
        }

        public static FormBarraProgresso Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormBarraProgresso();
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }

                return defaultInstance;
            }
        }

        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        /// <summary>
        /// The label shows the value before this step. For example, at 9 it reads "(9%)" and the
        /// bar moves to 12. PerformStep never passes Maximum.
        /// </summary>
        public void AvancaBarraProgresso(decimal Qtde)
        {
            var Posicao = Convert.ToInt32(BarraProgresso.Value);
            LblPercentual.Text = "(" + Posicao + "%) ";
            BarraProgresso.Step = 3;
            BarraProgresso.PerformStep();
            // Repaints at once, so progress shows while the caller still holds the UI thread.
            Update();
        }

        /*Procedimentos do Form*/
        private void FormBarraProgresso_Load(object sender, EventArgs e)
        {
            PainelBarra.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo);
            LblPercentual.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo);
            LblPercentual.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo);
            LblBarraProgresso.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo);
            LblBarraProgresso.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo);
            Update();
        }
    }
}
