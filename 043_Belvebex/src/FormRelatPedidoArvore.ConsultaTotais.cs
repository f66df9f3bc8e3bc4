/*
 * Part of the order-tree report form: it creates the twelve tab grids, queries Oracle for the
 * selected tab and puts subtotal rows on that tab's grid. InicializaFlex builds each grid through
 * CriaGrade and docks it in its panel. GetDataSource combines the filter clauses and bound
 * parameters shared by all tabs with the selected tab's query. It keeps the adapter it creates in
 * the shared adapter field, fills that tab's own DataSet and DataTable fields, and sorts the
 * table's default view. UpdateTotals then clears and rebuilds the subtotal and grand total rows of
 * the selected tab's grid through Totais and Formata, using fixed grid column numbers.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.OracleClient;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;

namespace Belvebex
{
    public partial class FormRelatPedidoArvore : Form
    {
        /// <summary>
        /// Creates the flex grids of the tabs inside their panels, as the VB edition of this form
        /// does; the designer holds only the panels.
        /// </summary>
        private void InicializaFlex()
        {
            // Layout is suspended while the twelve grids are docked into their panels, so the form
            // does not lay itself out after each one is added.
            this.SuspendLayout();
            // Each grid goes into its own field, which UpdateTotals later reads; the string given
            // is only the control's Name.
            fg = CriaGrade("fg", painelGrade);
            fgEmissao = CriaGrade("fgEmissao", painelGradeEmissao);
            fgCliente = CriaGrade("fgCliente", painelGradeCliente);
            fgCidade = CriaGrade("fgCidade", painelGradeCidade);
            fgEstado = CriaGrade("fgEstado", painelGradeEstado);
            fgMoeda = CriaGrade("fgMoeda", painelGradeMoeda);
            fgRepresentante = CriaGrade("fgRepresentante", painelGradeRepresentante);
            fgProduto = CriaGrade("fgProduto", painelGradeProdutos);
            fgCurvaProduto = CriaGrade("fgCurvaProduto", painelGradeCurvaProdutos);
            fgCurvaClientes = CriaGrade("fgCurvaClientes", painelGradeCurvaClientes);
            fgCurvaFamiliaProduto = CriaGrade("fgCurvaFamiliaProduto", painelGradeFamilia);
            fgSituacao = CriaGrade("fgSituacao", painelGradeSituacao);
            // Passing false resumes layout logic without forcing an immediate layout pass for the
            // pending changes.
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Makes one grid with the shared look, docks it to fill the given panel and returns it;
        /// the caller keeps the reference in a field, while the panel only lists it among its
        /// controls.
        /// </summary>
        private static C1FlexGrid CriaGrade(string nome, Control painel)
        {
            C1FlexGrid grade = new C1FlexGrid();
            ((ISupportInitialize)grade).BeginInit();
            grade.BackColor = System.Drawing.SystemColors.Window;
            grade.ColumnInfo = "10,1,0,0,0,75,Columns:";
            grade.Name = nome;
            // The style string is tab-separated, one style per entry: fixed cells, highlight,
            // search, frozen, empty area, the GrandTotal style and Subtotal0 to Subtotal5, which
            // covers the subtotal levels 0 to 5.
            grade.Styles = new CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}\tHighlight{BackColor:Highlight;ForeColor:HighlightText;}\tSearch{BackColor:Highlight;ForeColor:HighlightText;}\tFrozen{BackColor:Beige;}\tEmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}\tGrandTotal{BackColor:Black;ForeColor:White;}\tSubtotal0{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal1{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal2{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal3{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal4{BackColor:ControlDarkDark;ForeColor:Black;}\tSubtotal5{BackColor:ControlDarkDark;ForeColor:Black;}\t");
            // Fill makes the grid take the whole panel and follow its resizing.
            grade.Dock = DockStyle.Fill;
            grade.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue;
            // The grid joins the panel inside the BeginInit/EndInit pair, so its settings are
            // applied together when EndInit runs.
            painel.Controls.Add(grade);
            ((ISupportInitialize)grade).EndInit();
            // Returned after EndInit, so the caller gets a fully initialised grid.
            return grade;
        }

        /// <summary>
        /// Builds the query of the selected tab with the common filters, fills that tab's own
        /// DataSet and returns its table. Each query gives the columns its MontaPlanilha captions
        /// read, in that order; the filters use the aliases a (order), c (customer) and g (city).
        /// </summary>
        private DataTable GetDataSource()
        {
            // The connection only goes to the command below; a closed connection is opened by the
            // adapter's Fill and closed again afterwards.
            OracleConnection conexao = Classe.ConexaoBanco();
            // Each clause starts with " and", so the filter can follow any where clause; an empty
            // filter leaves the query unfiltered.
            string filtro = "";
            // Collects the bound values that match the placeholders written into filtro; the two
            // date parameters are added last, after the query is chosen.
            List<OracleParameter> parametros = new List<OracleParameter>();

            // -1 is the "all" entry of each combo; branch and representative compare as numbers,
            // the other combos as text.
            if (Convert.ToInt32(cbFilial.SelectedValue) != -1)
            {
                filtro += " and a.filial = :filial";
                parametros.Add(new OracleParameter("filial", cbFilial.SelectedValue.ToString()));
            }
            // Same rule as the branch: a numeric -1 adds no clause and no parameter.
            if (Convert.ToInt32(cbRepres.SelectedValue) != -1)
            {
                filtro += " and a.repres = :repres";
                parametros.Add(new OracleParameter("repres", cbRepres.SelectedValue.ToString()));
            }
            if (Convert.ToString(cbTipoPedido.SelectedValue) != "-1")
            {
                filtro += " and a.tipo_venda = :tipo_venda";
                parametros.Add(new OracleParameter("tipo_venda", cbTipoPedido.SelectedValue.ToString()));
            }
            if (Convert.ToString(cbCliente.SelectedValue) != "-1")
            {
                filtro += " and a.cliente = :cliente";
                parametros.Add(new OracleParameter("cliente", cbCliente.SelectedValue.ToString()));
            }
            // Status has three cases: -1 adds nothing, NC excludes cancelled orders, and any other
            // value must match exactly.
            if (Convert.ToString(cbSituacao.SelectedValue) != "-1")
            {
                // "NC" binds no parameter: every status but 1 (cancelled).
                if (Convert.ToString(cbSituacao.SelectedValue) == "NC")
                {
                    filtro += " and a.situacao <> 1";
                }
                else
                {
                    filtro += " and a.situacao = :situacao";
                    parametros.Add(new OracleParameter("situacao", cbSituacao.SelectedValue.ToString()));
                }
            }
            // City and state filter through the customer (c) and its city (g), not through the
            // order.
            if (Convert.ToString(cbCidade.SelectedValue) != "-1")
            {
                filtro += " and c.cidade = :cidade";
                parametros.Add(new OracleParameter("cidade", cbCidade.SelectedValue.ToString()));
            }
            // The state is matched on the city's state code, so it needs the join of g that every
            // query makes.
            if (Convert.ToString(cbUFCliente.SelectedValue) != "-1")
            {
                filtro += " and g.estado = :estado";
                parametros.Add(new OracleParameter("estado", cbUFCliente.SelectedValue.ToString()));
            }
            // A company group keeps orders whose company is listed in the group's items for the
            // current _empresa and _filial on the order's own branch.
            if (Convert.ToString(cbGrupoEmpresas.SelectedValue) != "-1")
            {
                filtro += " and a.empresa in ( select x.empresa " +
                            " from sist_grupo_empresa_item x " +
                            " where x.grupo_empresa = :grupo_empresa1" +
                            " and x.empresa1 = " + _empresa +
                            " and x.filial1 = " + _filial +
                            " and x.filial = a.filial)";
                // The second subquery also requires the order's branch to appear among that
                // group's items.
                filtro += " and a.filial in ( select y.filial " +
                            " from sist_grupo_empresa_item y " +
                            " where y.grupo_empresa = :grupo_empresa2" +
                            " and y.empresa1 = " + _empresa +
                            " and y.filial1 = " + _filial + ")";
                // Both placeholders get the same group value, one for each subquery.
                parametros.Add(new OracleParameter("grupo_empresa1", cbGrupoEmpresas.SelectedValue.ToString()));
                parametros.Add(new OracleParameter("grupo_empresa2", cbGrupoEmpresas.SelectedValue.ToString()));
            }

            // Expressions the queries share: an item's sale, cost and weight, the order's status.
            const string venda = "(((100 - a.perc_desconto) / 100) * b.valor_item)";
            // Example: with perc_desconto 10 and valor_item 200, venda is 0.9 * 200 = 180; with
            // valor_custo 12 and qtde 10, custo is 120.
            const string custo = "(b.valor_custo * b.qtde)";
            // Codes 0, 1, 2, 5 and 7 get names; any other code shows as "Situação " followed by
            // the number, e.g. "Situação 3".
            const string situacao = "decode(a.situacao,0,'Em aberto',1,'Cancelado',2,'Finalizado',5,'Pendente',7,'Parcial','Situação '||a.situacao)";
            // The trade name when there is one, else the legal name, followed by the customer code
            // in parentheses.
            const string cliente = "decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')'";
            // Order, customer, representative, city and state with no items table, so the queries
            // built on it give one row per order; the text ends inside the where clause, so
            // whatever follows begins with " and".
            const string tabelasPedido = " from coml_pedido a, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h " +
                                         " where a.cliente = c.codigo and a.repres = d.codigo and c.cidade = g.codigo and g.estado = h.codigo ";
            // Item sums of an order, for the tabs with one row per order.
            const string ipiPedido = "nvl((select sum(x.valor_ipi) from coml_pedido_itens x where x.empresa = a.empresa and x.filial = a.filial and x.pedido = a.pedido), 0)";
            // Correlated to each order; nvl turns an order with no matching items into 0 instead
            // of null.
            const string pontosPedido = "nvl((select sum(x.qtde * y.pontos) from coml_pedido_itens x, enge_produto y where x.empresa = a.empresa and x.filial = a.filial and x.pedido = a.pedido and y.empresa = x.empresa and y.produto = x.produto), 0)";
            // Built by exactly one of the branches below, chosen by the selected tab.
            string sql = "";

            // One row per order item, grouped in the view by representative, month, customer and
            // order.
            if (GuiaPedidos.IsSelected)
            {
                // Fill adds rows to an existing table, so clearing first keeps a new search from
                // stacking onto the previous one.
                ds.Clear();
                dt.Clear();
                // With the numbers above, margem is trunc((180 / 120 - 1) * 100, 2) = 50, markup
                // is 1.5 and perc_lucro is (180 - 120) / 180 * 100 = 33.33. valor_frete spreads
                // the order's freight by item value, so a freight of 50 over items summing 500
                // gives a 200 item 20. The decode guards skip the division when cost or item value
                // is 0.
                sql = "select '' vazio, " +
                        " 'Representante: '||d.nome nome_repres, " +
                        " to_char(a.emissao,'yyyy/mm') mes_ano, " +
                        " 'Cliente: '||decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_cliente, " +
                        " 'Pedido: '||a.pedido||' emitido em: '||a.emissao||' Tipo do pedido: '||decode(a.tipo_venda,'O','ORÇAMENTO','P','VENDA','B','BONIFICADO', 'T', 'TROCA EM GARANTIA', 'C','CONSIGNADO') pedido, " +
                        " b.produto, " +
                        " b.descricao, " +
                        " b.qtde, " +
                        " b.valor_origem valor_bruto, " +
                        " b.valor_item, " +
                        " ((b.valor_item * (a.perc_desconto / 100)) + (b.valor_desconto)) valor_desconto, " +
                        venda + " valor_venda, " +
                        custo + " valor_custo, " +
                        " trunc(decode(b.valor_custo, 0, 0, ((" + venda + " / " + custo + "-1) * 100)),2) margem, " +
                        " b.valor_origem - (b.valor_origem * (a.perc_desconto / 100) + b.valor_desconto) percent, " +
                        " a.emissao data_emissao, " +
                        " nvl(b.perc_comissao, 0) perc_comissao_fat, " +
                        " round(" + venda + " * nvl(b.perc_comissao, 0) / 100, 2) comissao_fat, " +
                        " nvl(b.perc_comissao_2, 0) perc_comissao_liq, " +
                        " round(" + venda + " * nvl(b.perc_comissao_2, 0) / 100, 2) comissao_liq, " +
                        " (select p.descricao from coml_condicoes_pagto p where p.empresa = a.empresa and p.codigo = a.condicao_pagto) forma_pagamento, " +
                        " c.prazo_pagto prazos, " +
                        " a.pedido_internet, " +
                        " e.largura, " +
                        " e.comprimento, " +
                        " '' furacao, " +
                        " b.qtde * nvl(e.peso_bruto, 0) peso_bruto, " +
                        " b.qtde * nvl(e.peso_liquido, 0) peso_liquido, " +
                        " " + venda + " - " + custo + " lucro, " +
                        " trunc(decode(b.valor_item, 0, 0, (" + venda + " - " + custo + ") / " + venda + " * 100), 2) perc_lucro, " +
                        " trunc(decode(b.valor_custo, 0, 0, " + venda + " / " + custo + "), 2) markup, " +
                        " 0 devolucoes, " +
                        " " + venda + " + nvl(b.valor_ipi, 0) valor_prev_nota, " +
                        " round(nvl(a.valor_frete, 0) * b.valor_item / (select sum(x.valor_item) from coml_pedido_itens x where x.empresa = b.empresa and x.filial = b.filial and x.pedido = b.pedido), 2) valor_frete " +
                        " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h " +
                        " where a.empresa = " + _empresa +
                        " and a.empresa = b.empresa " +
                        " and a.filial = b.filial " +
                        " and a.pedido = b.pedido " +
                        " and a.cliente = c.codigo " +
                        " and a.repres = d.codigo " +
                        " and c.cidade = g.codigo " +
                        " and g.estado = h.codigo " +
                        " and b.empresa = e.empresa " +
                        " and b.produto = e.produto " +
                        " and trunc(a.emissao) between :data_inicial and :data_final " +
                        filtro +
                        " order by 2,3,4, a.emissao, b.descricao";
            }
            else if (GuiaPedidosEmissao.IsSelected)
            {
                // One row per order: the item sums come from the group by, and the constant 1 in
                // qtde lets a summed qtde count orders.
                dsEmissao.Clear();
                dtEmissao.Clear();
                // Both the label and a.emissao are aliased data_emissao: the table names the
                // second one data_emissao1, and the view's sort orders by that date.
                sql = "select '' vazio, 'Emissão: '||trunc(a.emissao) data_emissao, a.pedido, a.pedido_cliente, " +
                        cliente + " nome_cliente, " +
                        " d.nome||' ('||a.repres||')' nome_repres, " +
                        situacao + " situacao, " +
                        " a.valor valor_venda, " +
                        " 1 qtde, " +
                        " a.emissao data_emissao, " +
                        " sum(b.valor_ipi) valor_ipi, " +
                        " 0 valor_icms_sub, " +
                        " a.valor + sum(b.valor_ipi) valor_prev_nota, " +
                        " sum(b.qtde * nvl(e.peso_bruto, 0)) peso_bruto, " +
                        " (select t.descricao from coml_tipo_cliente t where t.codigo = c.tipo_cliente) segmento, " +
                        " a.pedido_internet, " +
                        " nvl(a.valor_frete, 0) valor_frete, " +
                        " sum((b.valor_item * (a.perc_desconto / 100)) + b.valor_desconto) valor_desconto, " +
                        " 0 devolucoes, " +
                        " sum(" + custo + ") valor_custo, " +
                        " trunc(decode(sum(" + custo + "), 0, 0, (sum(" + venda + ") / sum(" + custo + ") - 1) * 100), 2) margem " +
                        " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h " +
                        " where a.empresa = " + _empresa +
                        " and a.empresa = b.empresa and a.filial = b.filial and a.pedido = b.pedido " +
                        " and b.empresa = e.empresa and b.produto = e.produto " +
                        " and a.cliente = c.codigo " +
                        " and a.repres = d.codigo " +
                        " and c.cidade = g.codigo " +
                        " and g.estado = h.codigo " +
                        " and trunc(a.emissao) between :data_inicial and :data_final " +
                        filtro +
                        " group by a.empresa, a.filial, a.pedido, a.pedido_cliente, a.cliente, c.nome_fantasia, c.nome, c.tipo_cliente, " +
                        " d.nome, a.repres, a.situacao, a.valor, a.emissao, a.perc_desconto, a.pedido_internet, a.valor_frete " +
                        " order by a.emissao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)";
            }
            else if (GuiaPedidosCliente.IsSelected)
            {
                // Also one row per order, with no item join; the item points come from the
                // pontosPedido subquery.
                dsPedidoCliente.Clear();
                dtPedidoCliente.Clear();
                // The customer label is the column right after vazio, and the later order by sorts
                // on it first.
                sql = "select '' vazio, " + cliente + " nome_cliente, " +
                        " trunc(a.emissao) data_emissao, a.pedido, a.pedido_cliente, " +
                        " d.nome||' ('||a.repres||')' nome_repres, " +
                        situacao + " situacao, " +
                        " a.valor valor_venda, " +
                        " 1 qtde, " +
                        " (select p.descricao from coml_condicoes_pagto p where p.empresa = a.empresa and p.codigo = a.condicao_pagto) forma_pagamento, " +
                        " c.prazo_pagto prazos, " +
                        pontosPedido + " pontos, " +
                        " a.pedido_internet " +
                        tabelasPedido +
                        " and a.empresa = " + _empresa +
                        " and trunc(a.emissao) between :data_inicial and :data_final " +
                        filtro +
                        " order by decode(c.nome_fantasia, null, c.nome, c.nome_fantasia), a.emissao ";
            }
            else if (GuiaPedidosCidade.IsSelected || GuiaPedidosEstado.IsSelected || GuiaPedidosRepresentante.IsSelected)
            {
                // City, state and representative: the group, then the same order columns.
                string grupo = GuiaPedidosCidade.IsSelected ? "g.descricao nome_cidade" : GuiaPedidosEstado.IsSelected ? "h.descricao nome_estado" : "d.nome||' ('||a.repres||')' grupo_repres";
                // Column 2 is the tab's group expression, which the order by 2 below sorts on
                // first.
                sql = "select '' vazio, " + grupo + ", " +
                        cliente + " nome_cliente, " +
                        " trunc(a.emissao) data_emissao, a.pedido, a.pedido_cliente, " +
                        " d.nome||' ('||a.repres||')' nome_repres, " +
                        situacao + " situacao, " +
                        " a.valor valor_venda, " +
                        " 1 qtde ";
                // Each tab clears its own DataSet and appends its own trailing columns; the state
                // tab adds none.
                if (GuiaPedidosCidade.IsSelected)
                {
                    dsCidade.Clear();
                    dtCidade.Clear();
                    // The city tab adds only the internet order column.
                    sql += ", a.pedido_internet ";
                }
                else if (GuiaPedidosEstado.IsSelected)
                {
                    dsEstado.Clear();
                    dtEstado.Clear();
                }
                else
                {
                    dsRepresentante.Clear();
                    dtRepresentante.Clear();
                    // Only the representative tab gets points, the expected invoice value (order
                    // value plus the items' IPI from ipiPedido), freight, sale type and an empty
                    // pedido_gerado column.
                    sql += ", " + pontosPedido + " pontos, " +
                           " a.valor + " + ipiPedido + " valor_prev_nota, " +
                           " nvl(a.valor_frete, 0) valor_frete, " +
                           " decode(a.tipo_venda,'O','ORÇAMENTO','P','VENDA','B','BONIFICADO', 'T', 'TROCA EM GARANTIA', 'C','CONSIGNADO') tipo, " +
                           " '' pedido_gerado ";
                }
                // Shared tail: the order tables, company, dates and filters, sorted by group,
                // customer and issue date.
                sql += tabelasPedido +
                        " and a.empresa = " + _empresa +
                        " and trunc(a.emissao) between :data_inicial and :data_final " +
                        filtro +
                        " order by 2, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia), a.emissao ";
            }
            else if (GuiaPedidosSituacao.IsSelected)
            {
                // Status tab: the status label comes second, so order by 2 sorts by it before
                // issue date and customer.
                dsSituacao.Clear();
                dtSituacao.Clear();
                sql = "select '' vazio, " + situacao + " situacao, " +
                        " trunc(a.emissao) data_emissao, " + cliente + " nome_cliente, " +
                        " a.pedido, a.pedido_cliente, " +
                        " d.nome||' ('||a.repres||')' nome_repres, " +
                        " a.valor valor_venda, " +
                        " 1 qtde " +
                        tabelasPedido +
                        " and a.empresa = " + _empresa +
                        " and trunc(a.emissao) between :data_inicial and :data_final " +
                        filtro +
                        " order by 2, a.emissao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) ";
            }
            else if (GuiaPedidosMoeda.IsSelected)
            {
                // The group by gives one row per order and product family, summing that family's
                // item sales and quantities; order by 11 is desc_familia_produto, the eleventh
                // column.
                dsMoeda.Clear();
                dtMoeda.Clear();
                // The orders hold no currency: one group, in the local currency.
                sql = "select '' vazio, '' moeda, trunc(a.emissao) data_emissao, c.nome||' ('||a.cliente||')' razao_social, " +
                        " a.pedido, a.pedido_cliente, " +
                        " d.nome||' ('||a.repres||')' nome_repres, " +
                        " sum(" + venda + ") valor_venda, " +
                        " sum(b.qtde) qtde, " +
                        " 0 valor_moeda, " +
                        " decode(f.nome, null, ' Sem família', f.nome||' ('||e.familia_produto||')') desc_familia_produto, " +
                        " c.nome_fantasia " +
                        " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, admm_familia_produto f, sist_cidade g, sist_estado h " +
                        " where a.empresa = " + _empresa +
                        " and a.empresa = b.empresa and a.filial = b.filial and a.pedido = b.pedido " +
                        " and a.cliente = c.codigo and a.repres = d.codigo and c.cidade = g.codigo and g.estado = h.codigo " +
                        " and b.empresa = e.empresa and b.produto = e.produto " +
                        " and e.empresa = f.empresa(+) and e.familia_produto = f.codigo(+) " +
                        " and trunc(a.emissao) between :data_inicial and :data_final " +
                        filtro +
                        " group by a.emissao, c.nome, a.cliente, a.pedido, a.pedido_cliente, d.nome, a.repres, f.nome, e.familia_produto, c.nome_fantasia " +
                        " order by a.emissao, c.nome, a.pedido, 11 ";
            }
            else if (GuiaProdutos.IsSelected)
            {
                // One row per order item, as on the orders tab, but led by product so the view
                // groups product, representative, month, customer and order.
                dsProduto.Clear();
                dtProduto.Clear();
                // venda_unitario divides the discounted sale by qtde, with 0 guarded: a sale of
                // 180 over 10 units gives 18.00. pontos is the product's points times quantity.
                sql = "select '' vazio, " +
                         " 'Produto: '||e.desc_produto||' ('||b.produto||')' desc_produto, " +
                         " 'Representante: '||d.nome nome_repres, " +
                         " to_char(a.emissao,'yyyy/mm') mes_ano, " +
                         " 'Cliente: '||decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_cliente, " +
                         " 'Pedido: '||a.pedido||' emitido em: '||a.emissao||' Tipo do pedido: '||decode(a.tipo_venda,'O','ORÇAMENTO','P','VENDA','B','BONIFICADO', 'T', 'TROCA EM GARANTIA', 'C','CONSIGNADO') pedido, " +
                         " b.qtde qtde,  " +
                         " b.valor_origem valor_bruto, " +
                         " ((b.valor_item * (a.perc_desconto / 100)) + (b.valor_desconto)) valor_desconto, " +
                         venda + " valor_venda, " +
                         custo + " valor_custo, " +
                         " trunc(decode(b.valor_custo, 0, 0, ((" + venda + " / " + custo + "-1) * 100)),2) margem, " +
                         " b.valor_origem - (b.valor_origem * (a.perc_desconto / 100) + b.valor_desconto) percent, " +
                         " nvl(b.valor_ipi, 0) valor_ipi, " +
                         " 0 valor_icms_sub, " +
                         " " + venda + " + nvl(b.valor_ipi, 0) valor_prev_nota, " +
                         " b.qtde * nvl(e.peso_bruto, 0) peso_bruto, " +
                         " b.qtde * nvl(e.pontos, 0) pontos, " +
                         " round(decode(b.qtde, 0, 0, " + venda + " / b.qtde), 2) venda_unitario, " +
                         " b.valor_custo custo_unitario, " +
                         " c.tabela_preco " +
                         " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h " +
                         " where a.empresa = " + _empresa +
                         " and a.empresa = b.empresa " +
                         " and a.filial = b.filial " +
                         " and a.pedido = b.pedido " +
                         " and a.cliente = c.codigo " +
                         " and a.repres = d.codigo " +
                         " and c.cidade = g.codigo " +
                         " and g.estado = h.codigo " +
                         " and b.empresa = e.empresa " +
                         " and b.produto = e.produto " + filtro +
                         " and trunc(a.emissao) between :data_inicial and :data_final " +
                         " order by e.desc_produto, to_char(a.emissao,'yyyy/mm') ";
            }
            else if (GuiaCurvaProdutos.IsSelected || GuiaCurvaABCCliente.IsSelected || GuiaAnaliseFamilia.IsSelected)
            {
                // The curves: first and last sale and the sums of the products, customers or
                // families, with the columns each tab adds.
                const string somas = " min(trunc(a.emissao)) primeira_venda, " +
                         " max(trunc(a.emissao)) ultima_venda, " +
                         " sum(b.qtde) qtde, " +
                         " sum(b.valor_origem) valor_bruto, " +
                         " sum(((b.valor_item * (a.perc_desconto / 100)) + (b.valor_desconto))) valor_desconto, " +
                         " sum(" + venda + ") valor_venda, " +
                         " sum(" + custo + ") valor_custo, " +
                         " trunc(decode(sum(b.valor_custo), 0, 0,(sum(" + venda + ") / sum(" + custo + ") -1) * 100),2) margem ";
                // Weight of the group, reused as the divisor of valor_kg.
                const string peso = "sum(b.qtde * nvl(e.peso_bruto, 0))";
                // Each curve tab sets its leading key columns, extra columns, group by and order
                // by; somas always sits between the key and the extras.
                string chave, extras, grupo, ordem;
                if (GuiaCurvaProdutos.IsSelected)
                {
                    dsCurvaProduto.Clear();
                    dtCurvaProduto.Clear();
                    chave = "e.desc_produto||' ('||b.produto||')' desc_produto, ";
                    // valor_kg is sale per kilo, 0 when the weight is 0: a sale of 900 over 300 kg
                    // gives 3.00. registros counts the item rows of the group.
                    extras = ", sum(b.qtde * nvl(e.m3, 0)) cubagem, e.cor, count(*) registros, " + peso + " peso, " +
                             " round(decode(" + peso + ", 0, 0, sum(" + venda + ") / " + peso + "), 2) valor_kg ";
                    // e.cor is in the group by so that it can be selected beside the sums.
                    grupo = " group by e.desc_produto||' ('||b.produto||')', e.cor ";
                    // Counting from the single key column, somas puts valor_venda seventh: largest
                    // sale first, with ties broken by product name.
                    ordem = " order by 7 desc, 1 ";
                }
                else if (GuiaCurvaABCCliente.IsSelected)
                {
                    dsCurvaClientes.Clear();
                    dtCurvaClientes.Clear();
                    // The customer key is again a single column, so column 7 is still valor_venda.
                    chave = "decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||c.codigo||')' nome_cliente, ";
                    extras = ", (select t.descricao from coml_tipo_cliente t where t.codigo = c.tipo_cliente) segmento, " +
                             " sum(b.qtde * nvl(e.m3, 0)) cubagem, g.descricao cidade, c.fone, c.e_mail ";
                    // Segment, city, phone and e-mail are grouped on so that they can be shown
                    // beside the sums.
                    grupo = " group by decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||c.codigo||')', c.tipo_cliente, g.descricao, c.fone, c.e_mail ";
                    ordem = " order by 7 desc, 1 ";
                }
                else
                {
                    dsCurvaFamiliaProduto.Clear();
                    dtCurvaFamiliaProduto.Clear();
                    // The outer joins keep products with no family; the leading space of
                    // ' Sem família' sorts that group first.
                    chave = "'' vazio, decode(f.nome,null,' Sem família', f.nome||' ('||e.familia_produto||')') desc_familia_produto, e.desc_produto||' ('||b.produto||')' desc_produto, ";
                    // Gross and net weight totals, with valor_kg computed on the gross weight.
                    extras = ", " + peso + " peso_bruto, sum(b.qtde * nvl(e.peso_liquido, 0)) peso_liquido, " +
                             " round(decode(" + peso + ", 0, 0, sum(" + venda + ") / " + peso + "), 2) valor_kg ";
                    grupo = " group by f.nome, e.familia_produto, e.desc_produto||' ('||b.produto||')' ";
                    // The leading vazio shifts the columns by one, so 2 and 3 are family and
                    // product.
                    ordem = " order by 2,3 ";
                }
                // The family table f is outer-joined with (+) in every curve, though only the
                // family tab reads it; a product with no family gets null f columns instead of
                // being dropped.
                sql = "select " + chave + somas + extras +
                         " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, admm_familia_produto f, sist_cidade g, sist_estado h " +
                         " where a.empresa = " + _empresa +
                         " and a.empresa = b.empresa " +
                         " and a.filial = b.filial " +
                         " and a.pedido = b.pedido " +
                         " and a.cliente = c.codigo " +
                         " and a.repres = d.codigo " +
                         " and c.cidade = g.codigo " +
                         " and g.estado = h.codigo " +
                         " and b.empresa = e.empresa " +
                         " and b.produto = e.produto " +
                         " and e.empresa = f.empresa(+) " +
                         " and e.familia_produto = f.codigo(+) " + filtro +
                         " and trunc(a.emissao) between :data_inicial and :data_final " +
                         grupo + ordem;
            }

            // The dates go as the pickers' text.
            parametros.Add(new OracleParameter("data_inicial", data_inicial.Text));
            // Bound as strings, the dates are converted by Oracle's implicit conversion; because
            // trunc drops the time of a.emissao, between keeps every order of the final day.
            parametros.Add(new OracleParameter("data_final", data_final.Text));

            // The placeholders bind by name, so the order of the list does not have to match the
            // text.
            OracleCommand comando = new OracleCommand(sql, conexao);
            comando.CommandType = CommandType.Text;
            foreach (OracleParameter parametro in parametros)
                comando.Parameters.Add(parametro);
            // A new adapter for each call is stored in the shared field that the local Preenche
            // fills through.
            adapter = new OracleDataAdapter();
            adapter.SelectCommand = comando;

            // Following the same tab tests as the query chain, each branch fills that tab's
            // DataSet and also stores the result in the tab's DataTable field.
            if (GuiaPedidos.IsSelected)
                return dt = Preenche(ds, "PEDIDOS", "nome_repres, mes_ano, nome_cliente, data_emissao, pedido, descricao");
            if (GuiaPedidosEmissao.IsSelected)
                return dtEmissao = Preenche(dsEmissao, "PEDIDOSEMISSAO", "data_emissao1, nome_cliente");
            if (GuiaPedidosCliente.IsSelected)
                return dtPedidoCliente = Preenche(dsPedidoCliente, "PEDIDOSCLIENTE", "nome_cliente, data_emissao ");
            if (GuiaPedidosSituacao.IsSelected)
                return dtSituacao = Preenche(dsSituacao, "PEDIDOSSITUACAO", "situacao, data_emissao, nome_cliente ");
            // The currency tab sets no view sort, so its rows stay in the query's order by.
            if (GuiaPedidosMoeda.IsSelected)
                return dtMoeda = Preenche(dsMoeda, "PEDIDOSMOEDA");
            if (GuiaPedidosCidade.IsSelected)
                return dtCidade = Preenche(dsCidade, "PEDIDOSCIDADE", "nome_cidade, nome_cliente, data_emissao ");
            if (GuiaPedidosEstado.IsSelected)
                return dtEstado = Preenche(dsEstado, "PEDIDOSESTADO", "nome_estado, nome_cliente, data_emissao ");
            if (GuiaPedidosRepresentante.IsSelected)
                return dtRepresentante = Preenche(dsRepresentante, "PEDIDOSREPRESENTANTE", "grupo_repres, nome_cliente, data_emissao ");
            if (GuiaProdutos.IsSelected)
                return dtProduto = Preenche(dsProduto, "PRODUTOS", "desc_produto, nome_repres, mes_ano, nome_cliente, pedido");
            // The curve views sort sale descending before the name, as the query does.
            if (GuiaCurvaABCCliente.IsSelected)
                return dtCurvaClientes = Preenche(dsCurvaClientes, "CURVA_CLIENTES", "valor_venda desc, nome_cliente asc");
            if (GuiaAnaliseFamilia.IsSelected)
                return dtCurvaFamiliaProduto = Preenche(dsCurvaFamiliaProduto, "CURVA_FAMILIA_PRODUTOS", "desc_familia_produto asc, desc_produto asc");
            // The product curve is the one curve not tested above, so it takes the final return.
            return dtCurvaProduto = Preenche(dsCurvaProduto, "CURVA_PRODUTOS", "valor_venda desc, desc_produto asc");

            // Fills the tab's own table from the query and sets the order its tree is built in.
            DataTable Preenche(DataSet dados, string tabela, string ordem = null)
            {
                // Fill creates the named table on first use and adds rows to it afterwards.
                adapter.Fill(dados, tabela);
                DataTable resultado = dados.Tables[tabela];
                // With no order given, the view keeps whatever sort it already had.
                if (ordem != null)
                    resultado.DefaultView.Sort = ordem;
                return resultado;
            }
        }

        /// <summary>
        /// Rebuilds the subtotal rows, money formats and grand total of the selected tab's grid
        /// only: sums of the values, averages of the rates, and each group's share of the sale.
        /// </summary>
        private void UpdateTotals()
        {
            // Also the last column that holds a grouping key of the orders and products trees.
            maxNiveis = 5;

            // Orders tab: the item rows get subtotals at four levels and then a grand total.
            if (GuiaPedidos.IsSelected)
            {
                // These are grid column numbers, so they must change if the query's columns move;
                // somas get sums, medias averages and partes the percent aggregate.
                int[] somas = { 8, 9, 10, 11, 12, 13, 18, 20, 27, 28, 29, 32, 33, 34 }, medias = { 14, 17, 19, 30, 31 }, partes = { 15 };
                // Removes the earlier subtotal rows first, so a refresh does not add a second set.
                fg.Subtotal(AggregateEnum.Clear);
                // Level n breaks on grid column n, which gives nested subtotals for columns 2 to
                // 5; "{0}" puts the group's value in the caption.
                for (int nivel = 2; nivel <= maxNiveis; nivel++)
                    Totais(fg, nivel, nivel, "{0}", somas, medias, partes);
                Formata(fg, somas, medias, partes);
                // Level 0 with group -1 adds the single "Total Geral" row over all the data.
                Totais(fg, 0, -1, "Total Geral", somas, medias, partes);
                fg.AutoSizeCols();
            }
            else if (GuiaProdutos.IsSelected)
            {
                // Products tab: the same four levels, using its own column numbers.
                int[] somas = { 7, 8, 9, 10, 11, 14, 15, 16, 17, 18 }, medias = { 12, 19, 20 }, partes = { 13 };
                fgProduto.Subtotal(AggregateEnum.Clear);
                for (int nivel = 2; nivel <= maxNiveis; nivel++)
                    Totais(fgProduto, nivel, nivel, "{0}", somas, medias, partes);
                Formata(fgProduto, somas, medias, partes);
                Totais(fgProduto, 0, -1, "Total Geral", somas, medias, partes);
                fgProduto.AutoSizeCols();
            }
            else if (GuiaAnaliseFamilia.IsSelected)
            {
                // Family tab: one subtotal level on column 2 before the grand total.
                int[] somas = { 6, 7, 8, 9, 10, 12, 13 }, medias = { 14 }, partes = { 11 };
                fgCurvaFamiliaProduto.Subtotal(AggregateEnum.Clear);
                Totais(fgCurvaFamiliaProduto, 0, 2, "{0}", somas, medias, partes);
                Formata(fgCurvaFamiliaProduto, somas, medias, partes);
                // The grand total here uses level -1, as in TotaisPorGrupo, while the orders and
                // products tabs use 0.
                Totais(fgCurvaFamiliaProduto, -1, -1, "Total Geral", somas, medias, partes);
            }
            else if (GuiaPedidosEmissao.IsSelected)
                TotaisPorGrupo(fgEmissao, new[] { 8, 9, 11, 12, 13, 14, 17, 18, 19, 20 }, new[] { 21 });
            else if (GuiaPedidosCliente.IsSelected)
                TotaisPorGrupo(fgCliente, new[] { 8, 9, 12 }, new int[0]);
            else if (GuiaPedidosSituacao.IsSelected)
                TotaisPorGrupo(fgSituacao, new[] { 8, 9 }, new int[0]);
            else if (GuiaPedidosMoeda.IsSelected)
                TotaisPorGrupo(fgMoeda, new[] { 8, 9, 10 }, new int[0]);
            else if (GuiaPedidosCidade.IsSelected)
                TotaisPorGrupo(fgCidade, new[] { 9, 10 }, new int[0]);
            else if (GuiaPedidosEstado.IsSelected)
                TotaisPorGrupo(fgEstado, new[] { 9, 10 }, new int[0]);
            else if (GuiaPedidosRepresentante.IsSelected)
                TotaisPorGrupo(fgRepresentante, new[] { 9, 10, 11, 12, 13 }, new int[0]);
            else if (GuiaCurvaABCCliente.IsSelected)
            {
                // The curves get only the grand total row; their shares are in column 9.
                int[] somas = { 4, 5, 6, 7, 8, 11 }, partes = { 9 };
                // Only the grand total is added, after the earlier subtotal rows are cleared.
                fgCurvaClientes.Subtotal(AggregateEnum.Clear);
                Formata(fgCurvaClientes, somas, new int[0], partes);
                Totais(fgCurvaClientes, 0, -1, "Total Geral", somas, new int[0], partes);
            }
            else
            {
                // Product curve: built like the customer curve, but with its own sum columns.
                int[] somas = { 4, 5, 6, 7, 8, 10, 12, 13 }, partes = { 9 };
                fgCurvaProduto.Subtotal(AggregateEnum.Clear);
                Formata(fgCurvaProduto, somas, new int[0], partes);
                Totais(fgCurvaProduto, 0, -1, "Total Geral", somas, new int[0], partes);
            }
        }

        /// <summary>One subtotal level of a tab with one group (column 2), and its grand total.</summary>
        private void TotaisPorGrupo(C1FlexGrid grade, int[] somas, int[] medias)
        {
            // Clears any previous subtotals before adding the new ones.
            grade.Subtotal(AggregateEnum.Clear);
            // Level 0 groups on column 2, which in each tab routed here holds the label that the
            // query puts right after vazio.
            Totais(grade, 0, 2, "{0}", somas, medias, new int[0]);
            Formata(grade, somas, medias, new int[0]);
            // Level -1 with group -1 adds the "Total Geral" row after the group subtotals.
            Totais(grade, -1, -1, "Total Geral", somas, medias, new int[0]);
            grade.AutoSizeCols();
        }

        /// <summary>
        /// Adds one subtotal set: for each listed column, in the order sums, averages, percents,
        /// one Subtotal call with the given level, grouping column and caption.
        /// </summary>
        private static void Totais(C1FlexGrid grade, int nivel, int grupo, string legenda, int[] somas, int[] medias, int[] partes)
        {
            // An exception from any Subtotal call ends the remaining calls of this set and is not
            // passed on; the caller's later calls still run.
            try
            {
                foreach (int coluna in somas)
                    grade.Subtotal(AggregateEnum.Sum, nivel, grupo, coluna, legenda);
                foreach (int coluna in medias)
                    grade.Subtotal(AggregateEnum.Average, nivel, grupo, coluna, legenda);
                foreach (int coluna in partes)
                    grade.Subtotal(AggregateEnum.Percent, nivel, grupo, coluna, legenda);
            }
            catch
            {
            }
        }

        /// <summary>
        /// Gives every column of every passed list the format ###,###,##0.00, so 1234567.5 shows as
        /// 1,234,567.50 with an English culture's separators.
        /// </summary>
        private static void Formata(C1FlexGrid grade, params int[][] grupos)
        {
            // The params array lets callers pass somas, medias and partes in one call, empty lists
            // included.
            foreach (int[] colunas in grupos)
                foreach (int coluna in colunas)
                    grade.Cols[coluna].Format = "###,###,##0.00";
        }
    }
}
