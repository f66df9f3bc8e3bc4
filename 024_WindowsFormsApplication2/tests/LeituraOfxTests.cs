/*
 * Writes an OFX statement to the temporary folder, sets the form's private file name and account
 * fields by reflection, and runs the form through Dialogs.Run, which answers each message box and
 * keeps its text. Rows in cpag_leitura_ofx for that account are then read back as '|'-joined
 * strings. Each test uses a new account code taken from the clock, so rows from other runs do not
 * mix in. The tests cover a normal import, a second import of the same file, and a file that is
 * not a statement.
 */
using System;
using System.Collections.Generic;
using System.Data.OracleClient;
using System.IO;
using Belvebex.Tests;
using WindowsFormsApplication2;
using Xunit;

namespace WindowsFormsApplication2.Tests
{
    /// <summary>
    /// Runs the OFX import form (Form1) on a statement file made here, for company 1 and branch 0
    /// (the form's own defaults), and reads what it left in CPAG_LEITURA_OFX.
    /// </summary>
    public class LeituraOfxTests
    {
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        /// <summary>
        /// The servidor value goes into DTSERVER; 20240201093000 is read back as id_arquivo
        /// 01/02/2024 09:30:00.
        /// </summary>
        private static string Extrato(string servidor)
        {
            string caminho = Path.Combine(Path.GetTempPath(), "extrato-" + Guid.NewGuid().ToString("N") + ".ofx");
            // The debit has a time and time zone, the credit only a date; the apostrophe in the
            // memo checks quoting.
            File.WriteAllText(caminho, @"OFXHEADER:100
DATA:OFXSGML
VERSION:102
ENCODING:USASCII
CHARSET:1252

<OFX>
<SIGNONMSGSRSV1><SONRS><STATUS><CODE>0<SEVERITY>INFO</STATUS>
<DTSERVER>" + servidor + @"[-3:BRT]
<LANGUAGE>POR</SONRS></SIGNONMSGSRSV1>
<BANKMSGSRSV1><STMTTRNRS><TRNUID>1<STMTRS><CURDEF>BRL
<BANKTRANLIST><DTSTART>20240101<DTEND>20240131
<STMTTRN><TRNTYPE>DEBIT<DTPOSTED>20240105120000[-3:BRT]<TRNAMT>-1234.56<FITID>D001<MEMO>Tarifa d'agua</STMTTRN>
<STMTTRN><TRNTYPE>CREDIT<DTPOSTED>20240110<TRNAMT>200.00<FITID>C002<NAME>Deposito</STMTTRN>
</BANKTRANLIST></STMTRS></STMTTRNRS></BANKMSGSRSV1>
</OFX>
");
            return caminho;
        }

        private static List<string> Importa(string arquivo, string conta)
        {
            var form = new Form1();
            // Set before Run, so the form finds them when it loads.
            Dialogs.Set(form, "v_nome_arquivo", arquivo);
            Dialogs.Set(form, "v_conta", conta);
            return Dialogs.Run(form);
        }

        private static List<string> Linhas(string conta)
        {
            var linhas = new List<string>();
            using (OracleConnection conn = Classe.ConexaoBanco())
            {
                conn.Open();
                var cmd = new OracleCommand("select empresa, filial, id_arquivo, id_lancamento, to_char(data, 'dd/mm/yyyy hh24:mi'), valor, debito_credito, desc_despesa, ativo, conciliado " +
                                            "from cpag_leitura_ofx where conta = :conta order by id_lancamento", conn);
                cmd.Parameters.AddWithValue("conta", conta);
                using (OracleDataReader dr = cmd.ExecuteReader())
                    while (dr.Read())
                        linhas.Add(string.Join("|", dr[0], dr[1], dr[2], dr[3], dr[4], Convert.ToDecimal(dr[5]).ToString(System.Globalization.CultureInfo.InvariantCulture), dr[6], dr[7], dr[8], dr[9]));
            }
            return linhas;
        }

        /// <summary>
        /// "C" plus up to nine digits of the clock ticks.
        /// </summary>
        private static string Conta() => "C" + DateTime.Now.Ticks % 1000000000;

        [Fact]
        public void ImportsEachTransactionOfTheStatement()
        {
            string conta = Conta();

            List<string> mensagens = Importa(Extrato("20240201093000"), conta);

            Assert.Equal(new[] { "Arquivo importado." }, mensagens);
            // Rows come in id_lancamento order, so C002 precedes D001; the date-only credit reads
            // 00:00, and the description is taken from MEMO or NAME.
            Assert.Equal(new[]
            {
                "1|0|01/02/2024 09:30:00|C002|10/01/2024 00:00|200|CREDIT|Deposito|S|N",
                "1|0|01/02/2024 09:30:00|D001|05/01/2024 12:00|-1234.56|DEBIT|Tarifa d'agua|S|N"
            }, Linhas(conta));
        }

        [Fact]
        public void ASecondImportOfTheFileWarns()
        {
            string conta = Conta();
            string arquivo = Extrato("20240301080000");
            Importa(arquivo, conta);

            List<string> mensagens = Importa(arquivo, conta);

            Assert.Equal(new[] { "Este arquivo já foi importado." }, mensagens);
            // The second import added no rows.
            Assert.Equal(2, Linhas(conta).Count);
            // A file whose DTSERVER differs by one second is not reported as already imported.
            Assert.Empty(Importa(Extrato("20240301080001"), conta).FindAll(m => m.Contains("já foi importado")));
        }

        [Fact]
        public void AFileThatIsNoStatementStopsBeforeWriting()
        {
            string conta = Conta();
            string arquivo = Path.Combine(Path.GetTempPath(), "extrato-" + Guid.NewGuid().ToString("N") + ".ofx");
            File.WriteAllText(arquivo, "isto nao e um extrato");

            Assert.Equal(new[] { "Erro no arquivo: " + arquivo + " Erro: 2" }, Importa(arquivo, conta));
            // An empty file name shows both messages in this order.
            Assert.Equal(new[] { "Não encontrado arquivo: ", "Arquivo importado." }, Importa("", conta));
            Assert.Empty(Linhas(conta));
        }
    }
}
