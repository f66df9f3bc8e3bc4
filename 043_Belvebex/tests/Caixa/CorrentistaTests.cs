using System.Data;
using System.Linq;
using System.Windows.Forms;
using Belvebex.Estoque.Tests;
using C1.Win.C1Input;
using C1.Win.C1List;
using Xunit;

namespace Belvebex.Caixa.Tests
{
    /// <summary>
    /// The customer/supplier register (FormCorrentista): 4608 opens it bare, 247 as the supplier
    /// register. Its rows: correntistas with CNPJ root 432100 and names "Fornecedor 4608 ...".
    /// </summary>
    [Collection("Belvebex")]
    public class CorrentistaTests
    {
        private const string Cnpj = "43210001000173";

        private static string Valor(string sql) => PracaCobrancaTests.Valor(sql);

        private static void Apaga()
        {
            Tela.Executa("delete from cont_plano_contas where empresa = 1 and titulo like 'Fornecedor 4608%'");
            Tela.Executa("delete from sist_correntista_empresa where correntista in (select codigo from sist_correntista where cpf_cnpj like '432100%')");
            Tela.Executa("delete from cpag_fornecedor where codigo in (select codigo from sist_correntista where cpf_cnpj like '432100%')");
            Tela.Executa("delete from sist_correntista where cpf_cnpj like '432100%'");
        }

        /// <summary>Picks a value in a list and leaves it, which writes it to the bound row.</summary>
        private static void Escolhe(FormCorrentista tela, string combo, object valor)
        {
            C1Combo lista = Tela.Campo<C1Combo>(tela, combo);
            lista.SelectedValue = valor;
            foreach (Binding ligacao in lista.DataBindings)
                ligacao.WriteValue();
        }

        private static void Guia(FormCorrentista tela, string guia) =>
            Tela.Campo<TabControl>(tela, "TabelaGuias").SelectedTab = Tela.Campo<TabPage>(tela, guia);

        /// <summary>A new supplier typed in, all the fields the save asks for filled.</summary>
        private static void NovoFornecedor(FormCorrentista tela, string cpfCnpj, string nome)
        {
            Tela.Clica(tela, "BtInserir_Click");
            Tela.Campo<C1TextBox>(tela, "CorrCpfCnpj").Text = cpfCnpj;
            Tela.Campo<C1TextBox>(tela, "CorrInscEstadual").Text = "ISENTO";
            Tela.Campo<C1TextBox>(tela, "CorrNome").Text = nome;
            Tela.Campo<C1TextBox>(tela, "CorrEndereco").Text = "Rua das Araucárias";
            Tela.Campo<C1TextBox>(tela, "CorrNumero").Text = "46";
            Tela.Campo<C1TextBox>(tela, "CorrBairro").Text = "Centro";
            Escolhe(tela, "CbCidade", 4106902);
            Tela.Campo<C1TextBox>(tela, "CorrCep").Text = "80010000";
            Tela.Campo<C1TextBox>(tela, "CorrDDDFone").Text = "41";
            Tela.Campo<C1TextBox>(tela, "CorrTelefone").Text = "32224608";
            Guia(tela, "GuiaGradeFornecedor");
            Escolhe(tela, "CbFornTipo", 1);
            Escolhe(tela, "CbFornCondicaoPagto", 1);
            Tela.Campo<C1TextBox>(tela, "FornPrazoFrete").Text = "5";
        }

        /// <summary>Enters the ledger account and answers Yes: an account numbered under parameter 279.</summary>
        private static string NovaConta(FormCorrentista tela)
        {
            Tela.Sim = true;
            try
            {
                Tela.Responde(() => Tela.Chama(tela, "CbFornContaContabil_Enter", tela, System.EventArgs.Empty));
            }
            finally
            {
                Tela.Sim = false;
            }
            Escolhe(tela, "CbFornContaContabil", Tela.Campo<C1Combo>(tela, "CbFornContaContabil").SelectedValue);
            return Tela.Campo<C1Combo>(tela, "CbFornContaContabil").SelectedValue?.ToString();
        }

        private static void Grava(FormCorrentista tela)
        {
            Tela.Sim = true;
            try
            {
                Tela.Clica(tela, "BtGravar_Click");
            }
            finally
            {
                Tela.Sim = false;
            }
        }

