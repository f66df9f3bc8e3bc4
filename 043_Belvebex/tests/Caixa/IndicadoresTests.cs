/*
 * A single test of the indicators screen, program 9520. It seeds its own rows: two payables issued
 * on 05/01/2016, one of them at 10:00, and a receivable issued in February. It then checks three
 * total labels and opens three charts in turn, reading each chart from the last FormGrafico in
 * Application.OpenForms.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Caixa.Tests
{
    /// <summary>The management indicators (program 9520): totals of the first quarter of 2016 and their charts.</summary>
    [Collection("Belvebex")]
    public class IndicadoresTests
    {
        [Fact]
        public void ShowsTheQuarterTotalsAndChartsThePayablesPerDay()
        {
            // This class has no static constructor, so the test clears the IND- titles itself
            // before inserting them.
            Tela.Executa("delete from cpag_titulo where titulo like 'IND-%'");
            Tela.Executa("delete from crec_titulo where titulo like 'IND-%'");
            Tela.Executa("insert into cpag_titulo (empresa, filial, titulo, titulo_padrao, fornecedor, emissao, vencto, situacao, valor, saldo, moeda, total_nota) values (1, 1, 'IND-1', 'IND-1', 20, to_date('05/01/2016','dd/mm/yyyy'), to_date('05/02/2016','dd/mm/yyyy'), 11, 1000, 1000, 1, 1000)");
            // This title is issued at 10:00 on the same day as IND-1. The chart check further down
            // expects both to fall on 05/01/2016.
            Tela.Executa("insert into cpag_titulo (empresa, filial, titulo, titulo_padrao, fornecedor, emissao, vencto, situacao, valor, saldo, moeda, total_nota) values (1, 1, 'IND-2', 'IND-2', 20, to_date('05/01/2016 10:00','dd/mm/yyyy hh24:mi'), to_date('05/02/2016','dd/mm/yyyy'), 11, 500, 500, 1, 500)");
            Tela.Executa("insert into crec_titulo (empresa, filial, titulo, cliente, emissao, vencto, valor, saldo) values (1, 1, 'IND-3', 10, to_date('10/02/2016','dd/mm/yyyy'), to_date('10/03/2016','dd/mm/yyyy'), 1000, 1000)");
            var tela = Tela.Abre<FormIndicadores>("9520");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Assert.Equal("1.500,00", Tela.Campo<Label>(tela, "tbCPdiario").Text.Trim());
            Assert.Equal("1.000,00", Tela.Campo<Label>(tela, "tbReceberDiario").Text.Trim());
            // The difference is receivables minus payables: 1000 − 1500 = −500.
            Assert.Equal("-500,00", Tela.Campo<Label>(tela, "tbPagarReceberDiario").Text.Trim());

            Tela.Clica(tela, "tbCPdiario_Click");
            // Last picks the chart opened most recently, so a chart still open from earlier would
            // not be picked instead.
            FormGrafico grafico = Application.OpenForms.OfType<FormGrafico>().Last();
            Assert.Equal("nome", grafico.CampoX);
            // Exactly one chart row matches 05/01/2016, and it holds 1000 + 500 = 1500 as a
            // decimal. The 10:00 issue time therefore did not split the day into two rows.
            Assert.Equal(1500m, grafico.dt.Rows.Cast<DataRow>().Single(r => Convert.ToDateTime(r["nome"]) == new DateTime(2016, 1, 5))["valor"]);
            grafico.Close();

            // The receivables against the payables, charted after the payables per day.
            Tela.Clica(tela, "tbPagarReceberDiario_Click");
            grafico = Application.OpenForms.OfType<FormGrafico>().Last();
            // The chart has exactly two rows, in this order: Receber first, then Pagar.
            Assert.Equal(new[] { "Receber", "Pagar" }, grafico.dt.Rows.Cast<DataRow>().Select(r => Convert.ToString(r["nome"])));
            grafico.Close();

            // The sales per representative open their chart beside the form.
            Tela.Clica(tela, "button1_Click");
            grafico = Application.OpenForms.OfType<FormGrafico>().Last();
            Assert.Equal("nome_repres", grafico.CampoX);
            grafico.Close();
            tela.Close();
        }
    }
}
