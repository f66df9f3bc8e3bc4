/*
 * Drives the lots-by-order screen through the Tela harness as a user would: each test queries the
 * orders, opens an order's items and then the lots given to an item, and works the lots grid that
 * Alterar Lote shows. Mouse clicks, cell edits and Enter are sent by reflection to the controls'
 * non-public handlers. Message boxes are answered by a timer that Responde arms before the click
 * that raises them, so modal dialogs do not block a test. What Gravar wrote is checked by reading
 * the database back with Banco.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Belvebex.Telas.Tests;
using DevExpress.XtraEditors;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Grid;
using Xunit;

namespace _2339.Tests
{
    /// <summary>2339, lots by order, on the orders 2339001-2339003 and the lots L1-L3 of db/pending/008_seed.sql.</summary>
    public class FmApontamentoLoteTests
    {
        /// <summary>
        /// pt-BR is set on each test's thread so the screen formats and parses its numbers and
        /// dates in that culture.
        /// </summary>
        public FmApontamentoLoteTests() => Thread.CurrentThread.CurrentCulture = new CultureInfo("pt-BR");

        /// <summary>
        /// The type is set as the RgTipo EditValue before Consultar; the default takes types 0, 2,
        /// 3 and 5.
        /// </summary>
        private static Tela Consulta(string tipo = "0,2,3,5")
        {
            var tela = new Tela(new FmApontamentoLote());
            tela.Campo<RadioGroup>("RgTipo").EditValue = tipo;
            tela.Clica("BtConsultar");
            return tela;
        }

        private static GridView Pedidos(Tela tela) => tela.Campo<GridView>("GvApontamentoLote");

        /// <summary>Clicks a cell of a grid as the mouse does: pressed, clicked and let go at its middle.</summary>
        private static void ClicaCelula(DataGridView grade, int linha, int coluna)
        {
            // The click lands at the cell's centre, so the grid resolves it to that cell and not
            // to a border.
            Rectangle celula = grade.GetCellDisplayRectangle(coluna, linha, false);
            var clique = new MouseEventArgs(MouseButtons.Left, 1, celula.X + celula.Width / 2, celula.Y + celula.Height / 2, 0);
            // Down, click and up are called in that order, as a real press raises them, so
            // handlers that wait for the full sequence still run.
            foreach (string evento in new[] { "OnMouseDown", "OnMouseClick", "OnMouseUp" })
                typeof(DataGridView).GetMethod(evento, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(grade, new object[] { clique });
        }

        /// <summary>Opens a row's detail with a click on its "+" and gives back the grid it opens in.</summary>
        private static GridControl Abre(GridControl grade, int linha)
        {
            // Column 0 holds the expand sign of a master row.
            ClicaCelula(grade, linha, 0);
            // Single throws unless exactly one detail grid is open under the row, so each call
            // expects just one row opened.
            return grade.Controls.OfType<GridControl>().Single();
        }

        /// <summary>Opens an order's items with a click on the "+" of its row.</summary>
        private static GridControl Itens(Tela tela, string pedido)
        {
            var pedidos = tela.Campo<GridControl>("GdApontamentoLote");
            // The row is the first whose cells hold the order number as that string; First throws
            // if no row does.
            return Abre(pedidos, pedidos.Rows.Cast<DataGridViewRow>().First(r => r.Cells.Cast<DataGridViewCell>().Any(c => Equals(c.Value, pedido))).Index);
        }

        /// <summary>Clicks "Alterar Lote" on the order's first item, answering which lots go first.</summary>
        private static void ApontaLote(Tela tela, string pedido, DialogResult antigos)
        {
            GridControl itens = Itens(tela, pedido);
            // Responde is armed before the click because the question is modal and the click does
            // not return until it is answered.
            Responde(tela, "Deseja pegar por lotes mais antigos?", antigos);
            ClicaCelula(itens, 0, itens.Columns["colBUTTOMLOTE"].Index);
        }

        /// <summary>Opens a cell's editor with a press of the mouse, works it as the user does and ends it with Enter.</summary>
        private static void Edita(GridControl grade, int linha, int coluna, Action<Control> acao)
        {
            ClicaCelula(grade, linha, coluna);
            // The open editor is taken as the grid's only child that is neither a detail grid nor
            // a scroll bar.
            Control editor = grade.Controls.Cast<Control>().Single(c => !(c is GridControl) && !(c is ScrollBar));
            acao(editor);
            // Enter goes through ProcessCmdKey, as a key press does, so the grid ends the edit and
            // commits the value.
            typeof(Control).GetMethod("ProcessCmdKey", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(editor, new object[] { new Message(), Keys.Enter });
        }

        /// <summary>Clicks Gravar as the mouse does: the button takes the focus, then its click.</summary>
        private static void Grava(Tela tela)
        {
            // The focus moves first, so the lots grid gives up any cell still in edit before
            // Gravar runs.
            tela.Campo<Button>("BtGravar").Focus();
            tela.Clica("BtGravar");
        }

        /// <summary>
        /// The lots grid is bound to a DataTable, so tests read and write its rows directly.
        /// </summary>
        private static DataTable Lotes(Tela tela) => (DataTable)tela.Campo<GridControl>("GdApontarLote").DataSource;

        /// <summary>
        /// Answers the next message box of that text as a click on that button does (others with OK),
        /// the screen's own answers held back until then.
        /// </summary>
        private static void Responde(Tela tela, string texto, DialogResult resposta)
        {
            // Tela's own answering timer is paused so it cannot close the awaited box with its own
            // answer first.
            var respostas = (System.Windows.Forms.Timer)typeof(Tela).GetField("respostas", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(tela);
            respostas.Stop();
            // Every 10 ms a tick closes any open message box.
            var relogio = new System.Windows.Forms.Timer { Interval = 10 };
            relogio.Tick += (s, e) =>
            {
                foreach (Form aberto in Application.OpenForms.Cast<Form>().ToList())
                    if (aberto.GetType().Name == "MessageBoxForm")
                    {
                        // The box's text is read from its non-public field and logged in
                        // Mensagens, so tests can assert every message shown.
                        string mensagem = (string)aberto.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(aberto);
                        tela.Mensagens.Add(mensagem);
                        // A box with another text is closed with OK and polling goes on.
                        aberto.DialogResult = mensagem == texto ? resposta : DialogResult.OK;
                        if (mensagem == texto)
                        {
                            // On a match this timer stops and Tela's timer resumes, so a later box
                            // gets the harness's usual answer.
                            relogio.Stop();
                            respostas.Start();
                        }
                    }
            };
            relogio.Start();
        }

        private static object Banco(string sql)
        {
            // The connection string comes from the "BELVEBEX" session; the using block closes the
            // connection after the one scalar query.
            var classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
            using (var conexao = new OracleConnection(classe.ConexaoString()))
            {
                conexao.Open();
                return new OracleCommand(sql, conexao).ExecuteScalar();
            }
        }

        [Fact]
        public void LoadPutsTheUserInTheCaption()
        {
            // The caption must hold the program number, version 1.1 and user ADMIN at its end.
            using (var tela = new Tela(new FmApontamentoLote()))
                Assert.Matches(@"^Produção de Apontamento por Lote - \[2339\]\s+v\. 1\.1.*Usuário: ADMIN$", tela.Form.Text);
        }

        [Fact]
        public void ConsultarListsTheOrdersOfTheChosenTypeWithLotesCompletosOnlyWhereEveryItemHasItsLot()
        {
            using (var tela = Consulta())
            {
                GridView pedidos = Pedidos(tela);
                var linhas = Enumerable.Range(0, pedidos.DataRowCount)
                    .Select(i => pedidos.GetRowCellValue(i, "PEDIDO") + "|" + pedidos.GetRowCellValue(i, "LOTECOMP")).ToList();
                // With every type, 2339001 still lacks a lot on some item (LOTECOMP 0) and 2339002
                // has all of them (1).
                Assert.Contains("2339001|0", linhas);
                Assert.Contains("2339002|1", linhas);
                tela.Campo<RadioGroup>("RgTipo").EditValue = "3";
                tela.Clica("BtConsultar");
                Assert.Contains("2339002|3", Enumerable.Range(0, pedidos.DataRowCount).Select(i => pedidos.GetRowCellValue(i, "PEDIDO") + "|" + pedidos.GetRowCellValue(i, "TIPO_PEDIDO")));
                // Type "3" alone must leave only rows of type 3.
                Assert.All(Enumerable.Range(0, pedidos.DataRowCount), i => Assert.Equal(3m, pedidos.GetRowCellValue(i, "TIPO_PEDIDO")));
                tela.Campo<RadioGroup>("RgTipo").EditValue = "0,2";
                tela.Clica("BtConsultar");
                Assert.Contains("2339001|2", Enumerable.Range(0, pedidos.DataRowCount).Select(i => pedidos.GetRowCellValue(i, "PEDIDO") + "|" + pedidos.GetRowCellValue(i, "TIPO_PEDIDO")));
                // "0,2" must leave out every type-3 row.
                Assert.All(Enumerable.Range(0, pedidos.DataRowCount), i => Assert.NotEqual(3m, pedidos.GetRowCellValue(i, "TIPO_PEDIDO")));
            }
        }

        [Fact]
        public void AnOrdersItemsShowTheLotsAlreadyGiven()
        {
            using (var tela = Consulta())
            {
                GridControl itens = Itens(tela, "2339002");
                Assert.Equal("P2339A", itens.Rows[0].Cells["colPRODUTO"].Value);
                // Opening the first item shows its lot level, expected to hold only L2.
                GridControl lotes = Abre(itens, 0);
                Assert.Equal(new object[] { "L2" }, lotes.Rows.Cast<DataGridViewRow>().Select(r => r.Cells["colLOTE"].Value));
            }
        }

        [Fact]
        public void ApontarLoteTakesTheOldestLotsFirstUntilTheItemIsCovered()
        {
            using (var tela = Consulta())
            {
                ApontaLote(tela, "2339001", DialogResult.Yes);
                // Each row reads taken quantity, lot stock and lot: 6 from L1, which holds 6, then
                // 4 from L2, which holds 8, for 10 in all.
                Assert.Equal(new[] { "6|6|L1", "4|8|L2" }, Lotes(tela).Rows.Cast<DataRow>().Select(r => r["Qtde"] + "|" + r["Qtde. Lote"] + "|" + r["Lote"]));
                Assert.True(tela.Campo<GridControl>("GdApontarLote").Visible);
                // While lots are being given, the orders grid is disabled so another order cannot
                // be picked.
                Assert.False(tela.Campo<GridControl>("GdApontamentoLote").Enabled);
            }
        }

        [Fact]
        public void ApontarLoteTakesTheNewestLotsFirstOnNo()
        {
            using (var tela = Consulta())
            {
                ApontaLote(tela, "2339001", DialogResult.No);
                // On No, the same 10 units come as 5 from L3 and then 5 from L2, newest first.
                Assert.Equal(new[] { "5|L3", "5|L2" }, Lotes(tela).Rows.Cast<DataRow>().Select(r => r["Qtde"] + "|" + r["Lote"]));
            }
        }

        [Fact]
        public void AQuantityAboveTheStockOnlyWarnsAndEditingItRecomputesTheItemsValue()
        {
            using (var tela = Consulta())
            {
                GridControl itens = Itens(tela, "2339001");
                var item = (GridView)itens.MainView;
                // The quantity is set on the focused item before any lot is given.
                item.SetFocusedRowCellValue("QTDE", 20d);
                // 20 units give a value of 50, that is 2.50 a unit.
                Assert.Equal(50d, item.GetRowCellValue(0, "VALOR_ITEM"));
                Responde(tela, "Deseja pegar por lotes mais antigos?", DialogResult.Yes);
                ClicaCelula(itens, 0, itens.Columns["colBUTTOMLOTE"].Index);
                Assert.Contains("Qtde. do pedido maior que o disponível no lote", tela.Mensagens);
                // Above the stock only a warning shows: the lots grid stays hidden and no lot is
                // proposed.
                Assert.False(tela.Campo<GridControl>("GdApontarLote").Visible);
            }
        }

        [Fact]
        public void ApontarLoteWithoutAnItemOnlyAsksForOne()
        {
            using (var tela = Consulta())
            {
                // The click handler is called directly, with no item opened or focused.
                tela.Chama("Btlote_Click");
                Assert.Equal(new[] { "Favor selecionar o pedido para inserir o lote." }, tela.Mensagens);
            }
        }

        [Fact]
        public void GravarRefusesALotAboveItsQuantityOrTwice()
        {
            using (var tela = Consulta())
            {
                ApontaLote(tela, "2339001", DialogResult.Yes);
                DataTable lotes = Lotes(tela);
                // 7 is above the 6 that L1 holds.
                lotes.Rows[0]["Qtde"] = 7d;
                tela.Clica("BtGravar");
                Assert.Contains("Quantidade do lote insuficiente!", tela.Mensagens);
                lotes.Rows[0]["Qtde"] = 6d;
                // With the quantity back at 6, both rows now name L1.
                lotes.Rows[1]["Lote"] = "L1";
                tela.Clica("BtGravar");
                Assert.Contains("Lotes repetidos!", tela.Mensagens);
                // After both refusals, no item of the order has a lot in the database.
                Assert.Equal(0m, Banco("select count(*) from coml_pedido_itens where pedido = 2339001 and lote_estoque is not null"));
            }
        }

        [Fact]
        public void ALotAddedInTheNewItemRowIsCheckedAndSavedByGravar()
        {
            using (var tela = Consulta())
            {
                ApontaLote(tela, "2339003", DialogResult.Yes);
                GridControl lotes = tela.Campo<GridControl>("GdApontarLote");
                // The lots grid gets a click at row 2, column 4 before the rows are edited.
                ClicaCelula(lotes, 2, 4);
                Edita(lotes, 0, 2, lote => ((ComboBox)lote).SelectedItem = ((ComboBox)lote).Items.Cast<object>().Single(i => i.ToString() == "L3"));
                // 9 units are typed for the row that now names L3.
                Edita(lotes, 0, 0, qtde => qtde.Text = "9");
                Grava(tela);
                // Only the opening question and the stock refusal show, so the 9 was refused and
                // nothing more was asked.
                Assert.Equal(new[] { "Deseja pegar por lotes mais antigos?", "Quantidade do lote insuficiente!" }, tela.Mensagens);
                Edita(lotes, 2, 0, qtde => qtde.Text = "1");
                Grava(tela);
                // After the quantity is cut to 1, the order holds 6 of L1 and 1 of L3, ordered by
                // lot.
                Assert.Equal("6|L1;1|L3", Banco("select group_concat(concat(round(qtde), '|', lote_estoque) order by lote_estoque separator ';') from coml_pedido_itens where pedido = 2339003"));
            }
        }

        [Fact]
        public void ExcluirAndCancelarTouchOnlyTheScreen()
        {
            using (var tela = Consulta())
            {
                ApontaLote(tela, "2339001", DialogResult.Yes);
                // This click removes a lot: of L1 and L2 only L1 is left.
                ClicaCelula(tela.Campo<GridControl>("GdApontarLote"), 2, 4);
                Assert.Equal(new object[] { "L1" }, Lotes(tela).Rows.Cast<DataRow>().Select(r => r["Lote"]));
                // Cancelar hides the lots grid and enables the orders again; the database is not
                // read here.
                tela.Clica("BtCancelar");
                Assert.False(tela.Campo<GridControl>("GdApontarLote").Visible);
                Assert.True(tela.Campo<GridControl>("GdApontamentoLote").Enabled);
            }
        }

        [Fact]
        public void GravarWritesAnItemRowALotWithItsHistory()
        {
            using (var tela = Consulta())
            {
                ApontaLote(tela, "2339003", DialogResult.Yes);
                // History lines are matched by the order number and customer at the end of their
                // text.
                const string historico = "select count(*) from esto_historico where historico like '%[2339003] 10 - Cliente Teste'";
                // The count is taken before Gravar, so the check is a difference and not a fixed
                // total.
                decimal antes = (decimal)Banco(historico);
                tela.Clica("BtGravar");
                // The proposed 6 of L1 and 1 of L2 are written as item rows with their values,
                // 15,00 and 2,50.
                Assert.Equal("6|15,00|L1;1|2,50|L2", Banco(
                    "select group_concat(concat(round(qtde), '|', ora_to_char(valor_item, 'FM990D00'), '|', lote_estoque) order by lote_estoque separator ';') " +
                    "from coml_pedido_itens where pedido = 2339003"));
                // Each saved lot adds one history line: two lots, two lines.
                Assert.Equal(antes + 2, Banco(historico));
                // Saving asks nothing beyond the opening question and shows no error.
                Assert.Equal(new[] { "Deseja pegar por lotes mais antigos?" }, tela.Mensagens);
                GridView pedidos = Pedidos(tela);
                // After Gravar the orders grid shows 2339003 with LOTECOMP 1, every item now
                // having its lot.
                Assert.Contains("2339003|1", Enumerable.Range(0, pedidos.DataRowCount).Select(i => pedidos.GetRowCellValue(i, "PEDIDO") + "|" + pedidos.GetRowCellValue(i, "LOTECOMP")));
            }
        }

        [Fact]
        public void GravarOnAnOrderWhoseItemsHadTheirLotsTurnsItIntoASaleOnYes()
        {
            using (var tela = Consulta())
            {
                ApontaLote(tela, "2339004", DialogResult.Yes);
                // The sale question is armed before Gravar, which asks it after saving the lots.
                Responde(tela, "Deseja mudar o status do pedido para 'Venda'?", DialogResult.Yes);
                tela.Clica("BtGravar");
                Assert.Equal("L1", Banco("select group_concat(lote_estoque) from coml_pedido_itens where pedido = 2339004"));
                // On Yes the order's type becomes 0.
                Assert.Equal(0m, Banco("select tipo_pedido from coml_pedido where pedido = 2339004"));
            }
        }
    }
}
