/*
 * Runs each locations scenario in a child process and checks what it did. Each Fact prepares the
 * database through Classe, runs one of the public static scenario methods with Cena.Rodar and the
 * session arguments, and compares what that scenario printed. Scenarios reach the form's private
 * fields by name, so renaming a control breaks them. Most Facts first delete the record they use
 * (codes 901, 999, 9901, 98 or TZ) so an insert starts from a clean table. Lines are compared in
 * order, so the order of clicks in a scenario is part of what is expected.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using WindowsFormsApplication1.View.Modulos.Central_de_Controle;
using Xunit;

namespace WindowsFormsApplication1.Tests
{
    public class LocaisTests
    {
        /// <summary>
        /// Opened on the same BELVEBEX session the scenarios get through -s. The Facts use it for
        /// setup deletes and final counts, and the scenarios use it for the checks they print as DB
        /// lines. Counts come back as decimals, hence comparisons with 0m and 1m.
        /// </summary>
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
        /// <summary>
        /// The command line the child receives. Each switch carries its value with no space, e.g.
        /// -u1 for user 1. Only SemArgumentos is run with fewer switches.
        /// </summary>
        private static readonly string[] Sessao = { "-sBELVEBEX", "-u1", "-e1", "-f1", "-p3" };

        private static void Texto(LocationsForm form, string campo, string valor)
        {
            // Sets Text directly on the box found by its private field name, as if the user had
            // typed the whole value at once.
            Cena.Campo<TextBox>(form, campo).Text = valor;
        }

        private static void Escolher(LocationsForm form, string combo, string texto)
        {
            ComboBox cbx = Cena.Campo<ComboBox>(form, combo);
            // FindStringExact gives -1 when no item matches, and SelectedIndex -1 leaves the combo
            // with nothing selected. A misspelled text therefore selects nothing rather than
            // failing.
            cbx.SelectedIndex = cbx.FindStringExact(texto);
        }

        /// <summary>The messages, grid rows and previews the scenario printed, in order.</summary>
        private static string[] Passos(string cena)
        {
            // Only lines with these five prefixes are kept, so CODIGO, DISPOSED and any other
            // output are dropped; Facts that need those read Cena.Rodar's raw output. TrimEnd
            // removes the carriage return left when lines end with \r\n.
            return Cena.Rodar(cena, Sessao).Split('\n').Select(l => l.TrimEnd('\r'))
                .Where(l => l.StartsWith("MSG ") || l.StartsWith("LINHA ") || l.StartsWith("PREVIEW ") || l.StartsWith("ITENS ") || l.StartsWith("DB ")).ToArray();
        }

        // The six grids as loaded, then the street grid's print preview.
        public static void Abre()
        {
            // Abrir returns only after the loading thread ends, so the grids below are read
            // already filled.
            LocationsForm form = Cena.Abrir();
            // Each call prints one LINHA holding every column of the row whose first cell matches,
            // e.g. 1058|BR|1058|Brasil for the country grid.
            Cena.Linha(form, "gridViewStreet", 1);
            Cena.Linha(form, "gridViewDistrict", 1);
            Cena.Linha(form, "gridViewZone", "SE");
            Cena.Linha(form, "gridViewCountry", 1058);
            Cena.Linha(form, "gridViewCity", 3550308);
            Cena.Linha(form, "gridViewRegion", 35);
            // Prints the ST combo's item count and whether the tax code combo holds the exact text
            // Venda de mercadoria; the Fact expects 2 and True.
            Console.WriteLine("ITENS " + Cena.Campo<ComboBox>(form, "cbxST").Items.Count + " " + (Cena.Campo<ComboBox>(form, "cbxCFOP").FindStringExact("Venda de mercadoria") >= 0));
            // Abrir's timer closes the preview this opens and prints its title once as PREVIEW,
            // using the Tag to avoid repeats.
            Cena.Clicar(form, "cmdBtnPrintStreet");
        }

        [Fact]
        public void OpeningListsEveryTableAndPrintPreviewsAGridInPortuguese()
        {
            // This Fact inserts nothing, so every expected row must already be in the session's
            // database. The preview title checks the pt-BR culture the child sets.
            Assert.Equal(new[]
            {
                "LINHA 1|Rua Direita", "LINHA 1|Centro", "LINHA SE|Sudeste", "LINHA 1058|BR|1058|Brasil",
                "LINHA 3550308|São Paulo|Sudeste|São Paulo|3550308", "LINHA 35|São Paulo|SP|Brasil|35|18|0|12|NÃO",
                "ITENS 2 True", "PREVIEW Visualização de Impressão"
            }, Passos("LocaisTests.Abre"));
        }

        // Without -s, -u, -e and -f the screen says so and closes.
        public static void SemArgumentos()
        {
            // Abrir swallows an ObjectDisposedException from Show, so the form may come back
            // already closed; IsDisposed reports that.
            LocationsForm form = Cena.Abrir();
            Console.WriteLine("DISPOSED " + form.IsDisposed);
        }

        [Fact]
        public void EachSessionArgumentIsRequired()
        {
            // Only -s, -u and -e are passed, leaving out -f and -p. Passos is not used because it
            // drops the DISPOSED line.
            string saida = Cena.Rodar("LocaisTests.SemArgumentos", "-sBELVEBEX", "-u1", "-e1");
            Assert.Contains("MSG O programa Belvebex não está ativo!", saida);
            Assert.Contains("DISPOSED True", saida);
        }

        // A street inserted (its name with a quote), renamed and deleted.
        public static void Ruas()
        {
            LocationsForm form = Cena.Abrir();
            // New comes before typing the code; NovaRuaNaCarga checks that New leaves the code box
            // enabled.
            Cena.Clicar(form, "cmdBtnNewStreet");
            Texto(form, "txtCodeStreet", "901");
            // The apostrophe checks that a quote reaches the database and comes back unchanged in
            // the grid row.
            Texto(form, "txtDescriptionStreet", "Rua D'Ávila");
            Cena.Clicar(form, "cmdBtnSaveStreet");
            // On this tab the scenario waits for the form's thread after each Save before reading
            // the grid; the other tabs read it at once.
            Cena.Esperar(form);
            Cena.Linha(form, "gridViewStreet", 901);
            // ClicarLinha throws if no row has code 901, which ends the child with FALHA and exit
            // code 1.
            Cena.ClicarLinha(form, "gridViewStreet", 901);
            Cena.Clicar(form, "cmdBtnUpdateStreet");
            Texto(form, "txtDescriptionStreet", "Rua Nova");
            Cena.Clicar(form, "cmdBtnSaveStreet");
            Cena.Esperar(form);
            Cena.Linha(form, "gridViewStreet", 901);
            Cena.ClicarLinha(form, "gridViewStreet", 901);
            // There is no Esperar after Delete, so the last LINHA is read at once and must already
            // say nenhuma.
            Cena.Clicar(form, "cmdBtnDeleteStreet");
            Cena.Linha(form, "gridViewStreet", 901);
        }

        // New pressed on the street tab 100 ms after the screen opens, while its grids still fill.
        public static void NovaRuaNaCarga()
        {
            // Opened without Abrir, so no timer answers message boxes or previews in this
            // scenario.
            var form = new LocationsForm();
            form.Show();
            // A separate thread waits 100 ms, then BeginInvoke queues the New click on the form's
            // UI thread. Esperar's DoEvents loop runs that click while the grids may still be
            // loading.
            new System.Threading.Thread(() =>
            {
                System.Threading.Thread.Sleep(100);
                form.BeginInvoke((MethodInvoker)(() => Cena.Clicar(form, "cmdBtnNewStreet")));
            }).Start();
            Cena.Esperar(form);
            // The sleep and a final DoEvents let a click queued after the loading thread ended run
            // before the box is checked.
            System.Threading.Thread.Sleep(200);
            Application.DoEvents();
            // Printed as CODIGO, a prefix Passos drops, so the Fact looks for it in the raw
            // output.
            Console.WriteLine("CODIGO " + Cena.Campo<TextBox>(form, "txtCodeStreet").Enabled);
        }

        [Fact]
        public void AStreetIsInsertedRenamedAndDeleted()
        {
            // Checked first, so a New click overtaken by the loading is caught apart from the
            // insert scenario.
            Assert.Contains("CODIGO True", Cena.Rodar("LocaisTests.NovaRuaNaCarga", Sessao));
            // Removes a street 901 left by an earlier run, which would otherwise turn the first
            // insert into a different message.
            Classe.DBdml("delete from sist_ruas where codigo = 901");
            Assert.Equal(new[]
            {
                "MSG O registro foi inserido com sucesso!", "LINHA 901|Rua D'Ávila",
                "MSG O registro foi atualizado com sucesso!", "LINHA 901|Rua Nova",
                "MSG O registro foi excluido com sucesso!", "LINHA nenhuma"
            }, Passos("LocaisTests.Ruas"));
            // The grid saying nenhuma is not enough; this count confirms the delete reached the
            // table.
            Assert.Equal(0m, Classe.RetornaNumero("select count(*) from sist_ruas where codigo = 901"));
        }

        // A district inserted, renamed and deleted; a new district under a code in use is refused.
        public static void Bairros()
        {
            LocationsForm form = Cena.Abrir();
            Cena.Clicar(form, "cmdBtnNewDistrict");
            // Code 1 is already Centro, so this save is refused and the grid row stays 1|Centro.
            Texto(form, "txtCodeDistrict", "1");
            Texto(form, "txtDescriptionDistrict", "Outro Centro");
            Cena.Clicar(form, "cmdBtnSaveDistrict");
            Cena.Linha(form, "gridViewDistrict", 1);
            Cena.Clicar(form, "cmdBtnNewDistrict");
            Texto(form, "txtCodeDistrict", "901");
            Texto(form, "txtDescriptionDistrict", "Vila Teste");
            Cena.Clicar(form, "cmdBtnSaveDistrict");
            Cena.Linha(form, "gridViewDistrict", 901);
            Cena.ClicarLinha(form, "gridViewDistrict", 901);
            // The district tab's button is Edit, not Update as on the street tab.
            Cena.Clicar(form, "cmdBtnEditDistrict");
            Texto(form, "txtDescriptionDistrict", "Vila Nova");
            Cena.Clicar(form, "cmdBtnSaveDistrict");
            Cena.Linha(form, "gridViewDistrict", 901);
            Cena.ClicarLinha(form, "gridViewDistrict", 901);
            Cena.Clicar(form, "cmdBtnDeleteDistrict");
            Cena.Linha(form, "gridViewDistrict", 901);
        }

        [Fact]
        public void ADistrictIsInsertedRenamedAndDeletedAndATakenCodeIsRefused()
        {
            // Only 901 is deleted; district 1 must stay, because the refused insert depends on it.
            Classe.DBdml("delete from sist_bairro where codigo = 901");
            Assert.Equal(new[]
            {
                "MSG Não foi possivel inserir este registro, verifique se as informaçõe e tente novamente", "LINHA 1|Centro",
                "MSG O registro foi inserido com sucesso!", "LINHA 901|Vila Teste",
                "MSG O registro foi atualizado com sucesso!", "LINHA 901|Vila Nova",
                "MSG O registro foi excluido com sucesso!", "LINHA nenhuma"
            }, Passos("LocaisTests.Bairros"));
            Assert.Equal(0m, Classe.RetornaNumero("select count(*) from sist_bairro where codigo = 901"));
        }

        // A zone inserted, renamed and deleted.
        public static void Regioes()
        {
            LocationsForm form = Cena.Abrir();
            Cena.Clicar(form, "cmdBtnNewZone");
            // Zone codes are text, so the grid is searched with the string TZ. Linha compares
            // through Convert.ToString, so numbers and strings match alike.
            Texto(form, "txtCodeZone", "TZ");
            Texto(form, "txtDescriptionZone", "Zona Teste");
            Cena.Clicar(form, "cmdBtnSaveZone");
            Cena.Linha(form, "gridViewZone", "TZ");
            Cena.ClicarLinha(form, "gridViewZone", "TZ");
            Cena.Clicar(form, "cmdBtnEditZone");
            Texto(form, "txtDescriptionZone", "Zona Norte");
            Cena.Clicar(form, "cmdBtnSaveZone");
            Cena.Linha(form, "gridViewZone", "TZ");
            Cena.ClicarLinha(form, "gridViewZone", "TZ");
            Cena.Clicar(form, "cmdBtnDeleteZone");
            Cena.Linha(form, "gridViewZone", "TZ");
        }

        [Fact]
        public void AZoneIsInsertedRenamedAndDeleted()
        {
            // TZ is quoted because regiao holds text.
            Classe.DBdml("delete from coml_regiao where regiao = 'TZ'");
            Assert.Equal(new[]
            {
                "MSG O registro foi inserido com sucesso!", "LINHA TZ|Zona Teste",
                "MSG O registro foi atualizado com sucesso!", "LINHA TZ|Zona Norte",
                "MSG O registro foi excluido com sucesso!", "LINHA nenhuma"
            }, Passos("LocaisTests.Regioes"));
        }

        // A country inserted, changed and deleted.
        public static void Paises()
        {
            LocationsForm form = Cena.Abrir();
            Cena.Clicar(form, "cmdBtnNewCountry");
            Texto(form, "txtCodeCountry", "999");
            Texto(form, "txtSiglaCountry", "TS");
            Texto(form, "txtSixComexCountry", "998");
            Texto(form, "txtDescriptionCountry", "Pais Teste");
            Cena.Clicar(form, "cmdBtnSaveCountry");
            Cena.Linha(form, "gridViewCountry", 999);
            // No field for data_cadastro is filled here, yet the Fact expects 1, so the insert
            // must set the date by itself.
            Console.WriteLine("DB cadastro " + Classe.RetornaNumero("select count(*) from sist_pais where codigo = 999 and data_cadastro is not null"));
            Cena.ClicarLinha(form, "gridViewCountry", 999);
            Cena.Clicar(form, "cmdBtnEditCountry");
            Texto(form, "txtDescriptionCountry", "Terra Teste");
            // The grid showing 997 after the update proves this column is saved on update as well
            // as on insert.
            Texto(form, "txtSixComexCountry", "997");
            Cena.Clicar(form, "cmdBtnSaveCountry");
            Cena.Linha(form, "gridViewCountry", 999);
            Cena.ClicarLinha(form, "gridViewCountry", 999);
            Cena.Clicar(form, "cmdBtnDeleteCountry");
            Cena.Linha(form, "gridViewCountry", 999);
        }

        [Fact]
        public void ACountryIsInsertedWithItsDateChangedAndDeleted()
        {
            Classe.DBdml("delete from sist_pais where codigo = 999");
            Assert.Equal(new[]
            {
                "MSG O registro foi inserido com sucesso!", "LINHA 999|TS|998|Pais Teste", "DB cadastro 1",
                "MSG O registro foi atualizado com sucesso!", "LINHA 999|TS|997|Terra Teste",
                "MSG O registro foi excluido com sucesso!", "LINHA nenhuma"
            }, Passos("LocaisTests.Paises"));
        }

        // A city inserted without a zone, then given one and renamed, then deleted.
        public static void Cidades()
        {
            LocationsForm form = Cena.Abrir();
            Cena.Clicar(form, "cmdBtnNewCity");
            Texto(form, "txtCodeCity", "9901");
            Texto(form, "txtDescriptionCity", "Cidade Teste");
            // No zone is chosen. The Fact expects an empty zone cell in the grid and a null regiao
            // with estado 35, São Paulo's code in the state grid.
            Escolher(form, "cbxRegionCity", "São Paulo");
            Texto(form, "txtCodeIBGE", "9901");
            Cena.Clicar(form, "cmdBtnSaveCity");
            Cena.Linha(form, "gridViewCity", 9901);
            Console.WriteLine("DB regiao " + Classe.RetornaNumero("select count(*) from sist_cidade where codigo = 9901 and estado = 35 and regiao is null"));
            Cena.ClicarLinha(form, "gridViewCity", 9901);
            Cena.Clicar(form, "cmdBtnEditCity");
            // Sudeste is stored as its code SE, which the second DB line checks together with the
            // new name.
            Escolher(form, "cbxZoneCity", "Sudeste");
            Texto(form, "txtDescriptionCity", "Cidade Nova");
            Cena.Clicar(form, "cmdBtnSaveCity");
            Cena.Linha(form, "gridViewCity", 9901);
            Console.WriteLine("DB regiao " + Classe.RetornaNumero("select count(*) from sist_cidade where codigo = 9901 and estado = 35 and regiao = 'SE' and descricao = 'Cidade Nova'"));
            Cena.ClicarLinha(form, "gridViewCity", 9901);
            Cena.Clicar(form, "cmdBtnDeleteCity");
            Cena.Linha(form, "gridViewCity", 9901);
        }

        [Fact]
        public void ACityIsInsertedWithoutAZoneThenGivenOneAndDeleted()
        {
            Classe.DBdml("delete from sist_cidade where codigo = 9901");
            Assert.Equal(new[]
            {
                "MSG O registro foi inserido com sucesso!", "LINHA 9901|São Paulo||Cidade Teste|9901", "DB regiao 1",
                "MSG O registro foi atualizado com sucesso!", "LINHA 9901|São Paulo|Sudeste|Cidade Nova|9901", "DB regiao 1",
                "MSG O registro foi excluido com sucesso!", "LINHA nenhuma"
            }, Passos("LocaisTests.Cidades"));
        }

        // A state refused without its country and ST, inserted with its ICMS, discount and entry
        // ICMS, its ICMS changed, then deleted; a tax code chosen after that is not added.
        public static void Estados()
        {
            LocationsForm form = Cena.Abrir();
            Cena.Clicar(form, "cmdBtnNewRegion");
            Texto(form, "txtCodeRegion", "98");
            Texto(form, "txtDescriptionRegion", "Estado Teste");
            Texto(form, "txtSiglaRegion", "ET");
            // Saved before the country and ST are chosen, so the Fact expects Selecione o país e a
            // ST! and no row.
            Cena.Clicar(form, "cmdBtnSaveRegion");
            Escolher(form, "cbxPais", "Brasil");
            Texto(form, "txtIBGERegion", "98");
            // 17, 2 and 7 differ so the row 17|2|7 shows each value landed in its own column. The
            // update then changes only ICMS to 19, and the DB line checks that the other two kept
            // their values.
            Texto(form, "txtPercIcmsRegion", "17");
            Texto(form, "txtDescRegion", "2");
            Texto(form, "txtPercEntradaRegion", "7");
            Escolher(form, "cbxST", "SIM");
            Cena.Clicar(form, "cmdBtnSaveRegion");
            Cena.Linha(form, "gridViewRegion", 98);
            Cena.ClicarLinha(form, "gridViewRegion", 98);
            Cena.Clicar(form, "cmdBtnEditRegion");
            Texto(form, "txtPercIcmsRegion", "19");
            Cena.Clicar(form, "cmdBtnSaveRegion");
            Cena.Linha(form, "gridViewRegion", 98);
            // Also checks that SIM is stored as S and that Brasil is stored as country 1058.
            Console.WriteLine("DB icms " + Classe.RetornaNumero("select count(*) from sist_estado where codigo = 98 and perc_icms = 19 and desconto = 2 and perc_icms_entrada = 7 and retem_st = 'S' and pais = 1058"));
            Cena.ClicarLinha(form, "gridViewRegion", 98);
            Cena.Clicar(form, "cmdBtnDeleteRegion");
            Cena.Linha(form, "gridViewRegion", 98);
            // State 98 is gone by now. The Fact expects sist_estado_cfop to keep the count read
            // before the run, so this Add must write no row.
            Escolher(form, "cbxCFOP", "Venda de mercadoria");
            Cena.Clicar(form, "btnAdd");
            Console.WriteLine("DB cfops " + Classe.RetornaNumero("select count(*) from sist_estado_cfop"));
        }

        [Fact]
        public void AStateKeepsItsIcmsAndDiscountApartThroughInsertAndUpdate()
        {
            Classe.DBdml("delete from sist_estado where codigo = 98");
            // Read before the run because rows of other states may exist; only a change in the
            // total matters.
            decimal cfops = Classe.RetornaNumero("select count(*) from sist_estado_cfop");
            Assert.Equal(new[]
            {
                "MSG Selecione o país e a ST!", "MSG O registro foi inserido com sucesso!", "LINHA 98|Estado Teste|ET|Brasil|98|17|2|7|SIM",
                "MSG O registro foi atualizado com sucesso!", "LINHA 98|Estado Teste|ET|Brasil|98|19|2|7|SIM", "DB icms 1",
                "MSG O registro foi excluido com sucesso!", "LINHA nenhuma", "DB cfops " + cfops
            }, Passos("LocaisTests.Estados"));
        }

        // The tax codes of state 35: adding needs a code chosen; one is added, then removed.
        public static void Cfops()
        {
            LocationsForm form = Cena.Abrir();
            ListView lista = Cena.Campo<ListView>(form, "lvwCFOP");
            // State 35 is selected, so the tax codes below are added to it.
            Cena.ClicarLinha(form, "gridViewRegion", 35);
            // Add with no tax code chosen must give Selecione algum CFOP! and add nothing.
            Cena.Clicar(form, "btnAdd");
            Escolher(form, "cbxCFOP", "Venda de mercadoria");
            Cena.Clicar(form, "btnAdd");
            // Prints each item's subitems joined by |; the Fact expects the single item 5102|Venda
            // de mercadoria|1.
            Console.WriteLine("ITENS " + string.Join(";", lista.Items.Cast<ListViewItem>().Select(i => string.Join("|", i.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(s => s.Text)))));
            // Cancel removes the selected item, here the first and only one.
            lista.Items[0].Selected = true;
            Cena.Clicar(form, "btnCancel");
            Console.WriteLine("ITENS " + lista.Items.Count);
        }

        [Fact]
        public void AStateTaxCodeIsAddedOnceChosenAndRemoved()
        {
            // Clears state 35's tax codes for company 1 and branch 1, matching the run's -e1 and
            // -f1, so the list ends up holding only the one added.
            Classe.DBdml("delete from sist_estado_cfop where estado = 35 and empresa = 1 and filial = 1");
            Assert.Equal(new[]
            {
                "MSG Selecione algum CFOP!", "MSG O registro foi inserido com sucesso!", "ITENS 5102|Venda de mercadoria|1",
                "MSG O registro foi excluido com sucesso!", "ITENS 0"
            }, Passos("LocaisTests.Cfops"));
            Assert.Equal(0m, Classe.RetornaNumero("select count(*) from sist_estado_cfop where estado = 35 and empresa = 1 and filial = 1"));
        }
    }
}
