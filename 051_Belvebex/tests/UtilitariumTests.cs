using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using Xunit;

namespace Belvebex.Tests
{
    public class UtilitariumTests
    {
        private static readonly string Sessao = "c:\\belvebex\\erp\\tabelas\\sessaodba.xml";

        private static Utilitarium Utils()
        {
            return new Utilitarium(new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" }.ConexaoString());
        }

        [Fact]
        public void AComboFromSqlListsTheRowsByDisplayAndValueWithNoneChosen()
        {
            var cbx = new ComboBox { BindingContext = new BindingContext() };
            Utils().CreateCombo(cbx, "SELECT CODIGO, DESCRICAO from SIST_PAIS", "DESCRICAO", "CODIGO");
            Assert.Equal(-1, cbx.SelectedIndex);
            cbx.SelectedIndex = cbx.FindStringExact("Brasil");
            Assert.Equal("1058", cbx.SelectedValue.ToString());
        }

        [Fact]
        public void AComboFromADictionaryShowsTheValuesAndKeepsTheKeysWithNoneChosen()
        {
            var cbx = new ComboBox { BindingContext = new BindingContext() };
            Utils().CreateCombo(cbx, new Dictionary<string, string> { { "N", "NÃO" }, { "S", "SIM" } });
            Assert.Equal(-1, cbx.SelectedIndex);
            cbx.SelectedValue = "S";
            Assert.Equal("SIM", cbx.Text);
        }

        [Fact]
        public void ReadXmlGivesEachElementsTextAndRefusesARepeatedName()
        {
            Dictionary<string, string> sessao = new DrabeVio().ReadXML(Sessao);
            Assert.Equal("BELVEBEX", sessao["NOME"]);
            Assert.Equal("1521", sessao["PORTA"]);
            Assert.False(sessao.ContainsKey("sessao"));
            string duas = Path.GetTempFileName();
            File.WriteAllText(duas, "<s><sessao><NOME>A</NOME></sessao><sessao><NOME>B</NOME></sessao></s>");
            try
            {
                Assert.Throws<ArgumentException>(() => new DrabeVio().ReadXML(duas));
            }
            finally
            {
                File.Delete(duas);
            }
        }

        [Fact]
        public void CriptaSenhaEncodesAsClasseBelvebexAndDecodesBack()
        {
            string codificada = new DrabeVio().CriptaSenha("Senha#1", "E");
            Assert.Equal(new ClasseBelvebex.ClasseBelvebex().CriptaSenha("Senha#1", "E"), codificada);
            Assert.Equal(28, codificada.Length);
            Assert.Equal("Senha#1", new DrabeVio().CriptaSenha(codificada, "D"));
        }
    }
}
