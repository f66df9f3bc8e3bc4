/*
 * Runs ImportaXmlNFe.exe under mono as a child process, giving it an XML invoice written to a
 * temporary file and a terminal code of its own for each test, then reads back what it stored in
 * nfe_leitura for that terminal. Linhas joins registro, item, node, valor and seq_lote with '|'
 * and leaves out the ARQUIVO_XML row, which holds the whole file in xml_nfe and is checked on its
 * own. The tests cover a full load, a malformed file, lot fields with parameter 920 turned off,
 * and missing arguments.
 */
using System;
using System.Collections.Generic;
using System.Data.OracleClient;
using System.Diagnostics;
using System.IO;
using Xunit;

namespace ImportaXmlNFe.Tests
{
    /// <summary>
    /// Runs ImportaXmlNFe.exe as its caller does (-s session, -p file, -c terminal) beside the
    /// session file that test.sh lays, and reads what it left in nfe_leitura.
    /// </summary>
    public class ImportaXmlNFeTests
    {
        /// <summary>
        /// The sample has text nodes in ide, emit, two det items, a rastro lot, ICMS under ICMS00
        /// and ICMS40, an IPI and the totals; the apostrophe and accents check quoting and how
        /// accented text is stored.
        /// </summary>
        private const string Nota = @"<?xml version=""1.0"" encoding=""UTF-8""?>
<nfeProc xmlns=""http://www.portalfiscal.inf.br/nfe"" versao=""4.00"">
  <NFe>
    <infNFe Id=""NFe35201200000000000191550010000001231000001234"" versao=""4.00"">
      <ide><nNF>123</nNF></ide>
      <emit><xNome>Fornecedor O'Neil Ltda</xNome></emit>
      <det nItem=""1"">
        <prod><cProd>A1</cProd><xProd>Pão de Açúcar</xProd>
          <rastro><nLote>L01</nLote><qLote>2.000</qLote></rastro>
        </prod>
        <imposto><ICMS><ICMS00><vBC>10.00</vBC></ICMS00></ICMS></imposto>
      </det>
      <det nItem=""2""><prod><cProd>B2</cProd></prod>
        <imposto><ICMS><ICMS40><CST>40</CST></ICMS40></ICMS><IPI><IPITrib><vBC>5.00</vBC></IPITrib></IPI></imposto>
      </det>
      <total><ICMSTot><vBC>10.00</vBC></ICMSTot></total>
    </infNFe>
  </NFe>
</nfeProc>";

        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        /// <summary>
        /// Reads all of standard output before waiting for exit, so a full output pipe cannot block
        /// the child while the test waits; the run must end within 60 seconds.
        /// </summary>
        private static string Importa(params string[] argumentos)
        {
            // The working directory is the test's base directory, where the executable and its
            // session file lie.
            var inicio = new ProcessStartInfo("mono", "ImportaXmlNFe.exe " + string.Join(" ", argumentos))
            {
                WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
                UseShellExecute = false,
                RedirectStandardOutput = true
            };
            using (Process processo = Process.Start(inicio))
            {
                string saida = processo.StandardOutput.ReadToEnd();
                Assert.True(processo.WaitForExit(60000));
                return saida;
            }
        }

        private static string ArquivoNota()
        {
            // A GUID in the name keeps each test's file apart from the others.
            string caminho = Path.Combine(Path.GetTempPath(), "nota-" + Guid.NewGuid().ToString("N") + ".xml");
            File.WriteAllText(caminho, Nota);
            return caminho;
        }

        private static List<string> Linhas(string terminal)
        {
            var linhas = new List<string>();
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                conn.Open();
                var cmd = new OracleCommand("select registro, item, node, valor, seq_lote from nfe_leitura where seq_terminal = :t and node <> 'ARQUIVO_XML' order by rownum", conn);
                cmd.Parameters.Add("t", OracleType.VarChar).Value = terminal;
                using (OracleDataReader dr = cmd.ExecuteReader())
                    while (dr.Read())
                        linhas.Add(dr[0] + "|" + dr[1] + "|" + dr[2] + "|" + dr[3] + "|" + dr[4]);
            }
            return linhas;
        }

