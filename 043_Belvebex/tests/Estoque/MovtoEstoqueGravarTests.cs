using System;
using System.Data;
using System.Linq;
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

        /// <summary>Clicks a cell and picks a row of the list it opens by one click of the mouse; the list closes.</summary>
        private static void Escolhe(Form tela, DataGridView grade, int linha, string campo, string lista, string codigo)
        {
            Tela.Clica(grade, linha, campo);
            DataGridView itens = Tela.Campo<C1TrueDBDropdown>(tela, lista);
            Assert.True(itens.Visible);
            Tela.EscolheNaLista(itens, codigo);
            Assert.False(itens.Visible);
        }

        /// <summary>Enters a row as the user does: product, stock, location and operation from their
        /// lists (the operation where given), then quantity and document typed (parameter 920 hides
        /// the lot columns); no message comes up on the way.</summary>
        private static void Lanca(Form tela, string operacao, string qtde)
        {
            var grade = Tela.Campo<C1TrueDBGrid>(tela, "c1TDBGridMovtoEstoque");
            int linha = grade.Rows.Count - 1;
            Tela.Responde(() =>
            {
                Escolhe(tela, grade, linha, "codigo", "ComboProduto", "E43MV");
                Escolhe(tela, grade, linha, "tipo_estoque", "ComboEstoque", "1");
                Escolhe(tela, grade, linha, "local_estoque", "ComboLocalEstoque", "43");
                if (operacao != null)
                    Escolhe(tela, grade, linha, "operacao", "ComboOperacao", operacao);
                Tela.Digita(grade, linha, "qtde", qtde);
                Tela.Digita(grade, linha, "docto", "AJ43");
            });
            Assert.Empty(Tela.Mensagens);
        }

        [Fact]
        public void SavePostsEachRowToTheStockAndTheLedger()
        {
            const string doProduto = "where empresa = 1 and filial = 1 and produto = 'E43MV'";
            decimal estoque = Numero("sum(qtde)", "from esto_estoque " + doProduto + " and estoque = 1");
            decimal pilha = Numero("sum(qtde)", "from esto_produto_pilha " + doProduto + " and pilha = 43");

            FormMovtoEstoque tela = Tela.Abre<FormMovtoEstoque>("9861");
            Tela.Campo<C1.Win.C1Input.C1TextBox>(tela, "TxtObs").Text = "AJUSTE DE INVENTÁRIO";
            Lanca(tela, "1", "12");
            Lanca(tela, "2", "5");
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
            // The ledger's last row is the exit (the seeded operation 2 is of type S), its balance after both rows.
            string ultima = "from esto_entrada_saida " + doProduto + " and seq_entrada_saida = (select max(seq_entrada_saida) from esto_entrada_saida " + doProduto + ")";
            Assert.Equal(estoque + 7, Numero("qtde_saldo", ultima));
            Assert.Equal("S|5.0000|AJ43|AJUSTE DE INVENTÁRIO", Valor("select tipo_movto||'|'||qtde_saida||'|'||documento||'|'||obs " + ultima));
            // Closing validates the emptied grid's row.
            Tela.Responde(tela.Close);
            Assert.Empty(Tela.Mensagens);
            Assert.True(tela.IsDisposed);
        }

        /// <summary>A click on "Efetuar movimentação" takes the focus from the grid, whose cursor
        /// goes to the new row, where it stays after the save: the next movement is picked from the
        /// lists on that row, as the first one was, and both are saved.</summary>
        [Fact]
        public void AMovementIsPickedOnTheNewRowWhereTheCursorStays()
        {
            const string doProduto = "where empresa = 1 and filial = 1 and produto = 'E43MV' and estoque = 1";
            decimal estoque = Numero("sum(qtde)", "from esto_estoque " + doProduto);
            FormMovtoEstoque tela = Tela.Abre<FormMovtoEstoque>("9861");
            Button efetuar = Tela.Campo<Control>(tela, "painelOperacaoMovto").Controls.OfType<Button>().Single(b => b.Text == "Efetuar movimentação");
            Lanca(tela, "43", "1");
            Tela.Responde(() => efetuar.Focus());
            Lanca(tela, "43", "2");
            efetuar.Focus();
            Tela.Sim = true;
            try
            {
                Tela.Responde(efetuar.PerformClick);
            }
            finally
            {
                Tela.Sim = false;
            }

            Assert.Contains("Movimentação efetuada com sucesso", Tela.Mensagens);
            Assert.Equal(estoque + 3, Numero("sum(qtde)", "from esto_estoque " + doProduto));
            Tela.Responde(tela.Close);
        }

        /// <summary>With a cell's list open, the keys typed go on to the grid: the down arrow moves
        /// in the list and Enter takes that row into the cell, and the list closes.</summary>
        [Fact]
        public void TheArrowAndEnterTypedInTheGridPickARowOfTheOpenList()
        {
            FormMovtoEstoque tela = Tela.Abre<FormMovtoEstoque>("9861");
            var grade = Tela.Campo<C1TrueDBGrid>(tela, "c1TDBGridMovtoEstoque");
            DataGridView estoques = Tela.Campo<C1TrueDBDropdown>(tela, "ComboEstoque");
            int linha = grade.Rows.Count - 1;
            Tela.Responde(() =>
            {
                Escolhe(tela, grade, linha, "codigo", "ComboProduto", "E43MV");
                Tela.Clica(grade, linha, "tipo_estoque");
                foreach (Keys tecla in new[] { Keys.Down, Keys.Enter })
                {
                    var mensagem = Message.Create(grade.Handle, 0x100, (IntPtr)tecla, IntPtr.Zero);
                    grade.PreProcessMessage(ref mensagem);
                }
            });

            Assert.False(estoques.Visible);
            Assert.Equal(Convert.ToString(estoques.Rows[1].Cells[0].Value), Convert.ToString(Tela.Campo<DataSet>(tela, "ds").Tables["Movto"].Rows[0]["tipo_estoque"]));
            Tela.Responde(tela.Close);
        }

        /// <summary>A press of the mouse on the observation box leaves the row half filled: the
        /// required-fields message shows; once it is closed the mouse is free again, and the next
        /// click goes into the grid's row to mend it.</summary>
        [Fact]
        public void TheMouseIsFreeAfterTheRequiredFieldsMessage()
        {
            FormMovtoEstoque tela = Tela.Abre<FormMovtoEstoque>("9861");
            var grade = Tela.Campo<C1TrueDBGrid>(tela, "c1TDBGridMovtoEstoque");
            Tela.Responde(() => Escolhe(tela, grade, grade.Rows.Count - 1, "codigo", "ComboProduto", "E43MV"));
            Control obs = Tela.Campo<Control>(tela, "TxtObs");
            var botao = Message.Create(obs.Handle, 0x201, (IntPtr)1, IntPtr.Zero);
            Tela.Responde(() => Tela.Chama(obs, "WndProc", botao));
            Assert.Contains("Você precisa informar todos os campos obrigatórios", Tela.Mensagens);
            for (int i = 0; i < 10 && obs.Capture; i++)
            {
                System.Threading.Thread.Sleep(50);
                Application.DoEvents();
            }
            Assert.False(obs.Capture);
            Tela.Responde(tela.Close);
        }

        [Fact]
        public void SaveRefusesARowWithoutItsOperation()
        {
            FormMovtoEstoque tela = Tela.Abre<FormMovtoEstoque>("9861");
            Lanca(tela, null, "3");
            DataRow linha = Tela.Campo<DataSet>(tela, "ds").Tables["Movto"].Rows[0];

            Tela.Clica(tela, "btGravar_Click");

            Assert.Contains("Houve erros na validação. Favor corrigir antes de gravar", Tela.Mensagens);
            Assert.Equal("Falta informar a operação do estoque", linha.GetColumnError(3));
            Tela.Responde(tela.Close);
        }
    }
}
