using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1List;
using C1.Win.C1TrueDBGrid;
using Xunit;

namespace ComboBelvebex.Tests
{
    /// <summary>
    /// The lookup lists of ComboBelvebex, filled from the rows that db/pending/019_seed.sql gives
    /// company 1, branch 1, through the session file that test.sh lays beside the tests.
    /// </summary>
    public class ComboBelvebexTests
    {
        private const string Sessao = "BELVEBEX";
        /// <summary>
        /// Shared where each list is filled once; tests that fill the same list twice make a new
        /// ComboBelvebex for each fill.
        /// </summary>
        private readonly ComboBelvebex combos = new ComboBelvebex();
        /// <summary>
        /// Used only to set up and clean up rows and parameters on the same session.
        /// </summary>
        private readonly ClasseBelvebex.ClasseBelvebex classe = new ClasseBelvebex.ClasseBelvebex { Sessao = Sessao };

        /// <summary>Fills a combo on a form the way the programs do, and selects value in it.</summary>
        private static C1Combo Fill(Form form, string name, Action<C1Combo> fill)
        {
            // Each combo gets the name passed in and is placed on the form before fill binds data
            // to it.
            C1Combo combo = new C1Combo { Name = name };
            form.Controls.Add(combo);
            // fill runs the ComboBelvebex call, which queries the session's database and binds its
            // rows to the combo.
            fill(combo);
            return combo;
        }

        private static string TextOf(C1Combo combo, object value)
        {
            // Selecting by value moves the combo to the matching row; when no row matches,
            // SelectedIndex stays below zero and null is returned, which the kind-and-active test
            // relies on.
            combo.SelectedValue = value;
            return combo.SelectedIndex < 0 ? null : combo.Text;
        }

        private static List<object> Values(C1Combo combo) =>
            ((DataTable)combo.DataSource).Rows.Cast<DataRow>().Select(r => r[combo.ValueMember]).ToList();