        [Fact]
        public void LoadsEachTextNodeTheKeyAndTheWholeFile()
        {
            // The terminal is "T" plus the last eight digits of the clock ticks, e.g. ticks ending
            // 12345678 give "T12345678", so rows from earlier runs are not read.
            string terminal = "T" + DateTime.Now.Ticks % 100000000;
            string arquivo = ArquivoNota();

            Importa("-sBELVEBEX", "-p" + arquivo, "-c" + terminal);

            // Fields outside det have item 0 and those inside take the item number; lot fields
            // carry seq_lote 1; vBC is stored as VBCICMS under ICMS00 but as VBC under IPI; the
            // key row comes last.
            Assert.Equal(new[]
            {
                "IDE|0|NNF|123|0",
                "EMIT|0|XNOME|Fornecedor O'Neil Ltda|0",
                "PROD|1|CPROD|A1|0",
                "PROD|1|XPROD|Pao de Acucar|0",
                "PROD|1|NLOTE|L01|1",
                "PROD|1|QLOTE|2.000|1",
                "PROD|1|VBCICMS|10.00|0",
                "PROD|2|CPROD|B2|0",
                "PROD|2|CST|40|0",
                "PROD|2|VBC|5.00|0",
                "TOTAL|0|VBC|10.00|0",
                "ID|0|IdChaveNfe|NFe35201200000000000191550010000001231000001234|"
            }, Linhas(terminal));
            string xml = Classe.DBRetornaValor("select xml_nfe from nfe_leitura where seq_terminal = '" + terminal + "' and node = 'ARQUIVO_XML'");
            // Line endings are normalised and ends trimmed before comparing, so only the content
            // must match.
            Assert.Equal(Nota.Replace("\r\n", "\n").Trim(), xml.Replace("\r\n", "\n").Trim());
        }

        [Fact]
        public void AnInvalidFileStopsBeforeItsKeyAndTheWholeFile()
        {
            string terminal = "X" + DateTime.Now.Ticks % 100000000;
            string arquivo = ArquivoNota();
            // Breaking the closing tag of emit makes the file invalid after the first two text
            // nodes.
            File.WriteAllText(arquivo, Nota.Replace("</emit>", "</emi>"));

            Assert.StartsWith("Arquivo XML inválido", Importa("-sBELVEBEX", "-p" + arquivo, "-c" + terminal));
            // The nodes read before the broken tag remain stored, while the key and the whole file
            // are not.
            Assert.Equal(new[] { "IDE|0|NNF|123|0", "EMIT|0|XNOME|Fornecedor O'Neil Ltda|0" }, Linhas(terminal));
            Assert.Equal(0m, Classe.RetornaNumero("select count(*) from nfe_leitura where seq_terminal = '" + terminal + "' and node = 'ARQUIVO_XML'"));
        }

        [Fact]
        public void LotFieldsNeedParameter920()
        {
            string terminal = "L" + DateTime.Now.Ticks % 100000000;
            // Parameter 920 of company 1, branch 0 is turned off for this run and set back to 'S'
            // in the finally block.
            Assert.True(Classe.DBdml("update sist_parametro_item set valor = 'N' where empresa = 1 and filial = 0 and campo = 920"));
            try
            {
                Importa("-sBELVEBEX", "-p" + ArquivoNota(), "-c" + terminal);
            }
            finally
            {
                Classe.DBdml("update sist_parametro_item set valor = 'S' where empresa = 1 and filial = 0 and campo = 920");
            }

            List<string> linhas = Linhas(terminal);
            Assert.Contains("PROD|1|XPROD|Pao de Acucar|0", linhas);
            // Neither NLOTE nor QLOTE is stored while the parameter is 'N'.
            Assert.DoesNotContain(linhas, l => l.Contains("LOTE"));
        }

        [Fact]
        public void EachArgumentIsRequired()
        {
            string terminal = "A" + DateTime.Now.Ticks % 100000000;

            // Without -c the program prints the full usage text and nothing else.
            string saida = Importa("-sBELVEBEX", "-p" + ArquivoNota());
            Assert.Equal("Favor informar sessão com parâmetro -s e o path do xml com o parâmetro -p e a sequencia de terminal com o parâmetro -c", saida);

            Assert.StartsWith("Favor informar", Importa("-sBELVEBEX", "-c" + terminal));
            // A run without -p wrote no row for its terminal.
            Assert.Equal(0m, Classe.RetornaNumero("select count(*) from nfe_leitura where seq_terminal = '" + terminal + "'"));
        }
    }
}
