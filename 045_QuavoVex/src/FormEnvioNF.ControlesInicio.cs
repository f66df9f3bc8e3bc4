/*
 * Drives the sending of MDF-e manifests. The constructor builds the menu, summary and e-mail
 * panels and wires the buttons. Load reads -s, -u, -e and -f, and closes the form when any of them
 * is empty. It then reads the branch's NF-e settings through pkgNFE.NFE_SERVER, resolves the XML
 * folder and calls intervaloNotas, which fills the range of pending manifests and enables sending.
 * enviaLote writes one manifest's XML into that folder, using the series and environment those
 * steps set, and reports problems to _formErroNF; nomeCertificado checks a certificate against the
 * issuer's CNPJ.
 */
using System;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1Input;

namespace QuavoVex
{
    /// <summary>
    /// The MDF-e sender: its controls, the start that reads the arguments of its NF-e twin (-s
    /// session, -u user, -e company, -f branch, all required), the range of manifests still to
    /// send, and the manifest's XML that MDFe_Util sends.
    /// </summary>
    public partial class FormEnvioNF : Form
    {
        /// <summary>
        /// Database access for the session given by -s; Load sets Sessao and builds the connection
        /// string before any query.
        /// </summary>
        private readonly ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private readonly MDFe_Util.Util mUtil = new MDFe_Util.Util();
        /// <summary>
        /// Reads certificate data for nomeCertificado.
        /// </summary>
        private readonly NFe_Util_2G.Util util2G = new NFe_Util_2G.Util();
        /// <summary>
        /// enviaLote sends its error rows here through dadosGradeResumo.
        /// </summary>
        private FormErroNF _formErroNF;
        private C1FlexGrid _gridResumo;
        private C1FlexGrid gridEmail = new C1FlexGrid();
        /// <summary>
        /// The raw argument values; Load fills them from -s, -u, -e and -f and stops while any of
        /// them is empty.
        /// </summary>
        private string _sessaoAmbiente = "";
        private string _usuarioAmbiente = "";
        private string _empresaAmbiente = "";
        private string _filialAmbiente = "";
        private int _empresa;
        private int _filial;
        /// <summary>
        /// 2 is the default until Load reads the branch's setting; the title gets the TESTES label
        /// when the value is 2.
        /// </summary>
        private int _tipoAmbiente = 2;
        /// <summary>
        /// First pending manifest plus 49, the last number a lot of 50 can reach; a first manifest
        /// of 120 gives 169.
        /// </summary>
        private int _notaFinal;
        /// <summary>
        /// Series of the pending range, also used as a filter in enviaLote's query.
        /// </summary>
        private string _numeroSerie = string.Empty;
        private string _nomeCertificadoEmpresa = "";
        /// <summary>
        /// Default web-service code, kept until Load reads the branch's setting.
        /// </summary>
        private string _siglaWS = "SVRS";
        private string _proxy = "";
        private string _usuario = "";
        private string _senha = "";
        private string _licenca_bibl_mdfe = "";
        private string _pastaNFE = "";
        /// <summary>
        /// Key of the last manifest enviaLote wrote; it also names the XML file.
        /// </summary>
        private string _chaveNFE = string.Empty;
        private string emi_CNPJ = "";
        /// <summary>
        /// Set true by enviaLote when a manifest cannot be written.
        /// </summary>
        private bool _flagErroNota;

        private readonly Panel painelMenuNFeLote = new Panel { Dock = DockStyle.Top, Height = 70 };
        private readonly Panel painelResumoNFeLote = new Panel { Dock = DockStyle.Fill };
        private readonly Panel panelResumoEmail = new Panel { Dock = DockStyle.Fill, Visible = false };
        /// <summary>
        /// The start of the range comes from the database and is read-only, while the end can be
        /// typed.
        /// </summary>
        private readonly TextBox txtNFinicial = new TextBox { Left = 10, Top = 10, Width = 80, Enabled = false };
        private readonly TextBox txtNFfinal = new TextBox { Left = 100, Top = 10, Width = 80 };
        private readonly TextBox txtSerieLote = new TextBox { Left = 190, Top = 10, Width = 40, Enabled = false };
        private readonly C1Button btGerarNFeLote = new C1Button { Text = "Enviar Lote", Left = 240, Top = 8, Width = 100 };
        private readonly C1Button btNovoLote = new C1Button { Text = "Novo Lote", Left = 350, Top = 8, Width = 100 };
        private readonly C1Button btConsultaLote = new C1Button { Text = "Consultar", Left = 460, Top = 8, Width = 100 };
        private readonly C1Button btGerarXMLCancelamento = new C1Button { Text = "XML de Cancelamento", Left = 570, Top = 8, Width = 150 };
        private readonly C1Button btImprimir = new C1Button { Text = "Imprimir", Left = 240, Top = 38, Width = 100, Enabled = false };
        private readonly C1Button btXMLDanfe = new C1Button { Text = "XML Damdfe", Left = 350, Top = 38, Width = 100, Enabled = false };
        private readonly C1Button btGerarPDFlote = new C1Button { Text = "Gerar PDF", Left = 460, Top = 38, Width = 100, Enabled = false };
        private readonly C1Button btFecharResumoEmail = new C1Button { Text = "Fechar", Dock = DockStyle.Bottom };
        private readonly C1.Win.C1BarCode.C1BarCode codBarraLote = new C1.Win.C1BarCode.C1BarCode { Visible = false };
        private readonly PictureBox ImgBarra = new PictureBox { Left = 730, Top = 8, Width = 200, Height = 50 };

