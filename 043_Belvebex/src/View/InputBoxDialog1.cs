/*
 * Builds the prompt entirely in its constructor: four controls placed by hand on a fixed-border
 * form, with the typed text captured as the form closes.
 */
using System.Windows.Forms;

namespace Belvebex.View
{
    /// <summary>
    /// A small question box: shows FormPrompt under the caption FormCaption with a text field that
    /// starts with DefaultValue; InputResponse is the text typed when OK closes it, else empty.
    /// </summary>
    public class InputBoxDialog1 : Form
    {
        private readonly Label lblPrompt = new Label();
        private readonly TextBox txtInput = new TextBox();
        private readonly Button btOK = new Button();
        private readonly Button btCancelar = new Button();

        public string FormPrompt { get => lblPrompt.Text; set => lblPrompt.Text = value; }
        public string FormCaption { get => Text; set => Text = value; }
        public string DefaultValue { get => txtInput.Text; set => txtInput.Text = value; }
        public string InputResponse { get; private set; } = "";

        public InputBoxDialog1()
        {
            lblPrompt.SetBounds(8, 8, 300, 20);
            txtInput.SetBounds(8, 32, 300, 20);
            // Cancel sits at 233 = 152 + 75 + 6, so both buttons end at 308, the same right edge
            // as the 300-wide label and text box that start at 8.
            btOK.SetBounds(152, 64, 75, 24);
            btCancelar.SetBounds(233, 64, 75, 24);
            btOK.Text = "OK";
            btCancelar.Text = "Cancelar";
            btOK.DialogResult = DialogResult.OK;
            btCancelar.DialogResult = DialogResult.Cancel;
            // Enter presses OK and Escape presses Cancel; under ShowDialog either button's
            // DialogResult closes the form.
            AcceptButton = btOK;
            CancelButton = btCancelar;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new System.Drawing.Size(320, 96);
            Controls.AddRange(new Control[] { lblPrompt, txtInput, btOK, btCancelar });
            // Read while closing: OK gives the typed text, and any other close, the close box
            // included, gives an empty string.
            FormClosing += (s, e) => InputResponse = DialogResult == DialogResult.OK ? txtInput.Text : "";
        }
    }
}
