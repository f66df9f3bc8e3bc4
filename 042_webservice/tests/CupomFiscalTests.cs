/*
 * Runs the coupon integrator form for company 1 under session BELVEBEX and checks what it does
 * with the PDV's return files. A static constructor lays the integrator script under both paths
 * the form may use and creates the return folder. Each test builds a form, lets Dialogs.Run show
 * it and act on it, and checks the messages it returns plus the rows the form writes. A return
 * file's name and coupon number come from the next free RET code, so runs do not collide. One test
 * adds a check constraint that makes a payment line fail, to show the file stays for the next
 * pass.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using Belvebex.Tests;
using Xunit;

namespace webservice.Tests
{
    /// <summary>
    /// Runs the coupon integrator (Form1) for company 1 and branch 1 of session BELVEBEX beside
    /// the PDV's files as the start script lays them: the integrator's stand-in under its Windows
    /// name (which the code checks) and under the path Mono starts it by, and the PDV's return
    /// folder "C:\DJSYSTEM\MONITOR\Exportar\".
    /// </summary>
    public class CupomFiscalTests
    {
        private const string Exportar = @"C:\DJSYSTEM\MONITOR\Exportar\";
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };

        static CupomFiscalTests()
        {
            // Runs once per test class, before any test builds a form.
            Directory.CreateDirectory("C:/DJSYSTEM/MONITOR");
            foreach (string integrador in new[] { @"C:\DJSYSTEM\MONITOR\DJIntegracao.exe", "C:/DJSYSTEM/MONITOR/DJIntegracao.exe" })
            {
                File.Copy("DJIntegracao.sh", integrador, true);
                // File.Copy does not make the copy executable; chmod does, so the form can start
                // it.
                System.Diagnostics.Process.Start("/bin/chmod", "+x \"" + integrador + "\"").WaitForExit();
            }
            Directory.CreateDirectory(Exportar);
        }

        private static Form1 Integrador(string filial)
        {
            // The branch is the only thing varied; title and refusal depend on it.
            return new Form1 { sessaoAmbiente = "BELVEBEX", usuarioAmbiente = "25", empresaAmbiente = "1", filialAmbiente = filial };
        }

        /// <summary>
        /// The test expects each start of the integrator to add one line to this log; a missing log
        /// counts as zero starts.
        /// </summary>
        private static int Inicios() => File.Exists("DJIntegracao.log") ? File.ReadAllLines("DJIntegracao.log").Length : 0;

        [Fact]
        public void StartsHiddenAndRestartsThePdvIntegrator()
        {
            int antes = Inicios();
            Form1 form = Integrador("1");
            string titulo = null;

            List<string> mensagens = Dialogs.Run(form, () => { titulo = form.Text; Application.Exit(); });

            Assert.Empty(mensagens);
            Assert.StartsWith("Cupom Fiscal - Web - Belvebex(1/1). Versão ", titulo);
            // The start is asynchronous, so this polls up to 50 times at 100 ms, about five
            // seconds, for the new line.
            for (int i = 0; i < 50 && Inicios() == antes; i++)
                System.Threading.Thread.Sleep(100);
            // Exactly one new line: the form started the integrator once.
            Assert.Equal(antes + 1, Inicios());
        }

        [Fact]
        public void ABranchFrom500OnIsRefused()
        {
            // No action is passed, so only the refusal message is checked.
            List<string> mensagens = Dialogs.Run(Integrador("500"));

            Assert.Equal("Filial não autorizada a usar Cupom Fiscal", mensagens[0]);
        }

        [Fact]
        public void TheReturnFileOfThePdvBecomesTheCoupon()
        {
            // Next free RET code; e.g. a max of 6 gives 7, coupon 800007 and file RT00000007.djm.
            int arquivo = (int)Classe.RetornaNumero("select nvl(max(codigo), 0) + 1 from coml_arquivo_ecf where empresa = 1 and filial = 1 and tipo_arquivo = 'RET'");
            // A tick-based order number is unlikely to match one left by an earlier run.
            int pedido = (int)(DateTime.Now.Ticks % 100000000);
            int cupom = 800000 + arquivo;
            Assert.True(Classe.DBdml("insert into coml_pedido (empresa, filial, pedido, cliente, repres) values (1, 1, " + pedido + ", 10, 40)"));
            // Fields are separated by pipes; the DOC line carries the coupon, customer 10, total
            // 25.50 and the order it belongs to.
            string doc = "DOC||||" + cupom + "|RV||||||| 10|||||||25.50||||||" + pedido;
            // Item A1, quantity 2 at 12.75, totals 25.50, matching the DOC line.
            string dit = "DIT||||" + cupom + "|1||A1 |2.000|12.75|0.00||||N||25.50";
            string dpg = "DPG||||" + cupom + "|1||DH|25.50";
            string nome = Path.Combine(Exportar, "RT" + arquivo.ToString("00000000") + ".djm");
            File.WriteAllLines(nome, new[] { "CAB|" + arquivo, doc, dit, dpg });
            Form1 form = Integrador("1");

            // button1_Click runs one import pass over the return folder.
            List<string> mensagens = Dialogs.Run(form, () => { Dialogs.Call(form, "button1_Click", null, EventArgs.Empty); Application.Exit(); });

            Assert.Empty(mensagens);
            // The file is removed once all its lines are stored.
            Assert.False(File.Exists(nome));
            Assert.Equal(cupom, Classe.RetornaNumero("select cupom_fiscal from coml_pedido where empresa = 1 and filial = 1 and pedido = " + pedido));
            Assert.Equal(25.50m, Classe.RetornaNumero("select valor_pago from coml_cupom where empresa = 1 and filial = 1 and numero_cupom = " + cupom + " and pedido = '" + pedido + "' and cliente = 10"));
            Assert.Equal(12.75m, Classe.RetornaNumero("select valor_unitario from coml_cupom_itens where empresa = 1 and filial = 1 and sequencia_cupom = " + cupom + " and produto = 'A1' and qtde = 2 and valor_item = 25.50"));
            Assert.Equal(1m, Classe.RetornaNumero("select forma_pagto from coml_cupom_forma_pagto where empresa = 1 and filial = 1 and sequencia_cupom = " + cupom + " and valor_pago = 25.50"));
            // Exactly one RET record under this code and file name marks the file as read.
            Assert.Equal(1m, Classe.RetornaNumero("select count(*) from coml_arquivo_ecf where empresa = 1 and filial = 1 and tipo_arquivo = 'RET' and codigo = " + arquivo + " and arquivo = 'RT" + arquivo.ToString("00000000") + ".djm'"));
        }

        [Fact]
        public void AReturnFileWithAFailedLineIsReadAgainOnTheNextPass()
        {
            int arquivo = (int)Classe.RetornaNumero("select nvl(max(codigo), 0) + 1 from coml_arquivo_ecf where empresa = 1 and filial = 1 and tipo_arquivo = 'RET'");
            int cupom = 800000 + arquivo;
            string nome = Path.Combine(Exportar, "RT" + arquivo.ToString("00000000") + ".djm");
            File.WriteAllLines(nome, new[] { "CAB|" + arquivo, "DPG||||" + cupom + "|1||CH|40.00" });
            // The constraint rejects any payment row for this coupon, so the file's only data line
            // fails on the first pass.
            Assert.True(Classe.DBdml("alter table coml_cupom_forma_pagto add constraint ck_042_teste check (sequencia_cupom <> " + cupom + ")"));
            bool ficou = false;
            decimal registrado = -1;
            Form1 form = Integrador("1");
            try
            {
                Dialogs.Run(form, () =>
                {
                    Dialogs.Call(form, "button1_Click", null, EventArgs.Empty);
                    // Read inside the run, between the passes, while the failed file should still
                    // be there.
                    ficou = File.Exists(nome);
                    // Zero here means the failed file was not recorded as read.
                    registrado = Classe.RetornaNumero("select count(*) from coml_arquivo_ecf where empresa = 1 and filial = 1 and tipo_arquivo = 'RET' and codigo = " + arquivo);
                    Classe.DBdml("alter table coml_cupom_forma_pagto drop constraint ck_042_teste");
                    Dialogs.Call(form, "button1_Click", null, EventArgs.Empty);
                    Application.Exit();
                });
            }
            finally
            {
                // Also dropped here so a failure inside the run does not leave the table
                // constrained.
                Classe.DBdml("alter table coml_cupom_forma_pagto drop constraint ck_042_teste");
            }

            Assert.True(ficou);
            Assert.Equal(0m, registrado);
            // Gone after the second pass, once the constraint was dropped and the line stored.
            Assert.False(File.Exists(nome));
            Assert.Equal(2m, Classe.RetornaNumero("select forma_pagto from coml_cupom_forma_pagto where empresa = 1 and filial = 1 and sequencia_cupom = " + cupom + " and valor_pago = 40"));
        }
    }
}