        [Fact]
        public void DropDownsListTheirRowsAndTranslateAGridColumnsValue()
        {
            // Each case names the list, builds it on a form, and gives a value stored in a grid
            // cell together with the text the dropdown must turn it into.
            var casos = new List<(string nome, Func<Form, C1TrueDBDropdown> criar, object valor, string texto)>
            {
                ("Cor", f => combos.DropDownCor(Sessao, 1, 1, f), "AZ", "Azul"),
                ("Marca", f => combos.DropDownMarca(Sessao, 1, 1, f), 1, "Marca Própria"),
                ("Unidade", f => combos.DropDownUnidade(Sessao, 1, 1, f), "KG", "KG"),
                ("ClassificacaoProduto", f => combos.DropDownClassificacaoProduto(Sessao, 1, 1, f), "A", "Primeira"),
                ("TipoProduto", f => combos.DropDownTipoProduto(Sessao, 1, 1, f), 2, "Matéria-prima"),
                ("TipoEstoque", f => combos.DropDownTipoEstoque(Sessao, 1, 1, f), 1, "Almoxarifado"),
                ("EstoOperacao", f => combos.DropDownEstoOperacao(Sessao, 1, 1, f), 2, "Saída"),
                ("RhumSetor", f => combos.DropDownRhumSetor(Sessao, 1, 1, 1, f), 1, "Produção"),
                ("FamiliaProduto", f => combos.DropDownFamiliaProduto(Sessao, 1, 1, f), 1, "Revestimentos"),
                ("OrigemCSTProduto", f => combos.DropDownOrigemCSTProduto(Sessao, 1, 1, f), 0, "Nacional: exceto as indicadas nos códigos 3, 4, 5 e 8"),
                ("GrupoSubGrupoProduto", f => combos.DropDownGrupoSubGrupoProduto(Sessao, 1, 1, f), "1   10  ", "Pisos / Cerâmicos"),
                ("TabelaErrosRobozenthi", f => combos.DropDownTabelaErrosRobozenthi(Sessao, 1, 1, f), 1, "XML sem protocolo"),
                ("SistTipoNegocio", f => combos.DropDownSistTipoNegocio(Sessao, 1, 1, f), 1, "Indústria"),
                ("Sist_Estado", f => combos.DropDownSist_Estado(Sessao, 1, 1, f), 41, "Paraná"),
                ("FiscAtividadeMunicipal", f => combos.DropDownFiscAtividadeMunicipal(Sessao, 1, 4106902, f), "0107", "Suporte técnico"),
                ("CpagVeiculo", f => combos.DropDownCpagVeiculo(Sessao, 1, 1, f), "ABC1234", "José Placa: ABC1234"),
                ("EngeProduto", f => combos.DropDownEngeProduto(Sessao, 1, 1, f), "2001", "Argila vermelha (2001)"),
                ("EngeProdutoServicos", f => combos.DropDownEngeProdutoServicos(Sessao, 1, 1, f), "3001", "Assentamento (3001)"),
                ("EngeMaquina", f => combos.DropDownEngeMaquina(Sessao, 1, 1, f), 1, "Prensa (1)"),
                ("LocalEstoque", f => combos.DropDownLocalEstoque(Sessao, 1, 1, 1, f), 1, "Pilha 1 Rua: A Prat.: 3"),
                ("Banco", f => combos.DropDownBanco(Sessao, 1, 1, f), 341, "Itaú"),
                ("ComlCondicoesPagto", f => combos.DropDownComlCondicoesPagto(Sessao, 1, 1, f), 1, "À vista"),
                ("CustPlanoContas", f => combos.DropDownCustPlanoContas(Sessao, 1, 1, f), 11, "  Energia"),
                ("CrecCobranca", f => combos.DropDownCrecCobranca(Sessao, 1, 1, f), 1, "Carteira"),
                ("CREC_COBRANCA", f => combos.DropDownCREC_COBRANCA(Sessao, 1, 1, f), 1, "Carteira"),
                ("ContContaBanco", f => combos.DropDownContContaBanco(Sessao, 1, 1, 1, true, f), 1, "Caixa"),
                ("SistMoeda", f => combos.DropDownSistMoeda(Sessao, 1, 1, f), 1, "R$"),
                ("ContaContabil", f => combos.DropDownContaContabil(Sessao, 1, 1, f), 101, "Caixa (1.01)"),
                ("HistoricoContabil", f => combos.DropDownHistoricoContabil(Sessao, 1, 1, f), 1, "Pagamento de fornecedor"),
                ("ContBancoLayoutPadrao", f => combos.DropDownContBancoLayoutPadrao(Sessao, 1, 341, f), "NOSSONUM", "Nosso número"),
                ("CrecTipoMovtoRetorno", f => combos.DropDownCrecTipoMovtoRetorno(Sessao, 1, 341, f), 2, "Entrada confirmada"),
                ("CrecTipoMovtoRetornoChaveOcorrencia", f => combos.DropDownCrecTipoMovtoRetornoChaveOcorrencia(Sessao, 1, 341, f), "03410002", "Entrada confirmada"),
                ("Fornecedor", f => combos.DropDownFornecedor(Sessao, 1, 1, f), 20, "Transportes Teste(20)"),
                ("Cliente", f => combos.DropDownCliente(Sessao, 1, 1, f), 10, "Cliente Teste(10)"),
                ("FiscNatOperacao", f => combos.DropDownFiscNatOperacao(Sessao, 1, 1, f), 5101, "Venda-[5101/1]"),
                ("Correntista", f => combos.DropDownCorrentista(Sessao, 1, 1, f), 40, "Vendedor Teste"),
                ("Usuario", f => combos.DropDownUsuario(Sessao, 1, 1, f), 1, "Administrador"),
                ("Regiao", f => combos.DropDownRegiao(Sessao, 1, 1, f), 1, "Sul"),
                ("Cidade", f => combos.DropDownCidade(Sessao, 1, 1, f), 4106902, "Curitiba (4106902)"),
            };

            foreach (var caso in casos)
            {
                // A new form per case, so each dropdown is checked alone and disposed with its
                // form.
                using (Form form = new Form())
                {
                    // The program hangs the dropdown on a grid column whose cells hold the value.
                    C1TrueDBGrid grade = new C1TrueDBGrid();
                    form.Controls.Add(grade);
                    DataTable linhas = new DataTable();
                    // The column takes the value's own type, int or string, so padded codes such
                    // as "1   10  " reach the cell unchanged.
                    linhas.Columns.Add("valor", caso.valor.GetType());
                    linhas.Rows.Add(caso.valor);
                    // The grid is bound before the dropdown is made, so its valor column exists
                    // for the assignment below.
                    grade.DataSource = linhas;

                    C1TrueDBDropdown lista = caso.criar(form);
                    grade.Columns["valor"].DropDown = lista;
                    // With Translate on, the cell shows the dropdown's text for the stored value,
                    // which FormattedValue reads.
                    grade.Columns["valor"].ValueItems.Translate = true;

                    // The dropdown must sit on the form it was given, stay hidden until the grid
                    // opens it, and hold at least one row.
                    Assert.True(form.Controls.Contains(lista), caso.nome);
                    Assert.False(lista.Visible, caso.nome);
                    Assert.True(lista.Rows.Count > 0, caso.nome);
                    // E.g. a cell holding "AZ" under the color dropdown must read "Azul"; this
                    // check carries no case name, so the two texts tell which case failed.
                    Assert.Equal(caso.texto, grade.Rows[0].Cells[0].FormattedValue);
                }
            }
        }

