/*
 * Sends batches of electronic transport manifests for one company and branch, recovers the results
 * of earlier sends, and exports a stored cancellation XML to disk. btGerarNFeLote_Click checks the
 * typed range and asks a stored procedure for the manifests in it. It passes each one to
 * enviaLote, sends the resulting file synchronously through mUtil, and for each reply with code
 * 100 writes the protocol, the returned XML (into a CLOB) and a JPEG barcode of the key (into a
 * BLOB) onto coml_mdfe. BuscaLoteMdfe does the same three writes for rows that hold a receipt but
 * are not yet marked authorized. Both methods share _formErroNF for listing errors and
 * codBarraLote/ImgBarra for drawing the barcode. They also need _empresa, _filial, _sessaoAmbiente
 * and the certificate fields to be filled beforehand.
 */
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using ClasseBelvebex;
using MDFe_Util;
using System;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;

namespace QuavoVex
{
    public partial class FormEnvioNF : Form
    {
        /// <summary>
        /// Turns off the print, XML/DANFE and PDF buttons, then calls intervaloNotas.
        /// intervaloNotas is also called once a batch send loop ends normally.
        /// </summary>
        private void btNovoLote_Click(object sender, EventArgs e)
        {
            this.btImprimir.Enabled = false;
            this.btXMLDanfe.Enabled = false;
            this.btGerarPDFlote.Enabled = false;
            this.intervaloNotas();
        }

