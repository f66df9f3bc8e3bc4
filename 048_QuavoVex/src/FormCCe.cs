/*
 * Asks for an invoice number and series for a correction letter, and on close fills notaFiscal and
 * Serie only when the dialog was confirmed.
 */
using System.Windows.Forms;

namespace QuavoVex
{
    /// <summary>Pede a nota fiscal e a série para: Carta de Correção.</summary>
    public class FormCCe : FormDadosNota
    {
        public bool flagRetornoCanc;
        public int notaFiscal;
        public string Serie = "";

        public FormCCe(FormEnvioNF formEnvio) : base("Carta de Correção", "Nota Fiscal", "Série")
        {
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            // Confirmado(0) also requires field 0 to parse as an int, so the Parse below cannot
            // throw.
            flagRetornoCanc = Confirmado(0);
            if (flagRetornoCanc)
            {
                notaFiscal = int.Parse(Campo(0));
                Serie = Campo(1);
            }
            base.OnFormClosed(e);
        }
    }
}
