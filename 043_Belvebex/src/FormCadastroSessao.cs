/*
 * Edits the list of database sessions kept in an XML file and regenerates an Oracle alias file
 * from that list. On load, the file found by Classe.VerificaArquivoDBA is read, sorted by name
 * into DS and bound to the fields; if no file is found, one is first created with a single default
 * session. The CurrencyManager cm drives navigation, new, delete and the position label. The two
 * password boxes are unbound: CalcularPosicao fills them from the hidden bound txtSenhaGravar, and
 * their Validated handlers write back to it through CriptaSenha. Saving writes all of DS to the
 * XML file, and closing rewrites the alias file from the sessions read again from disk.
 */
namespace Belvebex
{
    using System;
    using System.Data;
    using System.Drawing;
    using System.IO;
    using System.Windows.Forms;
    using System.Xml;

    /// <summary>
    /// The register of database sessions (sessaodba.xml) and the tnsnames.ora the Oracle tools read,
    /// rebuilt from the saved sessions.
    /// </summary>
    public class FormCadastroSessao : Form
    {
        /// <summary>
        /// Set by the first form constructed or by Default; the FormClosed handler that clears it
        /// is attached only when Default creates the form.
        /// </summary>
        private static FormCadastroSessao defaultInstance;

        /// <summary>
        /// Holds the single sorted session table that every binding and cm refer to; SalvarCadastro
        /// writes it as a whole.
        /// </summary>
        public DataSet DS = new DataSet();
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// 0 means no pending new record; BotaoNovo_Click sets it to 1 and TestaEdicao sets it back
        /// to 0 after asking.
        /// </summary>
        public decimal ControleRegistro;
        /// <summary>
        /// Created in Vincular from the Sessao table of DS; navigation, AddNew, RemoveAt and the
        /// position label all go through it, so Vincular must run before any of them.
        /// </summary>
        private CurrencyManager cm;
        /// <summary>
        /// Shared alias-file writer: CriarArquivo opens it, GerarTnsnames appends to it, and
        /// CriaTnsnames closes it.
        /// </summary>
        public StreamWriter fluxoTexto;
        public string linha;
        /// <summary>
        /// This file is overwritten completely on every close.
        /// </summary>
        public string Arquivo = "c:\\Belvebex\\oracle\\net80\\admin\\tnsnames.ora";

        private ToolStrip ToolStrip1;
        private MenuStrip MenuStrip1;
        internal TextBox TxtNome = new TextBox();
        internal ComboBox CBProtocolo = new ComboBox();
        internal TextBox TxtEnderecoIP = new TextBox();
        internal TextBox TxtPorta = new TextBox();
        internal TextBox TxtSID = new TextBox();
        internal TextBox TxtUsuarioBanco = new TextBox();
        internal TextBox TxtSenhaBanco = new TextBox();
        internal TextBox TxtRepetirSenha = new TextBox();
        internal TextBox txtPastaObjetos = new TextBox();
        internal TextBox TxtTnsnames = new TextBox();
        internal TextBox txtSenhaGravar = new TextBox();
        internal Label lblPosicao = new Label();

