/*
 * Drives the product form end to end. Each public static method without [Fact] is a scenario that
 * Cena.Rodar runs in a child mono process, and the [Fact] beside it starts that scenario, reads
 * the lines it printed and checks the database rows it left. Scenarios print their results with
 * the prefixes TABELA and CODIGO, and Cena prints each message box text with MSG; these are the
 * only lines Passos keeps. Facts often reset the rows they touch through Executar first, so a
 * scenario starts from a known state of products 4901 to 4903 of company 1. Scenario and fact
 * share only the database and the printed text, since they run in different processes.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace DorriRia.Tests
{
    public class FormProdutoTests
    {
        /// <summary>
        /// The default command line of a scenario: session, user 1, company 1 and branch 1, in the
        /// form the main program takes them. Facts that test another user or a missing branch pass
        /// their own list instead.
        /// </summary>
        private static readonly string[] Sessao = { "-sBELVEBEX", "-u1", "-e1", "-f1", "-p4900" };
        /// <summary>
        /// The facts' own queries open their connections through this instance, which uses the same
        /// session name as the scenarios' -s argument.
        /// </summary>
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        /// <summary>
        /// Returns the first column of the first row as text. Convert.ToString turns a database
        /// null or an empty result into "", and the navigation fact relies on that to check an
        /// empty date.
        /// </summary>
        private static string Valor(string sql)
        {
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                conn.Open();
                return Convert.ToString(new OracleCommand(sql, conn).ExecuteScalar());
            }
        }

        /// <summary>
        /// Runs one statement on a new connection, closed by using; facts call it to put rows into
        /// a known state before a scenario runs.
        /// </summary>
        private static void Executar(string sql)
        {
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                conn.Open();
                new OracleCommand(sql, conn).ExecuteNonQuery();
            }
        }

        /// <summary>
        /// Runs FormProdutoTests.&lt;cena&gt; in a child process and keeps only the MSG, TABELA and
        /// CODIGO lines, in printed order. With no arguments given, the default Sessao is passed.
        /// Rodar has already asserted that the process exited with 0 within two minutes.
        /// </summary>
        private static string[] Passos(string cena, params string[] argumentos)
        {
            return Cena.Rodar("FormProdutoTests." + cena, argumentos.Length > 0 ? argumentos : Sessao)
                .Where(l => l.StartsWith("MSG ") || l.StartsWith("TABELA ") || l.StartsWith("CODIGO ")).ToArray();
        }

        /// <summary>
        /// Prints one TABELA line per named table of the form's DataSet "ds". Rows are separated by
        /// ';', and within a row the listed columns the table has are joined by '|' in the table's
        /// own column order. For example, a consulta_produto row with codigo 4901 and descricao
        /// "Parafuso sextavado 1/4" prints as "TABELA consulta_produto 4901|Parafuso sextavado
        /// 1/4". A name missing from the DataSet gives a null table, and the line throws.
        /// </summary>
        private static void Tabelas(FormProduto form, params string[] nomes)
        {
            DataSet ds = Cena.Campo<DataSet>(form, "ds");
            foreach (string nome in nomes)
                Console.WriteLine("TABELA " + nome + " " + string.Join(";", ds.Tables[nome].Rows.Cast<DataRow>()
                    .Select(r => string.Join("|", ds.Tables[nome].Columns.Cast<DataColumn>()
                        .Where(c => new[] { "codigo", "produto", "descricao", "fornecedor", "codigo_fabricante", "aviso", "docto_entrada", "qtde", "similar" }.Contains(c.ColumnName.ToLower()))
                        .Select(c => Convert.ToString(r[c]))))));
        }

        /// <summary>Opens the form and searches the product by its code, as the user does.</summary>
        private static FormProduto Procurar(string codigo)
        {
            FormProduto form = Cena.Abrir();
            // Typing the code and clicking BtAtualizar is the search; the form comes back with
            // that product loaded, for the caller to read or change.
            Cena.Campo<TextBox>(form, "TxtCodigoProcurar").Text = codigo;
            Cena.Clicar(form, "BtAtualizar");
            return form;
        }

        // Without the branch (-f) the screen says so and closes.
        public static void SemFilial()
        {
            // Opening is enough: the form's check of its arguments shows the message, which Cena
            // prints and answers.
            Cena.Abrir();
        }

        [Fact]
        public void WithoutTheBranchTheScreenRefusesToOpen()
        {
            // The arguments without -f replace Passos' default list. Equal demands that the
            // violation message be the only MSG, TABELA or CODIGO line.
            Assert.Equal(new[] { "MSG Houve violaçao nos parametros" }, Passos("SemFilial", "-sBELVEBEX", "-u1", "-e1"));
        }

        public static void Pesquisa()
        {
            FormProduto form = Procurar("4901");
            Tabelas(form, "consulta_produto", "enge_produto", "admm_produto_fornecedor", "esto_estoque", "enge_produto_similar", "v_admm_aviso");
        }

        [Fact]
        public void SearchingByCodeShowsTheProductWithItsVariantsSupplierLastPurchasesStockAndSimilars()
        {
            string[] passos = Passos("Pesquisa");
            Assert.Contains("TABELA consulta_produto 4901|Parafuso sextavado 1/4", passos);
            // Contains with a predicate is used where a table may hold more rows than the one
            // checked, so only part of the line is matched.
            Assert.Contains(passos, l => l.StartsWith("TABELA enge_produto ") && l.Contains("4901.1|Parafuso sextavado 1/4 zincado"));
            Assert.Contains(passos, l => l.StartsWith("TABELA admm_produto_fornecedor ") && l.Contains("4900100") && l.Contains("FS-14"));
            Assert.Contains("TABELA v_admm_aviso 4901|1234|100", passos);
            Assert.Contains(passos, l => l.StartsWith("TABELA esto_estoque 100;"));
            Assert.Contains(passos, l => l.StartsWith("TABELA enge_produto_similar ") && l.Contains("4902"));
        }

        public static void Grava()
        {
            FormProduto form = Cena.Abrir();
            // Only the description is typed after BtInserir, so every other field is saved with
            // what the form puts there by itself. The code printed after saving is the one the
            // form chose.
            Cena.Clicar(form, "BtInserir");
            Cena.Campo<TextBox>(form, "prodDescricao").Text = "Arruela lisa 1/4";
            Cena.Clicar(form, "BtGravar");
            Console.WriteLine("CODIGO " + Cena.Campo<TextBox>(form, "prodCodigo").Text);
        }

        [Fact]
        public void SavingANewProductGivesItTheNextCode()
        {
            // The expected code is read before the scenario runs: the largest all-digit code of
            // company 1, plus one. A largest code of 4903 gives "4904"; codes with other
            // characters are left out by the regexp.
            string esperado = (Convert.ToInt64(Valor("select max(cast(codigo as decimal(20))) from enge_produto_mestre where empresa = 1 and codigo regexp '^[0-9]+$'")) + 1).ToString();
            string[] passos = Passos("Grava");
            Assert.Contains("CODIGO " + esperado, passos);
            Assert.Equal("Arruela lisa 1/4", Valor("select descricao from enge_produto_mestre where empresa = 1 and codigo = '" + esperado + "'"));
            // [F6]'s defaults of the combos are saved with it.
            Assert.Equal("N N S S S", Valor("select concat_ws(' ', portifolio, kit, controla_estoque, vende_unitario, atualiza_custo_ficha) from enge_produto_mestre where empresa = 1 and codigo = '" + esperado + "'"));
        }

        // User 2 may not save products (user parameter 14).
        public static void GravaSemPermissao()
        {
            // Runs the same steps as Grava; only the -u2 in its fact's command line differs.
            Grava();
        }

        [Fact]
        public void AUserWithoutSavePermissionIsToldAndNothingIsSaved()
        {
            // Counting the whole table before and after shows that no product was inserted for any
            // company.
            string antes = Valor("select count(*) from enge_produto_mestre");
            string[] passos = Passos("GravaSemPermissao", "-sBELVEBEX", "-u2", "-e1", "-f1", "-p4900");
            Assert.Contains("MSG Usuário sem permissão para gravar", passos);
            Assert.Equal(antes, Valor("select count(*) from enge_produto_mestre"));
        }

        public static void CopiaSimilar()
        {
            FormProduto form = Procurar("4901");
            // 4903 is the destination; the copy takes the similars of the product shown, 4901.
            Cena.Campo<TextBox>(form, "tbProdDestSimilar").Text = "4903";
            Cena.Clicar(form, "btCopiarSimilar");
        }

        [Fact]
        public void CopyingSimilarsGivesTheDestinationTheOriginsSimilars()
        {
            // Deleting 4903's similars first means any similar found afterwards came from the
            // copy.
            Executar("delete from enge_produto_similar where empresa = 1 and produto = '4903'");
            Assert.Contains("MSG Similares copiados!", Passos("CopiaSimilar"));
            Assert.Equal("4902", Valor("select max(similar) from enge_produto_similar where empresa = 1 and produto = '4903'"));
        }

        public static void TabelaPreco()
        {
            FormProduto form = Procurar("4901");
            Cena.Clicar(form, "btTabelaPreco");
            // The scenario waits five seconds so the started program can write its log before Cena
            // ends the child process with _exit.
            System.Threading.Thread.Sleep(5000);
        }

        [Fact]
        public void ThePriceTableButtonStartsProgram864ForTheProduct()
        {
            // Mono finds C:\belvebex\erp\dotnet\ExecutaPrograma.exe as /belvebex/erp/dotnet/...,
            // then runs the assembly of that literal name beside the program, which logs there.
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, @"C:\belvebex\erp\dotnet\ExecutaPrograma.log");
            // Deleting the old log means the text read afterwards was written by this run. If the
            // program never starts, ReadAllText throws because the file is missing.
            File.Delete(log);
            Passos("TabelaPreco");
            // The expected arguments are the session, user, company and branch the scenario got,
            // the product code 4901 after -v, and the program number 864.
            Assert.Contains("-sBELVEBEX -u1 -e1 -f1 -v4901 -p864", File.ReadAllText(log));
        }

        public static void Foto()
        {
            FormProduto form = Procurar("4902");
            // Setting Cena.Arquivo makes Cena's timer answer the open-file dialog with this file.
            Cena.Arquivo = Path.Combine(Path.GetTempPath(), "foto-4902.png");
            // A 480 by 720 picture of one colour, so any pixel of a scaled copy should keep that
            // colour.
            using (var imagem = new Bitmap(480, 720))
            {
                using (Graphics g = Graphics.FromImage(imagem))
                    g.Clear(Color.FromArgb(200, 30, 60));
                imagem.Save(Cena.Arquivo);
            }
            // Double-clicking the picture box is how a photo is chosen; OnDoubleClick is
            // protected, so it is invoked by reflection.
            typeof(Control).GetMethod("OnDoubleClick", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
                .Invoke(Cena.Campo<PictureBox>(form, "prodFoto"), new object[] { EventArgs.Empty });
            // Image?.Size prints nothing after "foto" when no photo is loaded, which the fact does
            // not accept.
            Console.WriteLine("TABELA foto " + Cena.Campo<PictureBox>(form, "prodFoto").Image?.Size);
            Cena.Clicar(form, "BtGravar");
        }

        [Fact]
        public void APhotoIsScaledToTheScreenAndSavedWithTheProduct()
        {
            // Clearing imagem first means the photo read afterwards is the one this run saved.
            Executar("update enge_produto_mestre set imagem = null where empresa = 1 and codigo = '4902'");
            // 480 by 720 shown as 160 by 240 keeps the 2:3 shape, at a third of each side.
            Assert.Contains("TABELA foto {Width=160, Height=240}", Passos("Foto"));
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                conn.Open();
                // The stored bytes are decoded as an image file so its size and colour can be
                // checked.
                var bytes = (byte[])new OracleCommand("select imagem from enge_produto_mestre where empresa = 1 and codigo = '4902'", conn).ExecuteScalar();
                using (var foto = new Bitmap(new MemoryStream(bytes)))
                {
                    Assert.Equal(new Size(160, 240), foto.Size);
                    // (80, 120) is the centre of the 160 by 240 image. A tolerance under 8 per
                    // channel allows for the colour shifts of scaling and encoding.
                    Color centro = foto.GetPixel(80, 120);
                    Assert.True(Math.Abs(centro.R - 200) < 8 && Math.Abs(centro.G - 30) < 8 && Math.Abs(centro.B - 60) < 8, centro.ToString());
                }
            }
            // Searched again, the product shows the photo it was saved with.
            Assert.Contains("TABELA foto {Width=160, Height=240}", Passos("FotoGravada"));
        }

        public static void FotoGravada()
        {
            FormProduto form = Procurar("4902");
            // This scenario runs in a fresh process, so the photo shown can only come from the
            // saved row.
            Console.WriteLine("TABELA foto " + Cena.Campo<PictureBox>(form, "prodFoto").Image?.Size);
        }

        public static void Cfop()
        {
            FormProduto form = Procurar("4901");
            // The form reacts to each change of Text. The fact expects 6102 to pass without any
            // message mentioning CFOP and 9999 to be refused.
            Cena.Campo<TextBox>(form, "prodCfopVenda").Text = "6102";
            Cena.Campo<TextBox>(form, "prodCfopVenda").Text = "9999";
        }

        [Fact]
        public void AnUnknownSaleCfopIsRefused()
        {
            // Filtering to lines containing CFOP ignores other messages. Equal demands exactly one
            // such line, so a warning for 6102 would fail as well.
            Assert.Equal(new[] { "MSG CFOP não cadastrado, cadastrar primeiro no programa 195." },
                Passos("Cfop").Where(l => l.Contains("CFOP")));
        }

        public static void CodigoBarras()
        {
            FormProduto form = Procurar("4901");
            Cena.Campo<TextBox>(form, "prodCodigoBarrasEAN13").Text = "7890000049025";
        }

        [Fact]
        public void ABarcodeOfAnotherProductIsWarnedOf()
        {
            // Giving 4902 this barcode first makes the same code typed on 4901 a duplicate.
            Executar("update enge_produto_mestre set codigo_barra = '7890000049025' where empresa = 1 and codigo = '4902'");
            Assert.Contains("MSG Código de barras já informado no produto: 4902", Passos("CodigoBarras"));
        }
    

        public static void Navegacao()
        {
            FormProduto form = Cena.Abrir();
            // The fact expects this filter to find 4901 before 4902, with no product between them.
            Cena.Campo<TextBox>(form, "TxtFiltrarDescricao").Text = "Parafuso sextavado";
            Cena.Clicar(form, "BtAtualizar");
            // Each button moves to another product, and the code shown after the move is printed:
            // last gives 4902, previous 4901, next 4902 and first 4901.
            foreach (string botao in new[] { "BtUltimo", "BtAnterior", "BtProximo", "BtPrimeiro" })
            {
                Cena.Clicar(form, botao);
                Console.WriteLine("CODIGO " + botao + " " + Cena.Campo<TextBox>(form, "prodCodigo").Text);
            }
            // Saving the unchanged first product checks that a save keeps its empty date empty.
            Cena.Clicar(form, "BtGravar");
        }

        [Fact]
        public void TheNavigatorWalksTheProductsFound()
        {
            // Both rows are reset to no photo and no change date; then only 4902 gets the current
            // date.
            Executar("update enge_produto_mestre set imagem = null, data_alteracao = null where empresa = 1 and codigo in ('4901', '4902')");
            Executar("update enge_produto_mestre set data_alteracao = sysdate where empresa = 1 and codigo = '4902'");
            string[] passos = Passos("Navegacao");
            Assert.Equal(new[] { "CODIGO BtUltimo 4902", "CODIGO BtAnterior 4901", "CODIGO BtProximo 4902", "CODIGO BtPrimeiro 4901" },
                passos.Where(l => l.StartsWith("CODIGO ")));
            // A product only shown is unchanged, and its empty date stays empty when it is saved.
            Assert.DoesNotContain(passos, l => l.StartsWith("MSG Deseja gravar antes"));
            // "" is what Valor returns for a null date.
            Assert.Equal("", Valor("select data_alteracao from enge_produto_mestre where empresa = 1 and codigo = '4901'"));
        }

        /// <summary>Types the readings into the weight boxes and leaves each, as the user does.</summary>
        public static void MediaPeso()
        {
            FormProduto form = Procurar("4901");
            // Pairs of box name and reading; the blank and the zero reading are the cases the
            // average must skip.
            string[] leituras = { "prodRealBruto1", "10,5", "prodRealBruto2", "", "prodRealBruto3", "11", "prodRealUsinado1", "0", "prodRealUsinado2", "2,125", "prodRealUsinado3", "" };
            for (int i = 0; i < leituras.Length; i += 2)
            {
                TextBox caixa = Cena.Campo<TextBox>(form, leituras[i]);
                caixa.Text = leituras[i + 1];
                // OnValidating is what leaving the box raises; it is protected, so it is invoked
                // by reflection with a fresh CancelEventArgs.
                typeof(Control).GetMethod("OnValidating", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
                    .Invoke(caixa, new object[] { new System.ComponentModel.CancelEventArgs() });
            }
            // Prints the gross weight, then the net weight, in pt-BR format. Gross is (10,5 + 11)
            // / 2 = 10,75 with the blank left out; for net, only 2,125 counts, shown as 2,13.
            Console.WriteLine("CODIGO " + Cena.Campo<TextBox>(form, "prodPesoBruto").Text + " " + Cena.Campo<TextBox>(form, "prodPesoLiquido").Text);
        }

        [Fact]
        public void TheWeightsAreTheAveragesOfTheReadingsGiven()
        {
            // Blank and zero readings are left out of the average; 2,125 rounds up.
            Assert.Contains("CODIGO 10,75 2,13", Passos("MediaPeso"));
        }

        /// <summary>Edits a cell of a grid of the form as the user does.</summary>
        private static void Edita(DataGridView grade, int linha, string campo, string valor)
        {
            // The grid is focused first, as a user's click would focus it, before the cell is
            // chosen.
            grade.Focus();
            // The column is found by its bound field, ignoring case, not by its header; First
            // throws if the grid binds no such field.
            grade.CurrentCell = grade.Rows[linha].Cells[grade.Columns.Cast<DataGridViewColumn>().First(c => c.DataPropertyName.Equals(campo, StringComparison.OrdinalIgnoreCase)).Index];
            // BeginEdit(true) opens the editor with its text selected, so the typed value replaces
            // the old one.
            grade.BeginEdit(true);
            grade.EditingControl.Text = valor;
            // Marking the cell dirty is what makes EndEdit commit the editor's text into the row.
            grade.NotifyCurrentCellDirty(true);
            grade.EndEdit();
        }

        public static void InativaVariante()
        {
            FormProduto form = Procurar("4901");
            var tab = Cena.Campo<C1.Win.C1Command.C1DockingTab>(form, "TabGuias");
            tab.SelectedTab = Cena.Campo<C1.Win.C1Command.C1DockingTabPage>(form, "GuiaGradeProduto");
            // Pumping events after selecting the page lets it show its grid before the cell is
            // edited.
            Application.DoEvents();
            var grade = Cena.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(form, "c1TDBGridEngeProduto");
            Edita(grade, 0, "ativo", "N");
            // Column 26 must hold a DateTime once ativo is N; the next printed line checks that it
            // is empty once ativo is S again.
            Console.WriteLine("CODIGO N " + (grade[0, 26] is DateTime));
            Edita(grade, 0, "ativo", "S");
            Console.WriteLine("CODIGO S " + Convert.ToString(grade[0, 26]));
        }

        [Fact]
        public void SettingAVariantInactiveStampsItsInactivationDate()
        {
            // "CODIGO S " with nothing after it means the date was cleared, since Convert.ToString
            // gives "" for both null and DBNull.
            Assert.Equal(new[] { "CODIGO N True", "CODIGO S " }, Passos("InativaVariante").Where(l => l.StartsWith("CODIGO ")));
        }
    

        public static void Embalagem()
        {
            FormProduto form = Procurar("4901");
            // The fact stores packaging code 5 beforehand, so this line checks that code 5 shows
            // as the special option.
            Console.WriteLine("CODIGO especial " + Cena.Campo<RadioButton>(form, "RBEmbEspecial").Checked);
            Cena.Campo<RadioButton>(form, "RBEmbPallet").Checked = true;
            Cena.Campo<CheckBox>(form, "rbCertAQ").Checked = true;
            Cena.Clicar(form, "BtGravar");
            // Saved again unchanged, the packaging keeps its code.
            Cena.Clicar(form, "BtGravar");
        }

        [Fact]
        public void ThePackagingAndCertificateChoicesAreSavedAsTheirCodes()
        {
            // Packaging code 5 and no chemical-analysis certificate give the scenario a known
            // starting state.
            Executar("update enge_produto_mestre set tipo_embalagem = '5', certif_analise_quimica = null where empresa = 1 and codigo = '4901'");
            Assert.Contains("CODIGO especial True", Passos("Embalagem"));
            // "2 S N" is pallet saved as 2, the chemical-analysis certificate ticked as S, and the
            // untouched heat-treatment certificate as N.
            Assert.Equal("2 S N", Valor("select concat(tipo_embalagem, ' ', certif_analise_quimica, ' ', certif_tratamento_termico) from enge_produto_mestre where empresa = 1 and codigo = '4901'"));
        }

        public static void ComentaSimilar()
        {
            FormProduto form = Procurar("4901");
            var tab = Cena.Campo<C1.Win.C1Command.C1DockingTab>(form, "TabGuias");
            tab.SelectedTab = Cena.Campo<C1.Win.C1Command.C1DockingTabPage>(form, "painelSimilar1");
            Application.DoEvents();
            // Row 0 is the first similar of 4901, which the fact expects to be 4902.
            Edita(Cena.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(form, "c1TDBGridEngeProdutoSimilar"), 0, "comentario", "Mesma rosca");
            Cena.Clicar(form, "BtGravar");
        }

        [Fact]
        public void ACommentTypedOnASimilarIsSavedWithIt()
        {
            // The grid's AfterColUpdate handler sets the row's company and product again; the
            // edited row reaches the table on save.
            Executar("update enge_produto_similar set comentario = null where empresa = 1 and produto = '4901'");
            Passos("ComentaSimilar");
            Assert.Equal("Mesma rosca", Valor("select comentario from enge_produto_similar where empresa = 1 and produto = '4901' and similar = '4902'"));
        }

        /// <summary>Types the values into the grid's new row, field by field, as the user does.</summary>
        private static C1.Win.C1TrueDBGrid.C1TrueDBGrid NovaLinha(FormProduto form, string guia, string nome, params string[] valores)
        {
            var tab = Cena.Campo<C1.Win.C1Command.C1DockingTab>(form, "TabGuias");
            tab.SelectedTab = Cena.Campo<C1.Win.C1Command.C1DockingTabPage>(form, guia);
            Application.DoEvents();
            var grade = Cena.Campo<C1.Win.C1TrueDBGrid.C1TrueDBGrid>(form, nome);
            // NewRowIndex is the grid's empty row for new entries, and every pair is typed into
            // that same row.
            int linha = grade.NewRowIndex;
            // valores holds field and value pairs, so it needs an even count.
            for (int i = 0; i < valores.Length; i += 2)
                Edita(grade, linha, valores[i], valores[i + 1]);
            return grade;
        }

        public static void NovoSimilar()
        {
            FormProduto form = Procurar("4903");
            var grade = NovaLinha(form, "painelSimilar1", "c1TDBGridEngeProdutoSimilar", "similar", "4901", "comentario", "Mesma rosca");
            // With 4903's similars deleted by the fact, the new row becomes row 0. Columns 0 and 1
            // print the company and product the form fills in, expected as 1 and 4903.
            Console.WriteLine("CODIGO " + grade[0, 0] + " " + grade[0, 1]);
            Cena.Clicar(form, "BtGravar");
        }

        [Fact]
        public void ASimilarTypedInANewRowTakesTheCompanyAndProductAndIsSaved()
        {
            Executar("delete from enge_produto_similar where empresa = 1 and produto = '4903'");
            Assert.Contains("CODIGO 1 4903", Passos("NovoSimilar"));
            Assert.Equal("4901 Mesma rosca", Valor("select concat(similar, ' ', comentario) from enge_produto_similar where empresa = 1 and produto = '4903'"));
        }

        public static void NovoCertificado()
        {
            FormProduto form = Procurar("4903");
            var grade = NovaLinha(form, "GuiaGradeCertificado", "c1TDBGridEngeProdutoCertificado", "certificado", "/tmp/certificado-4903.pdf", "nota_fiscal", "1234");
            // Columns 0, 5 and 6 are expected as company 1, user 1 and the user's name; column 4
            // must hold a DateTime.
            Console.WriteLine("CODIGO " + grade[0, 0] + " " + grade[0, 5] + " " + grade[0, 6] + " " + (grade[0, 4] is DateTime));
            Cena.Clicar(form, "BtGravar");
        }

        [Fact]
        public void ACertificateTypedInANewRowIsStampedWithTheUserAndSavedForTheProduct()
        {
            // Deleting 4903's certificates first makes the typed row the only one the final query
            // can find.
            Executar("delete from enge_produto_certificado where empresa = 1 and produto = '4903'");
            Assert.Contains("CODIGO 1 1 Administrador True", Passos("NovoCertificado"));
            Assert.Equal("/tmp/certificado-4903.pdf 1234 1", Valor("select concat(certificado, ' ', nota_fiscal, ' ', usuario) from enge_produto_certificado where empresa = 1 and produto = '4903'"));
        }

        public static void NovoAgregado()
        {
            FormProduto form = Procurar("4903");
            var grade = NovaLinha(form, "painelAgregados1", "c1TDBGridEngeProdutoAgregado", "agregado", "4902");
            Console.WriteLine("CODIGO " + grade[0, 0] + " " + grade[0, 1]);
            Cena.Clicar(form, "BtGravar");
        }

        [Fact]
        public void AnAggregateTypedInANewRowTakesTheCompanyAndProductAndIsSaved()
        {
            // Deleting 4903's aggregates first means the count of one afterwards can only come
            // from the saved new row.
            Executar("delete from enge_produto_agregado where empresa = 1 and produto = '4903'");
            Assert.Contains("CODIGO 1 4903", Passos("NovoAgregado"));
            Assert.Equal("1", Valor("select count(*) from enge_produto_agregado where empresa = 1 and produto = '4903' and agregado = '4902'"));
        }
    }
}
