/*
 * Fills a ComboBox from an SQL query using the form's session, loading the rows into a DataTable
 * and binding it by the given key and display columns. Errors are shown in a message box instead
 * of being thrown.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.Data.OracleClient;

namespace DorriRia
{
    public partial class FormProduto : Form
    {
        #region PreencherCbo
        /// <summary>
        /// Método que preenche o Combo
        /// </summary>
        public void PreencherCbo(ComboBox pCombo, string pChave, string pDescricao, string StrSql)
        {
            // The form's session is handed to Classe before the connection is requested.
            Classe.Sessao = this.Sessao;
            OracleConnection Conexao = Classe.ConexaoBanco();

            OracleCommand Comando = Classe.ConexaoComando(StrSql);
            Comando.Connection = Conexao;
            Comando.CommandType = CommandType.Text;

            try
            {
                Conexao.Open();
                OracleDataAdapter odaDados = Classe.DBDataAdapter(Comando);

                DataTable Dados = new DataTable();
                odaDados.Fill(Dados);

                // pChave and pDescricao must name columns returned by StrSql; both members are set
                // before DataSource.
                pCombo.ValueMember = pChave.ToString();
                pCombo.DisplayMember = pDescricao.ToString();
                pCombo.DataSource = Dados;

            }
            catch (Exception erro)
            {

                // On failure the combo keeps its earlier data source.
                MessageBox.Show(erro.ToString(), "ERRO: ", MessageBoxButtons.OK,
                MessageBoxIcon.Error);
            }
            finally
            {
                // Runs after success or failure.
                Conexao.Close();
                Conexao.Dispose();
                Comando.Dispose();
            }
        }
        #endregion
    }
}
