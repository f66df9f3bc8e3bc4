/*
 * Asks for a note number and series for the cancellation XML. When the dialog closes, it copies
 * the two fields into public fields that callers read afterwards.
 */
using System.Windows.Forms;

namespace QuavoVex
{
    /// <summary>Pede a nota fiscal e a série para: Gerar XML de Cancelamento.</summary>
    public class FormGerarXMLcancelamento : FormDadosNota
    {
        public bool flagRetornoCanc;
        public int NotaFiscal;
        public string Serie = "";

        public FormGerarXMLcancelamento(FormEnvioNF formEnvio) : base("Gerar XML de Cancelamento", "Nota Fiscal", "Série")
        {
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            flagRetornoCanc = Confirmado(0);
            if (flagRetornoCanc)
            {
                // Throws FormatException if the confirmed text is not an integer.
                NotaFiscal = int.Parse(Campo(0));
                Serie = Campo(1);
            }
            base.OnFormClosed(e);
        }
    }
}
