/*
 * Exports stored NFe XML to per-company folders and prepares NFe e-mails: it loads the sender's
 * SMTP settings and company data, loads the recipient's data for one note, zips the note files,
 * sends the message and records the send date. The methods share form fields rather than passing
 * values: smtp, email, the sender and recipient name/CNPJ fields, valorFaturado and resumoEmail,
 * which holds the last failure text. enviarEmail reads what dadosRemetenteEmail and
 * dadosDestinatarioEmail stored, and it attaches the zip that criarArquivoZip writes, so those run
 * first. A summary grid is built, saved to Excel and disposed by the remaining handlers.
 */
using System;
using System.Drawing;
using System.IO;
using System.Data;
using System.Data.OracleClient;
using System.Xml.Schema;
using System.Windows.Forms;
using System.Net;
using System.Net.Security;
using System.Net.Mail;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Runtime.InteropServices;
using Microsoft.Win32;
using C1.Win.C1Command;
using C1.Win.C1Ribbon;
using C1.Win.C1Input;
using C1.Win.C1BarCode;
using C1.Win.C1FlexGrid;
using ICSharpCode.SharpZipLib.Zip;
using ClasseBelvebex;


namespace QuavoVex
{
	public partial class FormEnvioNF : System.Windows.Forms.Form
	{
		/// <summary>
		/// Writes every note returned by pkgNFE.BACKUP_NFE to disk as an XML file. A count query
		/// first sets the progress bar maximum. The procedure's cursor then drives a loop that
		/// picks a folder per company/branch pair and saves one file per note.
		/// </summary>
		private void btProcessar_Click(object sender, System.EventArgs e)
        {
            OracleConnection conn = Classe.ConexaoBanco();
            int emp = -1;
            int filial = 0;
            int emp_saida = 0;
            int filial_saida = 0;
            int filial_ant = 0;
            int emp_ant = 0;
            string nota = "";
            string serie = "";
            string chave = "";
            string xml = "";
            int situacao = 0;
            string pasta_nf = "";
            int cliente = 0;
            // An empty client box becomes -1, which below means no client filter. Any other text
            // goes through Convert.ToInt32, so it must be numeric.
            if (tbCliente.Text.Length == 0)
            {
                cliente = -1;
            }
            else
            {
                cliente = Convert.ToInt32(tbCliente.Text);
            }
            System.Windows.Forms.RichTextBox xmlTextBox = new System.Windows.Forms.RichTextBox();

            OracleCommand cmd = Classe.ConexaoComando("pkgNFE.BACKUP_NFE");
            cmd.Connection = conn;
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            // "TODAS" sends null for all three filters. Otherwise SelectedValue must start with a
            // 3-digit company and a 3-digit branch, e.g. "001002" gives emp 1 and filial 2. If
            // parsing fails, emp stays -1.
            if (CbEmpresa.SelectedValue.ToString() == "TODAS")
            {
                cmd.Parameters.Add("p_empresa", OracleType.Number, 5).Value = DBNull.Value;
                cmd.Parameters.Add("p_filial", OracleType.Number, 5).Value = DBNull.Value;
                cmd.Parameters.Add("p_cliente", OracleType.Number, 5).Value = DBNull.Value;
            }
            else
            {
                try
                {
                    emp = int.Parse(CbEmpresa.SelectedValue.ToString().Substring(0, 3));
                    filial = int.Parse(CbEmpresa.SelectedValue.ToString().Substring(3, 3));
                    cmd.Parameters.Add("p_empresa", OracleType.Number, 5).Value = emp;
                    cmd.Parameters.Add("p_filial", OracleType.Number, 5).Value = filial;
                    if (cliente == -1)
                    {
                        cmd.Parameters.Add("p_cliente", OracleType.Number, 5).Value = DBNull.Value;
                    }
                    else
                    {
                        cmd.Parameters.Add("p_cliente", OracleType.Number, 5).Value = cliente;
                    }
                }
                catch
                {
                }
            }
            // Both dates are passed as the date controls' text, and the same values are reused for
            // the count query.
            cmd.Parameters.Add("p_data_inicial", OracleType.DateTime).Value = DataInicial_1.Text;
            cmd.Parameters.Add("p_data_final", OracleType.DateTime).Value = DataFinal_1.Text;

            cmd.Parameters.Add("cur_nfe", OracleType.Cursor).Direction = System.Data.ParameterDirection.Output;



            // The count query follows the same filter levels as the procedure parameters: no
            // company filter when emp is -1, company and branch when there is no client, and all
            // three otherwise. It only counts notes with a non-empty protocol XML.
            string sqlTotal = "";
            if (emp == -1)
            {
                sqlTotal = "select count(*)  FROM COML_NOTA A  WHERE trunc(a.emissao) between :p_data_inicial and :p_data_final" +
                           "  and length(a.xml_protocolo_nfe) > 0 ";
            }
            else if (cliente == -1)
            {
                sqlTotal = "select nvl(count(*),0)  FROM COML_NOTA A  WHERE trunc(a.emissao) between :p_data_inicial and :p_data_final" +
                           "  and a.empresa = :p_empresa and a.filial = :p_filial and length(a.xml_protocolo_nfe) > 0 ";
            }
            else
            {
                sqlTotal = "select nvl(count(*),0)  FROM COML_NOTA A  WHERE trunc(a.emissao) between :p_data_inicial and :p_data_final" +
                           "  and a.empresa = :p_empresa and a.filial = :p_filial and a.cliente = :p_cliente and length(a.xml_protocolo_nfe) > 0 ";
            }
            decimal total = 0;
            using (OracleCommand cmdTotal = new OracleCommand(sqlTotal, conn))
            {
                cmdTotal.Parameters.Add(":p_data_inicial", OracleType.DateTime).Value = DataInicial_1.Text;
                cmdTotal.Parameters.Add(":p_data_final", OracleType.DateTime).Value = DataFinal_1.Text;
                if (emp != -1)
                {
                    cmdTotal.Parameters.Add(":p_empresa", OracleType.Number, 5).Value = emp;
                    cmdTotal.Parameters.Add(":p_filial", OracleType.Number, 5).Value = filial;
                    if (cliente != -1)
                    {
                        cmdTotal.Parameters.Add(":p_cliente", OracleType.Number, 5).Value = cliente;
                    }
                }
                // A failing count leaves total at 0. The connection is closed here because it is
                // opened again for the export.
                try
                {
                    conn.Open();
                    object resultadoTotal = cmdTotal.ExecuteScalar();
                    if (resultadoTotal != null && resultadoTotal != DBNull.Value)
                    {
                        total = Convert.ToDecimal(resultadoTotal);
                    }
                }
                catch
                {
                    total = 0;
                }
                finally
                {
                    conn.Close();
                }
            }
            // The decimal count is cast to int, since that is the type the progress bar takes.
            BarraProgresso.Maximum = (int)total;
            BarraProgresso.Value = 0;

            xmlTextBox.Text = "";



            try
            {
                conn.Open();
                // The reader from Classe.DBReader is replaced at once by the procedure's cursor
                // reader.
                var readerExport = Classe.DBReader();
                readerExport = cmd.ExecuteReader();
                while (readerExport.Read()){
                    emp_saida = System.Convert.ToInt32(readerExport["empresa"].ToString());
                    filial_saida = System.Convert.ToInt32(readerExport["filial"].ToString());
                    situacao = System.Convert.ToInt32(readerExport["situacao"].ToString());
                    nota = readerExport["nota_fiscal"].ToString();
                    serie = readerExport["serie"].ToString();
                    // chave holds the protocol XML. Further down it is written in preference to
                    // xml, which is used only when chave is empty.
                    chave = readerExport["xml_protocolo_nfe"].ToString();
                    xml = readerExport["xml_cancelamento"].ToString();
                    xml = readerExport["xml_nfe"].ToString();

                    // A new folder is chosen whenever the company or branch differs from the
                    // previous row. Company 1, branch 2 gives _pastaNFE + "Emp1_2\". An existing
                    // folder is deleted with all its contents and recreated, so each export
                    // replaces that folder's earlier files.
                    if (emp_ant != emp_saida || filial_ant != filial_saida ){
                        pasta_nf = _pastaNFE + "Emp" + emp_saida.ToString() + "_" + filial_saida.ToString() + "\\";
                        emp_ant = emp_saida;
                        filial_ant = filial_saida;
                        try{
                            if (!System.IO.Directory.Exists(pasta_nf)){
                                System.IO.Directory.CreateDirectory(pasta_nf);
                            }
                            else{
                                System.IO.Directory.Delete(pasta_nf, true);
                                System.IO.Directory.CreateDirectory(pasta_nf);
                            }
                        }catch{
                            // Returning here ends the export without the summary message, and the
                            // command and connection are not disposed on this path.
                            System.Windows.Forms.MessageBox.Show("Não foi possível criar a pasta: " + pasta_nf + ". Favor comunicar pessoal de informática");
                            return;
                        }
                    }

                    xmlTextBox.SaveFile(pasta_nf + "notas.txt", RichTextBoxStreamType.PlainText);
                    System.IO.File.Delete(pasta_nf + "notas.txt");
                    // Whichever XML text is chosen goes through the RichTextBox and is saved as
                    // plain text.
                    if (chave.Length > 0){
                        xmlTextBox.Text = chave;
                    }else{
                        xmlTextBox.Text = xml;
                    }
                    // Notes with situacao 1 go to a Canceladas subfolder. Any failure to create
                    // that subfolder is ignored, so the SaveFile below then raises the error.
                    if (situacao == 1) // canelada
                    {
                        try
                        {
                            if (!System.IO.Directory.Exists(pasta_nf + "Canceladas\\")){
                                System.IO.Directory.CreateDirectory(pasta_nf + "Canceladas\\");
                            }
                        }
                        catch { }
                        // The file name is NFe + nota + "_" + serie + ".xml", e.g. nota 123 and
                        // serie 1 give NFe123_1.xml.
                        xmlTextBox.SaveFile(pasta_nf + "Canceladas\\" + "NFe" + nota + "_" + serie + ".xml", RichTextBoxStreamType.PlainText);
                    }else{
                        xmlTextBox.SaveFile(pasta_nf + "NFe" + nota + "_" + serie + ".xml", RichTextBoxStreamType.PlainText);
                    }
                    
                    // The value is capped at Maximum because the cursor can return more rows than
                    // the count query found.
                    if (BarraProgresso.Value + 1 <= BarraProgresso.Maximum)
                    {
                        BarraProgresso.Value = BarraProgresso.Value + 1;
                    }
                    // Update repaints the form during the loop, so the progress bar visibly
                    // advances while rows are read.
                    this.Update();
                }
                // The message reports the count-query total, not the number of files written. The
                // folder shown is the last one used.
                System.Windows.Forms.MessageBox.Show(total.ToString() + " notas do período exportada com sucesso na pasta " + pasta_nf);
            }catch (Exception expGeral){
                // Any exception stops the whole export. nota then names the last row read before
                // the failure.
                System.Windows.Forms.MessageBox.Show("Houve erro na exportação da nota: " + nota + " " + expGeral.Message);
            }
            cmd.Dispose();
            conn.Dispose();
            conn.Close();
        }
		

