using System;
using System.Data;
using System.Windows.Forms;
using C1.Win.C1TrueDBGrid;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>The stock movement entry (program 9861): the save through pkgEstoque.</summary>
    [Collection("Belvebex")]
    public class MovtoEstoqueGravarTests
    {
        private static string Valor(string sql)
        {
            var classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
            return classe.DBRetornaValor(sql);
        }

        /// <summary>A number of the database, read as text (the reader gives numbers to GetString as nothing).</summary>
        private static decimal Numero(string expressao, string resto) =>
            decimal.Parse(Valor("select nvl(" + expressao + ", 0)||'' " + resto), System.Globalization.CultureInfo.InvariantCulture);

        /// <summary>Types a row as the user does: product, stock and location, then operation, quantity and lot.</summary>
        private static DataRow Digita(Form tela, int operacao, decimal qtde)
        {
            DataTable movto = Tela.Campo<DataSet>(tela, "ds").Tables["Movto"];
            DataRow linha = movto.Rows.Add("E43MV", 1, "43", operacao, 0, 0, qtde, null, "AJ43", "L43MV", DateTime.Today, DateTime.Today.AddYears(1));
            Tela.Campo<C1TrueDBGrid>(tela, "c1TDBGridMovtoEstoque").Row = movto.Rows.IndexOf(linha);
            Tela.Responde(() => Tela.Chama(tela, "VerificaQtdeEstoque"));
            return linha;
        }

        [Fact]
        public void SavePostsEachRowToTheStockTheLotAndTheLedger()
        {
            const string doProduto = "where empresa = 1 and filial = 1 and produto = 'E43MV'";
            decimal estoque = Numero("sum(qtde)", "from esto_estoque " + doProduto + " and estoque = 1");
            decimal pilha = Numero("sum(qtde)", "from esto_produto_pilha " + doProduto + " and pilha = 43");
            decimal lote = Numero("sum(qtde)", "from esto_lote " + doProduto + " and lote = 'L43MV'");

            FormMovtoEstoque tela = Tela.Abre<FormMovtoEstoque>("9861");
            Tela.Campo<C1.Win.C1Input.C1TextBox>(tela, "TxtObs").Text = "AJUSTE DE INVENTÁRIO";
            Digita(tela, 43, 12);
            Digita(tela, 44, 5);
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "btGravar_Click");
            }
            finally
            {
                Tela.Sim = false;
            }

            Assert.Contains("Movimentação efetuada com sucesso", Tela.Mensagens);
            Assert.Equal(0, Tela.Campo<DataSet>(tela, "ds").Tables["Movto"].Rows.Count);
            Assert.Equal(estoque + 7, Numero("sum(qtde)", "from esto_estoque " + doProduto + " and estoque = 1"));
            Assert.Equal(pilha + 7, Numero("sum(qtde)", "from esto_produto_pilha " + doProduto + " and pilha = 43"));
            Assert.Equal(lote + 7, Numero("sum(qtde)", "from esto_lote " + doProduto + " and lote = 'L43MV'"));
            // The ledger's last row is the exit (operation 44 is of type S), its balance after both rows.
            string ultima = "from esto_entrada_saida " + doProduto + " and seq_entrada_saida = (select max(seq_entrada_saida) from esto_entrada_saida " + doProduto + ")";
            Assert.Equal(estoque + 7, Numero("qtde_saldo", ultima));
            Assert.Equal("S|5.0000|AJ43|AJUSTE DE INVENTÁRIO|L43MV", Valor("select tipo_movto||'|'||qtde_saida||'|'||documento||'|'||obs||'|'||lote_fabricacao " + ultima));
            // Closing validates the grid's current row, which the C1 stand-in reads as null once
            // the grid is empty; the screen is let go without that check.
            tela.Dispose();
        }

        [Fact]
        public void SaveRefusesARowWithoutItsOperation()
        {
            FormMovtoEstoque tela = Tela.Abre<FormMovtoEstoque>("9861");
            DataRow linha = Digita(tela, 43, 3);
            linha["operacao"] = DBNull.Value;

            Tela.Clica(tela, "btGravar_Click");

            Assert.Contains("Houve erros na validação. Favor corrigir antes de gravar", Tela.Mensagens);
            Assert.Equal("Falta informar a operação do estoque", linha.GetColumnError(3));
            tela.Dispose();
        }
    }
}
