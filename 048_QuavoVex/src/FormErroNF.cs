using System.Windows.Forms;

namespace QuavoVex
{
    /// <summary>
    /// Resumo das inconsistências de um envio: uma linha por nota com o passo que falhou, o detalhe
    /// devolvido e o arquivo XML gravado para conferência.
    /// </summary>
    public class FormErroNF : Form
    {
        private readonly DataGridView gradeResumo = new DataGridView();
        private int _empresa;
        private int _filial;
        private int _usuario;
        private string _sessao = "";

        public FormErroNF(FormEnvioNF formEnvio)
        {
            Text = "Inconsistências do envio";
            Width = 900;
            Height = 400;
            StartPosition = FormStartPosition.CenterScreen;
            gradeResumo.Dock = DockStyle.Fill;
            gradeResumo.ReadOnly = true;
            gradeResumo.AllowUserToAddRows = false;
            gradeResumo.RowHeadersVisible = false;
            gradeResumo.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
            Controls.Add(gradeResumo);
        }

        /// <summary>Empresa, filial, usuário e sessão do envio.</summary>
        public void paramentros(int empresa, int filial, int usuario, string sessao)
        {
            _empresa = empresa;
            _filial = filial;
            _usuario = usuario;
            _sessao = sessao;
        }

        /// <summary>Grade vazia com as colunas do resumo.</summary>
        public void montaGradeResumo()
        {
            gradeResumo.Rows.Clear();
            gradeResumo.ColumnCount = 5;
            gradeResumo.Columns[0].HeaderText = "Nota";
            gradeResumo.Columns[1].HeaderText = "Série";
            gradeResumo.Columns[2].HeaderText = "Inconsistência";
            gradeResumo.Columns[3].HeaderText = "Detalhe";
            gradeResumo.Columns[4].HeaderText = "Arquivo XML";
        }

        public void dadosGradeResumo(int notaFiscal, string serie, string erro, string detalhe, string arquivoXml)
        {
            gradeResumo.Rows.Add(notaFiscal, serie, erro, detalhe, arquivoXml);
        }
    }
}
