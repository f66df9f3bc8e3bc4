/*
 * Tests for the receipts and payments report, program 2524, over settlements seeded once for May
 * 2018. RP-1 is settled at 17:45 on 10/05 for 480, with interest 5, fine 1, expenses 2 and notary
 * 1. RP-9 is settled on 01/06, outside the period, and the payable RP-2 is settled on 11/05 for
 * 300 with a discount of 3. Consulta opens the screen, sets the period to May and runs one query,
 * and Linhas reads the result grid. The branch test changes RP-1's settlement only for the
 * duration of its click and then puts it back.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1FlexGrid;
using Xunit;

namespace Belvebex.Caixa.Tests
{
    /// <summary>Receipts and payments for the accounts (program 2524) over the settlements seeded for May 2018.</summary>
    [Collection("Belvebex")]
    public class RecPagTests
    {
        /// <summary>
        /// Clears the previous run's RP- settlements and titles, then seeds them again. Every test
        /// of the class reads these same rows.
        /// </summary>
        static RecPagTests()
        {
            Tela.Executa("delete from crec_titulo_pagto where titulo like 'RP-%'");
            Tela.Executa("delete from crec_titulo where titulo like 'RP-%'");
            Tela.Executa("delete from cpag_titulo_pagto where titulo like 'RP-%'");
            Tela.Executa("delete from cpag_titulo where titulo like 'RP-%'");
            Tela.Executa("insert into crec_titulo (empresa, filial, titulo, cliente, repres, emissao, vencto, valor, saldo, pedido, nota_fiscal) values (1, 1, 'RP-1', 10, 40, to_date('02/05/2018','dd/mm/yyyy'), to_date('10/05/2018','dd/mm/yyyy'), 500, 20, 77, 501)");
            Tela.Executa("insert into crec_titulo_pagto (empresa, filial, titulo, cliente, repres, data_baixa, valor_pago, juros, multa, descontos, despesas, cartorio, filial_conta, conta, tipo_baixa) values (1, 1, 'RP-1', 10, 40, to_date('10/05/2018 17:45','dd/mm/yyyy hh24:mi'), 480, 5, 1, 0, 2, 1, 1, 1, 1)");
            Tela.Executa("insert into crec_titulo (empresa, filial, titulo, cliente, repres, emissao, vencto, valor, saldo) values (1, 1, 'RP-9', 10, 40, to_date('02/05/2018','dd/mm/yyyy'), to_date('10/06/2018','dd/mm/yyyy'), 100, 0)");
            Tela.Executa("insert into crec_titulo_pagto (empresa, filial, titulo, cliente, repres, data_baixa, valor_pago, juros, multa, descontos, despesas, cartorio, filial_conta, conta, tipo_baixa) values (1, 1, 'RP-9', 10, 40, to_date('01/06/2018','dd/mm/yyyy'), 100, 0, 0, 0, 0, 0, 1, 1, 1)");
            Tela.Executa("insert into cpag_titulo (empresa, filial, titulo, titulo_padrao, fornecedor, emissao, vencto, situacao, valor, saldo, moeda, total_nota, nota_fiscal) values (1, 1, 'RP-2', 'RP-2', 20, to_date('03/05/2018','dd/mm/yyyy'), to_date('11/05/2018','dd/mm/yyyy'), 11, 300, 0, 1, 300, 902)");
            Tela.Executa("insert into cpag_titulo_pagto (empresa, filial, titulo, fornecedor, data_baixa, data_sistema, valor_pago, juros, multa, descontos, despesas, cartorio, filial_conta, conta, tipo_baixa, login) values (1, 1, 'RP-2', 20, to_date('11/05/2018','dd/mm/yyyy'), sysdate, 300, 0, 0, 3, 0, 0, 1, 2, 1, 1)");
        }

        /// <summary>
        /// Opens the screen, runs the query button whose handler name is given, and fails if any
        /// message was shown.
        /// </summary>
        private static FormRecPag Consulta(string botao)
        {
            var tela = Tela.Abre<FormRecPag>("2524");
            // Both date pairs are set to May, the unsuffixed pickers and the ones ending in "2",
            // so whichever query is run reads the same period.
            foreach (string sufixo in new[] { "", "2" })
            {
                Tela.Campo<DateTimePicker>(tela, "pdBaixaIni" + sufixo).Value = new DateTime(2018, 5, 1);
                Tela.Campo<DateTimePicker>(tela, "pdBaixaFin" + sufixo).Value = new DateTime(2018, 5, 31);
            }
            Tela.Clica(tela, botao);
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            return tela;
        }

        /// <summary>
        /// Joins the chosen columns of every row from 1 down with "|", the totals row included.
        /// </summary>
        private static string[] Linhas(FormRecPag tela, params int[] colunas)
        {
            var fg = Tela.Campo<C1FlexGrid>(tela, "fg");
            return Enumerable.Range(1, fg.Rows.Count - 1).Select(i => string.Join("|", colunas.Select(c => Convert.ToString(fg[i, c])))).ToArray();
        }

        [Fact]
        public void ReceiptsOfThePeriodWithTheirTotals()
        {
            // The receipts query runs over 01/05 to 31/05.
            var tela = Consulta("btTitulosRecebidos_Click");
            // The settlement at 17:45 on the last day counts; the one of June does not.
            Assert.Equal("RP-1|10/05/2018|500,00|480,00|Cliente Teste|Vendedor Teste - 40|Caixa|1\nTOTAIS||500,00|480,00||||",
                string.Join("\n", Linhas(tela, 1, 3, 4, 5, 7, 8, 16, 18)));
            // Interest takes in the fine, and expenses the notary's fee.
            Assert.Equal(new[] { 6m, 3m }, new[] { 11, 13 }.Select(c => Convert.ToDecimal(Tela.Campo<C1FlexGrid>(tela, "fg")[1, c])));
            tela.Close();
        }

        [Fact]
        public void PaymentsOfThePeriodWithTheirTotals()
        {
            var tela = Consulta("btTitulosPagos_Click");
            // Row 0 is RP-2, the one payable seeded in May. Its discount of 3 is in column 12.
            Assert.Equal("RP-2|11/05/2018|300,00|300,00|Transportes Teste|3|Itaú Movimento", Linhas(tela, 1, 3, 4, 5, 7, 12, 16)[0]);
            // The payments grid also ends with the TOTAIS row.
            Assert.Equal("TOTAIS", Linhas(tela, 1).Last());
            tela.Close();
        }

        [Fact]
        public void ABranchLeavesOutTheSettlementsOfTheOthers()
        {
            var tela = Tela.Abre<FormRecPag>("2524");
            // The branch filter is set to branch 1. Its value is given as a decimal.
            Tela.Campo<ComboBox>(tela, "cbFilial").SelectedValue = 1m;
            Tela.Campo<DateTimePicker>(tela, "pdBaixaIni").Value = new DateTime(2018, 5, 1);
            Tela.Campo<DateTimePicker>(tela, "pdBaixaFin").Value = new DateTime(2018, 5, 31);
            // Moves RP-1's settlement to branch 2 so that branch 1 has no receipts in May.
            Tela.Executa("update crec_titulo_pagto set filial_conta = 2 where titulo = 'RP-1'");
            try
            {
                Tela.Clica(tela, "btTitulosRecebidos_Click");
            }
            finally
            {
                // The finally block restores branch 1 even if the click throws, so the other tests
                // still find RP-1's settlement where the seed put it.
                Tela.Executa("update crec_titulo_pagto set filial_conta = 1 where titulo = 'RP-1'");
            }
            // With branch 1 filtered, only the totals row is left, and its value is 0,00.
            Assert.Equal(new[] { "TOTAIS|0,00" }, Linhas(tela, 1, 4));
            tela.Close();
        }

        [Fact]
        public void ExportsTheReportToAFile()
        {
            var tela = Consulta("btTitulosRecebidos_Click");
            // A new file name in the temp folder on each run, with a 32-hex-digit Guid in the
            // name, so no earlier export is read back by mistake.
            Tela.Arquivo = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "rel2524-" + Guid.NewGuid().ToString("N") + ".xls");
            Tela.Clica(tela, "BtExportarExcel_1_Click");
            Assert.Equal("Relatório exportado com sucesso", Tela.Mensagens.Single());
            string[] linhas = System.IO.File.ReadAllLines(Tela.Arquivo);
            // The exported lines are tab-separated, with the title in the second field.
            Assert.Contains(linhas, l => l.Split('\t')[1] == "RP-1" && l.Contains("480,00"));
            Assert.StartsWith("TOTAIS", linhas.Last().Split('\t')[1]);
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void PrintsTheReport()
        {
            var tela = Consulta("btTitulosRecebidos_Click");
            // Clearing the list first means only prints made by this click are counted. Distinct
            // then reduces repeated entries of the same report to its one name.
            Tela.Impressoes.Clear();
            Tela.Clica(tela, "btImprimir_Click");
            Assert.Equal(new[] { "rel2524" }, Tela.Impressoes.Distinct());
            tela.Close();
        }
    }
}
