/*
 * Finds a customer's receivable titles and produces payment slips (boletos) for the ones the user
 * checks in a grid. Load reads session values and parameters, fills the combos and loads the
 * selected bank account. BuscarCliente picks a filter (filtro with bound valorFiltro), shows the
 * customer, and AlimentarTitulo reuses the same filter to fill the grid. ImprimeBoleto walks the
 * checked rows and confirms each account through ChecarTituloBanco. For bank code 41 it opens a
 * web link per title; for the other listed codes it calls a stored procedure, then ChamarImpressao
 * reloads the titles, restores the checks from a snapshot, writes barcode images under one lot and
 * runs the report. The shared DataSet ds carries the "cliente", "titulos" and "conta" tables
 * between these steps, and ImprimeBackground runs the same chain without user input.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Drawing.Imaging;
using System.IO;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormBoleto : Form
    {
        /// <summary>
        /// Single shared instance handed out by Default. It is cleared when that form closes, so
        /// the next access builds a new one.
        /// </summary>
        private static FormBoleto defaultInstance;
        /// <summary>
        /// Helper used here for connections, single-value queries, grid creation, the install path
        /// and report runs. Its Sessao is copied in IniciaVariaveis.
        /// </summary>
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        private ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        private C1.Win.C1TrueDBGrid.C1TrueDBGrid c1TDBGridTitulo;
        /// <summary>
        /// Holds the "cliente", "titulos" and "conta" tables filled by the query methods. "conta"
        /// is also the data source of the bank logo picture set in Load.
        /// </summary>
        private DataSet ds = new DataSet();
        /// <summary>
        /// Snapshot of ds taken in ImprimeBoleto before ChamarImpressao reloads the titles.
        /// Rows.Find on its "titulos" table works because DataSet.Copy keeps the primary key that
        /// AlimentarTitulo sets on titulo.
        /// </summary>
        private DataSet dsCopia = new DataSet();
        public string Sessao = "";
        public string tituloPrograma = "";
        public string StringConexao = "";
        /// <summary>
        /// tituloPadrao, tituloAvulso and _notaFiscal are the filter inputs BuscarCliente checks in
        /// that order. The first two come from text boxes on Consultar. A caller sets them before
        /// ImprimeBackground.
        /// </summary>
        public string tituloPadrao = "";
        public string tituloAvulso = "";
        public string _notaFiscal = "";
        /// <summary>
        /// Style value passed to Classe.CriaGrade when the grid is built. The combos use the
        /// connection form's own MeuEstilo instead.
        /// </summary>
        public decimal MeuEstilo = 1;
        public string _codigoUsuario = "";
        private string _codigoCedente = "";
        /// <summary>
        /// SQL fragment ending in the :p_filtro placeholder, with valorFiltro as its bound value.
        /// AlimentarTitulo appends the same fragment, so BuscarCliente must run first. Neither
        /// field is reset before a new search, so an earlier filter stays in effect when no new
        /// source is filled.
        /// </summary>
        private string filtro = "";
        private string valorFiltro = "";
        public int _empresa, _filial, _filialConta;
        public string localPDF = "";
        /// <summary>
        /// Literal written into the select as the first value of each title row. It is "0" for
        /// interactive use; ImprimeBackground sets "1" so every loaded title starts checked.
        /// </summary>
        private string marcado = "0";
        /// <summary>
        /// Lot identifier shared by all titles written in one print run. BuscarCliente empties it,
        /// and the first GravaCodigoBarras call creates it. The report, the e-mail recipient query
        /// and the PDF file name all use it.
        /// </summary>
        public string _loteBoleto = "";
        /// <summary>
        /// Instructions read from the account row. ChamarImpressao falls back to them when the
        /// instruction text boxes are empty.
        /// </summary>
        private string _instrucao1 = "";
        private string _instrucao2 = "";
        /// <summary>
        /// Set in ImprimeBoleto when at least one checked row passes ChecarTituloBanco. It gates
        /// ChamarImpressao and the e-mail question.
        /// </summary>
        private bool temTitulosAImprimir;
        /// <summary>
        /// When true, ChamarImpressao sends the report to the PDF file named in localPDF instead of
        /// the default destination.
        /// </summary>
        public bool gerarPDF;
        /// <summary>
        /// Fee read from the account row and passed to the report as p_taxa. A value that cannot be
        /// converted leaves the previous one.
        /// </summary>
        private double taxaBoletoBancario;
        /// <summary>
        /// Interest from parameter 204, editable in TxtJuros and passed to the report as p_juros.
        /// It is 0 when the value cannot be read or parsed.
        /// </summary>
        private double _juros;
        /// <summary>
        /// Value of parameter 808. When it is nonzero, Load selects it in the account combo.
        /// </summary>
        public int _contaPadrao;
        /// <summary>
        /// _contaCorrente is the account chosen in the combo; 0 means none is chosen.
        /// _ContaImprimir is set by ChecarTituloBanco.
        /// </summary>
        public int _contaCorrente, _ContaImprimir;
        private decimal carteiraComRegistro;
        private decimal carteiraSemRegistro;
        private decimal tipoLayoutConta;
        /// <summary>
        /// Account passed to the stored procedure for the current title. It is the title's own
        /// account when the title has one and a nosso número, otherwise the selected one.
        /// ChecarTituloBanco can replace it when a transfer is accepted.
        /// </summary>
        public int _ContaTitulo;
        /// <summary>
        /// Decides whether the e-mail question is asked after printing. Load clears it for users
        /// without full access, btImprimir sets it again, and the e-mail pass clears it before
        /// generating the PDF.
        /// </summary>
        public bool controle2 = true;
        /// <summary>
        /// Display columns of the grid's first split, refreshed each time AlimentarTitulo binds the
        /// grid.
        /// </summary>
        private C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;

        public FormBoleto()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Creates the form on first use and hooks FormClosed, so callers reuse one window until it
        /// is closed.
        /// </summary>
        public static FormBoleto Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormBoleto();
                    defaultInstance.FormClosed += new FormClosedEventHandler(defaultInstance_FormClosed);
                }
                return defaultInstance;
            }
        }

        /// <summary>
        /// A closed form is disposed and cannot be shown again, so dropping the reference makes
        /// Default build a fresh one.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        /// <summary>
        /// Reads the session context from the two global forms, prepares the grid and parameters,
        /// fills the combos, loads account data and applies the access rule for restricted users.
        /// </summary>
        private void FormBoleto_Load(object sender, EventArgs e)
        {
            try
            {
                // Any failure here is ignored, leaving the fields at their initial empty strings
                // and zeros.
                StringConexao = Belvebex.Default.StringConexao;
                Sessao = BelvebexConecta.Default.Sessao;
                _empresa = BelvebexConecta.Default.CodigoEmpresa;
                _filial = BelvebexConecta.Default.CodigoFilial;
                _codigoUsuario = BelvebexConecta.Default.CodigoUsuario;
                tituloPrograma = Belvebex.Default.DescricaoPrograma;
            }
            catch
            {
            }

            // Must run before TxtJuros and the default account below, because it loads _juros and
            // _contaPadrao.
            IniciaVariaveis();
            // The branch used to join the bank account table when titles are loaded.
            _filialConta = _filial;
            ComboBelvebex.ComboCliente(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbCliente, false);
            ComboBelvebex.ComboContaCorrente(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbContaCorrente, false);
            // Runs before the logo binding so that the "conta" table exists in ds. Fill creates
            // the table with its columns even when the current _contaCorrente matches no row.
            DadosDaConta();
            FiguraBanco.DataSource = ds.Tables["conta"];
            FiguraBanco.DataField = "logomarca";
            TxtJuros.Text = _juros.ToString();

            //CONTROLE DE PROGRAMA PARA VENDEDOR
            string _telePrev;
            // Reads the user's full-access flag. A failed query counts as "N".
            string sql4 = "select acesso_completo from sist_usuario where codigo = " + _codigoUsuario;
            try
            {
                _telePrev = Convert.ToString(Classe.DBRetornaValor(sql4));
            }
            catch
            {
                _telePrev = "N";
            }
            // Only the exact value "N" restricts the user; an empty or any other value gives full
            // access. A restricted user has the customer combo fixed to the connection's
            // conveniada code and is not asked about e-mail.
            if (_telePrev == "N")
            {
                cbCliente.SelectedValue = BelvebexConecta.Default.CodigoConveniada.ToString();
                cbCliente.Enabled = false;
                controle2 = false;
            }
            try
            {
                // Zero means parameter 808 was missing or unreadable. Any error while setting the
                // combo value is ignored.
                if (_contaPadrao != 0)
                {
                    cbContaCorrente.SelectedValue = _contaPadrao.ToString();
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Copies the session into Classe, sets the window title, builds the title grid inside
        /// GPVencto with its edit guard, and reads the interest (parameter 204) and default account
        /// (parameter 808). Load and ImprimeBackground both call it.
        /// </summary>
        public void IniciaVariaveis()
        {
            Classe.Sessao = Sessao;
            string Sql;
            // Gives text such as "Name(1/2)" for company 1, branch 2, appended to the program
            // title.
            string _titulo = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
            this.Text = tituloPrograma + " - " + _titulo;
            //gera grade
            c1TDBGridTitulo = Classe.CriaGrade(MeuEstilo);
            GPVencto.Controls.Add(c1TDBGridTitulo);
            c1TDBGridTitulo.BeforeColEdit += new C1.Win.C1TrueDBGrid.BeforeColEditEventHandler(c1TDBGridTitulo_BeforeColEdit);
            // The value comes back as text formatted by TO_CHAR. Any conversion error below sets
            // the interest to 0.
            Sql = "select TO_CHAR(F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 204),'999G999D00') from dual ";
            try
            {
                _juros = Convert.ToDouble(Classe.DBRetornaValor(Sql));
            }
            catch
            {
                _juros = 0.00;
            }
            //CARREGA CONTA PADRAO
            Sql = "select F_SIST_VALOR_PARAMETRO(" + _empresa + ", " + _filial + ", 808) from dual ";
            try
            {
                _contaPadrao = Convert.ToInt32(Classe.DBRetornaValor(Sql));
            }
            catch
            {
                _contaPadrao = 0;
            }
        }

        /// <summary>
        /// Clears the customer fields, chooses a filter, shows one matching customer and then loads
        /// the titles. Returns true only when a customer row was found and AlimentarTitulo
        /// succeeded; otherwise it shows a message.
        /// </summary>
        private bool BuscarCliente()
        {
            _loteBoleto = "";
            OracleConnection cn = Classe.ConexaoBanco();
            string Sql = "";
            bool controle = false;
            TxtCodigoCliente.Text = "";
            TxtBairro.Text = "";
            TxtCEP.Text = "";
            TxtCidade.Text = "";
            TxtComplemento.Text = "";
            TxtNomeCliente.Text = "";
            TxtNumero.Text = "";
            TxtRua.Text = "";
            // The first non-empty source wins, in this order: title, standalone title, invoice
            // number.
            if (tituloPadrao.Length > 0)
            {
                valorFiltro = tituloPadrao;
                filtro = " and a.titulo_padrao = :p_filtro";
            }
            else if (tituloAvulso.Length > 0)
            {
                valorFiltro = tituloAvulso;
                filtro = " and a.titulo = :p_filtro";
            }
            else if (_notaFiscal.Length > 0)
            {
                valorFiltro = _notaFiscal;
                filtro = " and a.nota_fiscal = :p_filtro";
            }
            //BUSCAR POR COMBO
            try
            {
                // A chosen customer in the combo overrides any filter above. A null SelectedValue
                // throws, and the catch leaves the earlier choice. The second branch also reads
                // SelectedValue, so free text alone does not change the filter.
                if (cbCliente.SelectedValue.ToString().Length > 0)
                {
                    valorFiltro = cbCliente.SelectedValue.ToString();
                    filtro = " and a.cliente = :p_filtro";
                }
                else if (cbCliente.Text.Length > 0)
                {
                    valorFiltro = cbCliente.SelectedValue.ToString();
                    filtro = " and a.cliente = :p_filtro";
                }
            }
            catch
            {
            }

            // A nonzero length counts as true.
            if (filtro.Length != 0)
            {
                // The outer joins (+) keep customers whose billing city or state is missing, and
                // only titles in the listed situations count. rownum = 1 returns one row even when
                // the filter matches several titles of the same customer, such as an invoice split
                // into three titles.
                Sql = "select b.codigo, f_sist_translate(b.nome) nome, f_sist_translate(b.ende_cob) ende_cob, " +
                      " b.numero_cob, f_sist_translate(b.bairro_cob) bairro_cob, c.descricao cidade, " +
                      " f_sist_translate(b.complemento_cob) complemento_cob, b.cep_cob, d.sigla uf_cob" +
                      " from crec_titulo a, v_coml_cliente b, sist_cidade c, sist_estado d " +
                      " where a.empresa = " + _empresa + filtro + " and a.cliente = b.codigo " +
                      " and b.cidade_cob = c.codigo(+) " +
                      " and c.estado = d.codigo(+) " +
                      " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11) " +
                      " and rownum = 1 ";

                try
                {
                    cn.Open();

                    //PREENCHE DATASET
                    OracleDataAdapter da_clientes = new OracleDataAdapter(Sql, cn);
                    // The same value is bound to :p_filtro, whichever column the filter names.
                    da_clientes.SelectCommand.Parameters.Add(new OracleParameter("p_filtro", valorFiltro));
                    da_clientes.Fill(ds, "cliente");
                    cn.Close();

                    // With no rows, controle stays false and the loop below does not run.
                    if (Convert.ToDecimal(ds.Tables["cliente"].Rows.Count.ToString()) == 0)
                    {
                        controle = false;
                    }

                    //atualizar campos do cliente
                    for (int y = 0; y <= ds.Tables["cliente"].Rows.Count - 1; y++)
                    {
                        TxtCodigoCliente.Text = ds.Tables["cliente"].Rows[y]["codigo"].ToString();
                        TxtBairro.Text = ds.Tables["cliente"].Rows[y]["bairro_cob"].ToString();
                        TxtCEP.Text = ds.Tables["cliente"].Rows[y]["cep_cob"].ToString();
                        TxtCidade.Text = ds.Tables["cliente"].Rows[y]["cidade"].ToString();
                        TxtComplemento.Text = ds.Tables["cliente"].Rows[y]["complemento_cob"].ToString();
                        TxtNomeCliente.Text = ds.Tables["cliente"].Rows[y]["nome"].ToString();
                        TxtNumero.Text = ds.Tables["cliente"].Rows[y]["numero_cob"].ToString();
                        TxtRua.Text = ds.Tables["cliente"].Rows[y]["ende_cob"].ToString();
                        TxtUF.Text = ds.Tables["cliente"].Rows[y]["uf_cob"].ToString();
                        controle = true;
                    }
                }
                catch (Exception ex)
                {
                    // The connection is closed and disposed here and again in finally. The error
                    // text is shown and the search counts as failed.
                    cn.Close();
                    cn.Dispose();
                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    controle = false;
                }
                finally
                {
                    cn.Close();
                    cn.Dispose();
                }

                try
                {
                    // Fill appends rows, so clearing keeps the next search from adding to old
                    // ones. If the table was never created, the exception is ignored.
                    ds.Tables["cliente"].Clear();
                }
                catch
                {
                }

                // Titles are loaded only after a customer is found. A failure in either step gives
                // the same "not found" message.
                if (controle)
                {
                    controle = AlimentarTitulo();
                }
                if (!controle)
                {
                    MessageBox.Show("O título não foi encontrado");
                }
            }
            else
            {
                MessageBox.Show("Favor selecionar um parâmetro de filtro acima", "", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                controle = false;
            }

            return controle;
        }

        /// <summary>
        /// Reloads "titulos" with the current filtro and binds it to the grid. It then sets the
        /// captions, widths, hidden and locked columns, and the check column. BuscarCliente calls
        /// it, and ChamarImpressao calls it again to reread titles after the stored procedure.
        /// </summary>
        private bool AlimentarTitulo()
        {
            try
            {
                // On the first call there is no table yet, and the exception is ignored.
                ds.Tables["titulos"].Clear();
            }
            catch
            {
            }

            bool controle = false;
            OracleConnection cn = Classe.ConexaoBanco();

            string Sql = "";
            // The check column is the marcado literal, so each row starts as "0" or "1". The
            // account join uses _filialConta and is outer, so titles without an account still
            // appear. A title with a borderô but no nosso número shows the text 'SEM RETORNO
            // BANCARIO' in that column. Column order matters, because the grid guard and
            // ChamarImpressao read values by position.
            Sql = "select '" + marcado + "' marcado, a.titulo, a.emissao, a.vencto, a.saldo," +
                    " a.pedido, a.nota_fiscal, c.nome||' - '||a.conta_banco desc_conta, " +
                    " c.agencia, a.num_titulo_banco,  " +
                    " CASE WHEN (a.nosso_numero is null and a.bordero is not null) THEN 'SEM RETORNO BANCARIO' " +
                    "       ELSE a.nosso_numero  " +
                    "  END AS nosso_numero, " +
                    " a.bordero, a.carteira, a.barras_representacao, a.codigo_barras, " +
                    " a.obs||' '||b.mensagem_boleto obs, a.conta_banco " +
                    " from crec_titulo a, v_coml_cliente b, cont_conta_banco c" +
                    " where a.empresa = " + _empresa +
                    " and a.cliente = b.codigo " +
                    " and a.empresa = c.empresa(+) " +
                    " and " + _filialConta + " = c.filial(+) " +
                    " and a.conta_banco = c.codigo(+) " + filtro +
                    " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11) " +
                    " order by a.titulo_padrao, a.emissao, a.vencto";

            try
            {
                cn.Open();
                //PREENCHE DATASET
                OracleDataAdapter da_titulos = new OracleDataAdapter(Sql, cn);
                // The parameter is bound only when the fragment with :p_filtro is present.
                if (filtro.Length > 0)
                {
                    da_titulos.SelectCommand.Parameters.Add(new OracleParameter("p_filtro", valorFiltro));
                }
                da_titulos.Fill(ds, "titulos");
                cn.Close();

                //configura PrimaryKey
                DataColumn[] pkTitulos = new DataColumn[1];
                // The key on titulo lets ChamarImpressao find rows in dsCopia by title. Duplicate
                // titles would make setting the key throw, and the catch then reports the error.
                pkTitulos[0] = ds.Tables["titulos"].Columns["titulo"];
                ds.Tables["titulos"].PrimaryKey = pkTitulos;
                ds.Tables["titulos"].DefaultView.Sort = "titulo";

                // Rebinding on each call makes the grid show the freshly filled table.
                c1TDBGridTitulo.SetDataBinding(ds, "titulos");

                //Caption da grade
                c1TDBGridTitulo.Columns["titulo"].Caption = "Título";
                c1TDBGridTitulo.Columns["emissao"].Caption = "Emissão";
                c1TDBGridTitulo.Columns["vencto"].Caption = "Vencto";
                c1TDBGridTitulo.Columns["saldo"].Caption = "Valor";
                c1TDBGridTitulo.Columns["pedido"].Caption = "Pedido";
                c1TDBGridTitulo.Columns["nota_fiscal"].Caption = "NF";
                c1TDBGridTitulo.Columns["num_titulo_banco"].Caption = "Nº título banco";
                c1TDBGridTitulo.Columns["nosso_numero"].Caption = "Nosso número";
                c1TDBGridTitulo.Columns["desc_conta"].Caption = "Conta banco";
                c1TDBGridTitulo.Columns["carteira"].Caption = "Carteira";
                c1TDBGridTitulo.Columns["barras_representacao"].Caption = "Código barras";
                c1TDBGridTitulo.Columns["obs"].Caption = "Observações";
                c1TDBGridTitulo.Columns["agencia"].Caption = "Agência";
                c1TDBGridTitulo.Columns["marcado"].Caption = "Imprimir";
                c1TDBGridTitulo.Columns["bordero"].Caption = "Borderô";

                //Ajusta o tamanho da grade
                Cols = c1TDBGridTitulo.Splits[0].DisplayColumns;
                c1TDBGridTitulo.ExtendRightColumn = true;

                Cols["titulo"].Width = 100;
                Cols["emissao"].Width = 70;
                Cols["vencto"].Width = 70;
                Cols["saldo"].Width = 80;
                Cols["pedido"].Width = 80;
                Cols["agencia"].Width = 70;
                Cols["nota_fiscal"].Width = 80;
                Cols["num_titulo_banco"].Width = 130;
                Cols["desc_conta"].Width = 100;
                Cols["nosso_numero"].Width = 130;
                Cols["carteira"].Width = 60;
                Cols["barras_representacao"].Width = 335;
                Cols["obs"].Width = 200;
                Cols["bordero"].Width = 80;

                // Hidden from the grid but kept in the table, because ImprimeBoleto reads both
                // columns.
                Cols["codigo_barras"].Visible = false;
                Cols["conta_banco"].Visible = false;

                //Lock as colunas
                Cols["titulo"].Locked = true;
                Cols["emissao"].Locked = true;
                Cols["vencto"].Locked = true;
                Cols["saldo"].Locked = true;
                Cols["pedido"].Locked = true;
                Cols["agencia"].Locked = true;
                Cols["nota_fiscal"].Locked = true;
                Cols["num_titulo_banco"].Locked = true;
                Cols["desc_conta"].Locked = true;
                Cols["nosso_numero"].Locked = true;
                Cols["carteira"].Locked = true;
                Cols["barras_representacao"].Locked = true;
                Cols["obs"].Locked = true;
                Cols["bordero"].Locked = true;

                //Formata a coluna Marcado em checkbox
                Cols["marcado"].Width = 60;
                Cols["marcado"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
                Cols["marcado"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
                c1TDBGridTitulo.Columns["saldo"].NumberFormat = "###,###,##0.00";
                // The check box stores "0" or "1" in the string column. ImprimeBoleto treats "1",
                // or "True", as checked.
                C1.Win.C1TrueDBGrid.ValueItems items = c1TDBGridTitulo.Columns["marcado"].ValueItems;
                items.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox;
                items.Values.Clear();
                items.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("0", false));
                items.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("1", true));
                controle = true;
            }
            catch (Exception ex)
            {
                cn.Close();
                cn.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                controle = false;
            }
            finally
            {
                cn.Close();
                cn.Dispose();
            }

            return controle;
        }

        /// <summary>
        /// Guards the check column (index 0). Counting the select order, index 9 is
        /// num_titulo_banco and index 11 is bordero. A row with a borderô but no bank title number
        /// cannot be checked: the edit is cancelled with a message. Reordering the select changes
        /// which columns these indices read.
        /// </summary>
        private void c1TDBGridTitulo_BeforeColEdit(object sender, C1.Win.C1TrueDBGrid.BeforeColEditEventArgs e)
        {
            if (e.ColIndex == 0)
            {
                if (c1TDBGridTitulo[c1TDBGridTitulo.Row, 11].ToString().Length != 0 && c1TDBGridTitulo[c1TDBGridTitulo.Row, 9].ToString().Length == 0)
                {
                    MessageBox.Show("Você não pode marcar este título pois o mesmo está no banco sem retorno processado, aguarde o retorno.", "OPA! ", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    e.Cancel = true;
                }
            }
        }

        /// <summary>
        /// Loads the account _contaCorrente for the current company and branch, only if it is
        /// active and has a nonzero cnb, joined to its bank. From that row it fills the bank
        /// labels, instruction and payment texts, the fee and carteira values, and the registration
        /// option. LblCodigoBanco set here picks the printing path in ImprimeBoleto.
        /// </summary>
        private void DadosDaConta()
        {
            string Sql = "";
            decimal CarteiraRegistro = 0;
            OracleConnection cn = Classe.ConexaoBanco();

            try
            {
                // Clears the rows of the previous account. On the first call the table is missing
                // and the exception is ignored.
                ds.Tables["conta"].Clear();
            }
            catch
            {
            }

            Sql = " select a.nome, a.cnb, a.taxa_boleto_bancario, a.carteira_impressa_boleto, a.modalidade_cobranca, " +
                  " a.codigo_cedente, convenio, nvl(a.sequencia_bloqueto,0), a.agencia, rtrim(ltrim(a.digito_agencia)), " +
                  " a.conta_corrente, a.digito_conta, a.carteira, b.descricao desc_banco, " +
                  " b.texto_local_pagto_1, b.texto_local_pagto_2, b.instrucoes_1, b.instrucoes_2, b.logomarca, a.taxa_boleto_bancario, " +
                  " a.carteira_sem_registro, a.tipo_layout, a.modalidade_cobranca " +
                  " from cont_conta_banco a, cont_banco b" +
                  " where a.empresa = " + _empresa + " and a.filial  = " + _filial +
                  " and a.codigo  = " + _contaCorrente +
                  " and a.data_inativo is null " +
                  " and a.cnb <> 0 " +
                  " and a.cnb = b.codigo ";

            try
            {
                cn.Open();
                //PREENCHE DATASET - principal com a grade na sessao atual
                OracleDataAdapter da_conta = new OracleDataAdapter(Sql, cn);
                da_conta.Fill(ds, "conta");
                cn.Close();

                // With no matching row the loop does not run, so the labels and fields keep the
                // previous account's values. If several rows came back, the last one would win.
                for (int y = 0; y <= ds.Tables["conta"].Rows.Count - 1; y++)
                {
                    LblCodigoBanco.Text = ds.Tables["conta"].Rows[y]["cnb"].ToString();
                    LblNomeBanco.Text = ds.Tables["conta"].Rows[y]["desc_banco"].ToString();
                    try
                    {
                        TxtInstrucao1.Text = ds.Tables["conta"].Rows[y]["instrucoes_1"].ToString();
                    }
                    catch
                    {
                    }
                    try
                    {
                        TxtInstrucao2.Text = ds.Tables["conta"].Rows[y]["instrucoes_2"].ToString();
                    }
                    catch
                    {
                    }
                    try
                    {
                        _instrucao1 = ds.Tables["conta"].Rows[y]["instrucoes_1"].ToString();
                        _instrucao2 = ds.Tables["conta"].Rows[y]["instrucoes_2"].ToString();
                    }
                    catch
                    {
                    }

                    TxtInfoPagto1.Text = ds.Tables["conta"].Rows[y]["texto_local_pagto_1"].ToString();
                    TxtInfoPagto2.Text = ds.Tables["conta"].Rows[y]["texto_local_pagto_2"].ToString();
                    _codigoCedente = ds.Tables["conta"].Rows[y]["codigo_cedente"].ToString();
                    try
                    {
                        taxaBoletoBancario = Convert.ToDouble(ds.Tables["conta"].Rows[y]["taxa_boleto_bancario"].ToString());
                    }
                    catch
                    {
                    }
                    try
                    {
                        carteiraComRegistro = Convert.ToDecimal(ds.Tables["conta"].Rows[y]["carteira"].ToString());
                    }
                    catch
                    {
                    }
                    try
                    {
                        carteiraSemRegistro = Convert.ToDecimal(ds.Tables["conta"].Rows[y]["carteira_sem_registro"].ToString());
                    }
                    catch
                    {
                    }
                    try
                    {
                        tipoLayoutConta = Convert.ToDecimal(ds.Tables["conta"].Rows[y]["tipo_layout"].ToString());
                    }
                    catch
                    {
                    }
                    try
                    {
                        // CarteiraRegistro starts at 0 on each call. A value of 1 checks the
                        // registered option; null, unreadable or any other value checks the
                        // unregistered one.
                        CarteiraRegistro = Convert.ToDecimal(ds.Tables["conta"].Rows[y]["modalidade_cobranca"].ToString());
                    }
                    catch
                    {
                    }

                    if (CarteiraRegistro == 1)
                    {
                        OpcaoComRegistro.Checked = true;
                    }
                    else
                    {
                        OpcaoSemRegistro.Checked = true;
                    }
                }
            }
            catch (Exception ex)
            {
                cn.Close();
                cn.Dispose();
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                cn.Close();
                cn.Dispose();
            }
        }

        /// <summary>
        /// Copies the two text boxes into the filter fields before searching. _notaFiscal has no
        /// box here, so only a caller can set it.
        /// </summary>
        private void BtConsultar_Click(object sender, EventArgs e)
        {
            tituloPadrao = TxtTituloPadrao.Text;
            tituloAvulso = TxtTituloAvulso.Text;

            BuscarCliente();
        }

        /// <summary>
        /// Setting controle2 again lets the e-mail question appear even for users restricted at
        /// load.
        /// </summary>
        private void btImprimir_Click(object sender, EventArgs e)
        {
            controle2 = true;
            ImprimeBoleto();
        }

        /// <summary>
        /// An empty or non-numeric selection gives 0. Account data is then not reloaded, so the
        /// previous account's labels stay on screen.
        /// </summary>
        private void cbContaCorrente_RowChange(object sender, EventArgs e)
        {
            //BUSCAR POR COMBO
            try
            {
                _contaCorrente = Convert.ToInt32(cbContaCorrente.SelectedValue.ToString());
            }
            catch
            {
                _contaCorrente = 0;
            }

            if (_contaCorrente != 0)
            {
                DadosDaConta();
            }
        }

        /// <summary>
        /// Renders _codigoBarras as a JPEG through the codBarraLote control and stores the image
        /// with the lot in the title's row, in one transaction. Returns false after showing a
        /// message if any step fails.
        /// </summary>
        private bool GravaCodigoBarras(string _codigoBarras, string _titulo, decimal _filialTitulo)
        {
            bool controle = true;

            // The lot comes from the database clock on the first title of a run, and later titles
            // reuse it. Only BuscarCliente empties it, so a second run without a new search keeps
            // the same lot.
            if (_loteBoleto.Length == 0)
            {
                _loteBoleto = Classe.DBRetornaValor("select to_char(sysdate,'DDMMYYHH24MISSSSS') FROM DUAL");
            }

            try
            {
                OracleConnection connection = Classe.ConexaoBanco();
                OracleCommand command = new OracleCommand();
                OracleTransaction transaction;
                OracleLob loBlob = null;

                try
                {
                    connection.Open();
                    command = connection.CreateCommand();

                    //Inicia a transaçao
                    transaction = connection.BeginTransaction();
                    command.Transaction = transaction;

                    // 1 - cria o lob temporario
                    command.CommandText = "declare yy blob; begin  dbms_lob.createtemporary(yy, false, 0); :tempblob := yy; end;";
                    command.Parameters.Add(new OracleParameter("tempblob", OracleType.Blob)).Direction = ParameterDirection.Output;
                    command.ExecuteNonQuery();

                    // cria figura
                    MemoryStream fs = new MemoryStream();

                    // The barcode control draws the code text. The old picture is disposed before
                    // being replaced so its image resources are released.
                    codBarraLote.Text = _codigoBarras;
                    if (ImgBarra.Image != null) ImgBarra.Image.Dispose();
                    ImgBarra.Image = codBarraLote.GetImage(ImageFormat.Jpeg);
                    ImgBarra.Image.Save(fs, ImageFormat.Jpeg);
                    byte[] arrImage = fs.ToArray();

                    // 2 - escreve a figura dentro do lob temporario
                    loBlob = (OracleLob)command.Parameters[0].Value;
                    loBlob.BeginBatch(OracleLobOpenMode.ReadWrite);
                    loBlob.Write(arrImage, 0, arrImage.Length);
                    loBlob.EndBatch();

                    //Atualiza campo figura no titulo
                    command.Parameters.Clear();
                    command.CommandType = CommandType.Text;
                    string sql = "update crec_titulo " +
                    " set figura_codigo_barras = :blb, " +
                    " lote_boleto = :lote" +
                    " where empresa = " + _empresa +
                    " and titulo = :titulo";

                    command.CommandText = sql;
                    command.Parameters.Add(new OracleParameter("blb", OracleType.Blob)).Value = loBlob;
                    command.Parameters.Add(new OracleParameter("lote", OracleType.VarChar)).Value = _loteBoleto;
                    command.Parameters.Add(new OracleParameter("titulo", OracleType.VarChar)).Value = _titulo;

                    command.ExecuteNonQuery();

                    // The image and the lot become visible only on commit. If an error occurs
                    // first, control goes to the catch without committing.
                    transaction.Commit();
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro na montagem do código de barras e gravação do lote: " + ex.Message);
                    controle = false;
                }
                finally
                {
                    command.Dispose();
                    connection.Close();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro na montagem do código de barras: " + ex.Message);
                controle = false;
            }

            return controle;
        }

        /// <summary>
        /// For each checked title it checks the account through ChecarTituloBanco and then produces
        /// the bank's slip data. It then prints through ChamarImpressao and optionally e-mails a
        /// PDF. Returns false only when an unexpected exception reaches the outer catch; refusals
        /// and procedure errors still return true.
        /// </summary>
        public bool ImprimeBoleto()
        {
            double Valor = 0.00;
            string sql = "";
            string InfoPagto = "";
            int controle = 0;
            decimal TipoCobranca = 0;

            // TipoCobranca is 0 for the registered option and 1 for the unregistered one, and is
            // passed to the stored procedure.
            if (OpcaoComRegistro.Checked)
            {
                TipoCobranca = 0;
            }
            else
            {
                TipoCobranca = 1;
            }

            temTitulosAImprimir = false;
            try
            {
                dsCopia.Tables["titulos"].Clear();
            }
            catch
            {
            }
            // Snapshot of the current checks. ChamarImpressao reloads the titles, which resets the
            // marcado column, and restores the checks from this copy.
            dsCopia = ds.Copy();

            try
            {
                for (int y = 0; y <= ds.Tables["titulos"].Rows.Count - 1; y++)
                {
                    // The check column can hold "1" from the grid or from the select, or "True".
                    if (ds.Tables["titulos"].Rows[y]["marcado"].ToString() == "True" || ds.Tables["titulos"].Rows[y]["marcado"].ToString() == "1")
                    {
                        // The break ends the whole loop without setting controle. Titles handled
                        // before it can therefore still be printed.
                        if (_contaCorrente == 0 && ds.Tables["titulos"].Rows[y]["conta_banco"].ToString().Length == 0)
                        {
                            MessageBox.Show("Você precisa selecionar a conta bancária que fará o recebimento do boleto");
                            break;
                        }

                        // Example: a row with conta_banco 5 and a nosso número uses account 5; a
                        // row lacking either uses the selected _contaCorrente.
                        if (ds.Tables["titulos"].Rows[y]["conta_banco"].ToString().Length > 0 && ds.Tables["titulos"].Rows[y]["nosso_numero"].ToString().Length > 0)
                        {
                            _ContaTitulo = Convert.ToInt32(ds.Tables["titulos"].Rows[y]["conta_banco"].ToString());
                        }
                        else
                        {
                            _ContaTitulo = _contaCorrente;
                        }

                        // Returns false for a title that is skipped, such as one moving account
                        // while in a borderô. That sets controle to 1, which later blocks printing
                        // of every title in the run.
                        if (ChecarTituloBanco(ds.Tables["titulos"].Rows[y]["titulo"].ToString()
                                            , ds.Tables["titulos"].Rows[y]["conta_banco"].ToString()
                                            , ds.Tables["titulos"].Rows[y]["nosso_numero"].ToString()
                                            , ds.Tables["titulos"].Rows[y]["codigo_barras"].ToString()
                                            , ds.Tables["titulos"].Rows[y]["bordero"].ToString()))
                        {
                            temTitulosAImprimir = true;

                            // For bank code 41, each title opens a web link with its data, and no
                            // report is printed afterwards. The observation text is passed through
                            // f_sist_translate, with single quotes doubled so they survive inside
                            // the SQL literal.
                            if (LblCodigoBanco.Text == "41")
                            {
                                //Banrisul
                                string Mensagem = "select f_sist_translate('" + TxtInfoPagto1.Text.Replace("'", "''") + "<br> " + TxtInfoPagto2.Text.Replace("'", "''") + "<BR>" + TxtInstrucao1.Text.Replace("'", "''") + "<br> " + TxtInstrucao2.Text.Replace("'", "''") + "') from dual";
                                InfoPagto = Classe.DBRetornaValor(Mensagem);
                                try
                                {
                                    // Valor is formatted with ###,###,##0.00, so 1234.5 becomes
                                    // "1,234.50" under a culture with comma groups and a point
                                    // decimal. The due date is split into day, month and year, and
                                    // each value is escaped by CodificaParametroUrl.
                                    Valor = Convert.ToDouble(ds.Tables["titulos"].Rows[y]["saldo"].ToString());
                                    sql = "https://www.banrisul.com.br/bbl/link/ativa.asp?CodCedente=" + CodificaParametroUrl(_codigoCedente) + "&Valor=" + CodificaParametroUrl(Valor.ToString("###,###,##0.00")) +
                                             "&SeuNumero=" + CodificaParametroUrl(ds.Tables["titulos"].Rows[y]["titulo"].ToString()) + "&DiaVcto=" + Convert.ToDateTime(ds.Tables["titulos"].Rows[y]["vencto"].ToString()).ToString("dd") +
                                             "&MesVcto=" + Convert.ToDateTime(ds.Tables["titulos"].Rows[y]["vencto"].ToString()).ToString("MM") +
                                             "&AnoVcto=" + Convert.ToDateTime(ds.Tables["titulos"].Rows[y]["vencto"].ToString()).ToString("yyyy") +
                                             "&NomeSacado=" + CodificaParametroUrl(TxtNomeCliente.Text) +
                                             "&Endereco=" + CodificaParametroUrl(TxtRua.Text + ", " + TxtNumero.Text) +
                                             "&Cidade=" + CodificaParametroUrl(TxtCidade.Text) +
                                             "&UF=" + CodificaParametroUrl(TxtUF.Text) +
                                             "&CEP=" + CodificaParametroUrl(TxtCEP.Text) +
                                             "&Observacoes=" + CodificaParametroUrl(InfoPagto);

                                    // With UseShellExecute the URL is opened by the system's
                                    // default handler, not run as a program.
                                    System.Diagnostics.Process Pdf_Boleto;
                                    Pdf_Boleto = new System.Diagnostics.Process();
                                    Pdf_Boleto.StartInfo.UseShellExecute = true;
                                    Pdf_Boleto.StartInfo.FileName = sql;
                                    Pdf_Boleto.StartInfo.CreateNoWindow = false;
                                    Pdf_Boleto.Start();
                                }
                                catch (Exception ex)
                                {
                                    MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                }
                            }
                            else if (LblCodigoBanco.Text == "341" || LblCodigoBanco.Text == "1" ||
                                LblCodigoBanco.Text == "237" || LblCodigoBanco.Text == "033" ||
                                LblCodigoBanco.Text == "104" || LblCodigoBanco.Text == "399" || LblCodigoBanco.Text == "748")
                            {
                                OracleConnection conn = Classe.ConexaoBanco();

                                conn.Open();
                                // ConexaoComando receives the procedure name; the connection and
                                // command type are then set on the returned command.
                                OracleCommand comm = Classe.ConexaoComando("pkgCobrancaEscritural.proc_gera_boleto");

                                comm.Connection = conn;
                                comm.CommandType = CommandType.StoredProcedure;

                                OracleTransaction tran = conn.BeginTransaction(IsolationLevel.ReadCommitted);
                                comm.Connection = conn;

                                comm.CommandType = CommandType.StoredProcedure;
                                comm.Transaction = tran;

                                try
                                {
                                    //passagem de parametros
                                    comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                                    comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                                    comm.Parameters.Add("p_titulo", OracleType.VarChar, 20).Value = ds.Tables["titulos"].Rows[y]["titulo"].ToString();
                                    comm.Parameters.Add("p_conta_corrente", OracleType.Number, 20).Value = _ContaTitulo;
                                    comm.Parameters.Add("p_login", OracleType.Number, 20).Value = _codigoUsuario;
                                    comm.Parameters.Add("p_tipo_cobranca", OracleType.Number, 10).Value = TipoCobranca;
                                    //parametros de saida
                                    comm.Parameters.Add("p_controle", OracleType.Number, 10).Direction = ParameterDirection.Output;
                                    comm.Parameters.Add("p_mensagem", OracleType.VarChar, 4000).Direction = ParameterDirection.Output;

                                    //executa procedure
                                    comm.ExecuteNonQuery();

                                    //definir mensagem que deve ser exibida
                                    try
                                    {
                                        // A nonzero p_controle is an error: its p_mensagem is
                                        // shown and the loop stops. controle then stays nonzero,
                                        // so nothing is printed. A value that cannot be read
                                        // counts as 0, that is, success.
                                        controle = Convert.ToInt32(comm.Parameters["p_controle"].Value.ToString());
                                    }
                                    catch
                                    {
                                        controle = 0;
                                    }

                                    if (controle != 0)
                                    {
                                        MessageBox.Show("Erro: " + comm.Parameters["p_mensagem"].Value.ToString());
                                        break;
                                    }
                                }
                                catch (Exception ex)
                                {
                                    MessageBox.Show("Erro: " + ex.ToString());
                                    break;
                                }
                                finally
                                {
                                    // Parameters are cleared and the command and connection
                                    // released whether the call succeeded or not.
                                    comm.Parameters.Clear();
                                    comm.Dispose();
                                    conn.Dispose();

                                    conn.Close();
                                }
                            }
                        }
                        else
                        {
                            // A skipped title blocks printing of the whole run, though the loop
                            // goes on with the remaining rows.
                            controle = 1;
                        }
                    }

                    //fim do check
                }

                // Example: three checked titles where the second is refused. controle becomes 1,
                // so no report is printed and no e-mail is offered, though the procedure already
                // ran for the first title.
                if (controle == 0)
                {
                    if (temTitulosAImprimir)
                    {
                        // Bank 41 slips were already opened as links above, so no report is run
                        // for them.
                        if (LblCodigoBanco.Text != "41")
                        {
                            ChamarImpressao();
                        }
                    }
                    else
                    {
                        MessageBox.Show("Você não selecionou nenhum título para impressão");
                    }
                    // controle2 is cleared before the report is generated again, so that pass does
                    // not ask again. gerarPDF makes that pass write the report to localPDF instead
                    // of the printer.
                    if (controle2 && temTitulosAImprimir)
                    {
                        DialogResult pergunta = DialogResult.No;
                        pergunta = MessageBox.Show("Deseja enviar e-mail do boleto gerado?", "E-mail do boleto", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                        if (pergunta == DialogResult.Yes)
                        {
                            controle2 = false;
                            gerarPDF = true;
                            // The path is wrapped in double quotes (char 34) so it travels as a
                            // single argument. The file name is the lot.
                            localPDF = Convert.ToChar(34) + "C:\\Belvebex\\" + _loteBoleto + ".pdf" + Convert.ToChar(34);
                            if (LblCodigoBanco.Text != "41")
                            {
                                // This second pass repeats the whole print chain: the reload, the
                                // check restore, the barcode writes, and the report, this time to
                                // PDF.
                                ChamarImpressao();
                            }
                            // The recipient is the e-mail of one customer whose titles carry this
                            // lot in the current company and branch.
                            string s1 = "select a.e_mail from v_coml_cliente a, crec_titulo b where b.lote_boleto = '" + _loteBoleto + "' and b.empresa = " + _empresa + " and b.filial = " + _filial + " and a.codigo = b.cliente and rownum = 1";
                            string sMailDestinatario = Convert.ToString(Classe.DBRetornaValor(s1));
                            string sArquivoComando = "c:\\belvebex\\erp\\sendmail.exe ";
                            string sArquivoParametros = " " + Convert.ToChar(34) + sMailDestinatario.Replace("\"", "") + Convert.ToChar(34) + " " + Convert.ToChar(34) + "Cobrança Mensal" + Convert.ToChar(34) + " " + Convert.ToChar(34) + "Segue anexo boleto da cobrança mensal.<br><br>Att.<br><br>RalteTix" + Convert.ToChar(34) + " " + localPDF;
                            // The external mail program receives the recipient, subject, body and
                            // PDF path as quoted arguments. The UI thread then sleeps for eight
                            // seconds before returning.
                            System.Diagnostics.Process.Start(sArquivoComando, sArquivoParametros);
                            gerarPDF = false;
                            System.Threading.Thread.Sleep(8000);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception raised outside the inner handlers ends here, including a failure
                // to open the connection in the procedure path, and the method returns false.
                MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }

            return true;
        }

        /// <summary>
        /// Picks the instructions and reloads the titles, then restores the checks from dsCopia. It
        /// writes a barcode image for each checked title under one lot and runs the slip report
        /// with those parameters.
        /// </summary>
        private void ChamarImpressao()
        {
            bool controle = true;
            string Instrucao1 = "";
            string Instrucao2 = "";

            try
            {
                // An empty text box falls back to the instruction loaded with the account.
                if (TxtInstrucao1.Text.ToString().Length > 0)
                {
                    Instrucao1 = TxtInstrucao1.Text.ToString();
                }
                else
                {
                    Instrucao1 = _instrucao1;
                }
            }
            catch
            {
                Instrucao1 = _instrucao1;
            }

            try
            {
                if (TxtInstrucao2.Text.ToString().Length > 0)
                {
                    Instrucao2 = TxtInstrucao2.Text.ToString();
                }
                else
                {
                    Instrucao2 = _instrucao2;
                }
            }
            catch
            {
                Instrucao2 = _instrucao2;
            }

            if (temTitulosAImprimir)
            {
                //PRIMEIRA COISA NECESSARIA SUBMETER ESSES TITULOS PARA GRAVAR OS CODIGOS DE BARRA.

                AlimentarTitulo();
                string listaTitulos = "";

                for (int y = 0; y <= ds.Tables["titulos"].Rows.Count - 1; y++)
                {
                    string _titulo = ds.Tables["titulos"].Rows[y]["titulo"].ToString();
                    DataRow dr;
                    // Rows absent from the snapshot are skipped and keep the value from the
                    // select.
                    dr = dsCopia.Tables["titulos"].Rows.Find(_titulo);
                    if (dr != null)
                    {
                        // dr[0] is the "marcado" column only because AlimentarTitulo selects it first.
                        // Moving that column in the select changes which value is restored here.
                        ds.Tables["titulos"].Rows[y]["marcado"] = dr[0].ToString();

                        if (ds.Tables["titulos"].Rows[y]["marcado"].ToString() == "True" || ds.Tables["titulos"].Rows[y]["marcado"].ToString() == "1")
                        {
                            //MONTA CODIGO DE TITULO
                            if (listaTitulos.Length == 0)
                            {
                                listaTitulos = "'" + ds.Tables["titulos"].Rows[y]["titulo"].ToString() + "'";
                            }
                            else
                            {
                                listaTitulos = listaTitulos + ", '" + ds.Tables["titulos"].Rows[y]["titulo"].ToString() + "'";
                            }

                            // The first failed write stops the loop, and the report is then not
                            // run.
                            controle = GravaCodigoBarras(ds.Tables["titulos"].Rows[y]["codigo_barras"].ToString(), ds.Tables["titulos"].Rows[y]["titulo"].ToString(), _filial);
                            if (controle == false)
                            {
                                break;
                            }
                        }
                    }
                }

                // The report runs only when every barcode write succeeded and at least one title
                // was checked.
                if (controle && listaTitulos.Length > 0)
                {
                    //Encerra e chama o report boleto
                    string sNomeReport = "rel0119-ideal.rep";

                    // Command line for the report runner. It carries the module path, the
                    // connection string as USERID, the company, branch, lot, bank code and fee
                    // values. Double quotes are removed from the instructions so the surrounding
                    // quotes stay balanced; for example, Pay "now" becomes Pay now.
                    string repBoleto = " module='" + Classe.PathBelvebex() + sNomeReport +
                            "' USERID='" + StringConexao + "' " +
                            " p_empresa=" + _empresa +
                            "  p_filial=" + _filial +
                            "  p_lote_boleto='" + _loteBoleto + "'" +
                            " p_banco=" + LblCodigoBanco.Text +
                            " p_instrucao1=" + Convert.ToChar(34) + Instrucao1.Replace("\"", "") + Convert.ToChar(34) +
                            " p_instrucao2=" + Convert.ToChar(34) + Instrucao2.Replace("\"", "") + Convert.ToChar(34) +
                            " p_taxa=" + taxaBoletoBancario.ToString() +
                            "  p_juros=" + _juros.ToString() + " ";

                    if (gerarPDF)
                    {
                        // Adds the file destination in PDF format, named by the already quoted
                        // localPDF.
                        repBoleto = repBoleto + " DESTYPE=FILE  DESFORMAT=PDF MODE=DEFAULT  PRINTJOB=NO DESNAME=" + localPDF;
                    }
                    Classe.GeraRelatorioReports(repBoleto);
                }
            }
        }

        /// <summary>
        /// Checks only rows with no borderô; rows in a borderô keep their current state.
        /// </summary>
        private void BtMarcarTodos_Click(object sender, EventArgs e)
        {
            for (int y = 0; y <= ds.Tables["titulos"].Rows.Count - 1; y++)
            {
                if (ds.Tables["titulos"].Rows[y]["bordero"].ToString().Length == 0)
                {
                    ds.Tables["titulos"].Rows[y]["marcado"] = "1";
                }
            }
        }

        /// <summary>
        /// Unchecks every row, including those in a borderô.
        /// </summary>
        private void BtDesmarcarTodos_Click(object sender, EventArgs e)
        {
            for (int y = 0; y <= ds.Tables["titulos"].Rows.Count - 1; y++)
            {
                ds.Tables["titulos"].Rows[y]["marcado"] = "0";
            }
        }

        /// <summary>
        /// Enter moves focus to the next control. Alt+G prints, Alt+M checks all, Alt+D unchecks
        /// all and Alt+C searches, by calling the button handlers with null arguments.
        /// </summary>
        private void FormBoleto_KeyDown(object sender, KeyEventArgs e)
        {
            //Troca o enter pelo tab
            Form frm = (Form)sender;
            if (e.KeyCode == Keys.Enter)
            {
                this.SelectNextControl(frm.ActiveControl, true, false, true, true);
            }

            // Atalhos do teclado
            if (e.Alt == true && e.KeyCode == Keys.G)
            {
                //chama botao imprimir
                btImprimir_Click(null, null);
            }
            if (e.Alt == true && e.KeyCode == Keys.M)
            {
                //chama botao marcar todos
                BtMarcarTodos_Click(null, null);
            }
            if (e.Alt == true && e.KeyCode == Keys.D)
            {
                //chama botao desmarcar todos
                BtDesmarcarTodos_Click(null, null);
            }
            if (e.Alt == true && e.KeyCode == Keys.C)
            {
                //chama botao consultar
                BtConsultar_Click(null, null);
            }
        }

        /// <summary>
        /// Decides whether a checked title may be printed with the selected account, and sets
        /// _ContaImprimir and possibly _ContaTitulo. Same account: true. Different account with no
        /// barcode and no nosso número: true, with the selected one. Different account with either
        /// value and no borderô: asks whether to move it. Yes clears its bank data and uses the
        /// selected account; No keeps its own.
        /// </summary>
        private bool ChecarTituloBanco(string p_titulo, string p_conta, string p_nosso_numero,
                                        string p_codigo_barras, string p_bordero)
        {
            //Checar se o titulo ja tem conta e ja foi impresso boleto, se sim perguntar reimprimir ou trocar a conta
            bool retorno = false;
            DialogResult pergunta = DialogResult.No;
            // Example message: title 10, account 5 and selected account 7 ask whether to move
            // title 10 from account 5 to 7.
            string msg = "Já foi impresso boleto para o título " + p_titulo + " na conta " + p_conta + ". Deseja realmente transferí-lo para a conta " + _contaCorrente + "?";

            // Without a selected account and with no account on the title there is nothing to
            // print against.
            if (_contaCorrente == 0 && p_conta.Length == 0)
            {
                MessageBox.Show("Você precisa selecionar a conta bancária que fará o recebimento do boleto");
                return false;
            }

            if (p_conta != Convert.ToString(_contaCorrente))
            {
                // Only titles already carrying a barcode or nosso número and not yet in a borderô can
                // be moved. A title with a borderô returns false and is skipped.
                if (p_codigo_barras.Length != 0 || p_nosso_numero.Length != 0)
                {
                    if (p_bordero.Length == 0)
                    {
                        pergunta = MessageBox.Show(msg, "Checagem de conta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);

                        if (pergunta == DialogResult.Yes)
                        {
                            // Clears the title's bank data so the stored procedure generates it
                            // again for the selected account.
                            TiraTituloBanco(p_titulo);
                            _ContaImprimir = _contaCorrente;
                            _ContaTitulo = _contaCorrente;
                            retorno = true;
                        }
                        else
                        {
                            // The title keeps its own account, which is still printed.
                            _ContaImprimir = Convert.ToInt32(p_conta);
                            retorno = true;
                        }
                    }
                }
                else
                {
                    _ContaImprimir = _contaCorrente;
                    retorno = true;
                }
            }
            else
            {
                _ContaImprimir = _contaCorrente;
                retorno = true;
            }

            return retorno;
        }

        /// <summary>
        /// Within one transaction, empties the barcode image, nosso número fields, barcode, its
        /// representation, bank title number, carteira, bank and account of the title in the
        /// current company. Returns false after a message if the update fails.
        /// </summary>
        private bool TiraTituloBanco(string p_titulo)
        {
            bool controle = true;

            try
            {
                OracleConnection connection = Classe.ConexaoBanco();
                OracleCommand command = new OracleCommand();
                OracleTransaction transaction;

                try
                {
                    connection.Open();
                    command = connection.CreateCommand();

                    //Inicia a transaçao
                    transaction = connection.BeginTransaction();
                    command.Transaction = transaction;

                    command.CommandType = CommandType.Text;

                    string sql = "update crec_titulo " +
                                        " set figura_codigo_barras = null, " +
                                        " nosso_numero = null, " +
                                        " nosso_numero_formatado = null, " +
                                        " codigo_barras = null, " +
                                        " barras_representacao = null, " +
                                        " num_titulo_banco = null, " +
                                        " carteira = null, " +
                                        " banco = null, " +
                                        " conta_banco = null " +
                                        " where empresa = " + _empresa +
                                        " and titulo = :titulo";

                    command.CommandText = sql;
                    command.Parameters.Add(new OracleParameter("titulo", OracleType.VarChar)).Value = p_titulo;

                    command.ExecuteNonQuery();

                    transaction.Commit();
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Erro na atualizacao do titulo para troca de conta: " + ex.Message);
                    controle = false;
                }
                finally
                {
                    command.Dispose();
                    connection.Close();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show("Erro na atualizacao do titulo para troca de conta: " + ex.Message);
                controle = false;
            }

            return controle;
        }

        /// <summary>
        /// Runs the search and printing without user input. It needs a filter field set by the
        /// caller, and marks every loaded title as checked. DadosDaConta uses whatever
        /// _contaCorrente the caller left. Any exception is ignored.
        /// </summary>
        public void ImprimeBackground()
        {
            IniciaVariaveis();
            try
            {
                if (tituloPadrao.Length > 0 || tituloAvulso.Length > 0 || _notaFiscal.Length > 0)
                {
                    // With "1" in the select, AlimentarTitulo returns every title already checked.
                    marcado = "1";

                    BuscarCliente();

                    DadosDaConta();

                    ImprimeBoleto();
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Turns null into an empty string and percent-encodes anything else for a query string.
        /// For example, "Rua A, 10" becomes "Rua%20A%2C%2010".
        /// </summary>
        private static string CodificaParametroUrl(string valor)
        {
            if (valor == null)
            {
                return "";
            }
            return Uri.EscapeDataString(valor);
        }

        /// <summary>
        /// Text that cannot be parsed sets the interest to 0 without a message, and validation is
        /// not cancelled.
        /// </summary>
        private void TxtJuros_Validating(object sender, CancelEventArgs e)
        {
            //validar
            try
            {
                _juros = Convert.ToDouble(TxtJuros.Text.ToString());
            }
            catch
            {
                _juros = 0.00;
            }
        }
    }
}
