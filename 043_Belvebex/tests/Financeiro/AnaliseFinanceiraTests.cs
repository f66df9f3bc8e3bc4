/*
 * Builds a small fixed set of 2020 records and checks the financial analysis screen's chart and
 * trees against it. Pagamentos removes every title starting with AFT-. It then inserts two
 * receipts, 500 on 10 March and 50 on 5 April, and one payment of 200 on 20 March. Gera selects a
 * tab, sets all of 2020 as the range and runs the generate handler. The expected monthly figures
 * follow from these rows: March received 500, paid 200, profit 300; April 50, 0 and 50.
 */
using System;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using Xunit;
using Charting = System.Windows.Forms.DataVisualization.Charting;

namespace Belvebex.Financeiro.Tests
{
    /// <summary>
    /// The financial analysis (FormAnaliseFinanceira, 294) opened from the main form's program box:
    /// receipts, payments and profit per month in the chart, and the receipts and payments trees
    /// with their monthly subtotals, over the payments of one year made here.
    /// </summary>
    [Collection("Belvebex")]
    public class AnaliseFinanceiraTests
    {
        private static void Pagamentos()
        {
            // Payment and cost rows are deleted before the titles they refer to.
            Tela.Executa("delete from crec_titulo_pagto where titulo like 'AFT-%'");
            Tela.Executa("delete from crec_titulo where titulo like 'AFT-%'");
            Tela.Executa("delete from cpag_titulo_pagto where titulo like 'AFT-%'");
            Tela.Executa("delete from cpag_titulo_conta_custo where titulo like 'AFT-%'");
            Tela.Executa("delete from cpag_titulo where titulo like 'AFT-%'");
            // Each receipt title is inserted with balance 0 and one payment of its full value, so
            // its amount counts as received in the month of its date.
            foreach (var (titulo, data, valor) in new[] { ("AFT-R1", "2020-03-10", 500), ("AFT-R2", "2020-04-05", 50) })
            {
                Tela.Executa("insert into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, situacao) " +
                             "values (1, 1, '" + titulo + "', date '" + data + "', date '" + data + "', " + valor + ", 0, 10, 2)");
                Tela.Executa("insert into crec_titulo_pagto (empresa, filial, titulo, cliente, data_baixa, valor_pago, historico, conta) " +
                             "values (1, 1, '" + titulo + "', 10, timestamp '" + data + " 15:30:00', " + valor + ", 'Recebido', '1')");
            }
            // The one payable title, 200 with balance 0, is charged fully to cost account 11 and
            // paid in full on the same day.
            Tela.Executa("insert into cpag_titulo (empresa, filial, titulo, titulo_padrao, emissao, vencto, situacao, valor, saldo, fornecedor, moeda) " +
                         "values (1, 1, 'AFT-P1', 'AFT-P1', date '2020-03-20', date '2020-03-20', 11, 200, 0, 20, 1)");
            Tela.Executa("insert into cpag_titulo_conta_custo (empresa, filial, titulo, conta_custo, percentual) values (1, 1, 'AFT-P1', 11, 100)");
            Tela.Executa("insert into cpag_titulo_pagto (empresa, filial, titulo, data_baixa, valor_pago, historico, fornecedor, conta) " +
                         "values (1, 1, 'AFT-P1', date '2020-03-20', 200, 'Pago', 20, 1)");
        }

        private static void Gera(FormAnaliseFinanceira form, string guia)
        {
            // The selected tab decides which report the generate handler fills, so it is chosen
            // before the click.
            Tela.Campo<TabControl>(form, "GuiasRelatorio").SelectedTab = Tela.Campo<TabPage>(form, guia);
            Tela.Campo<DateTimePicker>(form, "data_inicial").Value = new DateTime(2020, 1, 1);
            Tela.Campo<DateTimePicker>(form, "data_final").Value = new DateTime(2020, 12, 31);
            // The handler is called with a null sender and null arguments.
            Tela.ComMensagens(() => Tela.Chama(form, "BtGerar_Click", null, null));
        }

