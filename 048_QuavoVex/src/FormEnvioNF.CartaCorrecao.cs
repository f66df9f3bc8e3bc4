/*
 * Sends and prints electronic correction letters (CC-e) for invoices from this form. btnCCE_Click
 * takes a note and series from FormCCe and loads the letter through the pkgnfe.nfe_cce cursor. It
 * branches on the row's situacao and submits the letter through util2G.EnviaCCe2G. On status 135
 * it writes the protocol and the returned XML into FISC_CARTA_CORRECAO_ELETRONICA and can e-mail
 * the letter. geraXmlCCe reads the stored XML back, saves it under _pastaNFE and mails it, using
 * the email field and the sender and recipient fields set just before it. c1Button1_Click repeats
 * the lookup and starts an external report runner for letters at situacao 9, and failures in both
 * flows are listed in _formErroNF's summary grid.
 */
using System;
using System.Data;
using System.IO;
using System.Windows.Forms;
using System.Data.OracleClient;
using System.Net.Mail;
using ICSharpCode.SharpZipLib.Zip;
using ClasseBelvebex;
using System.Text;
using C1.Win.C1FlexGrid;
using NFe_Util_2G;
namespace QuavoVex
{
    public partial class FormEnvioNF : System.Windows.Forms.Form
    {
        #region .: Procedimentos :.
        private void btnCCE_Click(object sender, EventArgs e)
        {
            FormCCe frm = new FormCCe(this);
            frm.StartPosition = FormStartPosition.CenterScreen;
            frm.ShowDialog();
            // When flagRetornoCanc is false, the dialog is disposed and the method ends before any
            // database work.
            if (frm.flagRetornoCanc == false)
            {
                frm.Dispose();
                return;
            }
            // A new error form is created on each click and its grid is prepared here, because the
            // later failure paths call dadosGradeResumo and ShowDialog on it.
            _formErroNF = new FormErroNF(this);
            _formErroNF.paramentros(_empresa, _filial,
                                    Convert.ToInt32(_usuarioAmbiente), _sessaoAmbiente);
            _formErroNF.montaGradeResumo();

            // These locals receive the ref outputs of EnviaCCe2G further down: the return file
            // name, the failing field, the status code, the reason text, the protocol number and
            // cStat.
            string nomeArquivoRetorno = "";
            string stringCampo = "";
            int statusCode = 0;
            string reason = string.Empty;
            string chaveAcesso = string.Empty;
            string cStat = string.Empty;
            string protocolo = string.Empty;

            string nomeNotaFiscal = string.Empty;
            string serie = frm.Serie;
            string dataProcessamento = string.Empty;
            string cnpj = string.Empty;
            int notaFiscal = frm.notaFiscal;
            string stringJustificativa = string.Empty;
            // qtdDias holds the numero_correcao column read below. It is passed to EnviaCCe2G and
            // picks the row in both UPDATE statements.
            int qtdDias = 0;

            // The dialog's values were copied into locals above, so the dialog can be disposed
            // before the database round trip.
            frm.Dispose(); 

            Classe.Sessao = _sessaoAmbiente;
            OracleConnection conn = Classe.ConexaoBanco();
            // pkgnfe.nfe_cce returns the letter data through the cur_nfe_cce ref cursor, and the
            // reader below uses only its first row.
            OracleCommand cmd = Classe.ConexaoComando("pkgnfe.nfe_cce");
            cmd.Connection = conn;
            cmd.CommandType = CommandType.StoredProcedure;
            cmd.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
            cmd.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
            cmd.Parameters.Add("p_nota_fiscal", OracleType.Number, 8).Value = notaFiscal;
            cmd.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = serie;
            cmd.Parameters.Add("cur_nfe_cce", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;
                conn.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = cmd.ExecuteReader();
                // If the cursor is empty, the column reads below throw, and the catch reports the
                // failure in the error grid.
                dr.Read();

                chaveAcesso = dr["chave_nfe"].ToString();
                stringJustificativa = dr["descricao"].ToString();
                // The event time comes from the local clock minus five minutes, formatted as
                // yyyy/MM/dd HH:mm:ss; it is not read from the row.
                dataProcessamento = DateTime.Now.AddMinutes(-5).ToString("yyyy/MM/dd HH:mm:ss");
                // Convert.ToInt32 throws on an empty or non-numeric value, which also ends in the
                // catch below.
                qtdDias = Convert.ToInt32(dr["numero_correcao"].ToString());
                nomeNotaFiscal = dr["NOTA_FISCAL"].ToString();
                int situacao = Convert.ToInt32(dr["situacao"].ToString());
                cnpj = dr["CNPJ"].ToString();

                // situacao picks the path. A value of 9 is treated as a letter already sent and
                // only offers to re-mail its XML. A value of 0 continues to sending, and any other
                // value stops with an error. The returns inside this switch still run the finally
                // block, so the command and connection are released.
                switch (situacao)
                {
                    case 9:
                        DialogResult envioAutomatico = DialogResult.No;
                        envioAutomatico = MessageBox.Show("Carta de correção já enviada para esta nota! Deseja enviar o XML da CCe para o cliente?", "NFe Belvebex", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                        if (envioAutomatico == DialogResult.Yes)
                        {
                            // The trailing backslash makes caminho a folder path. The folder is
                            // created when missing, and the click ends if creating it fails.
                            string caminho = _pastaNFE + "\\";
                            try
                            {
                                if (!Directory.Exists(caminho))
                                    Directory.CreateDirectory(caminho);
                            }
                            catch
                            {
                                MessageBox.Show("Não foi possível criar a pasta: " + _pastaNFE + ".\nFavor criar manualmente.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                                return;
                            }

                            // Each send gets a new MailMessage. dadosRemetenteEmail and then
                            // dadosDestinatarioEmail must both return true before geraXmlCCe reads
                            // the stored XML and sends it. The prefixes 1.2, 1.1 and 1.0 in the
                            // messages show which of these three steps returned false.
                            email = new MailMessage(); 
                            if (dadosRemetenteEmail())
                            {
                                if (dadosDestinatarioEmail(nomeNotaFiscal, serie))
                                {
                                    if (!geraXmlCCe(nomeNotaFiscal, serie, caminho))
                                        MessageBox.Show("1.0 Erro ao enviar XML da carta de correção.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                    else
                                           MessageBox.Show("E-mail da carta de correção enviado com sucesso!.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                }
                                else
                                    MessageBox.Show("1.1 Erro ao enviar XML da carta de correção.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            }
                            else
                                MessageBox.Show("1.2 Erro ao enviar XML da carta de correção.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);

                        }
                        return;
                    case 0:
                        break;
                    default:
                        MessageBox.Show("Esta nota não está com situação normal, não pode ser enviado carta de correção.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return;
                }
            }
            catch (Exception ex)
            {
                cmd.Dispose();
                conn.Close();
                conn.Dispose();
                System.Windows.Forms.MessageBox.Show("Não foi possível Recuperar os dados da nota para envio da carta de correção. ", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                // The exception text goes to the error grid together with the note and series, and
                // the grid is then shown modally.
                _formErroNF.dadosGradeResumo(notaFiscal, serie, "Carta de correção: Não foi possivel Fazer a leitura da informações da carta de correção.", ex.Message, string.Empty);
                _formErroNF.ShowDialog();
                return;
            }
            finally
            {
                // This block runs on the normal path and on every return above, releasing the
                // command and connection and restoring the default cursor.
                cmd.Dispose();
                conn.Close();
                conn.Dispose();
                System.Windows.Forms.Cursor.Current = Cursors.Default;
            }
            // The certificate name is looked up for the CNPJ read from the row and kept in
            // _nomeCertificadoEmpresa. An empty result stops the method before anything is sent.
            _nomeCertificadoEmpresa = nomeCertificado(_nomeCertificadoEmpresa, cnpj);
            if (_nomeCertificadoEmpresa == string.Empty)
            {
                MessageBox.Show("Não foi possível realizar o envio por falta de um Certificado válido!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }

            // EnviaCCe2G sends the correction event built from the access key, the descricao text,
            // the numero_correcao value and the event time. Its results come back through the ref
            // arguments, and the returned string is what is later written to xml_cce.
            string result = util2G.EnviaCCe2G(_siglaWS, _tipoAmbiente, _nomeCertificadoEmpresa, "1.00", ref nomeArquivoRetorno, ref stringCampo, ref statusCode, ref reason, chaveAcesso, stringJustificativa, 1, qtdDias, dataProcessamento, ref protocolo, ref cStat, _proxy, _usuario, _senha, _licenca_biblioteca);


            // Only statusCode 135 is handled as accepted. Every other code goes to the else
            // branch, which saves the reply and lists stringCampo and reason in the error grid.
            if (statusCode == 135)
            {
                OracleConnection conecta = Classe.ConexaoBanco();
                conecta.Open();
                OracleCommand cmdConsultaNF = conecta.CreateCommand();
                // cStat is parsed as a date-time. The T between the date and the time is replaced
                // by a space before Convert.ToDateTime, which parses with the current culture.
                DateTime dtProtocolo = Convert.ToDateTime(cStat.Replace("T", " "));
                try
                {
                    // Marks the letter row as situacao 9 and stores the protocol, its date and the
                    // return file name. The row is matched by empresa, filial, note, series and
                    // numero_correcao, so on a note with several letters only this one changes.
                    cmdConsultaNF.CommandText = "UPDATE FISC_CARTA_CORRECAO_ELETRONICA " +
                    " SET numero_protocolo = :p_protocolo, " +
                    " data_protocolo = :p_data_cce, " +
                    " XML_retorno = :p_msgDados, " +
                    " situacao = 9 " +
                    " WHERE empresa = " + _empresa + " AND filial =  " + _filial +
                    " AND nota_fiscal = :p_nota_fiscal And serie = :p_serie and numero_correcao = :p_numero_correcao";
                    cmdConsultaNF.Parameters.Add(":p_protocolo", OracleType.VarChar).Value = protocolo;
                    cmdConsultaNF.Parameters.Add(":p_msgDados", OracleType.VarChar).Value = nomeArquivoRetorno;
                    cmdConsultaNF.Parameters.Add(":p_data_cce", OracleType.DateTime).Value = dtProtocolo;
                    cmdConsultaNF.Parameters.Add(":p_nota_fiscal", OracleType.VarChar).Value = notaFiscal;
                    cmdConsultaNF.Parameters.Add(":p_serie", OracleType.VarChar).Value = serie;
                    cmdConsultaNF.Parameters.Add(":p_numero_correcao", OracleType.VarChar).Value = qtdDias;
                    cmdConsultaNF.ExecuteNonQuery();
                    cmdConsultaNF.Parameters.Clear();
                }
                catch (Exception ex)
                {
                    // A failed update is reported, but execution continues to the XML step below.
                    MessageBox.Show(ex.Message + "Não foi possível efetuar a atualização da nota fiscal na base de dados.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    _formErroNF.dadosGradeResumo(notaFiscal, serie, "Carta Correção NFe: Não foi possível efetuar a atualização da nota fiscal na base de dados.", ex.Message, string.Empty);
                    _formErroNF.ShowDialog();
                }
                finally
                {
                    cmdConsultaNF.Dispose();
                    conecta.Close();
                    conecta.Dispose();
                }


                // The returned XML goes into the xml_cce CLOB on a second connection with its own
                // transaction, separate from the UPDATE above.
                try
                {
                    Classe.Sessao = _sessaoAmbiente;
                    OracleConnection conectXML = Classe.ConexaoBanco();
                    OracleCommand cmdClob = new OracleCommand();
                    // Clob
                    OracleLob tempLob = null;

                    try
                    {
                        conectXML.Open();
                        cmdClob = conectXML.CreateCommand();
                        OracleTransaction txn = conectXML.BeginTransaction();
                        cmdClob.Transaction = txn;
                        // A temporary CLOB is created in PL/SQL and returned as an output
                        // parameter. It belongs to this session, so the UPDATE that stores it runs
                        // on the same connection and transaction.
                        cmdClob.CommandText = "declare xx clob; begin dbms_lob.createtemporary(xx, false, 0); :tempclob := xx;   end;";
                        cmdClob.Parameters.Add(new OracleParameter("tempclob", OracleType.Clob)).Direction = ParameterDirection.Output;
                        cmdClob.ExecuteNonQuery();



                        // System.Data.OracleClient writes CLOB data as UTF-16 bytes, so the text
                        // is encoded with Encoding.Unicode; for example, a 1,000-character XML
                        // becomes 2,000 bytes. BeginBatch and EndBatch wrap the write in a single
                        // open and close of the LOB.
                        byte[] bArray = System.Text.Encoding.Unicode.GetBytes(result);
                        tempLob = (OracleLob)cmdClob.Parameters[0].Value;
                        tempLob.BeginBatch(OracleLobOpenMode.ReadWrite);
                        tempLob.Write(bArray, 0, bArray.Length);
                        tempLob.EndBatch();

                        // Parameters are cleared so the tempclob output parameter is not bound
                        // again to the UPDATE.
                        cmdClob.Parameters.Clear();

                        cmdClob.CommandType = CommandType.Text;
                        cmdClob.CommandText = "UPDATE FISC_CARTA_CORRECAO_ELETRONICA " +
                        " SET xml_cce = :clb " +
                        " WHERE empresa = " + _empresa + " AND filial =  " + _filial +
                        " AND nota_fiscal = :p_nota_fiscal And serie = :p_serie and numero_correcao = :p_numero_correcao";
                        cmdClob.Parameters.Add(":p_nota_fiscal", OracleType.VarChar).Value = notaFiscal;
                        cmdClob.Parameters.Add(":p_serie", OracleType.VarChar).Value = serie;
                        cmdClob.Parameters.Add(":p_numero_correcao", OracleType.VarChar).Value = qtdDias;
                        // The filled temporary LOB is bound as the new xml_cce value.
                        cmdClob.Parameters.Add(new OracleParameter("clb", OracleType.Clob)).Value = tempLob;

                        try
                        {
                            cmdClob.ExecuteNonQuery();
                            txn.Commit();
                        }
                        catch (OracleException ex)
                        {
                            // The wrapper is a plain Exception, not an OracleException, so it
                            // passes the OracleException catch below and is reported by the outer
                            // catch with the wrapper's message.
                            throw new Exception("Erro na atualização do xml na carta de correção ", ex);
                        }
                        finally
                        {
                            cmdClob.Dispose();
                            txn.Dispose();
                            conectXML.Close();
                        }
                    }
                    catch (OracleException ex)
                    {
                        MessageBox.Show(ex.Message + "Não foi possível efetuar a atualização da nota fiscal na base de dados.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        _formErroNF.dadosGradeResumo(notaFiscal, serie, "Carta Correção NFe: Não foi possível efetuar a atualização da nota fiscal na base de dados.", ex.Message, string.Empty);
                        _formErroNF.ShowDialog();
                    }
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message + "Não foi possível efetuar a atualização da nota fiscal na base de dados.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    _formErroNF.dadosGradeResumo(notaFiscal, serie, "Carta Correção NFe: Não foi possível efetuar a atualização da nota fiscal na base de dados.", ex.Message, string.Empty);
                    _formErroNF.ShowDialog();
                }

                // This message and the e-mail offer follow whenever statusCode was 135. Failures
                // in the two updates above have already been shown through the error grid by this
                // point.
                MessageBox.Show("Carta correção enviada com sucesso!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);


                DialogResult envioAuto = DialogResult.No;
                envioAuto = MessageBox.Show("Deseja enviar o XML da CCe para o cliente?", "NFe Belvebex", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                if (envioAuto == DialogResult.Yes)
                {
                    // This is the same e-mail sequence as in the situacao 9 branch: folder check,
                    // sender data, recipient data, then geraXmlCCe, which reads back the xml_cce
                    // just stored.
                    string caminho = _pastaNFE + "\\";
                    try
                    {
                        if (!Directory.Exists(caminho))
                            Directory.CreateDirectory(caminho);
                    }
                    catch
                    {
                        MessageBox.Show("Não foi possível criar a pasta: " + _pastaNFE + ".\nFavor criar manualmente.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Warning);

                        return;
                    }
                    email = new MailMessage();
                    if (dadosRemetenteEmail())
                    {
                        if (dadosDestinatarioEmail(nomeNotaFiscal, serie))
                        {
                            if (!geraXmlCCe(nomeNotaFiscal, serie, caminho))
                                MessageBox.Show("1.0 Erro ao enviar XML da carta de correção.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            else
                                MessageBox.Show("E-mail da carta de correção enviado com sucesso!.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                        else
                            MessageBox.Show("1.1 Erro ao enviar XML da carta de correção.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                    else
                        MessageBox.Show("1.2 Erro ao enviar XML da carta de correção.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);

                }

            }
            else
            {
                MessageBox.Show("Não foi possível enviar a Carta de Correção./nVerifique as inconsistencias listadas.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                string pasta = string.Empty;
                // criaArquivo receives a name such as 1234-1 for note 1234 and series 1, together
                // with the return file name. The path it returns is attached to the grid row.
                pasta = criaArquivo(notaFiscal.ToString() + "-" + serie, nomeArquivoRetorno);
                _formErroNF.dadosGradeResumo(notaFiscal, serie, "Carta Correção NFe: Não foi possível enviar a Carta de Correção " + stringCampo, reason, pasta);
                _formErroNF.ShowDialog();
            }
        }

        /// <summary>
        /// Reads the XML of the newest letter for the note and series, writes it as a file under
        /// _pastaNFE and mails it as an attachment. Returns false when no XML is found or the send
        /// throws. On a send failure, the exception text is kept in resumoEmail.
        /// </summary>
        private bool geraXmlCCe(string pNotaFiscal, string pSerie, string pCaminho)
        {
            string strXmlResultado = string.Empty;
            OracleConnection conectaXml = Classe.ConexaoBanco();
            OracleCommand cmdXml = conectaXml.CreateCommand();
            try
            {
                conectaXml.Open();
                // The subquery takes the highest numero_correcao for the same empresa, filial,
                // series and note, and nvl gives 0 when there are none. The outer filter also
                // requires situacao 9, so nothing is returned when the newest letter is at another
                // situacao.
                cmdXml.CommandText = "select XML_CCE from fisc_carta_correcao_eletronica n " +
                                        " where n.empresa = " + _empresa +
                                        " and n.filial = " + _filial + " and n.nota_fiscal = :p_nota_fiscal" +
                                        " and n.situacao = 9 and n.serie = :p_serie" +
                                        " and n.numero_correcao = (select nvl(max(numero_correcao),0) " +
                                        " from fisc_carta_correcao_eletronica o where o.empresa  = n.empresa and o.filial   = n.filial " +
                                        " and o.serie    = n.serie and o.nota_fiscal = n.nota_fiscal)";
                cmdXml.Parameters.Add(":p_nota_fiscal", OracleType.VarChar).Value = pNotaFiscal;
                cmdXml.Parameters.Add(":p_serie", OracleType.VarChar).Value = pSerie;
                object valorXml = cmdXml.ExecuteScalar();
                // A missing row and a NULL column both leave strXmlResultado empty, as does any
                // query error caught below.
                if (valorXml != null && valorXml != DBNull.Value)
                    strXmlResultado = valorXml.ToString();
            }
            catch (Exception)
            {
                strXmlResultado = string.Empty;
            }
            finally
            {
                cmdXml.Dispose();
                conectaXml.Close();
                conectaXml.Dispose();
            }
            // An empty result leaves nothing to attach, so the method returns false without
            // creating a file.
            if (strXmlResultado.Length < 1)
            {
                pCaminho = "";
                return false;
            }

            // The file is written under _pastaNFE; for example, note 1234 and series 1 give
            // 1234_1-CCe.xml. The attachment below builds the same path.
            pCaminho = _pastaNFE + @"\" + pNotaFiscal + "_" + pSerie + "-CCe.xml";
            FileStream fs = new FileStream(pCaminho, FileMode.Create);
            // FileMode.Create overwrites an earlier file for the same note and series, and
            // Encoding.UTF8 also writes a byte order mark.
            StreamWriter sw = new StreamWriter(fs, Encoding.UTF8);
            sw.Write(strXmlResultado);
            sw.Flush();
            sw.Close();
            fs.Close();

            try
            {
                // The subject and body read fields such as nomeFantasiaRemetente, nomeDestinatario
                // and chaveDestinatario, which the callers reach only after their
                // dadosRemetenteEmail and dadosDestinatarioEmail calls return true.
                email.Subject = "NFe - CCe " + pNotaFiscal + "_" + pSerie + " - " + nomeFantasiaRemetente;
                email.IsBodyHtml = true;
                // valorFaturado uses the custom format ##,###,###,##0.00 with the current
                // culture's separators. For example, 1234.5 shows as 1,234.50 under an English
                // culture and 1.234,50 under Portuguese (Brazil).
                email.Body = "<font face='calibri'>Prezado (a)<br><br>" +
                             "Em Anexo segue Carta de Correção eletrônica (NFe-CCe) da Empresa:<br>" +
                             "<b>" + nomeFantasiaRemetente + "<br>" +
                              "CNPJ: " + cnpjEmpresaRemetente + "</b><br>" +
                             "<br>Para a Empresa:<br>" +
                             "<b>" + nomeDestinatario + "<br>" +
                             "CNPJ: " + cnpjDestinatario + "</b><br>" +
                             "<br>Número da NFe: " + pNotaFiscal +
                             "<br>Série da NFe: " + pSerie +
                             "<br>Valor Faturado: R$ " + valorFaturado.ToString("##,###,###,##0.00") +
                             "<br>Chave de Acesso: <b>" + chaveDestinatario + "</b><br>" +
                             "<br>" +
                             "<p align='justify'> Caso seja necessário a mudança do e-mail para enviar a NFe, favor " +
                             "responder este e-mail, informando o novo e-mail para mudança.</p>" +
                             "<p align='justify'>Para verificar a validade da assinatura e autenticidade do arquivo XML o destinatário tem à " +
                             "disposição o aplicativo \"visualizador\", desenvolvido pela Receita Federal do Brasil - disponível na opção \"download\" do Portal Nacional " +
                             "da NF-e (<a href='www.nfe.fazenda.gov.br'>www.nfe.fazenda.gov.br</a>). Tanto o emitente, quanto o destinatário da NF-e deverão conservar a NF-e e CCe em " +
                             "arquivo XML pelo prazo previsto na legislação, para apresentação ao fisco quando solicitado, e utilizar o código \"55\" na escrituração da NF-e para identificar o modelo.</p>" +
                             "<p>Nota eletrônica gerada por Belvebex® Tecnologia - <a href='www.belvebex.example'>www.belvebex.example</a>.</p>" +
                             "<br>" +
                             "Atenciosamente<br><br>___________________________________________<br>" +
                             "<b>" + nomeFantasiaRemetente + "</b><br>" +
                             nomeRazaoRemetente + "<br>" +
                             cnpjEmpresaRemetente + "<br>" +
                             foneEmpresaRemetente + ".</font>";
                // Clearing the list first leaves the newly written XML as the only attachment.
                email.Attachments.Clear();
                Attachment anexo = new Attachment(_pastaNFE + "\\" + pNotaFiscal + "_" + pSerie + "-CCe.xml");
                email.Attachments.Add(anexo);
                 
                MessageBox.Show("Montado email");
                smtp.Send(email);
                // Disposing the attachments after sending releases the handle on the XML file
                // written above.
                email.Attachments.Dispose();
                return true;
            }
            catch (Exception ex)
            {
                // Disposing here as well frees the file even when Send throws. The message is then
                // stored in resumoEmail and shown.
                email.Attachments.Dispose();
                resumoEmail = ex.Message;
                MessageBox.Show(ex.Message);
                return false;
            }
        }

        /// <summary>
        /// Prints a correction letter with the same dialog and pkgnfe.nfe_cce lookup as the send
        /// flow, then starts an external report runner with the letter's parameters. The outer try
        /// catches only what escapes the inner handler, such as a failure while opening the dialog,
        /// and shows the raw message.
        /// </summary>
        private void c1Button1_Click(object sender, EventArgs e)
        {

            // This is the report module file name; it is joined to the application path from
            // Classe to form the module argument.
            string reportFolder = "rel0537.rep";

            try
            {
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;

                FormCCe frm = new FormCCe(this);
                frm.StartPosition = FormStartPosition.CenterScreen;
                frm.ShowDialog();
                if (frm.flagRetornoCanc == false)
                {
                    frm.Dispose();
                    return;
                }
                _formErroNF = new FormErroNF(this);
                _formErroNF.paramentros(_empresa, _filial,
                                        Convert.ToInt32(_usuarioAmbiente), _sessaoAmbiente);
                _formErroNF.montaGradeResumo();

                string nomeNotaFiscal = string.Empty;
                string serie = frm.Serie;
                string cnpj = string.Empty;
                int notaFiscal = frm.notaFiscal;
                int qtdDias = 0;

                frm.Dispose();


                Classe.Sessao = _sessaoAmbiente;
                OracleConnection conn = Classe.ConexaoBanco();
                OracleCommand cmd = Classe.ConexaoComando("pkgnfe.nfe_cce");
                cmd.Connection = conn;
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
                cmd.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
                cmd.Parameters.Add("p_nota_fiscal", OracleType.Number, 8).Value = notaFiscal;
                cmd.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = serie;
                cmd.Parameters.Add("cur_nfe_cce", OracleType.Cursor).Direction = ParameterDirection.Output;
                try
                {
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;
                    conn.Open();
                    OracleDataReader dr = Classe.DBReader();
                    dr = cmd.ExecuteReader();
                    dr.Read();

                    string chaveValor = dr["chave_nfe"].ToString();
                    string resumo = dr["descricao"].ToString();
                    string dataCCe = dr["data_cce"].ToString();
                    qtdDias = Convert.ToInt32(dr["numero_correcao"].ToString());
                    nomeNotaFiscal = dr["NOTA_FISCAL"].ToString();
                    int situacao = Convert.ToInt32(dr["situacao"].ToString());
                    cnpj = dr["CNPJ"].ToString();

                    // Only situacao 9 can be printed. This return still runs the inner finally,
                    // which releases the command and connection.
                    if (situacao != 9)
                    {
                        MessageBox.Show("Esta carta de correção não esta autorizada, não pode ser impressa.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return;
                    }

                    // Only the executable name is given, so Process.Start resolves it through the
                    // usual search rules.
                    string exe = "rwrun60.exe";
                    // The runner gets the connection string as USERID and the correction number as
                    // P_carta_correcao. p_serie is taken from the dialog's serie.
                    string teste = " module='" + Classe.PathBelvebex() + reportFolder + "' USERID='" + _StringConexao +
                                   "'  p_empresa=" + _empresa + " p_filial=" + _filial + " p_login=" + _usuarioAmbiente +
                                   " p_nota_fiscal='" + nomeNotaFiscal + "' P_carta_correcao='" + qtdDias + "' p_serie='" + serie + "'";

                    // PARAMFORM='NO' is appended so the report runs with the parameters given here
                    // instead of asking for them.
                    teste += " PARAMFORM='NO' ";

                    // Process.Start returns once the process has launched; this method does not
                    // wait for the report to finish.
                    System.Diagnostics.Process.Start(exe, teste);
                }
                catch (Exception ex)
                {
                    cmd.Dispose();
                    conn.Close();
                    conn.Dispose();
                    System.Windows.Forms.MessageBox.Show("Não foi possível Recuperar os dados da nota para impressão da carta de correção. ", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    _formErroNF.dadosGradeResumo(notaFiscal, serie, "Carta de correção: Não foi possivel Fazer a leitura da informações da carta de correção.", ex.Message, string.Empty);
                    _formErroNF.ShowDialog();
                    return;
                }
                finally
                {
                    cmd.Dispose();
                    conn.Close();
                    conn.Dispose();
                    System.Windows.Forms.Cursor.Current = Cursors.Default;
                }
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                System.Windows.Forms.Cursor.Current = Cursors.Default;
            }


        }

        #endregion
    }
}
