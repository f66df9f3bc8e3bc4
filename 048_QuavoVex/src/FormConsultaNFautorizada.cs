/*
 * Asks for an invoice range and a lot, and on close sets flagRetorno and fills the fields only
 * when the dialog was confirmed with numeric bounds.
 */
using System.Windows.Forms;

namespace QuavoVex
{
    /// <summary>Pede a faixa de notas autorizadas (e o lote) a carregar na grade do envio.</summary>
    public class FormConsultaNFautorizada : FormDadosNota
    {
        public bool flagRetorno;
        public int notaInicial;
        public int notaFinal;
        public string Lote = "";

        public FormConsultaNFautorizada(FormEnvioNF formEnvio) : base("Consultar NFs Autorizadas", "Nota Inicial", "Nota Final", "Lote")
        {
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            // Both bounds must parse as ints for flagRetorno to be true, while Lote is free text
            // and may be empty.
            flagRetorno = Confirmado(0, 1);
            if (flagRetorno)
            {
                notaInicial = int.Parse(Campo(0));
                notaFinal = int.Parse(Campo(1));
                Lote = Campo(2);
            }
            base.OnFormClosed(e);
        }
    }
}
