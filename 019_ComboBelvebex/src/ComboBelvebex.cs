/*
 * Loads lookup lists from an Oracle database into one shared DataSet and binds them to C1 list
 * controls. DropDown methods create a C1TrueDBDropdown through Classe.CriaCombo, add it to the
 * given form and return it, while Combo methods configure a C1Combo the caller passes in. Each
 * public method first calls a private Preenche filler, which builds a SQL string, gets an
 * OracleDataAdapter from SControle.SQL_CONSULTA and fills a named table in ds. The public method
 * then binds that table by the same name, sets widths, captions and value and display members, and
 * disposes adapter and ds. Many queries add a blank row, or a -1 "all" row when a filtro flag is
 * set, through union all with dual.
 */
using System;
using System.Data;
using ClasseBelvebex;
using SControle;
using C1.Win.C1TrueDBGrid;
using C1.Win.C1List;

namespace ComboBelvebex
{
    /// <summary>
    /// Instances carry state from one call to the next: ds keeps every table filled so far, adapter
    /// holds the one from the latest query, and Combo holds the latest dropdown created.
    /// </summary>
    public class ComboBelvebex
    {
        // Classes utilizadas
        ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();
        /// <summary>
        /// SQL_CONSULTA(Sessao, sql) returns the adapter that each filler stores in the adapter
        /// field and then calls Fill on; the session string is passed through as received.
        /// </summary>
        SControle.SControle SControle = new SControle.SControle();
        // Objetos utilizados
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown Combo = new C1.Win.C1TrueDBGrid.C1TrueDBDropdown();
        /// <summary>
        /// Set to Combo.DisplayColumns right after binding so widths can be set by position, where
        /// index 0 is the first column of the query's select list.
        /// </summary>
        public C1.Win.C1TrueDBGrid.C1DisplayColumnCollection Cols;
        /// <summary>
        /// The Combo methods take a parameter that is also named CB, which hides this field inside
        /// them, so they configure the caller's control and not this instance's.
        /// </summary>
        public C1.Win.C1List.C1Combo CB = new C1.Win.C1List.C1Combo();
        // Variaveis utilizadas
        private System.Data.DataSet ds = new System.Data.DataSet();
        /// <summary>
        /// Each filler overwrites this with the adapter SQL_CONSULTA returns. The public method
        /// that triggered the fill disposes it after binding.
        /// </summary>
        private System.Data.OracleClient.OracleDataAdapter adapter = new System.Data.OracleClient.OracleDataAdapter();
        System.Windows.Forms.Form formulario = new System.Windows.Forms.Form();
        /// <summary>
        /// PreencheProdutoVendaPreco reads this to pick its product group filter.
        /// ComboProdutoVendaPreco sets it just before the fill, so the value from the latest such
        /// call is the one in effect.
        /// </summary>
        public string GrupoProduto;

        // Regras de negócio

        #region Preenche Cor
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownCor(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Fills the table enge_produto_cor, the same fixed name read back below. PreencheCor
            // clears that table first, so calling this twice does not double the colour rows.
            PreencheCor(Sessao, CodigoEmpresa, "enge_produto_cor");

            // A new dropdown is created on every call. Adding it to Formulario.Controls makes the
            // form its parent, so the form owns the control from then on.
            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            // Binding has to come after the fill, because the table only exists in ds once Fill
            // has created it. The Columns["cor"] and Columns["descricao"] lookups below resolve
            // only after this binding.
            Combo.DataSource = ds.Tables["enge_produto_cor"];
            // DisplayColumns follow the query order, so cor (index 0) gets 90 and descricao (index
            // 1) gets 200. Together that is 290 of the 330 dropdown width, and ExtendRightColumn
            // below stretches the last column over the remaining space.
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["cor"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            // With ValueMember set and ValueTranslate on, a grid cell stores the cor code but
            // shows the matching descricao. The blank row from the query maps a null code to empty
            // text.
            Combo.ValueMember = "cor";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            // ExtendRightColumn lets the last visible column fill whatever width the fixed column
            // widths leave unused.
            Combo.ExtendRightColumn = true;

            // Both objects are disposed once the table is bound. The ds field still refers to the
            // same DataSet afterwards, and later calls on this instance go on filling it.
            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }

        /// <summary>
        /// Fill appends to a table that already exists under descTabela. This method clears the
        /// table first, so a second call with the same name replaces the rows.
        /// </summary>
        private void PreencheCor(string Sessao, int CodigoEmpresa, string descTabela)
        {
            // ds.Tables[name] gives null when no table of that name exists yet. The
            // NullReferenceException that follows is swallowed, so on the first call the clear is
            // simply skipped.
            try
            {
                ds.Tables[descTabela].Clear();
            }
            catch
            { }

            // Builds the colour list for one company; CodigoEmpresa is an int, so concatenating it
            // puts a plain number into the SQL. The union all row (null cor, '' descricao) is the
            // empty choice. Oracle reads '' as NULL and sorts NULLs last in ascending order, so
            // that row ends up at the bottom.
            string strSql = "select cor, descricao " +
                            " from enge_produto_cor " +
                            " where empresa = " + CodigoEmpresa +
                            " union all " +
                            "select null cor, '' descricao from dual ".ToString() +
                            " order by descricao ";
            // SQL_CONSULTA returns the adapter for this query, and Fill puts its rows into ds
            // under descTabela, creating the table on first use.
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, descTabela);
        }
        #endregion

