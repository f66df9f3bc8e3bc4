/*
 * Runs four button actions of the NFe sending form: cancelling or voiding one chosen note, listing
 * authorised notes in the summary grid, e-mailing the selected notes and generating their PDFs.
 * Cancellation reads the note through the pkgnfe.nfe_cancto procedure, calls the util2G
 * web-service wrapper and writes the returned XML, protocol and date back to coml_nota. The search
 * fills _gridResumo, and its checkbox columns 6 (note) and 9 (slip) then drive both the PDF loop
 * and the e-mail loop. The PDF step writes files into _pastaNFE that the e-mail step later looks
 * for by exact name, so PDFs have to exist before e-mail can succeed. Failures are reported
 * through FormErroNF's summary grid, the e-mail grid or message boxes rather than thrown to the
 * caller.
 */
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using C1.Win.C1Ribbon;
using ClasseBelvebex;
using ICSharpCode.SharpZipLib.Zip;
using NFe_Util_2G;
using System;
using System.Data;
using System.Data.OracleClient;
using System.Diagnostics;
using System.IO;
using System.Net.Mail;
using System.Threading;
using System.Windows.Forms;
using QuavoVex.Properties;

namespace QuavoVex
{
    public partial class FormEnvioNF : Form
    {
        #region Evento do Botão Cancelar NFe

