/*
 * Tests the forecast-title screen end to end against the database. Each test runs a scenario, Abre
 * or EfetivaEVolta, in a child process through Cena.Rodar, with one fixed answer for every message
 * box. It then checks the printed "MSG" lines, the step-tagged grid rows and the "FOCO" lines, and
 * queries CPAG_TITULO through Classe to see what was written. xUnit builds a new instance for each
 * test, so the constructor resets the seeded titles before every test.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraGrid.Views.Grid;
using Xunit;

namespace _2328.Tests
{
    /// <summary>2328, forecast payables, on the titles and the notice of db/pending/005_seed.sql.</summary>
    public class XtraForm1Tests
    {
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        public XtraForm1Tests()
        {
            // Every PREV-2328- title goes back to type 99, open, with its full balance and no
            // notice, and DESP-2328-1 goes back to type 6.
            Classe.DBdml("update cpag_titulo set tipo_titulo = 99, situacao = 0, saldo = valor, aviso = null, data_cancto = null where titulo like 'PREV-2328-%'");
            Classe.DBdml("update cpag_titulo set tipo_titulo = 6 where titulo = 'DESP-2328-1'");
        }

        /// <summary>
        /// The mode argument, -x with a title or -y with a notice, is placed between the fixed
        /// launcher arguments and -z1.
        /// </summary>
        private static string Rodar(string cena, DialogResult resposta, string modo) =>
            Cena.Rodar(cena, resposta, "-sBELVEBEX", "-u1", "-e1", "-f1", "-p2328", modo, "-z1");

        /// <summary>
        /// to_char makes the type come back as text, such as "99".
        /// </summary>
        private static string Tipo(string titulo) => Classe.DBRetornaValor("select to_char(tipo_titulo) from cpag_titulo where titulo = '" + titulo + "'");

        /// <summary>
        /// Oracle concatenates a null as empty text, so an open title with no notice gives "0 ".
        /// </summary>
        private static string Situacao(string titulo) => Classe.DBRetornaValor("select situacao || ' ' || aviso from cpag_titulo where titulo = '" + titulo + "'");

        /// <summary>The titles a step printed for a grid, in the grid's order.</summary>
        private static List<string> Titulos(string saida, string passo, string grade) =>
            saida.Split('\n').Where(l => l.StartsWith(passo + " " + grade + " ")).Select(l => l.Split('|')[0].Substring(passo.Length + grade.Length + 2)).ToList();

        // Opens the form and prints each grid's rows; a run that LoadView ends prints nothing.
        public static void Abre()
        {
            Mostra(new XtraForm1(), "ABERTO");
        }

        // Opens the form, confirms the focused forecast, takes it back, then asks for another supplier.
        public static void EfetivaEVolta()
        {
            var form = new XtraForm1();
            Mostra(form, "ABERTO");
            // Clicks the button that confirms the focused forecast title.
            Cena.Clicar(form, "BtCancelarTitOnClick");
            Mostra(form, "EFETIVADO");
            // Prints which title the cancelled-titles grid has in focus after the confirmation.
            Console.WriteLine("FOCO " + Cena.Campo<GridView>(form, "GvTitCancelados").GetFocusedRowCellValue("TITULO"));
            Cena.Clicar(form, "BtAtivarTitOnClick");
            Mostra(form, "VOLTOU");
            Console.WriteLine("FOCO " + Cena.Campo<GridView>(form, "gvTitPrevistos").GetFocusedRowCellValue("TITULO"));
            // Picks supplier 20 and queries again; the step is printed as OUTRO.
            Cena.Campo<LookUpEdit>(form, "CbFornecedor").EditValue = 20m;
            Cena.Clicar(form, "BtConsultar_Click");
            Mostra(form, "OUTRO");
        }

        private static void Mostra(XtraForm1 form, string passo)
        {
            // DoEvents lets queued window messages run before the grids are read.
            Application.DoEvents();
            Console.WriteLine(passo + " TEXTO " + form.Text);
            foreach (string grade in new[] { "GdTitPrevistos", "GdTitCancelados" })
                foreach (DataGridViewRow linha in Cena.Campo<DataGridView>(form, grade).Rows)
                    Console.WriteLine(passo + " " + grade + " " + string.Join("|", linha.Cells.Cast<DataGridViewCell>().Select(c => c.Value)));
        }

        [Fact]
        public void TitleModeYesSwitchesAnExpenseToTheForecastTypeAndCloses()
        {
            // "Yes" answers the question, and the form is never printed as ABERTO.
            string saida = Rodar("Abre", DialogResult.Yes, "-xDESP-2328-1");
            Assert.Contains("MSG Deseja alterar somente o tipo do título DESP-2328-1?", saida);
            Assert.Contains("MSG Tipo do título:DESP-2328-1 alterado para 'Previsto'", saida);
            Assert.DoesNotContain("ABERTO", saida);
            Assert.Equal("99", Tipo("DESP-2328-1"));
        }

        [Fact]
        public void TitleModeRefusesATitleThatIsNeitherForecastNorExpense()
        {
            Classe.DBdml("delete from cpag_titulo where titulo = 'OUTRO-2328'");
            // Type 1 is neither the forecast type 99 nor the expense type 6.
            Classe.DBdml("insert into cpag_titulo (empresa, filial, titulo, vencto, situacao, valor, saldo, fornecedor, tipo_titulo) values (1, 1, 'OUTRO-2328', sysdate, 0, 10, 10, 700, 1)");
            string saida = Rodar("Abre", DialogResult.Yes, "-xOUTRO-2328");
            Assert.Contains("MSG Este Título não pode ser alterado!", saida);
            Assert.DoesNotContain("ABERTO", saida);
            Assert.Equal("1", Tipo("OUTRO-2328"));
        }

        [Fact]
        public void NoticeModeConfirmsTheForecastAgainstTheNoticeAndTakesItBack()
        {
            // With the OK answer, no message box may appear at all.
            string saida = Rodar("EfetivaEVolta", DialogResult.OK, "-y2328001");
            Assert.DoesNotContain("MSG", saida);
            Assert.Contains("ABERTO TEXTO 2328 - [Efetivação de títulos previstos]     Empresa: Belvebex     Usuário: ADMIN", saida);
            // Titulos keeps lines starting "ABERTO GdTitPrevistos " and cuts the first cell: from
            // "ABERTO GdTitPrevistos PREV-2328-1|…" the part before "|" loses its 6+14+2 = 22
            // prefix characters, leaving "PREV-2328-1".
            Assert.Equal(new[] { "PREV-2328-1", "PREV-2328-2" }, Titulos(saida, "ABERTO", "GdTitPrevistos"));
            Assert.Empty(Titulos(saida, "ABERTO", "GdTitCancelados"));
            // After confirmation PREV-2328-1 moves from the forecast grid to the cancelled grid.
            Assert.Equal(new[] { "PREV-2328-2" }, Titulos(saida, "EFETIVADO", "GdTitPrevistos"));
            Assert.Equal(new[] { "PREV-2328-1" }, Titulos(saida, "EFETIVADO", "GdTitCancelados"));
            Assert.Contains("FOCO PREV-2328-1", saida);
            Assert.Equal(new[] { "PREV-2328-1", "PREV-2328-2" }, Titulos(saida, "VOLTOU", "GdTitPrevistos"));
            Assert.Empty(Titulos(saida, "VOLTOU", "GdTitCancelados"));
            // Taking the title back leaves it open with no notice.
            Assert.Equal("0 ", Situacao("PREV-2328-1"));
            // With supplier 20 the forecast grid comes back empty.
            Assert.Empty(Titulos(saida, "OUTRO", "GdTitPrevistos"));
        }

        [Fact]
        public void TitleModeNoOpensTheFormThatTurnsAForecastIntoAnExpenseAndBack()
        {
            // Started from a session on another filial (-f2): the title's filial (-z1) is the one worked on.
            string saida = Cena.Rodar("EfetivaEVolta", DialogResult.No, "-sBELVEBEX", "-u1", "-e1", "-f2", "-p2328", "-xPREV-2328-1", "-z1");
            // "No" declines the type-only change, so the form opens instead.
            Assert.Contains("MSG Deseja alterar somente o tipo do título PREV-2328-1?", saida);
            Assert.Equal(new[] { "PREV-2328-1", "PREV-2328-2" }, Titulos(saida, "ABERTO", "GdTitPrevistos"));
            Assert.Equal(new[] { "DESP-2328-1" }, Titulos(saida, "ABERTO", "GdTitCancelados"));
            // Converting the forecast adds it to the second grid after DESP-2328-1.
            Assert.Equal(new[] { "DESP-2328-1", "PREV-2328-1" }, Titulos(saida, "EFETIVADO", "GdTitCancelados"));
            Assert.Contains("FOCO PREV-2328-1", saida);
            Assert.Equal(new[] { "DESP-2328-1" }, Titulos(saida, "VOLTOU", "GdTitCancelados"));
            // Taking it back restores forecast type 99.
            Assert.Equal("99", Tipo("PREV-2328-1"));
        }
    }
}
