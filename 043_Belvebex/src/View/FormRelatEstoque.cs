/*
 * Builds a stock report in a read-only grid. The Load handler reads the session's company and
 * branch, fills each filter combo from a query that adds sentinel rows ("000000", "-1", "-2",
 * "N"), and then creates the connection object _db. The Consultar button calls AtualizaGrid, which
 * calls FillGridCfop. FillGridCfop turns each combo selection into SQL predicates appended to one
 * fixed Oracle query, then copies every result row into the grid by column position. Load must run
 * before FillGridCfop, because _empresa and _db are set there.
 */
using System;
using System.Windows.Forms;
using System.Data.OracleClient;


namespace Belvebex.View
{
    public partial class FormRelatEstoque : Form
    {
        public ClasseBelvebex.ClasseBelvebex Classe = new ClasseBelvebex.ClasseBelvebex();

        public int CodigoEmpresa;
        public int CodigoFilial;

        public decimal MeuEstilo = 1;
        string Sessao = "";
        public string tituloConsultar = "";
        String tituloPrograma = "";

        /// <summary>
        /// Set in the Load handler from the session settings. _empresa restricts every product,
        /// location and report query, while _filial is used only for the window title.
        /// </summary>
        int _empresa = 0, _filial = 0;
        /// <summary>
        /// Created as the last step of the Load handler and read by FillGridCfop, so a query before
        /// Load has finished would find it null.
        /// </summary>
        ClasseBelvebex.BancoDados _db;

        public FormRelatEstoque()
        {
            InitializeComponent();
        }

        private void AtualizaGrid()
        {
            // DoEvents lets pending UI messages run first, and BeginUpdate/EndUpdate stop the grid
            // from repainting for each added row.
            Application.DoEvents();
            radGridCfop.BeginUpdate();
            FillGridCfop(this.radGridCfop);
            radGridCfop.EndUpdate();
        }

