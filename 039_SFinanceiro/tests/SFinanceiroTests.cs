/*
 * Checks SFinanceiro's banking and finance adapters against a live Oracle schema under session
 * BELVEBEX. The same Fill helper blanks every select parameter, applies name and value pairs and
 * fills a fresh table. The theory gets each listed adapter by reflection and asks only for
 * columns. One fact checks that a rejection reason keeps its other fields when its key column is
 * edited. Another checks that a bank account's layout lists its bank's standard fields merged with
 * any values the account has, and saves an edited value. Fixed test keys (cnb 999, bank 999,
 * account 99) are deleted before and after each fact.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using Xunit;

namespace SFinanceiro.Tests
{
    /// <summary>
    /// The banking and finance adapters of SFinanceiro that the programs fill and save, against
    /// the database test.sh loads and the session file it lays beside the tests.
    /// </summary>
    public class SFinanceiroTests
    {
        /// <summary>
        /// Session name passed to every adapter method and to the helper that runs the raw setup
        /// statements.
        /// </summary>
        private const string Sessao = "BELVEBEX";

        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = Sessao };

        /// <summary>
        /// Takes name and value pairs; parameters not named stay null, and an earlier fill's values
        /// never carry over.
        /// </summary>
        private static DataTable Fill(OracleDataAdapter adapter, params object[] parametros)
        {
            foreach (OracleParameter p in adapter.SelectCommand.Parameters)
                p.Value = DBNull.Value;
            for (int i = 0; i < parametros.Length; i += 2)
                adapter.SelectCommand.Parameters[(string)parametros[i]].Value = parametros[i + 1];
            var tabela = new DataTable();
            adapter.Fill(tabela);
            return tabela;
        }

        [Theory]
        [InlineData("CREC_COBRANCA")] [InlineData("CPAG_FORNECEDOR")] [InlineData("FINC_FLUXO_CAIXA_SALDO_INICIAL")]
        [InlineData("FINC_FLUXO_CAIXA_PREVISAO")] [InlineData("CONT_CONTA_BANCO")] [InlineData("CONT_CONTA_BANCO_CONTRATO")]
        [InlineData("CONT_BANCO")] [InlineData("CONT_BANCO_LAYOUT_PADRAO")] [InlineData("CONT_ESPECIE_TITULO")] [InlineData("CONT_MOVTO_REMESSA")]
        [InlineData("CREC_TIPO_MOVTO_RETORNO")] [InlineData("CREC_TIPO_OCORRENCIA_RETORNO")] [InlineData("CPAG_BORDERO_TIPO_MOVTO")]
        [InlineData("CPAG_TIPO_OCORRENCIA_RETORNO")] [InlineData("CREC_TITULO_SITUACAO")] [InlineData("CREC_ALINEA")]
        [InlineData("CPAG_TITULO_TIPO")] [InlineData("CPAG_BORDERO_FORMA_LANCTO")] [InlineData("CONT_BANCO_PRACA_COBRANCA")]
        public void EveryRegisterFillsAgainstTheSchema(string metodo)
        {
            // A listed name with no public method makes GetMethod return null and Invoke throw,
            // failing that case.
            var adapter = (OracleDataAdapter)typeof(SFinanceiro).GetMethod(metodo).Invoke(new SFinanceiro(), new object[] { Sessao });
            Assert.True(Fill(adapter).Columns.Count > 0);
        }

        [Fact]
        public void RejectionReasonIsUpdatedByItsRowKey()
        {
            // Clears rows left by an earlier run so the two inserts below start the cnb 999 list.
            Classe.DBdml("delete from crec_motivo_rejeicao where cnb = 999");
            OracleDataAdapter adapter = new SFinanceiro().CREC_MOTIVO_REJEICAO(Sessao);
            // The empty result gives a table with the adapter's columns for NewRow.
            DataTable tabela = Fill(adapter, "cnb", 999);
            // Two rows share cnb 999 and ocorrencia 3 and differ only by rejeicao 1 and 2.
            foreach (int rejeicao in new[] { 1, 2 })
            {
                DataRow novo = tabela.NewRow();
                novo["cnb"] = 999;
                novo["ocorrencia"] = 3;
                novo["rejeicao"] = rejeicao;
                novo["descricao"] = "Motivo " + rejeicao;
                tabela.Rows.Add(novo);
            }
            adapter.Update(tabela);

            // The key of a row may change: the update finds the row by its row key.
            DataRow primeiro = Fill(adapter, "cnb", 999).Rows[0];
            // rejeicao is part of the row's key, so this edit changes the key itself.
            primeiro["rejeicao"] = 5;
            adapter.Update(primeiro.Table);
            tabela = Fill(adapter, "cnb", 999);
            // The list comes back ordered by rejeicao: 2 now sorts before the edited 5. Numeric
            // columns read back as decimal, hence 2m.
            Assert.Equal(2m, tabela.Rows[0]["rejeicao"]);
            Assert.Equal(5m, tabela.Rows[1]["rejeicao"]);
            // The description stays with the edited row, showing the update changed row 1 rather
            // than adding one.
            Assert.Equal("Motivo 1", tabela.Rows[1]["descricao"]);
            // Matches cnb 999 and ocorrencia 3 written as four digits each, one after the other.
            Assert.Equal("09990003", tabela.Rows[0]["chave_ocorrencia"]);
            Classe.DBdml("delete from crec_motivo_rejeicao where cnb = 999");
        }

        [Fact]
        public void AccountLayoutListsTheStandardFieldsOrTheAccountsValues()
        {
            // Cleanup runs from the account's values to the standard fields to the account itself,
            // and again at the end.
            Classe.DBdml("delete from cont_banco_layout where empresa = 1 and conta = 99");
            Classe.DBdml("delete from cont_banco_layout_padrao where banco = 999");
            Classe.DBdml("delete from cont_conta_banco where empresa = 1 and codigo = 99");
            // Account 99 points at bank 999, which ties it to the two standard fields inserted
            // next.
            Classe.DBdml("insert into cont_conta_banco (empresa, filial, codigo, cnb) values (1, 1, 99, 999)");
            Classe.DBdml("insert into cont_banco_layout_padrao (banco, tipo, campo, descricao, tipo_conteudo) values (999, 'R', 'CEDENTE', 'Cedente', 'N')");
            Classe.DBdml("insert into cont_banco_layout_padrao (banco, tipo, campo, descricao, tipo_conteudo) values (999, 'R', 'CARTEIRA', 'Carteira', 'C')");
            // An account with no values of its own lists every standard field of its bank.
            OracleDataAdapter adapter = new SFinanceiro().CONT_BANCO_LAYOUT(Sessao);
            // The layout is asked for by company, branch and account; the standard fields are
            // reached through the account's cnb.
            DataTable tabela = Fill(adapter, "empresa", 1, "filial", 1, "conta", 99);
            Assert.Equal(2, tabela.Rows.Count);
            // Rows come ordered by field name, so CARTEIRA precedes CEDENTE.
            Assert.Equal("CARTEIRA", tabela.Rows[0]["campo"]);
            Assert.Equal(DBNull.Value, tabela.Rows[0]["valor"]);
            // The stored codes 'C' and 'N' are listed as readable words.
            Assert.Equal("Caracter", tabela.Rows[0]["tipo_conteudo"]);
            Assert.Equal("Numérico", tabela.Rows[1]["tipo_conteudo"]);

            // Inserted directly, giving CEDENTE an account value while CARTEIRA keeps none.
            Classe.DBdml("insert into cont_banco_layout (empresa, filial, conta, campo, valor) values (1, 1, 99, 'CEDENTE', '12345')");
            // A value set for one field leaves the other standard fields listed without one.
            tabela = Fill(adapter, "empresa", 1, "filial", 1, "conta", 99);
            // Still two rows: the stored value merges into its standard field instead of adding a
            // row.
            Assert.Equal(2, tabela.Rows.Count);
            Assert.Equal(DBNull.Value, tabela.Rows[0]["valor"]);
            Assert.Equal("12345", tabela.Rows[1]["valor"]);

            // A configured value edited in the grid is saved over the stored one.
            tabela.Rows[1]["valor"] = "54321";
            // The edited row has a stored value, so saving changes it rather than inserting.
            adapter.Update(tabela);
            tabela = Fill(adapter, "empresa", 1, "filial", 1, "conta", 99);
            // A count of two after the save shows no duplicate row was written.
            Assert.Equal(2, tabela.Rows.Count);
            Assert.Equal("54321", tabela.Rows[1]["valor"]);
            Classe.DBdml("delete from cont_banco_layout where empresa = 1 and conta = 99");
            Classe.DBdml("delete from cont_banco_layout_padrao where banco = 999");
            Classe.DBdml("delete from cont_conta_banco where empresa = 1 and codigo = 99");
        }
    }
}
