/*
 * Runs when the order-study form loads and builds its grids. The load handler copies the session,
 * company and branch, sets the date range to the current month and puts the company in the title.
 * It fills every filter combo box from a query that adds one "all" entry, then selects that entry
 * or a chosen default. It also wires two re-sorting handlers, sets Telerik localization, creates
 * _db and reads the user's export/print permission. MontaPlanilha and MontaPlanilhaEmissao each
 * bind a C1FlexGrid to GetDataSource, add summed subtotal nodes, caption headers by column index,
 * hide some columns and collapse the tree to a set level.
 */
using ClasseBelvebex;
using C1.Win.C1FlexGrid;
using System;
using System.Data;
using System.Data.OracleClient;
using System.Drawing;
using System.Windows.Forms;
using System.Windows.Forms.DataVisualization.Charting;
using Telerik.WinControls.UI;
using Telerik.WinControls.UI.Localization;
using WindowsFormsApplication1.UI.Translate;
using Telerik.WinControls.Localization;
using Belvebex.UI.Translate;
// Objetivo     : Efetuar Estudos de vendas a partir dos dados de pedidos dos clientes
namespace Belvebex
{
    public partial class FormRelatPedidoArvore : Form
    {

        /// <summary>
        /// Static handler that drops the static defaultInstance reference when the form closes, so
        /// that field stops pointing at the closed form.
        /// </summary>
        private static void defaultInstance_FormClosed(object sender, FormClosedEventArgs e)
        {
            defaultInstance = null;
        }