        public void FillGridCfop(Telerik.WinControls.UI.RadGridView gridView)
        {
            gridView.Rows.Clear();
            string filtroSql = "";
            string estoque = "-1";
            int filial, cliEmpresa;
            try
            {
                // The combo value is two 3-digit zero-padded numbers, company then branch. For
                // "001002", filial gets 1 and cliEmpresa gets 2, adding "b.filial = 2". "000000"
                // (Todas) gives 0, so no predicate is added. A null value or a parse error is
                // swallowed and leaves the filter unchanged.
                filial = int.Parse(cbFilial.SelectedValue.ToString().Substring(0, 3));
                cliEmpresa = int.Parse(cbFilial.SelectedValue.ToString().Substring(3, 3));
                if (filial != 0) filtroSql += " and (b.filial is null or b.filial = " + cliEmpresa + ")";
            }
            catch {}

            try
            {
                // "-2" filters stock type 1, or rows with no stock record, and passes 1 to
                // f_esto_qtde. Any other code except "-1" filters and passes that type. "-1", or
                // an exception here, passes -1 with no predicate.
                if (cbEstoque.SelectedValue.ToString() == "-2")
                {
                    filtroSql += " and (b.estoque is null or b.estoque = 1) ";
                    estoque = "1";
                }
                else
                {
                    if (cbEstoque.SelectedValue.ToString() != "-1")
                    {
                        filtroSql += " and b.estoque = " + cbEstoque.SelectedValue;
                        estoque = cbEstoque.SelectedValue.ToString();
                    }
                    else
                    {
                        estoque = "-1";
                    }
                }
            }
            catch {}

            if (cbLocal.SelectedValue.ToString() != "-1") 
                filtroSql += " and f.pilha = " + cbLocal.SelectedValue;

            try
            {
                // Both sides are upper-cased, so the match ignores case. Single quotes are doubled
                // so the value stays inside the literal: O'X becomes 'O''X'.
                if (cbProduto.SelectedValue.ToString() != "-1") 
                    filtroSql += " and upper(a.produto) = '" + cbProduto.SelectedValue.ToString().ToUpper().Replace("'", "''") + "'";
            }
            catch { }

            try
            {
                // Only "N" adds a predicate, hiding rows whose location quantity is zero. "S" and
                // "T" both list every row.
                if (cbEstoqueNegativo.SelectedValue.ToString() == "N") 
                    filtroSql += " and f.qtde <> 0";
            }
            catch { }

            var sql = "";

            // The select returns 16 columns in the same order as the grid's 16 columns, because
            // rows are added by position. The estoque value is inlined as the third argument of
            // f_esto_qtde. Rows are sorted by description, then by product code.
            sql = "select a.produto, a.desc_produto descricao,  a.complemento,  F_ENGE_PRODUTO_MARCA(a.empresa,a.marca) marca, e.empresa||'/'||e.filial empresa, decode(e.fantasia, null, e.razao_social, e.fantasia) desc_filial,  c.nome desc_estoque,  f.pilha,  F_DESCRICAO_PILHA(f.empresa, f.filial, f.pilha) desc_pilha,  a.unidade_uso,  f.qtde qtde_pilha,  b.qtde, f_esto_qtde(b.empresa, -1," + estoque + ", a.produto) total_em_estoque,  F_CUST_VALOR_CUSTO_CARDEX(b.empresa, b.filial, a.produto) * b.qtde valor,  F_CUST_VALOR_CUSTO_CARDEX(b.empresa, b.filial, a.produto) custo_medio, F_CUST_CUSTO_MEDIO_PRODUTO( b.empresa, b.filial, a.produto) custo_compra  from v_enge_produto_cadastro a, esto_estoque b, esto_tipo c, sist_empresa e, esto_produto_pilha f  where a.empresa = b.empresa(+)  and a.produto = b.produto(+)  and b.estoque = c.estoque(+)  and b.empresa = e.empresa(+)  and b.filial = e.filial(+)  and a.data_inativo is null  and f.empresa = a.empresa  and f.filial = b.filial  and f.produto = a.produto  and a.empresa = " + _empresa + " " + filtroSql + " order by 2, 1";

            OracleDataReader dtrLeitura = _db.DataReader(sql);
            try
            {
                while (dtrLeitura.Read())
                {
                    // The array is sized from FieldCount, so adding or reordering a selected
                    // column shifts every later grid cell.
                    object[] valores = new object[dtrLeitura.FieldCount];

                    for (int i = 0; i < dtrLeitura.FieldCount; i++)
                    {
                        valores[i] = dtrLeitura.GetValue(i);
                    }
                    gridView.Rows.Add(valores);
                }

                dtrLeitura.Dispose();
                dtrLeitura.Close();
            }
            catch (Exception ex)
            {
                // Rows read before the failure stay in the grid, so the report can be partial
                // after this message.
                MessageBox.Show("Não foi possível carregar o relatório completo: " + ex.Message);
                dtrLeitura.Dispose();
            }
        }

        private void BtConsultar_Click(object sender, EventArgs e)
        {
            AtualizaGrid();
        }

        private void FormRelatEstoque_Load(object sender, EventArgs e)
        {
            Sessao = BelvebexConecta.Default.Sessao;
            Classe.Sessao = BelvebexConecta.Default.Sessao;

            _empresa = BelvebexConecta.Default.CodigoEmpresa;
            _filial = BelvebexConecta.Default.CodigoFilial;
            // The fantasy name with company/branch, appended to the window title below.
            var emp = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial + "");
            
            tituloPrograma = Belvebex.Default.DescricaoPrograma;
            this.Text = tituloPrograma + " - " + emp;


            // lpad makes each part exactly 3 digits, which FillGridCfop slices by position. The
            // list is limited to branches linked to the current user within the session company,
            // plus the "000000" Todas row.
            var sql = "select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa,  b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a,  sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario;
            sql += " and b.empresa = " + _empresa;
            sql += " union all select '000000' codigo_empresa, 'Todas' nome_empresa from dual ";
            sql += " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", sql);
            // Each default selected after filling must match a sentinel that FillGridCfop checks,
            // or that filter changes meaning.
            cbFilial.SelectedValue = "000000";

