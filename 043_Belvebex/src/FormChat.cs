/*
 * Shows one conversation and sends typed messages. Pressing Enter in the lower box trims the text,
 * inserts it as a row into sist_chat through Classe.DBdml, and echoes it in blue into the
 * read-only upper box. MostraMsgChat is public, so lines can also be appended from other code.
 * DataHoraChat is shared state: every appended header prints it, and only the send path refreshes
 * it.
 */
namespace Belvebex
{
    using System;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// One chat window with a contact: the conversation above, the message box below; Enter sends.
    /// </summary>
    public partial class FormChat : Form
    {
        private ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        public string DataHoraChat = "";
        public string PessoaContato;
        public string PessoaNome;
        public decimal NumeroFormChat;

        [DllImport("user32")]
        private static extern int FlashWindow(IntPtr hwnd, int bInvert);

        public FormChat()
        {
            InitializeComponent();
        }

        private void FormChat_Load(object sender, EventArgs e)
        {
            // Classe needs the session before EnviaChat can run DBdml.
            Classe.Sessao = BelvebexConecta.Default.Sessao;

            RTBCaixaGeral.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo);
            RTBCaixaGeral.ForeColor = Color.Black;

            RTBMensagem.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo);
            RTBMensagem.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo);
        }

        public void MostraMsgChat(string ApelidoRemetente, string ApelidoDestinatario, string EnviaMensagem, string TipoEnvioRecibo)
        {
            // The stored stamp is reused as it is; it is filled with the current time only while
            // still empty.
            if (DataHoraChat.Length == 0) DataHoraChat = DateTime.Now.ToString();

            // The colour is set before each AppendText because appended text takes the current
            // selection colour. "E" gives blue and any other code gives red.
            RTBCaixaGeral.SelectionColor = TipoEnvioRecibo == "E" ? Color.Blue : Color.Red;
            RTBCaixaGeral.AppendText(ApelidoRemetente + " em " + this.DataHoraChat + " fala para " + ApelidoDestinatario + "\n");

            RTBCaixaGeral.SelectionColor = TipoEnvioRecibo == "E" ? Color.Blue : Color.Red;
            RTBCaixaGeral.AppendText(EnviaMensagem + "\n");

            RTBCaixaGeral.ScrollToCaret();

            try
            {
                // A bInvert of 1 toggles the caption highlight once to draw attention to the
                // window.
                FlashWindow(this.Handle, 1);
            }
            catch (Exception)
            {
                // user32 is a Windows library; elsewhere the window is not flashed.
            }
        }

        private void EnviaChat(string EnviaUsuarioEnvio, string EnviaUsuarioReceb, string EnviaMensagem)
        {
            if (EnviaMensagem.Length == 0) return;

            // Single quotes are doubled so each value stays inside its SQL literal, e.g. it's
            // becomes it''s. The stored time is the database's sysdate, not the local clock shown
            // in the box.
            BelvebexConecta.Default.strSQL = "insert into sist_chat (usuario_envio, usuario_Receb, mensagem, " +
                "data_hora_envio) values('" + EnviaUsuarioEnvio.Replace("'", "''") + "', '" + EnviaUsuarioReceb.Replace("'", "''") + "', " +
                "'" + EnviaMensagem.Replace("'", "''") + "', sysdate)";

            // A failed insert only shows Classe.DBErro; the key handler still echoes the message
            // afterwards.
            if (!Classe.DBdml(BelvebexConecta.Default.strSQL))
            {
                MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void RTBMensagem_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                // KeyUp fires after Enter has already put a line break in the box, so trailing
                // CR/LF characters are stripped. For example, "oi\n" becomes "oi", and a box
                // holding only line breaks becomes empty and sends nothing.
                string TextoMensagem = RTBMensagem.Text.TrimEnd('\r', '\n');
                if (TextoMensagem.Length > 0)
                {
                    // The stamp is refreshed first so the echoed header shows the send time.
                    DataHoraChat = DateTime.Now.ToString();
                    EnviaChat(BelvebexConecta.Default.EmailContato, this.PessoaContato, TextoMensagem);
                    MostraMsgChat(BelvebexConecta.Default.ApelidoContatoChat, this.PessoaNome, TextoMensagem, "E");
                }
                // The box is cleared even when nothing was sent, which removes the line break
                // Enter left.
                RTBMensagem.Clear();
            }
        }

        private void FormChat_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Blanks the Name of the FormNovo entry indexed by the truncated NumeroFormChat, then
            // disposes that entry before disposing this form.
            Belvebex.Default.FormNovo[(int)Math.Truncate(this.NumeroFormChat)].Name = "";
            Belvebex.Default.FormNovo[(int)Math.Truncate(this.NumeroFormChat)].Dispose();
            this.Dispose();
        }

        private void FormChat_FormClosed(object sender, FormClosedEventArgs e)
        {
            this.Dispose();
        }
    }
}