        [Fact]
        public void GraficoSomaRecebidoPagoELucroPorMes()
        {
            Pagamentos();
            var form = Tela.Abre<FormAnaliseFinanceira>("294");
            // The default chart type is checked before anything is generated.
            Assert.Equal("Barras", Tela.Campo<ComboBox>(form, "cbTipoGrafico").Text);
            Gera(form, "GuiaGrafico");

            // Turns each row of the form's dt table into month key to the three amounts received,
            // paid and profit, so each month is checked as one sequence.
            var meses = Tela.Campo<DataTable>(form, "dt").Rows.Cast<DataRow>().ToDictionary(m => m["data"].ToString(), m => new[] { "recebido", "pago", "lucro" }.Select(c => Convert.ToDecimal(m[c])));
            // Only March and April have movement, so exactly two months are expected.
            Assert.Equal(2, meses.Count);
            Assert.Equal(new[] { 500m, 200m, 300m }, meses.Single(m => m.Key.StartsWith("2020/Mar")).Value);
            Assert.Equal(new[] { 50m, 0m, 50m }, meses.Single(m => m.Key.StartsWith("2020/Apr")).Value);
            var grafico = Tela.Campo<Charting.Chart>(form, "Grafico");
            // Series 0 carries the paid amounts (200 in March, 0 in April) and series 2 the profit
            // (300, 50), in month order.
            Assert.Equal(new[] { 200.0, 0.0 }, grafico.Series[0].Points.Select(p => p.YValue));
            Assert.Equal(new[] { 300.0, 50.0 }, grafico.Series[2].Points.Select(p => p.YValue));

            // Each of the three series is drawn in a colour of its own, its columns and its mark in the legend.
            using (var imagem = new Bitmap(grafico.Width, grafico.Height))
            {
                // Renders the chart and keeps pixels with saturation above 0.3 and brightness
                // below 0.9. It groups them into twelve hue bands of 30 degrees each; a hue of
                // 210, for example, falls in band 7. Exactly three bands must hold more than 100
                // pixels.
                grafico.DrawToBitmap(imagem, new Rectangle(0, 0, imagem.Width, imagem.Height));
                var cores = Enumerable.Range(0, imagem.Width * imagem.Height).Select(i => imagem.GetPixel(i % imagem.Width, i / imagem.Width))
                    .Where(c => c.GetSaturation() > 0.3 && c.GetBrightness() < 0.9).GroupBy(c => (int)(c.GetHue() / 30));
                Assert.Equal(3, cores.Count(cor => cor.Count() > 100));
            }
        }

        [Fact]
        public void ArvoresTotalizamRecebimentosEPagamentosPorMes()
        {
            Pagamentos();
            var form = Tela.Abre<FormAnaliseFinanceira>("294");

            Gera(form, "GuiaRecebimento");
            var recebimento = Tela.Campo<C1FlexGrid>(form, "fgRecebimento");
            // Rows with text in column 1 are tree nodes, and column 6 holds their sums. The grand
            // total is 550, that is 500 + 50.
            var nos = Enumerable.Range(0, recebimento.Rows.Count).Where(r => Convert.ToString(recebimento[r, 1]) != "")
                .Select(r => recebimento[r, 1] + "=" + Convert.ToDecimal(recebimento[r, 6])).ToList();
            Assert.Equal(new[] { "Total Geral=550", "Mês recebimento: 2020/03=500", "Mês recebimento: 2020/04=50" }, nos);

            Gera(form, "GuiaPagamento");
            var pagamento = Tela.Campo<C1FlexGrid>(form, "fgPagamento");
            // The payment row is found by its title in column 4. Column 12 shows cost account 11,
            // and column 5 shows supplier 20 with the 'Pago' history.
            int linha = Enumerable.Range(0, pagamento.Rows.Count).Single(r => Convert.ToString(pagamento[r, 4]) == "AFT-P1");
            Assert.Equal("Energia (11)", pagamento[linha, 12]);
            Assert.Contains("Transportes Teste (20) - Pago", Convert.ToString(pagamento[linha, 5]));
        }
    }
}