		/// <summary>
		/// Stamps envio_email with today's short date on the form's company/branch. nota can be a
		/// comma-separated list, since it goes into an IN clause. Returns false and sets
		/// resumoEmail when the update fails.
		/// </summary>
		private bool salvaDataEnvioEmail(string nota, string serie)
		{
			Classe.Sessao = _sessaoAmbiente;
			OracleConnection conn = Classe.ConexaoBanco();

			try
			{
				// Everything except digits, commas and whitespace is removed before the value is
				// joined into the SQL. For example, "12, 13" becomes "IN( 12, 13)". Single quotes
				// in serie are doubled for the same reason.
				string notasSeguras = System.Text.RegularExpressions.Regex.Replace(nota ?? "", @"[^0-9,\s]", "");
				string serieSegura = (serie ?? "").Replace("'", "''");
				// The date text comes from ToShortDateString, so its format follows the current
				// culture.
				string atualizaDadosEmail = "UPDATE coml_nota SET envio_email = '" + DateTime.Now.ToShortDateString() + "' WHERE empresa = " + _empresa + " AND filial = " + _filial +
											" AND nota_fiscal in( " + notasSeguras + ")  AND serie = '" + serieSegura + "'";
				bool atualizou = Classe.ExecutaDML(conn, atualizaDadosEmail);
				if (!atualizou)
				{
					resumoEmail = "Porém não foi possível salvar a Data de Envio.";
					return false;
				}
				else
				{
					return true;
				}
			}
			catch (Exception salvarDataEnvioEmailErro)
			{
				resumoEmail = "Porém não foi possível salvar a Data de Envio. " + salvarDataEnvioEmailErro.Message;
				return false;
			}
			finally
			{
				conn.Close();
				conn.Dispose();
			}		
		}

