namespace Belvebex
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using System.Data.OracleClient;
    using System.Diagnostics;
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.XtraBars.Navigation;
    using DevExpress.XtraEditors;

    public partial class Belvebex : Form
    {
        private void Belvebex_Load(object sender, EventArgs e)
        {
            BelvebexConecta.Default.Visible = false;
            BelvebexConecta.Default.Hide();

            FormBarraProgresso.Default.Visible = false;
            FormBarraProgresso.Default.Hide();

            LblVersao.Text = "Versão " + Application.ProductVersion.Trim();

            Classe.Sessao = BelvebexConecta.Default.Sessao;

            try
            {
                if (!System.IO.Directory.Exists(Classe.PathBelvebex() + "Relatorios\\"))
                {
                    System.IO.Directory.CreateDirectory(Classe.PathBelvebex() + "Relatorios\\");
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível criar a pasta: " + Classe.PathBelvebex() + "Relatorios .Favor criar manualmente");
            }

            Reload();

            string TelefoneSuporte = Classe.DBRetornaValor("Select telefone_suporte from sist_consulti where rownum = 1");
            LblSuporte.Text = LblSuporte.Text + TelefoneSuporte;

            cnpj_empresa = Classe.DBRetornaValor("Select cnpj from sist_empresa where empresa = " + BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);

            LeLogoMarcas();

            CbEmpresa.SelectedValue = BelvebexConecta.Default.CodigoEmpresa.ToString().PadLeft(3, '0') + BelvebexConecta.Default.CodigoFilial.ToString().PadLeft(3, '0');

            //CARREGA A AGENDA
            DataAgenda = DateTime.Now;
            LeAgenda();

            //ATALHOS, FAVORITOS E PROGRAMAS
            tileBarAtalhos.Groups.Add(group3);
            group3.Text = "Atalhos";
            AdicionaTile(group3, "Calculadora", s7_5_TileItem2Click);
            AdicionaTile(group3, "Agenda Telefônica", s7_7_TileItem2Click);
            AdicionaTile(group3, "Anotações", s7_9_TileItem2Click);
            AdicionaTile(group3, "Busca Programas", s7_11_TileItem2Click);
            AdicionaTile(group3, "Agenda Corporativa", s7_13_TileItem2Click);
            AdicionaTile(group3, "Chat", s7_16_TileItem2Click);
            AdicionaTile(group3, "SQL", s7_17_TileItem2Click);
            AdicionaTile(group3, "Manual", Form1w_TileItem2Click);

            tileBarFavoritos.Groups.Add(group2);
            group2.Text = "Favoritos";
            PreencheTilebarFavoritos();

            //LOOKUP PARA VERIFICAR SE POSSUI ATUALIZACAO E CARREGAR INFORMACOES ESSENCIAIS DO SISTEMA
            try
            {
                Process p = new Process();
                p.StartInfo.FileName = System.IO.Path.Combine(Application.StartupPath, "RoboBelvebex.exe");
                char dblQuote = '"';
                p.StartInfo.Arguments = "-s" + dblQuote + BelvebexConecta.Default.Sessao + dblQuote + " -u" + BelvebexConecta.Default.CodigoUsuario + " -e" + BelvebexConecta.Default.EmailContato;
                p.Start();
                _idProcessoRobozenthi = p.Id;
            }
            catch
            {
            }

            CarregaFeriados();

            TxtPrograma.Focus();
        }

        /// <summary>
        /// The connection string handed to the Oracle Forms and Reports runtimes and to vaw.exe:
        /// user/password@alias of the session.
        /// </summary>
        public void Reload()
        {
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            Classe.ConexaoString();
            StringConexao = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;
        }

        private void AdicionaTile(TileGroup grupo, string texto, TileItemClickEventHandler clique)
        {
            TileBarItem item = new TileBarItem();
            item.ItemSize = TileBarItemSize.Default;
            item.TextAlignment = TileItemContentAlignment.BottomCenter;
            item.Text = texto;
            item.ItemClick += clique;
            grupo.Items.Add(item);
        }

        /// <summary>
        /// Adds a tile for the program to the module group; a click runs it. Programs the table does
        /// not hold get no tile.
        /// </summary>
        public void PreencheTilebar(string codigoPrograma)
        {
            string titulo = Classe.DBRetornaValor("select lpad(to_char(codigo),4,'0')||'-'||ltrim(titulo) from sist_programas where codigo = " + codigoPrograma);
            if (titulo.Length == 0)
            {
                return;
            }
            AdicionaTile(group1, titulo, (sender, e) => ExecutaPrograma(codigoPrograma));
        }

        /// <summary>
        /// Rebuilds the favourites bar from sist_favoritos; a click runs the program.
        /// </summary>
        public void PreencheTilebarFavoritos()
        {
            group2.Items.Clear();
            string strSQL = "select to_char(a.programa) codigo_programa," +
                            " lpad(to_char(a.programa),4,'0')||'-'||b.titulo nome_programa" +
                            " from sist_favoritos a, sist_programas b" +
                            " where a.programa = b.codigo" +
                            " and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " order by b.titulo";

            OracleConnection conexao = Classe.ConexaoBanco();
            OracleCommand comando = Classe.ConexaoComando(strSQL);
            comando.Connection = conexao;
            comando.CommandType = CommandType.Text;
            try
            {
                conexao.Open();
                OracleDataReader dr = comando.ExecuteReader();
                while (dr.Read())
                {
                    string codigo = dr.GetString(0);
                    AdicionaTile(group2, dr.GetString(1), (sender, e) => ExecutaPrograma(codigo));
                }
            }
            catch (Exception exc)
            {
                MessageBox.Show(exc.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                comando.Dispose();
                conexao.Close();
                conexao.Dispose();
            }
        }

        /// <summary>
        /// Loads StrSql into pCombo: pChave is the value column, pDescricao the text shown.
        /// </summary>
        public void PreencherCbo(ComboBox pCombo, string pChave, string pDescricao, string StrSql)
        {
            Classe.Sessao = BelvebexConecta.Default.Sessao;
            OracleConnection Conexao = Classe.ConexaoBanco();
            OracleCommand DBCommand = Classe.ConexaoComando(StrSql);
            DBCommand.Connection = Conexao;
            DBCommand.CommandType = CommandType.Text;

            try
            {
                Conexao.Open();
                OracleDataAdapter DBAdapter = Classe.DBDataAdapter(DBCommand);
                DataTable DBTable = new DataTable();
                DBAdapter.Fill(DBTable);
                pCombo.ValueMember = pChave;
                pCombo.DisplayMember = pDescricao;
                pCombo.DataSource = DBTable;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Conexao.Close();
                Conexao.Dispose();
                DBCommand.Dispose();
            }
        }

        /// <summary>
        /// Bolds every Sunday from the start of the previous year to the end of the next one.
        /// </summary>
        private void BoldWeekendDays(int year)
        {
            DateTime startDate = new DateTime(year - 1, 1, 1);
            DateTime endDate = new DateTime(year + 1, 12, 31);

            while (startDate.DayOfWeek != DayOfWeek.Saturday)
            {
                startDate = startDate.AddDays(1);
            }

            List<DateTime> dates = new List<DateTime>();
            while (startDate < endDate)
            {
                startDate = startDate.AddDays(1);
                dates.Add(startDate);
                startDate = startDate.AddDays(6);
            }

            this.CalendarioAgenda.BoldedDates = dates.ToArray();
        }

        private void AlterarMinhaSenhaToolStripMenuItem_Click(object sender, EventArgs e)
        {
            FormAlteraSenha.Default.ShowDialog();
        }

        private void VerificarMeuCadastroParaChatToolStripMenuItem_Click(object sender, EventArgs e)
        {
            FormContatoChat.Default.ShowDialog();
        }

        /// <summary>
        /// Reads the chat messages sent to this user, shows each one in its contact's window and
        /// deletes it.
        /// </summary>
        private void TempoparaChat_Tick(object sender, EventArgs e)
        {
            BelvebexConecta.Default.strSQL = "select a.usuario_envio, a.usuario_receb, a.mensagem, " +
                " a.data_hora_envio, b.apelido apelido_envio, c.apelido apelido_receb " +
                " from sist_chat a, sist_chat_contatos b, sist_chat_contatos c " +
                " where a.usuario_receb = :p_contato" +
                " and a.usuario_envio = b.contato " +
                " and a.usuario_receb = c.contato " +
                " and b.apelido is not null " +
                " and c.apelido is not null " +
                " order by a.data_hora_envio";

            OracleConnection Conexao = Classe.ConexaoBanco();
            OracleCommand DBCommand = Classe.ConexaoComando(BelvebexConecta.Default.strSQL);
            DBCommand.Connection = Conexao;
            DBCommand.CommandType = CommandType.Text;
            DBCommand.Parameters.Add("p_contato", OracleType.VarChar).Value = BelvebexConecta.Default.EmailContato ?? "";
            try
            {
                Conexao.Open();
                OracleDataReader DBReader = DBCommand.ExecuteReader();
                while (DBReader.Read())
                {
                    string UsuarioEnvio = DBReader.GetString(0);
                    string UsuarioReceb = DBReader.GetString(1);
                    string ChatMensagem = DBReader.GetString(2);
                    DateTime DataHoraChat = DBReader.GetDateTime(3);
                    string ChatApelidoEnvio = DBReader.GetString(4);
                    string ChatApelidoReceb = DBReader.GetString(5);

                    ChamaFormChat(UsuarioEnvio, ChatApelidoEnvio, ChatApelidoReceb, DataHoraChat.ToString(), UsuarioReceb, ChatMensagem, "S");
                    DeletaMsgChat(UsuarioEnvio, UsuarioReceb, DataHoraChat);
                }
            }
            catch
            {
            }
            finally
            {
                DBCommand.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }
        }

        public void DeletaMsgChat(string UsuarioEnvio, string UsuarioReceb, DateTime DataHora)
        {
            BelvebexConecta.Default.strSQL = "delete from sist_chat " +
                " where  usuario_envio = :p_usuario_envio" +
                " and usuario_receb = :p_usuario_receb" +
                " and data_hora_envio = :p_data_hora";

            OracleConnection Conexao = Classe.ConexaoBanco();
            OracleCommand DBCommand = Classe.ConexaoComando(BelvebexConecta.Default.strSQL);
            DBCommand.Connection = Conexao;
            DBCommand.CommandType = CommandType.Text;
            DBCommand.Parameters.Add("p_usuario_envio", OracleType.VarChar).Value = UsuarioEnvio ?? "";
            DBCommand.Parameters.Add("p_usuario_receb", OracleType.VarChar).Value = UsuarioReceb ?? "";
            DBCommand.Parameters.Add("p_data_hora", OracleType.DateTime).Value = DataHora;
            try
            {
                Conexao.Open();
                DBCommand.ExecuteNonQuery();
            }
            catch
            {
            }
            finally
            {
                DBCommand.Dispose();
                Conexao.Close();
                Conexao.Dispose();
            }
        }

        // The sales synchronisations: each tick checks that no other run holds the branch
        // (sincroniza_SALES) and starts its worker; the worker's end turns the timer back on. The
        // fetches themselves belong to FormSales.
        private void IniciaSincronizacao(Timer timer, BackgroundWorker worker)
        {
            string ConfSinc = Classe.DBRetornaValor("select nvl(sincroniza_SALES, 'S') from sist_empresa where empresa = " +
                                                    BelvebexConecta.Default.CodigoEmpresa + " and filial = " + BelvebexConecta.Default.CodigoFilial);
            if (ConfSinc == "S" && !worker.IsBusy)
            {
                timer.Enabled = false;
                worker.RunWorkerAsync();
            }
        }

        private void timerAssistencia_Tick(object sender, EventArgs e) { IniciaSincronizacao(timerAssistencia, bwAssistencia); }
        private void timerTitulosGerencial_Tick(object sender, EventArgs e) { IniciaSincronizacao(timerTitulosGerencial, bwTitulosGerencial); }
        private void timerPedidoBling_Tick(object sender, EventArgs e) { IniciaSincronizacao(timerPedidoBling, bwPedidoBling); }
        private void timercoletapedido_Tick(object sender, EventArgs e) { IniciaSincronizacao(timercoletapedido, bwpedidoscoleta); }
        private void timerPedidos2054_Tick(object sender, EventArgs e) { IniciaSincronizacao(timerPedidos2054, bwPedidos2054); }
        private void timerpedidomonetizze_Tick(object sender, EventArgs e) { IniciaSincronizacao(timerpedidomonetizze, bwmonetizze); }

        // Each worker runs its FormSales synchronisation for the branch the user is in, holding the
        // branch's sincroniza_SALES at 'N' meanwhile, as bwmonetizze_DoWork does for its branches.
        private void Sincroniza(Action<FormSales> sincronizacao)
        {
            string empresa = BelvebexConecta.Default.CodigoEmpresa.ToString();
            string filial = BelvebexConecta.Default.CodigoFilial.ToString();
            if (!Classe.DBdml("Update sist_empresa set sincroniza_SALES = 'N' where empresa = " + empresa + " and filial = " + filial))
            {
                MessageBox.Show(Classe.DBErro, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return;
            }
            try
            {
                string ambiente_SALES = Classe.DBRetornaValor("select nvl(ambiente_SALES, 'T') from sist_empresa where empresa = " + empresa + " and filial = " + filial);
                FormSales._empresa = BelvebexConecta.Default.CodigoEmpresa;
                FormSales._filial = Convert.ToInt32(filial);
                FormSales._usuario = Convert.ToInt32(BelvebexConecta.Default.CodigoUsuario);
                FormSales.cnpj_empresa = cnpj_empresa;
                FormSales.Sessao = BelvebexConecta.Default.Sessao;
                FormSales.Classe.Sessao = BelvebexConecta.Default.Sessao;
                FormSales.ambiente = ambiente_SALES;
                FormSales.ambiente_urls(ambiente_SALES);
                sincronizacao(FormSales);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            Classe.DBdml("Update sist_empresa set sincroniza_SALES = 'S' where empresa = " + empresa + " and filial = " + filial);
        }

#if FORMSALES
        private void bwComanda_DoWork(object sender, DoWorkEventArgs e) { Sincroniza(f => f.buscar_comandas(f.cnpj_empresa)); }
        private void bwAssistencia_DoWork(object sender, DoWorkEventArgs e) { Sincroniza(f => f.envia_ordens_servicos()); }
        private void bwTitulosGerencial_DoWork(object sender, DoWorkEventArgs e) { Sincroniza(f => f.busca_titulos_receber_abertos_gerencial()); }
        private void bwPedidoBling_DoWork(object sender, DoWorkEventArgs e) { Sincroniza(f => f.buscar_pedidos_bling()); }
        private void bwpedidoscoleta_DoWork(object sender, DoWorkEventArgs e) { Sincroniza(f => f.envia_pedidos_online(f.cnpj_empresa)); }
        private void bwPedidos2054_DoWork(object sender, DoWorkEventArgs e) { Sincroniza(f => f.buscar_pedidos_online(f.cnpj_empresa)); }
#else
        private void bwComanda_DoWork(object sender, DoWorkEventArgs e) { }
        private void bwAssistencia_DoWork(object sender, DoWorkEventArgs e) { }
        private void bwTitulosGerencial_DoWork(object sender, DoWorkEventArgs e) { }
        private void bwPedidoBling_DoWork(object sender, DoWorkEventArgs e) { }
        private void bwpedidoscoleta_DoWork(object sender, DoWorkEventArgs e) { }
        private void bwPedidos2054_DoWork(object sender, DoWorkEventArgs e) { }
#endif
        private void bwConsultaPortalBelvebex_DoWork(object sender, DoWorkEventArgs e) { }

        private void bwComanda_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e) { timerComanda.Enabled = true; }
        private void bwAssistencia_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e) { timerAssistencia.Enabled = true; }
        private void bwTitulosGerencial_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e) { timerTitulosGerencial.Enabled = true; }
        private void bwPedidoBling_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e) { timerPedidoBling.Enabled = true; }
        private void bwpedidoscoleta_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e) { timercoletapedido.Enabled = true; }
        private void bwPedidos2054_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e) { timerPedidos2054.Enabled = true; }
        private void bwmonetizze_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e) { timerpedidomonetizze.Enabled = true; }
    }
}
