using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>The incoming invoice entry (program 9862): the slip button's account choice.</summary>
    [Collection("Belvebex")]
    public class EntradaNotaTests
    {
        [Fact]
        public void BoletoOffersTheCompanysCollectionAccountsAndStopsWithoutAChoice()
        {
            FormEntradaNota tela = Tela.Abre<FormEntradaNota>("9862");
            string[] contas = null;
            Tela.Dialogo = f =>
            {
                if (!(f is FormGrade) || !f.Visible)
                    return false;
                contas = Tela.Campo<DataSet>(f, "ds").Tables["grade"].Rows.Cast<DataRow>().Select(r => Convert.ToString(r["codigo"])).ToArray();
                f.Close();
                return true;
            };
            try
            {
                Tela.Clica(tela, "btBoleto_Click");
            }
            finally
            {
                Tela.Dialogo = f => false;
            }

            // Only accounts with a bank code (cnb) other than 0 can issue slips.
            Assert.Equal(new[] { "2", "3" }, contas.OrderBy(c => c));
            Assert.Equal(new[] { "Nenhuma conta selecionada" }, Tela.Mensagens);
            Tela.Responde(tela.Close);
        }
    }
}