		/// <summary>
		/// Creates caminhoXML\ArquivosZip\{nota}_{serie}.zip holding the note's XML and PDF, plus
		/// the boleto PDF when EnviaBoleto is "Checked". The ArquivosZip folder must already exist
		/// (see criaPastaArquivosZip). ZipFile.Create runs before the try, so a failure there goes
		/// to the caller instead of into resumoEmail.
		/// </summary>
		private bool criarArquivoZip(string nota, string serie, string caminhoXML, string EnviaBoleto)
		{			
			ICSharpCode.SharpZipLib.Zip.ZipFile zipArquivo = ICSharpCode.SharpZipLib.Zip.ZipFile.Create(caminhoXML + "\\ArquivosZip\\" + nota + "_" + serie + ".zip");
			try
			{
				zipArquivo.BeginUpdate();
				string arquivoXML = caminhoXML + "\\" + nota + "_" + serie + ".xml";
				// Setting the name transform to the file's own directory strips that path, so each
				// entry is stored under its bare file name.
				zipArquivo.NameTransform = new ZipNameTransform(arquivoXML.Substring(0, arquivoXML.LastIndexOf("\\")));
				zipArquivo.Add(arquivoXML);

				string arquivoPDF = caminhoXML + "\\" + nota + "_" + serie + ".pdf";
				zipArquivo.NameTransform = new ZipNameTransform(arquivoPDF.Substring(0, arquivoPDF.LastIndexOf("\\")));
				zipArquivo.Add(arquivoPDF);

				// EnviaBoleto is compared as text, so only the exact string "Checked" adds the
				// boleto.
				if (EnviaBoleto == "Checked") 
				{					
					string arquivoBoleto = caminhoXML + "\\" + nota + "_" + serie + "_BoletoNF .pdf";
					zipArquivo.NameTransform = new ZipNameTransform(arquivoBoleto.Substring(0, arquivoBoleto.LastIndexOf("\\")));
					zipArquivo.Add(arquivoBoleto);
				}	
			
				// Entries are only written to the archive when CommitUpdate runs. Close in finally
				// releases the file whether or not it succeeded.
				zipArquivo.CommitUpdate();
				return true;
			}
			catch (Exception zipErro)
			{
				resumoEmail = "Não foi possível criar o arquivo ZIP. " + zipErro.Message;
				return false;
			}
			finally
			{
				zipArquivo.Close();
			}
		}

