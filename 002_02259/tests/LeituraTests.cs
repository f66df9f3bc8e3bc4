/*
 * Tests the monthly counter import by running each scenario in a child process that starts the
 * program's own Main. Each Fact writes a counter file and points parameter 1057 at its folder. It
 * then counts rows in coml_contrato_leitura_carga and coml_contrato_leitura. Rodar owns the folder
 * and the parameter for a single run and restores both in finally. The saving Facts call Limpar
 * first so rows from earlier runs do not change the counts.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace _02259.Tests
{
    public class LeituraTests
    {
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
        private static readonly string Pasta = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "leituras_teste");
        /// <summary>
        /// SQL condition matching rows whose referencia falls in the current year and month.
        /// </summary>
        private const string Mes = "to_char(referencia, 'YYYYMM') = to_char(sysdate, 'YYYYMM')";
        /// <summary>
        /// Day-first format, the same as the dates written in the file.
        /// </summary>
        private static readonly string Hoje = DateTime.Today.ToString("dd/MM/yyyy");

        // Printer SER001 (contract 10: previous counters 1000 black, 200 colour) read today.
        private static readonly string LeituraDoMes = Hoje + ";" + Hoje + ";1;SER001;Modelo A;1550;1300;250;0;S;a.prn";

        /// <summary>
        /// Runs the scenario on a counter file (a header line and the given readings) in a folder of
        /// its own beside the program, which parameter 1057 names for the run.
        /// </summary>
        private static string Rodar(string cena, params string[] leituras)
        {
            // Deleted first so files from an interrupted run do not add readings to this one.
            if (Directory.Exists(Pasta))
                Directory.Delete(Pasta, true);
            Directory.CreateDirectory(Pasta);
            // The header comes first, then one line per reading in the order given. The grid rows
            // and the row number in failure messages follow that order.
            File.WriteAllLines(Path.Combine(Pasta, "contadores.csv"),
                new[] { "Inicio;Final;Paginas;Maquina;Serie;Total;Mono;Cor;Copia;Impresso;Arquivo" }.Concat(leituras));
            // Points company 1's parameter 1057 at the test folder. The finally writes 'leituras'
            // back whatever the outcome, including a failed assert inside Cena.Rodar.
            Classe.DBdml("update sist_parametro_item set valor = 'leituras_teste' where empresa = 1 and filial = 0 and campo = 1057");
            try
            {
                return Cena.Rodar(cena, "-sBELVEBEX", "-e1", "-f1", "-u1", "-p2259");
            }
            finally
            {
                Classe.DBdml("update sist_parametro_item set valor = 'leituras' where empresa = 1 and filial = 0 and campo = 1057");
                Directory.Delete(Pasta, true);
            }
        }

        private static void Limpar()
        {
            // Removes contract 10's readings and the loads of the three serials the files use, so
            // the counts of 1 and 0 below refer only to this run.
            Classe.DBdml("delete from coml_contrato_leitura where contrato = 10");
            Classe.DBdml("delete from coml_contrato_leitura_carga where serie in ('SER001', 'FALHA', 'APAGADA')");
        }

        // The readings shown, then the window closed.
        public static void Mostra()
        {
            Cena.Executar(form => form.Close());
        }

        [Fact]
        public void TheReadingsOfTheMonthAreShownWithTheirContractsPreviousCounters()
        {
            string mesPassado = DateTime.Today.AddMonths(-1).ToString("dd/MM/yyyy");
            // Last month's line for the same printer (1200 black, 240 colour) is left out. The
            // only row takes previous 1000 and 200 from the contract and current 1300 and 250 from
            // today's line.
            string saida = Rodar("LeituraTests.Mostra", LeituraDoMes, mesPassado + ";" + mesPassado + ";1;SER001;Modelo A;1400;1200;240;0;S;b.prn");
            Assert.Equal(new[] { "LINHA SER001|10|1000|1300|200|250" }, saida.Split('\n').Where(l => l.StartsWith("LINHA")).Select(l => l.TrimEnd('\r')));
        }

        // The readings saved with the answer of the scenario's name to the update question.
        public static void Salva()
        {
            Cena.Executar(form => Cena.Clicar(form, "btnSalvar"));
        }

        public static void SalvaSim()
        {
            // Set before Executar starts, so every message box of the run, the update question
            // included, gets Yes.
            Cena.Resposta = DialogResult.Yes;
            Salva();
        }

        public static void SalvaNao()
        {
            Cena.Resposta = DialogResult.No;
            Salva();
        }

        [Fact]
        public void SavingWritesTheLoadAndANewReadingOfTheMonth()
        {
            Limpar();
            Assert.Contains("MSG Todos os arquivos foram importados com sucesso!", Rodar("LeituraTests.Salva", LeituraDoMes));
            // Expects one load row with contract 10, client 500 and user 1 from -u1, and one
            // unbilled reading (faturado N) going from 1000 to 1300.
            Assert.Equal(1m, Classe.RetornaNumero("select count(*) from coml_contrato_leitura_carga where serie = 'SER001' and contrato = 10 and cliente = 500 and leitura_atual_pt = 1300 and leitura_atual_color = 250 and usuario = 1 and " + Mes));
            Assert.Equal(1m, Classe.RetornaNumero("select count(*) from coml_contrato_leitura where contrato = 10 and suporte = 'SUP01' and produto = 'IMP01' and leitura_anterior_pt = 1000 and leitura_atual_pt = 1300 and leitura_atual_color = 250 and faturado = 'N' and " + Mes));
        }

        [Fact]
        public void AReadingAlreadyInTheMonthIsUpdatedOnlyWhenTheUserAgrees()
        {
            Limpar();
            // A reading already in this month for contract 10, billed (faturado S) and with black
            // counter 1, under code 9001 so it can be found.
            Classe.DBdml("insert into coml_contrato_leitura (codigo, empresa, filial, contrato, cliente, produto, suporte, referencia, leitura_atual_pt, faturado) values (9001, 1, 1, 10, 500, 'IMP01', 'SUP01', curdate(), 1, 'S')");
            // Answering No leaves the 1 untouched. Answering Yes then overwrites it with 1300,
            // sets faturado back to N and adds no second row.
            string nao = Rodar("LeituraTests.SalvaNao", LeituraDoMes);
            Assert.Contains("MSG Já existe um registro para esta data!", nao);
            Assert.Equal(1m, Classe.RetornaNumero("select leitura_atual_pt from coml_contrato_leitura where codigo = 9001"));
            Assert.Contains("MSG Todos os arquivos foram importados com sucesso!", Rodar("LeituraTests.SalvaSim", LeituraDoMes));
            Assert.Equal(1300m, Classe.RetornaNumero("select leitura_atual_pt from coml_contrato_leitura where codigo = 9001 and faturado = 'N'"));
            Assert.Equal(1m, Classe.RetornaNumero("select count(*) from coml_contrato_leitura where contrato = 10"));
        }

        // The first row deleted in the grid with the keyboard, then the rest saved.
        public static void ApagaESalva()
        {
            Cena.Executar(form =>
            {
                // Row 0 is APAGADA, the first reading written; Linhas then prints the rows left
                // before saving.
                Cena.Apagar(form, 0);
                Cena.Linhas(form);
                Cena.Clicar(form, "btnSalvar");
            });
        }

        [Fact]
        public void ARowDeletedInTheGridIsNotSaved()
        {
            Limpar();
            // APAGADA comes first so that deleting row 0 removes it and leaves SER001 to be saved.
            string saida = Rodar("LeituraTests.ApagaESalva", Hoje + ";" + Hoje + ";1;APAGADA;Modelo B;10;10;0;0;S;c.prn", LeituraDoMes);
            Assert.Contains("MSG Todos os arquivos foram importados com sucesso!", saida);
            Assert.Equal(0m, Classe.RetornaNumero("select count(*) from coml_contrato_leitura_carga where serie = 'APAGADA'"));
            Assert.Equal(1m, Classe.RetornaNumero("select count(*) from coml_contrato_leitura_carga where serie = 'SER001' and " + Mes));
            Assert.Equal(1m, Classe.RetornaNumero("select count(*) from coml_contrato_leitura where contrato = 10 and leitura_atual_pt = 1300 and " + Mes));
        }

        // A save the database refuses at a row: the rows before it leave the grid, then the window closes.
        public static void SalvaComFalha()
        {
            Cena.Executar(form =>
            {
                Cena.Clicar(form, "btnSalvar");
                Cena.Linhas(form);
                form.Close();
            });
        }

        [Fact]
        public void AFailedRowIsReportedAndTheRowsBeforeItLeaveTheGrid()
        {
            Limpar();
            // A check constraint makes the database refuse the FALHA row, second in the file; the
            // finally drops it even if the run fails.
            Classe.DBdml("alter table coml_contrato_leitura_carga add constraint ck_2259_teste check (serie <> 'FALHA')");
            string saida;
            try
            {
                saida = Rodar("LeituraTests.SalvaComFalha", LeituraDoMes, Hoje + ";" + Hoje + ";1;FALHA;Modelo B;10;10;0;0;S;c.prn");
            }
            finally
            {
                Classe.DBdml("alter table coml_contrato_leitura_carga drop constraint ck_2259_teste");
            }
            Assert.Contains("MSG Ocorreu um problema na gravação da linha 2.", saida);
            // Both rows as shown at start, then only FALHA after the save, because the SER001 row
            // before it has left the grid.
            Assert.Equal(new[] { "LINHA SER001|10|1000|1300|200|250", "LINHA FALHA|0|0|10|0|0", "LINHA FALHA|0|0|10|0|0" },
                saida.Split('\n').Where(l => l.StartsWith("LINHA")).Select(l => l.TrimEnd('\r')));
            // Even though SER001 left the grid, no reading of contract 10 is expected in the
            // table.
            Assert.Equal(0m, Classe.RetornaNumero("select count(*) from coml_contrato_leitura where contrato = 10"));
        }
    }
}
