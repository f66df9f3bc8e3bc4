/*
 * Runs the register adapters of SBegin, SCompras, SControladoria, SEstoque and SMarketing against
 * a live database, using the Fill helper and the shared Classe brought in from SControleTests.
 * Each fact first clears its fixed 99xx keys with Classe.DBdml. It then fills a table to get its
 * columns, adds or edits rows and saves them with adapter.Update. Finally it reads them back
 * through the same select with other filter values. Most facts delete their keys again at the end,
 * while the theory only checks that each stock select runs.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using Xunit;
using static SControle.Tests.SControleTests;

namespace SControle.Tests
{
    /// <summary>The adapters of the small register libraries: SBegin, SCompras, SControladoria, SEstoque, SMarketing.</summary>
    public class RegistrosTests
    {
        [Fact]
        public void BeginCustomersListAllOrByGroupAndLevel()
        {
            // Clearing the keys first means rows left by an earlier run that stopped midway cannot
            // clash with the inserts below.
            Classe.DBdml("delete from begincliente where codigo in (9901, 9902)");
            OracleDataAdapter adapter = new SBegin.SBegin().BEGINCLIENTE(Sessao);
            // The grupo filter of -1 is only a way to get the table's columns, so the new rows can
            // be built with NewRow.
            DataTable tabela = Fill(adapter, "grupo", -1);
            foreach (int codigo in new[] { 9901, 9902 })
            {
                DataRow novo = tabela.NewRow();
                novo["codigo"] = codigo;
                novo["nome"] = "Cliente " + codigo;
                novo["nivel"] = 99;
                // Codes 9901 and 9902 give groups 1 and 2, so the later group filter can tell the
                // two customers apart.
                novo["grupo"] = codigo - 9900;
                tabela.Rows.Add(novo);
            }
            // Both rows are in the Added state, so Update sends each one through the adapter's
            // insert command.
            adapter.Update(tabela);

            Assert.Equal(2, Fill(adapter, "nivel", 99).Rows.Count);
            DataRow um = Fill(adapter, "nivel", 99, "grupo", 1).Rows[0];
            Assert.Equal("Cliente 9901", um["nome"]);
            // The test expects nivelgrupo to join nivel and grupo, each padded to five characters:
            // 99 becomes "99   " and 1 becomes "1    ".
            Assert.Equal("99   1    ", um["nivelgrupo"]);
            // data_cadastro is never set here, so a non-null value after reading back means the
            // insert or the table fills it.
            Assert.NotEqual(DBNull.Value, um["data_cadastro"]);
            // With no filters every select parameter stays DBNull, so the full list must include
            // at least the two new customers.
            Assert.True(Fill(adapter).Rows.Count >= 2);
            Classe.DBdml("delete from begincliente where codigo in (9901, 9902)");
        }

        [Fact]
        public void ProductChangesItsSupplierByTheOldOne()
        {
            Classe.DBdml("delete from admm_produto_fornecedor where produto = 'TESTE9901'");
            Classe.DBdml("delete from cpag_fornecedor where codigo in (9901, 9902)");
            // The two suppliers differ in lote_minimo and dias_entrega, so the values read back
            // show which supplier the product row is joined to.
            Classe.DBdml("insert into cpag_fornecedor (codigo, lote_minimo, dias_entrega) values (9901, 10, 5)");
            Classe.DBdml("insert into cpag_fornecedor (codigo, lote_minimo, dias_entrega) values (9902, 20, 7)");
            OracleDataAdapter adapter = new SCompras.SCompras().ADMM_PRODUTO_FORNECEDOR(Sessao);
            DataTable tabela = Fill(adapter, "empresa", 1, "produto", "TESTE9901");
            DataRow novo = tabela.NewRow();
            novo["empresa"] = 1;
            novo["produto"] = "TESTE9901";
            novo["fornecedor"] = 9901;
            novo["login"] = 1;
            tabela.Rows.Add(novo);
            adapter.Update(tabela);

            DataRow gravado = Fill(adapter, "empresa", 1, "produto", "TESTE9901").Rows[0];
            // 10 is supplier 9901's lote_minimo, read through the select. Oracle NUMBER comes back
            // as decimal, hence 10m.
            Assert.Equal(10m, gravado["lote_minimo"]);
            // Changing the supplier column of a saved row makes Update run the update command,
            // which the test name says finds the row by its old supplier.
            gravado["fornecedor"] = 9902;
            adapter.Update(gravado.Table);

            tabela = Fill(adapter, "empresa", 1, "produto", "TESTE9901");
            // A single row with supplier 9902's dias_entrega of 7 shows the row was changed in
            // place and no second row was added.
            Assert.Single(tabela.Rows);
            Assert.Equal(7m, tabela.Rows[0]["dias_entrega"]);
            tabela.Rows[0].Delete();
            // The deleted row goes through the delete command, which leaves the product with no
            // supplier rows.
            adapter.Update(tabela);
            Assert.Empty(Fill(adapter, "empresa", 1, "produto", "TESTE9901").Rows);
        }

        [Fact]
        public void NatureOfOperationIsKeptByCodeAndSequence()
        {
            Classe.DBdml("delete from fisc_nat_operacao where codigo = 9901");
            OracleDataAdapter adapter = new SControladoria.SControladoria().FISC_NAT_OPERACAO(Sessao);
            // Asking for a key that does not exist yet gives an empty table with the right
            // columns.
            DataTable tabela = Fill(adapter, "codigo", 9901, "sequencial", 1);
            foreach (int sequencial in new[] { 1, 2 })
            {
                DataRow novo = tabela.NewRow();
                novo["codigo"] = 9901;
                novo["sequencial"] = sequencial;
                novo["descricao"] = "Venda " + sequencial;
                tabela.Rows.Add(novo);
            }
            adapter.Update(tabela);

            DataRow segunda = Fill(adapter, "codigo", 9901, "sequencial", 2).Rows[0];
            segunda["descricao"] = "Venda fora do estado";
            adapter.Update(segunda.Table);
            // Sequence 1 still holds its first description, so the update of sequence 2 matched on
            // both codigo and sequencial.
            Assert.Equal("Venda 1", Fill(adapter, "codigo", 9901, "sequencial", 1).Rows[0]["descricao"]);
            Assert.Equal("Venda fora do estado", Fill(adapter, "codigo", 9901, "sequencial", 2).Rows[0]["descricao"]);
            Classe.DBdml("delete from fisc_nat_operacao where codigo = 9901");
        }

        [Theory]
        [InlineData("ESTO_PILHA")] [InlineData("ESTO_OPERACAO")] [InlineData("ESTO_TIPO")] [InlineData("ESTO_PRATELEIRA")]
        public void EveryStockRegisterFillsAgainstTheSchema(string metodo)
        {
            // GetMethod returns null for an unknown name, which makes Invoke throw. Any error
            // inside the adapter method comes out wrapped in a TargetInvocationException.
            var adapter = (OracleDataAdapter)typeof(SEstoque.SEstoque).GetMethod(metodo).Invoke(new SEstoque.SEstoque(), new object[] { Sessao });
            Assert.True(Fill(adapter).Columns.Count > 0);
        }

        [Fact]
        public void StockPileIsSavedPerCompanyAndBranch()
        {
            Classe.DBdml("delete from esto_pilha where pilha = 9901");
            OracleDataAdapter adapter = new SEstoque.SEstoque().ESTO_PILHA(Sessao);
            // The filter is on company 1 and branch 1 only, so several piles can come back, and
            // the tests pick theirs out with Select.
            DataTable tabela = Fill(adapter, "empresa", 1, "filial", 1);
            DataRow novo = tabela.NewRow();
            novo["empresa"] = 1;
            novo["filial"] = 1;
            novo["pilha"] = 9901;
            novo["descricao"] = "Pilha A";
            novo["liberada"] = "S";
            tabela.Rows.Add(novo);
            adapter.Update(tabela);

            // The same pile number under branch 2 gives nothing, so the select filters on filial
            // as well as empresa.
            Assert.Empty(Fill(adapter, "empresa", 1, "filial", 2).Select("pilha = 9901"));
            DataRow gravada = Fill(adapter, "empresa", 1, "filial", 1).Select("pilha = 9901")[0];
            gravada["liberada"] = "N";
            adapter.Update(gravada.Table);
            Assert.Equal("N", Fill(adapter, "empresa", 1, "filial", 1).Select("pilha = 9901")[0]["liberada"]);
            Classe.DBdml("delete from esto_pilha where pilha = 9901");
        }

        [Fact]
        public void ProspectIsEditedThroughItsViewAndKeepsItsContacts()
        {
            Classe.DBdml("delete from mark_empresas_atendimento where codigo = 9901");
            Classe.DBdml("delete from mark_empresas where codigo = 9901");
            // The row is inserted straight into the table with the fone column, while the adapter
            // reads it through a view.
            Classe.DBdml("insert into mark_empresas (empresa, codigo, nome_fantasia, fone) values (1, 9901, 'Prospecto', '1234')");
            var marketing = new SMarketing.SMarketing();
            OracleDataAdapter empresas = marketing.V_MARK_EMPRESAS(Sessao);
            DataRow prospecto = Fill(empresas, "empresa", 1, "codigo", 9901).Rows[0];
            // The view exposes the table's fone under the name telefone.
            Assert.Equal("1234", prospecto["telefone"]);
            prospecto["nome"] = "Prospecto Ltda";
            // Saving through the view adapter must reach mark_empresas, since the next read
            // returns the new name.
            empresas.Update(prospecto.Table);
            Assert.Equal("Prospecto Ltda", Fill(empresas, "empresa", 1, "codigo", 9901).Rows[0]["nome"]);

            OracleDataAdapter atendimentos = marketing.MARK_EMPRESAS_ATENDIMENTO(Sessao);
            DataTable contatos = Fill(atendimentos, "empresa", 1, "codigo", 9901);
            DataRow contato = contatos.NewRow();
            contato["empresa"] = 1;
            contato["codigo"] = 9901;
            // The contact's date and time is later compared with the view's data_contato, so it
            // must survive the round trip exactly.
            contato["data_contato"] = new DateTime(2024, 3, 1, 10, 0, 0);
            contato["login"] = 1;
            contato["informacao"] = "Primeiro contato";
            contatos.Rows.Add(contato);
            atendimentos.Update(contatos);

            DataRow lido = Fill(atendimentos, "empresa", 1, "codigo", 9901).Rows[0];
            // The contact was saved with login 1, and the select returns that user's name in
            // desc_usuario.
            Assert.Equal("Administrador", lido["desc_usuario"]);
            // The view's data_contato shows the date of the contact just saved for this prospect.
            Assert.Equal(new DateTime(2024, 3, 1, 10, 0, 0), Fill(empresas, "empresa", 1, "codigo", 9901).Rows[0]["data_contato"]);
            // The situation adapter is only checked for a select that runs.
            Assert.True(Fill(marketing.MARK_SITUACAO_CONCLUIDO(Sessao)).Columns.Count > 0);
            Classe.DBdml("delete from mark_empresas_atendimento where codigo = 9901");
            Classe.DBdml("delete from mark_empresas where codigo = 9901");
        }

        [Fact]
        public void EditingOneContactOfAProspectLeavesItsOtherContacts()
        {
            Classe.DBdml("delete from mark_empresas_atendimento where codigo = 9902");
            Classe.DBdml("delete from mark_empresas where codigo = 9902");
            Classe.DBdml("insert into mark_empresas (empresa, codigo, nome_fantasia) values (1, 9902, 'Prospecto')");
            OracleDataAdapter atendimentos = new SMarketing.SMarketing().MARK_EMPRESAS_ATENDIMENTO(Sessao);
            DataTable contatos = Fill(atendimentos, "empresa", 1, "codigo", 9902);
            foreach (int dia in new[] { 1, 2 })
            {
                DataRow contato = contatos.NewRow();
                contato["empresa"] = 1;
                contato["codigo"] = 9902;
                // The two contacts differ only in day (the first and second of the month) and in
                // text, so the later checks tell which one was changed.
                contato["data_contato"] = new DateTime(2024, 3, dia, 10, 0, 0);
                contato["login"] = 1;
                contato["informacao"] = "Contato " + dia;
                contatos.Rows.Add(contato);
            }
            atendimentos.Update(contatos);

            // Newest first: the contact of the 2nd is edited, the one of the 1st stays as it was.
            contatos = Fill(atendimentos, "empresa", 1, "codigo", 9902);
            contatos.Rows[0]["informacao"] = "Retorno";
            atendimentos.Update(contatos);
            contatos = Fill(atendimentos, "empresa", 1, "codigo", 9902);
            Assert.Equal("Retorno", contatos.Rows[0]["informacao"]);
            Assert.Equal("Contato 1", contatos.Rows[1]["informacao"]);
            // The untouched contact keeps both its text and its date, so the update touched one
            // contact only.
            Assert.Equal(new DateTime(2024, 3, 1, 10, 0, 0), contatos.Rows[1]["data_contato"]);
            Classe.DBdml("delete from mark_empresas_atendimento where codigo = 9902");
            Classe.DBdml("delete from mark_empresas where codigo = 9902");
        }
    }
}