		/// <summary>
		/// Makes sure _pastaNFE\ArquivosZip exists. Any error gives false with no message.
		/// </summary>
		private bool criaPastaArquivosZip()
		{
			try
			{
				if (!System.IO.Directory.Exists(_pastaNFE + "\\ArquivosZip"))
				{
					System.IO.Directory.CreateDirectory(_pastaNFE + "\\ArquivosZip");
				}
				return true;
			}
			catch
			{
				return false;
			}
		}

		/// <summary>
		/// Builds and sends the NFe message through the shared smtp client. It needs smtp,
		/// email.From and email.To to be configured already, and the sender and recipient fields to
		/// be filled. Files are read from directly under _pastaNFE and the zip from its ArquivosZip
		/// subfolder. Any failure stores the exception message in resumoEmail and returns false.
		/// </summary>
		private bool enviarEmail(string nota, string serie, string EnviaBoleto)
		{
			try
			{
				email.Subject = "NFe " + nota + "_" + serie + " - " + nomeFantasiaRemetente;
				email.IsBodyHtml = true;
				// valorFaturado uses group and decimal separators from the current culture, e.g.
				// 1234.5 shows as 1.234,50 under pt-BR.
				email.Body = "<font face='calibri'>Prezado (a)<br><br>" +
							"Em Anexo segue Nota Fiscal eletrônica (NFe) da Empresa:<br>" +
							"<b>" + nomeFantasiaRemetente + "<br>CNPJ: " + cnpjEmpresaRemetente + "</b>" +
							"<br><br>Para a Empresa:<br><b>" + nomeDestinatario + "<br>CNPJ: " + cnpjDestinatario + "</b>" +
							"<br><br>Número da NFe: " + nota + "<br>Série da NFe: " + serie + "<br>Valor Faturado: R$ " + valorFaturado.ToString("##,###,###,##0.00") +
							"<br>Chave de Acesso: <b>" + chaveDestinatario + "</b>" + "<br><br>" +
							"<p align='justify'>Caso não consiga abrir o arquivo pdf ou xml, favor descompactar o arquivo " + nota + "_" + serie + 
							".zip. Caso seja necessário a mudança do e-mail para enviar a NFe, favor responder este e-mail, informando o novo e-mail para mudança." +
							"</p><p align='justify'>Para verificar a validade da assinatura e autenticidade do arquivo XML o destinatário tem à disposição o aplicativo \"visualizador\", " +							
							"desenvolvido pela Receita Federal do Brasil - disponível na opção \"download\" do Portal Nacional da NF-e (<a href='www.nfe.fazenda.gov.br'>www.nfe.fazenda.gov.br</a>). " +
							"Tanto o emitente, quanto o destinatário da NF-e deverão conservar a NF-e em arquivo XML pelo prazo previsto na legislação, para apresentação ao fisco quando solicitado, e utilizar o código \"55\" na escrituração da NF-e para identificar o modelo." +
							"</p><p>Nota eletrônica gerada por Belvebex® Tecnologia - <a href='www.belvebex.example'>www.belvebex.example</a>.</p>" +
							"<br>Atenciosamente<br><br>" +
							"___________________________________________<br>" +
							"<b>" + nomeFantasiaRemetente + "</b><br>" +
							nomeRazaoRemetente + "<br>" +
							cnpjEmpresaRemetente + "<br>" +
							foneEmpresaRemetente + "." +
							"</font>";

				// Attachments are cleared first because the same email object is reused for every
				// note. Without this, earlier notes' files would be sent again.
				email.Attachments.Clear();
				Attachment caminhoNFXML = new Attachment(_pastaNFE + nota + "_" + serie + ".xml");
				email.Attachments.Add(caminhoNFXML);
				Attachment caminhoNFPDF = new Attachment(_pastaNFE + nota + "_" + serie + ".pdf");
				email.Attachments.Add(caminhoNFPDF);
				if (EnviaBoleto == "Checked") 
				{					
					Attachment caminhoBoletoPDF = new Attachment(_pastaNFE + nota + "_" + serie + "_BoletoNF .pdf");
					email.Attachments.Add(caminhoBoletoPDF);
				}
				Attachment dadosZip = new Attachment(_pastaNFE + "ArquivosZip\\" + nota + "_" + serie + ".zip");
				email.Attachments.Add(dadosZip);				
				// Send is synchronous, so the call blocks until the server accepts or rejects the
				// message.
				smtp.Send(email);
				return true;
			}
			catch (Exception emailErro)
			{
				resumoEmail = emailErro.Message;
				return false;
			}
		}

