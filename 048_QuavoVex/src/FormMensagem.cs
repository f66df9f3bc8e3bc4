/*
 * Shows a fixed-size, centered tool window with no buttons. Its public label fills the window and
 * centers whatever text a caller puts in it.
 */
using System.Windows.Forms;

namespace QuavoVex
{
    /// <summary>Aviso sem botões mostrado enquanto um lote é processado.</summary>
    public class FormMensagem : Form
    {
        public Label LblMensagem = new Label { Dock = DockStyle.Fill, TextAlign = System.Drawing.ContentAlignment.MiddleCenter };

        public FormMensagem()
        {
            Text = "NFe Belvebex";
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            StartPosition = FormStartPosition.CenterScreen;
            Width = 320;
            Height = 100;
            Controls.Add(LblMensagem);
        }
    }
}
