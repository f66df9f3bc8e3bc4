/*
 * Lets the logged-in user replace their password with a single UPDATE on sist_usuario. The
 * constructor lays out three masked boxes and a Gravar button. GravaSenha first requires the two
 * new entries to agree, then changes the row only when both the user code and the encoded current
 * password match. Default hands out one shared instance and builds a new one once the old one is
 * disposed.
 */
namespace Belvebex
{
    using System;
    using System.Data;
    using System.Data.OracleClient;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Changes the logged-in user's password: the current one must match, and the new one is typed
    /// twice. It is kept as the login procedure checks it (f_senha_user).
    /// </summary>
    public class FormAlteraSenha : Form
    {
        private static FormAlteraSenha defaultInstance;
        private readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        internal TextBox TxtSenhaAtual = new TextBox { PasswordChar = '*' };
        internal TextBox TxtNovaSenha = new TextBox { PasswordChar = '*' };
        internal TextBox TxtRepetirSenha = new TextBox { PasswordChar = '*' };
        internal Button BtGravar = new Button { Text = "Gravar" };

        public FormAlteraSenha()
        {
            Text = "Alterar Minha Senha";
            ClientSize = new Size(340, 150);
            StartPosition = FormStartPosition.CenterScreen;
            string[] rotulos = { "Senha atual", "Nova senha", "Repetir nova senha" };
            TextBox[] campos = { TxtSenhaAtual, TxtNovaSenha, TxtRepetirSenha };
            for (int i = 0; i < campos.Length; i++)
            {
                // Rows are 28 pixels apart: the labels sit at y 14, 42 and 70, and the boxes at
                // 12, 40 and 68.
                Controls.Add(new Label { Text = rotulos[i], Location = new Point(10, 14 + i * 28), Size = new Size(120, 20) });
                campos[i].Location = new Point(140, 12 + i * 28);
                campos[i].Size = new Size(180, 20);
                Controls.Add(campos[i]);
            }
            BtGravar.Location = new Point(140, 100);
            BtGravar.Click += (s, e) => GravaSenha();
            Controls.Add(BtGravar);
            // Pressing Enter in any box runs GravaSenha through the button.
            AcceptButton = BtGravar;
        }

        public static FormAlteraSenha Default
        {
            get
            {
                if (defaultInstance == null || defaultInstance.IsDisposed)
                {
                    defaultInstance = new FormAlteraSenha();
                }
                return defaultInstance;
            }
        }

        public bool GravaSenha()
        {
            // An empty new password, or a repeat that differs, stops before any database work.
            if (TxtNovaSenha.Text.Length == 0 || TxtNovaSenha.Text != TxtRepetirSenha.Text)
            {
                MessageBox.Show("Senhas informadas não conferem, verifique");
                return false;
            }

            Classe.Sessao = BelvebexConecta.Default.Sessao;
            OracleConnection conexao = Classe.ConexaoBanco();
            // Both passwords pass through f_senha_user with the same 'E' argument, so the stored
            // value and the comparison use one form. A wrong current password matches no row.
            OracleCommand comando = Classe.ConexaoComando("update sist_usuario set senha = f_senha_user(:nova, 'E') where codigo = :codigo and senha = f_senha_user(:atual, 'E')");
            comando.Connection = conexao;
            comando.CommandType = CommandType.Text;
            comando.Parameters.Add("nova", OracleType.VarChar).Value = TxtNovaSenha.Text;
            comando.Parameters.Add("codigo", OracleType.Number).Value = BelvebexConecta.Default.CodigoUsuario;
            comando.Parameters.Add("atual", OracleType.VarChar).Value = TxtSenhaAtual.Text;
            try
            {
                conexao.Open();
                // Zero rows updated means the current password or the user code did not match. The
                // finally block still closes the connection on this return.
                if (comando.ExecuteNonQuery() == 0)
                {
                    MessageBox.Show("Senha atual não confere");
                    return false;
                }
            }
            catch (Exception exc)
            {
                MessageBox.Show(exc.Message, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
            finally
            {
                comando.Dispose();
                conexao.Close();
                conexao.Dispose();
            }
            // Reached only when one or more rows were updated. The form closes and true is
            // returned.
            MessageBox.Show("Senha alterada com sucesso");
            Close();
            return true;
        }
    }
}
