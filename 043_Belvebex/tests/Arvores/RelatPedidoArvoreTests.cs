/*
 * Drives the orders report screen across its tabs: the C1FlexGrid tree of orders, the product
 * curve, the family analysis, and the Telerik grids of sales analysis, payment terms, releases and
 * segment targets. Abre opens the screen on a tab with a whole month's range. Consulta generates
 * the query and fetches a Telerik grid. Exporta writes the current tab to a temporary spreadsheet
 * and reads it back. The two Linhas helpers reduce grid rows to '|'-joined strings. One test first
 * saves an order through the store order screen and then looks for it in the tree.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1Command;
using C1.Win.C1FlexGrid;
using Telerik.WinControls.UI;
using Xunit;

namespace Belvebex.Arvores.Tests
{
    /// <summary>
    /// The orders report tree (program 142), on the orders of March 2033: two sales of two
    /// representatives (one with a 10% order discount) and a cancelled one; its Telerik tabs on the
    /// orders of June 2035 of two customers registered then (and their sales of 2034 for the targets).
    /// </summary>
    [Collection("Belvebex")]
    public class RelatPedidoArvoreTests
    {
        /// <summary>
        /// The final date is the month's last day from DateTime.DaysInMonth, so any month length
        /// works; for example, 2033, 3 gives 1 to 31 March.
        /// </summary>
        private static FormRelatPedidoArvore Abre(string guia, int ano = 2033, int mes = 3)
        {
            FormRelatPedidoArvore tela = Tela.Abre<FormRelatPedidoArvore>("142");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Tela.Campo<C1DockingTab>(tela, "c1DockingTab1").SelectedTab = Tela.Campo<C1DockingTabPage>(tela, guia);
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(ano, mes, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(ano, mes, DateTime.DaysInMonth(ano, mes));
            return tela;
        }

        private static string[] Exporta(FormRelatPedidoArvore tela)
        {
            // A new Guid in the name gives each export its own temporary file. Tela.Arquivo is the
            // path the export is read back from, and the file is deleted once it has been read.
            Tela.Arquivo = Path.Combine(Path.GetTempPath(), "rel142-" + Guid.NewGuid().ToString("N") + ".xls");
            Tela.Clica(tela, "BtExportarExcel_1_Click");
            // The success message must be the only message, so any other message raised by the
            // export fails the test.
            Assert.Equal(new[] { "Relatório exportado com sucesso" }, Tela.Mensagens);
            string[] linhas = File.ReadAllLines(Tela.Arquivo);
            File.Delete(Tela.Arquivo);
            return linhas;
        }

        [Fact]
        public void OrdersTreeTotalsEachRepresentativesSalesAndFiltersByRepresentative()
        {
            FormRelatPedidoArvore tela = Abre("GuiaPedidos");
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            // Sales of 300 and 450 make the total of 750, giving shares of 40 and 60. The cost of
            // 460 leaves 290: 300 - 160 = 140 for Ana and 450 - 300 = 150 for Carlos, whose
            // discount of 50 is 10% of his 500.
            var grade = Tela.Campo<C1FlexGrid>(tela, "fg");
            // Not cancelled (the default): quantity, gross, item, discount, sale and cost summed,
            // the margin averaged, each group's share of the net value, the commission and the
            // order's freight shared among its items.
            Assert.Equal(new[]
            {
                "Total Geral|7|800|800|50|750|460|72,22|100|10|290|770|30",
                "Representante: Ana Vendedora|3|300|300|0|300|160|83,33|40|10|140|320|30",
                "Representante: Carlos Supervisor|4|500|500|50|450|300|50|60|0|150|450|0",
            }, RelatFolhaPagtoTests.Linhas(grade, 1, 8, 9, 10, 11, 12, 13, 14, 15, 18, 29, 33, 34));
            // After four expansions, the sixth and seventh visible rows are the item lines for
            // products 1001 and E43OP.
            for (int i = 0; i < 4; i++)
                Tela.Clica(tela, "bt_expandir_Click");
            Assert.Equal(new[] { "|1001|2|200|100|5|10|À vista||77|20", "|E43OP|1|100|66,66|0|0|À vista||77|10" },
                RelatFolhaPagtoTests.Linhas(grade, 1, 6, 8, 12, 14, 17, 18, 21, 22, 23, 34).Skip(5).Take(2));

            // Filtering to one representative's code leaves only Ana's group, and the grand total
            // shrinks to her 3 units and 300.
            Tela.Campo<ComboBox>(tela, "cbRepres").SelectedValue = 2334011m;
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.Equal(new[] { "Total Geral|3|300", "Representante: Ana Vendedora|3|300" }, RelatFolhaPagtoTests.Linhas(grade, 1, 8, 12));
            // The export follows the filtered grid: its second line holds the total, and no line
            // names the other representative.
            string[] planilha = Exporta(tela);
            Assert.Contains("\tTotal Geral\t", planilha[1]);
            Assert.Contains(planilha, l => l.Contains("\tE43OP\t"));
            Assert.DoesNotContain(planilha, l => l.Contains("Carlos"));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void ProductCurveRanksTheProductsByTheirShareOfTheSale()
        {
            FormRelatPedidoArvore tela = Abre("GuiaCurvaProdutos");
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var grade = Tela.Campo<C1FlexGrid>(tela, "fgCurvaProduto");
            // The products are ranked by sale (450, 200, 100), and each share is its part of 750:
            // 450 / 750 = 60 and 200 / 750 = 26,67.
            Assert.Equal(new[]
            {
                "|Total Geral|7|750|100|3",
                "1|Produto (P1)|4|450|60|1",
                "2|Piso 60x60 (1001)|2|200|26,6666666666667|1",
                "3|Tinta acrílica branca sob medida (E43OP)|1|100|13,3333333333333|1",
            }, RelatFolhaPagtoTests.Linhas(grade, 0, 1, 4, 7, 9, 12));
            // The third spreadsheet line, at index 2, begins with the first-ranked product and its
            // rank, with fields separated by tabs.
            string[] planilha = Exporta(tela);
            Assert.Equal(5, planilha.Length);
            Assert.StartsWith("1\tProduto (P1)\t", planilha[2]);
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void FamilyAnalysisTotalsTheProductsOfEachFamily()
        {
            FormRelatPedidoArvore tela = Abre("GuiaAnaliseFamilia");
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var grade = Tela.Campo<C1FlexGrid>(tela, "fgCurvaFamiliaProduto");
            // Revestimentos adds P1 and 1001: 4 + 2 = 6 units and 450 + 200 = 650 of sale. With
            // Tintas, the families make up the total's 7 units and 750.
            Assert.Equal(new[] { "Total Geral|7|750|460", "Revestimentos (1)|6|650|400", "Tintas (43)|1|100|60" }, RelatFolhaPagtoTests.Linhas(grade, 1, 6, 9, 10));
            string[] planilha = Exporta(tela);
            Assert.Contains(planilha, l => l.Contains("\tTintas (43)\tTinta acrílica branca sob medida (E43OP)\t"));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void OrderSavedInTheStoreOrderScreenIsListedAsASale()
        {
            // A new order is built on the store order screen: the customer is looked up by CNPJ,
            // product 1001 is checked, and quantity 2 is validated by calling its Validating
            // handler directly before the item is added.
            FormPedidoLoja pedidoLoja = Tela.Abre<FormPedidoLoja>("4615");
            Tela.Clica(pedidoLoja, "btNovoPedido_Click");
            Tela.Responde(() => Tela.Chama(pedidoLoja, "ConsultaCliente", "", "12345678000190"));
            Tela.Campo<Control>(pedidoLoja, "pdProduto").Text = "1001";
            Tela.Responde(() => Tela.Chama(pedidoLoja, "ChecarProduto"));
            Tela.Campo<Control>(pedidoLoja, "pdQtde").Text = "2";
            Tela.Responde(() => Tela.Chama(pedidoLoja, "pdQtde_Validating", pedidoLoja, new System.ComponentModel.CancelEventArgs()));
            Tela.Clica(pedidoLoja, "btAddProduto_Click");
            // Tela.Sim is true only around the save, so its confirmation question is answered Yes.
            // The finally resets it even when the save throws.
            Tela.Sim = true;
            try
            {
                Tela.Clica(pedidoLoja, "btGravar_Click");
            }
            finally
            {
                Tela.Sim = false;
            }
            Assert.Equal(new[] { "Confirma a gravação do pedido? " }, Tela.Mensagens);
            string pedido = Tela.Campo<Control>(pedidoLoja, "pdNumero").Text;
            Tela.Responde(pedidoLoja.Close);

            // The report opens on the sales (Venda) of the month.
            FormRelatPedidoArvore tela = Abre("GuiaPedidos", DateTime.Today.Year, DateTime.Today.Month);
            // The order just saved is looked for in the current month's range, and the order type
            // filter starts on "P".
            Assert.Equal("P", Tela.Campo<ComboBox>(tela, "cbTipoPedido").SelectedValue);
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            for (int i = 0; i < 4; i++)
                Tela.Clica(tela, "bt_expandir_Click");
            // The order's label in column 1 must start with its number and end with the VENDA
            // type; the emission date between them is not checked.
            Assert.Contains(RelatFolhaPagtoTests.Linhas(Tela.Campo<C1FlexGrid>(tela, "fg"), 1),
                l => l.StartsWith("Pedido: " + pedido + " emitido em: ") && l.EndsWith(" Tipo do pedido: VENDA"));
            Tela.Responde(tela.Close);
        }

        // The grid's rows whose key column holds one of the 2035 customers or orders (codes 1421...).
        private static string[] Linhas(RadGridView grade, int chave, params int[] colunas) =>
            grade.Rows.Where(r => Convert.ToString(r.Cells[chave].Value).Contains("1421"))
                .Select(r => string.Join("|", colunas.Select(c => Convert.ToString(r.Cells[c].Value)))).ToArray();

        /// <summary>
        /// Generates the current tab's query, requires that it raise no message, and returns the
        /// named Telerik grid, which Linhas then narrows to the 1421 codes.
        /// </summary>
        private static RadGridView Consulta(FormRelatPedidoArvore tela, string grade)
        {
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            return Tela.Campo<RadGridView>(tela, grade);
        }

        [Fact]
        public void SalesAnalysisGivesEachNewCustomersLastAndLargestPurchaseAndQuote()
        {
            // Both of Armazém Norte's figures fall in June: a largest purchase of 900 and a quote
            // of 700. João has no quote, so his last four fields are empty.
            FormRelatPedidoArvore tela = Abre("GuiaAnaliseVendas", 2035, 6);
            var grade = Consulta(tela, "radGridAnalisedeVendas");
            // The cancelled order of 5000 is neither the largest purchase nor a quote.
            Assert.Equal(new[]
            {
                "1421100|Armazém Norte Ltda|Ativo|São Paulo|SP|Bia Representante|2035-06-05T00:00:00.000|900,00|2035-06-15T00:00:00.000|700,00|compras@armazem.example|11999991421",
                "1421101|João da Silva|Ativo|Campinas|SP|Bia Representante|2035-06-10T00:00:00.000|200,00||||",
            }, Linhas(grade, 0, 0, 1, 2, 3, 4, 6, 7, 8, 11, 12, 15, 21));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void PaymentTermsListEachCustomersTermsAndFilterByTheFormsThatCountAsBilling()
        {
            FormRelatPedidoArvore tela = Abre("GuiaPedidosCP", 2035, 6);
            var grade = Consulta(tela, "radGridCP");
            // The last column reads 50 for each of the two customers listed, and 100 once a filter
            // leaves a single row, so it is a share of the rows listed.
            Assert.Equal(new[]
            {
                "Armazém Norte Ltda (1421100)|11222333000181|1421-Tabela 142|Atacado 142|3000|SIM|Boleto 30 dias|30 dias|NÃO|Bia Representante (1421011)|50",
                "João da Silva (1421101)|12345678909|1421-Tabela 142|Varejo 142|500|NÃO|Consignação|60 dias|SIM|Bia Representante (1421011)|50",
            }, Linhas(grade, 0, 0, 1, 5, 6, 7, 8, 9, 10, 11, 12, 14));
            // Payment forms that don't count as billing (consignment) only.
            Tela.Campo<ComboBox>(tela, "cbFormaPagto").SelectedValue = 2m;
            Assert.Equal(new[] { "João da Silva (1421101)|Consignação|100" }, Linhas(Consulta(tela, "radGridCP"), 0, 0, 9, 14));
            // Companies (a CNPJ) only.
            Tela.Campo<ComboBox>(tela, "cbFormaPagto").SelectedValue = -1m;
            // Setting -1 drops the payment-form filter again (the boleto customer reappears),
            // leaving only the registration filter "1".
            Tela.Campo<ComboBox>(tela, "cbInscCliente").SelectedValue = "1";
            Assert.Equal(new[] { "Armazém Norte Ltda (1421100)|Boleto 30 dias|100" }, Linhas(Consulta(tela, "radGridCP"), 0, 0, 9, 14));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void ReleasesGiveEachOrdersNetSaleCommissionsAndSupervisor()
        {
            FormRelatPedidoArvore tela = Abre("GuiaLiberacoes", 2035, 6);
            // The commissions follow from the net sale: 5% of 800 is 40 and 2% is 16; 5% of 200 is
            // 10 and 2% is 4. The Replace removes the eight zero decimals these values are shown
            // with.
            var grade = Consulta(tela, "radGridLiberacoes");
            // Net of the 10% discount and of the 100 given back in exchange; the representative's
            // 5% on payment, her supervisor's 2% on billing. Not cancelled (the default) and no quotes.
            Assert.Equal(new[]
            {
                "1421001|VENDA|Armazém Norte (1421100)|Em aberto (0)|800|06/06/2035 00:00:00|Boleto 30 dias|30 dias|40|Rui Supervisor (1421010)|16|",
                "1421002|VENDA|João da Silva (1421101)|Faturado (2)|200||Consignação|60 dias|10|Rui Supervisor (1421010)|4|",
            }, Linhas(grade, 0, 0, 1, 2, 5, 6, 7, 10, 11, 13, 19, 20, 23).Select(l => l.Replace(",00000000", "")));
            // Situation "1" lists only the cancelled order, with its 5000, its cancellation date
            // and its reason.
            Tela.Campo<ComboBox>(tela, "cbSituacao").SelectedValue = "1";
            Assert.Equal(new[] { "1421003|Cancelado (1)|5000|13/06/2035 00:00:00|Desistência" },
                Linhas(Consulta(tela, "radGridLiberacoes"), 0, 0, 5, 6, 22, 23).Select(l => l.Replace(",00000000", "")));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void SegmentTargetsGrowLastYearsSalesByTheSegmentsPercentage()
        {
            FormRelatPedidoArvore tela = Abre("GuiaMetaSegmento", 2035, 6);
            // Armazém Norte: 1000 + 10% = 1100, and 1100 / 12 = 91,67 a month. Sales of 300 in
            // March and 800 in June total 1100, and 1100 / 6 = 183,33. João: 500 + 20% = 600, 600
            // / 12 = 50, and 200 / 6 = 33,33.
            var grade = Consulta(tela, "radGridMeta");
            // 2034's sales plus the segment's 10% or 20%, a twelfth of it a month; the sales of
            // March and June 2035 (net of discount and exchange), their total and mean over six months.
            Assert.Equal(new[]
            {
                "Armazém Norte Ltda (1421100)|Atacado 142|1.000,00|10|1.100,00|91,67|183,33|300,00|800,00|1.100,00|SPC",
                "João da Silva (1421101)|Varejo 142|500,00|20|600,00|50,00|33,33|0,00|200,00|200,00|SPC",
            }, Linhas(grade, 2, 2, 3, 4, 5, 6, 7, 8, 11, 14, 21, 22));
            // Invoiced orders of one segment only: the open June order leaves the year's sales.
            Tela.Campo<ComboBox>(tela, "cbSegmento").SelectedValue = 1421m;
            // June's column then reads 0,00 and the total equals March's 300,00, while last year's
            // 1.000,00 and the 1.100,00 target are unchanged.
            Tela.Campo<ComboBox>(tela, "cbSituacao").SelectedValue = "FAT";
            Assert.Equal(new[] { "Armazém Norte Ltda (1421100)|1.000,00|1.100,00|300,00|0,00|300,00" },
                Linhas(Consulta(tela, "radGridMeta"), 2, 2, 4, 6, 11, 14, 21));
            Tela.Responde(tela.Close);
        }
    }
}