        [Fact]
        public void SavesANewSupplierWithItsLedgerAccountAndCompany()
        {
            Apaga();
            Tela.Executa("insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 292, 'S') on duplicate key update valor = 'S'");
            try
            {
                var tela = Tela.Abre<FormCorrentista>("247");
                Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
                NovoFornecedor(tela, Cnpj, "Fornecedor 4608 Ltda");
                string conta = NovaConta(tela);
                Assert.Equal(conta, Valor("select cast(codigo as char) from cont_plano_contas where empresa = 1 and nivel = 2 and titulo = 'Fornecedor 4608 Ltda'"));
                Grava(tela);
                Assert.Contains("Cadastro salvo com sucesso", Tela.Mensagens);
                string codigo = Valor("select cast(codigo as char) from sist_correntista where cpf_cnpj = '" + Cnpj + "'");
                Assert.Equal("Fornecedor 4608 Ltda 4106902", Valor("select nome || ' ' || cidade from sist_correntista where codigo = " + codigo));
                Assert.Equal(conta, Valor("select cast(conta_contabil as char) from cpag_fornecedor where codigo = " + codigo));
                Assert.Equal("1", Valor("select cast(count(*) as char) from sist_correntista_empresa where empresa = 1 and correntista = " + codigo));
                Tela.Responde(tela.Close);
                tela.Dispose(); // Mono validates every bound box on closing and may keep a new row open
            }
            finally
            {
                Tela.Executa("delete from sist_parametro_item where empresa = 1 and filial = 1 and campo = 292");
            }
        }

        [Fact]
        public void QueriesACorrentistaByItsCode()
        {
            Apaga();
            Tela.Executa("insert into sist_correntista (codigo, nome, cpf_cnpj, endereco, numero, cidade, ddd_fone, fone) values (4608001, 'Fornecedor 4608 Consulta', '43210002000118', 'Rua XV', '10', 4106902, 41, '30304608')");
            Tela.Executa("insert into cpag_fornecedor (codigo, tipo) values (4608001, 1)");
            var tela = Tela.Abre<FormCorrentista>("4608");
            Assert.True(Tela.Mensagens.Count == 0, string.Join("\n", Tela.Mensagens));
            Tela.Campo<TextBox>(tela, "TxtPesquisaCodigo").Text = "4608001";
            Tela.Clica(tela, "BtConsultar_Click");
            DataSet ds = Tela.Campo<DataSet>(tela, "ds");
            DataRow achado = Assert.Single(ds.Tables["consulta_correntista"].Rows.Cast<DataRow>());
            Assert.Equal("Fornecedor 4608 Consulta|Rua XV, 10|43.210.002/0001-18|(41)30304608|Não|Sim",
                string.Join("|", achado["nome"], achado["endereco"], achado["cpf_cnpj"], achado["telefone"], achado["cliente"], achado["fornecedor"]));
            Assert.Equal("Fornecedor 4608 Consulta", Tela.Campo<C1TextBox>(tela, "CorrNome").Text);
            Assert.Equal("4106902", Tela.Campo<C1Combo>(tela, "CbCidade").SelectedValue.ToString());
            Tela.Responde(tela.Close);
            tela.Dispose(); // Mono validates every bound box on closing and may keep a new row open
        }

        [Fact]
        public void RefusesToSaveAWrongCnpj()
        {
            Apaga();
            var tela = Tela.Abre<FormCorrentista>("247");
            NovoFornecedor(tela, "43210001000174", "Fornecedor 4608 Errado");
            NovaConta(tela);
            Grava(tela);
            Assert.Equal(new[] { "Não é possível gravar, favor corrigir o(s) erro(s) no cadastro" }, Tela.Mensagens);
            Assert.Equal("CNPJ inválido", Tela.Campo<ErrorProvider>(tela, "ErrorProviderCPFCNPJ").GetError(Tela.Campo<C1TextBox>(tela, "CorrCpfCnpj")));
            Assert.Equal("0", Valor("select cast(count(*) as char) from sist_correntista where cpf_cnpj like '432100%'"));
            // Under Mono a form validates every bound box as it closes, and the new row's empty number
            // boxes don't parse: the user leaves the new row through a query, answering No.
            Tela.Clica(tela, "BtConsultar_Click");
            Tela.Responde(tela.Close);
            tela.Dispose(); // Mono validates every bound box on closing and may keep a new row open
        }

