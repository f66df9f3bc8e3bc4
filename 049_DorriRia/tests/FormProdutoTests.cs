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
        private static readonly string[] Sessao = { "-sBELVEBEX", "-u1", "-e1", "-f1", "-p4900" };
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        private static string Valor(string sql)
        {
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                conn.Open();
                return Convert.ToString(new OracleCommand(sql, conn).ExecuteScalar());
            }
        }

        private static void Executar(string sql)
        {
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                conn.Open();
                new OracleCommand(sql, conn).ExecuteNonQuery();
            }
        }

        private static string[] Passos(string cena, params string[] argumentos)
        {
            return Cena.Rodar("FormProdutoTests." + cena, argumentos.Length > 0 ? argumentos : Sessao)
                .Where(l => l.StartsWith("MSG ") || l.StartsWith("TABELA ") || l.StartsWith("CODIGO ")).ToArray();
        }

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
            Cena.Campo<TextBox>(form, "TxtCodigoProcurar").Text = codigo;
            Cena.Clicar(form, "BtAtualizar");
            return form;
        }

        // Without the branch (-f) the screen says so and closes.
        public static void SemFilial()
        {
            Cena.Abrir();
        }

        [Fact]
        public void WithoutTheBranchTheScreenRefusesToOpen()
        {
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
            Assert.Contains(passos, l => l.StartsWith("TABELA enge_produto ") && l.Contains("4901.1|Parafuso sextavado 1/4 zincado"));
            Assert.Contains(passos, l => l.StartsWith("TABELA admm_produto_fornecedor ") && l.Contains("4900100") && l.Contains("FS-14"));
            Assert.Contains("TABELA v_admm_aviso 4901|1234|100,000", passos);
            Assert.Contains(passos, l => l.StartsWith("TABELA esto_estoque 100,0000"));
            Assert.Contains(passos, l => l.StartsWith("TABELA enge_produto_similar ") && l.Contains("4902"));
        }

        public static void Grava()
        {
            FormProduto form = Cena.Abrir();
            Cena.Clicar(form, "BtInserir");
            Cena.Campo<TextBox>(form, "prodDescricao").Text = "Arruela lisa 1/4";
            Cena.Clicar(form, "BtGravar");
            Console.WriteLine("CODIGO " + Cena.Campo<TextBox>(form, "prodCodigo").Text);
        }

        [Fact]
        public void SavingANewProductGivesItTheNextCode()
        {
            string esperado = (Convert.ToInt64(Valor("select max(cast(codigo as decimal(20))) from enge_produto_mestre where empresa = 1 and codigo regexp '^[0-9]+$'")) + 1).ToString();
            string[] passos = Passos("Grava");
            Assert.Contains("CODIGO " + esperado, passos);
            Assert.Equal("Arruela lisa 1/4", Valor("select descricao from enge_produto_mestre where empresa = 1 and codigo = '" + esperado + "'"));
        }

        // User 2 may not save products (user parameter 14).
        public static void GravaSemPermissao()
        {
            Grava();
        }

        [Fact]
        public void AUserWithoutSavePermissionIsToldAndNothingIsSaved()
        {
            string antes = Valor("select count(*) from enge_produto_mestre");
            string[] passos = Passos("GravaSemPermissao", "-sBELVEBEX", "-u2", "-e1", "-f1", "-p4900");
            Assert.Contains("MSG Usuário sem permissão para gravar", passos);
            Assert.Equal(antes, Valor("select count(*) from enge_produto_mestre"));
        }

        public static void CopiaSimilar()
        {
            FormProduto form = Procurar("4901");
            Cena.Campo<TextBox>(form, "tbProdDestSimilar").Text = "4903";
            Cena.Clicar(form, "btCopiarSimilar");
        }

        [Fact]
        public void CopyingSimilarsGivesTheDestinationTheOriginsSimilars()
        {
            Executar("delete from enge_produto_similar where empresa = 1 and produto = '4903'");
            Assert.Contains("MSG Similares copiados!", Passos("CopiaSimilar"));
            Assert.Equal("4902", Valor("select max(similar) from enge_produto_similar where empresa = 1 and produto = '4903'"));
        }

        public static void TabelaPreco()
        {
            FormProduto form = Procurar("4901");
            Cena.Clicar(form, "btTabelaPreco");
            System.Threading.Thread.Sleep(5000);
        }

        [Fact]
        public void ThePriceTableButtonStartsProgram864ForTheProduct()
        {
            // Mono finds C:\belvebex\erp\dotnet\ExecutaPrograma.exe as /belvebex/erp/dotnet/...,
            // then runs the assembly of that literal name beside the program, which logs there.
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, @"C:\belvebex\erp\dotnet\ExecutaPrograma.log");
            File.Delete(log);
            Passos("TabelaPreco");
            Assert.Contains("-sBELVEBEX -u1 -e1 -f1 -v4901 -p864", File.ReadAllText(log));
        }

        public static void Foto()
        {
            FormProduto form = Procurar("4902");
            Cena.Arquivo = Path.Combine(Path.GetTempPath(), "foto-4902.png");
            using (var imagem = new Bitmap(480, 720))
                imagem.Save(Cena.Arquivo);
            typeof(Control).GetMethod("OnDoubleClick", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
                .Invoke(Cena.Campo<PictureBox>(form, "prodFoto"), new object[] { EventArgs.Empty });
            Console.WriteLine("TABELA foto " + Cena.Campo<PictureBox>(form, "prodFoto").Image?.Size);
            Cena.Clicar(form, "BtGravar");
        }

        [Fact]
        public void APhotoIsScaledToTheScreenAndSavedWithTheProduct()
        {
            Executar("update enge_produto_mestre set imagem = null where empresa = 1 and codigo = '4902'");
            Assert.Contains("TABELA foto {Width=160, Height=240}", Passos("Foto"));
            Assert.NotEqual("", Valor("select length(imagem) from enge_produto_mestre where empresa = 1 and codigo = '4902'"));
        }

        public static void Cfop()
        {
            FormProduto form = Procurar("4901");
            Cena.Campo<TextBox>(form, "prodCfopVenda").Text = "6102";
            Cena.Campo<TextBox>(form, "prodCfopVenda").Text = "9999";
        }

        [Fact]
        public void AnUnknownSaleCfopIsRefused()
        {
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
            Executar("update enge_produto_mestre set codigo_barra = '7890000049025' where empresa = 1 and codigo = '4902'");
            Assert.Contains("MSG Código de barras já informado no produto: 4902", Passos("CodigoBarras"));
        }
    }
}
