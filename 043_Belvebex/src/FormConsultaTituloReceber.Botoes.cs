using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Mail;
using System.Threading;
using System.Windows.Forms;

namespace Belvebex
{
    partial class FormConsultaTituloReceber
    {
        public void atualizaGrid()
        {
            AlimentaDropDown();
            try
            {
                valorTitulo = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 8].ToString());
            }
            catch
            {
                valorTitulo = 0;
            }
            VerificaGravacao();
            try
            {
                ds.Tables["Titulos"].Clear();
            }
            catch
            {
            }
            PreencheTitulo(TxtFiltroTitulo.Text);
            MostrarPagtos();
        }

        private void TxtFiltroTitulo_TextChanged(object sender, EventArgs e)
        {
        }

        private void btNovoTitulo_Click(object sender, EventArgs e)
        {
            Belvebex.Default.ExecutaPrograma("766");
        }

        private void btBaixarTitulo_Click(object sender, EventArgs e)
        {
            try
            {
                Belvebex.Default.titulo_723 = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
                Belvebex.Default.filial_723 = Convert.ToInt32(c1TDBGridTitulos[c1TDBGridTitulos.Row, 0].ToString());
            }
            catch
            {
            }
            Belvebex.Default.ExecutaPrograma("723");
        }

        private void btRelatCustos_Click(object sender, EventArgs e)
        {
            Belvebex.Default.ExecutaPrograma("1097");
        }

        private void txtContaCusto_Validating(object sender, CancelEventArgs e)
        {
            try
            {
                if (txtContaCusto.Text.Length > 0)
                {
                    cbContaCusto.SelectedValue = txtContaCusto.Text;
                    if (cbContaCusto.Text.Length == 0)
                    {
                        MessageBox.Show("Código de conta de custo não existe.");
                        cbContaCusto.SelectedValue = "-1";
                        txtContaCusto.Text = "";
                    }
                }
            }
            catch
            {
            }
        }

        private void cbContaCusto_Close(object sender, EventArgs e)
        {
            if (cbContaCusto.SelectedValue.ToString() == "-1")
            {
                txtContaCusto.Text = "";
                return;
            }
            txtContaCusto.Text = cbContaCusto.SelectedValue.ToString();
        }

        private void btRelatTitulos_Click(object sender, EventArgs e)
        {
            Belvebex.Default.ExecutaPrograma("952");
        }

        private void cbCartas_Click(object sender, EventArgs e)
        {
            Belvebex.Default.ExecutaPrograma("1047");
        }

        private void btContatoCobranca_Click(object sender, EventArgs e)
        {
            string titulo = c1TDBGridTitulos[c1TDBGridTitulos.Row, 1].ToString();
            _filial.ToString();
            DialogResult resposta = DialogResult.No;
            if (c1TDBGridTitulos.Col == 1 && titulo.Length > 0)
            {
                resposta = MessageBox.Show("Consultar cadastro de contato de cobranças? ", "Titulo a Receber: " + titulo, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (resposta == DialogResult.Yes)
                {
                    try
                    {
                        string caminhoForm = "";
                        string tituloPrograma = "";
                        string conexaoUsuario = Classe.DBUsuario + "/" + Classe.DBSenha + "@" + Classe.DBBanco;
                        string programa = "1577";
                        string sql = "SELECT b.path, b.titulo, to_char(b.tipo_programa)  from sist_perfil_programas a, sist_programas b, sist_consulti_modulos c, sist_usuario d where a.programa = " + programa +
                                     " and a.perfil = d.perfil_acesso  and d.codigo = :p_usuario" +
                                     " and a.programa = b.codigo  and ((:p_cnpj" +
                                     " = '00000000000000')  or (b.tipo_negocio = 0 or b.tipo_negocio = :p_tipo_negocio" +
                                     ")) and b.modulo_05 = c.modulo ";
                        OracleConnection conexao = Classe.ConexaoBanco();
                        OracleCommand comando = Classe.ConexaoComando(sql);
                        comando.Connection = conexao;
                        comando.CommandType = CommandType.Text;
                        comando.Parameters.AddWithValue(":p_usuario", BelvebexConecta.Default.CodigoUsuario);
                        comando.Parameters.AddWithValue(":p_cnpj", BelvebexConecta.Default.CnpjContrato);
                        comando.Parameters.AddWithValue(":p_tipo_negocio", BelvebexConecta.Default.TipoNegocio);
                        try
                        {
                            try
                            {
                                conexao.Open();
                                OracleDataReader leitor = Classe.DBReader();
                                leitor = comando.ExecuteReader();
                                while (leitor.Read())
                                {
                                    caminhoForm = leitor.GetString(0);
                                    tituloPrograma = leitor.GetString(1);
                                    leitor.GetString(2);
                                    tituloPrograma = tituloPrograma + " [" + programa.PadLeft(4, '0') + "]";
                                }
                            }
                            catch (Exception ex)
                            {
                                comando.Dispose();
                                conexao.Close();
                                conexao.Dispose();
                                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                                return;
                            }
                        }
                        finally
                        {
                            comando.Dispose();
                            conexao.Close();
                            conexao.Dispose();
                        }
                        comando.Dispose();
                        conexao.Close();
                        conexao.Dispose();

                        string executavel = "ifrun60.exe";
                        caminhoForm = "form_transicao.fmx";
                        string argumentos = Classe.PathBelvebex() + caminhoForm + " " + conexaoUsuario +
                                            " p_ip='" + Classe.EnderecoIP() +
                                            "' p_terminal='" + Environment.MachineName +
                                            "' P_PROGRAMA=" + programa +
                                            " p_empresa=" + BelvebexConecta.Default.CodigoEmpresa +
                                            " p_filial=" + _filial +
                                            " p_login=" + BelvebexConecta.Default.CodigoUsuario +
                                            " p_titulo=" + Convert.ToChar(34) + titulo.Replace("\"", "") + Convert.ToChar(34) +
                                            " p_sessao=" + Convert.ToChar(34) + BelvebexConecta.Default.Sessao + Convert.ToChar(34);
                        Process.Start(executavel, argumentos);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    }
                }
            }
        }

        private void btBoletos_Click(object sender, EventArgs e)
        {
            geradoboleto = true;
            int contaBanco = 0;
            int filialConta = 0;
            for (int linha = 0; linha <= ds.Tables["Titulos"].Rows.Count - 1; linha++)
            {
                int empresa = 0;
                int filial = 0;
                string situacaoBoleto = "";
                string titulo = "";
                string cliente = "";
                try
                {
                    empresa = Convert.ToInt32(c1TDBGridTitulos[linha, 86].ToString());
                    filial = Convert.ToInt32(c1TDBGridTitulos[linha, 0].ToString());
                    situacaoBoleto = c1TDBGridTitulos[linha, 12].ToString();
                    titulo = c1TDBGridTitulos[linha, 1].ToString();
                    cliente = c1TDBGridTitulos[linha, 7].ToString();
                }
                catch
                {
                }

                if (situacaoBoleto != "Gerar")
                    continue;

                FormGrade formGrade = new FormGrade();
                formGrade.sql = "select codigo, nome descricao, Filial from cont_conta_banco where empresa = " + empresa + " and cnb <> 0  and data_inativo is null";
                formGrade.Sessao = Classe.Sessao;
                formGrade._empresa = empresa;
                formGrade._filial = filial;
                if (contaBanco == 0)
                {
                    formGrade.ShowDialog();
                }
                if (formGrade.Erros)
                {
                    formGrade.Dispose();
                    MessageBox.Show("Nenhuma conta selecionada");
                    continue;
                }
                if (contaBanco == 0)
                {
                    if (formGrade._codigoSelecionado.Length == 0)
                    {
                        MessageBox.Show("Nenhuma conta selecionada");
                        return;
                    }
                    contaBanco = Convert.ToInt32(formGrade._codigoSelecionado);
                    filialConta = formGrade._filialSelecionada;
                }
                if (contaBanco == 0)
                {
                    MessageBox.Show("Nenhuma conta selecionada");
                    continue;
                }

                string dataHora = Classe.DBRetornaValor("select to_char(sysdate,'DDMMYYHH24MISSSSS') FROM DUAL");
                FormBoleto formBoleto = new FormBoleto();
                formBoleto._contaCorrente = contaBanco;
                formBoleto._filialConta = filialConta;
                formBoleto._empresa = empresa;
                formBoleto._filial = filial;
                formBoleto.tituloAvulso = titulo;
                formBoleto.Sessao = Classe.Sessao;
                formBoleto._codigoUsuario = BelvebexConecta.Default.CodigoUsuario;
                formBoleto.StringConexao = Belvebex.Default.StringConexao;
                formBoleto.tituloPrograma = "Impressão de boletos";
                DialogResult resposta = DialogResult.No;
                resposta = MessageBox.Show("Deseja visualizar o boleto gerado? Titulo: " + titulo + "\n\nCaso desejar enviar por email direto sem visualizar, clique em não.", "Gerar boleto", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (resposta == DialogResult.Yes)
                {
                    formBoleto.gerarPDF = false;
                }
                else
                {
                    formBoleto.gerarPDF = true;
                }
                formBoleto.localPDF = Classe.PathBelvebex() + "Relatorios\\Boleto" + dataHora + ".pdf";
                formBoleto.ImprimeBackground();
                formGrade.Dispose();

                if (!formBoleto.gerarPDF)
                    continue;

                DialogResult respostaEmail = DialogResult.No;
                respostaEmail = MessageBox.Show("Aguarde a impressão do PDF, e após caso desejar enviar e-mail do boleto, clique em SIM ", "E-mail do boleto", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                if (respostaEmail != DialogResult.Yes)
                    continue;

                string arquivoPdf = Classe.PathBelvebex() + "Relatorios\\Boleto" + dataHora + ".pdf";
                string sqlEmail = "select nvl(a.email_pagar, a.e_mail)  from v_coml_cliente a  where a.codigo = '" + cliente.Replace("'", "''") + "'";
                string emailCliente = Convert.ToString(Classe.DBRetornaValor(sqlEmail));
                string razaoEmpresa = "";
                string nomeCliente = "";
                string cnpjCliente = "";
                string cnpjEmpresa = "";
                OracleConnection conexao = Classe.ConexaoBanco();
                OracleDataAdapter adapter = new OracleDataAdapter();
                DataSet dsDestino = new DataSet();
                adapter.SelectCommand = new OracleCommand("select nvl(a.email_pagar, a.e_mail) e_mail, a.codigo cliente, a.nome, a.cpf_cnpj cnpj_cliente,  c.cnpj cnpj_emp, decode(c.fantasia, null, c.razao_social, c.fantasia) nome_emp, c.razao_social  from v_coml_cliente a, sist_empresa c  where c.empresa = " + empresa + " and c.filial = " + filial + " and a.codigo = :p_cliente", conexao);
                adapter.SelectCommand.Parameters.AddWithValue(":p_cliente", cliente);
                try
                {
                    adapter.Fill(dsDestino, "Dest");
                    nomeCliente = dsDestino.Tables["Dest"].Rows[0]["nome"].ToString();
                    cnpjCliente = dsDestino.Tables["Dest"].Rows[0]["cnpj_cliente"].ToString();
                    dsDestino.Tables["Dest"].Rows[0]["nome_emp"].ToString();
                    razaoEmpresa = dsDestino.Tables["Dest"].Rows[0]["razao_social"].ToString();
                    cnpjEmpresa = dsDestino.Tables["Dest"].Rows[0]["cnpj_emp"].ToString();
                    if (cnpjCliente.Length < 12)
                    {
                        cnpjCliente = FormataCPFeCNPJ(cnpjCliente, 1);
                    }
                    else
                    {
                        cnpjCliente = FormataCPFeCNPJ(cnpjCliente, 0);
                    }
                    if (cnpjEmpresa.Length < 12)
                    {
                        cnpjEmpresa = FormataCPFeCNPJ(cnpjEmpresa, 1);
                    }
                    else
                    {
                        cnpjEmpresa = FormataCPFeCNPJ(cnpjEmpresa, 0);
                    }
                }
                catch
                {
                    return;
                }
                finally
                {
                    dsDestino.Dispose();
                    adapter.Dispose();
                    conexao.Dispose();
                }

                Thread.Sleep(5000);
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12;
                try
                {
                    try
                    {
                        Cursor.Current = Cursors.WaitCursor;
                        email = new MailMessage();
                        if (!dadosRemetenteEmail())
                        {
                            MessageBox.Show("Não é possível o Envio de E-mails!\n\n" + resumoEmail, "Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                            return;
                        }
                        email.To.Clear();
                        email.CC.Clear();
                        emailDestinatario = emailCliente;
                        if (emailDestinatario != "")
                        {
                            email.To.Add(emailDestinatario);
                        }
                        email.Subject = "Boleto " + razaoEmpresa;
                        email.IsBodyHtml = true;
                        email.Body = "<font face='calibri'>Prezado (a)<br><br>Em Anexo segue Boleto da Empresa:<br><b>" + razaoEmpresa +
                                     "<br>CNPJ: " + cnpjEmpresa +
                                     "</b><br><br>Para a Empresa:<br><b>" + nomeCliente +
                                     "<br>CNPJ: " + cnpjCliente +
                                     "<br><br>Att.<br><br>Departamento Financeiro<br>" + razaoEmpresa +
                                     "<br><br>EVITE FRAUDE!<br><br>Antes de  efetuar o pagamento certifique-se de que o beneficiario do boleto é " + razaoEmpresa +
                                     " portador do CNPJ " + cnpjEmpresa +
                                     ".<br>Havendo divergência, não efetue o pagamento, e acione a nossa empresa de sua localidade para a devida análise..</font>";
                        email.Attachments.Clear();
                        if (!File.Exists(arquivoPdf))
                        {
                            Thread.Sleep(5000);
                        }
                        if (!File.Exists(arquivoPdf))
                        {
                            Thread.Sleep(5000);
                        }
                        if (!File.Exists(arquivoPdf))
                        {
                            Thread.Sleep(5000);
                        }
                        if (!File.Exists(arquivoPdf))
                        {
                            Thread.Sleep(5000);
                        }
                        Attachment anexo = new Attachment(arquivoPdf);
                        email.Attachments.Add(anexo);
                        string sqlParametro = " select f_sist_valor_parametrodef(" + empresa + "," + filial + ", 1084, 'N') from dual";
                        string enviaConfirmacao = Classe.DBRetornaValor(sqlParametro);
                        if (enviaConfirmacao == "S")
                        {
                            email.DeliveryNotificationOptions = DeliveryNotificationOptions.OnSuccess | DeliveryNotificationOptions.OnFailure | DeliveryNotificationOptions.Delay;
                            email.CC.Add(emailRemetente);
                        }
                        email.Headers.Add("Disposition-Notification-To", emailRemetente);
                        smtp.Send(email);
                        MessageBox.Show("E-mail do boleto " + titulo + " enviado com sucesso!.", "Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.Message, "Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    }
                }
                finally
                {
                    email.Dispose();
                    Cursor.Current = Cursors.Default;
                }
            }

            AlimentaDropDown();
            try
            {
                valorTitulo = Convert.ToDouble(c1TDBGridTitulos[c1TDBGridTitulos.Row, 8].ToString());
            }
            catch
            {
                valorTitulo = 0;
            }
            VerificaGravacao();
            try
            {
                ds.Tables["Titulos"].Clear();
            }
            catch
            {
            }
            PreencheTitulo(TxtFiltroTitulo.Text);
            MostrarPagtos();
            geradoboleto = false;
        }

        private string FormataCPFeCNPJ(string Dado, int Tipo)
        {
            string retorno;
            try
            {
                if (Tipo == 0)
                {
                    retorno = string.Format("{0}.{1}.{2}/{3}-{4}",
                        Dado.Substring(0, 2),
                        Dado.Substring(2, 3),
                        Dado.Substring(5, 3),
                        Dado.Substring(8, 4),
                        Dado.Substring(12, 2));
                }
                else
                {
                    retorno = string.Format("{0}.{1}.{2}-{3}",
                        Dado.Substring(0, 3),
                        Dado.Substring(3, 3),
                        Dado.Substring(6, 3),
                        Dado.Substring(9, 2));
                }
            }
            catch
            {
                retorno = "Não foi possível formatar o CNPJ";
            }
            return retorno;
        }

        private bool dadosRemetenteEmail()
        {
            Classe.Sessao = Sessao;
            OracleConnection conexao = Classe.ConexaoBanco();
            OracleDataAdapter daRemetente = new OracleDataAdapter();
            OracleDataAdapter daEmpresa = new OracleDataAdapter();
            DataSet dsEmail = new DataSet();
            daRemetente.SelectCommand = new OracleCommand("SELECT a.email email, b.usuario_email login, b.senha_email senha, b.smtp_email smtp, b.ssl_email ssl, b.porta_smtp porta FROM sist_usuario a, sist_chat_contatos b WHERE a.codigo = :p_usuario AND a.email = b.contato ", conexao);
            daEmpresa.SelectCommand = new OracleCommand("SELECT razao_social, fantasia, cnpj, ddd_fone ddd, fone FROM sist_empresa WHERE empresa = :p_empresa AND filial = :p_filial ", conexao);
            try
            {
                daRemetente.SelectCommand.Parameters.Add(":p_usuario", OracleType.Number, 7).Value = Convert.ToInt32(BelvebexConecta.Default.CodigoUsuario);
                daEmpresa.SelectCommand.Parameters.Add(":p_empresa", OracleType.Number, 3).Value = _empresa;
                daEmpresa.SelectCommand.Parameters.Add(":p_filial", OracleType.Number, 3).Value = _filial;
                daRemetente.Fill(dsEmail, "Remetente");
                daEmpresa.Fill(dsEmail, "Empresa");
                emailRemetente = dsEmail.Tables["Remetente"].Rows[0]["email"].ToString();
                loginEmail = dsEmail.Tables["Remetente"].Rows[0]["login"].ToString();
                senhaEmail = dsEmail.Tables["Remetente"].Rows[0]["senha"].ToString();
                hostEmail = dsEmail.Tables["Remetente"].Rows[0]["smtp"].ToString();
                segurancaEmail = dsEmail.Tables["Remetente"].Rows[0]["ssl"].ToString();
                portaEmail = dsEmail.Tables["Remetente"].Rows[0]["porta"].ToString();
                nomeRazaoRemetente = dsEmail.Tables["Empresa"].Rows[0]["razao_social"].ToString();
                nomeFantasiaRemetente = dsEmail.Tables["Empresa"].Rows[0]["fantasia"].ToString();
                cnpjEmpresaRemetente = dsEmail.Tables["Empresa"].Rows[0]["cnpj"].ToString();
                if (cnpjEmpresaRemetente.Length < 12)
                {
                    cnpjEmpresaRemetente = FormataCPFeCNPJ(cnpjEmpresaRemetente, 1);
                }
                else
                {
                    cnpjEmpresaRemetente = FormataCPFeCNPJ(cnpjEmpresaRemetente, 0);
                }
                foneEmpresaRemetente = "(" + dsEmail.Tables["Empresa"].Rows[0]["ddd"] + ") " + dsEmail.Tables["Empresa"].Rows[0]["fone"];

                if (hostEmail != "")
                {
                    smtp.Host = hostEmail;
                }
                else
                {
                    resumoEmail = "Endereço do Host SMTP não definido. Informe os dados de E-mail no cadastro de chat.";
                    return false;
                }
                if (portaEmail != "")
                {
                    smtp.Port = Convert.ToInt32(portaEmail);
                }
                else
                {
                    smtp.Port = 25;
                }
                if (segurancaEmail != "")
                {
                    if (segurancaEmail == "S")
                    {
                        smtp.EnableSsl = true;
                    }
                    else
                    {
                        smtp.EnableSsl = false;
                    }
                }
                else
                {
                    resumoEmail = "Segurança do E-mail (SSL) não definida. Informe os dados de E-mail no cadastro de chat.";
                    return false;
                }
                if (emailRemetente != "")
                {
                    email.From = new MailAddress(emailRemetente);
                }
                else
                {
                    resumoEmail = "Endereço de E-mail do Remetente não definido. Informe os dados de E-mail no cadastro de chat.";
                    return false;
                }
                if (loginEmail != "" && senhaEmail != "")
                {
                    smtp.Credentials = new NetworkCredential(loginEmail, senhaEmail);
                }
                else
                {
                    resumoEmail = "Login e Senha do Remetente não definidos. Informe os dados de E-mail no cadastro de chat.";
                    return false;
                }
                return true;
            }
            catch (Exception ex)
            {
                resumoEmail = "Não foi possível obter os dados do remetente do E-mail.\n" + ex.Message;
                return false;
            }
            finally
            {
                dsEmail.Dispose();
                daRemetente.Dispose();
                daEmpresa.Dispose();
                conexao.Dispose();
            }
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
