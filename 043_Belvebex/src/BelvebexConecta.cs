/*
 * Runs the login screen. On load it fills the session list from an XML file and restores the last
 * user and session from the registry. Pressing OK checks both fields, shows the progress form and
 * calls VerificaAcesso, which runs the P_NEW_ACESSO stored procedure and copies the user, company
 * and contact data into public fields. After a good login it saves the registry, fills the main
 * form's combos and menus, applies the wallpaper, shows the main form and hides this one. Other
 * forms read the public fields through Default. A timer can fill the fields from a text file and
 * press OK.
 */
#pragma warning disable 108

namespace Belvebex
{
	using System;
	using System.ServiceProcess;
	using System.IO;
	using System.Windows.Forms;
	using Microsoft.VisualBasic;
	using System.Data;
	using System.Data.OracleClient;

    public partial class BelvebexConecta : System.Windows.Forms.Form
    {
        /// <summary>
        /// Shared helper that builds connections and commands, stores the chosen session and
        /// registry path, and maps a style number to colours. Every query in this form goes through
        /// it.
        /// </summary>
        private readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Starts at 1 and is replaced by the user's stored style in VerificaAcesso. That query
        /// falls back to 1 when it fails. The progress form colours are read through
        /// Default.MeuEstilo.
        /// </summary>
        public decimal MeuEstilo = 1;
        internal System.Windows.Forms.StatusBarPanel PainelReserva = new System.Windows.Forms.StatusBarPanel();
        public string PermiteSiteBelvebex = "";
        /// <summary>
        /// InitializeStatusBar places this bar together with the two panels above.
        /// </summary>
        internal ProgressStatus StatusBar = new ProgressStatus();
        internal System.Windows.Forms.StatusBarPanel info = new System.Windows.Forms.StatusBarPanel();
        internal System.Windows.Forms.ToolTip ToolTipSessao;
        /// <summary>
        /// All three arrays are indexed by module code, so a code must lie between 0 and 60.
        /// AlimentaModulos creates the items and AlimentaBelvebex adds program entries under them.
        /// Because of this, AlimentaModulos must build the items before AlimentaBelvebex uses them.
        /// </summary>
        public System.Windows.Forms.ToolStripMenuItem[] msBelvebexCadastro =
            new System.Windows.Forms.ToolStripMenuItem[61];
        public System.Windows.Forms.ToolStripMenuItem[] msBelvebexConsulta =
            new System.Windows.Forms.ToolStripMenuItem[61];
        public System.Windows.Forms.ToolStripMenuItem[] msBelvebexRelatorio =
            new System.Windows.Forms.ToolStripMenuItem[61];
        public string tituloPagarConsulta = "";

        /// <summary>
        /// This block is filled by VerificaAcesso from the procedure's output parameters. Later
        /// queries paste CodigoUsuario, CodigoEmpresa, CodigoFilial, TipoNegocio and CnpjContrato
        /// into their SQL, so those queries are only valid after a login succeeds.
        /// </summary>
        public string ApelidoContatoChat;
        public string CnpjContrato;
        public int CodigoCidade;
        public int CodigoContatoChat;
        public string CodigoConveniada = "0";
        public int CodigoEmpresa;
        public int CodigoFilial;
        public string CodigoUsuario;
        public string EmailContato;
        /// <summary>
        /// OK_Button_Click sets this to false before calling VerificaAcesso. VerificaAcesso sets it
        /// to true when the procedure rejects the login or throws. When it is true the handler
        /// clears the password and stops.
        /// </summary>
        public bool Erro;
        public string LoginUsuario;
        public string mesa = "";
        public string PermiteUsarSQL;
        public string pedido = "";
        public string programa = "";
        public string SQLEmpresaFilialUsuario;
        public string Sessao;
        /// <summary>
        /// Set from the second line of the text file read by usuariosenhatexto. The timer copies it
        /// into the password box.
        /// </summary>
        public string senhatexto = "";
        public int TipoNegocio;
        /// <summary>
        /// Set from the first line of the same file. A non-empty value here is what makes the timer
        /// attempt an automatic login.
        /// </summary>
        public string usuariotexto = "";
        public int empresaConsulta;
        public int filialConsulta;
        private Atualização.VerifyUpdate verify;

        /// <summary>
        /// Every query in the form reuses this one field. Each method overwrites it just before
        /// running its own SQL.
        /// </summary>
        public string strSQL;

        public string codigo_usuario;

        /// <summary>
        /// Created from the connection string in VerificaAcesso. The fallback UPDATE and ALTER
        /// statements run through it, so those paths need VerificaAcesso to have run first.
        /// </summary>
        private ClasseBelvebex.BancoDados _db;

        /// <summary>
        /// The first instance built, whether through new or through Default, becomes the one that
        /// Default returns.
        /// </summary>
        public BelvebexConecta()
        {
            // This call is required by the Windows Form Designer.
            InitializeComponent();

            //Add any initialization after the InitializeComponent() call
            if (defaultInstance == null)
            {
                defaultInstance = this;
            }
        }

	    /// <summary>
	    /// Downloads the version information and compares it. Only when it differs is the update
	    /// form shown, modally. If that dialog throws, this form closes.
	    /// </summary>
	    public void CheckVersion() {

		    this.verify.DownloadVersion();

		    if (this.verify.isDiferent()) {
                global::Belvebex.Atualização.frmUpdate Frmupdate = new global::Belvebex.Atualização.frmUpdate(this);

                try
                {
                    Frmupdate.ShowDialog();
                }
                catch
                {
                    this.Close();
                }
		    }
	    }

        #region Default Instance

        private static BelvebexConecta defaultInstance;

        /// <summary>
        /// Builds the form lazily on first access. An instance created here also clears the static
        /// field when it closes, so the next access builds a new form.
        /// </summary>
        public static BelvebexConecta Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new BelvebexConecta();
                    defaultInstance.FormClosed +=
                            new System.Windows.Forms.FormClosedEventHandler(defaultInstance_FormClosed);
                }

