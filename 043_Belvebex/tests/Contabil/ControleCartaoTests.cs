/*
 * Drives the card receipts screen as a user would and checks both its grid and the crec_cartao
 * rows it saves. Each test deletes and reinserts receipts 9001 and 9002, opens the screen, and
 * reaches the form's "cartao" table and grid through Tela's field lookups. Edits go through Digita
 * or Tela's mouse and typing helpers. Saves go through the Gravar handler or button. Valor reads
 * back what reached the database. Tela.Sim is shared by every test in the collection, so each test
 * that sets it to answer Yes clears it again.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1TrueDBGrid;
using Xunit;

namespace Belvebex.Contabil.Tests
{
    /// <summary>The card receipts control (program 232), opened by number as the cash flow opens it by name.</summary>
    [Collection("Belvebex")]
    public class ControleCartaoTests
    {
        /// <summary>
        /// Runs a query on a new "BELVEBEX" session and returns its single value as text, so the
        /// tests can see what the screen really saved apart from the form's own table.
        /// </summary>
        internal static string Valor(string sql) => new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.DBRetornaValor(sql);

        /// <summary>
        /// Types into one grid cell in the order a user's edit takes. It focuses the grid, moves to
        /// the cell, opens its editor and sets the text, then marks the cell dirty so that EndEdit
        /// commits it to the bound row.
        /// </summary>
        private static void Digita(C1TrueDBGrid grade, int linha, string coluna, string texto)
        {
            grade.Focus();
            grade.CurrentCell = grade.Rows[linha].Cells[coluna];
            grade.BeginEdit(false);
            grade.EditingControl.Text = texto;
            grade.NotifyCurrentCellDirty(true);
            grade.EndEdit();
            // The user then leaves the row, which ends its edit.
            grade.BindingContext[grade.DataSource, grade.DataMember].EndCurrentEdit();
        }

        [Fact]
        public void CardReceiptIsCreditedOnlyWithItsAccountAndFee()
        {
            // The card receipts of the seed, laid again: other parts' tests clear the table.
            Tela.Executa("delete from crec_cartao where empresa = 1 and codigo in (9001, 9002)");
            // Receipt 9001 has no fee, so its received value starts at 0; 9002 carries a fee of 2
            // on a payment of 50.
            Tela.Executa("insert into crec_cartao (empresa, filial, codigo, data, data_prevista, tipo, cliente, titulo, nota_fiscal, valor_pagto) values (1, 1, 9001, to_date('05/03/2019','dd/mm/yyyy'), to_date('05/04/2019','dd/mm/yyyy'), 'C', 10, 'CT-9001', 9001, 100)");
            Tela.Executa("insert into crec_cartao (empresa, filial, codigo, data, data_prevista, tipo, cliente, titulo, nota_fiscal, valor_pagto, valor_taxa) values (1, 1, 9002, to_date('06/03/2019','dd/mm/yyyy'), to_date('07/03/2019','dd/mm/yyyy'), 'D', 10, 'CT-9002', 9002, 50, 2)");
            FormControleCartao tela = Tela.Abre<FormControleCartao>("232");
            // Opening must raise no message; if one appears, the assertion shows the whole list.
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            DataTable cartao = Tela.Campo<DataSet>(tela, "ds").Tables["cartao"];
            var grade = Tela.Campo<C1TrueDBGrid>(tela, "c1TDBGridCadastro");
            // The row's index in the table is also used as its row in the grid, both by the reads
            // below and by Digita.
            int linha = cartao.Rows.IndexOf(cartao.Select("codigo = 9001").Single());
            // Received is the payment less the fee, and nothing while the fee is missing.
            Assert.Equal(48m, Convert.ToDecimal(cartao.Select("codigo = 9002").Single()["valor_recebido"]));
            Assert.Equal(0m, Convert.ToDecimal(cartao.Rows[linha]["valor_recebido"]));
            // Totals are in the current culture's currency format. Sales are 100 + 50 = 150, fees
            // are only 9002's 2, and to receive is only 9002's 48, since 9001 has no fee yet.
            Assert.Equal(new[] { 150d.ToString("c"), 2d.ToString("c"), 48d.ToString("c") },
                new[] { "TxtValorVendas", "TxtValorTaxas", "TxtValorReceber" }.Select(t => Tela.Campo<TextBox>(tela, t).Text));

            // Typing the fee works out what is received; choosing the account stamps the session's branch.
            Digita(grade, linha, "valor_taxa", "3");
            // A payment of 100 less the typed fee of 3 gives 97.
            Assert.Equal(97d, Convert.ToDouble(cartao.Rows[linha]["valor_recebido"]));

            // A credit date without its account is refused and nothing is written.
            cartao.Rows[linha]["data_credito"] = new DateTime(2019, 4, 5);
            // Sim answers Yes to the screen's questions, so the save goes on to its checks.
            Tela.Sim = true;
            Tela.Clica(tela, "bt_gravar_Click");
            Assert.Contains("Favor corrigir os erros para então efetuar a gravação", Tela.Mensagens);
            // The refusal is also marked on the row itself, as the error of column index 13.
            Assert.Equal("Falta informar a conta", cartao.Rows[linha].GetColumnError(13));
            // The credit date set in the form did not reach the table: the database still has none
            // for 9001.
            Assert.Equal("", Valor("select to_char(data_credito, 'dd/mm/yyyy') from crec_cartao where empresa = 1 and codigo = 9001"));

            // Choosing account 2 fills filial_conta with 1, the session's branch.
            Digita(grade, linha, "conta", "2");
            Assert.Equal(1, Convert.ToInt32(cartao.Rows[linha]["filial_conta"]));
            Tela.Clica(tela, "bt_gravar_Click");
            // Cleared right after the save, so what follows runs without automatic Yes answers.
            Tela.Sim = false;
            Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
            // Credit date, fee, account and branch are read back as one string from the saved row.
            Assert.Equal("05/04/2019 3 2 1", Valor("select to_char(data_credito, 'dd/mm/yyyy') || ' ' || to_char(valor_taxa) || ' ' || to_char(conta) || ' ' || to_char(filial_conta) from crec_cartao where empresa = 1 and codigo = 9001"));
            // The credited receipt leaves the list; the other stays.
            Assert.Empty(cartao.Select("codigo = 9001"));
            Assert.Single(cartao.Select("codigo = 9002"));
            tela.Close();
        }

        /// <summary>Two fees typed and saved one after the other, the second clicked into after the
        /// first's message: Gravar takes each from the grid.</summary>
        [Fact]
        public void ASecondFeeIsTypedAfterTheFirstOnesMessage()
        {
            Tela.Executa("delete from crec_cartao where empresa = 1 and codigo in (9001, 9002)");
            Tela.Executa("insert into crec_cartao (empresa, filial, codigo, data, data_prevista, tipo, cliente, titulo, nota_fiscal, valor_pagto) values (1, 1, 9001, to_date('05/03/2019','dd/mm/yyyy'), to_date('05/04/2019','dd/mm/yyyy'), 'C', 10, 'CT-9001', 9001, 100)");
            Tela.Executa("insert into crec_cartao (empresa, filial, codigo, data, data_prevista, tipo, cliente, titulo, nota_fiscal, valor_pagto) values (1, 1, 9002, to_date('06/03/2019','dd/mm/yyyy'), to_date('07/03/2019','dd/mm/yyyy'), 'D', 10, 'CT-9002', 9002, 50)");
            FormControleCartao tela = Tela.Abre<FormControleCartao>("232");
            DataTable cartao = Tela.Campo<DataSet>(tela, "ds").Tables["cartao"];
            var grade = Tela.Campo<C1TrueDBGrid>(tela, "c1TDBGridCadastro");
            Button gravar = Tela.Campo<Button>(tela, "bt_gravar");
            // Both saves' confirmations are answered Yes, and the finally block clears Sim even if
            // an assertion inside the loop fails.
            Tela.Sim = true;
            try
            {
                foreach (string codigo in new[] { "9001", "9002" })
                {
                    // The row index is looked up on each pass, from the table as it stands after
                    // the previous save.
                    int linha = cartao.Rows.IndexOf(cartao.Select("codigo = " + codigo).Single());
                    // Clicks the fee cell as a mouse would; the grid must then hold focus for the
                    // typing to land in it.
                    Tela.CliqueDoMouse(grade, linha, "valor_taxa");
                    Assert.True(grade.ContainsFocus);
                    // The last digit of the code becomes the fee: 1 for 9001 and 2 for 9002.
                    Tela.Digita(grade, linha, "valor_taxa", codigo.Substring(3));
                    // Focus moves to the button before the click, as a real click would take it
                    // off the grid.
                    gravar.Focus();
                    Tela.Responde(gravar.PerformClick);
                    Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
                }
            }
            finally
            {
                Tela.Sim = false;
            }
            // Both fees reached the database in code order as "1 2", so the second save took the
            // value typed after the first save's message.
            Assert.Equal("1 2", Valor("select group_concat(to_char(valor_taxa) order by codigo separator ' ') from crec_cartao where empresa = 1 and codigo in (9001, 9002)"));
            tela.Close();
        }

        /// <summary>Closing with a credit date but no account: the save asked for is refused, so the
        /// screen stays open with what was typed; answering No then closes it.</summary>
        [Fact]
        public void ClosingWithARefusedSaveKeepsTheScreenAndItsEdits()
        {
            Tela.Executa("delete from crec_cartao where empresa = 1 and codigo in (9001, 9002)");
            Tela.Executa("insert into crec_cartao (empresa, filial, codigo, data, data_prevista, tipo, cliente, titulo, nota_fiscal, valor_pagto) values (1, 1, 9001, to_date('05/03/2019','dd/mm/yyyy'), to_date('05/04/2019','dd/mm/yyyy'), 'C', 10, 'CT-9001', 9001, 100)");
            FormControleCartao tela = Tela.Abre<FormControleCartao>("232");
            DataTable cartao = Tela.Campo<DataSet>(tela, "ds").Tables["cartao"];
            var grade = Tela.Campo<C1TrueDBGrid>(tela, "c1TDBGridCadastro");
            int linha = cartao.Rows.IndexOf(cartao.Select("codigo = 9001").Single());
            // The fee and a credit date are typed, but no account is chosen.
            Digita(grade, linha, "valor_taxa", "3");
            Digita(grade, linha, "data_credito", "05/04/2019");
            Tela.Sim = true;
            try
            {
                // Closing with Sim set answers Yes to saving, and that save is refused for the
                // missing account.
                Tela.Responde(tela.Close);
            }
            finally
            {
                Tela.Sim = false;
            }
            Assert.Contains("Favor corrigir os erros para então efetuar a gravação", Tela.Mensagens);
            // The refused save keeps the form open, with the typed fee still in its row.
            Assert.False(tela.IsDisposed);
            Assert.Equal(3d, Convert.ToDouble(cartao.Rows[linha]["valor_taxa"]));
            // With Sim cleared, the save question is answered No and the form closes without
            // saving.
            Tela.Responde(tela.Close);
            Assert.True(tela.IsDisposed);
        }
    }
}
