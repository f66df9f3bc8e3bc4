/*
 * Runs the GNRE form with the switches its caller passes. It checks the guide XML that reaches the
 * GNRE server object, the files saved for the guide and the runs that stop before sending. xUnit
 * builds a fresh instance for each test, so every test starts with the certificate installed and a
 * server whose Lotes is empty, and Dispose releases that server. Tests that change company or
 * invoice rows put them back in finally blocks.
 */
using System;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Security.Cryptography.X509Certificates;
using System.Xml.Linq;
using Belvebex.Tests;
using Gnre;
using Xunit;

namespace GeraGnre.Tests
{
    /// <summary>
    /// Runs GeraGnre's form as its caller starts it (-s session -u user -e company -f branch -n
    /// invoice -o series) against the seeded invoices of company 1/1, the GNRE service stand-in and
    /// the company's certificate in the current user's store.
    /// </summary>
    public class GeraGnreTests : IDisposable
    {
        /// <summary>
        /// Guide files are named invoice_series plus GNRE: 1_1 for -n1 -o1 and 2_1 for -n2 -o1. The
        /// first test deletes its PDF so that the later check reads this run's file.
        /// </summary>
        private const string Pasta = @"c:\Belvebex\GNRE\";
        private static readonly XNamespace Ns = "http://www.gnre.pe.gov.br";
        private static readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex { Sessao = "BELVEBEX" };
        /// <summary>
        /// Built for each test from the UrlGnre setting. Its Lotes collects every batch received,
        /// so an empty Lotes means nothing was sent.
        /// </summary>
        private readonly ServidorGnre gnre = new ServidorGnre(ConfigurationManager.AppSettings["UrlGnre"]);

        public GeraGnreTests()
        {
            // Adds the certificate file shipped beside the tests to the current user's personal
            // store, where the form is to find it.
            var store = new X509Store(StoreName.My, StoreLocation.CurrentUser);
            store.Open(OpenFlags.ReadWrite);
            store.Add(new X509Certificate2(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "certificado.cer")));
            store.Close();
        }

        public void Dispose()
        {
            gnre.Dispose();
        }

        private XElement Guia()
        {
            // Single at both steps throws unless exactly one batch holding exactly one guide
            // arrived, so each caller also proves a single send.
            return gnre.Lotes.Values.Single().Descendants(Ns + "TDadosGNRE").Single();
        }

        private static string Valor(XElement pai, string nome)
        {
            // Joins all matching descendants with |, each trimmed and prefixed by its tipo
            // attribute when it has one. No match gives an empty string.
            return string.Join("|", pai.Descendants(Ns + nome).Select(e => ((string)e.Attribute("tipo") ?? "") + e.Value.Trim()));
        }

        [Fact]
        public void SendsTheGuideForRJAndSavesItsPdf()
        {
            File.Delete(Pasta + "1_1GNRE.pdf");
            var form = new Form1();

            // The arguments are session, user 1, company 1, branch 1, invoice 1 and series 1. The
            // result holds the messages the run showed, in order.
            var mensagens = Programa.Roda(form, "-sBELVEBEX", "-u1", "-e1", "-f1", "-n1", "-o1");

            Assert.Contains("     Empresa: Belvebex     Usuário: ADMIN     Ambiente: TESTES.", form.Text);
            Assert.Equal("Arquivo: " + Pasta + "1_1GNRE.pdf \nGravado com sucesso!", mensagens[0]);
            XElement guia = Guia();
            Assert.Equal("RJ", Valor(guia, "ufFavorecida"));
            Assert.Equal("2442261200000000000191550010000000011000000012", Valor(guia, "documentoOrigem"));
            // Valor prefixes tipo, so 11100.00 is tipo 11 with 100.00, and, as the split "12" +
            // "2.50" shows, 122.50 is tipo 12 with 2.50. The last element is today's date, and
            // valorGNRE below is their sum, 102.50.
            Assert.Equal("11100.00|12" + "2.50|" + DateTime.Today.ToString("yyyy-MM-dd"), Valor(guia, "valor"));
            Assert.Equal("117", Valor(guia, "codigo"));
            Assert.Equal("11222333000181", Valor(guia.Descendants(Ns + "contribuinteDestinatario").Single(), "CNPJ"));
            Assert.Equal("12345678", Valor(guia, "IE"));
            Assert.Equal("05407|04557", Valor(guia, "municipio"));
            Assert.Equal("102.50", Valor(guia, "valorGNRE"));
            Assert.Contains("<pdfGuias>", File.ReadAllText(Pasta + "1_1GNRE.xml"));
            Assert.StartsWith("%PDF-", File.ReadAllText(Pasta + "1_1GNRE.pdf"));
            Assert.Equal("BELVEBEX TECNOLOGIA LTDA:00000000000191", Classe.DBRetornaValor("select nfe_certificado from sist_empresa where empresa = 1 and filial = 1"));
        }

