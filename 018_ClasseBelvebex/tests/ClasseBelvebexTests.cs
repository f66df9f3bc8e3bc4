/*
 * Checks the ClasseBelvebex services against the live database of session BELVEBEX. Covered are
 * the connection string and paths taken from the session, the password encoding, DML that commits
 * or rolls back and keeps its error, single values read by type, the allowed-address check, the
 * grid built from a table, and the hiding of fields that a program table marks. Tests that insert
 * rows delete leftovers first, so a rerun starts from the same data.
 */
using System;
using System.Data.OracleClient;
using System.Windows.Forms;
using C1.Win.C1Command;
using Xunit;

namespace ClasseBelvebex.Tests
{
    /// <summary>
    /// The services of ClasseBelvebex that the programs rest on, against the database that
    /// test.sh loads and the session file it lays beside the tests.
    /// </summary>
    public class ClasseBelvebexTests
    {
        /// <summary>
        /// A new instance per test, so DBErro or a session changed in one test never reaches
        /// another.
        /// </summary>
        private static ClasseBelvebex Classe()
        {
            return new ClasseBelvebex { Sessao = "BELVEBEX" };
        }

        [Fact]
        public void ConexaoStringReadsTheSessionAndDecodesItsPassword()
        {
            ClasseBelvebex classe = Classe();
            string conexao = classe.ConexaoString();

            Assert.Contains("HOST = 127.0.0.1", conexao);
            Assert.Contains("SID = " + classe.DBSid + ")", conexao);
            Assert.EndsWith("User ID=belvebex;Password=belvebex", conexao);
            Assert.Equal("1521", classe.DBPorta);
            Assert.Equal("c:\\belvebex\\erp\\", classe.PathBelvebex());

            // A session with no entry gives an empty connection string rather than an exception.
            classe.Sessao = "NENHUMA";
            Assert.Equal("", classe.ConexaoString());
        }

        [Fact]
        public void CriptaSenhaEncodesAndDecodes()
        {
            ClasseBelvebex classe = Classe();
            // The encoded form of a fixed text is pinned exactly, and decoding with "D" must give
            // the text back, spaces and symbols included.
            Assert.Equal("029102940297", classe.CriptaSenha("abc", "E"));
            Assert.Equal("abc", classe.CriptaSenha("029102940297", "D"));
            Assert.Equal("S3nh@ 1", classe.CriptaSenha(classe.CriptaSenha("S3nh@ 1", "E"), "D"));
        }

        [Fact]
        public void DmlCommitsOrRollsBackWithItsError()
        {
            ClasseBelvebex classe = Classe();
            // Clears rows left by earlier runs; its result is ignored since there may be none.
            classe.DBdml("delete from sist_colunas where campo like 'TESTE_DML%'");

            Assert.True(classe.DBdml("insert into sist_colunas (campo, titulo) values ('TESTE_DML1', 'Um')"));
            Assert.Equal("Um", classe.DBRetornaValor("select titulo from sist_colunas where campo = 'TESTE_DML1'"));

            // The second row repeats the key: the statement fails and leaves neither row.
            Assert.False(classe.DBdml("insert into sist_colunas (campo, titulo) select 'TESTE_DML2', 'Dois' from dual union all select 'TESTE_DML1', 'Outro' from dual"));
            Assert.Contains("TESTE_DML1", classe.DBErro);
            // The first row of the failed insert was not kept either, so a failing statement
            // leaves nothing behind.
            Assert.Equal("", classe.DBRetornaValor("select titulo from sist_colunas where campo = 'TESTE_DML2'"));

            // ExecutaDML runs on a connection from ConexaoBanco and reports success and failure
            // like DBdml, with its error also kept in DBErro.
            Assert.True(classe.ExecutaDML(classe.ConexaoBanco(), "update sist_colunas set titulo = 'Novo' where campo = 'TESTE_DML1'"));
            Assert.Equal("Novo", classe.DBRetornaValor("select titulo from sist_colunas where campo = 'TESTE_DML1'"));
            Assert.False(classe.ExecutaDML(classe.ConexaoBanco(), "update tabela_que_nao_existe set x = 1"));
            Assert.False(string.IsNullOrEmpty(classe.DBErro));
        }