        /// <summary>
        /// Asks FormCancelarNF for series and number, reads the note's key, protocol, flags and
        /// reason from the database, checks situation and reason length, and picks a certificate by
        /// the note's CNPJ. It then cancels an authorised or denied note, or voids the number of
        /// any other, and on the success status updates that coml_nota row.
        /// </summary>
        private void btCancelarNFe_Click(object sender, EventArgs e)
        {

            FormCancelarNF _formCancelarNF = new FormCancelarNF(this);
            _formCancelarNF.ShowDialog();

            // If the dialog leaves flagRetornoCanc false, it is disposed and nothing else happens.
            if (_formCancelarNF.flagRetornoCanc == false)
            {
                _formCancelarNF.Dispose();
                return;
            }

            // _formErroNF is a form-level field replaced on each call; montaGradeResumo prepares
            // its grid before any dadosGradeResumo row is added and before ShowDialog is called.
            _formErroNF = new FormErroNF(this);
            _formErroNF.paramentros(_empresa, _filial, Convert.ToInt32(_usuarioAmbiente), _sessaoAmbiente);
            _formErroNF.montaGradeResumo();
            string _erroConsulta = "";
            string xmlCancelamento = "";
            string _retorno = "";
            int _tcod_status = 0;
            string _tchave_docfiscal = "";
            string _tchave_cancelamento = "";
            string _protocolo = "";
            string _tdata_cancelamento = "";
            string _ano_canc = "";
            string codigoIBGE = "";
            string dsnfe_cnpj = "";
            string nfe_modelo = "";
            string nota_fiscal = "";
            string _notaAutorizada = "";
            string _marca = "";

            // Series and number are copied out of the dialog here because the dialog is disposed a
            // few steps later.
            string _serie = _formCancelarNF.Serie;
            int _notaFiscal = _formCancelarNF.notaFiscal;
            string _versao = ide_verProc;

            // Any process version other than "2.00" is sent to the web service as "1.07".
            if (ide_verProc != "2.00")
            {
                _versao = "1.07";
            }

            _formCancelarNF.Dispose();

            // Classe.Sessao is assigned before the connection is requested, the same order the
            // search method uses.
            Classe.Sessao = _sessaoAmbiente;
            OracleConnection _sqlConsultaCancelamento = Classe.ConexaoBanco();

            OracleCommand _cmdConsultaCancelamento = Classe.ConexaoComando("pkgnfe.nfe_cancto");
            _cmdConsultaCancelamento.Connection = _sqlConsultaCancelamento;
            _cmdConsultaCancelamento.CommandType = CommandType.StoredProcedure;

            _cmdConsultaCancelamento.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
            _cmdConsultaCancelamento.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
            _cmdConsultaCancelamento.Parameters.Add("p_nota_fiscal", OracleType.Number, 8).Value = _notaFiscal;
            _cmdConsultaCancelamento.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = _serie;
            // The procedure returns its data through this output cursor parameter; ExecuteReader
            // below reads the rows of that cursor.
            _cmdConsultaCancelamento.Parameters.Add("cur_nfe_cancto", OracleType.Cursor).Direction = ParameterDirection.Output;

            try
            {
                Cursor.Current = Cursors.WaitCursor;
                _sqlConsultaCancelamento.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = _cmdConsultaCancelamento.ExecuteReader();
                // Read's result is not checked; if the procedure returns no row, the field access
                // throws and the catch reports that the note data could not be read.
                dr.Read();
                // Each column name must exist in the cursor; a missing column throws and reaches
                // the same catch as an empty result.
                _tchave_docfiscal = dr["chave_nfe"].ToString();
                _tchave_cancelamento = dr["protocolo"].ToString();
                _notaAutorizada = dr["nfe_autorizada"].ToString();
                // A null situacao becomes an empty string through ToString, and Convert.ToInt32
                // then throws FormatException, which also ends in the catch.
                int _situacao = Convert.ToInt32(dr["situacao"].ToString());
                // _motivoCancelamento is a form-level field, not a local; its value is the reason
                // sent to the web service on both the cancel and the void path.
                _motivoCancelamento = dr["MOTIVO_CANC"].ToString();
                codigoIBGE = dr["CODIGO_IBGE"].ToString();
                _ano_canc = dr["ano_canc"].ToString();
                dsnfe_cnpj = dr["CNPJ"].ToString();
                nfe_modelo = dr["MODELO_NFE"].ToString();
                nota_fiscal = dr["NOTA_FISCAL"].ToString();
                // The nfe_denegada flag is kept in _marca and compared with "S" together with
                // _notaAutorizada to choose between cancelling and voiding.
                _marca = dr["nfe_denegada"].ToString();

                // Situacao 0 is refused here, while the authorised-note search lists only situacao
                // 0 notes; the procedure's own encoding decides what each value means.
                if (_situacao == 0)
                {
                    MessageBox.Show("Esta nota não está com situação normal e não pode ser cancelada.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    // Returning from inside try still runs finally, so the command and connection
                    // are closed on these early exits.
                    return;
                }

                // The reason must be at least 15 characters; shorter text is rejected before the
                // web service is called.
                if (_motivoCancelamento.Length < 15)
                {
                    MessageBox.Show("O motivo de cancelamento deve ter quinze ou mais caracteres.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
            }
            catch (Exception _exc)
            {
                _cmdConsultaCancelamento.Dispose();
                _sqlConsultaCancelamento.Close();
                _sqlConsultaCancelamento.Dispose();
                MessageBox.Show("Não foi possível Recuperar os dados da nota para efetuar o cancelamento. ", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                // No file path exists yet at this point, so the last argument of the error row is
                // empty.
                _formErroNF.dadosGradeResumo(_notaFiscal, _serie, "Cancelando/Inutilizando: Não foi possivel Fazer a leitura da informações de cancelamento.", _exc.Message, string.Empty);
                _formErroNF.ShowDialog();
                return;
            }
            finally
            {
                // This block runs on every exit from the try, including the two validation returns
                // and the catch's return, so the wait cursor is always reset.
                _cmdConsultaCancelamento.Dispose();
                _sqlConsultaCancelamento.Close();
                _sqlConsultaCancelamento.Dispose();
                Cursor.Current = Cursors.Default;
            }


            // The current certificate name and the note's CNPJ go to nomeCertificado; an empty
            // result stops the method before any web-service call is made.
            _nomeCertificadoEmpresa = nomeCertificado(_nomeCertificadoEmpresa, dsnfe_cnpj);

            if (_nomeCertificadoEmpresa == string.Empty)
            {
                MessageBox.Show("Não foi possível realizar o envio do Lote por falta de um Certificado válido!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }

            // Authorised or denied notes are cancelled by key and protocol; any other note never
            // reached the authority, so its number is voided instead.
            if (_notaAutorizada == "S" || _marca == "S")
            {


                // Inputs are the access key, the protocol column read from the database and the
                // reason. The ref arguments receive the request XML, the error text, the status
                // code, the return text, a new protocol and the event timestamp; only _protocolo,
                // not the database value, is written back below.
                util2G.CancelaNF2G(_siglaWS, _tipoAmbiente, _nomeCertificadoEmpresa, _versao, ref xmlCancelamento, ref _erroConsulta, ref _tcod_status, ref _retorno, _tchave_docfiscal, _tchave_cancelamento, _motivoCancelamento, ref _protocolo, ref _tdata_cancelamento, _proxy, _usuario, _senha, _licenca_biblioteca);


                // Status 101 is the only value treated as a successful cancellation; any other
                // code goes to the error grid together with the returned XML.
                if (_tcod_status == 101)
                {
                    // The connection is opened before the try, so a failure to open or to parse
                    // the date escapes this method's handlers.
                    OracleConnection _sqlAtualizaEmpresa = Classe.ConexaoBanco();
                    _sqlAtualizaEmpresa.Open();
                    // The command comes from the connection already opened above, so it needs no
                    // separate Connection assignment.
                    OracleCommand _cmdAtualizaEmpresa = _sqlAtualizaEmpresa.CreateCommand();
                    // The returned timestamp uses a "T" separator between date and time; replacing
                    // it with a space lets Convert.ToDateTime parse it under the current culture.
                    DateTime _tdata = Convert.ToDateTime(_tdata_cancelamento.Replace("T", " "));

                    try
                    {
                        // The note row is found by company and branch plus the bound number and
                        // series. The returned XML, the protocol received from the service and the
                        // parsed timestamp overwrite xml_cancelamento, protocolo_nfe and
                        // data_retorno_cancto_nfe.
                        _cmdAtualizaEmpresa.CommandText = "UPDATE coml_nota " +
                                                          " SET xml_cancelamento = :p_cancelamento, " +
                                                          " protocolo_nfe = :p_protocolo, " +
                                                          " data_retorno_cancto_nfe = :p_data_canc " +
                                                          " WHERE empresa = " + _empresa +
                                                          " AND filial =  " + _filial +
                                                          " AND nota_fiscal = :p_nota_fiscal And serie = :p_serie";


                        _cmdAtualizaEmpresa.Parameters.Add(":p_cancelamento", OracleType.VarChar).Value = xmlCancelamento;
                        _cmdAtualizaEmpresa.Parameters.Add(":p_protocolo", OracleType.VarChar).Value = _protocolo;
                        _cmdAtualizaEmpresa.Parameters.Add(":p_data_canc", OracleType.DateTime).Value = _tdata;
                        _cmdAtualizaEmpresa.Parameters.Add(":p_nota_fiscal", OracleType.VarChar).Value = _notaFiscal;
                        _cmdAtualizaEmpresa.Parameters.Add(":p_serie", OracleType.VarChar).Value = _serie;
                        _cmdAtualizaEmpresa.ExecuteNonQuery();
                        _cmdAtualizaEmpresa.Parameters.Clear();

                        MessageBox.Show("NFe cancelada com sucesso!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                    catch (Exception _exc)
                    {
                        // The exception text is placed before the fixed message with no separator,
                        // and the same failure is also added to the error grid.
                        MessageBox.Show(_exc.Message + "Não foi possível efetuar a atualização da nota fiscal na base de dados.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        _formErroNF.dadosGradeResumo(_notaFiscal, _serie, "Cancelando NFe: Não foi possível efetuar a atualização da nota fiscal na base de dados.", _exc.Message, string.Empty);
                        _formErroNF.ShowDialog();
                    }
                    finally
                    {
                        // This cleanup runs whether the update succeeded or failed, since the
                        // connection was opened before the try.
                        _cmdAtualizaEmpresa.Dispose();
                        _sqlAtualizaEmpresa.Close();
                        _sqlAtualizaEmpresa.Dispose();
                    }
                }
                else
                {
                    // Any status other than 101 lands here, and the database row is left
                    // unchanged.
                    MessageBox.Show("Não foi possível efetuar o cancelamento.\nVerifique as inconsistencias listadas.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);


                    string retArquivo = string.Empty;
                    // The request XML is saved through criaArquivo under a name built as
                    // "<number>-<series>", for example note 1234 series "1" gives "1234-1". The
                    // returned value becomes the file argument of the error row, while _retorno is
                    // shown as its detail.
                    retArquivo = criaArquivo(_notaFiscal + "-" + _serie, xmlCancelamento);
                    _formErroNF.dadosGradeResumo(_notaFiscal, _serie, "Cancelando NFe: Não foi possível efetuar o cancelamento " + _erroConsulta, _retorno, retArquivo);


                    _formErroNF.ShowDialog();
                    return;
                }
            }
            else
            {



                // The same note number is passed as both start and end, so the void covers exactly
                // one number.
                util2G.InutilizaNroNF2G(_siglaWS, _tipoAmbiente, _nomeCertificadoEmpresa, _versao, ref xmlCancelamento, ref _erroConsulta, ref _tcod_status, ref _retorno, codigoIBGE, _ano_canc, dsnfe_cnpj, nfe_modelo, _serie, nota_fiscal, nota_fiscal, _motivoCancelamento, ref _protocolo, ref _tdata_cancelamento, _proxy, _usuario, _senha, _licenca_biblioteca);

                // Status 102 is the only value treated as a successful void; the row is then
                // flagged nf_inutilizada = 'S'.
                if (_tcod_status == 102)
                {
                    // Same structure as the cancellation update: the connection is opened and the
                    // timestamp is parsed before the try, so a failure in either escapes this
                    // method's handlers.
                    OracleConnection _sqlAtualizaEmpresa = Classe.ConexaoBanco();
                    _sqlAtualizaEmpresa.Open();
                    OracleCommand _cmdAtualizaEmpresa = _sqlAtualizaEmpresa.CreateCommand();
                    DateTime _tdata = Convert.ToDateTime(_tdata_cancelamento.Replace("T", " "));

                    try
                    {
                        // Unlike the cancellation path, the date goes to nf_inutilizada_data
                        // instead of data_retorno_cancto_nfe; the XML and protocol columns are the
                        // same ones.
                        _cmdAtualizaEmpresa.CommandText = "UPDATE coml_nota " +
                                                          " SET xml_cancelamento = :p_cancelamento, " +
                                                          " protocolo_nfe = :p_protocolo, " +
                                                          " nf_inutilizada_data = :p_data_canc, " +
                                                          " nf_inutilizada = 'S' " +
                                                          " WHERE empresa = " + _empresa +
                                                          " AND filial =  " + _filial +
                                                          " AND nota_fiscal = :p_nota_fiscal And serie = :p_serie";

                        _cmdAtualizaEmpresa.Parameters.Add(":p_cancelamento", OracleType.VarChar).Value = xmlCancelamento;
                        _cmdAtualizaEmpresa.Parameters.Add(":p_protocolo", OracleType.VarChar).Value = _protocolo;
                        _cmdAtualizaEmpresa.Parameters.Add(":p_data_canc", OracleType.DateTime).Value = _tdata;
                        _cmdAtualizaEmpresa.Parameters.Add(":p_nota_fiscal", OracleType.VarChar).Value = _notaFiscal;
                        _cmdAtualizaEmpresa.Parameters.Add(":p_serie", OracleType.VarChar).Value = _serie;
                        _cmdAtualizaEmpresa.ExecuteNonQuery();
                        _cmdAtualizaEmpresa.Parameters.Clear();

                        // The void path shows the same success text as a cancellation.
                        MessageBox.Show("NFe cancelada com sucesso!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                    catch (Exception _exc)
                    {
                        MessageBox.Show(_exc.Message + "Não foi possível efetuar a atualização da nota fiscal na base de dados.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        // The database failure is also listed in the error grid with the
                        // "Inutilizando" prefix, which tells it apart from a cancellation failure.
                        _formErroNF.dadosGradeResumo(_notaFiscal, _serie, "Inutilizando NFe: Não foi possível efetuar a atualização da nota fiscal na base de dados.", _exc.Message, string.Empty);
                        _formErroNF.ShowDialog();
                    }
                    finally
                    {
                        _cmdAtualizaEmpresa.Dispose();
                        _sqlAtualizaEmpresa.Close();
                        _sqlAtualizaEmpresa.Dispose();
                    }
                }
                else
                {
                    // This first file records the error text under an empty name; its return value
                    // is overwritten by the XML file created next.
                    string retArquivo = criaArquivo(string.Empty, _erroConsulta);
                    MessageBox.Show("Não foi possível efetuar o Inutilização.\nVerifique as inconsistencias listadas.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    retArquivo = string.Empty;
                    retArquivo = criaArquivo(_notaFiscal + "-" + _serie, xmlCancelamento);
                    // The service's error text is appended to the fixed message, and _retorno and
                    // the XML file from the previous step are passed as detail and file.
                    _formErroNF.dadosGradeResumo(_notaFiscal, _serie, "Inutilizando NFe: Não foi possível efetuar a inutilização da NFe, " + _erroConsulta, _retorno, retArquivo);
                    _formErroNF.ShowDialog();
                }
            }
        }

        #endregion

        #region Montagem de Grade com NFs emitidas

        /// <summary>
        /// Asks FormConsultaNFautorizada for a number range, rebuilds the summary grid and fills it
        /// with one row per matching note. Each row gets an e-mail status image and two unchecked
        /// checkboxes that the PDF and e-mail buttons read later.
        /// </summary>
        private void btBuscarNFautorizadas_Click(object sender, EventArgs e)
        {
            FormConsultaNFautorizada _numeracao = new FormConsultaNFautorizada(this);
            _numeracao.ShowDialog();

            if (_numeracao.flagRetorno == false)
            {
                _numeracao.Dispose();
                return;
            }

            // Both bounds can be 0; the query treats a 0 bound as unlimited on that side, so 0 and
            // 0 list the whole series.
            int _nota_inicial = 0;
            int _nota_final = 0;
            _nota_inicial = _numeracao.notaInicial;
            _nota_final = _numeracao.notaFinal;
            String _lote = _numeracao.Lote;
            _numeracao.Dispose();

            // The grid is rebuilt by montaGradeResumo before it is added to painelResumoNFeLote,
            // so rows from the search go after its header row.
            montaGradeResumo();
            painelResumoNFeLote.Controls.Add(_gridResumo);

            Classe.Sessao = _sessaoAmbiente;
            OracleConnection _SqlBuscaNFAutorizada = Classe.ConexaoBanco();

            // Unlike the cancellation lookup, this is plain SQL text built directly on the
            // connection, not a stored procedure.
            OracleCommand _cmdBuscaNFAutorizada = new OracleCommand();
            _cmdBuscaNFAutorizada.Connection = _SqlBuscaNFAutorizada;
            _cmdBuscaNFAutorizada.CommandType = CommandType.Text;
            // A bound of 0 disables that side of the range; for example inicial=0, final=500 lists
            // every note up to 500. Only notes with situacao 0 that have a lote_recibo_id_dpec are
            // listed.
            _cmdBuscaNFAutorizada.CommandText = "select n.nota_fiscal, n.serie, to_char(n.emissao, 'DD/MM/YYYY') emissao, " +
                                                "C.NOME_FANTASIA cliente, chave_nfe, " +
                                                " Decode(envio_email,null, 'E-mail Não Enviado.     ', 'E-mail:   '||to_char(envio_email,'dd/mm/yyyy')||'.     ')||'Lote Nº: '||nvl(n.LOTE_NUMERO,0) " +
                                                "||'.     '||Decode(impressa,'S', 'Impressa: Sim.', 'Impressa: Não.')obs, " +
                                                " nvl(impressa, 'N') impressa, nvl(nfe_autorizada, 'N') nfe_autorizada, " +
                                                " envio_email email, n.titulo_padrao " +
                                                " from coml_nota n, v_coml_cliente c " +
                                                " where n.empresa  = :p_empresa " +
                                                " and n.filial   = :p_filial " +
                                                " and n.serie = :p_serie " +
                                                " and (n.nota_fiscal >= :p_nota_inicial or :p_nota_inicial = 0) " +
                                                " and (n.nota_fiscal <= :p_nota_final or :p_nota_final = 0) " +
                                                " and N.CLIENTE = C.CODIGO   and n.situacao = 0 " +
                                                " and n.lote_recibo_id_dpec is not null  order by 1 ";

            // The obs column joins three parts; a note e-mailed on a given day in lot 7 and
            // already printed reads "E-mail:   dd/mm/yyyy.     Lote Nº: 7.     Impressa: Sim.". A
            // note never e-mailed starts with "E-mail Não Enviado.     " instead.
            _cmdBuscaNFAutorizada.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
            _cmdBuscaNFAutorizada.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
            _cmdBuscaNFAutorizada.Parameters.Add("p_nota_inicial", OracleType.Number, 10).Value = _nota_inicial;
            _cmdBuscaNFAutorizada.Parameters.Add("p_nota_final", OracleType.Number, 10).Value = _nota_final;
            // The series filter comes from the form's txtSerieLote box, not from the range dialog.
            _cmdBuscaNFAutorizada.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = txtSerieLote.Text;

            try
            {
                // A failure to open, execute or read is caught below, and any rows already added
                // stay in the grid.
                _SqlBuscaNFAutorizada.Open();
                OracleDataReader dr = Classe.DBReader();
                dr = _cmdBuscaNFAutorizada.ExecuteReader();
                int _contador = 1;
                while (dr.Read())
                {
                    // Column 8 carries titulo_padrao only when slips are enabled; otherwise it
                    // stays empty, and the PDF step reads it as the slip number.
                    if (_permiteUsoBoleto3000 == "S")
                    {
                        // Column layout: 0 number, 1 series, 2 client, 3 issue date, 4 access key,
                        // 5 obs text, 6 note checkbox, 7 printed flag, 8 slip number, 9 slip
                        // checkbox.
                        _gridResumo.AddItem(dr["nota_fiscal"] + "\t" + dr["serie"] + "\t" + dr["cliente"] + "\t" + dr["emissao"] + "\t" + dr["chave_nfe"] + "\t" + dr["obs"] + "\t\t" + dr["impressa"] + "\t" + dr["titulo_padrao"] + "\t\t");
                    }
                    else
                    {
                        _gridResumo.AddItem(dr["nota_fiscal"] + "\t" + dr["serie"] + "\t" + dr["cliente"] + "\t" + dr["emissao"] + "\t" + dr["chave_nfe"] + "\t" + dr["obs"] + "\t\t" + dr["impressa"] + "\t\t\t\t");
                    }

                    // A null envio_email column reads back as an empty string, meaning it was
                    // never e-mailed.
                    if (dr["email"].ToString() == "")
                    {
                        // _contador matches the grid row because row 0 is the header and each
                        // result adds exactly one row.
                        _gridResumo.SetCellImage(_contador, 5, Resources.nao_enviado);
                    }
                    else
                    {
                        _gridResumo.SetCellImage(_contador, 5, Resources.enviado);
                    }

                    _contador++;
                    // Columns 6 (send/print note) and 9 (slip) become checkboxes, both starting
                    // unchecked.
                    _gridResumo.SetCellCheck(_gridResumo.Rows.Count - 1, 6, CheckEnum.Unchecked);
                    _gridResumo.SetCellCheck(_gridResumo.Rows.Count - 1, 9, CheckEnum.Unchecked);
                }
            }
            catch (Exception _x)
            {
                _cmdBuscaNFAutorizada.Dispose();
                _SqlBuscaNFAutorizada.Close();
                _SqlBuscaNFAutorizada.Dispose();
                // The exception text is shown after two line breaks beneath the fixed message.
                MessageBox.Show("Não foi possível obter o intervalo de Notas Fiscais." + "\n\n" + _x.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                _cmdBuscaNFAutorizada.Dispose();
                _SqlBuscaNFAutorizada.Close();
                _SqlBuscaNFAutorizada.Dispose();
            }
        }

        #endregion Fim do Evento de busca de NFs

        #region Evento: Enviar Email

        /// <summary>
        /// For each row whose note or slip box is checked, checks that the PDFs exist, builds the
        /// XML and zip, looks up the recipient, sends the mail and stores the send date. Every
        /// failure writes a message to that row of gridEmail and moves on to the next note. Only a
        /// failure to read the sender data stops the whole run.
        /// </summary>
        private void btEnviarEmail_Click(object sender, EventArgs e)
        {
            String _valor = string.Empty;
            String _valorBoleto = string.Empty;
            bool _notaSelecionada = false;
            // The folder is trimmed and rejoined with one backslash, so "<folder>\1234_1.pdf" is
            // looked for. The PDF step writes _pastaNFE directly followed by the file name, so the
            // two names agree only when _pastaNFE ends with a backslash.
            string _caminho = _pastaNFE.TrimEnd('\\');
            int _contador = 0;
            // The ArquivosZip folder is checked or created before anything else; if that fails,
            // nothing is sent and no grid is built.
            if (!criaPastaArquivosZip())
            {
                MessageBox.Show("Não foi possível criar a pasta 'ArquivosZip' em " + _caminho + "\nCrie a pasta manualmente no endereço indicado e repita o processo.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            try
            {
                Cursor.Current = Cursors.WaitCursor;
                // A new MailMessage goes into the form-level email field for this run, and it is
                // disposed in the finally block.
                email = new MailMessage();
                lbMensagemStatus.Text = "Buscando Dados do Remetente...";

                // When the sender lookup fails, resumoEmail holds the reason shown; the later
                // helpers also report through resumoEmail.
                if (!dadosRemetenteEmail())
                {
                    MessageBox.Show("Não é possível o Envio de E-mails!\n\n" + resumoEmail, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }

                // gridEmail is built here once per click and receives one row for each selected
                // note, in grid order.
                montaGradeEmail();

                for (int _i = 1; _i < _gridResumo.Rows.Count; _i++)
                {
                    // GetCellCheck returns a CheckEnum, whose ToString gives names such as
                    // "Checked" and "Unchecked", so the comparisons below are against those names.
                    _valor = _gridResumo.GetCellCheck(_i, 6).ToString();
                    _valorBoleto = _gridResumo.GetCellCheck(_i, 9).ToString();
                    // Same rule as PDF generation: a checked slip implies the invoice is also
                    // sent.
                    if (_valorBoleto == "Checked")
                    {
                        _valor = "Checked";
                    }
                    if (_valor == "Checked")
                    {
                        _notaSelecionada = true;
                        // Note number and series come from columns 0 and 1 of the summary row.
                        String _nota = _gridResumo.GetData(_i, 0).ToString();
                        String _serie = _gridResumo.GetData(_i, 1).ToString();
                        // _contador tracks the row in gridEmail (header at 0), which differs from
                        // _i because unchecked resume rows are skipped; it is incremented before
                        // AddItem so SetData targets the row just added.
                        _contador++;

                        try
                        {
                            gridEmail.AddItem(_nota + "\t" + _serie + "\t" + "Aguarde, Processando E-mail...");

                            lbMensagemStatus.Text = "Preparando Arquivos para o E-mail...";

                            // For note 1234 series 1 the expected file is "1234_1.pdf" in the
                            // folder; without it the row fails before any XML or zip is built.
                            if (!File.Exists(_caminho + "\\" + _nota + "_" + _serie + ".pdf"))
                            {
                                gridEmail.SetData(_contador, 2, "Falha no Envio. É necessária a geração do arquivo PDF desta nota para o envio do E-mail.");
                                continue;
                            }
                            if (_valorBoleto == "Checked")
                            {
                                // The slip file name contains a space before ".pdf" and must match
                                // exactly the name ImprimirBoleto writes.
                                if (!File.Exists(_caminho + "\\" + _nota + "_" + _serie + "_BoletoNF .pdf"))
                                {
                                    gridEmail.SetData(_contador, 2, "Falha no Envio. É necessária a geração do arquivo PDF deste boleto para o envio do E-mail.");
                                    continue;
                                }
                            }

                            // The XML is generated for each note just before zipping, from the
                            // same number, series and folder.
                            if (!geraXml(_nota, _serie, _caminho))
                            {
                                gridEmail.SetData(_contador, 2, "Falha no Envio. Não foi possível gerar o Arquivo XML.");
                                continue;
                            }

                            // The slip state is passed on, so the zip can include the slip PDF
                            // that was checked for above.
                            if (!criarArquivoZip(_nota, _serie, _caminho, _valorBoleto))
                            {
                                gridEmail.SetData(_contador, 2, "Falha no Envio. " + resumoEmail);
                                continue;
                            }

                            lbMensagemStatus.Text = "Buscando Dados do Destinatário...";

                            // A recipient failure shows resumoEmail on its own, with no "Falha no
                            // Envio." prefix.
                            if (!dadosDestinatarioEmail(_nota, _serie))
                            {
                                gridEmail.SetData(_contador, 2, resumoEmail);
                                continue;
                            }

                            lbMensagemStatus.Text = "Enviando o E-mail...";
                            // enviarEmail also receives the slip state; on failure the row shows
                            // resumoEmail, and no date is saved.
                            if (!enviarEmail(_nota, _serie, _valorBoleto))
                            {
                                gridEmail.SetData(_contador, 2, "Falha no Envio. " + resumoEmail);
                                continue;
                            }

                            // A failure here happens after the mail was already sent, so the row
                            // is reported as sent but with the date not saved.
                            if (salvaDataEnvioEmail(_nota, _serie))
                            {
                                // The obs text is rebuilt from a 21-character prefix "E-mail:   "
                                // plus a 10-character date and a period, followed by the old text
                                // from index 21. For an already-sent note this keeps "     Lote
                                // Nº: …", and for "E-mail Não Enviado.     " it keeps the last
                                // three spaces and the lot part. With a date of another length the
                                // prefix and cut no longer line up.
                                gridEmail.SetData(_contador, 2, "E-mail enviado com Sucesso!");
                                // The Substring(21) call throws if the cell text is shorter than
                                // 21 characters; the per-row catch then writes the exception
                                // message to the e-mail grid for that row.
                                _gridResumo.SetData(_i, 5, "E-mail:   " + DateTime.Now.ToShortDateString() + "." + _gridResumo.GetData(_i, 5).ToString().Substring(21));
                                _gridResumo.SetCellImage(_i, 5, Resources.enviado);
                            }
                            else gridEmail.SetData(_contador, 2, "E-mail enviado com sucesso, " + resumoEmail);
                        }
                        catch (Exception _exc)
                        {
                            // An exception inside one note's steps is written to its gridEmail
                            // row, and the loop goes on with the next row.
                            gridEmail.SetData(_contador, 2, _exc.Message);
                        }
                    }
                }

                // When nothing was selected the e-mail grid built by montaGradeEmail is disposed
                // instead of being shown.
                if (_notaSelecionada == false)
                {
                    gridEmail.Dispose();
                    MessageBox.Show("Selecione as Notas que deseja enviar por E-mail.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                else
                {
                    // The menu panel is disabled while the e-mail results panel is shown.
                    painelMenuNFeLote.Enabled = false;
                    panelResumoEmail.Visible = true;
                }
            }
            catch (Exception _exc)
            {
                MessageBox.Show(_exc.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                // email is created inside the try, so it is non-null here even when the remitter
                // lookup fails and returns early.
                email.Dispose();
                lbMensagemStatus.Text = string.Empty;
                Cursor.Current = Cursors.Default;
            }
        }
        #endregion Fim do Envio do Email

        #region Gerar PDF Lote

        /// <summary>
        /// For each checked row, starts the external report runner to write the note's PDF into
        /// _pastaNFE, and for a checked slip also calls ImprimirBoleto with PDF output requested.
        /// The method returns once all runners have been started, not when the files are done.
        /// </summary>
        private void btGerarPDFlote_Click(object sender, EventArgs e)
        {
            string _nome = "";
            string nomeExe = "rwrun60.exe";
            string argumento;
            bool _notaSelecionada = false;
            // Character code 34 is the double quote; it wraps DESNAME so a folder path with spaces
            // reaches the runner as one argument.
            char _aspas = Convert.ToChar(34);

            // A grid holding only its header row has Count 1 and passes this check; it then ends
            // with the "select at least one note" message.
            if (_gridResumo.Rows.Count == 0)
            {
                MessageBox.Show("Informe pelo menos uma nota para Gerar o PDF.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }

            // _tipoLayout picks the report module: 1 uses rel_danfe_lote.rep, 2 uses
            // rel_danfe_2.rep, and any other value stops before any process is started.
            if (_tipoLayout == 1)
            {
                _nome = "rel_danfe_lote.rep";
            }
            else if (_tipoLayout == 2)
            {
                _nome = "rel_danfe_2.rep";
            }
            else
            {
                MessageBox.Show("O layout de impressão precisa ser do tipo 1 ou 2, verifique no cadastro de empresa.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                return;
            }

            try
            {
                Cursor.Current = Cursors.WaitCursor;
                string _valor = string.Empty;
                string _valorBoleto = string.Empty;
                string valorNroNota = string.Empty;

                for (int _i = 1; _i < _gridResumo.Rows.Count; _i++)
                {
                    _valor = _gridResumo.GetCellCheck(_i, 6).ToString();
                    _valorBoleto = _gridResumo.GetCellCheck(_i, 9).ToString();
                    // The note number is read from column 0 for every row, checked or not, and is
                    // used both in the report parameters and in the PDF file name.
                    valorNroNota = _gridResumo.GetData(_i, 0).ToString();

                    // A checked slip column forces the note PDF to be generated too, because an
                    // e-mailed slip always travels with its invoice.
                    if (_valorBoleto == "Checked")
                    {
                        _valor = "Checked";
                    }

                    if (_valor == "Checked")
                    {
                        _notaSelecionada = true;
                        // Each selected note starts its own report runner process. The PDF is
                        // written as <_pastaNFE><nota>_<_numeroSerie>.pdf, using the form-level
                        // series rather than the grid's series column, so the e-mail step only
                        // finds it when the two match.
                        argumento = " module='" + Classe.PathBelvebex() + _nome + "' USERID='" + _StringConexao + "'  p_empresa=" + _empresa + " p_filial=" + _filial + " p_login=" + _usuarioAmbiente + " p_nota_fiscal='" + valorNroNota + "' P_ORIGEM=3000 p_serie='" + _numeroSerie + "' DESTYPE=FILE  DESFORMAT=PDF MODE=DEFAULT  PRINTJOB=NO DESNAME=" + _aspas + _pastaNFE + valorNroNota + "_" + _numeroSerie + ".pdf" + _aspas;
                        // PARAMFORM='NO' is appended after the destination settings, so it goes as
                        // a separate argument at the end of the command line.
                        argumento = argumento + " PARAMFORM='NO' ";
                        Process.Start(nomeExe, argumento);
                        // The 8-second pause per note is the only pacing between runner processes;
                        // Process.Start returns before the PDF exists, so the final message only
                        // says files are being generated.
                        Thread.Sleep(8000);
                    }
                    // The slip is handled after the note's PDF for the same row. Its number comes
                    // from column 8, which is empty when slips are disabled, and GerarPDF is set
                    // just before each ImprimirBoleto call, which receives that slip number, the
                    // note number and the form-level series.
                    if (_valorBoleto == "Checked")
                    {
                        _notaSelecionada = true;
                        string _numeroNota = _gridResumo.GetData(_i, 8).ToString();
                        GerarPDF = true;
                        ImprimirBoleto(_numeroNota, valorNroNota, _numeroSerie);
                    }
                }
                // Both the note and the slip branch set _notaSelecionada, so one checked box in
                // either column is enough for the success message.
                if (_notaSelecionada)
                {
                    MessageBox.Show("Os Arquivos PDF estão sendo gerados na pasta " + _pastaNFE + ".\nAguarde a finalização do processo.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                else
                {
                    MessageBox.Show("Selecione pelo menos uma nota para a criação do Arquivo PDF.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
            catch (Exception _exc)
            {
                // An exception stops the loop at that row, while runner processes already started
                // keep running.
                MessageBox.Show(_exc.Message, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Cursor.Current = Cursors.Default;
            }
        }

        #endregion Fim: Gerar PDF do Lote
    }
}
