/*
 * Generates the invoicing tree report for May 2031 and checks it with RelatFolhaPagtoTests.Linhas,
 * first its collapsed representative totals and then the fully expanded tree.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1FlexGrid;
using Xunit;

namespace Belvebex.Arvores.Tests
{
    /// <summary>The invoicing tree report (program 217).</summary>
    [Collection("Belvebex")]
    public class RelatNFArvoreTests
    {
        [Fact]
        public void InvoicingTreeGroupsTheNotesByRepresentativeMonthAndClient()
        {
            FormRelatNFArvore tela = Tela.Abre<FormRelatNFArvore>("217");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Tela.Campo<DateTimePicker>(tela, "data_inicial").Value = new DateTime(2031, 5, 1);
            Tela.Campo<DateTimePicker>(tela, "data_final").Value = new DateTime(2031, 5, 31);
            Tela.Clica(tela, "BtGerarConsulta_1_Click");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            var grade = Tela.Campo<C1FlexGrid>(tela, "fg");
            // Representative, month, client and note levels, each with its quantities, sale and note values and share.
            Assert.Equal(new[] { "Total Geral|3|300|310|100", "Representante: Supervisor Teste Fone: 41-3333-0050|1|200|200|66,6666666666666", "Representante: Vendedor Teste Fone: 41-3333-0040|2|100|110|33,3333333333333" },
                RelatFolhaPagtoTests.Linhas(grade, 1, 9, 11, 12, 13));
            // The shares in column 13 come from the sale: 200 of 300 is 66,67% and 100 of 300 is
            // 33,33%. Four expansions then open every level down to the notes.
            for (int i = 0; i < 4; i++)
                Tela.Clica(tela, "bt_expandir_Click");
            string[] linhas = RelatFolhaPagtoTests.Linhas(grade, 1, 6, 9, 11, 12);
            Assert.Equal(11, linhas.Length);
            // Rows 7 and 8 are the month and client under the second representative, each carrying
            // its 2 units, its sale of 100 and its note value of 110.
            Assert.Equal(new[] { "2031/05||2|100|110", "Cliente: Mercado Bom Preço Ltda||2|100|110" }, linhas.Skip(7).Take(2));
            Assert.Equal("|1001|2|100|110", linhas[10]);
            tela.Close();
        }
    }
}
