/*
 * Turns one stored invoice into a signed electronic invoice XML through a fixed chain of
 * stored-procedure calls: a pre-check, a header read, creating and storing the access key, an item
 * read with the item's import declarations, and a titles read. The header loop fills the locals
 * and form fields that the item, totals, transport and closing blocks read later. At each step
 * ide_verProc selects either the "2.00" builder or the older util2G builder. Each builder returns
 * an XML fragment as a string, and the fragments are nested into one document that is signed,
 * checked and validated against the schema. The result is written back to the invoice row over its
 * own connection. Each handled failure sets _flagErroNota, adds a grid row and returns "".
 */
using System;
using System.Data;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using System.Data.OracleClient;

namespace QuavoVex
{
    public partial class FormEnvioNF : Form
    {
        /// <summary>
        /// Checks a stored invoice and builds its electronic tax invoice, then signs it, validates
        /// it and saves the signed XML back onto the invoice row. It returns that XML. On any
        /// failure it returns "", sets _flagErroNota and adds one row to the error grid, so callers
        /// must test for "" rather than expect an exception.
        /// </summary>
        private string enviaLote(int pNotaFiscal)
        {
            // Receives the result code of util2G.Assinar through ref. It is tested against 5300
            // right after signing.
            int flag = 0;
            // These five strings and erroValida are ref outputs of util2G.ValidaAssinatura. Of
            // them, only cAssins is read later, as the detail text of the grid row when the
            // signature check fails.
            string cAssins = null;
            string tagAssinatura = null;
            string nfeStatusAssinatura = null;
            string codeStatusAssinatura = null;
            string nfeProc = null;
            string erroValida = null;
            // Holds the path returned by criaArquivo when signing or validation fails. It stays
            // empty on every other error row.
            string caminhoxml = string.Empty;
            // Set from the header column entrada_saida and passed unchanged to both identification
            // builders.
            int tpNF = 0;
            // The header's invoice value. It is read both when items force a zero price and when
            // the totals block takes it as vNF.
            double valorNFe = 0;
            double valorItem = 0;
            double percentualISS = 0;
            double valorISS = 0;
            int codigoNumerico = 0;
            int digitoVerificador = 0;
            string obs = "";
            string codObs = "";
            string codDescObs = "";
            string enderecoEntrgea = "";
            string bairroEntrgea = "";
            string codCidadeEntrgea = "";
            string cidadeEntrgea = "";
            string estadoEntrgea = "";
            string cnpjDest = "";
            string cpfDest = "";
            string obssemcortes = "";
            string cpfEmitente = "";
            // Fallback CFOP codes taken from the header: cfopServico for items typed "S" and
            // cfopProduto for all other items.
            int cfopProduto = 0;
            int cfopServico = 0;
            // The ISS municipality code stays a string. The text "0" makes every service item
            // abort.
            String codigoIBGEIss = "";
            // The ISS service code is parsed as a double here. Each item converts it to an int for
            // the ISSQN group, and a value of 0 aborts any service item.
            double codIss = 0;
            string empEmitente = "";
            string ide = "";
            string nd = "";
            string transp_total = string.Empty;
            string transporta = "";
            string transportaCNPJ = "";
            string transportaCPF = "";
            string nomeTransporta = "";
            string inscEstTransporta = "";
            string endTransporta = "";
            string cidadeTransporta = "";
            string ufTransporta = "";
            string retencaoTransp = "";
            string reboque = "";
            string placa = "";
            string ufVeic = "";
            string antt = "";
            string volumes = "";
            double qVol = 0;
            string esp = "";
            string marcaV = "";
            string numeracao = "";
            double pesoL = 0;
            double pesoB = 0;
            // Set from the header FRETE column: "2" gives "1" and any other value gives "0". It is
            // the first argument of the transport builders.
            String redz = "0";
            string icmsBase = "";
            double redbaseICMS = 0;
            double aliquotaIcmsItem = 0;
            double valorIcmsItem = 0;
            int motDesIcms = 0;
            double pOper = 0;
            double vICMSOp = 0;
            double basICMSItemST = 0;
            double pICMSST = 0;
            double valorIcmsItemST = 0;
            // Feeds the "2.00" issuer builder and the item rule under which regime "1" keeps tax
            // situations above 100 whole.
            string regimeApuracao = string.Empty;
            // Starts at 1, but the header always overwrites it. The values 2 and 3 trigger the
            // lookup of the referenced invoice.
            int finNFe = 1;
            // Both stay empty when the header cursor lacks these columns, because that read
            // ignores exceptions. An empty ufEmbarque later leaves out the export block.
            string ufEmbarque = "";
            string localEmbarque = "";
            // Filled from the header's VALOR_II. It later becomes the import-tax total in place of
            // any sum over the items.
            double valorIICabecalho = 0;
            // The session must be set before ConexaoBanco so the connection is opened for this
            // environment.
            Classe.Sessao = _sessaoAmbiente;
            // This first connection serves only the pre-check procedure. The finally below closes
            // it whether or not the check passes.
            OracleConnection oracleConn = Classe.ConexaoBanco();
            OracleCommand oracleComm = Classe.ConexaoComando("pkgnfe.nfe_valida_nota");
            oracleComm.Connection = oracleConn;
            oracleComm.CommandType = CommandType.StoredProcedure;
            // Company, branch, number and series identify the invoice in each per-invoice
            // procedure call below. The sizes given here differ from those the header call uses.
            oracleComm.Parameters.Add("p_empresa", OracleType.Number, 10).Value = _empresa;
            oracleComm.Parameters.Add("p_filial", OracleType.Number, 2).Value = _filial;
            oracleComm.Parameters.Add("p_nota_fiscal", OracleType.Number, 8).Value = pNotaFiscal;
            oracleComm.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = _numeroSerie;
            // The procedure returns its rows through a ref-cursor output parameter, and
            // ExecuteReader exposes that cursor as the reader.
            oracleComm.Parameters.Add("cur_nfe_valida_nota", OracleType.Cursor).Direction = ParameterDirection.Output;

            try
            {
                oracleConn.Open();
                OracleDataReader oracleDReader = Classe.DBReader();
                oracleDReader = oracleComm.ExecuteReader();
                // Read is called once and its result is not tested. If there is no row, reading
                // retorno throws, and the catch reports it as a failed check.
                oracleDReader.Read();

                // The check procedure reports a rejection as retorno -1 with the reason in
                // mensagem. Any other value lets the build go on. The finally block still closes
                // this first connection after the early return.
                if (Convert.ToInt32(oracleDReader["retorno"].ToString()) == -1)
                {
                    _flagErroNota = true;
                    // The grid row takes the procedure's own mensagem as its detail, so the user
                    // sees the database's reason for the rejection.
                    _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Valida nota: Falha ao validar nota", oracleDReader["mensagem"].ToString(), string.Empty);
                    return "";
                }
            }
            catch (Exception X)
            {
                // An exception here is reported with the invoice number and series in the message.
                // The finally below then runs its own cleanup as well.
                oracleComm.Dispose();
                oracleConn.Close();
                oracleConn.Dispose();
                _flagErroNota = true;
                _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Valida nota: Não foi possível validar a Nota Fiscal " + pNotaFiscal + "/" + this._numeroSerie + ".", X.Message, string.Empty);
                return "";
            }
            finally
            {
                oracleComm.Dispose();
                oracleConn.Close();
                oracleConn.Dispose();
            }

            // This connection stays open until the final titles query, whose finally block closes
            // it. The finally blocks of the header and items queries dispose only the command,
            // because the key, DI, item and titles calls below reuse oracleConn.
            oracleConn = Classe.ConexaoBanco();
            // Reads the invoice header. It runs on the connection that the key, DI, items and
            // titles steps go on to use.
            oracleComm = Classe.ConexaoComando("pkgNFE.NFE");
            oracleComm.Connection = oracleConn;
            oracleComm.CommandType = CommandType.StoredProcedure;
            oracleComm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
            oracleComm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
            oracleComm.Parameters.Add("p_nota_fiscal", OracleType.Number, 10).Value = pNotaFiscal;
            oracleComm.Parameters.Add("p_serie", OracleType.VarChar, 5).Value = _numeroSerie;
            // The header cursor must supply every column read in the loop below. A missing column
            // throws outside the local try blocks, and the header catch ends the build.
            oracleComm.Parameters.Add("cur_nfe", OracleType.Cursor).Direction = ParameterDirection.Output;
            
            try
            {
                // This is the only explicit Open of the shared connection. The later commands
                // assign it without opening it again.
                oracleConn.Open();
                OracleDataReader oracleDReader = Classe.DBReader();
                oracleDReader = oracleComm.ExecuteReader();

                // Every row overwrites the header fields, so if the cursor returns several rows
                // the last one wins. If it returns none, the key is never built and the rest runs
                // on defaults.
                while (oracleDReader.Read())
                {

                    //  Dados da Nota fiscal (informações em geral)
                    string strChaveNFe = oracleDReader["chave_nfe"].ToString();
                    // The receipt, protocol and situation values are locals of this loop body and
                    // are not passed on anywhere in this method.
                    string strChaveRecibo = oracleDReader["recibo_nfe"].ToString();
                    // The stored XML's declared encoding is swapped to ISO-8859-1. These values
                    // are read but not used further in this method.
                    string strXmlNFe = oracleDReader["xml_nfe"].ToString().Replace("UTF-8", "ISO-8859-1");
                    string strChaveProtocolo = oracleDReader["protocolo_nfe"].ToString();
                    string strXmlProtocolo = oracleDReader["xml_protocolo_nfe"].ToString().Replace("UTF-8", "ISO-8859-1");
                    string strSituacao = oracleDReader["situacao"].ToString();

                    _motivoCancelamento = oracleDReader["motivo_canc"].ToString();

                    // Both values are parsed as Int32 and copied into tpAmb2 and tprocEmissao
                    // further down. A non-numeric value throws into the header catch.
                    _tipoAmbiente = Convert.ToInt32(oracleDReader["nfe_tipo_ambiente"].ToString());
    
                    _tipoLayout = Convert.ToInt32(oracleDReader["nfe_tipo_layout"].ToString());
                    // The stored certificate name is passed later to nomeCertificado together with
                    // the issuer document, and the result decides whether signing can happen.
                    _nomeCertificadoEmpresa = oracleDReader["nfe_certificado"].ToString();
                    _siglaWS = oracleDReader["nfe_sigla_ws"].ToString();
                    _siglaUF = oracleDReader["nfe_estado"].ToString();
                    _proxy = oracleDReader["nfe_proxy"].ToString();
                    _usuario = oracleDReader["nfe_usuario_proxy"].ToString();
                    _senha = oracleDReader["nfe_senha_proxy"].ToString();
                    _licenca_biblioteca = oracleDReader["nfe_licenca_biblioteca"].ToString();

                    //  Dados da Nota Fiscal e Serviços
                    tpNF = Convert.ToInt32(oracleDReader["entrada_saida"].ToString()); // TPNF - 0 entrada 1 saída
                    // This IBGE state code becomes the first field of the access key and the
                    // issuing UF in the identification block.
                    ide_cUF = Convert.ToInt32(oracleDReader["CODIGO_IBGE_ESTADO"].ToString()); // tem que ser código de ibge, tem esse campo na tabela

                    // The issuer document drives three choices below: the CPF split, the database
                    // or local key path (length 11), and the certificate lookup.
                    emi_CNPJ = oracleDReader["cnpj"].ToString();
                    
                    // The series must be numeric text. Convert.ToInt32 throws otherwise, and the
                    // header catch ends the build.
                    ide_serie = Convert.ToInt32(_numeroSerie);
                    // The requested invoice number becomes the ide number and the number part of
                    // the access key.
                    ide_nNF = pNotaFiscal;
                    // An issuer document shorter than 14 characters is treated as a CPF and also
                    // sent separately to the issuer builders.
                    if (emi_CNPJ.Length < 14)
                        cpfEmitente = emi_CNPJ;
                    
                    //  Dados do Local de Embarque
                    try
                    {
                        // An empty catch covers both reads. A header cursor without the boarding
                        // columns leaves both values as "", and the build continues.
                        ufEmbarque = oracleDReader["uf_embarque"].ToString();
                        localEmbarque = oracleDReader["local_embarque"].ToString();
                    }
                    catch
                    {
                    }

                    //  Dados do Emitente
                    string emiNome = oracleDReader["NOME_EMPRESA"].ToString().Replace("&", "&amp;");
                    string emiNFantasia = oracleDReader["FANTASIA"].ToString().Replace("&", "&amp;");
                    string emiLogradouro = oracleDReader["ENDERECO_EMPRESA"].ToString().Replace("&", "&amp;");
                    string emiNroEndereco = oracleDReader["NUMERO_EMPRESA"].ToString();
                    string emiComplemento = oracleDReader["COMPLEMENTO_EMPRESA"].ToString().Replace("&", "&amp;");
                    string emiBairro = oracleDReader["BAIRRO_EMPRESA"].ToString().Replace("&", "&amp;");
                    string emiCodIbgeMunicipio = oracleDReader["CODIGO_IBGE_EMPRESA"].ToString();
                    // City and state are not escaped. An ampersand in them reaches the builder
                    // unchanged.
                    string emiCidade = oracleDReader["DESC_CIDADE_EMPRESA"].ToString();
                    string emiEstado = oracleDReader["ESTADO_EMPRESA"].ToString();
                    string cep = oracleDReader["CEP_EMPRESA"].ToString();
                    // The issuer's country is always fixed as Brazil, whatever the database holds.
                    string emiIbgePais = "1058";
                    string emiNomePais = "Brasil";
                    string telefone = oracleDReader["FONE_EMPRESA"].ToString();
                    string inscEstadual = oracleDReader["IE_EMPRESA"].ToString();
                    // The issuer's ST registration is always sent empty.
                    string inscEstadualST = "";
                    string inscMunicipal = oracleDReader["INSC_MUNICIPAL_EMPRESA"].ToString();
                    string cnaeFiscal = oracleDReader["CNAE"].ToString();
                    // Stored in the method-level variable because the item loop reads it after
                    // this header loop ends.
                    regimeApuracao = oracleDReader["REGIME_APURACAO"].ToString();



                    //  Outros dados da Nota Fiscal
                    obs = oracleDReader["OBS"].ToString();
                    codObs = oracleDReader["COD_OBS"].ToString();
                    codDescObs = oracleDReader["DESC_COD_OBS"].ToString().Trim();
                    // The delivery address fields are kept in method-level variables and used only
                    // when the delivery block is built after the titles step.
                    enderecoEntrgea = oracleDReader["ENDERECO_ENT"].ToString();
                    bairroEntrgea = oracleDReader["BAIRRO_ENT"].ToString();
                    codCidadeEntrgea = oracleDReader["CODIGO_IBGE_CIDADE_ENT"].ToString();
                    string cep2 = oracleDReader["CEP_ENT"].ToString();
                    cidadeEntrgea = oracleDReader["DESC_CIDADE_ENT"].ToString().Trim();
                    estadoEntrgea = oracleDReader["SIGLA_ESTADO_ENTREGA"].ToString();

                    // The uncut observation becomes the complementary-information text of infAdic.
                    obssemcortes = oracleDReader["OBSSEMCORTES"].ToString();

                    // Both CFOP columns are parsed as Int32, so an empty value throws into the
                    // header catch even if no item needs the fallback.
                    cfopProduto = Convert.ToInt32(oracleDReader["cfop_produto"].ToString());
                    cfopServico = Convert.ToInt32(oracleDReader["cfop_servico"].ToString());
                    codigoIBGEIss = oracleDReader["codigo_ibge_iss"].ToString();
                    // COD_ISSQN is parsed here for every invoice, including invoices without
                    // service items.
                    codIss = Convert.ToDouble(oracleDReader["COD_ISSQN"].ToString());

                    // valor_nota must be numeric text. It decides the zero-value item rule and the
                    // vNF total.
                    valorNFe = Convert.ToDouble(oracleDReader["valor_nota"].ToString());

                    //  Emitente
                    if (ide_verProc.Equals("2.00"))
                    {
                        // The "2.00" issuer builder takes the same fields as the older one, plus
                        // regimeApuracao at the end.
                        empEmitente = util2G.emitente2G(this.emi_CNPJ, cpfEmitente, emiNome,
                                                        emiNFantasia,
                                                        emiLogradouro, emiNroEndereco, emiComplemento, emiBairro,
                                                        emiCodIbgeMunicipio, emiCidade, emiEstado, cep, emiIbgePais, emiNomePais, telefone,
                                                        inscEstadual, inscEstadualST, inscMunicipal, cnaeFiscal, regimeApuracao);
                    }
                    else
                    {
                        empEmitente = util2G.emitente(this.emi_CNPJ, cpfEmitente, emiNome,
                                                      emiNFantasia,
                                                      emiLogradouro, emiNroEndereco, emiComplemento, emiBairro,
                                                      emiCodIbgeMunicipio, emiCidade, emiEstado, cep, emiIbgePais, emiNomePais, telefone,
                                                      inscEstadual, inscEstadualST, inscMunicipal, cnaeFiscal);
                    }

                    // The nature of operation is escaped the same way as the names, because it
                    // goes into the identification block.
                    string naturezaOP = oracleDReader["DESC_NAT_OPERACAO"].ToString().Replace("&", "&amp;");
                    // indicacaoPagto is parsed as Int32 and passed to the identification builders
                    // in the position after naturezaOP.
                    int tpEmet = Convert.ToInt32(oracleDReader["indicacaoPagto"].ToString());

                    // Both dates go through Convert.ToDateTime on the reader's text, so they are
                    // parsed with the current culture. The emission date also supplies the key's
                    // year and month.
                    DateTime dataEmissao = Convert.ToDateTime(oracleDReader["EMISSAO"].ToString());
                    DateTime dataEntSai = Convert.ToDateTime(oracleDReader["DATA_SAIDA_NFE"].ToString());

                    // The municipality where the taxable event occurs is the issuer's own IBGE
                    // municipality code.
                    string cMunFG = oracleDReader["CODIGO_IBGE_EMPRESA"].ToString();

                    int tprocEmissao = this._tipoLayout;
                    int tpAmb2 = this._tipoAmbiente;

                    finNFe = Convert.ToInt32(oracleDReader["FINALIDADE_NFE"].ToString());

                    // The emission type is always 4 here. It feeds both the 2G key builder and the
                    // identification block, so the key and the ide must agree on it.
                    int tpEmis = 4;
                    // The final-consumer indicator is always 0 for every invoice built here.
                    int indFinal = 0;
                    // Stays empty unless purpose 2 or 3 fills it with a reference fragment. The
                    // identification builders receive it either way.
                    string refNFe = "";
                    string NFeChave = "";
                    // complemento_ref_nf is parsed for every invoice, not only for complements. An
                    // empty or non-numeric value therefore throws into the header catch.
                    int nfRef = Convert.ToInt32(oracleDReader["complemento_ref_nf"].ToString());
                    string serieRef = oracleDReader["COMPLEMENTO_REF_SERIE"].ToString();

                    // Purposes 2 and 3 need the referenced invoice, which is looked up with its
                    // own connection by the number and series stored in the complement columns.
                    if (finNFe == 2 || finNFe == 3)
                    {
                        // The referenced-invoice lookup opens its own connection, so it does not
                        // disturb the reader on the shared connection.
                        OracleConnection oracleConn2 = Classe.ConexaoBanco();
                        OracleCommand oracleComm2 = Classe.ConexaoComando("pkgNFE.nfe_complemetar");
                        oracleComm2.Connection = oracleConn2;
                        oracleComm2.CommandType = CommandType.StoredProcedure;
                        oracleComm2.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                        oracleComm2.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                        oracleComm2.Parameters.Add("p_nota_fiscal", OracleType.Number, 10).Value = nfRef;
                        oracleComm2.Parameters.Add("p_serie", OracleType.VarChar, 5).Value = serieRef;
                        oracleComm2.Parameters.Add("cur_nfe_complemetar", OracleType.Cursor).Direction = ParameterDirection.Output;

                        try
                        {
                            oracleConn2.Open();
                            OracleDataReader sqlDR2 = Classe.DBReader();
                            sqlDR2 = oracleComm2.ExecuteReader();
                            // Only the first row of the referenced-invoice cursor is used. With no
                            // row, the next column read throws and the catch below aborts.
                            sqlDR2.Read();


                            string pdataRef = sqlDR2["emissao"].ToString();
                            string pcnpjRef = sqlDR2["cpf_cnpj"].ToString();
                            // The referenced model must parse as Int32. It is only needed when the
                            // reference is built without a key.
                            int pmodRef = Convert.ToInt32(sqlDR2["modelo"].ToString());
                            NFeChave = sqlDR2["chave_nfe"].ToString();

                            if (ide_verProc.Equals("2.00"))
                            {
                                // A referenced invoice with no stored key is cited by state, date,
                                // document, model, series and number. One that has a key is cited
                                // by the key alone.
                                if (NFeChave.Length < 1)
                                {
                                    // The referenced invoice is cited with the issuing state of
                                    // the current invoice, ide_cUF, and not with a state read from
                                    // the referenced row.
                                    refNFe += util2G.NFRef(ide_cUF, pdataRef, pcnpjRef, pmodRef, Convert.ToInt32(serieRef), nfRef);
                                }
                                else
                                {
                                    refNFe += util2G.NFeRef(NFeChave);

                                }
                            }
                            else
                            {
                                if (NFeChave.Length < 1)
                                {
                                    // Convert.ToInt32(serieRef) throws for a non-numeric
                                    // referenced series, and that ends the build through the catch
                                    // below.
                                    refNFe += util2G.NFRef(ide_cUF, pdataRef, pcnpjRef, pmodRef, Convert.ToInt32(serieRef), Convert.ToInt32(nfRef));
                                }
                                else
                                {
                                    refNFe += util2G.NFeRef(NFeChave);

                                }
                            }
                        }
                        catch (Exception X)
                        {
                            // The grid row's detail is the exception message. The finally block
                            // below still runs after this return.
                            oracleConn2.Dispose();
                            oracleConn2.Close();
                            oracleComm2.Dispose();
                            _flagErroNota = true;
                            _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Falha ao Buscar Dados NF Complementar.", X.Message, string.Empty);
                            return "";
                        }
                        finally
                        {
                            oracleComm2.Dispose();
                            oracleConn2.Close();
                            oracleConn2.Dispose();
                        }
                    }

                    // The local key builders take text arguments, so the state code, date parts,
                    // model, series and number are converted to strings first.
                    var cUF = System.Convert.ToString(ide_cUF);
                    // The key uses a two-digit year and month, e.g. an issue in March 2024 gives
                    // ano "24" and mes "03".
                    var ano = dataEmissao.Year.ToString().PadLeft(4, '0').Substring(2, 2);
                    var mes = dataEmissao.Month.ToString().PadLeft(2, '0');
                    // ide_mode and ide_serie are form fields. Their trimmed text becomes the model
                    // and series parts of the key, e.g. series 1 gives "1".
                    var mod = System.Convert.ToString(ide_mode).Trim();
                    var serie = System.Convert.ToString(ide_serie).Trim();
                    var numero = System.Convert.ToString(ide_nNF).Trim();
                    // Receives the builder's message through ref. It becomes the grid detail if
                    // the local key cannot be created.
                    string resultado = "";
                    // The same fixed security code is passed to both local key builders. Changing
                    // it changes every key built locally.
                    _codigoseguranca = "Belvebex";
                    // Both are ref outputs of the local builders, holding the numeric code and the
                    // check digit as text. They are parsed to Int32 only after success.
                    string numeroSeguranca = "";
                    string digitoSeguranca = "";

                    // An issuer with an 11-character document gets its key from the database
                    // procedure on the open connection. All other issuers build it locally through
                    // util2G.
                    if (emi_CNPJ.Length == 11)
                    {

                        // This command runs on oracleConn, which the header step already opened,
                        // so no Open call is made here.
                        OracleCommand oracleComm2 = Classe.ConexaoComando("pkgNFE.NFE_CHAVE_ACESSO");
                        oracleComm2.Connection = oracleConn;
                        oracleComm2.CommandType = CommandType.StoredProcedure;
                        try
                        {
                            oracleComm2.Parameters.Add("p_codigo_uf", OracleType.Number, 2).Value = ide_cUF;
                            // Year and month are joined into four characters, e.g. March 2024
                            // gives "2403".
                            oracleComm2.Parameters.Add("p_ano_mes_emissao", OracleType.VarChar, 4).Value = ano + mes;
                            oracleComm2.Parameters.Add("p_cnpj_cpf", OracleType.VarChar, 14).Value = emi_CNPJ;
                            oracleComm2.Parameters.Add("p_modelo", OracleType.VarChar, 2).Value = mod;
                            oracleComm2.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = serie;
                            oracleComm2.Parameters.Add("p_nota_fiscal", OracleType.VarChar, 9).Value = numero;
                            // Three output parameters come back: the numeric code, the check digit
                            // and the full key with its digit. All three are sized 44.
                            oracleComm2.Parameters.Add("chave_NFE", OracleType.VarChar, 44).Direction = ParameterDirection.Output;
                            oracleComm2.Parameters.Add("digito_chave", OracleType.VarChar, 44).Direction = ParameterDirection.Output;
                            oracleComm2.Parameters.Add("chave_digito_NFE", OracleType.VarChar, 44).Direction = ParameterDirection.Output;

                            oracleComm2.ExecuteNonQuery();

                            // The full key with its check digit becomes _chaveNFE. It is stored,
                            // placed in the document, and checked for length below.
                            _chaveNFE = Convert.ToString(oracleComm2.Parameters["chave_digito_NFE"].Value);
                            // The procedure returns the numeric code in chave_NFE and the check
                            // digit separately. Both must parse as Int32 or the catch aborts.
                            codigoNumerico = Convert.ToInt32(oracleComm2.Parameters["chave_NFE"].Value);
                            digitoVerificador = Convert.ToInt32(oracleComm2.Parameters["digito_chave"].Value);
                        }
                        catch (Exception X)
                        {
                            // This path closes and disposes the shared connection before
                            // returning, so no later step can use it.
                            oracleComm2.Dispose();
                            oracleConn.Close();
                            oracleConn.Dispose();
                            _flagErroNota = true;
                            _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Criando chave NFe: Não foi possível gerar a Chave NFe", X.Message, string.Empty);
                            return "";
                        }

                        // A full access key is 44 characters. Anything shorter stops the build
                        // before it is stored.
                        if (_chaveNFE.Length < 44)
                        {
                            _flagErroNota = true;
                            _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Criando chave NFe: A chave de acesso não foi gerada corretamente" + _chaveNFE + " Tamanho: " + _chaveNFE.Length, "", string.Empty);
                            return "";
                        }
                    }
                    else
                    {

                        // The emission type 4 is passed as text to the "2.00" key builder only.
                        // The older builder signature has no emission-type argument.
                        string tpEmisTexto = Convert.ToString(tpEmis);
                        int criaChaveNFe = 0;

                        if (ide_verProc.Equals("2.00"))
                        {
                            criaChaveNFe = util2G.CriaChaveNFe2G(cUF, ano, mes, emi_CNPJ, mod, serie, numero, tpEmisTexto, _codigoseguranca, ref resultado, ref numeroSeguranca, ref digitoSeguranca, ref _chaveNFE);
                        }
                        else
                        {
                            criaChaveNFe = util2G.CriaChaveNFe(cUF, ano, mes, emi_CNPJ, mod, serie, numero, _codigoseguranca, ref resultado, ref numeroSeguranca, ref digitoSeguranca, ref _chaveNFE);
                        }
                        // Only the result 5601 counts as a created key. Any other code aborts with
                        // the builder's message.
                        if (criaChaveNFe.ToString() != "5601") /* conferir se houve sucesso na criação da chave*/
                        {
                            // Failure here also releases the header command and the shared
                            // connection before the method leaves.
                            oracleComm.Dispose();
                            oracleConn.Close();
                            oracleConn.Dispose();
                            _flagErroNota = true;
                            _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Criando chave NFe: Não foi possível criar Chave NFe.", resultado, string.Empty);
                            return "";
                        }
                        else
                        {
                            // Both outputs must be numeric text. A parse failure throws into the
                            // header catch, even though the builder reported success.
                            codigoNumerico = Convert.ToInt32(numeroSeguranca);
                            digitoVerificador = Convert.ToInt32(digitoSeguranca);
                        }
                    }

                    // The key is written to the invoice before the document is built. A later
                    // failure therefore leaves this key stored on the row.
                    OracleDataReader pDataReader2 = Classe.DBReader();
                    // Storing the key uses the shared connection while the header reader is still
                    // open on it.
                    OracleCommand pCmd3 = Classe.ConexaoComando("pkgnfe.nfe_grava_chave");
                    pCmd3.Connection = oracleConn;
                    pCmd3.CommandType = CommandType.StoredProcedure;
                    pCmd3.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
                    pCmd3.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
                    pCmd3.Parameters.Add("p_nota_fiscal", OracleType.Number, 8).Value = pNotaFiscal;
                    pCmd3.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = _numeroSerie;
                    pCmd3.Parameters.Add("p_chave_nfe", OracleType.VarChar, 44).Value = _chaveNFE;
                    pCmd3.Parameters.Add("cur_nfe_grava_chave", OracleType.Cursor).Direction = ParameterDirection.Output;

                    try
                    {
                        pDataReader2 = pCmd3.ExecuteReader();
                        // Only the first row of the storage cursor is read. Its retorno and
                        // mensagem decide whether the build goes on.
                        pDataReader2.Read();

                        string msg = pDataReader2["mensagem"].ToString();
                        int retorno = Convert.ToInt32(pDataReader2["retorno"].ToString());

                        // The procedure signals refusal with retorno -1 and its reason in
                        // mensagem.
                        if (retorno == -1)
                        {
                            _flagErroNota = true;
                            _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Gravando chave NFe: ", msg, string.Empty);
                            return "";
                        }
                    }
                    catch (Exception X)
                    {
                        // On an exception the shared connection is closed and disposed here. The
                        // finally then disposes the command and reader again.
                        pCmd3.Dispose();
                        pDataReader2.Dispose(); ;
                        oracleConn.Close();
                        oracleConn.Dispose();
                        _flagErroNota = true;
                        _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Gravando chave NFe: Não foi possível atualizar a Chave NFe", X.Message, string.Empty);
                        return "";
                    }
                    finally
                    {
                        // The finally releases only the command and reader of this call, so the
                        // shared connection stays open for the identification and item steps.
                        pCmd3.Dispose();
                        pDataReader2.Dispose();
                    }

                    // Identificação da Nota fiscal

                    string dhCont = string.Empty;
                    // DateTime.MinValue and the empty contingency fields are passed as "not set"
                    // to the 2G identification builder.
                    DateTime xJust = DateTime.MinValue;
                    string dSaiEnt = string.Empty;

                    if (ide_verProc.Equals("2.00"))
                    {
                        // The identification block must carry the same numeric code and check
                        // digit that went into the key. Both come from the key step just above,
                        // whichever path produced them.
                        ide = util2G.identificador2G(ide_cUF, codigoNumerico, naturezaOP, tpEmet, ide_mode, ide_serie, ide_nNF, dataEmissao, dataEntSai, dhCont, tpNF, cMunFG, refNFe, tprocEmissao, tpEmis, digitoVerificador, tpAmb2, finNFe, indFinal, ide_verProc, xJust, dSaiEnt);
                    }
                    else
                    {
                        // The older identification builder gets the same arguments minus the
                        // contingency fields, xJust and dSaiEnt.
                        ide = util2G.identificador(ide_cUF, codigoNumerico, naturezaOP, tpEmet, ide_mode, ide_serie, ide_nNF, dataEmissao, dataEntSai, tpNF, cMunFG, refNFe, tprocEmissao, tpEmis, digitoVerificador, tpAmb2, finNFe, indFinal, ide_verProc);
                    }

                    // Customer documents shorter than 14 characters go to the CPF field and the
                    // rest go to CNPJ. Exactly one of the two is filled.
                    if (oracleDReader["CPF_CNPJ_DESTINATARIO"].ToString().Length < 14)
                        cpfDest = oracleDReader["CPF_CNPJ_DESTINATARIO"].ToString();
                    else
                        cnpjDest = oracleDReader["CPF_CNPJ_DESTINATARIO"].ToString();

                    // Customer name, trade name and address texts are escaped for ampersands. The
                    // trade name is read but not passed to either recipient builder.
                    string nomedest = oracleDReader["NOME_CLI"].ToString().Replace("&", "&amp;");
                    string nomeFantasia = oracleDReader["FANTASIA_CLI"].ToString().Replace("&", "&amp;");

                    string logradouro = oracleDReader["ENDERECO_CLI"].ToString().Replace("&", "&amp;");
                    string nroEndereco = oracleDReader["NUMERO_CLI"].ToString();
                    string compEndereco = oracleDReader["COMPLEMENTO_CLI"].ToString().Replace("&", "&amp;");
                    string bairro = oracleDReader["BAIRRO_CLI"].ToString().Replace("&", "&amp;");

                    string codMunicipio = oracleDReader["CODIGO_IBGE_CLIENTE"].ToString();
                    string municipio = oracleDReader["CIDADE_CLI"].ToString().Replace("&", "&amp;");
                    string estado = oracleDReader["UF_CLI"].ToString();
                    string cepDest = oracleDReader["CEP_CLI"].ToString();
                    // Unlike the issuer, the customer's country code and name come from the
                    // database columns.
                    string codigoPais = oracleDReader["codigo_pais"].ToString();
                    string nomePais = oracleDReader["nome_pais"].ToString();
                    string foneDest = oracleDReader["FONE_CLI"].ToString();
                    string inscEstadualDest = oracleDReader["INSC_ESTADUAL_CLI"].ToString();
                    // The customer's ST registration is always sent empty.
                    string inscST = "";
                    // The e-mail address is passed only to the "2.00" recipient builder.
                    string emailDest = oracleDReader["E_MAIL"].ToString();

                    if (ide_verProc.Equals("2.00"))
                    {
                        nd = util2G.destinatario2G(cnpjDest, cpfDest, nomedest,
                                                  logradouro, nroEndereco, compEndereco, bairro,
                                                  codMunicipio, municipio, estado, cepDest, codigoPais, nomePais, foneDest,
                                                  inscEstadualDest, inscST, emailDest);
                    }
                    else
                    {
                        nd = util2G.destinatario(cnpjDest, cpfDest, nomedest,
                                                logradouro, nroEndereco, compEndereco, bairro,
                                                codMunicipio, municipio, estado, cepDest, codigoPais, nomePais, foneDest,
                                                inscEstadualDest, inscST);
                    }



                    string frete = oracleDReader["FRETE"].ToString();

                    //  Transportadora
                    if (frete == "2")
                    {
                        redz = "1";
                    }
                    else
                    {
                        redz = "0";
                    }

                    // Both carrier documents are cleared before the split, so a value from an
                    // earlier row of the cursor cannot remain.
                    transportaCNPJ = "";
                    transportaCPF = "";
                    // The carrier uses a different split from the customer: longer than 11
                    // characters counts as a CNPJ. A 12 or 13 character value therefore lands in
                    // the CNPJ field here.
                    if (oracleDReader["CPF_CNPJ_TRANSP"].ToString().Length > 11)
                        transportaCNPJ = oracleDReader["CPF_CNPJ_TRANSP"].ToString();
                    else
                        transportaCPF = oracleDReader["CPF_CNPJ_TRANSP"].ToString();

                    nomeTransporta = oracleDReader["NOME_TRANSP"].ToString().Replace("&", "&amp;");
                    // The carrier registration is kept as read here. The text "ISENTO" is blanked
                    // later, when the carrier block is built.
                    inscEstTransporta = oracleDReader["INSC_ESTADUAL_TRANSP"].ToString();
                    endTransporta = oracleDReader["ENDERECO_TRANSP"].ToString().Replace("&", "&amp;");
                    cidadeTransporta = oracleDReader["CIDADE_TRANSP"].ToString();
                    ufTransporta = oracleDReader["UF_TRANSP"].ToString();

                    // The plate is kept for after the items, where an empty plate leaves out the
                    // vehicle block.
                    placa = oracleDReader["PLACA"].ToString();
                    // The vehicle UF is taken from the carrier's UF column, not from the vehicle.
                    ufVeic = oracleDReader["UF_TRANSP"].ToString();
                    // The ANTT registration, brand and numbering are always empty strings.
                    antt = "";

                    // Volume quantity and both weights are parsed as doubles. A non-numeric value
                    // throws into the header catch.
                    qVol = Convert.ToDouble(oracleDReader["QTDE_ESPECIE"].ToString());
                    esp = oracleDReader["ESPECIE"].ToString();
                    marcaV = "";
                    numeracao = "";
                    pesoL = Convert.ToDouble(oracleDReader["PESO_LIQUIDO"].ToString());
                    pesoB = Convert.ToDouble(oracleDReader["PESO_BRUTO"].ToString());

                    try
                    {
                        // A missing or non-numeric VALOR_II column yields 0 as the header
                        // import-tax total.
                        valorIICabecalho = Convert.ToDouble(oracleDReader["VALOR_II"].ToString());
                    }
                    catch
                    {
                        valorIICabecalho = 0;
                    }
                }
            }
            catch (Exception X)
            {
                // A failure anywhere in the header loop, including in the key and identification
                // steps, is reported with this prefix and the exception message.
                oracleComm.Dispose();
                oracleConn.Close();
                oracleConn.Dispose();
                _flagErroNota = true;
                _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Gerando cabeçalho NFe : ", X.Message, string.Empty);
                return "";
            }
            finally
            {
                oracleComm.Dispose();
            }

            // These totals start at zero and are added to once per item below. They then feed the
            // ICMS and ISSQN total blocks.
            double baseICMS = 0;
            double valorICMS = 0;
            double basICMSST = 0;
            double valorICMSST = 0;
            double valorProdutos = 0;
            double valorFrete = 0;
            double valorSeguro = 0;
            double valorDesconto = 0;
            double valorIPIItens = 0;
            double baseIPI = 0;
            double valorII = 0;
            double valorIPI = 0;
            double valorPIS = 0;
            double valorCOFINS = 0;
            double valorOutros = 0;
            double valorServicos = 0;
            double baseISSQN = 0;
            double valorISSQN = 0;
            double valorPISServico = 0;
            double valorCOFINSServico = 0;
            double dbprodTotal = 0;
            double baseIcmsProduto = 0;
            double basICMSItem = 0;
            // The taxable quantity and unit price are kept both as text, for the "2.00" builder,
            // and as numbers, for the older builder. They are refreshed for each item.
            string sQtdeTrib = "0";
            double dbQtdeTrib = 0;
            string sValorUnitTrib = "0";
            double dbValorUnitTrib = 0;
            double valorFreteItem = 0;
            double valorSeguroItem = 0;
            double valorDescontoItem = 0;
            string extipi = "";
            // The running item counter. The first item read gets 1 after the increment below.
            int itemId = 0;
            // Collects every item's detail block in read order. The whole string becomes the items
            // part of the document.
            string obj = "";
            // The batch values are method-level variables. They are set again only for goods that
            // have a batch number.
            string lote = "";
            double qtdeLote = 0;
            double precoLote = 0;
            string med = "";

            // The items procedure also runs on the shared connection, which is still open from the
            // header step.
            oracleComm = Classe.ConexaoComando("pkgNFE.NFE_ITENS_VENDA");
            oracleComm.Connection = oracleConn;
            oracleComm.CommandType = CommandType.StoredProcedure;
            oracleComm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
            oracleComm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
            oracleComm.Parameters.Add("p_nota_fiscal", OracleType.Number, 10).Value = pNotaFiscal;
            // The series is sent as a number here. A non-numeric _numeroSerie throws before the
            // items are read.
            oracleComm.Parameters.Add("p_serie", OracleType.VarChar, 5).Value = Convert.ToInt32(_numeroSerie);
            oracleComm.Parameters.Add("cur_itens_venda", OracleType.Cursor).Direction = ParameterDirection.Output;

            try
            {
                // While this item reader is open, the DI and addition commands below run on the
                // same connection.
                OracleDataReader oracleDReader3 = Classe.DBReader();
                oracleDReader3 = oracleComm.ExecuteReader();

                while (oracleDReader3.Read())
                {
                    // Items are numbered from 1 in read order, and this number tags each detail
                    // block.
                    itemId++;
                    // The product type is upper-cased before it is compared, so "s" and "S" both
                    // mean a service item. Any other value is handled as goods.
                    string produtoTipo = oracleDReader3["tipo_produto"].ToString().ToUpper();
                    string produtoCod = oracleDReader3["produto"].ToString();
                    string produtoCodBarras = oracleDReader3["codigo_barra"].ToString();
                    string produtoNome = oracleDReader3["descricao"].ToString().Replace("&", "&amp;");
                    string produtoClassFisc = oracleDReader3["classif_fiscal"].ToString();
                    pOper = Convert.ToDouble((oracleDReader3["PERC_ICMS_SN"].ToString()));
                    // extipi is reset for each item, so an item with an empty EX TIPI column does
                    // not inherit the previous item's value.
                    extipi = "";
                    if ((oracleDReader3["extipi"].ToString().Length) >= 1)
                    {
                        extipi = oracleDReader3["extipi"].ToString();
                    }

                    // The NCM genre is parsed for every item, but only the older product builder
                    // receives it.
                    var produtoGenNCM = Convert.ToInt32(oracleDReader3["genero_produto_ncm"].ToString());
                    var produtoCfop = Convert.ToInt32(oracleDReader3["cfop"].ToString());
                    string Unidade = oracleDReader3["unidade"].ToString();
                    // The quantity and unit price are read twice: the *_2 text columns go to the
                    // "2.00" builder, and the parsed doubles go to the older builder.
                    String sQtde_2 = oracleDReader3["qtde_2"].ToString().Trim();
                    Double dbQtde = Convert.ToDouble(oracleDReader3["qtde"].ToString().Trim());
                    String sUnidPrec_2 = oracleDReader3["preco_unitario_2"].ToString();
                    Double dbUnidPrec = Convert.ToDouble(oracleDReader3["preco_unitario"].ToString());
                    // valor_item is the item total given to the product builders and added into
                    // the goods total.
                    dbprodTotal = Convert.ToDouble(oracleDReader3["valor_item"].ToString());

                    // A zero-value invoice forces every item's unit price text and total to 0
                    // while keeping the quantities.
                    if (valorNFe == 0)
                    {
                        sUnidPrec_2 = "0";
                        dbprodTotal = 0;
                    }

                    if (produtoCfop.ToString().Length == 0)
                    {
                        if (produtoTipo == "S")
                        {
                            produtoCfop = cfopServico;
                        }
                        else
                        {
                            produtoCfop = cfopProduto;
                        }
                    }
                    // Only goods read base_icms. For a service item the column is not read and the
                    // base is 0.
                    if (produtoTipo != "S")
                    {
                        baseIcmsProduto = Convert.ToDouble(oracleDReader3["base_icms"].ToString());
                    }
                    else
                    {
                        baseIcmsProduto = 0;
                    }
                    basICMSItem = baseIcmsProduto;

                    // The DI values are reset for each item, so an item without import
                    // declarations sends an empty DI string.
                    string strnuDI = string.Empty;
                    string strLocalDesembaraco = string.Empty;
                    string strUFDesembaraco = string.Empty;
                    string strCodExportador = string.Empty;
                    string DI = string.Empty;
                    OracleDataReader orclReader = Classe.DBReader();

                    // Import declarations are looked up per product code on the shared connection.
                    // Each declaration then gathers its own additions, and all of them are joined
                    // into one DI string for the item.
                    OracleCommand orclCommand = Classe.ConexaoComando("pkgnfe.nfe_di");
                    orclCommand.Connection = oracleConn;
                    orclCommand.CommandType = CommandType.StoredProcedure;
                    orclCommand.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
                    orclCommand.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
                    orclCommand.Parameters.Add("p_nota_fiscal", OracleType.Number, 8).Value = pNotaFiscal;
                    orclCommand.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = _numeroSerie;
                    orclCommand.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = produtoCod;
                    orclCommand.Parameters.Add("cur_nfe_DI", OracleType.Cursor).Direction = ParameterDirection.Output;

                    // Each row of this cursor is one import declaration for this product on this
                    // invoice.
                    orclReader = orclCommand.ExecuteReader();

                    while (orclReader.Read())
                    {
                        strnuDI = orclReader["numero_di"].ToString();
                        // Registration and clearance dates must parse as dates. A bad value throws
                        // into the items catch.
                        DateTime dtRegistro = Convert.ToDateTime(orclReader["data_registro"].ToString());

                        strLocalDesembaraco = orclReader["local_desembaraco"].ToString();
                        strUFDesembaraco = orclReader["uf_desembaraco"].ToString();

                        DateTime dtDesembaraco = Convert.ToDateTime(orclReader["data_desembaraco"].ToString());
                        strCodExportador = orclReader["codigo_exportador"].ToString();

                        // The addition fields start fresh for each declaration. addDI collects
                        // only this declaration's additions.
                        string addDI = string.Empty;
                        int strNuAdicao = 0;
                        int strSqAdicao = 0;
                        string strCodigoFabricante = string.Empty;
                        double strValorDesconto = 0;
                        OracleDataReader orclReader2 = Classe.DBReader();

                        OracleCommand orclCommand2 = Classe.ConexaoComando("pkgnfe.nfe_di_adicao");
                        orclCommand2.Connection = oracleConn;
                        orclCommand2.CommandType = CommandType.StoredProcedure;
                        orclCommand2.Parameters.Add("p_empresa", OracleType.Number, 3).Value = _empresa;
                        orclCommand2.Parameters.Add("p_filial", OracleType.Number, 3).Value = _filial;
                        orclCommand2.Parameters.Add("p_nota_fiscal", OracleType.Number, 8).Value = pNotaFiscal;
                        orclCommand2.Parameters.Add("p_serie", OracleType.VarChar, 3).Value = _numeroSerie;
                        orclCommand2.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = produtoCod;
                        // The additions are selected by the current declaration number, as well as
                        // by the invoice and product.
                        orclCommand2.Parameters.Add("p_numero_di", OracleType.VarChar, 10).Value = strnuDI;
                        orclCommand2.Parameters.Add("cur_nfe_di_adicao", OracleType.Cursor).Direction = ParameterDirection.Output;

                        orclReader2 = orclCommand2.ExecuteReader();

                        while (orclReader2.Read())
                        {
                            strNuAdicao = Convert.ToInt32(orclReader2["numero_adicao"].ToString());
                            strSqAdicao = Convert.ToInt32(orclReader2["sequencia"].ToString());
                            strCodigoFabricante = orclReader2["codigo_fabricante"].ToString();
                            strValorDesconto = Convert.ToDouble(orclReader2["valor_desconto"].ToString());

                            // Additions are concatenated in cursor order into the declaration's
                            // addition block.
                            addDI += util2G.adi(strNuAdicao, strSqAdicao, strCodigoFabricante, strValorDesconto);
                        }
                        // The additions reader and command are released after each declaration,
                        // before the next declaration row is read.
                        orclReader2.Close();
                        orclCommand2.Dispose();

                        // One DI block per declaration is appended, each holding its own
                        // additions.
                        DI += util2G.DI(strnuDI, dtRegistro, strLocalDesembaraco, strUFDesembaraco, dtDesembaraco, strCodExportador, addDI);
                    }
                    // The declaration reader is closed before the item's taxes are read, and the
                    // connection stays open for the next item.
                    orclReader.Close();
                    orclCommand.Dispose();

                    // The taxable barcode is always empty.
                    string codBarrasTrib = "";
                    // The taxable unit, quantity and price come from the same columns as the
                    // commercial ones. Both sets therefore carry the same values for each item.
                    string unidadeTrib = oracleDReader3["unidade"].ToString();
                    sQtdeTrib = oracleDReader3["qtde_2"].ToString().Trim();
                    dbQtdeTrib = Convert.ToDouble(oracleDReader3["qtde"].ToString().Trim());
                    sValorUnitTrib = oracleDReader3["preco_unitario_2"].ToString();
                    dbValorUnitTrib = Convert.ToDouble(oracleDReader3["preco_unitario"].ToString());

                    // Freight, insurance and discount per item go into the product block and are
                    // added to the invoice totals.
                    valorFreteItem = Convert.ToDouble(oracleDReader3["valor_frete"].ToString());
                    valorSeguroItem = Convert.ToDouble(oracleDReader3["valor_seguro"].ToString());
                    valorDescontoItem = Convert.ToDouble(oracleDReader3["valor_desconto"].ToString());

                    string secDI = DI;
                    string produtoRastro = "";

                    double valorOutrosItem = Convert.ToDouble(oracleDReader3["valor_outras_despesas"].ToString());
                    // viTot is 1 for goods and 0 for services. Only the "2.00" product builder
                    // receives it.
                    int viTot = 1;
                    String prodCEST = String.Empty;
                    string produto = string.Empty;


                    if (produtoTipo == "S")
                    {
                        viTot = 0;
                    }
                    else
                    {
                      
                        try
                        {

                            // Only goods with a batch number get a tracking block. A bad or
                            // missing batch date silently drops the block instead of aborting the
                            // invoice.
                            if (oracleDReader3["lote_estoque"].ToString().Length > 0)
                            {
                                // The batch quantity and price are taken from the item's own qtde
                                // and preco_unitario columns.
                                lote = oracleDReader3["lote_estoque"].ToString();
                                DateTime vVal = Convert.ToDateTime(oracleDReader3["lote_validade"].ToString());
                                DateTime vFab = Convert.ToDateTime(oracleDReader3["lote_fabricacao"].ToString());
                                precoLote = Convert.ToDouble(oracleDReader3["preco_unitario"].ToString());
                                qtdeLote = Convert.ToDouble(oracleDReader3["qtde"].ToString().Trim());

                                // The batch block goes to the product builder as produtoRastro. It
                                // stays "" when there is no batch or the catch fires.
                                med = util2G.med(lote, qtdeLote, vFab, vVal, precoLote);
                                produtoRastro = med;
                            }
                            else
                            {
                                med = "";
                            }
                        }
                        catch
                        {
                            med = "";
                        }


                    }

                    if (ide_verProc.Equals("2.00"))
                    {
                        // The "2.00" builder gets the text quantities and prices, an empty CEST
                        // and a trailing 0. The older builder below gets the numeric forms and the
                        // NCM genre.
                        produto = util2G.produto2G(produtoCod, produtoCodBarras, produtoNome, produtoClassFisc, extipi, produtoCfop, Unidade, sQtde_2, sUnidPrec_2, dbprodTotal, codBarrasTrib, unidadeTrib, sQtdeTrib, sValorUnitTrib, valorFreteItem, valorSeguroItem, valorDescontoItem, valorOutrosItem, viTot, secDI, produtoRastro, prodCEST, 0);
                    }
                    else
                    {
                        produto = util2G.produto(produtoCod, produtoCodBarras, produtoNome, produtoClassFisc, extipi, produtoGenNCM, produtoCfop, Unidade, dbQtde, dbUnidPrec, dbprodTotal, codBarrasTrib, unidadeTrib, dbQtdeTrib, dbValorUnitTrib, valorFreteItem, valorSeguroItem, valorDescontoItem, secDI, produtoRastro);
                    }

                    //  Dados do ICMS


                    icmsBase = oracleDReader3["SITUACAO_TRIBUTARIA"].ToString();
                    // The first character of the tax situation is the origin and the next two are
                    // the CST, e.g. "060" gives orig "0" and sitTrib "60". A value shorter than 3
                    // characters throws and aborts the items.
                    string orig = icmsBase.Substring(0, 1);
                    string sitTrib = icmsBase.Substring(1, 2);
                    // The ICMS operation code defaults to 3. It changes only under the "2.00"
                    // layout when the item carries ST.
                    int icmsOp = 3;
                    // The reduction, rate and value are read as doubles for every item, including
                    // services.
                    redbaseICMS = Convert.ToDouble(oracleDReader3["PERC_REDUCAO_BASE_ICMS"].ToString());
                    aliquotaIcmsItem = Convert.ToDouble(oracleDReader3["perc_icms"].ToString());
                    valorIcmsItem = Convert.ToDouble(oracleDReader3["valor_icms"].ToString());
                    motDesIcms = 0;
                    pOper = 0;
                    vICMSOp = 0;

                    // The ST base, rate and value feed the ICMS group and the ST totals, and
                    // decide whether icmsOp changes.
                    basICMSItemST = Convert.ToDouble(oracleDReader3["BASE_ICMS_SUB"].ToString());
                    pICMSST = Convert.ToDouble(oracleDReader3["PERC_ICMS_SUB"].ToString());
                    valorIcmsItemST = Convert.ToDouble(oracleDReader3["VALOR_ICMS_SUB"].ToString());

                    string retemST = oracleDReader3["RETEM_ST"].ToString();
                    // The Simples Nacional credit rate and value go only to the "2.00" ICMS
                    // builder.
                    double pPCredSN = Convert.ToDouble(oracleDReader3["PERC_ICMS_SN"].ToString());
                    double vCredICMSSN = Convert.ToDouble(oracleDReader3["VALOR_ICMS_SN"].ToString());


                    // Retained ST, deferral and the return indicator stay 0 unless the retained-ST
                    // rule below fills the first two.
                    double vBCSTRet = 0, vICMSSTRet = 0, pDif = 0, vICMSDif = 0;
                    int indDevolucao = 0;
                    double pRedBC = 0;

                    if (redbaseICMS > 0)
                    {
                        // The reduction is stored as the percent removed, and the builder receives
                        // the percent kept, e.g. a reduction of 40 gives pRedBC 60.
                        pRedBC = 100 - redbaseICMS;
                    }

                    string ufST = string.Empty;



                    DateTime dtAux = System.DateTime.Now;

                    if (ide_verProc.Equals("2.00"))
                    {
                        // Under regime "1" a code above 100 is taken whole as the situation with
                        // origin "0", e.g. "101" stays "101".
                        if ((Convert.ToInt32(icmsBase) > 100) && (regimeApuracao == "1"))
                        {
                            orig = "0";
                            sitTrib = icmsBase;
                        }


                        // When the item carries ST, icmsOp and motDesIcms are chosen by pOper,
                        // which is reset to 0 for each item just above.
                        if (valorIcmsItemST > 0)
                        {
                            if (pOper > 0)
                            {
                                icmsOp = 0;
                                motDesIcms = 4;
                            }
                            else
                            {
                                icmsOp = 1;
                                motDesIcms = 5;
                            }
                        }

                        // Retained ST copies the ST base and value into the retained fields.
                        if (retemST == "S")
                        {
                            vBCSTRet = basICMSItemST;
                            vICMSSTRet = valorIcmsItemST;
                        }



                    }

                    // Services never carry an ICMS base, even if the item row has one.
                    if(produtoTipo == "S"){
                        basICMSItem = 0;
                    }


                    string icms = string.Empty;
                    if (ide_verProc.Equals("2.00"))
                    {
                        // The "2.00" builder receives the extra retained-ST, deferral,
                        // reduced-base and credit fields. The older builder stops at the ST value.
                        icms = util2G.icms2G(orig, sitTrib, icmsOp, redbaseICMS, basICMSItem, aliquotaIcmsItem, valorIcmsItem, motDesIcms, pOper, vICMSOp, basICMSItemST, pICMSST, valorIcmsItemST, vBCSTRet, vICMSSTRet, pDif, vICMSDif, indDevolucao, pRedBC, ufST, pPCredSN, vCredICMSSN);
                    }
                    else
                    {

                        icms = util2G.icms(orig, sitTrib, icmsOp, redbaseICMS, basICMSItem, aliquotaIcmsItem, valorIcmsItem, motDesIcms, pOper, vICMSOp, basICMSItemST, pICMSST, valorIcmsItemST);
                    }

                                  
                    // DADOS PIS
                    string codSituTribPIS = oracleDReader3["COD_ST_PIS"].ToString();
                    // Base, rate and value of PIS come from the item. A non-numeric value throws
                    // into the items catch.
                    double basPIS = Convert.ToDouble(oracleDReader3["BASE_PIS"].ToString());
                    double percentualPIS = Convert.ToDouble(oracleDReader3["PERC_PIS"].ToString());
                    double valPIS = Convert.ToDouble(oracleDReader3["VALOR_PIS"].ToString());
                    // bc and ali are passed as 0 to both PIS and COFINS. They are reset before the
                    // COFINS call.
                    double bc = 0;
                    double ali = 0;

                    // The PIS group is built for every item, goods or service.
                    string pis = util2G.PIS(codSituTribPIS, basPIS, percentualPIS, valPIS, bc, ali);

                    // DADOS COFINS
                    string codSituTribCOFINS = oracleDReader3["COD_ST_COFINS"].ToString();
                    double basCOFINS = Convert.ToDouble(oracleDReader3["BASE_COFINS"].ToString());
                    double percentualCOFINS = Convert.ToDouble(oracleDReader3["PERC_COFINS"].ToString());
                    double valCOFINS = Convert.ToDouble(oracleDReader3["VALOR_COFINS"].ToString());
                    bc = 0;
                    ali = 0;

                    string cofins = "";
                    // The COFINS group is built the same way as PIS, from the item's own code,
                    // base, rate and value.
                    cofins = util2G.COFINS(codSituTribCOFINS, basCOFINS, percentualCOFINS, valCOFINS, bc, ali);



                    double pBCOp = Convert.ToDouble(oracleDReader3["BASE_COFINS_ST"].ToString());
                    double ppDif = Convert.ToDouble(oracleDReader3["PERC_COFINS_ST"].ToString());
                    double vBCSTRetCOFINS = Convert.ToDouble(oracleDReader3["VALOR_COFINS_ST"].ToString());
                    util2G.COFINSST(pBCOp, ppDif, vBCSTRetCOFINS, 0, ali);

                    // The IPI builder always gets empty class, producer document and seal fields,
                    // a zero seal count and the code "999".
                    string clEnq = "";
                    string cnpjProd = "";
                    string cSelo = "";
                    double qSelo = 0;
                    string cEnq = "999";

                    string codSituTribIPI = oracleDReader3["COD_ST_IPI"].ToString();
                    double basIPI = Convert.ToDouble(oracleDReader3["BASE_IPI"].ToString());
                    double percentualIPI = Convert.ToDouble(oracleDReader3["PERC_IPI"].ToString());

                    double valorIPIItem = Convert.ToDouble(oracleDReader3["VALOR_IPI"].ToString());

                    double bcicm = 0;
                    double vaodif = 0;

                    // retorno_cfop "S" removes the IPI group from the item whatever its value or
                    // CFOP.
                    String cfopRetorno = oracleDReader3["retorno_cfop"].ToString();

                    
                    
                    string IPIProd = string.Empty;

                    // IPI is emitted only for items not flagged as a CFOP return, and then only
                    // when there is a value or the CFOP is 3551 or 3930.
                    if (cfopRetorno != "S")
                    {
                        if (valorIPIItem > 0)
                        {
                            IPIProd += util2G.IPI(clEnq, cnpjProd, cSelo, qSelo, cEnq, codSituTribIPI, basIPI, percentualIPI, valorIPIItem, bcicm, vaodif);
                        }
                        else if (produtoCfop == 3551)
                        {
                            IPIProd += util2G.IPI(clEnq, cnpjProd, cSelo, qSelo, cEnq, codSituTribIPI, basIPI, percentualIPI, valorIPIItem, bcicm, vaodif);
                        }
                        else if (produtoCfop == 3930)
                        {
                            IPIProd += util2G.IPI(clEnq, cnpjProd, cSelo, qSelo, cEnq, codSituTribIPI, basIPI, percentualIPI, valorIPIItem, bcicm, vaodif);
                        }
                    }

                    // The item value, ISS rate and ISS value feed the ISSQN group and the service
                    // totals.
                    valorItem = Convert.ToDouble(oracleDReader3["valor_item"].ToString());
                    percentualISS = Convert.ToDouble(oracleDReader3["perc_iss"].ToString());
                    valorISS = Convert.ToDouble(oracleDReader3["valor_iss"].ToString());
                    string codServ = codigoIBGEIss;
                    // Convert.ToInt32 on the double rounds to the nearest whole number, e.g. 1401
                    // stays 1401.
                    int idLC116 = Convert.ToInt32(codIss);
                    string issqn;

                    // Service items feed only the ISS totals, and PIS and COFINS are added to the
                    // service totals too.
                    if (produtoTipo == "S")
                    {
                        valorServicos = valorServicos + valorItem;
                        baseISSQN = baseISSQN + valorItem;
                        valorISSQN = valorISSQN + valorISS;
                        valorPISServico = valorPISServico + valPIS;
                        valorCOFINSServico = valorCOFINSServico + valCOFINS;

                        // A service item needs both an ISS service code and a municipality code.
                        // Either one missing aborts the whole invoice.
                        if (codIss == 0)
                        {
                            _flagErroNota = true;
                            _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Favor informar o código de serviço do iss na Nota Fiscal", "", string.Empty);
                            // This path closes the shared connection directly. The items finally
                            // then disposes only the command.
                            oracleConn.Close();
                            oracleConn.Dispose();
                            return "";
                        }
                        if (codServ == "0")
                        {
                            _flagErroNota = true;
                            _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Favor informar o código do município do serviço do iss na Nota Fiscal", "", string.Empty);
                            oracleConn.Close();
                            oracleConn.Dispose();
                            return "";
                        }

                        if (ide_verProc.Equals("2.00"))
                        {
                            // The "2.00" ISSQN builder gets the fixed indicator "N" after the
                            // service code.
                            issqn = util2G.ISSQN2G(valorItem, percentualISS, valorISS, codServ, idLC116, "N");
                        }
                        else
                        {
                            issqn = util2G.ISSQN(valorItem, percentualISS, valorISS, codServ, idLC116);
                        }
                        // Clearing icms makes the tax block take the ISSQN group in its first slot
                        // instead of ICMS.
                        icms = "";
                    }
                    else
                    {
                        issqn = "";
                    }

                    // The import-tax base, customs expenses, value and IOF are parsed for every
                    // item, even when no II group results.
                    double baseCalII = Convert.ToDouble(oracleDReader3["BASE_CALCULO_II"].ToString());
                    double despAduan = Convert.ToDouble(oracleDReader3["DESPESA_ADUANEIRA"].ToString());
                    double valorIIItem = Convert.ToDouble(oracleDReader3["VALOR_II"].ToString());
                    double valIOF = Convert.ToDouble(oracleDReader3["VALOR_IOF_II"].ToString());
                    string II = "";
                    // The import-tax group is emitted when the item has a value, or with zero
                    // values for CFOP 3930, 3551 and 3102.
                    if (valorIIItem > 0)
                    {
                        II += util2G.II(baseCalII, despAduan, valorIIItem, valIOF);
                    }
                    else
                    {
                        if (produtoCfop == 3930)
                        {
                            II += util2G.II(baseCalII, despAduan, valorIIItem, valIOF);
                        }
                        else if (produtoCfop == 3551)
                        {
                            II += util2G.II(baseCalII, despAduan, valorIIItem, valIOF);
                        }
                        else if (produtoCfop == 3102)
                        {
                            II += util2G.II(baseCalII, despAduan, valorIIItem, valIOF);
                        }
                        else
                        {
                            II = "";
                        }
                    }

                    string impostos = "";

                    if (icms == "")
                    {
                        // For a service, e.g. an item with issqn set and icms cleared, the ISSQN
                        // group fills the first slot and the last slot is passed as "".
                        impostos = util2G.imposto(issqn, IPIProd, II, pis, "", cofins, "", "");
                    }
                    else
                    {
                        // For goods the ICMS group fills the first slot and issqn, which is "" for
                        // goods, the last one.
                        impostos = util2G.imposto(icms, IPIProd, II, pis, "", cofins, "", issqn);
                    }

                    string infAdProduto = "";
                    // The additional product information is always built from an empty string.
                    string infAdProd = util2G.infAdProd(infAdProduto);

                    // Goods totals include only non-service items, but freight and discount are
                    // summed for every item.
                    if (produtoTipo != "S")
                    {
                        // Goods add their totals here. A zero-value invoice adds 0 for the product
                        // value because dbprodTotal was forced to 0 above.
                        valorProdutos = valorProdutos + dbprodTotal;
                        valorSeguro = valorSeguro + valorSeguroItem;
                        valorIPIItens = valorIPIItens + valorIPIItem;
                        baseIPI = baseIPI + basIPI;
                        valorIPI = valorIPI + valorIPIItem;
                        baseICMS = baseICMS + basICMSItem;
                        valorICMS = valorICMS + valorIcmsItem;
                        basICMSST = basICMSST + basICMSItemST;
                        valorICMSST = valorICMSST + valorIcmsItemST;
                        valorCOFINS = valorCOFINS + valCOFINS;
                        valorPIS = valorPIS + valPIS;
                        valorOutros = valorOutros + valorOutrosItem;
                    }
                    valorFrete = valorFrete + valorFreteItem;
                    valorDesconto = valorDesconto + valorDescontoItem;

                    // Each item's detail block carries its sequence number, product block, taxes
                    // block and additional information.
                    obj += util2G.detalhe(itemId, produto, impostos, infAdProd);
                }
            }
            catch (Exception X)
            {
                oracleComm.Dispose();
                oracleConn.Close();
                oracleConn.Dispose();
                _flagErroNota = true;
                // Any exception in the item loop, including in the DI lookups, is reported under
                // this prefix with the exception message.
                _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Dados do emitente: ", X.Message, string.Empty);
                return "";
            }
            finally
            {
                oracleComm.Dispose();
            }

            // The volume's tax-authority observation is always empty.
            string produtoObsFisco = "";
            // A single volume group is always built from the header values, even when they are
            // zero or empty.
            volumes += util2G.vol(qVol, esp, marcaV, numeracao, pesoL, pesoB, produtoObsFisco);

            // The carrier extra field and retention group are passed as empty strings to the
            // transport builders.
            string carrier = "";
            transporta = "";
            reboque = "";

            // The vehicle block is included only when a plate is present.
            if (placa.Length >= 1)
            {
                reboque += util2G.veicTransp(placa, ufVeic, antt);
            }

            retencaoTransp = "";

            // "ISENTO" is sent as an empty carrier registration.
            if (inscEstTransporta == "ISENTO")
                inscEstTransporta = "";

            // The carrier block is built even when the header had no carrier, in which case every
            // field is empty.
            transporta = util2G.transporta(transportaCNPJ, transportaCPF, nomeTransporta, inscEstTransporta, endTransporta, cidadeTransporta, ufTransporta);

            if (ide_verProc.Equals("2.00"))
            {
                // The "2.00" transport builder takes two extra empty arguments before the volumes.
                transp_total = util2G.transportador2G(redz, transporta, retencaoTransp, reboque, carrier, "", "", volumes);
            }
            else
            {
                transp_total = util2G.transportador(redz, transporta, retencaoTransp, reboque, carrier, volumes);
            }

            // The invoice total comes from the header value, not from the sum of the items.
            double vNF = valorNFe;

            try
	        {
                // The import tax total comes from the header and not from the item sums. This
                // assignment cannot throw.
                valorII = valorIICabecalho;
            }
	        catch
	        {
                valorII = 0;
            }

            // The ICMS total block mixes item sums with header values: vNF comes from valor_nota
            // and valorII from VALOR_II.
            string ICMSTot = util2G.totalICMS(baseICMS, valorICMS, basICMSST, valorICMSST, valorProdutos, valorFrete, valorSeguro, valorDesconto, valorII, valorIPI, valorPIS, valorCOFINS, valorOutros, vNF);

            // The ISSQN total block uses only the service sums. For an invoice with goods only it
            // is built with zeros.
            string ISSQNTot = util2G.totalISS(valorServicos, baseISSQN, valorISSQN, valorPISServico, valorCOFINSServico);

            // The ICMS and ISSQN totals are nested into one totals block, with an empty third
            // argument.
            string totalAll = util2G.total(ICMSTot, ISSQNTot, "");

            // Pickup, purchase and the invoice discount stay empty or 0. Only the titles fill the
            // charge amounts.
            string retirada = "";
            string entregaFixa = "";
            string cobr = "";
            string infAdic = "";
            string exporta = "";
            string compra = "";
            string duplicatas = "";
            string obsFisco = "";
            string obsCont = "";
            double valorOriginal = 0;
            double valorDescontoFatura = 0;
            double valorLiquido = 0;

            oracleComm = Classe.ConexaoComando("pkgNFE.NFE_TITULOS");
            oracleComm.Connection = oracleConn;
            oracleComm.CommandType = CommandType.StoredProcedure;
            oracleComm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
            oracleComm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
            oracleComm.Parameters.Add("p_nota_fiscal", OracleType.Number, 10).Value = pNotaFiscal;
            // The titles call, like the items call, sends the series as a number.
            oracleComm.Parameters.Add("p_serie", OracleType.VarChar, 5).Value = Convert.ToInt32(_numeroSerie);
            oracleComm.Parameters.Add("cur_titulos", OracleType.Cursor).Direction = ParameterDirection.Output;
            try
            {
                OracleDataReader oracleDReader4 = Classe.DBReader();
                // Each row of this cursor is one title of the invoice, in cursor order.
                oracleDReader4 = oracleComm.ExecuteReader();

                while (oracleDReader4.Read())
                {

                    // Each title becomes one instalment. Original and net totals are equal because
                    // no invoice-level discount is applied.
                    duplicatas += util2G.dup(oracleDReader4["titulo"].ToString().ToUpper(), Convert.ToDateTime(oracleDReader4["vencimento"].ToString()), Convert.ToDouble(oracleDReader4["valor_titulo"].ToString()));
                    valorOriginal += Convert.ToDouble(oracleDReader4["valor_titulo"].ToString());
                    valorLiquido += Convert.ToDouble(oracleDReader4["valor_titulo"].ToString());
                }
            }
            catch (Exception x)
            {
                oracleComm.Dispose();
                oracleConn.Close();
                oracleConn.Dispose();
                _flagErroNota = true;
                _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Cobrança e fatura: Não foi possível gerar informações dos títulos da Nota Fiscal.", x.Message, string.Empty);
                return "";
            }
            finally
            {
                // This finally releases the shared connection after its last use, whether the
                // titles read succeeds or not.
                oracleComm.Dispose();
                oracleConn.Close();
                oracleConn.Dispose();
            }

            // The invoice number doubles as the bill number of the charge block.
            cobr = util2G.cobr(pNotaFiscal.ToString(), valorOriginal, valorDescontoFatura, valorLiquido, duplicatas);

            // The coded observation text is trimmed again before it goes into the tax-authority
            // observation.
            obsFisco = util2G.obsFisco(codObs, codDescObs.Trim());
            // The contributor observation is sent under the field identifier "1" with the header's
            // OBS text.
            obsCont = util2G.obsCont("1", obs);

            if (ide_verProc.Equals("2.00"))
            {
                infAdic = util2G.infAdic2G("", obssemcortes, obsCont, obsFisco, "");
            }
            else
            {
                infAdic = util2G.infAdic("", obssemcortes, obsCont, obsFisco, "");
            }

            //  Enderenco para entrega
            if (ide_verProc.Equals("2.00"))
            {
                // The "2.00" delivery block gets the customer's CNPJ or CPF, the number "0" and an
                // empty complement.
                entregaFixa = util2G.localEntrega2G(cnpjDest, cpfDest, enderecoEntrgea, "0", "", bairroEntrgea, codCidadeEntrgea, cidadeEntrgea, estadoEntrgea);
            }
            else
            {
                // The older layout sends the issuer's document as the delivery document and
                // overwrites cnpjDest, which is not read again after this.
                cnpjDest = emi_CNPJ;
                entregaFixa = util2G.localEntrega(cnpjDest, enderecoEntrgea, "0", "", bairroEntrgea, codCidadeEntrgea, cidadeEntrgea, estadoEntrgea);
            }

            // The export block is added only when the boarding UF was read from the header.
            if (ufEmbarque.Length > 0)
            {
                // The export block uses the boarding UF and place read from the header.
                exporta = util2G.exporta(ufEmbarque, localEmbarque);
            }

            // From here on, empresa holds the assembled document. After signing, the signed XML
            // replaces it.
            string empresa = string.Empty;

            if (ide_verProc.Equals("2.00"))
            {
                // Both document builders receive the key, the blocks built above and an empty
                // fifth argument. The "2.00" builder takes one more empty argument at the end.
                empresa = util2G.NFe2G(ide_verProc, _chaveNFE, ide, empEmitente, "", nd, retirada, entregaFixa, obj, totalAll, transp_total, cobr, infAdic, exporta, compra, "");
            }
            else
            {
                empresa = util2G.NFe(ide_verProc, _chaveNFE, ide, empEmitente, "", nd, retirada, entregaFixa, obj, totalAll, transp_total, cobr, infAdic, exporta, compra);
            }

            // tag is handed to the signer as the element to sign.
            string tag = "infNFe";
            string message = string.Empty;
            // These receive the status outputs of schema validation. nfeStatus and codeStatus
            // become the grid texts if validation fails.
            int valSch = 0;
            string nfeStatus = string.Empty;
            string codeStatus = string.Empty;
            int flag2 = 0;
            int valAss = 0;
            // The certificate is resolved from the stored name and the issuer document. An empty
            // result means none was found and the build stops before signing.
            _nomeCertificadoEmpresa = nomeCertificado(_nomeCertificadoEmpresa, emi_CNPJ);
            if (_nomeCertificadoEmpresa == string.Empty)
            {
                _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Certificado Inexistente ou Inválido para a Empresa.", "", string.Empty);
                _flagErroNota = true;
                return "";
            }

            // The element named by tag is what gets signed. Its name must match the root data
            // element the builders produce.
            string xmlAssinado = util2G.Assinar(empresa, tag, this._nomeCertificadoEmpresa, ref flag, ref message);

            // Only 5300 means a signed document. On failure the unsigned XML is written to a file
            // whose path is shown in the grid.
            if (flag != 5300)
            {
                _flagErroNota = true;
                //Grava o erro no XML
                caminhoxml = "";
                // The file name joins the number and series, e.g. invoice 123 with series "1"
                // gives "123-1". The unsigned XML is written, because empresa has not been
                // replaced yet.
                caminhoxml = criaArquivo(pNotaFiscal + "-" + _numeroSerie, empresa);
                _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Assina Schema XML: Falha ao assinar ", message, caminhoxml);
                _flagErroNota = true;
                return "";
            }
            else
            {
                empresa = xmlAssinado;
            }

            // Only 5801 passes the signature check, and the failing signed XML is saved for
            // inspection.
            valAss = util2G.ValidaAssinatura(empresa, ref message, ref cAssins, ref tagAssinatura, ref nfeStatusAssinatura, ref codeStatusAssinatura, ref nfeProc, ref erroValida);
            if (valAss != 5801)
            {
                _flagErroNota = true;
                //Grava o erro no XML
                caminhoxml = "";
                caminhoxml = criaArquivo(pNotaFiscal + "-" + _numeroSerie, empresa);
                _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Verifica Assinatura: " + message, cAssins, caminhoxml);
                _flagErroNota = true;
                return "";
            }

            //Verifica se deve validar a XML com a versão

            int flagValidaVersao;

            // The validation flag must follow the layout: 19 for "2.00" and 1 otherwise.
            if (ide_verProc.Equals("2.00"))
            {
                flagValidaVersao = 19;
            }
            else
            {
                flagValidaVersao = 1;
            }

            // The validation level chosen above is passed with the signed XML. nfeStatus and
            // codeStatus receive its messages.
            valSch = util2G.ValidaXML(empresa, flagValidaVersao, ref nfeStatus, ref flag2, ref codeStatus);

            //Verifica se deve validar a XML

            if ((valSch) > 5501)
            {
                _flagErroNota = true;

                //Grava o erro no XML
                caminhoxml = "";
                // On a schema failure the signed XML is written to the file, because empresa
                // already holds it.
                caminhoxml = criaArquivo(pNotaFiscal.ToString() + "-" + this._numeroSerie, empresa);

                _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "Falha ao validar Schema XML: " + nfeStatus, codeStatus, caminhoxml);

                return "";
            }

