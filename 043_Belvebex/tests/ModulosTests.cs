/*
 * Checks the main form's Financeiro module button and its program tiles. ClicaFinanceiro logs in
 * through LoginTests.Clica and raises the button's protected mouse-down and click methods by
 * reflection, then pumps messages so the module's context menu shows. One test walks that menu
 * down to a program and opens it; the other sends a raw press and release to a tile and counts
 * access-log rows to see that exactly one start happened.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Tests
{
    /// <summary>
    /// The main form's module buttons: a click opens that module's menu of programs, and a program
    /// chosen in it opens.
    /// </summary>
    [Collection("Belvebex")]
    public class ModulosTests
    {
        /// <summary>Logs in as ADMIN; the mouse presses and clicks the Financeiro button, and its menu paints.</summary>
        private static Belvebex ClicaFinanceiro()
        {
            LoginTests.Clica("ADMIN", "admin");
            Belvebex principal = Belvebex.Default;
            BindingFlags membros = BindingFlags.NonPublic | BindingFlags.Instance;
            var botao = (Control)typeof(Belvebex).GetField("BotaoFinanceiro", membros).GetValue(principal);
            // OnMouseDown and OnClick are protected members of Control, so they are invoked by
            // reflection with a left-button press at (5, 5).
            typeof(Control).GetMethod("OnMouseDown", membros).Invoke(botao, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0) });
            typeof(Control).GetMethod("OnClick", membros).Invoke(botao, new object[] { EventArgs.Empty });
            // The menu is shown only after pending messages are handled.
            Application.DoEvents();
            return principal;
        }

        [Fact]
        public void FinanceiroButtonShowsTheFinancialProgramsAndOpensTheOneChosen()
        {
            // Closed first so the FirstOrDefault below can only find a form opened by this test.
            foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f is FormConsultaTituloPagar).ToList()) f.Close();
            Belvebex principal = ClicaFinanceiro();

            ContextMenuStrip menu = principal.MenuFinanceiroCS;
            Assert.True(menu.Visible);
            var modulo = (ToolStripMenuItem)menu.Items["Financeiro"];
            var consultas = (ToolStripMenuItem)modulo.DropDownItems["Consultas"];
            Assert.Contains(consultas.DropDownItems.Cast<ToolStripItem>(), i => i.Text == "9501-Consulta de títulos a pagar");
            // The Financeiro menu holds only the financial programs, not the general Agenda entry.
            Assert.DoesNotContain(menu.Items.Cast<ToolStripItem>(), i => i.Text == "Agenda");

            // The two drop-downs are opened as a user would before the item is clicked.
            modulo.ShowDropDown();
            consultas.ShowDropDown();
            consultas.DropDownItems.Cast<ToolStripItem>().First(i => i.Text.StartsWith("9501")).PerformClick();
            Application.DoEvents();

            Form tela = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f is FormConsultaTituloPagar);
            Assert.NotNull(tela);
            // The form and menu are closed so no later test finds them open.
            tela.Close();
            menu.Close();
        }

        [Fact]
        public void AFinanceiroTileStartsItsProgramOnce()
        {
            Belvebex principal = ClicaFinanceiro();
            BindingFlags membros = BindingFlags.NonPublic | BindingFlags.Instance;
            principal.MenuFinanceiroCS.Close();
            var tiles = (Control)typeof(Belvebex).GetField("tileBarProgramas", membros).GetValue(principal);
            Button tile = tiles.Controls.OfType<Button>().Single(b => b.Text.StartsWith("0339"));
            string sql = "select to_char(count(*)) from sist_log_acesso where programa = 339";
            // The count is taken before the click because the log keeps rows from earlier runs.
            int antes = int.Parse(LoginTests.Valor(sql));

            // The window system presses and lets go of the mouse button on the tile.
            MethodInfo mensagem = typeof(Control).GetMethod("WndProc", membros);
            // 0x0201 and 0x0202 are the Windows left-button down and up messages; wParam 1 marks
            // the left button held on the press, and lParam packs y in the high word and x in the
            // low word, so (10 << 16) | 10 is the point (10, 10).
            foreach (int tipo in new[] { 0x0201, 0x0202 })
                mensagem.Invoke(tile, new object[] { Message.Create(tile.Handle, tipo, (IntPtr)(tipo == 0x0201 ? 1 : 0), (IntPtr)((10 << 16) | 10)) });
            Application.DoEvents();

            // Exactly one more row shows that press and release together started program 339 once,
            // not twice.
            Assert.Equal(antes + 1, int.Parse(LoginTests.Valor(sql)));
        }
    }
}
