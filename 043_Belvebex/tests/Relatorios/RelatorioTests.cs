/*
 * Exercises the generic report form for program 4622, whose panel fields follow the program's
 * sist_programas_relatorio rows. The first test checks the fields' order and defaults, fills them
 * and clicks the generate button. It then reads the argument line that the report call writes to
 * rwrun60.log beside the test binaries. The second test inserts an extra multiple-choice parameter
 * row only for its run and deletes it in a finally block, so the first test's expected field list
 * stays valid.
 */
using System;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Relatorios.Tests
{
    /// <summary>The report parameter form of a type 5 program (4622) and its report runtime call.</summary>
    [Collection("Belvebex")]
    public class RelatorioTests
    {
        [Fact]
        public void TypeFiveProgramBuildsItsParametersAndStartsTheReportWithThem()
        {
            // The log is deleted first so the polling below can only match a line written by this
            // run.
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log");
            File.Delete(log);
            var tela = Tela.Abre<FormRelatorio>("4622");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Control painel = Tela.Campo<Control>(tela, "c1Painel");
            // Looks a control up by name among the panel's children. The indexer gives null for an
            // absent name, so the casts below would then throw.
            Control Campo(string nome) => painel.Controls[nome];
            // One field a parameter, in sequence, then the output choice and the button.
            Assert.Equal(new[] { "p_data_ini", "p_data_fin", "p_fornecedor", "p_situacao", "p_obs", "p_tipo_fornecedor", "p_exporta_relatorio", "bt_gerar" },
                painel.Controls.Cast<Control>().Where(c => !c.Name.StartsWith("Lbl")).Select(c => c.Name).ToArray());
            // The start of the current month: on the 17th, 1 - 17 = -16 days back gives the 1st.
            // The end-date default is that day plus one month minus one day, the month's last day.
            DateTime hoje = DateTime.Today, primeiro = hoje.AddDays(1 - hoje.Day);
            Assert.Equal(primeiro.ToShortDateString(), Campo("p_data_ini").Text);
            Assert.Equal(primeiro.AddMonths(1).AddDays(-1).ToShortDateString(), Campo("p_data_fin").Text);
            // The list tables start on their defaults: all suppliers, the query's own default.
            Assert.Equal("-1", Convert.ToString(((C1.Win.C1List.C1Combo)Campo("p_fornecedor")).SelectedValue));
            Assert.Equal("0", Convert.ToString(((C1.Win.C1List.C1Combo)Campo("p_situacao")).SelectedValue));

            ((C1.Win.C1List.C1Combo)Campo("p_fornecedor")).SelectedValue = 20m;
            ((C1.Win.C1List.C1Combo)Campo("p_situacao")).SelectedValue = "2";
            Campo("p_obs").Text = "urgente";
            ((CheckedListBox)Campo("p_tipo_fornecedor")).SetItemChecked(0, true);
            ((C1.Win.C1List.C1Combo)Campo("p_exporta_relatorio")).SelectedValue = "1";
            // The button lies within the window, where the user clicks it.
            var gerar = (Button)Campo("bt_gerar");
            // Converts the button's client area to screen coordinates and back into the form's
            // client coordinates. The check fails if layout pushed the button outside the visible
            // window.
            Assert.True(tela.ClientRectangle.Contains(tela.RectangleToClient(gerar.RectangleToScreen(gerar.ClientRectangle))), gerar.Bounds.ToString());
            Tela.Responde(gerar.PerformClick);
            Assert.StartsWith("Gerando o relatório ", Tela.Mensagens.Single());

            string linha = "";
            // Polls up to 100 times, 100 ms apart (about ten seconds), until the log holds
            // PARAMFORM, the last argument expected. The log can appear only after the click has
            // returned.
            for (int i = 0; i < 100 && !linha.Contains("PARAMFORM"); i++, Thread.Sleep(100))
                linha = File.Exists(log) ? File.ReadAllText(log) : "";
            // The runtime stand-in logs the arguments as the program received them.
            Assert.Contains(@"module=c:\belvebex\erp\rel4622.rep USERID=belvebex/belvebex@", linha);
            // The company, branch, login and program title come before the form's own fields. The
            // date is written with the same short-date pattern as the field's text.
            Assert.Contains("p_empresa=1 p_filial=1 p_login=1 \"p_titulo_programa=Relação de títulos a pagar [4622]\" p_data_ini=" + primeiro.ToShortDateString() + " ", linha);
            // Combos go out as their selected values (20 and 2), the text box as typed, and the
            // checked first item of p_tipo_fornecedor as 1.
            Assert.Contains(" p_fornecedor=20 p_situacao=2 p_obs=urgente p_tipo_fornecedor=1 DESTYPE=FILE DESFORMAT=PDF ", linha);
            Assert.Contains("rel4622.pdf p_exporta_relatorio=1 PARAMFORM=NO", linha);
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void MultipleChoiceOfClientsListsThemAndLeavesThePreviousComboAsItWas()
        {
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log");
            File.Delete(log);
            // A multiple choice of clients (feed 6, no query of its own) after the situation combo.
            Tela.Executa("delete from sist_programas_relatorio where programa = 4622 and parametro = 'p_cliente'");
            // Deleting first lets the insert succeed even if an earlier run left the row behind.
            Tela.Executa("insert into sist_programas_relatorio (programa, parametro, descricao, sequencia, tipo_campo, alimentar_campo, tamanho_campo) values (4622, 'p_cliente', 'Clientes', 7, 4, 6, 300)");
            try
            {
                var tela = Tela.Abre<FormRelatorio>("4622");
                Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
                Control painel = Tela.Campo<Control>(tela, "c1Painel");
                var situacao = (C1.Win.C1List.C1Combo)painel.Controls["p_situacao"];
                // The situation combo must still hold only its own two rows after the clients'
                // list is built next to it.
                Assert.Equal(new[] { "Abertos", "Pagos" }, ((System.Data.DataTable)situacao.DataSource).Rows.Cast<System.Data.DataRow>().Select(r => r["descricao"].ToString()));
                var clientes = (C1.Win.C1List.C1List)painel.Controls["p_cliente"];
                var nomes = clientes.Items.Cast<object>().Select(clientes.GetItemText).ToList();
                // The client is found by its display text, name followed by code in parentheses,
                // and checked by that index.
                clientes.SetItemChecked(nomes.IndexOf("Cliente Teste (10)"), true);
                ((C1.Win.C1List.C1Combo)painel.Controls["p_exporta_relatorio"]).SelectedValue = "1";
                Tela.Responde(((Button)painel.Controls["bt_gerar"]).PerformClick);
                Assert.StartsWith("Gerando o relatório ", Tela.Mensagens.Single());
                Tela.Responde(tela.Close);
            }
            finally
            {
                // Runs even when an assertion fails, so the extra parameter never reaches the
                // first test.
                Tela.Executa("delete from sist_programas_relatorio where programa = 4622 and parametro = 'p_cliente'");
            }
            string linha = "";
            for (int i = 0; i < 100 && !linha.Contains("PARAMFORM"); i++, Thread.Sleep(100))
                linha = File.Exists(log) ? File.ReadAllText(log) : "";
            // The checked client goes out by its code, 10, as one argument among the others.
            Assert.Contains(" p_cliente=10 ", linha);
        }
    }
}
