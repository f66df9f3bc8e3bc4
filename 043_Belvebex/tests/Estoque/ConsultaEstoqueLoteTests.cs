/*
 * Runs the stock-by-lot query for product E4302 over a date window and reads the results from the
 * produtos_estoque table of the form's data set rather than from the grid. With an 80-day window,
 * only lot L43A comes back, with 12 in stock. Asking for negative stock and widening the window to
 * 100 days adds L43B.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1List;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>The stock by lot query (program 2135).</summary>
    [Collection("Belvebex")]
    public class ConsultaEstoqueLoteTests
    {
        /// <summary>
        /// Results are read from the data set field named ds, so the checks do not depend on the
        /// grid's layout.
        /// </summary>
        private static DataTable Linhas(Form tela) => Tela.Campo<DataSet>(tela, "ds").Tables["produtos_estoque"];

        [Fact]
        public void QueryListsTheLotsInStockExpiringInThePeriod()
        {
            FormConsultaEstoqueLote tela = Tela.Abre<FormConsultaEstoqueLote>("2135");
            Tela.Campo<DateTimePicker>(tela, "DataInicial_1").Value = DateTime.Today;
            Tela.Campo<DateTimePicker>(tela, "DataFinal_1").Value = DateTime.Today.AddDays(80);
            Tela.Campo<C1Combo>(tela, "cbProduto").SelectedValue = "E4302";

            Tela.Clica(tela, "BtConsultar_Click");
            DataRow lote = Linhas(tela).Rows.Cast<DataRow>().Single();
            Assert.Equal("L43A", lote["lote"]);
            Assert.Equal(12m, Convert.ToDecimal(lote["total_em_estoque"]));
            Assert.Equal(10m, Convert.ToDecimal(lote["comprimento"]));

            // Lots with nothing in stock come in when negative stock is asked for; L43B expires after the period.
            Tela.Campo<C1Combo>(tela, "cbEstoqueNegativo").SelectedValue = "S";
            // The wider end date brings L43B, whose expiry falls after day 80, into range.
            Tela.Campo<DateTimePicker>(tela, "DataFinal_1").Value = DateTime.Today.AddDays(100);
            Tela.Clica(tela, "BtConsultar_Click");
            // Lots are sorted before comparing, so the query's row order does not matter.
            Assert.Equal(new[] { "L43A", "L43B" }, Linhas(tela).Rows.Cast<DataRow>().Select(r => (string)r["lote"]).OrderBy(l => l));
            tela.Close();
        }
    }
}
