/*
 * Runs the SControle adapters against a live database set up for this session. Each method is
 * built by name and filled through a shared helper. Fill sets every select parameter to DBNull and
 * then applies name and value pairs, so one adapter can be reused with new filters. The facts add,
 * change and delete rows with fixed 99xx keys and read them back to check defaults, joins and
 * which rows an update or delete touches. Classe.DBdml prepares and clears the data outside the
 * adapters.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using Xunit;

namespace SControle.Tests
{
    /// <summary>
    /// The adapters of SControle (and of the small register libraries SBegin, SCompras,
    /// SControladoria, SEstoque and SMarketing) that the programs fill and save, against the
    /// database test.sh loads and the session file it lays beside the tests.
    /// </summary>
    public class SControleTests
    {
        /// <summary>
        /// The single session every adapter and Classe in these tests is built with.
        /// </summary>
        internal const string Sessao = "BELVEBEX";

        /// <summary>
        /// Shared by both test classes for direct SQL setup and cleanup and for CriptaSenha. Its
        /// session is set once, when the class is loaded.
        /// </summary>
        internal static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = Sessao };

        /// <summary>Fills a table through the adapter's select, its parameters given as name, value.</summary>
        internal static DataTable Fill(OracleDataAdapter adapter, params object[] parametros)
        {
            // Resetting every parameter first keeps a value from an earlier call on the same
            // adapter from filtering this one. In the adapters shown, a DBNull parameter turns its
            // filter off through the "is null" test.
            foreach (OracleParameter p in adapter.SelectCommand.Parameters)
                p.Value = DBNull.Value;
            // The arguments are read in pairs, name then value. An odd count throws when i + 1
            // runs past the end of the array.
            for (int i = 0; i < parametros.Length; i += 2)
                adapter.SelectCommand.Parameters[(string)parametros[i]].Value = parametros[i + 1];
            var tabela = new DataTable();
            // A fresh DataTable each time keeps rows from earlier fills out of later asserts.
            adapter.Fill(tabela);
            return tabela;
        }

        [Theory]
        [InlineData("SIST_ESTADO")] [InlineData("COML_REGIAO")] [InlineData("AGEN_TELEFONE")] [InlineData("V_COML_REPRES_NOME")]
        [InlineData("COML_TIPO_CLIENTE")] [InlineData("SIST_PERFIL")] [InlineData("SIST_USUARIO")] [InlineData("SIST_PERFIL_EMPRESAS")]
        [InlineData("SIST_PERFIL_PROGRAMAS")] [InlineData("SIST_PROGRAMAS")] [InlineData("SIST_PROGRAMAS_RELATORIO")]
        [InlineData("SIST_PROGRAMAS_CAMPOS")] [InlineData("SIST_UNIDADE")] [InlineData("SIST_CORRENTISTA")] [InlineData("CPAG_FORNECEDOR")]
        [InlineData("CPAG_FORNECEDOR_VEICULO")] [InlineData("cpag_fornecedor_baixa_credito")] [InlineData("SIST_CORRENTISTA_ATIVIDADE")]
        [InlineData("CONT_CONTABILISTA")] [InlineData("COML_REPRES")] [InlineData("COML_REPRES_REGIAO")] [InlineData("ADMM_QUALIDADE_ISO")]
        [InlineData("COML_CLIENTE")] [InlineData("SIST_LICENCA_CLIENTES")] [InlineData("SIST_RUAS")] [InlineData("SIST_BAIRRO")]
        [InlineData("SIST_PAIS")] [InlineData("SIST_ESTADO_CFOP")] [InlineData("SIST_CIDADE")]
        public void EveryRegisterFillsAgainstTheSchema(string metodo)
        {
            // The methods are looked up by exact name, so the lowercase
            // cpag_fornecedor_baixa_credito entry must match the method's own spelling.
            var adapter = (OracleDataAdapter)typeof(SControle).GetMethod(metodo).Invoke(new SControle(), new object[] { Sessao });
            DataTable tabela = Fill(adapter);
            Assert.True(tabela.Columns.Count > 0);
        }

        [Fact]
        public void SqlConsultaFillsAnyQuery()
        {
            // A free query with no parameters leaves the reset loop in Fill with nothing to do,
            // and Fill only runs the select.
            DataTable tabela = Fill(new SControle().SQL_CONSULTA(Sessao, "select fantasia from sist_empresa where empresa = 1"));
            Assert.Equal("Belvebex", tabela.Rows[0]["fantasia"]);
        }

        [Fact]
        public void NewUserGetsTheLowerLoginAsEncodedPassword()
        {
            Classe.DBdml("delete from sist_usuario where codigo = 9901");
            OracleDataAdapter adapter = new SControle().SIST_USUARIO(Sessao);
            DataTable tabela = Fill(adapter, "codigo", 9901);
            DataRow novo = tabela.NewRow();
            novo["codigo"] = 9901;
            novo["login"] = "Teste";
            novo["nome_usuario"] = "Usuario de teste";
            novo["empresa"] = 1;
            novo["filial"] = 1;
            tabela.Rows.Add(novo);
            adapter.Update(tabela);

            DataRow gravado = Fill(adapter, "codigo", 9901).Rows[0];
            // The login was given as "Teste" and is read back as "teste", so saving turns it to
            // lower case.
            Assert.Equal("teste", gravado["login"]);
            Assert.Equal("S", gravado["ativo"]);
            // The password is expected to be the lowercase login encoded by CriptaSenha with "E",
            // with no password set by the test.
            Assert.Equal(Classe.CriptaSenha("teste", "E"), gravado["senha"]);
            // The user is active by default, so filtering on ativo "N" must drop it.
            Assert.Empty(Fill(adapter, "codigo", 9901, "ativo", "N").Rows);

            gravado.Delete();
            // Calling Update on the row's own table sends the deleted row through the delete
            // command.
            adapter.Update(gravado.Table);
            Assert.Empty(Fill(adapter, "codigo", 9901).Rows);
        }

        [Fact]
        public void PartyWithoutUserIsListedAndItsChangesAreSaved()
        {
            Classe.DBdml("delete from sist_correntista where codigo = 9901");
            OracleDataAdapter adapter = new SControle().SIST_CORRENTISTA(Sessao);
            DataTable tabela = Fill(adapter, "codigo", 9901);
            DataRow novo = tabela.NewRow();
            novo["codigo"] = 9901;
            novo["nome"] = "Correntista de teste";
            novo["usuario_cadastro"] = 1;
            tabela.Rows.Add(novo);
            adapter.Update(tabela);

            // login has no user: the outer join keeps the party, with no user name.
            DataRow gravado = Fill(adapter, "codigo", 9901).Rows[0];
            // No login was set, so the user name comes back DBNull while the row itself is still
            // listed.
            Assert.Equal(DBNull.Value, gravado["desc_usuario"]);
            // The test expects the name of user 1, set as usuario_cadastro, under
            // desc_usuario_alteracao.
            Assert.Equal("Administrador", gravado["desc_usuario_alteracao"]);

            gravado["nome"] = "Outro nome";
            adapter.Update(gravado.Table);
            Assert.Equal("Outro nome", Fill(adapter, "codigo", 9901).Rows[0]["nome"]);
            Classe.DBdml("delete from sist_correntista where codigo = 9901");
        }

        [Fact]
        public void CustomerSavesItsSpouseAndWorkAddress()
        {
            Classe.DBdml("delete from coml_cliente where codigo = 9901");
            OracleDataAdapter adapter = new SControle().COML_CLIENTE(Sessao);
            DataTable tabela = Fill(adapter, "codigo", 9901);
            DataRow novo = tabela.NewRow();
            novo["codigo"] = 9901;
            novo["conjugue"] = "Maria";
            novo["endereco_trab"] = "Rua A";
            tabela.Rows.Add(novo);
            adapter.Update(tabela);

            DataRow gravado = Fill(adapter, "codigo", 9901).Rows[0];
            Assert.Equal("Maria", gravado["conjugue"]);
            // A new customer with no baixa date is read back as active.
            Assert.Equal("S", gravado["ativo"]);
            gravado["endereco_trab"] = "Rua B";
            // Setting a baixa date is expected to turn ativo to "N" after the save.
            gravado["baixa"] = DateTime.Today;
            adapter.Update(gravado.Table);

            gravado = Fill(adapter, "codigo", 9901).Rows[0];
            Assert.Equal("Rua B", gravado["endereco_trab"]);
            Assert.Equal("N", gravado["ativo"]);
            Classe.DBdml("delete from coml_cliente where codigo = 9901");
        }

        [Fact]
        public void ProgramPermissionMovesToAnotherProgram()
        {
            Classe.DBdml("delete from sist_perfil_programas where perfil = 99");
            Classe.DBdml("delete from sist_programas where codigo in (9901, 9902)");
            Classe.DBdml("insert into sist_programas (codigo, titulo) values (9901, 'Um')");
            Classe.DBdml("insert into sist_programas (codigo, titulo) values (9902, 'Dois')");
            OracleDataAdapter adapter = new SControle().SIST_PERFIL_PROGRAMAS(Sessao);
            DataTable tabela = Fill(adapter, "perfil", 99);
            DataRow novo = tabela.NewRow();
            novo["perfil"] = 99;
            novo["programa"] = 9901;
            novo["data_permissao"] = DateTime.Today;
            tabela.Rows.Add(novo);
            adapter.Update(tabela);

            DataRow gravado = Fill(adapter, "perfil", 99).Rows[0];
            Assert.Equal("Um", gravado["titulo"]);
            // The key column programa is edited on a saved row, and the next read must show one
            // row whose joined title is the new program's.
            gravado["programa"] = 9902;
            adapter.Update(gravado.Table);

            tabela = Fill(adapter, "perfil", 99);
            Assert.Single(tabela.Rows);
            Assert.Equal("Dois", tabela.Rows[0]["titulo"]);
            Classe.DBdml("delete from sist_perfil_programas where perfil = 99");
        }

        [Fact]
        public void UpdateOfARowGoneFromTheTableFails()
        {
            Classe.DBdml("delete from coml_tipo_cliente where codigo = 9901");
            Classe.DBdml("insert into coml_tipo_cliente (codigo, descricao) values (9901, 'Tipo')");
            OracleDataAdapter adapter = new SControle().COML_TIPO_CLIENTE(Sessao);
            DataTable tabela = Fill(adapter, "codigo", 9901);
            // The row is removed behind the adapter's back after the fill. The update then matches
            // nothing, and the data adapter reports zero affected rows as a
            // DBConcurrencyException.
            Classe.DBdml("delete from coml_tipo_cliente where codigo = 9901");

            tabela.Rows[0]["descricao"] = "Outro";
            Assert.Throws<DBConcurrencyException>(() => adapter.Update(tabela));
        }

        [Fact]
        public void DeletingAStateCfopLeavesTheOneOfAnotherOutputType()
        {
            Classe.DBdml("delete from sist_estado_cfop where empresa = 99");
            OracleDataAdapter adapter = new SControle().SIST_ESTADO_CFOP(Sessao);
            DataTable tabela = Fill(adapter, "empresa", 99, "filial", 1);
            // The two rows share every column except tipo_saida, so the delete below only removes
            // one of them if it also matches on tipo_saida.
            foreach (int tipoSaida in new[] { 1, 2 })
            {
                DataRow novo = tabela.NewRow();
                novo["empresa"] = 99;
                novo["filial"] = 1;
                novo["estado"] = 42;
                novo["cfop"] = 5102;
                novo["cfop_seq"] = 1;
                novo["tipo_saida"] = tipoSaida;
                tabela.Rows.Add(novo);
            }
            adapter.Update(tabela);

            tabela = Fill(adapter, "empresa", 99, "filial", 1);
            tabela.Select("tipo_saida = 1")[0].Delete();
            adapter.Update(tabela);
            tabela = Fill(adapter, "empresa", 99, "filial", 1);
            Assert.Single(tabela.Rows);
            // Only tipo_saida 2 is left. Oracle NUMBER comes back as decimal, hence 2m.
            Assert.Equal(2m, tabela.Rows[0]["tipo_saida"]);
            Classe.DBdml("delete from sist_estado_cfop where empresa = 99");
        }
    }
}