        /// <summary>The CPF/CNPJ check: check digits of both, and one CPF/CNPJ per state registration.</summary>
        [Fact]
        public void ChecksTheCpfCnpjDigitsAndRepeats()
        {
            Apaga();
            Tela.Executa("insert into sist_correntista (codigo, nome, cpf_cnpj, insc_estadual, cidade) values (4608002, 'Fornecedor 4608 Existente', '43210002000118', 'ISENTO', 4106902)");
            var tela = Tela.Abre<FormCorrentista>("247");
            var cpfCnpj = Tela.Campo<C1TextBox>(tela, "CorrCpfCnpj");
            var inscricao = Tela.Campo<C1TextBox>(tela, "CorrInscEstadual");
            var codigo = Tela.Campo<C1TextBox>(tela, "CorrCodigo");
            string Erro(string documento, string ie, string proprio)
            {
                cpfCnpj.Text = documento;
                inscricao.Text = ie;
                codigo.Text = proprio;
                Tela.Chama(tela, "ValidaCPFCNPJ");
                return Tela.Campo<ErrorProvider>(tela, "ErrorProviderCPFCNPJ").GetError(cpfCnpj);
            }
            Assert.Equal("", Erro("43210003009", "ISENTO", "4608003"));
            Assert.Equal("CPF inválido", Erro("43210003008", "ISENTO", "4608003"));
            Assert.Equal("Informe o CPF (11 dígitos) ou o CNPJ (14 dígitos), só os números", Erro("43.210.002/0001-18", "ISENTO", "4608003"));
            Assert.Equal("CPF/CNPJ já cadastrado no correntista 4608002", Erro("43210002000118", "ISENTO", "4608003"));
            Assert.Equal("", Erro("43210002000118", "9030012345", "4608003"));
            Assert.Equal("", Erro("43210002000118", "ISENTO", "4608002"));
            Tela.Responde(tela.Close);
            tela.Dispose(); // Mono validates every bound box on closing and may keep a new row open
        }

        /// <summary>The state registration (ISENTO or 8 to 14 digits) and the supplier's PIS check digit.</summary>
        [Fact]
        public void ChecksTheStateRegistrationAndThePis()
        {
            var tela = Tela.Abre<FormCorrentista>("247");
            Escolhe(tela, "CbCidade", 4106902);
            var inscricao = Tela.Campo<C1TextBox>(tela, "CorrInscEstadual");
            string Erro(string ie)
            {
                inscricao.Text = ie;
                Tela.Chama(tela, "ValidaInscEstadual");
                return Tela.Campo<ErrorProvider>(tela, "ErrorProviderInscEstadual").GetError(inscricao);
            }
            Assert.Equal("", Erro("isento"));
            Assert.Equal("", Erro("903.001.234-5"));
            Assert.Equal("Inscrição estadual inválida para PR: informe ISENTO ou de 8 a 14 dígitos", Erro("9030-A"));

            var pis = Tela.Campo<C1TextBox>(tela, "FornNITINSSPIS");
            pis.Text = "12056412545";
            Tela.Responde(() => Tela.Chama(tela, "ValidaPIS"));
            Assert.Empty(Tela.Mensagens);
            pis.Text = "12056412546";
            Tela.Responde(() => Tela.Chama(tela, "ValidaPIS"));
            Assert.Equal(new[] { "Número do PIS inválido" }, Tela.Mensagens);
            Assert.Equal("Número do PIS inválido", Tela.Campo<ErrorProvider>(tela, "ErrorProviderPIS").GetError(pis));
            Tela.Responde(tela.Close);
            tela.Dispose(); // Mono validates every bound box on closing and may keep a new row open
        }

        /// <summary>A new supplier left without saving gives back the ledger account numbered for it.</summary>
        [Fact]
        public void DiscardingANewSupplierDeletesItsLedgerAccount()
        {
            Apaga();
            var tela = Tela.Abre<FormCorrentista>("247");
            NovoFornecedor(tela, Cnpj, "Fornecedor 4608 Desistente");
            string conta = NovaConta(tela);
            Assert.Equal("Fornecedor 4608 Desistente", Valor("select titulo from cont_plano_contas where empresa = 1 and codigo = " + conta));
            // Leaving it asks whether to save; the question is answered No.
            Tela.Clica(tela, "BtConsultar_Click");
            Assert.Contains("Deseja gravar antes de sair? ", Tela.Mensagens);
            Assert.Equal("0", Valor("select cast(count(*) as char) from cont_plano_contas where empresa = 1 and codigo = " + conta));
            Assert.Equal("0", Valor("select cast(count(*) as char) from sist_correntista where cpf_cnpj like '432100%'"));
            Tela.Responde(tela.Close);
            tela.Dispose(); // Mono validates every bound box on closing and may keep a new row open
        }
    }
}
