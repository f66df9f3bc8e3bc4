/*
 * Handles three actions on the invoice form: saving the latest CCe XML for an invoice to disk,
 * emailing that CCe, and asking the web service through util2G to void a range of invoice numbers.
 * Each handler sets Classe.Sessao from _sessaoAmbiente, then opens an Oracle connection and calls
 * a pkgnfe stored procedure whose output cursor is read only up to its first row. They share the
 * form's _empresa, _filial and _pastaNFE fields and report read failures through the _formErroNF
 * grid. The connection and wait cursor are released in finally blocks, so early returns inside try
 * still clean up.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.IO;
using System.Net.Mail;
using System.Net.Security;
using System.Text;
using System.Windows.Forms;
using C1.Win.C1BarCode;
using C1.Win.C1Command;
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;
using C1.Win.C1Ribbon;
using ClasseBelvebex;
using ICSharpCode.SharpZipLib.Zip;
using NFe_Util_2G;

namespace QuavoVex
{
    public partial class FormEnvioNF : Form
    {
        /// <summary>
        /// Asks for an invoice in FormCCe, checks its status through pkgnfe.nfe_cce, then writes
        /// the newest stored CCe XML for that invoice into the _pastaNFE folder.
        /// </summary>
        private void btnxmlCCe_Click(object sender, EventArgs e)
        {
            FormCCe formCCe = new FormCCe(this)
            {
                StartPosition = FormStartPosition.CenterScreen
            };
            formCCe.ShowDialog();
            // A false flagRetornoCanc ends the click before any database work, disposing the
            // dialog here because the later path is skipped.
            if (!formCCe.flagRetornoCanc)
            {
                formCCe.Dispose();
                return;
            }
            // The error form is built before the query so the catch block can add a row to its
            // summary grid and show it.
            _formErroNF = new FormErroNF(this);
            _formErroNF.paramentros(_empresa, _filial, Convert.ToInt32(_usuarioAmbiente), _sessaoAmbiente);
            _formErroNF.montaGradeResumo();
            // Serie and notaFiscal are copied out before Dispose so the dialog's values outlive
            // it.
            string serie = formCCe.Serie;
            string numeroNota = string.Empty;
            int nota_fiscal = formCCe.notaFiscal;
            formCCe.Dispose();
            Classe.Sessao = _sessaoAmbiente;
            var oracleConnection = Classe.ConexaoBanco();
            var oracleCommand = Classe.ConexaoComando("pkgnfe.nfe_cce");
            oracleCommand.Connection = oracleConnection;
            oracleCommand.CommandType = CommandType.StoredProcedure;
            oracleCommand.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
            oracleCommand.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
            oracleCommand.Parameters.Add("p_nota_fiscal", OracleType.Number, 8).Value = nota_fiscal;
            oracleCommand.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = serie;
            // The procedure returns its rows through this output cursor, which ExecuteReader
            // exposes as the reader.
            oracleCommand.Parameters.Add("cur_nfe_cce", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                Cursor.Current = Cursors.WaitCursor;
                oracleConnection.Open();
                var oracleDataReader = Classe.DBReader();
                oracleDataReader = oracleCommand.ExecuteReader();
                // Only the first row is used; if the cursor is empty, the column reads that follow
                // throw and the outer catch reports the failure.
                oracleDataReader.Read();
                var chaveNfe = oracleDataReader["chave_nfe"].ToString();
                var descricao = oracleDataReader["descricao"].ToString();
                var dateTime = DateTime.Now;
                dateTime.ToString("yyyy/MM/dd HH:mm:ss");
                Convert.ToInt32(oracleDataReader["numero_correcao"].ToString());
                numeroNota = oracleDataReader["NOTA_FISCAL"].ToString();
                int situacao = Convert.ToInt32(oracleDataReader["situacao"].ToString());
                oracleDataReader["CNPJ"].ToString();
                // Only status 9 goes on; a return here still passes through finally, which closes
                // the connection and restores the cursor.
                if (situacao != 9)
                {
                    MessageBox.Show("Esta nota não está com situação normal, não pode ser gravado XML da CCe.", "NFe Belvebex",
                        MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return;
                }
                var pasta = _pastaNFE + "\\";
                try
                {
                    // A missing folder is created; if that throws, the user is told to create it
                    // by hand and nothing is written.
                    if (!Directory.Exists(pasta))
                    {
                        Directory.CreateDirectory(pasta);
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível criar a pasta: " + _pastaNFE + ".\nFavor criar manualmente.", "NFe Belvebex",
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    return;
                }
                // The newest correction is picked by matching numero_correcao to the subquery's
                // max for the same company, branch, series and invoice, with nvl turning "no rows"
                // into 0. numeroNota and serie are converted to numbers first, so a non-numeric
                // series throws FormatException and lands in the outer catch.
                var xmlCCe = Classe.DBRetornaValor("select XML_CCE from fisc_carta_correcao_eletronica n " +
                                                   " where n.empresa = " + _empresa + " and n.filial = " + _filial +
                                                   " and n.nota_fiscal = " + Convert.ToInt64(numeroNota) +
                                                   " and n.situacao = 9 and n.serie = " + Convert.ToInt32(serie) +
                                                   " and n.numero_correcao = (select nvl(max(numero_correcao),0) from fisc_carta_correcao_eletronica o where o.empresa  = n.empresa and o.filial   = n.filial and o.serie    = n.serie and o.nota_fiscal = n.nota_fiscal)");
                // An empty result ends the click without writing a file or showing a message.
                if (xmlCCe.Length < 1)
                {
                    pasta = "";
                    return;
                }
                // For invoice 1234 and series 1 the file is _pastaNFE\1234_1-CCe.xml.
                var arquivo = _pastaNFE + "\\" + numeroNota + "_" + serie + "-CCe.xml";
                // FileMode.Create replaces any earlier file of the same name, and a StreamWriter
                // given Encoding.UTF8 writes a byte order mark before the XML.
                var stream = new FileStream(arquivo, FileMode.Create);
                var streamWriter = new StreamWriter(stream, Encoding.UTF8);
                streamWriter.Write(xmlCCe);
                // The writer is flushed and closed before its stream so buffered text reaches the
                // file.
                streamWriter.Flush();
                streamWriter.Close();
                stream.Close();
                MessageBox.Show("XML gravado com sucesso. Na pasta: " + arquivo);
            }
            catch (Exception ex)
            {
                // The connection is released before the modal error dialog opens, so it is not
                // held while the user reads it; finally repeats these calls afterwards.
                oracleCommand.Dispose();
                oracleConnection.Close();
                oracleConnection.Dispose();
                MessageBox.Show("Não foi possível Recuperar os dados da nota para gravar XML da carta de correção. ", "NFe Belvebex",
                    MessageBoxButtons.OK, MessageBoxIcon.Hand);
                _formErroNF.dadosGradeResumo(nota_fiscal, serie, "Carta de correção: Não foi possivel Fazer a leitura da informações da carta de correção.", ex.Message, string.Empty);
                _formErroNF.ShowDialog();
            }
            finally
            {
                oracleCommand.Dispose();
                oracleConnection.Close();
                oracleConnection.Dispose();
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Uses the same FormCCe prompt and pkgnfe.nfe_cce status check as the save handler, then
        /// emails the CCe instead of saving it.
        /// </summary>
        private void btnemailCCe_Click(object sender, EventArgs e)
        {
            var formCCe = new FormCCe(this)
            {
                StartPosition = FormStartPosition.CenterScreen
            };
            formCCe.ShowDialog();
            if (!formCCe.flagRetornoCanc)
            {
                formCCe.Dispose();
                return;
            }
            _formErroNF = new FormErroNF(this);
            _formErroNF.paramentros(_empresa, _filial, Convert.ToInt32(_usuarioAmbiente), _sessaoAmbiente);
            _formErroNF.montaGradeResumo();
            string serie = formCCe.Serie;
            string numeroNota = string.Empty;
            int nota_fiscal = formCCe.notaFiscal;
            formCCe.Dispose();
            Classe.Sessao = _sessaoAmbiente;
            var oracleConnection = Classe.ConexaoBanco();
            var oracleCommand = Classe.ConexaoComando("pkgnfe.nfe_cce");
            oracleCommand.Connection = oracleConnection;
            oracleCommand.CommandType = CommandType.StoredProcedure;
            oracleCommand.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
            oracleCommand.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
            oracleCommand.Parameters.Add("p_nota_fiscal", OracleType.Number, 8).Value = nota_fiscal;
            oracleCommand.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = serie;
            oracleCommand.Parameters.Add("cur_nfe_cce", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                Cursor.Current = Cursors.WaitCursor;
                oracleConnection.Open();
                var oracleDataReader = Classe.DBReader();
                oracleDataReader = oracleCommand.ExecuteReader();
                oracleDataReader.Read();
                var chaveNfe = oracleDataReader["chave_nfe"].ToString();
                var descricao = oracleDataReader["descricao"].ToString();
                var now = DateTime.Now;
                now.ToString("yyyy/MM/dd HH:mm:ss");
                Convert.ToInt32(oracleDataReader["numero_correcao"].ToString());
                numeroNota = oracleDataReader["NOTA_FISCAL"].ToString();
                int situacao = Convert.ToInt32(oracleDataReader["situacao"].ToString());
                oracleDataReader["CNPJ"].ToString();
                if (situacao != 9)
                {
                    MessageBox.Show("Esta nota não está com situação normal, não pode ser enviado E-mail da carta de correção.", "NFe Belvebex",
                        MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return;
                }
                string pasta = _pastaNFE + "\\";
                try
                {
                    if (!Directory.Exists(pasta))
                    {
                        Directory.CreateDirectory(pasta);
                    }
                }
                catch
                {
                    MessageBox.Show("Não foi possível criar a pasta: " + _pastaNFE + ".\nFavor criar manualmente.", "NFe Belvebex",
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    return;
                }
                // A new MailMessage is put in the shared email field before the sender, recipient
                // and attachment helpers run, so each click starts from an empty message.
                email = new MailMessage();
                // The helpers run in a fixed order: sender, then recipients looked up by invoice
                // and series, then the CCe XML in pasta; the first one that returns false stops
                // the send and shows its numbered message, 1.2, 1.1 or 1.0.
                if (!dadosRemetenteEmail())
                {
                    MessageBox.Show("1.2 Erro ao enviar XML da carta de correção (E-mail remetente inválido).", "NFe Belvebex",
                        MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return;
                }
                if (!dadosDestinatarioEmail(numeroNota, serie))
                {
                    MessageBox.Show("1.1 Erro ao enviar XML da carta de correção (E-mail destinatario inválido).", "NFe Belvebex",
                        MessageBoxButtons.OK, MessageBoxIcon.Hand);
                    return;
                }
                if (!geraXmlCCe(numeroNota, serie, pasta))
                {
                    MessageBox.Show("1.0 Erro ao enviar XML da carta de correção (XML).", "NFe Belvebex", MessageBoxButtons.OK,
                        MessageBoxIcon.Hand);
                    return;
                }
                // Success is only reported when all three helpers have returned true.
                MessageBox.Show("E-mail da carta de correção enviado com sucesso!.", "NFe Belvebex", MessageBoxButtons.OK,
                    MessageBoxIcon.Hand);
            }
            catch (Exception ex)
            {
                oracleCommand.Dispose();
                oracleConnection.Close();
                oracleConnection.Dispose();
                MessageBox.Show("Não foi possível Recuperar os dados da nota para envio da carta de correção. ", "NFe Belvebex",
                    MessageBoxButtons.OK, MessageBoxIcon.Hand);
                _formErroNF.dadosGradeResumo(nota_fiscal, serie, "Carta de correção: Não foi possivel Fazer a leitura da informações da carta de correção.", ex.Message, string.Empty);
                _formErroNF.ShowDialog();
            }
            finally
            {
                oracleCommand.Dispose();
                oracleConnection.Close();
                oracleConnection.Dispose();
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Voids the range of invoice numbers typed into tbInativaIni and tbInativaFin for the
        /// series in tbInativaSerie, taking the state code, year, CNPJ and model from the data
        /// pkgnfe.nfe_cancto returns for the invoice just before the range.
        /// </summary>
        private void btInativar_Click(object sender, EventArgs e)
        {
            string xmlRetorno = "";
            string motivoRetorno = "";
            int codigoStatus = 0;
            string mensagemRetorno = string.Empty;
            string nota_fiscal_fin = string.Empty;
            string observacao2 = string.Empty;
            string serie = tbInativaSerie.Text;
            string ide_cUF = string.Empty;
            string ide_ano = string.Empty;
            string emit_CNPJ = string.Empty;
            string ide_mod = string.Empty;
            string notaInicial = tbInativaIni.Text;
            string notaFinal = string.Empty;
            // The start box must hold an integer, or the method stops here before any try
            // block. The query reads data for the invoice just before the range, so a start of 101
            // reads invoice 100.
            int notaAnterior;
            if (!int.TryParse(notaInicial, out notaAnterior))
            {
                MessageBox.Show("Informe um numero inicial para inutilização!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            notaAnterior = notaAnterior - 1;
            string vers_lote = string.Empty;
            // An ide_verProc of "2.00" is passed through as the batch version; any other value is
            // replaced by "1.07".
            if (ide_verProc != "2.00")
            {
                vers_lote = "1.07";
            }
            else
            {
                vers_lote = ide_verProc;
            }
            Classe.Sessao = _sessaoAmbiente;
            OracleConnection oracleConnection = Classe.ConexaoBanco();
            OracleCommand oracleCommand = Classe.ConexaoComando("pkgnfe.nfe_cancto");
            oracleCommand.Connection = oracleConnection;
            oracleCommand.CommandType = CommandType.StoredProcedure;
            oracleCommand.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
            oracleCommand.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
            oracleCommand.Parameters.Add("p_nota_fiscal", OracleType.Number, 8).Value = notaAnterior;
            oracleCommand.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = serie;
            oracleCommand.Parameters.Add("cur_nfe_cancto", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                Cursor.Current = Cursors.WaitCursor;
                oracleConnection.Open();
                OracleDataReader oracleDataReader = Classe.DBReader();
                oracleDataReader = oracleCommand.ExecuteReader();
                oracleDataReader.Read();
                // The reason text is stored in the _motivoCancelamento field and sent with the
                // request.
                _motivoCancelamento = "ERRO DE DIGITACAO DA SEQUENCIA DAS NOTAS NO SISTEMA";
                ide_cUF = oracleDataReader["CODIGO_IBGE"].ToString();
                ide_ano = oracleDataReader["ano_canc"].ToString();
                emit_CNPJ = oracleDataReader["CNPJ"].ToString();
                ide_mod = oracleDataReader["MODELO_NFE"].ToString();
                // The start and end boxes are read again here, and these values are what the range
                // checks and the web service call use.
                notaInicial = tbInativaIni.Text;
                notaFinal = tbInativaFin.Text;
            }
            catch (Exception ex)
            {
                oracleCommand.Dispose();
                oracleConnection.Close();
                oracleConnection.Dispose();
                MessageBox.Show("Não foi possível Recuperar os dados da nota para efetuar o cancelamento. ", "NFe Belvebex",
                    MessageBoxButtons.OK, MessageBoxIcon.Hand);
                // This handler does not create _formErroNF, so it logs to whatever instance the
                // field already holds.
                _formErroNF.dadosGradeResumo(notaAnterior, serie, "Cancelando/Inutilizando: Não foi possivel Fazer a leitura da informações de cancelamento.", ex.Message, string.Empty);
                _formErroNF.ShowDialog();
                return;
            }
            finally
            {
                oracleCommand.Dispose();
                oracleConnection.Close();
                oracleConnection.Dispose();
                Cursor.Current = Cursors.Default;
            }
            // The range must start above zero and end at or after its start: start 101 with end
            // 105 is accepted, while start 101 with end 100, or a non-numeric end, stops with the
            // end-number message.
            if (Convert.ToInt32(notaInicial) <= 0)
            {
                MessageBox.Show("Informe um numero inicial para inutilização!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            int numeroFinal;
            if (!int.TryParse(notaFinal, out numeroFinal) || Convert.ToInt32(notaInicial) > numeroFinal)
            {
                MessageBox.Show("Informe um numero final para inutilização!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            // The certificate is chosen for the CNPJ returned by the query, and an empty name
            // stops the request before anything is sent.
            _nomeCertificadoEmpresa = nomeCertificado(_nomeCertificadoEmpresa, emit_CNPJ);
            if (_nomeCertificadoEmpresa == string.Empty)
            {
                MessageBox.Show("Não foi possível realizar o envio do Lote por falta de um Certificado válido!", "NFe Belvebex",
                    MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            if (Convert.ToInt32(notaInicial) > 0)
            {
                // The call fills xmlRetorno, motivoRetorno, codigoStatus and mensagemRetorno
                // through ref, and the handler reads them right afterwards.
                util2G.InutilizaNroNF2G(_siglaWS, _tipoAmbiente, _nomeCertificadoEmpresa, vers_lote, ref xmlRetorno, ref motivoRetorno, ref codigoStatus, ref mensagemRetorno, ide_cUF, ide_ano, emit_CNPJ, ide_mod, serie,
                    notaInicial, notaFinal, _motivoCancelamento, ref nota_fiscal_fin, ref observacao2, _proxy, _usuario, _senha, _licenca_biblioteca);
                // Status 102 is the only code treated as success; any other code shows the
                // returned message and reason as a failure.
                if (codigoStatus == 102)
                {
                    MessageBox.Show("Faixa de notas inutilizadas com sucesso!" + mensagemRetorno + "\n\n" + motivoRetorno, "NFe Belvebex",
                        MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    return;
                }
                MessageBox.Show("Não foi possível efetuar a Inutilização./nVerifique as inconsistencias listadas." + mensagemRetorno + "\n\n" + motivoRetorno, "NFe Belvebex",
                    MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            MessageBox.Show("Informe um numero inicial para inutilização!", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
        }

        /// <summary>
        /// Follows the usual Form pattern: designer components are released only when disposing is
        /// true, and the base class always runs.
        /// </summary>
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