        [Fact]
        public void CombosListTheirRowsAndShowTheChosenValuesText()
        {
            // Each case gives the list, how to fill a combo, a value to select and the text the
            // combo must then show.
            var casos = new List<(string nome, Action<C1Combo> preencher, object valor, string texto)>
            {
                ("TipoProduto", cb => combos.ComboTipoProduto(Sessao, 1, 1, cb), 1, "Acabado"),
                ("IndicadorProp", cb => combos.ComboIndicadorProp(Sessao, 1, 1, cb), 1, "Estoque de propriedade do informante e em posse de terceiros"),
                ("StatusSac", cb => combos.ComboStatusSac(Sessao, 1, 1, cb), 3, "Descartado"),
                ("SituacaoTributariaIPI", cb => combos.ComboSituacaoTributariaIPI(Sessao, 1, 1, cb), 50, "50-Saida tributada"),
                ("FamiliaProduto", cb => combos.ComboFamiliaProduto(Sessao, 1, 1, cb), 1, "Revestimentos"),
                ("OrigemCSTProduto", cb => combos.ComboOrigemCSTProduto(Sessao, 1, 1, cb), 2, "Estrangeira: adquirida no mercado interno, exceto a indicada no código 7"),
                ("GrupoSubGrupoProduto", cb => combos.ComboGrupoSubGrupoProduto(Sessao, 1, 1, cb), "1   10  ", "Pisos / Cerâmicos"),
                ("ColecaoLinhaProduto", cb => combos.ComboColecaoLinhaProduto(Sessao, 1, 1, cb), "1  1  ", "Verão / Praia"),
                ("MarcaProduto", cb => combos.ComboMarcaProduto(Sessao, 1, 1, cb), 1, "Marca Própria"),
                ("ContaCusto", cb => combos.ComboContaCusto(Sessao, 1, 1, cb), 11, "Energia (11) - Despesas"),
                ("ContaCustoReceita", cb => combos.ComboContaCustoReceita(Sessao, 1, 1, cb), 11, "Energia (11) - Despesas"),
                ("TipoItemSped", cb => combos.ComboTipoItemSped(Sessao, 1, 1, cb), "04", "Produto Acabado"),
                ("ClassifFiscalProduto", cb => combos.ComboClassifFiscalProduto(Sessao, 1, 1, cb), "6907.21.00", "Ladrilhos cerâmicos"),
                ("ProdutoGenero", cb => combos.ComboProdutoGenero(Sessao, 1, 1, cb), "00", "Serviço"),
                ("Cor", cb => combos.ComboCor(Sessao, 1, 1, cb), "BR", "Branco"),
                ("GrupoEconomico", cb => combos.ComboGrupoEconomico(Sessao, 1, 1, cb), 1, "Grupo Sul"),
                ("Cidade", cb => combos.ComboCidade(Sessao, 1, 1, cb), 4106902, "Curitiba (4106902)"),
                ("Cliente", cb => combos.ComboCliente(Sessao, 1, 1, cb, false), 10, "Cliente Teste(10)"),
                ("Filial", cb => combos.ComboFilial(Sessao, 1, 1, cb, false), 1, "Belvebex (1/1 )"),
                ("Transportadora", cb => combos.ComboTransportadora(Sessao, 1, 1, cb), 20, "Transportes Teste (20)"),
                ("ProdutoVenda", cb => combos.ComboProdutoVenda(Sessao, 1, 1, cb), "1002", "Piso 45x45 (1002)"),
                ("ProdutoMP", cb => combos.ComboProdutoMP(Sessao, 1, 1, cb), "2001", "Argila vermelha (2001)"),
                ("Banco", cb => combos.ComboBanco(Sessao, 1, 1, cb), 1, "Banco do Brasil"),
                ("TipoFornecedor", cb => combos.ComboTipoFornecedor(Sessao, 1, 1, cb), 1, "Matéria-prima"),
                ("CpagModalidadeFornecedor", cb => combos.ComboCpagModalidadeFornecedor(Sessao, 1, 1, cb), 1, "Nacional"),
                ("MaterialProduto", cb => combos.ComboMaterialProduto(Sessao, 1, 1, cb), 1, "Aço 1045"),
                ("ContaContabil", cb => combos.ComboContaContabil(Sessao, 1, 1, cb), 101, "Caixa (1.01)"),
                ("HistoricoContabil", cb => combos.ComboHistoricoContabil(Sessao, 1, 1, cb), 1, "Pagamento de fornecedor"),
                ("LocalEstoque", cb => combos.ComboLocalEstoque(Sessao, 1, 1, 1, cb), 1, "Pilha 1 Rua: A Prat.: 3"),
                ("TipoEstoque", cb => combos.ComboTipoEstoque(Sessao, 1, 1, cb), 1, "Almoxarifado"),
                ("OperacaoEstoque", cb => combos.ComboOperacaoEstoque(Sessao, 1, 1, cb), 1, "Entrada"),
                ("RhumSetor", cb => combos.ComboRhumSetor(Sessao, 1, 1, cb), 1, "Produção"),
                ("UnidadeProduto", cb => combos.ComboUnidadeProduto(Sessao, 1, 1, cb), "UN", "Unidade"),
                ("PEIProduto", cb => combos.ComboPEIProduto(Sessao, 1, 1, cb), "IV", "IV"),
                ("GrauDificuldade", cb => combos.ComboGrauDificuldade(Sessao, 1, 1, cb), 1, "Fácil"),
                ("SimNao", cb => combos.ComboSimNao(Sessao, 1, 1, cb), "N", "Não"),
                ("Faturar", cb => combos.ComboFaturar(Sessao, 1, 1, cb), "C", "Cupom Fiscal"),
                ("Frete", cb => combos.ComboFrete(Sessao, 1, 1, cb), "FOB", "Destinatário (FOB)"),
                ("TipoRepresentante", cb => combos.ComboTipoRepresentante(Sessao, 1, 1, cb), "S", "Supervisor"),
                ("TipoComissao", cb => combos.ComboTipoComissao(Sessao, 1, 1, cb), 4, "Sobre serviços"),
                ("SupervisorVendas", cb => combos.ComboSupervisorVendas(Sessao, 1, 1, cb), 50, "Supervisor Teste"),
                ("GerenteVendas", cb => combos.ComboGerenteVendas(Sessao, 1, 1, cb), 50, "Supervisor Teste"),
                ("Usuario", cb => combos.ComboUsuario(Sessao, 1, 1, cb), 1, "Administrador"),
                ("CodIssqn", cb => combos.ComboCodIssqn(Sessao, 1, 1, 1, cb), "0107", "0107 - Suporte técnico"),
                ("TabelaRegiao", cb => combos.ComboTabelaRegiao(Sessao, 1, 1, cb), 1, "Sul"),
                ("SQLAvulso", cb => combos.ComboSQLAvulso(Sessao, 1, "select codigo, nome descricao from sist_correntista where codigo = 40", cb), 40, "Vendedor Teste"),
            };

            // One form holds every combo of this test, each with its own name taken from the case.
            using (Form form = new Form())
            {
                foreach (var caso in casos)
                {
                    C1Combo combo = Fill(form, "cb" + caso.nome, caso.preencher);
                    // The combo must have at least one display column to show its text from.
                    Assert.True(combo.Splits[0].DisplayColumns.Count >= 1, caso.nome);
                    // E.g. selecting 50 in the IPI list must show "50-Saida tributada"; a value
                    // missing from the list gives null and fails here.
                    Assert.Equal(caso.texto, TextOf(combo, caso.valor));
                }
            }
        }

