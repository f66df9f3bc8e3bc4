using System;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormEntradaNota : Form
    {
        /// <summary>
        /// Limpar os recursos que estão sendo usados.
        /// </summary>
        /// <param name="disposing">true se for necessário descartar os recursos gerenciados; caso contrário, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>Takes the company, branch and session of the login, as the other screens do.</summary>
        private void FormEntradaNota_Load(object sender, EventArgs e)
        {
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            descricaoPrograma = Belvebex.Default.DescricaoPrograma;
            Text = descricaoPrograma;
        }

        // The designer wires these handlers, whose code was lost and can't be worked out from the
        // files: the invoice entry's search, item, save and close steps do nothing until it is found.
        private void FormEntradaNota_KeyDown(object sender, KeyEventArgs e) { }
        private void FormEntradaNota_MaximumSizeChanged(object sender, EventArgs e) { }
        private void FormEntradaNota_Shown(object sender, EventArgs e) { }
        private void FormEntradaNota_SizeChanged(object sender, EventArgs e) { }
        private void btAddProduto_Click(object sender, EventArgs e) { }
        private void btCancelar_Click(object sender, EventArgs e) { }
        private void btConsultaProduto_Click(object sender, EventArgs e) { }
        private void btConsultarfornecedor_Click(object sender, EventArgs e) { }
        private void btFinalizar_Click(object sender, EventArgs e) { }
        private void btGravar_Click(object sender, EventArgs e) { }
        private void btImprimir_Click(object sender, EventArgs e) { }
        private void btNovonota_Click(object sender, EventArgs e) { }
        private void bt_reabrir_Click(object sender, EventArgs e) { }
        private void button3_Click(object sender, EventArgs e) { }
        private void pdCPFCNPJ_KeyPress(object sender, KeyPressEventArgs e) { }
        private void pdCPFCNPJ_Validating(object sender, System.ComponentModel.CancelEventArgs e) { }
        private void pdDescontoItem_Validating(object sender, System.ComponentModel.CancelEventArgs e) { }
        private void pdDesconto_Validating(object sender, System.ComponentModel.CancelEventArgs e) { }
        private void pdPercDesconto_Validating(object sender, System.ComponentModel.CancelEventArgs e) { }
        private void pdPrecoUnitario_Validating(object sender, System.ComponentModel.CancelEventArgs e) { }
        private void pdProduto_Validating(object sender, System.ComponentModel.CancelEventArgs e) { }
        private void pdQtde_Validating(object sender, System.ComponentModel.CancelEventArgs e) { }

        private void btBoleto_Click(object sender, EventArgs e)
        {
            FormGrade pesq = new FormGrade();
            // Only this company's accounts with a nonzero cnb and no inactivation date are
            // offered.
            pesq.sql = "select codigo, nome descricao, Filial from cont_conta_banco where empresa = " + _empresa + " and cnb <> 0  and data_inativo is null";
            pesq.Sessao = Classe.Sessao;
            pesq._empresa = _empresa;
            pesq._filial = _filial;

            // ShowDialog blocks until the grid closes, so the selection fields are read only after
            // the user has finished.
            pesq.ShowDialog();

            if (pesq.Erros == true)
            {
                pesq.Dispose();
                MessageBox.Show("Nenhuma conta selecionada");
                return;
            }

            // The grid can close without error yet with no code chosen, so this stops before the
            // code is converted to an account number.
            if (pesq._codigoSelecionado.Length == 0)
            {
                MessageBox.Show("Nenhuma conta selecionada");
                return;
            }

            FormBoleto form = new FormBoleto();
            form._contaCorrente = Convert.ToInt32(pesq._codigoSelecionado);
            form._filialConta = pesq._filialSelecionada;
            form._empresa = _empresa;
            form._filial = _filial;
            form.tituloPadrao = _tituloPadrao;
            form.Sessao = Classe.Sessao;
            form._codigoUsuario = BelvebexConecta.Default.CodigoUsuario;
            form.StringConexao = Belvebex.Default.StringConexao;
            form.tituloPrograma = "Impressão de boletos";
            form.gerarPDF = false;
            // The path is named after the invoice number, for example
            // Relatorios\Boletonota123.pdf, even though gerarPDF is false.
            form.localPDF = Classe.PathBelvebex() + @"Relatorios\" + @"Boletonota" + pdNumero.Text + ".pdf";
            form.ImprimeBackground();

            pesq.Dispose();
        }
    }
}
