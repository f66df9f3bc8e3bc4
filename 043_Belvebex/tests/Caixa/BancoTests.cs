/*
 * Exercises the bank register screen against the database. Each test clears its own rows, opens
 * program 4602, types into the dataset or its TrueDB grids, and saves with Tela.Sim answering Yes.
 * It then checks both the messages and the rows read back through PracaCobrancaTests.Valor. Each
 * Sim is reset in a finally, so a failed save leaves no Yes pending for later tests.
 */
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Caixa.Tests
{
    /// <summary>The banks and their CNAB tables (program 4602).</summary>
    [Collection("Belvebex")]
    public class BancoTests
    {
        [Fact]
        public void SavesTheBankTablesNumberingNewRowsPerBank()
        {
            // Bank 1 starts with one kind of title, code 4, and no shipment movements, so the
            // codes the save assigns are known in advance.
            Tela.Executa("delete from cont_especie_titulo where banco = 1");
            Tela.Executa("delete from cont_movto_remessa where banco = 1");
            Tela.Executa("insert into cont_especie_titulo (banco, codigo, descricao) values (1, 4, 'Duplicata')");
            var tela = Tela.Abre<FormBanco>("4602");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            DataSet ds = Tela.Campo<DataSet>(tela, "ds");
            // The first bank is the current one; its kinds of title are loaded with it.
            Assert.Single(ds.Tables["cont_especie_titulo"].Rows);
            // The new rows are added without a code, so the save has to number them.
            foreach (string descricao in new[] { "Nota promissória", "Cheque" })
            {
                DataRow especie = ds.Tables["cont_especie_titulo"].NewRow();
                especie["descricao"] = descricao;
                ds.Tables["cont_especie_titulo"].Rows.Add(especie);
            }
            DataRow remessa = ds.Tables["cont_movto_remessa"].NewRow();
            remessa["descricao"] = "Entrada de títulos";
            ds.Tables["cont_movto_remessa"].Rows.Add(remessa);

            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "BtGravar_Click");
            }
            finally
            {
                Tela.Sim = false;
            }
            Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
            // New kinds continue after the highest code of the same bank: 4 exists, so Nota
            // promissória gets 5 and Cheque gets 6. The movement table, empty for bank 1, starts
            // at 1.
            Assert.Equal("4 Duplicata,5 Nota promissória,6 Cheque",
                PracaCobrancaTests.Valor("select group_concat(codigo || ' ' || descricao order by codigo separator ',') from cont_especie_titulo where banco = 1"));
            Assert.Equal("1 Entrada de títulos", PracaCobrancaTests.Valor("select codigo || ' ' || descricao from cont_movto_remessa where banco = 1"));
            // The save reloads the screen from the database.
            Assert.Equal(3, ds.Tables["cont_especie_titulo"].Rows.Count);
            // After the reload there are no pending changes, so the dataset holds exactly what was
            // saved.
            Assert.Null(ds.GetChanges());
            tela.Close();
        }

        /// <summary>A click on the banks grid's new row, a description typed there and the save: the
        /// new bank gets the next code.</summary>
        [Fact]
        public void ANewBankTypedOnTheNewRowIsSavedWithTheNextCode()
        {
            Tela.Executa("delete from cont_banco where descricao = 'Banco da linha nova'");
            // The next code is read before the screen opens as max(codigo) + 1, or 1 on an empty
            // table, and is turned to text so it can be compared with the saved code.
            string proximo = PracaCobrancaTests.Valor("select nvl(max(codigo), 0) + 1 || '' from cont_banco");
            var tela = Tela.Abre<FormBanco>("4602");
            var grade = Tela.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(tela, "c1TDBGridContBanco");
            // The grid's last row is its new row, and typing a description there creates the bank.
            Tela.Responde(() => Tela.Digita(grade, grade.Rows.Count - 1, "descricao", "Banco da linha nova"));
            Assert.Empty(Tela.Mensagens);

            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "BtGravar_Click");
            }
            finally
            {
                Tela.Sim = false;
            }
            Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
            Assert.Equal(proximo, PracaCobrancaTests.Valor("select codigo || '' from cont_banco where descricao = 'Banco da linha nova'"));
            tela.Close();
            Tela.Executa("delete from cont_banco where descricao = 'Banco da linha nova'");
        }

        /// <summary>Two banks typed on the new row and saved one after the other, the second clicked
        /// into after the first's message: each gets the next code.</summary>
        [Fact]
        public void ASecondBankIsTypedAfterTheFirstOnesMessage()
        {
            Tela.Executa("delete from cont_banco where descricao like 'Banco seguinte %'");
            // Two saves in a row must give proximo and proximo + 1; for example, 7 and 8 when the
            // highest code was 6.
            int proximo = int.Parse(PracaCobrancaTests.Valor("select nvl(max(codigo), 0) + 1 || '' from cont_banco"));
            var tela = Tela.Abre<FormBanco>("4602");
            var grade = Tela.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(tela, "c1TDBGridContBanco");
            Button gravar = Tela.Campo<Control>(tela, "painelNavegaBanco").Controls.OfType<Button>().Single(b => b.Text == "Gravar");
            Tela.Sim = true;
            try
            {
                foreach (string descricao in new[] { "Banco seguinte 1", "Banco seguinte 2" })
                {
                    // Each pass clicks the new row with the mouse and requires the grid to hold
                    // focus before typing.
                    Tela.Responde(() => Tela.CliqueDoMouse(grade, grade.Rows.Count - 1, "descricao"));
                    Assert.True(grade.ContainsFocus);
                    Tela.Responde(() => Tela.Digita(grade, grade.CurrentCell.RowIndex, "descricao", descricao));
                    // Focus moves to the Gravar button before its click, as a real mouse click
                    // would move it, so the grid is left before the save runs.
                    gravar.Focus();
                    Tela.Responde(gravar.PerformClick);
                    Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
                }
            }
            finally
            {
                Tela.Sim = false;
            }
            Assert.Equal(proximo + "," + (proximo + 1), PracaCobrancaTests.Valor("select group_concat(codigo order by codigo separator ',') from cont_banco where descricao like 'Banco seguinte %'"));
            tela.Close();
            Tela.Executa("delete from cont_banco where descricao like 'Banco seguinte %'");
        }

        /// <summary>A shipment movement typed under the first bank, then a click on the next bank and
        /// Yes to the save question: the movement is saved for the bank it was typed under.</summary>
        [Fact]
        public void RowsSavedOnLeavingABankGoToTheBankLeft()
        {
            Tela.Executa("delete from cont_movto_remessa where descricao = 'Remessa do banco deixado'");
            var tela = Tela.Abre<FormBanco>("4602");
            var bancos = Tela.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(tela, "c1TDBGridContBanco");
            var remessas = Tela.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(tela, "c1TDBGridContMovtoRemessa");
            // The first bank's code, from cell 0,0, is the bank the movement is typed under.
            string deixado = System.Convert.ToString(bancos[0, 0]);
            Tela.Campo<TabControl>(tela, "TabGeral").SelectedTab = Tela.Campo<TabPage>(tela, "GuiaMovtoRemessas");
            // DoEvents lets the tab change finish before the movement grid is clicked.
            Application.DoEvents();
            Tela.Responde(() => Tela.CliqueDoMouse(remessas, remessas.Rows.Count - 1, "descricao"));
            Tela.Responde(() => Tela.Digita(remessas, remessas.CurrentCell.RowIndex, "descricao", "Remessa do banco deixado"));

            Tela.Sim = true;
            try
            {
                // Clicking the second bank while Sim is true answers Yes to the save question
                // raised on leaving the first bank.
                Tela.Responde(() => Tela.CliqueDoMouse(bancos, 1, "descricao"));
            }
            finally
            {
                Tela.Sim = false;
            }
            Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
            // The grid ends on the clicked row 1, yet the movement carries the bank that was left,
            // not the new current one.
            Assert.Equal(1, bancos.Row);
            Assert.Equal(deixado, PracaCobrancaTests.Valor("select banco || '' from cont_movto_remessa where descricao = 'Remessa do banco deixado'"));
            tela.Close();
            Tela.Executa("delete from cont_movto_remessa where descricao = 'Remessa do banco deixado'");
        }

        /// <summary>A shipment movement and a rejection reason without its code typed under the first
        /// bank, then the save: it stops at the missing code and what was typed stays on screen.</summary>
        [Fact]
        public void ASaveStoppedByAMissingRejectionCodeKeepsWhatWasTyped()
        {
            var tela = Tela.Abre<FormBanco>("4602");
            var guias = Tela.Campo<TabControl>(tela, "TabGeral");
            var remessas = Tela.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(tela, "c1TDBGridContMovtoRemessa");
            var rejeicoes = Tela.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(tela, "c1TDBGridCrecMotivoRejeicao");
            guias.SelectedTab = Tela.Campo<TabPage>(tela, "GuiaMovtoRemessas");
            Application.DoEvents();
            // A movement and then a rejection reason are typed, each on its own tab; the reason
            // has a description but no code.
            Tela.Responde(() => Tela.CliqueDoMouse(remessas, remessas.Rows.Count - 1, "descricao"));
            Tela.Responde(() => Tela.Digita(remessas, remessas.CurrentCell.RowIndex, "descricao", "Remessa não gravada"));
            guias.SelectedTab = Tela.Campo<TabPage>(tela, "GuiaMotivoRejeicoes");
            Application.DoEvents();
            Tela.Responde(() => Tela.CliqueDoMouse(rejeicoes, rejeicoes.Rows.Count - 1, "descricao"));
            Tela.Responde(() => Tela.Digita(rejeicoes, rejeicoes.CurrentCell.RowIndex, "descricao", "Rejeição sem código"));

            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "BtGravar_Click");
            }
            finally
            {
                Tela.Sim = false;
            }
            // The save stops with the missing-code message, and the typed movement is still in the
            // dataset rather than discarded.
            Assert.Contains("Você precisa informar o código da rejeição. O cadastro não foi salvo.", Tela.Mensagens);
            Assert.Contains(Tela.Campo<DataSet>(tela, "ds").Tables["cont_movto_remessa"].Rows.Cast<DataRow>(), r => System.Convert.ToString(r["descricao"]) == "Remessa não gravada");
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void PrintsAGridToItsPreview()
        {
            var tela = Tela.Abre<FormBanco>("4602");
            // Earlier prints are cleared so that only the preview from this click is counted.
            Tela.Impressoes.Clear();
            Tela.Clica(tela, "BtImprimirEspecieTitulos_Click");
            Assert.Single(Tela.Impressoes);
            tela.Close();
        }
    }
}
