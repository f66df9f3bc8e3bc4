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
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log");
            File.Delete(log);
            var tela = Tela.Abre<FormRelatorio>("4622");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Control painel = Tela.Campo<Control>(tela, "c1Painel");
            Control Campo(string nome) => painel.Controls[nome];
            // One field a parameter, in sequence, then the output choice and the button.
            Assert.Equal(new[] { "p_data_ini", "p_data_fin", "p_fornecedor", "p_situacao", "p_obs", "p_tipo_fornecedor", "p_exporta_relatorio", "bt_gerar" },
                painel.Controls.Cast<Control>().Where(c => !c.Name.StartsWith("Lbl")).Select(c => c.Name).ToArray());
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
            Assert.True(tela.ClientRectangle.Contains(tela.RectangleToClient(gerar.RectangleToScreen(gerar.ClientRectangle))), gerar.Bounds.ToString());
            Tela.Responde(gerar.PerformClick);
            Assert.StartsWith("Gerando o relatório ", Tela.Mensagens.Single());

            string linha = "";
            for (int i = 0; i < 100 && !linha.Contains("PARAMFORM"); i++, Thread.Sleep(100))
                linha = File.Exists(log) ? File.ReadAllText(log) : "";
            // The runtime stand-in logs the arguments as the program received them.
            Assert.Contains(@"module=c:\belvebex\erp\rel4622.rep USERID=belvebex/belvebex@", linha);
            Assert.Contains("p_empresa=1 p_filial=1 p_login=1 \"p_titulo_programa=Relação de títulos a pagar [4622]\" p_data_ini=" + primeiro.ToShortDateString() + " ", linha);
            Assert.Contains(" p_fornecedor=20 p_situacao=2 p_obs=urgente p_tipo_fornecedor=1 DESTYPE=FILE DESFORMAT=PDF ", linha);
            Assert.Contains("rel4622.pdf p_exporta_relatorio=1 PARAMFORM=NO", linha);
            Tela.Responde(tela.Close);
        }
    }
}
