/*
 * Shows a fixed-size dialog with the program name, the application's product version and a support
 * phone read from the database when the form loads. Default hands out one shared instance and
 * builds a new one only when none exists yet or the last one was disposed.
 */
namespace Belvebex
{
    using System.Windows.Forms;

    /// <summary>
    /// About the program: its name, version and the support phone of the installation.
    /// </summary>
    public class FormSobre : Form
    {
        private static FormSobre defaultInstance;

        public FormSobre()
        {
            Text = "Sobre o Belvebex";
            ClientSize = new System.Drawing.Size(360, 120);
            StartPosition = FormStartPosition.CenterScreen;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Label texto = new Label { Dock = DockStyle.Fill, TextAlign = System.Drawing.ContentAlignment.MiddleCenter };
            Controls.Add(texto);
            Load += (s, e) =>
            {
                ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
                Classe.Sessao = BelvebexConecta.Default.Sessao;
                // rownum = 1 takes whichever row Oracle returns first from sist_consulti, so if
                // the table holds several rows the phone shown is not tied to any particular one.
                texto.Text = "Belvebex\nVersão " + Application.ProductVersion + "\nSuporte: " +
                             Classe.DBRetornaValor("Select telefone_suporte from sist_consulti where rownum = 1");
            };
        }

        public static FormSobre Default
        {
            get
            {
                if (defaultInstance == null || defaultInstance.IsDisposed)
                {
                    defaultInstance = new FormSobre();
                }
                return defaultInstance;
            }
        }
    }
}
