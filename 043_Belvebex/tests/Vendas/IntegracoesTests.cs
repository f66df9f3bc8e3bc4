/*
 * Tests FormSales's integration methods against an in-process HTTP server. The constructor picks a
 * free loopback port, writes parametros.xml pointing the Sales, Bling and Monetizze URLs at that
 * server, sets the form's company, branch, user and session, and clears the order tables. Each
 * test seeds the server's collections with JSON documents and calls one fetch or send method,
 * directly or by reflection. It then checks both the rows written to the database and the
 * documents the form wrote back to the server. Dispose stops the server and deletes the parameter
 * file; the theory at the end runs the main form's workers with the server already stopped.
 */
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Windows.Forms;
using Newtonsoft.Json.Linq;
using Belvebex.Estoque.Tests;
using SalesApi;
using Xunit;

namespace Belvebex.Vendas.Tests
{
    /// <summary>
    /// The sales integrations behind the main form's timers, against the local stand-in of the web
    /// APIs: FormSales gets the branch and environment as the timers' workers give them, and its
    /// fetches write orders into the database.
    /// </summary>
    [Collection("Belvebex")]
    public class IntegracoesTests : IDisposable
    {
        /// <summary>
        /// Company document shared by the seeded JSON (docto_empresa, cpf_cnpj) and the form's
        /// cnpj_empresa, so the form's lookups match the seeded records.
        /// </summary>
        private const string Cnpj = "11222333000181";
        private readonly Servidor servidor;
        // ReadXml opens <StartupPath>\parametros.xml as <StartupPath>/parametros.xml under Mono.
        private readonly string parametros = Path.Combine(Application.StartupPath, "parametros.xml");
        private readonly FormSales sales = new FormSales();
        /// <summary>
        /// Separate database helper with the same session name, used by the tests to seed and query
        /// rows.
        /// </summary>
        private readonly ClasseBelvebex.ClasseBelvebex classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        public IntegracoesTests()
        {
            // Binding port 0 lets the operating system choose a free port. It is read, released
            // and passed to Servidor.
            var livre = new TcpListener(IPAddress.Loopback, 0);
            livre.Start();
            int porta = ((IPEndPoint)livre.LocalEndpoint).Port;
            livre.Stop();
            servidor = new Servidor(porta, null);
            string url = "http://127.0.0.1:" + porta + "/";
            // The Bling and Monetizze URLs are paths under the same root, so one Servidor answers
            // all three integrations. The file is written before any FormSales method is called.
            File.WriteAllText(parametros, "<parametros><UrlSales><valor>" + url + "</valor></UrlSales><UrlBling><valor>" + url +
                "bling/Api/v2/</valor></UrlBling><UrlMonetizze><valor>" + url + "monetizze/</valor></UrlMonetizze></parametros>");
            sales._empresa = 1;
            sales._filial = 1;
            sales._usuario = 1;
            sales.cnpj_empresa = Cnpj;
            sales.Sessao = "BELVEBEX";
            sales.Classe.Sessao = "BELVEBEX";
            sales.ambiente_urls("T");
            // Items are deleted before their orders, and the deleted-items log is cleared too.
            // xUnit builds a new instance for each test, so every test starts with counts such as
            // count(*) from coml_pedido at zero.
            classe.DBdml("delete from coml_pedido_itens");
            classe.DBdml("delete from coml_pedido");
            classe.DBdml("delete from coml_pedido_itens_excluido");
        }

        public void Dispose()
        {
            // xUnit calls this after each test. The failing-worker theory has already disposed the
            // server, so Dispose runs on it a second time there.
            servidor.Dispose();
            File.Delete(parametros);
        }

        private void Chama(string metodo, params object[] argumentos)
        {
            // Finds public and private instance methods by name. A wrong name makes GetMethod
            // return null and Invoke fail with NullReferenceException, and an exception inside the
            // method arrives wrapped in TargetInvocationException.
            typeof(FormSales).GetMethod(metodo, BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance).Invoke(sales, argumentos);
        }

