/*
 * Manages notes in sist_bloco_notas with a form built entirely in code: a search panel on top, a
 * note grid on the left and an edit panel filling the rest. MontaGrade rebuilds the grid from the
 * title filter, and choosing a row runs TestaEdicao and then LeCadastro to show that note. The
 * toolbar and menu from Classe move ControleRegistro between 0 (idle), 1 (new) and 2 (alter), and
 * SalvarCadastro passes that state to the save procedure. Every query and procedure call here also
 * passes BelvebexConecta.Default.CodigoUsuario.
 */
namespace Belvebex
{
    using System;
    using System.Data;
    using System.Data.OracleClient;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// The user's notepad (sist_bloco_notas): a list filtered by title, and the chosen note to read,
    /// edit, save (P_GRAVA_SIST_BLOCO_NOTAS) or delete (P_EXCLUI_SIST_BLOCO_NOTAS).
    /// </summary>
    public class FormAnotacoes : Form
    {
        /// <summary>
        /// Shared instance for Default. The first instance constructed claims it while it is empty.
        /// </summary>
        private static FormAnotacoes defaultInstance;
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// 0 when idle, 1 for a new note, 2 when altering. It is sent as p_controle and reset after
        /// a load, save or delete.
        /// </summary>
        public decimal ControleRegistro;
        /// <summary>
        /// Both strips are assigned in MostraMenu and are added to the form only after that call in
        /// FormAnotacoes_Load.
        /// </summary>
        private ToolStrip ToolStrip1;
        private MenuStrip MenuStrip1;
        /// <summary>
        /// Replaced by a new grid on each MontaGrade call, so handlers must be attached to the
        /// current instance.
        /// </summary>
        private DataGridView meuDataGridView = new DataGridView();
        internal Panel PainelPesquisa = new Panel { Dock = DockStyle.Top, Height = 30 };
        internal Panel PainelGrade = new Panel { Dock = DockStyle.Left, Width = 300 };
        internal Panel PainelCadastro = new Panel { Dock = DockStyle.Fill };
        internal Label LblProcura = new Label { Location = new Point(32, 5), Size = new Size(100, 13) };
        internal TextBox TxtProcura = new TextBox { Location = new Point(133, 2), Size = new Size(278, 20), CharacterCasing = CharacterCasing.Upper };
        internal Button BtProcura = new Button { Location = new Point(415, 2), Size = new Size(110, 25) };
        internal TextBox TxtCodigo = new TextBox { Location = new Point(90, 10), Width = 80 };
        internal TextBox txtDataCadastro = new TextBox { Location = new Point(260, 10), Width = 150 };
        internal TextBox TxtTitulo = new TextBox { Location = new Point(90, 36), Width = 380 };
        internal TextBox TxtBlocoNotas = new TextBox { Location = new Point(10, 64), Size = new Size(460, 380), Multiline = true, ScrollBars = ScrollBars.Vertical };

        public FormAnotacoes()
        {
            PainelCadastro.Controls.AddRange(new Control[] {
                new Label { Text = "Código", Location = new Point(10, 13), AutoSize = true }, TxtCodigo,
                new Label { Text = "Data", Location = new Point(200, 13), AutoSize = true }, txtDataCadastro,
                new Label { Text = "Título", Location = new Point(10, 39), AutoSize = true }, TxtTitulo, TxtBlocoNotas });
            PainelPesquisa.Controls.AddRange(new Control[] { LblProcura, TxtProcura, BtProcura });
            // The Fill panel is added before the Left and Top panels, so it gets only the space
            // left after they dock.
            Controls.Add(PainelCadastro);
            Controls.Add(PainelGrade);
            Controls.Add(PainelPesquisa);
            BtProcura.Click += (s, e) => MontaGrade();
            Load += FormAnotacoes_Load;
            // An instance built with new while Default is empty also becomes the default, but
            // without the FormClosed reset that Default attaches.
            if (defaultInstance == null) defaultInstance = this;
        }

