/*
 * Drives the start-up path of the program: the login form, the main form it opens, the menus built
 * from the user's profile and the program launcher. Clica fills the login fields and invokes the
 * OK handler through ComMensagens, which records the text of every message box and closes it;
 * tests then check Mensagens and the state of the static Default forms. Programa writes a program
 * row and grants it to profile 1 so launcher tests have a known program to start, and Valor and
 * Executa run SQL through ClasseBelvebex on the BELVEBEX session. Mensagens is static and shared
 * with the other test classes through these internal members.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Tests
{
    /// <summary>
    /// The start-up path as the program joins it: the login form of Program.Main, the main form it
    /// opens, the menus by profile and the launcher. Message boxes are closed as they open and their
    /// text kept, so each test reads what the user would have been told.
    /// </summary>
    [Collection("Belvebex")]
    public class LoginTests
    {
        /// <summary>
        /// Filled by ComMensagens with the text of each message box, in the order the boxes
        /// appeared; cleared at the start of every ComMensagens call.
        /// </summary>
        internal static readonly List<string> Mensagens = new List<string>();

        /// <summary>
        /// Used by other test classes to log in; the static Default forms persist, so later calls
        /// reuse the same login form.
        /// </summary>
        internal static void Clica(string usuario, string senha)
        {
            BelvebexConecta conecta = BelvebexConecta.Default;
            if (!conecta.Created)
            {
                // The first start loads the sessions and the registry, as Program.Main does.
                conecta.Show();
                Application.DoEvents();
            }
            Campo<TextBox>(conecta, "TxtUsuario").Text = usuario;
            conecta.TxtSenha.Text = senha;
            Campo<ComboBox>(conecta, "CbSessao").SelectedValue = "BELVEBEX";
            // The private OK handler is reached by reflection; a failure inside it surfaces
            // wrapped in a TargetInvocationException.
            ComMensagens(() => conecta.GetType().GetMethod("OK_Button_Click", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(conecta, new object[] { conecta, EventArgs.Empty }));
        }

        private static T Campo<T>(object dono, string nome)
        {
            return (T)dono.GetType().GetField(nome, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(dono);
        }

        /// <summary>Runs the action with a timer that closes each message box and keeps its text.</summary>
        internal static void ComMensagens(Action acao)
        {
            Mensagens.Clear();
            // A Windows Forms timer ticks on the UI thread, including inside the message loop of
            // an open message box, so it can close the box while the action is still blocked on
            // it.
            var fechador = new System.Windows.Forms.Timer { Interval = 100 };
            fechador.Tick += (s, e) =>
            {
                foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
                {
                    // Only forms with a private msgbox_text field are treated as message boxes;
                    // every other open form is left alone.
                    FieldInfo texto = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    if (texto != null)
                    {
                        Mensagens.Add((string)texto.GetValue(f));
                        // The box is closed, not answered by a button, so questions raised under
                        // this helper get whatever result closing gives.
                        f.Close();
                    }
                }
            };
            fechador.Start();
            try
            {
                acao();
                // Pending messages are processed once more so a box opened at the very end is
                // handled before the timer stops.
                Application.DoEvents();
            }
            finally
            {
                fechador.Stop();
                fechador.Dispose();
            }
        }

        internal static string Valor(string sql)
        {
            var classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
            return classe.DBRetornaValor(sql);
        }

        private static void Executa(string sql)
        {
            var classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
            Assert.True(classe.DBdml(sql), classe.DBErro);
        }

        /// <summary>A program of the given type and path that the administrator's profile may start.</summary>
        internal static void Programa(int codigo, int tipo, string path)
        {
            // The profile link is removed before the program row it refers to, so the seed can be
            // rerun for the same code.
            Executa("delete from sist_perfil_programas where programa = " + codigo);
            Executa("delete from sist_programas where codigo = " + codigo);
            // Active 'S' and the link to profile 1 below make the program visible to ADMIN; tipo
            // picks how the launcher starts it and path is what it runs.
            Executa("insert into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo) values (" + codigo + ", 'Programa de teste', 3, 'P', 0, " + tipo + ", '" + path + "', 'S')");
            Executa("insert into sist_perfil_programas (perfil, programa) values (1, " + codigo + ")");
        }

        [Fact]
        public void RightPasswordOpensTheMainFormWithCompanyAndMenus()
        {
            Clica("ADMIN", "admin");

            Assert.DoesNotContain("Usuário ou senha inválidos", Mensagens);
            Assert.Equal("1", BelvebexConecta.Default.CodigoUsuario);
            Assert.True(Belvebex.Default.Visible);
            // Logging in selects company and branch "001001" on the main form.
            Assert.Equal("001001", Campo<ComboBox>(Belvebex.Default, "CbEmpresa").SelectedValue);
            Assert.Equal("belvebex/belvebex@belvebex", Belvebex.Default.StringConexao);
            // The fourth entry of the report menus lists program 2334 for the administrator's
            // profile.
            Assert.Contains(BelvebexConecta.Default.msBelvebexRelatorio[3].DropDownItems.Cast<ToolStripItem>(), i => i.Text.StartsWith("2334-"));
            Assert.Contains(Belvebex.Default.MenuComercialCS.Items.Cast<ToolStripItem>(), i => i.Text == "Relatórios Gerenciais");
        }

        [Fact]
        public void WrongPasswordAndEmptyFieldsAreRefusedWithTheirMessages()
        {
            Clica("ADMIN", "errada");
            Assert.Contains("Usuário ou senha inválidos", Mensagens);
            // A refused password is cleared from its box.
            Assert.Equal("", BelvebexConecta.Default.TxtSenha.Text);

            // Each Clica clears Mensagens first, so each assertion sees only the messages of its
            // own attempt.
            Clica("", "admin");
            Assert.Contains("Por favor informe o seu login no campo usuário", Mensagens);

            Clica("ADMIN", "");
            Assert.Contains("Por favor informe a sua senha no campo senha", Mensagens);
        }

        [Fact]
        public void MenuHoldsOnlyTheProfilesProgramsAndTheLauncherRefusesTheRest()
        {
            // User "consulta" has code 2 and a smaller profile, so some menus stay empty.
            Clica("consulta", "consulta");
            Assert.Equal("2", BelvebexConecta.Default.CodigoUsuario);
            Assert.Empty(BelvebexConecta.Default.msBelvebexRelatorio[3].DropDownItems);
            Assert.Empty(BelvebexConecta.Default.msBelvebexCadastro[3].DropDownItems);
            Assert.Contains(BelvebexConecta.Default.msBelvebexCadastro[2].DropDownItems.Cast<ToolStripItem>(), i => i.Text.StartsWith("1585-"));

            ComMensagens(() => Belvebex.Default.ExecutaPrograma("2259"));
            Assert.Contains("Você não possui acesso a este programa", Mensagens);
            // A refused program leaves no row in the access log.
            Assert.Equal("0", Valor("select to_char(count(*)) from sist_log_acesso where programa = 2259 and login = 'consulta'"));
        }

        [Fact]
        public void Type3OpensTheFormByClassNameAndLogsTheAccess()
        {
            Programa(9991, 3, "FormBuscaProgramas");
            Clica("ADMIN", "admin");
            // Earlier instances are closed so the form found after the launch must be the one it
            // opened.
            foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f is FormBuscaProgramas).ToList()) f.Close();

            ComMensagens(() => Belvebex.Default.ExecutaPrograma("9991"));

            Assert.Empty(Mensagens);
            Assert.Contains(Application.OpenForms.Cast<Form>(), f => f is FormBuscaProgramas);
            // Type 3 opens the form by its class name and logs one access tagged '.NET' and one
            // last-access row for user 1.
            Assert.Equal("1", Valor("select to_char(count(*)) from sist_log_acesso where programa = 9991 and login = 'ADMIN' and browser = '.NET'"));
            Assert.Equal("1", Valor("select to_char(count(*)) from sist_ultimos_acessos where programa = 9991 and usuario = 1"));
        }
    }
}