        [Fact]
        public void ComandaAbertaViraPedidoComOsAdicionaisNoPrecoEVoltaAoStatusDoPedido()
        {
            // An open comanda (status 0, empty codigo) for this company, with one sent item: 3
            // units at 10 plus 1 of add-ons, total 31.
            servidor.Colecao("sales/comanda").Add(JObject.FromObject(new { _id = "c1", codigo = "", comanda = 7, status = 0, docto_empresa = Cnpj }));
            servidor.Colecao("sales/comanda_item").Add(JObject.FromObject(new
            {
                _id = "i1", comanda = "c1", enviado = "S", impresso = "N", produto_codigo = "P1", descricao = "Pizza",
                quantidade = 3.0, valor_unitario = 10.0, valor_adicionais = 1.0, valor_total = 31.0, sequencia = 1
            }));

            sales.buscar_comandas(Cnpj);

            // The comanda number becomes the order's mesa.
            Assert.Equal("7", classe.DBRetornaValor("select to_char(mesa) from coml_pedido where empresa = 1 and filial = 1"));
            // The add-ons are spread over the unit price: 31 / 3 = 10.333…, stored as 10.33. The
            // quantity stays 3, and the item keeps its Sales id i1.
            Assert.Equal("10.33|3|i1", classe.DBRetornaValor("select to_char(preco_unitario) || '|' || to_char(qtde) || '|' || id_sales from coml_pedido_itens where produto = 'P1'"));
            Assert.Equal("31", classe.DBRetornaValor("select to_char(valor) from coml_pedido"));
            // After import the comanda is back at status 0, and its codigo holds the new order
            // number, which links it to the ERP order.
            Assert.Equal(0, (int)servidor.Colecao("sales/comanda")[0]["status"]);
            Assert.Equal(classe.DBRetornaValor("select to_char(pedido) from coml_pedido"), (string)servidor.Colecao("sales/comanda")[0]["codigo"]);
        }

        [Fact]
        public void ProdutoVaiComOIdDaEmpresaDeAliquotaFracionada()
        {
            // A company record with a fractional ICMS credit rate, 1.25; the product sent
            // afterwards must carry this record's _id.
            servidor.Colecao("sales/empresa").Add(JObject.FromObject(new { _id = "e1", cpf_cnpj = Cnpj, icms_aliquota_credito_simples = 1.25 }));

            // Sends product 1001 through the private method, with a string code as its only
            // argument.
            Chama("envia_produtos", "1001");

            Assert.Equal("e1", (string)servidor.Colecao("sales/produtos").Single(p => (string)p["codigo"] == "1001")["empresa"]);
        }

        [Fact]
        public void ItemExcluidoNoPedidoEApagadoNoSalesUmaVezSo()
        {
            // A comanda already linked to order 40, and a server item "velho" belonging to another
            // comanda. The ERP's deleted-items table lists velho under order 40.
            servidor.Colecao("sales/comanda").Add(JObject.FromObject(new { _id = "c2", codigo = "40", comanda = 3, status = 0, docto_empresa = Cnpj }));
            servidor.Colecao("sales/comanda_item").Add(JObject.FromObject(new { _id = "velho", comanda = "outra" }));
            classe.DBdml("insert into coml_pedido_itens_excluido (empresa, filial, pedido, id_sales) values (1, 1, '40', 'velho')");

            sales.buscar_comandas(Cnpj);

            // The listed item is removed from the server and its log row deleted, so a later run
            // has nothing left to delete again.
            Assert.Empty(servidor.Colecao("sales/comanda_item"));
            Assert.Equal("0", classe.DBRetornaValor("select to_char(count(*)) from coml_pedido_itens_excluido"));
        }

        [Fact]
        public void PedidoOnlineFaturadoVoltaComSuaNotaEOCanceladoComoCancelado()
        {
            // Two online orders the ERP took in as orders 9701 (invoiced by note 9701) and 9702 (cancelled).
            foreach (string codigo in new[] { "W1", "W2" })
                servidor.Colecao("sales/pedido").Add(JObject.FromObject(new { _id = "id" + codigo, codigo, docto_empresa = Cnpj, status = 4, tipo = "P" }));
            // These inserts use fixed keys, so rows from an earlier run are removed first.
            classe.DBdml("delete from coml_pedido_online where pedido in (9701, 9702)");
            classe.DBdml("delete from coml_nota where nota_fiscal = 9701");
            // DBdml returns false when the statement fails, and DBErro then serves as the
            // assertion message.
            Assert.True(classe.DBdml("insert into coml_pedido_online (empresa, pedido, pedido_cliente, pedido_erp, filial_pedido, situacao) values (1, 9701, 'W1', 9701, 1, 1)"), classe.DBErro);
            Assert.True(classe.DBdml("insert into coml_pedido_online (empresa, pedido, pedido_cliente, pedido_erp, filial_pedido, situacao) values (1, 9702, 'W2', 9702, 1, 1)"), classe.DBErro);
            // Order 9701 has situacao 2 and an issued note; order 9702 has situacao 1 and no note.
            // The test expects these to come back as Faturado and Cancelado.
            Assert.True(classe.DBdml("insert into coml_pedido (empresa, filial, pedido, situacao) values (1, 1, 9701, 2)"), classe.DBErro);
            Assert.True(classe.DBdml("insert into coml_pedido (empresa, filial, pedido, situacao) values (1, 1, 9702, 1)"), classe.DBErro);
            Assert.True(classe.DBdml("insert into coml_nota (empresa, filial, nota_fiscal, serie, pedido, filial_pedido, situacao, emissao) values (1, 1, 9701, '1', 9701, 1, 0, to_date('10/05/2024', 'dd/mm/yyyy'))"), classe.DBErro);

            // Two runs of the timer: the second finds the company's products the first sent.
            sales.envia_pedidos_online(Cnpj);
            sales.envia_pedidos_online(Cnpj);

            JObject faturado = servidor.Colecao("sales/pedido").Single(p => (string)p["codigo"] == "W1");
            JObject cancelado = servidor.Colecao("sales/pedido").Single(p => (string)p["codigo"] == "W2");
            // Reads the five fields by name and joins them, so one assertion shows all of them.
            // The invoiced order ends at status 2, with order and note number 9701.
            Assert.Equal("Faturado|Faturado|9701|9701|2", string.Join("|", new[] { "situacao", "situacao_belvebex", "pedido_belvebex", "nota_fiscal", "status" }.Select(c => (string)faturado[c])));
            // The note's issue date is sent as midnight at UTC-3.
            Assert.Equal(new DateTimeOffset(2024, 5, 10, 0, 0, 0, TimeSpan.FromHours(-3)), (DateTimeOffset)faturado["faturamento"]);
            Assert.Equal("Cancelado|Cancelado|1", (string)cancelado["situacao"] + "|" + (string)cancelado["situacao_belvebex"] + "|" + (string)cancelado["status"]);
            // Removes the seeded note so other tests don't find it.
            classe.DBdml("delete from coml_nota where nota_fiscal = 9701");
        }

