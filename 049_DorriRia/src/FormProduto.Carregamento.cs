/*
 * Loads the product registration screen. It reads the session, user, company, branch and optional
 * product from the command line and stops the application if a required value is missing. It then
 * binds a search grid, the master product record and a set of detail grids. Each data table is
 * first filled with the key "-1" so its columns exist before controls are bound and configured.
 * The integers _empresa, _filial and _usuario and the Sessao string are set once at the start and
 * feed every query, adapter and combo built afterwards. The method ends by running the search,
 * attaching the grid event handlers, hiding configured fields under a suspended layout and, if a
 * product came on the command line, searching for it.
 */
using System;
using System.Windows.Forms;
using System.Data.OracleClient;
using ClasseBelvebex;


namespace DorriRia
{
	public partial class FormProduto : Form {


        /// <summary>
        /// Builds the whole screen in one pass: it reads the command-line session, user, company
        /// and branch, then binds every field and grid of the master product record, then fills the
        /// combos and drop-downs, and finally runs the first search. Steps that depend on each
        /// other are noted where they happen.
        /// </summary>
        public void FormProduto_Load(object sender, EventArgs e) {

            Classe.VariaveisAmbiente();
            // Element 0 of GetCommandLineArgs is the program's own path. The loop below scans it
            // like any other argument, so it counts as a flag only if its first two characters
            // happen to match one of the pairs.
            string[] argumentos = Environment.GetCommandLineArgs();

            // Any exception raised while reading the arguments stops the loop at that argument.
            // The empty catch then lets execution continue to the required-value check, with
            // whatever values were read before it.
            try {
                for (int i = 0; i < argumentos.Length; i++) {
                    // Each argument is a two-character flag followed directly by its value. For
                    // example, "-e12" sets empresaAmbiente to "12" and "-oABC" sets produto to
                    // "ABC". Flags that are not listed are ignored. If a flag appears twice, the
                    // later value wins.
                    if (argumentos[i].Substring(0, 2) == "-s") {
                        // Substring(2, Length - 2) keeps everything after the two-character flag.
                        // A bare "-s" therefore gives an empty string, which the required-value
                        // check below rejects. "-sXYZ" gives "XYZ".
                        sessaoAmbiente = argumentos[i].Substring(2, argumentos[i].Length - 2);
                    }

                    if (argumentos[i].Substring(0, 2) == "-u") {
                        usuarioAmbiente = argumentos[i].Substring(2, argumentos[i].Length - 2);
                    }

                    if (argumentos[i].Substring(0, 2) == "-e") {
                        empresaAmbiente = argumentos[i].Substring(2, argumentos[i].Length - 2);
                    }

                    if (argumentos[i].Substring(0, 2) == "-f") {
                        filialAmbiente = argumentos[i].Substring(2, argumentos[i].Length - 2);
                    }

                    // programaAmbiente is set here but is not read again anywhere in this method.
                    if (argumentos[i].Substring(0, 2) == "-p") {
                        programaAmbiente = argumentos[i].Substring(2, argumentos[i].Length - 2);
                    }
                    if (argumentos[i].Substring(0, 2) == "-o") {
                        // produto is used only at the very end of the method. There a non-empty
                        // value is copied into the search box and triggers a second search.
                        produto = argumentos[i].Substring(2, argumentos[i].Length - 2);
                    }
                }
            }
            catch {

            }
            // Session, user, company and branch are required. Program (-p) and product (-o) are
            // optional. If any required value is empty, the form shows a message, disposes itself
            // and exits the application before any database access.
            if (sessaoAmbiente.Length < 1 || usuarioAmbiente.Length < 1 || empresaAmbiente.Length < 1 || filialAmbiente.Length < 1) {
                // The message is shown first, while the form still exists. Dispose and Exit run
                // only after the user closes the box.
                MessageBox.Show("Houve violaçao nos parametros");
                this.Dispose();
                // Application.Exit asks the message loops to end, but the current method keeps
                // running. The return below is what stops Load. Without it, Convert.ToInt32 would
                // be called on an empty string and throw FormatException.
                Application.Exit();
                return;
            }

            // Company, branch and user must be numeric text. Convert.ToInt32 throws on anything
            // else, for example "-eA1". These integers go into every query and adapter parameter
            // below.
            _empresa = Convert.ToInt32(empresaAmbiente);
            _filial = Convert.ToInt32(filialAmbiente);
            _usuario = Convert.ToInt32(usuarioAmbiente);
            // The session stays as text. Unlike company, branch and user, it is never converted,
            // so any non-empty value gets through the check above.
            Sessao = sessaoAmbiente;
            // The session is copied into Classe before the first DBRetornaValor call below, so the
            // helper queries run under the same session as the adapters.
            Classe.Sessao = Sessao;


            // Builds the caption part "fantasia(empresa/filial)". For example, a company 1, branch
            // 2 named Loja gives "Loja(1/2)".
            string razao = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial + "");
            tituloPrograma = "Cadastro de produtos";

            // For company 1, branch 2 named Loja, the caption becomes "Cadastro de produtos -
            // Loja(1/2)". The next line then appends ". Versão " and the assembly's product
            // version.
            this.Text = tituloPrograma + " - " + razao;
            this.Text = this.Text + ". Versão " + Application.ProductVersion.Trim().ToString();



            // Reads a per-user parameter for this user. The function receives 'N' as its fallback
            // value.
            bloqueiagravar = Classe.DBRetornaValor("select F_SIST_PARAMETRO_USUARIODEF(" + _usuario + ", 14, \'N\') from dual");

            // Runs before any grid, adapter or binding is created.
            DesabilitaPainel();

            // Every grid on the form is created by this same CriaGrade call with MeuEstilo. Each
            // one is added to its panel, then bound, then given its own captions, widths and
            // flags.
            c1TDBGridConsultaProduto = Classe.CriaGrade(MeuEstilo);

            painelPrincipal.Controls.Add(c1TDBGridConsultaProduto);
            
            // Preenche runs before the grid and navigator are pointed at consulta_produto. The
            // caption and width lines below look up that table's columns by name, so the names
            // there must match the columns it returns.
            Preenche();
            c1TDBGridConsultaProduto.DataSource = ds.Tables["consulta_produto"];
            // The grid and the navigator are bound to the same consulta_produto table. The two
            // position changes near the end of this method act on the navigator.
            NavConsultaProduto.DataSource = ds.Tables["consulta_produto"];

            //Columns Caption
            c1TDBGridConsultaProduto.Columns["codigo"].Caption = "Código";
            // Each name here must be a column of consulta_produto exactly as returned. Captions
            // only change the header text and leave the column names used in code unchanged.
            c1TDBGridConsultaProduto.Columns["data_cadastro"].Caption = "Data cadastro";
            c1TDBGridConsultaProduto.Columns["descricao"].Caption = "Descrição";
            c1TDBGridConsultaProduto.Columns["complemento"].Caption = "Complemento";
            c1TDBGridConsultaProduto.Columns["nom_abreviado"].Caption = "Nome Popular";
            c1TDBGridConsultaProduto.Columns["ativo"].Caption = "Produto ativo";
            c1TDBGridConsultaProduto.Columns["desc_tipo"].Caption = "Tipo produto";
            c1TDBGridConsultaProduto.Columns["qtde_estoque"].Caption = "Em estoque";
            c1TDBGridConsultaProduto.Columns["preco_custo"].Caption = "Preço custo";
            c1TDBGridConsultaProduto.Columns["preco_venda"].Caption = "Preço venda";

            // Cols is reassigned for each grid in turn. Every Cols[...] line refers to the display
            // columns of the grid assigned most recently. Here that is split 0 of the search grid.
            Cols = c1TDBGridConsultaProduto.Splits[0].DisplayColumns;
            Cols["descricao"].Width = 350;
            Cols["data_Cadastro"].Width = 80;
            Cols["complemento"].Width = 250;
            Cols["nom_abreviado"].Width = 150;
            Cols["ativo"].Width = 80;
            Cols["codigo"].Width = 90;
            Cols["desc_tipo"].Width = 160;
            Cols["qtde_estoque"].Width = 90;
            Cols["preco_custo"].Width = 90;
            Cols["preco_venda"].Width = 90;
            // Price columns use a .NET custom numeric format with two fixed decimals and group
            // separators. For example 1234.5 shows as 1,234.50, with separators following the
            // current culture, and 0 shows as 0.00.
            c1TDBGridConsultaProduto.Columns["preco_custo"].NumberFormat = "###,###,##0.00";
            c1TDBGridConsultaProduto.Columns["preco_venda"].NumberFormat = "###,###,##0.00";
            string preco_custo = "";
            // Reads another per-user parameter, also with 'N' as the fallback. The cost-price
            // column is hidden only when the result is exactly "N". Any other value, including an
            // empty one, leaves it visible.
            string Message_Params = ("select F_SIST_PARAMETRO_USUARIODEF(" + _usuario + ", 44, 'N') from dual");
            preco_custo = Classe.DBRetornaValor(Message_Params);
            // The test is an exact, case-sensitive string compare. A result of "n" or " N" keeps
            // the cost column visible.
            if (preco_custo == "N") {
                Cols["preco_custo"].Visible = false;

            }
            // The search grid is read-only. Records are edited through the bound fields, not in
            // this grid.
            c1TDBGridConsultaProduto.AllowAddNew = false;
            // With add, delete and update all off, the search grid only selects rows. New products
            // and edits go through the bound controls on the tabs.
            c1TDBGridConsultaProduto.AllowDelete = false;
            c1TDBGridConsultaProduto.AllowUpdate = false;

            //Adicionar ao final de cada Grid
            c1TDBGridConsultaProduto.ExtendRightColumn = true;

            // This handler is attached here, well before the other grid handlers at the end. It is
            // therefore already in place when the navigator position moves and when
            // ConsultaProduto runs later in this method.
            c1TDBGridConsultaProduto.RowColChange += new C1.Win.C1TrueDBGrid.RowColChangeEventHandler(c1TDBGridConsultaProduto_RowColChange);

            // The master adapter is filled with the product code "-1" before any control is bound.
            // The data bindings below need the table and its columns to exist in ds. Rows for a
            // real product are loaded later by the search.
            adapterProduto = SEngenharia.ENGE_PRODUTO_MESTRE(Sessao);
            // The adapter parameters are looked up by name with the leading colon used for Oracle
            // bind variables. :empresa takes the int company, while :codigo takes the string "-1".
            adapterProduto.SelectCommand.Parameters[":empresa"].Value = _empresa;
            adapterProduto.SelectCommand.Parameters[":codigo"].Value = "-1";
            // The table name passed to Fill is the one every binding below refers to. Renaming it
            // here requires the same change in each DataBindings.Add, in prodFoto and in the
            // currency manager lookup.
            adapterProduto.Fill(ds, "enge_produto_mestre");


