/*
 * Exercises three sales screens by opening each through Tela by its number, setting their controls
 * by reflection and invoking their handlers directly, then checking grid rows or the exported
 * file. Linhas flattens a grid into pipe-joined strings, so assertions can match a prefix, a
 * suffix or a piece of a row. The lot test inserts its order and then narrows the same grid by lot
 * and by date range. The loyalty test reads the statement and the all-customer summary from one
 * grid, and the export test parses the written XML and reruns the export.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using System.Xml.Linq;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using C1.Win.C1List;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Vendas.Tests
{
    /// <summary>
    /// The sales screens opened from the main form by their numbers, against the rows of
    /// db/pending/043ven_seed.sql: customer 10's order 1 with its lots, loyalty points and invoice 501.
    /// </summary>
    [Collection("Belvebex")]
    public class TelasVendasTests
    {
        // The login gives the program's thread the Brazilian culture; each test runs on its own.
        public TelasVendasTests() => Thread.CurrentThread.CurrentCulture = new CultureInfo("pt-BR");

        /// <summary>
        /// Skips row 0 and column 0 and joins the remaining cells of each row with '|'; with
        /// Cols.Count 3 a row gives cells 1 and 2, such as "1001|L1", and a grid with Rows.Count 1
        /// gives Range(1, 0), an empty array.
        /// </summary>
        private static string[] Linhas(C1FlexGrid grade) =>
            Enumerable.Range(1, grade.Rows.Count - 1).Select(r => string.Join("|", Enumerable.Range(1, grade.Cols.Count - 1).Select(c => Convert.ToString(grade[r, c])))).ToArray();

        [Fact]
        public void LotesPorPedidoContaAsUnidadesDeCadaLoteEFiltraPeloLote()
        {
            // The integrations' tests empty coml_pedido.
            Tela.Executa("insert ignore into coml_pedido (empresa, filial, pedido, cliente, emissao) values (1, 1, 1, 10, sysdate)");
            // The grid is checked empty before the first query, so any rows seen later come from
            // BtConsultar_Click.
            FormConsultaPedidoLote tela = Tela.Abre<FormConsultaPedidoLote>("2174");
            var grade = Tela.Campo<C1FlexGrid>(tela, "fg");
            Assert.Empty(Linhas(grade));

            Tela.Clica(tela, "BtConsultar_Click");
            string[] linhas = Linhas(grade);
            Assert.Equal(2, linhas.Length);
            // The first row starts with product, description, order, customer and lot L1; its last
            // column is 2 and the second row's is 1, the units counted per lot.
            Assert.StartsWith("1001|Piso 60x60 - |1|Cliente Teste (10)|L1|", linhas[0]);
            Assert.EndsWith("|2", linhas[0]);
            Assert.EndsWith("|1", linhas[1]);

            // Typing a lot and querying again narrows the same grid to the L2 row alone.
            Tela.Campo<C1TextBox>(tela, "TxtLote").Text = "L2";
            Tela.Clica(tela, "BtConsultar_Click");
            Assert.Single(Linhas(grade));
            Assert.Contains("|L2|", Linhas(grade)[0]);

            // Another month leaves nothing.
            Tela.Campo<DateTimePicker>(tela, "DataInicial_1").Value = DateTime.Today.AddMonths(-3);
            Tela.Campo<DateTimePicker>(tela, "DataFinal_1").Value = DateTime.Today.AddMonths(-2);
            Tela.Clica(tela, "BtConsultar_Click");
            // A window from three to two months back excludes today's order, so the grid empties.
            Assert.Empty(Linhas(grade));
            tela.Close();
        }

        [Fact]
        public void UmCodigoDeProdutoForaDaListaEAvisadoEOProdutoVoltaATodos()
        {
            FormConsultaPedidoLote tela = Tela.Abre<FormConsultaPedidoLote>("2174");
            var codigo = Tela.Campo<C1TextBox>(tela, "TxtCodigoProduto");
            // A product code absent from the list; OnValidating is called directly inside
            // Tela.Responde, and its warning is then expected as the only entry of Tela.Mensagens.
            codigo.Text = "XYZ-404";
            Tela.Responde(() => Tela.Chama(codigo, "OnValidating", new System.ComponentModel.CancelEventArgs()));
            Assert.Equal(new[] { "Código de produto não existe." }, Tela.Mensagens);
            // After the warning the product combo is reset to -1 and the code field is emptied.
            Assert.Equal("-1", Convert.ToString(Tela.Campo<C1Combo>(tela, "cbProduto").SelectedValue));
            Assert.Equal("", codigo.Text);
            tela.Close();
        }

        [Fact]
        public void ExtratoDoClienteListaOsMovimentosEOSaldoComOsAjustes()
        {
            FormControleFidelidade tela = Tela.Abre<FormControleFidelidade>("4606");
            // Customer 10 of the seed; the statement must show order 1's 100 points, a correction
            // of -5, and the lines for the period, the redeemed points and the balance.
            Tela.Campo<C1Combo>(tela, "cbCliente").SelectedValue = 10;
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            string[] linhas = Linhas(Tela.Campo<C1FlexGrid>(tela, "_flex"));

            Assert.Empty(Tela.Mensagens);
            Assert.Contains(linhas, l => l.Contains("|Pedido 1|100|"));
            Assert.Contains(linhas, l => l.Contains("|Correção|-5|"));
            Assert.Contains(linhas, l => l.Contains("Pontos do Periodo |75"));
            Assert.Contains(linhas, l => l.Contains("Pontos resgatados |-30"));
            Assert.Contains(linhas, l => l.Contains("Saldo |75"));

            // The summary of all customers: one line each, with the adjustments.
            Tela.Clica(tela, "btGerar_Consulta_2_Click");
            linhas = Linhas(Tela.Campo<C1FlexGrid>(tela, "_flex"));
            // Customer 10's summary line begins with code, name and the same 75.
            Assert.Contains(linhas, l => l.StartsWith("10|Cliente Teste|75"));
            tela.Close();
        }

        [Fact]
        public void ExportacaoGravaANotaComOsItensLicenciadosSeuTituloEOCliente()
        {
            Form2051 tela = Tela.Abre<Form2051>("2051");
            // A new folder per run, named with a GUID, so no earlier export can be read by
            // mistake.
            string pasta = Path.Combine(Path.GetTempPath(), "2051-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(pasta);
            Tela.Campo<TextBox>(tela, "tbDiretorio").Text = pasta;
            Tela.Clica(tela, "BtGerar_Click");

            // Day, month and year are joined without padding or separators, so day 5 and month 3
            // put "53" before the year in the name.
            string arquivo = Path.Combine(pasta, "nota_galrovio" + DateTime.Today.Day + DateTime.Today.Month + DateTime.Today.Year + ".xml");
            string xml = File.ReadAllText(arquivo);
            // The whole file is XML: one ROW for invoice 501 with its licensed item, its title, the
            // customer and the representative with his phone.
            XElement nota = XDocument.Parse(xml).Root.Elements("ROW").Single(r => (string)r.Attribute("ROMANEIO") == "501");
            Assert.Equal("200", (string)nota.Attribute("TOTAL"));
            XElement item = nota.Elements("PRODUTOS").Single();
            // Product, quantity and CFOP of the single item are joined so one assertion compares
            // all three.
            Assert.Equal("1001|2|5.102", item.Attribute("PRODUTO").Value + "|" + item.Attribute("QUANTIDADE").Value + "|" + item.Attribute("CFOP").Value);
            // The title's document is the invoice number followed by "-1".
            Assert.Equal("501-1", (string)nota.Element("LANCAMENTOS").Attribute("DOCUMENTO"));
            Assert.Equal("PF", (string)nota.Element("CAD_CLIENTE").Element("GERADORES").Attribute("PF_PJ"));
            XElement repres = nota.Element("CAD_REPRESENTANTE");
            Assert.Equal("40", (string)repres.Attribute("COD_REPRESENTANTE"));
            Assert.Equal("41", (string)repres.Element("GERADORES").Element("ENDERECOS").Attribute("DDD"));
            Assert.DoesNotContain(Tela.Mensagens, m => m.StartsWith("Erro"));

            // A second run on the same day replaces the file.
            Tela.Clica(tela, "BtGerar_Click");
            // Identical text after the rerun shows that the second export leaves the same content
            // in the same name.
            Assert.Equal(xml, File.ReadAllText(arquivo));
            Directory.Delete(pasta, true);
            tela.Close();
        }
    }
}
