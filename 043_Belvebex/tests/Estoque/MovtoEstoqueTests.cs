/*
 * Runs the stock movement query for product E4301 over the last 30 days and checks the rows the
 * form leaves in produtos_estoque. It then narrows the same open screen twice, first by movement
 * type and then by history text. The movement combo is set back to -1 before the history text is
 * typed, so only one filter changes between the two narrowed queries.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1List;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>The stock movement query (program 143).</summary>
    [Collection("Belvebex")]
    public class MovtoEstoqueTests
    {
        private static DataTable Linhas(Form tela) => Tela.Campo<DataSet>(tela, "ds").Tables["produtos_estoque"];

        [Fact]
        public void QueryListsTheProductsMovementsByTypeAndHistory()
        {
            FormConsultaMovtoEstoque tela = Tela.Abre<FormConsultaMovtoEstoque>("143");
            Tela.Campo<DateTimePicker>(tela, "DataInicial_1").Value = DateTime.Today.AddDays(-30);
            Tela.Campo<C1Combo>(tela, "cbProduto").SelectedValue = "E4301";

            Tela.Clica(tela, "BtConsultar_Click");
            var linhas = Linhas(tela).Rows.Cast<DataRow>().ToList();
            // The entry row comes before the exit row, so index 0 is the entry and index 1 the
            // exit in the checks below.
            Assert.Equal(new[] { "E", "S" }, linhas.Select(r => (string)r["tipo_movto"]));
            // Valor is the entry's value on the entry and the exit's value on the exit.
            Assert.Equal(new[] { 1000m, 300m }, linhas.Select(r => Convert.ToDecimal(r["valor"])));
            Assert.Equal("Entrada por ajuste - Estoque Almoxarifado", linhas[0]["historico"]);
            // On the exit row both the balance after the movement and the current quantity are 70.
            Assert.Equal(70m, Convert.ToDecimal(linhas[1]["qtde_saldo"]));
            Assert.Equal(70m, Convert.ToDecimal(linhas[1]["qtde_atual"]));
            Assert.Equal("43-Pilha das tintas", linhas[1]["pilha1"]);

            Tela.Campo<C1Combo>(tela, "cbMovimento").SelectedValue = "2";
            Tela.Clica(tela, "BtConsultar_Click");
            // With cbMovimento at "2", only the REQ43 row remains, and Single fails if more than
            // one row matches.
            Assert.Equal("REQ43", Linhas(tela).Rows.Cast<DataRow>().Single()["documento"]);

            Tela.Campo<C1Combo>(tela, "cbMovimento").SelectedValue = "-1";
            Tela.Campo<TextBox>(tela, "tbHistorico").Text = "entrada";
            Tela.Clica(tela, "BtConsultar_Click");
            // The text "entrada" matches only the NF4301 entry's history, "Entrada por ajuste".
            Assert.Equal("NF4301", Linhas(tela).Rows.Cast<DataRow>().Single()["documento"]);
            tela.Close();
        }
    }
}
