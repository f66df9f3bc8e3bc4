/*
 * Seeds one order with two items, plus an item with the same order number on another branch. It
 * then exports xrImpPedidoMEA42 to text and counts the lines. Each copy repeats the header, item
 * and total lines, so every expected line must appear exactly three times and the other branch's
 * item never.
 */
using System.Data.OracleClient;
using System.IO;
using System.Linq;
using DevExpress.DataAccess.ConnectionParameters;
using DevExpress.DataAccess.Sql;
using DevExpress.XtraReports.UI;
using Xunit;

namespace _ReportDesign.Relatorios.Tests
{
    public class xrImpPedidoMEA42Tests
    {
        /// <summary>
        /// The test's Oracle connection string, used for the seeding commands and, behind an XPO
        /// provider prefix, for the report's data sources.
        /// </summary>
        private static readonly string Conexao = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.ConexaoString();

        private static void Executa(string sql)
        {
            using (var conexao = new OracleConnection(Conexao))
            {
                conexao.Open();
                new OracleCommand(sql, conexao).ExecuteNonQuery();
            }
        }

        /// <summary>The report prints the order its parameters name three times (one copy per
        /// sub-report), each with its header, one line per item and the order's total.</summary>
        [Fact]
        public void OrderPrintsThreeCopiesWithItsItemsAndTotal()
        {
            // Clears any rows of order 3201 left by an earlier run, removing the items before the
            // order row.
            Executa("delete from coml_pedido_itens where empresa = 1 and filial = 1 and pedido = 3201");
            Executa("delete from coml_pedido where empresa = 1 and filial = 1 and pedido = 3201");
            Executa("insert into coml_pedido (empresa, filial, pedido, cliente, emissao, mesa) values (1, 1, 3201, 10, to_date('05/03/2030', 'DD/MM/YYYY'), 7)");
            Executa("insert into coml_pedido_itens (empresa, filial, pedido, produto, qtde, valor_item) values (1, 1, 3201, 'P1', 2, 30)");
            Executa("insert into coml_pedido_itens (empresa, filial, pedido, produto, qtde, valor_item) values (1, 1, 3201, 'P2', 1, 12.5)");
            // An order of another branch with the same number stays out.
            Executa("delete from coml_pedido_itens where empresa = 1 and filial = 2 and pedido = 3201");
            // This item shares the order number but not the branch. The report query reaches items
            // only through the branch-1 order, so P9 must not print.
            Executa("insert into coml_pedido_itens (empresa, filial, pedido, produto, qtde, valor_item) values (1, 2, 3201, 'P9', 9, 99)");

            var relatorio = new xrImpPedidoMEA42();
            var conexao = new CustomStringConnectionParameters { ConnectionString = "XpoProvider=Oracle;" + Conexao };
            ((SqlDataSource)relatorio.DataSource).ConnectionParameters = conexao;
            // Each sub-report carries its own SqlDataSource, so each one is pointed at the same
            // connection as the main report.
            foreach (XRSubreport via in relatorio.AllControls<XRSubreport>())
                ((SqlDataSource)via.ReportSource.DataSource).ConnectionParameters = conexao;
            relatorio.Parameters.First(p => p.Name == "p_empresa").Value = 1;
            relatorio.Parameters.First(p => p.Name == "p_filial").Value = 1;
            relatorio.Parameters.First(p => p.Name == "p_pedido").Value = 3201;
            string arquivo = Path.GetTempFileName();
            relatorio.ExportToText(arquivo);

            string[] linhas = File.ReadAllLines(arquivo);
            File.Delete(arquivo);
            // lbPedido and lbMesa sit side by side at the same height in the header band, so the
            // text export puts them on one line.
            Assert.Equal(3, linhas.Count(l => l == "Pedido: 3201  Mesa: 7"));
            Assert.Equal(3, linhas.Count(l => l == "Emissão: 05/03/2030"));
            Assert.Equal(3, linhas.Count(l => l.StartsWith("2,00  P1") && l.EndsWith("30,00")));
            // The total is the sum of valor_item, 30 plus 12.5, not quantity times value. The n2
            // format under the machine's culture prints it as 42,50.
            Assert.Equal(3, linhas.Count(l => l == "Total do pedido  42,50"));
            Assert.DoesNotContain(linhas, l => l.Contains("P9"));
        }
    }
}
