/*
 * Checks SEngenharia's product adapters against a live Oracle schema under session BELVEBEX. Every
 * read goes through Fill, which blanks all select parameters, sets the given name and value pairs
 * and fills a fresh table, so one adapter can be refilled with other filters. The theory gets each
 * listed adapter by reflection and only asks that its query runs and yields columns. The fact
 * saves a master product, two variants and a similar-product link through Update, then reads back
 * the columns the queries derive. It deletes rows under master M9901 and codes T99 both before and
 * after, so a rerun starts from the same data.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using Xunit;

namespace SEngenharia.Tests
{
    /// <summary>
    /// The product adapters of SEngenharia that the programs fill and save, against the database
    /// test.sh loads and the session file it lays beside the tests.
    /// </summary>
    public class SEngenhariaTests
    {
        /// <summary>
        /// Session name handed to every adapter method and to the helper class that runs the setup
        /// and cleanup statements.
        /// </summary>
        private const string Sessao = "BELVEBEX";

        /// <summary>
        /// Shared by all tests; used only for the raw delete statements around the saving test.
        /// </summary>
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = Sessao };

        /// <summary>
        /// The extra arguments are name, value, name, value and so on, so their count must be even
        /// or parametros[i + 1] runs past the array.
        /// </summary>
        private static DataTable Fill(OracleDataAdapter adapter, params object[] parametros)
        {
            // Clears values left by an earlier Fill on the same adapter; unnamed parameters go as
            // null, so a fill with no pairs reaches the database with no filter values set.
            foreach (OracleParameter p in adapter.SelectCommand.Parameters)
                p.Value = DBNull.Value;
            for (int i = 0; i < parametros.Length; i += 2)
                adapter.SelectCommand.Parameters[(string)parametros[i]].Value = parametros[i + 1];
            var tabela = new DataTable();
            // Fill builds the table's columns from the query, so an empty result still gives a
            // table that NewRow can use.
            adapter.Fill(tabela);
            return tabela;
        }

        [Theory]
        [InlineData("ENGE_PRODUTO_SERVICOS")] [InlineData("ENGE_PRODUTO_USINAGEM")] [InlineData("ENGE_PRODUTO_kit")]
        [InlineData("ENGE_PRODUTO_MESTRE_CONVERSAO")] [InlineData("ENGE_APLICACAO")] [InlineData("ENGE_PRODUTO_TIPO")]
        [InlineData("ENGE_TIPO_PROTECAO")] [InlineData("ENGE_NAO_CONFORMIDADE")] [InlineData("ENGE_OP_SITUACAO")] [InlineData("ENGE_TAMANHO")]
        [InlineData("ENGE_MEDIDAS")] [InlineData("ENGE_LAUDO_INSPECAO")] [InlineData("ENGE_PRODUTO_MARCA")] [InlineData("ENGE_PARADA_MOTIVO")]
        [InlineData("ENGE_DEFEITO")] [InlineData("ENGE_SOLUCAO")] [InlineData("ENGE_ACAO_PREVENTIVA")] [InlineData("ENGE_DISPOSICAO")]
        [InlineData("ENGE_DESENHISTA")] [InlineData("ENGE_FORMATO")] [InlineData("ENGE_PRODUTO_COR")] [InlineData("ENGE_MATERIAL_TIPO")]
        [InlineData("ENGE_GRAU_DIFICULDADE")] [InlineData("COML_AMBIENTES")] [InlineData("ADMM_FAMILIA_PRODUTO")] [InlineData("ADMM_GRUPO_PRODUTO")]
        [InlineData("ADMM_SUB_GRUPO_PRODUTO")] [InlineData("ENGE_COLECAO")] [InlineData("ENGE_LINHA")] [InlineData("ENGE_PRODUTO_TIPO_ESTOQUE")]
        [InlineData("ENGE_PRODUTO_CERTIFICADO")] [InlineData("ENGE_RECLAMACAO")] [InlineData("ENGE_PRODUTO_AGREGADO")]
        public void EveryRegisterFillsAgainstTheSchema(string metodo)
        {
            // A name with no public method makes GetMethod return null and the Invoke call throw,
            // which fails that case.
            var adapter = (OracleDataAdapter)typeof(SEngenharia).GetMethod(metodo).Invoke(new SEngenharia(), new object[] { Sessao });
            // Only the column count is checked: the query must parse and run against the schema,
            // whatever rows it returns.
            Assert.True(Fill(adapter).Columns.Count > 0);
        }

        [Fact]
        public void MasterProductAndItsVariantsAreSavedAndShowTheirUser()
        {
            // Runs from the similar-product list up to the master, the reverse of the saving order
            // below, to clear leftovers from a failed run.
            Classe.DBdml("delete from enge_produto_similar where empresa = 1 and produto like 'T99%'");
            Classe.DBdml("delete from enge_produto where empresa = 1 and produto_mestre = 'M9901'");
            Classe.DBdml("delete from enge_produto_mestre where empresa = 1 and codigo = 'M9901'");
            var engenharia = new SEngenharia();
            OracleDataAdapter mestres = engenharia.ENGE_PRODUTO_MESTRE(Sessao);
            // Filtering on the code about to be saved gives an empty table with the adapter's
            // columns, ready for the new row.
            DataTable tabela = Fill(mestres, "empresa", 1, "codigo", "M9901");
            DataRow mestre = tabela.NewRow();
            mestre["empresa"] = 1;
            mestre["codigo"] = "M9901";
            mestre["descricao"] = "Produto mestre";
            mestre["login"] = 1;
            tabela.Rows.Add(mestre);
            mestres.Update(tabela);
            DataRow gravado = Fill(mestres, "empresa", 1, "codigo", "M9901").Rows[0];
            // data_cadastro is never set by the test, so a value here must come from the save or
            // the database.
            Assert.NotEqual(DBNull.Value, gravado["data_cadastro"]);

            OracleDataAdapter produtos = engenharia.ENGE_PRODUTO(Sessao);
            // Variants are listed by their master, so this fill and the ones after it return only
            // rows tied to M9901.
            DataTable variantes = Fill(produtos, "empresa", 1, "produto_mestre", "M9901");
            foreach (string codigo in new[] { "T9901", "T9902" })
            {
                DataRow novo = variantes.NewRow();
                novo["empresa"] = 1;
                novo["produto"] = codigo;
                novo["produto_mestre"] = "M9901";
                novo["descricao"] = "Variante " + codigo;
                novo["login"] = 1;
                variantes.Rows.Add(novo);
            }
            produtos.Update(variantes);
            variantes = Fill(produtos, "empresa", 1, "produto_mestre", "M9901");
            Assert.Equal(2, variantes.Rows.Count);
            // Both variants were saved with login 1, so whichever comes first must show the user
            // name resolved from that login.
            Assert.Equal("Administrador", variantes.Rows[0]["cadastrado_por"]);
            // Adding the produto filter to the same master narrows the two variants to T9902
            // alone.
            Assert.Single(Fill(produtos, "empresa", 1, "produto_mestre", "M9901", "produto", "T9902").Rows);

            // A similar product is listed with its own description.
            OracleDataAdapter similares = engenharia.ENGE_PRODUTO_SIMILAR(Sessao);
            // The similar list is filtered by the product that owns the link, T9901.
            DataTable lista = Fill(similares, "empresa", 1, "produto", "T9901");
            DataRow similar = lista.NewRow();
            similar["empresa"] = 1;
            similar["produto"] = "T9901";
            similar["similar"] = "T9902";
            lista.Rows.Add(similar);
            similares.Update(lista);
            // desc_produto must carry the description of the similar product T9902, not of T9901.
            Assert.Equal("Variante T9902", Fill(similares, "empresa", 1, "produto", "T9901").Rows[0]["desc_produto"]);

            // Same cleanup as at the start, in the same order.
            Classe.DBdml("delete from enge_produto_similar where empresa = 1 and produto like 'T99%'");
            Classe.DBdml("delete from enge_produto where empresa = 1 and produto_mestre = 'M9901'");
            Classe.DBdml("delete from enge_produto_mestre where empresa = 1 and codigo = 'M9901'");
        }
    }
}