        [Fact]
        public void ProductListsKeepToTheirKindAndActiveRows()
        {
            using (Form form = new Form())
            {
                // Each list gets a value it must not hold, so TextOf must return null; e.g. 2001,
                // which the MP list shows in the test above, must be missing from the sale list.
                Assert.Null(TextOf(Fill(form, "cbMP", cb => combos.ComboProdutoMP(Sessao, 1, 1, cb)), "1001"));
                Assert.Null(TextOf(Fill(form, "cbVenda", cb => combos.ComboProdutoVenda(Sessao, 1, 1, cb)), "2001"));
                Assert.Null(TextOf(Fill(form, "cbEstoque", cb => combos.ComboTipoEstoque(Sessao, 1, 1, cb)), 99));
                // In the other tests 10 is a client and 40 a representative, so neither may show
                // among carriers or supervisors.
                Assert.Null(TextOf(Fill(form, "cbTransp", cb => combos.ComboTransportadora(Sessao, 1, 1, cb)), 10));
                Assert.Null(TextOf(Fill(form, "cbSuper", cb => combos.ComboSupervisorVendas(Sessao, 1, 1, cb)), 40));
            }
        }

        [Fact]
        public void FilterListsStartOnTodosElseOfferABlankRow()
        {
            // The orders that make representative 40 recent and 50 not (other tests may clear them).
            classe.DBdml("delete from coml_pedido where empresa = 1 and filial = 1 and pedido in (1, 2)");
            // Representative 40 gets an order ten days old and representative 50 one forty days
            // old, placing them on either side of a 30-day window.
            classe.DBdml("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao) values (1, 1, 1, 10, 40, sysdate - interval 10 day)");
            classe.DBdml("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao) values (1, 1, 2, 10, 50, sysdate - interval 40 day)");
            // One instance a list: an instance appends each fill to the table of the same name.
            var casos = new List<(string nome, Action<ComboBelvebex, C1Combo, bool> preencher, object valor, string todos)>
            {
                ("Fornecedor", (c, cb, f) => c.ComboFornecedor(Sessao, 1, 1, cb, f), 20, "Todos"),
                ("Representante", (c, cb, f) => c.ComboRepresentante(Sessao, 1, 1, cb, f), 40, "Todos"),
                ("RepresentantePedidos", (c, cb, f) => c.ComboRepresentantePedidos(Sessao, 1, 1, 1, cb, f), 40, "Todos"),
                ("Correntista", (c, cb, f) => c.ComboCorrentista(Sessao, 1, 1, cb, f), 10, "Todos"),
                ("Cliente", (c, cb, f) => c.ComboCliente(Sessao, 1, 1, cb, f), 10, "Todos"),
                ("SituacaoTitulo", (c, cb, f) => c.ComboSituacaoTitulo(Sessao, 1, 1, cb, f), 2, "Todas situações"),
                ("ComlCondicoesPagto", (c, cb, f) => c.ComboComlCondicoesPagto(Sessao, 1, 1, cb, f), 1, "Todas"),
            };

            using (Form form = new Form())
            {
                foreach (var caso in casos)
                {
                    C1Combo todos = Fill(form, "cbTodos" + caso.nome, cb => caso.preencher(new ComboBelvebex(), cb, true));
                    Assert.Equal(caso.todos, todos.Text);
                    // The value is -1m rather than -1 because the value column holds decimals and
                    // Equal compares the boxed types.
                    Assert.Equal(-1m, todos.SelectedValue);

                    C1Combo branco = Fill(form, "cbBranco" + caso.nome, cb => caso.preencher(new ComboBelvebex(), cb, false));
                    // Without the flag the extra row is blank, valued DBNull, and no -1 row is
                    // added.
                    Assert.Contains(DBNull.Value, Values(branco));
                    Assert.DoesNotContain(-1m, Values(branco));
                    // The real rows still follow the blank one, e.g. supplier 20 or representative
                    // 40.
                    Assert.True(TextOf(branco, caso.valor) != null, caso.nome);
                }

                // Only representatives with an order of the branch in the last 30 days, and no
                // written-off party.
                C1Combo pedidos = Fill(form, "cbPedidos", cb => new ComboBelvebex().ComboRepresentantePedidos(Sessao, 1, 1, 1, cb, false));
                // Representative 50's only order is 40 days old, outside the window, so 50 must be
                // missing.
                Assert.DoesNotContain(50m, Values(pedidos));
                C1Combo correntistas = Fill(form, "cbCorrentistas", cb => new ComboBelvebex().ComboCorrentista(Sessao, 1, 1, cb, false));
                // Party 30 must be missing; the values here are decimals, hence 30m.
                Assert.DoesNotContain(30m, Values(correntistas));
            }
        }

