/*
 * Shows the chat contacts in a read-only, full-row grid and opens a chat with the one the user
 * picks. The form is reached through the Default property, which keeps a single instance. Its Load
 * event runs LeContatos, which binds the query result to DGContatos. The grid's double-click and
 * Enter handlers both go through ConversaCom, which reads the contato and apelido cells of the
 * current row and passes them to Belvebex.Default.ChamaFormChat, together with the user's own
 * apelido and email from BelvebexConecta.Default.
 */
namespace Belvebex
{
    using System;
    using System.Data;
    using System.Data.OracleClient;
    using System.Windows.Forms;

    /// <summary>
    /// The chat contacts (sist_chat_contatos) other than the user; a double click or Enter opens the
    /// chat window with that contact.
    /// </summary>
    public class FormChatLista : Form
    {
        private static FormChatLista defaultInstance;
        private readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        internal DataGridView DGContatos = new DataGridView();

        public FormChatLista()
        {
            Text = "Belvebex Chat";
            ClientSize = new System.Drawing.Size(320, 480);
            DGContatos.Dock = DockStyle.Fill;
            DGContatos.ReadOnly = true;
            DGContatos.AllowUserToAddRows = false;
            DGContatos.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            DGContatos.CellDoubleClick += (s, e) => ConversaCom();
            DGContatos.KeyDown += (s, e) => { if (e.KeyCode == Keys.Return) ConversaCom(); };
            Controls.Add(DGContatos);
            Load += (s, e) => LeContatos();
        }

        public static FormChatLista Default
        {
            get
            {
                // A disposed instance is also replaced, so calling Default after the form was
                // closed gives a new usable form instead of the disposed one.
                if (defaultInstance == null || defaultInstance.IsDisposed)
                {
                    defaultInstance = new FormChatLista();
                }
                return defaultInstance;
            }
        }

        public void LeContatos()
        {
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            OracleConnection conexao = Classe.ConexaoBanco();
            // The user's own row is left out by comparing contato with the logged-in email, and
            // rows with no apelido are dropped. The two selected column names are the ones
            // ConversaCom later reads by cell name.
            OracleCommand comando = Classe.ConexaoComando("select contato, apelido from sist_chat_contatos where contato <> :contato and apelido is not null order by apelido");
            comando.Connection = conexao;
            comando.CommandType = CommandType.Text;
            comando.Parameters.Add("contato", OracleType.VarChar).Value = BelvebexConecta.Default.EmailContato ?? "";
            try
            {
                conexao.Open();
                DataTable contatos = new DataTable();
                Classe.DBDataAdapter(comando).Fill(contatos);
                DGContatos.DataSource = contatos;
                // The grid generates its columns from the DataTable, so the captions can be set
                // only after DataSource is assigned.
                DGContatos.Columns["contato"].HeaderText = "Contato";
                DGContatos.Columns["apelido"].HeaderText = "Apelido";
            }
            catch (Exception exc)
            {
                // If the query fails, the grid keeps its previous content, and the finally block
                // still releases the command and the connection.
                MessageBox.Show(exc.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                comando.Dispose();
                conexao.Close();
                conexao.Dispose();
            }
        }

        private void ConversaCom()
        {
            // With an empty list there is no current row, so a double click or Enter does nothing.
            if (DGContatos.CurrentRow == null) return;
            string contato = DGContatos.CurrentRow.Cells["contato"].Value.ToString();
            string apelido = DGContatos.CurrentRow.Cells["apelido"].Value.ToString();
            Belvebex.Default.ChamaFormChat(contato, apelido, BelvebexConecta.Default.ApelidoContatoChat, "", BelvebexConecta.Default.EmailContato, "", "N");
        }
    }
}