		/// <summary>
		/// Loads the recipient's CNPJ/CPF, name, NFe e-mail, note value and access key for one note
		/// of the form's company/branch. It also sets the message's single To address. Only the
		/// first row is used. If there are no rows, indexing Rows[0] throws, and the catch reports
		/// that the data could not be read.
		/// </summary>
		private bool dadosDestinatarioEmail(string nota, string serie)
		{
			Classe.Sessao = _sessaoAmbiente;
			OracleConnection conn = Classe.ConexaoBanco();
			OracleDataAdapter selectDestinatario = new System.Data.OracleClient.OracleDataAdapter();
			DataSet dadosDestinatario = new DataSet();
			selectDestinatario.SelectCommand = new OracleCommand("SELECT a.cpf_cnpj cnpj, a.nome nome, b.email_nfe email, c.valor_nota valor, c.chave_nfe chave " +
																"FROM sist_correntista a, coml_cliente b, coml_nota c " +
																"WHERE a.codigo = b.codigo AND a.codigo = c.cliente " +
																"AND c.nota_fiscal = :p_nota AND c.serie = :p_serie " +
																"AND c.empresa = :p_empresa AND c.filial = :p_filial", conn);
			try
			{
				// Convert.ToInt32 means nota here must be one number, unlike the list accepted by
				// salvaDataEnvioEmail.
				selectDestinatario.SelectCommand.Parameters.Add(":p_nota", OracleType.Number, 10).Value = Convert.ToInt32(nota);
				selectDestinatario.SelectCommand.Parameters.Add(":p_serie", OracleType.VarChar, 3).Value = serie;
				selectDestinatario.SelectCommand.Parameters.Add(":p_empresa", OracleType.Number, 3).Value = _empresa;
				selectDestinatario.SelectCommand.Parameters.Add(":p_filial", OracleType.Number, 3).Value = _filial;
				
				selectDestinatario.Fill(dadosDestinatario, "Dest");

				cnpjDestinatario = dadosDestinatario.Tables["Dest"].Rows[0]["cnpj"].ToString();
                // Fewer than 12 characters is treated as an 11-digit CPF (format 1). Anything
                // longer is treated as a 14-digit CNPJ (format 0).
                if (cnpjDestinatario.Length < 12)
                {
                    cnpjDestinatario = FormataCPFeCNPJ(cnpjDestinatario, 1);
                }
                else
                {
                    cnpjDestinatario = FormataCPFeCNPJ(cnpjDestinatario, 0);
                }
				nomeDestinatario = dadosDestinatario.Tables["Dest"].Rows[0]["nome"].ToString();
				emailDestinatario = dadosDestinatario.Tables["Dest"].Rows[0]["email"].ToString();
				valorFaturado = Convert.ToDouble(dadosDestinatario.Tables["Dest"].Rows[0]["valor"].ToString());
				chaveDestinatario = dadosDestinatario.Tables["Dest"].Rows[0]["chave"].ToString();

				// To is cleared so that recipients from a previous note do not accumulate on the
				// shared message.
				email.To.Clear();
				if (emailDestinatario != "") 
				{
					email.To.Add(emailDestinatario);
				}
				else
				{
					resumoEmail = "Endereço de E-mail do Destinatário não definido. Informe o e-mail no campo 'E-mail para NFe' do programa 203.";
					return false;
				}
				return true;
			}
			catch (Exception dadosErro)
			{
				resumoEmail = "Não foi possível obter os dados do destinatário do E-mail. " + dadosErro.Message;
				return false;
			}
			finally
			{
				dadosDestinatario.Dispose();
				selectDestinatario.Dispose();
				conn.Dispose();
			}
		}

