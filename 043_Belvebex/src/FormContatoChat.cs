/*
 * Loads the signed-in user's chat registration row, lets the user edit it, and writes it back
 * through a stored procedure. Load refuses to open without a contact e-mail. Otherwise it fills
 * the privacy and SSL lists, builds the menu and toolbar, then reads the row keyed by that e-mail,
 * filling in defaults when none is found. The panel stays locked until Alterar sets
 * ControleRegistro to 2. Salvar sends that flag with every field and resets it to 0, and leaving
 * with the flag set offers to save first.
 */
namespace Belvebex
{
    using System;
    using System.Data;
    using System.Data.OracleClient;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// The user's own chat registration (sist_chat_contatos): nickname, privacy, function and the
    /// mail and proxy settings, saved through P_GRAVA_SIST_CHAT_CONTATOS.
    /// </summary>
    public class FormContatoChat : Form
    {
        /// <summary>
        /// Shared instance behind Default. It is cleared when that form closes, so the next access
        /// builds a fresh one.
        /// </summary>
        private static FormContatoChat defaultInstance;
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Edit flag sent to the procedure as p_controle. 0 means nothing is pending and
        /// AlterarCadastro sets 2. TestaEdicao only prompts when it is non-zero.
        /// </summary>
        public decimal ControleRegistro;

        private ToolStrip ToolStrip1;
        private MenuStrip MenuStrip1;
        internal Panel PainelCadastro = new Panel();
        internal TextBox TxtEmail = new TextBox();
        internal TextBox TxtApelido = new TextBox();
        internal ComboBox CBPrivacidade = new ComboBox();
        internal TextBox TxtFuncao = new TextBox();
        internal TextBox TxtDataCadastro = new TextBox();
        internal TextBox TxtUsuarioEmail = new TextBox();
        internal TextBox TxtSenhaEmail = new TextBox();
        internal TextBox TxtSMTP = new TextBox();
        internal ComboBox cbUtilizaSSL = new ComboBox();
        internal TextBox TxtPortaSMTP = new TextBox();
        internal TextBox TxtUsuarioProxy = new TextBox();
        internal TextBox TxtSenhaProxy = new TextBox();
        internal TextBox TxtIPProxy = new TextBox();
        internal TextBox TxtPortaProxy = new TextBox();

        public FormContatoChat()
        {
            TxtSenhaEmail.PasswordChar = '*';
            TxtSenhaProxy.PasswordChar = '*';
            TxtDataCadastro.Enabled = false;
            CBPrivacidade.DropDownStyle = ComboBoxStyle.DropDownList;
            cbUtilizaSSL.DropDownStyle = ComboBoxStyle.DropDownList;
            // rotulos and campos are parallel arrays: index i pairs a label with its field. The
            // loop runs over campos.Length, so a label missing from rotulos throws
            // IndexOutOfRangeException.
            string[] rotulos = { "E-mail", "Apelido", "Privacidade", "Função", "Data do Cadastro", "Usuário E-mail", "Senha E-mail", "SMTP", "Utiliza SSL", "Porta SMTP", "Usuário Proxy", "Senha Proxy", "IP Proxy", "Porta Proxy" };
            Control[] campos = { TxtEmail, TxtApelido, CBPrivacidade, TxtFuncao, TxtDataCadastro, TxtUsuarioEmail, TxtSenhaEmail, TxtSMTP, cbUtilizaSSL, TxtPortaSMTP, TxtUsuarioProxy, TxtSenhaProxy, TxtIPProxy, TxtPortaProxy };
            for (int i = 0; i < campos.Length; i++)
            {
                // Rows are 24 pixels apart, and each label sits 2 pixels below its field to line
                // up the text. For example, i = 3 puts the label at y = 80 and the field at y =
                // 78.
                PainelCadastro.Controls.Add(new Label { Text = rotulos[i], Location = new Point(10, 8 + i * 24), Size = new Size(130, 20) });
                campos[i].Location = new Point(150, 6 + i * 24);
                campos[i].Size = new Size(380, 20);
                PainelCadastro.Controls.Add(campos[i]);
            }
            PainelCadastro.Location = new Point(10, 55);
            PainelCadastro.Size = new Size(560, 350);
            Controls.Add(PainelCadastro);
            Load += FormContatoChat_Load;
            FormClosing += (s, e) => Dispose();

            // Only the first form built becomes the shared instance, and only that one clears it
            // on close. Later forms made with new are independent of Default.
            if (defaultInstance == null)
            {
                defaultInstance = this;
                FormClosed += (s, e) => defaultInstance = null;
            }
        }

