using System;
using System.Windows.Forms;

namespace QuavoVex
{
    /// <summary>
    /// Diálogo que pede os números (nota, série, faixa ou lote) de uma operação do envio; Confirmar
    /// fecha com os campos preenchidos, Cancelar (ou fechar) deixa o retorno falso.
    /// </summary>
    public class FormDadosNota : Form
    {
        private readonly TextBox[] campos;

        protected FormDadosNota(string titulo, params string[] rotulos)
        {
            Text = titulo;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterScreen;
            MaximizeBox = MinimizeBox = false;
            Width = 320;
            Height = 90 + rotulos.Length * 30;
            campos = new TextBox[rotulos.Length];
            for (int i = 0; i < rotulos.Length; i++)
            {
                Controls.Add(new Label { Text = rotulos[i], Left = 10, Top = 14 + i * 30, Width = 110 });
                campos[i] = new TextBox { Left = 125, Top = 10 + i * 30, Width = 160 };
                Controls.Add(campos[i]);
            }
            var confirmar = new Button { Text = "Confirmar", Left = 125, Top = 14 + rotulos.Length * 30, DialogResult = DialogResult.OK };
            var cancelar = new Button { Text = "Cancelar", Left = 210, Top = 14 + rotulos.Length * 30, DialogResult = DialogResult.Cancel };
            Controls.Add(confirmar);
            Controls.Add(cancelar);
            AcceptButton = confirmar;
            CancelButton = cancelar;
        }

        protected string Campo(int indice) => campos[indice].Text.Trim();

        /// <summary>Confirmado só com todos os campos numéricos preenchidos com números.</summary>
        protected bool Confirmado(params int[] numericos)
        {
            if (DialogResult != DialogResult.OK)
                return false;
            foreach (int indice in numericos)
                if (!int.TryParse(Campo(indice), out _))
                    return false;
            return true;
        }
    }
}
