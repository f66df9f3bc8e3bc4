using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Windows.Forms;
using Newtonsoft.Json.Linq;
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
        private const string Cnpj = "11222333000181";
        private readonly Servidor servidor;
        // ReadXml opens <StartupPath>\parametros.xml as <StartupPath>/parametros.xml under Mono.
        private readonly string parametros = Path.Combine(Application.StartupPath, "parametros.xml");
        private readonly FormSales sales = new FormSales();
        private readonly ClasseBelvebex.ClasseBelvebex classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        public IntegracoesTests()
        {
            var livre = new TcpListener(IPAddress.Loopback, 0);
            livre.Start();
            int porta = ((IPEndPoint)livre.LocalEndpoint).Port;
            livre.Stop();
            servidor = new Servidor(porta, null);
            string url = "http://127.0.0.1:" + porta + "/";
            File.WriteAllText(parametros, "<parametros><UrlSales><valor>" + url + "</valor></UrlSales><UrlBling><valor>" + url +
                "bling/Api/v2/</valor></UrlBling><UrlMonetizze><valor>" + url + "monetizze/</valor></UrlMonetizze></parametros>");
            sales._empresa = 1;
            sales._filial = 1;
            sales._usuario = 1;
            sales.cnpj_empresa = Cnpj;
            sales.Sessao = "BELVEBEX";
            sales.Classe.Sessao = "BELVEBEX";
            sales.ambiente_urls("T");
            classe.DBdml("delete from coml_pedido_itens");
            classe.DBdml("delete from coml_pedido");
            classe.DBdml("delete from coml_pedido_itens_excluido");
        }

        public void Dispose()
        {
            servidor.Dispose();
            File.Delete(parametros);
        }

        private void Chama(string metodo, params object[] argumentos)
        {
            typeof(FormSales).GetMethod(metodo, BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance).Invoke(sales, argumentos);
        }

        [Fact]
        public void ComandaAbertaViraPedidoComOsAdicionaisNoPrecoEVoltaAoStatusDoPedido()
        {
            servidor.Colecao("sales/comanda").Add(JObject.FromObject(new { _id = "c1", codigo = "", comanda = 7, status = 0, docto_empresa = Cnpj }));
            servidor.Colecao("sales/comanda_item").Add(JObject.FromObject(new
            {
                _id = "i1", comanda = "c1", enviado = "S", impresso = "N", produto_codigo = "P1", descricao = "Pizza",
                quantidade = 3.0, valor_unitario = 10.0, valor_adicionais = 1.0, valor_total = 31.0, sequencia = 1
            }));

            sales.buscar_comandas(Cnpj);

            Assert.Equal("7", classe.DBRetornaValor("select to_char(mesa) from coml_pedido where empresa = 1 and filial = 1"));
            Assert.Equal("10.33|3|i1", classe.DBRetornaValor("select to_char(preco_unitario) || '|' || to_char(qtde) || '|' || id_sales from coml_pedido_itens where produto = 'P1'"));
            Assert.Equal("31", classe.DBRetornaValor("select to_char(valor) from coml_pedido"));
            Assert.Equal(0, (int)servidor.Colecao("sales/comanda")[0]["status"]);
            Assert.Equal(classe.DBRetornaValor("select to_char(pedido) from coml_pedido"), (string)servidor.Colecao("sales/comanda")[0]["codigo"]);
        }

        [Fact]
        public void ItemExcluidoNoPedidoEApagadoNoSalesUmaVezSo()
        {
            servidor.Colecao("sales/comanda").Add(JObject.FromObject(new { _id = "c2", codigo = "40", comanda = 3, status = 0, docto_empresa = Cnpj }));
            servidor.Colecao("sales/comanda_item").Add(JObject.FromObject(new { _id = "velho", comanda = "outra" }));
            classe.DBdml("insert into coml_pedido_itens_excluido (empresa, filial, pedido, id_sales) values (1, 1, '40', 'velho')");

            sales.buscar_comandas(Cnpj);

            Assert.Empty(servidor.Colecao("sales/comanda_item"));
            Assert.Equal("0", classe.DBRetornaValor("select to_char(count(*)) from coml_pedido_itens_excluido"));
        }

        [Fact]
        public void PedidoDoBlingDeHojeEGravadoComClienteNovoEItens()
        {
            servidor.Colecao("bling/pedido").Add(JObject.FromObject(new
            {
                numero = "501", numeroPedidoLoja = "9001", data = DateTime.Today, situacao = "Em Aberto", desconto = "0",
                observacoes = "entregar", valorfrete = "1000", totalprodutos = "2000", totalvenda = "2000",
                cliente = new { nome = "Maria Bling", cnpj = "529.982.247-25", endereco = "Rua A", numero = "10", bairro = "Centro", cep = "80000000", cidade = "Curitiba", uf = "PR", email = "m@x", celular = "4199" },
                transporte = new { cnpj = "", tipo_frete = "R" },
                itens = new[] { new { item = new { codigo = "P9", descricao = "Caneca", descricaoDetalhada = "", quantidade = "2", valorunidade = "10" } } }
            }));
            Chama("ambiente_urls", "T");
            ((TextBox)typeof(FormSales).GetField("tbDiasBling", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(sales)).Text = "0";

            sales.buscar_pedidos_bling();

            Assert.Equal("Maria Bling|52998224725|20", classe.DBRetornaValor(
                "select c.nome || '|' || c.cpf_cnpj || '|' || to_char(p.valor) from coml_pedido p, sist_correntista c where p.pedido = 501 and c.codigo = p.cliente"));
            Assert.Equal("P9|2|20", classe.DBRetornaValor("select produto || '|' || to_char(qtde) || '|' || to_char(valor_item) from coml_pedido_itens where pedido = 501"));
        }

        [Fact]
        public void VendaDaMonetizzeEImportadaUmaVezECanceladaNao()
        {
            Func<string, string, object> venda = (codigo, status) => new
            {
                venda = new { codigo, status, dataInicio = "2024-05-03 10:00:00", valor = "97.00", frete = "0", parcelas = 1 },
                comprador = new { nome = "Joao", cnpj_cpf = "98765432100", email = "j@x", telefone = "11", cep = "", endereco = "Rua B", numero = "5", bairro = "", cidade = "", estado = "" },
                produtos = new[] { new { produto = "123", sku = "P5", nome = "Curso", valor = "97.00", quantidade = "1" } }
            };
            servidor.Colecao("monetizze/transactions").Add(JObject.FromObject(venda("777", "Finalizada")));
            servidor.Colecao("monetizze/transactions").Add(JObject.FromObject(venda("778", "Cancelada")));

            sales.buscar_pedidos_monetizze();
            sales.buscar_pedidos_monetizze();

            Assert.Equal("1", classe.DBRetornaValor("select to_char(count(*)) from coml_pedido"));
            Assert.Equal("777|03/05/2024|P5", classe.DBRetornaValor(
                "select to_char(p.pedido_internet) || '|' || to_char(p.emissao, 'dd/mm/yyyy') || '|' || i.produto from coml_pedido p, coml_pedido_itens i where i.pedido = p.pedido"));
        }
    }
}