        [Fact]
        public void MGGuideTakesTheInvoiceNumberAMonthAndTheSTAlone()
        {
            var mensagens = Programa.Roda(new Form1(), "-sBELVEBEX", "-u1", "-e1", "-f1", "-n2", "-o1");

            Assert.Equal("Arquivo: " + Pasta + "2_1GNRE.pdf \nGravado com sucesso!", mensagens[0]);
            XElement guia = Guia();
            // For MG the origin document is the bare invoice number, not the long digit string
            // sent for RJ.
            Assert.Equal("102", Valor(guia, "documentoOrigem"));
            Assert.Equal(DateTime.Today.ToString("MM") + "|" + DateTime.Today.ToString("yyyy"),
                Valor(guia, "mes") + "|" + Valor(guia, "ano"));
            // There is one valor element, tipo 11 with 40.10, equal to valorGNRE.
            Assert.Equal("1140.10", Valor(guia, "valor"));
            Assert.Equal("40.10", Valor(guia, "valorGNRE"));
        }

        [Fact]
        public void MGGuideForAPersonCarriesItsCPF()
        {
            try
            {
                // Puts an 11-digit document on the recipient of invoice 2. The finally block
                // restores the CNPJ even if the run throws.
                Assert.True(Classe.DBdml("update nfe_nota set cpf_cnpj_destinatario = '12345678909' where empresa = 1 and filial = 1 and nota_fiscal = 2"));
                Programa.Roda(new Form1(), "-sBELVEBEX", "-u1", "-e1", "-f1", "-n2", "-o1");
            }
            finally
            {
                Classe.DBdml("update nfe_nota set cpf_cnpj_destinatario = '44555666000199' where empresa = 1 and filial = 1 and nota_fiscal = 2");
            }
            XElement destinatario = Guia().Descendants(Ns + "contribuinteDestinatario").Single();
            // With 11 digits the recipient gets a CPF element and no CNPJ.
            Assert.Equal("12345678909", Valor(destinatario, "CPF"));
            Assert.Equal("", Valor(destinatario, "CNPJ"));
        }

        [Fact]
        public void SendsNothingWithAMissingOrForeignCertificate()
        {
            try
            {
                Assert.True(Classe.DBdml("update sist_empresa set nfe_certificado = 'EMPRESA SEM CERTIFICADO' where empresa = 1 and filial = 1"));
                var semCertificado = Programa.Roda(new Form1(), "-sBELVEBEX", "-u1", "-e1", "-f1", "-n1", "-o1");
                Assert.Equal("Certificado não encontrado: EMPRESA SEM CERTIFICADO\nDeseja selecionar um novo Certificado?", semCertificado[0]);
                Assert.Contains("\nstatus 6004\n", semCertificado[1]);
                Assert.Equal("EMPRESA SEM CERTIFICADO", Classe.DBRetornaValor("select nfe_certificado from sist_empresa where empresa = 1 and filial = 1"));

                // A name that finds the installed certificate, paired with a CNPJ the certificate
                // does not carry.
                Assert.True(Classe.DBdml("update sist_empresa set nfe_certificado = 'BELVEBEX', cnpj = '99999999000191' where empresa = 1 and filial = 1"));
                var outraEmpresa = Programa.Roda(new Form1(), "-sBELVEBEX", "-u1", "-e1", "-f1", "-n1", "-o1");
                Assert.Equal("Este Certificado não pertence a esta empresa.\nDeseja selecionar um novo Certificado?", outraEmpresa[0]);
                Assert.StartsWith("Erro Envia GNRE:", outraEmpresa[1]);
            }
            finally
            {
                Classe.DBdml("update sist_empresa set nfe_certificado = 'BELVEBEX TECNOLOGIA LTDA', cnpj = '00000000000191' where empresa = 1 and filial = 1");
            }
            // Neither case may send a batch.
            Assert.Empty(gnre.Lotes);
        }

        [Fact]
        public void StopsWithoutSessionUserCompanyOrBranch()
        {
            // Without -e the parameter check stops the run before any send.
            var mensagens = Programa.Roda(new Form1(), "-sBELVEBEX", "-u1", "-f1", "-n1", "-o1");

            Assert.Equal("Houve Violação nos Parâmetros.", mensagens[0]);
            Assert.Empty(gnre.Lotes);
        }

        [Fact]
        public void StopsWithoutNFeSettings()
        {
            // Branch 9 has no NFe settings, so the run stops before sending.
            var mensagens = Programa.Roda(new Form1(), "-sBELVEBEX", "-u1", "-e1", "-f9", "-n1", "-o1");

            Assert.Contains("empresa 1/9. Utilize o programa 2 para cadastrar as informações para NFe", mensagens[0]);
            Assert.Empty(gnre.Lotes);
        }
    }
}
