/*
 * Downloads messages from a POP3 mailbox into the Oracle table SAC_EMAIL and lets the user browse
 * the stored rows. ReceiveMails fetches the messages from the highest number down and takes
 * sender, send date, subject and a text body from each. It inserts each one as a row with status 0
 * under the current company and branch, and saves its attachments under C:\Belvebex\. The search
 * button fills grid fg with the rows whose status matches cbStatus. Clicking one of those rows
 * puts its id in id_email, lists that email's attachments in fg2 and shows the body. Clicking an
 * attachment opens the file. FormSACEmail_Load must run before any of this, because it sets the
 * grid columns and the session, company and branch values.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data.OracleClient;
using System.IO;
using System.Windows.Forms;
using ClasseBelvebex;
using ComboBelvebex;
using OpenPop.Common.Logging;
using OpenPop.Mime;
using OpenPop.Mime.Header;
using OpenPop.Pop3;
using OpenPop.Pop3.Exceptions;
using Message = OpenPop.Mime.Message;

namespace Belvebex
{
    public partial class FormSACEmail : Form
    {
        readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        /// <summary>
        /// Keyed by POP3 message number. It is cleared at the start of each ReceiveMails run, so
        /// Add never meets a duplicate key within one run.
        /// </summary>
        readonly Dictionary<int, Message> messages = new Dictionary<int, Message>();
        /// <summary>
        /// One client is kept for the form's lifetime. ReceiveMails disconnects it first if it is
        /// still connected from an earlier run.
        /// </summary>
        readonly Pop3Client pop3Client = new Pop3Client();
        /// <summary>
        /// Supplies the connections, commands and readers for every query. Its Sessao is refreshed
        /// from the settings before each use.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private string Sessao = "";
        /// <summary>
        /// _empresa and _filial are loaded in FormSACEmail_Load. They filter the search query and
        /// are written into every inserted row.
        /// </summary>
        private int _empresa;
        private int _filial;
        /// <summary>
        /// InicializaFlex replaces both of these instances, so the grids created here are never
        /// shown.
        /// </summary>
        private C1.Win.C1FlexGrid.C1FlexGrid fg = new C1.Win.C1FlexGrid.C1FlexGrid();
        private C1.Win.C1FlexGrid.C1FlexGrid fg2 = new C1.Win.C1FlexGrid.C1FlexGrid();
        /// <summary>
        /// Set by fg_Click from hidden column 5 of the clicked row. It is the bind value for the
        /// attachment query.
        /// </summary>
        private string id_email = "";

        /// <summary>
        /// InitializeComponent must come first, because InicializaFlex adds the grids into
        /// painelCabecalho and painelAnexos, which are created there.
        /// </summary>
        public FormSACEmail()
        {
            InitializeComponent();
            InicializaFlex();
        }

        /// <summary>
        /// Builds both grids in code and docks each one to fill its panel. Column counts, headers
        /// and click handlers are set later in FormSACEmail_Load.
        /// </summary>
        private void InicializaFlex()
        {
            //consulta emails grid
            fg = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fg)).BeginInit();
            this.SuspendLayout();
            this.fg.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.fg.BackColor = System.Drawing.SystemColors.Window;
            // FormSACEmail_Load later overrides the column count given here, to 8 for fg and 4 for
            // fg2.
            this.fg.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg.Location = new System.Drawing.Point(8, 32);
            this.fg.Name = "fg";
            this.fg.Size = new System.Drawing.Size(536, 280);
            this.fg.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{" +
        "BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColo" +
        "r:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border" +
        ":Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubto" +
        "tal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDark" +
        "Dark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubto" +
        "tal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkD" +
        "ark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            this.fg.TabIndex = 0;
            // Dock Fill makes the grid fill painelCabecalho, so the Location and Size above do not
            // decide its final bounds.
            this.fg.Dock = DockStyle.Fill;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            painelCabecalho.Controls.Add(this.fg);
            ((System.ComponentModel.ISupportInitialize)(this.fg)).EndInit();
            this.ResumeLayout(false);

            //anexos
            fg2 = new C1.Win.C1FlexGrid.C1FlexGrid();
            ((System.ComponentModel.ISupportInitialize)(this.fg2)).BeginInit();
            this.SuspendLayout();
            this.fg2.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.fg2.BackColor = System.Drawing.SystemColors.Window;
            this.fg2.ColumnInfo = "10,1,0,0,0,75,Columns:";
            this.fg2.Location = new System.Drawing.Point(8, 32);
            this.fg2.Name = "fg2";
            this.fg2.Size = new System.Drawing.Size(536, 280);
            this.fg2.Styles = new C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{" +
        "BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColo" +
        "r:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border" +
        ":Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubto" +
        "tal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDark" +
        "Dark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubto" +
        "tal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkD" +
        "ark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            this.fg2.TabIndex = 0;
            this.fg2.Dock = DockStyle.Fill;
            this.fg2.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            painelAnexos.Controls.Add(this.fg2);
            ((System.ComponentModel.ISupportInitialize)(this.fg2)).EndInit();
            this.ResumeLayout(false);

        }
        /// <summary>
        /// Reads session, company and branch from BelvebexConecta.Default, then lays out both
        /// grids. Column positions here must match the tab-separated strings built in
        /// AlimentaComboConsultaEmail and AlimentaComboConsultaEmailAnexo.
        /// </summary>
        private void FormSACEmail_Load(object sender, EventArgs e)
        {
            string session = "";
            session = BelvebexConecta.Default.Sessao;
            Classe.Sessao = session;
            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            // Layout for fg: column 0 stays empty, columns 1–4 hold sender, recipient, send date
            // and receive date, column 5 the id, column 6 the body and column 7 the subject.
            this.fg.Cols.Count = 8;
            // A count of 1 leaves only header row 0.
            this.fg.Rows.Count = 1;
            this.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            //preenche cabeçalhos consulta email
            this.fg[0, 1] = "Remetente";
            this.fg[0, 2] = "Destinatario";
            this.fg[0, 3] = "Data Envio";
            this.fg[0, 4] = "Data Recebimento";
            this.fg[0, 7] = "Assunto";

            // Column 0 takes the empty field before each row's leading tab. Columns 5 and 6 hold
            // the id and body that fg_Click reads back, so they are hidden but must stay in place.
            this.fg.Cols[0].Visible = false;
            this.fg.Cols[5].Visible = false;
            this.fg.Cols[6].Visible = false;

            this.fg.Cols[1].Width = 200;
            this.fg.Cols[2].Width = 200;
            this.fg.Cols[3].Width = 200;
            this.fg.Cols[4].Width = 200;
            this.fg.Cols[7].Width = 400;

            // Appends the application version to the caption set by the designer.
            this.Text = Text + "     Versão " + Application.ProductVersion.Trim();
            // The handlers are wired here because these grids are created in code, not by the
            // designer.
            this.fg.Click += this.fg_Click;
            this.fg2.Click += this.fg2_Click;

            //preenche cabeçalhos consulta email anexo
            this.fg2.Cols.Count = 4;
            this.fg2.Rows.Count = 1;
            this.fg2.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;

            this.fg2[0, 1] = "Id";
            this.fg2[0, 2] = "Nome";
            this.fg2[0, 3] = "Caminho";

            this.fg2.Cols[0].Visible = false;
            this.fg2.Cols[1].Width = 30;
            this.fg2.Cols[2].Width = 200;
            this.fg2.Cols[3].Width = 400;

            // Fills cbStatus for the session, style and company, then selects value "0". That is
            // the status ReceiveMails gives newly inserted rows.
            ComboBelvebex.ComboStatusSac(session, BelvebexConecta.Default.MeuEstilo, _empresa, this.cbStatus);
            cbStatus.SelectedValue = "0";
        }

        /// <summary>
        /// Clears fg and refills it with SAC_EMAIL rows matching the selected status, company and
        /// branch, oldest receive date first.
        /// </summary>
        private void AlimentaComboConsultaEmail()
        {
            #region pesquisa grid
            // Removes rows from the last one down to 1, keeping header row 0. With Rows.Count 4 it
            // removes rows 3, 2 and 1; going backwards keeps the remaining indexes valid.
            int linhasGrid = this.fg.Rows.Count - 1;
            for (int i = linhasGrid; i > 0; i--)
            {
                this.fg.RemoveItem(i);
            }
            #endregion pesquisa grid
            string consulta = "";
            // Highlights the whole selected row in blue with white text.
            this.fg.Styles.Highlight.BackColor = System.Drawing.Color.Blue;
            this.fg.Styles.Highlight.ForeColor = System.Drawing.Color.White;
            this.fg.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always;
            this.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;

            C1.Win.C1FlexGrid.CellStyle estiloCelula = this.fg.Styles.Add("EstiloVerde");
            estiloCelula.Font = new System.Drawing.Font(this.fg.Font,
                System.Drawing.FontStyle.Regular);
            estiloCelula.BackColor = System.Drawing.Color.Green;
            estiloCelula.ForeColor = System.Drawing.Color.White;

            estiloCelula = this.fg.Styles.Add("EstiloVermelho");
            estiloCelula.Font = new System.Drawing.Font(this.fg.Font,
                System.Drawing.FontStyle.Regular);
            estiloCelula.BackColor = System.Drawing.Color.Red;
            estiloCelula.ForeColor = System.Drawing.Color.White;

            estiloCelula = this.fg.Styles.Add("EstiloAmarelo");
            estiloCelula.Font = new System.Drawing.Font(this.fg.Font,
                System.Drawing.FontStyle.Regular);
            estiloCelula.BackColor = System.Drawing.Color.Gold;
            estiloCelula.ForeColor = System.Drawing.Color.Black;
            // If no status is selected, the null value is bound as DBNull.
            object status = this.cbStatus.SelectedValue;
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            // Status is a bind variable. Company and branch are the integer fields set at load
            // time.
            consulta = "select id, remetente, destinatario, data_envio, data_receb, mensagem, assunto " +
                                "from SAC_EMAIL where status = :status and empresa = " + _empresa + " and filial = " + _filial +
                                " order by data_receb asc";
            #region "abre o banco"
            OracleConnection aConexao = Classe.ConexaoBanco();
            OracleCommand aComando = Classe.ConexaoComando(consulta);
            aComando.Connection = aConexao;
            aComando.CommandType = System.Data.CommandType.Text;
            aComando.Parameters.AddWithValue("status", status ?? DBNull.Value);
            try
            {
                aConexao.Open();
                OracleDataReader aReader = Classe.DBReader();
                aReader = aComando.ExecuteReader();
                #endregion
                while (aReader.Read())
                {
                    string remetente = aReader["remetente"].ToString();
                    string destinatario = aReader["destinatario"].ToString();
                    string data_envio = aReader["data_envio"].ToString();
                    string data_receb = aReader["data_receb"].ToString();
                    string id = aReader["id"].ToString();
                    string mensagem = aReader["mensagem"].ToString();
                    string assunto = aReader["assunto"].ToString();
                    string consultapreenche = "";
                    // AddItem splits the string on tabs into columns starting at 0. The leading
                    // tab leaves column 0 empty, so remetente lands in column 1, id in 5, mensagem
                    // in 6 and assunto in 7, matching the headers set at load.
                    consultapreenche =
                            "\t" + remetente + "\t" + destinatario + "\t" + data_envio + "\t" + data_receb + "\t" + id + "\t" + mensagem + "\t" + assunto;
                    fg.AddItem(consultapreenche);
                }
            }
            catch (Exception erro2)
            {
                MessageBox.Show("Erro: " + erro2);
                aComando.Dispose();
                aConexao.Dispose();
                aConexao.Close();
            }
            // This runs whether or not the query failed. Rows added before an error remain in the
            // grid.
            aComando.Dispose();
            aConexao.Dispose();
            aConexao.Close();
        }

        /// <summary>
        /// Clears fg2 and lists the SAC_EMAIL_ANEXOS rows whose id_email matches the value stored
        /// by fg_Click.
        /// </summary>
        private void AlimentaComboConsultaEmailAnexo()
        {
            #region pesquisa grid
            int linhasGrid = this.fg2.Rows.Count - 1;
            for (int i = linhasGrid; i > 0; i--)
            {
                this.fg2.RemoveItem(i);
            }
            #endregion pesquisa grid
            string consulta = "";
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;
            consulta = "select id, nome, caminho from SAC_EMAIL_ANEXOS where id_email = :id_email";
            #region "abre o banco"
            OracleConnection aConexao = Classe.ConexaoBanco();
            OracleCommand aComando = Classe.ConexaoComando(consulta);
            aComando.Connection = aConexao;
            aComando.CommandType = System.Data.CommandType.Text;
            aComando.Parameters.AddWithValue("id_email", (object)id_email ?? DBNull.Value);
            try
            {
                aConexao.Open();
                OracleDataReader aReader = Classe.DBReader();
                aReader = aComando.ExecuteReader();
                #endregion
                while (aReader.Read())
                {
                    string codigoServico = aReader["id"].ToString();
                    string referencia = aReader["nome"].ToString();
                    string caminho = aReader["caminho"].ToString();
                    string consultapreenche = "";
                    // Same tab layout as the email grid: column 1 id, column 2 name, column 3
                    // path.
                    consultapreenche = "\t"+ codigoServico + "\t"+ referencia + "\t" + caminho;
                    fg2.AddItem(consultapreenche);
                }
            }
            catch (Exception erro2)
            {
                MessageBox.Show("Erro: " + erro2);
                aComando.Dispose();
                aConexao.Dispose();
                aConexao.Close();
            }
            aComando.Dispose();
            aConexao.Dispose();
            aConexao.Close();
            // fg_Click replaces this text with the stored body right after calling this method.
            this.webMensagem.Text = "teste";
        }

        //RECEBIMENTO DE EMAILS
        private void ReceiveMails()
        {
            // These are declared outside the loop and hold the fields of the message currently
            // being processed.
            string email_de = "";
            string assunto = "";
            string email_para = "";
            string data_hora = "";
            string detalhe = "";

            string nr_seq = "";
            string dia = "";
            string mes = "";
            string ano = "";

            try
            {
                // Repeated clicks on the receive button reuse the same client, so an open session
                // is closed before reconnecting.
                if (pop3Client.Connected)
                    pop3Client.Disconnect();

                // The server comes from the settings ServidorPop3, PortaPop3 and SslPop3; Gmail's where none is set.
                pop3Client.Connect(ConfigurationManager.AppSettings["ServidorPop3"] ?? "pop.gmail.com",
                    int.Parse(ConfigurationManager.AppSettings["PortaPop3"] ?? "995"), (ConfigurationManager.AppSettings["SslPop3"] ?? "S") == "S");
                // If the login is rejected, InvalidLoginException is raised and caught at the
                // bottom of this method.
                pop3Client.Authenticate("automatico@mailbox.example", "<password>");

                // Messages are numbered 1 to count on the server.
                int count = pop3Client.GetMessageCount();

                messages.Clear();

                int successCount = 0;
                int failCount = 0;
                // Processes the highest number first. With count 3 the order is 3, 2, 1, and rows
                // are inserted in that order.
                for (int i = count; i >= 1; i--)
                {
                    // DoEvents below lets the user close the form mid-run. This check stops the
                    // loop once the form is gone.
                    if (this.IsDisposed)
                        return;
                    // Processes pending window messages so the form stays responsive between
                    // downloads.
                    System.Windows.Forms.Application.DoEvents();
                    try
                    {
                        #region pega o email e os dados cabeçalho
                        Message message = pop3Client.GetMessage(i);
                        messages.Add(i, message);
                        email_de = message.Headers.From.Address;
                        // The stored recipient is a fixed value, not read from the message
                        // headers.
                        email_para = "suporte@mailbox.example";
                        // The substrings assume the date text starts as dd/MM/yyyy, taking
                        // characters 0–1, 3–4 and 6–9. A shorter or differently ordered format
                        // makes Substring throw, and the message is counted as failed.
                        data_hora = message.Headers.DateSent.Date.ToString();
                        assunto = message.Headers.Subject;
                        dia = data_hora.Substring(0, 2);
                        mes = data_hora.Substring(3, 2);
                        ano = data_hora.Substring(6, 4);
                        #endregion pega o email e os dados cabeçalho
                        #region pega o corpo do email
                        message = messages[i];

                        // Prefers the text/plain part, then the first other text part. If neither
                        // exists, a message box appears and detalhe keeps its current value.
                        MessagePart plainText = message.FindFirstPlainTextVersion();
                        if (plainText != null)
                        {
                            // The message had a text/plain version - show that one
                            detalhe = plainText.GetBodyAsText();
                        }
                        else
                        {
                            // Try to find a body to show in some of the other text versions
                            List<MessagePart> textVersions = message.FindAllTextVersions();
                            if (textVersions.Count >= 1)
                                detalhe = textVersions[0].GetBodyAsText();
                            else
                                MessageBox.Show("<<OpenPop>> Cannot find a text version body in this message to show <<OpenPop>>");
                        }
                        // Strips apostrophes from the body before it is stored.
                        detalhe = detalhe.Replace("'", "");
                        #endregion pega o corpo do email


                        #region pega numero sequencial
                        // The next id is the current maximum plus one, read in a separate query
                        // before the insert.
                        string consulta = "select max(id) + 1 id from SAC_EMAIL";
                        #region "abre o banco"
                        OracleConnection aConexao = Classe.ConexaoBanco();
                        OracleCommand aComando = Classe.ConexaoComando(consulta);
                        aComando.Connection = aConexao;
                        aComando.CommandType = System.Data.CommandType.Text;
                        try
                        {
                            aConexao.Open();
                            OracleDataReader aReader = Classe.DBReader();
                            aReader = aComando.ExecuteReader();
                            #endregion
                            while (aReader.Read())
                            {
                                nr_seq = aReader["id"].ToString();
                            }
                        }
                        catch (Exception erro2)
                        {
                            MessageBox.Show("Erro: " + erro2);
                            aComando.Dispose();
                            aConexao.Dispose();
                            aConexao.Close();
                        }
                        aComando.Dispose();
                        aConexao.Dispose();
                        aConexao.Close();
                        #endregion pega numero sequencial



                        // The id comes from nr_seq. The send date is rebuilt from dia, mes and ano
                        // through to_date with no format mask, so the session's default date
                        // format applies. The receive date is sysdate, status is 0 and SAC is
                        // null. Sender, recipient, body and subject are bind variables.
                        string sql = 
                            "INSERT INTO " +
                                "CONSULTI.SAC_EMAIL " +
                                "( " +
                                    "ID, REMETENTE, DESTINATARIO, " +
                                    "DATA_ENVIO, DATA_RECEB, MENSAGEM, " +
                                    "STATUS, SAC, EMPRESA, " +
                                    "FILIAL, ASSUNTO" +
                                ") " +
                            "VALUES (" +
                                nr_seq + 
                                ", :remetente, :destinatario, " +
                                "to_date('" + dia + "/" + mes + "/" + ano +"'), sysdate, :mensagem,0, " +
                                "null, " + _empresa + ", " + _filial + ", " +
                                ":assunto" +
                                ")";

                        #region "abre o banco"
                        // The insert uses its own connection, separate from the id query.
                        OracleConnection aConexaoGrava = Classe.ConexaoBanco();
                        aComando = Classe.ConexaoComando(sql);
                        aComando.Parameters.AddWithValue("remetente", (object)email_de ?? DBNull.Value);
                        aComando.Parameters.AddWithValue("destinatario", (object)email_para ?? DBNull.Value);
                        aComando.Parameters.AddWithValue("mensagem", (object)detalhe ?? DBNull.Value);
                        aComando.Parameters.AddWithValue("assunto", (object)assunto ?? DBNull.Value);
                        try
                        {
                            aComando.Connection = aConexaoGrava;
                            aComando.CommandType = System.Data.CommandType.Text;
                            aConexaoGrava.Open();
                            aComando.ExecuteNonQuery();
                            aConexaoGrava.Close();

                        }
                        catch (Exception erro2)
                        {
                            // A failed insert ends the whole run here. Remaining messages and the
                            // summary box are skipped.
                            MessageBox.Show("Erro: " + erro2);
                            aComando.Dispose();
                            aConexaoGrava.Dispose();
                            aConexaoGrava.Close();
                            return;
                        }
                        aComando.Dispose();
                        aConexaoGrava.Dispose();
                        aConexaoGrava.Close();
                        #endregion

                        #region download dos anexos
                        // Each attachment is saved under C:\Belvebex\ with its own file name,
                        // overwriting any file already there with that name.
                        List<MessagePart> attachments = message.FindAllAttachments();
                        foreach (MessagePart attachment in attachments)
                        {
                            // GetFullPath resolves any ".." in the name. For example, "..\x.txt"
                            // becomes C:\x.txt, which fails the prefix check below and is skipped.
                            string pastaAnexos = Path.GetFullPath("C:\\Belvebex\\");
                            string caminhoAnexo = Path.GetFullPath("C:\\Belvebex\\" + attachment.FileName);
                            if (!caminhoAnexo.StartsWith(pastaAnexos, StringComparison.OrdinalIgnoreCase))
                                continue;
                            FileInfo fi = new FileInfo(caminhoAnexo);
                            try
                            {
                                // A save error is rethrown to the per-message catch. The message
                                // then counts as failed, although its row is already inserted.
                                attachment.Save(fi);
                            }
                            catch (Exception)
                            { throw; }
                        #endregion download dos anexos
                        }
                        // Counted only after both the insert and all attachment saves have
                        // finished.
                        successCount++;
                    }
                    catch (Exception e)
                    {
                        // Per-message failures go to the OpenPop default logger, and the loop
                        // continues with the next number.
                        DefaultLogger.Log.LogError("TestForm: Message fetching failed: " + e.Message + "\r\nStack trace:\r\n" + e.StackTrace);
                        failCount++;
                    }
                }
                MessageBox.Show(this, "Mail received!" + "\nSuccesses: " + successCount + "\nFailed: " + failCount, "Message fetching done");

                if (failCount > 0)
                    MessageBox.Show(this, "Since some of the emails were not parsed correctly (exceptions were thrown)" + "\r\n" + "please consider sending your log file to the developer for fixing." + "\r\n" + "If you are able to include any extra information, please do so." , "Help improve OpenPop!");
            }
            catch (InvalidLoginException)
            {
                // Connection and login failures land in these handlers before any message is
                // fetched, and each shows its own box.
                MessageBox.Show(this, "The server did not accept the user credentials!", "POP3 Server Authentication");
            }
            catch (PopServerNotFoundException)
            {
                MessageBox.Show(this, "The server could not be found", "POP3 Retrieval");
            }
            catch (PopServerLockedException)
            {
                MessageBox.Show(this, "The mailbox is locked. It might be in use or under maintenance. Are you connected elsewhere?", "POP3 Account Locked");
            }
            catch (LoginDelayException)
            {
                MessageBox.Show(this, "Login not allowed. Server enforces delay between logins. Have you connected recently?", "POP3 Account Login Delay");
            }
            catch (Exception e)
            {
                MessageBox.Show(this, "Error occurred retrieving mail. " + e.Message, "POP3 Retrieval");
            }
        }


        /// <summary>
        /// Downloads and stores new mail from the POP3 server.
        /// </summary>
        private void btnPesqEmails_Click(object sender, EventArgs e)
        {
            ReceiveMails();
        }

        /// <summary>
        /// Refreshes the email grid from the database with the status chosen in cbStatus.
        /// </summary>
        private void btnPesqEmailsBanco_Click(object sender, EventArgs e)
        {
            AlimentaComboConsultaEmail();
        }

        /// <summary>
        /// Stores the clicked row's id, loads that email's attachments and shows its body from
        /// hidden column 6. Any exception, for instance from an empty cell, is swallowed and leaves
        /// the form unchanged.
        /// </summary>
        private void fg_Click(object sender, EventArgs e)
        {
            try {
                id_email = this.fg[this.fg.Row, 5].ToString();
                AlimentaComboConsultaEmailAnexo();
                this.webMensagem.Text = this.fg[this.fg.Row, 6].ToString();
            }
            catch {}
        }

        private void fg2_Click(object sender, EventArgs e)
        {
            try
            {
                // Folder and name are joined with no separator, so the stored path must end with
                // one; for example "C:\Belvebex\" plus "a.pdf". Process.Start opens the file with
                // its associated program, and errors are swallowed.
                string caminho = this.fg2[this.fg2.Row, 3].ToString() + this.fg2[this.fg2.Row, 2].ToString();
                System.Diagnostics.Process.Start(caminho);
            }
            catch {}
        }

    }
}