		/// <summary>
		/// Reads the logged-in user's e-mail and SMTP account from sist_usuario joined to
		/// sist_chat_contatos, and the company's name, CNPJ and phone from sist_empresa. It then
		/// configures smtp and email.From. The first missing setting sets resumoEmail and returns
		/// false. Settings applied before that point stay on smtp.
		/// </summary>
		private bool dadosRemetenteEmail()
		{
			Classe.Sessao = _sessaoAmbiente;
			OracleConnection conn = Classe.ConexaoBanco();
			OracleDataAdapter selectEmail = new OracleDataAdapter();
			OracleDataAdapter selectEmpresa = new OracleDataAdapter();
			DataSet dadosEmail = new DataSet();
			selectEmail.SelectCommand = new OracleCommand("SELECT a.email email, b.usuario_email login, b.senha_email senha, b.smtp_email smtp, b.ssl_email ssl, b.porta_smtp porta " +
													     "FROM sist_usuario a, sist_chat_contatos b WHERE a.codigo = :p_usuario AND a.email = b.contato ", conn);
			selectEmpresa.SelectCommand = new OracleCommand("SELECT razao_social, fantasia, cnpj, ddd_fone ddd, fone FROM sist_empresa " +
															"WHERE empresa = :p_empresa AND filial = :p_filial ", conn);
			try
			{
				// _usuarioAmbiente must convert to an integer user code. A missing user row or
				// company row makes Rows[0] throw, and that is reported by the catch.
				selectEmail.SelectCommand.Parameters.Add(":p_usuario", OracleType.Number, 7).Value = Convert.ToInt32(_usuarioAmbiente);
				selectEmpresa.SelectCommand.Parameters.Add(":p_empresa", OracleType.Number, 3).Value = _empresa;
				selectEmpresa.SelectCommand.Parameters.Add(":p_filial", OracleType.Number, 3).Value = _filial;

				selectEmail.Fill(dadosEmail, "Remetente");
				selectEmpresa.Fill(dadosEmail, "Empresa");

				emailRemetente = dadosEmail.Tables["Remetente"].Rows[0]["email"].ToString();
				loginEmail = dadosEmail.Tables["Remetente"].Rows[0]["login"].ToString();
				senhaEmail = dadosEmail.Tables["Remetente"].Rows[0]["senha"].ToString();
				hostEmail = dadosEmail.Tables["Remetente"].Rows[0]["smtp"].ToString();
				segurancaEmail = dadosEmail.Tables["Remetente"].Rows[0]["ssl"].ToString();
				portaEmail = dadosEmail.Tables["Remetente"].Rows[0]["porta"].ToString();
				nomeRazaoRemetente = dadosEmail.Tables["Empresa"].Rows[0]["razao_social"].ToString();
				nomeFantasiaRemetente = dadosEmail.Tables["Empresa"].Rows[0]["fantasia"].ToString();
				cnpjEmpresaRemetente = dadosEmail.Tables["Empresa"].Rows[0]["cnpj"].ToString();
                if (cnpjEmpresaRemetente.Length < 12)
                {
                    cnpjEmpresaRemetente = FormataCPFeCNPJ(cnpjEmpresaRemetente, 1);
                }
                else
                {
                    cnpjEmpresaRemetente = FormataCPFeCNPJ(cnpjEmpresaRemetente, 0);
                }
				// The phone is built as "(" + ddd + ") " + fone. Null columns leave the empty
				// parts in place.
				foneEmpresaRemetente = "(" + dadosEmail.Tables["Empresa"].Rows[0]["ddd"] + ") " + dadosEmail.Tables["Empresa"].Rows[0]["fone"];

				if (hostEmail != "")
				{
					smtp.Host = hostEmail;
				}
				else
				{
					resumoEmail = "Endereço do Host SMTP não definido. Informe os dados de E-mail no cadastro de chat.";
					return false;
				}
				// An empty port falls back to 25. A non-numeric port throws and is reported by the
				// catch.
				if (portaEmail != "") 
				{
					smtp.Port = Convert.ToInt32(portaEmail);
				}				
				else
				{
					smtp.Port = 25;
				}
				// "S" turns SSL on and any other non-empty value turns it off. An empty value is
				// treated as an unconfigured account.
				if(segurancaEmail != "")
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
					email.From = new System.Net.Mail.MailAddress(emailRemetente);
				}
				else
				{
					resumoEmail = "Endereço de E-mail do Remetente não definido. Informe os dados de E-mail no cadastro de chat.";
					return false;
				}
				// Both login and password are required. The pair becomes the client's
				// NetworkCredential.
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
			catch (Exception empresaErro)
			{
				resumoEmail = "Não foi possível obter os dados do remetente do E-mail.\n" + empresaErro.Message;
				return false;
			}
			finally
			{
				dadosEmail.Dispose();
				selectEmail.Dispose();
				selectEmpresa.Dispose();
				conn.Dispose();
			}
		}

