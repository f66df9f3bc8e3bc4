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
        [Fact]
        public void FinanceiroButtonShowsTheFinancialProgramsAndOpensTheOneChosen()
        {
            LoginTests.Clica("ADMIN", "admin");
            Belvebex principal = Belvebex.Default;
            BindingFlags membros = BindingFlags.NonPublic | BindingFlags.Instance;
            var botao = (Control)typeof(Belvebex).GetField("BotaoFinanceiro", membros).GetValue(principal);
            foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f is FormConsultaTituloPagar).ToList()) f.Close();

            // The mouse presses and clicks the button; the menu paints.
            typeof(Control).GetMethod("OnMouseDown", membros).Invoke(botao, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0) });
            typeof(Control).GetMethod("OnClick", membros).Invoke(botao, new object[] { EventArgs.Empty });
            Application.DoEvents();

            ContextMenuStrip menu = principal.MenuFinanceiroCS;
            Assert.True(menu.Visible);
            var modulo = (ToolStripMenuItem)menu.Items["Financeiro"];
            var consultas = (ToolStripMenuItem)modulo.DropDownItems["Consultas"];
            Assert.Contains(consultas.DropDownItems.Cast<ToolStripItem>(), i => i.Text == "9501-Consulta de títulos a pagar");
            Assert.DoesNotContain(menu.Items.Cast<ToolStripItem>(), i => i.Text == "Agenda");

            modulo.ShowDropDown();
            consultas.ShowDropDown();
            consultas.DropDownItems.Cast<ToolStripItem>().First(i => i.Text.StartsWith("9501")).PerformClick();
            Application.DoEvents();

            Form tela = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f is FormConsultaTituloPagar);
            Assert.NotNull(tela);
            tela.Close();
            menu.Close();
        }
    }
}
