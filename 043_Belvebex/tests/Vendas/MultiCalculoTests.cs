/*
 * Drives the multi-level commission form, program 2183, under pt-BR culture, so grid values read
 * like 1.000,00. The main test walks one month through its steps in order: calculate plans,
 * calculate commissions, generate payables, then reopen commissions and plans. At each step it
 * checks the messages and the database rows, and it runs each calculation twice to see the second
 * refused. The other tests filter the title lists by manager and check the date pickers' defaults.
 * Grid rows are read as pipe-joined columns from 1 on, after the header row.
 */
using System;
using System.Globalization;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Vendas.Tests
{
    /// <summary>
    /// 2183, the multi-level commissions, against db/pending/043ven_seed.sql: this month's
    /// receivable MC1 (1000, settled) of representative 40, whose supervisor is 50.
    /// </summary>
    [Collection("Belvebex")]
    public class MultiCalculoTests
    {
        /// <summary>
        /// xUnit creates an instance for each test, so every test runs with pt-BR on its thread.
        /// The expected "1.000,00" and "dd/MM/yyyy" texts depend on it.
        /// </summary>
        public MultiCalculoTests() => Thread.CurrentThread.CurrentCulture = new CultureInfo("pt-BR");

        private static string Valor(string sql) => new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.DBRetornaValor(sql);

        /// <summary>
        /// Every data row from 1 and every column from 1, joined by |, so an empty cell shows as
        /// ||.
        /// </summary>
        private static string[] Linhas(C1FlexGrid grade) =>
            Enumerable.Range(1, grade.Rows.Count - 1).Select(r => string.Join("|", Enumerable.Range(1, grade.Cols.Count - 1).Select(c => Convert.ToString(grade[r, c])))).ToArray();

        // Mono's question box gives its Yes button no DialogResult: the questions (texts ending in
        // "?") are answered by clicking its first button.
        private static void ClicaSim()
        {
            // The open forms are copied with ToList, so a click that closes a form doesn't disturb
            // the loop.
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
            {
                // msgbox_text is read by reflection; forms without that private field give null
                // and are passed over.
                var texto = f.GetType().GetField("msgbox_text", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)?.GetValue(f) as string;
                if (f.Visible && texto != null && texto.TrimEnd().EndsWith("?"))
                    f.Controls.OfType<Button>().First().PerformClick();
            }
        }

        [Fact]
        public void PlanosComissoesETitulosDoMesSeCalculamUmaVezEReabrem()
        {
            // Seeds order 1 for client 10, dated now.
            Tela.Executa("insert ignore into coml_pedido (empresa, filial, pedido, cliente, emissao) values (1, 1, 1, 10, sysdate)");
            FormMultiCalculo tela = Tela.Abre<FormMultiCalculo>("2183");
            // All representatives and managers: the lists' blank row (Oracle sorts it last).
            Tela.Campo<C1.Win.C1List.C1Combo>(tela, "cbRepres").SelectedValue = DBNull.Value;
            Tela.Campo<C1.Win.C1List.C1Combo>(tela, "cbGerente").SelectedValue = DBNull.Value;
            var grade = Tela.Campo<C1FlexGrid>(tela, "fg");
            // The competence key is the first day of the current month, as 01/MM/yyyy.
            string mes = "01/" + DateTime.Today.ToString("MM/yyyy");

            // Plans: 40 sold 1000 or more this month (plan 2, Prata), 50 only 200 (plan 1).
            Tela.Clica(tela, "btCalculaPlanos_Click");
            Assert.Equal(new[] { "Cálculo dos planos efetuado com sucesso!" }, Tela.Mensagens);
            // A second plan calculation for the same month is refused until the competence is
            // reopened.
            Tela.Clica(tela, "btCalculaPlanos_Click");
            Assert.Equal(new[] { "Competência já calculada, deve ser reaberta antes do recálculo!" }, Tela.Mensagens);
            Tela.Clica(tela, "btConsultaPlanos_Click");
            Assert.Contains(Linhas(grade), l => l.StartsWith("40|Vendedor Teste|") && l.EndsWith("|2|Prata|N"));
            Assert.Contains(Linhas(grade), l => l.StartsWith("50|Supervisor Teste|") && l.EndsWith("|1|Bronze|N"));

            // Commissions: 5% of MC1 to the seller, 1% (level 2 of plan 1) to the supervisor; a
            // second run is refused.
            Tela.Clica(tela, "btCalculoComissao_Click");
            Assert.Equal(new[] { "Cálculo das comissões efetuado com sucesso!" }, Tela.Mensagens);
            Tela.Clica(tela, "btCalculoComissao_Click");
            Assert.Equal(new[] { "Deve ser estornado o cálculo antes de ser recalculado!" }, Tela.Mensagens);
            Tela.Clica(tela, "btConsultaComissoes_Click");
            string[] linhas = Linhas(grade);
            // Seller line: 5% of 1.000,00 = 50,00; supervisor line: 1% of 1.000,00 = 10,00. The
            // TOTAIS row then sums the bases to 2.000,00 and the commissions to 60,00.
            Assert.Contains(linhas, l => l.StartsWith("MC1|1|") && l.Contains("|40|Vendedor Teste|") && l.Contains("|1|Prata|1.000,00|1.000,00|5|50,00||O|"));
            Assert.Contains(linhas, l => l.Contains("|50|Supervisor Teste|") && l.Contains("|2|Bronze|1.000,00|1.000,00|1|10,00||O|"));
            Assert.StartsWith("TOTAIS|", linhas.Last());
            Assert.Contains("|2.000,00|2.000,00||60,00|", linhas.Last());

            // Payables: one per representative, and the plans of the month then can't be reopened.
            var sim = new System.Windows.Forms.Timer { Interval = 30 };
            sim.Tick += (o, a) => ClicaSim();
            sim.Start();
            try
            {
                Tela.Clica(tela, "btComissaoTodas_Click");
                Assert.Contains("Titulos gerados com sucesso!", Tela.Mensagens);
                // One COM payable per representative, for the commission amounts 50 and 10.
                Assert.Equal("50", Valor("select to_char(valor) from cpag_titulo where fornecedor = 40 and titulo like 'COM%'"));
                Assert.Equal("10", Valor("select to_char(valor) from cpag_titulo where fornecedor = 50 and titulo like 'COM%'"));
                Assert.Equal("2", Valor("select to_char(count(*)) from coml_multi_plano_comissao where titulo_comissao_gerado = 'S' and competencia = '" + mes + "'"));

                // Reopening the plans is refused while payables exist, and both competence rows
                // stay.
                Tela.Clica(tela, "bt_reabrir_Click");
                Assert.StartsWith("Existem titulos gerados", Tela.Mensagens.Single());
                Assert.Equal("2", Valor("select to_char(count(*)) from coml_multi_plano_competencia where repres in (40, 50) and competencia = '" + mes + "'"));

                // Reopening the commissions deletes their payables, then the plans reopen too.
                Tela.Clica(tela, "btReabrirComissoes_Click");
                // Once the commissions are reopened, the COM payables and commission rows are
                // gone, and the plan reopen that follows clears the competence rows.
                Assert.Contains(Tela.Mensagens, m => m.EndsWith("reaberta com sucesso!"));
                Assert.Equal("0", Valor("select to_char(count(*)) from cpag_titulo where titulo like 'COM%'"));
                Assert.Equal("0", Valor("select to_char(count(*)) from coml_multi_plano_comissao"));
                Tela.Clica(tela, "bt_reabrir_Click");
                Assert.Equal("0", Valor("select to_char(count(*)) from coml_multi_plano_competencia"));
            }
            finally
            {
                sim.Stop();
            }
            tela.Close();
        }

        /// <summary>With a manager chosen, the four title lists keep the titles of that manager's
        /// clients (coml_cliente.vendedor_externo, here client 10 of MC1 and MC2) and their totals;
        /// MC1's payment is given the title's representative, amount and commission date.</summary>
        [Fact]
        public void TitulosComGerenteListamOsTitulosDosClientesDoGerente()
        {
            // Assigns client 10 to manager 50 and fills MC1's payment; the finally block undoes
            // both.
            Tela.Executa("update coml_cliente set vendedor_externo = 50 where codigo = 10");
            Tela.Executa("update crec_titulo_pagto set repres = 40, valor_pago = 1000, data_comissao = sysdate where titulo = 'MC1'");
            try
            {
                FormMultiCalculo tela = Tela.Abre<FormMultiCalculo>("2183");
                Tela.Campo<C1.Win.C1List.C1Combo>(tela, "cbRepres").SelectedValue = DBNull.Value;
                // Any representative, manager 50.
                Tela.Campo<C1.Win.C1List.C1Combo>(tela, "cbGerente").SelectedValue = 50;
                var grade = Tela.Campo<C1FlexGrid>(tela, "fg");
                foreach (string botao in new[] { "btTitulosRecebidos_Click", "btTitulosRecebidosCompetencia_Click", "btTitulosEmitidos_Click", "btTitulosRecebidosDataComissao_Click" })
                {
                    Tela.Clica(tela, botao);
                    Assert.Empty(Tela.Mensagens);
                    string[] linhas = Linhas(grade);
                    Assert.Contains(linhas, l => l.StartsWith("MC1|"));
                    // Every row except the closing TOTAIS row must belong to client 10.
                    Assert.All(linhas.Take(linhas.Length - 1), l => Assert.Contains("|Cliente Teste - 10|", l));
                    Assert.StartsWith("TOTAIS|", linhas.Last());
                }
                tela.Close();
            }
            finally
            {
                Tela.Executa("update coml_cliente set vendedor_externo = null where codigo = 10");
                Tela.Executa("update crec_titulo_pagto set repres = null, valor_pago = null, data_comissao = null where titulo = 'MC1'");
            }
        }

        [Fact]
        public void DatasMostramDiaMesEAno()
        {
            FormMultiCalculo tela = Tela.Abre<FormMultiCalculo>("2183");
            // Each of the four pickers must show today as dd/MM/yyyy.
            foreach (string data in new[] { "pdVencimento", "pdBaixaIni", "pdBaixaFin", "pdDataBase" })
                Assert.Equal(DateTime.Today.ToString("dd/MM/yyyy"), Tela.Campo<DateTimePicker>(tela, data).Text);
            tela.Close();
        }
    }
}