            // These four combos are bound before their lists are filled by the ComboBelvebex calls
            // below. The binding takes the selected value from the current row once the list
            // exists.
            cbFamilia.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "familia_produto");
            cbGrupoSubGrupo.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "grupo_sub_grupo");
            cbColecaoLinha.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "colecao_linha");
            prodOrigemCST.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "origem_situacao_tributaria");

            // Unlike the four combos above, CBTipoProduto gets its list here and its binding only
            // later, in the esto_produto group of bindings.
            ComboBelvebex.ComboTipoProduto(Sessao, MeuEstilo, _empresa, CBTipoProduto);

             //Preenchendo o combo Ativo
            string sqlAtivoInativo = "select 1 codigo, 'Ativos' nome from dual " +
                                        " union all select 2 codigo, 'Inativos' nome from dual " +
                                        " union all select 3 codigo, 'Todos' nome from dual " +
                                        " order by nome";
            PreencherCbo(cbAtivoInativo, "codigo", "nome", sqlAtivoInativo);
            // Starts the filter at code 1 ("Ativos"). The list itself is sorted by name, so this
            // entry is not necessarily the first one shown.
            cbAtivoInativo.SelectedValue = 1;


            // cbIndicadorProp and cbCodigoProp get their lists now. Their SelectedValue bindings
            // to indic_prop_estoque and cod_prop_estoque come further down.
            ComboBelvebex.ComboIndicadorProp(Sessao, MeuEstilo, _empresa, cbIndicadorProp);
            ComboBelvebex.ComboCliente(Sessao, MeuEstilo, _empresa, cbCodigoProp, false);

            //Preenchendo o combo Protecao
            string sqlTipoDefProtecao = "select 1 codigo, 'Óleo' nome from dual " +
                                        " union all select 2 codigo, 'Pintura' nome from dual " +
                                        " union all select 3 codigo, 'Verniz' nome from dual " +
                                        " union all select 0 codigo, 'Nenhuma' nome from dual " +
                                        " order by nome";
            // Code 0 ("Nenhuma") is a real entry in the list. cbProtecao gets no data binding in
            // this method, while the protecao column is bound to the text control prodProtecao.
            PreencherCbo(cbProtecao, "codigo", "nome", sqlTipoDefProtecao);


            // prodOrigemCST and cbFamilia were bound at the start, before these lists existed.
            // These calls supply the lists, and the existing bindings then select from them.
            ComboBelvebex.ComboOrigemCSTProduto(Sessao, MeuEstilo, _empresa, prodOrigemCST);
            ComboBelvebex.ComboFamiliaProduto(Sessao, MeuEstilo, _empresa, cbFamilia);

            // Adds a row with code -1 and a blank name next to the real families. Setting
            // SelectedValue to -1 below starts the filter on that blank entry.
            string sqlFamilia = "select codigo, nome from admm_familia_produto where empresa = " + _empresa +
                                        " union all select -1 codigo, '' nome from dual " +
                                        " order by nome";
            // In Oracle the empty string '' is NULL, and ascending ORDER BY places NULLs last. The
            // blank entry with code -1 therefore appears at the bottom of the family list.
            PreencherCbo(cbFamiliaConsulta, "codigo", "nome", sqlFamilia);
            // The int -1 matches the numeric codigo column of this query, unlike the group combo
            // below, whose key is text.
            cbFamiliaConsulta.SelectedValue = -1;


            // Fills the list for cbGrupoSubGrupo, which was already bound to grupo_sub_grupo at
            // the start.
            ComboBelvebex.ComboGrupoSubGrupoProduto(Sessao, MeuEstilo, _empresa, cbGrupoSubGrupo);


            // The key column pads the group and the subgroup to 4 characters each. For example,
            // group 12 and subgroup 3 give "12  3   ", 8 characters. The blank row uses the key
            // "-1", which the combo selects at start.
            string sqlGrupoSubGrupo = "select a.nome desc_grupo, b.nome desc_sub_grupo, " +
                                        "  a.nome||' / '||b.nome descricao, " +
                                        "  a.codigo grupo, b.sub_grupo, rpad(a.codigo,4,' ')||rpad(b.sub_grupo,4,' ') codigo " +
                                        " from admm_grupo a, admm_sub_grupo b " +
                                        " where a.empresa = b.empresa " +
                                        " and a.codigo = b.grupo " +
                                        " and a.empresa = " + _empresa +
                                        " union all select '' desc_grupo, " +
                                        "  '' desc_sub_grupo, '' descricao, null grupo, null sub_grupo, '-1' codigo from dual " +
                                        " order by 1, 6, 2 ";
            // ORDER BY 1, 6, 2 sorts by group name, then the padded key, then subgroup name. The
            // blank row's group name is NULL in Oracle, so it sorts last. Oracle rpad also cuts
            // longer values to 4 characters, so a five-character group code would keep only its
            // first four.
            PreencherCbo(cbGrupoConsulta, "codigo", "descricao", sqlGrupoSubGrupo);
            // The key here is text built by rpad, so the blank row is selected with the string
            // "-1". The int -1 would not match it.
            cbGrupoConsulta.SelectedValue = "-1";

            ComboBelvebex.ComboColecaoLinhaProduto(Sessao, MeuEstilo, _empresa, cbColecaoLinha);

            ComboBelvebex.ComboMarcaProduto(Sessao, MeuEstilo, _empresa, cbMarca);

            //Conta de custo
            ComboBelvebex.ComboContaCusto(Sessao, MeuEstilo, _empresa, cbContaCusto);
            // The two cost-account combos are filled by different calls. Further down they are
            // bound to conta_custo and conta_custo_receita.
            ComboBelvebex.ComboContaCustoReceita(Sessao, MeuEstilo, _empresa, cbContaCustoReceita);


            

            ComboBelvebex.ComboTipoItemSped(Sessao, MeuEstilo, _empresa, cbTipoItemSped);

            ComboBelvebex.ComboContaContabil(Sessao, MeuEstilo, _empresa, cbContaContabil);


            // The same call is made twice, once per combo. Each combo gets its own list, and they
            // are bound later to pilha and local_modelo.
            ComboBelvebex.ComboLocalEstoque(Sessao, MeuEstilo, _empresa, _filial, cbLocalArmazenagem);
            ComboBelvebex.ComboLocalEstoque(Sessao, MeuEstilo, _empresa, _filial, cbLocalModelo);


            // Three separate unit lists are built for purchase, use and output units. They are
            // bound later to unidade, unidade_uso and unidade_exp.
            ComboBelvebex.ComboUnidadeProduto(Sessao, MeuEstilo, _empresa, cbUnidadeCompra);
            ComboBelvebex.ComboUnidadeProduto(Sessao, MeuEstilo, _empresa, cbUnidadeUso);
            ComboBelvebex.ComboUnidadeProduto(Sessao, MeuEstilo, _empresa, cbUnidadeExp);

            ComboBelvebex.ComboPEIProduto(Sessao, MeuEstilo, _empresa, cbPEI);

            ComboBelvebex.ComboGrauDificuldade(Sessao, MeuEstilo, _empresa, cbGrauDificuldade);

            // Ten yes/no combos are filled by the same call, one list each. Each is bound to its
            // own column in the esto_produto group of bindings below.
            ComboBelvebex.ComboSimNao(Sessao, MeuEstilo, _empresa, cbPortifolio);
            ComboBelvebex.ComboSimNao(Sessao, MeuEstilo, _empresa, cbKit);
            ComboBelvebex.ComboSimNao(Sessao, MeuEstilo, _empresa, cbAtivo);
            ComboBelvebex.ComboSimNao(Sessao, MeuEstilo, _empresa, cbControlaEstoque);
            ComboBelvebex.ComboSimNao(Sessao, MeuEstilo, _empresa, cbVendeUnitario);
            ComboBelvebex.ComboSimNao(Sessao, MeuEstilo, _empresa, cbAtualizaCustoFicha);
            ComboBelvebex.ComboSimNao(Sessao, MeuEstilo, _empresa, cbMateriaPrima);
            // Further down, the peso column gets the default "N". A new row therefore starts with
            // "N" here, and the combo shows it when its list holds that value.
            ComboBelvebex.ComboSimNao(Sessao, MeuEstilo, _empresa, cbPeso);
            ComboBelvebex.ComboSimNao(Sessao, MeuEstilo, _empresa, cbControlaLote);
            ComboBelvebex.ComboSimNao(Sessao, MeuEstilo, _empresa, cbCodBarProprio);

            ComboBelvebex.ComboMaterialProduto(Sessao, MeuEstilo, _empresa, cbMaterial);
            // The second material combo is filled from the same call as the first. It differs only
            // in the DisplayMember set on the next line.
            ComboBelvebex.ComboMaterialProduto(Sessao, MeuEstilo, _empresa, cbMaterialCodigo);
            // Both material combos use the same list. This one shows the code, and both are bound
            // to tipo_material below, so they move together.
            cbMaterialCodigo.DisplayMember = "codigo";

            ComboBelvebex.ComboClassifFiscalProduto(Sessao, MeuEstilo, _empresa, cbClassifFiscal);

            ComboBelvebex.ComboProdutoGenero(Sessao, MeuEstilo, _empresa, cbGeneroProduto);

            ComboBelvebex.ComboCor(Sessao, MeuEstilo, _empresa, cbCor);

            ComboBelvebex.ComboSituacaoTributariaIPI(Sessao, MeuEstilo, _empresa, cbSituacaoTribIPI);

            // This combo shares cbClassifFiscal's data source and is bound to the same
            // classif_fiscal column further down. One combo shows the code and the other the
            // description, and picking in either changes the same field.
            cbClassifCodigo.DataSource = cbClassifFiscal.DataSource;
            // Value and display members are both codigo, so the closed combo shows the code while
            // the drop-down lists code and description.
            cbClassifCodigo.ValueMember = "codigo";
            cbClassifCodigo.DisplayMember = "codigo";
            // Columns 0 and 1 are the code and the description of the list shared with
            // cbClassifFiscal. The list must have at least those two columns.
            cbClassifCodigo.Splits[0].DisplayColumns[0].Width = 90;
            cbClassifCodigo.Splits[0].DisplayColumns[1].Width = 300;
            cbClassifCodigo.Columns[0].Caption = "Código";
            cbClassifCodigo.Columns[1].Caption = "Descrição";
            // The two column widths add up to 90 + 300 = 390, so a drop-down width of 400 leaves
            // 10 pixels beyond them.
            cbClassifCodigo.DropDownWidth = 400;
            cbClassifCodigo.DropdownPosition = C1.Win.C1List.DropdownPositionEnum.Left; ;
            // At most 15 rows are visible at once, and a longer list scrolls.
            cbClassifCodigo.MaxDropDownItems = 15;
            // With auto-completion, auto drop-down and auto-select on, the user can type a
            // classification code and the list opens on the matching entry.
            cbClassifCodigo.AutoCompletion = true;
            cbClassifCodigo.AutoDropDown = true;
            cbClassifCodigo.AutoSelect = true;


            //Janela cadastro de produtos do mestre
            prodEmpresa.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "empresa", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodLogin.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "login", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodLoginAlteracao.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "login_alteracao", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            // Binding resolves the column name without regard to case, so "Codigo" here and the
            // upper-case CERTIF_ names below find their columns however they are cased in the
            // table.
            prodCodigo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "Codigo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodDescricao.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "descricao", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodComplemento.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "complemento", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodCodigoBarrasEAN13.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "codigo_barra", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodNomePopular.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "nom_abreviado", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodINCI.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "INCI", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodComissao.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "comissao", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodTolerancia.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "tolerancia_nota", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodFabricante.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "codigo_fabricante_mestre", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodObservacoes.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "obs", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodPrazoGarantia.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "prazo_garantia", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            // The stock limits below are bound like the other fields. Further down, their
            // CausesValidation is turned off and estoque_minimo is made to accept DBNull.
            prodEstoqueMinimo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "estoque_minimo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodEstoqueMaximo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "estoque_maximo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodEstoqueNegativo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "limite_estoque_negativo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodQtdeCaixa.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "qtde_por_caixa", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodLoteMinimo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "lote_minimo_compra", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodLoteMultiplo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "lote_multiplo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodQtdePallet.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "qtde_por_pallets", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodAplicacao.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "aplicacao", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodM3.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "m3", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodLargura.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "largura", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodAltura.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "altura", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            // The register and change audit fields are bound like editable ones. Nothing in this
            // method makes them read-only.
            prodCadastradoPor.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "cadastrado_por", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodAlteradoPor.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "nome_alteracao", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            // Date columns are shown through the same formatting-enabled binding, so a DBNull date
            // appears as an empty box.
            prodCadastradoEm.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "data_cadastro", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodAlteradoEm.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "data_alteracao", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodInativadoEm.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "data_inativo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodPesoBruto.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_bruto", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodPesoLiquido.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_liquido", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodRevisao.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "revisao", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodPosicao.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "posicao", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodModelo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "modelo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodComprimento.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "comprimento", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodM2.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "m2", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodConjunto.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "conjunto", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            
            // dimensoes is bound a second time further down, on the basic guide tab.
            prodDimensoes.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "dimensoes", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodBitola.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "bitola", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodFigura.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "figura", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodModeloTipo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "modelo_tipo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            ProdLuvaExoTipo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "luva_exo_tipo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            ProdQtdeLuva.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "qtde_luva", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodCxMachoTipo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "caixa_macho_tipo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodQtdeMacho.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "qtde_macho", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodLitros.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "litros", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodTonalidade.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "tonalidade", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodPecas.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "pecas", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            // situacao_tributaria is a text field. It is a different column from
            // origem_situacao_tributaria, which is bound to the prodOrigemCST combo.
            prodSituacaoTributaria.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "situacao_tributaria", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            //admm_produto
            prodGrupo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "grupo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            // grupo and sub_grupo are bound as plain text. The combined key grupo_sub_grupo is
            // bound separately to cbGrupoSubGrupo.
            prodSubGrupo.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "sub_grupo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodColecao.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "colecao", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodLinha.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "linha", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodDesenho.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "desenho", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodDureza.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "dureza", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodEmbalagemEspecial.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "embalagem_especial", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodTipoEmbalagem.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "tipo_embalagem", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            // Eleven certificate columns are bound one per control, each to a column of the same
            // name.
            prodCertificado.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "certificado_pcp", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodCERTIF_ANALISE_QUIMICA.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "CERTIF_ANALISE_QUIMICA", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodCERTIF_TRATAMENTO_TERMICO.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "CERTIF_TRATAMENTO_TERMICO", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodCERTIF_PARTICULAS_MAGNETICAS.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "CERTIF_PARTICULAS_MAGNETICAS", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodCERTIF_OUTROS.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "CERTIF_OUTROS", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodCERTIF_DUREZA_EM_HB.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "CERTIF_DUREZA_EM_HB", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodCERTIF_BALANCEAMENTO.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "CERTIF_BALANCEAMENTO", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodCERTIF_LIQUIDO_PENETRANTE.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "CERTIF_LIQUIDO_PENETRANTE", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodCERTIF_DIMENSIONAL.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "CERTIF_DIMENSIONAL", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodCERTIF_ULTRA_SOM.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "CERTIF_ULTRA_SOM", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodCERTIF_ENSAIO_MECANICO.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "CERTIF_ENSAIO_MECANICO", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);


            prodProcesso.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "processo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodTipoProcesso.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "tipo_processo", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            // Only this control is bound to protecao. The cbProtecao list filled earlier is not
            // bound to any column in this method.
            prodProtecao.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "protecao", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            //admm_produto_medidas
            prodFator.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "fator", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            //admm_produto_entrada
            prodCest.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "cest", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            // cest and peso_estimado are bound as plain text, with the same null handling as the
            // other fields.
            prodPesoEstimado.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_estimado", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            //admm_guia_basica
            prodRealBruto1.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_bruto_1", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            // The weights come in sets of three numbered columns (_1, _2, _3), each bound to its
            // own box.
            prodRealBruto2.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_bruto_2", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodRealBruto3.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_bruto_3", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodRealUsinado1.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_usinado_1", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodRealUsinado2.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_usinado_2", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodRealUsinado3.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_usinado_3", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            // The dimensions, gauge, length, width and factor columns are bound a second time for
            // this tab. Both controls go through the same currency manager, so an edit on one tab
            // appears on the other.
            prodDimensoesGuiaBasica.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "dimensoes", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodBitolaGuiaBasica.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "bitola", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodComprimentoGuiaBasica.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "comprimento", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodLarguraGuiaBasica.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "largura", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodRealBolo1.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_realbolo_1", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodRealBolo2.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_realbolo_2", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodRealBolo3.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_realbolo_3", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodRealBrutoAlim1.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_realbrutoalim_1", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodRealBrutoAlim2.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_realbrutoalim_2", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodRealBrutoAlim3.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "peso_realbrutoalim_3", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodPolegadaGuiaBasica.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "polegada", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodEspessuraGuiaBasica.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "espessura", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodFatorGuiaBasica.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "fator", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            // The thickness and the three commission fields use the same custom display and edit
            // format. Keep them in step if one changes.
            prodEspessuraGuiaBasica.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat;
            // Only the display FormatType is set to CustomFormat here. The edit side gets just the
            // format string.
            prodEspessuraGuiaBasica.DisplayFormat.CustomFormat = "000.000,00";
            prodEspessuraGuiaBasica.EditFormat.CustomFormat = "000.000,00";

            //admm_produto_saida
            prodFatorExp.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "fator_exp", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            // The three commission fields are bound here. Their formats are set in the block below
            // and match prodEspessuraGuiaBasica above.
            prodComissaoEmbalamento.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "comissao_embalamento", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodComissaoMesa.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "comissao_mesa", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodComissaoDespenca.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "comissao_despenca", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);

            prodComissaoEmbalamento.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat;
            prodComissaoEmbalamento.DisplayFormat.CustomFormat = "000.000,00";
            prodComissaoEmbalamento.EditFormat.CustomFormat = "000.000,00";
            prodComissaoMesa.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat;
            prodComissaoMesa.DisplayFormat.CustomFormat = "000.000,00";
            prodComissaoMesa.EditFormat.CustomFormat = "000.000,00";
            prodComissaoDespenca.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat;
            prodComissaoDespenca.DisplayFormat.CustomFormat = "000.000,00";
            prodComissaoDespenca.EditFormat.CustomFormat = "000.000,00";

            //admm_centro_custo
            prodCfopVenda.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "cfop_venda", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            // The CFOP, IBPT exception and SIF columns are bound as plain text.
            prodCfopCompra.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "cfop_compra", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodExcIBPT.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "excecao_ibpt", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);
            prodSIF.DataBindings.Add("Text", ds.Tables["enge_produto_mestre"], "sif", true, DataSourceUpdateMode.OnPropertyChanged, string.Empty);


            //esto_produto
            CBTipoProduto.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "tipo_produto");

            // Binds indicator and code of stock ownership to the combos filled earlier with
            // ComboIndicadorProp and ComboCliente.
            cbIndicadorProp.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "indic_prop_estoque");
            cbCodigoProp.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "cod_prop_estoque");

            cbMarca.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "marca");

            cbContaCusto.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "conta_custo");

            cbContaCustoReceita.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "conta_custo_receita");

            cbTipoItemSped.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "tipo_item_sped");

            cbClassifFiscal.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "classif_fiscal");

            // Same column as cbClassifFiscal above.
            cbClassifCodigo.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "classif_fiscal");

            // The ledger account combo is bound to conta_ativo, a name that differs from the
            // combo's own.
            cbContaContabil.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "conta_ativo");

            // cbLocalArmazenagem is bound to pilha, the same field shown in the Local column of
            // the local stock grid below.
            cbLocalArmazenagem.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "pilha");

            cbUnidadeCompra.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "unidade");

            cbUnidadeUso.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "unidade_uso");

            cbUnidadeExp.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "unidade_exp");

            cbMaterial.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "tipo_material");
            // Both material combos are bound to tipo_material, and together with their shared list
            // they show one value as description and as code.
            cbMaterialCodigo.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "tipo_material");

            cbPEI.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "pei");

            cbLocalModelo.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "local_modelo");

            cbGrauDificuldade.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "grau_dificuldade");

            cbPortifolio.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "portifolio");
            cbKit.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "kit");
            cbAtivo.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "ativo");
            cbControlaEstoque.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "controla_estoque");
            cbVendeUnitario.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "vende_unitario");
            cbAtualizaCustoFicha.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "atualiza_custo_ficha");
            cbMateriaPrima.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "materia_prima");

            // cbExtipi is bound to extipi, but no list is filled for it in this method.
            cbExtipi.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "extipi");

            cbGeneroProduto.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "genero_produto");

            cbCor.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "cor");

            cbPeso.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "peso");
            // Yes/no combos also cover codigo_barra_proprio and controla_lote. Their lists came
            // from ComboSimNao above.
            cbCodBarProprio.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "codigo_barra_proprio");
            cbControlaLote.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "controla_lote");

            // cbSituacaoTribIPI is bound to cst_ipi, using the list from
            // ComboSituacaoTributariaIPI.
            cbSituacaoTribIPI.DataBindings.Add("SelectedValue", ds.Tables["enge_produto_mestre"], "cst_ipi");


            //Default para campos acima
            ds.Tables["enge_produto_mestre"].Columns["peso"].DefaultValue = "N";

            //Imagens
            //Produto
            prodFoto.DataSource = ds.Tables["enge_produto_mestre"];
            // The picture control reads the imagem column of the same master table. It follows the
            // same current row as the text bindings.
            prodFoto.DataField = "imagem";

            // Keeps the currency manager of the master table. All the bindings above share it, so
            // changing its position moves every field together.
            cm = (CurrencyManager)BindingContext[ds.Tables["enge_produto_mestre"]];

            // Minimum stock and gross weight accept DBNull. Clearing those fields, which writes
            // DBNull through the null value above, is then not rejected by the table.
            ds.Tables["enge_produto_mestre"].Columns["estoque_minimo"].AllowDBNull = true;
            // Only these two columns are opened to DBNull here. Other numeric columns keep
            // whatever AllowDBNull the fill gave them.
            ds.Tables["enge_produto_mestre"].Columns["peso_bruto"].AllowDBNull = true;

            // With CausesValidation off, focus can leave these numeric fields without running
            // validation on the control that is losing focus.
            prodEstoqueMinimo.CausesValidation = false;
            // The maximum stock, weights, box and pallet quantities, lot sizes and negative-stock
            // limit below get the same setting as minimum stock.
            prodEstoqueMaximo.CausesValidation = false;

            prodPesoBruto.CausesValidation = false;
            prodPesoLiquido.CausesValidation = false;

            prodQtdeCaixa.CausesValidation = false;

            prodLoteMinimo.CausesValidation = false;
            prodLoteMultiplo.CausesValidation = false;
            prodQtdePallet.CausesValidation = false;

            prodEstoqueNegativo.CausesValidation = false;

            //Janela Cadastro de produtos
            c1TDBGridEngeProduto = Classe.CriaGrade(MeuEstilo);
            // Variants grid. It lists the concrete products under the master record.
            painelEngeProduto.Controls.Add(c1TDBGridEngeProduto);

            // The variants grid also starts from "-1" for both the master code and the product
            // code, so the table exists before the grid is bound.
            adapterEngeProduto = SEngenharia.ENGE_PRODUTO(Sessao);
            adapterEngeProduto.SelectCommand.Parameters[":empresa"].Value = _empresa;
            // Both :produto_mestre and :produto receive the string "-1", so the fill brings the
            // columns of enge_produto.
            adapterEngeProduto.SelectCommand.Parameters[":produto_mestre"].Value = "-1";
            adapterEngeProduto.SelectCommand.Parameters[":produto"].Value = "-1";
            adapterEngeProduto.Fill(ds, "enge_produto");

            // The grid and the navigator are bound to the same data member, enge_produto, in the
            // same source.
            c1TDBGridEngeProduto.SetDataBinding(ds, "enge_produto");
            NavEnge_produto.SetDataBinding(ds, "enge_produto");


            c1TDBGridEngeProduto.AllowFilter = false;
            // Filtering and the filter bar are turned off. The same two settings are repeated for
            // each detail grid below.
            c1TDBGridEngeProduto.FilterBar = false;
            // The variants grid uses its own row-change handler, which is separate from the one
            // attached to the search grid.
            c1TDBGridEngeProduto.RowColChange += new C1.Win.C1TrueDBGrid.RowColChangeEventHandler(c1TDBGridConsultaProduto2_RowColChange);

            //Colunas Caption
            Cols = c1TDBGridEngeProduto.Splits[0].DisplayColumns;
            // From here until the next reassignment, Cols refers to the display columns of the
            // variants grid.
            c1TDBGridEngeProduto.Columns["produto"].Caption = "Produto";
            c1TDBGridEngeProduto.Columns["codigo_barra"].Caption = "Código de barras";

            c1TDBGridEngeProduto.Columns["descricao"].Caption = "Descrição";
            c1TDBGridEngeProduto.Columns["complemento"].Caption = "Complemento";

            c1TDBGridEngeProduto.Columns["cor"].Caption = "Cor";
            c1TDBGridEngeProduto.Columns["Tamanho"].Caption = "Tamanho";
            c1TDBGridEngeProduto.Columns["tonalidade"].Caption = "Tonalidade";
            c1TDBGridEngeProduto.Columns["bitola"].Caption = "Bitola";
            c1TDBGridEngeProduto.Columns["classificacao"].Caption = "Classificação";

            c1TDBGridEngeProduto.Columns["peso_bruto"].Caption = "Peso Bruto";
            c1TDBGridEngeProduto.Columns["peso_liquido"].Caption = "Peso Líquido";
            c1TDBGridEngeProduto.Columns["comprimento"].Caption = "Comprimento";
            c1TDBGridEngeProduto.Columns["largura"].Caption = "Largura";
            c1TDBGridEngeProduto.Columns["altura"].Caption = "Altura";

            c1TDBGridEngeProduto.Columns["ativo"].Caption = "Ativo";
            c1TDBGridEngeProduto.Columns["data_inativo"].Caption = "Inativado em";
            c1TDBGridEngeProduto.Columns["data_cadastro"].Caption = "Cadastrado em";
            c1TDBGridEngeProduto.Columns["login"].Caption = "Usuário";
            c1TDBGridEngeProduto.Columns["cadastrado_por"].Caption = "Cadastrado por";

            c1TDBGridEngeProduto.Columns["numero_serie"].Caption = "Nº Série";
            c1TDBGridEngeProduto.Columns["validade"].Caption = "Validade";
            c1TDBGridEngeProduto.Columns["desc_similar"].Caption = "Desc. similar";
            c1TDBGridEngeProduto.Columns["comissao"].Caption = "Comissão";

            c1TDBGridEngeProduto.Columns["peso_compl_bruto"].Caption = "Peso bruto comp.";
            c1TDBGridEngeProduto.Columns["peso_compl_liquido"].Caption = "Peso líquido comp.";
            c1TDBGridEngeProduto.Columns["peso_compl_bruto2"].Caption = "Peso bruto ad.";
            c1TDBGridEngeProduto.Columns["peso_compl_liquido2"].Caption = "Peso líquido ad.";

            c1TDBGridEngeProduto.Columns["nome_fantasia"].Caption = "Nome fantasia";
            c1TDBGridEngeProduto.Columns["desc_complementar"].Caption = "Desc. complementar";

            c1TDBGridEngeProduto.Columns["codigo_barra_14"].Caption = "Código de Barras EAN 14";
            c1TDBGridEngeProduto.Columns["codigo_fabricante"].Caption = "Código do Fabricante";
            c1TDBGridEngeProduto.Columns["pontos"].Caption = "Pontos Fidelidade";
            c1TDBGridEngeProduto.Columns["comissao_fat"].Caption = "Comissão Faturamento";
            c1TDBGridEngeProduto.Columns["comissao_liq"].Caption = "Comissão Liquidação";

            c1TDBGridEngeProduto.Columns["bonus"].Caption = "Bônus";
            c1TDBGridEngeProduto.Columns["login_alteracao"].Caption = "Usuario Alteração";

            //Colunas alinhamento
            Cols["ativo"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            // Near alignment puts ativo and classificacao, cell and header, at the leading edge
            // instead of wherever CriaGrade left them.
            Cols["ativo"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            Cols["classificacao"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            Cols["classificacao"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            


            c1TDBGridEngeProduto.ExtendRightColumn = true;

            //Colunas ocultas
            Cols["empresa"].Visible = false;
            // Hidden columns stay in the table and keep their values. They are only left out of
            // the grid display.
            Cols["produto_mestre"].Visible = false;
            Cols["login"].Visible = false;
            Cols["login_alteracao"].Visible = false;


            //Colunas apenas visualizacao
            Cols["cadastrado_por"].Locked = true;
            // Locked columns can't be edited in the grid. Together with AllowFocus off below, the
            // register date, inactivation date and author are shown but skipped by Tab.
            Cols["data_inativo"].Locked = true;
            Cols["data_cadastro"].Locked = true;


            //Colunas sem resposta ao TAB
            Cols["data_cadastro"].AllowFocus = false;
            Cols["data_inativo"].AllowFocus = false;
            Cols["cadastrado_por"].AllowFocus = false;

            //Colunas
            Cols["descricao"].Width = 240;
            Cols["complemento"].Width = 180;
            Cols["produto"].Width = 90;
            Cols["codigo_barra"].Width = 100;
            Cols["cor"].Width = 90;
            Cols["tamanho"].Width = 70;
            Cols["tonalidade"].Width = 70;
            Cols["bitola"].Width = 70;
            Cols["classificacao"].Width = 80;
            Cols["peso_bruto"].Width = 70;
            Cols["peso_liquido"].Width = 70;
            Cols["comprimento"].Width = 80;
            Cols["largura"].Width = 70;
            Cols["altura"].Width = 70;
            Cols["ativo"].Width = 70;
            Cols["data_inativo"].Width = 80;
            Cols["data_cadastro"].Width = 100;
            Cols["cadastrado_por"].Width = 100;
            Cols["validade"].Width = 80;
            Cols["numero_serie"].Width = 100;
            Cols["peso_compl_bruto"].Width = 100;
            Cols["peso_compl_liquido"].Width = 100;
            Cols["peso_compl_bruto2"].Width = 100;
            Cols["peso_compl_liquido2"].Width = 100;
            Cols["desc_similar"].Width = 160;
            // Widths are in pixels. The columns after the gap belong to the fields captioned last.
            Cols["comissao"].Width = 80;


            Cols["nome_fantasia"].Width = 160;
            Cols["desc_complementar"].Width = 160;
            Cols["codigo_barra_14"].Width = 150;
            Cols["codigo_fabricante"].Width = 150;
            Cols["pontos"].Width = 150;
            Cols["comissao_fat"].Width = 150;
            Cols["comissao_liq"].Width = 150;


            // Active is stored as "S" or "N" and shown as "Sim" or "Não" in a combo, because
            // Translate maps stored values to display text.
            C1.Win.C1TrueDBGrid.ValueItems Cols_ativo = c1TDBGridEngeProduto.Columns["ativo"].ValueItems;

            Cols_ativo.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
            // Values.Clear removes any items already present, so the Sim/Não combo holds exactly
            // the two pairs added next.
            Cols_ativo.Values.Clear();

            Cols_ativo.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("N", "Não"));
            Cols_ativo.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"));
            Cols_ativo.Translate = true;

            // The colour and classification columns show the description for the stored code
            // through their drop-downs, with Translate on.
            ComboCor = ComboBelvebex.DropDownCor(Sessao, MeuEstilo, _empresa, this);
            // ComboCor is kept in a field of the form. The drop-down receives this form as its
            // last argument.
            c1TDBGridEngeProduto.Columns["cor"].DropDown = ComboCor;
            c1TDBGridEngeProduto.Columns["cor"].ValueItems.Translate = true;

            ComboClassificacao = ComboBelvebex.DropDownClassificacaoProduto(Sessao, MeuEstilo, _empresa, this);
            // Stored classification codes are shown through ComboClassificacao, which is also kept
            // in a form field.
            c1TDBGridEngeProduto.Columns["classificacao"].DropDown = ComboClassificacao;
            c1TDBGridEngeProduto.Columns["classificacao"].ValueItems.Translate = true;


            // ButtonAlways shows the drop-down button in every row of these three columns, not
            // only in the cell being edited.
            c1TDBGridEngeProduto.Splits[0].DisplayColumns["ativo"].ButtonAlways = true;
            c1TDBGridEngeProduto.Splits[0].DisplayColumns["cor"].ButtonAlways = true;
            c1TDBGridEngeProduto.Splits[0].DisplayColumns["classificacao"].ButtonAlways = true;

            //Guia fornecedores
            c1TDBGridFornecedor = Classe.CriaGrade(MeuEstilo);
            // Supplier tab. Its grid is bound to admm_produto_fornecedor, keyed by company and
            // product.
            PainelFornecedor.Controls.Add(c1TDBGridFornecedor);

            // The supplier grid is filled with product "-1" so its table exists. Columns other
            // than supplier and supplier code are locked below, which makes them display-only in
            // this grid.
            adapterFornecedor = SCompras.ADMM_PRODUTO_FORNECEDOR(Sessao);
            adapterFornecedor.SelectCommand.Parameters[":empresa"].Value = _empresa;
            adapterFornecedor.SelectCommand.Parameters[":produto"].Value = "-1";
            // Filled with product "-1", which brings only the columns of the table.
            adapterFornecedor.Fill(ds, "admm_produto_fornecedor");

            c1TDBGridFornecedor.SetDataBinding(ds, "admm_produto_fornecedor");
            NavAdmmProdutoFornecedor.SetDataBinding(ds, "admm_produto_fornecedor");

            c1TDBGridFornecedor.AllowFilter = false;
            c1TDBGridFornecedor.FilterBar = false;

            //Colunas Caption
            Cols = c1TDBGridFornecedor.Splits[0].DisplayColumns;
            // The supplier code column is captioned Cod.fornecedor, although its data name is
            // codigo_fabricante.
            c1TDBGridFornecedor.Columns["fornecedor"].Caption = "Fornecedor";
            c1TDBGridFornecedor.Columns["codigo_fabricante"].Caption = "Cod.fornecedor";
            c1TDBGridFornecedor.Columns["lote_minimo"].Caption = "Lote mínimo";
            c1TDBGridFornecedor.Columns["dias_entrega"].Caption = "Dias p/entrega";
            c1TDBGridFornecedor.Columns["prazo_pagto"].Caption = "Prazo pagto";
            c1TDBGridFornecedor.Columns["ultima_atualizacao"].Caption = "Última atualização";
            c1TDBGridFornecedor.Columns["ultima_compra"].Caption = "Última compra";
            c1TDBGridFornecedor.Columns["aviso"].Caption = "Aviso";
            c1TDBGridFornecedor.Columns["nota_serie"].Caption = "Nota/Série";
            c1TDBGridFornecedor.Columns["valor_ultima_compra"].Caption = "Valor última compra";

            //Colunas alinhamento
            Cols["fornecedor"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;
            Cols["fornecedor"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near;

            //Colunas ocultas
            Cols["produto"].Visible = false;
            // fornecedor_old is hidden but stays in the table next to fornecedor.
            Cols["fornecedor_old"].Visible = false;
            Cols["empresa"].Visible = false;
            Cols["login"].Visible = false;

            //Colunas apenas visualizacao
            Cols["lote_minimo"].Locked = true;
            // These columns are locked and, in the block after, taken out of the Tab order. Only
            // supplier and supplier code stay editable and reachable.
            Cols["dias_entrega"].Locked = true;
            Cols["prazo_pagto"].Locked = true;
            Cols["ultima_atualizacao"].Locked = true;
            Cols["ultima_compra"].Locked = true;
            Cols["aviso"].Locked = true;
            Cols["nota_serie"].Locked = true;
            Cols["valor_ultima_compra"].Locked = true;

            //Colunas sem resposta ao TAB
            Cols["lote_minimo"].AllowFocus = false;
            Cols["dias_entrega"].AllowFocus = false;
            Cols["prazo_pagto"].AllowFocus = false;
            Cols["ultima_atualizacao"].AllowFocus = false;
            Cols["ultima_compra"].AllowFocus = false;
            Cols["aviso"].AllowFocus = false;
            Cols["nota_serie"].AllowFocus = false;
            Cols["valor_ultima_compra"].AllowFocus = false;

            //Colunas
            Cols["codigo_fabricante"].Width = 90;
            Cols["fornecedor"].Width = 280;
            Cols["lote_minimo"].Width = 90;
            Cols["dias_entrega"].Width = 90;
            Cols["prazo_pagto"].Width = 90;
            Cols["ultima_atualizacao"].Width = 110;
            Cols["ultima_compra"].Width = 90;
            Cols["aviso"].Width = 80;
            Cols["nota_serie"].Width = 80;
            Cols["valor_ultima_compra"].Width = 110;

            // Money columns use the same two-decimal format as the prices in the search grid.
            c1TDBGridFornecedor.Columns["valor_ultima_compra"].NumberFormat = "###,###,##0.00";

            // The last-purchase column is shown with the "##/##/####" number mask.
            c1TDBGridFornecedor.Columns["ultima_compra"].NumberFormat = "##/##/####";

            // The supplier drop-down is kept in ComboFornecedor. The services grid further down
            // builds a second instance for its own supplier column.
            ComboFornecedor = ComboBelvebex.DropDownFornecedor(Sessao, MeuEstilo, _empresa, this);
            c1TDBGridFornecedor.Columns["fornecedor"].DropDown = ComboFornecedor;
            c1TDBGridFornecedor.Columns["fornecedor"].ValueItems.Translate = true;

            //Adicionar ao final de cada Grid
            c1TDBGridFornecedor.Splits[0].DisplayColumns["fornecedor"].ButtonAlways = true;

            //Sql Compras do fornecedor
            string ComprasFornecedor = "select aviso, item_compra, docto_entrada, data_entrada, " +
                    " qtde, preco_unitario, valor_item " +
                    " from v_admm_aviso " +
                    " where empresa = " + _empresa +
                    " and produto = '-1' and fornecedor = -1";

            //Grid compras do fornecedor
            c1TDBGridComprasFornecedor = Classe.CriaGrade(MeuEstilo);
            painelEntradasFornecedor.Controls.Add(c1TDBGridComprasFornecedor);

            // The query filters on product '-1' and supplier -1, so the fill brings only the
            // columns. Unlike the editable grids, this one gets no navigator.
            adapterComprasFornecedor = SControle.SQL_CONSULTA(Sessao, ComprasFornecedor);
            adapterComprasFornecedor.Fill(ds, "v_admm_aviso");


            c1TDBGridComprasFornecedor.SetDataBinding(ds, "v_admm_aviso");

            // Filtering is off, and every column is locked below, so the purchases grid is for
            // viewing only.
            c1TDBGridComprasFornecedor.AllowFilter = false;
            c1TDBGridComprasFornecedor.FilterBar = false;

            //Colunas Caption
            Cols = c1TDBGridComprasFornecedor.Splits[0].DisplayColumns;
            // Captions for the purchase-history columns returned by the v_admm_aviso query above.
            c1TDBGridComprasFornecedor.Columns["aviso"].Caption = "Aviso";
            c1TDBGridComprasFornecedor.Columns["item_compra"].Caption = "Item Compra";
            c1TDBGridComprasFornecedor.Columns["docto_entrada"].Caption = "Nota";
            c1TDBGridComprasFornecedor.Columns["data_entrada"].Caption = "Data Entrada";
            c1TDBGridComprasFornecedor.Columns["qtde"].Caption = "Qtde";
            c1TDBGridComprasFornecedor.Columns["preco_unitario"].Caption = "Preço Unitário";
            c1TDBGridComprasFornecedor.Columns["valor_item"].Caption = "Valor ítem";

            //Colunas apenas visualizacao
            Cols["aviso"].Locked = true;
            // Every column of this grid is locked, which leaves nothing editable in it.
            Cols["item_compra"].Locked = true;
            Cols["docto_entrada"].Locked = true;
            Cols["data_entrada"].Locked = true;
            Cols["qtde"].Locked = true;
            Cols["preco_unitario"].Locked = true;
            Cols["valor_item"].Locked = true;

            //Colunas
            Cols["aviso"].Width = 90;
            Cols["item_compra"].Width = 90;
            Cols["docto_entrada"].Width = 100;
            Cols["data_entrada"].Width = 90;
            Cols["qtde"].Width = 100;
            Cols["preco_unitario"].Width = 100;
            Cols["valor_item"].Width = 100;

            // Unit price and item value share the two-decimal money format.
            c1TDBGridComprasFornecedor.Columns["preco_unitario"].NumberFormat = "###,###,##0.00";
            c1TDBGridComprasFornecedor.Columns["valor_item"].NumberFormat = "###,###,##0.00";

            //Consulta estoque do produto
            string EstoqueProduto = "select a.estoque, b.nome desc_estoque, c.fantasia||' ('||a.filial||')' desc_filial, " +
                                        " a.qtde, a.ultima_compra, a.ultima_venda, a.saldo_anterior " +
                                        " from esto_estoque a, esto_tipo b, sist_empresa c " +
                                        " where a.empresa = " + _empresa +
                                        " and a.produto = '-1' and a.estoque = b.estoque " +
                                        " and a.empresa = c.empresa " +
                                        " and a.filial = c.filial";

            //Grid Estoque
            c1TDBGridEstoque = Classe.CriaGrade(MeuEstilo);
            // Stock tab. The grid shows quantities per stock type and branch.
            painelEstoqueMaster.Controls.Add(c1TDBGridEstoque);

            adapterEstoque = SControle.SQL_CONSULTA(Sessao, EstoqueProduto);
            // The stock query joins the stock, stock type and company tables. desc_filial is built
            // as fantasia, a space, then the branch in parentheses. For example Loja with branch 2
            // gives "Loja (2)", with a space that the window caption does not have.
            adapterEstoque.Fill(ds, "esto_estoque");


            c1TDBGridEstoque.SetDataBinding(ds, "esto_estoque");

            c1TDBGridEstoque.AllowFilter = false;
            c1TDBGridEstoque.FilterBar = false;

            //Colunas Caption
            Cols = c1TDBGridEstoque.Splits[0].DisplayColumns;
            // Captions for the seven columns of the stock query. All of them are locked below.
            c1TDBGridEstoque.Columns["estoque"].Caption = "Estoque";
            c1TDBGridEstoque.Columns["desc_estoque"].Caption = "Descrição";
            c1TDBGridEstoque.Columns["desc_filial"].Caption = "Filial";
            c1TDBGridEstoque.Columns["qtde"].Caption = "Qtde";
            c1TDBGridEstoque.Columns["ultima_compra"].Caption = "Últ.compra";
            c1TDBGridEstoque.Columns["ultima_venda"].Caption = "Últ.venda";
            c1TDBGridEstoque.Columns["saldo_anterior"].Caption = "Saldo anterior";

            //Colunas apenas visualizacao
            Cols["estoque"].Locked = true;
            Cols["desc_estoque"].Locked = true;
            Cols["desc_filial"].Locked = true;
            Cols["qtde"].Locked = true;
            Cols["ultima_compra"].Locked = true;
            Cols["ultima_venda"].Locked = true;
            Cols["saldo_anterior"].Locked = true;

            //Colunas
            Cols["estoque"].Width = 90;
            Cols["desc_estoque"].Width = 120;
            Cols["desc_filial"].Width = 230;
            // Quantity and date columns get 90 pixels each. The branch description gets 230
            // because it holds the company name.
            Cols["qtde"].Width = 90;
            Cols["ultima_compra"].Width = 90;
            Cols["ultima_venda"].Width = 90;
            Cols["saldo_anterior"].Width = 90;

            // Only qtde gets the two-decimal format. The date columns keep their default display.
            c1TDBGridEstoque.Columns["qtde"].NumberFormat = "###,###,##0.00";

            //Consulta estoque local do produto
            string EstoqueProdutoLocal = "select a.pilha, a.qtde, c.fantasia||' ('||a.filial||')' desc_filial " +
                                            " from esto_produto_pilha a, sist_empresa c " +
                                            " where a.empresa = " + _empresa +
                                            " and a.produto = '-1' " +
                                            " and a.empresa = c.empresa " +
                                            " and a.filial = c.filial";

            //Grid Estoque Local
            c1TDBGridEstoqueLocal = Classe.CriaGrade(MeuEstilo);
            // Local stock grid, with quantity per storage location and branch.
            painelEstoqueLocal.Controls.Add(c1TDBGridEstoqueLocal);

            adapterEstoqueLocal = SControle.SQL_CONSULTA(Sessao, EstoqueProdutoLocal);
            // Filled with product '-1', so only the three columns arrive. This grid, too, gets no
            // navigator.
            adapterEstoqueLocal.Fill(ds, "esto_estoque_local");


            c1TDBGridEstoqueLocal.SetDataBinding(ds, "esto_estoque_local");

            c1TDBGridEstoqueLocal.AllowFilter = false;
            c1TDBGridEstoqueLocal.FilterBar = false;

            //Colunas Caption
            Cols = c1TDBGridEstoqueLocal.Splits[0].DisplayColumns;
            // pilha is captioned Local, the same field that cbLocalArmazenagem edits on the master
            // record.
            c1TDBGridEstoqueLocal.Columns["pilha"].Caption = "Local";
            c1TDBGridEstoqueLocal.Columns["desc_filial"].Caption = "Filial";
            c1TDBGridEstoqueLocal.Columns["qtde"].Caption = "Qtde";

            //Colunas apenas visualizacao
            Cols["pilha"].Locked = true;
            Cols["desc_filial"].Locked = true;
            Cols["qtde"].Locked = true;

            //Colunas
            Cols["pilha"].Width = 90;
            Cols["desc_filial"].Width = 230;
            Cols["qtde"].Width = 90;

            c1TDBGridEstoqueLocal.Columns["qtde"].NumberFormat = "###,###,##0.00";

            //Guia fator de conversao
            c1TDBGridFatorConversao = Classe.CriaGrade(MeuEstilo);
            // Conversion factor tab, with one row per unit and its factor for the product.
            painelMedidasConversao.Controls.Add(c1TDBGridFatorConversao);

            adapterEngeProdutoMestreConversao = SEngenharia.ENGE_PRODUTO_MESTRE_CONVERSAO(Sessao);
            adapterEngeProdutoMestreConversao.SelectCommand.Parameters[":empresa"].Value = _empresa;
            adapterEngeProdutoMestreConversao.SelectCommand.Parameters[":produto"].Value = "-1";
            // Filled with product "-1", like the other editable detail grids, before the grid and
            // navigator are bound.
            adapterEngeProdutoMestreConversao.Fill(ds, "enge_produto_mestre_conversao");

            c1TDBGridFatorConversao.SetDataBinding(ds, "enge_produto_mestre_conversao");
            NavEngeProdutoMestreConversao.SetDataBinding(ds, "enge_produto_mestre_conversao");

            c1TDBGridFatorConversao.AllowFilter = false;
            c1TDBGridFatorConversao.FilterBar = false;

            //Colunas Caption
            Cols = c1TDBGridFatorConversao.Splits[0].DisplayColumns;
            c1TDBGridFatorConversao.Columns["unidade"].Caption = "UN";
            c1TDBGridFatorConversao.Columns["fator"].Caption = "Fator";

            //Colunas
            Cols["unidade"].Width = 70;
            // The conversion grid's fator column gets a format with six fixed decimals, so 0.5
            // shows as 0.500000.
            Cols["fator"].Width = 120;

            //Colunas ocultas
            Cols["empresa"].Visible = false;
            Cols["produto"].Visible = false;
            // unidade_old is hidden next to unidade and stays in the table.
            Cols["unidade_old"].Visible = false;


            //Formatando colunas
            c1TDBGridFatorConversao.Columns["fator"].NumberFormat = "##,###,##0.000000";

            //Criando dropdown no campo unidade
            ComboUnidadeConversao = ComboBelvebex.DropDownUnidade(Sessao, MeuEstilo, _empresa, this);
            // The unit drop-down is kept in ComboUnidadeConversao. With Translate on, the unidade
            // column shows the unit description instead of the stored code.
            c1TDBGridFatorConversao.Columns["unidade"].DropDown = ComboUnidadeConversao;
            c1TDBGridFatorConversao.Columns["unidade"].ValueItems.Translate = true;


            //Janela de certificados
            c1TDBGridEngeProdutoCertificado = Classe.CriaGrade(MeuEstilo);
            // Certificates tab. Each row holds a certificate location and a button column.
            painelCertificado.Controls.Add(c1TDBGridEngeProdutoCertificado);

            adapterEngeProdutoCertificado = SEngenharia.ENGE_PRODUTO_CERTIFICADO(Sessao);
            adapterEngeProdutoCertificado.SelectCommand.Parameters[":empresa"].Value = _empresa;
            adapterEngeProdutoCertificado.SelectCommand.Parameters[":produto"].Value = "-1";
            // Each optional grid table is filled inside its own try block. If the fill or binding
            // fails, the form shows which table is missing and disposes itself.
            try {

                // This fill is the first one guarded by its own try. The earlier detail grids have
                // no such guard.
                adapterEngeProdutoCertificado.Fill(ds, "enge_produto_certificado");

                c1TDBGridEngeProdutoCertificado.SetDataBinding(ds, "enge_produto_certificado");
                NavEngeProdutoCertificado.SetDataBinding(ds, "enge_produto_certificado");

            }
            catch (Exception) {

                MessageBox.Show("A tabela enge_produto_certificado não existe. Consulte o suporte.");
                this.Dispose();
                // After the message, the return ends Load here. The grids that follow, the first
                // search and every handler attachment at the end are then skipped.
                this.Close();
                return;
            }

            c1TDBGridEngeProdutoCertificado.AllowFilter = false;
            c1TDBGridEngeProdutoCertificado.FilterBar = false;

            //Colunas
            Cols = c1TDBGridEngeProdutoCertificado.Splits[0].DisplayColumns;
            c1TDBGridEngeProdutoCertificado.Columns["certificado"].Caption = "Local do certificado";
            // bt_procurar is shown as a text button that is always visible. Clicks are handled by
            // the ButtonClick handler attached at the end of this method.
            c1TDBGridEngeProdutoCertificado.Columns["bt_procurar"].Caption = "Procurar / Executar";;
            // data, desc_usuario and data_cadastro are locked below, so only the location, OBS and
            // invoice fields are edited here.
            c1TDBGridEngeProdutoCertificado.Columns["data"].Caption = "Data últ.alteração";
            c1TDBGridEngeProdutoCertificado.Columns["desc_usuario"].Caption = "Usuário";
            c1TDBGridEngeProdutoCertificado.Columns["OBS"].Caption = "OBS";
            c1TDBGridEngeProdutoCertificado.Columns["data_cadastro"].Caption = "Data Cadastro";
            c1TDBGridEngeProdutoCertificado.Columns["nota_fiscal"].Caption = "Nota Fiscal";
            //Coluna botao
            c1TDBGridEngeProdutoCertificado.Splits[0].DisplayColumns["bt_procurar"].Button = true;
            // ButtonText draws the cell as a button that shows the cell's text.
            c1TDBGridEngeProdutoCertificado.Splits[0].DisplayColumns["bt_procurar"].ButtonText = true;
            c1TDBGridEngeProdutoCertificado.Splits[0].DisplayColumns["bt_procurar"].ButtonAlways = true;

            //Colunas alinhamento
            c1TDBGridEngeProdutoCertificado.Splits[0].DisplayColumns["bt_procurar"].Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;
            // Cols now refers to the certificate grid, so this centers the bt_procurar header in
            // the same column as the line above.
            Cols["bt_procurar"].HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center;

            c1TDBGridEngeProdutoCertificado.ExtendRightColumn = true;

            //Colunas ocultas
            Cols["empresa"].Visible = false;
            // The key columns empresa, produto, usuario and codigo stay in the table but are
            // hidden from view.
            Cols["produto"].Visible = false;
            Cols["usuario"].Visible = false;
            Cols["codigo"].Visible = false;

            //Colunas apenas visualizacao
            Cols["desc_usuario"].Locked = true;
            Cols["data"].Locked = true;
            Cols["data_cadastro"].Locked = true;

            //Colunas
            Cols["certificado"].Width = 300;
            Cols["data"].Width = 120;
            Cols["data_cadastro"].Width = 120;
            Cols["desc_usuario"].Width = 150;
            Cols["bt_procurar"].Width = 150;
            Cols["nota_fiscal"].Width = 150;
            // The width uses the lower-case "obs", while the caption above uses "OBS". Both refer
            // to the same column.
            Cols["obs"].Width = 300;

            //Grid similaridades
            c1TDBGridEngeProdutoSimilar = Classe.CriaGrade(MeuEstilo);
            painelSimilar.Controls.Add(c1TDBGridEngeProdutoSimilar);

            // Similar-products grid, keyed by company and product.
            adapterEngeProdutoSimilar = SEngenharia.ENGE_PRODUTO_SIMILAR(Sessao);
            adapterEngeProdutoSimilar.SelectCommand.Parameters[":empresa"].Value = _empresa;
            adapterEngeProdutoSimilar.SelectCommand.Parameters[":produto"].Value = "-1";
            try {

                // Guarded like the certificate grid. A failure stops Load before the aggregates,
                // services, machining and kit grids are set up.
                adapterEngeProdutoSimilar.Fill(ds, "enge_produto_similar");

                c1TDBGridEngeProdutoSimilar.SetDataBinding(ds, "enge_produto_similar");
                NavEngeProdutoSimilar.SetDataBinding(ds, "enge_produto_similar");

            }
            catch (Exception) {

                MessageBox.Show("A tabela enge_produto_similar não existe. Consulte o suporte.");
                this.Dispose();
                this.Close();
                return;
            }

            c1TDBGridEngeProdutoSimilar.AllowFilter = false;
            c1TDBGridEngeProdutoSimilar.FilterBar = false;
            // Column headers are turned on explicitly for this grid and for the aggregates,
            // services, machining and kit grids.
            c1TDBGridEngeProdutoSimilar.ColumnHeaders = true;

            //Colunas
            Cols = c1TDBGridEngeProdutoSimilar.Splits[0].DisplayColumns;
            // empresa and produto get captions but are hidden further down, so only similar,
            // qualidade and comentario appear.
            c1TDBGridEngeProdutoSimilar.Columns["empresa"].Caption = "Empresa";
            c1TDBGridEngeProdutoSimilar.Columns["produto"].Caption = "Produto";
            c1TDBGridEngeProdutoSimilar.Columns["similar"].Caption = "Similar";
            c1TDBGridEngeProdutoSimilar.Columns["qualidade"].Caption = "Qualidade";
            c1TDBGridEngeProdutoSimilar.Columns["comentario"].Caption = "Comentario";

            c1TDBGridEngeProdutoSimilar.ExtendRightColumn = true;

            //Comboboxes
            C1.Win.C1TrueDBGrid.ValueItems Cols_qualidade = c1TDBGridEngeProdutoSimilar.Columns["qualidade"].ValueItems;
            Cols_qualidade.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox;
            Cols_qualidade.Values.Clear();
            // The similar-product quality is stored as "E", "I" or "S" and shown as "Igual",
            // "Inferior" or "Superior".
            Cols_qualidade.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("E", "Igual"));
            Cols_qualidade.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("I", "Inferior"));
            Cols_qualidade.Values.Add(new C1.Win.C1TrueDBGrid.ValueItem("S", "Superior"));

            Cols_qualidade.Translate = true;

            // Translate is on for the similar column, but no drop-down or value items are assigned
            // to it in this method.
            c1TDBGridEngeProdutoSimilar.Columns["similar"].ValueItems.Translate = true;
            //Adicionar ao final de cada Grid
            c1TDBGridEngeProdutoSimilar.Splits[0].DisplayColumns["qualidade"].ButtonAlways = true;
            c1TDBGridEngeProdutoSimilar.Splits[0].DisplayColumns["similar"].ButtonAlways = true;

            // desc_produto is hidden together with the key columns.
            Cols["desc_produto"].Visible = false;
            Cols["produto"].Visible = false;
            Cols["empresa"].Visible = false;

            Cols["similar"].Width = 350;

            //Grid agregados
            c1TDBGridEngeProdutoAgregado = Classe.CriaGrade(MeuEstilo);
            painelAgregados.Controls.Add(c1TDBGridEngeProdutoAgregado);

            // Aggregates grid, keyed by company and product and filled with "-1" like the others.
            adapterEngeProdutoAgregado = SEngenharia.ENGE_PRODUTO_AGREGADO(Sessao);
            adapterEngeProdutoAgregado.SelectCommand.Parameters[":empresa"].Value = _empresa;
            adapterEngeProdutoAgregado.SelectCommand.Parameters[":produto"].Value = "-1";
            try {

                // Guarded like the grids above. A failure skips services, machining and kit.
                adapterEngeProdutoAgregado.Fill(ds, "enge_produto_agregado");

                c1TDBGridEngeProdutoAgregado.SetDataBinding(ds, "enge_produto_agregado");
                NavEngeProdutoAgregado.SetDataBinding(ds, "enge_produto_agregado");

            }
            catch (Exception) {

                MessageBox.Show("A tabela enge_produto_agregado não existe. Consulte o suporte.");
                this.Dispose();
                this.Close();
                return;
            }

            c1TDBGridEngeProdutoAgregado.AllowFilter = false;
            c1TDBGridEngeProdutoAgregado.FilterBar = false;
            c1TDBGridEngeProdutoAgregado.ColumnHeaders = true;

            //Colunas
            Cols = c1TDBGridEngeProdutoAgregado.Splits[0].DisplayColumns;
            // Only agregado stays visible. empresa and produto are hidden below.
            c1TDBGridEngeProdutoAgregado.Columns["empresa"].Caption = "Empresa";
            c1TDBGridEngeProdutoAgregado.Columns["produto"].Caption = "Produto";
            c1TDBGridEngeProdutoAgregado.Columns["agregado"].Caption = "Agregado";

            c1TDBGridEngeProdutoAgregado.ExtendRightColumn = true;

            //Comboboxes
            c1TDBGridEngeProdutoAgregado.Columns["agregado"].ValueItems.Translate = true;
            //Adicionar ao final de cada Grid
            c1TDBGridEngeProdutoAgregado.Splits[0].DisplayColumns["agregado"].ButtonAlways = true;

            // As in the similar grid, Translate is on for agregado without a drop-down assigned
            // here.
            Cols["produto"].Visible = false;
            Cols["empresa"].Visible = false;

            Cols["agregado"].Width = 350;

            //Grid Servicos
            c1TDBGridEngeProdutoServicos = Classe.CriaGrade(MeuEstilo);
            painelServicos.Controls.Add(c1TDBGridEngeProdutoServicos);

            // Services grid, with service, supplier, quantity, unit value and sequence for each
            // product.
            adapterEngeProdutoServicos = SEngenharia.ENGE_PRODUTO_SERVICOS(Sessao);
            adapterEngeProdutoServicos.SelectCommand.Parameters[":empresa"].Value = _empresa;
            adapterEngeProdutoServicos.SelectCommand.Parameters[":produto"].Value = "-1";
            try {

                // The table name carries a capital S, and the same spelling is used in the fill,
                // the bindings and the error message.
                adapterEngeProdutoServicos.Fill(ds, "enge_produto_Servicos");

                c1TDBGridEngeProdutoServicos.SetDataBinding(ds, "enge_produto_Servicos");
                NavEngeProdutoServicos.SetDataBinding(ds, "enge_produto_Servicos");

            }
            catch (Exception) {

                MessageBox.Show("A tabela enge_produto_Servicos não existe. Consulte o suporte.");
                this.Dispose();
                this.Close();
                return;
            }

            c1TDBGridEngeProdutoServicos.AllowFilter = false;
            c1TDBGridEngeProdutoServicos.FilterBar = false;
            c1TDBGridEngeProdutoServicos.ColumnHeaders = true;

            //Colunas
            Cols = c1TDBGridEngeProdutoServicos.Splits[0].DisplayColumns;
            // sequencia gets a caption but is hidden below, together with the key columns.
            c1TDBGridEngeProdutoServicos.Columns["empresa"].Caption = "Empresa";
            c1TDBGridEngeProdutoServicos.Columns["produto"].Caption = "Produto";
            c1TDBGridEngeProdutoServicos.Columns["servico"].Caption = "Serviço";
            c1TDBGridEngeProdutoServicos.Columns["fornecedor"].Caption = "Fornecedor";
            c1TDBGridEngeProdutoServicos.Columns["qtde"].Caption = "Qtde";
            c1TDBGridEngeProdutoServicos.Columns["valor_unitario"].Caption = "Valor Unitário";
            c1TDBGridEngeProdutoServicos.Columns["sequencia"].Caption = "Sequencia";

            c1TDBGridEngeProdutoServicos.ExtendRightColumn = true;

            // Each call creates a separate drop-down, so the services grid and the supplier grid
            // each have their own instance.
            c1TDBGridEngeProdutoServicos.Columns["servico"].DropDown = ComboBelvebex.DropDownEngeProdutoServicos(Sessao, MeuEstilo, _empresa, this);
            c1TDBGridEngeProdutoServicos.Columns["servico"].ValueItems.Translate = true;
            //Adicionar ao final de cada Grid
            c1TDBGridEngeProdutoServicos.Splits[0].DisplayColumns["servico"].ButtonAlways = true;

            // A new supplier drop-down is built here instead of reusing ComboFornecedor.
            c1TDBGridEngeProdutoServicos.Columns["fornecedor"].DropDown = ComboBelvebex.DropDownFornecedor(Sessao, MeuEstilo, _empresa, this);
            c1TDBGridEngeProdutoServicos.Columns["fornecedor"].ValueItems.Translate = true;
            //Adicionar ao final de cada Grid
            c1TDBGridEngeProdutoServicos.Splits[0].DisplayColumns["fornecedor"].ButtonAlways = true;

            Cols["produto"].Visible = false;
            Cols["empresa"].Visible = false;
            // sequencia stays in the table while it is hidden.
            Cols["sequencia"].Visible = false;

            Cols["servico"].Width = 350;
            Cols["fornecedor"].Width = 350;

            //Grid Usinagem
            c1TDBGridEngeProdutoUsinagem = Classe.CriaGrade(MeuEstilo);
            painelUsinagem.Controls.Add(c1TDBGridEngeProdutoUsinagem);

            // Machining grid, with machine, real and estimated hours, hourly value and total per
            // product.
            adapterEngeProdutoUsinagem = SEngenharia.ENGE_PRODUTO_USINAGEM(Sessao);
            adapterEngeProdutoUsinagem.SelectCommand.Parameters[":empresa"].Value = _empresa;
            adapterEngeProdutoUsinagem.SelectCommand.Parameters[":produto"].Value = "-1";
            try {

                // Guarded like the other optional tables. A failure skips the kit grid and
                // everything after it.
                adapterEngeProdutoUsinagem.Fill(ds, "enge_produto_Usinagem");

                c1TDBGridEngeProdutoUsinagem.SetDataBinding(ds, "enge_produto_Usinagem");
                NavEngeProdutoUsinagem.SetDataBinding(ds, "enge_produto_Usinagem");

            }
            catch (Exception) {

                MessageBox.Show("A tabela enge_produto_Usinagem não existe. Consulte o suporte.");
                this.Dispose();
                this.Close();
                return;
            }

            c1TDBGridEngeProdutoUsinagem.AllowFilter = false;
            c1TDBGridEngeProdutoUsinagem.FilterBar = false;
            c1TDBGridEngeProdutoUsinagem.ColumnHeaders = true;

            //Colunas
            Cols = c1TDBGridEngeProdutoUsinagem.Splits[0].DisplayColumns;
            // sequencia, empresa and produto are hidden below, and maquina gets most of the width.
            c1TDBGridEngeProdutoUsinagem.Columns["empresa"].Caption = "Empresa";
            c1TDBGridEngeProdutoUsinagem.Columns["produto"].Caption = "Produto";
            c1TDBGridEngeProdutoUsinagem.Columns["maquina"].Caption = "Máquina";
            c1TDBGridEngeProdutoUsinagem.Columns["horas"].Caption = "Horas Reais";
            c1TDBGridEngeProdutoUsinagem.Columns["horas_estimadas"].Caption = "Horas Estimadas";
            c1TDBGridEngeProdutoUsinagem.Columns["valor_total"].Caption = "Valor Total";
            c1TDBGridEngeProdutoUsinagem.Columns["valor_hora"].Caption = "Valor Hora";
            c1TDBGridEngeProdutoUsinagem.Columns["sequencia"].Caption = "Sequencia";

            c1TDBGridEngeProdutoUsinagem.ExtendRightColumn = true;

            // The machine drop-down is created inline. With Translate on, the column shows the
            // machine description for the stored key.
            c1TDBGridEngeProdutoUsinagem.Columns["maquina"].DropDown = ComboBelvebex.DropDownEngeMaquina(Sessao, MeuEstilo, _empresa, this);
            c1TDBGridEngeProdutoUsinagem.Columns["maquina"].ValueItems.Translate = true;
            //Adicionar ao final de cada Grid
            c1TDBGridEngeProdutoUsinagem.Splits[0].DisplayColumns["maquina"].ButtonAlways = true;

            Cols["produto"].Visible = false;
            Cols["empresa"].Visible = false;
            Cols["sequencia"].Visible = false;

            // 550 pixels for maquina, the widest column of any grid here.
            Cols["maquina"].Width = 550;

            // Machining edits run through their own AfterColEdit and AfterColUpdate handlers,
            // attached here rather than with the others at the end.
            c1TDBGridEngeProdutoUsinagem.AfterColEdit += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridEngeProdutoUsinagem_AfterColEdit);
            // Both handlers are attached before the first search, so any column edits made while
            // it runs also reach them.
            c1TDBGridEngeProdutoUsinagem.AfterColUpdate += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridEngeProdutoUsinagem_AfterColUpdate);

            //Grid kit
            c1TDBGridEngeProdutoKit = Classe.CriaGrade(MeuEstilo);
            // Kit grid. Each row is a component product with quantity and item value.
            painelKit.Controls.Add(c1TDBGridEngeProdutoKit);

            // The kit table is the only one that is also keyed by branch. Its starting key is
            // codigo_kit "-1".
            adapterEngeProdutoKit = SEngenharia.ENGE_PRODUTO_kit(Sessao);
            // :filial gets the int branch, like :empresa gets the company. :codigo_kit gets the
            // string "-1".
            adapterEngeProdutoKit.SelectCommand.Parameters[":empresa"].Value = _empresa;
            adapterEngeProdutoKit.SelectCommand.Parameters[":filial"].Value = _filial;
            adapterEngeProdutoKit.SelectCommand.Parameters[":codigo_kit"].Value = "-1";
            try {

                // Guarded like the other optional tables. A failure ends Load before the first
                // search.
                adapterEngeProdutoKit.Fill(ds, "enge_produto_kit");

                c1TDBGridEngeProdutoKit.SetDataBinding(ds, "enge_produto_kit");
                NavEngeProdutoKit.SetDataBinding(ds, "enge_produto_kit");

            }
            catch (Exception) {

                MessageBox.Show("A tabela enge_produto_kit não existe. Consulte o suporte.");
                this.Dispose();
                this.Close();
                return;
            }

            c1TDBGridEngeProdutoKit.AllowFilter = false;
            c1TDBGridEngeProdutoKit.FilterBar = false;
            c1TDBGridEngeProdutoKit.ColumnHeaders = true;

            //Colunas
            Cols = c1TDBGridEngeProdutoKit.Splits[0].DisplayColumns;
            // empresa, filial and codigo_kit are hidden below. Only produto, qtde and valor_item
            // stay visible.
            c1TDBGridEngeProdutoKit.Columns["empresa"].Caption = "Empresa";
            c1TDBGridEngeProdutoKit.Columns["filial"].Caption = "Filial";
            c1TDBGridEngeProdutoKit.Columns["produto"].Caption = "Produto";
            c1TDBGridEngeProdutoKit.Columns["codigo_kit"].Caption = "Kit";
            c1TDBGridEngeProdutoKit.Columns["qtde"].Caption = "Qtde";
            c1TDBGridEngeProdutoKit.Columns["valor_item"].Caption = "Valor Item";

            c1TDBGridEngeProdutoKit.ExtendRightColumn = true;

            // The produto column uses a product drop-down, so each kit line picks an existing
            // product by code and shows its description.
            c1TDBGridEngeProdutoKit.Columns["produto"].DropDown = ComboBelvebex.DropDownEngeProduto(Sessao, MeuEstilo, _empresa, this);
            c1TDBGridEngeProdutoKit.Columns["produto"].ValueItems.Translate = true;
            //Adicionar ao final de cada Grid
            c1TDBGridEngeProdutoKit.Splits[0].DisplayColumns["produto"].ButtonAlways = true;

            Cols["empresa"].Visible = false;
            Cols["filial"].Visible = false;
            Cols["codigo_kit"].Visible = false;

            // The component column is the widest, at 550 pixels.
            Cols["produto"].Width = 550;

            //Provoca a primeira busca        
            NavConsultaProduto.Position = NavConsultaProduto.Position + 1;
            NavConsultaProduto.Position = NavConsultaProduto.Position - 1;

            // Runs the first search with the filters set above: active products, blank family,
            // blank group.
            ConsultaProduto();


            //Eventos dos Grids
            c1TDBGridEngeProduto.AfterColUpdate += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridEngeProduto_AfterColUpdate);
            // These handlers are attached only after the first ConsultaProduto, so that search
            // runs without them. The command-line search at the end of the method runs with them
            // in place.
            c1TDBGridEngeProduto.AfterColEdit += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridEngeProduto_AfterColEdit);

            // The supplier grid gets an add-row, a column-update and a row-change handler. Its
            // row-change handler is separate from the search grid's.
            c1TDBGridFornecedor.OnAddNew += new EventHandler(c1TDBGridFornecedor_OnAddNew);
            c1TDBGridFornecedor.AfterColUpdate += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridFornecedor_AfterColUpdate);
            c1TDBGridFornecedor.RowColChange += new C1.Win.C1TrueDBGrid.RowColChangeEventHandler(c1TDBGridFornecedor_RowColChange);

            c1TDBGridEngeProdutoKit.OnAddNew += new EventHandler(c1TDBGridEngeProdutoKit_OnAddNew);
            // Only the kit, variants, conversion, certificate, similar, aggregate and supplier
            // grids get an OnAddNew handler here. The services and machining grids get none.
            c1TDBGridEngeProduto.OnAddNew += new EventHandler(c1TDBGridEngeProduto_OnAddNew);
            c1TDBGridFatorConversao.OnAddNew += new EventHandler(c1TDBGridFatorConversao_OnAddNew);
            c1TDBGridEngeProdutoCertificado.OnAddNew += new EventHandler(c1TDBGridEngeProdutoCertificado_OnAddNew);
            c1TDBGridEngeProdutoCertificado.AfterColUpdate += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridEngeProdutoCertificado_AfterColUpdate);
            // ButtonClick handles the bt_procurar button column of the certificate grid.
            c1TDBGridEngeProdutoCertificado.ButtonClick += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridEngeProdutoCertificado_ButtonClick);

            c1TDBGridEngeProdutoSimilar.OnAddNew += new EventHandler(c1TDBGridEngeProdutoSimilar_OnAddNew);
            c1TDBGridEngeProdutoSimilar.AfterColUpdate += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridEngeProdutoSimilar_AfterColUpdate);
            // Aggregates get the same pair of handlers as the similar grid: add-row and column
            // update.
            c1TDBGridEngeProdutoAgregado.OnAddNew += new EventHandler(c1TDBGridEngeProdutoAgregado_OnAddNew);
            c1TDBGridEngeProdutoAgregado.AfterColUpdate += new C1.Win.C1TrueDBGrid.ColEventHandler(c1TDBGridEngeProdutoAgregado_AfterColUpdate);

            //Esconde os campos configurados para o programa
            System.ComponentModel.ISupportInitialize[] componentesInit = {
                c1PainelNavegaProduto, prodFoto, prodFator, prodCest, cbAtivo, TxtFiltroParteDescricao,
                prodEmbalagemEspecial, cbMaterialCodigo, cbColecaoLinha, prodDureza, prodDesenho,
                cbAtualizaCustoFicha, cbGrauDificuldade, cbPEI, prodAltura, prodConjunto, prodPecas,
                prodM3, prodLargura, prodTonalidade, prodM2, prodLitros, prodComprimento, prodBitola,
                prodFigura, prodModeloTipo, ProdLuvaExoTipo, ProdQtdeLuva, prodCxMachoTipo, prodQtdeMacho,
                prodDimensoes, prodPosicao, prodRevisao, prodModelo, prodAplicacao, cbMaterial,
                cbLocalModelo, cbMateriaPrima, prodEstoqueMinimo, cbVendeUnitario, cbControlaEstoque,
                prodPesoBruto, prodPesoLiquido, cbLocalArmazenagem, prodPrazoGarantia, cbUnidadeCompra,
                cbUnidadeUso, cbUnidadeExp, prodEstoqueMaximo, prodEstoqueNegativo, prodQtdeCaixa,
                prodLoteMinimo, prodLoteMultiplo, prodQtdePallet, cbFamilia, cbGeneroProduto, cbExtipi,
                prodTipoEmbalagem, prodProcesso, prodTipoProcesso, prodColecao, prodLinha, cbClassifCodigo,
                cbClassifFiscal, prodLogin, prodLoginAlteracao, prodGrupo, prodSubGrupo, cbPortifolio,
                cbKit, prodSituacaoTributaria, prodCodigo, prodCodigoBarrasEAN13, prodDescricao,
                prodComplemento, prodNomePopular, prodINCI, prodComissao, prodCfopVenda, prodCfopCompra,
                CBTipoProduto, cbIndicadorProp, cbCodigoProp, prodTolerancia, cbGrupoSubGrupo, cbMarca,
                prodFabricante, cbContaCusto, cbTipoItemSped, cbContaCustoReceita, cbContaContabil,
                prodCadastradoPor, prodInativadoEm, prodCadastradoEm, prodObservacoes, prodEmpresa,
                cbPeso, cbCodBarProprio, cbControlaLote, cbSituacaoTribIPI, prodOrigemCST,
                prodAlteradoPor, prodAlteradoEm, TabGuias, c1PainelAplicacao, TxtCodigoProcurar,
                TxtFiltrarDescricao
            };
            // TabGuias appears in both arrays, so it is initialised through BeginInit/EndInit and
            // also suspended through SuspendLayout/ResumeLayout.
            Control[] containersLayout = {
                GrupoEmbalagem, painelGuias, TabGuias, GuiaInformacoes, painelGuiaInformacoes,
                GuiaEstoqueArmazenagem, painelGuiaEstoque, GuiaPCP, painelGuiaPCP,
                GuiaGradeProduto, GuiaGradeFornecedor
            };

            // Every listed control sits between BeginInit/EndInit and every container between
            // SuspendLayout/ResumeLayout. EsconderCampos can then hide many fields while the
            // layout is worked out once at the end, not once per hidden field. Each BeginInit
            // needs its EndInit, and each SuspendLayout needs its ResumeLayout. A control added to
            // one array but not reached by the matching loop would stay suspended.
            foreach (System.ComponentModel.ISupportInitialize componente in componentesInit) {
                // Each listed control is put into initialisation mode before any field is hidden.
                componente.BeginInit();
            }
            foreach (Control container in containersLayout) {
                // The containers are suspended after the controls and resumed after them, in the
                // same array order.
                container.SuspendLayout();
            }
            // The form itself is suspended last and resumed last, after every container.
            this.SuspendLayout();

            // Hides the fields set up for this screen under the identifier passed here. It runs
            // while the layout is suspended, so it must stay between the two pairs of loops.
            Classe.EsconderCampos(668, this);

            foreach (System.ComponentModel.ISupportInitialize componente in componentesInit) {
                componente.EndInit();
            }
            foreach (Control container in containersLayout) {
                // ResumeLayout(false) avoids a layout pass per container. The explicit
                // PerformLayout calls below then lay out the panels that hold the fields, and the
                // form last.
                container.ResumeLayout(false);
            }
            GrupoEmbalagem.PerformLayout();
            painelGuiaInformacoes.PerformLayout();
            painelGuiaEstoque.PerformLayout();
            painelGuiaPCP.PerformLayout();
            // The form is resumed without an immediate layout, and PerformLayout then lays it out
            // once with every container already resumed.
            this.ResumeLayout(false);
            this.PerformLayout();

            // The peso labels change only when the first sist_consulti row has tipo_negocio "31".
            _tipoNegocio = Classe.DBRetornaValor("select to_char(tipo_negocio) from sist_consulti where rownum = 1");
            if (_tipoNegocio == "31") {
                // The labels are only ever changed toward the averaged wording. Any other business
                // type keeps the texts set in the designer.
                LblPesoBruto.Text = "Peso bruto médio";
                LblPesoLiquido.Text = "Peso usin.médio";
            }

            //Produto informado na linha de comando
            if (produto.Length > 0) {
                // The product from -o goes into the search box, and ConsultaProduto then runs a
                // second search, this time with every grid handler attached.
                TxtCodigoProcurar.Text = produto;
                ConsultaProduto();
            }
        }
	}
}