        private void FormRelatPedidoArvore_Load(object sender, EventArgs e)
          {
              // The session is copied before the first Classe.DBRetornaValor query and before
              // Classe.ConexaoString is read further down.
              Classe.Sessao = BelvebexConecta.Default.Sessao;
              // formata Data
              _empresa = BelvebexConecta.Default.CodigoEmpresa;
              _filial = BelvebexConecta.Default.CodigoFilial;
              // Moves back (day - 1) days to reach the 1st of the current month, e.g. on the 17th
              // it subtracts 16 days. The text follows the current culture's short date format.
              data_inicial.Text = (DateTime.Now.AddDays(-(DateTime.Now.Day - 1))).ToShortDateString();
              // From the 1st, adds one month and takes one day off to get the month's last day,
              // e.g. 1 Feb becomes 1 Mar and then 28 or 29 Feb.
              data_final.Text = (DateTime.Now.AddDays(-(DateTime.Now.Day - 1)).AddMonths(1).AddDays(-1)).ToShortDateString();

              // exibe a empresa/ filial no título do formulário
              string campos;
              // _empresa and _filial are joined straight into the SQL text. The query returns one
              // string shaped like fantasia(empresa/filial).
              campos = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " + _empresa + " and filial = " + _filial);
              // Appends to the designer's caption instead of replacing it.
              this.Text = Text + " - " + campos;

              string sql;

              // preenche o combobox de Filiais
              {
                  // Lists only the branches of the current company linked to the logged-in user in
                  // sist_empresa_usuario, plus a -1 row for all branches. "order by 2" sorts by
                  // label, so the sentinel lands by alphabetical order, not necessarily first.
                  sql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " + BelvebexConecta.Default.CodigoUsuario + " and b.empresa = " + _empresa + " union all select -1 codigo_empresa, 'TODAS AS FILIAIS' nome_empresa from dual  order by 2";
                  Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", sql);
                  // Numeric columns read through System.Data.OracleClient arrive as decimal, so
                  // the sentinel is written as -1M to be equal to the bound value.
                  cbFilial.SelectedValue = -1M;
              }

              // preenche o combobox de Representantes
              {
                  // Only representatives with no baixa are listed. decode shows nome_fantasia when
                  // it is filled and falls back to nome otherwise, with the code in parentheses.
                  sql = "select b.codigo,  decode(b.nome_fantasia,null,b.nome, b.nome_fantasia)||' ('||b.codigo||')' nome from v_coml_repres b  where b.baixa is null  union all  select -1 codigo, 'Todos os representantes' nome from dual  order by 2";
                  Belvebex.Default.PreencherCbo(cbRepres, "codigo", "nome", sql);
                  cbRepres.SelectedValue = -1M;
              }

              // preenche o combobox de Familia dos Produtos
              {
                  // Product families are limited to the current company. -1 stands for all
                  // families.
                  sql = "select codigo, codigo||' - '||nome nome from admm_familia_produto where empresa =  " + _empresa + "union all select -1 codigo, 'Todas as familias' nome from dual order by 2 ";
                  Belvebex.Default.PreencherCbo(cbFamiliaProduto, "codigo", "nome", sql);
                  cbFamiliaProduto.SelectedValue = -1;
              }

              // preenche o combobox de Segmento do Cliente
              {
                  sql = "select codigo, descricao||' ('||codigo||')' nome  from coml_tipo_cliente  union all select -1 codigo, 'Todos os segmentos' nome from dual  order by 2";
                  Belvebex.Default.PreencherCbo(cbSegmento, "codigo", "nome", sql);
                  cbSegmento.SelectedValue = -1M;
              }

              // preenche o combobox de Forma Pagamento
              {
                  // Fixed three-row list built from dual: 1 = Sim, 2 = Não, -1 = all. Sorting by
                  // label puts them in alphabetical order of those words.
                  sql = "select 1 codigo, 'Sim' nome from dual union all select 2 codigo, 'Não' nome from dual union all select -1 codigo, 'Todas' nome from dual order by 2 ";
                  Belvebex.Default.PreencherCbo(cbFormaPagto, "codigo", "nome", sql);
                  cbFormaPagto.SelectedValue = -1M;
              }

              // preenche o combobox de Pedido Internet
              {
                  // Same fixed yes/no/all list as the payment-form filter, with codes 1, 2 and -1.
                  sql = "select 1 codigo, 'Sim' nome from dual union all select 2 codigo, 'Não' nome from dual union all select -1 codigo, 'Todos' nome from dual order by 2 ";
                  Belvebex.Default.PreencherCbo(cbPedidoInternet, "codigo", "nome", sql);
                  cbPedidoInternet.SelectedValue = -1M;
              }

              // preenche o combobox de Moedas
              {
                  sql = "select b.codigo,  b.sigla||' '||b.descricao nome from sist_moeda b  union all  select -1 codigo, 'Todas as moedas' nome from dual  order by 2";
                  Belvebex.Default.PreencherCbo(cbMoeda, "codigo", "nome", sql);
                  cbMoeda.SelectedValue = -1M;
              }

              //preenche o combox de Representantes Externos
              {
                  sql = "select b.codigo,  decode(b.nome_fantasia,null,b.nome, b.nome_fantasia)||' ('||b.codigo||')' nome from v_coml_repres b  where b.baixa is null  union all  select -1 codigo, 'Todos os representantes' nome from dual  order by 2";
                  Belvebex.Default.PreencherCbo(cbRepresExt, "codigo", "nome", sql);
                  cbRepresExt.SelectedValue = -1M;
              }
 

              // preenche o combbobox de Situação
              {
                  // Order types use character codes, so here the "all" entry is the string '-1'.
                  // The literal rows are the whole list; nothing is read from a table.
                  sql = "select 'O' codigo, 'Orçamento' nome from dual " +
                                    " union all select 'B' codigo, 'Bonificado' nome from dual " +
                                    " union all select 'T' codigo, 'Troca em garantia' nome from dual " +
                                    " union all select 'C' codigo, 'Consignado' nome from dual " +
                                    " union all select 'P' codigo, 'Venda' nome from dual " +
                                    " union all select 'F' codigo, 'Pontos Fidelidade' nome from dual " +
                                    " union all select 'X' codigo, 'Transferência' nome from dual " +
                                    " union all select '1' codigo, 'Serviços' nome from dual " +
                                    " union all select 'D' codigo, 'Delivery' nome from dual " +
                                    " union all select '-1' codigo, 'Todos os tipos' nome from dual " +
                                    " order by 2";
                  // The default below is "P" (Venda), not the "all" entry.
                  Belvebex.Default.PreencherCbo(cbTipoPedido, "codigo", "nome", sql);
                  cbTipoPedido.SelectedValue = "P";
              }

              // preenche o combobox de Situação
              {
                  // Codes 0, 1 and 2 are left out of coml_pedido_situacao and added back as
                  // literal rows with fixed labels. The grouped codes NC, CAR, FAT and PLA and the
                  // string '-1' are added too. to_char turns every code into text so all branches
                  // of the union share one type.
                  sql = "select to_char(codigo) codigo , to_char(codigo)||' - '||to_char(nome) nome from coml_pedido_situacao " +
                      " where codigo not in (0,1,2)" +
                      " union all " +
                      " select '0' codigo, '0 - Em aberto' nome from dual " +
                      "  union all " +
                      "  select '1' codigo, '1 - Cancelado' nome from dual" +
                      "  union all " +
                      "  select '2' codigo, '2 - Faturado' nome from dual" +
                      "  union all" +
                      " select 'NC' codigo, 'Todos não cancelados' nome from dual" +
                      "  union all" +
                      " select 'CAR' codigo, 'Todos em Carteira' nome from dual" +
                      "  union all" +
                      " select 'FAT' codigo, 'Todos Faturados' nome from dual" +
                      "  union all" +
                      "  select 'PLA' codigo, 'Carteira Relatorio - 1729' nome from dual" +
                      "  union all" +
                      " select '-1' codigo, 'Todas as situações' nome from dual" +
                      " order by 2";
                  Belvebex.Default.PreencherCbo(cbSituacao, "codigo", "nome", sql);
                  // Defaults to "NC", all orders that are not cancelled.
                  cbSituacao.SelectedValue = "NC";
              }
              // preenche o combbobox de Situação
              {
                  // Customer document type filter. Here the "all" entry is '2', not '-1', so code
                  // reading this combo must treat '2' as no filter.
                  sql = "select '0' codigo, 'CPF' nome from dual " +
                        " union all select '1' codigo, 'CNPJ' nome from dual " +
                        " union all select '2' codigo, 'Todos' nome from dual " +
                        " order by 2";
                  Belvebex.Default.PreencherCbo(cbInscCliente, "codigo", "nome", sql);
                  cbInscCliente.SelectedValue = "2";
              }

              // preenche o combbobox de Grupo de Produtos
              {
                  // Product groups of the current company, with '00000000' instead of -1 as the
                  // "all" code.
                  sql = "select a.codigo codigo, a.nome||' ('||a.codigo||')' descricao " +
                        " from admm_grupo a" +
                        " where a.empresa = " + _empresa + 
                        " union all select '00000000' codigo, 'Todos' descricao from dual " +
                        " order by 2";
                  Belvebex.Default.PreencherCbo(cbGrupoProd, "codigo", "descricao", sql);
                  // The sentinel is selected as the same eight-character string used in the query.
                  cbGrupoProd.SelectedValue = "00000000";
              }


              // preenche o combbobox de Subrupo de Produtos
              {
                  // Subgroups use the same '00000000' "all" code as the group filter and are also
                  // limited to the current company.
                  sql = "select b.sub_grupo codigo, b.nome||' ('||b.sub_grupo||')' descricao " +
                        " from admm_sub_grupo b" +
                        " where b.empresa = " + _empresa + 
                        " union all select '00000000' codigo, 'Todos' descricao from dual " +
                        " order by 2";
                  Belvebex.Default.PreencherCbo(cbSubGrupoProd, "codigo", "descricao", sql);
                  cbSubGrupoProd.SelectedValue = "00000000";
              }

              // preenche o combbobox de Produtos
              {
                  // Only active products (data_inativo is null) of type 'V' or 'S' for the current
                  // company. The "all" entry is the string '-1'.
                  sql = "select produto, desc_produto||' ('||produto||')' descricao  " +
                        " from v_enge_produto_cadastro " +
                        " where data_inativo is null " +
                        " and empresa = " + _empresa + " and tipo_produto in ('V','S') union all select '-1' produto, 'Todos os produtos' descricao from dual " +
                        " order by 2";
                  Belvebex.Default.PreencherCbo(cbProduto, "produto", "descricao", sql);
                  cbProduto.SelectedValue = -1;
              }

              // preenche o combbobox de Cidades
              {
                  // Each city's label comes from f_sist_retorna_cidade, called once per row of
                  // sist_cidade.
                  sql = "select a.codigo,  f_sist_retorna_cidade(codigo) nome from sist_cidade a  union all  select -1 codigo, 'Todas as cidades' nome from dual  order by 2";
                  Belvebex.Default.PreencherCbo(cbCidade, "codigo", "nome", sql);
                  cbCidade.SelectedValue = -1M;
              }

              // preenche o combbobox de Estados
              {
                  // States are labelled as description plus the sigla in parentheses. -1 means all
                  // states.
                  sql = " select codigo, descricao||' ('||sigla||')' nome  from sist_estado  union all  select -1 codigo, 'Todos os estados' nome from dual  order by 2";
                  Belvebex.Default.PreencherCbo(cbUFCliente, "codigo", "nome", sql);
                  cbUFCliente.SelectedValue = -1M;
              }

              // preenche o combbobox de Grupo Economico
              {
                  // Economic groups are not filtered by company. -1 is the "all" entry.
                  sql = " select codigo, descricao nome  from sist_grupo_economico  union all  select -1 codigo, 'Todos os Grupos Econômicos' nome from dual  order by 2";
                  Belvebex.Default.PreencherCbo(cbGrupoEconomico, "codigo", "nome", sql);
                  cbGrupoEconomico.SelectedValue = -1M;
              }

              // preenche o combbobox de Clientes
              {
                  // Only customers with no baixa are listed. The label is the name, then the trade
                  // name (or the name again when it is null) in parentheses, then the code.
                  sql = " select codigo, nome||' ('||decode(nome_fantasia,null,nome,nome_fantasia)||') - '||codigo nome  from v_coml_cliente  where baixa is null  union all  select -1 codigo, 'Todos os clientes' nome from dual  order by 2";
                  Belvebex.Default.PreencherCbo(cbCliente, "codigo", "nome", sql);
                  cbCliente.SelectedValue = -1M;
              }

              // preenche o combbobox de Grupo Empresas
              {
                  // Company groups are the only list here filtered by both the current company and
                  // the current branch.
                  sql = "select codigo, descricao " +
                            " from sist_grupo_empresa " +
                            " where empresa = " + _empresa + 
                            " and filial = " + _filial + 
                            " union all " +
                            " select -1, 'Todos' descricao from dual " +
                            " order by 2 ";
                  Belvebex.Default.PreencherCbo(cbGrupoEmpresas, "codigo", "descricao", sql);
                  cbGrupoEmpresas.SelectedValue = -1M;
              }


              // Both grids get an AfterSort handler that sorts again with its own direction rule
              // and then recomputes that grid's totals.
              fgCurvaProduto.AfterSort += fgCurvaProduto_AfterSort;
              fgCurvaClientes.AfterSort += fgCurvaClientes_AfterSort;
              this.GuiaPedidos.Select();
              // CurrentProvider is a static setting, so this translation applies to every
              // RadGridView in the process, not only this form.
              LocalizationProvider<RadGridLocalizationProvider>.CurrentProvider = new RadGridTranslate();

              // traduz o PrintPreviewDialog
              LocalizationProvider<PrintDialogsLocalizationProvider>.CurrentProvider = new PrintPreviewTranslate();
              // _db is built after Classe.Sessao is set, from the connection string Classe builds.
              _db = new BancoDados(Classe.ConexaoString());

              string mIdentifier;
              mIdentifier = "";
              // Reads user parameter 136 with 'S' as its default. Any exception leaves the value
              // "S", so export and printing stay on when the query fails.
              try
              {
                  sql = "select F_SIST_PARAMETRO_USUARIODEF(" + BelvebexConecta.Default.CodigoUsuario + ", 136, 'S') from dual";
                  mIdentifier = Classe.DBRetornaValor(sql);
              }
              catch (Exception)
              {
                  mIdentifier = "S";
              }

              // Se o parâmetro estiver desativado, desabilita exportação e impressão
              if (mIdentifier == "N")
              {
                  BtExportarExcel_1.Enabled = false;
                  BtImprimir_1.Enabled = false;
              }
          }
     
