/*
 * Drives the incoming invoice entry screen against the database. Valida types a field and calls
 * its Validating handler the way leaving the field would, and Lanca builds and saves a whole
 * entry. The shared Banco session then reads back admm_aviso, admm_aviso_itens, cpag_titulo and
 * the stock function. Message boxes go through Tela.Responde and Tela.Sim, and the Tela.Dialogo
 * hook is reset in a finally block so later tests see no hook. Each test that saves uses its own
 * invoice number.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>
    /// The incoming invoice entry (program 9862): supplier 986200 and products EN01 and EN02 of
    /// db/pending/043en_seed.sql; the slip button's account choice.
    /// </summary>
    [Collection("Belvebex")]
    public class EntradaNotaTests
    {
        [Fact]
        public void BoletoOffersTheCompanysCollectionAccountsAndStopsWithoutAChoice()
        {
            FormEntradaNota tela = Tela.Abre<FormEntradaNota>("9862");
            // contas stays null unless the hook meets a visible FormGrade, so the OrderBy below
            // fails the test if the account grid never shows.
            string[] contas = null;
            Tela.Dialogo = f =>
            {
                // Any other form, or a FormGrade not yet visible, is passed over. For the grid,
                // the hook copies the codigo column and closes it without a choice, which leads to
                // the no-account message checked below.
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
                // Reset even when the click throws, so a later dialog in another test is not
                // captured by this hook.
                Tela.Dialogo = f => false;
            }

            // Only accounts with a bank code (cnb) other than 0 can issue slips.
            Assert.Equal(new[] { "2", "3" }, contas.OrderBy(c => c));
            Assert.Equal(new[] { "Nenhuma conta selecionada" }, Tela.Mensagens);
            Tela.Responde(tela.Close);
        }

        /// <summary>
        /// One session object serves every database read in this class.
        /// </summary>
        private static readonly ClasseBelvebex.ClasseBelvebex Banco = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        private static void Valida(Form tela, string campo, string texto)
        {
            Tela.Campo<Control>(tela, campo).Text = texto;
            // The handler gets a fresh CancelEventArgs and runs inside Tela.Responde, like every
            // call here that may raise a message box.
            Tela.Responde(() => Tela.Chama(tela, campo + "_Validating", tela, new System.ComponentModel.CancelEventArgs()));
        }

        /// <summary>A new entry of invoice nota from the supplier's CNPJ, two items and two instalments, saved.</summary>
        private static FormEntradaNota Lanca(string nota)
        {
            FormEntradaNota tela = Tela.Abre<FormEntradaNota>("9862");
            Tela.Clica(tela, "btNovonota_Click");
            // Validating the CNPJ fills the supplier fields; the refusal test below shows they
            // stay empty for an unknown CNPJ.
            Valida(tela, "pdCPFCNPJ", "98620001000133");
            // Invoice, series and instalments are typed without calling any Validating handler.
            Tela.Campo<Control>(tela, "pdNotaFiscal").Text = nota;
            Tela.Campo<Control>(tela, "pdSerie").Text = "1";
            Tela.Campo<Control>(tela, "pdParcelas").Text = "2";
            // EN01 gets only a quantity, while EN02 also gets a typed unit price and item
            // discount.
            Valida(tela, "pdProduto", "EN01");
            Valida(tela, "pdQtde", "4");
            Tela.Clica(tela, "btAddProduto_Click");
            Valida(tela, "pdProduto", "EN02");
            Valida(tela, "pdQtde", "2");
            Valida(tela, "pdPrecoUnitario", "25");
            Valida(tela, "pdDescontoItem", "10");
            Tela.Clica(tela, "btAddProduto_Click");
            Tela.Clica(tela, "btGravar_Click");
            return tela;
        }

        [Fact]
        public void SavesTheEntryWithItsSupplierAndTwoItemsUnderTheNextNoticeNumber()
        {
            // Read before the save. With no notice yet for company 1 and branch 1, nvl turns the
            // max into 0, so the expected number is 1.
            string proximo = Banco.DBRetornaValor("select to_char(nvl(max(aviso), 0) + 1) from admm_aviso where empresa = 1 and filial = 1");
            FormEntradaNota tela = Lanca("77001");
            string aviso = Tela.Campo<Control>(tela, "pdNumero").Text;

            Assert.Equal(new[] { "Aviso " + proximo + " gravado" }, Tela.Mensagens);
            Assert.Equal(proximo, aviso);
            // 245 = 4 x 50 for EN01, plus 2 x 25 = 50 less 10% = 45 for EN02.
            Assert.Equal("986200|77001|0|245", Banco.DBRetornaValor("select fornecedor||'|'||docto_entrada||'|'||situacao||'|'||to_char(valor_nota) from admm_aviso where empresa = 1 and filial = 1 and aviso = " + aviso));
            // EN01 at its last purchase price (50), EN02 at 25 less 10%.
            Assert.Equal("EN01 4 200;EN02 2 45", Banco.DBRetornaValor("select group_concat(produto||' '||to_char(qtde)||' '||to_char(valor_total) order by item separator ';') from admm_aviso_itens where empresa = 1 and filial = 1 and aviso = " + aviso));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void FinalisingTakesTheItemsIntoStockAndMakesThePayablesAndReopeningUndoesThem()
        {
            // Returns the EN01 and EN02 quantities joined by '/', which are split and compared as
            // one string below.
            string estoque = "select to_char(f_esto_qtde(1, 1, 1, 'EN01'))||'/'||to_char(f_esto_qtde(1, 1, 1, 'EN02')) from dual";
            string antes = Banco.DBRetornaValor(estoque);
            string[] qtdes = antes.Split('/');
            FormEntradaNota tela = Lanca("77002");
            string aviso = Tela.Campo<Control>(tela, "pdNumero").Text;
            string titulos = "select to_char(count(*))||' '||to_char(sum(valor)) from cpag_titulo where empresa = 1 and filial = 1 and fornecedor = 986200 and aviso = " + aviso;

            // Yes answers both the finalise and the reopen confirmations, and is set back to false
            // in finally.
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "btFinalizar_Click");
                string padrao = Tela.Campo<string>(tela, "_tituloPadrao");
                Assert.Equal("0-Nota finalizada. Título padrão: " + padrao, Tela.Mensagens.Last());
                // Each quantity rises by its item's amount. For example, "10/5" before becomes
                // "14/7"; the decimal sums are turned into text to compare with the database
                // string.
                Assert.Equal((Convert.ToDecimal(qtdes[0]) + 4) + "/" + (Convert.ToDecimal(qtdes[1]) + 2), Banco.DBRetornaValor(estoque));
                // Two titles summing 245, one for each of the two instalments typed in Lanca.
                Assert.Equal("2 245", Banco.DBRetornaValor(titulos + " and titulo_padrao = " + padrao));
                Assert.Equal("3", Banco.DBRetornaValor("select to_char(situacao) from admm_aviso where empresa = 1 and filial = 1 and aviso = " + aviso));

                Tela.Clica(tela, "bt_reabrir_Click");
            }
            finally
            {
                Tela.Sim = false;
            }
            Assert.Equal("0-Nota reaberta.", Tela.Mensagens.Last());
            Assert.Equal(antes, Banco.DBRetornaValor(estoque));
            // Over no rows count gives 0 and sum gives null, and to_char(null) adds nothing, so
            // the text is "0 " with its separator.
            Assert.Equal("0 ", Banco.DBRetornaValor(titulos));
            Assert.Equal("0", Banco.DBRetornaValor("select to_char(situacao) from admm_aviso where empresa = 1 and filial = 1 and aviso = " + aviso));
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void RefusesACpfCnpjThatNoSupplierHas()
        {
            FormEntradaNota tela = Tela.Abre<FormEntradaNota>("9862");
            Valida(tela, "pdCPFCNPJ", "12345678000195");

            Assert.Equal(new[] { "Fornecedor não cadastrado para o CPF/CNPJ 12345678000195" }, Tela.Mensagens);
            // The supplier code and name stay empty after the refusal, so no earlier supplier is
            // kept on the screen.
            Assert.Equal("", Tela.Campo<Control>(tela, "pdCodigoFornecedor").Text);
            Assert.Equal("", Tela.Campo<Control>(tela, "pdNomeFornecedor").Text);
            Tela.Responde(tela.Close);
        }
    }
}