        [Fact]
        public void PricedProductsFollowTheGroup()
        {
            using (Form form = new Form())
            {
                // Group "0" lists product 1001 and an extra row valued "-1"; values here are
                // strings, sorted as text for a stable order.
                C1Combo combo = Fill(form, "cbProduto", cb => combos.ComboProdutoVendaPreco(Sessao, 1, 1, cb, "0"));
                Assert.Equal(new object[] { "-1", "1001" }, Values(combo).OrderBy(v => v.ToString()).ToArray());
                combo.SelectedValue = "1001";
                // Column 2 of the selected row holds the price as text, with a dot for thousands
                // and a comma for decimals.
                Assert.Equal("1.234,50", combo.Columns[2].CellValue(combo.Row));
                // Column 3 stays in the data but is not shown.
                Assert.False(combo.Splits[0].DisplayColumns[3].Visible);

                // Group 999 leaves out groups 1 to 4; a named group keeps only its products.
                C1Combo outros = Fill(form, "cbOutros", cb => new ComboBelvebex().ComboProdutoVendaPreco(Sessao, 1, 1, cb, "999"));
                Assert.DoesNotContain("1001", Values(outros));
                // New instances again, so each group's fill does not add to the rows of an earlier
                // fill.
                C1Combo grupo = Fill(form, "cbGrupo", cb => new ComboBelvebex().ComboProdutoVendaPreco(Sessao, 1, 1, cb, "1"));
                Assert.Contains("1001", Values(grupo));
            }
        }

