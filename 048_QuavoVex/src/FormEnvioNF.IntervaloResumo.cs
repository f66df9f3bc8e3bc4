/*
 * Prepares a form for sending electronic invoices in batches. intervaloNotas reads the company's
 * default series and calls one stored procedure for the range of pending note numbers and the lot
 * id, which fill the range text boxes. It then calls a second procedure that lists lots with
 * unauthorized notes into the query combo. montaGradeResumo rebuilds the summary grid and attaches
 * _gridResumo_Click, which checks or unchecks a whole check-box column when its header is clicked,
 * using _flagSelecao. nomeCertificado validates a certificate through util2G, lets the user retry,
 * and saves the accepted name in sist_empresa. criaArquivo appends XML text to a file named after
 * the lot and note.
 */
using System;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Drawing;
using C1.Win.C1FlexGrid;
using C1.Win.C1Command;
using C1.Win.C1Input;
using C1.Win.C1Ribbon;
using System.Security.Cryptography.X509Certificates;
using NFe_Util_2G;
using System.Xml.Schema;
using System.Data.OracleClient;
using System.Data;
using QuavoVex;
using Belvebex;
using ClasseBelvebex;
using ICSharpCode.SharpZipLib.Zip;

namespace QuavoVex
{
    public partial class FormEnvioNF : System.Windows.Forms.Form
    {
        /// <summary>
        /// Limita quais Notas serão enviadas em Lote, verifica quais Notas pertecem a Série selecionada e quantas Notas 
        /// Fiscais da Série estão disponíveis para Envio.
        /// </summary>
        private void intervaloNotas ()
        {
            // Cap on the last note of the lot, taken from nota_media; it stays 0 when the cursor
            // reports no pending notes.
            Int32 notaMaxima = 0;
            // The emission type combo is set to its fourth item every time the range is reloaded.
            cbTpEmissao.SelectedIndex = 3;
            txtNFfinal.Focus ();
            // Reset so that an empty or failed lookup shows lot 0 in the group box title instead
            // of the previous lot.
            _idLote = 0;

            txtNFinicial.Text = string.Empty;
            txtNFfinal.Text = string.Empty;

            // Verifica qual a Série que será utilizada para emissão de Notas Fiscais pela empresa selecionada.
            string sqlComando = " select f_sist_valor_parametrodef(" + _empresa + "," + _filial + ", 160, '-1') from dual";

            // The database function returns '-1' when the parameter has no value, and that
            // sentinel selects the warning branch. In that case _numeroSerie stays "-1" and is
            // still passed to both procedures below.
            _numeroSerie = Classe.DBRetornaValor (sqlComando);
            if (_numeroSerie == "-1")
            {
                MessageBox.Show ("Não foi possível encontrar a série padrão. Informe a mesma no parametro 160 do programa 2.",
                    "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
            else
            {
                txtSerieLote.Text = _numeroSerie;
                tbInativaSerie.Text = _numeroSerie;
            }

            //--------------------------------------------------------------------------------------------------------
            // ****** Rotina de Verificação do Intervalo de Notas que serão montadas os arquivos para envio ******* .
            //--------------------------------------------------------------------------------------------------------
            // Destroi o grid.
            try
            {
                // The old grid is discarded before the range is reloaded; the empty catch absorbs
                // the exception raised when _gridResumo is still null or already disposed.
                _gridResumo.Dispose ();
            }
            catch
            {
            }

            // The session is assigned before ConexaoBanco and ConexaoComando are called below.
            Classe.Sessao = _sessaoAmbiente;

            OracleConnection conexao = Classe.ConexaoBanco ();
            // nfe_intervalo_dpec takes company, branch and series and returns its result through
            // the ref cursor parameter added last.
            OracleCommand comando = Classe.ConexaoComando("pkgnfe.nfe_intervalo_dpec");
            comando.Connection = conexao;
            comando.CommandType = CommandType.StoredProcedure;

            comando.Parameters.Add ("p_empresa", OracleType.Number, 3).Value = _empresa;
            comando.Parameters.Add ("p_filial", OracleType.Number, 3).Value = _filial;
            comando.Parameters.Add ("p_serie", OracleType.VarChar, 3).Value = _numeroSerie;
            // ExecuteReader reads rows from this output cursor, so the parameter name must match
            // the procedure's cursor argument.
            comando.Parameters.Add ("cur_nfe_intervalo", OracleType.Cursor).Direction = ParameterDirection.Output;

            try
            {
                conexao.Open ();

                // The reader obtained from DBReader is replaced at once by the one ExecuteReader
                // returns.
                OracleDataReader drComando = Classe.DBReader ();
                drComando = comando.ExecuteReader ();
                // Only the first row of the cursor is read; an empty nota_min in that row means
                // there is nothing to send, so the range field and the generate button are
                // disabled.
                drComando.Read ();
                if (drComando["nota_min"].ToString () == "")
                {
                    MessageBox.Show ("Não existem Notas Fiscais a serem enviadas para a Receita Federal.",
                        "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    txtNFfinal.Enabled = false;
                    btGerarNFeLote.Enabled = false;
                }
                else
                {
                    // Example: nota_min 100, nota_max 250, nota_media 180 and lote 12 give
                    // _notaIncial 100, _notaFinal 250, notaMaxima 180 and _idLote 12 before the
                    // cap is applied.
                    _notaIncial = System.Convert.ToInt32(drComando["nota_min"].ToString ());
                    _notaFinal = System.Convert.ToInt32(drComando["nota_max"].ToString ());
                    notaMaxima = System.Convert.ToInt32(drComando["nota_media"].ToString ());
                    _idLote = Convert.ToInt32(drComando["lote"].ToString ());

                    txtNFfinal.Enabled = true;
                    btGerarNFeLote.Enabled = true;
                }

                // Limita a quantidade de Notas da Série para poder Enviar em Lotes.
                if (_notaFinal > notaMaxima)
                {
                    // Continuing the example, 250 is greater than 180, so the range becomes 100 to
                    // 180. When nota_min was empty, notaMaxima is still 0, so any positive
                    // _notaFinal left from an earlier call becomes 0.
                    _notaFinal = notaMaxima;
                }

                // Atualiza os valores referentes a quantidade de Notas que pettence a mesma Série.
                txtNFinicial.Text = _notaIncial.ToString ();
                txtNFfinal.Text = _notaFinal.ToString ();

                // The group box title shows the lot id, for example " Lote 12 ".
                gbNFeLote.Text = " Lote " + _idLote.ToString () + " ";
            }
            catch (Exception erro)
            {
                // The whole exception text, including the stack trace, is shown; the finally block
                // below runs after this catch as well.
                MessageBox.Show (erro.ToString (), "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                comando.Dispose ();
                conexao.Close ();
                conexao.Dispose ();
            }
            finally
            {
                // Runs on success and on error, so the command and connection are released before
                // the second query reuses the same variables.
                comando.Dispose ();
                conexao.Close ();
                conexao.Dispose ();
            }
            //--------------------------------------------------------------------------------------------------------
            // ***** Fim da Rotina de Verificação do Intervalo de Notas que serão montadas os arquivos para envio * *.
            //--------------------------------------------------------------------------------------------------------

            //--------------------------------------------------------------------------------------------------------
            // ********** Verifica se existe alguma NFe para serem Consultadas (Identifica os Lotes) ***************** .
            //--------------------------------------------------------------------------------------------------------

            if (_numeroSerie == "")
            {
                // An empty series is replaced by the same "-1" sentinel used when the parameter is
                // missing.
                _numeroSerie = "-1";
            }
            conexao = Classe.ConexaoBanco ();
            comando = Classe.ConexaoComando("pkgnfe.nfe_verifica_lote");
            comando.Connection = conexao;
            comando.CommandType = CommandType.StoredProcedure;
            comando.Parameters.Add ("p_empresa", OracleType.Number, 3).Value = _empresa;
            comando.Parameters.Add ("p_filial", OracleType.Number, 3).Value = _filial;
            comando.Parameters.Add ("p_serie", OracleType.VarChar, 3).Value = _numeroSerie;

            // nfe_verifica_lote returns one row per lot that still has notes to query, through
            // this output cursor.
            comando.Parameters.Add ("cur_nfe_verifica_lote", OracleType.Cursor).Direction = ParameterDirection.Output;

            // Cleared first so that repeated calls do not accumulate lot numbers in the combo.
            cbConsultaLote.Items.Clear ();
            try
            {
                conexao.Open ();

                OracleDataReader drComando = Classe.DBReader ();
                drComando = comando.ExecuteReader ();
                string Lote = string.Empty;

                while (drComando.Read ())
                {
                    // Lote ends up holding the last row's number, so it is non-empty after the
                    // loop only if at least one row was read and that last LOTE_NUMERO was not
                    // empty.
                    Lote = drComando ["LOTE_NUMERO"].ToString ();
                    cbConsultaLote.Items.Add (Lote);
                }

                if (Lote != "")
                {
                    MessageBox.Show ("Existem Lotes Enviados com Notas Não Autorizadas.",
                        "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    cbConsultaLote.Enabled = true;
                    btConsultaLote.Enabled = true;

                    // Selects the first lot listed so the query button has a value to use.
                    cbConsultaLote.SelectedIndex = 0;
                }
                else
                {
                    cbConsultaLote.Enabled = false;
                    btConsultaLote.Enabled = false;
                }
            }
            catch (Exception excecao)
            {
                // Unlike the first query, only the message of the exception is shown here.
                MessageBox.Show (excecao.Message + " ", "NFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                comando.Dispose ();
                conexao.Close ();
                conexao.Dispose ();
            }
            finally
            {
                comando.Dispose ();
                conexao.Close ();
                conexao.Dispose ();
            }
            //--------------------------------------------------------------------------------------------------------
            // ****** Fim da Verificação de existe alguma NFe paar serem Consultadas (Identifica os Lotes) ********* .
            //--------------------------------------------------------------------------------------------------------
        }

        /// <summary>
        /// Evento da grid de resumo, Seleciona ou Desseleciona todos os registros.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void _gridResumo_Click (object sender, EventArgs e)
        {
            // Marca ou Desmarca todos na caixa de Gerar.
            if (this._gridResumo.MouseRow == 0 & this._gridResumo.MouseCol == 6)
            {
                // A click on header row 0 of column 6 toggles every data row; the loop starts at 1
                // to skip the header. _flagSelecao true means the next header click checks all,
                // and it is then set to false.
                if (this._flagSelecao == true)
                {
                    // Seleciona Todos.
                    for (int contador = 1; contador < this._gridResumo.Rows.Count; contador++)
                    {
                        this._gridResumo.SetCellCheck (contador, 6, CheckEnum.Checked);
                    }
                    this._flagSelecao = false;
                }
                else
                {
                    // Desseleciona Todos.
                    for (int contador = 1; contador < this._gridResumo.Rows.Count; contador++)
                    {
                        this._gridResumo.SetCellCheck (contador, 6, CheckEnum.Unchecked);
                    }
                    this._flagSelecao = true;
                }
            }

            // Marca ou Desmarca todos na caixa de Enviar.
            if (this._gridResumo.MouseRow == 0 & this._gridResumo.MouseCol == 9)
            {
                // Column 9 uses the same _flagSelecao as column 6, so a header click on one column
                // decides whether the next header click on the other checks or unchecks.
                if (this._flagSelecao == true)
                {
                    // Seleciona Todos.
                    for (int contador = 1; contador < this._gridResumo.Rows.Count; contador++)
                    {
                        this._gridResumo.SetCellCheck (contador, 9, CheckEnum.Checked);
                    }
                    this._flagSelecao = false;
                }
                else
                {
                    // Desseleciona Todos.
                    for (int contador = 1; contador < this._gridResumo.Rows.Count; contador++)
                    {
                        this._gridResumo.SetCellCheck (contador, 9, CheckEnum.Unchecked);
                    }
                    this._flagSelecao = true;
                }
            }
        }

        /// <summary>
        /// Método que retorna os dados do Certificado caso o mesmo seja Válido , bem como se pertence a esta empresa.
        /// </summary>
        /// <param name="pNome">Nome do Certificado Digital.</param>
        /// <param name="pCNPJ">CNPJ da empresa que irá utilizar o Certificado Digital.</param>
        /// <returns>Nome do Certificado que deverá ser utilizado para assinar o XML.</returns> 
        private string nomeCertificado (string pNome, string pCNPJ)
        {
            string strDataCertificado = string.Empty;
            string strNomeCertificado = string.Empty;
            string strCNPJCertificado = string.Empty;
            string strSituacaoCertificado = string.Empty;
            string strCNPJEmpresa = string.Empty;
            string strCaminhoCertificado = string.Empty;
            string strCertificadoA3SUAL = string.Empty;
            // Holds the outcome of the last pass of the loop and decides whether the name is saved
            // to the database.
            bool flagCertificado = true;

            DialogResult resposta;

            // Verifica se o Certificado informado pertence a esta empresa.
            do
            {
                // Reset on every pass so that a valid certificate, which shows no dialog, leaves
                // the loop; the loop repeats only while the user answers Yes.
                resposta = DialogResult.No;

                // All values are passed by ref and filled by the library call, including pNome,
                // which can be replaced. On a retry pNome is empty, because the branches below
                // clear it.
                int codigoRetorno = util2G.PegaDadosCertificado (ref pNome, ref strDataCertificado, ref strNomeCertificado, ref strCNPJCertificado, ref strSituacaoCertificado,
                    ref strCNPJEmpresa, ref strCaminhoCertificado, ref strCertificadoA3SUAL);

                // Return codes of 6004 or more are treated as an invalid certificate; the text
                // returned in strDataCertificado is shown, followed by the question about choosing
                // another certificate.
                if (codigoRetorno >= 6004)
                {
                    resposta = MessageBox.Show (
                        strDataCertificado + "." + Environment.NewLine + NFe_Util_2G.Idioma._Padrao.RetornaFrase ("Deseja selecionar um novo Certificado?"),
                        NFe_Util_2G.Idioma._Padrao.RetornaFrase ("NFe Belvebex"), MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button2);

                    // If the user answers No, the loop ends with the flag false and pNome empty,
                    // so nothing is written to the database and an empty name is returned.
                    flagCertificado = false;
                    // Se o Certificado não for valido ou não pertencer a esta empresa, então troca o valor da variavel para buscar um novo certificado no abrirForm.
                    pNome = string.Empty;
                }
                else if (strCNPJCertificado.Substring (0, 8) != pCNPJ.Substring (0, 8))
                {
                    // Only the first eight characters of the two CNPJs are compared, which is the
                    // part that identifies the company regardless of the branch. Both strings must
                    // have at least eight characters, or Substring throws
                    // ArgumentOutOfRangeException.
                    resposta = MessageBox.Show (
                        NFe_Util_2G.Idioma._Padrao.RetornaFrase ("Este Certificado não pertence a esta empresa.") + Environment.NewLine 
                        + NFe_Util_2G.Idioma._Padrao.RetornaFrase ("Deseja selecionar um novo Certificado?"), NFe_Util_2G.Idioma._Padrao.RetornaFrase ("NFe Belvebex"),
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);

                    flagCertificado = false;
                    // Se o Certificado não for valido ou não pertencer a esta empresa, então troca o valor da variavel para buscar um novo certificado no abrirForm.
                    pNome = string.Empty;
                }
                else
                {
                    // Se o certificado for válido e pertencer a esta empresa a variável pNome deve conter o caminho do certificado da empresa.
                    flagCertificado = true;
                }
            }
            while (resposta == DialogResult.Yes);

            // Tudo Ocorreu conforme o esperado, Atualiza o caminho do Certificado Digital para essa empresa.
            if (flagCertificado == true)
            {
                OracleConnection conexaoNomeCertificado = Classe.ConexaoBanco ();
                string sqlComRetorno;

                // Instrução SQL de Atualização.
                sqlComRetorno = "UPDATE sist_empresa SET nfe_certificado = '" + (pNome ?? string.Empty).Replace ("'", "''") + "' WHERE empresa = " + _empresa + " AND filial = " + _filial;

                // Single quotes in the name are doubled before it is placed in the UPDATE, and a
                // null name is written as an empty string. ExecutaDML reports success as a
                // boolean.
                bool deuCerto = Classe.ExecutaDML (conexaoNomeCertificado, sqlComRetorno);

                if (deuCerto  == false)
                {
                    // The message includes the full SQL statement that failed.
                    MessageBox.Show (NFe_Util_2G.Idioma._Padrao.RetornaFrase ("Não foi possível realizar a atualização do Certificado no Banco de Dados da Empresa:") + " " +
                        sqlComRetorno, NFe_Util_2G.Idioma._Padrao.RetornaFrase ("NFe Belvebex"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                }
            }

            // Set from the last library call whether or not the certificate was accepted.
            _titularCertificado = strNomeCertificado;

            // Retorna o Caminho do Certificado Válido da Empresa que está sendo acessado.
            return pNome;
        }

        /// <summary>
        /// Cria a grade de exibição das Notas Fiscais que serão criadas xml de envio para a SEFAz. 
        /// </summary>
        private void montaGradeResumo ()
        {
            // Destroi o grid.
            try
            {
                // The previous grid is disposed before a new one is built; the empty catch covers
                // a grid that is still null.
                _gridResumo.Dispose ();
            }
            catch
            {
            }

            // The print, DANFE XML, PDF and e-mail buttons are enabled whenever the grid is
            // rebuilt.
            btImprimir.Enabled = true;
            btXMLDanfe.Enabled = true;
            btGerarPDFlote.Enabled = true;
            btEnviarEmail.Enabled = true;

            // A new grid is created on each call, so the Click handler attached below is wired to
            // this instance only.
            _gridResumo = new C1.Win.C1FlexGrid.C1FlexGrid ();
            this._gridResumo.Size = new System.Drawing.Size (400, 200);
            // With Dock set to Fill, the grid takes the panel's size and the fixed Size above has
            // no visible effect.
            this._gridResumo.Dock = System.Windows.Forms.DockStyle.Fill;

            this._gridResumo.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            this._gridResumo.Styles.Alternate.BackColor = System.Windows.Forms.ProfessionalColors.ToolStripGradientMiddle;
            this._gridResumo.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid;
            this._gridResumo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row;
            // Ten columns, with only the header row and no fixed columns. Row 0 is the header that
            // _gridResumo_Click tests, and data rows are added from index 1.
            this._gridResumo.Cols.Count = 10;
            this._gridResumo.Rows.Count = 1;
            this._gridResumo.Cols.Fixed = 0;
            this._gridResumo.Location = new System.Drawing.Point (0, 0);
            this._gridResumo.Cols [0].AllowEditing = false;
            this._gridResumo.Cols [0].AllowDragging = false;
            this._gridResumo.Cols [0].Width = 65;
            this._gridResumo.Cols [1].AllowEditing = false;
            this._gridResumo.Cols [1].AllowDragging = false;
            this._gridResumo.Cols [1].Width = 35;
            this._gridResumo.Cols [2].AllowEditing = false;
            this._gridResumo.Cols [2].AllowDragging = false;
            this._gridResumo.Cols [2].Width = 280;
            this._gridResumo.Cols [3].AllowEditing = false;
            this._gridResumo.Cols [3].AllowDragging = false;
            this._gridResumo.Cols [3].Width = 75;
            this._gridResumo.Cols [4].AllowEditing = false;
            this._gridResumo.Cols [4].AllowDragging = true;
            this._gridResumo.Cols [4].Width = 280;
            // Only the observation column, the Danfe check column 6 and, in the boleto layout,
            // column 9 accept edits; the other columns are read only.
            this._gridResumo.Cols [5].AllowEditing = true;
            this._gridResumo.Cols [5].AllowDragging = false;
            this._gridResumo.Cols [5].Width = 320;
            this._gridResumo.Cols [6].AllowEditing = true;
            this._gridResumo.Cols [6].AllowSorting = false;
            this._gridResumo.Cols [6].AllowDragging = false;
            this._gridResumo.Cols [6].Width = 50;
            this._gridResumo.Cols [7].AllowEditing = false;
            this._gridResumo.Cols [7].AllowDragging = false;
            // Column 7 is always hidden; it keeps the printed state with the row.
            this._gridResumo.Cols [7].Visible = false;
            this._gridResumo.Cols [7].Width = 80;

            // Visualização do usuário da empresa de Boleto Itaú (3000).
            if (_permiteUsoBoleto3000 == "S")
            {
                this._gridResumo.Cols [8].AllowEditing = false;
                this._gridResumo.Cols [8].AllowDragging = false;
                this._gridResumo.Cols [8].Width = 100;
                this._gridResumo.Cols [9].AllowEditing = true;
                this._gridResumo.Cols [9].AllowSorting = false;
                this._gridResumo.Cols [9].AllowDragging = false;
                this._gridResumo.Cols [9].Width = 50;

                this._gridResumo.Cols [0].Caption = "Nota";
                this._gridResumo.Cols [1].Caption = "Série";
                this._gridResumo.Cols [2].Caption = "Cliente";
                this._gridResumo.Cols [3].Caption = "Data Emissão";
                this._gridResumo.Cols [4].Caption = "Chave NFe";
                this._gridResumo.Cols [5].Caption = "Observação";
                this._gridResumo.Cols [6].Caption = "Danfe";
                this._gridResumo.Cols[7].Caption = "impressa";
                this._gridResumo.Cols [8].Caption = "Título padrão";
                this._gridResumo.Cols [9].Caption = "Boleto";
            }
            else
            {
                this._gridResumo.Cols [0].Caption = "Nota";
                this._gridResumo.Cols [1].Caption = "Série";
                this._gridResumo.Cols [2].Caption = "Cliente";
                this._gridResumo.Cols [3].Caption = "Data Emissão";
                this._gridResumo.Cols [4].Caption = "Chave NFe";
                this._gridResumo.Cols [5].Caption = "Observação";
                this._gridResumo.Cols [6].Caption = "Danfe";
                this._gridResumo.Cols [7].Caption = "impressa";
                this._gridResumo.Cols [8].Caption = "Título padrão";
                this._gridResumo.Cols [9].Caption = "Boleto";

                // Oculta as colunas que não são utilizadas pelo cliente sem o Boleto Itaú.
                this._gridResumo.Cols [8].Visible = false;
                this._gridResumo.Cols [9].Visible = false;
            }

            // Places the cursor on the header's first cell so that no data row starts out
            // selected.
            this._gridResumo.Select (0, 0);

            this._gridResumo.Click += new System.EventHandler (this._gridResumo_Click);
            // The grid becomes visible only when it is added to the summary panel.
            this.painelResumoNFeLote.Controls.Add (this._gridResumo);

        }

        /// <summary>
        /// Writes the XML text to a file whose path is returned to the caller. _pastaNFE must end
        /// with a path separator, and the ErroXML folder must exist, or FileStream throws
        /// DirectoryNotFoundException.
        /// </summary>
        private string criaArquivo (string pNotaSerie, string pXmlNfe)
        {
            // Example: lot 12 and note "345-1" give the path _pastaNFE +
            // ErroXML\Lote-12-Nota-345-1.xml.
            string caminhoNotaFiscalNome = this._pastaNFE + @"ErroXML\" + "Lote-" + this._idLote + "-Nota-" + pNotaSerie + ".xml";

            // FileMode.Append creates the file if needed and otherwise writes after its current
            // content, so a second call for the same lot and note adds to the existing file.
            FileStream stream = new FileStream (caminhoNotaFiscalNome, FileMode.Append);
            StreamWriter gravador = new StreamWriter (stream, System.Text.Encoding.UTF8);
            gravador.Write (pXmlNfe);
            gravador.Flush ();
            // Closing the writer also closes the stream it wraps, so the stream is already closed
            // when stream.Close runs.
            gravador.Close ();
            stream.Close ();

            return caminhoNotaFiscalNome;
        }
    }
}
