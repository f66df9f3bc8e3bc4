/*
 * Runs batch actions on the note summary grid `_gridResumo`. It writes XML files for checked rows,
 * prints the checked notes as DANFE PDFs, and resets the buttons for a new batch. It also builds
 * and sends a DPEC batch for a range of note numbers and writes the results to `coml_nota`.
 * `btGerarNFeLote_Click` fills the grid, one row per included note, and puts "N" in column 7 and
 * an unchecked box in column 6. The print and XML handlers then act only on rows the user checks,
 * and printing flips column 7 to 'S'. `enviaLote` reports a failed note to the batch loop through
 * the shared `_flagErroNota` field, and `textoSql` escapes values placed in concatenated SQL.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.IO;
using System.Text;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;

namespace QuavoVex
{
    public partial class FormEnvioNF : Form
    {
        /// <summary>
        /// Walks every checked grid row and calls `geraXml` with the row's note number (column 0),
        /// series (column 1) and the target folder. It then sums up the run in one message box:
        /// nothing selected, all written, some failed, or none written.
        /// </summary>
        private void btXMLDanfe_Click(object sender, EventArgs e)
        {
            // `geraXml` gets the folder path with a trailing backslash.
            var caminhoPasta = _pastaNFE + "\\";
            // Failed note numbers are collected as "n, " pairs. For example, if notes 11 and 14
            // fail, this holds "11, 14, " and the report later cuts the last two characters to
            // show "11, 14".
            var notasComErro = string.Empty;
            var xmlGerado = false;
            var notaSelecionada = false;
            try
            {
                // The folder is created before any row is read, so a failure here stops the
                // handler without processing any note.
                if (!Directory.Exists(caminhoPasta))
                    Directory.CreateDirectory(caminhoPasta);
            }
            catch
            {
                MessageBox.Show("Não foi possível criar a pasta: " + _pastaNFE + ".\nFavor criar manualmente.",
                    "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            try
            {
                Cursor.Current = Cursors.WaitCursor;
                // Rows start at index 1, so row 0 is never treated as a note. Column 6 holds the
                // selection checkbox, and its state is compared as the text "Checked".
                for (var index = 1; index < _gridResumo.Rows.Count; ++index)
                {
                    if (_gridResumo.GetCellCheck(index, 6).ToString() == "Checked")
                    {
                        notaSelecionada = true;
                        var numeroNota = _gridResumo.GetData(index, 0).ToString();
                        var serie = _gridResumo.GetData(index, 1).ToString();
                        // A false return from `geraXml` does not stop the loop; the note is
                        // recorded and the next checked row is still processed.
                        if (!geraXml(numeroNota, serie, caminhoPasta))
                            notasComErro = notasComErro + numeroNota + ", ";
                        else
                            xmlGerado = true;
                    }
                }
                // notaSelecionada means at least one row was selected, and xmlGerado means at least
                // one file was written.
                if (!notaSelecionada)
                    MessageBox.Show("Selecione pelo menos uma nota para a criação do Arquivo XML.", "NFe Belvebex",
                        MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                else if (xmlGerado)
                {
                    // This branch runs when at least one file was written and at least one note
                    // failed. For example, note 10 succeeds and note 11 fails, so `notasComErro`
                    // is "11, " and the message names "11".
                    if (notasComErro.Length >= 1)
                        MessageBox.Show(
                            "Os Arquivos XML estão sendo gerados na pasta " + _pastaNFE +
                            ".\n\nPorém não foi possível gerar o Arquivo XML da(s) nota(s) " +
                            notasComErro.Substring(0, notasComErro.Length - 2) + ".", "NFe Belvebex", MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation);
                    else
                        MessageBox.Show("Arquivo XML gerado na pasta " + _pastaNFE + ".", "NFe Belvebex",
                            MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
                else
                    MessageBox.Show("Não foi possível gerar o Arquivo XML.", "NFe Belvebex", MessageBoxButtons.OK,
                        MessageBoxIcon.Exclamation);
            }
            catch (Exception ex)
            {
                // An exception thrown while processing a row ends the loop, so later checked rows
                // are not processed. The finally block still restores the cursor.
                MessageBox.Show(ex.Message, "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            finally
            {
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Prints the checked notes. It picks a report name from `_tipoLayout` and makes one pass
        /// to collect the checked notes and mark unprinted ones as printed. A second pass reads
        /// each note's protocol XML and DPEC receipt and calls `geraPdfDANFE` once per checked
        /// note.
        /// </summary>
        private void btImprimir_Click(object sender, EventArgs e)
        {
            var nomeRelatorio = "";
            // Only layouts 1 and 2 map to a report; any other value stops the handler before the
            // grid is read.
            if (_tipoLayout == 1)
                nomeRelatorio = "rel_danfe_lote.rep";
            else if (_tipoLayout == 2)
                nomeRelatorio = "rel_danfe_2.rep";
            else
            {
                MessageBox.Show(
                    "O layout de impressão precisa ser do tipo 1 ou 2, verifique no cadastro de Empresa.",
                    "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            try
            {
                Cursor.Current = Cursors.WaitCursor;
                var valorCheck = string.Empty;
                var notas = string.Empty;
                var notasNaoImpressas = string.Empty;
                var impressa = string.Empty;
                // First pass. `notas` gets every checked note number, and `notasNaoImpressas` gets
                // only those whose column 7 is "N". For example, checked rows for notes 5 (N) and
                // 6 (S) give "5,6" and "5".
                for (var index = 1; index < _gridResumo.Rows.Count; ++index)
                {
                    valorCheck = _gridResumo.GetCellCheck(index, 6).ToString();
                    impressa = _gridResumo.GetData(index, 7).ToString();
                    if (valorCheck == "Checked")
                    {
                        // The comma is added only before the second and later entries, so the list
                        // has no leading or trailing separator.
                        if (notas != string.Empty)
                            notas += ",";
                        notas += _gridResumo.GetData(index, 0).ToString();
                        if (impressa == "N")
                        {
                            if (notasNaoImpressas != string.Empty)
                                notasNaoImpressas += ",";
                            notasNaoImpressas += _gridResumo.GetData(index, 0).ToString();
                            // The grid flag is set here, during collection, before and
                            // independently of the database update below.
                            _gridResumo.SetData(index, 7, 'S');
                        }
                    }
                }
                if (notas == "")
                {
                    MessageBox.Show("Selecione pelo menos uma nota para a Impressão.", "NFe Belvebex",
                        MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
                else
                {
                    var argumento = " module='" + Classe.PathBelvebex() + nomeRelatorio + "' " + "USERID='" + _StringConexao + "'" +
                                    "  p_empresa=" + _empresa + " p_filial=" + _filial + " p_login=" + _usuarioAmbiente +
                                    " p_nota_fiscal='" + notas + "' P_ORIGEM=3000 p_serie='" + _numeroSerie + "'";
                    var argumentoCompleto = argumento + " PARAMFORM='NO' ";
                    // The database update runs only when some checked note was still unprinted. It
                    // sets `impressa` and `modelo` for those note numbers within the company,
                    // branch and series. A failed update only shows the SQL in a message, and the
                    // printing below still runs.
                    if (notasNaoImpressas != "")
                    {
                        Classe.Sessao = _sessaoAmbiente;
                        // The connection returned by `Classe.ConexaoBanco()` is handed to
                        // `Classe.ExecutaDML` for the update, and this handler closes it after the
                        // `_loteBoleto` read.
                        var connection = Classe.ConexaoBanco();
                        var comandoSql = "update coml_nota  set impressa = 'S',  modelo = " + _modeloNFE +
                                         " where empresa = " + _empresa + " and filial = " + _filial +
                                         " and nota_fiscal in( " +
                                         notasNaoImpressas + ")  and serie = '" + textoSql(_numeroSerie) + "'";
                        if (!Classe.ExecutaDML(connection, comandoSql))
                            MessageBox.Show(
                                "Erro na atualização da nota como impressa = sim.\n\n" + comandoSql, "NFe Belvebex",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        // `FormBoleto._loteBoleto` receives a string formatted by Oracle from the
                        // database server's `sysdate`. It is set only on runs that marked at least
                        // one note as printed.
                        FormBoleto._loteBoleto =
                            Classe.DBRetornaValor("select to_char(sysdate,'DDMMYYHH24MISSSSS') FROM DUAL");
                        connection.Close();
                    }
                    Cursor.Current = Cursors.WaitCursor;
                    // Second pass. Each checked row gets its own connection, adapter and
                    // `DataSet`, and these are disposed in the finally block below even when the
                    // handler returns early.
                    for (var index = 1; index < _gridResumo.Rows.Count; ++index)
                    {
                        valorCheck = _gridResumo.GetCellCheck(index, 6).ToString();
                        impressa = _gridResumo.GetData(index, 7).ToString();
                        if (valorCheck == "Checked")
                        {
                            // `notas` now holds a single note number rather than the comma list
                            // built above.
                            notas = _gridResumo.GetData(index, 0).ToString();
                            var connection = Classe.ConexaoBanco();
                            var oracleDataAdapter = new OracleDataAdapter();
                            var dataSet = new DataSet();
                            var pNumeroProtocolo = string.Empty;
                            var reciboDpec = string.Empty;
                            oracleDataAdapter.SelectCommand = new OracleCommand(
                                "SELECT xml_protocolo_nfe, lote_recibo_data_dpec, lote_recibo_id_dpec FROM coml_nota WHERE empresa = :p_empresa  AND filial = :p_filial  AND nota_fiscal = :p_nota  AND serie = :p_serie ",
                                connection);
                            try
                            {
                                // The query uses bound parameters, with the note number as a
                                // 10-digit Number and the series as a VarChar of length 3.
                                oracleDataAdapter.SelectCommand.Parameters.Add(":p_empresa", OracleType.Number, 3)
                                    .Value = _empresa;
                                oracleDataAdapter.SelectCommand.Parameters.Add(":p_filial", OracleType.Number, 3).Value
                                    = _filial;
                                oracleDataAdapter.SelectCommand.Parameters.Add(":p_nota", OracleType.Number, 10).Value
                                    = notas;
                                oracleDataAdapter.SelectCommand.Parameters.Add(":p_serie", OracleType.VarChar, 3)
                                    .Value = _numeroSerie;
                                dataSet.Tables.Add("tabela1");
                                dataSet.Tables.Clear();
                                oracleDataAdapter.Fill(dataSet, "coml_nota");
                                // A checked note with no matching row stops the whole handler.
                                // PDFs already produced for earlier rows stay, and later checked
                                // rows are skipped.
                                if (dataSet.Tables["coml_nota"].Rows.Count == 0)
                                {
                                    MessageBox.Show(
                                        "A Nota Fiscal informada, não foi encontrada.", "NFe Belvebex",
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                                    Cursor.Current = Cursors.Default;
                                    return;
                                }
                                pNumeroProtocolo = dataSet.Tables["coml_nota"].Rows[0]["xml_protocolo_nfe"].ToString();
                                // The receipt text is the DPEC receipt id, a space, then the DPEC
                                // date. When both columns are empty it is a single space.
                                reciboDpec = dataSet.Tables["coml_nota"].Rows[0]["lote_recibo_id_dpec"].ToString() + " " +
                                             dataSet.Tables["coml_nota"].Rows[0]["lote_recibo_data_dpec"];
                            }
                            catch
                            {
                                // Any failure while reading the note, including a database error,
                                // ends the handler after resetting the cursor. The finally block
                                // below still disposes the per-row objects.
                                MessageBox.Show("Não foi possível obter os dados da Nota Fiscal.", "NFe Belvebex",
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                                Cursor.Current = Cursors.Default;
                                return;
                            }
                            finally
                            {
                                oracleDataAdapter.Dispose();
                                dataSet.Dispose();
                                connection.Dispose();
                            }
                            var msgRetorno = string.Empty;
                            var stringRodape = "[RODAPE=Powered by Belvebex Sistemas - (C) 2012 - Todos os direitos reservados.][VISUALIZAR]";
                            // `geraPdfDANFE` receives the protocol XML and the DPEC receipt text
                            // and fills `msgRetorno`. The next line shows that text, so the user
                            // sees one message box per checked note.
                            util2G.geraPdfDANFE(pNumeroProtocolo, "", "S", "S", "S", reciboDpec, "T", stringRodape, ref msgRetorno);
                            MessageBox.Show(msgRetorno);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            finally
            {
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Disables the print, XML, PDF and e-mail buttons before `intervaloNotas` is called, so
        /// those actions stay off until they are enabled elsewhere.
        /// </summary>
        private void btNovoLote_Click(object sender, EventArgs e)
        {
            btImprimir.Enabled = false;
            btXMLDanfe.Enabled = false;
            btGerarPDFlote.Enabled = false;
            btEnviarEmail.Enabled = false;
            intervaloNotas();
        }

        /// <summary>
        /// Validates the note range, asks for confirmation when `_tipoAmbiente` is 2, and fetches
        /// the notes in the range through a stored procedure. It calls `enviaLote` per note, joins
        /// the note XMLs into one `enviNFe` document, and turns it into a DPEC. It then sends the
        /// DPEC and, on return code 124, writes the receipt and signed XML to `coml_nota` for each
        /// grid row.
        /// </summary>
        private void btGerarNFeLote_Click(object sender, EventArgs e)
        {
            if (txtNFfinal.Text == "")
            {
                MessageBox.Show("Informe o número da Nota Fiscal Final.", "NFe Belvebex", MessageBoxButtons.OK,
                    MessageBoxIcon.Asterisk);
                txtNFfinal.Focus();
            }
            else if (Convert.ToInt32(txtNFfinal.Text) < Convert.ToInt32(txtNFinicial.Text))
            {
                MessageBox.Show(
                    "O número da Nota Fiscal Final não pode ser menor que o número da Nota Fiscal Inicial.",
                    "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                txtNFfinal.Focus();
            }
            else if (Convert.ToInt32(txtNFfinal.Text) > _notaFinal)
            {
                MessageBox.Show("O intervalo informado excede o número de Notas Fiscais permitidas por Lote.",
                    "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                txtNFfinal.Focus();
            }
            else
            {
                // The prompt defaults to No (`Button2`), so pressing Enter cancels the send.
                if (_tipoAmbiente == 2)
                {
                    var dialogResult = DialogResult.No;
                    dialogResult = MessageBox.Show(
                        "O NFe Belvebex encontra-se em ambiente de TESTES." + "\nDeseja realizar o envio utilizando essa configuração?",
                        "NFe Belvebex", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button2);
                    if (dialogResult == DialogResult.No)
                        return;
                }
                // `montaGradeResumo` is called before any row is appended to `_gridResumo` in the
                // read loop.
                montaGradeResumo();
                var xmlNota = string.Empty;
                // The batch document starts with one XML declaration and an `enviNFe` root
                // carrying `ide_verProc` as the version and `_idLote` as the batch id. Each note's
                // XML is appended inside it, and the root is closed after the loop.
                var xml = "<?xml version=\"1.0\" encoding=\"UTF-8\"?>" +
                          "<enviNFe xmlns=\"http://www.portalfiscal.inf.br/nfe\" versao=\"" + ide_verProc + "\">" +
                          "<idLote>" + _idLote + "</idLote>";
                var pCaminhoRetorno = "";
                var mensagem = "";
                var arquivoXml = string.Empty;
                var serie = string.Empty;
                var notaComErro = false;
                var notaIncluida = false;
                var pCodigoRetorno = 0;
                var numeroNota = 0;
                string pRetornoDpec = null;
                string xmlAssinado = null;
                string pProtocoloRetorno = null;
                string idRetorno = null;
                // A fresh `FormErroNF` is created on every run to collect error rows. It is shown
                // with `ShowDialog` on the failure paths below.
                _formErroNF = new FormErroNF(this);
                _formErroNF.paramentros(_empresa, _filial, Convert.ToInt32(_usuarioAmbiente), _sessaoAmbiente);
                _formErroNF.montaGradeResumo();
                Classe.Sessao = _sessaoAmbiente;
                var connection = Classe.ConexaoBanco();
                // The stored procedure receives company, branch, note range, series and a batch
                // number of 0. It returns its rows through the output ref cursor
                // `cur_nfe_notas_intervalo`, which `ExecuteReader` exposes as the reader.
                var oracleCommand = Classe.ConexaoComando("pkgnfe.nfe_notas_intervalo_dpec");
                oracleCommand.Connection = connection;
                oracleCommand.CommandType = CommandType.StoredProcedure;
                oracleCommand.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
                oracleCommand.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
                oracleCommand.Parameters.Add("p_nota_inicial", OracleType.Number, 8).Value =
                    Convert.ToInt32(txtNFinicial.Text);
                oracleCommand.Parameters.Add("p_nota_final", OracleType.Number, 8).Value =
                    Convert.ToInt32(txtNFfinal.Text);
                oracleCommand.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = _numeroSerie;
                oracleCommand.Parameters.Add("p_lote", OracleType.Number, 10).Value = 0;
                oracleCommand.Parameters.Add("cur_nfe_notas_intervalo", OracleType.Cursor).Direction =
                    ParameterDirection.Output;
                try
                {
                    Cursor.Current = Cursors.WaitCursor;
                    connection.Open();
                    var oracleDataReader = Classe.DBReader();
                    oracleDataReader = oracleCommand.ExecuteReader();
                    while (oracleDataReader.Read())
                    {
                        // Each cursor row supplies `nota_fiscal` and `serie` here, and `cliente`
                        // and `emissao` for the grid row below.
                        numeroNota = Convert.ToInt32(oracleDataReader["nota_fiscal"].ToString());
                        serie = oracleDataReader["serie"].ToString();
                        xmlNota = enviaLote(numeroNota);
                        // enviaLote reports a per-note failure through _flagErroNota. The flag is
                        // reset here so the next note starts clean, and notaComErro records that at
                        // least one note was left out of the batch.
                        if (_flagErroNota)
                        {
                            _flagErroNota = false;
                            notaComErro = true;
                            continue;
                        }
                        notaIncluida = true;
                        // The note's own XML declaration is removed so the batch keeps only the
                        // single declaration written at its start.
                        xmlNota = xmlNota.Replace("<?xml version=\"1.0\" encoding=\"UTF-8\"?>", "");
                        xml = xml + xmlNota;
                        // The columns match what the other handlers read: 0 number, 1 series, 2
                        // client, 3 issue date, 4 `_chaveNFE` (read right after `enviaLote` for
                        // this note), and 7 "N" for not yet printed.
                        _gridResumo.AddItem(numeroNota + "\t" + serie + "\t" + oracleDataReader["cliente"] + "\t" + oracleDataReader["emissao"] +
                                            "\t" + _chaveNFE + "\t\t\tN\t\t\t\t");
                        // The new row starts unchecked, so printing and XML export act on it only
                        // after the user checks it.
                        _gridResumo.SetCellCheck(_gridResumo.Rows.Count - 1, 6, CheckEnum.Unchecked);
                        xmlNota = string.Empty;
                    }
                    // The root is closed even when no note was included; the next test decides
                    // whether the document is used.
                    xml += "</enviNFe>";
                    var empty1 = string.Empty;
                    // `notaIncluida` is false when the cursor returned no rows or `enviaLote`
                    // flagged every note. In that case the else branch reports failure and shows
                    // the error form.
                    if (notaIncluida)
                    {
                        MessageBox.Show("xml gerado");
                        // `nomeCertificado` resolves the certificate name from the current name
                        // and `emi_CNPJ`. An empty result aborts before any DPEC is created.
                        _nomeCertificadoEmpresa = nomeCertificado(_nomeCertificadoEmpresa, emi_CNPJ);
                        notaIncluida = false;
                        if (_nomeCertificadoEmpresa == string.Empty)
                        {
                            MessageBox.Show("Não foi possível realizar o envio do Lote por falta de um Certificado válido!",
                                "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            return;
                        }
                        // `criaDPEC` builds the DPEC from the whole batch document. Only return
                        // code 5901 lets the run continue; any other code ends it after logging
                        // one error row.
                        var xmlDpec = util2G.criaDPEC(xml, ref pCodigoRetorno, ref mensagem, ref pRetornoDpec);
                        if (pCodigoRetorno != 5901)
                        {
                            MessageBox.Show("Erro ao criar Dpec" + mensagem);
                            // numeroNota and serie still hold the last note read from the cursor, so
                            // this error row names that note rather than the batch.
                            _formErroNF.dadosGradeResumo(numeroNota, serie, "Não foi possível criar o Dpec. " + empty1, mensagem, arquivoXml);
                            notaComErro = true;
                            return;
                        }
                        // `EnviaDPEC` fills `xmlAssinado`, `pCaminhoRetorno`, `mensagem`,
                        // `pProtocoloRetorno` and `idRetorno` through ref parameters. Only return
                        // code 124 leads to the database updates.
                        pCodigoRetorno = util2G.EnviaDPEC(ref xmlDpec, _nomeCertificadoEmpresa, ref xmlAssinado, ref pCaminhoRetorno, ref mensagem, ref pProtocoloRetorno, ref idRetorno, _proxy, _usuario, _senha, _licenca_biblioteca);
                        if (pCodigoRetorno == 124)
                        {
                            notaIncluida = false;
                            var ultimaLinha = _gridResumo.Rows.Count - 1;
                            // The loop covers every data row in the grid from index 1 to the last
                            // row, reading each note's number and series back from columns 0 and
                            // 1.
                            for (var index = 1; index <= ultimaLinha; ++index)
                            {
                                numeroNota = Convert.ToInt32(_gridResumo.GetData(index, 0).ToString());
                                serie = _gridResumo.GetData(index, 1).ToString();
                                var connection1 = Classe.ConexaoBanco();
                                // Stores the certificate name, receipt id, receipt date and
                                // `_idLote` for the note, and sets `nfe_autorizada` to 'N'. String
                                // values go through `textoSql`, so embedded quotes are doubled.
                                var comandoSql =
                                    "UPDATE coml_nota  SET nome_certificado_nfe = '" + textoSql(_nomeCertificadoEmpresa) +
                                    "',  lote_recibo_id_dpec = '" + textoSql(idRetorno) +
                                    "',  lote_recibo_data_dpec = '" + textoSql(pProtocoloRetorno) +
                                    "', nfe_autorizada = 'N', LOTE_NUMERO_dpec = " + _idLote + " WHERE empresa = " +
                                    _empresa + " AND filial = " + _filial + " AND nota_fiscal = " + numeroNota +
                                    " AND serie = '" + textoSql(serie) + "'";
                                // A failed update ends the whole handler. Notes updated earlier in
                                // the loop keep their changes, and later rows are not touched.
                                if (!Classe.ExecutaDML(connection1, comandoSql))
                                {
                                    MessageBox.Show(
                                        "Não foi possível realizar a gravação do Lote Nº " + _idLote +
                                        " para a Nota Fiscal " + _gridResumo.GetData(index, 0) + ": " + comandoSql,
                                        "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                                    return;
                                }
                                try
                                {
                                    Classe.Sessao = _sessaoAmbiente;
                                    var connection2 = Classe.ConexaoBanco();
                                    var oracleCommand1 = new OracleCommand();
                                    OracleLob oracleLob = null;
                                    try
                                    {
                                        // A temporary CLOB belongs to the session that created it,
                                        // so creating it, writing it and running the UPDATE all
                                        // happen on `connection2` inside one transaction.
                                        connection2.Open();
                                        oracleCommand1 = connection2.CreateCommand();
                                        var transaction = connection2.BeginTransaction();
                                        oracleCommand1.Transaction = transaction;
                                        // The anonymous PL/SQL block creates a temporary CLOB and
                                        // returns it through the output parameter `tempclob`.
                                        oracleCommand1.CommandText =
                                            "declare xx clob; begin dbms_lob.createtemporary(xx, false, 0); :tempclob := xx;   end;";
                                        oracleCommand1.Parameters.Add(new OracleParameter("tempclob", OracleType.Clob))
                                            .Direction = ParameterDirection.Output;
                                        oracleCommand1.ExecuteNonQuery();
                                        // The signed XML is converted to UTF-16 bytes with
                                        // `Encoding.Unicode`, the form `OracleLob` writes into a
                                        // CLOB.
                                        var bytes = Encoding.Unicode.GetBytes(xmlAssinado);
                                        oracleLob = (OracleLob) oracleCommand1.Parameters[0].Value;
                                        // `BeginBatch` and `EndBatch` bracket the write, so the
                                        // CLOB holds the full signed XML before it is bound to the
                                        // UPDATE.
                                        oracleLob.BeginBatch(OracleLobOpenMode.ReadWrite);
                                        oracleLob.Write(bytes, 0, bytes.Length);
                                        oracleLob.EndBatch();
                                        oracleCommand1.Parameters.Clear();
                                        oracleCommand1.CommandType = CommandType.Text;
                                        // The same statement stores the signed DPEC XML and copies
                                        // `xml_protocolo_nfe` into `xml_dpec` for the note.
                                        oracleCommand1.CommandText =
                                            "UPDATE coml_nota  SET xml_dpec_assinado = :clb,  xml_dpec = xml_protocolo_nfe WHERE empresa = " +
                                            _empresa + " AND filial =  " + _filial + " AND nota_fiscal = " + numeroNota +
                                            " And serie = :serie";
                                        oracleCommand1.Parameters.Add(new OracleParameter("clb", OracleType.Clob)).Value =
                                            oracleLob;
                                        oracleCommand1.Parameters.Add(new OracleParameter("serie", OracleType.VarChar)).Value =
                                            serie;
                                        try
                                        {
                                            oracleCommand1.ExecuteNonQuery();
                                            transaction.Commit();
                                        }
                                        catch (OracleException ex1)
                                        {
                                            // The OracleException is wrapped in a plain Exception.
                                            // It therefore skips the OracleException handler below
                                            // and reaches the outer Exception handler, while the
                                            // finally block still closes `connection2`.
                                            throw new Exception("Erro na atualização do xml no dpec ", ex1);
                                        }
                                        finally
                                        {
                                            oracleCommand1.Dispose();
                                            transaction.Dispose();
                                            connection2.Close();
                                        }
                                    }
                                    catch (OracleException ex2)
                                    {
                                        // This catches Oracle errors from opening the connection,
                                        // creating or writing the CLOB, or binding it. It shows
                                        // the error form and then lets the loop move on to the
                                        // next grid row.
                                        MessageBox.Show(ex2.Message +
                                                        "Não foi possível efetuar a atualização da nota fiscal na base de dados.",
                                            "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                        _formErroNF.dadosGradeResumo(numeroNota, serie, mensagem, pCaminhoRetorno, string.Empty);
                                        _formErroNF.ShowDialog();
                                    }
                                }
                                catch (Exception ex3)
                                {
                                    // This catches the wrapped UPDATE failure and any other error
                                    // for the row. It also shows the error form and lets the loop
                                    // continue with the next row.
                                    MessageBox.Show(ex3.Message +
                                                    "Não foi possível efetuar a atualização da nota fiscal na base de dados.",
                                        "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                    _formErroNF.dadosGradeResumo(numeroNota, serie, "Carta Correção NFe: Não foi possível efetuar a atualização da nota fiscal na base de dados.", ex3.Message, string.Empty);
                                    _formErroNF.ShowDialog();
                                }
                            }
                        }
                        else
                        {
                            // Any `EnviaDPEC` code other than 124 skips all database updates, logs
                            // one row with `mensagem` and `pCaminhoRetorno`, shows the error form
                            // and ends the handler.
                            MessageBox.Show(
                                "Não foi possível enviar o Lote de Notas Fiscais." + "\nVerifique as observações listadas e tente novamente.",
                                "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                            _formErroNF.dadosGradeResumo(numeroNota, serie, mensagem, pCaminhoRetorno, string.Empty);
                            _formErroNF.ShowDialog();
                            return;
                        }
                        // `notaComErro` is set when `enviaLote` flagged a note during the read
                        // loop. Even after a successful send, the user then gets the failure
                        // message and the error form instead of the success message.
                        if (!notaComErro)
                            MessageBox.Show("Lote Validado com Sucesso.", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        else
                        {
                            MessageBox.Show(
                                "Falha na Validação do lote.\nExistem notas fiscais com inconsistências.",
                                "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            _formErroNF.ShowDialog();
                        }
                    }
                    else
                    {
                        // Reached when no note made it into the batch. The error form shows
                        // whatever rows were collected before this point.
                        MessageBox.Show("Não foi possível enviar o Lote de Notas Fiscais." + "\nVerifique as observações listadas e tente novamente.",
                            "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                        _formErroNF.ShowDialog();
                        return;
                    }
                }
                catch (Exception ex)
                {
                    // After this handler returns, the finally block below runs as well and repeats
                    // the dispose and close before restoring the cursor.
                    oracleCommand.Dispose();
                    connection.Close();
                    connection.Dispose();
                    MessageBox.Show(
                        ex.Message + "\nNão foi possível buscar Lote de Notas Fiscais.", "NFe Belvebex",
                        MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return;
                }
                finally
                {
                    oracleCommand.Dispose();
                    connection.Close();
                    connection.Dispose();
                    Cursor.Current = Cursors.Default;
                }
            }
        }

        /// <summary>
        /// Lets only digits and character code 8 (backspace) through. Every other key is marked
        /// handled, so the text box does not receive it.
        /// </summary>
        private void txtNFfinal_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (char.IsDigit(e.KeyChar) || e.KeyChar == 8)
                return;
            e.Handled = true;
        }

        /// <summary>
        /// Doubles each single quote so the value can sit inside a quoted SQL literal; for example
        /// "a'b" becomes "a''b". A null input returns null.
        /// </summary>
        private static string textoSql(string valor)
        {
            return valor == null ? null : valor.Replace("'", "''");
        }
    }
}