        /// <summary>
        /// The checks run in a set order. The empty final number is tested first, because
        /// Convert.ToInt32("") would throw. Next comes final &lt; initial, then final &gt;
        /// _notaFinal. Example: initial 10, final 25 and _notaFinal 20 fail the third check, so a
        /// message is shown, focus returns to the final box and nothing is sent.
        /// </summary>
        private void btGerarNFeLote_Click(object sender, EventArgs e)
        {
            // txtNFfinal_KeyPress lets only digits and backspace through when typing, which is
            // what the Convert.ToInt32 calls below rely on for the final number.
            if (this.txtNFfinal.Text == "")
            {
                MessageBox.Show("Informe o número do Manifesto Final.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                this.txtNFfinal.Focus();
            }
            else if (Convert.ToInt32(this.txtNFfinal.Text) < Convert.ToInt32(this.txtNFinicial.Text))
            {
                MessageBox.Show("O número do Manifesto Final não pode ser menor que o número do Manifesto Inicial.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                this.txtNFfinal.Focus();
            }
            else if (Convert.ToInt32(this.txtNFfinal.Text) > this._notaFinal)
            {
                MessageBox.Show("O intervalo informado excede o número de Manifestos permitidos por Lote.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                this.txtNFfinal.Focus();
            }
            else
            {
                // When _tipoAmbiente is 2 the user must confirm the send. The default button is No
                // (Button2), so pressing Enter cancels and the method returns before any query
                // runs.
                if (this._tipoAmbiente == 2)
                {
                    DialogResult result = MessageBox.Show("O MDFe Belvebex encontra-se em ambiente de TESTES.\nDeseja realizar o envio utilizando essa configuração?", "MDFe Belvebex", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
                    if (result == DialogResult.No)
                        return;
                }
                // Prepares _gridResumo, which receives one row through AddItem for each manifest
                // that enviaLote accepts.
                this.montaGradeResumo();
                // These locals receive the out values of the send call. They are declared once and
                // reused for every row, so a row can still see the mensagem, xmotivo or protocol
                // left by an earlier row when the send leaves them unchanged. Only
                // nome_arquivo_xml is cleared explicitly.
                string nome_arquivo_xml = string.Empty;
                string retorno_mdfe = "";
                string mensagem = "";
                string protocolo = "";
                string numero_protocolo = "";
                string data_protocolo = "";
                string cstat = string.Empty;
                string xmotivo = string.Empty;
                string serie = string.Empty;
                bool pb_autorizou = false;
                int num_status = 0;
                int codigo_retorno = 0;
                int manifesto = 0;
                // A new error form is built for each batch. Every failing manifest is passed to it
                // through dadosGradeResumo, and the form is then shown modally, which pauses the
                // loop until the user closes it.
                this._formErroNF = new FormErroNF(this);
                this._formErroNF.paramentros(this._empresa, this._filial, Convert.ToInt32(this._usuarioAmbiente), this._sessaoAmbiente);
                this._formErroNF.montaGradeResumo();
                // Sessao is set before ConexaoBanco here and set again before the connection used
                // for the LOB writes further down.
                this.Classe.Sessao = this._sessaoAmbiente;
                OracleConnection oracleConnection = this.Classe.ConexaoBanco();
                // The procedure returns the manifests between the two typed numbers through the
                // output ref cursor cur_mdfe_intervalo. p_lote is always passed as 0, and the
                // series comes from _numeroSerie rather than from the screen.
                OracleCommand oracleCommand1 = this.Classe.ConexaoComando("pkgnfe.nfe_notas_intervalo_mdfe");
                oracleCommand1.Connection = oracleConnection;
                oracleCommand1.CommandType = CommandType.StoredProcedure;
                oracleCommand1.Parameters.Add("p_empresa", OracleType.Number, 3).Value = this._empresa;
                oracleCommand1.Parameters.Add("p_filial", OracleType.Number, 3).Value = this._filial;
                oracleCommand1.Parameters.Add("p_manifesto_inicial", OracleType.Number, 8).Value = Convert.ToInt32(this.txtNFinicial.Text);
                oracleCommand1.Parameters.Add("p_manifesto_final", OracleType.Number, 8).Value = Convert.ToInt32(this.txtNFfinal.Text);
                oracleCommand1.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = this._numeroSerie;
                oracleCommand1.Parameters.Add("p_lote", OracleType.Number, 10).Value = 0;
                oracleCommand1.Parameters.Add("cur_mdfe_intervalo", OracleType.Cursor).Direction = ParameterDirection.Output;
                try
                {
                    // The wait cursor is reset in the finally block, so it is restored after
                    // normal completion, after an exception and after the early return for a
                    // missing certificate.
                    Cursor.Current = Cursors.WaitCursor;
                    oracleConnection.Open();
                    this.Classe.DBReader();
                    OracleDataReader reader = oracleCommand1.ExecuteReader();
                    // The reader stays open on oracleConnection for the whole loop. Every write
                    // for a row uses a different connection, and chave_mdfe and emissao are read
                    // later from the row that is still current.
                    while (reader.Read())
                    {
                        // The number and series are read twice, as int for the grid and as string
                        // (numero_manifesto/serie_manifesto) for the update parameters. Both forms
                        // must come from the same row.
                        manifesto = Convert.ToInt32(Convert.ToString(reader["manifesto"]));
                        // This serie feeds the grid row. The string copies below feed the SQL
                        // parameters.
                        serie = Convert.ToString(reader["serie"]);
                        string numero_manifesto = Convert.ToString(reader["manifesto"]);
                        string serie_manifesto = Convert.ToString(reader["serie"]);
                        // enviaLote receives the integer number and returns the name of the file
                        // to send. It reports failure by setting _flagErroNota, not through its
                        // return value.
                        nome_arquivo_xml = string.Empty;
                        nome_arquivo_xml = this.enviaLote(manifesto);
                        // The flag is cleared so the next row starts clean. A flagged manifest
                        // gets no grid row and is not sent.
                        if (this._flagErroNota)
                        {
                            this._flagErroNota = false;
                        }
                        else
                        {
                            // pb_autorizou is set here, tested right away and cleared inside the
                            // block. In effect, the send block runs for every row that enviaLote
                            // did not flag.
                            pb_autorizou = true;
                            // cstat carries the file name into the send call, not a status code.
                            // The real status comes back in codigo_retorno.
                            cstat = nome_arquivo_xml;
                            // AddItem splits the tab-separated text into columns in order: number,
                            // series, emission, the current _chaveNFE, an empty field and "N".
                            // SetCellCheck then puts an unchecked box in column 4 of the row just
                            // added (Rows.Count - 1).
                            this._gridResumo.AddItem(Convert.ToString(manifesto) + "\t" + serie + "\t" + Convert.ToString(reader["emissao"]) + "\t" + this._chaveNFE + "\t\tN");
                            this._gridResumo.SetCellCheck(this._gridResumo.Rows.Count - 1, 4, CheckEnum.Unchecked);
                            if (pb_autorizou)
                            {
                                // The certificate is looked up again for every row, using the
                                // stored name and emi_CNPJ. An empty result returns from the whole
                                // method. The finally block still closes the reader connection and
                                // resets the cursor, but intervaloNotas is skipped, and the rows
                                // already processed keep their database updates.
                                this._nomeCertificadoEmpresa = this.nomeCertificado(this._nomeCertificadoEmpresa, this.emi_CNPJ);
                                pb_autorizou = false;
                                if (this._nomeCertificadoEmpresa == string.Empty)
                                {
                                    MessageBox.Show("Não foi possível realizar o envio do Lote por falta de um Certificado válido!", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                    return;
                                }
                                // num_status marks progress through the write steps and is printed
                                // before "____" in the error messages. For example, a message
                                // starting "8____" means the failure came after the xml_procmdfe
                                // UPDATE was prepared.
                                num_status = 1;
                                // The synchronous call receives the file name (held in cstat), the
                                // certificate, the version "3.00" and the proxy credentials. It
                                // fills codigo_retorno, the protocol fields and xmotivo, and two
                                // of its out values are thrown away. The string it returns is what
                                // later goes into xml_procmdfe.
                                retorno_mdfe = this.mUtil.EnviaMDFeSincrono(this._siglaWS, cstat, this._nomeCertificadoEmpresa, "3.00", out string _, out xmotivo, out codigo_retorno, out mensagem, out protocolo, out numero_protocolo, out data_protocolo, out string _, this._proxy, this._usuario, this._senha, this._licenca_bibl_mdfe);
                                // Only code 100 leads to the database writes and the success
                                // message. Any other code goes to the error dialog with mensagem
                                // and xmotivo.
                                if (codigo_retorno == 100)
                                {
                                    // The protocol UPDATE runs on its own connection, opened here
                                    // and closed in the finally block. Because oracleCommand1 is
                                    // reassigned, the outer finally disposes this update command
                                    // and not the cursor command created above.
                                    OracleConnection conn_consulta_nfe = this.Classe.ConexaoBanco();
                                    conn_consulta_nfe.Open();
                                    oracleCommand1 = conn_consulta_nfe.CreateCommand();
                                    num_status = 2;
                                    try
                                    {
                                        // This sets mdfe_autorizada to 'S' together with the three
                                        // protocol fields. empresa and filial are placed in the
                                        // SQL text directly, while manifesto and serie are bound
                                        // as the strings read from the current row.
                                        oracleCommand1.CommandText = "UPDATE coml_mdfe " + " SET protocolo = :p_protocolo," + " numero_protocolo = :p_numero_protocolo," + " data_protocolo = :p_data_protocolo," + " mdfe_autorizada = 'S' " + " WHERE empresa = " + this._empresa + " AND filial =  " + this._filial + " and manifesto = :p_manifesto" + " and serie = :p_serie";
                                        // The ?? turns a null out value into DBNull so the column
                                        // is set to NULL instead of the parameter being left
                                        // without a value.
                                        oracleCommand1.Parameters.AddWithValue(":p_protocolo", (object)protocolo ?? DBNull.Value);
                                        oracleCommand1.Parameters.AddWithValue(":p_numero_protocolo", (object)numero_protocolo ?? DBNull.Value);
                                        oracleCommand1.Parameters.AddWithValue(":p_data_protocolo", (object)data_protocolo ?? DBNull.Value);
                                        oracleCommand1.Parameters.AddWithValue(":p_manifesto", numero_manifesto);
                                        oracleCommand1.Parameters.AddWithValue(":p_serie", serie_manifesto);
                                        oracleCommand1.ExecuteNonQuery();
                                        oracleCommand1.Parameters.Clear();
                                    }
                                    catch (Exception ex)
                                    {
                                        // A failure here only shows a message. The CLOB and
                                        // barcode steps below still run, so a manifest can get its
                                        // XML stored without being marked authorized.
                                        MessageBox.Show("Erro ao gravar retorno Manifesto!");
                                    }
                                    finally
                                    {
                                        oracleCommand1.Dispose();
                                        conn_consulta_nfe.Close();
                                        conn_consulta_nfe.Dispose();
                                    }
                                    num_status = 3;
                                    try
                                    {
                                        this.Classe.Sessao = this._sessaoAmbiente;
                                        OracleConnection oracleConnection1 = this.Classe.ConexaoBanco();
                                        OracleCommand oracleCommand2 = new OracleCommand();
                                        num_status = 4;
                                        try
                                        {
                                            oracleConnection1.Open();
                                            oracleCommand2 = oracleConnection1.CreateCommand();
                                            num_status = 5;
                                            // The temporary CLOB is created, filled and then
                                            // assigned to xml_procmdfe inside one transaction on
                                            // one connection, and the commit happens in the inner
                                            // try.
                                            OracleTransaction oracleTransaction = oracleConnection1.BeginTransaction();
                                            oracleCommand2.Transaction = oracleTransaction;
                                            num_status = 6;
                                            // The anonymous block creates a temporary CLOB on the
                                            // server and returns it through the output parameter
                                            // tempclob. The client then writes the XML into that
                                            // LOB instead of binding a large string.
                                            oracleCommand2.CommandText = "declare xx clob; begin dbms_lob.createtemporary(xx, false, 0); :tempclob := xx;   end;";
                                            oracleCommand2.Parameters.Add(new OracleParameter("tempclob", OracleType.Clob)).Direction = ParameterDirection.Output;
                                            oracleCommand2.ExecuteNonQuery();
                                            // Encoding.Unicode gives two bytes per UTF-16
                                            // character, which is the form the CLOB Write of
                                            // OracleLob takes. For example, a reply of 500
                                            // characters becomes 1000 bytes.
                                            byte[] bytes = Encoding.Unicode.GetBytes(retorno_mdfe);
                                            OracleLob oracleLob2 = (OracleLob)oracleCommand2.Parameters[0].Value;
                                            // BeginBatch and EndBatch wrap the single Write, so
                                            // the LOB is opened in read-write mode once for the
                                            // whole buffer.
                                            oracleLob2.BeginBatch(OracleLobOpenMode.ReadWrite);
                                            oracleLob2.Write(bytes, 0, bytes.Length);
                                            oracleLob2.EndBatch();
                                            num_status = 7;
                                            // The output tempclob parameter is removed so it is
                                            // not bound into the UPDATE. The filled LOB stays
                                            // available through oracleLob2 and is bound again as
                                            // :clb.
                                            oracleCommand2.Parameters.Clear();
                                            oracleCommand2.CommandType = CommandType.Text;
                                            oracleCommand2.CommandText = "UPDATE coml_mdfe " + " SET xml_procmdfe = :clb " + " WHERE empresa = " + this._empresa + " AND filial =  " + this._filial + " AND manifesto = :p_manifesto" + " And serie = :p_serie";
                                            num_status = 8;
                                            oracleCommand2.Parameters.Add(new OracleParameter("clb", OracleType.Clob)).Value = oracleLob2;
                                            oracleCommand2.Parameters.AddWithValue(":p_manifesto", numero_manifesto);
                                            oracleCommand2.Parameters.AddWithValue(":p_serie", serie_manifesto);
                                            try
                                            {
                                                oracleCommand2.ExecuteNonQuery();
                                                oracleTransaction.Commit();
                                            }
                                            catch (OracleException ex)
                                            {
                                                // Wrapping the OracleException in a plain Exception
                                                // means the OracleException catch further down does
                                                // not take it. The general catch does, and prints
                                                // num_status (8 at this point).
                                                throw new Exception("Erro na atualização do procxml no Mdfe ", ex);
                                            }
                                            finally
                                            {
                                                // The connection is closed after the CLOB commit but
                                                // not disposed, because the barcode step reopens the
                                                // same connection object.
                                                oracleCommand2.Dispose();
                                                oracleTransaction.Dispose();
                                                oracleConnection1.Close();
                                            }
                                            num_status = 9;
                                            // The access key comes from the row the reader still
                                            // points at, and becomes the text of the barcode.
                                            string chave_mdfe = Convert.ToString(reader["chave_mdfe"]);
                                            try
                                            {
                                                // A second transaction on the reopened connection
                                                // creates a temporary BLOB the same way the CLOB was
                                                // created, this time returned through tempblob.
                                                oracleConnection1.Open();
                                                oracleCommand2 = oracleConnection1.CreateCommand();
                                                oracleTransaction = oracleConnection1.BeginTransaction();
                                                oracleCommand2.Transaction = oracleTransaction;
                                                oracleCommand2.CommandText = "declare xx clob; yy blob; begin   dbms_lob.createtemporary(yy, false, 0); :tempblob := yy; end;";
                                                oracleCommand2.Parameters.Add(new OracleParameter("tempblob", OracleType.Blob)).Direction = ParameterDirection.Output;
                                                // This try has no finally. An OracleException here
                                                // is wrapped, leaves the barcode work through the
                                                // general catch and is reported with num_status 9.
                                                oracleCommand2.ExecuteNonQuery();
                                            }
                                            catch (OracleException ex)
                                            {
                                                throw new Exception("Erro na atualização da chave no Mdfe ", ex);
                                            }
                                            num_status = 10;
                                            // The barcode step sits inside a bare catch, so any
                                            // exception raised in it, wrapped or not, ends the
                                            // step without a message.
                                            try
                                            {
                                                OracleLob oracleLob1 = null;
                                                MemoryStream memoryStream = new MemoryStream();
                                                // Setting the key as the barcode control's text and
                                                // asking for a JPEG image renders it. The image is
                                                // shown in ImgBarra and saved to memory, and the raw
                                                // bytes go to the BLOB without any text encoding.
                                                this.codBarraLote.Text = chave_mdfe;
                                                this.ImgBarra.Image = this.codBarraLote.GetImage(ImageFormat.Jpeg);
                                                this.ImgBarra.Image.Save(memoryStream, ImageFormat.Jpeg);
                                                byte[] buffer = memoryStream.ToArray();
                                                oracleLob1 = (OracleLob)oracleCommand2.Parameters[0].Value;
                                                oracleLob1.BeginBatch(OracleLobOpenMode.ReadWrite);
                                                oracleLob1.Write(buffer, 0, buffer.Length);
                                                oracleLob1.EndBatch();
                                                // As with the CLOB, the output parameter is cleared
                                                // and the filled LOB in oracleLob1 is bound again as
                                                // :blb in the UPDATE of codigo_barras_mdfe.
                                                num_status = 11;
                                                oracleCommand2.Parameters.Clear();
                                                oracleCommand2.CommandType = CommandType.Text;
                                                oracleCommand2.CommandText = "UPDATE coml_mdfe " + " SET codigo_barras_mdfe = :blb " + " WHERE empresa = " + this._empresa + " AND filial =  " + this._filial + " AND manifesto = :p_manifesto" + " And serie = :p_serie";
                                                oracleCommand2.Parameters.Add(new OracleParameter("blb", OracleType.Blob)).Value = oracleLob1;
                                                oracleCommand2.Parameters.AddWithValue(":p_manifesto", numero_manifesto);
                                                oracleCommand2.Parameters.AddWithValue(":p_serie", serie_manifesto);
                                                try
                                                {
                                                    oracleCommand2.ExecuteNonQuery();
                                                    oracleTransaction.Commit();
                                                }
                                                catch (OracleException ex)
                                                {
                                                    throw new Exception("Erro na atualização da chave Mdfe ", ex);
                                                }
                                                finally
                                                {
                                                    oracleCommand2.Dispose();
                                                    oracleTransaction.Dispose();
                                                    oracleConnection1.Close();
                                                }
                                            }
                                            catch
                                            {
                                            }
                                            // This line is also reached after a failed barcode
                                            // step, because the bare catch above absorbs its
                                            // exceptions.
                                            num_status = 12;
                                        }
                                        catch (OracleException ex)
                                        {
                                            // Handles OracleExceptions from opening the
                                            // connection, starting the transaction or the LOB
                                            // calls that were not wrapped. The message starts with
                                            // num_status, such as "5____" followed by the driver
                                            // text, and the manifest is passed to the error form
                                            // with mensagem and xmotivo.
                                            MessageBox.Show(num_status.ToString() + "____" + ex.Message + "Não foi possível efetuar a atualização do manifesto na base de dados.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                            this._formErroNF.dadosGradeResumo(Convert.ToInt32(numero_manifesto), serie_manifesto, mensagem, xmotivo, string.Empty);
                                            this._formErroNF.ShowDialog();
                                        }
                                    }
                                    catch (Exception ex)
                                    {
                                        MessageBox.Show(num_status.ToString() + "____" + ex.Message + "Não foi possível efetuar a atualização do manifesto na base de dados.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                        // Handles the wrapped exceptions and any others. Here
                                        // num_status and the fixed text go in the mensagem slot of
                                        // the error form, and ex.Message goes in the reason slot.
                                        this._formErroNF.dadosGradeResumo(Convert.ToInt32(numero_manifesto), serie_manifesto, num_status.ToString() + "____Não foi possível efetuar a atualização do manifesto na base de dados.", ex.Message, string.Empty);
                                        this._formErroNF.ShowDialog();
                                    }
                                    // This sits after the try/catch and depends only on
                                    // codigo_retorno being 100, so it appears even after one of
                                    // the error dialogs above.
                                    MessageBox.Show("MDFE: " + numero_manifesto + " validado com sucesso!", "Consulta lotes MDFe", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                }
                                else
                                {
                                    // For any code other than 100, nothing is written to the
                                    // database. The grid row added above stays with "N".
                                    MessageBox.Show("Erro ao validar manifesto.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                                    this._formErroNF.dadosGradeResumo(Convert.ToInt32(numero_manifesto), serie_manifesto, mensagem, xmotivo, string.Empty);
                                    this._formErroNF.ShowDialog();
                                }
                            }
                        }
                        // The name is cleared before the next row so the next row does not inherit
                        // it, even if enviaLote is skipped or fails.
                        nome_arquivo_xml = string.Empty;
                    }
                }
                catch (Exception ex)
                {
                    // The cleanup here is done again by the finally block, which still runs after
                    // the return. The return skips intervaloNotas.
                    oracleCommand1.Dispose();
                    oracleConnection.Close();
                    oracleConnection.Dispose();
                    MessageBox.Show(ex.Message + "\nNão foi possível buscar Lote de Manifestos.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return;
                }
                finally
                {
                    oracleCommand1.Dispose();
                    oracleConnection.Close();
                    oracleConnection.Dispose();
                    Cursor.Current = Cursors.Default;
                }
                // Reached only when the loop ends without an exception or a certificate abort. It
                // recomputes the range shown for the next batch.
                this.intervaloNotas();
            }
        }

        /// <summary>
        /// Re-queries the web service for manifests that already have a receipt and, for each
        /// answer with code 100, repeats the protocol, CLOB and barcode writes of the send path. It
        /// covers every pending row of the company and branch, not a typed range, and uses
        /// _nomeCertificadoEmpresa as it stands, without a new lookup.
        /// </summary>
        private void BuscaLoteMdfe()
        {
            this.montaGradeResumo();
            this._formErroNF = new FormErroNF(this);
            this._formErroNF.paramentros(this._empresa, this._filial, Convert.ToInt32(this._usuarioAmbiente), this._sessaoAmbiente);
            this._formErroNF.montaGradeResumo();
            int codigo_retorno = 0;
            string recibo = "";
            string retorno_mdfe = "";
            string chave_mdfe = "";
            string mensagem = "";
            string cstat;
            string xmotivo;
            string protocolo;
            string numero_protocolo;
            string data_protocolo;
            string xml_assinado = "";
            string manifesto;
            string serie;
            // A row is selected when mdfe_autorizada is 'N' or NULL, situacao is 0 and recibo is
            // present, and it is restricted to _empresa and _filial written into the SQL text.
            string cmdText = " select recibo, manifesto, xml_assinado, serie, chave_mdfe" + "  from coml_mdfe " + " WHERE empresa = " + this._empresa + " AND filial =  " + this._filial + " AND (mdfe_autorizada = 'N' or mdfe_autorizada is null) " + " and situacao = 0 " + " and recibo is not null";
            OracleConnection oracleConnection = this.Classe.ConexaoBanco();
            OracleCommand oracleCommand1 = this.Classe.ConexaoComando(cmdText);
            oracleCommand1.Connection = oracleConnection;
            oracleCommand1.CommandType = CommandType.Text;
            try
            {
                oracleConnection.Open();
                // This query runs in text mode on the session already held by Classe; Sessao is
                // not reassigned before this first connection.
                this.Classe.DBReader();
                OracleDataReader reader = oracleCommand1.ExecuteReader();
                while (reader.Read())
                {
                    recibo = Convert.ToString(reader["recibo"]);
                    xml_assinado = Convert.ToString(reader["xml_assinado"]);
                    manifesto = Convert.ToString(reader["manifesto"]);
                    serie = Convert.ToString(reader["serie"]);
                    // The receipt and the stored signed XML are passed together with
                    // _tipoAmbiente, which the synchronous send did not receive. The call fills
                    // cstat, xmotivo, the protocol fields and codigo_retorno, and the returned
                    // string is stored in xml_procmdfe.
                    retorno_mdfe = this.mUtil.BuscaMDFe(this._siglaWS, this._tipoAmbiente, this._nomeCertificadoEmpresa, "3.00", recibo, xml_assinado, out mensagem, out cstat, out codigo_retorno, out xmotivo, out protocolo, out numero_protocolo, out data_protocolo, this._proxy, this._usuario, this._senha);
                    if (codigo_retorno == 100)
                    {
                        OracleConnection oracleConnection1 = this.Classe.ConexaoBanco();
                        oracleConnection1.Open();
                        // oracleCommand1 is replaced by the update command, so the Dispose calls
                        // at the end of the method act on the last update command rather than on
                        // the select.
                        oracleCommand1 = oracleConnection1.CreateCommand();
                        try
                        {
                            // Unlike the send path, the match also requires the same recibo, so a
                            // row whose receipt has changed since the read is not updated.
                            oracleCommand1.CommandText = "UPDATE coml_mdfe " + " SET protocolo = :p_protocolo," + " numero_protocolo = :p_numero_protocolo," + " data_protocolo = :p_data_protocolo," + " mdfe_autorizada = 'S' " + " WHERE empresa = " + this._empresa + " AND filial =  " + this._filial + " AND recibo = :p_recibo" + "  and manifesto = :p_manifesto" + " and serie = :p_serie";
                            oracleCommand1.Parameters.AddWithValue(":p_protocolo", (object)protocolo ?? DBNull.Value);
                            oracleCommand1.Parameters.AddWithValue(":p_numero_protocolo", (object)numero_protocolo ?? DBNull.Value);
                            oracleCommand1.Parameters.AddWithValue(":p_data_protocolo", (object)data_protocolo ?? DBNull.Value);
                            oracleCommand1.Parameters.AddWithValue(":p_recibo", recibo);
                            oracleCommand1.Parameters.AddWithValue(":p_manifesto", manifesto);
                            oracleCommand1.Parameters.AddWithValue(":p_serie", serie);
                            oracleCommand1.ExecuteNonQuery();
                            oracleCommand1.Parameters.Clear();
                        }
                        catch (Exception ex)
                        {
                            // As in the send path, a failed protocol write only shows a message,
                            // and the XML and barcode writes still follow.
                            MessageBox.Show("Erro ao gravar retorno Manifesto!");
                        }
                        finally
                        {
                            oracleCommand1.Dispose();
                            oracleConnection1.Close();
                            oracleConnection1.Dispose();
                        }
                        try
                        {
                            this.Classe.Sessao = this._sessaoAmbiente;
                            OracleConnection oracleConnection2 = this.Classe.ConexaoBanco();
                            OracleCommand oracleCommand2 = new OracleCommand();
                            OracleLob oracleLob1 = null;
                            try
                            {
                                oracleConnection2.Open();
                                oracleCommand2 = oracleConnection2.CreateCommand();
                                OracleTransaction oracleTransaction = oracleConnection2.BeginTransaction();
                                oracleCommand2.Transaction = oracleTransaction;
                                // This follows the same pattern as the send path: a temporary CLOB
                                // is created on the server, filled with the UTF-16 bytes of the
                                // reply, then bound into the UPDATE inside one transaction.
                                oracleCommand2.CommandText = "declare xx clob; begin dbms_lob.createtemporary(xx, false, 0); :tempclob := xx;   end;";
                                oracleCommand2.Parameters.Add(new OracleParameter("tempclob", OracleType.Clob)).Direction = ParameterDirection.Output;
                                oracleCommand2.ExecuteNonQuery();
                                byte[] bytes = Encoding.Unicode.GetBytes(retorno_mdfe);
                                oracleLob1 = (OracleLob)oracleCommand2.Parameters[0].Value;
                                oracleLob1.BeginBatch(OracleLobOpenMode.ReadWrite);
                                oracleLob1.Write(bytes, 0, bytes.Length);
                                oracleLob1.EndBatch();
                                oracleCommand2.Parameters.Clear();
                                oracleCommand2.CommandType = CommandType.Text;
                                oracleCommand2.CommandText = "UPDATE coml_mdfe " + " SET xml_procmdfe = :clb " + " WHERE empresa = " + this._empresa + " AND filial =  " + this._filial + " AND manifesto = :p_manifesto" + " And serie = :p_serie";
                                oracleCommand2.Parameters.Add(new OracleParameter("clb", OracleType.Clob)).Value = oracleLob1;
                                oracleCommand2.Parameters.AddWithValue(":p_manifesto", manifesto);
                                oracleCommand2.Parameters.AddWithValue(":p_serie", serie);
                                try
                                {
                                    oracleCommand2.ExecuteNonQuery();
                                    oracleTransaction.Commit();
                                }
                                catch (OracleException ex)
                                {
                                    throw new Exception("Erro na atualização do procxml no Mdfe ", ex);
                                }
                                finally
                                {
                                    oracleCommand2.Dispose();
                                    oracleTransaction.Dispose();
                                    oracleConnection2.Close();
                                }
                                // The key is read from the current reader row only after the CLOB
                                // commit and is used as the barcode text.
                                chave_mdfe = Convert.ToString(reader["chave_mdfe"]);
                                try
                                {
                                    oracleConnection2.Open();
                                    oracleCommand2 = oracleConnection2.CreateCommand();
                                    oracleTransaction = oracleConnection2.BeginTransaction();
                                    oracleCommand2.Transaction = oracleTransaction;
                                    oracleCommand2.CommandText = "declare xx clob; yy blob; begin   dbms_lob.createtemporary(yy, false, 0); :tempblob := yy; end;";
                                    oracleCommand2.Parameters.Add(new OracleParameter("tempblob", OracleType.Blob)).Direction = ParameterDirection.Output;
                                    oracleCommand2.ExecuteNonQuery();
                                }
                                catch (OracleException ex)
                                {
                                    throw new Exception("Erro na atualização da chave no Mdfe ", ex);
                                }
                                // Here only OracleExceptions from the image and LOB writes are
                                // wrapped. Other failures, such as an imaging error, go straight
                                // to the general catch with the manifest listed. The commit below
                                // is not covered by a bare catch, unlike the send path.
                                OracleLob oracleLob2 = null;
                                try
                                {
                                    MemoryStream memoryStream = new MemoryStream();
                                    this.codBarraLote.Text = chave_mdfe;
                                    this.ImgBarra.Image = this.codBarraLote.GetImage(ImageFormat.Jpeg);
                                    this.ImgBarra.Image.Save(memoryStream, ImageFormat.Jpeg);
                                    byte[] buffer = memoryStream.ToArray();
                                    oracleLob2 = (OracleLob)oracleCommand2.Parameters[0].Value;
                                    oracleLob2.BeginBatch(OracleLobOpenMode.ReadWrite);
                                    oracleLob2.Write(buffer, 0, buffer.Length);
                                    oracleLob2.EndBatch();
                                }
                                catch (OracleException ex)
                                {
                                    throw new Exception("Erro na atualização da chave no Mdfe ", ex);
                                }
                                oracleCommand2.Parameters.Clear();
                                oracleCommand2.CommandType = CommandType.Text;
                                // The BLOB is bound into the UPDATE of codigo_barras_mdfe for the
                                // same manifesto and serie strings, and the change is committed on
                                // the second transaction.
                                oracleCommand2.CommandText = "UPDATE coml_mdfe " + " SET codigo_barras_mdfe = :blb " + " WHERE empresa = " + this._empresa + " AND filial =  " + this._filial + " AND manifesto = :p_manifesto" + " And serie = :p_serie";
                                oracleCommand2.Parameters.Add(new OracleParameter("blb", OracleType.Blob)).Value = oracleLob2;
                                oracleCommand2.Parameters.AddWithValue(":p_manifesto", manifesto);
                                oracleCommand2.Parameters.AddWithValue(":p_serie", serie);
                                try
                                {
                                    oracleCommand2.ExecuteNonQuery();
                                    oracleTransaction.Commit();
                                }
                                catch (OracleException ex)
                                {
                                    throw new Exception("Erro na atualização da chave Mdfe ", ex);
                                }
                                finally
                                {
                                    oracleCommand2.Dispose();
                                    oracleTransaction.Dispose();
                                    oracleConnection2.Close();
                                }
                            }
                            catch (OracleException ex)
                            {
                                MessageBox.Show(ex.Message + "Não foi possível efetuar a atualização do manifesto na base de dados.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);

                                // The error form receives xmotivo and cstat in that order, which
                                // differs from the mensagem and xmotivo pair used in
                                // btGerarNFeLote_Click.
                                this._formErroNF.dadosGradeResumo(Convert.ToInt32(manifesto), serie, xmotivo, cstat, string.Empty);
                                this._formErroNF.ShowDialog();

                            }
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show(ex.Message + "Não foi possível efetuar a atualização do manifesto na base de dados.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            // The fixed text goes in the message slot and the exception message in
                            // the reason slot of the error form.
                            this._formErroNF.dadosGradeResumo(Convert.ToInt32(manifesto), serie, "Carta Correção NFe: Não foi possível efetuar a atualização do manifesto na base de dados.", ex.Message, string.Empty);
                            this._formErroNF.ShowDialog();

                        }
                        // As in the send path, this is reached after any outcome of the writes,
                        // because it depends only on code 100.
                        MessageBox.Show("MDFE: " + manifesto + " validado com sucesso!", "Consulta lotes MDFe", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    }
                    else
                    {
                        // For codes other than 100, the row stays pending, so a later call of this
                        // method queries it again.
                        MessageBox.Show("Erro ao validar manifesto.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        this._formErroNF.dadosGradeResumo(Convert.ToInt32(manifesto), serie, xmotivo, cstat, string.Empty);
                        this._formErroNF.ShowDialog();
                    }
                }
            }
            catch (Exception ex)
            {
                // Concatenating ex directly shows its full ToString text, not only Message. The
                // cleanup here is then repeated by the lines after the catch.
                MessageBox.Show("Erro: " + ex);
                oracleCommand1.Dispose();
                oracleConnection.Dispose();
                oracleConnection.Close();
            }
            // These run after both normal completion and the catch above, closing the reader
            // connection.
            oracleCommand1.Dispose();
            oracleConnection.Dispose();
            oracleConnection.Close();

}

        /// <summary>
        /// Marking the event as handled drops every key that is neither a digit nor backspace, so
        /// typing cannot put letters into the final number.
        /// </summary>
        private void txtNFfinal_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (!char.IsDigit(e.KeyChar) && e.KeyChar != '\b')
                e.Handled = true;
        }

        /// <summary>
        /// Runs the recovery pass over all pending rows with a receipt. It does not read or check
        /// the range boxes.
        /// </summary>
        private void btConsultaLote_Click(object sender, EventArgs e)
        {
            this.BuscaLoteMdfe();
        }

        /// <summary>
        /// The dialog is shown modally first. Its NotaFiscal and Serie are read only when
        /// flagRetornoCanc is true. The finally block disposes the dialog, including after the
        /// early return, so its values must be copied before the method leaves the try.
        /// </summary>
        private void btGerarXMLCancelamento_Click(object sender, EventArgs e)
        {
            FormGerarXMLcancelamento gerarXmLcancelamento = new FormGerarXMLcancelamento(this);
            gerarXmLcancelamento.ShowDialog();
            int numero_nota = 0;
            string serie = string.Empty;
            try
            {
                // A false flag returns at once. The finally block still runs, and no database
                // query is made.
                if (!gerarXmLcancelamento.flagRetornoCanc)
                    return;
                numero_nota = gerarXmLcancelamento.NotaFiscal;
                serie = gerarXmLcancelamento.Serie;
            }
            catch (Exception ex)
            {
                MessageBox.Show("Não foi possível Gerar o Arquivo XML de Cancelamento.\n\n" + ex.Message, "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            finally
            {
                gerarXmLcancelamento.Dispose();
            }
            this.Classe.Sessao = this._sessaoAmbiente;
            OracleConnection oracleConnection = this.Classe.ConexaoBanco();
            OracleCommand oracleCommand = new OracleCommand();
            try
            {
                oracleCommand.Connection = oracleConnection;
                oracleCommand.CommandType = CommandType.Text;
                // Only notes with nfe_autorizada 'S' and situacao 1 match, so a note that was
                // authorized but never cancelled reaches the "not in the cancelled list" message
                // instead.
                oracleCommand.CommandText = "SELECT xml_cancelamento " + "FROM coml_nota " + "WHERE empresa = :p_empresa " + "AND filial = :p_filial " + "AND nfe_autorizada = 'S' " + "AND situacao = 1 " + "AND nota_fiscal = :p_nota_fiscal " + "AND serie = :p_serie";
                oracleCommand.Parameters.AddWithValue(":p_empresa", this._empresa);
                oracleCommand.Parameters.AddWithValue(":p_filial", this._filial);
                oracleCommand.Parameters.AddWithValue(":p_nota_fiscal", numero_nota);
                oracleCommand.Parameters.AddWithValue(":p_serie", serie);
                oracleConnection.Open();
                OracleDataReader oracleDataReader = oracleCommand.ExecuteReader();
                // Only the first matching row is used. Reading it a second time would not happen
                // even if several rows shared the number and series.
                if (oracleDataReader.Read())
                {
                    // _pastaNFE is joined by plain concatenation, so it must end with a separator.
                    // For example, a base ending in "\" with note 123 and series "1" gives the
                    // file XML de Cancelamento\Canc_123_1.xml under it.
                    if (!Directory.Exists(this._pastaNFE + "XML de Cancelamento"))
                        Directory.CreateDirectory(this._pastaNFE + "XML de Cancelamento");
                    string path = this._pastaNFE + "XML de Cancelamento" + "\\Canc_" + numero_nota + "_" + serie + ".xml";
                    // FileMode.Create replaces an existing file with the same note and series, so
                    // exporting the same note again overwrites the previous file.
                    FileStream fileStream = new FileStream(path, FileMode.Create);
                    // Encoding.UTF8 makes the writer emit a byte-order mark before the XML text,
                    // and Flush followed by Close writes the buffer before the stream is closed.
                    StreamWriter streamWriter = new StreamWriter(fileStream, Encoding.UTF8);
                    // Column 0 is xml_cancelamento, converted with ToString. A NULL value would
                    // produce an empty file rather than an error.
                    streamWriter.Write(oracleDataReader[0].ToString());
                    streamWriter.Flush();
                    streamWriter.Close();
                    fileStream.Close();
                    MessageBox.Show("Arquivo XML de Cancelamento gerado com Sucesso em:\n\n" + this._pastaNFE + "XML de Cancelamento" + ".", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                }
                else
                {
                    MessageBox.Show("A Nota Fiscal informada não se encontra na relação de Notas Fiscais Canceladas.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Não foi possível Gerar o Arquivo XML de Cancelamento.\n\n" + ex.Message, "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            finally
            {
                oracleCommand.Dispose();
                oracleConnection.Close();
                oracleConnection.Dispose();
            }
        }

        /// <summary>
        /// Hides the e-mail summary panel and re-enables the batch menu. Because gridEmail is
        /// disposed, it must be recreated before the panel is shown again.
        /// </summary>
        private void btFecharResumoEmail_Click(object sender, EventArgs e)
        {
            try
            {
                this.panelResumoEmail.Visible = false;
                this.gridEmail.Dispose();
                this.painelMenuNFeLote.Enabled = true;
            }
            catch (Exception ex)
            {
                MessageBox.Show("Não foi possível fechar a Grade de Resumo de E-mails.\n\n" + ex.Message, "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
        }
    }
}