        /// <summary>
        /// Clicking the same column again flips the direction, and a new column always starts
        /// descending. fgCurvaClientes keeps its own column and direction.
        /// </summary>
        private void fgCurvaProduto_AfterSort(object sender, SortColEventArgs e)
        {
            // On a repeat click on the same column the direction flips; a new column starts
            // descending. E.g. column 3, then 3 again, then 5 gives Descending, Ascending,
            // Descending.
            if (e.Col == _ultimaColuna)
            {
                if (order == SortFlags.Descending)
                {
                    order = SortFlags.Ascending;
                }
                else
                {
                    order = SortFlags.Descending;
                }
            }
            else
            {
                order = SortFlags.Descending;
            }
            // The column is stored before sorting so the next click can be compared with it.
            _ultimaColuna = e.Col;
            // Sorts again with the chosen direction, replacing the grid's own sort on this column.
            fgCurvaProduto.Sort(order, e.Col);
            // Totals are recomputed after the rows move.
            TotalizaLinhasCurvaProduto();
        }

        /// <summary>
        /// Starts at -1, which no real column has, so the first click always counts as a new column
        /// and sorts descending.
        /// </summary>
        private int _ultimaColunaCurvaClientes = -1;
        /// <summary>
        /// Direction kept apart from the product grid's, so sorting one grid does not change how
        /// the other toggles.
        /// </summary>
        private SortFlags _ordemCurvaClientes = SortFlags.Descending;