        /// <summary>
        /// Builds the controls in code. WinForms docks controls in reverse order of the collection,
        /// so the menu panel, added last, takes the top 70 pixels before the Fill panels share the
        /// rest.
        /// </summary>
        public FormEnvioNF()
        {
            Text = "MDFe Belvebex";
            Size = new Size(1000, 600);
            painelMenuNFeLote.Controls.AddRange(new Control[] { txtNFinicial, txtNFfinal, txtSerieLote, btGerarNFeLote, btNovoLote, btConsultaLote,
                btGerarXMLCancelamento, btImprimir, btXMLDanfe, btGerarPDFlote, codBarraLote, ImgBarra });
            panelResumoEmail.Controls.Add(btFecharResumoEmail);
            Controls.AddRange(new Control[] { painelResumoNFeLote, panelResumoEmail, painelMenuNFeLote });
            btGerarNFeLote.Click += btGerarNFeLote_Click;
            btNovoLote.Click += btNovoLote_Click;
            btConsultaLote.Click += btConsultaLote_Click;
            btGerarXMLCancelamento.Click += btGerarXMLCancelamento_Click;
            btFecharResumoEmail.Click += btFecharResumoEmail_Click;
            txtNFfinal.KeyPress += txtNFfinal_KeyPress;
            // Arguments and the database are read only when the form loads, so constructing the
            // form touches neither.
            Load += FormEnvioNF_Load;
        }