        [Fact]
        public void PedidoDoBlingDeHojeEGravadoComClienteNovoEItens()
        {
            // A Bling order dated today, with every amount as a string and the customer's CPF with
            // dots and dash. Its single item is 2 units of P9 at 10.
            servidor.Colecao("bling/pedido").Add(JObject.FromObject(new
            {
                numero = "501", numeroPedidoLoja = "9001", data = DateTime.Today, situacao = "Em Aberto", desconto = "0",
                observacoes = "entregar", valorfrete = "1000", totalprodutos = "2000", totalvenda = "2000",
                cliente = new { nome = "Maria Bling", cnpj = "390.533.447-05", endereco = "Rua A", numero = "10", bairro = "Centro", cep = "80000000", cidade = "Curitiba", uf = "PR", email = "m@x", celular = "4199" },
                transporte = new { cnpj = "", tipo_frete = "R" },
                itens = new[] { new { item = new { codigo = "P9", descricao = "Caneca", descricaoDetalhada = "", quantidade = "2", valorunidade = "10" } } }
            }));
            // Re-selects environment T through the private path before fetching.
            Chama("ambiente_urls", "T");
            ((TextBox)typeof(FormSales).GetField("tbDiasBling", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(sales)).Text = "0";

            // The private tbDiasBling box was set to "0" just above, and the seeded order is dated
            // today.
            sales.buscar_pedidos_bling();

            // The customer is created from the order, with the CPF stored as digits only. The
            // order value is 20, two units at 10.
            Assert.Equal("Maria Bling|39053344705|20", classe.DBRetornaValor(
                "select c.nome || '|' || c.cpf_cnpj || '|' || to_char(p.valor) from coml_pedido p, sist_correntista c where p.pedido = 501 and c.codigo = p.cliente"));
            Assert.Equal("P9|2|20", classe.DBRetornaValor("select produto || '|' || to_char(qtde) || '|' || to_char(valor_item) from coml_pedido_itens where pedido = 501"));
        }

        [Fact]
        public void KitDoBlingVaiPorComponenteESeusItensSomamOPrecoDoKit()
        {
            // KIT1 is one unit of 4901 plus four of E4301. The finally block below removes it even
            // if the fetch throws.
            classe.DBdml("delete from enge_produto_kit where codigo_kit = 'KIT1'");
            Assert.True(classe.DBdml("insert into enge_produto_kit (empresa, filial, codigo_kit, produto, qtde) values (1, 1, 'KIT1', '4901', 1)"), classe.DBErro);
            Assert.True(classe.DBdml("insert into enge_produto_kit (empresa, filial, codigo_kit, produto, qtde) values (1, 1, 'KIT1', 'E4301', 4)"), classe.DBErro);
            servidor.Colecao("bling/pedido").Add(JObject.FromObject(new
            {
                numero = "502", numeroPedidoLoja = "9002", data = DateTime.Today, situacao = "Em Aberto", desconto = "0",
                observacoes = "", valorfrete = "0", totalprodutos = "20000", totalvenda = "20000",
                cliente = new { nome = "Maria Bling", cnpj = "390.533.447-05", endereco = "Rua A", numero = "10", bairro = "Centro", cep = "80000000", cidade = "Curitiba", uf = "PR", email = "m@x", celular = "4199" },
                transporte = new { cnpj = "", tipo_frete = "R" },
                itens = new[] { new { item = new { codigo = "KIT1", descricao = "Kit", descricaoDetalhada = "", quantidade = "2", valorunidade = "100" } } }
            }));
            ((TextBox)typeof(FormSales).GetField("tbDiasBling", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(sales)).Text = "0";

            try
            {
                sales.buscar_pedidos_bling();
            }
            finally
            {
                classe.DBdml("delete from enge_produto_kit where codigo_kit = 'KIT1'");
            }

            // Two kits at 100 give 2 × 1 = 2 units of 4901 and 2 × 4 = 8 of E4301. Each component
            // line carries 100, so their unit prices are 100 / 2 = 50 and 100 / 8 = 12.5, and the
            // two lines sum to the kits' 200.
            Assert.Equal("2|50|100", classe.DBRetornaValor("select to_char(qtde) || '|' || to_char(preco_unitario) || '|' || to_char(valor_item) from coml_pedido_itens where pedido = 502 and produto = '4901'"));
            Assert.Equal("8|12.5|100", classe.DBRetornaValor("select to_char(qtde) || '|' || to_char(preco_unitario) || '|' || to_char(valor_item) from coml_pedido_itens where pedido = 502 and produto = 'E4301'"));
        }

        [Fact]
        public void VendaDaMonetizzeEImportadaUmaVezECanceladaNao()
        {
            // Builds one Monetizze transaction from a code and a status: the sale, the buyer, and
            // a single product with SKU P5.
            Func<string, string, object> venda = (codigo, status) => new
            {
                venda = new { codigo, status, dataInicio = "2024-05-03 10:00:00", valor = "97.00", frete = "0", parcelas = 1 },
                comprador = new { nome = "Joao", cnpj_cpf = "98765432100", email = "j@x", telefone = "11", cep = "", endereco = "Rua B", numero = "5", bairro = "", cidade = "", estado = "" },
                produtos = new[] { new { produto = "123", sku = "P5", nome = "Curso", valor = "97.00", quantidade = "1" } }
            };
            servidor.Colecao("monetizze/transactions").Add(JObject.FromObject(venda("777", "Finalizada")));
            servidor.Colecao("monetizze/transactions").Add(JObject.FromObject(venda("778", "Cancelada")));

            // The fetch runs twice, so the count below also shows that the second run added
            // nothing.
            sales.buscar_pedidos_monetizze();
            sales.buscar_pedidos_monetizze();

            // Only one order: sale 777 is imported once and the cancelled 778 not at all.
            // pedido_internet holds 777, the emission date comes from dataInicio, and the item's
            // product comes from the sku.
            Assert.Equal("1", classe.DBRetornaValor("select to_char(count(*)) from coml_pedido"));
            Assert.Equal("777|03/05/2024|P5", classe.DBRetornaValor(
                "select to_char(p.pedido_internet) || '|' || to_char(p.emissao, 'dd/mm/yyyy') || '|' || i.produto from coml_pedido p, coml_pedido_itens i where i.pedido = p.pedido"));
        }

        /// <summary>The main form's worker for a web store whose fetch fails (its server is down)
        /// shows the error and sets its branch's sincroniza_SALES back to S, so later runs take the
        /// branch again.</summary>
        [Theory]
        [InlineData("bwmonetizze_DoWork", 1240)]
        [InlineData("bwLojaIntegrada_DoWork", 1242)]
        public void BuscaQueFalhaDevolveAFilialAsProximasSincronizacoes(string trabalho, int campo)
        {
            Tela.Abre<FormConsultaPedidoLote>("2174").Close();
            // The parameter (1240 or 1242) is set to 'S' for company 1, branch 1. Any earlier row
            // for the company is deleted first.
            classe.DBdml("delete from sist_parametro_item where empresa = 1 and campo = " + campo);
            Assert.True(classe.DBdml("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, " + campo + ", 'S')"), classe.DBErro);
            // With the server stopped, the worker's fetch fails.
            servidor.Dispose();

            // Calls the worker's DoWork handler on the main form directly, with empty
            // DoWorkEventArgs.
            Tela.Responde(() => Tela.Chama(Belvebex.Default, trabalho, Belvebex.Default, new System.ComponentModel.DoWorkEventArgs(null)));

            // The parameter row is removed before the assertions, so it is gone even when one of
            // them fails.
            classe.DBdml("delete from sist_parametro_item where empresa = 1 and campo = " + campo);
            Assert.Contains(Tela.Mensagens, m => m.Contains("Exception"));
            // nvl turns a null sincroniza_SALES into S, so both null and S pass.
            Assert.Equal("S", classe.DBRetornaValor("select nvl(sincroniza_SALES, 'S') from sist_empresa where empresa = 1 and filial = 1"));
        }
    }
}