		/// <summary>
		/// Builds a new three-column summary grid (Nota, Série, Status) with a single row and puts
		/// it in tlResumoEmail. Each call replaces the gridEmail field with a new control. Only the
		/// Status column can be edited or dragged.
		/// </summary>
		private void montaGradeEmail()
		{			
			//GRADE DO RESUMO DO EMAIL
			gridEmail = new C1.Win.C1FlexGrid.C1FlexGrid();
			gridEmail.Size = new System.Drawing.Size(600, 200);
			gridEmail.Dock = System.Windows.Forms.DockStyle.Fill;
			gridEmail.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
			gridEmail.Styles.Alternate.BackColor = ProfessionalColors.ToolStripGradientMiddle;
			gridEmail.FocusRect = FocusRectEnum.Solid;
			gridEmail.SelectionMode = SelectionModeEnum.Row;
			gridEmail.Cols.Count = 3;
			gridEmail.Rows.Count = 1;
			gridEmail.Cols.Fixed = 0;
			gridEmail.Location = new System.Drawing.Point(0, 0);
			gridEmail.Cols[0].AllowEditing = false;
			gridEmail.Cols[0].AllowDragging = false;
			gridEmail.Cols[0].Width = 80;
			gridEmail.Cols[1].AllowEditing = false;
			gridEmail.Cols[1].AllowDragging = false;
			gridEmail.Cols[1].Width = 60;
			gridEmail.Cols[2].AllowEditing = true;
			gridEmail.Cols[2].AllowDragging = true;
			gridEmail.Cols[2].Width = 620;
			gridEmail.Cols[0].Caption = "Nota";
			gridEmail.Cols[1].Caption = "Série";
			gridEmail.Cols[2].Caption = "Status";
			gridEmail.Select(0, 0);
			tlResumoEmail.Controls.Add(gridEmail);
		}