                return defaultInstance;
            }
        }

        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        #endregion

        /// <summary>
        /// Adds three panels to the bar: info at 50 pixels, a spring panel that takes whatever
        /// width is left, and the reserve panel at 170 pixels. The bar's progress bar is given a
        /// range of 0 to 1730.
        /// </summary>
        private void InitializeStatusBar()
        {
            var saida = new System.Windows.Forms.StatusBarPanel();

            var _with3 = info;
            _with3.Width = 50;

            var _with4 = PainelReserva;
            _with4.Width = 170;

            var _with5 = saida;
            _with5.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring;

            var _with6 = StatusBar;
            _with6.Panels.Add(info);
            _with6.Panels.Add(saida);
            _with6.Panels.Add(PainelReserva);
            _with6.ShowPanels = true;
            _with6.setProgressBar = 1;

            var _with7 = _with6.progressBar;
            _with7.Minimum = 0;
            _with7.Maximum = 1730;

            Controls.Add(StatusBar);
        }

        /// <summary>
        /// Reads a fixed local text file. The first line becomes the user and the second line the
        /// password, and any further lines are ignored. If the file is missing or cannot be read,
        /// the exception is swallowed and the previous values are kept, which start as empty
        /// strings.
        /// </summary>
        public void usuariosenhatexto()
        {
            try
            {
                int linha = 0;
                var lines = File.ReadAllLines(@"C:\belvebex\erp\dotnet\mobile.txt");
                foreach (var line in lines)
                {
                    if (linha == 0)
                    {
                        usuariotexto = line;
                    }
                    if (linha == 1)
                    {
                        senhatexto = line;
                    }
                    linha = linha + 1;
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Reads parametros.xml from the startup folder and returns the CriaTNSNames setting. The
        /// default is "S", so a missing file or table still yields "S". It also sets
        /// PermiteSiteBelvebex as a side effect.
        /// </summary>
        private string VerificaCriarTNSNames()
        {
            string returnValue;

            string vAppPath = Application.StartupPath + "\\";
            DataSet _parametros = new DataSet();
            string parametros = vAppPath + "parametros.xml";
            var _with18 = _parametros;
            returnValue = "S";
            try {
                _with18.ReadXml(parametros);

                // The loop bound is the row count of the first table, but the code reads the
                // CriaTNSNames and PermiteSiteBelvebex tables. The last non-empty value wins. Any
                // failure keeps whatever was read so far.
                for (int i = 0; i <= _parametros.Tables[0].Rows.Count - 1; i++) {
                    if (_parametros.Tables["CriaTNSNames"].Rows[i][0].ToString().Length > 0) {
                        returnValue = Convert.ToString(_parametros.Tables["CriaTNSNames"].Rows[i][0]);
                    }
                    try
                    {
                        // Because of this inner try, a missing PermiteSiteBelvebex table or a
                        // shorter table only skips that value. The loop over CriaTNSNames keeps
                        // going.
                        if (_parametros.Tables["PermiteSiteBelvebex"].Rows[i][0].ToString().Length > 0)
                        {
                            PermiteSiteBelvebex = Convert.ToString(_parametros.Tables["PermiteSiteBelvebex"].Rows[i][0]);
                        }
                    }
                    catch
                    {
                    }
                }
            } catch {
            }
            // Both exception handlers swallow their errors, so this line runs after success and
            // after failure alike.
            _with18.Dispose();

            return returnValue;
        }

        //Password and username boxes

        public void VerificaAcesso()
        {
            // VerificaAcesso authenticates the typed credentials and loads the session context. It
            // resets this field on Classe, then calls VariaveisAmbiente, and only then builds the
            // connection string for _db.
            Classe.jaLeuStringConexao = "";
            Classe.VariaveisAmbiente();
            _db = new ClasseBelvebex.BancoDados(Classe.ConexaoString());

            string criatnsnames = VerificaCriarTNSNames();

            // The TNS names file is created when the parameter says "S". This also happens when
            // the parameter or its file is absent, because the default is "S".
            if (criatnsnames == "S") {
                FormCadastroSessao.Default.CriaTnsnames();
            }

            OracleConnection Conexao = Classe.ConexaoBanco();
            var _with19 = Classe.ConexaoComando("P_NEW_ACESSO");
            var _with20 = _with19;
            _with20.Connection = Conexao;
            _with20.CommandType = CommandType.StoredProcedure;
            
            try
            {
                // The login and password are bound as parameters of up to 20 characters each. The
                // procedure returns everything else through the output parameters added below.
                _with20.Parameters.Add("p_usuario", OracleType.VarChar, 20).Value = this.TxtUsuario.Text;
                _with20.Parameters.Add("p_senha", OracleType.VarChar, 20).Value = this.TxtSenha.Text;
                // p_erro holds one character. "S" means the procedure refused the login, and
                // p_mensagem carries the text that is shown to the user.
                _with20.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output;
                _with20.Parameters.Add("p_mensagem", OracleType.VarChar, 400).Direction = ParameterDirection.Output;
                _with20.Parameters.Add("p_nome_usuario", OracleType.VarChar, 100).Direction = ParameterDirection.Output;
                _with20.Parameters.Add("p_codigo", OracleType.Number, 10).Direction = ParameterDirection.Output;
                _with20.Parameters.Add("p_empresa", OracleType.Number, 10).Direction = ParameterDirection.Output;
                _with20.Parameters.Add("p_filial", OracleType.Number, 10).Direction = ParameterDirection.Output;
                _with20.Parameters.Add("p_tipo_negocio", OracleType.Number, 10).Direction = ParameterDirection.Output;
                _with20.Parameters.Add("p_cnpj_contrato", OracleType.VarChar, 18).Direction = ParameterDirection.Output;
                _with20.Parameters.Add("p_email_contato", OracleType.VarChar, 100).Direction = ParameterDirection.Output;
                _with20.Parameters.Add("p_codigo_contato_chat", OracleType.Number, 10).Direction = ParameterDirection.Output;
                _with20.Parameters.Add("p_apelido_contato_chat", OracleType.VarChar, 100).Direction = ParameterDirection.Output;
                _with20.Parameters.Add("p_permite_usar_sql", OracleType.VarChar, 2).Direction = ParameterDirection.Output;

                var _with21 = Conexao;
                // The progress form moves one step before the connection opens and one step after
                // it closes. This shows that the call has started and that it has finished.
                FormBarraProgresso.Default.AvancaBarraProgresso(1);
                _with21.Open();
                _with20.ExecuteNonQuery();
                _with21.Close();
                FormBarraProgresso.Default.AvancaBarraProgresso(1);

                // When the login is refused, the form stays open. OK_Button_Click then sees Erro,
                // clears the password and puts the focus on the user box.
                if (_with20.Parameters["p_erro"].Value.ToString() == "S")
                {
                    MessageBox.Show(_with20.Parameters["p_mensagem"].Value.ToString());
                    Erro = true;
                    FormBarraProgresso.Default.Close();
                    return;
                }
                else {
                    // The code is kept in this lowercase field as text. CodigoUsuario receives the
                    // same value again after this block.
                    this.codigo_usuario = _with20.Parameters["p_codigo"].Value.ToString();
                    
                }
            }
            catch (Exception excep)
            {
                // Any exception while binding, opening or executing ends the whole application.
                // Before that, if the procedure had already returned a user code, that login is
                // marked as not connected. Convert.ToString turns a DBNull code into "", which
                // skips the UPDATE.
                Erro = true;
                MessageBox.Show(excep.Message);
                Conexao.Close();

                string codigoSaida = Convert.ToString(_with20.Parameters["p_codigo"].Value);
                if (codigoSaida.Length > 0)
                {
                    // Single quotes in the login are doubled so the text stays one SQL literal.
                    // For example, ab'c becomes 'ab''c'.
                    strSQL =
                        "UPDATE SIST_USUARIO SET USUARIO_CONECTADO = 'N' WHERE LOGIN = '"
                        + this.TxtUsuario.Text.ToString().Replace("'", "''") + "' AND CODIGO ="
                        + codigoSaida;
                    _db.ExecuteNonQuerry(strSQL);
                }

                FormBarraProgresso.Default.Close();
                this.Close();
                Application.Exit();
                return;

            }

            // This keeps the login exactly as typed. The main form's user box gets the display
            // name from p_nome_usuario instead.
            this.LoginUsuario = this.TxtUsuario.Text;

            {
                var _with23 = Belvebex.Default;
                _with23.TxtUsuario.Text = Convert.ToString(_with20.Parameters["p_nome_usuario"].Value);
                this.CodigoUsuario = Convert.ToString(_with20.Parameters["p_codigo"].Value);
                // Company, branch, business type and chat contact are read as 32-bit integers,
                // matching the int fields.
                this.CodigoEmpresa = Convert.ToInt32(_with20.Parameters["p_empresa"].Value);
                this.CodigoFilial = Convert.ToInt32(_with20.Parameters["p_filial"].Value);
                this.TipoNegocio = Convert.ToInt32(_with20.Parameters["p_tipo_negocio"].Value);
                this.CnpjContrato = Convert.ToString(_with20.Parameters["p_cnpj_contrato"].Value);
                this.EmailContato = Convert.ToString(_with20.Parameters["p_email_contato"].Value);
                // This block sits outside the try. A DBNull in any of the numeric outputs makes
                // Convert.ToInt32 throw, and that exception leaves VerificaAcesso and reaches the
                // OK handler.
                this.CodigoContatoChat = Convert.ToInt32(_with20.Parameters["p_codigo_contato_chat"].Value);
                this.ApelidoContatoChat = Convert.ToString(_with20.Parameters["p_apelido_contato_chat"].Value);
                this.PermiteUsarSQL = Convert.ToString(_with20.Parameters["p_permite_usar_sql"].Value);
            }


            //estilo grafico
            try {
                // The user's style number is read by code. If the read fails, the user sees the
                // error and the default style 1 is kept.
                this.MeuEstilo = Convert.ToDecimal(this.Classe.RetornaNumero("Select MeuEstilo from sist_usuario where codigo = " + this.CodigoUsuario));
            } catch (Exception excep) {
                MessageBox.Show("Erro: " + excep.Message);
                this.MeuEstilo = 1;
            }

            this.OK_Button.BackColor = this.Classe.EstiloCorFundo(this.MeuEstilo);
            this.OK_Button.ForeColor = this.Classe.EstiloCorLetra(this.MeuEstilo);
            this.Cancel_Button.BackColor = this.Classe.EstiloCorFundo(this.MeuEstilo);
            this.Cancel_Button.ForeColor = this.Classe.EstiloCorLetra(this.MeuEstilo);

            // The form repaints here so the new button colours appear while the rest of the login
            // runs on this same thread.
            Update();
            var _with27 = FormBarraProgresso.Default;
            // Reading through Default gives the same value as this.MeuEstilo when this form is the
            // registered default instance.
            _with27.PainelBarra.BackColor = Classe.EstiloCorFundo(Default.MeuEstilo);
            _with27.LblPercentual.BackColor = Classe.EstiloCorFundo(Default.MeuEstilo);
            _with27.LblPercentual.ForeColor = Classe.EstiloCorLetra(Default.MeuEstilo);
            _with27.LblBarraProgresso.BackColor = Classe.EstiloCorFundo(Default.MeuEstilo);
            _with27.LblBarraProgresso.ForeColor = Classe.EstiloCorLetra(Default.MeuEstilo);
            _with27.Update();
            
            FormBarraProgresso.Default.AvancaBarraProgresso(1);

            // Looks up the city for the company and branch the procedure returned. If several rows
            // come back, the last one wins. If none comes back, CodigoCidade keeps its earlier
            // value, which starts at 0.
            strSQL = "select cidade  "+
            "from sist_empresa  "+
            "where empresa = " + CodigoEmpresa + " and filial = " + CodigoFilial;
            
            // The connection object from the procedure call was closed after ExecuteNonQuery, so
            // it is reopened below for this reader.
            _with19 = Classe.ConexaoComando(strSQL);
            _with20 = _with19;
            _with20.Connection = Conexao;
            _with20.CommandType = CommandType.Text;
            try
            {
                {
                    var _with29 = Conexao;
                    _with29.Open();
                    // The reader from DBReader is replaced at once by the command's own reader.
                    var reader = Classe.DBReader();
                    reader = _with20.ExecuteReader();
                    while (reader.Read())
                    {
                        // GetDecimal needs a numeric column. The value is then narrowed to int.
                        this.CodigoCidade = Convert.ToInt32(reader.GetDecimal(0));
                    }
                }
            }
            catch (Exception excep)
            {
                // On failure the user is marked as not connected, the objects are released, and
                // the error is shown. Erro is not set here, so OK_Button_Click continues with its
                // remaining steps after this return.
                strSQL =
                    "UPDATE SIST_USUARIO SET USUARIO_CONECTADO = 'N' WHERE LOGIN = '"
                    + this.TxtUsuario.Text.ToString().Replace("'", "''") + "' AND CODIGO ="
                    + this.CodigoUsuario;
                _db.ExecuteNonQuerry(strSQL);
                _with20.Dispose();
                Conexao.Close();
                Conexao.Dispose();
                MessageBox.Show(excep.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }
            finally
            {
                _with20.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }
            FormBarraProgresso.Default.AvancaBarraProgresso(1);
        }

        /// <summary>
        /// Runs the login in a fixed order: validate the fields, authenticate, save the registry,
        /// fill the company, favourite and recent combos, build the menus, load the wallpaper and
        /// show the main form. Each later step pastes CodigoUsuario into its SQL, so VerificaAcesso
        /// must come first.
        /// </summary>
        private void OK_Button_Click(object sender, EventArgs e)
        {
            // Convert.ToString turns a null selection into "", so an empty session name goes to
            // Classe.
            Sessao = Convert.ToString(CbSessao.SelectedValue);
            Classe.Sessao = Sessao;
            
            DialogResult = System.Windows.Forms.DialogResult.OK;

            try {
                // This stops the auto-login timer so it cannot press OK again while a login is in
                // progress.
                timermobile.Enabled = false;
            } catch {
            }

            if (TxtUsuario.Text.Length == 0) {
                MessageBox.Show("Por favor informe o seu login no campo usuário");
                TxtUsuario.Focus();
                return;
            }

            if (TxtSenha.Text.Length == 0) {
                MessageBox.Show("Por favor informe a sua senha no campo senha");
                TxtSenha.Focus();
                return;
            }

            // The bar is given a maximum of 100. Each AvancaBarraProgresso(1) call in the login
            // steps moves it forward.
            FormBarraProgresso.Default.MaximoBarra = 100;
            FormBarraProgresso.Default.LblBarraProgresso.Text = "Conectando com o banco de dados...";
            FormBarraProgresso.Default.Show();
            FormBarraProgresso.Default.AvancaBarraProgresso(1);
            FormBarraProgresso.Default.Update();

            // Cleared here so that an earlier failed attempt does not stop this one.
            Erro = false;
            VerificaAcesso();

            if (Erro) {
                TxtSenha.Text = "";
                TxtUsuario.Focus();
                return;
            }

            // The registry is written only after access succeeds, so a refused login is never
            // remembered.
            GravarRegistros();

            FormBarraProgresso.Default.LblBarraProgresso.Text = "Carregando lista de valores...";
            FormBarraProgresso.Default.AvancaBarraProgresso(1);

            // Company and branch are saved before PreencherCbo and restored after it. Whatever
            // that call does to these two fields is therefore undone before the combo selection is
            // set.
            int hCodigoEmpresa = CodigoEmpresa;
            int hCodigoFilial = CodigoFilial;

            // Each company option's value is the company and branch numbers, each padded to three
            // digits. For example, company 1 and branch 2 give "001002", and the label reads
            // "Fantasia (1/2 )".
            SQLEmpresaFilialUsuario = "select lpad(b.empresa,3,'0')||lpad(b.filial,3,'0') codigo_empresa, " +
                                      "b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " +
                                      "from sist_empresa_usuario a, sist_empresa b " +
                                      "where(a.empresa = b.empresa) " +
                                      "and a.filial = b.filial " +
                                      "and a.usuario = " + CodigoUsuario + " order by b.fantasia";

            Belvebex.Default.PreencherCbo(Belvebex.Default.CbEmpresa,
                "codigo_empresa", "nome_empresa", SQLEmpresaFilialUsuario);

            CodigoEmpresa = hCodigoEmpresa;
            CodigoFilial = hCodigoFilial;

            // Builds the same six-character key in C# to select the user's default entry, for
            // example "001" + "002". PadLeft never truncates, so 1234 stays "1234" and would not
            // match the SQL value.
            Belvebex.Default.CbEmpresa.SelectedValue = CodigoEmpresa.ToString().PadLeft(3, '0') + CodigoFilial.ToString().PadLeft(3, '0');

            AlimentaFavoritos();
            AlimentaUltimosAcessos();
            AlimentaModulos();

            Hide();

            // Affects only this process's environment. It does not change the machine or user
            // settings.
            Environment.SetEnvironmentVariable("ORACLE_HOME", "");
            //Wallpaper
            strSQL = "SELECT NVL(meuwallpaper, 8) FROM sist_usuario where codigo = " + Default.CodigoUsuario + "";
            // Starts at 8, and NVL in the query also returns 8 when the column is null. As a
            // result, a user with no choice or a failed read ends up with wall1.
            int wallpaper = 8;
            OracleConnection conection0 = Classe.ConexaoBanco();
            var command0 = Classe.ConexaoComando(strSQL);
            command0.Connection = conection0;
            command0.CommandType = CommandType.Text;
            
            try
            {
                {
                    
                    conection0.Open();
                    var reader = Classe.DBReader();
                    reader = command0.ExecuteReader();
                    while (reader.Read())
                    {
                        wallpaper = Convert.ToInt32(reader.GetDecimal(0));
                    }

                }
            }
            catch (Exception)
            {
                //Garantir que o campo ira existir
                strSQL = "alter trigger TGI_SIST_USUARIO_UPDATE disable";
                _db.ExecuteNonQuerry(strSQL);

                strSQL = "alter table sist_usuario add(meuwallpaper  NUMBER)";
                _db.ExecuteNonQuerry(strSQL);
                strSQL = "alter trigger TGI_SIST_USUARIO_UPDATE enable";
                _db.ExecuteNonQuerry(strSQL);
                command0.Dispose();
                conection0.Close();
                conection0.Dispose();
            }
            finally
            {
                command0.Dispose();
                conection0.Close();
                conection0.Dispose();
            }
            // Values 1 to 7 select wall1 to wall7, and 8 also selects wall1. Any other number
            // leaves the main form's background as it was.
            if (wallpaper == 1)
            {
                Belvebex.Default.BackgroundImage = global::My.Resources.Resources.wall1;
            }
            if (wallpaper == 2)
            {
                Belvebex.Default.BackgroundImage = global::My.Resources.Resources.wall2;
            }
            if (wallpaper == 3)
            {
                Belvebex.Default.BackgroundImage = global::My.Resources.Resources.wall3;
            }
            if (wallpaper == 4)
            {
                Belvebex.Default.BackgroundImage = global::My.Resources.Resources.wall4;
            }
            if (wallpaper == 5)
            {
                Belvebex.Default.BackgroundImage = global::My.Resources.Resources.wall5;
            }
            if (wallpaper == 6)
            {
                Belvebex.Default.BackgroundImage = global::My.Resources.Resources.wall6;
            }
            if (wallpaper == 7)
            {
                Belvebex.Default.BackgroundImage = global::My.Resources.Resources.wall7;
            }
            if (wallpaper == 8)
            {
                Belvebex.Default.BackgroundImage = global::My.Resources.Resources.wall1;
            }

            // The progress form is not closed here. Only its bar value goes back to 0.
            Belvebex.Default.Show();
            FormBarraProgresso.Default.BarraProgresso.Value = 0;

            Hide();
        }

        /// <summary>
        /// The form is disposed before Close is called, and then the whole application exits.
        /// Nothing is written to the registry.
        /// </summary>
        private void Cancel_Button_Click(System.Object sender, System.EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Dispose();
            this.Close();
            Application.Exit();
        }

        /// <summary>
        /// Adds each active program the user's profile allows to its module's submenu. Programs of
        /// type P go under Cadastros, type C under Consultas, and any other type under Relatórios.
        /// A program must match business type 0 or the user's type, or the contract CNPJ must equal
        /// the fixed value in the query. A title looks like "0042-Title".
        /// </summary>
        private void AlimentaBelvebex()
        {
            var _with36 = Belvebex.Default;
            strSQL = "select lpad(to_char(b.codigo),4,'0')||'-'||ltrim(b.titulo) titulo, b.tipo, b.modulo_05 " +
                     " from sist_modulos_05 a, sist_programas b, sist_consulti_modulos c,  sist_usuario e, sist_perfil_programas f " +
                     " where b.modulo_05 = a.codigo " +
                     " and e.codigo = " + this.CodigoUsuario + " and b.modulo_05 = c.modulo " +
                     " and e.perfil_acesso = f.perfil " +
                     " and b.codigo = f.programa " +
                     " and ('11222333000181' = '" + this.CnpjContrato + "'" +
                     " or (b.tipo_negocio = 0 or b.tipo_negocio = " + this.TipoNegocio + ")) " +
                     " and b.ativo = 'S' " +
                     " order by ltrim(b.titulo)";

            string titulo = "";            
            OracleConnection Conexao = Classe.ConexaoBanco();
            var _with37 = Classe.ConexaoComando(strSQL);
            var _with38 = _with37;
            _with38.Connection = Conexao;
            _with38.CommandType = CommandType.Text;
            try {
                var _with39 = Conexao;
                _with39.Open();
                var reader = Classe.DBReader();
                reader = _with38.ExecuteReader();
                while (reader.Read()) {
                    titulo = reader.GetString(0);

                    if (reader.GetString(1) == "P") {
                        var _with40 = msBelvebexCadastro[ (int) reader.GetDecimal(2)].DropDownItems;
                        _with40.Add(reader.GetString(0));
                        // The handler is removed and then added again. A module that receives
                        // several programs therefore keeps a single subscription on the main form
                        // and not one per row.
                        msBelvebexCadastro[(int) reader.GetDecimal(2)].DropDownItemClicked -= new ToolStripItemClickedEventHandler(_with36.toolStripDropDownItem_DropDownItemClicked);
                        msBelvebexCadastro[(int) reader.GetDecimal(2)].DropDownItemClicked += new ToolStripItemClickedEventHandler(_with36.toolStripDropDownItem_DropDownItemClicked);
                    }
                    else if (reader.GetString(1) == "C") {
                        var _with41 = msBelvebexConsulta[ (int) reader.GetDecimal(2)].DropDownItems;
                        _with41.Add(reader.GetString(0));
                        msBelvebexConsulta[(int) reader.GetDecimal(2)].DropDownItemClicked -= new ToolStripItemClickedEventHandler(_with36.toolStripDropDownItem_DropDownItemClicked);
                        msBelvebexConsulta[(int) reader.GetDecimal(2)].DropDownItemClicked += new ToolStripItemClickedEventHandler(_with36.toolStripDropDownItem_DropDownItemClicked);
                    }
                    else {
                        var _with42 = msBelvebexRelatorio[ (int) reader.GetDecimal(2)].DropDownItems;
                        _with42.Add(reader.GetString(0));
                        msBelvebexRelatorio[(int) reader.GetDecimal(2)].DropDownItemClicked -= new ToolStripItemClickedEventHandler(_with36.toolStripDropDownItem_DropDownItemClicked);
                        msBelvebexRelatorio[(int) reader.GetDecimal(2)].DropDownItemClicked += new ToolStripItemClickedEventHandler(_with36.toolStripDropDownItem_DropDownItemClicked);
                    }
                    // The progress bar moves one step for every program added.
                    FormBarraProgresso.Default.AvancaBarraProgresso(1);
                }

            } catch (Exception excep) {
                _with38.Dispose();
                Conexao.Close();
                Conexao.Dispose();
                // The last title read is appended to the error text. It shows which row was being
                // handled when the failure happened.
                MessageBox.Show(excep + titulo, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            } finally {
                _with38.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }
            
            _with38.Dispose();
            Conexao.Close();
            Conexao.Dispose();
        } 

        /// <summary>
        /// For every module in the query, this creates a module item that holds Cadastros,
        /// Consultas and Relatórios submenus, stored in the shared arrays by module code. The
        /// module item is then hung under one of six area menus chosen by the sistema column. Each
        /// area menu uses a context menu strip from the main form as its dropdown, and the main
        /// form's buttons open those strips.
        /// </summary>
        private void AlimentaModulos()
        {
            string descexporta = "Cadastros";
            string descimporta = "Consultas";
            string descexportaxml = "Relatórios";

            ToolStripMenuItem[] MenuItems = new ToolStripMenuItem[61];
            
            //Limpa os Submenus
            
            try {
                for (int X = 1; X <= 60; X++) {
                    MenuItems[X].DropDownItems.Clear();
                }
            } catch {
            }

            //Limpa os Menus
            ToolStripMenuItem[] MenuSup = new ToolStripMenuItem[7];
            MenuSup[1] = new ToolStripMenuItem("Financeiro", null, null, "Financeiro");
            MenuSup[2] = new ToolStripMenuItem("Administrativo", null, null, "Administrativo");
            MenuSup[3] = new ToolStripMenuItem("Comercial", null, null, "Comercial");
            MenuSup[4] = new ToolStripMenuItem("Engenharia", null, null, "Engenharia");
            MenuSup[5] = new ToolStripMenuItem("Controladoria", null, null, "Controladoria");
            MenuSup[6] = new ToolStripMenuItem("Centro de Controle", null, null, "Centro de Controle");

            try {
                for (int X = 1; X <= 6; X++) {
                    MenuSup[X].DropDownItems.Clear();
                }
            } catch {
            }

            var MenusFinanceiro = new MenuStrip();
            var MenusAdministrativo = new MenuStrip();
            var MenusComercial = new MenuStrip();
            var MenusEngenharia = new MenuStrip();
            var MenusControladoria = new MenuStrip();
            var MenusCentroControle = new MenuStrip();

            MenusFinanceiro.Items.Clear();

            strSQL = "select a.codigo, a.descricao, a.sistema " +
                     " from sist_modulos_05 a, sist_consulti_modulos c " +
                     " where a.codigo = c.modulo " +
                     " order by a.descricao";

            OracleConnection Conexao = Classe.ConexaoBanco();
            var _with47 = Classe.ConexaoComando(strSQL);
            var _with48 = _with47;
            _with48.Connection = Conexao;
            _with48.CommandType = CommandType.Text;
            try
            {
                {
                    var _with49 = Conexao;
                    _with49.Open();
                    var reader = Classe.DBReader();
                    reader = _with48.ExecuteReader();

                    while (reader.Read())
                    {
                        // The module code is used directly as an array index. A code above 60
                        // throws here, the outer catch shows the error, and the method returns
                        // before AlimentaBelvebex runs.
                        msBelvebexCadastro[Convert.ToInt32(reader.GetDecimal(0))] = new ToolStripMenuItem(descexporta, null, null, descexporta);
                        msBelvebexConsulta[Convert.ToInt32(reader.GetDecimal(0))] = new ToolStripMenuItem(descimporta, null, null, descimporta);
                        msBelvebexRelatorio[Convert.ToInt32(reader.GetDecimal(0))] = new ToolStripMenuItem(descexportaxml, null, null, descexportaxml);

                        MenuItems[Convert.ToInt32(reader.GetDecimal(0))] = new System.Windows.Forms.ToolStripMenuItem(reader.GetString(1), null, null, reader.GetString(1));
                        var _with51 = MenuItems[Convert.ToInt32(reader.GetDecimal(0))];
                        _with51.DropDownClosed += Belvebex.Default.toolStripDropDownItem_DropDownClosed;

                        if (reader.GetDecimal(2) == 1)
                        {
                            // Making the main form's context menu strip this item's DropDown means
                            // that adding to DropDownItems below puts the module straight into
                            // that strip. Area 1 goes to Administrativo and area 2 to Financeiro.
                            MenuSup[Convert.ToInt32(reader.GetDecimal(2))].DropDown =
                                Belvebex.Default.MenuAdministrativoCS;
                        }
                        else if (reader.GetDecimal(2) == 2)
                        {
                            MenuSup[Convert.ToInt32(reader.GetDecimal(2))].DropDown =
                                Belvebex.Default.MenuFinanceiroCS;
                        }
                        else if (reader.GetDecimal(2) == 3)
                        {
                            MenuSup[Convert.ToInt32(reader.GetDecimal(2))].DropDown =
                                Belvebex.Default.MenuComercialCS;
                        }
                        else if (reader.GetDecimal(2) == 4)
                        {
                            MenuSup[Convert.ToInt32(reader.GetDecimal(2))].DropDown =
                                Belvebex.Default.MenuEngenhariaCS;
                        }
                        else if (reader.GetDecimal(2) == 5)
                        {
                            MenuSup[Convert.ToInt32(reader.GetDecimal(2))].DropDown =
                                Belvebex.Default.MenuControladoriaCS;
                        }
                        else if (reader.GetDecimal(2) == 6)
                        {
                            MenuSup[Convert.ToInt32(reader.GetDecimal(2))].DropDown =
                                Belvebex.Default.MenuCentroControleCS;
                        }

                        try
                        {
                            // An area outside 1 to 6 has no entry here. Area 0 gives a null item
                            // and area 7 is out of range. Both errors are caught, the area, code
                            // and name are shown in two message boxes, and the loop goes on to the
                            // next module.
                            MenuSup[Convert.ToInt32(reader.GetDecimal(2))].DropDownItems.Add(MenuItems[Convert.ToInt32(reader.GetDecimal(0))]);
                        }
                        catch (Exception excep)
                        {
                            MessageBox.Show(excep.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                            MessageBox.Show(reader.GetDecimal(2) + "-" + reader.GetDecimal(0) + reader.GetString(1));
                        }

                        // Every module ends with the same three children in a fixed order:
                        // Cadastros, Consultas, Relatórios.
                        MenuItems[Convert.ToInt32(reader.GetDecimal(0))].DropDownItems.Add(msBelvebexCadastro[Convert.ToInt32(reader.GetDecimal(0))]);
                        MenuItems[Convert.ToInt32(reader.GetDecimal(0))].DropDownItems.Add(msBelvebexConsulta[Convert.ToInt32(reader.GetDecimal(0))]);
                        MenuItems[Convert.ToInt32(reader.GetDecimal(0))].DropDownItems.Add(msBelvebexRelatorio[Convert.ToInt32(reader.GetDecimal(0))]);
                    }
                    FormBarraProgresso.Default.LblBarraProgresso.Text = "Montando menu de acesso...";
                    FormBarraProgresso.Default.AvancaBarraProgresso(1);
                }
            }
            catch (Exception excep)
            {
                _with48.Dispose();
                Conexao.Close();
                Conexao.Dispose();
                MessageBox.Show(excep.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }

            finally
            {
                _with48.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }
            _with48.Dispose();
            Conexao.Close();
            Conexao.Dispose();

            //Monta os Menus e Associa os ContextMenu a botoes ImageButton

            MenusFinanceiro.Items.Add(MenuSup[2]);
            // The Financeiro button gets the strip that area 2 filled. Each of the following pairs
            // links one area's strip to its button in the same way.
            Belvebex.Default.BotaoFinanceiro.ContextMenuStrip = Belvebex.Default.MenuFinanceiroCS;

            MenusAdministrativo.Items.Add(MenuSup[1]);
            Belvebex.Default.BotaoAdm.ContextMenuStrip = Belvebex.Default.MenuAdministrativoCS;

            MenusComercial.Items.Add(MenuSup[3]);
            Belvebex.Default.BotaoComercial.ContextMenuStrip = Belvebex.Default.MenuComercialCS;

            MenusEngenharia.Items.Add(MenuSup[4]);
            Belvebex.Default.BotaoEngenharia.ContextMenuStrip = Belvebex.Default.MenuEngenhariaCS;

            MenusControladoria.Items.Add(MenuSup[5]);
            Belvebex.Default.BotaoControladoria.ContextMenuStrip = Belvebex.Default.MenuControladoriaCS;

            MenusCentroControle.Items.Add(MenuSup[6]);
            Belvebex.Default.BotaoCentroControle.ContextMenuStrip = Belvebex.Default.MenuCentroControleCS;

            // The bars above are never placed on a form: each context menu drops from its button, owned by no bar item.
            for (int X = 1; X <= 6; X++) {
                MenuSup[X].DropDown.OwnerItem = null;
            }

            // Must run after the module loop, because AlimentaBelvebex fills the submenu items
            // created there.
            AlimentaBelvebex();
            FormBarraProgresso.Default.AvancaBarraProgresso(1);
        }

        //Neste procedimento roda ainda na Tela do Login

        public void AlimentaUltimosAcessos()
        {
            // Recent programs are listed newest first. The value is the program code as text and
            // the label uses the same "0042-Title" format as the menus.
            strSQL = "select to_char(a.programa) codigo_programa," +
                     " lpad(to_char(a.programa),4,'0')||'-'||b.titulo nome_programa" +
                     " from sist_ultimos_acessos a, sist_programas b" +
                     " where a.programa = b.codigo" +
                     " and a.usuario = " + CodigoUsuario +
                     " order by a.data_acesso desc";

            var _with73 = Belvebex.Default;
            _with73.PreencherCbo(_with73.CbUltimosAcessos, "codigo_programa", "nome_programa", strSQL);
        }

        public void AlimentaFavoritos()
        {
            // Favourites use the same value and label format but are sorted by program title.
            strSQL = "select to_char(a.programa) codigo_programa," +
                     " lpad(to_char(a.programa),4,'0')||'-'||b.titulo nome_programa" +
                     " from sist_favoritos a, sist_programas b" +
                     " where a.programa = b.codigo" +
                     " and a.usuario = " + CodigoUsuario + " order by b.titulo";

            var _with74 = Belvebex.Default;
            _with74.PreencherCbo(_with74.CBFavoritos, "codigo_programa", "nome_programa", strSQL);
        }

        /// <summary>
        /// The session file path comes from Classe. If the file does not exist, the combo is left
        /// unchanged and no message appears. A read error shows a message instead. Both the display
        /// and the value are NOME, so SelectedValue is the session name.
        /// </summary>
        public void AlimentaSessoes() {
            DataSet _DBA = new DataSet();
            String xmlname = Classe.VerificaArquivoDBA();

            try {
                if (System.IO.File.Exists(xmlname)) {
                    _DBA.ReadXml(xmlname);

                    var _with97 = new DataView(_DBA.Tables[0]);
                    _with97.Sort = "NOME";

                    CbSessao.DataSource = _with97;
                    CbSessao.DisplayMember = "NOME";
                    CbSessao.ValueMember = "NOME";
                }
            } catch {
                MessageBox.Show("Não foi possível encontrar a tabela de sessões na rede.");
            }
        }

        /// <summary>
        /// Matches process names without regard to case, by comparing their upper-case forms. A
        /// process that cannot be killed is skipped silently.
        /// </summary>
        private void KillProcess(string nome) {

            System.Diagnostics.Process[] myProcesses =
                System.Diagnostics.Process.GetProcesses();

            foreach (System.Diagnostics.Process p in myProcesses) {
                if (p.ProcessName.ToUpper() == nome.ToUpper()) {
                    try {

                        p.Kill();
                        p.Close();
                    } catch {

                    }
                }
            }
        }

        /// <summary>
        /// Requests a stop and waits up to the given number of milliseconds for the Stopped state.
        /// A timeout or any other error is swallowed, so the caller cannot tell whether the service
        /// stopped.
        /// </summary>
        public static void StopService(string serviceName, int timeoutMilliseconds)
        {
            ServiceController service = new ServiceController(serviceName);
            try
            {
                TimeSpan timeout = TimeSpan.FromMilliseconds(timeoutMilliseconds);

                service.Stop();
                service.WaitForStatus(ServiceControllerStatus.Stopped, timeout);
            }
            catch {
            }
        }

        private void BelvebexConecta_Load(object sender, EventArgs e)
        {
            // The sessions have to be loaded before LerRegistros, so that the saved session name
            // can be selected by value.
            AlimentaSessoes();
            LerRegistros();

            // When a saved user was restored, the focus goes straight to the password box.
            if (TxtUsuario.Text.Length == 0)
                TxtUsuario.Focus();
            else
                TxtSenha.Focus();
        }

        private void CbSessao_DropDownClosed(object sender, EventArgs e)
        {
            try {
                // A null selection throws inside the try. That exception is ignored and
                // Classe.Sessao keeps its previous value.
                Classe.Sessao = CbSessao.SelectedValue.ToString();
            } catch (Exception) {
            }
        }

        private void TxtUsuario_KeyDown(object sender, KeyEventArgs e)
        {
            // The right arrow key in the user box opens the session registration dialog. When it
            // closes, the session list is reloaded so new entries appear.
            if (e.KeyCode == Keys.Right) {
                FormCadastroSessao.Default.ShowDialog();
                AlimentaSessoes();
            }
        }

        private void LerRegistros()
        {
            try {
                // GetValue returns null when the registry key is missing, so ToString throws and
                // the user box stays empty. When the key exists but the value does not, the
                // default "" is used.
                TxtUsuario.Text = Microsoft.Win32.Registry.GetValue(Classe.CaminhoRegistro, 
                    "UsuarioBelvebex", "").ToString();
            } catch {
            }

            try {
                CbSessao.SelectedValue = Microsoft.Win32.Registry.GetValue(Classe.CaminhoRegistro,
                "SessaoMenu", "");
            } catch {
            }
        }

        private void GravarRegistros()
        {
            // Registry.SetValue rejects a null value, so a login with no session selected throws
            // here. No handler in this method catches it.
            Microsoft.Win32.Registry.SetValue(Classe.CaminhoRegistro, "UsuarioBelvebex", TxtUsuario.Text);
            Microsoft.Win32.Registry.SetValue(Classe.CaminhoRegistro, "SessaoMenu",
                    CbSessao.SelectedValue);
        }

        private void BelvebexConecta_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Once closed, the form is disposed, so it cannot be shown again.
            this.Dispose();
        }

        private void Cancel_Button_Paint(object sender, PaintEventArgs e)
        {

        }

        private void Close_button_Click(object sender, EventArgs e)
        {
            // Same steps as the other cancel button: dispose, close, then exit the application.
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Dispose();
            this.Close();
            Application.Exit();

        }

        /// <summary>
        /// The designer enables this timer at a 10-second interval, and the first tick disables it,
        /// so it fires only once. If the file supplied a user, the text boxes are filled and OK is
        /// pressed in code, which runs the full login handler.
        /// </summary>
        private void timer1_Tick(object sender, EventArgs e)
        {


            try {
                usuariosenhatexto();
            } catch {
            }

            try {
                timermobile.Enabled = false;
                timermobile.Stop();
            } catch {

            }

            try {

                if (usuariotexto.Length > 0) {
                    // The box is cleared and then tested for being empty, so the file's user
                    // always replaces whatever was typed.
                    TxtUsuario.Text = "";
                    if (TxtUsuario.Text.Length == 0) {
                        TxtUsuario.Text = usuariotexto;
                    }
                    // An empty second line puts an empty password in the box. The OK handler then
                    // asks for a password instead of logging in.
                    TxtSenha.Text = senhatexto;
                    OK_Button.PerformClick();
                }

            } catch {
            }
        }

        private void btUpdate_Click(object sender, EventArgs e) {

            // Opens the update form on demand, with no version comparison as CheckVersion has. If
            // the dialog throws, this form closes.
            global::Belvebex.Atualização.frmUpdate Frmupdate = new global::Belvebex.Atualização.frmUpdate(this);

            try {
                Frmupdate.ShowDialog();
            } catch {
                this.Close();
            }
        }
    }
}
