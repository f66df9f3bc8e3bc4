/*
 * Asks for the invoice number and series of an NFe to cancel, and on close exposes them only when
 * the dialog was confirmed.
 */
using System.Windows.Forms;

namespace QuavoVex
{
    /// <summary>Pede a nota fiscal e a série para: Cancelar NFe.</summary>
    public class FormCancelarNF : FormDadosNota
    {
        public bool flagRetornoCanc;
        public int notaFiscal;
        public string Serie = "";

        public FormCancelarNF(FormEnvioNF formEnvio) : base("Cancelar NFe", "Nota Fiscal", "Série")
        {
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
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
