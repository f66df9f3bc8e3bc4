/*
 * Handles batch NF-e and service-invoice tasks on the form. It checks a stored lot note by note,
 * exports a cancellation XML kept in the database, shows the branch's certificate data, saves or
 * closes the e-mail summary grid, prints a boleto and sends a service RPS lot. Sending a service
 * lot runs in order: GerarXMLServico reserves the next lot number in sist_empresa, then builds,
 * sends and polls the lot through NFServicoUtil, then GravarXMLServicoNoBanco writes the outcome
 * into every row of dsServico's nota_servico table. _formErroNF gathers error rows across these
 * methods and houveErroServico carries the service error state between them. Each database step
 * sets Classe.Sessao, takes its own connection from Classe.ConexaoBanco and releases it in a
 * finally block.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.IO;
using System.Text;
using System.Threading;
using System.Timers;
using System.Windows.Forms;
using QuavoVex.Properties;
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using C1.Win.C1Command;
using Microsoft.Win32;
using Belvebex;
using NFe_Util_2G;
using NFe_Util_2G._2007._07;
using NFe_Util_2G._2007._07._Cancelamento;
using NFSe_Util;
using ClasseBelvebex;
using C1.Win.C1BarCode;
using C1.Win.C1Ribbon;
using System.IO.Compression;
using System.Runtime.InteropServices;

namespace QuavoVex
{
    /// <summary>
    /// Formulário de envio de NF-e em Lote
    /// </summary>

    public partial class FormEnvioNF : Form
    {
        private void btConsultaLote_Click(object sender, EventArgs e)
        {
 
            // Monta intervalo de notas
            //Consulta e monta a tabela com notas fiscais do intervalo

            int _notaInicial = 0;
            int _notaFinal = 0;
            // The lot comes from the selected combo item. This parse runs before the try block, so
            // an empty selection or non-numeric text throws out of the handler instead of reaching
            // the catch below.
            int _numeroLote = System.Convert.ToInt32(cbConsultaLote.SelectedItem.ToString());
            // montaGradeResumo builds _gridResumo first, so the grid must exist before it is added
            // to the panel and filled in the loop.
            montaGradeResumo();
            painelResumoNFeLote.Controls.Add(_gridResumo);

            // The shared Classe gets the current session before a connection is requested, the
            // same order used by every database method in this file.
            Classe.Sessao = _sessaoAmbiente;
            OracleConnection conexao = Classe.ConexaoBanco();

            // Both range bounds stay 0, so the lot number is the only value taken from the user.
            // The procedure returns its rows through the output cursor added last.
            OracleCommand Comm = Classe.ConexaoComando("pkgnfe.nfe_notas_intervalo_dpec");
            Comm.Connection = conexao;
            Comm.CommandType = CommandType.StoredProcedure;
            Comm.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
            Comm.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
            Comm.Parameters.Add("p_nota_inicial", OracleType.Number, 8).Value = _notaInicial;
            Comm.Parameters.Add("p_nota_final", OracleType.Number, 8).Value = _notaFinal;
            Comm.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = _numeroSerie;
            Comm.Parameters.Add("p_lote", OracleType.Number, 10).Value = _numeroLote;
            Comm.Parameters.Add("cur_nfe_notas_intervalo", OracleType.Cursor).Direction = ParameterDirection.Output;

            // Instancia ou altera o formulário de erro
            _formErroNF = new FormErroNF(this);
            // A new error form is created on every click, so rows from an earlier check never mix
            // with this one. The user id is parsed from _usuarioAmbiente and throws if it is not
            // numeric.
            _formErroNF.paramentros(this._empresa, _filial, System.Convert.ToInt32(_usuarioAmbiente), _sessaoAmbiente);
            _formErroNF.montaGradeResumo();
            // Becomes true as soon as any note in the lot fails buscaNFe, and stays true for the
            // rest of the loop.
            bool erroTotal = false;
            try
            {
                // Muda o cursor para o formato de aguarde...
                Cursor.Current = Cursors.WaitCursor;
                conexao.Open();
                OracleDataReader oReader = Classe.DBReader();
                // The reader from Classe.DBReader is replaced at once by the one that reads the
                // procedure's cursor.
                oReader = Comm.ExecuteReader();
                  while (oReader.Read())
                    {
                        string _serie = oReader["serie"].ToString();
                        string _chaveNFE = oReader["chave_nfe"].ToString();
                        // Converte o número da nota, pois envio esta como texto sem alinhamento + zeros.      	
                        int numeroNota = System.Convert.ToInt32(oReader["nota_fiscal"].ToString());

                        bool _status = false;
                        // buscaNFe returns the cStat text and reports through _status whether the
                        // note passed. Only notes that passed go into the grid.
                        string _cStat = buscaNFe(numeroNota, _serie, out _status);

                        if (_status)
                        {
                            // Row columns, tab-separated: number, series, client, emission, access
                            // key, cStat, an empty column 6 and "N" in column 7. Column 6 of the
                            // row just added (Rows.Count - 1) is then turned into an unchecked
                            // checkbox.
                            _gridResumo.AddItem(numeroNota.ToString() + "\t" + _serie + "\t" + oReader["cliente"] + "\t" + oReader["emissao"] + "\t" + _chaveNFE + "\t" + _cStat + "\t" +"\tN");                          
                            _gridResumo.SetCellCheck(_gridResumo.Rows.Count - 1, 6, CheckEnum.Unchecked);
                        }
                        else
                        {
                            // The failed note is left out of the grid. The outcome is reported
                            // once for the whole lot after the loop.
                            erroTotal = true;
                        }
                    }

                    if (erroTotal)
                    {
                        MessageBox.Show("Lote com inconsistências.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        // Opened modally, so the user must close the error list before the handler
                        // finishes.
                        _formErroNF.ShowDialog();
                    }
                    else
                    {
                        MessageBox.Show("Lote Validado com Sucesso.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    }
                  }      
                catch (Exception exc)
                {
                    Comm.Dispose();
                    conexao.Close();
                    conexao.Dispose();
                    // The exception text is placed before the fixed message with no separator.
                    MessageBox.Show(exc.Message + "Não foi possível obter o intervalo de Notas Fiscais", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                }
                finally
                {
                    // Runs on both success and failure and releases the command and connection.
                    Comm.Dispose();
                    conexao.Close();
                    conexao.Dispose();
                }
        }
 
        /// <summary>
        /// Opens the picker dialog first and queries only after the dialog reports a completed
        /// choice.
        /// </summary>
        private void btGerarXMLCancelamento_Click(object sender, EventArgs e)
        {
            //Instancia o formulario
            FormGerarXMLcancelamento FormXMLCanc = new FormGerarXMLcancelamento(this);
            // Chama o formulario
            FormXMLCanc.ShowDialog();
            // Instancia variaveis de retorno
            int notaFiscal = 0;
            // notaFiscal and serie keep 0 and empty unless the dialog reports success.
            string serie = string.Empty;
 
            try
            {
                // Verifica se a importação foi finalizada corretamente
                if (FormXMLCanc.flagRetornoCanc)
                {
                    // Carrega variaveis de retorno
                    notaFiscal = FormXMLCanc.NotaFiscal;
                    serie = FormXMLCanc.Serie;
                }
                else
                {
                    // The finally block below still runs on this return, so the dialog is disposed
                    // either way.
                    return;
                }
            }
            catch (Exception exc)
            {
                // After this message, execution goes on to the query with whatever values were set
                // before the exception, which may be 0 and an empty series.
                MessageBox.Show("Não foi possível Gerar o Arquivo XML de Cancelamento.\n\n" + exc.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
            finally
            {
                // The dialog is disposed only after its NotaFiscal and Serie values have been
                // read.
                FormXMLCanc.Dispose();
            }
 
            Classe.Sessao = _sessaoAmbiente;
            OracleConnection conexao = Classe.ConexaoBanco();
            OracleCommand cmd = new OracleCommand();
 
            try
            {
                cmd.Connection = conexao;
                cmd.CommandType = CommandType.Text;
                // Matches only authorized notes with situacao 1 for this company, branch, number
                // and series. All values are bound, so the series text is not spliced into the
                // SQL.
                cmd.CommandText = "SELECT xml_cancelamento FROM coml_nota WHERE empresa = :p_empresa AND filial = :p_filial AND nfe_autorizada = 'S' AND situacao = 1 AND nota_fiscal = :p_nota_fiscal AND serie = :p_serie";
                cmd.Parameters.AddWithValue(":p_empresa", this._empresa);
                cmd.Parameters.AddWithValue(":p_filial", this._filial);
                cmd.Parameters.AddWithValue(":p_nota_fiscal", notaFiscal);
                cmd.Parameters.AddWithValue(":p_serie", serie);
                conexao.Open();
                OracleDataReader oReader = cmd.ExecuteReader();
                // Only the first matching row is used.
                if (oReader.Read())
                {
                    // The folder name is appended directly to _pastaNFE, so that path must already
                    // end with a separator.
                    string pathProtocolos = this._pastaNFE + "XML de Cancelamento";
                    if (!Directory.Exists(pathProtocolos))
                    {
                        Directory.CreateDirectory(pathProtocolos);
                    }
                    // Example: note 123, series "1" gives "Canc_123_1.xml". FileMode.Create
                    // overwrites an earlier export of the same note.
                    string pathXMLCanc = pathProtocolos + "\\" + "Canc_" + notaFiscal + "_" + serie + ".xml";
                    FileStream fs = new FileStream(pathXMLCanc, FileMode.Create);
                    // Encoding.UTF8 writes a byte-order mark at the start of the file.
                    StreamWriter sw = new StreamWriter(fs, Encoding.UTF8);
                    sw.Write(oReader[0].ToString());
                    sw.Flush();
                    sw.Close();
                    fs.Close();
                    MessageBox.Show("Arquivo XML de Cancelamento gerado com Sucesso em:" + "\n\n" + pathProtocolos + ".", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
                else
                {
                    // Shown when no row matched any of the filters, including a note that exists
                    // but is not authorized or not in situacao 1.
                    MessageBox.Show("A Nota Fiscal informada não se encontra na relação de Notas Fiscais Canceladas.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            catch (Exception exc)
            {
                MessageBox.Show("Não foi possível Gerar o Arquivo XML de Cancelamento.\n\n" + exc.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
            finally
            {
                cmd.Dispose();
                conexao.Close();
                conexao.Dispose();
            }
        }
      
        /// <summary>
        /// Hides the e-mail summary and gives control back to the lot menu.
        /// </summary>
        private void btFecharResumoEmail_Click(object sender, EventArgs e)
        {
            try
            {
                this.panelResumoEmail.Visible = false;
                // The grid is disposed, not just hidden, so showing the summary again needs a new
                // gridEmail instance.
                this.gridEmail.Dispose();
                this.painelMenuNFeLote.Enabled = true;
            }
            catch (Exception exc)
            {
                MessageBox.Show("Não foi possível fechar a Grade de Resumo de E-mails.\n\n" + exc.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
 
        }
 
        /// <summary>
        /// Exports the e-mail summary grid to an Excel file chosen by the user. The name defaults
        /// to ResumoEmail.xls.
        /// </summary>
        private void btSalvarResumoEmail_Click(object sender, EventArgs e)
        {
            string m_Arquivo = "";
            try
            {
                DialogoBox.FileName = "ResumoEmail.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";
                if (DialogoBox.ShowDialog() == DialogResult.OK)
                {
                    if (DialogoBox.FileName.Length > 0)
                    {
                        m_Arquivo = DialogoBox.FileName;
                        // SaveExcel writes the file in one call. A failure here, such as a locked
                        // file, goes to the catch and nothing is saved.
                        gridEmail.SaveExcel(m_Arquivo);
                        MessageBox.Show("Conteúdo da Grade de Resumo Salvo com Sucesso!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    }
                }
 
            }
            catch (Exception exc)
            {
                MessageBox.Show("Não foi possível salvar o conteúdo da Grade de Resumo de E-mails.\n\n" + exc.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Stop);
 
            }
        }
      
        /// <summary>
        /// Reads the certificate name stored for this company and branch, then asks util2G for the
        /// certificate's details.
        /// </summary>
        private void btCertificadoDigital_Click(object sender, EventArgs e)
        {
            string CertificadoDigital = "";
 
            string strValidadeDe = string.Empty;
            string strValidadeAte = string.Empty;
            string strNserie = string.Empty;
            string strVersaoCertificado = string.Empty;
            string strIssuer = string.Empty;
            string strCnpj = string.Empty;
            string strDescricaoTitular = string.Empty;
            string strDescricaoTitulo = string.Empty;
 
            string _SQL;
            // Company and branch are concatenated straight into the SQL text, so both are numeric
            // fields here.
            _SQL = "select nfe_certificado from sist_empresa  where empresa = " + _empresa + " and filial = " + _filial;
            CertificadoDigital = Classe.DBRetornaValor(_SQL);
 
            // Every detail comes back through the ref strings. An empty holder name is the only
            // value checked to decide whether a certificate was found.
            util2G.PegaDadosCertificado(ref CertificadoDigital, ref strDescricaoTitulo, ref strDescricaoTitular, ref strCnpj, ref strNserie,
                ref strIssuer, ref strValidadeDe, ref strValidadeAte);
 
            if (strDescricaoTitular.Length != 0)
            {
                MessageBox.Show(
                    "Certificado: " + CertificadoDigital + '\n' +
                    "Titular: " + strDescricaoTitular + '\n' +
                    "CPF/CNPJ: " + strCnpj + '\n' +
                    "série: " + strNserie + '\n' +
                    "Emissor: " + strIssuer + '\n' +
                    "Validade: " + strValidadeDe + " à " + strValidadeAte);
            }
            else
            {
                // Shown when PegaDadosCertificado left the holder name empty, whether or not a
                // certificate name was read from sist_empresa.
                MessageBox.Show("Sem certificado informado para esta empresa/filial em seu computador. Verifique se você possui certificado instalado e tente efetuar o envio de uma NFe para pegar um certificado previamente instalado.");
            }          
        }

        /// <summary>
        /// Does nothing unless both the default title and the note number are non-empty.
        /// </summary>
        private void ImprimirBoleto(string _tituloPadrao, string nota_fiscal, string serie)
        {
            if (_tituloPadrao.Length > 0 && nota_fiscal.Length > 0)
            {
                // para imprimir o boleto...                    	
                if (FormGrade._codigoSelecionado.Length == 0)
                {
                    // The account picker opens only while no account code is selected yet, so a
                    // code chosen earlier is reused on later calls without asking. The list holds
                    // the company's active accounts with cnb other than 0.
                    FormGrade.sql = "select codigo, nome descricao, Filial from cont_conta_banco where empresa = " + _empresa + " and cnb <> 0  and data_inativo is null";
                    FormGrade.Sessao = this.Classe.Sessao;
                    FormGrade._empresa = _empresa;
                    FormGrade._filial = _filial;
                    FormGrade.ShowDialog();
                }
                // Checked again after the picker, because the user may close it without choosing.
                if (FormGrade._codigoSelecionado.Length == 0)
                {
                    MessageBox.Show("Nenhuma conta selecionada");
                }
                else
                {
                    // The selected code must parse as an integer, or Convert throws here.
                    FormBoleto._contaCorrente = System.Convert.ToInt32(FormGrade._codigoSelecionado);
                    FormBoleto._filialConta = FormGrade._filialSelecionada;
                    FormBoleto._empresa = this._empresa;
                    FormBoleto._filial = this._filial;
                    FormBoleto.Sessao = this.Classe.Sessao;
                    FormBoleto._codigoUsuario = _usuarioAmbiente;
                    FormBoleto.StringConexao = _StringConexao;
                    FormBoleto.tituloPrograma = "Impressão de boletos";
                    FormBoleto._notaFiscal = nota_fiscal;
                    FormBoleto.gerarPDF = GerarPDF;
                    // The path is wrapped in double quotes (char 34) and built from _numeroSerie,
                    // not the serie argument. Example: note "1234" and _numeroSerie "1" give
                    // "<pastaNFE>1234_1_BoletoNF .pdf" in quotes.
                    FormBoleto.localPDF = System.Convert.ToChar(34) + _pastaNFE + nota_fiscal + "_" + _numeroSerie + "_BoletoNF .pdf" + System.Convert.ToChar(34);
                    FormBoleto.ImprimeBackground();
                    imprimiuPDF = true;
                    // Blocks the calling thread for 8 seconds after starting the background print,
                    // so the form does not respond during that time.
                    Thread.Sleep(8000);
                }
            }
        }
 
        /// <summary>
        /// Appends one line to a text file and returns false if the write fails.
        /// </summary>
        private bool GravaArquivo(string path, string nomeArquivo, string registro)
        {
            bool retorno = true;
            try
            {
                // Only path is created. nomeArquivo is opened on its own, so it must be a full
                // name that lies in an existing folder, normally inside path.
                if (!Directory.Exists(path))
                {
                    Directory.CreateDirectory(path);
                }
                FileStream fs = new FileStream(nomeArquivo, FileMode.Append);
                StreamWriter sw = new StreamWriter(fs);
                // Each record ends with a bare "\n", not "\r\n". The StreamWriter default encoding
                // is UTF-8 with no byte-order mark.
                sw.Write(registro + "\n");
                sw.Flush();
                sw.Close();
                fs.Close();
 
            }
            catch (Exception e)
            {
 
                retorno = false;
                // The whole exception, including its stack trace, is shown to the user.
                MessageBox.Show("Erro ao gravar no arquivo: " + nomeArquivo + " Mensagem do erro: " + e);
            }
            return retorno;
        }
      
        /// <summary>
        /// Sends the RPS records as one service lot. It needs _formErroNF to hold an instance
        /// already, because it writes error rows into it without creating it.
        /// </summary>
        private void GerarXMLServico()
        {
            // Pegar XML de serviços...
            int resultado = 0;
            int resultadoEnvio = 0;
            string retorno = "";
            string erral = "";
            // Passed as the version to every NFServicoUtil call below.
            string svVersao = "1";
            
            string lote = string.Empty;
            string dataRecebimento = string.Empty;
            string protocolo = string.Empty;
            string xml_envio_lote = string.Empty;
            string xml_consulta_lote = string.Empty;
            string situacao = string.Empty;
            string numeroProtocolo = string.Empty;
 
 
            //  ******************************************************************
            // variaveis do controle
            // ******************************************************************
            string SQL =
                " select to_char(nvl(max(to_number(proximo_lote_servico)),0) + 1) from sist_empresa  where empresa = " + _empresa + " and filial = " + _filial;
 
            // Returns the stored number plus one as text, or "1" when nothing is stored yet, since
            // nvl turns the empty max into 0.
            string loteControle = Classe.DBRetornaValor(SQL);
            // The value is padded to 15 digits and its first two are dropped. Example: a stored
            // YY0000000000007 gives 0000000000008 here, and the line below puts the current year's
            // last two digits in front. On first use, "1" becomes 0000000000001.
            loteControle = loteControle.PadLeft(15, '0').Substring(2, 13);
            // Monta o lote completo... ano + lote.
            string numLote = DateTime.Now.Year.ToString().Substring(2, 2) + loteControle.PadLeft(13, '0');
            // Salva o lote para poder sequenciar.
            SQL = "update sist_empresa set proximo_lote_servico = '" + numLote + "' where empresa = " + _empresa + " and filial = " + _filial;
            // The number is saved before the lot is built or sent, so it stays used even if a
            // later step fails.
            Classe.DBdml(SQL);
            
            // *******************************************************************
            // Inicio do processamento
            // *******************************************************************
            string resposta = NFServicoUtil.geraLoteRPS(RegistrosServicos, numLote, _nomeCertificadoEmpresa, this._codigoMunicipioIBGE, ref resultado, ref retorno, ref erral,_licenca_bibl_servico);
            // Verifica se a estrutura gerada esta correta, se positivo prossegue, caso contrario gera aviso.
            if (resultado == 5800)
            {
                // Prossegue com o envio
                xml_envio_lote = NFServicoUtil.EnviaLoteRPS(this._codigoMunicipioIBGE, _nomeCertificadoEmpresa, _tipoAmbienteServicos, svVersao, ref resposta, ref resultadoEnvio, ref numeroProtocolo, _CNPJEmpresaPrestadora, ref lote, ref dataRecebimento, ref protocolo, ref retorno, _proxy, _usuario, _senha,_licenca_bibl_servico);
                // This block runs only when geraLoteRPS returned 5800, meaning the lot structure
                // was built. An EnviaLoteRPS result of 5000 means the send was accepted, and
                // protocolo is then used for the status queries.
                if (resultadoEnvio == 5000)
                {
                    // envio com sucesso
                    if (retorno.Length > 0)
                    {
                        // retorno processamento lote
                        MessageBox.Show("Mensagem: " + retorno);
                    }
 
                    // Inicia loop para consultar Lote até processar.
                    //situacao 1 - nao recebido
                    //situacao 2 - nao processado
                    //situacao 3 - processado com erro
                    //situacao 4 - processado com sucesso
 
                    // Exibe um form de aguarde...
                    int contador = 1;
                    // A non-modal wait window whose counter shows how many status queries have
                    // been made.
                    FormMensagem formMsgAguarde = new FormMensagem();
                    formMsgAguarde.LblMensagem.Text = " Por favor aguarde, processando [" + contador + "]";
                    formMsgAguarde.Visible = true;
                    formMsgAguarde.Show();
                    // fim do form de aguarde...
 
                    bool concluido = false;
                    // The loop ends only on situacao "3" or "4", or on an empty situacao. For "1"
                    // or "2" it queries again at once with no pause between calls.
                    while (!concluido)
                    {
                        formMsgAguarde.Update();
                        // Each call overwrites resultado, erral, retorno, dataRecebimento and
                        // situacao, so after the loop they hold the values from the last query.
                        NFServicoUtil.ConsultaSituacaoLoteRPS(this._codigoMunicipioIBGE, _nomeCertificadoEmpresa, _tipoAmbienteServicos, svVersao, ref numeroProtocolo, ref resultado, ref erral, _CNPJEmpresaPrestadora, _inscricaoMunicipal, protocolo, ref retorno, ref dataRecebimento, ref situacao, _proxy, _usuario, _senha,_licenca_bibl_servico);
                        // controle form aguarde
                        contador += 1;
                        // "3" (processed with error) ends the loop too, and the code after the
                        // loop treats it as a failure.
                        if (situacao == "3" || situacao == "4")
                        {
                            concluido = true;
                        }
                        formMsgAguarde.LblMensagem.Text = " Por favor aguarde, processando [" + contador + "]";
                        formMsgAguarde.Update();
                        // se der falha de rede... 
                        if (situacao == "")
                        {
                            formMsgAguarde.Visible = false;
                            break;
                        }
                    }
                    // para o form de aguarde
                    formMsgAguarde.Visible = false;
                    formMsgAguarde.Dispose();
 
                    // Only a successful process ("4") leads to fetching the lot result. Any other
                    // final situacao logs an error instead.
                    if (situacao == "4")
                    {
                        // envio concluiu com sucesso, consultar os dados para pegar os xml´s retorno
                        xml_consulta_lote = NFServicoUtil.ConsultaLoteRPS(this._codigoMunicipioIBGE, _nomeCertificadoEmpresa, _tipoAmbienteServicos, svVersao, ref numeroProtocolo, ref resultado, ref erral, _CNPJEmpresaPrestadora, _inscricaoMunicipal, protocolo, ref retorno, _proxy, _usuario, _senha,_licenca_bibl_servico);
                        // At this point resultado comes from ConsultaLoteRPS, not from
                        // geraLoteRPS.
                        if (resultado == 5000)
                        {
                            MessageBox.Show("Lote enviado com sucesso sob o número: " + lote + " Protocolo: " + protocolo);
                        }
                        else
                        {
                            // problema no retorno da consulta.
                            _formErroNF.dadosGradeResumo(0, string.Empty, "Houve ERRO na consulta do lote", "É preciso verificar a mensagem abaixo e corrigir se necessário", string.Empty);
                            // Lot-level errors use note 0 and an empty series, since they concern
                            // the lot and not a single note.
                            _formErroNF.dadosGradeResumo(0, string.Empty, "Consulta lote: " + erral, "Lote: " + lote + " Protocolo: " + protocolo + " Msg retorno: " + retorno, string.Empty);
                            houveErroServico = true;
                        }
                    }
                    else
                    {
                        // se chegar aqui é pq houve erro na consulta pelo menos
                        _formErroNF.dadosGradeResumo(0, string.Empty, "Houve ERRO no processamento do lote", "É preciso corrigir e enviar o lote novamente", string.Empty);
                        // Both this row and the next show erral as it stands now, which is the
                        // value left by the last status query.
                        _formErroNF.dadosGradeResumo(0, string.Empty, "EnviaLote: " + erral, "Lote: " + lote + " Protocolo: " + protocolo + " Msg retorno: " + retorno, string.Empty);
                        _formErroNF.dadosGradeResumo(0, string.Empty, "Consulta situação lote: " + erral, "Lote: " + lote + " Protocolo: " + protocolo + " Msg retorno: " + retorno, string.Empty);
                        // Database writing follows for every lot that was sent, whatever its final
                        // situacao. GravarXMLServicoNoBanco then shows the error form because this
                        // flag is set.
                        houveErroServico = true;
                    }
                    // grava lote no banco de dados e em todas as notas...
                    GravarXMLServicoNoBanco(lote, protocolo, dataRecebimento, xml_envio_lote, xml_consulta_lote, situacao);
                }
                else
                {
                    // se cair aqui da erro no envio.
                    if (resultado > 5000)
                    {
                        // When the send fails, the errors are only queued in _formErroNF and the
                        // flag is set. Nothing is written to the database and the form is not
                        // shown in this branch.
                        _formErroNF.dadosGradeResumo(0, string.Empty, "Houve ERRO no processamento do lote", "É preciso corrigir e enviar o lote novamente", string.Empty);
                        _formErroNF.dadosGradeResumo(0, string.Empty, "EnviaLote: " + erral, "Lote: " + lote + " Protocolo: " + protocolo + " Msg retorno: " + retorno, string.Empty);
                        houveErroServico = true;
                    }
                }
            }
            else
            {
                // Shown when geraLoteRPS returned anything but 5800. Nothing was sent, but the lot
                // number was already saved.
                MessageBox.Show("Erro na montagem da estrutura do arquivo RPS:  Resultado: " + resultado + " Mensagem: " + erral + " Erros: " + retorno);
            }
        }
 
        /// <summary>
        /// Writes the lot outcome into every service note in dsServico. It returns false if any
        /// note update failed, then shows the error form when needed.
        /// </summary>
        private bool GravarXMLServicoNoBanco(string _loteControle, string _protocolo, string _dataRecebimento, string _xml_envio_lote, string _xml_consulta_lote, string _situacao)
        {
            bool retorno = true;
            int nota = 0;
            string serie = "";
            string _sitNotaValid = "";
 
            if (_loteControle.Length == 0)
                _loteControle = "";
 
            // Notes are marked validated ("S") only when the lot was processed successfully
            // (situacao "4"). Any other situacao, including an empty one, gives "N".
            if (_situacao == "4")
            {
                _sitNotaValid = "S";
            }
            else
            {
                _sitNotaValid = "N";
            }
 
 
            // Pega nota fiscal fatura...
            try
            {
                // Each row gets its own connection and command, so a failure on one note does not
                // stop the later ones.
                for (int i = 0; i <= dsServico.Tables["nota_servico"].Rows.Count - 1; i++)
                {
 
                    // atualiza o XML *************************
 
                    OracleConnection conexao;
                    conexao = Classe.ConexaoBanco();
                    conexao.Open();
                    OracleCommand Comm = conexao.CreateCommand();
                    try
                    {
                        // If this conversion throws, the error row records the nota and serie left
                        // from the previous row, or 0 and empty on the first one.
                        nota = System.Convert.ToInt32(dsServico.Tables["nota_servico"].Rows[i]["nota_servico"].ToString());
                        serie = dsServico.Tables["nota_servico"].Rows[i]["serie"].ToString();
                       // Company, branch and note number are concatenated into the SQL as numbers.
                       // The XML texts, lot, protocol, date, user, validation flag and series are
                       // bound as parameters.
                       Comm.CommandText = "UPDATE coml_nota_servico "
                                          + " SET xml_envio_lote = :p_xml_envio, "
                                          + " xml_consulta_lote = :p_xml_consulta, "
                                          + " lote_controle = :p_lote_controle, "
                                          + " protocolo = :p_protocolo, "
                                          + " data_recebimento = :p_data_recebimento, "
                                          + " login_nfe = :p_login_nfe, "
                                          + " nota_validada = :p_situacao "
                                          + " WHERE empresa = " + _empresa
                                          + " AND filial =  " + _filial
                                          + " AND nota_servico = " + nota
                                          + " And serie = :p_serie";
                            Comm.Parameters.Add(":p_xml_envio", OracleType.VarChar).Value = _xml_envio_lote;
                            Comm.Parameters.Add(":p_xml_consulta", OracleType.VarChar).Value = _xml_consulta_lote;
                            Comm.Parameters.Add(":p_lote_controle", OracleType.VarChar).Value = _loteControle;
                            Comm.Parameters.Add(":p_protocolo", OracleType.VarChar).Value = _protocolo;
                            Comm.Parameters.Add(":p_data_recebimento", OracleType.VarChar).Value = _dataRecebimento;
                            Comm.Parameters.Add(":p_login_nfe", OracleType.VarChar).Value = _usuarioAmbiente;
                            Comm.Parameters.Add(":p_situacao", OracleType.VarChar).Value = _sitNotaValid;
                            Comm.Parameters.Add(":p_serie", OracleType.VarChar).Value = serie;
                            Comm.ExecuteNonQuery();
                            // Clearing the parameters keeps the command reusable. The command is
                            // disposed right after in any case.
                            Comm.Parameters.Clear();
                    }
                    catch (Exception exc)
                    {
                        // A failed note is recorded and the loop goes on. The false return
                        // reflects any failed note.
                        retorno = false;
                        _formErroNF.dadosGradeResumo(nota, serie, "Atualizando NFe Serviço: Não foi possível efetuar a atualização da nota fiscal na base de dados.", exc.Message, string.Empty);
                    }
                    finally
                    {
                        Comm.Dispose();
                        conexao.Close();
                        conexao.Dispose();
                    }
                }
            }
            catch (Exception ex)
            {
                // Catches failures outside the per-note block, such as a missing nota_servico
                // table or column in dsServico.
                MessageBox.Show("Houve um erro ao fazer atualização na nota de serviço: " + ex);
            }
            // exibe os erros
            if (!retorno || this.houveErroServico)
            {
                // The error list opens if any note update failed or if GerarXMLServico flagged a
                // lot error.
                _formErroNF.ShowDialog();
            }
            return retorno;
        }
 
 
        // Testa se existe notas de serviço a serem enviadas
        private bool NotasServicoIntervalo()
        {
            // Stays false unless the cursor returns at least one row.
            bool retorno = false;
 
            OracleConnection conexao = Classe.ConexaoBanco();
            OracleCommand Comm = new OracleCommand("pkgNFE.NFE_SERVICO_INTERVALO", conexao);
            Comm.Connection = conexao;
            Comm.CommandType = CommandType.StoredProcedure;
            Comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = this._empresa;
            Comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = this._filial;
            // The procedure returns its rows through this output cursor.
            Comm.Parameters.Add("cur_nfe", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                conexao.Open();
                OracleDataReader oReader = Classe.DBReader();
                oReader = Comm.ExecuteReader();
                // Only whether a row exists matters. The values read from it do not affect the
                // result.
                while (oReader.Read())
                {
                    string _notaInicial = oReader["nota_inicial"].ToString();
                    string _sufixoNotaInicial = oReader["nota_final"].ToString();
                    retorno = true;
                }
            }
            catch
            {
            }
            finally
            {
                // Any failure while opening or reading is swallowed by the empty catch, so the
                // method returns false.
                Comm.Dispose();
                conexao.Close();
                conexao.Dispose();
            }
            return retorno;
        }
    }
}
