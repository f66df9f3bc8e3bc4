using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1TrueDBGrid;
using Xunit;

namespace Belvebex.Caixa.Tests
{
    /// <summary>The bank collection places (program 4616): a place moved to another postcode and one added, typed in the grid and saved.</summary>
    [Collection("Belvebex")]
    public class PracaCobrancaTests
    {
        internal static string Valor(string sql) => new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.DBRetornaValor(sql);

        /// <summary>The user clicks Gravar: the focus leaves the grid for the button.</summary>
        private static void ClicaGravar(Form tela)
        {
            Button gravar = Tela.Campo<Control>(tela, "c1PainelPracaCobranca").Controls.OfType<Button>().Single(b => b.Text == "Gravar");
            gravar.Focus();
            Tela.Responde(gravar.PerformClick);
        }

        /// <summary>Gravar clicked: the save's message shows.</summary>
        private static void Grava(Form tela)
        {
            ClicaGravar(tela);
            Assert.Equal(new[] { "Cadastro salvo com sucesso" }, Tela.Mensagens);
        }

        [Fact]
        public void SavesThePlacesTypedInTheGrid()
        {
            Tela.Executa("delete from cont_banco_praca_cobranca where banco in (901, 902) or (banco = 756 and cep = 1310100)");
            Tela.Executa("insert into cont_banco_praca_cobranca (banco, cep) values (901, 89000000)");
            Tela.Executa("insert into cont_banco_praca_cobranca (banco, cep) values (902, 89000200)");
            var tela = Tela.Abre<FormPracaCobranca>("4616");
            var grade = Tela.Campo<C1TrueDBGrid>(tela, "c1TDBGridPracaCobranca");
            int existente = grade.Rows.Cast<DataGridViewRow>().Single(r => r.Cells[0].Value?.ToString() == "901").Index;
            Tela.Digita(grade, existente, "cep", "89010000");

            // The new row's bank list opens under the cell, which keeps the focus: the code is typed there.
            Tela.Clica(grade, grade.Rows.Count - 1, "banco");
            Assert.True(Tela.Campo<C1TrueDBDropdown>(tela, "ComboBanco").Visible);
            Assert.True(grade.ContainsFocus);
            Tela.Digita(grade, grade.CurrentCell.RowIndex, "banco", "756");
            Tela.Digita(grade, grade.CurrentCell.RowIndex, "cep", "1310100");

            // The user clicks Gravar at once.
            Grava(tela);
            Assert.Equal("89010000", Valor("select cast(cep as char(10)) from cont_banco_praca_cobranca where banco = 901"));
            Assert.Equal("1310100", Valor("select cast(cep as char(10)) from cont_banco_praca_cobranca where banco = 756 and cep = 1310100"));

            // A postcode still being typed when Gravar is pressed is saved too.
            Tela.Digita(grade, grade.Rows.Cast<DataGridViewRow>().Single(r => r.Cells[0].Value?.ToString() == "902").Index, "cep", "89010200");
            Tela.Clica(tela, "BtGravarPracaCobranca_Click");
            Assert.Equal(new[] { "Cadastro salvo com sucesso" }, Tela.Mensagens);
            Assert.Equal("89010200", Valor("select cast(cep as char(10)) from cont_banco_praca_cobranca where banco = 902"));
            tela.Close();
        }

        /// <summary>A second click on a place's bank cell edits it and opens the list again: the bank
        /// clicked there goes into the cell, a click on its postcode moves on, and it is saved.</summary>
        [Fact]
        public void ABankPickedForTheCellBeingEditedIsSaved()
        {
            Tela.Executa("delete from cont_banco_praca_cobranca where cep = 89020000");
            Tela.Executa("insert into cont_banco_praca_cobranca (banco, cep) values (341, 89020000)");
            var tela = Tela.Abre<FormPracaCobranca>("4616");
            var grade = Tela.Campo<C1TrueDBGrid>(tela, "c1TDBGridPracaCobranca");
            DataGridView bancos = Tela.Campo<C1TrueDBDropdown>(tela, "ComboBanco");
            int linha = grade.Rows.Cast<DataGridViewRow>().Single(r => r.Cells[1].Value?.ToString() == "89020000").Index;
            Tela.CliqueDoMouse(grade, linha, "banco");
            Tela.CliqueDoMouse(grade, linha, "banco");
            Assert.True(grade.IsCurrentCellInEditMode && bancos.Visible);
            Tela.EscolheNaLista(bancos, "756");
            Tela.CliqueDoMouse(grade, linha, "cep");
            Assert.Equal("CEP", grade.CurrentCell.OwningColumn.DataPropertyName);
            Grava(tela);
            Assert.Equal("756", Valor("select cast(banco as char(10)) from cont_banco_praca_cobranca where cep = 89020000"));
            tela.Close();
        }

        /// <summary>A place typed again with its bank and postcode is refused by the database: the
        /// save shows the error and the screen stays open with the row to mend.</summary>
        [Fact]
        public void ASaveTheDatabaseRefusesShowsItsError()
        {
            Tela.Executa("delete from cont_banco_praca_cobranca where cep = 89030000");
            Tela.Executa("insert into cont_banco_praca_cobranca (banco, cep) values (341, 89030000)");
            var tela = Tela.Abre<FormPracaCobranca>("4616");
            var grade = Tela.Campo<C1TrueDBGrid>(tela, "c1TDBGridPracaCobranca");
            Tela.CliqueDoMouse(grade, grade.Rows.Count - 1, "banco");
            Tela.Digita(grade, grade.CurrentCell.RowIndex, "banco", "341");
            Tela.Digita(grade, grade.CurrentCell.RowIndex, "cep", "89030000");
            ClicaGravar(tela);
            Assert.Contains(Tela.Mensagens, m => m.Contains("Exception"));
            Assert.DoesNotContain("Cadastro salvo com sucesso", Tela.Mensagens);
            Assert.False(tela.IsDisposed);
            Tela.Responde(tela.Close);
        }

        /// <summary>After the save's message, one click into the new row's bank cell gives the grid
        /// the focus: the second place typed there is saved as the first was.</summary>
        [Fact]
        public void AClickAfterTheSaveMessageTypesTheNextPlace()
        {
            Tela.Executa("delete from cont_banco_praca_cobranca where cep in (1310100, 1310200)");
            var tela = Tela.Abre<FormPracaCobranca>("4616");
            var grade = Tela.Campo<C1TrueDBGrid>(tela, "c1TDBGridPracaCobranca");
            foreach (string[] praca in new[] { new[] { "756", "1310100" }, new[] { "341", "1310200" } })
            {
                Tela.CliqueDoMouse(grade, grade.Rows.Count - 1, "banco");
                Assert.True(grade.ContainsFocus);
                Tela.Digita(grade, grade.CurrentCell.RowIndex, "banco", praca[0]);
                Tela.Digita(grade, grade.CurrentCell.RowIndex, "cep", praca[1]);
                Grava(tela);
            }
            Assert.Equal("341", Valor("select cast(banco as char(10)) from cont_banco_praca_cobranca where cep = 1310200"));
            tela.Close();
        }
    }
}