		/// <summary>
		/// Saves the summary grid as an .xls file at the path chosen in the dialog. Any error shows
		/// a message that suggests checking write permission.
		/// </summary>
		private void btSalvarConteudo_Click(object sender, System.EventArgs e)
		{						
			try
			{
				DialogoBox.FileName = "ResumoEmail.xls";
				DialogoBox.Filter = "Arquivos de Excel |*.xls";
				if( DialogoBox.ShowDialog () == DialogResult.OK  && DialogoBox.FileName.Length > 0 )                
				{						
					gridEmail.SaveExcel(DialogoBox.FileName);							
					System.Windows.Forms.MessageBox.Show("Conteúdo da Grade de Resumo Salvo com Sucesso!");
				}	
			}
			catch
			{
				System.Windows.Forms.MessageBox.Show("Não foi possível salvar o conteúdo da Grade de Resumo de E-mail.\nVerifique se você tem permissão para salvar pasta selecionada.");
			}
		}

        /// <summary>
        /// Hides the summary panel, disposes the grid and re-enables the batch menu panel. Because
        /// the grid is disposed, montaGradeEmail has to build a new one before the summary is shown
        /// again.
        /// </summary>
        private void btFecharResumo_Click(object sender, System.EventArgs e)
        {
            try
            {
                panelResumoEmail.Visible = false;
                gridEmail.Dispose();
                painelMenuNFeLote.Enabled = true;
            }
            catch(Exception erroFecharResumo)
            {
                System.Windows.Forms.MessageBox.Show("Não foi possível fechar o painel de Resumo de E-mails.\n\n" + erroFecharResumo.Message);
            }
        }

        /// <summary>
        /// Tipo 0 formats a 14-digit CNPJ, e.g. "12345678000195" becomes "12.345.678/0001-95". Any
        /// other Tipo formats an 11-digit CPF, e.g. "12345678901" becomes "123.456.789-01". Extra
        /// characters past those positions are dropped.
        /// </summary>
        private string FormataCPFeCNPJ(string Dado, int Tipo)
        {
            try
            {
                string Formatado;
                if (Tipo == 0)
                {
                    Formatado = string.Format(@"{0}.{1}.{2}/{3}-{4}", Dado.Substring(0, 2), Dado.Substring(2, 3), Dado.Substring(5, 3), Dado.Substring(8, 4), Dado.Substring(12, 2));
                }
                else
                {
                    Formatado = string.Format(@"{0}.{1}.{2}-{3}", Dado.Substring(0, 3), Dado.Substring(3, 3), Dado.Substring(6, 3), Dado.Substring(9, 2));
                }
                return Formatado;
            }
            catch
            {
                // A string too short for the Substring calls throws and ends up here. The returned
                // message then replaces the number in the e-mail body.
                return "Não foi possível formatar o CNPJ";
            }
        }
	}


}