        public static FormAnotacoes Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormAnotacoes();
                    // Clearing the field on close lets the next Default call build a fresh form
                    // instead of returning a closed one.
                    defaultInstance.FormClosed += (s, e) => defaultInstance = null;
                }
                return defaultInstance;
            }
        }

        private void FormAnotacoes_Load(object sender, EventArgs e)
        {
            ControleRegistro = 0;
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            this.Text = "Bloco de Notas";
            BtProcura.Text = "&Procurar";
            LblProcura.Text = "Filtrar Título";
            // Must run before the strips are added a few lines below, because it is what assigns
            // them.
            MostraMenu();
            MontaGrade();
            Font = new Font("Tahoma", 8F, FontStyle.Bold, GraphicsUnit.Point, 0);
            ForeColor = Color.Sienna;
            BackColor = Color.White;
            ClientSize = new Size(800, 545);
            Controls.Add(ToolStrip1);
            Controls.Add(MenuStrip1);
            KeyPreview = true;
            StartPosition = FormStartPosition.CenterScreen;
            // Editing stays locked until Novo or Alterar.
            PainelCadastro.Enabled = false;
        }

        private void MostraMenu()
        {
            MenuStrip1 = Classe.MenuBelvebex();
            ToolStrip1 = Classe.TooStripBelvebex();
            // Novo first offers to save the current edit, then clears the fields and unlocks the
            // panel through limpaCampos before entering mode 1.
            EventHandler novo = (s, e) => { TestaEdicao(); limpaCampos(); ControleRegistro = 1; TxtTitulo.Focus(); };
            EventHandler sair = (s, e) => { TestaEdicao(); Close(); };
            Classe.BotaoNovo.Click += novo;
            Classe.MenuNovoRegistro.Click += novo;
            Classe.BotaoSair.Click += sair;
            Classe.MenuSair.Click += sair;
            Classe.BotaoAlterar.Click += (s, e) => AlterarCadastro();
            Classe.MenuAlterar.Click += (s, e) => AlterarCadastro();
            Classe.BotaoSalvar.Click += (s, e) => SalvarCadastro();
            Classe.MenuSalvar.Click += (s, e) => SalvarCadastro();
            Classe.BotaoExcluir.Click += (s, e) => ExcluirCadastro();
            Classe.MenuExcluirRegistro.Click += (s, e) => ExcluirCadastro();
        }

        private void TestaEdicao()
        {
            // Only modes 1 and 2 prompt, with No as the default button. Either answer ends with
            // the panel locked in mode 0.
            if (ControleRegistro != 0)
            {
                DialogResult resultado = MessageBox.Show("Deseja Salvar o cadastro editado", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                if (resultado == DialogResult.Yes)
                {
                    SalvarCadastro();
                }
            }
            PainelCadastro.Enabled = false;
            ControleRegistro = 0;
        }

        private void meudataGridView_SelectionChanged(object sender, EventArgs e)
        {
            TestaEdicao();
            limpaCampos();
            try
            {
                // CurrentRow is null on an empty grid; the exception is swallowed and the fields
                // stay cleared.
                LeCadastro(meuDataGridView.CurrentRow.Cells["codigo"].Value.ToString());
            }
            catch
            {
                // The grid has no row yet while it is being built.
            }
        }

        /// <summary>
        /// The user's notes whose title starts with the filter text.
        /// </summary>
        private void MontaGrade()
        {
            PainelGrade.Controls.Clear();
            // The old grid's handler is removed before the field is pointed at a new grid.
            meuDataGridView.SelectionChanged -= meudataGridView_SelectionChanged;
            meuDataGridView = new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, SelectionMode = DataGridViewSelectionMode.FullRowSelect };
            OracleConnection conexao = Classe.ConexaoBanco();
            OracleCommand comando = Classe.ConexaoComando("select codigo, titulo from sist_bloco_notas where usuario = :usuario and upper(titulo) like :titulo order by titulo");
            comando.Connection = conexao;
            comando.CommandType = CommandType.Text;
            comando.Parameters.AddWithValue("usuario", BelvebexConecta.Default.CodigoUsuario);
            // Prefix match on the upper-cased title. An empty box gives '%' and lists all notes,
            // while REU matches a title such as Reunião.
            comando.Parameters.AddWithValue("titulo", TxtProcura.Text.ToUpper() + "%");
            try
            {
                conexao.Open();
                DataTable notas = new DataTable();
                Classe.DBDataAdapter(comando).Fill(notas);
                meuDataGridView.DataSource = notas;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                comando.Dispose();
                conexao.Close();
                conexao.Dispose();
            }
            // The handler is attached only after the data is bound, so filling the table does not
            // trigger TestaEdicao or LeCadastro.
            meuDataGridView.SelectionChanged += meudataGridView_SelectionChanged;
            PainelGrade.Controls.Add(meuDataGridView);
        }

        private void LeCadastro(string CodigoConsultar)
        {
            ControleRegistro = 0;
            // Line feeds in the stored text become CR LF so the multiline TextBox shows the
            // breaks. The usuario condition makes another user's code return no row.
            string strSQL = "select codigo, titulo, data_cadastro, replace(to_char(BLOCO_NOTA),chr(10),chr(13)||chr(10))  from sist_bloco_notas " +
                            " where codigo = :codigo and usuario = :usuario";
            OracleConnection oraConexao = Classe.ConexaoBanco();
            OracleCommand oraComando = Classe.ConexaoComando(strSQL);
            oraComando.Connection = oraConexao;
            oraComando.CommandType = CommandType.Text;
            oraComando.Parameters.AddWithValue("codigo", CodigoConsultar);
            oraComando.Parameters.AddWithValue("usuario", BelvebexConecta.Default.CodigoUsuario);
            try
            {
                oraConexao.Open();
                OracleDataReader oraReader = oraComando.ExecuteReader();
                while (oraReader.Read())
                {
                    // Each column has its own try, so one NULL value leaves only its box empty.
                    try { TxtCodigo.Text = oraReader.GetDecimal(0).ToString(); } catch { }
                    try { TxtTitulo.Text = oraReader.GetString(1); } catch { }
                    try { txtDataCadastro.Text = oraReader.GetDateTime(2).ToString(); } catch { }
                    try { TxtBlocoNotas.Text = oraReader.GetString(3); } catch { }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            finally
            {
                oraComando.Dispose();
                oraConexao.Close();
                oraConexao.Dispose();
            }
            // The caller's limpaCampos unlocked the panel, so a loaded note is locked again for
            // reading.
            PainelCadastro.Enabled = false;
        }

        public void limpaCampos()
        {
            TxtTitulo.Clear();
            TxtBlocoNotas.Clear();
            TxtCodigo.Clear();
            txtDataCadastro.Clear();
            // The panel is unlocked, but the code and date boxes stay disabled, so only the title
            // and text can be typed.
            PainelCadastro.Enabled = true;
            TxtCodigo.Enabled = false;
            txtDataCadastro.Enabled = false;
        }

        public void SalvarCadastro()
        {
            OracleConnection oraConexao = Classe.ConexaoBanco();
            OracleCommand oraComando = Classe.ConexaoComando("P_GRAVA_SIST_BLOCO_NOTAS");
            oraComando.Connection = oraConexao;
            oraComando.CommandType = CommandType.StoredProcedure;
            // An empty code becomes 0 for a new note and is written back into the box before
            // parsing.
            if (TxtCodigo.Text == "") TxtCodigo.Text = "0";
            decimal varcodigo = Convert.ToDecimal(TxtCodigo.Text);
            try
            {
                oraComando.Parameters.Add("p_controle", OracleType.Int16).Value = ControleRegistro;
                oraComando.Parameters.Add("p_codigo_in", OracleType.Number).Value = varcodigo;
                oraComando.Parameters.Add("p_titulo", OracleType.VarChar).Value = TxtTitulo.Text;
                oraComando.Parameters.Add("p_data_cadastro", OracleType.VarChar).Value = txtDataCadastro.Text;
                oraComando.Parameters.Add("p_Bloco_notas", OracleType.Clob).Value = TxtBlocoNotas.Text;
                oraComando.Parameters.Add("p_usuario", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario;
                // The output code, size 7, is declared but not read back here.
                oraComando.Parameters.Add("p_codigo_out", OracleType.Number, 7).Direction = ParameterDirection.Output;
                oraConexao.Open();
                oraComando.ExecuteNonQuery();
                oraConexao.Close();
            }
            catch (Exception ex)
            {
                // On failure the mode and the open panel are kept so the user can retry, and the
                // grid is not rebuilt.
                MessageBox.Show(ex.Message);
                oraComando.Dispose();
                oraConexao.Close();
                return;
            }
            ControleRegistro = 0;
            PainelCadastro.Enabled = false;
            MessageBox.Show("Cadastro salvo com sucesso");
            // Rebuilding the grid reloads the list with the saved note, and the panel ends locked
            // in mode 0.
            MontaGrade();
        }

        public void ExcluirCadastro()
        {
            // The default button is No, so pressing Enter cancels.
            DialogResult resultado = MessageBox.Show("Confirma a exclusão deste cadastro", "Excluir Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
            if (resultado == DialogResult.Yes)
            {
                OracleConnection oraConexao = Classe.ConexaoBanco();
                OracleCommand oraComando = Classe.ConexaoComando("P_EXCLUI_SIST_BLOCO_NOTAS");
                oraComando.Connection = oraConexao;
                oraComando.CommandType = CommandType.StoredProcedure;
                try
                {
                    // With no note loaded, parsing the empty code throws here and only the error
                    // message is shown.
                    oraComando.Parameters.Add("p_codigo_in", OracleType.Number).Value = decimal.Parse(TxtCodigo.Text);
                    oraComando.Parameters.Add("p_usuario", OracleType.Int16).Value = BelvebexConecta.Default.CodigoUsuario;
                    oraConexao.Open();
                    oraComando.ExecuteNonQuery();
                    oraConexao.Close();
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message);
                }
            }
            // Runs after Yes or No alike, so the grid is rebuilt and the panel locked in mode 0
            // either way.
            MontaGrade();
            ControleRegistro = 0;
            PainelCadastro.Enabled = false;
        }

        public void AlterarCadastro()
        {
            // Unlike Novo, this keeps the loaded values and does not prompt to save. The code and
            // date boxes stay disabled as in limpaCampos.
            ControleRegistro = 2;
            PainelCadastro.Enabled = true;
            TxtCodigo.Enabled = false;
            txtDataCadastro.Enabled = false;
            TxtTitulo.Focus();
        }
    }
}