        public FormCadastroSessao()
        {
            CBProtocolo.Items.AddRange(new object[] { "TCP", "UDP" });
            TxtSenhaBanco.PasswordChar = '*';
            TxtRepetirSenha.PasswordChar = '*';
            TxtSenhaBanco.CharacterCasing = CharacterCasing.Upper;
            TxtRepetirSenha.CharacterCasing = CharacterCasing.Upper;
            txtSenhaGravar.Visible = false;
            TxtSenhaBanco.Validated += TxtSenhaBanco_Validated;
            TxtRepetirSenha.Validated += TxtRepetirSenha_Validated;

            // Labels and fields are paired by index, so both arrays must keep the same order and
            // length; for row i the label sits at y = 60 + 24·i and the field at 58 + 24·i, so the
            // tenth row (i = 9) is at 276 and 274.
            string[] rotulos = { "Nome da Sessão", "Protocolo", "Endereço IP", "Porta", "SID", "Usuário do Banco", "Senha", "Repetir Senha", "Pasta de Objetos", "Apelido Tnsnames" };
            Control[] campos = { TxtNome, CBProtocolo, TxtEnderecoIP, TxtPorta, TxtSID, TxtUsuarioBanco, TxtSenhaBanco, TxtRepetirSenha, txtPastaObjetos, TxtTnsnames };
            for (int i = 0; i < campos.Length; i++)
            {
                Controls.Add(new Label { Text = rotulos[i], Location = new Point(20, 60 + i * 24), Size = new Size(130, 20) });
                campos[i].Location = new Point(160, 58 + i * 24);
                campos[i].Size = new Size(300, 20);
                Controls.Add(campos[i]);
            }
            Controls.Add(txtSenhaGravar);

            // The navigation row at y 305 sits just below the last field row.
            Button btnPrimeiro = new Button { Text = "|<", Location = new Point(160, 305), Size = new Size(40, 23) };
            Button btnAnterior = new Button { Text = "<", Location = new Point(205, 305), Size = new Size(40, 23) };
            Button btnProximo = new Button { Text = ">", Location = new Point(250, 305), Size = new Size(40, 23) };
            Button btnUltimo = new Button { Text = ">|", Location = new Point(295, 305), Size = new Size(40, 23) };
            btnPrimeiro.Click += btnPrimeiro_Click;
            btnAnterior.Click += btnAnterior_Click;
            btnProximo.Click += btnProximo_Click;
            btnUltimo.Click += btnUltimo_Click;
            lblPosicao.Location = new Point(345, 309);
            lblPosicao.Size = new Size(150, 20);
            Controls.AddRange(new Control[] { btnPrimeiro, btnAnterior, btnProximo, btnUltimo, lblPosicao });

            // Reading the file and binding the fields happen in Load, so the fields stay unbound
            // until the form is shown.
            Load += FormCadastroSessao_Load;
            FormClosing += FormCadastroSessao_FormClosing;

            // The first form built becomes the shared default.
            if (defaultInstance == null)
            {
                defaultInstance = this;
            }
        }

