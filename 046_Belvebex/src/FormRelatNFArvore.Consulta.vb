' Builds and runs the query for whichever report tab is selected on the form, and returns the
' filled DataTable for that tab. GetDataSource first turns each combo box not set to -1 into extra
' SQL conditions. It keeps three variants of those conditions, because the invoice, receivables
' and third-party-entry queries join different tables. It then picks one SQL text for the selected
' tab, clears that tab's DataSet and DataTable, binds the two dates from the form's date fields
' and fills the tab's table through an OracleDataAdapter. Each filled table gets a DefaultView
' sort, and the emission tab also fills a second table of receivables in the same DataSet, linked
' through a shared key column.
Imports ClasseBelvebex.EFD_Base
Imports ClasseBelvebex

Partial Public Class FormRelatNFArvore
    Inherits System.Windows.Forms.Form

#Region " Métodos Particulares "

    Private Function GetDataSource() As DataTable
        ' The connection is opened only at the shared command set-up after the tab branches, so
        ' every tab's query runs on this same connection object.
        Dim conn As OracleClient.OracleConnection = Classe.ConexaoBanco()
        ' strWhere is appended to every invoice query and to the first half of the CFOP query.
        ' Each of those queries must therefore join tables under the aliases a, b, c and g
        ' carrying filial, repres, tipo_nota, cliente, situacao, produto, cidade and estado, or
        ' the appended text fails with an unknown identifier.
        Dim strWhere As String = ""
        ' strWhere1 feeds the receivables query, which joins no item table under alias b, so the
        ' product condition is never added to it.
        Dim strWhere1 As String = ""
        ' strWhere2 feeds the third-party half of the CFOP query. There c is the supplier view, so
        ' the city and state conditions test the supplier's city, and no representative or client
        ' condition is added.
        Dim strWhere2 As String = ""

        ' Each combo uses -1 as its "all" entry, and any other value is appended as one more
        ' and-condition, so selections combine. For example, branch 3 with situation 1 yields "
        ' and a.filial = 3 and a.situacao = 1" in all three variants.
        If Convert.ToInt32(cbFilial.SelectedValue) <> -1 Then
            strWhere = strWhere & " and a.filial = " & cbFilial.SelectedValue.ToString
            strWhere1 = strWhere1 & " and a.filial = " & cbFilial.SelectedValue.ToString
            strWhere2 = strWhere2 & " and a.filial = " & cbFilial.SelectedValue.ToString
        End If
        ' The third-party entries are not narrowed by representative, so only strWhere and
        ' strWhere1 receive this condition.
        If Convert.ToInt32(cbRepres.SelectedValue) <> -1 Then
            strWhere = strWhere & " and a.repres = " & cbRepres.SelectedValue.ToString
            strWhere1 = strWhere1 & " and a.repres = " & cbRepres.SelectedValue.ToString
        End If
        ' The note type condition reaches all three queries, so it also narrows the supplier
        ' entries in the CFOP union.
        If Convert.ToInt32(cbTipoNota.SelectedValue) <> -1 Then
            strWhere = strWhere & " and a.tipo_nota = " & cbTipoNota.SelectedValue.ToString
            strWhere1 = strWhere1 & " and a.tipo_nota = " & cbTipoNota.SelectedValue.ToString
            strWhere2 = strWhere2 & " and a.tipo_nota = " & cbTipoNota.SelectedValue.ToString
        End If
        ' The client test compares text against "-1" rather than an integer. The value is appended
        ' without quotes, so SQL reads it as a number literal against a.cliente, and strWhere2 is
        ' left out.
        If Convert.ToString(cbCliente.SelectedValue) <> "-1" Then
            strWhere = strWhere & " and a.cliente = " & cbCliente.SelectedValue.ToString
            strWhere1 = strWhere1 & " and a.cliente = " & cbCliente.SelectedValue.ToString
        End If
        ' Situation reaches all three variants. In the third-party half of the CFOP query,
        ' situation 3 is labelled 'Entregue', which the invoice half never does.
        If Convert.ToString(cbSituacao.SelectedValue) <> "-1" Then
            strWhere = strWhere & " and a.situacao = " & cbSituacao.SelectedValue.ToString
            strWhere1 = strWhere1 & " and a.situacao = " & cbSituacao.SelectedValue.ToString
            strWhere2 = strWhere2 & " and a.situacao = " & cbSituacao.SelectedValue.ToString
        End If
        ' The city condition always tests c.cidade. In the invoice queries that is the client's
        ' registered city, and in the third-party half it is the supplier's city.
        If Convert.ToString(cbCidade.SelectedValue) <> "-1" Then
            strWhere = strWhere & " and c.cidade = " & cbCidade.SelectedValue.ToString
            strWhere1 = strWhere1 & " and c.cidade = " & cbCidade.SelectedValue.ToString
            strWhere2 = strWhere2 & " and c.cidade = " & cbCidade.SelectedValue.ToString
        End If
        ' The state is taken from g. Most invoice queries join g through c.cidade, but the first
        ' CFOP half joins g through a.cidade_ent, so there the state filter tests the delivery
        ' city's state while the city filter still tests the client's city.
        If Convert.ToString(cbUFCliente.SelectedValue) <> "-1" Then
            strWhere = strWhere & " and g.estado = " & cbUFCliente.SelectedValue.ToString
            strWhere1 = strWhere1 & " and g.estado = " & cbUFCliente.SelectedValue.ToString
            strWhere2 = strWhere2 & " and g.estado = " & cbUFCliente.SelectedValue.ToString
        End If
        ' Product codes are wrapped in single quotes, so they compare as text. Only queries with
        ' an item alias b receive this condition.
        If Convert.ToString(cbProduto.SelectedValue) <> "-1" Then
            strWhere = strWhere & " and b.produto = '" & cbProduto.SelectedValue.ToString & "'"
            strWhere2 = strWhere2 & " and b.produto = '" & cbProduto.SelectedValue.ToString & "'"
        End If

        ' Only strWhere gets the company-group filter, so neither the receivables query nor the
        ' third-party half of the CFOP query is narrowed by it. Each subquery reads only the group
        ' rows tied to the current _Empresa and _Filial. Company and branch are tested against the
        ' same group row, so a row passes only when one group row holds both its company and its
        ' branch.
        If Convert.ToString(cbGrupoEmpresas.SelectedValue) <> "-1" Then
            strWhere = strWhere & " and a.empresa in ( select x.empresa " & _
                " from sist_grupo_empresa_item x " & _
                " where x.grupo_empresa = " & cbGrupoEmpresas.SelectedValue.ToString & _
                " and x.empresa1 = " & _Empresa & _
                " and x.filial1 = " & _Filial & _
                " and x.filial = a.filial)"

            ' This second subquery has no link to the outer row, so it returns every branch listed
            ' for the group under the current _Empresa and _Filial. The pairing of company with
            ' branch comes from the x.filial = a.filial link in the first subquery.
            strWhere = strWhere & " and a.filial in ( select y.filial " & _
                " from sist_grupo_empresa_item y " & _
                " where y.grupo_empresa = " & cbGrupoEmpresas.SelectedValue.ToString & _
                " and y.empresa1 = " & _Empresa & _
                " and y.filial1 = " & _Filial & ")"

        End If

        ' strSql holds the one query for the selected tab. strSqlTitulos is filled only for the
        ' emission tab and runs as a second query after the first fill.
        Dim strSql As String = ""
        Dim strSqlTitulos As String = ""
        ' The tabs are tested in this order, and only the first selected one builds its query
        ' text. If none matches, no query text is built.
        If GuiaNotas.IsSelected = True Then

            ' Fill adds rows to an existing table of the same name, so the tab's DataSet is
            ' emptied first to keep rows from an earlier run from piling up. Clearing a DataSet
            ' empties every table it holds.
            ds.Clear()
            dt.Clear()
            ' Produces one row per invoice item, with no grouping. When tipo_sos is 2, decode
            ' scales the quantity by sos percent with 50 as the default: qtde 10 with sos null
            ' gives 10 * 50 / 100 = 5, and with sos 30 it gives 3. valor_nota adds IPI with null
            ' counted as 0, so 100 and null give 100. percent repeats valor_item. The rows are
            ' ordered by representative label, year/month and client label.
            strSql = "select '' vazio, " & _
                " 'Representante: '||d.nome||' Fone: '||d.ddd_fone||'-'||d.fone nome_repres, " & _
                " to_char(a.emissao,'yyyy/mm') mes_ano, " & _
                " 'Cliente: '||decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_cliente, " & _
                " 'NF: '||a.nota_fiscal||'-'||a.serie||' emitida em: '||a.emissao||' Tipo de nota: '||z.nome||' - '||decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) nota_fiscal, " & _
                " b.produto, " & _
                " b.descricao, a.perc_comissao_2 comissao_liquidacao, decode(a.tipo_sos,2,(b.qtde * (nvl(a.sos,50) / 100)),b.qtde) qtde, " & _
                " b.valor_item valor_venda, b.valor_item + nvl(b.valor_ipi,0) valor_nota, " & _
                " b.valor_item percent, " & _
                " a.emissao data_emissao " & _
                " from coml_nota a, " & _
                " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                " where a.empresa = " & _Empresa & _
                " and a.empresa = b.empresa " & _
                " and a.filial = b.filial " & _
                " and a.nota_fiscal = b.nota_fiscal " & _
                " and a.serie = b.serie " & _
                " and a.cliente = c.codigo " & _
                " and a.repres = d.codigo " & _
                " and c.cidade = g.codigo " & _
                " and g.estado = h.codigo " & _
                " and a.tipo_nota = z.codigo " & _
                " and z.considerar = 'F' " & _
                " and trunc(a.emissao) between :data_inicial and :data_final " & _
                strWhere & _
                " order by 2,3,4, a.emissao, b.descricao "

        ElseIf GuiaCFOP.IsSelected Then

            ' The CFOP query does not test z.considerar, so it includes note types the other tabs
            ' leave out. It outer-joins the representative, so invoices with no matching
            ' representative are kept.
            dsCFOP.Clear()
            ' In the union all half, third-party entries need a non-null nat_operacao and are
            ' dated and filtered by data_entrada instead of emissao. They are grouped per entry
            ' document with item quantities and taxes summed.
            dtCFOP.Clear()
            ' entrada_saida 'S' becomes 'SAIDAS', and any other value, null included, becomes
            ' 'ENTRADAS - EMISSAO PROPRIA'. cfop uses nat_operacao, or cfop_servico when it is
            ' null. The outer join keeps codes with no description, giving 'code - '. The union
            ' takes its column names from this first select, so h.sigla in the second half lands
            ' in sigla_uf. Order by 2,3,4,5,6 is tipo, cfop, sigla_uf, ano_mes, data_docto.
            strSql = "select '' vazio, " & _
                " decode(a.entrada_saida, 'S', 'SAIDAS', 'ENTRADAS - EMISSAO PROPRIA') tipo, " & _
             " nvl(a.nat_operacao, a.cfop_servico)||' - '||e.descricao cfop, " & _
             " h.sigla sigla_uf, " & _
             " to_char(a.emissao, 'yyyy/mm') ano_mes, a.emissao data_docto, " & _
             " a.nota_fiscal||'-'||a.serie nf, c.nome nome_cliente, " & _
             " decode(a.situacao,0,'Normal',1,'Cancelado','Situacao '||a.situacao) situacao, " & _
             " sum(b.qtde) qtde, sum(b.valor_item) valor_venda," & _
             " sum(b.valor_icms) valor_icms, " & _
             " sum(b.valor_ipi) valor_ipi," & _
             " sum(b.valor_icms_sub) valor_icms_sub " & _
             " from coml_nota a, coml_nota_itens b, v_coml_cliente c, v_coml_repres d, fisc_nat_operacao e, " & _
             " sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
             " where a.empresa = b.empresa " & _
             " and a.filial = b.filial " & _
             " and a.nota_fiscal = b.nota_fiscal " & _
             " and a.serie = b.serie " & _
             " and a.nat_operacao = e.codigo(+) " & _
             " and a.NAT_OPERACAOSEQ  = e.sequencial(+) " & _
             " and a.cidade_ent = g.codigo " & _
             " and g.estado = h.codigo " & _
             " and a.cliente = c.codigo " & _
             " and a.repres = d.codigo(+) " & _
             " and a.tipo_nota = z.codigo " & _
             " and a.empresa = " & _Empresa & _
             " and trunc(a.emissao) between :data_inicial and :data_final " & strWhere & _
             " group by decode(a.entrada_saida, 'S', 'SAIDAS', 'ENTRADAS - EMISSAO PROPRIA'), " & _
             " nvl(a.nat_operacao, a.cfop_servico)||' - '||e.descricao, " & _
             " h.sigla, " & _
             " to_char(a.emissao, 'yyyy/mm'), a.nota_fiscal||'-'||a.serie, a.emissao, c.nome, " & _
             " decode(a.situacao,0,'Normal',1,'Cancelado','Situacao '||a.situacao) " & _
             " union all " & _
             " select '' vazio, " & _
             " 'ENTRADAS - TERCEIROS' tipo, " & _
             " a.nat_operacao||' - '||e.descricao cfop, " & _
             " h.sigla, " & _
             " to_char(a.data_entrada, 'yyyy/mm') ano_mes, " & _
             " a.data_entrada data_docto, a.docto_entrada||'-'||a.serie nf, c.nome nome_cliente, " & _
             " decode(a.situacao,0,'Normal',1,'Cancelado',3,'Entregue','Situacao '||a.situacao) situacao, " & _
             " sum(b.qtde) qtde, sum(b.valor_total) valor_venda, " & _
             " sum(b.valor_icms) valor_icms, " & _
             " sum(b.valor_ipi) valor_ipi, " & _
             " sum(b.valor_icms_sub) valor_icms_sub " & _
             " from admm_aviso a, admm_aviso_itens b, v_cpag_fornecedor c, fisc_nat_operacao e, " & _
             " sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
             " where a.empresa = b.empresa " & _
             " and a.filial = b.filial " & _
             " and a.aviso = b.aviso " & _
             " and a.nat_operacao = e.codigo(+) " & _
             " and a.nat_operacao_seq = e.sequencial(+) " & _
             " and a.nat_operacao is not null " & _
             " and a.fornecedor = c.codigo " & _
             " and c.cidade = g.codigo " & _
             " and g.estado = h.codigo " & _
             " and a.tipo_nota = z.codigo " & _
             " and a.empresa = " & _Empresa & _
             " and trunc(a.data_entrada) between :data_inicial and :data_final " & strWhere2 & _
             " group by 'ENTRADAS - TERCEIROS', a.nat_operacao||' - '||e.descricao, h.sigla, to_char(a.data_entrada, 'yyyy/mm'), " & _
             " a.docto_entrada||'-'||a.serie, a.data_entrada, c.nome, " & _
             " decode(a.situacao,0,'Normal',1,'Cancelado',3,'Entregue','Situacao '||a.situacao) " & _
             " order by 2,3,4,5,6 "

        ElseIf GuiaNFProdutosSTIPI.IsSelected Then

            ' Produces one row per invoice item, ordered by emission date, invoice number and item
            ' description. Unlike the other item tabs, the tax columns are listed one by one next
            ' to the unit price.
            dsNFProdutosSTIPI.Clear()
            dtNFProdutosSTIPI.Clear()
            ' f_coml_retorna_pedido_nf is called twice so that the ' Pedidos: ' label is added
            ' only when it returns something. It receives the current _Empresa and the invoice's
            ' a.filial. valor_produto treats a null IPI or ICMS ST as 0. For
            ' example, item 100, IPI null and ST 18 give 118. The separate valor_icms, valor_ipi
            ' and valor_icms_sub columns are returned without nvl.
            strSql = "select '' vazio, " & _
                     " 'Emissão: '||trunc(a.emissao) emissao, " & _
                     " 'NF: '||a.nota_fiscal||'-'||a.serie||' Cliente: '||decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)" & _
                     "||decode(f_coml_retorna_pedido_nf(" & _Empresa & _
                     ", a.filial" & _
                     ", a.nota_fiscal),null,'',' Pedidos: '||f_coml_retorna_pedido_nf(" & _Empresa & _
                     ", a.filial" & _
                     ", a.nota_fiscal))||' Situação NF: '||decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) nota_fiscal, " & _
                     " b.produto, " & _
                     " b.descricao, decode(a.tipo_sos,2,(b.qtde * (nvl(a.sos,50) / 100)),b.qtde) qtde, b.preco_unitario, " & _
                     " b.valor_item valor_venda," & _
                     " b.valor_icms, " & _
                     " b.valor_ipi, " & _
                     " b.valor_icms_sub, " & _
                     " b.valor_item + nvl(b.valor_ipi,0) + nvl(b.valor_icms_sub,0) valor_produto, " & _
                     " a.emissao data_emissao " & _
                     " from coml_nota a, " & _
                     " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                     " where a.empresa = " & _Empresa & _
                     " and a.empresa = b.empresa " & _
                     " and a.filial = b.filial " & _
                     " and a.nota_fiscal = b.nota_fiscal " & _
                     " and a.serie = b.serie " & _
                     " and a.cliente = c.codigo " & _
                     " and a.repres = d.codigo " & _
                     " and c.cidade = g.codigo " & _
                     " and g.estado = h.codigo " & _
                     " and a.tipo_nota = z.codigo " & _
                     " and z.considerar = 'F' " & _
                     " and trunc(a.emissao) between :data_inicial and :data_final " & _
                     strWhere & _
                     " order by a.emissao, a.nota_fiscal, b.descricao "

        ElseIf GuiaPedidosEmissao.IsSelected Then

            dsEmissao.Clear()
            dtEmissao.Clear()
            dsTitulos.Clear()
            dtTitulos.Clear()
            ' Produces one row per invoice. Items are summed, and the invoice fields sit in the
            ' group by, so a.tipo_sos and a.sos can scale the summed quantity: 3 items of 4 with
            ' tipo_sos 2 and sos 25 give 12 * 25 / 100 = 3. chave pads company to 4, branch to 4,
            ' titulo_padrao to 10, invoice to 10 and series to 2 characters. For example, company
            ' 1, branch 2, titulo_padrao 5, invoice 123 and series 1 give
            ' 000100020000000005000000012301. lpad cuts a longer value to the width.
            strSql = "select '' vazio, " & _
                     "  'Emissão: '||trunc(a.emissao) data_emissao, a.nota_fiscal||'-'||a.serie nota_fiscal, " & _
                     " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " & _
                     " d.nome||' ('||a.repres||')' nome_repres, " & _
                     " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, a.prazos, " & _
                     " avg(a.perc_comissao_2) comissao_liquidacao, decode(a.tipo_sos,2,(sum(b.qtde) * (nvl(a.sos,50) / 100)),sum(b.qtde)) qtde, " & _
                     " sum(b.valor_item) valor_venda," & _
                     " sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) valor_nota, " & _
                     " sum(b.valor_item) percent, " & _
                     " a.emissao data_emissao, lpad(a.empresa,4,'0')||lpad(a.filial,4,'0')||lpad(a.titulo_padrao,10,'0')||lpad(a.nota_fiscal,10,'0')||lpad(a.serie,2,'0') chave " & _
                     " from coml_nota a, " & _
                     " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                     " where a.empresa = " & _Empresa & _
                     " and a.empresa = b.empresa " & _
                     " and a.filial = b.filial " & _
                     " and a.nota_fiscal = b.nota_fiscal " & _
                     " and a.serie = b.serie " & _
                     " and a.cliente = c.codigo " & _
                     " and a.repres = d.codigo " & _
                     " and c.cidade = g.codigo " & _
                     " and g.estado = h.codigo " & _
                     " and a.tipo_nota = z.codigo " & _
                     " and z.considerar = 'F' " & _
                     " and trunc(a.emissao) between :data_inicial and :data_final " & _
                     strWhere & _
                     " group by 'Emissão: '||trunc(a.emissao), a.nota_fiscal, a.serie, " & _
                     " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', " & _
                     " d.nome||' ('||a.repres||')', " & _
                     " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, c.nome, c.nome_fantasia, a.cliente, " & _
                     " a.emissao, a.tipo_sos, a.sos, " & _
                     " a.prazos, a.titulo_padrao, a.empresa, a.filial " & _
                     " order by a.emissao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)"

            ' Lists the receivables for the same invoices, keyed by the same chave expression as
            ' the main query. Only receivable situations below 20 are listed. ultimo_pagto is the
            ' latest payment date. valor_pago adds, for each payment, paid amount + interest +
            ' fine + expenses - discounts; for example, 100 + 2 + 1 + 0 - 5 = 98. A null interest,
            ' fine, expense or discount counts as 0. A null
            ' nosso_numero shows as 'Em carteira', and any other value as 'Emitido boleto'.
            strSqlTitulos = "select lpad(x.empresa,4,'0')||lpad(x.filial,4,'0')||lpad(x.titulo_padrao,10,'0')||lpad(x.nota_fiscal,10,'0')||lpad(x.serie,2,'0') chave, " & _
             " x.titulo, x.vencto, x.valor, x.saldo, s.nome situacao_titulo, " & _
             " decode(x.nosso_numero,null,'Em carteira','Emitido boleto') carteira_banco, x.banco, " & _
             " max(y.data_baixa) ultimo_pagto, sum(y.valor_pago + nvl(y.juros,0) + nvl(y.multa,0) + nvl(y.despesas,0) - nvl(y.descontos,0)) valor_pago, w.nome conta_banco " & _
             " from coml_nota a, crec_titulo x, crec_titulo_pagto y, fisc_nota_tipo z, cont_conta_banco w, crec_titulo_situacao s, v_coml_cliente c, sist_cidade g " & _
             " where a.empresa = " & _Empresa & _
             " and a.empresa = x.empresa(+) " & _
             " and a.filial = x.filial(+) " & _
             " and a.tipo_nota = z.codigo " & _
             " and a.titulo_padrao = x.titulo_padrao(+) " & _
             " and a.nota_fiscal = x.nota_fiscal(+) " & _
             " and a.serie = x.serie(+) " & _
             " and a.cliente = c.codigo " & _
             " and c.cidade = g.codigo " & _
             " and x.empresa = y.empresa(+) " & _
             " and x.filial = y.filial(+) " & _
             " and x.titulo = y.titulo(+) " & _
             " and x.empresa = w.empresa(+) " & _
             " and x.filial = w.filial(+) " & _
             " and x.conta_banco = w.codigo(+) " & _
             " and x.situacao = s.codigo(+) " & _
             " and x.situacao < 20 " & _
             " and z.considerar = 'F' " & _
             " and trunc(a.emissao) between :data_inicial and :data_final " & _
             strWhere1 & _
             " group by  x.empresa, x.filial, " & _
             " x.titulo_padrao, x.nota_fiscal, x.serie, x.titulo, x.vencto, x.valor, x.situacao, x.nosso_numero, x.banco, x.saldo, s.nome, w.nome " & _
             " order by x.vencto"

        ElseIf GuiaPedidosCliente.IsSelected Then

            dsPedidoCliente.Clear()
            dtPedidoCliente.Clear()
            ' Groups one row per invoice under a client label that also carries the city text from
            ' f_sist_retorna_cidade_estado and the phone. The whole label is repeated in the group
            ' by because Oracle needs every non-aggregated select expression there.
            strSql = "select '' vazio, " & _
                " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')'||' Cidade: '||f_sist_retorna_cidade_estado(c.cidade)||' Fone: '||c.ddd_fone||'-'||c.fone nome_cliente, " & _
                " trunc(a.emissao) data_emissao, " & _
                " a.nota_fiscal||'-'||a.serie nota_fiscal, " & _
                " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, " & _
                " d.nome||' ('||a.repres||')' nome_repres, " & _
                " avg(a.perc_comissao_2) comissao_liquidacao, decode(a.tipo_sos,2,(sum(b.qtde) * (nvl(a.sos,50) / 100)),sum(b.qtde)) qtde, " & _
                " sum(b.valor_item) valor_venda, " & _
                " sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) valor_nota, " & _
                " sum(b.valor_item) percent " & _
                " from coml_nota a, " & _
                " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                " where a.empresa = " & _Empresa & _
                " and a.empresa = b.empresa " & _
                " and a.filial = b.filial " & _
                " and a.nota_fiscal = b.nota_fiscal " & _
                " and a.serie = b.serie " & _
                " and a.cliente = c.codigo " & _
                " and a.repres = d.codigo " & _
                " and c.cidade = g.codigo " & _
                " and g.estado = h.codigo " & _
                " and a.tipo_nota = z.codigo " & _
                " and z.considerar = 'F' " & _
                " and trunc(a.emissao) between :data_inicial and :data_final " & _
                strWhere & _
                " group by trunc(a.emissao), a.nota_fiscal, a.serie, " & _
                " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')'||' Cidade: '||f_sist_retorna_cidade_estado(c.cidade)||' Fone: '||c.ddd_fone||'-'||c.fone, " & _
                " d.nome||' ('||a.repres||')', " & _
                " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, c.nome, c.nome_fantasia, a.cliente, " & _
                " a.emissao, a.tipo_sos, a.sos " & _
                " order by a.emissao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)"

        ElseIf GuiaRepresentante.IsSelected Then

            dsRepresentante.Clear()
            dtRepresentante.Clear()
            ' The representative label takes nome_fantasia, else nome, plus the city and phone
            ' from v_coml_repres. The client appears only as c.nome with its code, without the
            ' nome_fantasia fallback used in the other tabs.
            strSql = "select '' vazio, " & _
                " decode(d.nome_fantasia, null, d.nome, d.nome_fantasia)||' ('||a.repres||')'||' Cidade: '||f_sist_retorna_cidade_estado(d.cidade)||' Fone: '||d.ddd_fone||'-'||d.fone nome_repres, " & _
                " trunc(a.emissao) data_emissao, " & _
                " a.nota_fiscal||'-'||a.serie nota_fiscal, " & _
                " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, " & _
                " c.nome||' ('||a.cliente||')' nome_cliente, " & _
                " avg(a.perc_comissao_2) comissao_liquidacao, decode(a.tipo_sos,2,(sum(b.qtde) * (nvl(a.sos,50) / 100)),sum(b.qtde)) qtde, " & _
                " sum(b.valor_item) valor_venda, " & _
                " sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) valor_nota, " & _
                " sum(b.valor_item) percent " & _
                " from coml_nota a, " & _
                " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                " where a.empresa = " & _Empresa & _
                " and a.empresa = b.empresa " & _
                " and a.filial = b.filial " & _
                " and a.nota_fiscal = b.nota_fiscal " & _
                " and a.serie = b.serie " & _
                " and a.cliente = c.codigo " & _
                " and a.repres = d.codigo " & _
                " and c.cidade = g.codigo " & _
                " and g.estado = h.codigo " & _
                " and a.tipo_nota = z.codigo " & _
                " and z.considerar = 'F' " & _
                " and trunc(a.emissao) between :data_inicial and :data_final " & _
                strWhere & _
                " group by trunc(a.emissao), a.nota_fiscal, a.serie, " & _
                " decode(d.nome_fantasia, null, d.nome, d.nome_fantasia)||' ('||a.repres||')'||' Cidade: '||f_sist_retorna_cidade_estado(d.cidade)||' Fone: '||d.ddd_fone||'-'||d.fone, " & _
                " c.nome||' ('||a.cliente||')', " & _
                " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, " & _
                " a.emissao, a.tipo_sos, a.sos, " & _
                " d.nome_fantasia, d.nome " & _
                " order by a.emissao, decode(d.nome_fantasia, null, d.nome, d.nome_fantasia)"

        ElseIf GuiaPedidosCidade.IsSelected Then

            dsCidade.Clear()
            dtCidade.Clear()
            ' Groups per city description and invoice. g is reached through c.cidade, so the city
            ' is where the client is registered, not where the goods went.
            strSql = "select '' vazio, g.descricao nome_cidade, " & _
                " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " & _
                " trunc(a.emissao) data_emissao, " & _
                " a.nota_fiscal||'-'||a.serie nota_fiscal, " & _
                " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, " & _
                " d.nome||' ('||a.repres||')' nome_repres, " & _
                " avg(a.perc_comissao_2) comissao_liquidacao, decode(a.tipo_sos,2,(sum(b.qtde) * (nvl(a.sos,50) / 100)),sum(b.qtde)) qtde, " & _
                " sum(b.valor_item) valor_venda, " & _
                " sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) valor_nota, " & _
                " sum(b.valor_item) percent " & _
                " from coml_nota a, " & _
                " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                " where a.empresa = " & _Empresa & _
                " and a.empresa = b.empresa " & _
                " and a.filial = b.filial " & _
                " and a.nota_fiscal = b.nota_fiscal " & _
                " and a.serie = b.serie " & _
                " and a.cliente = c.codigo " & _
                " and a.repres = d.codigo " & _
                " and c.cidade = g.codigo " & _
                " and g.estado = h.codigo " & _
                " and a.tipo_nota = z.codigo " & _
                " and z.considerar = 'F' " & _
                " and trunc(a.emissao) between :data_inicial and :data_final " & _
                strWhere & _
                " group by g.descricao, trunc(a.emissao), a.nota_fiscal, a.serie, " & _
                " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', " & _
                " d.nome||' ('||a.repres||')', " & _
                " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, c.nome, c.nome_fantasia, a.cliente, " & _
                " trunc(a.emissao), a.tipo_sos, a.sos " & _
                " order by g.descricao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) "

        ElseIf GuiaPedidosEstado.IsSelected Then

            dsEstado.Clear()
            dtEstado.Clear()
            ' Groups per state description and invoice. h is reached through the client's city, so
            ' the state is the client's registered state.
            strSql = "select '' vazio, h.descricao nome_estado, " & _
                " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " & _
                " trunc(a.emissao) data_emissao, " & _
                " a.nota_fiscal||'-'||a.serie nota_fiscal, " & _
                " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, " & _
                " d.nome||' ('||a.repres||')' nome_repres, " & _
                " avg(a.perc_comissao_2) comissao_liquidacao, decode(a.tipo_sos,2,(sum(b.qtde) * (nvl(a.sos,50) / 100)),sum(b.qtde)) qtde, " & _
                " sum(b.valor_item) valor_venda, " & _
                " sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) valor_nota, " & _
                " sum(b.valor_item) percent " & _
                " from coml_nota a, " & _
                " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                " where a.empresa = " & _Empresa & _
                " and a.empresa = b.empresa " & _
                " and a.filial = b.filial " & _
                " and a.nota_fiscal = b.nota_fiscal " & _
                " and a.serie = b.serie " & _
                " and a.cliente = c.codigo " & _
                " and a.repres = d.codigo " & _
                " and c.cidade = g.codigo " & _
                " and g.estado = h.codigo " & _
                " and a.tipo_nota = z.codigo " & _
                " and z.considerar = 'F' " & _
                " and trunc(a.emissao) between :data_inicial and :data_final " & _
                strWhere & _
                " group by h.descricao, trunc(a.emissao), a.nota_fiscal, a.serie, " & _
                " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', " & _
                " d.nome||' ('||a.repres||')', " & _
                " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, c.nome, c.nome_fantasia, a.cliente, " & _
                " trunc(a.emissao), a.tipo_sos, a.sos " & _
                " order by h.descricao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) "

        ElseIf GuiaPedidosSituacao.IsSelected Then

            dsSituacao.Clear()
            dtSituacao.Clear()
            ' Order by 2 sorts by the situation label text, so 'CANCELADA' comes before 'NORMAL',
            ' which comes before any 'SITUAÇÃO n' label. Within each label, rows follow emission
            ' date and client name.
            strSql = "select '' vazio, " & _
                " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) situacao, " & _
                " trunc(a.emissao) data_emissao, " & _
                " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')' nome_cliente, " & _
                " a.nota_fiscal||'-'||a.serie nota_fiscal, " & _
                " d.nome||' ('||a.repres||')' nome_repres, " & _
                " avg(a.perc_comissao_2) comissao_liquidacao, decode(a.tipo_sos,2,(sum(b.qtde) * (nvl(a.sos,50) / 100)),sum(b.qtde)) qtde, " & _
                " sum(b.valor_item) valor_venda, " & _
                " sum(b.valor_item) + sum(nvl(b.valor_ipi,0)) valor_nota, " & _
                " sum(b.valor_item) percent " & _
                " from coml_nota a, " & _
                " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                " where a.empresa = " & _Empresa & _
                " and a.empresa = b.empresa " & _
                " and a.filial = b.filial " & _
                " and a.nota_fiscal = b.nota_fiscal " & _
                " and a.serie = b.serie " & _
                " and a.cliente = c.codigo " & _
                " and a.repres = d.codigo " & _
                " and c.cidade = g.codigo " & _
                " and g.estado = h.codigo " & _
                " and a.tipo_nota = z.codigo " & _
                " and z.considerar = 'F' " & _
                " and trunc(a.emissao) between :data_inicial and :data_final " & _
                strWhere & _
                " group by trunc(a.emissao), a.nota_fiscal, a.serie, " & _
                " decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||a.cliente||')', " & _
                " d.nome||' ('||a.repres||')', " & _
                " decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao), a.situacao, c.nome, c.nome_fantasia, a.cliente, " & _
                " a.emissao, a.tipo_sos, a.sos " & _
                " order by 2, a.emissao, decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) "

        ElseIf GuiaProdutos.IsSelected Then

            dsProduto.Clear()
            dtProduto.Clear()
            ' Produces one row per invoice item under a product label. The inner join to
            ' v_enge_produto_cadastro on company and product drops items whose product has no
            ' entry there.
            strSql = "select '' vazio, " & _
                " 'Produto: '||e.desc_produto||' ('||b.produto||')' desc_produto, " & _
                " 'Representante: '||d.nome nome_repres, " & _
                " to_char(a.emissao,'yyyy/mm') mes_ano, " & _
                " 'Cliente: '||decode(c.nome_fantasia, null, c.nome, c.nome_fantasia) nome_cliente, " & _
                " 'NF: '||a.nota_fiscal||'-'||a.serie||' emitida em: '||a.emissao||' Tipo de nota: '||z.nome||' - '||decode(a.situacao,0,'NORMAL',1,'CANCELADA','SITUAÇÃO '||a.situacao) nota_fiscal, " & _
                " a.perc_comissao_2 comissao_liquidacao, decode(a.tipo_sos,2,(b.qtde * (nvl(a.sos,50) / 100)),b.qtde) qtde, " & _
                " b.valor_item valor_venda, b.valor_item + nvl(b.valor_ipi,0) valor_nota, " & _
                " b.valor_item percent, " & _
                " a.emissao data_emissao " & _
                " from coml_nota a, " & _
                " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                " where a.empresa = " & _Empresa & _
                " and a.empresa = b.empresa " & _
                " and a.filial = b.filial " & _
                " and a.nota_fiscal = b.nota_fiscal " & _
                " and a.serie = b.serie " & _
                " and a.cliente = c.codigo " & _
                " and a.repres = d.codigo " & _
                " and b.empresa = e.empresa " & _
                " and b.produto = e.produto " & _
                " and c.cidade = g.codigo " & _
                " and g.estado = h.codigo " & _
                " and a.tipo_nota = z.codigo " & _
                " and z.considerar = 'F' " & _
                " and trunc(a.emissao) between :data_inicial and :data_final " & _
                strWhere & _
                " order by e.desc_produto, to_char(a.emissao,'yyyy/mm') "

        ElseIf GuiaCurvaProdutos.IsSelected Then

            dsCurvaProduto.Clear()
            dtCurvaProduto.Clear()
            ' Produces one row per product label over the period, with first and last sale date.
            ' Here quantity is scaled per invoice inside the sum. For two invoices of 10, one with
            ' tipo_sos 2 and sos null, the sum is 5 + 10 = 15. Order by 5 desc is valor_venda,
            ' largest first, then the label.
            strSql = "select e.desc_produto||' ('||b.produto||')' desc_produto, " & _
             " min(trunc(a.emissao)) primeira_venda, " & _
             " max(trunc(a.emissao)) ultima_venda, " & _
             " sum(decode(a.tipo_sos,2, b.qtde * (nvl(a.sos,50) / 100),b.qtde)) qtde, " & _
             " sum(b.valor_item) valor_venda, " & _
             " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) valor_nota, " & _
             " sum(b.valor_item) percent " & _
             " from coml_nota a, " & _
             " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
             " where a.empresa = " & _Empresa & _
             " and a.empresa = b.empresa " & _
             " and a.filial = b.filial " & _
             " and a.nota_fiscal = b.nota_fiscal " & _
             " and a.serie = b.serie " & _
             " and a.cliente = c.codigo " & _
             " and a.repres = d.codigo " & _
             " and b.empresa = e.empresa " & _
             " and b.produto = e.produto " & _
             " and c.cidade = g.codigo " & _
             " and g.estado = h.codigo " & _
             " and a.tipo_nota = z.codigo " & _
             " and z.considerar = 'F' " & _
             " and trunc(a.emissao) between :data_inicial and :data_final " & _
             strWhere & _
             " group by e.desc_produto||' ('||b.produto||')' " & _
             " order by 5 desc, 1 "

        ElseIf GuiaCurvaABCClientes.IsSelected Then

            dsCurvaClientes.Clear()
            dtCurvaClientes.Clear()
            ' Because cpf_cnpj is column 2, order by 5 desc here sorts by qtde, while the
            ' DefaultView sort set after the fill uses valor_venda. The client code is in the
            ' label, so clients with equal names stay apart. The product join keeps only items
            ' whose product is found, though no product column is selected.
            strSql = "select decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||c.codigo||')' nome_cliente, f_sist_mascara_cpf_cnpj(c.cpf_cnpj) cpf_cnpj, " & _
                " min(trunc(a.emissao)) primeira_venda, " & _
                " max(trunc(a.emissao)) ultima_venda, " & _
                " sum(decode(a.tipo_sos,2, b.qtde * (nvl(a.sos,50) / 100),b.qtde)) qtde, " & _
                " sum(b.valor_item) valor_venda, " & _
                " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) valor_nota, " & _
                " sum(b.valor_item) percent " & _
                " from coml_nota a, " & _
                " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                " where a.empresa = " & _Empresa & _
                " and a.empresa = b.empresa " & _
                " and a.filial = b.filial " & _
                " and a.nota_fiscal = b.nota_fiscal " & _
                " and a.serie = b.serie " & _
                " and a.cliente = c.codigo " & _
                " and a.repres = d.codigo " & _
                " and b.empresa = e.empresa " & _
                " and b.produto = e.produto " & _
                " and c.cidade = g.codigo " & _
                " and g.estado = h.codigo " & _
                " and a.tipo_nota = z.codigo " & _
                " and z.considerar = 'F' " & _
                " and trunc(a.emissao) between :data_inicial and :data_final " & _
                strWhere & _
                " group by decode(c.nome_fantasia, null, c.nome, c.nome_fantasia)||' ('||c.codigo||')', f_sist_mascara_cpf_cnpj(c.cpf_cnpj) " & _
                " order by 5 desc, 1 "

        ElseIf GuiaCidadeProduto.IsSelected Then

            dsCidadeProduto.Clear()
            dtCidadeProduto.Clear()
            ' The city label joins description and state sigla with a slash, so city X in state Y
            ' gives 'X/Y'. Rows are summed per city label and product label, then ordered by both.
            strSql = "select '' vazio, g.descricao||'/'||h.sigla nome_cidade, " & _
             " e.desc_produto||' ('||b.produto||')' desc_produto, " & _
             " min(trunc(a.emissao)) primeira_venda, " & _
             " max(trunc(a.emissao)) ultima_venda, " & _
             " sum(decode(a.tipo_sos,2, b.qtde * (nvl(a.sos,50) / 100),b.qtde)) qtde, " & _
             " sum(b.valor_item) valor_venda, " & _
             " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) valor_nota, " & _
             " sum(b.valor_item) percent " & _
             " from coml_nota a, " & _
             " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
             " where a.empresa = " & _Empresa & _
             " and a.empresa = b.empresa " & _
             " and a.filial = b.filial " & _
             " and a.nota_fiscal = b.nota_fiscal " & _
             " and a.serie = b.serie " & _
             " and a.cliente = c.codigo " & _
             " and a.repres = d.codigo " & _
             " and b.empresa = e.empresa " & _
             " and b.produto = e.produto " & _
             " and c.cidade = g.codigo " & _
             " and g.estado = h.codigo " & _
             " and a.tipo_nota = z.codigo " & _
             " and z.considerar = 'F' " & _
             " and trunc(a.emissao) between :data_inicial and :data_final " & _
             strWhere & _
             " group by g.descricao||'/'||h.sigla, e.desc_produto||' ('||b.produto||')' " & _
             " order by 2,3"

        ElseIf GuiaCurvaABCRepresentante.IsSelected Then

            ' Clearing the DataSet empties every table it holds, CURVA_REPRESENTANTE included,
            ' before the fill below.
            dsCurvaRepres.Clear()
            dsCurvaRepres.Clear()
            ' Groups by representative label, nome_fantasia or nome plus code. With no extra
            ' column before the dates, order by 5 is valor_venda, largest first.
            strSql = "select decode(d.nome_fantasia, null, d.nome, d.nome_fantasia)||' ('||d.codigo||')' nome_repres, " & _
                " min(trunc(a.emissao)) primeira_venda, " & _
                " max(trunc(a.emissao)) ultima_venda, " & _
                " sum(decode(a.tipo_sos,2, b.qtde * (nvl(a.sos,50) / 100),b.qtde)) qtde, " & _
                " sum(b.valor_item) valor_venda, " & _
                " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) valor_nota, " & _
                " sum(b.valor_item) percent " & _
                " from coml_nota a, " & _
                " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                " where a.empresa = " & _Empresa & _
                " and a.empresa = b.empresa " & _
                " and a.filial = b.filial " & _
                " and a.nota_fiscal = b.nota_fiscal " & _
                " and a.serie = b.serie " & _
                " and a.cliente = c.codigo " & _
                " and a.repres = d.codigo " & _
                " and b.empresa = e.empresa " & _
                " and b.produto = e.produto " & _
                " and c.cidade = g.codigo " & _
                " and g.estado = h.codigo " & _
                " and a.tipo_nota = z.codigo " & _
                " and z.considerar = 'F' " & _
                " and trunc(a.emissao) between :data_inicial and :data_final " & _
                strWhere & _
                " group by decode(d.nome_fantasia, null, d.nome, d.nome_fantasia)||' ('||d.codigo||')' " & _
                " order by 5 desc, 1 "

        ElseIf GuiaAnaliseFamilia.IsSelected Then

            dsCurvaFamiliaProduto.Clear()
            dtCurvaFamiliaProduto.Clear()
            ' When the outer join to admm_familia_produto finds no family, or the family has no
            ' name, the product is labelled ' Sem família' with a leading space. The family label
            ' is built only from f.nome and e.familia_produto, both of which are in the group by.
            strSql = "select '' vazio, decode(f.nome,null,' Sem família', f.nome||' ('||e.familia_produto||')') desc_familia_produto, " & _
                " e.desc_produto||' ('||b.produto||')' desc_produto, " & _
                 " min(trunc(a.emissao)) primeira_venda, " & _
                 " max(trunc(a.emissao)) ultima_venda, " & _
                 " sum(decode(a.tipo_sos,2, b.qtde * (nvl(a.sos,50) / 100),b.qtde)) qtde, " & _
                 " sum(b.valor_item) valor_venda, " & _
                 " (sum(b.valor_item) + sum(nvl(b.valor_ipi,0))) valor_nota, " & _
                 " sum(b.valor_item) percent " & _
                 " from coml_nota a, " & _
                 " coml_nota_itens b, v_coml_cliente c, v_coml_repres d, v_enge_produto_cadastro e, admm_familia_produto f, sist_cidade g, sist_estado h, fisc_nota_tipo z " & _
                 " where a.empresa = " & _Empresa & _
                 " and a.empresa = b.empresa " & _
                 " and a.filial = b.filial " & _
                 " and a.nota_fiscal = b.nota_fiscal " & _
                 " and a.serie = b.serie " & _
                 " and a.cliente = c.codigo " & _
                 " and a.repres = d.codigo " & _
                 " and b.empresa = e.empresa " & _
                 " and b.produto = e.produto " & _
                 " and e.empresa = f.empresa(+) " & _
                 " and e.familia_produto = f.codigo(+) " & _
                 " and c.cidade = g.codigo " & _
                 " and g.estado = h.codigo " & _
                 " and a.tipo_nota = z.codigo " & _
                 " and z.considerar = 'F' " & _
                 " and trunc(a.emissao) between :data_inicial and :data_final " & _
                 strWhere & _
                 " group by f.nome, e.familia_produto, e.desc_produto||' ('||b.produto||')' " & _
                 " order by 2,3 "

        End If

        ' The command and adapter are prepared on the open connection, which is then closed again.
        ' DataAdapter.Fill opens a closed connection itself and closes it when done, so each fill
        ' below runs inside its own open and close.
        conn.Open()
        Dim cmd As OracleClient.OracleCommand = Nothing
        cmd = New OracleClient.OracleCommand(strSql, conn)
        cmd.CommandType = CommandType.Text
        ' Both dates are bound as the text of the form's date fields to the :data_inicial and
        ' :data_final placeholders. Every query compares these with the trunc of its date column,
        ' so any time on the last day still falls in the range.
        cmd.Parameters.AddWithValue("data_inicial", data_inicial.Text)
        cmd.Parameters.AddWithValue("data_final", data_final.Text)
        adapter = New OracleClient.OracleDataAdapter()
        adapter.SelectCommand = cmd
        conn.Close()

        If GuiaNotas.IsSelected = True Then

            ' The fill branches mirror the query branches above. Each fills the DataSet cleared
            ' for that tab and then takes the table back from it by name.
            adapter.Fill(ds, "NOTAS")
            dt = ds.Tables("NOTAS")
            ' The view sort uses output labels. nota_fiscal and nome_cliente are text labels
            ' starting 'NF: ' and 'Cliente: ', so they sort as text.
            dt.DefaultView.Sort = "nome_repres, mes_ano, nome_cliente, data_emissao, nota_fiscal, descricao"

        ElseIf GuiaPedidosEmissao.IsSelected = True Then

            ' The receivables table TITULOS is filled into dsEmissao next to PEDIDOSEMISSAO, not
            ' into dsTitulos. dsEmissao.Clear at the top of this tab therefore empties both
            ' tables. chave is the column that relates the two. The label and a.emissao are both
            ' aliased data_emissao, and the adapter renames the later one to data_emissao1.
            adapter.Fill(dsEmissao, "PEDIDOSEMISSAO")
            dtEmissao = dsEmissao.Tables("PEDIDOSEMISSAO")
            dtEmissao.DefaultView.Sort = "data_emissao1, nome_cliente"

            ' The receivables text has its own :data_inicial and :data_final placeholders, so a
            ' new command binds the same two date values again on the same connection.
            cmd = Nothing
            cmd = New OracleClient.OracleCommand(strSqlTitulos, conn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("data_inicial", data_inicial.Text)
            cmd.Parameters.AddWithValue("data_final", data_final.Text)
            adapter = New OracleClient.OracleDataAdapter()
            adapter.SelectCommand = cmd
            ' Invoices with no title passing x.situacao < 20 add no row here, because that test
            ' needs a matched title. A title with no payment still appears through the outer join
            ' to crec_titulo_pagto, with ultimo_pagto and valor_pago null, since every payment
            ' column in the sum is null.
            adapter.Fill(dsEmissao, "TITULOS")
            dtTitulos = dsEmissao.Tables("TITULOS")
            dtTitulos.DefaultView.Sort = "vencto"

        ElseIf GuiaCFOP.IsSelected Then

            adapter.Fill(dsCFOP, "NFCFOP")
            dtCFOP = dsCFOP.Tables("NFCFOP")
            ' The view sorts by the same keys the SQL order by uses, by name instead of by
            ' position.
            dtCFOP.DefaultView.Sort = "tipo, cfop, sigla_uf, ano_mes, data_docto "

        ElseIf GuiaPedidosCliente.IsSelected Then

            adapter.Fill(dsPedidoCliente, "PEDIDOSCLIENTE")
            dtPedidoCliente = dsPedidoCliente.Tables("PEDIDOSCLIENTE")
            ' The SQL orders by emission date, but the view re-sorts by client label first, so
            ' each client's invoices appear together in date order.
            dtPedidoCliente.DefaultView.Sort = "nome_cliente, data_emissao "

        ElseIf GuiaRepresentante.IsSelected Then

            adapter.Fill(dsRepresentante, "PORREPRESENTANTE")
            dtRepresentante = dsRepresentante.Tables("PORREPRESENTANTE")
            ' As in the client tab, the view groups rows by the representative label before date,
            ' overriding the SQL order by emission.
            dtRepresentante.DefaultView.Sort = "nome_repres, data_emissao "

        ElseIf GuiaPedidosSituacao.IsSelected Then

            adapter.Fill(dsSituacao, "PEDIDOSSITUACAO")
            dtSituacao = dsSituacao.Tables("PEDIDOSSITUACAO")
            ' The view sorts situation labels as text, matching the SQL order by 2, then date and
            ' client.
            dtSituacao.DefaultView.Sort = "situacao, data_emissao, nome_cliente "

        ElseIf GuiaPedidosCidade.IsSelected Then

            adapter.Fill(dsCidade, "PEDIDOSCIDADE")
            dtCidade = dsCidade.Tables("PEDIDOSCIDADE")
            ' The view keeps the SQL order of city then client, and adds emission date for a
            ' client's several invoices.
            dtCidade.DefaultView.Sort = "nome_cidade, nome_cliente, data_emissao "

        ElseIf GuiaCidadeProduto.IsSelected Then

            adapter.Fill(dsCidadeProduto, "CIDADEXPRODUTO")
            dtCidadeProduto = dsCidadeProduto.Tables("CIDADEXPRODUTO")
            ' The view sort repeats the SQL order by 2,3, by city label and product label.
            dtCidadeProduto.DefaultView.Sort = "nome_cidade, desc_produto "

        ElseIf GuiaPedidosEstado.IsSelected Then

            adapter.Fill(dsEstado, "PEDIDOSESTADO")
            dtEstado = dsEstado.Tables("PEDIDOSESTADO")
            ' The view sorts by state description, client label and date, the same order the SQL
            ' produced for state and client.
            dtEstado.DefaultView.Sort = "nome_estado, nome_cliente, data_emissao "

        ElseIf GuiaProdutos.IsSelected = True Then

            adapter.Fill(dsProduto, "PRODUTOS")
            dtProduto = dsProduto.Tables("PRODUTOS")
            ' nota_fiscal in this view sort is the label text, so rows of one client and month
            ' order by the 'NF: ' text.
            dtProduto.DefaultView.Sort = "desc_produto, nome_repres, mes_ano, nome_cliente, nota_fiscal"

        ElseIf GuiaCurvaProdutos.IsSelected Then

            adapter.Fill(dsCurvaProduto, "CURVA_PRODUTOS")
            dtCurvaProduto = dsCurvaProduto.Tables("CURVA_PRODUTOS")
            ' The view sort matches the SQL order: highest valor_venda first, with ties broken by
            ' product label.
            dtCurvaProduto.DefaultView.Sort = "valor_venda desc, desc_produto asc"

        ElseIf GuiaCurvaABCClientes.IsSelected Then

            adapter.Fill(dsCurvaClientes, "CURVA_CLIENTES")
            dtCurvaClientes = dsCurvaClientes.Tables("CURVA_CLIENTES")
            ' The view sort uses valor_venda, so it replaces the qtde order that the SQL order by
            ' 5 produced for this tab.
            dtCurvaClientes.DefaultView.Sort = "valor_venda desc, nome_cliente asc"

        ElseIf GuiaCurvaABCRepresentante.IsSelected Then

            adapter.Fill(dsCurvaRepres, "CURVA_REPRESENTANTE")
            dtCurvaRepres = dsCurvaRepres.Tables("CURVA_REPRESENTANTE")
            ' Highest valor_venda first, then the representative label, the same order as the SQL.
            dtCurvaRepres.DefaultView.Sort = "valor_venda desc, nome_repres asc"

        ElseIf GuiaAnaliseFamilia.IsSelected Then

            adapter.Fill(dsCurvaFamiliaProduto, "CURVA_FAMILIA_PRODUTOS")
            dtCurvaFamiliaProduto = dsCurvaFamiliaProduto.Tables("CURVA_FAMILIA_PRODUTOS")
            ' The view sorts by family label, so the leading space in ' Sem família' sets it apart
            ' from named families in text order.
            dtCurvaFamiliaProduto.DefaultView.Sort = "desc_familia_produto asc, desc_produto asc"

        ElseIf GuiaNFProdutosSTIPI.IsSelected Then

            adapter.Fill(dsNFProdutosSTIPI, "PRODUTOS_NF_IPI_ST")
            dtNFProdutosSTIPI = dsNFProdutosSTIPI.Tables("PRODUTOS_NF_IPI_ST")
            ' nota_fiscal is the label text starting 'NF: ', so the view puts NF 10 before NF 9 on
            ' the same date, unlike the numeric order of the SQL.
            dtNFProdutosSTIPI.DefaultView.Sort = "data_emissao, nota_fiscal, descricao"

        End If

        conn.Close()
        ' Returns the table of the selected tab. These tests run in a different order from the
        ' branches above, but each tab returns the table it just filled.
        If GuiaNotas.IsSelected = True Then Return dt
        If GuiaProdutos.IsSelected = True Then Return dtProduto
        If GuiaCFOP.IsSelected = True Then Return dtCFOP
        If GuiaAnaliseFamilia.IsSelected = True Then Return dtCurvaFamiliaProduto
        If GuiaPedidosEmissao.IsSelected = True Then Return dtEmissao
        If GuiaPedidosCliente.IsSelected = True Then Return dtPedidoCliente
        If GuiaRepresentante.IsSelected = True Then Return dtRepresentante
        If GuiaPedidosSituacao.IsSelected = True Then Return dtSituacao
        If GuiaPedidosCidade.IsSelected = True Then Return dtCidade
        If GuiaCidadeProduto.IsSelected = True Then Return dtCidadeProduto
        If GuiaPedidosEstado.IsSelected = True Then Return dtEstado
        If GuiaNFProdutosSTIPI.IsSelected = True Then Return dtNFProdutosSTIPI
        If GuiaCurvaABCClientes.IsSelected = True Then Return dtCurvaClientes
        If GuiaCurvaABCRepresentante.IsSelected = True Then Return dtCurvaRepres
        ' When no other tab is selected, nothing was filled in this call and the product curve
        ' table is returned as it stands.
        Return dtCurvaProduto
    End Function

#End Region

End Class
