/*
 * Records stock movements: the user enters rows in a grid bound to the DataSet table "Movto", and
 * each row is saved through the Oracle procedure pkgEstoque.MovimentaEstoque in a single
 * transaction. FormMovtoEstoque_Load reads the session, builds the grid, attaches lookup dropdowns
 * and wires the grid events, so it must run before any handler. Editing a row triggers lookups:
 * VerificaQtdeEstoque fetches stock balances, and ControleMovto fetches the operation's movement
 * type. Both store results in form fields that later validation reads. ValidarTudo checks every
 * row before btGravar_Click writes them. The inventory button refills the same table with
 * catalogue products instead.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using C1.Win.C1TrueDBGrid;

namespace Belvebex
{
    public class FormMovtoEstoque : Form
    {
        /// <summary>
        /// Singleton instance handed out by Default; the FormClosed handler resets it to null.
        /// </summary>
        static FormMovtoEstoque defaultInstance;
        /// <summary>
        /// Display columns of the grid's first split, captured in Load and reused by
        /// btAlimentarGrade_Click to lock and hide columns.
        /// </summary>
        C1DisplayColumnCollection Cols;
        C1TrueDBDropdown ComboEstoque;
        C1TrueDBDropdown ComboFornecedor;
        C1TrueDBDropdown ComboLocalConsumo;


        C1TrueDBDropdown ComboLocalEstoque;
        C1TrueDBDropdown ComboOperacao;
        C1TrueDBDropdown ComboProduto;

        /// <summary>
        /// Helper objects. The dropdowns, the query adapter and the grid all come from these rather
        /// than being built in this form.
        /// </summary>
        readonly ComboBelvebex.ComboBelvebex ComboBelvebex = new ComboBelvebex.ComboBelvebex();
        readonly SControle.SControle SControle = new SControle.SControle();
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// Holds the "Movto" table. The grid and the navigator are both bound to it, and it is the
        /// single source read by ValidarTudo and btGravar_Click.
        /// </summary>
        readonly DataSet ds = new DataSet();
        /// <summary>
        /// Replaced by every query that refills "Movto": the one in Load and the one in
        /// btAlimentarGrade_Click.
        /// </summary>
        OracleDataAdapter adapterMovtoEstoque;

        C1TrueDBGrid c1TDBGridMovtoEstoque;
        /// <summary>
        /// Style value passed to Classe.CriaGrade when the grid is created.
        /// </summary>
        public decimal MeuEstilo = 1;
        string Sessao = "";
        /// <summary>
        /// Company and branch stay -1 until Load copies them from BelvebexConecta.Default. Every
        /// query and procedure call is then filtered by them.
        /// </summary>
        int _empresa = -1;
        int _filial = -1;
        /// <summary>
        /// Carry-over defaults. ValidaRegistro copies them from the last complete row and OnAddNew
        /// writes them into the next new row. An empty string or -1 means nothing has been
        /// remembered yet.
        /// </summary>
        string _ultimoDocto = "";
        int _ultimoEstoque = -1;
        int _ultimoOperacaoEstoque = -1;
        int _ultimolocalEstoque = -1;
        /// <summary>
        /// Branch returned by the last stock lookup; -1 until one succeeds. The lot check uses it
        /// instead of _filial.
        /// </summary>
        int filialRetorno = -1;
        /// <summary>
        /// "S" when lot columns are shown and validated, "N" otherwise. Load sets it from parameter
        /// 920. ValidarTudo switches it to "N" for single products and then restores it.
        /// </summary>
        string parametroLoteEstoque = "N";
        double qtdeCorrente;
        string produtoCorrente = "";
        /// <summary>
        /// Movement type of the last operation looked up by ControleMovto. "E" and "S" are the
        /// accepted values, and both AfterColUpdate and ValidarTudo branch on it.
        /// </summary>
        string tipoMovtoAtual = "";
        string tituloPrograma = "";

        IContainer components;
        Panel painelMovto;
        C1.Win.C1InputPanel.C1InputPanel painelOperacaoMovto;
        Panel painelParametrosMovto;
        Label LblData;
        DateTimePicker pdEmissao;
        C1.Win.C1Input.C1TextBox TxtObs;
        Label LblOBS;
        C1.Win.C1InputPanel.InputButton inputButton1;
        C1.Win.C1InputPanel.InputDataNavigator NavMovtoEstoque;
        Button btAlimentarGrade;
        GroupBox GrupoNovoInventario;
        Label label1;
        C1.Win.C1List.C1Combo cbTipoProduto;
        C1.Win.C1List.C1Combo cbFamilia;
        Label LblFamilia;
        Button btRelatorioInventario;
        TextBox TxtCodigoInventario;
        Label LblEstoque;
        C1.Win.C1List.C1Combo cbEstoque;
        C1.Win.C1Command.C1DockingTab c1DockingTab1;
        C1.Win.C1Command.C1DockingTabPage GuiaMovimentacao;
        C1.Win.C1Command.C1DockingTabPage GuiaInventario;
        C1.Win.C1InputPanel.C1InputPanel c1painelInventario;
        Panel painelCabecalhoInventario;
        GroupBox GPConsultaInventario;
        Panel painelGradeInventario;
        Button BtConsultarInventario;
        Label label3;
        Label label2;
        Panel painelGradeLote;
        C1.Win.C1Command.C1CommandHolder c1CommandHolder1;
        Panel painelInformacoesLote;
        Label LblInformacoesLote;
        C1.Win.C1Command.C1DockingTabPage GuiaTransferencia;

        /// <summary>
        /// Only creates the designer controls; data binding and the grid are set up later in
        /// FormMovtoEstoque_Load.
        /// </summary>
        public FormMovtoEstoque()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Lazily creates one shared form and hooks FormClosed, so after a close the next access
        /// builds a fresh instance.
        /// </summary>
        public static FormMovtoEstoque Default
        {
            get
            {
                if (defaultInstance == null)
                {
                    defaultInstance = new FormMovtoEstoque();

                    defaultInstance.FormClosed +=
                        defaultInstance_FormClosed;
                }

                return defaultInstance;
            }
        }

        static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            //Esse método fará o seu form ser "descarregado" da memória. Caso haja a tentativa de instancia-lo novamente, o Default criará uma nova instância.
            defaultInstance = null;
        }

        /// <summary>
        /// Builds the movement grid at runtime and adapts the screen to two settings: the inventory
        /// tab's visibility and whether lot columns are used. Event handlers are attached last,
        /// after the grid exists and is bound.
        /// </summary>
        void FormMovtoEstoque_Load(object sender, EventArgs e)
        {

            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = Sessao;


            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            string nomeEmpresaFilial;

            // Caption text comes from sist_empresa as the trade name followed by
            // "(empresa/filial)", and is appended to the program title.
            nomeEmpresaFilial = Classe.DBRetornaValor(
                "Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa +
                " and filial = " + _filial);
            Text = tituloPrograma + " - " + nomeEmpresaFilial;


            string parametroInventario;

            // User parameter 73 falls back to 'N' through nvl when unset, and 'N' hides the
            // inventory tab.
            parametroInventario =  Classe.DBRetornaValor("select nvl(f_sist_valor_parametro_usuario(" + BelvebexConecta.Default.CodigoUsuario + ",73),'N') from dual");
            if (parametroInventario == "N")
            {
                GuiaInventario.Visible = false;
            }

            // Company/branch parameter 920 with default 'N' decides whether lot, manufacture,
            // expiry and supplier columns are used.
            parametroLoteEstoque = Classe.DBRetornaValor("select f_sist_valor_parametrodef(" + _empresa + ", " + _filial + ", 920, 'N') from dual");

            string sqlMovtoEstoque;

            // Only this column list matters to later code. Its order fixes the numeric grid
            // indices used elsewhere: 0 codigo, 1 tipo_estoque, 2 local_estoque, 3 operacao, 4
            // estoque_total, 5 qtde_no_local, 6 qtde, 7 local_consumo, 8 docto, 9 lote, 11
            // validade.
            sqlMovtoEstoque =
                        "select codigo, 0 tipo_estoque, '1' local_estoque, 0 operacao, 0 estoque_total,  0 qtde_no_local, 0 qtde, '1' local_consumo, '' docto, '' lote, sysdate fabricacao, sysdate validade, 0 fornecedor " +
            " from enge_produto_mestre " +
            " where codigo = '---1' ";
            adapterMovtoEstoque = SControle.SQL_CONSULTA(Classe.Sessao, sqlMovtoEstoque);


            // Creates the "Movto" table with the columns above, so the grid and navigator have a
            // schema to bind to.
            adapterMovtoEstoque.Fill(ds, "Movto");


            // The grid is created by Classe and docked into painelMovto here, not in the designer.
            // It must exist before binding and before any column setup below.
            c1TDBGridMovtoEstoque = Classe.CriaGrade(MeuEstilo);


            painelMovto.Controls.Add(c1TDBGridMovtoEstoque);
            c1TDBGridMovtoEstoque.SetDataBinding(ds, "Movto");

            NavMovtoEstoque.SetDataBinding(ds, "Movto");


            // Filtering is turned off on the movement grid, and the filter bar below is hidden.
            c1TDBGridMovtoEstoque.AllowFilter = false;

            c1TDBGridMovtoEstoque.FilterBar = false;
            Cols = c1TDBGridMovtoEstoque.Splits[0].DisplayColumns;

            c1TDBGridMovtoEstoque.Columns["codigo"].Caption = "Produto";

            c1TDBGridMovtoEstoque.Columns["tipo_estoque"].Caption = "Tipo estoque";
            c1TDBGridMovtoEstoque.Columns["estoque_total"].Caption = "Estoque total";
            c1TDBGridMovtoEstoque.Columns["operacao"].Caption = "Operação";
            c1TDBGridMovtoEstoque.Columns["local_estoque"].Caption = "Local estoque";
            c1TDBGridMovtoEstoque.Columns["qtde_no_local"].Caption = "Qtde no local";
            c1TDBGridMovtoEstoque.Columns["local_consumo"].Caption = "Local consumo";
            c1TDBGridMovtoEstoque.Columns["qtde"].Caption = "Qtde";
            c1TDBGridMovtoEstoque.Columns["docto"].Caption = "Docto";
            c1TDBGridMovtoEstoque.Columns["lote"].Caption = "Lote";
            c1TDBGridMovtoEstoque.Columns["fabricacao"].Caption = "Fabricação";
            c1TDBGridMovtoEstoque.Columns["validade"].Caption = "Validade";
            c1TDBGridMovtoEstoque.Columns["fornecedor"].Caption = "Fornecedor";

            Cols["codigo"].Width = 300;
            Cols["estoque_total"].Width = 90;
            Cols["qtde_no_local"].Width = 90;
            Cols["qtde"].Width = 70;
            Cols["docto"].Width = 70;
            Cols["tipo_estoque"].Width = 100;
            Cols["operacao"].Width = 150;
            Cols["local_estoque"].Width = 150;
            Cols["local_consumo"].Width = 150;
            Cols["lote"].Width = 100;
            Cols["fabricacao"].Width = 90;
            Cols["validade"].Width = 90;
            Cols["fornecedor"].Width = 250;


            // Both balance columns are filled by VerificaQtdeEstoque, so they are read-only and
            // skipped by keyboard focus.
            Cols["estoque_total"].Locked = true;
            Cols["qtde_no_local"].Locked = true;
            

            Cols["estoque_total"].AllowFocus = false;
            Cols["qtde_no_local"].AllowFocus = false;

            Cols["tipo_estoque"].Style.HorizontalAlignment = AlignHorzEnum.Center;
            Cols["tipo_estoque"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;

            Cols["operacao"].Style.HorizontalAlignment = AlignHorzEnum.Center;
            Cols["operacao"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;

            Cols["fornecedor"].Style.HorizontalAlignment = AlignHorzEnum.Center;
            Cols["fornecedor"].HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center;



            // Red headings mark exactly the columns ValidarTudo requires: product, quantity, stock
            // type, operation, location, and lot and expiry when lots are enabled.
            Cols["codigo"].HeadingStyle.ForeColor = Color.Red;
            Cols["qtde"].HeadingStyle.ForeColor = Color.Red;
            Cols["tipo_estoque"].HeadingStyle.ForeColor = Color.Red;
            Cols["operacao"].HeadingStyle.ForeColor = Color.Red;
            Cols["local_estoque"].HeadingStyle.ForeColor = Color.Red;
            Cols["lote"].HeadingStyle.ForeColor = Color.Red;
            Cols["validade"].HeadingStyle.ForeColor = Color.Red;


            // DROPDOWN do Produto
            ComboProduto = ComboBelvebex.DropDownEngeProduto(Sessao,
                BelvebexConecta.Default.MeuEstilo, _empresa, this);
            // Each dropdown uses Translate, so a cell stores the code while the description is
            // shown. ButtonAlways, AutoComplete and AutoDropDown make the list open while typing.
            c1TDBGridMovtoEstoque.Columns["codigo"].DropDown = ComboProduto;
            c1TDBGridMovtoEstoque.Columns["codigo"].ValueItems.Translate = true;

            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["codigo"].ButtonAlways = true;
            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["codigo"].AutoComplete = true;

            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["codigo"].AutoDropDown = true;

            // DROPDOWN da Operação
            ComboOperacao = ComboBelvebex.DropDownEstoOperacao(Sessao,
                BelvebexConecta.Default.MeuEstilo, _empresa, this);
            c1TDBGridMovtoEstoque.Columns["operacao"].DropDown = ComboOperacao;
            c1TDBGridMovtoEstoque.Columns["operacao"].ValueItems.Translate = true;

            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["operacao"].ButtonAlways = true;
            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["operacao"].AutoComplete = true;

            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["operacao"].AutoDropDown = true;

            // DROPDOWN do Tipo de Estoque
            ComboEstoque = ComboBelvebex.DropDownTipoEstoque(Sessao,
                BelvebexConecta.Default.MeuEstilo, _empresa, this);
            c1TDBGridMovtoEstoque.Columns["tipo_estoque"].DropDown = ComboEstoque;
            c1TDBGridMovtoEstoque.Columns["tipo_estoque"].ValueItems.Translate = true;

            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["tipo_estoque"].ButtonAlways = true;
            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["tipo_estoque"].AutoComplete = true;

            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["tipo_estoque"].AutoDropDown = true;

            // DROPDOWN do Local do Estoque
            ComboLocalEstoque = ComboBelvebex.DropDownLocalEstoque(Sessao,
                BelvebexConecta.Default.MeuEstilo, _empresa, _filial, this);
            c1TDBGridMovtoEstoque.Columns["local_estoque"].DropDown = ComboLocalEstoque;
            c1TDBGridMovtoEstoque.Columns["local_estoque"].ValueItems.Translate = true;

            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["local_estoque"].ButtonAlways = true;
            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["local_estoque"].AutoComplete = true;

            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["local_estoque"].AutoDropDown = true;

            // DROPDOWN do Local do Consumo
            ComboLocalConsumo = ComboBelvebex.DropDownRhumSetor(Sessao,
                BelvebexConecta.Default.MeuEstilo, _empresa, _filial, this);
            c1TDBGridMovtoEstoque.Columns["local_consumo"].DropDown = ComboLocalConsumo;
            c1TDBGridMovtoEstoque.Columns["local_consumo"].ValueItems.Translate = true;

            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["local_consumo"].ButtonAlways = true;
            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["local_consumo"].AutoComplete = true;

            c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["local_consumo"].AutoDropDown = true;


            // With lots off, the four lot-related columns are hidden and no supplier dropdown is
            // built, so ComboFornecedor stays null.
            if (parametroLoteEstoque == "N")
            {
                Cols["lote"].Visible = false;
                Cols["fabricacao"].Visible = false;
                Cols["validade"].Visible = false;
                Cols["fornecedor"].Visible = false;
            }
            else
            {
                // DROPDOWN do fornecedor
                ComboFornecedor = ComboBelvebex.DropDownFornecedor(Sessao,
                    BelvebexConecta.Default.MeuEstilo, _empresa, this);
                c1TDBGridMovtoEstoque.Columns["fornecedor"].DropDown = ComboFornecedor;
                c1TDBGridMovtoEstoque.Columns["fornecedor"].ValueItems.Translate = true;

                c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["fornecedor"].ButtonAlways = true;
                c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["fornecedor"].AutoComplete = true;

                c1TDBGridMovtoEstoque.Splits[0].DisplayColumns["fornecedor"].AutoDropDown = true;
            }

            string strSQL;
            strSQL = "select codigo, descricao from enge_produto_tipo";
            strSQL = strSQL + " order by 2 ";
            // Fills the inventory filters: product type, family and stock type, the last limited
            // to esto_tipo rows that allow movement.
            Belvebex.Default.PreencherC1Combo(cbTipoProduto, "codigo", "descricao", strSQL);

            // The union adds a -1 "Todas" entry, which btAlimentarGrade_Click reads as "no family
            // filter".
            strSQL = "select codigo, nome from admm_familia_produto " +
                            " where empresa = " + _empresa +
                            " union all select -1 codigo, 'Todas' nome from dual " +
                            " order by nome";
            Belvebex.Default.PreencherC1Combo(cbFamilia, "codigo", "nome", strSQL);
            // Starts on "Todas" so an inventory load is not limited to one family by default.
            cbFamilia.SelectedValue = -1;

            strSQL = "select estoque, nome from esto_tipo where permite_movto = 'S' order by nome";
            Belvebex.Default.PreencherC1Combo(cbEstoque, "estoque", "nome", strSQL);


            // These three handlers drive row defaults, balance lookups and per-row validation.
            // They are attached only after binding and column setup are complete.
            c1TDBGridMovtoEstoque.OnAddNew += c1TDBGridMovtoEstoque_OnAddNew;
            c1TDBGridMovtoEstoque.AfterColUpdate += c1TDBGridMovtoEstoque_AfterColUpdate;
            c1TDBGridMovtoEstoque.Validating += c1TDBGridMovtoEstoque_Validating;
        }

        /// <summary>
        /// Runs after a cell is committed and dispatches on the column index. Columns 0, 1 and 2
        /// refresh balances, 7 is rejected on entries, 0 defaults the location, 3 loads the
        /// operation type and 9 is uppercased.
        /// </summary>
        void c1TDBGridMovtoEstoque_AfterColUpdate(object sender, ColEventArgs e)
        {
            int linha = c1TDBGridMovtoEstoque.Row;
            // Balances are looked up only once product, stock type and location are all filled.
            // This happens only when one of those three columns is the one that just changed.
            if (c1TDBGridMovtoEstoque[linha, 0].ToString().Length != 0 && c1TDBGridMovtoEstoque[linha, 1].ToString().Length != 0 && c1TDBGridMovtoEstoque[linha, 2].ToString().Length != 0)
            {
                if (e.ColIndex == 0 || e.ColIndex == 1 || e.ColIndex == 2)
                {
                    VerificaQtdeEstoque();
                }
            }

            // An entry ("E") cannot have a consumption location, so any value typed into column 7
            // is cleared after the message. This relies on tipoMovtoAtual being set by an earlier
            // change of the operation column.
            if (e.ColIndex == 7 && tipoMovtoAtual == "E" && c1TDBGridMovtoEstoque[linha, 7].ToString().Length > 0)
            {
                MessageBox.Show("Você não pode informar um local de consumo quando está fazendo uma entrada");
                c1TDBGridMovtoEstoque.Columns[7].Text = "";
            }

            string strLocalEstoque;

            // When a product is chosen and the location is still empty, the product's registered
            // pilha from v_enge_produto_cadastro is filled in as the stock location.
            if (e.ColIndex == 0 && c1TDBGridMovtoEstoque[linha, 2].ToString().Length == 0)
            {
                strLocalEstoque =
                    Classe.DBRetornaValor(
                        "select to_char(pilha) from v_enge_produto_cadastro where produto = '" +
                        c1TDBGridMovtoEstoque[linha, 0].ToString().Replace("'", "''") + "'  and empresa = " + _empresa);
                c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 2] = strLocalEstoque;
            }

            // Loading the operation's type here is what lets the column-7 check above know whether
            // the row is an entry.
            if (e.ColIndex == 3 && c1TDBGridMovtoEstoque[linha, 3].ToString().Length > 0)
            {
                ControleMovto(Convert.ToInt32(c1TDBGridMovtoEstoque[linha, 3].ToString()));
            }


            string mStr = "";
            // The lot text is forced to uppercase, so lots typed in different cases are stored the
            // same way.
            if (e.ColIndex == 9)
            {
                mStr = "";
                mStr = c1TDBGridMovtoEstoque.Columns[e.ColIndex].Text.ToUpper();
                c1TDBGridMovtoEstoque.Columns[e.ColIndex].Text = mStr;

            }
        }

        /// <summary>
        /// When the grid loses focus, the current row is checked. If it passes, the cursor moves
        /// down one row; if it fails, ValidaRegistro has already shown the message.
        /// </summary>
        void c1TDBGridMovtoEstoque_Validating(object sender, CancelEventArgs e)
        {
            int linha = 0;
            linha = c1TDBGridMovtoEstoque.Row;
            bool validaRegistro = ValidaRegistro(linha);
            if (validaRegistro)
            {
                c1TDBGridMovtoEstoque.Row = c1TDBGridMovtoEstoque.Row + 1;
            }
        }

        /// <summary>
        /// Checks every "Movto" row and returns true when any error was found, not when all is
        /// valid. Each problem is shown as a column error on the row. Each passing check clears its
        /// own mark, so a rerun leaves no stale marks.
        /// </summary>
        bool ValidarTudo()
        {
            bool erro = false;
            string mstrSQL = "";
            double qtdeCorrente = 0;
            double qtdeAtual = 0;

            // Pushes any edit still pending in the grid into the DataTable before the rows are
            // read.
            c1TDBGridMovtoEstoque.UpdateData();

            for (int linha = 0; linha <= ds.Tables["Movto"].Rows.Count - 1; linha++)
            {

                if (ds.Tables["Movto"].Rows[linha]["codigo"].ToString().Length == 0)
                {
                    ds.Tables["Movto"].Rows[linha].SetColumnError(0, "Falta informar o produto");
                    erro = true;

                }
                else
                {
                    ds.Tables["Movto"].Rows[linha].SetColumnError(0, "");
                }

                if (ds.Tables["Movto"].Rows[linha]["qtde"].ToString().Length == 0)
                {
                    ds.Tables["Movto"].Rows[linha].SetColumnError(6, "Falta informar a quantidade");
                    erro = true;

                }
                else
                {
                    ds.Tables["Movto"].Rows[linha].SetColumnError(6, "");
                }

                if (ds.Tables["Movto"].Rows[linha]["tipo_estoque"].ToString().Length == 0)
                {
                    ds.Tables["Movto"].Rows[linha].SetColumnError(1, "Falta informar o tipo de estoque");
                    erro = true;

                }
                else
                {
                    ds.Tables["Movto"].Rows[linha].SetColumnError(1, "");
                }

                if (ds.Tables["Movto"].Rows[linha]["operacao"].ToString().Length == 0)
                {
                    ds.Tables["Movto"].Rows[linha].SetColumnError(3, "Falta informar a operação do estoque");
                    erro = true;

                }
                else
                {
                    ds.Tables["Movto"].Rows[linha].SetColumnError(3, "");
                }

                if (ds.Tables["Movto"].Rows[linha]["local_estoque"].ToString().Length == 0)
                {
                    ds.Tables["Movto"].Rows[linha].SetColumnError(2, "Falta informar o local do estoque");
                    erro = true;

                }
                else
                {
                    ds.Tables["Movto"].Rows[linha].SetColumnError(2, "");
                }



                // Remembers the form-wide lot setting for this row. parametroLoteEstoque may be
                // switched to "N" below for a product that does not use lots, and is put back at
                // the end of the row.
                string parametroAtual = "N";


                if (parametroLoteEstoque == "S")
                {
                    parametroAtual = "S";
                }

                string codigoProduto;
                try
                {
                    codigoProduto = ds.Tables["Movto"].Rows[linha]["codigo"].ToString();
                }
                catch
                {
                    codigoProduto = "";
                }

                string controleLote;
                // A product without a controla_lote value counts as 'S'. Only an explicit 'N'
                // exempts it from the lot checks.
                controleLote =
                    Classe.DBRetornaValor("select nvl(controla_lote, 'S') from enge_produto_mestre where codigo = '" +
                                          codigoProduto.Replace("'", "''") + "' and empresa = " + _empresa);
                if (controleLote == "N")
                {
                    parametroLoteEstoque = "N";
                }

                if (parametroLoteEstoque == "S")
                {


                    if (ds.Tables["Movto"].Rows[linha]["lote"].ToString().Length == 0)
                    {
                        ds.Tables["Movto"].Rows[linha].SetColumnError(9, "Falta informar o lote do estoque. Se não trabalhar com lote, modifique o parâmetro 920");
                        erro = true;

                    }
                    else
                    {
                        ds.Tables["Movto"].Rows[linha].SetColumnError(9, "");
                    }

                    if (ds.Tables["Movto"].Rows[linha]["validade"].ToString().Length == 0)
                    {
                        ds.Tables["Movto"].Rows[linha].SetColumnError(11, "Falta informar a validade do lote. Se não trabalhar com lote, modifique o parâmetro 920");
                        erro = true;

                    }
                    else
                    {
                        ds.Tables["Movto"].Rows[linha].SetColumnError(11, "");
                    }


                    // SE CONTINUOU SEM ERROS. VAMOS CHECAR A QUANTIDADE DE LOTE
                    if (erro == false)

                        if (ds.Tables["Movto"].Rows[linha]["operacao"].ToString().Length > 0)
                        {
                            // Reloads tipoMovtoAtual for this row's operation, because the field
                            // still holds whatever operation was edited last.
                            ControleMovto(Convert.ToInt32(ds.Tables["Movto"].Rows[linha]["operacao"].ToString()));

                            // Only exits ("S") are checked against the lot balance; entries may
                            // add any quantity to a lot.
                            if (tipoMovtoAtual == "S")
                            {
                                // Reads the lot's current quantity from esto_lote. A missing or
                                // non-numeric result converts to 0, so an exit from an unknown lot
                                // fails unless its quantity is 0.
                                mstrSQL = " select to_char(nvl(qtde,0)) from esto_lote " +
                                                     " where empresa = " + _empresa +
                                                     " and filial = " + filialRetorno +
                                                     " and produto = '" + ds.Tables["Movto"].Rows[linha]["codigo"].ToString().Replace("'", "''") + "'" +
                                                     " and lote = '" + ds.Tables["Movto"].Rows[linha]["lote"].ToString().Replace("'", "''") + "'";

                                string strQtdeCorrente;
                                strQtdeCorrente = Classe.DBRetornaValor(mstrSQL);
                                try
                                {qtdeCorrente = Convert.ToDouble(strQtdeCorrente);
                                }catch{qtdeCorrente = 0;}

                                
                                try
                                {qtdeAtual = Convert.ToDouble(ds.Tables["Movto"].Rows[linha]["qtde"].ToString());
                                }catch{qtdeAtual = 0;}



                                // Only a quantity strictly above the balance fails. With 10 in the
                                // lot, an exit of 10 passes and an exit of 12 puts an error on
                                // column 6.
                                if (qtdeAtual > qtdeCorrente)
                                {
                                    ds.Tables["Movto"].Rows[linha].SetColumnError(6, "Não tem estoque suficiente no lote para efetuar saída desta quantidade");
                                    erro = true;
                                }
                                else
                                {
                                    ds.Tables["Movto"].Rows[linha].SetColumnError(6, "");
                                }
                            }


                        }

                }

                // Restores the lot setting that a product exempted above may have switched off, so
                // the next row starts from the form-wide value.
                if (parametroAtual == "S")
                {
                    parametroLoteEstoque = "S";
                }

            }

            return erro;
        }

        /// <summary>
        /// Returns true for a row whose five key cells (product, stock type, location, operation,
        /// quantity) are all empty, treating it as blank. Returns false, with a message, when only
        /// some are filled. A complete row also becomes the source of the carry-over defaults.
        /// </summary>
        bool ValidaRegistro(int linha)
        {
            bool validaRegistro = true;

            if (c1TDBGridMovtoEstoque[linha, 0].ToString().Length == 0 && c1TDBGridMovtoEstoque[linha, 1].ToString().Length == 0 && c1TDBGridMovtoEstoque[linha, 2].ToString().Length == 0 && c1TDBGridMovtoEstoque[linha, 3].ToString().Length == 0 && c1TDBGridMovtoEstoque[linha, 6].ToString().Length == 0)
            {
                validaRegistro = true;
            }
            else
            {
                if (c1TDBGridMovtoEstoque[linha, 0].ToString().Length == 0 || c1TDBGridMovtoEstoque[linha, 1].ToString().Length == 0 || c1TDBGridMovtoEstoque[linha, 2].ToString().Length == 0 || c1TDBGridMovtoEstoque[linha, 3].ToString().Length == 0 || c1TDBGridMovtoEstoque[linha, 6].ToString().Length == 0)
                {
                    MessageBox.Show("Você precisa informar todos os campos obrigatórios");
                    validaRegistro = false;
                }
                else
                {
                    // These four values are what OnAddNew later writes into the next new row.
                    _ultimoDocto = c1TDBGridMovtoEstoque[linha, 8].ToString();
                    _ultimoEstoque = Convert.ToInt32(c1TDBGridMovtoEstoque[linha, 1].ToString());
                    _ultimoOperacaoEstoque = Convert.ToInt32(c1TDBGridMovtoEstoque[linha, 3].ToString());
                    _ultimolocalEstoque = Convert.ToInt32(c1TDBGridMovtoEstoque[linha, 2].ToString());
                }
              
                // For any non-blank row, the cursor goes back to the product column and the grid
                // takes focus.
                c1TDBGridMovtoEstoque.Col = 0;
                c1TDBGridMovtoEstoque.Focus();
            }

            return validaRegistro;
        }

        /// <summary>
        /// Runs when the grid starts a new row. The row above it is validated first: if it passes,
        /// the remembered stock type, location, operation and document are copied into the new row.
        /// If it fails, the cursor returns to that row.
        /// </summary>
        void c1TDBGridMovtoEstoque_OnAddNew(object sender, EventArgs e)
        {
            bool validaRegistro = false;
            // The new row is the current one, so the row to validate is the one before it. With
            // Row 0 there is no previous row and nothing is checked or copied.
            int linha = c1TDBGridMovtoEstoque.Row - 1;

            if (linha >= 0)
            {
                validaRegistro = ValidaRegistro(linha);

                if (validaRegistro)
                {
                    if (_ultimoEstoque != -1)
                    {
                        c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 1] = _ultimoEstoque;
                    }
                    if (_ultimolocalEstoque != -1)
                    {
                        c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 2] = _ultimolocalEstoque;
                    }
                    if (_ultimoOperacaoEstoque != -1)
                    {
                        c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 3] = _ultimoOperacaoEstoque;
                    }
                    if (_ultimoDocto != "")
                    {
                        c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 8] = _ultimoDocto;
                    }
                }
                else
                {
                    c1TDBGridMovtoEstoque.Row = c1TDBGridMovtoEstoque.Row - 1;
                }
            }
        }

        /// <summary>
        /// Calls pkgEstoque.EstoqueDoProduto for the current row and writes the total balance into
        /// column 4 and the location balance into column 5. The branch it returns is also kept in
        /// filialRetorno. Returns false without calling the database when the product, stock type
        /// or location is missing.
        /// </summary>
        bool VerificaQtdeEstoque()
        {
            bool _verificado = true;
            string mProduto = "";
            int mTipoEstoque = -1;
            int mLocalEstoque = -1;
            


            // Any unreadable cell becomes "" or -1, which the checks below treat as missing.
            try
            {
                mProduto = c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 0].ToString();
            }
            catch
            {
                mProduto = "";
            }
            try
            {
                mTipoEstoque = Convert.ToInt32(c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 1].ToString());
            }
            catch
            {
                mTipoEstoque = -1;
            }
            try
            {
                mLocalEstoque = Convert.ToInt32(c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 2].ToString());
            }
            catch
            {
                mLocalEstoque = -1;
            }

            if (mProduto.Length != 0)
            {
                if (mTipoEstoque.ToString().Length == 0 || mTipoEstoque == -1)
                {
                    _verificado = false;
                    return _verificado;
                }
                else
                {
                    if (mLocalEstoque.ToString().Length == 0 || mLocalEstoque == -1)
                    {
                        _verificado = false;
                        return _verificado;
                    }
                }



                String erro = "";
                String sOK = "N";

                
                OracleConnection MinhaConexao = Classe.ConexaoBanco();

                 // The procedure receives company, branch, stock type, location and product. It
                 // returns both balances, an error flag, an error message and a branch, all read
                 // after execution.
                 OracleCommand command = Classe.ConexaoComando("pkgEstoque.EstoqueDoProduto");
                                                              
                 command.Connection = MinhaConexao;
                 command.CommandType = CommandType.StoredProcedure;
                            
                 command.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                 command.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                 command.Parameters.Add("p_estoque", OracleType.Number, 10).Value = mTipoEstoque;
                 command.Parameters.Add("p_local_estoque", OracleType.Number, 20).Value = mLocalEstoque;
                 command.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = mProduto;
                 command.Parameters.Add("p_estoque_total", OracleType.Number, 20).Direction = ParameterDirection.Output;
                 command.Parameters.Add("p_estoque_local", OracleType.Number, 20).Direction = ParameterDirection.Output;
                 command.Parameters.Add("p_mensagem_erro", OracleType.VarChar, 4000).Direction = ParameterDirection.Output;
                 command.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output;
                 command.Parameters.Add("p_filial_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output;
                 

                try
                {
                    MinhaConexao.Open();
                    command.ExecuteNonQuery();
                    MinhaConexao.Close();

                    try
                    {
                        // A balance that cannot be converted is written as 0, so the row still
                        // shows a number.
                        c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 4] = Convert.ToDouble(command.Parameters["p_estoque_total"].Value.ToString());
                        c1TDBGridMovtoEstoque.UpdateData();
                    }
                    catch
                    {
                        c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 4] = 0;
                    }
                    try
                    {
                        c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 5] = Convert.ToDouble(command.Parameters["p_estoque_local"].Value.ToString());
                        c1TDBGridMovtoEstoque.UpdateData();
                    }
                    catch
                    {
                        c1TDBGridMovtoEstoque[c1TDBGridMovtoEstoque.Row, 5] = 0;
                    }

                    erro = command.Parameters["p_mensagem_erro"].Value.ToString();
                    sOK = command.Parameters["p_erro"].Value.ToString();
                    // The returned branch is kept form-wide. The lot balance check uses it.
                    filialRetorno = Convert.ToInt32(command.Parameters["p_filial_retorno"].Value.ToString());

                    
                }
                catch (Exception eErro)
                {
                    MessageBox.Show("Erro: " + eErro);
                    command.Dispose();
                    MinhaConexao.Dispose();
                    MinhaConexao.Close();
                }

                command.Dispose();
                MinhaConexao.Dispose();
                MinhaConexao.Close();

                // The procedure reports its own failures through p_erro = "S" with the text in
                // p_mensagem_erro. This is shown as a message, but the method still returns true.
                if (sOK == "S")
                {
                    MessageBox.Show("Erro: " + erro);
                }

            }
            else
            {
                // An empty product skips the lookup entirely and reports false.
                _verificado = false;
            }
            return _verificado;

        }

        /// <summary>
        /// Saves all rows after ValidarTudo passes and the user confirms. One connection and one
        /// ReadCommitted transaction cover every row, so the movements are committed together or
        /// rolled back together.
        /// </summary>
        private void btGravar_Click(object sender, EventArgs e)
        {
            bool erro = ValidarTudo();
            if (erro)
            {
                MessageBox.Show("Houve erros na validação. Favor corrigir antes de gravar");
                return;
            }


            DialogResult sResposta = DialogResult.No;



            sResposta = MessageBox.Show("Confirma a gravação? ", "Salvar Cadastro",
                MessageBoxButtons.YesNo,
                MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button1);

            if (sResposta == DialogResult.Yes)
            {

                // Flushes the current grid edit into "Movto" so the row being typed is included in
                // the save.
                c1TDBGridMovtoEstoque.UpdateData();

                string PROCEDURE_NAME;
                string data_retorno;

                string produto;
                double qtde;
                string docto;
                int estoque = -1;
                int local_estoque = -1;
                int operacao = -1;
                string local_consumo = "";
                string sOK = "N";
                string v_lote = "";
                string v_validade = "";
                string v_fabricacao = "";
                string mensagemErro;
                int fornecedor = -1;

                // The date is sent as text in day/month/year order without zero padding, so
                // single-digit days and months produce one character each. The lot dates below use
                // the same format.
                data_retorno = pdEmissao.Value.Day + "/" + pdEmissao.Value.Month + "/" + pdEmissao.Value.Year;

                OracleConnection MinhaConexao;

                OracleCommand command;

                OracleTransaction tx;
                PROCEDURE_NAME = "pkgEstoque.MovimentaEstoque";

                MinhaConexao = Classe.ConexaoBanco();
                MinhaConexao.Open();

                command = Classe.ConexaoComando(PROCEDURE_NAME);

                // All MovimentaEstoque calls run inside this transaction through the one reused
                // command.
                tx = MinhaConexao.BeginTransaction(IsolationLevel.ReadCommitted);

                command.Connection = MinhaConexao;
                command.CommandType = CommandType.StoredProcedure;
                command.Transaction = tx;

                // Every "Movto" row is sent, including blank ones. Values that cannot be read or
                // converted go out as "" or 0, and numbers as -1.
                for (int linha = 0; linha <= ds.Tables["Movto"].Rows.Count - 1; linha++)
                {
                    try
                    {
                        produto = ds.Tables["Movto"].Rows[linha]["codigo"].ToString();
                    }
                    catch
                    {
                        produto = "";
                    }
                    try
                    {
                        qtde = Convert.ToDouble(ds.Tables["Movto"].Rows[linha]["qtde"].ToString());
                    }
                    catch
                    {
                        qtde = 0;
                    }
                    try
                    {
                        docto = ds.Tables["Movto"].Rows[linha]["docto"].ToString();
                    }
                    catch
                    {
                        docto = "";
                    }
                    try
                    {
                        estoque = Convert.ToInt32(ds.Tables["Movto"].Rows[linha]["tipo_estoque"].ToString());
                    }
                    catch
                    {
                        estoque = -1;
                    }
                    try
                    {
                        operacao = Convert.ToInt32(ds.Tables["Movto"].Rows[linha]["operacao"].ToString());
                    }
                    catch
                    {
                        operacao = -1;
                    }
                    try
                    {
                        local_estoque = Convert.ToInt32(ds.Tables["Movto"].Rows[linha]["local_estoque"].ToString());
                    }
                    catch
                    {
                        local_estoque = -1;
                    }
                    try
                    {
                        local_consumo = ds.Tables["Movto"].Rows[linha]["local_consumo"].ToString();
                    }
                    catch
                    {
                        local_consumo = "";
                    }

                    try
                    {
                        DateTime dtInicio = Convert.ToDateTime(ds.Tables["Movto"].Rows[linha]["fabricacao"].ToString());
                        v_fabricacao = dtInicio.Day + "/" + dtInicio.Month + "/" + dtInicio.Year;
                    }
                    catch
                    {
                        v_fabricacao = "";
                    }
                    try
                    {
                        DateTime dtInicio2 = Convert.ToDateTime(ds.Tables["Movto"].Rows[linha]["validade"].ToString());
                        v_validade = dtInicio2.Day + "/" + dtInicio2.Month + "/" + dtInicio2.Year;
                    }
                    catch
                    {
                        v_validade = "";
                    }
                    try
                    {
                        v_lote = ds.Tables["Movto"].Rows[linha]["lote"].ToString();
                    }
                    catch
                    {
                        v_lote = "";
                    }



                    try
                    {
                        fornecedor = Convert.ToInt32(ds.Tables["Movto"].Rows[linha]["fornecedor"].ToString());
                    }
                    catch
                    {
                        fornecedor = -1;
                    }


                    #region "Parâmetros da Procedure"

                    // Parameters are added fresh for each row and removed by Parameters.Clear
                    // after a successful call, so the command never carries a previous row's
                    // values.
                    command.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa;
                    // The branch sent is _filial, the current branch of the session.
                    command.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial;
                    command.Parameters.Add("p_estoque", OracleType.Number, 10).Value = estoque;
                    command.Parameters.Add("p_local_estoque", OracleType.Number, 20).Value = local_estoque;
                    command.Parameters.Add("p_local_consumo", OracleType.VarChar, 20).Value = local_consumo;
                    command.Parameters.Add("p_operacao", OracleType.Number, 20).Value = operacao;
                    command.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = produto;
                    command.Parameters.Add("p_qtde", OracleType.Number, 20).Value = qtde;
                    command.Parameters.Add("p_docto", OracleType.VarChar, 20).Value = docto;
                    command.Parameters.Add("p_login", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoUsuario;
                    command.Parameters.Add("p_obs", OracleType.VarChar, 1000).Value = TxtObs.Text;
                    command.Parameters.Add("p_data", OracleType.VarChar, 20).Value = data_retorno;
                    command.Parameters.Add("p_lote", OracleType.VarChar, 20).Value = v_lote;
                    command.Parameters.Add("p_fabricacao", OracleType.VarChar, 20).Value = v_fabricacao;
                    command.Parameters.Add("p_validade", OracleType.VarChar, 20).Value = v_validade;
                    command.Parameters.Add("p_fornecedor", OracleType.Number, 10).Value = fornecedor;

                  
                    command.Parameters.Add("p_mensagem_erro", OracleType.VarChar, 4000).Direction = ParameterDirection.Output;
                    command.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output;


                    #endregion

                    // The first row that fails, through p_erro = "S" or an exception, stops the
                    // loop with sOK = "S". Nothing from this save is committed in that case.
                    try
                    {
                        command.ExecuteNonQuery();
                        mensagemErro = command.Parameters["p_mensagem_erro"].Value.ToString();
                        sOK = command.Parameters["p_erro"].Value.ToString();
                        if (sOK == "S")
                        {
                            MessageBox.Show("Erro: " + mensagemErro);
                            break;
                        }
                    }
                    catch (Exception eErro)
                    {
                        sOK = "S";
                        MessageBox.Show("Erro: " + eErro);
                        break;
                    }

                    command.Parameters.Clear();

                }            

                // With no failure the transaction is committed and "Movto" is emptied for the next
                // batch. With zero rows the loop never runs, sOK stays "N" and an empty
                // transaction is committed.
                if (sOK == "N")
                {
                    tx.Commit();
                    command.Dispose();
                    MessageBox.Show("Movimentação efetuada com sucesso");
                    ds.Tables["Movto"].Rows.Clear();
                    c1TDBGridMovtoEstoque.UpdateData();

                }
                else
                {
                    // Rolls back every row already executed in this save. The grid keeps its rows
                    // so the user can correct them and try again.
                    tx.Rollback();
                    command.Dispose();
                }
                MinhaConexao.Dispose();
                MinhaConexao.Close();
            }
        }

        /// <summary>
        /// Looks up esto_operacao.tipo_movto for the operation and stores it in tipoMovtoAtual,
        /// which other methods read. Any value other than "E" or "S" shows a message and returns
        /// false.
        /// </summary>
        bool ControleMovto(int operacao)
        {
            bool _controle = true;

            tipoMovtoAtual = Classe.DBRetornaValor("Select tipo_movto from esto_operacao where codigo = " + operacao);

            if (tipoMovtoAtual != "E" && tipoMovtoAtual != "S")
            {
                MessageBox.Show("Favor informar a operação do estoque");
                _controle = false;
            }

            return _controle;
        }

        /// <summary>
        /// Replaces the grid's contents with the products of the chosen type, family and stock, for
        /// counting as an inventory. Stock type and product type are required. When either is
        /// missing, a message is shown and the table is left cleared.
        /// </summary>
        void btAlimentarGrade_Click(object sender, EventArgs e)
        {

            string tipoProduto = "";
            int familia = -1;
            bool erro = false;
            string sqlMovto;

            // The table is emptied first, so a failed filter check below leaves an empty grid
            // rather than the old rows.
            try
            {
                ds.Tables["Movto"].Clear();
            }
            catch
            {
            }

            try
            {
                tipoProduto = cbTipoProduto.SelectedValue.ToString();
            }
            catch
            {
            }

            try
            {
                familia = Convert.ToInt32(cbFamilia.SelectedValue.ToString());
            }
            catch
            {
            }


            string filtroFamilia = "";

            // -1 is the "Todas" entry added in Load, so no family condition is added for it.
            if (familia != -1)
            {
                filtroFamilia = " and a.familia_produto = " + familia;
            }

            // Rows with no esto_estoque record (c.estoque is null) are kept alongside those of the
            // chosen stock type, so products never stocked still appear.
            if (cbEstoque.SelectedValue == null || cbEstoque.SelectedValue.ToString().Length == 0)
            {
                MessageBox.Show("Favor informar o estoque");
                erro = true;
            }
            else
            {

                filtroFamilia = filtroFamilia + " and ((c.estoque = '" + cbEstoque.SelectedValue.ToString().Replace("'", "''") + "')";
                filtroFamilia = filtroFamilia + " or (c.estoque is null)) ";
            }

            if (tipoProduto == "")
            {
                MessageBox.Show("Favor informar o tipo do produto no filtro acima e clicar novamente em trazer produtos");
                erro = true;
            }

            if (!erro)
            {
                // Active products of the chosen type are outer-joined to their pilha rows for the
                // session company and branch, then to esto_estoque. A product with no stock shows
                // 0. qtde starts equal to the recorded stock, so the user only edits counts that
                // differ.
                sqlMovto = "select a.produto codigo, nvl(c.estoque,'" + cbEstoque.SelectedValue.ToString().Replace("'", "''") + "') tipo_estoque, b.pilha local_estoque, 0 operacao, nvl(c.qtde,0) estoque_total,  b.qtde qtde_no_local, nvl(c.qtde,0) qtde, '' local_consumo, '' docto " +
                " from v_enge_produto_cadastro a, esto_produto_pilha b, esto_estoque c " +
                " where a.data_inativo is null " +
                " and a.tipo_produto = '" + tipoProduto.Replace("'", "''") + "'" + filtroFamilia +
                " and " + _empresa + " = b.empresa(+) " +
                " and " + _filial + " = b.filial(+) " +
                 " and a.produto = b.produto(+) " +
                " and b.empresa = c.empresa(+) " +
                " and b.filial = c.filial(+) " +
                " and b.produto = c.produto(+) " +
                 " order by a.desc_produto, c.qtde ";

                adapterMovtoEstoque = SControle.SQL_CONSULTA(Classe.Sessao, sqlMovto);


                adapterMovtoEstoque.Fill(ds, "Movto");

                // In inventory mode only quantity and location stay editable. Product, stock type
                // and consumption are locked, operation and consumption are hidden, and the
                // required-field red headings are turned black.
                Cols["estoque_total"].Locked = true;
                Cols["qtde_no_local"].Locked = true;
                Cols["tipo_estoque"].Locked = true;
                Cols["tipo_estoque"].AllowFocus = false;
                Cols["local_estoque"].AllowFocus = false;
                Cols["local_estoque"].Locked = false;
                Cols["local_consumo"].Locked = true;

                Cols["operacao"].Visible = false;
                Cols["local_consumo"].Visible = false;

                Cols["codigo"].Locked = true;
                Cols["codigo"].AllowFocus = false;



                Cols["codigo"].HeadingStyle.ForeColor = Color.Black;
                Cols["tipo_estoque"].HeadingStyle.ForeColor = Color.Black;
                Cols["operacao"].HeadingStyle.ForeColor = Color.Black;
                Cols["local_estoque"].HeadingStyle.ForeColor = Color.Black;

                // Rows can no longer be added or deleted, so the inventory keeps exactly the
                // products the query returned.
                c1TDBGridMovtoEstoque.AllowAddNew = false;
                c1TDBGridMovtoEstoque.AllowDelete = false;
            }
          
        }

        /// <summary>
        /// Disposes the designer's component container together with the form.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. Three docked tabs are built, with the inventory and transfer tabs
        /// disabled. The "Efetuar movimentação" button is wired to btGravar_Click and Load to
        /// FormMovtoEstoque_Load. The lot panels start hidden.
        /// </summary>
        void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(FormMovtoEstoque));
            this.painelMovto = new Panel();
            this.painelOperacaoMovto = new C1.Win.C1InputPanel.C1InputPanel();
            this.NavMovtoEstoque = new C1.Win.C1InputPanel.InputDataNavigator();
            this.inputButton1 = new C1.Win.C1InputPanel.InputButton();
            this.painelParametrosMovto = new Panel();
            this.LblData = new Label();
            this.pdEmissao = new DateTimePicker();
            this.TxtObs = new C1.Win.C1Input.C1TextBox();
            this.LblOBS = new Label();
            this.btAlimentarGrade = new Button();
            this.GrupoNovoInventario = new GroupBox();
            this.label1 = new Label();
            this.cbTipoProduto = new C1.Win.C1List.C1Combo();
            this.LblEstoque = new Label();
            this.cbEstoque = new C1.Win.C1List.C1Combo();
            this.cbFamilia = new C1.Win.C1List.C1Combo();
            this.LblFamilia = new Label();
            this.TxtCodigoInventario = new TextBox();
            this.btRelatorioInventario = new Button();
            this.c1DockingTab1 = new C1.Win.C1Command.C1DockingTab();
            this.GuiaMovimentacao = new C1.Win.C1Command.C1DockingTabPage();
            this.painelInformacoesLote = new Panel();
            this.LblInformacoesLote = new Label();
            this.painelGradeLote = new Panel();
            this.label3 = new Label();
            this.label2 = new Label();
            this.GuiaInventario = new C1.Win.C1Command.C1DockingTabPage();
            this.painelGradeInventario = new Panel();
            this.painelCabecalhoInventario = new Panel();
            this.GPConsultaInventario = new GroupBox();
            this.BtConsultarInventario = new Button();
            this.c1painelInventario = new C1.Win.C1InputPanel.C1InputPanel();
            this.GuiaTransferencia = new C1.Win.C1Command.C1DockingTabPage();
            this.c1CommandHolder1 = new C1.Win.C1Command.C1CommandHolder();
            ((ISupportInitialize)(this.painelOperacaoMovto)).BeginInit();
            this.painelParametrosMovto.SuspendLayout();
            ((ISupportInitialize)(this.TxtObs)).BeginInit();
            this.GrupoNovoInventario.SuspendLayout();
            ((ISupportInitialize)(this.cbTipoProduto)).BeginInit();
            ((ISupportInitialize)(this.cbEstoque)).BeginInit();
            ((ISupportInitialize)(this.cbFamilia)).BeginInit();
            ((ISupportInitialize)(this.c1DockingTab1)).BeginInit();
            this.c1DockingTab1.SuspendLayout();
            this.GuiaMovimentacao.SuspendLayout();
            this.painelInformacoesLote.SuspendLayout();
            this.GuiaInventario.SuspendLayout();
            this.painelCabecalhoInventario.SuspendLayout();
            this.GPConsultaInventario.SuspendLayout();
            ((ISupportInitialize)(this.c1painelInventario)).BeginInit();
            ((ISupportInitialize)(this.c1CommandHolder1)).BeginInit();
            this.SuspendLayout();
            // 
            // painelMovto
            // 
            this.painelMovto.BackColor = Color.White;
            this.painelMovto.Dock = DockStyle.Fill;
            this.painelMovto.Location = new Point(0, 76);
            this.painelMovto.Name = "painelMovto";
            this.painelMovto.Size = new Size(900, 314);
            this.painelMovto.TabIndex = 34;
            // 
            // painelOperacaoMovto
            // 
            this.painelOperacaoMovto.BackColor = Color.White;
            this.painelOperacaoMovto.Dock = DockStyle.Top;
            this.painelOperacaoMovto.Font = new Font("Tahoma", 8.25F);
            this.painelOperacaoMovto.Items.Add(this.NavMovtoEstoque);
            this.painelOperacaoMovto.Items.Add(this.inputButton1);
            this.painelOperacaoMovto.Location = new Point(0, 37);
            this.painelOperacaoMovto.Name = "painelOperacaoMovto";
            this.painelOperacaoMovto.Size = new Size(900, 39);
            this.painelOperacaoMovto.TabIndex = 35;
            this.painelOperacaoMovto.VisualStyle = C1.Win.C1InputPanel.VisualStyle.Custom;
            // 
            // NavMovtoEstoque
            // 
            this.NavMovtoEstoque.AddNewImage = (Image)resources.GetObject("NavMovtoEstoque.AddNewImage");
            this.NavMovtoEstoque.AddNewToolTip = "Novo";
            this.NavMovtoEstoque.ApplyImage = (Image)resources.GetObject("NavMovtoEstoque.ApplyImage");
            this.NavMovtoEstoque.ApplyToolTip = "Aplicar alterações";
            this.NavMovtoEstoque.Break = C1.Win.C1InputPanel.BreakType.None;
            this.NavMovtoEstoque.CancelImage = (Image)resources.GetObject("NavMovtoEstoque.CancelImage");
            this.NavMovtoEstoque.CancelToolTip = "Cancelar alterações";
            this.NavMovtoEstoque.CountLabelFormat = "de {0}";
            this.NavMovtoEstoque.DeleteImage = (Image)resources.GetObject("NavMovtoEstoque.DeleteImage");
            this.NavMovtoEstoque.DeleteToolTip = "Excluir";
            this.NavMovtoEstoque.Height = 35;
            this.NavMovtoEstoque.MoveFirstImage = (Image)resources.GetObject("NavMovtoEstoque.MoveFirstImage");
            this.NavMovtoEstoque.MoveFirstToolTip = "Primeiro";
            this.NavMovtoEstoque.MoveLastImage = (Image)resources.GetObject("NavMovtoEstoque.MoveLastImage");
            this.NavMovtoEstoque.MoveLastToolTip = "Último";
            this.NavMovtoEstoque.MoveNextImage = (Image)resources.GetObject("NavMovtoEstoque.MoveNextImage");
            this.NavMovtoEstoque.MoveNextToolTip = "Próximo";
            this.NavMovtoEstoque.MovePreviousImage = (Image)resources.GetObject("NavMovtoEstoque.MovePreviousImage");
            this.NavMovtoEstoque.MovePreviousToolTip = "Anterior";
            this.NavMovtoEstoque.Name = "NavMovtoEstoque";
            this.NavMovtoEstoque.NavigatorItems = C1.Win.C1InputPanel.InputNavigatorItems.MoveFirst
                | C1.Win.C1InputPanel.InputNavigatorItems.MovePrevious
                | C1.Win.C1InputPanel.InputNavigatorItems.Position
                | C1.Win.C1InputPanel.InputNavigatorItems.MoveNext
                | C1.Win.C1InputPanel.InputNavigatorItems.MoveLast
                | C1.Win.C1InputPanel.InputNavigatorItems.AddNew
                | C1.Win.C1InputPanel.InputNavigatorItems.Delete;
            this.NavMovtoEstoque.Padding = new Padding(0, 5, 0, 0);
            // 
            // inputButton1
            // 
            this.inputButton1.Break = C1.Win.C1InputPanel.BreakType.None;
            this.inputButton1.Image = (Image)resources.GetObject("inputButton1.Image");
            this.inputButton1.Name = "inputButton1";
            this.inputButton1.Text = "Efetuar movimentação";
            this.inputButton1.Width = 137;
            this.inputButton1.Click += new EventHandler(this.btGravar_Click);
            // 
            // painelParametrosMovto
            // 
            this.painelParametrosMovto.BackColor = Color.White;
            this.painelParametrosMovto.Controls.Add(this.LblData);
            this.painelParametrosMovto.Controls.Add(this.pdEmissao);
            this.painelParametrosMovto.Controls.Add(this.TxtObs);
            this.painelParametrosMovto.Controls.Add(this.LblOBS);
            this.painelParametrosMovto.Dock = DockStyle.Top;
            this.painelParametrosMovto.Location = new Point(0, 0);
            this.painelParametrosMovto.Name = "painelParametrosMovto";
            this.painelParametrosMovto.Size = new Size(900, 37);
            this.painelParametrosMovto.TabIndex = 36;
            // 
            // LblData
            // 
            this.LblData.AutoSize = true;
            this.LblData.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.LblData.Location = new Point(5, 8);
            this.LblData.Name = "LblData";
            this.LblData.Size = new Size(103, 13);
            this.LblData.TabIndex = 266;
            this.LblData.Text = "Data Movimentação";
            // 
            // pdEmissao
            // 
            this.pdEmissao.Format = DateTimePickerFormat.Short;
            this.pdEmissao.Location = new Point(114, 5);
            this.pdEmissao.Name = "pdEmissao";
            this.pdEmissao.Size = new Size(102, 20);
            this.pdEmissao.TabIndex = 265;
            // 
            // TxtObs
            // 
            this.TxtObs.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.TxtObs.BorderStyle = BorderStyle.FixedSingle;
            this.TxtObs.CharacterCasing = CharacterCasing.Upper;
            this.TxtObs.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.TxtObs.Location = new Point(249, 4);
            this.TxtObs.MaxLength = 1000;
            this.TxtObs.Multiline = true;
            this.TxtObs.Name = "TxtObs";
            this.TxtObs.Size = new Size(648, 28);
            this.TxtObs.TabIndex = 5;
            this.TxtObs.Tag = null;
            this.TxtObs.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            this.TxtObs.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue;
            // 
            // LblOBS
            // 
            this.LblOBS.AutoSize = true;
            this.LblOBS.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.LblOBS.Location = new Point(222, 5);
            this.LblOBS.Name = "LblOBS";
            this.LblOBS.Size = new Size(29, 13);
            this.LblOBS.TabIndex = 166;
            this.LblOBS.Text = "OBS";
            // 
            // btAlimentarGrade
            // 
            this.btAlimentarGrade.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btAlimentarGrade.Image = (Image)resources.GetObject("btAlimentarGrade.Image");
            this.btAlimentarGrade.ImageAlign = ContentAlignment.MiddleLeft;
            this.btAlimentarGrade.Location = new Point(96, 71);
            this.btAlimentarGrade.Name = "btAlimentarGrade";
            this.btAlimentarGrade.Size = new Size(175, 23);
            this.btAlimentarGrade.TabIndex = 172;
            this.btAlimentarGrade.Text = "Trazer produtos para inventário";
            this.btAlimentarGrade.TextAlign = ContentAlignment.MiddleRight;
            this.btAlimentarGrade.UseVisualStyleBackColor = true;
            this.btAlimentarGrade.Click += new EventHandler(this.btAlimentarGrade_Click);
            // 
            // GrupoNovoInventario
            // 
            this.GrupoNovoInventario.BackColor = Color.White;
            this.GrupoNovoInventario.Controls.Add(this.label1);
            this.GrupoNovoInventario.Controls.Add(this.cbTipoProduto);
            this.GrupoNovoInventario.Controls.Add(this.LblEstoque);
            this.GrupoNovoInventario.Controls.Add(this.cbEstoque);
            this.GrupoNovoInventario.Controls.Add(this.cbFamilia);
            this.GrupoNovoInventario.Controls.Add(this.LblFamilia);
            this.GrupoNovoInventario.Controls.Add(this.btAlimentarGrade);
            this.GrupoNovoInventario.Location = new Point(5, 7);
            this.GrupoNovoInventario.Name = "GrupoNovoInventario";
            this.GrupoNovoInventario.Size = new Size(391, 100);
            this.GrupoNovoInventario.TabIndex = 173;
            this.GrupoNovoInventario.TabStop = false;
            this.GrupoNovoInventario.Text = "Novo Inventário";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = Color.White;
            this.label1.ForeColor = Color.Red;
            this.label1.Location = new Point(8, 16);
            this.label1.Name = "label1";
            this.label1.Size = new Size(85, 13);
            this.label1.TabIndex = 172;
            this.label1.Text = "Tipo de produto:";
            // 
            // cbTipoProduto
            // 
            this.cbTipoProduto.AddItemSeparator = ';';
            this.cbTipoProduto.AutoCompletion = true;
            this.cbTipoProduto.AutoDropDown = true;
            this.cbTipoProduto.AutoSelect = true;
            this.cbTipoProduto.AutoSize = false;
            this.cbTipoProduto.Caption = "";
            this.cbTipoProduto.CaptionHeight = 14;
            this.cbTipoProduto.CharacterCasing = CharacterCasing.Normal;
            this.cbTipoProduto.ColumnCaptionHeight = 14;
            this.cbTipoProduto.ColumnFooterHeight = 14;
            this.cbTipoProduto.ContentHeight = 12;
            this.cbTipoProduto.DeadAreaBackColor = Color.Empty;
            this.cbTipoProduto.EditorBackColor = SystemColors.Window;
            this.cbTipoProduto.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbTipoProduto.EditorForeColor = SystemColors.WindowText;
            this.cbTipoProduto.EditorHeight = 12;
            this.cbTipoProduto.Images.Add((Image)resources.GetObject("cbTipoProduto.Images"));
            this.cbTipoProduto.ItemHeight = 15;
            this.cbTipoProduto.Location = new Point(97, 11);
            this.cbTipoProduto.MatchEntryTimeout = 2000L;
            this.cbTipoProduto.MaxDropDownItems = 5;
            this.cbTipoProduto.MaxLength = 32767;
            this.cbTipoProduto.MouseCursor = Cursors.Default;
            this.cbTipoProduto.Name = "cbTipoProduto";
            this.cbTipoProduto.RowDivider.Color = Color.DarkGray;
            this.cbTipoProduto.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbTipoProduto.RowSubDividerColor = Color.DarkGray;
            this.cbTipoProduto.Size = new Size(285, 18);
            this.cbTipoProduto.TabIndex = 171;
            this.cbTipoProduto.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbTipoProduto.PropBag = resources.GetString("cbTipoProduto.PropBag");
            // 
            // LblEstoque
            // 
            this.LblEstoque.AutoSize = true;
            this.LblEstoque.BackColor = Color.White;
            this.LblEstoque.ForeColor = Color.Red;
            this.LblEstoque.Location = new Point(45, 53);
            this.LblEstoque.Name = "LblEstoque";
            this.LblEstoque.Size = new Size(49, 13);
            this.LblEstoque.TabIndex = 178;
            this.LblEstoque.Text = "Estoque:";
            // 
            // cbEstoque
            // 
            this.cbEstoque.AddItemSeparator = ';';
            this.cbEstoque.AutoCompletion = true;
            this.cbEstoque.AutoDropDown = true;
            this.cbEstoque.AutoSelect = true;
            this.cbEstoque.AutoSize = false;
            this.cbEstoque.Caption = "";
            this.cbEstoque.CaptionHeight = 14;
            this.cbEstoque.CharacterCasing = CharacterCasing.Normal;
            this.cbEstoque.ColumnCaptionHeight = 14;
            this.cbEstoque.ColumnFooterHeight = 14;
            this.cbEstoque.ContentHeight = 12;
            this.cbEstoque.DeadAreaBackColor = Color.Empty;
            this.cbEstoque.EditorBackColor = SystemColors.Window;
            this.cbEstoque.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbEstoque.EditorForeColor = SystemColors.WindowText;
            this.cbEstoque.EditorHeight = 12;
            this.cbEstoque.Images.Add((Image)resources.GetObject("cbEstoque.Images"));
            this.cbEstoque.ItemHeight = 15;
            this.cbEstoque.Location = new Point(97, 51);
            this.cbEstoque.MatchEntryTimeout = 2000L;
            this.cbEstoque.MaxDropDownItems = 5;
            this.cbEstoque.MaxLength = 32767;
            this.cbEstoque.MouseCursor = Cursors.Default;
            this.cbEstoque.Name = "cbEstoque";
            this.cbEstoque.RowDivider.Color = Color.DarkGray;
            this.cbEstoque.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbEstoque.RowSubDividerColor = Color.DarkGray;
            this.cbEstoque.Size = new Size(285, 18);
            this.cbEstoque.TabIndex = 177;
            this.cbEstoque.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbEstoque.PropBag = resources.GetString("cbEstoque.PropBag");
            // 
            // cbFamilia
            // 
            this.cbFamilia.AddItemSeparator = ';';
            this.cbFamilia.AutoCompletion = true;
            this.cbFamilia.AutoDropDown = true;
            this.cbFamilia.AutoSelect = true;
            this.cbFamilia.AutoSize = false;
            this.cbFamilia.Caption = "";
            this.cbFamilia.CaptionHeight = 14;
            this.cbFamilia.CharacterCasing = CharacterCasing.Normal;
            this.cbFamilia.ColumnCaptionHeight = 14;
            this.cbFamilia.ColumnFooterHeight = 14;
            this.cbFamilia.ContentHeight = 12;
            this.cbFamilia.DeadAreaBackColor = Color.Empty;
            this.cbFamilia.EditorBackColor = SystemColors.Window;
            this.cbFamilia.EditorFont = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.cbFamilia.EditorForeColor = SystemColors.WindowText;
            this.cbFamilia.EditorHeight = 12;
            this.cbFamilia.Images.Add((Image)resources.GetObject("cbFamilia.Images"));
            this.cbFamilia.ItemHeight = 15;
            this.cbFamilia.Location = new Point(97, 31);
            this.cbFamilia.MatchEntryTimeout = 2000L;
            this.cbFamilia.MaxDropDownItems = 5;
            this.cbFamilia.MaxLength = 32767;
            this.cbFamilia.MouseCursor = Cursors.Default;
            this.cbFamilia.Name = "cbFamilia";
            this.cbFamilia.RowDivider.Color = Color.DarkGray;
            this.cbFamilia.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None;
            this.cbFamilia.RowSubDividerColor = Color.DarkGray;
            this.cbFamilia.Size = new Size(285, 18);
            this.cbFamilia.TabIndex = 173;
            this.cbFamilia.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue;
            this.cbFamilia.PropBag = resources.GetString("cbFamilia.PropBag");
            // 
            // LblFamilia
            // 
            this.LblFamilia.AutoSize = true;
            this.LblFamilia.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            this.LblFamilia.Location = new Point(49, 33);
            this.LblFamilia.Name = "LblFamilia";
            this.LblFamilia.Size = new Size(44, 13);
            this.LblFamilia.TabIndex = 174;
            this.LblFamilia.Text = "Família:";
            // 
            // TxtCodigoInventario
            // 
            this.TxtCodigoInventario.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.TxtCodigoInventario.Location = new Point(25, 19);
            this.TxtCodigoInventario.Name = "TxtCodigoInventario";
            this.TxtCodigoInventario.Size = new Size(51, 20);
            this.TxtCodigoInventario.TabIndex = 176;
            this.TxtCodigoInventario.TextAlign = HorizontalAlignment.Right;
            // 
            // btRelatorioInventario
            // 
            this.btRelatorioInventario.Image = global::My.Resources.Resources.printer;
            this.btRelatorioInventario.ImageAlign = ContentAlignment.MiddleLeft;
            this.btRelatorioInventario.Location = new Point(3, 109);
            this.btRelatorioInventario.Name = "btRelatorioInventario";
            this.btRelatorioInventario.Size = new Size(124, 23);
            this.btRelatorioInventario.TabIndex = 175;
            this.btRelatorioInventario.Text = "Relatório inventário";
            this.btRelatorioInventario.TextAlign = ContentAlignment.MiddleRight;
            this.btRelatorioInventario.UseVisualStyleBackColor = true;
            // 
            // c1DockingTab1
            // 
            this.c1DockingTab1.Controls.Add(this.GuiaMovimentacao);
            this.c1DockingTab1.Controls.Add(this.GuiaInventario);
            this.c1DockingTab1.Controls.Add(this.GuiaTransferencia);
            this.c1DockingTab1.Dock = DockStyle.Fill;
            this.c1DockingTab1.Indent = 0;
            this.c1DockingTab1.Location = new Point(0, 0);
            this.c1DockingTab1.MultiLine = true;
            this.c1DockingTab1.Name = "c1DockingTab1";
            this.c1DockingTab1.Size = new Size(902, 548);
            this.c1DockingTab1.TabIndex = 174;
            this.c1DockingTab1.TabsSpacing = 5;
            this.c1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007;
            this.c1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue;
            this.c1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue;
            // 
            // GuiaMovimentacao
            // 
            this.GuiaMovimentacao.Controls.Add(this.painelMovto);
            this.GuiaMovimentacao.Controls.Add(this.painelInformacoesLote);
            this.GuiaMovimentacao.Controls.Add(this.painelGradeLote);
            this.GuiaMovimentacao.Controls.Add(this.label3);
            this.GuiaMovimentacao.Controls.Add(this.label2);
            this.GuiaMovimentacao.Controls.Add(this.painelOperacaoMovto);
            this.GuiaMovimentacao.Controls.Add(this.painelParametrosMovto);
            this.GuiaMovimentacao.Location = new Point(1, 24);
            this.GuiaMovimentacao.Name = "GuiaMovimentacao";
            this.GuiaMovimentacao.Size = new Size(900, 523);
            this.GuiaMovimentacao.TabIndex = 100;
            this.GuiaMovimentacao.Text = "Movimentações";
            // 
            // painelInformacoesLote
            // 
            this.painelInformacoesLote.Controls.Add(this.LblInformacoesLote);
            this.painelInformacoesLote.Dock = DockStyle.Bottom;
            this.painelInformacoesLote.Location = new Point(0, 390);
            this.painelInformacoesLote.Name = "painelInformacoesLote";
            this.painelInformacoesLote.Size = new Size(900, 20);
            this.painelInformacoesLote.TabIndex = 40;
            this.painelInformacoesLote.Visible = false;
            // 
            // LblInformacoesLote
            // 
            this.LblInformacoesLote.AutoSize = true;
            this.LblInformacoesLote.Font = new Font("Arial", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.LblInformacoesLote.Location = new Point(5, 4);
            this.LblInformacoesLote.Name = "LblInformacoesLote";
            this.LblInformacoesLote.Size = new Size(873, 14);
            this.LblInformacoesLote.TabIndex = 0;
            this.LblInformacoesLote.Text = "Ao lançar os lotes informe a quantidade total do lote. Se já tiver algo lançado para o(s) lote(s) informado(s) abaixo, o sistema substituirá pelo que você digitar.";
            // 
            // painelGradeLote
            // 
            this.painelGradeLote.BackColor = Color.White;
            this.painelGradeLote.Dock = DockStyle.Bottom;
            this.painelGradeLote.Location = new Point(0, 410);
            this.painelGradeLote.Name = "painelGradeLote";
            this.painelGradeLote.Size = new Size(900, 113);
            this.painelGradeLote.TabIndex = 39;
            this.painelGradeLote.Visible = false;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label3.Location = new Point(404, 56);
            this.label3.Name = "label3";
            this.label3.Size = new Size(490, 13);
            this.label3.TabIndex = 38;
            this.label3.Text = "* Para excluir a linha corrente, clique na flechinha a esquerda da linha e tecle delete";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new Point(404, 42);
            this.label2.Name = "label2";
            this.label2.Size = new Size(382, 13);
            this.label2.TabIndex = 37;
            this.label2.Text = "* Utilize a tecla TAB para facilitar a navegação entre os produtos.";
            // 
            // GuiaInventario
            // 
            this.GuiaInventario.Controls.Add(this.painelGradeInventario);
            this.GuiaInventario.Controls.Add(this.painelCabecalhoInventario);
            this.GuiaInventario.Controls.Add(this.c1painelInventario);
            this.GuiaInventario.Enabled = false;
            this.GuiaInventario.Location = new Point(1, 24);
            this.GuiaInventario.Name = "GuiaInventario";
            this.GuiaInventario.Size = new Size(900, 523);
            this.GuiaInventario.TabIndex = 101;
            this.GuiaInventario.Text = "Inventário";
            // 
            // painelGradeInventario
            // 
            this.painelGradeInventario.BackColor = Color.White;
            this.painelGradeInventario.Dock = DockStyle.Fill;
            this.painelGradeInventario.Location = new Point(0, 136);
            this.painelGradeInventario.Name = "painelGradeInventario";
            this.painelGradeInventario.Size = new Size(900, 387);
            this.painelGradeInventario.TabIndex = 35;
            // 
            // painelCabecalhoInventario
            // 
            this.painelCabecalhoInventario.BackColor = Color.White;
            this.painelCabecalhoInventario.Controls.Add(this.GPConsultaInventario);
            this.painelCabecalhoInventario.Controls.Add(this.btRelatorioInventario);
            this.painelCabecalhoInventario.Controls.Add(this.GrupoNovoInventario);
            this.painelCabecalhoInventario.Dock = DockStyle.Top;
            this.painelCabecalhoInventario.Location = new Point(0, 0);
            this.painelCabecalhoInventario.Name = "painelCabecalhoInventario";
            this.painelCabecalhoInventario.Size = new Size(900, 136);
            this.painelCabecalhoInventario.TabIndex = 34;
            // 
            // GPConsultaInventario
            // 
            this.GPConsultaInventario.CausesValidation = false;
            this.GPConsultaInventario.Controls.Add(this.BtConsultarInventario);
            this.GPConsultaInventario.Controls.Add(this.TxtCodigoInventario);
            this.GPConsultaInventario.Location = new Point(402, 7);
            this.GPConsultaInventario.Name = "GPConsultaInventario";
            this.GPConsultaInventario.Size = new Size(487, 100);
            this.GPConsultaInventario.TabIndex = 177;
            this.GPConsultaInventario.TabStop = false;
            this.GPConsultaInventario.Text = "Consulta inventário";
            // 
            // BtConsultarInventario
            // 
            this.BtConsultarInventario.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.BtConsultarInventario.Image = global::My.Resources.Resources.printer;
            this.BtConsultarInventario.ImageAlign = ContentAlignment.MiddleLeft;
            this.BtConsultarInventario.Location = new Point(82, 16);
            this.BtConsultarInventario.Name = "BtConsultarInventario";
            this.BtConsultarInventario.Size = new Size(84, 23);
            this.BtConsultarInventario.TabIndex = 177;
            this.BtConsultarInventario.Text = "Consultar";
            this.BtConsultarInventario.TextAlign = ContentAlignment.MiddleRight;
            this.BtConsultarInventario.UseVisualStyleBackColor = true;
            // 
            // c1painelInventario
            // 
            this.c1painelInventario.Dock = DockStyle.Fill;
            this.c1painelInventario.Font = new Font("Tahoma", 8.25F);
            this.c1painelInventario.Location = new Point(0, 0);
            this.c1painelInventario.Name = "c1painelInventario";
            this.c1painelInventario.Size = new Size(900, 523);
            this.c1painelInventario.TabIndex = 33;
            // 
            // GuiaTransferencia
            // 
            this.GuiaTransferencia.Enabled = false;
            this.GuiaTransferencia.Location = new Point(1, 24);
            this.GuiaTransferencia.Name = "GuiaTransferencia";
            this.GuiaTransferencia.Size = new Size(900, 523);
            this.GuiaTransferencia.TabIndex = 102;
            this.GuiaTransferencia.Text = "Transferências";
            // 
            // c1CommandHolder1
            // 
            this.c1CommandHolder1.Owner = this;
            // 
            // FormMovtoEstoque
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(902, 548);
            this.Controls.Add(this.c1DockingTab1);
            this.Icon = (Icon)resources.GetObject("$this.Icon");
            this.Name = "FormMovtoEstoque";
            this.Text = "FormMovtoEstoque";
            this.WindowState = FormWindowState.Maximized;
            this.Load += new EventHandler(this.FormMovtoEstoque_Load);
            ((ISupportInitialize)(this.painelOperacaoMovto)).EndInit();
            this.painelParametrosMovto.ResumeLayout(false);
            this.painelParametrosMovto.PerformLayout();
            ((ISupportInitialize)(this.TxtObs)).EndInit();
            this.GrupoNovoInventario.ResumeLayout(false);
            this.GrupoNovoInventario.PerformLayout();
            ((ISupportInitialize)(this.cbTipoProduto)).EndInit();
            ((ISupportInitialize)(this.cbEstoque)).EndInit();
            ((ISupportInitialize)(this.cbFamilia)).EndInit();
            ((ISupportInitialize)(this.c1DockingTab1)).EndInit();
            this.c1DockingTab1.ResumeLayout(false);
            this.GuiaMovimentacao.ResumeLayout(false);
            this.GuiaMovimentacao.PerformLayout();
            this.painelInformacoesLote.ResumeLayout(false);
            this.painelInformacoesLote.PerformLayout();
            this.GuiaInventario.ResumeLayout(false);
            this.painelCabecalhoInventario.ResumeLayout(false);
            this.GPConsultaInventario.ResumeLayout(false);
            this.GPConsultaInventario.PerformLayout();
            ((ISupportInitialize)(this.c1painelInventario)).EndInit();
            ((ISupportInitialize)(this.c1CommandHolder1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
