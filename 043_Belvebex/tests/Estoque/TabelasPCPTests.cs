/*
 * Checks that one save on the engineering tables screen writes new rows added to two of its
 * tables. The test deletes rows with key 4301 from both tables and opens program 9864. It then
 * adds one row each to enge_aplicacao and coml_ambientes in the form's DataSet. It clicks save
 * with questions answered Yes and reads both rows back from the database.
 */
using System;
using System.Data;
using Xunit;

namespace Belvebex.Estoque.Tests
{
    /// <summary>The engineering lookup tables (program 9864): one save runs every table's adapter.</summary>
    [Collection("Belvebex")]
    public class TabelasPCPTests
    {
        [Fact]
        public void SaveWritesTheNewRowsOfTheFirstAndTheLastTable()
        {
            // Deleting first lets the test run again without the save failing on a row left by an
            // earlier run.
            Tela.Executa("delete from enge_aplicacao where codigo = 4301");
            Tela.Executa("delete from coml_ambientes where empresa = 1 and ambiente = 4301");
            FormTabelasPCP tela = Tela.Abre<FormTabelasPCP>("9864");
            DataSet ds = Tela.Campo<DataSet>(tela, "ds");
            Assert.Empty(Tela.Mensagens);
            DataRow aplicacao = ds.Tables["enge_aplicacao"].NewRow();
            aplicacao["codigo"] = 4301;
            aplicacao["ativo"] = "S";
            aplicacao["descricao"] = "Aplicação PCP";
            ds.Tables["enge_aplicacao"].Rows.Add(aplicacao);
            DataRow ambiente = ds.Tables["coml_ambientes"].NewRow();
            ambiente["empresa"] = 1;
            ambiente["ambiente"] = 4301;
            ambiente["descricao"] = "Sala PCP";
            ds.Tables["coml_ambientes"].Rows.Add(ambiente);

            // Sim is static. The finally block clears it so a failing save cannot leave later
            // clicks answering Yes.
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "BtGravar_Click");
            }
            finally
            {
                Tela.Sim = false;
            }

            Assert.Equal(new[] { "Deseja gravar?", "Cadastro salvo com sucesso" }, Tela.Mensagens);
            var classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
            // Joining the two columns with '|' checks both saved values in one query, e.g.
            // "S|Aplicação PCP".
            Assert.Equal("S|Aplicação PCP", classe.DBRetornaValor("select ativo||'|'||descricao from enge_aplicacao where codigo = 4301"));
            Assert.Equal("Sala PCP", classe.DBRetornaValor("select descricao from coml_ambientes where empresa = 1 and ambiente = 4301"));
            // The close goes through Responde so that any message box it opens is answered.
            Tela.Responde(tela.Close);
        }
    }
}