        /// <summary>
        /// Same toggle rule as fgCurvaProduto, with this grid's own column and direction.
        /// </summary>
        private void fgCurvaClientes_AfterSort(object sender, SortColEventArgs e)
        {
            // Same rule: the same column flips the stored direction, a new column resets it to
            // Descending.
            if (e.Col == _ultimaColunaCurvaClientes)
            {
                if (_ordemCurvaClientes == SortFlags.Descending)
                {
                    _ordemCurvaClientes = SortFlags.Ascending;
                }
                else
                {
                    _ordemCurvaClientes = SortFlags.Descending;
                }
            }
            else
            {
                _ordemCurvaClientes = SortFlags.Descending;
            }
            _ultimaColunaCurvaClientes = e.Col;
            // The sort is applied with this grid's direction, then TotalizaLinhasCurvaClientes
            // recomputes the client totals for the new row order.
            fgCurvaClientes.Sort(_ordemCurvaClientes, e.Col);
            TotalizaLinhasCurvaClientes();
        }

        private void MontaPlanilha()
        {
            this.Cursor = Cursor.Current = Cursors.AppStarting;
            // The tree and the grid are cleared before the new data source is bound.
            fg.Tree.Clear();
            fg.Clear();
            // Sorting is turned off because Subtotal puts node rows among the data rows, and
            // sorting would move them apart from their groups.
            fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes;
            fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;
            // Column 0 is made a quarter of the default column width.
            fg.Cols[0].Width = fg.Cols.DefaultSize / 4;
            fg.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete;
            fg.Tree.Column = 1;
            fg.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fg.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;
            // Grand total rows are white on black; subtotal levels 0, 1 and 2 get gold, khaki and
            // light goldenrod backgrounds with black text.
            CellStyle style = fg.Styles[CellStyleEnum.GrandTotal];
            style.BackColor = Color.Black;
            style.ForeColor = Color.White;
            style = fg.Styles[CellStyleEnum.Subtotal0];
            style.BackColor = Color.Gold;
            style.ForeColor = Color.Black;
            style = fg.Styles[CellStyleEnum.Subtotal1];
            style.BackColor = Color.Khaki;
            style.ForeColor = Color.Black;
            style = fg.Styles[CellStyleEnum.Subtotal2];
            style.BackColor = Color.LightGoldenrodYellow;
            style.ForeColor = Color.Black;
            fg.DataSource = GetDataSource();
            // The tree column is set again after binding, before Subtotal builds the summed nodes
            // on it.
            fg.Tree.Column = 1;
            fg.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fg.AllowAddNew = false;
            fg.AllowDelete = false;
            // Captions are set by column index, so they depend on the column order GetDataSource
            // returns. Columns 2 to 5 and 16 get no caption and are hidden further down.
            fg[0, 1] = "Nível";
            fg[0, 6] = "Produto";
            fg[0, 7] = "Descrição do produto";
            fg[0, 8] = "Qtde";
            fg[0, 9] = "Valor bruto";
            fg[0, 10] = "Valor item";
            fg[0, 11] = "Desconto";
            fg[0, 12] = "Valor venda";
            fg[0, 13] = "Custo";
            fg[0, 14] = "Margem (%)";
            fg[0, 15] = "% sobre total";
            fg[0, 17] = "% Comissão Fat.";
            fg[0, 18] = "Comissão Fat.";
            fg[0, 19] = "% Comissão Liq.";
            fg[0, 20] = "Comissão Liq.";
            fg[0, 21] = "Forma Pagamento";
            fg[0, 22] = "Prazos";
            fg[0, 23] = "Pedido Internet";
            fg[0, 24] = "Largura";
            fg[0, 25] = "Comprimento";
            fg[0, 26] = "Furação";
            fg[0, 27] = "Peso Bruto";
            fg[0, 28] = "Peso Liquido";
            fg[0, 29] = "Lucro";
            fg[0, 30] = "Lucro %";
            fg[0, 31] = "Markup";
            fg[0, 32] = "Devoluções";
            fg[0, 33] = "Valor Prev Nota";
            fg[0, 34] = "Valor Frete";
            // Totals are updated after the captions are set and before the color step.
            UpdateTotals();
            // mostraCores is set to false just before MostrarCores runs.
            mostraCores = false;
            MostrarCores();
            fg.Cols[5].Visible = false;
            fg.Cols[3].Visible = false;
            fg.Cols[4].Visible = false;
            fg.Cols[2].Visible = false;
            fg.Cols[16].Visible = false;

            this.Cursor = Cursor.Current = Cursors.Default;
            fg.AllowEditing = false;
            // Tree.Show(2) opens the outline down to level 2, and nivelContraido is set to that
            // same level at the end.
            fg.Tree.Show(2);
            // Column 15 (% sobre total) is given a fixed width of 80.
            fg.Cols[15].Width = 80;

            nivelContraido = 2;
        }