        [Fact]
        public void SingleValuesComeBackByTheirType()
        {
            ClasseBelvebex classe = Classe();

            Assert.Equal("Belvebex", classe.DBRetornaValor("select fantasia from sist_empresa where empresa = 1 and filial = 1"));
            // DBRetornaValor reads text only: a number comes back empty unless the SQL makes it text.
            Assert.Equal("", classe.DBRetornaValor("select empresa from sist_empresa where empresa = 1"));
            Assert.Equal("1", classe.DBRetornaValor("select to_char(empresa) from sist_empresa where empresa = 1"));
            // No row gives "" rather than null.
            Assert.Equal("", classe.DBRetornaValor("select fantasia from sist_empresa where empresa = -1"));

            Assert.Equal(1m, classe.RetornaNumero("select count(*) from sist_empresa where empresa = 1"));
            Assert.Equal("Administrador", classe.RetornoSelect("select nome_usuario from sist_usuario where codigo = 1"));
            Assert.Equal("Administrador", classe.DBNomeUsuario(1));
            Assert.Equal("ADMIN", classe.DBNomeLogin(1));

            // The server's clock must lie within five minutes of this machine's, in either
            // direction.
            Assert.True(Math.Abs((classe.DataHoraServidor() - DateTime.Now).TotalMinutes) < 5);
        }

        [Fact]
        public void IPPermitidoAcceptsOnlyTheAddressesOfSistCheck()
        {
            ClasseBelvebex classe = Classe();
            string ip = classe.IPRemoto();
            Assert.Equal("localhost", ip);

            // The address is removed, allowed and removed again, so IPPermitido is checked both
            // ways and the table is left as it was found.
            classe.DBdml("delete from sist_check where ip = '" + ip + "'");
            Assert.False(classe.IPPermitido());
            classe.DBdml("insert into sist_check (ip) values ('" + ip + "')");
            Assert.True(classe.IPPermitido());
            classe.DBdml("delete from sist_check where ip = '" + ip + "'");
        }

        [Fact]
        public void MinhaGradeShowsTheTableWithTheColumnTitles()
        {
            ClasseBelvebex classe = Classe();
            // Thirty-one column slots are passed; the empty ones give no column, as the count of 2
            // below confirms.
            string[] colunas = new string[31];
            for (int i = 0; i < colunas.Length; i++)
                colunas[i] = "";
            colunas[0] = "empresa";
            colunas[1] = "fantasia";

            classe.IniciarCampos("BELVEBEX", "where empresa = 1", "sist_empresa", colunas, "order by filial");

            DataGridView grade = classe.meuDataGridView;
            Assert.Equal(2, grade.Columns.Count);
            // Headers come from the stored column titles, not the field names, and columns are
            // named with a capital first letter.
            Assert.Equal("Nome Fantasia", grade.Columns["Fantasia"].HeaderText);
            Assert.Equal("Empresa", grade.Columns["Empresa"].HeaderText);
            Assert.Equal("Belvebex", grade.Rows[0].Cells["Fantasia"].Value);
            // Cells hold text, even for the numeric company field.
            Assert.Equal("1", grade.Rows[0].Cells["Empresa"].Value);
        }

        [Fact]
        public void EsconderCamposHidesTheFieldsTheProgramTableMarks()
        {
            ClasseBelvebex classe = Classe();
            classe.DBdml("delete from sist_programas_campos where programa = 9901");
            // Fields are stored in a different letter case from the control names, e.g.
            // TXTFANTASIA for txtFantasia, so the match ignores case.
            classe.DBdml("insert into sist_programas_campos (programa, campo, campo_label, mostrar) values (9901, 'TXTFANTASIA', 'lblFantasia', 'N')");
            // A tab page can be listed too; a null label means no label is hidden along with the
            // field.
            classe.DBdml("insert into sist_programas_campos (programa, campo, campo_label, mostrar) values (9901, 'pgExtra', null, 'N')");
            classe.DBdml("insert into sist_programas_campos (programa, campo, campo_label, mostrar) values (9901, 'txtNome', 'lblNome', 'S')");

            using (Form form = new Form())
            {
                TabControl abas = new TabControl { Name = "abas" };
                C1DockingTabPage principal = new C1DockingTabPage { Name = "pgPrincipal" };
                C1DockingTabPage extra = new C1DockingTabPage { Name = "pgExtra" };
                abas.TabPages.Add(principal);
                abas.TabPages.Add(extra);
                TextBox fantasia = new TextBox { Name = "txtFantasia" };
                Label lblFantasia = new Label { Name = "lblFantasia" };
                TextBox nome = new TextBox { Name = "txtNome" };
                principal.Controls.AddRange(new Control[] { fantasia, lblFantasia, nome });
                form.Controls.Add(abas);
                // The form is shown so that Visible reads each control's own state; on a form that
                // was never shown, every control reads false.
                form.Show();

                classe.EsconderCampos(9901, form);

                Assert.False(fantasia.Visible);
                Assert.False(lblFantasia.Visible);
                Assert.True(nome.Visible);
                // The hidden page is marked not visible and is also gone from the tab control.
                Assert.False(extra.TabVisible);
                Assert.Equal(1, abas.TabPages.Count);
            }
        }
    }
}