        public static FormContatoChat Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    // The constructor registers itself in defaultInstance, so this assignment
                    // stores the same object.
                    defaultInstance = new FormContatoChat();
                }
                return defaultInstance;
            }
        }

        private void FormContatoChat_Load(object sender, EventArgs e)
        {
            // The e-mail is the key LeCadastro reads by and the value saved as p_email, so without
            // it there is nothing to load.
            if (string.IsNullOrEmpty(BelvebexConecta.Default.EmailContato))
            {
                MessageBox.Show("Para ter acesso as funcionalidades do chat você precisa ter o seu e-mail informado no cadastro de usuários");
                // Closed once Load has returned: a form closed inside Load cannot finish showing.
                this.BeginInvoke(new MethodInvoker(this.Close));
                return;
            }

            ControleRegistro = 0;
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            // codigo is turned into text so the list values are strings. This lets LeCadastro
            // match them with decimal.ToString() and with the default "0".
            Classe.strsql = "select to_char(codigo) codigo, descricao from sist_chat_privacidade order by descricao";
            Belvebex.Default.PreencherCbo(CBPrivacidade, "codigo", "descricao", Classe.strsql);

            // Two fixed rows, S/Sim and N/Não. "order by 2" sorts by description, so Não is listed
            // first.
            Classe.strsql = "select 'S' codigo, 'Sim' descricao from dual union all " +
                " select 'N' codigo, 'Não' descricao from dual order by 2";
            Belvebex.Default.PreencherCbo(cbUtilizaSSL, "codigo", "descricao", Classe.strsql);

            // MostraMenu creates ToolStrip1 and MenuStrip1, so it must run before they are added
            // to Controls below.
            MostraMenu();
            this.Text = "Cadastro de Informações para Chat";
            LeCadastro();

            this.Font = new Font("Tahoma", 8F, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.ForeColor = Color.Sienna;
            this.BackColor = Color.White;
            this.ClientSize = new Size(590, 460);
            this.Controls.Add(ToolStrip1);
            this.Controls.Add(MenuStrip1);
            this.KeyPreview = true;
            this.StartPosition = FormStartPosition.CenterScreen;
            // Fields stay read-only until AlterarCadastro enables the panel.
            PainelCadastro.Enabled = false;
        }

        public void MostraMenu()
        {
            // Classe builds both strips and owns the button and menu references that the handlers
            // below attach to.
            MenuStrip1 = Classe.MenuBelvebex();
            ToolStrip1 = Classe.TooStripBelvebex();
            // Exit goes through TestaEdicao so a pending edit can be saved before the form closes.
            Classe.BotaoSair.Click += (s, e) => { TestaEdicao(); Close(); };
            Classe.MenuSair.Click += (s, e) => { TestaEdicao(); Close(); };
            Classe.BotaoSalvar.Click += (s, e) => SalvarCadastro();
            Classe.MenuSalvar.Click += (s, e) => SalvarCadastro();
            Classe.BotaoAlterar.Click += (s, e) => AlterarCadastro();
            Classe.MenuAlterar.Click += (s, e) => AlterarCadastro();
            // New and Delete are disabled because the form only edits the row for the current
            // e-mail.
            Classe.BotaoNovo.Enabled = false;
            Classe.MenuNovoRegistro.Enabled = false;
            Classe.BotaoExcluir.Enabled = false;
            Classe.MenuExcluirRegistro.Enabled = false;
        }

        private void TestaEdicao()
        {
            if (ControleRegistro != 0)
            {
                // The default button is No, so pressing Enter discards the edit.
                DialogResult OpEscolhida = MessageBox.Show("Deseja Salvar o cadastro editado", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                if (OpEscolhida == DialogResult.Yes)
                {
                    SalvarCadastro();
                }
            }
            // Either answer ends edit mode. On No, the typed values stay on screen but are not
            // written.
            PainelCadastro.Enabled = false;
            ControleRegistro = 0;
        }

        private void LeCadastro()
        {
            ControleRegistro = 0;
            // Fields are read by ordinal, so this column order fixes the indexes in the loop: 4 is
            // PRIVACIDADE, 6 is DATA_CADASTRO and 14 is SSL_EMAIL.
            string strsql = "SELECT CONTATO, APELIDO, LOCAL_DESTINO, STATUS," +
                "PRIVACIDADE, FUNCAO, " +
                " DATA_CADASTRO, usuario_email, senha_email, usuario_proxy, senha_proxy," +
                " ip_proxy, porta_proxy, " +
                " SMTP_EMAIL, SSL_EMAIL, porta_smtp " +
                " FROM SIST_CHAT_CONTATOS WHERE CONTATO = :CONTATO";
            OracleConnection Conn = Classe.ConexaoBanco();
            OracleCommand Comm = Classe.ConexaoComando(strsql);
            Comm.Connection = Conn;
            Comm.CommandType = CommandType.Text;
            Comm.Parameters.Add("CONTATO", OracleType.VarChar).Value = BelvebexConecta.Default.EmailContato;
            try
            {
                Conn.Open();
                OracleDataReader dr = Comm.ExecuteReader();
                // Each row read overwrites the fields, so if several rows match, the last one is
                // what shows.
                while (dr.Read())
                {
                    // Each field has its own try because reading a null column throws. The empty
                    // catch leaves that field unchanged and the rest still load.
                    try { TxtEmail.Text = dr.GetString(0); } catch { }
                    try { TxtApelido.Text = dr.GetString(1); } catch { }
                    // Privacy is read as a number and turned into text to match the to_char codes
                    // in the list.
                    try { CBPrivacidade.SelectedValue = dr.GetDecimal(4).ToString(); } catch { }
                    try { TxtFuncao.Text = dr.GetString(5); } catch { }
                    try { TxtDataCadastro.Text = dr.GetDateTime(6).ToString(); } catch { }
                    try { TxtUsuarioEmail.Text = dr.GetString(7); } catch { }
                    try { TxtSenhaEmail.Text = dr.GetString(8); } catch { }
                    try { TxtUsuarioProxy.Text = dr.GetString(9); } catch { }
                    try { TxtSenhaProxy.Text = dr.GetString(10); } catch { }
                    try { TxtIPProxy.Text = dr.GetString(11); } catch { }
                    try { TxtPortaProxy.Text = dr.GetString(12); } catch { }
                    try { TxtSMTP.Text = dr.GetString(13); } catch { }
                    try { cbUtilizaSSL.SelectedValue = dr.GetString(14); } catch { }
                    try { TxtPortaSMTP.Text = dr.GetString(15); } catch { }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                // Returning here skips the new-record defaults, so a failed read leaves the fields
                // empty.
                return;
            }
            finally
            {
                Comm.Dispose();
                Conn.Close();
                Conn.Dispose();
            }

            // An empty e-mail after the read means no row was found. The form is then prepared as
            // a new registration: session e-mail, current time, and privacy code "0".
            if (TxtEmail.Text.Length == 0)
            {
                TxtEmail.Text = BelvebexConecta.Default.EmailContato;
                TxtDataCadastro.Text = DateTime.Now.ToString();
                CBPrivacidade.SelectedValue = "0";
            }
        }

        /// <summary>
        /// Status is always sent as 0 and p_local_destino comes from the session. On any failure
        /// the message is shown and the flag and panel stay as they were, so the user can retry.
        /// </summary>
        public void SalvarCadastro()
        {
            OracleConnection Conn = Classe.ConexaoBanco();
            OracleCommand Comm = Classe.ConexaoComando("P_GRAVA_SIST_CHAT_CONTATOS");
            Comm.Connection = Conn;
            Comm.CommandType = CommandType.StoredProcedure;
            try
            {
                Comm.Parameters.Add("p_controle", OracleType.Int16).Value = ControleRegistro;
                Comm.Parameters.Add("p_email", OracleType.VarChar).Value = TxtEmail.Text;
                Comm.Parameters.Add("p_apelido", OracleType.VarChar).Value = TxtApelido.Text;
                Comm.Parameters.Add("p_status", OracleType.Int16).Value = 0;
                // SelectedValue is the to_char text code. Here it is bound to an Int16 parameter.
                Comm.Parameters.Add("p_privacidade", OracleType.Int16).Value = CBPrivacidade.SelectedValue;
                Comm.Parameters.Add("p_funcao", OracleType.VarChar).Value = TxtFuncao.Text;
                Comm.Parameters.Add("p_local_destino", OracleType.Int16).Value = BelvebexConecta.Default.CodigoContatoChat;
                Comm.Parameters.Add("p_usuario_email", OracleType.VarChar).Value = TxtUsuarioEmail.Text;
                Comm.Parameters.Add("p_senha_email", OracleType.VarChar).Value = TxtSenhaEmail.Text;
                Comm.Parameters.Add("p_usuario_proxy", OracleType.VarChar).Value = TxtUsuarioProxy.Text;
                Comm.Parameters.Add("p_senha_proxy", OracleType.VarChar).Value = TxtSenhaProxy.Text;
                Comm.Parameters.Add("p_ip_proxy", OracleType.VarChar).Value = TxtIPProxy.Text;
                Comm.Parameters.Add("p_porta_proxy", OracleType.VarChar).Value = TxtPortaProxy.Text;
                Comm.Parameters.Add("p_smtp_email", OracleType.VarChar).Value = TxtSMTP.Text;
                // If no SSL option is selected, SelectedValue is null and ToString throws. The
                // catch below reports it and nothing is written.
                Comm.Parameters.Add("p_ssl_email", OracleType.VarChar).Value = cbUtilizaSSL.SelectedValue.ToString();
                Comm.Parameters.Add("p_porta_smtp", OracleType.VarChar).Value = TxtPortaSMTP.Text;

                Conn.Open();
                Comm.ExecuteNonQuery();
                Conn.Close();
            }
            catch (Exception erro)
            {
                MessageBox.Show(erro.Message);
                Conn.Close();
                return;
            }

            // Clearing the flag means a later exit will not ask to save again.
            ControleRegistro = 0;
            PainelCadastro.Enabled = false;
            MessageBox.Show("Cadastro salvo com sucesso");
        }

        public void AlterarCadastro()
        {
            ControleRegistro = 2;
            PainelCadastro.Enabled = true;
            // The e-mail is the row key, so it stays locked while the other fields are edited.
            TxtEmail.Enabled = false;
            TxtApelido.Focus();
        }
    }
}