        private void MontaPlanilhaEmissao()
        {
            // Same busy-cursor handling as MontaPlanilha, restored to the default after the grid
            // is built.
            this.Cursor = Cursor.Current = Cursors.AppStarting;
            fgEmissao.Tree.Clear();
            fgEmissao.Clear();
            fgEmissao.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgEmissao.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes;
            fgEmissao.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell;
            // Uses the same layout as fg, but no subtotal or grand-total colors are set on this
            // grid.
            fgEmissao.Cols[0].Width = fgEmissao.Cols.DefaultSize / 4;
            fgEmissao.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.Complete;
            fgEmissao.Tree.Column = 1;
            fgEmissao.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None;
            fgEmissao.Styles.Normal.Trimming = StringTrimming.EllipsisCharacter;

            // Binds to a GetDataSource call, just as MontaPlanilha does, then builds summed
            // subtotal nodes on tree column 1.
            fgEmissao.DataSource = GetDataSource();
            fgEmissao.Tree.Column = 1;
            fgEmissao.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum);
            fgEmissao.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            fgEmissao.AllowAddNew = false;
            fgEmissao.AllowDelete = false;
            // Captions are again set by index. Column 2 gets an empty caption and column 10 keeps
            // the raw name data_emissao; both are hidden below.
            fgEmissao[0, 1] = "Nível";
            fgEmissao[0, 2] = "";
            fgEmissao[0, 3] = "Pedido";
            fgEmissao[0, 4] = "Pedido cliente";
            fgEmissao[0, 5] = "Cliente";
            fgEmissao[0, 6] = "Representante";
            fgEmissao[0, 7] = "Situação";
            fgEmissao[0, 8] = "Valor venda";
            fgEmissao[0, 9] = "Qtde";
            fgEmissao[0, 10] = "data_emissao";
            fgEmissao[0, 11] = "Valor IPI";
            fgEmissao[0, 12] = "Valor ICMS Sub";
            fgEmissao[0, 13] = "Valor Prev Nota";
            fgEmissao[0, 14] = "Peso Bruto";
            fgEmissao[0, 15] = "Segmento";
            fgEmissao[0, 16] = "Pedido Internet";
            fgEmissao[0, 17] = "Valor Frete";
            fgEmissao[0, 18] = "Valor Desconto";
            fgEmissao[0, 19] = "Devoluções";
            fgEmissao[0, 20] = "Custo";
            fgEmissao[0, 21] = "Margem";
            // Calls the same UpdateTotals and MostrarCores as MontaPlanilha, with
            // mostraCoresEmissao set to false in between.
            UpdateTotals();
            mostraCoresEmissao = false;
            MostrarCores();
            fgEmissao.Cols[2].Visible = false;
            fgEmissao.Cols[10].Visible = false;

            this.Cursor = Cursor.Current = Cursors.Default;
            fgEmissao.AllowEditing = false;
            // The emission grid opens only to level 1, and nivelContraidoEmissao records that
            // level. Column 1 is widened to 160 for the tree labels.
            fgEmissao.Tree.Show(1);
            nivelContraidoEmissao = 1;
            fgEmissao.Cols[1].Width = 160;
        }
    }

}
