/*
 * Searches active programs whose title contains the typed text and lists each one's four-digit
 * code and title in a grid. Choosing a row hands its code to Belvebex.Default.ExecutaPrograma.
 * Enter in the text box runs Procura, which opens its own Oracle connection with the session of
 * BelvebexConecta.Default, fills a new DataTable and makes it the grid's source. Enter or a double
 * click on the grid runs Executa, which reads the "codigo" column of the current row, so the query
 * must keep returning a column by that name.
 */
namespace Belvebex
{
    using System;
    using System.Data;
    using System.Data.OracleClient;
    using System.Windows.Forms;

    /// <summary>
    /// Finds programs by part of their title; a double click or Enter on a row runs it through
    /// the main form, which checks the user's access.
    /// </summary>
    public class FormBuscaProgramas : Form
    {
        /// <summary>
        /// Backing field for Default, which builds a new form when this is null or the previous
        /// form was disposed, for example after it was closed.
        /// </summary>
        private static FormBuscaProgramas defaultInstance;
        private readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        internal TextBox TxtProcura = new TextBox();
        internal DataGridView DGProgramas = new DataGridView();

        public FormBuscaProgramas()
        {
            Text = "Busca Programas";
            ClientSize = new System.Drawing.Size(520, 420);
            TxtProcura.Dock = DockStyle.Top;
            // Typed text is shown in upper case, and Procura compares it with upper(titulo), so
            // the match ignores case.
            TxtProcura.CharacterCasing = CharacterCasing.Upper;
            TxtProcura.KeyDown += (s, e) => { if (e.KeyCode == Keys.Return) Procura(); };
            DGProgramas.Dock = DockStyle.Fill;
            DGProgramas.ReadOnly = true;
            DGProgramas.AllowUserToAddRows = false;
            DGProgramas.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            DGProgramas.CellDoubleClick += (s, e) => Executa();
            DGProgramas.KeyDown += (s, e) => { if (e.KeyCode == Keys.Return) Executa(); };
            Controls.Add(DGProgramas);
            Controls.Add(TxtProcura);
        }

        public static FormBuscaProgramas Default
        {
            get
            {
                if (defaultInstance == null || defaultInstance.IsDisposed)
                {
                    defaultInstance = new FormBuscaProgramas();
                }
                return defaultInstance;
            }
        }

        public void Procura()
        {
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            OracleConnection conexao = Classe.ConexaoBanco();
            // lpad pads the code to four digits, so 7 becomes "0007", and that padded text is what
            // Executa passes on; only rows with ativo = 'S' are listed.
            OracleCommand comando = Classe.ConexaoComando("select lpad(to_char(codigo),4,'0') codigo, titulo from sist_programas where upper(titulo) like :titulo and ativo = 'S' order by titulo");
            comando.Connection = conexao;
            comando.CommandType = CommandType.Text;
            // The % signs on both sides make a contains match: typing "CAD" binds "%CAD%", and an
            // empty box binds "%%", which lists every active program.
            comando.Parameters.Add("titulo", OracleType.VarChar).Value = "%" + TxtProcura.Text.ToUpper() + "%";
            try
            {
                conexao.Open();
                DataTable programas = new DataTable();
                Classe.DBDataAdapter(comando).Fill(programas);
                // Each search builds a new table and replaces the grid source, so earlier results
                // are not kept.
                DGProgramas.DataSource = programas;
            }
            catch (Exception exc)
            {
                // On a failure the grid keeps whatever it showed before.
                MessageBox.Show(exc.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                // The finally block releases the command and the connection after every search,
                // whether the fill succeeded or not.
                comando.Dispose();
                conexao.Close();
                conexao.Dispose();
            }
        }

        private void Executa()
        {
            // With no current row, for example after a search with no results, nothing is run.
            if (DGProgramas.CurrentRow == null) return;
            Belvebex.Default.ExecutaPrograma(DGProgramas.CurrentRow.Cells["codigo"].Value.ToString());
        }
    }
}