            // A separate connection is used because oracleConn may already be closed or disposed
            // at this point.
            OracleConnection oracleConnX = Classe.ConexaoBanco();
            // The connection is opened before the try, so a failure to open leaves the method as
            // an exception rather than a grid row.
            oracleConnX.Open();
            OracleCommand oracleCommm = oracleConnX.CreateCommand();
             try
            {
                // The signed document is stored in xml_protocolo_nfe on the same invoice row
                // identified by company, branch, number and series.
                oracleCommm.CommandText = "UPDATE coml_nota  SET xml_protocolo_nfe = :p_protocolo " +
                                  " WHERE empresa = :p_empresa" +
                                  " AND filial = :p_filial AND nota_fiscal = :p_nota_fiscal" +
                                  " And serie = :p_serie";
                // The parameter names match the colon placeholders in the UPDATE text. The series
                // is sent as the original _numeroSerie text.
                oracleCommm.Parameters.AddWithValue(":p_protocolo", empresa);
                oracleCommm.Parameters.AddWithValue(":p_empresa", _empresa);
                oracleCommm.Parameters.AddWithValue(":p_filial", _filial);
                oracleCommm.Parameters.AddWithValue(":p_nota_fiscal", pNotaFiscal);
                oracleCommm.Parameters.AddWithValue(":p_serie", _numeroSerie);
                oracleCommm.ExecuteNonQuery();
                oracleCommm.Parameters.Clear();

            }
            catch (Exception x)
            {
                // A failed update still returns "", so the caller sees no XML although the key was
                // stored earlier.
                _flagErroNota = true;
                _formErroNF.dadosGradeResumo(pNotaFiscal, this._numeroSerie, "falha ao gravar XML: Não foi possível gravar a chave NFe.", x.Message, string.Empty);
                
                return "";
            }
            finally
            {
                // The command and the separate connection are released on both paths before the
                // method returns.
                oracleCommm.Dispose();
            oracleConnX.Close();
            oracleConnX.Dispose();
            }
            // The same signed XML that was stored is what the method returns.
            return empresa;

        }
    }
}