            sql = "select produto, desc_produto from v_enge_produto_cadastro a where a.empresa = " + _empresa;
            sql += " union all select '-1' produto, 'Todos' desc_produto from dual ";
            sql += " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbProduto, "produto", "desc_produto", sql);
            cbProduto.SelectedValue = "-1";

            sql = "select estoque, nome from esto_tipo ";
            // -2 and -1 are sentinels that FillGridCfop handles specially, not real stock types.
            sql += " union all select -2 estoque, 'Produtos para venda (Estoque 1)' nome from dual ";
            sql += " union all select -1 estoque, 'Todos estoques' nome from dual ";
            sql += " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbEstoque, "estoque", "nome", sql);
            cbEstoque.SelectedValue = "-2";

            sql = "select pilha codigo, empresa||'/'||filial||' - Local '||pilha||' '||descricao nome  from esto_pilha where empresa = " + _empresa  + " union all  select -1 codigo, 'Todos' nome from dual ";
            sql += " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbLocal, "codigo", "nome", sql);
            cbLocal.SelectedValue = "-1";

            sql = "select 'S' codigo, 'Sim' descricao from dual ";
            sql += " union all select 'N' codigo, 'Não' descricao from dual ";
            sql += " union all select 'T' codigo, 'Todos' descricao  from dual ";
            sql += " order by 2 ";
            Belvebex.Default.PreencherC1Combo(cbEstoqueNegativo, "codigo", "descricao", sql);
            cbEstoqueNegativo.SelectedValue = "N";

            // Sets translated texts for the grid and print dialogs. These providers are static, so
            // they apply to every grid of these types in the process.
            Telerik.WinControls.Localization.LocalizationProvider<Telerik.WinControls.UI.Localization.RadGridLocalizationProvider>.CurrentProvider = new global::WindowsFormsApplication1.UI.Translate.RadGridTranslate();
            Telerik.WinControls.Localization.LocalizationProvider<Telerik.WinControls.UI.PrintDialogsLocalizationProvider>.CurrentProvider = new global::Belvebex.UI.Translate.PrintPreviewTranslate();


            _db = new ClasseBelvebex.BancoDados(Classe.ConexaoString());
        }

        private void c1Button1_Click(object sender, EventArgs e)
        {
            // Create Excel Export Renderer
            Telerik.WinControls.UI.Export.ExportToExcelML excelExporter = new Telerik.WinControls.UI.Export.ExportToExcelML(this.radGridCfop);
            excelExporter.ExportVisualSettings = true;
            excelExporter.SheetName = "Estoque";
            try
            {
                // If the user cancels the dialog, nothing is exported. After a successful export,
                // the file is opened with the application associated with .xls. Any exception in
                // these steps shows the permission message.
                DialogoBox.FileName = "Rel_analitico.xls";
                DialogoBox.Filter = "Arquivos de Excel |*.xls";
                if (DialogoBox.ShowDialog() == DialogResult.OK && DialogoBox.FileName.Length > 0)
                {
                    Cursor = Cursors.WaitCursor;
                    excelExporter.RunExport(DialogoBox.FileName);
                    Cursor = Cursors.Default;
                    MessageBox.Show("Planilha exportada com sucesso");
                    System.Diagnostics.Process.Start(DialogoBox.FileName);
                }
            }
            catch
            {
                MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada");
            }
        }

        private void c1Button3_Click(object sender, EventArgs e)
        {
            // Previews the rows currently shown, including any grid filtering the user has
            // applied.
            radGridCfop.PrintPreview();
        }

        private void tbProduto_TextChanged(object sender, EventArgs e)
        {
            // The typed text is assigned as the product code to select. Clearing the box leaves
            // the current selection as it is.
            if (tbProduto.TextLength > 0)
            {
                cbProduto.SelectedValue = tbProduto.Text;
            }
        }


    }
}
