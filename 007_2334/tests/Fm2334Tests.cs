/*
 * Tests the period sales report screen inside the test process through Tela, which shows the form
 * with fixed launcher values, records every message box text and fills in the save dialog. Most
 * tests click BtConsulta and compare the grid's visible rows, cells joined by "|", with the seeded
 * rows, or compare the exported sheet read back with ClosedXML. One test paints the grid to a
 * bitmap to check the hover colour, and another runs the load handler with empty launcher values.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Belvebex.Telas.Tests;
using DevExpress.XtraEditors;
using Xunit;

namespace _2334.Tests
{
    /// <summary>2334, sales by client in the period, on the rows of db/pending/007_seed.sql.</summary>
    public class Fm2334Tests
    {
        [Fact]
        public void LoadShowsCompanyAndUser()
        {
            using (var tela = new Tela(new Fm2334()))
                Assert.Equal("[2334] - Relatório de Vendas no Período     Empresa: Belvebex     Usuário: ADMIN", tela.Form.Text);
        }

        [Fact]
        public void ConsultarListsEachClientWithItsSalesOfThePeriod()
        {
            using (var tela = new Tela(new Fm2334()))
            {
                tela.Clica("BtConsulta");
                var linhas = tela.Linhas("GdMargemContrib");
                // The seed gives two clients in the default period, one row for each.
                Assert.Equal(2, linhas.Count);
                // The first row's leading cells run from the representative and the order code
                // through name, trade name, address, district, postal code, city and state to a
                // second address.
                Assert.StartsWith("Ana Vendedora|2334100|Mercado Bom Preço Ltda|Bom Preço|Rua das Flores, 100|Centro|01001-000|São Paulo|SP|Rua do Depósito, 5", linhas[0]);
                // Only the last two cells of each row are compared here.
                Assert.EndsWith("|10|140", linhas[0]);
                Assert.EndsWith("|15|75", linhas[1]);
                Assert.Empty(tela.Mensagens);
            }
        }

        [Fact]
        public void ConsultarOutsideThePeriodFindsNothing()
        {
            using (var tela = new Tela(new Fm2334()))
            {
                // A January 2000 period holds no seeded sales, so the grid stays empty.
                tela.Campo<DateEdit>("EdDataIni").DateTime = new DateTime(2000, 1, 1);
                tela.Campo<DateEdit>("EdDataFim").DateTime = new DateTime(2000, 1, 31);
                tela.Clica("BtConsulta");
                Assert.Empty(tela.Linhas("GdMargemContrib"));
            }
        }

        [Fact]
        public void ConsultarWithoutADateOnlyWarns()
        {
            using (var tela = new Tela(new Fm2334()))
            {
                // Clearing the start date alone is enough to trigger the warning and skip the
                // query.
                tela.Campo<DateEdit>("EdDataIni").EditValue = null;
                tela.Clica("BtConsulta");
                Assert.Equal(new[] { "Favor informar as datas!" }, tela.Mensagens);
                Assert.Empty(tela.Linhas("GdMargemContrib"));
            }
        }

        [Fact]
        public void GerarExcelWritesTheTitlesAndRows()
        {
            using (var tela = new Tela(new Fm2334()))
            {
                tela.Clica("BtConsulta");
                var planilha = tela.Excel();
                Assert.StartsWith("Representante|Código Ped. Venda|Razão Social", planilha[0]);
                Assert.StartsWith("Ana Vendedora|2334100|Mercado Bom Preço Ltda", planilha[1]);
                // The sheet holds three rows: the header and the two data rows.
                Assert.Equal(3, planilha.Count);
                Assert.Equal(new[] { "Relatório exportado com sucesso" }, tela.Mensagens);
            }
        }

        [Fact]
        public void TheRowUnderTheMouseIsHighlighted()
        {
            using (var tela = new Tela(new Fm2334()))
            {
                tela.Clica("BtConsulta");
                var grade = tela.Campo<DataGridView>("GdMargemContrib");
                // These are the display rectangles of the first cell of rows 0 and 1.
                Rectangle primeira = grade.GetCellDisplayRectangle(0, 0, false), segunda = grade.GetCellDisplayRectangle(0, 1, false);
                // OnMouseMove is protected, so it is invoked by reflection at a point 3 pixels
                // inside the second row's first cell.
                typeof(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(grade, new object[] { new MouseEventArgs(MouseButtons.None, 0, segunda.X + 3, segunda.Y + 3, 0) });
                using (var imagem = new Bitmap(grade.Width, grade.Height))
                {
                    grade.DrawToBitmap(imagem, new Rectangle(0, 0, grade.Width, grade.Height));
                    // The pixel 3 pixels in from the second row cell's bottom-right corner must be
                    // CornflowerBlue, and the same point in the first row must not be.
                    Assert.Equal(Color.CornflowerBlue.ToArgb(), imagem.GetPixel(segunda.Right - 3, segunda.Bottom - 3).ToArgb());
                    Assert.NotEqual(Color.CornflowerBlue.ToArgb(), imagem.GetPixel(primeira.Right - 3, primeira.Bottom - 3).ToArgb());
                }
            }
        }

        [Fact]
        public void WithoutTheLauncherArgumentsItWarnsAndStops()
        {
            // Empty launcher values and abrir: false keep the form hidden, so the load handler
            // runs only when it is called by name below.
            using (var tela = new Tela(new Fm2334(), usuario: "", empresa: "", filial: "", abrir: false))
            {
                tela.Chama("Fm2333_Load");
                // After the warning the form is still not disposed.
                Assert.False(tela.Form.IsDisposed);
                Assert.Equal(new[] { "O programa Belvebex não está ativo!" }, tela.Mensagens);
            }
        }
    }
}
