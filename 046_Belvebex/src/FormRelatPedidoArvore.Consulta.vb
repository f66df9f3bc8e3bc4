Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports C1.Win.C1FlexGrid
Partial Public Class FormRelatPedidoArvore
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the query for whichever tab is selected, applies the common filters, fills that tab's
    ''' own DataSet and returns its table. Tabs that are not selected keep their last results.
    ''' </summary>
    Private Function GetDataSource() As DataTable
        ' The connection comes from Classe, whose session Load set from BelvebexConecta. It is
        ' handed to the command built below and closed again at the end of this method.
        Dim conexao As System.Data.OracleClient.OracleConnection
        conexao = Classe.ConexaoBanco

        ' Every query below appends this text after its own joins. The conditions use the aliases
        ' a (order), c (customer) and g (city), so every query has to keep those aliases. Each
        ' placeholder added here must be added together with its parameter, because the command
        ' receives exactly this list.
        Dim filtro As String = ""
        ' Parameter names are given without the colon that their placeholders carry in the SQL,
        ' e.g. "filial" for :filial. The two date parameters are appended after all the filter
        ' ones, just before the command is built.
        Dim parametros As New List(Of System.Data.OracleClient.OracleParameter)

        ' -1 in any filter combo means "no filter". The numeric combos are compared as integers
        ' and the code combos as the string "-1".
        If Convert.ToInt32(cbFilial.SelectedValue) <> -1 Then
            ' With a branch picked, e.g. code 3, the text " and a.filial = :filial" is added and
            ' "3" is bound as text. Convert.ToInt32 reads the -1D that Load stored for the "all"
            ' row as -1, so that row adds no condition.
            filtro &= " and a.filial = :filial"
            parametros.Add(New System.Data.OracleClient.OracleParameter("filial", cbFilial.SelectedValue.ToString))
        End If
        ' The partner-company and representative filters follow the branch pattern: one condition
        ' on the order alias a and one text parameter each.
        If Convert.ToInt32(cbConveniada.SelectedValue) <> -1 Then
            filtro &= " and a.conveniada = :conveniada"
            parametros.Add(New System.Data.OracleClient.OracleParameter("conveniada", cbConveniada.SelectedValue.ToString))
        End If
        If Convert.ToInt32(cbRepres.SelectedValue) <> -1 Then
            filtro &= " and a.repres = :repres"
            parametros.Add(New System.Data.OracleClient.OracleParameter("repres", cbRepres.SelectedValue.ToString))
        End If
        ' Order types are letters, so this test is on strings. Load selects "P", so the first run
        ' already limits every sheet to sales orders.
        If Convert.ToString(cbTipoPedido.SelectedValue) <> "-1" Then
            filtro &= " and a.tipo_venda = :tipo_venda"
            parametros.Add(New System.Data.OracleClient.OracleParameter("tipo_venda", cbTipoPedido.SelectedValue.ToString))
        End If
        ' cbCliente, cbCidade and cbUFCliente hold numbers but are tested as text.
        ' Convert.ToString turns the -1D stored by Load into "-1", so the "all" row is skipped
        ' just as with the integer tests above.
        If Convert.ToString(cbCliente.SelectedValue) <> "-1" Then
            filtro &= " and a.cliente = :cliente"
            parametros.Add(New System.Data.OracleClient.OracleParameter("cliente", cbCliente.SelectedValue.ToString))
        End If
        If Convert.ToString(cbSituacao.SelectedValue) <> "-1" Then
            ' "NC" is not a status code and binds no parameter. It keeps every status except 1,
            ' which the status decode labels 'Cancelado'.
            If Convert.ToString(cbSituacao.SelectedValue) = "NC" Then
                filtro &= " and a.situacao <> 1"
            Else
                ' A real status such as "5" is bound as text and compared with the order's
                ' situacao, so only orders with exactly that status remain.
                filtro &= " and a.situacao = :situacao"
                parametros.Add(New System.Data.OracleClient.OracleParameter("situacao", cbSituacao.SelectedValue.ToString))
            End If
        End If
        If Convert.ToString(cbCidade.SelectedValue) <> "-1" Then
            ' The city condition works on the customer row c, so orders are filtered by the city
            ' registered for their customer.
            filtro &= " and c.cidade = :cidade"
            parametros.Add(New System.Data.OracleClient.OracleParameter("cidade", cbCidade.SelectedValue.ToString))
        End If
        If Convert.ToString(cbUFCliente.SelectedValue) <> "-1" Then
            ' The state filter goes through the city row g. A customer counts in a state when its
            ' city's estado matches, so picking a state keeps customers of every city in it.
            filtro &= " and g.estado = :estado"
            parametros.Add(New System.Data.OracleClient.OracleParameter("estado", cbUFCliente.SelectedValue.ToString))
        End If

        If Convert.ToString(cbGrupoEmpresas.SelectedValue) <> "-1" Then
            ' Both subqueries take the group members listed for the current _empresa and _filial.
            ' The company and the branch are checked against the same group row, and each
            ' placeholder gets its own parameter with the same value.
            filtro &= " and a.empresa in ( select x.empresa " & _
                        " from sist_grupo_empresa_item x " & _
                        " where x.grupo_empresa = :grupo_empresa1" & _
                        " and x.empresa1 = " & _empresa & _
                        " and x.filial1 = " & _filial & _
                        " and x.filial = a.filial)"
            ' The first subquery ties the company to the order's own branch through x.filial =
            ' a.filial. This one only asks whether the order's branch appears anywhere in the
            ' group for the current company and branch.
            filtro &= " and a.filial in ( select y.filial " & _
                        " from sist_grupo_empresa_item y " & _
                        " where y.grupo_empresa = :grupo_empresa2" & _
                        " and y.empresa1 = " & _empresa & _
                        " and y.filial1 = " & _filial & ")"
            parametros.Add(New System.Data.OracleClient.OracleParameter("grupo_empresa1", cbGrupoEmpresas.SelectedValue.ToString))
            parametros.Add(New System.Data.OracleClient.OracleParameter("grupo_empresa2", cbGrupoEmpresas.SelectedValue.ToString))
        End If

        ' Only the branch for the selected tab assigns sql. The same tab test later chooses which
        ' DataSet Fill writes into, so a new tab needs a branch in both places.
        Dim sql As String = ""

        ' Pedidos 

        If Me.GuiaPedidos.IsSelected = True Then

            ' Fill appends rows to a table that already exists in the DataSet, so each tab's data
            ' is cleared before its query runs again. Otherwise a second run would show every row
            ' twice.
            ds.Clear()
            dt.Clear()
            ' On form load MontaPlanilha runs with GuiaPedidos selected, so this is the first
            ' query executed, with the defaults "P" and "NC". The fields map in order to grid
            ' columns 1 to 15, vazio in the outline column 1 and data_emissao in 15. Adding or
            ' moving a field shifts the captions and hidden columns that MontaPlanilha sets by
            ' index.
            sql = "select '' vazio, " & _
                    " 'Representante: '||d.nome nome_repres, " & _
                    " to_char(a.emissao,'yyyy/mm') mes_ano, " & _
                    " 'Cliente: '||decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_cliente, " & _
                    " 'Pedido: '||a.pedido||' emitido em: '||a.emissao||' Tipo do pedido: '||decode(a.tipo_venda,'O','ORÇAMENTO','P','VENDA','B','BONIFICADO', 'T', 'TROCA EM GARANTIA', 'C','CONSIGNADO') pedido, " & _
                    " b.produto, " & _
                    " b.descricao, " & _
                    " b.qtde, " & _
                    " b.valor_origem valor_bruto, " & _
                    " ((b.valor_item * (a.perc_desconto / 100)) + (b.valor_desconto)) valor_desconto, " & _
                    " (((100 - a.perc_desconto) / 100) * b.valor_item) valor_venda, " & _
                    " (b.valor_custo * b.qtde) valor_custo, " & _
                    " trunc(decode(b.valor_custo, 0, 0, (((((100 - a.perc_desconto) / 100) * b.valor_item) / (b.valor_custo * b.qtde)-1) * 100)),2) margem, " & _
                    " b.valor_origem - (b.valor_origem * (a.perc_desconto / 100) + b.valor_desconto) percent, " & _
                    " a.emissao data_emissao" & _
                    " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h " & _
                    " where a.empresa = " & _empresa & _
                    " and a.empresa = b.empresa " & _
                    " and a.filial = b.filial " & _
                    " and a.pedido = b.pedido " & _
                    " and a.cliente = c.codigo " & _
                    " and a.repres = d.codigo " & _
                    " and c.cidade = g.codigo " & _
                    " and g.estado = h.codigo " & _
                    " and trunc(a.emissao) between :data_inicial and :data_final " & _
                    filtro & _
                    " order by 2,3,4, a.emissao, b.descricao"
        ElseIf Me.GuiaPedidosEmissao.IsSelected = True Then
            ' This sheet gets one row per order. No item table is joined, a.valor gives the order
            ' total, and the constant 1 in qtde lets the grid's Sum subtotal count orders per
            ' group, e.g. a day with three orders shows qtde 3.
            dsEmissao.Clear()
            dtEmissao.Clear()
            ' Both the label and a.emissao are aliased data_emissao. When the adapter fills the
            ' table it keeps data_emissao for the label and renames the later column to
            ' data_emissao1, so the view sort at the end of this method uses data_emissao1.
            sql = "select '' vazio, 'Emissão: '||trunc(a.emissao) data_emissao, a.pedido, a.pedido_cliente, " & _
                        " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " & _
                        " d.nome||' ('||a.repres||')' nome_repres, " & _
                        " decode(a.situacao,0,'Em aberto',1,'Cancelado',2,'Finalizado',5,'Pendente',7,'Parcial','Situação '||a.situacao) situacao, " & _
                        " a.valor valor_venda, " & _
                        " 1 qtde, " & _
                        " a.emissao data_emissao " & _
                        " from coml_pedido a, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h " & _
                        " where a.empresa = " & _empresa & _
                        " and a.cliente = c.codigo " & _
                        " and a.repres = d.codigo " & _
                        " and c.cidade = g.codigo " & _
                        " and g.estado = h.codigo " & _
                        " and trunc(a.emissao) between :data_inicial and :data_final " & _
                        filtro & _
                        " group by 'Emissão: '||trunc(a.emissao), a.pedido, a.pedido_cliente, " & _
                        " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', c.nome_fantasia, c.nome, " & _
                        " d.nome||' ('||a.repres||')', " & _
                        " a.situacao, a.valor, " & _
                        " a.emissao, a.perc_desconto " & _
                        " order by a.emissao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)"

        ElseIf Me.GuiaPedidosCliente.IsSelected = True Then
            ' As in the other order-level queries, c.nome_fantasia and c.nome appear in the GROUP
            ' BY so that the ORDER BY on their decode is valid. Grouping without aggregates leaves
            ' one row per distinct order.
            dsPedidoCliente.Clear()
            dtPedidoCliente.Clear()
            ' The field order matches the MontaPlanilhaCliente captions. nome_cliente lands in
            ' column 2, which that builder hides, and emissão through qtde fill columns 3 to 9.
            sql = "select '' vazio, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " & _
                        " trunc(a.emissao) data_emissao, a.pedido, a.pedido_cliente, " & _
                        " d.nome||' ('||a.repres||')' nome_repres, " & _
                        " decode(a.situacao,0,'Em aberto',1,'Cancelado',2,'Finalizado',5,'Pendente',7,'Parcial','Situação '||a.situacao) situacao, " & _
                        " a.valor valor_venda, " & _
                        " 1 qtde " & _
                        " from coml_pedido a, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h " & _
                        " where a.empresa = " & _empresa & _
                        " and a.cliente = c.codigo " & _
                        " and a.repres = d.codigo " & _
                        " and c.cidade = g.codigo " & _
                        " and g.estado = h.codigo " & _
                        " and trunc(a.emissao) between :data_inicial and :data_final " & _
                        filtro & _
                        " group by a.pedido, a.pedido_cliente, " & _
                        " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', c.nome_fantasia, c.nome, " & _
                        " d.nome||' ('||a.repres||')', " & _
                        " a.situacao, a.valor, " & _
                        " a.emissao, a.perc_desconto " & _
                        " order by decode(c.nome_fantasia, null, c.nome, c.nome_fantasia), a.emissao "

        ElseIf Me.GuiaPedidosCidade.IsSelected = True Then
            dsCidade.Clear()
            dtCidade.Clear()
            ' Orders are grouped first by the city name g.descricao, then by customer label and
            ' date. From nome_cliente on, every field is the customer sheet's field shifted one
            ' column to the right.
            sql = "select '' vazio, g.descricao nome_cidade, " & _
            " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " & _
            " trunc(a.emissao) data_emissao, a.pedido, a.pedido_cliente, " & _
            " d.nome||' ('||a.repres||')' nome_repres, " & _
            " decode(a.situacao,0,'Em aberto',1,'Cancelado',2,'Finalizado',5,'Pendente',7,'Parcial','Situação '||a.situacao) situacao, " & _
            " a.valor valor_venda, " & _
            " 1 qtde " & _
            " from coml_pedido a, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h " & _
            " where a.empresa = " & _empresa & _
            " and a.cliente = c.codigo " & _
            " and a.repres = d.codigo " & _
            " and c.cidade = g.codigo " & _
            " and g.estado = h.codigo " & _
            " and trunc(a.emissao) between :data_inicial and :data_final " & _
            filtro & _
            " group by g.descricao, a.pedido, a.pedido_cliente, " & _
            " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', c.nome_fantasia, c.nome, " & _
            " d.nome||' ('||a.repres||')', " & _
            " a.situacao, a.valor, " & _
            " a.emissao, a.perc_desconto " & _
            " order by g.descricao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia), a.emissao "

        ElseIf Me.GuiaPedidosEstado.IsSelected = True Then
            dsEstado.Clear()
            dtEstado.Clear()
            ' This works like the city query, but the first grouping field is the state name
            ' h.descricao, reached through g.estado = h.codigo.
            sql = "select '' vazio, h.descricao nome_estado, " & _
            " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " & _
            " trunc(a.emissao) data_emissao, a.pedido, a.pedido_cliente, " & _
            " d.nome||' ('||a.repres||')' nome_repres, " & _
            " decode(a.situacao,0,'Em aberto',1,'Cancelado',2,'Finalizado',5,'Pendente',7,'Parcial','Situação '||a.situacao) situacao, " & _
            " a.valor valor_venda, " & _
            " 1 qtde " & _
            " from coml_pedido a, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h " & _
            " where a.empresa = " & _empresa & _
            " and a.cliente = c.codigo " & _
            " and a.repres = d.codigo " & _
            " and c.cidade = g.codigo " & _
            " and g.estado = h.codigo " & _
            " and trunc(a.emissao) between :data_inicial and :data_final " & _
            filtro & _
            " group by h.descricao, a.pedido, a.pedido_cliente, " & _
            " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', c.nome_fantasia, c.nome, " & _
            " d.nome||' ('||a.repres||')', " & _
            " a.situacao, a.valor, " & _
            " a.emissao, a.perc_desconto " & _
            " order by h.descricao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia), a.emissao "

        ElseIf Me.GuiaPedidosSituacao.IsSelected = True Then
            dsSituacao.Clear()
            dtSituacao.Clear()
            ' "order by 2" sorts on the situacao label, so groups come in text order: Cancelado,
            ' Em aberto, Finalizado, Parcial, Pendente, not by codes 0, 1, 2, 5, 7. An unlisted
            ' code such as 3 shows as 'Situação 3'. Fields from data_emissao on match the
            ' MontaPlanilhaSituacao captions for columns 3 to 9.
            sql = "select '' vazio," & _
                    " decode(a.situacao,0,'Em aberto',1,'Cancelado',2,'Finalizado',5,'Pendente',7,'Parcial','Situação '||a.situacao) situacao, " & _
                    " trunc(a.emissao) data_emissao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " & _
                    " a.pedido, a.pedido_cliente, " & _
                    " d.nome||' ('||a.repres||')' nome_repres, " & _
                    " a.valor valor_venda, " & _
                    " 1 qtde " & _
                    " from coml_pedido a, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h " & _
                    " where a.empresa = " & _empresa & _
                    " and a.cliente = c.codigo " & _
                    " and a.repres = d.codigo " & _
                    " and c.cidade = g.codigo " & _
                    " and g.estado = h.codigo " & _
                    " and trunc(a.emissao) between :data_inicial and :data_final " & _
                    filtro & _
                    " group by a.pedido, a.pedido_cliente, " & _
                    " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', c.nome_fantasia, c.nome, " & _
                    " d.nome||' ('||a.repres||')', " & _
                    " a.situacao, a.valor, " & _
                    " a.emissao, a.perc_desconto " & _
                    " order by 2, a.emissao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) "

            ' Produtos 

        ElseIf Me.GuiaProdutos.IsSelected = True Then
            ' The product sheet groups by product first, then representative, month and customer.
            ' It reuses the per-item fields of the orders sheet, except that produto and descricao
            ' move into the desc_produto label.
            dsProduto.Clear()
            dtProduto.Clear()

            ' Per item, take a 10% order discount, valor_item 200, item discount 5, valor_origem
            ' 200, unit cost 15 and qtde 10. Then valor_venda = 0.9 × 200 = 180, valor_desconto =
            ' 20 + 5 = 25, valor_custo = 150, margem = (180 / 150 − 1) × 100 = 20.00 and percent =
            ' 200 − (20 + 5) = 175. A zero unit cost gives margem 0 instead of dividing by zero.
            ' filtro sits before the date test here, which makes no difference because every piece
            ' starts with "and".
            sql = "select '' vazio, " & _
                     " 'Produto: '||e.desc_produto||' ('||b.produto||')' desc_produto, " & _
                     " 'Representante: '||d.nome nome_repres, " & _
                     " to_char(a.emissao,'yyyy/mm') mes_ano, " & _
                     " 'Cliente: '||decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_cliente, " & _
                     " 'Pedido: '||a.pedido||' emitido em: '||a.emissao||' Tipo do pedido: '||decode(a.tipo_venda,'O','ORÇAMENTO','P','VENDA','B','BONIFICADO', 'T', 'TROCA EM GARANTIA', 'C','CONSIGNADO') pedido, " & _
                     " b.qtde qtde,  " & _
                     " b.valor_origem valor_bruto, " & _
                     " ((b.valor_item * (a.perc_desconto / 100)) + (b.valor_desconto)) valor_desconto, " & _
                     " (((100 - a.perc_desconto) / 100) * b.valor_item) valor_venda, " & _
                     " (b.valor_custo * b.qtde) valor_custo, " & _
                     " trunc(decode(b.valor_custo, 0, 0, (((((100 - a.perc_desconto) / 100) * b.valor_item) / (b.valor_custo * b.qtde)-1) * 100)),2) margem, " & _
                     " b.valor_origem - (b.valor_origem * (a.perc_desconto / 100) + b.valor_desconto) percent " & _
                     " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_Cadastro e, sist_cidade g, sist_estado h " & _
                     " where a.empresa = " & _empresa & _
                     " and a.empresa = b.empresa " & _
                     " and a.filial = b.filial " & _
                     " and a.pedido = b.pedido " & _
                     " and a.cliente = c.codigo " & _
                     " and a.repres = d.codigo " & _
                     " and c.cidade = g.codigo " & _
                     " and g.estado = h.codigo " & _
                     " and b.empresa = e.empresa " & _
                     " and b.produto = e.produto " & filtro & _
                     " and trunc(a.emissao) between :data_inicial and :data_final " & _
                     " order by e.desc_produto, to_char(a.emissao,'yyyy/mm') "


        ElseIf Me.GuiaCurvaProdutos.IsSelected = True Then
            dsCurvaProduto.Clear()
            dtCurvaProduto.Clear()
            ' There is one row per product label and, unlike the tree queries, no vazio field.
            ' Sums run over items: sales 180 and 90 with costs 150 and 50 give valor_venda 270,
            ' valor_custo 200 and margem (270 / 200 − 1) × 100 = 35.00. The zero test is on the
            ' sum of unit costs. "order by 7 desc" puts the largest valor_venda first, with ties
            ' broken by label.
            sql = "select e.desc_produto||' ('||b.produto||')' desc_produto, " & _
                     " min(trunc(a.emissao)) primeira_venda, " & _
                     " max(trunc(a.emissao)) ultima_venda, " & _
                     " sum(b.qtde) qtde, " & _
                     " sum(b.valor_origem) valor_bruto, " & _
                     " sum(((b.valor_item * (a.perc_desconto / 100)) + (b.valor_desconto))) valor_desconto, " & _
                     " sum((((100 - a.perc_desconto) / 100) * b.valor_item)) valor_venda, " & _
                     " sum((b.valor_custo * b.qtde)) valor_custo, " & _
                     " trunc(decode(sum(b.valor_custo), 0, 0,(sum((((100 - a.perc_desconto) / 100) * b.valor_item)) / sum((b.valor_custo * b.qtde)) -1) * 100),2) margem " & _
                     " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_Cadastro e, sist_cidade g, sist_estado h " & _
                     " where a.empresa = " & _empresa & _
                     " and a.empresa = b.empresa " & _
                     " and a.filial = b.filial " & _
                     " and a.pedido = b.pedido " & _
                     " and a.cliente = c.codigo " & _
                     " and a.repres = d.codigo " & _
                     " and c.cidade = g.codigo " & _
                     " and g.estado = h.codigo " & _
                     " and b.empresa = e.empresa " & _
                     " and b.produto = e.produto " & filtro & _
                     " and trunc(a.emissao) between :data_inicial and :data_final " & _
                     " group by e.desc_produto||' ('||b.produto||')' " & _
                     " order by 7 desc, 1 "

        ElseIf Me.GuiaCurvaABCCliente.IsSelected = True Then

            dsCurvaClientes.Clear()
            dtCurvaClientes.Clear()

            ' These are the same aggregates as the product curve, grouped by customer label
            ' instead. FROM and WHERE are identical to that query, so the product view e also
            ' limits which items count here.
            sql = "select decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||c.codigo||')' nome_cliente, " & _
                     " min(trunc(a.emissao)) primeira_venda, " & _
                     " max(trunc(a.emissao)) ultima_venda, " & _
                     " sum(b.qtde) qtde, " & _
                     " sum(b.valor_origem) valor_bruto, " & _
                     " sum(((b.valor_item * (a.perc_desconto / 100)) + (b.valor_desconto))) valor_desconto, " & _
                     " sum((((100 - a.perc_desconto) / 100) * b.valor_item)) valor_venda, " & _
                     " sum((b.valor_custo * b.qtde)) valor_custo, " & _
                     " trunc(decode(sum(b.valor_custo), 0, 0,(sum((((100 - a.perc_desconto) / 100) * b.valor_item)) / sum((b.valor_custo * b.qtde)) -1) * 100),2) margem " & _
                     " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_Cadastro e, sist_cidade g, sist_estado h " & _
                     " where a.empresa = " & _empresa & _
                     " and a.empresa = b.empresa " & _
                     " and a.filial = b.filial " & _
                     " and a.pedido = b.pedido " & _
                     " and a.cliente = c.codigo " & _
                     " and a.repres = d.codigo " & _
                     " and c.cidade = g.codigo " & _
                     " and g.estado = h.codigo " & _
                     " and b.empresa = e.empresa " & _
                     " and b.produto = e.produto " & filtro & _
                     " and trunc(a.emissao) between :data_inicial and :data_final " & _
                     " group by decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||c.codigo||')' " & _
                     " order by 7 desc, 1 "


        ElseIf Me.GuiaAnaliseFamilia.IsSelected = True Then

            ' Families are grouped by f.nome and e.familia_produto, with products inside each
            ' family. The code inside the label keeps apart two families with the same name.
            ' "order by 2,3" sorts by family label, then product label.
            dsCurvaFamiliaProduto.Clear()
            dtCurvaFamiliaProduto.Clear()

            ' The outer joins (+) keep products whose family is missing. The leading space in '
            ' Sem família' makes that group sort ahead of the named families.
            sql = "select '' vazio, decode(f.nome,null,' Sem família', f.nome||' ('||e.familia_produto||')') desc_familia_produto, e.desc_produto||' ('||b.produto||')' desc_produto, " & _
                     " min(trunc(a.emissao)) primeira_venda, " & _
                     " max(trunc(a.emissao)) ultima_venda, " & _
                     " sum(b.qtde) qtde, " & _
                     " sum(b.valor_origem) valor_bruto, " & _
                     " sum(((b.valor_item * (a.perc_desconto / 100)) + (b.valor_desconto))) valor_desconto, " & _
                     " sum((((100 - a.perc_desconto) / 100) * b.valor_item)) valor_venda, " & _
                     " sum((b.valor_custo * b.qtde)) valor_custo, " & _
                     " trunc(decode(sum(b.valor_custo), 0, 0,(sum((((100 - a.perc_desconto) / 100) * b.valor_item)) / sum((b.valor_custo * b.qtde)) -1) * 100),2) margem " & _
                     " from coml_pedido a, coml_pedido_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, admm_familia_produto f, sist_cidade g, sist_estado h " & _
                     " where a.empresa = " & _empresa & _
                     " and a.empresa = b.empresa " & _
                     " and a.filial = b.filial " & _
                     " and a.pedido = b.pedido " & _
                     " and a.cliente = c.codigo " & _
                     " and a.repres = d.codigo " & _
                     " and c.cidade = g.codigo " & _
                     " and g.estado = h.codigo " & _
                     " and b.empresa = e.empresa " & _
                     " and b.produto = e.produto " & _
                     " and e.empresa = f.empresa(+) " & _
                     " and e.familia_produto = f.codigo(+) " & filtro & _
                     " and trunc(a.emissao) between :data_inicial and :data_final " & _
                     " group by f.nome, e.familia_produto, e.desc_produto||' ('||b.produto||')' " & _
                     " order by 2,3 "
        End If

        ' The dates are bound as the pickers' display text, not as Date values, so Oracle turns
        ' the strings into dates. The picker text format has to be one the session accepts as a
        ' date.
        parametros.Add(New System.Data.OracleClient.OracleParameter("data_inicial", data_inicial.Text))
        ' Both ends are inclusive and are compared with trunc(a.emissao), which drops the time, so
        ' an order from late on the final day still counts. Every query above uses both
        ' placeholders, so these two parameters are always added.
        parametros.Add(New System.Data.OracleClient.OracleParameter("data_final", data_final.Text))

        conexao.Open()


        ' The command joins the sql text chosen above with the collected parameters. Every
        ' parameter in the list must have a matching placeholder in that text.
        Dim comando As New System.Data.OracleClient.OracleCommand(sql, conexao)
        comando.CommandType = CommandType.Text
        For Each parametro As System.Data.OracleClient.OracleParameter In parametros
            comando.Parameters.Add(parametro)
        Next
        ' DataAdapter.Fill opens a closed connection itself and closes it again afterwards. The
        ' query therefore runs inside Fill, not while the connection is open above.
        adapter = New OracleClient.OracleDataAdapter
        conexao.Close()
        ' The adapter is kept in a form field and replaced on each call. Only its SelectCommand is
        ' set.
        adapter.SelectCommand = comando

        If Me.GuiaPedidos.IsSelected = True Then
            ' Fill with a table name adds rows to that table if it already exists and creates it
            ' on the first run. dt is then pointed at that table.
            adapter.Fill(ds, "PEDIDOS")
            dt = ds.Tables("PEDIDOS")
            ' The view sort repeats the SQL order so the grid keeps the same grouping if it is
            ' bound to the view.
            dt.DefaultView.Sort = "nome_repres, mes_ano, nome_cliente, data_emissao, pedido, descricao"
        ElseIf Me.GuiaPedidosEmissao.IsSelected = True Then
            adapter.Fill(dsEmissao, "PEDIDOSEMISSAO")
            dtEmissao = dsEmissao.Tables("PEDIDOSEMISSAO")
            dtEmissao.DefaultView.Sort = "data_emissao1, nome_cliente"
        ElseIf Me.GuiaPedidosCliente.IsSelected = True Then
            adapter.Fill(dsPedidoCliente, "PEDIDOSCLIENTE")
            dtPedidoCliente = dsPedidoCliente.Tables("PEDIDOSCLIENTE")
            dtPedidoCliente.DefaultView.Sort = "nome_cliente, data_emissao "
        ElseIf Me.GuiaPedidosSituacao.IsSelected = True Then
            adapter.Fill(dsSituacao, "PEDIDOSSITUACAO")
            dtSituacao = dsSituacao.Tables("PEDIDOSSITUACAO")
            dtSituacao.DefaultView.Sort = "situacao, data_emissao, nome_cliente "
        ElseIf Me.GuiaPedidosCidade.IsSelected = True Then
            adapter.Fill(dsCidade, "PEDIDOSCIDADE")
            dtCidade = dsCidade.Tables("PEDIDOSCIDADE")
            dtCidade.DefaultView.Sort = "nome_cidade, nome_cliente, data_emissao "
        ElseIf Me.GuiaPedidosEstado.IsSelected = True Then
            adapter.Fill(dsEstado, "PEDIDOSESTADO")
            dtEstado = dsEstado.Tables("PEDIDOSESTADO")
            dtEstado.DefaultView.Sort = "nome_estado, nome_cliente, data_emissao "

        ElseIf Me.GuiaProdutos.IsSelected = True Then
            adapter.Fill(dsProduto, "PRODUTOS")
            dtProduto = dsProduto.Tables("PRODUTOS")
            dtProduto.DefaultView.Sort = "desc_produto, nome_repres, mes_ano, nome_cliente, pedido"
        ElseIf Me.GuiaCurvaProdutos.IsSelected = True Then
            adapter.Fill(dsCurvaProduto, "CURVA_PRODUTOS")
            dtCurvaProduto = dsCurvaProduto.Tables("CURVA_PRODUTOS")
            ' The curve tables start in the SQL order, highest valor_venda first with ties by
            ' name. The AfterSort handlers in the form re-sort from there.
            dtCurvaProduto.DefaultView.Sort = "valor_venda desc, desc_produto asc"

        ElseIf Me.GuiaCurvaABCCliente.IsSelected = True Then
            adapter.Fill(dsCurvaClientes, "CURVA_CLIENTES")
            dtCurvaClientes = dsCurvaClientes.Tables("CURVA_CLIENTES")
            dtCurvaClientes.DefaultView.Sort = "valor_venda desc, nome_cliente asc"

        ElseIf Me.GuiaAnaliseFamilia.IsSelected = True Then
            adapter.Fill(dsCurvaFamiliaProduto, "CURVA_FAMILIA_PRODUTOS")
            dtCurvaFamiliaProduto = dsCurvaFamiliaProduto.Tables("CURVA_FAMILIA_PRODUTOS")
            dtCurvaFamiliaProduto.DefaultView.Sort = "desc_familia_produto asc, desc_produto asc"

        End If
        ' Fill has already closed the connection, and Close on a closed connection does nothing,
        ' so this call only makes sure it ends closed.
        conexao.Close()

        ' The checks have to follow the same tab tests as above. When no earlier tab matches, the
        ' product curve table is returned, the same fallback the click handler uses.
        If Me.GuiaPedidos.IsSelected = True Then
            ' This block lists the tabs in the click handler's order, not the Fill block's. For
            ' each tab it returns the field that the Fill above has just reassigned.
            Return dt
        ElseIf Me.GuiaProdutos.IsSelected = True Then
            Return dtProduto
        ElseIf Me.GuiaAnaliseFamilia.IsSelected = True Then
            Return dtCurvaFamiliaProduto
        ElseIf Me.GuiaPedidosEmissao.IsSelected = True Then
            Return dtEmissao
        ElseIf Me.GuiaPedidosCliente.IsSelected = True Then
            Return dtPedidoCliente
        ElseIf Me.GuiaPedidosSituacao.IsSelected = True Then
            Return dtSituacao
        ElseIf Me.GuiaPedidosCidade.IsSelected = True Then
            Return dtCidade
        ElseIf Me.GuiaPedidosEstado.IsSelected = True Then
            Return dtEstado
        ElseIf Me.GuiaCurvaABCCliente.IsSelected = True Then
            Return dtCurvaClientes
        Else
            Return dtCurvaProduto
        End If

    End Function


    ''' <summary>
    ''' Builds the sheet for the selected tab. When no other tab matches, the product curve is
    ''' built.
    ''' </summary>
    Private Sub BtGerarConsulta_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' MontaPlanilha, MontaPlanilhaEmissao, MontaPlanilhaCliente and MontaPlanilhaSituacao each
        ' bind their grid to GetDataSource(). Because it tests the same tabs, the query that runs
        ' and the grid that is built belong to the same tab.
        If Me.GuiaPedidos.IsSelected = True Then
            MontaPlanilha()
        ElseIf Me.GuiaProdutos.IsSelected = True Then
            MontaPlanilhaProdutos()
        ElseIf Me.GuiaAnaliseFamilia.IsSelected = True Then
            MontaPlanilhaCurvaFamiliaProduto()
        ElseIf Me.GuiaPedidosEmissao.IsSelected = True Then
            MontaPlanilhaEmissao()
        ElseIf Me.GuiaPedidosCliente.IsSelected = True Then
            MontaPlanilhaCliente()
        ElseIf Me.GuiaPedidosSituacao.IsSelected = True Then
            MontaPlanilhaSituacao()
        ElseIf Me.GuiaPedidosCidade.IsSelected = True Then
            MontaPlanilhaCidade()
        ElseIf Me.GuiaPedidosEstado.IsSelected = True Then
            MontaPlanilhaEstado()
        ElseIf Me.GuiaCurvaABCCliente.IsSelected = True Then
            MontaPlanilhaCurvaClientes()
        Else
            ' This fallback matches the final Return of GetDataSource, so the curve builder
            ' receives the curve table.
            MontaPlanilhaCurvaProdutos()
        End If
    End Sub
End Class
