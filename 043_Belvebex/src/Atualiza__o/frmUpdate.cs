/*
 * Shows the running version and, on the button's click, starts Atualizador.exe from the
 * application folder with the login form's session and user code as arguments, closing itself once
 * the process has started.
 */
namespace Belvebex.Atualização
{
    using System;
    using System.Diagnostics;
    using System.Windows.Forms;

    /// <summary>
    /// The update window of the login: shows the version in use and starts the updater
    /// (Atualizador.exe, beside the program) for the session and user typed in the login.
    /// </summary>
    public class frmUpdate : Form
    {
        /// <summary>
        /// Sessao and CodigoUsuario are read from this form at click time, not when the window is
        /// built.
        /// </summary>
        private readonly BelvebexConecta conecta;

        public frmUpdate(BelvebexConecta conecta)
        {
            this.conecta = conecta;
            Text = "Atualizar Versão";
            ClientSize = new System.Drawing.Size(320, 110);
            StartPosition = FormStartPosition.CenterScreen;
            Controls.Add(new Label { Text = "Versão " + Application.ProductVersion, Location = new System.Drawing.Point(12, 15), AutoSize = true });
            Button atualizar = new Button { Text = "Atualizar", Location = new System.Drawing.Point(12, 60), Size = new System.Drawing.Size(120, 30) };
            atualizar.Click += Atualizar_Click;
            Controls.Add(atualizar);
        }

        private void Atualizar_Click(object sender, EventArgs e)
        {
            Process ProcessoAtualizador = new Process();
            ProcessoAtualizador.StartInfo.FileName = Application.StartupPath + "\\Atualizador.exe";
            char Aspas = '"';
            // The session is quoted and the user code follows -u with no space, e.g. session abc
            // and user 7 give -s"abc" -u7.
            ProcessoAtualizador.StartInfo.Arguments = "-s" + Aspas + conecta.Sessao + Aspas + " -u" + conecta.CodigoUsuario;
            try
            {
                ProcessoAtualizador.Start();
                // Reached only if Start succeeded; any exception from Start leaves the window open
                // and shows the not-found message.
                Close();
            }
            catch (Exception)
            {
                MessageBox.Show("O programa Atualizador.exe não foi encontrado", "Atualização");
            }
        }
    }
}