        [Fact]
        public void PriceTablesFollowTheBranchParameters()
        {
            // Both parameters are removed first, so the branch starts with neither set.
            classe.DBdml("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo in (322, 773)");
            using (Form form = new Form())
            {
                C1Combo geral = Fill(form, "cbGeral", cb => combos.ComboTabelaPreco(Sessao, 1, 1, 1, cb));
                // With neither parameter set, only the general table is listed (code 0, as a
                // decimal), and it is selected at once.
                Assert.Equal(new object[] { 0m }, Values(geral).ToArray());
                Assert.Equal("Tabela geral", geral.Text);

                try
                {
                    // 773 other than 1 lists the active tables of the branch that 322 names.
                    classe.DBdml("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 773, '2')");
                    classe.DBdml("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 322, '1')");
                    C1Combo filial = Fill(form, "cbFilial", cb => combos.ComboTabelaPreco(Sessao, 1, 1, 1, cb));
                    // E.g. 773 = "2" with 322 = "1" leaves only table 5, shown first as Atacado.
                    Assert.Equal(new object[] { 5m }, Values(filial).ToArray());
                    Assert.Equal("Atacado", filial.Text);
                }
                finally
                {
                    // Removed again even when an assertion fails, so later tests find both
                    // parameters unset.
                    classe.DBdml("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo in (322, 773)");
                }
            }
        }

        [Fact]
        public void BankAccountsLeaveTheCashOutUnlessAsked()
        {
            using (Form form = new Form())
            {
                // With false, the cash account 1 is left out and the bank account 2 is kept.
                C1Combo semCaixa = Fill(form, "cbConta", cb => combos.ComboContaCorrente(Sessao, 1, 1, 1, cb, false));
                Assert.DoesNotContain(1m, Values(semCaixa));
                Assert.Contains(2m, Values(semCaixa));

                // Refilling the same combo with true must list account 1 beside account 2.
                combos.ComboContaCorrente(Sessao, 1, 1, 1, semCaixa, true);
                Assert.Contains(1m, Values(semCaixa));
                Assert.Contains(2m, Values(semCaixa));
            }
        }

        [Fact]
        public void ExtipiFollowsTheClassificationAndClearsOnRefill()
        {
            using (Form form = new Form())
            {
                // An empty classification gives one blank DBNull row, not an empty list.
                C1Combo combo = Fill(form, "cbExtipi", cb => combos.ComboProdutoExtipi(Sessao, 1, 1, "", cb));
                Assert.Equal(new object[] { DBNull.Value }, Values(combo).ToArray());

                // For 6907.21.00 the list holds its Ex codes, e.g. "01" shown as "Ex 01".
                combos.ComboProdutoExtipi(Sessao, 1, 1, "6907.21.00", combo);
                Assert.Equal("Ex 01", TextOf(combo, "01"));

                // Refilling with an empty classification must drop the earlier codes and leave the
                // single blank row, so one combo can follow a changed classification.
                combos.ComboProdutoExtipi(Sessao, 1, 1, "", combo);
                Assert.Equal(new object[] { DBNull.Value }, Values(combo).ToArray());
            }
        }
    }
}
