/*
 * Drives the CT-e form through Tela. A query must fill GdMargemContrib with the period's single
 * freight bill, and an Excel export must keep the long key and the CNPJ as digit strings.
 */
using Belvebex.Telas.Tests;
using Xunit;

namespace _2480.Tests
{
    /// <summary>2480, CT-e in the period, on the rows of db/pending/007_seed.sql and 027_seed.sql.</summary>
    public class Fm2480Tests
    {
        [Fact]
        public void ConsultarListsTheFreightBillsOfThePeriod()
        {
            using (var tela = new Tela(new Fm2480()))
            {
                tela.Clica("BtConsulta");
                // DateTime.Today is joined with the current culture's default format, so the
                // grid's date cell has to render the same way.
                Assert.Equal(new[]
                {
                    "1|" + System.DateTime.Today + "|2480001|1|AUTORIZADA|NORMAL|Mercado Bom Preço Ltda|12345678000190|35000012345678000190570010024800011000000010|950|São Paulo/SP|Campinas/SP|NORMAL|EVENTUAL|"
                }, tela.Linhas("GdMargemContrib"));
            }
        }

        [Fact]
        public void ExcelKeepsTheKeyAndTheCnpjAsTheirDigits()
        {
            using (var tela = new Tela(new Fm2480()))
            {
                tela.Clica("BtConsulta");
                Assert.Contains(tela.Excel(), l => l.Contains("|12345678000190|35000012345678000190570010024800011000000010|"));
                Assert.Equal(new[] { "Relatório exportado com sucesso" }, tela.Mensagens);
            }
        }
    }
}