        #region preenche Marca de produtos
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownMarca(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // The table name read below, enge_produto_marca, is fixed inside PreencheMarcaProduto,
            // so the two strings must stay in step.
            PreencheMarcaProduto(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["enge_produto_marca"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            // These caption lookups and the member names below must match the aliases codigo and
            // descricao in PreencheMarcaProduto's select.
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDownUnidade
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownUnidade(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Uses the fixed table name sist_unidade. ComboUnidadeProduto names its table after
            // the control instead, so a dropdown and a combo on one instance get separate tables.
            PreencheUnidadeProduto(Sessao, CodigoEmpresa, "sist_unidade");

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["sist_unidade"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["unidade"].Caption = "Unidade";
            Combo.Columns["nome"].Caption = "Nome";
            Combo.ValueMember = "unidade";
            // DisplayMember is unidade, so the grid cell shows the unit code itself rather than
            // nome. ComboUnidadeProduto displays nome instead.
            Combo.DisplayMember = "unidade";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region preenche Classificação de produtos
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownClassificacaoProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Fills enge_produto_classif with the company's classifications and a trailing blank
            // row, sorted by descricao.
            PreencheClassificacaoProduto(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["enge_produto_classif"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["classificacao"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "classificacao";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;
            // AllowFilter and AllowSort are turned on only in this dropdown among those in this
            // class. They let the user filter and sort the classification list.
            Combo.AllowFilter = true;
            Combo.AllowSort = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region preenche Tipo de produtos
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownTipoProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // enge_produto_tipo is filled with no company filter and no blank row.
            // ComboTipoProduto reads the same table, so on one instance both work on the same
            // rows.
            PreencheTipoProduto(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["enge_produto_tipo"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Combo Tipo de Produto
        /// <summary>
        /// Binds the product types to the caller's C1Combo instead of creating a control, so the
        /// caller keeps ownership and placement of the combo.
        /// </summary>
        public void ComboTipoProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            PreencheTipoProduto(Sessao, CodigoEmpresa);

            // Columns are then addressed by index through Splits[0], so the widths and captions
            // rely on the query's column order, with codigo first and descricao second.
            CB.DataSource = ds.Tables["enge_produto_tipo"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            // The two columns take 90 + 350 = 440 of the 450-pixel list set below, and
            // MaxDropDownItems limits the list to 15 visible rows before it scrolls.
            CB.Splits[0].DisplayColumns[1].Width = 350;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 450;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Indicador de propriedade
        public void ComboIndicadorProp(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // The three rows come from literals in the query and not from a table, so the list is
            // the same whatever company code is passed.
            PreencheIndicadorProp(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["enge_indicador_prop"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            // Widths of 90 + 300 = 390 fit inside the 400-wide list set below.
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }

        #endregion

        #region Combo Status do SAC
        public void ComboStatusSac(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // The table is named after CB.Name, so two status combos with different names on one
            // instance each get their own table. Two combos with the same name would share one
            // table.
            StatusSac(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 50;
            CB.Splits[0].DisplayColumns[1].Width = 200;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "";
            // Both header captions are left empty, so the list shows the code and status text
            // under blank headers.
            CB.Columns[1].Caption = "";
            // Tamanho do estilo
            CB.DropDownWidth = 260;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Situação Tributária IPI
        public void ComboSituacaoTributariaIPI(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Fourteen literal IPI situations are loaded. Their texts already start with the
            // two-digit code.
            PreencheSituacaoTributariaIPI(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["situacao_tributaria_ipi"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // The code column is hidden, so the user sees only nome, for example '50-Saida
            // tributada'. SelectedValue still returns the numeric codigo, here 50.
            CB.Splits[0].DisplayColumns[0].Visible = false;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }

        #endregion

        #region Combo de de tipo de estoque
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownTipoEstoque(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Only stock types with permite_movto = 'S' are listed. ValueMember is estoque, not
            // codigo, to match the alias in the filler.
            PreencheTipoEstoque(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["esto_tipo"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["estoque"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Descrição";
            Combo.ValueMember = "estoque";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Combo de Operação estoque
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownEstoOperacao(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Lists the operations flagged permitir_movto_usuario = 'S', ordered by nome, with no
            // blank row.
            PreencheOperacaoEstoque(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["esto_operacao"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown setor Rh
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownRhumSetor(string Sessao, decimal MeuEstilo, int CodigoEmpresa, int CodigoFilial, System.Windows.Forms.Form Formulario)
        {
            // PreencheRhumSetor filters sectors by CodigoEmpresa and orders them by descricao; it
            // adds no blank row.
            PreencheRhumSetor(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["rhum_setor"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown familia produto
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownFamiliaProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Shares the admm_familia_produto table with ComboFamiliaProduto on the same instance.
            // The list includes a blank row, which sorts last.
            PreencheFamiliaProduto(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["admm_familia_produto"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Combo de de origem CTS para produtos
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownOrigemCSTProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // The nine origin codes 0 to 8 are literals in the query and come ordered by codigo.
            PreencheOrigemCSTProduto(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["origem_cst_produto"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Grupo e Sub-Grupo de produto
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownGrupoSubGrupoProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // The table has six columns, but only the first two get widths here. The grid stores
            // the composite codigo, in which grupo and sub-grupo are each padded to four
            // characters.
            PreencheGrupoSubGrupoProduto(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["admm_grupo_sub_grupo"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Tabela de erros
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownTabelaErrosRobozenthi(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Reads tabela_erros in the atualizacao schema, ordered by descricao. The filler
            // clears the table first and adds no blank row.
            PreencheTabelaErrosRobozenthi(Sessao);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["tabela_erros"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Tipo de negócio
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownSistTipoNegocio(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // PreencheSistTipoNegocio takes only the session. It clears sist_tipo_negocio first
            // and adds no blank row.
            PreencheSistTipoNegocio(Sessao);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["sist_tipo_negocio"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Estado
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownSist_Estado(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // The state list has no filter and no blank row, and it is cleared before each fill.
            PreencheSist_estado(Sessao);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["sist_estado"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Atividade municipal
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownFiscAtividadeMunicipal(string Sessao, decimal MeuEstilo, int CodigoMunicipio, System.Windows.Forms.Form Formulario)
        {
            // The list is scoped by municipality code rather than by company: CodigoMunicipio goes
            // straight into the where clause of PreencheFiscAtividadeMunicipal.
            PreencheFiscAtividadeMunicipal(Sessao, CodigoMunicipio);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["fisc_atividade_municipal"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Veículo
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownCpagVeiculo(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Vehicles are keyed by placa. The display text is the driver's name followed by '
            // Placa: ' and the plate, so entries stay distinguishable even where names repeat.
            PreencheCpagVeiculo(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["cpag_veiculo"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["placa"].Caption = "Placa";
            Combo.Columns["nome_motorista"].Caption = "Motorista";
            Combo.ValueMember = "placa";
            Combo.DisplayMember = "nome_motorista";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Produto
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownEngeProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Lists the company's active products (data_inativo null), each shown as description
            // plus code in parentheses, such as 'Parafuso (1020)'. The 550 dropdown width and the
            // 420 description column make room for these longer texts.
            PreencheEngeProduto(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 550;

            Combo.DataSource = ds.Tables["enge_produto"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 420;
            // Caption(Titulo das colunas)
            Combo.Columns["produto"].Caption = "Código";
            Combo.Columns["desc_produto"].Caption = "Descrição";
            Combo.ValueMember = "produto";
            Combo.DisplayMember = "desc_produto";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Serviços Produto
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownEngeProdutoServicos(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Same shape as DropDownEngeProduto, but restricted to tipo_produto = 'S' and loaded
            // into its own enge_produto_servicos table.
            PreencheEngeProdutoServicos(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 550;

            Combo.DataSource = ds.Tables["enge_produto_servicos"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 420;
            // Caption(Titulo das colunas)
            Combo.Columns["produto"].Caption = "Código";
            Combo.Columns["desc_produto"].Caption = "Descrição";
            Combo.ValueMember = "produto";
            Combo.DisplayMember = "desc_produto";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Máquina Enge
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownEngeMaquina(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // The company's machines are shown as descricao followed by (codigo), in the wider 550
            // layout.
            PreencheEngeMaquina(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 550;

            Combo.DataSource = ds.Tables["enge_maquina"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 420;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Local de Estoque
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownLocalEstoque(string Sessao, decimal MeuEstilo, int CodigoEmpresa, int CodigoFilial, System.Windows.Forms.Form Formulario)
        {
            // Passes the fixed table name esto_pilha, while ComboLocalEstoque passes the control's
            // name, so both lists can coexist on one instance. CodigoFilial narrows the locations
            // to one branch.
            PreencheLocalEstoque(Sessao, CodigoEmpresa, CodigoFilial, "esto_pilha");

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["esto_pilha"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["pilha"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "pilha";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Combo Família de Produto
        public void ComboFamiliaProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Fills admm_familia_produto, which DropDownFamiliaProduto also reads on the same
            // instance.
            PreencheFamiliaProduto(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["admm_familia_produto"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            // AutoCompletion completes typed text from the list entries, and AutoDropDown opens
            // the list as the user types.
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo de de origem CTS para produtos
        public void ComboOrigemCSTProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Uses the same literal origin list as DropDownOrigemCSTProduto and the same
            // origem_cst_produto table.
            PreencheOrigemCSTProduto(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["origem_cst_produto"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Grupo sub-grupo
        public void ComboGrupoSubGrupoProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            PreencheGrupoSubGrupoProduto(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["admm_grupo_sub_grupo"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 250;
            // PreencheGrupoSubGrupoProduto returns desc_grupo, desc_sub_grupo, descricao, grupo,
            // sub_grupo and codigo, in that order. Indices 0, 1, 3 and 4 get widths here (250 +
            // 250 + 70 + 70 = 640 of the 684 list).
            CB.Splits[0].DisplayColumns[1].Width = 250;
            CB.Splits[0].DisplayColumns[3].Width = 70;
            CB.Splits[0].DisplayColumns[4].Width = 70;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Descrição do grupo";
            CB.Columns[1].Caption = "Descrição do sub-grupo";
            CB.Columns[2].Caption = "Descrição";
            CB.Columns[3].Caption = "Grupo";
            CB.Columns[4].Caption = "Sub-grupo";
            CB.Columns[5].Caption = "Código";
            // The combined descricao (2) and the padded codigo (5) are hidden, yet they remain
            // DisplayMember and ValueMember. Picking a row therefore shows 'Group / Subgroup' text
            // and yields the eight-character key.
            CB.Splits[0].DisplayColumns[2].Visible = false;
            CB.Splits[0].DisplayColumns[5].Visible = false;
            // Tamanho do estilo
            CB.DropDownWidth = 684;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;
            // Turns on translation through the ValueItems of the codigo column.
            CB.Columns["codigo"].ValueItems.Translate = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Coleção, linha de produto
        public void ComboColecaoLinhaProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Loads collection and line pairs, which are not filtered by company in the query.
            PreencheColecaoLinhaProduto(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["enge_colecao_linha"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 250;
            // Uses the same six-column layout as the group combo: desc_colecao, desc_linha,
            // descricao, colecao, linha, codigo. Here codigo is built from two three-character
            // padded parts, and columns 2 and 5 are hidden below.
            CB.Splits[0].DisplayColumns[1].Width = 250;
            CB.Splits[0].DisplayColumns[3].Width = 70;
            CB.Splits[0].DisplayColumns[4].Width = 70;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Descrição da coleção";
            CB.Columns[1].Caption = "Descrição da linha";
            CB.Columns[2].Caption = "Descrição";
            CB.Columns[3].Caption = "Coleção";
            CB.Columns[4].Caption = "Linha";
            CB.Columns[5].Caption = "Código";
            CB.Splits[0].DisplayColumns[2].Visible = false;
            CB.Splits[0].DisplayColumns[5].Visible = false;
            // Tamanho do estilo
            CB.DropDownWidth = 684;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Marca de produto
        public void ComboMarcaProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Reads enge_produto_marca, the table DropDownMarca also fills on the same instance.
            PreencheMarcaProduto(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["enge_produto_marca"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "Descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Conta custo
        public void ComboContaCusto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Uses the table cust_plano_contas_combo, which is separate from cust_plano_contas
            // that DropDownCustPlanoContas fills with a different select, so the two lists stay
            // apart.
            PreencheContaCusto(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["cust_plano_contas_combo"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            // titulo is the composite text built in PreencheContaCusto: the account title, the
            // code in parentheses, and what f_cust_retorna_plano_contas returns for the parent
            // account.
            CB.DisplayMember = "titulo";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Conta custo receita
        public void ComboContaCustoReceita(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Runs the same select as PreencheContaCusto but into cust_plano_contas_receita, so a
            // cost combo and a revenue combo on one instance keep separate tables.
            PreencheContaCustoReceita(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["cust_plano_contas_receita"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "titulo";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Tipo do item SPED FISCAL
        public void ComboTipoItemSped(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Twelve literal SPED item types with the text codes '00' to '10' and '99'.
            PreencheTipoItemSped(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["tipo_item_sped"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            // DisplayMember is titulo, the alias used in that literal select, rather than
            // descricao.
            CB.DisplayMember = "titulo";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Conta corrente
        public void ComboContaCorrente(string Sessao, decimal MeuEstilo, int CodigoEmpresa, int CodigoFilial, C1.Win.C1List.C1Combo CB, bool contaCaixa)
        {
            // contaCaixa is passed through: when it is false, the filler adds cnb <> 0 to the
            // where clause. No blank row is added.
            PreencheContContaBanco(Sessao, CodigoEmpresa, CodigoFilial, contaCaixa);

            CB.DataSource = ds.Tables["cont_conta_banco"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Classificação fiscal
        public void ComboClassifFiscalProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Lists only fiscal classifications whose code is longer than nine characters and
            // whose reduzido is not null, plus a blank row.
            PreencheClassifFiscalProduto(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["fisc_classif_fiscal"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Gênero de produto
        public void ComboProdutoGenero(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // The table is named after the control, so each genre combo on one instance keeps its
            // own rows.
            PreencheProdutoGenero(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            // The description column (500) and the list (600) are wider than in most combos here,
            // to fit long genre descriptions.
            CB.Splits[0].DisplayColumns[1].Width = 500;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 600;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Cor
        public void ComboCor(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // The table name comes from CB.ToString(), and the next line reads it back with the
            // same expression, so the two must stay identical. PreencheCor clears a table of that
            // name before filling it.
            PreencheCor(Sessao, CodigoEmpresa, CB.ToString());

            CB.DataSource = ds.Tables[CB.ToString()];
            // Name das propriedades
            CB.ValueMember = "cor";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 500;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 600;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Extipi
        public void ComboProdutoExtipi(string Sessao, decimal MeuEstilo, int CodigoEmpresa, string ClassifFiscal, C1.Win.C1List.C1Combo CB)
        {
            // ClassifFiscal picks which EX codes are loaded, and an empty string yields only the
            // blank row. The table is named after the control and cleared first, so calling this
            // again after the classification changes replaces the list.
            PreencheProdutoExtipi(Sessao, CodigoEmpresa, ClassifFiscal, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Grupo econômico
        public void ComboGrupoEconomico(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Economic groups are not filtered by company. A blank row is added and sorts last.
            PreencheGrupoEconomico(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["grupo_economico"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Cidade
        public void ComboCidade(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Shares sist_cidade with DropDownCidade. Each row's text is the result of
            // f_sist_retorna_cidade plus the code in parentheses.
            PreencheCidade(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["sist_cidade"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Transportadora
        public void ComboTransportadora(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Carriers are the suppliers in v_cpag_fornecedor whose tipo is 0. They are stored in
            // their own transportadora table, separate from the supplier lists.
            PreencheTransportadora(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["transportadora"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Produto de venda
        public void ComboProdutoVenda(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Loads the company's active products with tipo_produto = 'V', each shown with its
            // code in parentheses.
            PreencheProdutoVenda(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["v_enge_produto_cadastro"];
            // Name das propriedades
            CB.ValueMember = "produto";
            CB.DisplayMember = "desc_produto";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Produto de venda com preço
        public void ComboProdutoVendaPreco(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB, string Grupo)
        {
            // Stored in the field before the fill, because PreencheProdutoVendaPreco takes no
            // group argument and reads GrupoProduto instead. '0' means all groups, '999' means the
            // groups outside 1 to 4, and any other value selects one group.
            GrupoProduto = Grupo;

            // Calls RemoveItem for indexes 0 to 999 and ignores whatever exception an index
            // raises; the combo is then rebound to the new table below.
            for (int i = 0; i <= 999; i++)
            {
                try
                {
                    CB.RemoveItem(i);
                }
                catch
                { }
            }

            PreencheProdutoVendaPreco(Sessao, CodigoEmpresa);

            // The table has four columns: produto, desc_produto, preco_venda (already formatted as
            // text by the query) and F, the product family, which is used for sorting and hidden
            // below.
            CB.DataSource = ds.Tables["v_enge_produto_cadastro_preco"];
            // Name das propriedades
            CB.ValueMember = "produto";
            CB.DisplayMember = "desc_produto";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 80;
            // The visible columns take 80 + 380 + 95 = 555 of the 700-wide list.
            CB.Splits[0].DisplayColumns[1].Width = 380;
            CB.Splits[0].DisplayColumns[2].Width = 95;
            CB.Splits[0].DisplayColumns[3].Visible = false;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            CB.Columns[2].Caption = "Preço";
            // Tamanho do estilo
            CB.DropDownWidth = 700;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Produto matéria-prima
        public void ComboProdutoMP(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Loads products with tipo_produto = 'A' into produto_mp, which the filler clears
            // first so a repeat call replaces the rows.
            PreencheProdutoMP(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["produto_mp"];
            // Name das propriedades
            CB.ValueMember = "produto";
            CB.DisplayMember = "desc_produto";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo SQL avulso
        /// <summary>
        /// Binds whatever select the caller passes in sql. The result needs at least two columns,
        /// with columns named codigo and descricao for the value and display members, because the
        /// first two columns are sized and captioned by position.
        /// </summary>
        public void ComboSQLAvulso(string Sessao, decimal MeuEstilo, string sql, C1.Win.C1List.C1Combo CB)
        {
            // The table is named after the control and cleared first, so rerunning this with new
            // sql replaces the rows. The sql string is run as given.
            PreencheSQLAvulso(Sessao, sql, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 400;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 500;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Banco
        public void ComboBanco(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // The table name comes from CB.ToString() and is kept in a local so the fill and the
            // bind use the same string.
            string tabela = CB.ToString();
            PreencheBanco(Sessao, CodigoEmpresa, tabela);

            CB.DataSource = ds.Tables[tabela];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }

        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownBanco(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // A fixed name separate from ComboBanco's, so the grid dropdown and a combo each keep
            // their own copy of the bank list.
            string tabela = "conta_banco_dropdown";
            PreencheBanco(Sessao, CodigoEmpresa, tabela);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables[tabela];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Combo Tipo fornecedor
        public void ComboTipoFornecedor(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Loads every supplier type plus a blank row, ordered by description.
            PreencheTipoFornecedor(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["cpag_tipo_fornecedor"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Modalidade fornecedor
        public void ComboCpagModalidadeFornecedor(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Loads every supplier modality plus a blank row, ordered by description.
            PreencheModalidadeFornecedor(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["cpag_modalidade_fornecedor"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Condições de pagamento
        public void ComboComlCondicoesPagto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB, bool filtro)
        {
            // With filtro set, the list gets a -1 'Todas' row instead of the blank row, and the
            // combo is preselected on it below.
            PreencheComlCondicoesPagto(Sessao, CodigoEmpresa, filtro);

            CB.DataSource = ds.Tables["coml_condicoes_pagto"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            // Selecting -1 only makes sense when filtro has added the 'Todas' row. Without filtro
            // the fill adds a null row instead.
            if (filtro)
                CB.SelectedValue = -1;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }

        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownComlCondicoesPagto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Passes filtro false, so this fill adds the blank row rather than 'Todas'. The table
            // coml_condicoes_pagto is the same one ComboComlCondicoesPagto uses.
            PreencheComlCondicoesPagto(Sessao, CodigoEmpresa, false);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 400;

            Combo.DataSource = ds.Tables["coml_condicoes_pagto"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 250;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Plano de contas de custo
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownCustPlanoContas(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Titles come indented by one space per character of codigo and sorted by codigo as
            // text. For example, '11' gets two leading spaces and '1101' gets four, and '1101'
            // sorts right after '11' and before '12'.
            PreencheCustPlanoContas(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 400;

            Combo.DataSource = ds.Tables["cust_plano_contas"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 250;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["titulo"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "titulo";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Cobrança
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownCrecCobranca(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Uses the lower-case crec_cobranca table with no blank row, whereas
            // DropDownCREC_COBRANCA's filler adds one.
            PreencheCrecCobranca(Sessao);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 400;

            Combo.DataSource = ds.Tables["crec_cobranca"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 250;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Conta banco
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownContContaBanco(string Sessao, decimal MeuEstilo, int CodigoEmpresa, int CodigoFilial, bool contaCaixa, System.Windows.Forms.Form Formulario)
        {
            // Shares cont_conta_banco with ComboContaCorrente. The filler clears it each time, so
            // the contaCaixa value of the latest call decides which accounts the table holds.
            PreencheContContaBanco(Sessao, CodigoEmpresa, CodigoFilial, contaCaixa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 400;

            Combo.DataSource = ds.Tables["cont_conta_banco"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 250;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Moeda
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownSistMoeda(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Currencies are shown by their sigla, returned under the alias descricao and ordered
            // by sigla.
            PreencheSistMoeda(Sessao);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 400;

            Combo.DataSource = ds.Tables["sist_moeda"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 250;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Combo Material de produto
        public void ComboMaterialProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Three columns: code, description and dureza. The blank row carries '' for dureza.
            PreencheMaterialProduto(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["enge_material_tipo"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // The three columns take 90 + 300 + 100 = 490 of the 500 list.
            CB.Splits[0].DisplayColumns[2].Width = 100;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            CB.Columns[2].Caption = "Dureza";
            // Tamanho do estilo
            CB.DropDownWidth = 500;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region DropDown CREC_COBRANCA
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownCREC_COBRANCA(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // The table name is the upper-case CREC_COBRANCA, written the same way in the filler;
            // keep both spellings identical.
            PreencheCREC_COBRANCA(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 400;

            Combo.DataSource = ds.Tables["CREC_COBRANCA"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 300;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Conta contábil
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownContaContabil(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Lists only accounts at the deepest level configured for the company, each shown as
            // its title plus the masked code from f_cont_mascara_conta.
            PreencheContaContabil(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 400;

            Combo.DataSource = ds.Tables["cont_plano_contas"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 300;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["titulo"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "titulo";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }

        public void ComboContaContabil(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Shares cont_plano_contas with DropDownContaContabil. The filler clears it each time,
            // so whichever method runs later reloads it.
            PreencheContaContabil(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["cont_plano_contas"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "titulo";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Histórico contábil
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownHistoricoContabil(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Accounting history entries of the company plus a blank row; the filler clears the
            // table first.
            PreencheHistoricoContabil(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 400;

            Combo.DataSource = ds.Tables["cont_historico_contabil"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 300;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Layout do banco
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownContBancoLayoutPadrao(string Sessao, decimal MeuEstilo, int CodigoBanco, System.Windows.Forms.Form Formulario)
        {
            // CodigoBanco selects the bank whose layout fields are listed. The table is cleared
            // first, so switching banks replaces the rows.
            PreencheLayoutBancoPadrao(Sessao, CodigoBanco);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 500;

            Combo.DataSource = ds.Tables["cont_banco_layout_padrao"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // The four columns are campo, descricao, tipo_conteudo (already turned into 'Numérico'
            // or 'Caracter' by the query) and tamanho.
            Cols[2].Width = 90;
            Cols[3].Width = 90;
            // Caption(Titulo das colunas)
            Combo.Columns["campo"].Caption = "Campo";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.Columns["tipo_conteudo"].Caption = "Tipo";
            Combo.Columns["tamanho"].Caption = "Tamanho";
            // ValueMember is campo, so the grid stores the field name, while the cell shows the
            // description.
            Combo.ValueMember = "campo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Tipo de movimento de retorno
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownCrecTipoMovtoRetorno(string Sessao, decimal MeuEstilo, int CodigoBanco, System.Windows.Forms.Form Formulario)
        {
            // Loads the return movement types of one bank, matched on the cnb column and ordered
            // by nome.
            PreencheCrecTipoMovtoRetorno(Sessao, CodigoBanco);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 500;

            Combo.DataSource = ds.Tables["crec_tipo_movto_retorno"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }

        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownCrecTipoMovtoRetornoChaveOcorrencia(string Sessao, decimal MeuEstilo, int CodigoBanco, System.Windows.Forms.Form Formulario)
        {
            // Loads the movement types of every bank at once, each keyed by an eight-character
            // chave built from bank and code.
            PreencheCrecTipoMovtoRetornoChaveOcorrencia(Sessao);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 500;

            Combo.DataSource = ds.Tables["crec_tipo_movto_retorno_chave_ocorrencia"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[1].Width = 200;
            Cols[2].Width = 90;
            Cols[3].Width = 200;
            // Column 0 is chave and is hidden; the user sees bank description, code and name while
            // the grid stores chave. For example, cnb 1 with codigo 2 gives '00010002'.
            Cols[0].Visible = false;
            // Caption(Titulo das colunas)
            Combo.Columns["chave"].Caption = "Chave";
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["desc_banco"].Caption = "Banco";
            Combo.Columns["nome"].Caption = "Descrição";
            Combo.ValueMember = "chave";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Combo Histórico contábil
        public void ComboHistoricoContabil(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Reads cont_historico_contabil, the same table DropDownHistoricoContabil uses. The
            // filler clears it before each fill.
            PreencheHistoricoContabil(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["cont_historico_contabil"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;
            CB.AutoCompletion = true;
            CB.AutoDropDown = true;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Local de estoque
        public void ComboLocalEstoque(string Sessao, decimal MeuEstilo, int CodigoEmpresa, int CodigoFilial, C1.Win.C1List.C1Combo CB)
        {
            // The table is named after the control, so several location combos on one instance
            // stay separate from each other and from esto_pilha.
            PreencheLocalEstoque(Sessao, CodigoEmpresa, CodigoFilial, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "pilha";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Tipo de estoque
        public void ComboTipoEstoque(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Shares esto_tipo with DropDownTipoEstoque, so only types with permite_movto = 'S'
            // appear.
            PreencheTipoEstoque(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["esto_tipo"];
            // Name das propriedades
            CB.ValueMember = "estoque";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Operação de estoque
        public void ComboOperacaoEstoque(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Shares esto_operacao with DropDownEstoOperacao and lists only operations flagged for
            // user movements.
            PreencheOperacaoEstoque(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["esto_operacao"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Setor Rh
        public void ComboRhumSetor(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Shares rhum_setor with DropDownRhumSetor; there is no blank row, so each entry is a
            // real sector.
            PreencheRhumSetor(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["rhum_setor"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Unidade do produto
        public void ComboUnidadeProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            PreencheUnidadeProduto(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "unidade";
            // Unlike DropDownUnidade, this combo shows nome and stores unidade.
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo PEI do produto
        public void ComboPEIProduto(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            PreenchePEIProduto(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            // Value and display are both codigo, the roman numeral itself. There is only one
            // column, so only Splits[0].DisplayColumns[0] is sized.
            CB.DisplayMember = "codigo";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            // Tamanho do estilo
            CB.DropDownWidth = 95;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            // Seven visible rows are enough for all six rows of the list.
            CB.MaxDropDownItems = 7;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Grau de dificuldade
        public void ComboGrauDificuldade(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Difficulty grades plus a blank row, in a table named after the control.
            PreencheGrauDificuldade(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Sim / Não
        public void ComboSimNao(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Two fixed rows, 'S' for Sim and 'N' for Não, with no blank row. The code column is
            // hidden below, and MaxDropDownItems 2 matches the row count.
            PreencheSimNao(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 90;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            CB.Splits[0].DisplayColumns[0].Visible = false;
            // Tamanho do estilo
            CB.DropDownWidth = 95;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 2;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Faturar
        public void ComboFaturar(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Four fixed rows with the codes '1', '2', 'C' and '3'. MaxDropDownItems 3 shows three
            // of them at a time.
            PreencheFaturar(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 200;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            CB.Splits[0].DisplayColumns[0].Visible = false;
            // Tamanho do estilo
            CB.DropDownWidth = 300;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 3;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Frete
        public void ComboFrete(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Six fixed freight modes; the code column is hidden and two rows are visible at a
            // time.
            PreencheFrete(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            CB.Splits[0].DisplayColumns[0].Visible = false;
            // Tamanho do estilo
            CB.DropDownWidth = 300;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 2;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region DropDown Fornecedor
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownFornecedor(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // filtro false gives the blank row. Each supplier's text is nome followed by the code
            // in parentheses, for example 'Alfa(15)'.
            PreencheFornecedor(Sessao, CodigoEmpresa, false);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["v_cpag_fornecedor"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Nome";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Cliente
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownCliente(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Lists only clients whose baixa is null, with the code appended to the name.
            PreencheCliente(Sessao, CodigoEmpresa, false);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["v_coml_cliente"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Nome";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Natureza de operação
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownFiscNatOperacao(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // filtro false adds a row with null codigo and sequencial and empty descricao.
            PreencheFiscNatOperacao(Sessao, CodigoEmpresa, false);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 600;

            Combo.DataSource = ds.Tables["fisc_nat_operacao"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 70;
            // The four columns codigo, sequencial, descricao and tipo_nota take 70 + 50 + 350 + 70
            // = 540 of the 600 width.
            Cols[1].Width = 50;
            Cols[2].Width = 350;
            Cols[3].Width = 70;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["sequencial"].Caption = "Seq";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.Columns["tipo_nota"].Caption = "Tipo Nota";
            Combo.ValueMember = "codigo";
            // descricao already carries both keys, for example 'Venda-[5102/1]' for codigo 5102
            // and sequencial 1.
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region DropDown Correntista
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownCorrentista(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Lists only account holders whose baixa is null, plus a blank row.
            PreencheCorrentista(Sessao, CodigoEmpresa, false);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["sist_correntista"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Nome";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Combo Fornecedor
        public void ComboFornecedor(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB, bool filtro)
        {
            PreencheFornecedor(Sessao, CodigoEmpresa, filtro);

            CB.DataSource = ds.Tables["v_cpag_fornecedor"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 80;
            CB.Splits[0].DisplayColumns[1].Width = 350;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Nome";
            // Tamanho do estilo
            CB.DropDownWidth = 450;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            if (filtro)
                CB.SelectedValue = -1;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Cliente
        public void ComboCliente(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB, bool filtro)
        {
            PreencheCliente(Sessao, CodigoEmpresa, filtro);

            CB.DataSource = ds.Tables["v_coml_cliente"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 80;
            CB.Splits[0].DisplayColumns[1].Width = 350;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Nome";
            // Tamanho do estilo
            CB.DropDownWidth = 450;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            if (filtro)
                CB.SelectedValue = -1;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Representante
        public void ComboRepresentante(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB, bool filtro)
        {
            // The table is named after the control, and the filler clears it first.
            PreencheRepresentante(Sessao, CodigoEmpresa, filtro, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 80;
            CB.Splits[0].DisplayColumns[1].Width = 350;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Nome";
            // Tamanho do estilo
            CB.DropDownWidth = 450;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            if (filtro)
                CB.SelectedValue = -1;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Representante pedidos
        public void ComboRepresentantePedidos(string Sessao, decimal MeuEstilo, int CodigoEmpresa, int CodigoFilial, C1.Win.C1List.C1Combo CB, bool filtro)
        {
            // Only representatives with at least one order of this company and branch issued in
            // the last 30 days appear.
            PreencheRepresentantePedido(Sessao, CodigoEmpresa, CodigoFilial, filtro, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 80;
            CB.Splits[0].DisplayColumns[1].Width = 350;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Nome";
            // Tamanho do estilo
            CB.DropDownWidth = 450;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            if (filtro)
                CB.SelectedValue = -1;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Correntista
        public void ComboCorrentista(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB, bool filtro)
        {
            // Shares sist_correntista with DropDownCorrentista; the filler clears the table before
            // each fill.
            PreencheCorrentista(Sessao, CodigoEmpresa, filtro);

            CB.DataSource = ds.Tables["sist_correntista"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 80;
            CB.Splits[0].DisplayColumns[1].Width = 350;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Nome";
            // Tamanho do estilo
            CB.DropDownWidth = 450;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            if (filtro)
                CB.SelectedValue = -1;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Situação do título
        public void ComboSituacaoTitulo(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB, bool filtro)
        {
            // With filtro, three extra rows (-1, -2 and -3) offer grouped choices, and
            // SelectedValue -1 below picks 'Todas situações'.
            PreencheSituacaoTitulo(Sessao, CodigoEmpresa, filtro);

            CB.DataSource = ds.Tables["crec_titulo_situacao"];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 80;
            CB.Splits[0].DisplayColumns[1].Width = 350;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Nome";
            // Tamanho do estilo
            CB.DropDownWidth = 450;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            if (filtro)
                CB.SelectedValue = -1;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Filial
        /// <summary>
        /// Lists the branches the user given by CodigoUsuario may work in.
        /// </summary>
        public void ComboFilial(string Sessao, decimal MeuEstilo, int CodigoUsuario, C1.Win.C1List.C1Combo CB, bool filtro)
        {
            // ValueMember codigo_empresa holds b.filial, the branch number. nome_empresa shows
            // fantasia with empresa/filial, for example 'Loja (1/2 )' for company 1, branch 2.
            PreencheFilial(Sessao, CodigoUsuario, filtro);

            CB.DataSource = ds.Tables["Tabelafilial"];
            // Name das propriedades
            CB.ValueMember = "codigo_empresa";
            CB.DisplayMember = "nome_empresa";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 80;
            CB.Splits[0].DisplayColumns[1].Width = 350;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Nome";
            // Tamanho do estilo
            CB.DropDownWidth = 450;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Tipo Representante
        public void ComboTipoRepresentante(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // The 'R' and 'S' rows plus a blank row, sorted by description, so the blank row comes
            // last.
            PreencheTipoRepresentante(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Tipo Comissão
        public void ComboTipoComissao(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Five fixed commission types, 0 to 4, plus a blank row, ordered by description text
            // rather than by code.
            PreencheTipoComissao(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "descricao";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Supervisor de Vendas
        public void ComboSupervisorVendas(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Representatives whose tipo is 'S', plus a blank row.
            PreencheSupervisorVendas(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Nome";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Gerente de Vendas
        public void ComboGerenteVendas(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Representatives linked to this company through sist_correntista_empresa and with no
            // baixa, plus a blank row.
            PreencheGerenteVendas(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Nome";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Usuário
        public void ComboUsuario(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Active users. Where nome_usuario is null, the login is shown instead.
            PreencheUsuario(Sessao, CodigoEmpresa, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Nome";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }

        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownUsuario(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // The fixed table name sist_usuario is separate from the control-named tables of
            // ComboUsuario.
            PreencheUsuario(Sessao, CodigoEmpresa, "sist_usuario");

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["sist_usuario"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Nome";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Combo Tabela de preço
        public void ComboTabelaPreco(string Sessao, decimal MeuEstilo, int CodigoEmpresa, int CodigoFilial, C1.Win.C1List.C1Combo CB)
        {
            // With four arguments this calls the PreencheTabelaPreco overload that reads
            // parameters 322 and 773. The three-argument overload fills a different table,
            // tabela_preco.
            PreencheTabelaPreco(Sessao, CodigoEmpresa, CodigoFilial, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "Tabela";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Combo Código ISSQN
        public void ComboCodIssqn(string Sessao, decimal MeuEstilo, int CodigoEmpresa, int CodigoFilial, C1.Win.C1List.C1Combo CB)
        {
            // Activities of the municipality where the company branch is located, found through
            // sist_empresa.cidade, plus a '0' row labelled 'Nenhum'.
            PreencheCodIssqn(Sessao, CodigoEmpresa, CodigoFilial, CB.Name.ToString());

            CB.DataSource = ds.Tables[CB.Name.ToString()];
            // Name das propriedades
            CB.ValueMember = "codigo";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }
        #endregion

        #region Região
        public void ComboTabelaRegiao(string Sessao, decimal MeuEstilo, int CodigoEmpresa, C1.Win.C1List.C1Combo CB)
        {
            // Regions come with no company filter and no blank row, in the coml_regiao table
            // shared with DropDownRegiao.
            PreencheRegiao(Sessao, CodigoEmpresa);

            CB.DataSource = ds.Tables["coml_regiao"];
            // Name das propriedades
            CB.ValueMember = "regiao";
            CB.DisplayMember = "nome";
            // Tamanho das colunas
            CB.Splits[0].DisplayColumns[0].Width = 90;
            CB.Splits[0].DisplayColumns[1].Width = 300;
            // Caption(Titulo das colunas)
            CB.Columns[0].Caption = "Código";
            CB.Columns[1].Caption = "Descrição";
            // Tamanho do estilo
            CB.DropDownWidth = 400;
            CB.DropdownPosition = DropdownPositionEnum.AbsoluteLeft;
            CB.MaxDropDownItems = 15;

            adapter.Dispose();
            ds.Dispose();
        }

        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownRegiao(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Reads coml_regiao, where the stored value is regiao and the shown text is nome.
            PreencheRegiao(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["coml_regiao"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["regiao"].Caption = "Código";
            Combo.Columns["nome"].Caption = "Descrição";
            Combo.ValueMember = "regiao";
            Combo.DisplayMember = "nome";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Métodos Privados

        #region preenche Classificação de produtos
        private void PreencheClassificacaoProduto(string Sessao, int CodigoEmpresa)
        {
            // Company classifications plus the blank row, which sorts last because Oracle treats
            // '' as NULL.
            string strSql = "select classificacao, descricao " +
                            " from enge_produto_classif " +
                            " where empresa = " + CodigoEmpresa +
                            " union all " +
                            "select null classificacao, '' descricao from dual " +
                            " order by descricao ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "enge_produto_classif");
        }
        #endregion

        #region preenche Tipo de produtos
        private void PreencheTipoProduto(string Sessao, int CodigoEmpresa)
        {
            // No where clause and no blank row: every product type, ordered by description.
            string strSql = "select codigo, descricao from enge_produto_tipo " +
                            " order by descricao";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "enge_produto_tipo");
        }
        #endregion

        #region preenche Indicador de propriedade
        private void PreencheIndicadorProp(string Sessao, int CodigoEmpresa)
        {
            // Three literal rows from dual with the codes 0, 1 and 2, ordered by code; nothing is
            // read from tables.
            string strSql = "select 0 codigo, 'Estoque de propriedade do informante e em seu poder' descricao from dual " +
                            " union all select 1 codigo, 'Estoque de propriedade do informante e em posse de terceiros' descricao from dual " +
                            " union all select 2 codigo, 'Estoque de propriedade de terceiros e em posse do informante' descricao from dual " +
                            " order by 1";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "enge_indicador_prop");
        }
        #endregion

        #region preenche Situação Tributária IPI
        private void PreencheSituacaoTributariaIPI(string Sessao, int CodigoEmpresa)
        {
            // Ordering by the text (column 2) matches ordering by code, because each text starts
            // with the zero-padded two-digit code, so '05-...' comes before '49-...'.
            string strSql = "select 0 codigo, '00-Entrada com recuperação' nome from dual " +
                            " union all select 1 codigo, '01-Entrada tributada com alíquota zero' nome from dual " +
                            " union all select 2 codigo, '02-Entrada isenta' nome from dual " +
                            " union all select 3 codigo, '03-Entrada não tributada' nome from dual " +
                            " union all select 4 codigo, '04-Entrada imune' nome from dual " +
                            " union all select 5 codigo, '05-Entrada com suspensão' nome from dual " +
                            " union all select 49 codigo, '49-Outras Entradas' nome from dual " +
                            " union all select 50 codigo, '50-Saida tributada' nome from dual " +
                            " union all select 51 codigo, '51-Saida tributada com aliquota zero' nome from dual " +
                            " union all select 52 codigo, '52-Saida isenta' nome from dual " +
                            " union all select 53 codigo, '53-Saida não tributada' nome from dual " +
                            " union all select 54 codigo, '54-Saida imune' nome from dual " +
                            " union all select 55 codigo, '55-Saida com suspensão' nome from dual " +
                            " union all select 99 codigo, '99-Outras saídas' nome from dual " +
                            " order by 2";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "situacao_tributaria_ipi");
        }
        #endregion

        #region preenche Tipo de estoque
        private void PreencheTipoEstoque(string Sessao, int CodigoEmpresa)
        {
            // Only stock types that allow movements, ordered by nome.
            string strSql = "select estoque, nome from esto_tipo " +
                            " where permite_movto = 'S' order by nome";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "esto_tipo");
        }
        #endregion

        #region preenche Operação de estoque
        private void PreencheOperacaoEstoque(string Sessao, int CodigoEmpresa)
        {
            // Only operations with permitir_movto_usuario = 'S', ordered by nome.
            string strSql = "select codigo, nome from esto_operacao " +
                            " where permitir_movto_usuario = 'S' order by nome";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "esto_operacao");
        }
        #endregion

        #region preenche Setor Rh
        private void PreencheRhumSetor(string Sessao, int CodigoEmpresa)
        {
            // Sectors of the given company, ordered by descricao, with no blank row.
            string strSql = "select codigo, descricao from rhum_setor " +
                            " where empresa = " + CodigoEmpresa +
                            " order by descricao";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "rhum_setor");
        }
        #endregion

        #region preenche Família de produto
        private void PreencheFamiliaProduto(string Sessao, int CodigoEmpresa)
        {
            // Families of the company plus a row with null codigo and empty nome, which sorts
            // last.
            string strSql = "select codigo, nome from admm_familia_produto " +
                            " where empresa = " + CodigoEmpresa +
                            " union all select null codigo, '' nome from dual " +
                            " order by nome";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "admm_familia_produto");
        }
        #endregion

        #region preenche Origem CST do produto
        private void PreencheOrigemCSTProduto(string Sessao, int CodigoEmpresa)
        {
            // Nine literal origin codes, ordered by codigo so that 0 to 8 appear in sequence.
            string strSql = "select 0 codigo, 'Nacional: exceto as indicadas nos códigos 3, 4, 5 e 8' nome from dual " +
                            " union all select 1 codigo, 'Estrangeira: importação direta, exceto a indicada no código 6' nome from dual " +
                            " union all select 2 codigo, 'Estrangeira: adquirida no mercado interno, exceto a indicada no código 7' nome from dual " +
                            " union all select 3 codigo, 'Nacional: mercadoria ou bem com conteúdo de importação superior a 40%(quarenta por cento) e inferior ou igual a 70% (setenta por cento)' nome from dual " +
                            " union all select 4 codigo, 'Nacional: cuja produção tenha sido feita em conformidade com os processos produtivos básicos de que tratam o Decreto-Lei nº 288, de 28 de fevereiro de 1967, a Lei federal        nº 8.248, de 23 de outubro de 1991, a Lei federal nº 8.387, de 30 de dezembro de 1991, a Lei federal nº 10.176, de 11 de janeiro de 2001 e a Lei federal nº 11.484, de 31 de maio de 2007' nome from dual " +
                            " union all select 5 codigo, 'Nacional: mercadoria ou bem com conteúdo de importação inferior ou igual a 40% (quarenta por cento)' nome from dual " +
                            " union all select 6 codigo, 'Estrangeira: importação direta, sem similar nacional, constante em lista de resolução do Conselho de Ministros da Câmara de Comércio Exterior (CAMEX)' nome from dual " +
                            " union all select 7 codigo, 'Estrangeira: adquirida no mercado interno, sem similar nacional,constante em lista de resolução do CAMEX' nome from dual " +
                            " union all select 8 codigo, 'Nacional: mercadoria ou bem com Conteúdo de Importação superior a 70%(setenta por cento)' nome from dual " +
                            " order by codigo";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "origem_cst_produto");
        }
        #endregion

        #region preenche Grupo e Sub-Grupo de produto
        private void PreencheGrupoSubGrupoProduto(string Sessao, int CodigoEmpresa)
        {
            // rpad pads each part with spaces to four characters, so grupo '12' with sub_grupo '3'
            // gives '12  3   ', while '1' with '23' gives '1   23  ', which keeps the two keys
            // apart. rpad cuts parts longer than four characters. Rows sort by group name, then
            // codigo, then subgroup name.
            string strSql = "select a.nome desc_grupo, b.nome desc_sub_grupo, " +
                            " a.nome||' / '||b.nome descricao, " +
                            " a.codigo grupo, b.sub_grupo, rpad(a.codigo,4,' ')||rpad(b.sub_grupo,4,' ') codigo " +
                            " from admm_grupo a, admm_sub_grupo b " +
                            " where a.empresa = b.empresa " +
                            " and a.codigo = b.grupo " +
                            " and a.empresa = " + CodigoEmpresa +
                            " union all select '' desc_grupo,  '' desc_sub_grupo, '' descricao, null grupo, null sub_grupo, null codigo from dual " +
                            " order by 1, 6, 2";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "admm_grupo_sub_grupo");
        }
        #endregion

        #region preenche Coleção, linha de produto
        private void PreencheColecaoLinhaProduto(string Sessao, int CodigoEmpresa)
        {
            // Same key scheme with three-character parts: colecao '5' with linha '12' gives '5  12
            // '. There is no company filter, and rows sort by collection name, then line
            // description.
            string strSql = "select a.nome desc_colecao, b.descricao desc_linha, " +
                            " a.nome||' / '||b.descricao descricao, " +
                            " a.codigo colecao, b.linha, rpad(a.codigo,3,' ')||rpad(b.linha,3,' ') codigo " +
                            " from enge_colecao a, enge_linha b " +
                            " where a.codigo = b.colecao " +
                            " union all select '' desc_colecao,  '' desc_linha, '' descricao, null colecao, null linha, null codigo from dual " +
                            " order by 1, 2";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "enge_colecao_linha");
        }
        #endregion

        #region preenche Marca de produto
        private void PreencheMarcaProduto(string Sessao, int CodigoEmpresa)
        {
            // The company's brands plus a blank row, sorted by descricao.
            string strSql = "select codigo, descricao " +
                            " from enge_produto_marca " +
                            " where empresa = " + CodigoEmpresa +
                            " union all select null codigo, '' descricao from dual " +
                            " order by descricao";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "enge_produto_marca");
        }
        #endregion

        #region preenche conta custo

        private void PreencheContaCusto(string Sessao, int CodigoEmpresa)
        {
            // Each title becomes 'titulo (codigo) - ' followed by what f_cust_retorna_plano_contas
            // returns for the parent account, and the list is sorted on that full text.
            string strSql = "select codigo, titulo||' ('||codigo||')'||' - '|| f_cust_retorna_plano_contas(empresa, conta_pai) titulo " +
                            " from cust_plano_contas " +
                            " where empresa = " + CodigoEmpresa +
                            " union all " +
                            " select null codigo, '' titulo from dual " +
                            " order by titulo";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "cust_plano_contas_combo");
        }

        #endregion

        #region preenche conta custo receita

        private void PreencheContaCustoReceita(string Sessao, int CodigoEmpresa)
        {
            // The same select as PreencheContaCusto; only the target table differs.
            string strSql = "select codigo, titulo||' ('||codigo||')'||' - '|| f_cust_retorna_plano_contas(empresa, conta_pai) titulo " +
                            " from cust_plano_contas " +
                            " where empresa = " + CodigoEmpresa +
                            " union all " +
                            " select null codigo, '' titulo from dual " +
                            " order by titulo";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "cust_plano_contas_receita");
        }
        #endregion

        #region Tipo do item SPED FISCAL

        private void PreencheTipoItemSped(string Sessao, int CodigoEmpresa)
        {
            // The codes are text, so order by 1 sorts them as strings: '00', '01' … '10', '99'.
            string strSql = "select '00' codigo,  'Mercadoria para Revenda' titulo from dual " +
                            " union all select '01' codigo, 'Matéria-Prima' titulo from dual " +
                            " union all select '02' codigo, 'Embalagem' titulo from dual " +
                            " union all select '03' codigo, 'Produto em Processo' titulo from dual " +
                            " union all select '04' codigo, 'Produto Acabado' titulo from dual " +
                            " union all select '05' codigo, 'Subproduto' titulo from dual " +
                            " union all select '06' codigo, 'Produto Intermediário' titulo from dual " +
                            " union all select '07' codigo, 'Material de Uso e Consumo' titulo from dual " +
                            " union all select '08' codigo, 'Ativo Imobilizado' titulo from dual " +
                            " union all select '09' codigo, 'serviços' titulo from dual " +
                            " union all select '10' codigo, 'Outros Insumos' titulo from dual " +
                            " union all select '99' codigo, 'Outras' titulo from dual " +
                            " order by 1";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "tipo_item_sped");
        }
        #endregion

        #region preenche classificação fiscal
        private void PreencheClassifFiscalProduto(string Sessao, int CodigoEmpresa)
        {
            // length(codigo) > 9 keeps codes of ten or more characters, and reduzido is not null
            // drops rows without that value.
            string strSql = "select codigo, descricao " +
                            " from fisc_classif_fiscal " +
                            " where length(codigo) > 9 " +
                            " and reduzido is not null " +
                            " union all " +
                            "select null codigo, '' descricao from dual ".ToString() +
                            " order by descricao ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "fisc_classif_fiscal");
        }
        #endregion

        #region preenche Material de Produto
        private void PreencheMaterialProduto(string Sessao, int CodigoEmpresa)
        {
            // Cleared first, so a repeat call replaces the material rows instead of adding to
            // them.
            try
            {
                ds.Tables["enge_material_tipo"].Clear();
            }
            catch 
            { }

            // dureza comes through as the third column, which ComboMaterialProduto sizes and
            // captions.
            string strSql = "select codigo, descricao, dureza " +
                            " from enge_material_tipo " +
                            " where empresa = " + CodigoEmpresa +
                            " union all " +
                            "select null codigo, '' descricao, '' dureza  from dual ".ToString() +
                            " order by descricao ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "enge_material_tipo");
        }
        #endregion

        #region preenche conta Contabil do cont_plano_contas
        private void PreencheContaContabil(string Sessao, int CodigoEmpresa)
        {
            try
            {
                ds.Tables["cont_plano_contas"].Clear();
            }
            catch
            { }

            // The subquery takes the highest nivel in cont_niveis for the same company, so only
            // accounts at that level are listed. CodigoEmpresa also goes to f_cont_mascara_conta,
            // which formats the code shown in parentheses.
            string strSql = "select a.codigo, a.titulo||' ('||f_cont_mascara_conta(a.codigo, " + CodigoEmpresa + ")||')' titulo " +
                            "    from cont_plano_contas a " +
                            "    where a.empresa = " + CodigoEmpresa +
                            "    and a.nivel = (select max(b.nivel) from cont_niveis b where b.empresa = a.empresa) " +
                            " union all " +
                            "select null codigo, '' titulo  from dual ".ToString() +
                            " order by titulo";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "cont_plano_contas");
        }
        #endregion

        #region preenche CREC_COBRANCA
        private void PreencheCREC_COBRANCA(string Sessao, int CodigoEmpresa)
        {
            try
            {
                ds.Tables["CREC_COBRANCA"].Clear();
            }
            catch
            { }

            // No company filter: every cobranca row plus the blank row, sorted by name.
            string strSql = "select a.codigo, a.nome " +
                            "    from CREC_COBRANCA a " +
                            " union all " +
                            "select null codigo, '' nome  from dual ".ToString() +
                            " order by nome";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "CREC_COBRANCA");
        }
        #endregion

        #region preenche cont_historico_contabil
        private void PreencheHistoricoContabil(string Sessao, int CodigoEmpresa)
        {
            try
            {
                ds.Tables["cont_historico_contabil"].Clear();
            }
            catch
            { }

            // The company's history entries plus a blank row, sorted by descricao.
            string strSql = "select a.codigo, a.descricao " +
                            "    from cont_historico_contabil a " +
                            "    where a.empresa = " + CodigoEmpresa +
                            " union all " +
                            "select null codigo, '' descricao  from dual ".ToString() +
                            " order by descricao";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "cont_historico_contabil");
        }
        #endregion

        #region preenche pilha
        private void PreencheLocalEstoque(string Sessao, int CodigoEmpresa, int CodigoFilial, string Tabela)
        {
            // descricao is rebuilt with the aisle and shelf, so descricao 'A', rua 3 and
            // prateleira 2 give 'A Rua: 3 Prat.: 2'. order by 2 sorts on that text, and the caller
            // chooses the table name.
            string strSql = " select pilha, descricao||' Rua: '||rua||' Prat.: '||prateleira descricao from esto_pilha " +
                            " where empresa = " + CodigoEmpresa +
                            " and filial = " + CodigoFilial +
                            " union all " +
                            " select null pilha, '' descricao from dual " +
                            " order by 2 ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region Preenche Unidade do produto
        private void PreencheUnidadeProduto(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // Every unit, ordered by nome, into the table named by the caller.
            string strSql = "select unidade, nome from sist_unidade " +
                            " order by nome";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region Preenche Pei do produto
        private void PreenchePEIProduto(string Sessao, int CodigoEmpresa, string Tabela)
        {
            string strSql = "select 'I' codigo from dual " +
                            " union all select 'II' codigo from dual " +
                            " union all select 'III' codigo from dual " +
                            " union all select 'IV' codigo from dual " +
                            " union all select 'V' codigo from dual " +
                            " union all select null codigo from dual " +
                            " order by 1";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region Preenche Status SAC
        private void StatusSac(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // The codes 0 to 3 plus a row whose columns are both null, which order by 1 puts last.
            string strSql = "select 0 codigo, 'Pendente' descricao from dual " +
                            " union all select 1 codigo, 'Aberto SAC' descricao from dual " +
                            " union all select 2 codigo, 'Anexo SAC' descricao from dual " +
                            " union all select 3 codigo, 'Descartado' descricao from dual " +
                            " union all select null codigo, null descricao from dual " +
                            " order by 1";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region Grau dificuldade de produto
        private void PreencheGrauDificuldade(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // Every difficulty grade plus a blank row, sorted by descricao.
            string strSql = "select codigo, descricao " +
                            " from enge_grau_dificuldade " +
                            " union all " +
                            "select null codigo, '' descricao  from dual ".ToString() +
                            " order by descricao ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region Sim / Não
        private void PreencheSimNao(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // There is no order by, so the order of the two rows is whatever the database returns
            // for the union all.
            string strSql = "select 'S' codigo, 'Sim' descricao from dual " +
                            " union all select 'N' codigo, 'Não' descricao from dual";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }

        #endregion

        #region Faturando
        private void PreencheFaturar(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // Four literal rows with text codes, where '3' is labelled 'Não'; there is no order
            // by.
            string strSql = "select '1' codigo, 'Produtos/Mista' descricao from dual " +
                            " union all select '2' codigo, 'Serviços' descricao from dual" +
                            " union all select 'C' codigo, 'Cupom Fiscal' descricao from dual" +
                            " union all select '3' codigo, 'Não' descricao from dual";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }

        #endregion

        #region Frete
        private void PreencheFrete(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // Six freight modes keyed by three-letter codes, with no blank row and no order by.
            string strSql = "select 'CIF' codigo, 'Remetente (CIF)' descricao from dual " +
                            " union all select 'FOB' codigo, 'Destinatário (FOB)' descricao from dual" +
                            " union all select 'ISE' codigo, 'Sem Ocorrência de Transporte' descricao from dual" +
                            " union all select 'TER' codigo, 'Frete por conta de Terceiros' descricao from dual" +
                            " union all select 'REM' codigo, 'Transporte Próprio do Remetente' descricao from dual" +
                            " union all select 'DES' codigo, 'Transporte Próprio do Destinatário' descricao from dual";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }

        #endregion

        #region Fornecedor
        private void PreencheFornecedor(string Sessao, int CodigoEmpresa, bool filtro)
        {
            try
            {
                // Cleared first, so the filtro choice of the latest call decides which extra row
                // the table holds.
                ds.Tables["v_cpag_fornecedor"].Clear();
            }
            catch
            { }

            // nome||'('||codigo||')' appends the code to the name, for example 'Alfa(15)'.
            string strSql = "select codigo, nome||'('||codigo||')' nome from v_cpag_fornecedor ";
            if (filtro)
                strSql = strSql + "union all select -1 codigo, 'Todos' nome from dual ";
            else
                strSql = strSql + " union all select null codigo, '' nome from dual ";

            strSql += " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "v_cpag_fornecedor");
        }
        #endregion

        #region Cliente
        private void PreencheCliente(string Sessao, int CodigoEmpresa, bool filtro)
        {
            try
            {
                ds.Tables["v_coml_cliente"].Clear();
            }
            catch
            { }

            // Only clients whose baixa is null are included, with the code appended to each name.
            string strSql = "select codigo, nome||'('||codigo||')' nome from v_coml_cliente where baixa is null ";
            if (filtro)
                strSql = strSql + " union all select -1 codigo, 'Todos' nome from dual ";
            else
                strSql = strSql + " union all select null codigo, '' nome from dual ";

            strSql += " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "v_coml_cliente");
        }
        #endregion

        #region Nat Operação
        private void PreencheFiscNatOperacao(string Sessao, int CodigoEmpresa, bool filtro)
        {
            try
            {
                ds.Tables["fisc_nat_operacao"].Clear();
            }
            catch
            { }

            // order by 3 sorts on the built descricao text. With filtro, the extra row has -1 in
            // both codigo and sequencial.
            string strSql = "select codigo, sequencial, descricao||'-['||codigo||'/'||sequencial||']' descricao, tipo_nota from fisc_nat_operacao ";
            if (filtro)
                strSql = strSql + "union all select -1 codigo, -1 sequencial, 'Todos' descricao, null tipo_nota from dual ";
            else
                strSql = strSql + " union all select null codigo, null sequencial, '' descricao, null tipo_nota from dual ";

            strSql += " order by 3 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "fisc_nat_operacao");
        }
        #endregion

        #region Representante
        private void PreencheRepresentante(string Sessao, int CodigoEmpresa, bool filtro, string tabela)
        {
            // Clears the table the caller named, so a repeat call replaces the representative
            // rows.
            try
            {
                ds.Tables[tabela].Clear();
            }
            catch
            { }

            string strSql = "select codigo, nome from v_coml_repres ";
            if (filtro)
                strSql = strSql + "union all select -1 codigo, 'Todos' nome from dual ";
            else
                strSql = strSql + " union all select null codigo, '' nome from dual ";

            strSql += " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, tabela);
        }
        #endregion

        #region Representante pedidos
        private void PreencheRepresentantePedido(string Sessao, int CodigoEmpresa, int CodigoFilial, bool filtro, string tabela)
        {
            try
            {
                ds.Tables[tabela].Clear();
            }
            catch
            { }

            // The in subquery keeps representatives with orders of this company and branch whose
            // emissao is later than sysdate-30, that is, within the last 30 days; distinct removes
            // repeats.
            string strSql = " select codigo, nome from v_coml_repres " +
                            " where codigo in(select distinct(repres) from coml_pedido " +
                            " where empresa = " + CodigoEmpresa +
                            " and filial = " + CodigoFilial +
                            " and repres is not null and emissao >(sysdate-30))";

            if (filtro)
                strSql = strSql + "union all select -1 codigo, 'Todos' nome from dual ";
            else
                strSql = strSql + " union all select null codigo, '' nome from dual ";

            strSql += " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, tabela);
        }
        #endregion

        #region Correntista
        private void PreencheCorrentista(string Sessao, int CodigoEmpresa, bool filtro)
        {
            try
            {
                ds.Tables["sist_correntista"].Clear();
            }
            catch
            { }

            string strSql = "select codigo, nome from sist_correntista where baixa is null ";
            if (filtro)
                strSql = strSql + "union all select -1 codigo, 'Todos' nome from dual ";
            else
                strSql = strSql + " union all select null codigo, '' nome from dual ";

            strSql += " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "sist_correntista");
        }
        #endregion

        #region Situação do título
        private void PreencheSituacaoTitulo(string Sessao, int CodigoEmpresa, bool filtro)
        {
            // With filtro, three rows are added: -1, -2 and -3, labelled 'Todas situações', 'Em
            // Aberto / Parcial' and 'Todas situações / Exceto Cancelados'. Otherwise one blank row
            // is added.
            string strSql = "select codigo, nome from crec_titulo_situacao ";

            if (filtro)
                strSql = strSql + " union all select -1 codigo, 'Todas situações' nome from dual " +
                                  " union all select -2 codigo, 'Em Aberto / Parcial' nome from dual " +
                                  " union all select -3 codigo, 'Todas situações / Exceto Cancelados' nome from dual";
            else
                strSql = strSql + " union all select null codigo, '' nome from dual ";

            strSql += " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "crec_titulo_situacao");
        }
        #endregion

        #region Filial
        private void PreencheFilial(string Sessao, int CodigoUsuario, bool filtro)
        {
            // The user goes in as the bind variable :p_usuario instead of being concatenated. The
            // join keeps the empresa and filial pairs that appear both for that user in
            // sist_empresa_usuario and in sist_empresa.
            string strSql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where a.empresa = b.empresa and a.filial = b.filial and a.usuario = :p_usuario ";

            if (filtro)
                strSql = strSql + " union all select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual ";
            else
                strSql = strSql + " union all select null codigo_empresa, '' nome_empresa from dual ";

            strSql += " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            // Fill needs :p_usuario bound, so this line must stay after SQL_CONSULTA has created
            // the command and before Fill runs it.
            adapter.SelectCommand.Parameters.AddWithValue(":p_usuario", CodigoUsuario);
            adapter.Fill(ds, "Tabelafilial");
        }
        #endregion

        #region Grupo ecomômico
        private void PreencheGrupoEconomico(string Sessao, int CodigoEmpresa)
        {
            // Every economic group plus a blank row, sorted by descricao.
            string strSql = "select codigo, descricao from sist_grupo_economico " +
                            " union all " +
                            "select null codigo, '' descricao from dual ".ToString() +
                            " order by descricao ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "grupo_economico");
        }
        #endregion

        #region cidades
        private void PreencheCidade(string Sessao, int CodigoEmpresa)
        {
            // Each city's text is what f_sist_retorna_cidade returns plus the code in parentheses,
            // sorted on that text.
            string strSql = "select codigo, f_sist_retorna_cidade(codigo)||' ('||codigo||')' descricao from sist_cidade " +
                            " union all " +
                            "select null codigo, '' descricao from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "sist_cidade");
        }
        #endregion

        #region Transportadoras
        private void PreencheTransportadora(string Sessao, int CodigoEmpresa)
        {
            // Suppliers with tipo 0 are listed as carriers, with the code in parentheses and a
            // blank row at the end.
            string strSql = "select codigo, nome||' ('||codigo||')' nome from v_cpag_fornecedor " +
                            " where tipo = 0" +
                            " union all " +
                            "select null codigo, '' nome from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "transportadora");
        }
        #endregion

        #region Tabela de preço por filial
        private void PreencheTabelaPreco(string Sessao, int CodigoEmpresa, int CodigoFilial)
        {
            // The price tables of one company and branch plus a row with code 0 labelled 'Tabela
            // geral', filled into the fixed table tabela_preco.
            string strSql = "select tabela codigo, nome||' ('||tabela||')' nome from cust_produto_venda_mestre " +
                            " where empresa =  " + CodigoEmpresa +
                            " and filial = " + CodigoFilial +
                            " union all select 0 codigo, 'Tabela geral' nome from dual " +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "tabela_preco");
        }
        #endregion

        #region Código ISSQN
        private void PreencheCodIssqn(string Sessao, int CodigoEmpresa, int CodigoFilial, string Tabela)
        {
            // Joins sist_empresa to find the branch's cidade and keeps the activities whose
            // municipio equals it. A '0' row labelled 'Nenhum' is added, and order by 1 sorts by
            // code.
            string strSql = "select codigo, codigo||' - '||descricao nome " +
                            " from FISC_ATIVIDADE_MUNICIPAL a, sist_empresa b " +
                            " where b.empresa = " + CodigoEmpresa +
                            " and   b.filial  = " + CodigoFilial +
                            " and   b.cidade  = a.municipio " +
                            " union all select '0' codigo, 'Nenhum' nome from dual " +
                            " order by 1 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region Produto de venda
        private void PreencheProdutoVenda(string Sessao, int CodigoEmpresa)
        {
            // The company's active products with tipo_produto = 'V', shown with the code in
            // parentheses, plus a blank row.
            string strSql = "select produto, desc_produto||' ('||produto||')' desc_produto from v_enge_produto_cadastro" +
                            " where data_inativo is null" +
                            " and tipo_produto = 'V' " +
                            " and empresa = " + CodigoEmpresa +
                            " union all " +
                            " select null produto, '' desc_produto from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "v_enge_produto_cadastro");
        }
        #endregion

        #region Produto de venda com preço
        private void PreencheProdutoVendaPreco(string Sessao, int CodigoEmpresa)
        {
            // Each branch formats the price with to_char and '999g990d00', which gives two
            // decimals with group and decimal separators taken from the session settings. order by
            // 4, 2 sorts by family, then description, so the '-1' row with a null family comes
            // last.
            string strSql = "";
            // GrupoProduto '0' takes every group. '999' takes products whose grupo is not 1 to 4,
            // with a null grupo counted as '999' by nvl. Any other value is compared with
            // nvl(grupo, '999') after its quotes are doubled. Every branch keeps only active sale
            // products priced above zero.
            if (GrupoProduto == "0")
                strSql = "select produto, desc_produto, to_char(f_cust_preco_venda(empresa, 0 , produto, null),'999g990d00') preco_venda, familia_produto F" +
                                " from v_enge_produto_cadastro" +
                                " where data_inativo is null" +
                                " and tipo_produto = 'V' " +
                                " and f_cust_preco_venda(empresa, 0, produto, null) > 0" +
                                " and empresa = " + CodigoEmpresa +
                                " union all " +
                                " select '-1' produto, '' desc_produto, '' preco_venda, null F from dual ".ToString() +
                                " order by 4, 2 ";
            else if (GrupoProduto == "999")
                strSql = "select produto, desc_produto, to_char(f_cust_preco_venda(empresa, 0 , produto, null),'999g990d00') preco_venda, familia_produto F" +
                                " from v_enge_produto_cadastro" +
                                " where data_inativo is null" +
                                " and tipo_produto = 'V' " +
                                " and f_cust_preco_venda(empresa, 0, produto, null) > 0" +
                                " and empresa = " + CodigoEmpresa +
                                " and nvl(grupo, '999') not in( '1', '2', '3', '4')" +
                                " union all " +
                                " select '-1' produto, '' desc_produto, '' preco_venda, null F from dual ".ToString() +
                                " order by 4, 2 ";
            else
                strSql = "select produto, desc_produto, to_char(f_cust_preco_venda(empresa, 0 , produto, null),'999g990d00') preco_venda, familia_produto F" +
                                " from v_enge_produto_cadastro" +
                                " where data_inativo is null" +
                                " and tipo_produto = 'V' " +
                                " and f_cust_preco_venda(empresa, 0, produto, null) > 0" +
                                " and empresa = " + CodigoEmpresa +
                                " and nvl(grupo, '999') = '" + (GrupoProduto ?? "").Replace("'", "''") + "'" +
                                " union all " +
                                " select '-1' produto, '' desc_produto, '' preco_venda, null F from dual ".ToString() +
                                " order by 4, 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "v_enge_produto_cadastro_preco");
        }
        #endregion

        #region Produto matéria-prima
        private void PreencheProdutoMP(string Sessao, int CodigoEmpresa)
        {
            try
            {
                ds.Tables["produto_mp"].Clear();
            }
            catch
            { }

            // The company's active products with tipo_produto = 'A', with the code in parentheses
            // and a blank row.
            string strSql = "select produto, desc_produto||' ('||produto||')' desc_produto from v_enge_produto_cadastro" +
                            " where data_inativo is null" +
                            " and tipo_produto = 'A' " +
                            " and empresa = " + CodigoEmpresa +
                            " union all " +
                            "select null produto, '' desc_produto from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "produto_mp");
        }
        #endregion

        #region SQL avulso
        private void PreencheSQLAvulso(string Sessao, string sql, string _NomeDS)
        {
            try
            {
                ds.Tables[_NomeDS].Clear();
            }
            catch
            { }

            // The caller's sql goes to SQL_CONSULTA unchanged, and its rows fill the table named
            // _NomeDS.
            adapter = SControle.SQL_CONSULTA(Sessao, sql);
            adapter.Fill(ds, _NomeDS);
        }
        #endregion

        #region Produto
        private void PreencheEngeProduto(string Sessao, int CodigoEmpresa)
        {
            // Every active product of the company, of any type, with the code appended, plus a
            // blank row.
            string strSql = "select produto, desc_produto||' ('||produto||')' desc_produto from v_enge_produto_cadastro" +
                            " where data_inativo is null" +
                            " and empresa = " + CodigoEmpresa +
                            " union all " +
                            " select null produto, '' desc_produto from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "enge_produto");
        }
        #endregion

        #region Produto de serviço
        private void PreencheEngeProdutoServicos(string Sessao, int CodigoEmpresa)
        {
            // Same as PreencheEngeProduto with tipo_produto = 'S' added, filled into
            // enge_produto_servicos.
            string strSql = "select produto, desc_produto||' ('||produto||')' desc_produto from v_enge_produto_cadastro" +
                            " where data_inativo is null" +
                            " and empresa = " + CodigoEmpresa +
                            " and tipo_produto = 'S' " +
                            " union all " +
                            " select null produto, '' desc_produto from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "enge_produto_servicos");
        }
        #endregion

        #region Máquina Enge
        private void PreencheEngeMaquina(string Sessao, int CodigoEmpresa)
        {
            // The company's machines, shown as descricao followed by (codigo), plus a blank row.
            string strSql = "select codigo, descricao||' ('||codigo||')' descricao from enge_maquina" +
                            " where empresa = " + CodigoEmpresa +
                            " union all " +
                            " select null codigo, '' descricao from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "enge_maquina");
        }
        #endregion

        #region Preenche Bancos
        private void PreencheBanco(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // The bank list is not filtered by company, and the caller picks the table name.
            string strSql = "select codigo, descricao from cont_banco " +
                            " union all " +
                            "select null codigo, '' descricao from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region Preenche tipo fornecedor
        private void PreencheTipoFornecedor(string Sessao, int CodigoEmpresa)
        {
            // Every supplier type plus a blank row, sorted by descricao.
            string strSql = "select codigo, descricao from cpag_tipo_fornecedor " +
                            " union all " +
                            "select null codigo, '' descricao from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "cpag_tipo_fornecedor");
        }
        #endregion

        #region Preenche modalidade fornecedor
        private void PreencheModalidadeFornecedor(string Sessao, int CodigoEmpresa)
        {
            // Every supplier modality plus a blank row, sorted by descricao.
            string strSql = "select codigo, descricao from cpag_modalidade_fornecedor " +
                            " union all " +
                            "select null codigo, '' descricao from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "cpag_modalidade_fornecedor");
        }
        #endregion

        #region Preenche coml_condicoes_pagto
        private void PreencheComlCondicoesPagto(string Sessao, int CodigoEmpresa, bool filtro)
        {
            // Filtered by company. With filtro, a -1 'Todas' row is added; otherwise a null blank
            // row.
            string strSql = "select codigo, descricao from coml_condicoes_pagto " +
                            " where empresa = " + CodigoEmpresa;

            if (filtro)
                strSql = strSql + " union all select -1 codigo, 'Todas' descricao from dual ";
            else
                strSql = strSql + " union all select null codigo, '' descricao from dual ";

            strSql += " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "coml_condicoes_pagto");
        }
        #endregion

        #region Preenche fisc_atividade_municipal
        private void PreencheFiscAtividadeMunicipal(string Sessao, int CodigoMunicipio)
        {
            try
            {
                ds.Tables["fisc_atividade_municipal"].Clear();
            }
            catch
            { }

            // Activities of one municipality plus a blank row; the table is cleared first so a new
            // municipality replaces the rows.
            string strSql = "select codigo, descricao from fisc_atividade_municipal " +
                            " where municipio = " + CodigoMunicipio +
                            " union all " +
                            "select null codigo, '' descricao from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "fisc_atividade_municipal");
        }
        #endregion

        #region Preenche cpag_veiculo
        private void PreencheCpagVeiculo(string Sessao, int CodigoEmpresa)
        {

            // The text nome_motorista||' Placa: '||placa is returned under the alias
            // nome_motorista, which the dropdown displays.
            string strSql = "select placa, nome_motorista||' Placa: '||placa nome_motorista from cpag_veiculo " +
                            " union all " +
                            "select null placa, '' nome_motorista from dual ".ToString() +
                            " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "cpag_veiculo");
        }
        #endregion

        #region preenche Tipo Representante
        private void PreencheTipoRepresentante(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // Two literal types, 'R' and 'S', plus a blank row; order by 2 sorts them by label.
            string strSql = "select 'R' codigo, 'Representante' descricao from dual " +
                            " union all " +
                            "select 'S' codigo, 'Supervisor' descricao from dual" +
                            " union all " +
                            "select null codigo, '' descricao from dual ".ToString() +
                            " order by 2 ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region preenche Tipo Comissao
        private void PreencheTipoComissao(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // Five literal commission types, 0 to 4, plus a blank row, sorted by their
            // descriptions.
            string strSql = "select 0 codigo, 'Liquidação da duplicata (Percentual)' descricao from dual " +
                            " union all select 1 codigo, 'Liquidação da duplicata (Produto)' descricao from dual" +
                            " union all select 2 codigo, 'Faturamento (Percentual)' descricao from dual" +
                            " union all select 3 codigo, 'Faturamento (Produto)' descricao from dual" +
                            " union all select 4 codigo, 'Sobre serviços' descricao from dual" +
                            " union all " +
                            "select null codigo, '' descricao from dual ".ToString() +
                            " order by 2 ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region preenche Supervisor de Vendas
        private void PreencheSupervisorVendas(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // Representatives from v_coml_repres whose tipo is 'S', plus a blank row.
            string strSql = "select codigo, nome " +
                            " from v_coml_repres " +
                            " where tipo = 'S' " +
                            " union all " +
                            "select null codigo, '' nome from dual ".ToString() +
                            " order by 2 ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region preenche Gerente de Vendas
        private void PreencheGerenteVendas(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // Representatives whose codigo appears as correntista for this company in
            // sist_correntista_empresa and whose baixa is null.
            string strSql = "select codigo, nome " +
                            " from v_coml_repres " +
                            " where codigo in (" +
                            " select correntista " +
                            " from sist_correntista_empresa " +
                            " where empresa = " + CodigoEmpresa +
                            " ) " +
                            " and baixa is null " +
                            " union all " +
                            "select null codigo, '' nome from dual ".ToString() +
                            " order by 2 ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region preenche Usuario
        private void PreencheUsuario(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // decode(nome_usuario, null, login, nome_usuario) shows the login when nome_usuario is
            // null. Only users with data_inativo null are listed.
            string strSql = "select codigo, decode(nome_usuario, null, login, nome_usuario) nome " +
                            " from sist_usuario " +
                            " where data_inativo is null" +
                            " union all " +
                            " select null codigo, '' nome from dual ".ToString() +
                            " order by 2 ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region preenche Tabela de preço
        private void PreencheTabelaPreco(string Sessao, int CodigoEmpresa, int CodigoFilial, string Tabela)
        {
            // Classe.Sessao has to be set before RetornoSelect, which runs the two single-value
            // parameter queries below on that session.
            Classe.Sessao = Sessao;
            decimal MeuAcesso = 0;
            // Parameter field 322 for this company and branch gives the branch whose price tables
            // are listed. If reading or converting it throws, the caller's branch is used instead.
            try
            {
                MeuAcesso = Convert.ToDecimal(Classe.RetornoSelect("select valor from sist_parametro_item "
                    + " where empresa = " + CodigoEmpresa + " and filial = " + CodigoFilial + " and campo = 322"));
            }
            catch { MeuAcesso = Convert.ToDecimal(CodigoFilial); }

            if (Convert.ToString(MeuAcesso).Length < 1)
                MeuAcesso = Convert.ToDecimal(CodigoFilial);

            // Parameter field 773 defaults to 1 when reading it throws. The value 1 reduces the
            // list to the single 'Tabela geral' row with code 0.
            decimal tipoAcessoTabelaPreco = 1;

            try
            {
                tipoAcessoTabelaPreco = Convert.ToDecimal(Classe.RetornoSelect("select valor from sist_parametro_item "
                  + " where empresa = " + CodigoEmpresa + " and filial = " + CodigoFilial + " and campo = 773"));
            }
            catch { tipoAcessoTabelaPreco = 1; }

            string strSql = "";

            // Example: with 773 = 2 and 322 = 5 for caller branch 1, the list shows the price
            // tables of branch 5 whose data_baixa is null. With 773 = 1, only 'Tabela geral'
            // appears.
            if (tipoAcessoTabelaPreco == 1)
                strSql = "select 0 tabela, 'Tabela geral' nome from dual " +
                        " order by 2 ";
            else
                strSql = " select tabela, nome " +
                         " from cust_produto_venda_mestre " +
                         " where empresa = " + CodigoEmpresa +
                         " and filial  = " + MeuAcesso +
                         " and data_baixa is null" +
                         " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region Preenche regiao
        private void PreencheRegiao(string Sessao, int CodigoEmpresa)
        {
            // Every region, ordered by nome, with no blank row.
            string strSql = "select regiao, nome " +
                            " from coml_regiao " +
                            " order by 2 ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "coml_regiao");
        }
        #endregion

        #region DropDown Cidade
        public C1.Win.C1TrueDBGrid.C1TrueDBDropdown DropDownCidade(string Sessao, decimal MeuEstilo, int CodigoEmpresa, System.Windows.Forms.Form Formulario)
        {
            // Shares sist_cidade with ComboCidade, in the standard 330-wide two-column layout.
            PreencheCidade(Sessao, CodigoEmpresa);

            Combo = Classe.CriaCombo(MeuEstilo);
            Formulario.Controls.Add(Combo);
            Combo.Width = 330;

            Combo.DataSource = ds.Tables["sist_cidade"];
            Cols = Combo.DisplayColumns;
            // Tamanho das colunas
            Cols[0].Width = 90;
            Cols[1].Width = 200;
            // Caption(Titulo das colunas)
            Combo.Columns["codigo"].Caption = "Código";
            Combo.Columns["descricao"].Caption = "Descrição";
            Combo.ValueMember = "codigo";
            Combo.DisplayMember = "descricao";
            Combo.ValueTranslate = true;
            Combo.ExtendRightColumn = true;

            adapter.Dispose();
            ds.Dispose();
            return Combo;
        }
        #endregion

        #region Combo de de gênero para produtos
        private void PreencheProdutoGenero(string Sessao, int CodigoEmpresa, string Tabela)
        {
            // Every product genre plus a blank row, filled into the caller's table.
            string strSql = "select codigo, descricao " +
                            " from enge_produto_genero " +
                            " union all " +
                            "select null codigo, '' descricao from dual ".ToString() +
                            " order by 2 ";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region Extipi
        private void PreencheProdutoExtipi(string Sessao, int CodigoEmpresa, string ClassifFiscal, string Tabela)
        {
            string strSql = "";
            try
            {
                ds.Tables[Tabela].Clear();
            }
            catch
            { }


            // ClassifFiscal must not be null here, because Length is read. An empty string skips
            // the table and leaves only the blank row, and quotes in the value are doubled before
            // it goes into the literal.
            if (ClassifFiscal.Length >= 1)
                strSql = "select codigo_ex codigo, descricao " +
                         " from fisc_classif_fiscal_extipi" +
                         " where classif_fiscal = '" + ClassifFiscal.Replace("'", "''") + "'" +
                         " union all " +
                         "select null codigo, '' descricao from dual ".ToString() +
                         " order by 2 ";
            else
                strSql = "select null codigo, '' descricao from dual ".ToString() +
                     " order by 2 ";

            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, Tabela);
        }
        #endregion

        #region Layout do Banco
        private void PreencheLayoutBancoPadrao(string Sessao, int CodigoBanco)
        {
            try
            {
                ds.Tables["cont_banco_layout_padrao"].Clear();
            }
            catch
            { }

            // decode maps tipo_conteudo 'N' to 'Numérico' and any other value, null included, to
            // 'Caracter'. Rows are ordered by campo, then descricao.
            string strSql = " select campo, descricao, decode(tipo_conteudo, 'N', 'Numérico', 'Caracter') tipo_conteudo, tamanho " +
                            "   from cont_banco_layout_padrao " +
                            "   where banco = " + CodigoBanco + 
                            "  order by campo, descricao";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "cont_banco_layout_padrao");
        }
        #endregion

        #region Tipo de movimento de retorno
        private void PreencheCrecTipoMovtoRetorno(string Sessao, int CodigoBanco)
        {
            try
            {
                ds.Tables["crec_tipo_movto_retorno"].Clear();
            }
            catch
            { }

            // The movement types whose cnb equals CodigoBanco, ordered by nome, with no blank row.
            string strSql = " select codigo, nome " +
                            "   from crec_tipo_movto_retorno " +
                            "   where cnb = " + CodigoBanco +
                            "  order by nome";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "crec_tipo_movto_retorno");
        }

        private void PreencheCrecTipoMovtoRetornoChaveOcorrencia(string Sessao)
        {
            try
            {
                ds.Tables["crec_tipo_movto_retorno_chave_ocorrencia"].Clear();
            }
            catch
            { }

            // lpad pads bank and code with zeros to four digits each, so cnb 1 with codigo 2 gives
            // '00010002', and lpad cuts longer values to four. The join with cont_banco supplies
            // the bank description, and rows sort by that description, then by code.
            string strSql = " select lpad(a.cnb,4,'0')||lpad(a.codigo,4,'0') chave, b.descricao desc_banco, a.codigo, a.nome " +
                            "   from crec_tipo_movto_retorno a, cont_banco b" +
                            "  where a.cnb = b.codigo " + 
                            "  order by 2,3";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "crec_tipo_movto_retorno_chave_ocorrencia");
        }
        #endregion

        #region Tabela erros robozenthi
        private void PreencheTabelaErrosRobozenthi(string Sessao)
        {
            try
            {
                ds.Tables["tabela_erros"].Clear();
            }
            catch
            { }

            // Error codes come from the atualizacao schema's tabela_erros, ordered by descricao.
            string strSql = " select codigo, descricao" +
                            "   from atualizacao.tabela_erros" +
                            "  order by descricao";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "tabela_erros");
        }
        #endregion

        #region Tipo de negócio
        private void PreencheSistTipoNegocio(string Sessao)
        {
            try
            {
                ds.Tables["sist_tipo_negocio"].Clear();
            }
            catch
            { }

            // Every business type, ordered by descricao, with no blank row.
            string strSql = " select codigo, descricao" +
                            "   from sist_tipo_negocio" +
                            "  order by descricao";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "sist_tipo_negocio");
        }
        #endregion

        #region Estado
        private void PreencheSist_estado(string Sessao)
        {
            try
            {
                ds.Tables["sist_estado"].Clear();
            }
            catch
            { }

            // Every state, ordered by descricao, with no blank row.
            string strSql = " select codigo, descricao" +
                            "   from sist_estado" +
                            "  order by descricao";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "sist_estado");
        }
        #endregion

        #region CREC_COBRANCA
        private void PreencheCrecCobranca(string Sessao)
        {
            try
            {
                ds.Tables["crec_cobranca"].Clear();
            }
            catch
            { }

            // Every cobranca, ordered by nome, into the lower-case table crec_cobranca.
            string strSql = " select codigo, nome" +
                            "   from crec_cobranca" +
                            "  order by nome";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "crec_cobranca");
        }
        #endregion

        #region CONT_CONTA_BANCO
        private void PreencheContContaBanco(string Sessao, int CodigoEmpresa, int CodigoFilial, bool contaCaixa)
        {
            try
            {
                ds.Tables["cont_conta_banco"].Clear();
            }
            catch
            { }

            // When contaCaixa is false, ' and cnb <> 0' is appended, which leaves out accounts
            // whose cnb is 0; when it is true, all accounts are listed.
            string filtroCaixa = "";
            if (!contaCaixa)
                filtroCaixa = " and cnb <> 0";

            // Only accounts of the given company and branch with data_inativo null appear, ordered
            // by nome, and no blank row is added.
            string strSql = " select codigo, nome" +
                            "   from cont_conta_banco" +
                            "  where empresa = " + CodigoEmpresa +
                            "  and filial = " + CodigoFilial +
                            "  and data_inativo is null " +
                            filtroCaixa +
                            "  order by nome";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "cont_conta_banco");

        }
        #endregion

        #region SIST_MOEDA
        private void PreencheSistMoeda(string Sessao)
        {
            try
            {
                ds.Tables["sist_moeda"].Clear();
            }
            catch
            { }
            // The sigla is returned under the alias descricao so that DropDownSistMoeda can bind
            // to descricao.
            string strSql = " select codigo, sigla descricao" +
                            "   from sist_moeda" +
                            "  order by sigla";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "sist_moeda");

        }
        #endregion

        #region CUST_PLANO_CONTAS
        private void PreencheCustPlanoContas(string Sessao, int CodigoEmpresa)
        {
            try
            {
                ds.Tables["cust_plano_contas"].Clear();
            }
            catch
            { }

            // lpad(' ', length(codigo), ' ') produces one space per character of the code, so a
            // four-character code gives a title indented by four spaces. to_char(codigo) makes the
            // sort textual, placing '10' before '2'.
            string strSql = " select codigo, lpad(' ', length(codigo), ' ') || titulo titulo " +
                            "   from cust_plano_contas " +
                            "  where empresa = " + CodigoEmpresa +
                            " order by to_char(codigo)";
            adapter = SControle.SQL_CONSULTA(Sessao, strSql);
            adapter.Fill(ds, "cust_plano_contas");
        }
        #endregion CUST_PLANO_CONTAS
        #endregion

    }
}
