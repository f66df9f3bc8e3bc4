using System.Data;
using System.Linq;
using Belvebex.Estoque.Tests;
using Xunit;

namespace Belvebex.Caixa.Tests
{
    /// <summary>The bank collection places (program 4616): a place added and one moved to another postcode, saved.</summary>
    [Collection("Belvebex")]
    public class PracaCobrancaTests
    {
        internal static string Valor(string sql) => new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.DBRetornaValor(sql);

        [Fact]
        public void SavesNewAndChangedPlaces()
        {
            Tela.Executa("delete from cont_banco_praca_cobranca where banco in (901, 902)");
            Tela.Executa("insert into cont_banco_praca_cobranca (banco, cep) values (901, 89000000)");
            var tela = Tela.Abre<FormPracaCobranca>("4616");
            DataTable pracas = Tela.Campo<DataSet>(tela, "ds").Tables["CONT_BANCO_PRACA_COBRANCA"];
            pracas.Rows.Cast<DataRow>().Single(r => r["banco"].ToString() == "901")["cep"] = 89010000;
            DataRow nova = pracas.NewRow();
            nova["banco"] = 902;
            nova["cep"] = 1310100;
            pracas.Rows.Add(nova);
            Tela.Clica(tela, "BtGravarPracaCobranca_Click");
            Assert.Equal(new[] { "Cadastro salvo com sucesso" }, Tela.Mensagens);
            Assert.Equal("89010000", Valor("select cast(cep as char(10)) from cont_banco_praca_cobranca where banco = 901"));
            Assert.Equal("1310100", Valor("select cast(cep as char(10)) from cont_banco_praca_cobranca where banco = 902"));
            tela.Close();
        }
    }
}