        private void FormEnvioNF_Load(object sender, EventArgs e)
        {
            // Each argument is matched by its two-letter prefix and the rest is kept, so -s4321
            // gives session "4321"; if a prefix repeats, the last value wins.
            foreach (string argumento in Environment.GetCommandLineArgs())
            {
                if (argumento.StartsWith("-s"))
                    _sessaoAmbiente = argumento.Substring(2);
                else if (argumento.StartsWith("-u"))
                    _usuarioAmbiente = argumento.Substring(2);
                else if (argumento.StartsWith("-e"))
                    _empresaAmbiente = argumento.Substring(2);
                else if (argumento.StartsWith("-f"))
                    _filialAmbiente = argumento.Substring(2);
            }
            // All four values must be non-empty; otherwise the error is shown and the form closes
            // before any database access.
            if (_sessaoAmbiente.Length < 1 || _usuarioAmbiente.Length < 1 || _empresaAmbiente.Length < 1 || _filialAmbiente.Length < 1)
            {
                MessageBox.Show("Houve Violação nos Parâmetros.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                Close();
                return;
            }
            try
            {
                // A non-numeric -e or -f throws here and goes to the catch, which shows the
                // message and leaves the form open.
                _empresa = Convert.ToInt32(_empresaAmbiente);
                _filial = Convert.ToInt32(_filialAmbiente);
                Classe.Sessao = _sessaoAmbiente;
                Classe.ConexaoString();
                // Oracle's || joins "Empresa: " with the company's trade name for the title.
                Text += "     " + Classe.DBRetornaValor("select 'Empresa: '||fantasia from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
                OracleConnection conexao = Classe.ConexaoBanco();
                // Stored procedure that returns the branch's NF-e settings through the output
                // cursor cur_nfe.
                OracleCommand comando = Classe.ConexaoComando("pkgNFE.NFE_SERVER");
                comando.Connection = conexao;
                comando.CommandType = CommandType.StoredProcedure;
                comando.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                comando.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                comando.Parameters.Add("cur_nfe", OracleType.Cursor).Direction = ParameterDirection.Output;
                conexao.Open();
                OracleDataReader leitor = comando.ExecuteReader();
                // Each row overwrites the settings, so with several rows the last wins; with none
                // the defaults stay, including environment 2.
                while (leitor.Read())
                {
                    _tipoAmbiente = Convert.ToInt32(leitor["nfe_tipo_ambiente"].ToString());
                    _nomeCertificadoEmpresa = leitor["nfe_certificado"].ToString();
                    _siglaWS = leitor["nfe_sigla_ws"].ToString();
                    _proxy = leitor["nfe_proxy"].ToString();
                    _usuario = leitor["nfe_usuario_proxy"].ToString();
                    _senha = leitor["nfe_senha_proxy"].ToString();
                    _licenca_bibl_mdfe = leitor["nfe_licenca_biblioteca"].ToString();
                }
                conexao.Close();
                if (_tipoAmbiente == 2)
                    Text += "     Ambiente: TESTES.";
            }
            catch (Exception erro)
            {
                // Returning here skips the folder and the range, so no pending manifests are
                // loaded.
                MessageBox.Show("Não foi possível executar o programa MDFe.\n\n" + erro.Message, "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            // An empty folder setting falls back to c:\Belvebex\NFe\, and a trailing backslash is
            // added so names can be appended directly: D:\xml becomes D:\xml\.
            _pastaNFE = Classe.DBRetornaValor("select pasta_xml_nfe from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            if (_pastaNFE.Length < 1)
                _pastaNFE = "c:\\Belvebex\\NFe\\";
            if (!_pastaNFE.EndsWith("\\"))
                _pastaNFE += "\\";
            // The range is loaded only after the session, company, branch and folder are set.
            intervaloNotas();
        }

        /// <summary>
        /// The manifests not yet authorised: the first one starts the range, a lot reaches at most
        /// 50 manifests from it.
        /// </summary>
        private void intervaloNotas()
        {
            // Clearing the boxes first means a failed or empty query leaves them blank.
            txtNFinicial.Text = txtNFfinal.Text = txtSerieLote.Text = "";
            OracleConnection conexao = Classe.ConexaoBanco();
            // min and max are turned into text so an absent range reads as empty; only
            // unauthorised manifests with situacao 0 count, and the series is the smallest among
            // them.
            OracleCommand comando = Classe.ConexaoComando("select to_char(min(manifesto)) inicial, to_char(max(manifesto)) final, min(serie) serie " +
                "from coml_mdfe where empresa = :empresa and filial = :filial and nvl(mdfe_autorizada, 'N') = 'N' and situacao = 0");
            comando.Connection = conexao;
            comando.Parameters.Add("empresa", OracleType.Number).Value = _empresa;
            comando.Parameters.Add("filial", OracleType.Number).Value = _filial;
            try
            {
                conexao.Open();
                OracleDataReader leitor = comando.ExecuteReader();
                // An aggregate query returns one row even when nothing matches, so emptiness is
                // judged by the inicial text rather than by Read.
                if (leitor.Read() && leitor["inicial"].ToString() != "")
                {
                    txtNFinicial.Text = leitor["inicial"].ToString();
                    txtNFfinal.Text = leitor["final"].ToString();
                    _numeroSerie = txtSerieLote.Text = leitor["serie"].ToString();
                    // The lot may reach 49 past the first: inicial 120 gives _notaFinal 169, while
                    // txtNFfinal shows the highest pending number, which may be above or below
                    // that.
                    _notaFinal = Convert.ToInt32(txtNFinicial.Text) + 49;
                    btGerarNFeLote.Enabled = true;
                }
                else
                {
                    MessageBox.Show("Não existem Manifestos a serem enviados.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    btGerarNFeLote.Enabled = false;
                }
            }
            finally
            {
                // Closing in finally keeps a failed query from leaving the connection open.
                conexao.Close();
            }
        }

        /// <summary>The summary of the manifests sent: number, series, issue, key, selection, printed.</summary>
        private void montaGradeResumo()
        {
            // Disposing the previous grid also removes it from the panel, so repeated calls do not
            // stack grids.
            _gridResumo?.Dispose();
            _gridResumo = new C1FlexGrid { Dock = DockStyle.Fill };
            // Six columns and no fixed column; the single row is the header, with captions set at
            // indexes 0 to 5.
            _gridResumo.Cols.Count = 6;
            _gridResumo.Rows.Count = 1;
            _gridResumo.Cols.Fixed = 0;
            _gridResumo.Cols[0].Caption = "Manifesto";
            _gridResumo.Cols[1].Caption = "Série";
            _gridResumo.Cols[2].Caption = "Data Emissão";
            _gridResumo.Cols[3].Caption = "Chave MDFe";
            _gridResumo.Cols[4].Caption = "Selecionar";
            _gridResumo.Cols[5].Caption = "Impressa";
            painelResumoNFeLote.Controls.Add(_gridResumo);
        }

        /// <summary>
        /// Writes the manifest's XML (its key, identification and issuer) to the NF-e folder and
        /// returns the file's name; a manifest without its key or issuer is listed among the errors.
        /// </summary>
        private string enviaLote(int manifesto)
        {
            OracleConnection conexao = Classe.ConexaoBanco();
            // Joins the manifest with its branch's registration to get the issuer's CNPJ and name.
            OracleCommand comando = Classe.ConexaoComando("select m.chave_mdfe, m.serie, m.emissao, e.cnpj, e.razao_social from coml_mdfe m, sist_empresa e " +
                "where e.empresa = m.empresa and e.filial = m.filial and m.empresa = :empresa and m.filial = :filial and m.manifesto = :manifesto and m.serie = :serie");
            comando.Connection = conexao;
            comando.Parameters.Add("empresa", OracleType.Number).Value = _empresa;
            comando.Parameters.Add("filial", OracleType.Number).Value = _filial;
            comando.Parameters.Add("manifesto", OracleType.Number).Value = manifesto;
            // The series read by intervaloNotas, so a manifest of another series is not found.
            comando.Parameters.Add("serie", OracleType.VarChar).Value = _numeroSerie;
            try
            {
                conexao.Open();
                OracleDataReader leitor = comando.ExecuteReader();
                // No row, a key that is not 44 characters long, or an empty CNPJ is logged as one
                // error, and an empty name is returned instead of a file.
                if (!leitor.Read() || leitor["chave_mdfe"].ToString().Length != 44 || leitor["cnpj"].ToString() == "")
                {
                    _flagErroNota = true;
                    _formErroNF.dadosGradeResumo(manifesto, _numeroSerie, "Dados do manifesto", "Manifesto sem chave de acesso ou emitente", "");
                    return "";
                }
                _chaveNFE = leitor["chave_mdfe"].ToString();
                emi_CNPJ = leitor["cnpj"].ToString();
                // cUF is the first two characters of the key, tpAmb is the environment read in
                // Load, the emission time carries its offset, and the company name is escaped for
                // XML.
                string xml = "<?xml version=\"1.0\" encoding=\"UTF-8\"?><MDFe xmlns=\"http://www.portalfiscal.inf.br/mdfe\"><infMDFe Id=\"MDFe" + _chaveNFE +
                             "\" versao=\"3.00\"><ide><cUF>" + _chaveNFE.Substring(0, 2) + "</cUF><tpAmb>" + _tipoAmbiente + "</tpAmb><mod>58</mod><serie>" +
                             leitor["serie"] + "</serie><nMDF>" + manifesto + "</nMDF><dhEmi>" + Convert.ToDateTime(leitor["emissao"]).ToString("yyyy-MM-ddTHH:mm:sszzz") +
                             "</dhEmi></ide><emit><CNPJ>" + emi_CNPJ + "</CNPJ><xNome>" + System.Security.SecurityElement.Escape(leitor["razao_social"].ToString()) +
                             "</xNome></emit></infMDFe></MDFe>";
                // Named after the key with the suffix -mdfe.xml in the folder resolved in Load;
                // WriteAllText replaces any earlier copy.
                string arquivo = _pastaNFE + _chaveNFE + "-mdfe.xml";
                File.WriteAllText(arquivo, xml);
                return arquivo;
            }
            catch (Exception erro)
            {
                // Any failure while reading or writing is recorded the same way, with the
                // exception's text.
                _flagErroNota = true;
                _formErroNF.dadosGradeResumo(manifesto, _numeroSerie, "Dados do manifesto", erro.Message, "");
                return "";
            }
            finally
            {
                conexao.Close();
            }
        }

        /// <summary>The certificate named, where it is valid and belongs to the issuer's CNPJ; else empty.</summary>
        private string nomeCertificado(string pNome, string pCNPJ)
        {
            string status = "", titular = "", cnpj = "", inicio = "", fim = "", hash = "", serie = "";
            // PegaDadosCertificado fills the values passed by ref; a return of 6004 or more counts
            // as failure, and its status text is shown.
            if (util2G.PegaDadosCertificado(ref pNome, ref status, ref titular, ref cnpj, ref inicio, ref fim, ref hash, ref serie) >= 6004)
            {
                MessageBox.Show(status, "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return string.Empty;
            }
            // Only the first eight digits, the CNPJ root, are compared, so 12345678000100 and
            // 12345678000290 match; any CNPJ shorter than eight characters is rejected.
            if (cnpj.Length < 8 || pCNPJ.Length < 8 || cnpj.Substring(0, 8) != pCNPJ.Substring(0, 8))
            {
                MessageBox.Show("Este Certificado não pertence a esta empresa.", "MDFe Belvebex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return string.Empty;
            }
            // pNome is returned as it stands after the ref call.
            return pNome;
        }
    }
}
