/*
 * Saves the current store order and can email it as a PDF. It renders the order report to a file
 * under C:\Belvebex\Pedidos, reads the recipient and sender details from Oracle, and sends the
 * file through the form's smtp client. It also moves an order's header, item and title rows to the
 * newly selected branch, checks order numbers before they are used as file names, releases the
 * designer components, and opens other programs by code. The email path depends on class fields
 * used here but set elsewhere: _empresa, _filial, _filialPedido, smtp, emailRemetente and
 * resumoEmail.
 */
using C1.Win.C1Input;
using System;
using System.Data;
using System.IO;
using System.Net.Mail;
using System.Windows.Forms;
using OracleClient = System.Data.OracleClient;

namespace Belvebex
{
    public partial class FormPedidoLoja : Form
    {
        /// <summary>
        /// The header is saved first, and the items are saved only if the header save worked. After
        /// that the user is asked whether to email the order, and the PDF, lookup and sending steps
        /// run only on Yes.
        /// </summary>
        private void btEnviaEmail_Click(object sender, EventArgs e)
        {
            this.GravarCabecalhoPedido();
            // When _cabecalhoGravado is false after the header save, nothing else happens: no
            // items are saved and no email is offered.
            if (!this._cabecalhoGravado) return;
            this.GravarPedidoItens();
            this.inserirClicado = false;
            var dialogResult = DialogResult.No;
            dialogResult = MessageBox.Show("Deseja enviar e-mail do pedido gerado?", "E-mail do Pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
            if (dialogResult == DialogResult.Yes)
            {
                // The order number becomes part of the PDF file name and of quoted report
                // parameters. For example, "12/5" is rejected here because '/' is an invalid
                // file-name character.
                if (!NumeroPedidoValidoParaRelatorio(pdNumero.Text))
                {
                    MessageBox.Show("Número de pedido inválido para geração do PDF.", "Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    return;
                }

                // With gerarPDF set, the report command gets file-destination options added. The
                // flag is set back to false once the lookups are done.
                gerarPDF = true;
                try
                {
                    // If the folder cannot be created, the user only gets a warning and the method
                    // goes on. Report output or attaching the file may then fail later.
                    if (!Directory.Exists("C:\\Belvebex\\Pedidos\\"))
                    {
                        Directory.CreateDirectory("C:\\Belvebex\\Pedidos\\");
                    }

                }
                catch
                {
                    MessageBox.Show("Não foi possível criar a pasta: C:\\Belvebex\\Pedidos\\. Favor criar manualmente", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                }

                // The path is wrapped in double quotes (character 34) so that it stays one token
                // in the parameter string. For order 1050 the value is
                // "C:\Belvebex\Pedidos\1050.pdf", quotes included.
                this.localPDF = Convert.ToChar(34) + @"C:\Belvebex\Pedidos\" + pdNumero.Text + ".pdf" + Convert.ToChar(34);
                {
                    var withBlock = Classe;
                    string sql, nomeArquivoRelatorio, emailOperador;
                    string data;
                    string razaoNome;
                    string cnpj_cliente, cnpj_emp;
                    OracleClient.OracleConnection conexao;
                    OracleClient.OracleDataAdapter adapter;
                    DataSet ds;
                    Attachment attachment;
                    string str, str1;

                    nomeArquivoRelatorio = "";
                    // define o relatório do pedido
                    sql = @"select to_char(F_SIST_VALOR_PARAMETRODEF(" + _empresa + @", " + _filial + @", 960,'rel1993.rep')) from dual ";
                    // The report module's file name is read from the database. The query calls a
                    // database function with the company, the branch, 960 and 'rel1993.rep'.
                    nomeArquivoRelatorio = withBlock.DBRetornaValor(sql);
                    // The same order number is passed as the start, the end and the single-order
                    // parameter. The branch passed here is _filialPedido, while the lookups below
                    // use _filial.
                    data = @" module='" + Classe.PathBelvebex() + nomeArquivoRelatorio + @"' USERID='" + Belvebex.Default.StringConexao + @"'  p_empresa=" + _empresa + "  p_filial=" + _filialPedido + "  p_pedido_inicial='" + pdNumero.Text + @"' p_pedido_final='" + pdNumero.Text + @"' p_pedido='" + pdNumero.Text + @"' p_login=" + BelvebexConecta.Default.CodigoUsuario + "  p_titulo_programa=" + Convert.ToChar(34) + descricaoPrograma + Convert.ToChar(34) + @" ";
                    if (gerarPDF)
                    {
                        // These options send the report to a PDF file at localPDF instead of
                        // showing it.
                        data = data + @" DESTYPE=FILE  DESFORMAT=PDF MODE=DEFAULT  PRINTJOB=NO DESNAME=" + localPDF;
                    }

                    withBlock.GeraRelatorioReports(data);

                    // busca e-mail do destinatario
                    sql = @"select a.e_mail from v_coml_cliente a, crec_titulo b where b.pedido = '" + pdNumero.Text.Replace("'", "''") + @"' and b.empresa = " + _empresa + @" and b.filial = " + _filial + @" and a.codigo = b.cliente and rownum = 1";
                    // The recipient address is the e-mail of the first client linked to this
                    // order's crec_titulo rows.
                    emailOperador = Convert.ToString(withBlock.DBRetornaValor(sql));

                    razaoNome = "";
                    cnpj_cliente = "";
                    cnpj_emp = "";
                    // The connection, adapter and DataSet are all disposed in the finally block,
                    // whether or not the query succeeds.
                    conexao = Classe.ConexaoBanco();
                    adapter = new OracleClient.OracleDataAdapter();
                    ds = new DataSet();

                    // BUSCA OS DADOS DO DESTINITARIO E DO REMETENTE PARA FAZER O ENVIO
                    adapter.SelectCommand = new OracleClient.OracleCommand(@"select a.e_mail, a.codigo cliente, a.nome, a.cpf_cnpj cnpj_cliente,  c.cnpj cnpj_emp, decode(c.fantasia, null, c.razao_social, c.fantasia) nome_emp, c.razao_social  from v_coml_cliente a, coml_pedido b, sist_empresa c  where b.pedido = :pedido  and b.empresa = " + _empresa + " and b.filial = " + _filial + " and c.empresa = b.empresa  and a.codigo = b.cliente and rownum = 1", conexao);
                    // Only the order number is bound as a parameter. The company and branch are
                    // concatenated into the SQL text.
                    adapter.SelectCommand.Parameters.AddWithValue("pedido", pdNumero.Text);

                    try
                    {
                        // Rows[0] throws when the order has no matching row. The catch then shows
                        // a warning and the method still goes on to build the email, with empty
                        // names and tax numbers.
                        adapter.Fill(ds, "Dest");
                        razaoNome = ds.Tables["Dest"].Rows[0]["nome"].ToString();
                        cnpj_cliente = ds.Tables["Dest"].Rows[0]["cnpj_cliente"].ToString();
                        string tmp = ds.Tables["Dest"].Rows[0]["nome_emp"].ToString();
                        // nomeRazaoRemetente is a class field. It is later used in the subject and
                        // body, and it keeps its old value if this line is not reached.
                        nomeRazaoRemetente = ds.Tables["Dest"].Rows[0]["razao_social"].ToString();
                        cnpj_emp = ds.Tables["Dest"].Rows[0]["cnpj_emp"].ToString();
                        // Values shorter than 12 characters are formatted with flag 1 and longer
                        // ones with flag 0. So an 11-digit CPF takes flag 1 and a 14-digit CNPJ
                        // takes flag 0.
                        if (cnpj_cliente.Length < 12)
                        {
                            cnpj_cliente = this.FormataCPFeCNPJ(cnpj_cliente, 1);
                        }
                        else
                        {
                            cnpj_cliente = this.FormataCPFeCNPJ(cnpj_cliente, 0);
                        }

                        if (cnpj_emp.Length < 12)
                        {
                            cnpj_emp = this.FormataCPFeCNPJ(cnpj_emp, 1);
                        }
                        else
                        {
                            cnpj_emp = this.FormataCPFeCNPJ(cnpj_emp, 0);
                        }
                    }
                    catch (Exception)
                    {
                        // The warning adds resumoEmail, but it does not stop sending.
                        MessageBox.Show("Não é possível o Envio de E-mails!" + "\n\n" + this.resumoEmail, "Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    }
                    finally
                    {
                        ds.Dispose();
                        adapter.Dispose();
                        conexao.Dispose();
                    }

                    // REMOVE A CRIAÇÃO DO PDF OCULTO
                    gerarPDF = false;
                    // This blocks the UI thread for five seconds so the report process has time to
                    // write the PDF.
                    System.Threading.Thread.Sleep(5000);
                    // POSTERIOR AO RELATÓRIO QUE É CHAMADO POR SEGUNDA THREAD PELA EXIBICAO
                    try
                    {
                        Cursor.Current = Cursors.WaitCursor;
                        // The message is stored in the email field and disposed in the finally
                        // block below.
                        email = new MailMessage();
                        // E-MAIL A SER ENCAMINHADO
                        if (!dadosRemetenteEmail())
                        {
                            // A false result from dadosRemetenteEmail only brings up this warning.
                            // The code still goes on to send.
                            MessageBox.Show("Não é possível o Envio de E-mails!" + "\n\n" + this.resumoEmail, "Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        }

                        email.To.Clear();
                        email.CC.Clear();
                        emailDestinatario = emailOperador;
                        // An empty recipient address is skipped, so the message may go out with no
                        // To address.
                        if (emailDestinatario != "")
                        {
                            email.To.Add(emailDestinatario);
                        }

                        // dados da mensagem
                        email.Subject = "Pedido " + pdNumero.Text + " - " + nomeRazaoRemetente;
                        email.IsBodyHtml = true;
                        email.Body = @"<font face='calibri'>Prezado (a)<br><br>Em Anexo segue Pedido de Vendas " + pdNumero.Text + " da Empresa:<br><b>" + nomeRazaoRemetente + "<br>CNPJ: " + cnpj_emp + "</b><br><br>Para a Empresa:<br><b>" + razaoNome + "<br>CNPJ: " + cnpj_cliente + @"<br><br>Att.<br><br>Departamento Comercial<br>" + nomeRazaoRemetente + @".</font>";
                        // tira o anexo caso exista
                        email.Attachments.Clear();
                        // Each of these four loops runs at most once, because of the break.
                        // Together they wait up to 20 more seconds for the PDF, and then the
                        // attachment is created anyway. If the file is missing, the constructor
                        // throws and the catch below shows the error.
                        while (!File.Exists(@"C:\Belvebex\Pedidos\" + pdNumero.Text + ".pdf"))
                        {
                            System.Threading.Thread.Sleep(5000);
                            break;
                        }

                        while (!File.Exists("C:\\Belvebex\\Pedidos\\" + pdNumero.Text + ".pdf"))
                        {
                            System.Threading.Thread.Sleep(5000);
                            break;
                        }

                        while (!File.Exists("C:\\Belvebex\\Pedidos\\" + pdNumero.Text + ".pdf"))
                        {
                            System.Threading.Thread.Sleep(5000);
                            break;
                        }

                        while (!File.Exists(@"C:\Belvebex\Pedidos\" + pdNumero.Text + ".pdf"))
                        {
                            System.Threading.Thread.Sleep(5000);
                            break;
                        }
                        attachment = new Attachment(@"C:\Belvebex\Pedidos\" + pdNumero.Text + ".pdf");

                        // add novo anexo
                        email.Attachments.Add(attachment);
                        // When the value for parameter 1084 is "S", the sender is copied and
                        // delivery notices are requested for success, failure and delay.
                        str = @" select f_sist_valor_parametrodef(" + _empresa + "," + _filial + @", 1084, 'S') from dual";
                        str1 = Classe.DBRetornaValor(str);
                        if (str1 == "S")
                        {
                            email.DeliveryNotificationOptions = DeliveryNotificationOptions.OnSuccess | DeliveryNotificationOptions.OnFailure | DeliveryNotificationOptions.Delay;
                            email.CC.Add(emailRemetente);
                        }

                        // Any exception from sending, or from an earlier step in this try, is
                        // shown to the user as its message text.
                        smtp.Send(email);
                        MessageBox.Show("E-mail do pedido enviado com sucesso!.", "Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.Message, "Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    }
                    finally
                    {
                        // Disposing the MailMessage also disposes its attachments, which releases
                        // the PDF file.
                        email.Dispose();
                        Cursor.Current = Cursors.Default;
                    }
                }
            }
        }

        /// <summary>
        /// Reloads the company and branch from BelvebexConecta, puts the company name in the title,
        /// and moves the order rows to the new branch. Any exception is swallowed without a
        /// message.
        /// </summary>
        private void CbEmpresa_SelectedValueChanged(object sender, EventArgs e)
        {
            try
            {
                _empresa = BelvebexConecta.Default.CodigoEmpresa;
                _filial = BelvebexConecta.Default.CodigoFilial;
                // BUSCA RAZAO SOCIAL
                string sql = @"Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + @" and filial = " + _filial;
                string resultado;
                resultado = this.Classe.DBRetornaValor(sql);
                // The title looks like "Name(1/2) - Versão: x.y.z.w": the fantasia name, then the
                // company and branch codes in parentheses, then the product version.
                this.Text = resultado + " - Versão: " + Application.ProductVersion.Trim();
                string strSQL = "";
                // The three updates move the header, item and title rows from _filialPedido to
                // _filial. Single quotes in the order number are doubled. Each update's failure is
                // only reported, and the later updates still run. This method does not change
                // _filialPedido.
                strSQL = "update coml_pedido set filial = " + _filial + " where empresa = " + _empresa + " and filial = " + _filialPedido + " and pedido = '" + TxtPedidoGravar.Text.Replace("'", "''") + "'";
                bool resp;
                resp = this.Classe.DBdml(strSQL);
                if (!resp)
                {
                    MessageBox.Show("Não foi possível alterar a filial");
                }

                strSQL = "update coml_pedido_itens set filial = " + _filial + " where empresa = " + _empresa + " and filial = " + _filialPedido + " and pedido = '" + TxtPedidoGravar.Text.Replace("'", "''") + "'";
                resp = this.Classe.DBdml(strSQL);
                if (!resp)
                {
                    MessageBox.Show("Não foi possível alterar a filial");
                }

                strSQL = "update coml_pedido_titulo set filial = " + _filial + " where empresa = " + _empresa + " and filial = " + _filialPedido + " and pedido = '" + TxtPedidoGravar.Text.Replace("'", "''") + "'";
                resp = this.Classe.DBdml(strSQL);
                if (!resp)
                {
                    MessageBox.Show("Não foi possível alterar a filial");
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Disposes the designer components when disposing is true, then hands off to the base
        /// Form.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Only clears the order number box; no other field is reset.
        /// </summary>
        private void btLimpaCod_Click(object sender, EventArgs e)
        {
            pdNumero.Text = "";
        }

        /// <summary>
        /// Returns true for null or empty input, because the loop has nothing to check. Otherwise
        /// it returns false at the first whitespace, apostrophe or invalid file-name character.
        /// </summary>
        private static bool NumeroPedidoValidoParaRelatorio(string numero)
        {
            char[] invalidos = Path.GetInvalidFileNameChars();
            foreach (char c in numero ?? "")
            {
                if (char.IsWhiteSpace(c) || c == '\'' || Array.IndexOf(invalidos, c) >= 0)
                {
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// Opens program "2582" through Belvebex.Default. The two handlers below do the same with
        /// "568" and "142".
        /// </summary>
        private void btProducao_Click(object sender, EventArgs e)
        {
            Belvebex.Default.ExecutaPrograma("2582");
        }

        private void btOrdemCarga_Click(object sender, EventArgs e)
        {
            Belvebex.Default.ExecutaPrograma("568");
        }

        private void btRelPedidos_Click(object sender, EventArgs e)
        {
            Belvebex.Default.ExecutaPrograma("142");
        }
    }
}
