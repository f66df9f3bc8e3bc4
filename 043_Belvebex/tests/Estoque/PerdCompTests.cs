using System;
using System.IO;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>The PER/DCOMP IPI credit files (program 9865), written into the chosen folder.</summary>
    [Collection("Belvebex")]
    public class PerdCompTests
    {
        private static string Gera(string botao, DateTime inicio, DateTime fim, string arquivo)
        {
            FormPerdComp tela = Tela.Abre<FormPerdComp>("9865");
            string pasta = Path.Combine(Path.GetTempPath(), "perdcomp-" + Guid.NewGuid().ToString("N")) + Path.DirectorySeparatorChar;
            Directory.CreateDirectory(pasta);
            Tela.Campo<TextBox>(tela, "tbDiretorio").Text = pasta;
            Tela.Campo<DateTimePicker>(tela, "DataInicial_1").Value = inicio;
            Tela.Campo<DateTimePicker>(tela, "DataFinal_1").Value = fim;
            Tela.Clica(tela, botao);
            tela.Close();
            return pasta + arquivo;
        }

        [Fact]
        public void EntryRecordSumsTheMonthsEntriesByCfop()
        {
            string[] linhas = File.ReadAllLines(Gera("BtGerar11_Click", DateTime.Today, DateTime.Today, "DCPREG11RAIPIENT.txt"));
            string linha = Assert.Single(linhas);
            // R11, the branch's CNPJ, yyyymm, 0, the CFOP, then base, IPI, exempt and other in 14 digits.
            Assert.StartsWith("R11", linha);
            Assert.EndsWith(DateTime.Today.ToString("yyyyMM") + "02102" + "00000000100000" + "00000000010000" + "00000000000000" + "00000000000000", linha);

            // March's entries carry no IPI: their CFOP is left out.
            Assert.Empty(File.ReadAllLines(Gera("BtGerar11_Click", new DateTime(2024, 3, 1), new DateTime(2024, 3, 31), "DCPREG11RAIPIENT.txt")));
        }

        [Fact]
        public void DocumentRecordListsTheEntriesWithIpi()
        {
            string linha = Assert.Single(File.ReadAllLines(Gera("BtGerar_Click", DateTime.Today.AddDays(-1), DateTime.Today, "DCPREG13ENT.txt")));
            // R13, the branch's CNPJ, the supplier's, the document, dates of document and entry, the CFOP, then the
            // accounting value and the IPI, in 14 digits.
            Assert.StartsWith("R13", linha);
            string dia = DateTime.Today.ToString("ddMMyyyy");
            Assert.Contains("000004301", linha);
            Assert.EndsWith(dia + dia + "2102" + "00000000110000" + "00000000010000" + "00000000010000", linha);
        }
    }
}