        public static FormCadastroSessao Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormCadastroSessao();
                    // Closing a form created here lets the next Default call build a fresh one.
                    defaultInstance.FormClosed += defaultInstance_FormClosed;
                }
                return defaultInstance;
            }
        }

        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        private void FormCadastroSessao_Load(object sender, EventArgs e)
        {
            DS.Clear();
            // Fields start disabled and are enabled only by Alterar or Novo.
            Desabilita();

            string local = Classe.VerificaArquivoDBA();
            // An empty path means no session file was found. After creating the default file, the
            // path is looked up again.
            if (local.Length < 1)
            {
                CriaXMLSessao();
                local = Classe.VerificaArquivoDBA();
            }
            try
            {
                DataSet DSOrigem = new DataSet();
                // The file is read into a separate DataSet so that a sorted copy can be placed in
                // DS.
                DSOrigem.ReadXml(local);

                DataView dv = new DataView(DSOrigem.Tables["Sessao"]);
                dv.Sort = " nome ASC";
                // ToTable copies the rows in sorted order into a new table that keeps the source
                // name, Sessao, which is the name the bindings and cm look up.
                DS.Tables.Add(dv.ToTable());
                DSOrigem.Clear();
                DSOrigem.Dispose();
                // Vincular needs the table to be in DS, and CalcularPosicao needs cm from
                // Vincular, so this order is required.
                Vincular();
                CalcularPosicao();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                this.Close();
            }

            // A freshly loaded list has no pending new record.
            ControleRegistro = 0;
            this.Text = "Cadastro de Sessões";
            MostraMenu();

            this.Font = new Font("Tahoma", 8, FontStyle.Bold, GraphicsUnit.Point, 0);
            this.ClientSize = new Size(600, 340);
            this.ControlBox = true;
            this.Controls.Add(ToolStrip1);
            this.Controls.Add(MenuStrip1);
            this.KeyPreview = true;
            this.StartPosition = FormStartPosition.CenterScreen;
        }

        public void MostraMenu()
        {
            // Salvar, Alterar, Novo, Excluir and Sair each have a toolbar button and a menu item
            // wired to the same action below.
            MenuStrip1 = Classe.MenuBelvebex();
            ToolStrip1 = Classe.TooStripBelvebex();

            Classe.BotaoNovo.Click += BotaoNovo_Click;
            Classe.BotaoExcluir.Click += (s, e) => ExcluirCadastro();
            Classe.BotaoSair.Click += xbtn_Click;
            Classe.MenuSair.Click += xbtn_Click;
            Classe.MenuExcluirRegistro.Click += (s, e) => ExcluirCadastro();
            Classe.MenuNovoRegistro.Click += BotaoNovo_Click;
            Classe.MenuSalvar.Click += (s, e) => SalvarCadastro();
            Classe.MenuAlterar.Click += (s, e) => Habilita();
            Classe.BotaoSalvar.Click += (s, e) => SalvarCadastro();
            Classe.BotaoAlterar.Click += (s, e) => Habilita();

            Classe.BotaoAlterar.Enabled = true;
            Classe.MenuAlterar.Enabled = true;
            Classe.BotaoNovo.Enabled = true;
            Classe.MenuNovoRegistro.Enabled = true;
        }

        private void BotaoNovo_Click(object sender, EventArgs e)
        {
            Habilita();
            // AddNew appends an empty row and moves to it; with 3 rows the label becomes "Registro
            // 4 de 4", and the password boxes are cleared because the new row has no stored
            // password.
            cm.AddNew();
            CalcularPosicao();
            // Marks an unsaved edit so TestaEdicao will ask about saving on exit.
            ControleRegistro = 1;
            TxtNome.Focus();
        }

        private void Habilita()
        {
            // Desabilita lists the same ten controls; a field added to the form must go into both
            // lists to follow edit mode.
            foreach (Control c in new Control[] { TxtNome, TxtEnderecoIP, TxtPorta, TxtSID, TxtUsuarioBanco, TxtSenhaBanco, TxtRepetirSenha, txtPastaObjetos, TxtTnsnames, CBProtocolo })
            {
                c.Enabled = true;
            }
        }

        private void Desabilita()
        {
            foreach (Control c in new Control[] { TxtNome, TxtEnderecoIP, TxtPorta, TxtSID, TxtUsuarioBanco, TxtSenhaBanco, TxtRepetirSenha, txtPastaObjetos, TxtTnsnames, CBProtocolo })
            {
                c.Enabled = false;
            }
        }

        private void xbtn_Click(object sender, EventArgs e)
        {
            // The pending-edit check runs before Close so that an unsaved new record can still be
            // saved.
            TestaEdicao();
            this.Close();
        }

        private void TestaEdicao()
        {
            // Only a pending new record prompts, and No is the default button; whatever the
            // answer, the flag is cleared afterwards.
            if (ControleRegistro != 0)
            {
                DialogResult exibir = MessageBox.Show("Deseja Salvar o cadastro editado", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                if (exibir == DialogResult.Yes)
                {
                    SalvarCadastro();
                }
            }
            ControleRegistro = 0;
        }

        public void SalvarCadastro()
        {
            // Saving is refused unless the repeated password is non-empty and equal to the first.
            if (this.TxtSenhaBanco.Text != this.TxtRepetirSenha.Text || this.TxtRepetirSenha.TextLength == 0)
            {
                MessageBox.Show("Senhas informadas não conferem, verifique");
                return;
            }

            // EndCurrentEdit pushes the values in the bound fields into the current DataRow;
            // without it the last typed values would be missing from the written file.
            cm.EndCurrentEdit();

            // The file path is looked up again on every save.
            string local = Classe.VerificaArquivoDBA();
            // Rewrites the entire session file from DS, not just the current row.
            this.DS.WriteXml(local);

            Desabilita();
        }

        public void ExcluirCadastro()
        {
            // The row is removed only from DS. The file changes only on the next save.
            if (cm.Position >= 0)
            {
                cm.RemoveAt(cm.Position);
            }
            CalcularPosicao();
            Desabilita();
        }

        public void CriaXMLSessao()
        {
            try
            {
                XmlTextWriter tw = null;
                bool erro = false;
                try
                {
                    // The first location is tried with its directory created beforehand; only if
                    // that fails is the second location tried, and its directory is created only
                    // if that attempt fails too.
                    Directory.CreateDirectory(Classe.LocalXML01);
                    tw = new XmlTextWriter(Classe.LocalXML01 + Classe.NomeXml, null);
                }
                catch
                {
                    erro = true;
                }
                if (erro)
                {
                    try
                    {
                        tw = new XmlTextWriter(Classe.LocalXML02 + Classe.NomeXml, null);
                    }
                    catch
                    {
                        Directory.CreateDirectory(Classe.LocalXML02);
                        tw = new XmlTextWriter(Classe.LocalXML02 + Classe.NomeXml, null);
                    }
                }

                // The elements are written in the order NOME to APELIDO_TNSNAMES; LerSessoes reads
                // columns by position, so this order fixes indexes 0 to 8.
                tw.WriteStartDocument();
                tw.Formatting = Formatting.Indented;
                tw.WriteComment("Arquivos.de.Sessoes");
                tw.WriteStartElement("sessao.banco.dados");
                tw.WriteStartElement("sessao");
                tw.WriteElementString("NOME", "TROQUE O NOME");
                tw.WriteElementString("PROTOCOLO", "TCP");
                tw.WriteElementString("IP", "192.168.7.2");
                tw.WriteElementString("PORTA", "1521");
                tw.WriteElementString("SID", "XE");
                tw.WriteElementString("USUARIO_BANCO", "Belvebex");
                tw.WriteElementString("SENHA_BANCO", "<SENHA_CRIPTOGRAFADA>");
                tw.WriteElementString("PASTA_OBJETOS", "H:\\Belvebex");
                tw.WriteElementString("APELIDO_TNSNAMES", "Belvebex");
                tw.WriteEndElement();
                tw.WriteWhitespace("\n");
                // WriteFullEndElement closes the root element with an explicit end tag.
                tw.WriteFullEndElement();
                tw.Close();
                MessageBox.Show("Arquivo XML gerado com sucesso.");
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void Vincular()
        {
            // Each binding path names the session table inside DS, so all fields share one
            // position manager and move together with cm.
            this.TxtNome.DataBindings.Add("Text", this.DS, "sessao.nome");
            this.TxtEnderecoIP.DataBindings.Add("Text", this.DS, "sessao.ip");
            this.TxtPorta.DataBindings.Add("Text", this.DS, "sessao.porta");
            this.TxtSID.DataBindings.Add("Text", this.DS, "sessao.sid");
            this.TxtUsuarioBanco.DataBindings.Add("Text", this.DS, "sessao.usuario_banco");
            // The encrypted password is bound to the hidden txtSenhaGravar. The two visible
            // password boxes are unbound and are filled from it.
            txtSenhaGravar.DataBindings.Add("Text", this.DS, "sessao.senha_banco");
            this.txtPastaObjetos.DataBindings.Add("Text", this.DS, "sessao.pasta_objetos");
            this.TxtTnsnames.DataBindings.Add("Text", this.DS, "Sessao.apelido_tnsnames");
            // The protocol binds SelectedItem, so only a stored value that matches a list item,
            // "TCP" or "UDP", is shown as selected.
            this.CBProtocolo.DataBindings.Add("SelectedItem", this.DS, "sessao.protocolo");

            cm = (CurrencyManager)this.BindingContext[this.DS, "Sessao"];
        }

        private void CalcularPosicao()
        {
            int intCont = cm.Count;
            int intPos = cm.Position + 1;
            // Position 0 of 5 rows shows "Registro 1 de 5"; an empty list has Position -1 and
            // shows "Registro 0 de 0".
            this.lblPosicao.Text = "Registro " + intPos + " de " + intCont;

            // The hidden box holds the value bound to the current row only after the position has
            // moved, so every handler that changes the position calls this afterwards.
            if (txtSenhaGravar.TextLength > 0)
            {
                TxtSenhaBanco.Text = Classe.CriptaSenha(txtSenhaGravar.Text, "D");
                TxtRepetirSenha.Text = TxtSenhaBanco.Text;
            }
            else
            {
                TxtSenhaBanco.Text = "";
                TxtRepetirSenha.Text = "";
            }
        }

        private void btnProximo_Click(object sender, EventArgs e)
        {
            // CurrencyManager keeps Position within 0 to Count - 1, so > on the last row stays
            // there and < on the first row stays there.
            cm.Position += 1;
            CalcularPosicao();
            // Moving to another row leaves edit mode.
            Desabilita();
        }

        private void btnAnterior_Click(object sender, EventArgs e)
        {
            cm.Position -= 1;
            CalcularPosicao();
            Desabilita();
        }

        private void btnPrimeiro_Click(object sender, EventArgs e)
        {
            cm.Position = 0;
            CalcularPosicao();
            Desabilita();
        }

        private void btnUltimo_Click(object sender, EventArgs e)
        {
            cm.Position = cm.Count - 1;
            CalcularPosicao();
            Desabilita();
        }

        private void TxtSenhaBanco_Validated(object sender, EventArgs e)
        {
            // A mismatch is reported only when both boxes have text; the repeat box is then
            // cleared and focus returns to the first box.
            if (TxtSenhaBanco.TextLength != 0)
            {
                if (TxtRepetirSenha.TextLength != 0 && TxtSenhaBanco.Text != TxtRepetirSenha.Text)
                {
                    MessageBox.Show("Senhas informadas não conferem, verifique");
                    this.TxtRepetirSenha.Text = "";
                    TxtSenhaBanco.Focus();
                }
            }
            else
            {
                TxtSenhaBanco.Focus();
            }

            // The value is stored into the hidden bound box after every validation, even after a
            // mismatch, so the row receives it when the edit ends; if CriptaSenha throws, the
            // previous hidden value is kept.
            try
            {
                txtSenhaGravar.Text = Classe.CriptaSenha(TxtSenhaBanco.Text, "E");
            }
            catch
            {
            }
        }

        private void TxtRepetirSenha_Validated(object sender, EventArgs e)
        {
            // The check is symmetric with TxtSenhaBanco_Validated: it complains only when both
            // boxes have text and differ, and then keeps focus here.
            if (TxtRepetirSenha.TextLength != 0 && TxtSenhaBanco.TextLength != 0 && TxtSenhaBanco.Text != TxtRepetirSenha.Text)
            {
                MessageBox.Show("Senhas informadas não conferem, verifique");
                TxtRepetirSenha.Focus();
            }

            try
            {
                txtSenhaGravar.Text = Classe.CriptaSenha(TxtSenhaBanco.Text, "E");
            }
            catch
            {
            }
        }

        public void CriarArquivo()
        {
            try
            {
                // StreamWriter with only a path overwrites an existing file, so each call starts
                // the alias file from scratch with a header line and a blank line.
                fluxoTexto = new StreamWriter(Arquivo);
                fluxoTexto.Write("# tnsnames.ora gerado por fornecedor.example controle de sessões" + "\n");
                fluxoTexto.Write(" " + "\n");
            }
            catch
            {
                MessageBox.Show("Não foi possível criar o arquivo " + Arquivo);
            }
        }

        /// <summary>
        /// Appends one alias entry with the given name, protocol, host and port under ADDRESS, and
        /// the SID with a dedicated server under CONNECT_DATA; for example, protocol TCP and port
        /// 1521 produce "(PROTOCOL = TCP)" and "(PORT = 1521 )". fluxoTexto must already be open.
        /// </summary>
        public void GerarTnsnames(string TNSProtocolo, string TNSIP, string TNSPorta, string TNSSID, string TNSApelido)
        {
            try
            {
                fluxoTexto.Write(TNSApelido + " = " + "\n");
                fluxoTexto.Write("  (DESCRIPTION =" + "\n");
                fluxoTexto.Write("    (ADDRESS_LIST =" + "\n");
                fluxoTexto.Write("     (ADDRESS = (PROTOCOL = " + TNSProtocolo + ")(HOST = " + TNSIP + " )(PORT = " + TNSPorta + " ))" + "\n");
                fluxoTexto.Write("      )" + "\n");
                fluxoTexto.Write("    (CONNECT_DATA =" + "\n");
                fluxoTexto.Write("      (SID = " + TNSSID + ")" + "\n");
                fluxoTexto.Write("      (SERVER = DEDICATED)" + "\n");
                fluxoTexto.Write("   )" + "\n");
                fluxoTexto.Write(" )" + "\n");
                fluxoTexto.Write(" " + "\n");
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void FormCadastroSessao_FormClosing(object sender, FormClosingEventArgs e)
        {
            // The alias file is rebuilt from the saved sessions every time the form closes.
            CriaTnsnames();
            // DS is emptied and disposed once the alias file has been written.
            DS.Clear();
            DS.Dispose();
        }

        public void LerSessoes()
        {
            // DS is refilled from the file on disk, so the alias file reflects only saved sessions
            // and not unsaved rows.
            DS.Clear();
            try
            {
                string local = Classe.VerificaArquivoDBA();
                DS.ReadXml(local);

                DataView dv = new DataView(DS.Tables["Sessao"]);
                dv.Sort = " nome ASC";

                foreach (DataRowView row in dv)
                {
                    // Column indexes follow the element order of the XML: 0 NOME, 1 PROTOCOLO, 2 IP,
                    // 3 PORTA, 4 SID, 8 APELIDO_TNSNAMES.
                    if (row[0].ToString().Length > 0)
                    {
                        GerarTnsnames(Convert.ToString(row[1]), Convert.ToString(row[2]), Convert.ToString(row[3]), Convert.ToString(row[4]), Convert.ToString(row[8]));
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// An unwritable alias file closes the form without writing anything.
        /// </summary>
        public void CriaTnsnames()
        {
            try
            {
                // Opening the file here only checks that it can be written; the writer is closed
                // right away, and CriarArquivo reopens it.
                fluxoTexto = new StreamWriter(Arquivo);
            }
            catch
            {
                if (fluxoTexto != null)
                {
                    fluxoTexto.Close();
                }
                MessageBox.Show("Não foi possível criar o arquivo " + Arquivo);
                this.Close();
                return;
            }

            fluxoTexto.Close();
            // CriarArquivo truncates the file and writes the header, LerSessoes appends one entry
            // per named session, and the final Close flushes everything to disk.
            CriarArquivo();
            LerSessoes();
            fluxoTexto.Close();
        }
    }
}
