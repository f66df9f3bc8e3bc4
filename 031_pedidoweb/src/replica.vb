''' <summary>
''' Replicates reference and transactional data from an Oracle source into a MySQL store, with one
''' public routine per destination table. Most routines load the whole source result into a
''' DataTable. For each row they probe the destination by key, build either an UPDATE or an INSERT
''' as text, and run it inside a per-row Try so that a failure only shows a message box and the loop
''' goes on. tabela_clientes instead deletes and re-inserts each client's link, and titulo_pagto
''' clears a recent date window before inserting. atualiza_web pushes order status back only for
''' orders already present, and calls EmailSituacao before its update so the mail can compare the
''' stored status with the new one. Most quoted text values pass through sqlTexto, while numeric
''' values are spliced in as their ToString form.
''' </summary>
Module replica
    Private Function sqlTexto(ByVal valor As String) As String
        ' Escapes characters such as single quotes and backslashes so the value can sit inside a
        ' MySQL string literal; it adds no surrounding quotes, so every caller wraps the result in
        ' ' and '.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(valor)
    End Function

    'Copia estados do ERP para o ecommerce
    Public Sub estados()
        Dim dt As DataTable
        Dim a As Integer
        ' Each source row carries the state code and its description, and the destination keys
        ' states by that same code.
        Dim sql As String = "Select codigo, descricao from sist_estado"

        ' The full source result is read before any destination statement runs, so the loop works
        ' over a fixed snapshot.
        dt = ora_getDataTable(sql)

        Dim estado As String
        Dim row As DataRow

        For Each row In dt.Rows
            estado = row("codigo").ToString

            Dim sqlSelect, sqlUp, c As String
            Dim achou As Boolean
            ' The probe compares idestado to the code as a quoted string, but the update and
            ' insert below place the code without quotes, so those two statements only parse when
            ' the code is a numeric literal.
            sqlSelect = "Select * from estados where idestado = '" & sqlTexto(estado) & "'"
            ' HasRows is true when at least one destination row matches, and that choice decides
            ' between UPDATE and INSERT, which makes the routine safe to run repeatedly over the
            ' same states.
            achou = mysql_getDataReader(sqlSelect).HasRows
            If achou Then
                sqlUp = "update estados set nm_estado = '" & sqlTexto(row("descricao").ToString) & "' where idestado = " & estado
            Else
                sqlUp = "insert into estados (idestado, nm_estado) values (" & row("codigo").ToString & ", '" & sqlTexto(row("descricao").ToString) & "')"
            End If

            ' The Try wraps each row on its own, so one rejected statement raises a modal MsgBox
            ' and, once it is dismissed, the loop continues with the next state.
            Try
                mysql_executeQuery(sqlUp)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            a = a + 1

        Next
    End Sub

    Public Sub cidades()
        Dim dt As DataTable
        Dim a As Integer
        ' Only codigo, descricao and estado are read from the returned columns; estado becomes the
        ' city's idestado link.
        Dim sql As String = "Select * from sist_cidade"

        dt = ora_getDataTable(sql)

        Dim cidade As String
        Dim row As DataRow

        For Each row In dt.Rows
            cidade = row("codigo").ToString

            Dim sqlSelect, sqlUp, c As String
            Dim achou As Boolean
            ' The city code is placed unquoted, both here and in the statements below, so it must
            ' be numeric.
            sqlSelect = "Select * from cidades where idcidade = " & cidade
            achou = mysql_getDataReader(sqlSelect).HasRows
            If achou Then
                ' The state link is stored as a quoted string, whereas idcidade stays numeric.
                sqlUp = "update cidades set nm_cidade = '" & sqlTexto(row("descricao").ToString) & "', idestado = '" & sqlTexto(row("estado").ToString) & "' where idcidade = " & cidade
            Else
                sqlUp = "insert into cidades (idcidade, nm_cidade, idestado) values (" & row("codigo").ToString & ", '" & sqlTexto(row("descricao").ToString) & "', '" & sqlTexto(row("estado").ToString) & "')"
            End If

            Try
                mysql_executeQuery(sqlUp)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            a = a + 1

        Next

    End Sub

    Public Sub clientes()
        Dim dt As DataTable
        Dim a As Integer
        ' nvl(repres,1) gives clients without a representative the value 1, so the unquoted repres
        ' in the statements below is never empty for such rows. The billing and delivery parts
        ' (street, district, city and cep) are fetched separately so they can be folded into
        ' single text fields.
        Dim sql As String = "Select " & _
        "codigo, " & _
        "tipo_cliente, " & _
        "cpf_cnpj, " & _
        "insc_estadual, " & _
        "F_SIST_TRANSLATE(nome) nome, " & _
        "cep_ent, " & _
        "cep_cob , " & _
        "F_SIST_TRANSLATE(nome_fantasia) NOME_FANTASIA, " & _
        "F_SIST_TRANSLATE(endereco_com_numero) endereco, " & _
        "F_SIST_TRANSLATE(bairro) bairro, " & _
        "email_nfe, " & _
        "cidade, " & _
        "cep, " & _
        "fone, " & _
        "fax, " & _
        "celular, " & _
        "optante_simples, " & _
        "numero, " & _
        "F_SIST_TRANSLATE(complemento) complemento, " & _
        "F_SIST_TRANSLATE(ende_cobranca_com_numero) ende_cobranca_com_numero, " & _
        "F_SIST_TRANSLATE(ende_entrega_com_numero) ende_entrega_com_numero, " & _
        "nvl(repres,1) repres, " & _
        "F_SIST_TRANSLATE(bairro_cob) bairro_cob, " & _
        "F_SIST_TRANSLATE(bairro_ent) bairro_ent, " & _
        "F_SIST_RETORNA_CIDADE_ESTADO(cidade_cob) cidade_cob, " & _
        "F_SIST_RETORNA_CIDADE_ESTADO(cidade_ent) cidade_ent " & _
        "from v_coml_cliente"


        ' All clients from the view are loaded at once; the row count drives how many probe and
        ' write round trips follow.
        dt = ora_getDataTable(sql)

        Dim cliente As String
        Dim row As DataRow

        For Each row In dt.Rows
            cliente = row("codigo").ToString

            Dim sqlSelect, sqlUp, c As String
            Dim achou As Boolean
            ' Clients are matched on the numeric code, which is placed without quotes.
            sqlSelect = "Select * from clientes where idcliente = " & cliente
            achou = mysql_getDataReader(sqlSelect).HasRows
            If achou Then
                ' The billing and delivery columns are each built as one composite string before
                ' escaping, for example "<street> Bairro: <district> Cidade: <city> Cep: <cep>".
                ' sqlTexto is applied to the whole composite, so any quote inside any part is
                ' escaped. idcidade and repres are written unquoted.
                sqlUp = "update clientes set " & _
                "tipo = '" & sqlTexto(row("tipo_cliente").ToString) & "', " & _
                "cnpj_cpf = '" & sqlTexto(row("cpf_cnpj").ToString) & "', " & _
                "inscricao_estadual = '" & sqlTexto(row("insc_estadual").ToString) & "', " & _
                "razao_social = '" & sqlTexto(row("nome").ToString) & "', " & _
                "fantasia = '" & sqlTexto(row("nome_fantasia").ToString) & "', " & _
                "endereco = '" & sqlTexto(row("endereco").ToString) & "', " & _
                "bairro = '" & sqlTexto(row("bairro").ToString) & "', " & _
                "email = '" & sqlTexto(row("email_nfe").ToString) & "', " & _
                "idcidade = " & row("cidade").ToString & ", " & _
                " " & _
                "cep = '" & sqlTexto(row("cep").ToString) & "', " & _
                "fone = '" & sqlTexto(row("fone").ToString) & "', " & _
                "fax = '" & sqlTexto(row("fax").ToString) & "', " & _
                "celular = '" & sqlTexto(row("celular").ToString) & "', " & _
                "simples = '" & sqlTexto(row("optante_simples").ToString) & "', " & _
                "numero = '" & sqlTexto(row("numero").ToString) & "', " & _
                "complemento = '" & sqlTexto(row("complemento").ToString) & "', " & _
                "endereco_cobranca = '" & sqlTexto(row("ende_cobranca_com_numero").ToString & " Bairro: " & row("bairro_cob").ToString & " Cidade: " & row("cidade_cob").ToString & " Cep: " & row("cep_cob").ToString) & "', " & _
                "endereco_entrega = '" & sqlTexto(row("ende_entrega_com_numero").ToString & " Bairro: " & row("bairro_ent").ToString & " Cidade: " & row("cidade_ent").ToString & " Cep: " & row("cep_ent").ToString) & "', " & _
                "repres = " & row("repres").ToString & " where idcliente = " & row("codigo")
            Else
                ' The column list and the value list pair up by position, twenty entries each, in
                ' the same order as the update above; adding a field means adding it at the same
                ' position in both lists.
                sqlUp = "insert into clientes (" & _
                "idcliente, " & _
                "tipo, " & _
                "cnpj_cpf, " & _
                "inscricao_estadual, " & _
                "razao_social, " & _
                "fantasia, " & _
                "endereco, " & _
                "bairro, " & _
                "email, " & _
                "idcidade, " & _
                "cep, " & _
                "fone, " & _
                "fax, " & _
                "celular, " & _
                "simples, " & _
                "numero, " & _
                "complemento, " & _
                "endereco_cobranca, " & _
                "endereco_entrega, " & _
                "repres " & _
                ") values (" & _
                "" & row("codigo").ToString & ", " & _
                "'" & sqlTexto(row("tipo_cliente").ToString) & "', " & _
                "'" & sqlTexto(row("cpf_cnpj").ToString) & "', " & _
                "'" & sqlTexto(row("insc_estadual").ToString) & "', " & _
                "'" & sqlTexto(row("nome").ToString) & "', " & _
                "'" & sqlTexto(row("nome_fantasia").ToString) & "', " & _
                "'" & sqlTexto(row("endereco").ToString) & "', " & _
                "'" & sqlTexto(row("bairro").ToString) & "', " & _
                "'" & sqlTexto(row("email_nfe").ToString) & "', " & _
                row("cidade").ToString & ", " & _
                "'" & sqlTexto(row("cep").ToString) & "', " & _
                "'" & sqlTexto(row("fone").ToString) & "', " & _
                "'" & sqlTexto(row("fax").ToString) & "', " & _
                "'" & sqlTexto(row("celular").ToString) & "', " & _
                "'" & sqlTexto(row("optante_simples").ToString) & "', " & _
                "'" & sqlTexto(row("numero").ToString) & "', " & _
                "'" & sqlTexto(row("complemento").ToString) & "', " & _
                "'" & sqlTexto(row("ende_cobranca_com_numero").ToString & " Bairro: " & row("bairro_cob").ToString & " Cidade: " & row("cidade_cob").ToString & " Cep: " & row("cep_cob").ToString) & "', " & _
                "'" & sqlTexto(row("ende_entrega_com_numero").ToString & " Bairro: " & row("bairro_ent").ToString & " Cidade: " & row("cidade_ent").ToString & " Cep: " & row("cep_ent").ToString) & "', " & _
                row("repres").ToString & ")"
            End If

            Try
                mysql_executeQuery(sqlUp)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            a = a + 1

        Next

    End Sub

    Public Sub produtos()
        Dim dt As DataTable
        Dim a As Integer
        ' The (+) markers make the stock table an outer join, so products without a stock row are
        ' kept and NVL turns that missing quantity into 0. The stock side is restricted to fixed
        ' filial and estoque values inside the join. The color join is an inner join, so products
        ' with no matching color row are dropped. decode turns a null data_inativo into 'N' and
        ' any date into 'S'. The GROUP BY collapses duplicate combinations of the listed columns.
        Dim sql As String = "select a.produto, " & _
                            "a.desc_produto desc_produto, " & _
                            "a.unidade unidade, " & _
                            "a.classif_fiscal classif_fiscal, " & _
                            "f_sist_ponto(a.perc_ipi_venda) perc_ipi_venda, " & _
                            "NVL(f_sist_ponto(b.qtde),0) qtde, " & _
                            "a.complemento_derivacao complemento, " & _
                            "c.descricao cor, " & _
                            "decode(a.data_inativo,null,'N','S') inativo " & _
                            " from v_enge_produto a, esto_estoque b, enge_produto_cor c " & _
                            "where b.filial(+) = 500 " & _
                            "and b.produto(+) = a.produto " & _
                            "and b.estoque(+) = 1 " & _
                            "and c.cor = a.cor " & _
                            "group by " & _
                            "a.produto, " & _
                            "a.desc_produto, " & _
                            "a.unidade, " & _
                            "a.classif_fiscal, " & _
                            "a.perc_ipi_venda, " & _
                            "b.qtde, " & _
                            "a.cor, " & _
                            "a.complemento_derivacao, " & _
                            "c.descricao, " & _
                            "a.data_inativo"

        ' Product rows come back already joined with stock and color, so each row maps to exactly
        ' one destination product.
        dt = ora_getDataTable(sql)

        Dim produto As String
        Dim row As DataRow
        Dim nm_produto As String

        For Each row In dt.Rows
            produto = row("produto").ToString
            ' The display name joins description, color and complement with " - ". For example,
            ' "Camisa", "Azul" and "P" give "Camisa - Azul - P", and an empty complement leaves a
            ' trailing " - ".
            nm_produto = row("desc_produto").ToString & " - " & row("cor").ToString & " - " & row("complemento").ToString

            Dim sqlSelect, sqlUp, c As String
            Dim achou As Boolean
            ' Product codes are treated as text and quoted in the probe, the update and the insert
            ' alike.
            sqlSelect = "Select idproduto from produtos where idproduto = '" & sqlTexto(produto) & "'"
            achou = mysql_getDataReader(sqlSelect).HasRows
            If achou Then
                ' Each update forces preco_unit back to 0; prices are kept per table in
                ' tabela_preco by tabela_precos. Here perc_ipi and qt_estoque are written as
                ' quoted strings.
                sqlUp = "update produtos set " & _
                "nm_produto = '" & sqlTexto(nm_produto) & "', " & _
                "un = '" & sqlTexto(row("unidade").ToString) & "', " & _
                "class_fiscal = '" & sqlTexto(row("classif_fiscal").ToString) & "', " & _
                "perc_ipi = '" & sqlTexto(row("perc_ipi_venda").ToString) & "', " & _
                "qt_estoque = '" & sqlTexto(row("qtde").ToString) & "', " & _
                "cor = '" & sqlTexto(row("cor").ToString) & "', " & _
                "inativo = '" & sqlTexto(row("inativo").ToString) & "', " & _
                "preco_unit = 0 where idproduto = '" & sqlTexto(produto) & "'"
            Else
                ' Unlike the update, the insert places perc_ipi_venda and qtde without quotes, so
                ' those values must already be numeric literals for the statement to parse.
                sqlUp = "insert into produtos (" & _
                              "idproduto, " & _
                              "nm_produto, " & _
                              "un, " & _
                              "class_fiscal, " & _
                              "perc_ipi, " & _
                              "qt_estoque, " & _
                              "preco_unit, " & _
                              "cor, " & _
                              "inativo) values ('" & _
                              sqlTexto(row("produto").ToString) & "', '" & _
                              sqlTexto(nm_produto) & "', '" & _
                              sqlTexto(row("unidade").ToString) & "', '" & _
                              sqlTexto(row("classif_fiscal").ToString) & "', " & _
                              row("perc_ipi_venda").ToString & ", " & _
                              row("qtde").ToString & "," & _
                              "0, '" & _
                              sqlTexto(row("cor").ToString) & "', '" & _
                              sqlTexto(row("inativo").ToString) & "')"

            End If

            Try
                mysql_executeQuery(sqlUp)
            Catch ex As Exception
                ' The failing statement text is appended to the message so the offending row can
                ' be identified.
                MsgBox(ex.Message & sqlUp)

            End Try
            a = a + 1

        Next

    End Sub


    Public Sub tabela_precos()
        Dim produto, sqlSelect, sqlIn As String
        Dim dt As DataTable
        Dim tabela As String
        Dim row As DataRow
        Dim achou As Boolean
        Dim a As Integer
        ' Prices are keyed by the pair of table and product; preco_venda arrives already passed
        ' through f_sist_ponto.
        Dim sql As String = "Select tabela, produto, f_sist_ponto(preco_venda) preco_venda from cust_tabela_preco_produto"

        dt = ora_getDataTable(sql)

        For Each row In dt.Rows
            tabela = row("tabela").ToString
            produto = row("produto").ToString
            ' The probe needs both parts of the key: the table number unquoted and the product
            ' code quoted.
            sqlSelect = "Select * from tabela_preco where idtabela = " & tabela & " and idproduto = '" & sqlTexto(produto) & "'"

            achou = mysql_getDataReader(sqlSelect).HasRows
            If achou Then
                ' The price is placed unquoted, so it must be a numeric literal.
                sqlIn = "update tabela_preco set preco = " & row("preco_venda").ToString & " where idtabela = " & tabela & " and idproduto = '" & sqlTexto(produto) & "'"
            Else
                sqlIn = "insert into tabela_preco (idtabela, idproduto, preco) values (" & row("tabela").ToString & ", '" & sqlTexto(row("produto").ToString) & "', " & row("preco_venda").ToString & ")"
            End If

            Try
                mysql_executeQuery(sqlIn)
            Catch ex As Exception
                MsgBox(ex.Message)

            End Try
            a = a + 1

        Next
    End Sub

    Public Sub tabela_clientes()
        Dim cliente, sqlUpdate, sqlInsert As String
        Dim dt As DataTable
        Dim tabela As String
        Dim row As DataRow
        Dim a As Integer
        ' nvl maps clients without a price table to 0, so such clients still receive a link row
        ' with idtabela 0.
        Dim sql As String = "Select nvl(tabela_preco,0) tabela_preco, codigo from v_coml_cliente"

        dt = ora_getDataTable(sql)

        For Each row In dt.Rows
            tabela = row("tabela_preco").ToString
            cliente = row("codigo").ToString
            ' Deleting and then inserting leaves one link per client whenever the delete succeeds,
            ' with no need to probe first. If the delete fails, its message is shown and the
            ' insert is still attempted.
            sqlUpdate = "delete from tabela_cliente where idcliente = " & cliente
            Try
                mysql_executeQuery(sqlUpdate)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' Both values are placed unquoted.
            sqlInsert = "insert into tabela_cliente (idtabela, idcliente) values (" & row("tabela_preco").ToString & ", " & row("codigo").ToString & ")"

            Try
                mysql_executeQuery(sqlInsert)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            a = a + 1

        Next
    End Sub

    Public Sub titulo_pagto()
        Dim dt As DataTable
        Dim a As Integer
        ' Only titles due within the last 90 days or later, and only those with a representative,
        ' are read. Dates are formatted as yyyy/MM/dd text. Commission is comissao_2 times
        ' base_comissao over 100, so 5 and 1000 give 50. A missing invoice or order becomes 0.
        Dim sql As String = "Select " & _
        "a.empresa empresa, " & _
        "a.filial filial, " & _
        "a.titulo titulo, " & _
        "to_char(b.emissao,'yyyy/MM/dd') emissao, " & _
        "to_char(b.vencto,'yyyy/MM/dd') vencto, " & _
        "f_sist_ponto(b.valor) valor, " & _
        "f_sist_ponto(b.saldo) saldo, " & _
        "b.cobranca cobranca, " & _
        "nvl(b.nota_fiscal,0) nota_fiscal, " & _
        "nvl(b.pedido,0) pedido_erp, " & _
        "f_sist_ponto((a.comissao_2 * a.base_comissao)/100) comissao, " & _
        "to_char(a.data_baixa,'yyyy/MM/dd') data_baixa, " & _
        "a.cliente cliente, " & _
        "a.repres repres_erp " & _
        "from v_crec_titulo_pagto a, crec_titulo b " & _
        "where b.empresa = a.empresa " & _
        "and b.filial = a.filial " & _
        "and b.titulo = a.titulo " & _
        "and b.vencto > (sysdate - 90) " & _
        "and a.repres is not null"
        ' This delete uses the same 90-day window on vencto as the source filter, and it runs
        ' before the loop, so titles in the window are rebuilt from scratch instead of duplicated.
        ' Destination rows due earlier are left untouched.
        Dim sql_delete As String = "Delete from crec_titulo where vencto > (current_date - 90) "

        Try
            mysql_executeQuery(sql_delete)
        Catch ex As Exception
            MsgBox(ex.Message & "Erro 1")
        End Try
        ' The Oracle read happens after the MySQL delete, so if the read fails the window has
        ' already been cleared.
        dt = ora_getDataTable(sql)
        Dim pedido_online As String
        Dim row As DataRow
        For Each row In dt.Rows

            Dim sqlIns As String
            ' Reset for each row, so the insert gets 0 when the order lookup finds nothing or
            ' throws.
            pedido_online = "0"
            ' Looks up the web order number that the ERP order carries, matched on order, company
            ' and branch.
            Dim sqlSelectPedido As String = "Select nvl(pedido_internet,0) pedido_internet from coml_pedido where pedido = '" & row("pedido_erp").ToString & "' and empresa = " & row("empresa").ToString & " and filial = " & row("filial").ToString
            Dim dr As System.Data.OracleClient.OracleDataReader
            Try
                ' The query runs once to test for rows and again to obtain a reader positioned for
                ' Read.
                If ora_getDataReader(sqlSelectPedido).HasRows Then

                    dr = ora_getDataReader(sqlSelectPedido)
                    dr.Read()
                    ' pedido_internet is nvl'd to 0 at the source and inserted unquoted.
                    pedido_online = dr("pedido_internet").ToString
                    dr.Close()
                End If
            Catch ex As Exception
                MsgBox("Erro ao buscar pedido!" & ex.Message & "'" & row("pedido_erp").ToString & "'")
            End Try

            ' Fifteen columns, every one inserted fresh, since the window was cleared above. A
            ' null data_baixa arrives as DBNull, whose ToString is empty, so it is stored as ''.
            sqlIns = "insert into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cobranca, nota_fiscal, pedido_erp, pedido_online, comissao, cliente, repres_erp, data_baixa) values (" & _
                row("empresa").ToString & ", " & _
                row("filial").ToString & ", '" & _
                sqlTexto(row("titulo").ToString) & "', '" & _
                sqlTexto(row("emissao").ToString) & "', '" & _
                sqlTexto(row("vencto").ToString) & "', " & _
                row("valor").ToString & ", " & _
                row("saldo").ToString & ", " & _
                row("cobranca").ToString & ", " & _
                row("nota_fiscal").ToString & ", '" & _
                sqlTexto(row("pedido_erp").ToString) & "', " & _
                pedido_online & ", " & _
                row("comissao").ToString & ", " & _
                row("cliente").ToString & ", " & _
                row("repres_erp").ToString & ", '" & _
                sqlTexto(row("data_baixa").ToString) & "')"
            Try
                mysql_executeQuery(sqlIns)
            Catch ex As Exception
                MsgBox(ex.Message & sqlIns & " - Erro 2")
            End Try
            a = a + 1

        Next
    End Sub

    Public Sub atualiza_web()
        Dim dt As DataTable
        Dim a As Integer
        ' Selects web orders whose situacao differs from 1 and that fall after a fixed emission
        ' cutoff, oldest first, together with the ERP order number, the finance note and the
        ' invoice returned by f_coml_retorna_nf_pedido.
        Dim sql As String = "Select " & _
        "pedido, " & _
        "situacao, " & _
        "nvl(pedido_erp,0) pedido_erp, " & _
        "obs_financeiro, " & _
        "nvl(f_coml_retorna_nf_pedido(pedido_erp),null) nfe " & _
        "from coml_pedido_online " & _
        "where situacao <> 1 " & _
        "and data_emissao > '01/11/2015' " & _
        "order by data_emissao asc"
        dt = ora_getDataTable(sql)

        Dim db As String
        Dim myConn As MySql.Data.MySqlClient.MySqlConnection
        Dim myCmd As MySql.Data.MySqlClient.MySqlCommand
        Dim row As DataRow, existe As Boolean
        For Each row In dt.Rows
            Dim sqlInfo As String
            db = row("pedido").ToString
            sqlInfo = "Select * from pedidos where idpedido = " & db
            ' Each row opens its own MySQL connection from the lojaweb setting only to test
            ' whether the order exists, and closes it straight after reading HasRows.
            Dim strServer As String = My.Settings.lojaweb
            myConn = New MySql.Data.MySqlClient.MySqlConnection(strServer)
            myCmd = New MySql.Data.MySqlClient.MySqlCommand(sqlInfo, myConn)
            myConn.Open()

            existe = myCmd.ExecuteReader.HasRows


            myConn.Close()
            ' Orders missing from the destination are skipped: nothing is inserted for them.
            If existe Then
                ' The mail must go out before the update below, because EmailSituacao compares the
                ' stored idstatus with the new one; after the update they would match and no mail
                ' would be sent.
                EmailSituacao(row("pedido").ToString, row("situacao").ToString)

                ' Writes back the status, ERP order, finance note and invoice; the status and
                ' order id are placed unquoted.
                Dim sql_Upd As String = "update pedidos set idstatus = " & row("situacao").ToString & ",pedido_erp = '" & _
                                     sqlTexto(row("pedido_erp").ToString) & "', obs_financ = '" & sqlTexto(row("obs_financeiro").ToString) & "', nfe = '" & sqlTexto(row("nfe").ToString) & "' where idpedido = " & row("pedido").ToString
                Try
                    mysql_executeQuery(sql_Upd)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
            a = a + 1
        Next
    End Sub

    ''' <summary>
    ''' Sends a status-change e-mail to the order's representative. The old status is the one
    ''' currently stored in pedidos, and the new status is the caller's value.
    ''' </summary>
    Public Sub EmailSituacao(ByVal pedidoweb As String, ByVal novasituacao As String)

        ' Reads the stored status together with the company, which scopes the Oracle lookup below.
        Dim sqlSelect As String = "Select idstatus, idempresa from pedidos where idpedido=" & pedidoweb
        Dim dt As DataTable
        dt = mysql_getDataTable(sqlSelect)
        Dim row As DataRow
        Dim nome As String
        Dim emailrepres As String
        Dim pedidozenthi As String
        Dim situacao As String
        Dim cliente As String
        Dim nomerepres As String
        Dim dr As System.Data.OracleClient.OracleDataReader
        Dim drmysql As MySql.Data.MySqlClient.MySqlDataReader
        Dim nomecliente As String
        Dim novasituacaodescr As String
        For Each row In dt.Rows
            ' A mail is prepared only when the status actually changes; for example, stored 2 and
            ' new 3 send a mail, while 3 and 3 do nothing.
            If Not novasituacao = row("idstatus").ToString Then
                ' Joins the online order to its representative by code to get the recipient
                ' address, the representative's name, the ERP order number and the client's code
                ' and name.
                Dim sqlsit As String = "Select a.repres representante, b.e_mail emailrepres, b.nome nomerepres, a.pedido_erp pedido_erp, a.codigo_cliente cliente, f_sist_nome_correntista(a.empresa, a.codigo_cliente) nomecliente  " & _
                " from coml_pedido_online a, v_coml_repres b " & _
                " where a.pedido = " & pedidoweb & _
                " and a.empresa = " & row("idempresa").ToString & _
                " and b.codigo = a.repres"
                dr = ora_getDataReader(sqlsit)

                Try
                    ' If Read finds no row, reading a column throws and only a message is shown.
                    ' The variables then keep any earlier values, and if none were ever set,
                    ' emailrepres stays Nothing and the check below exits.
                    dr.Read()
                    nome = dr("representante").ToString
                    emailrepres = dr("emailrepres").ToString
                    nomerepres = dr("nomerepres").ToString
                    nomecliente = dr("nomecliente").ToString
                    cliente = dr("cliente").ToString
                    pedidozenthi = dr("pedido_erp").ToString
                Catch ex As Exception
                    MsgBox("Erro ao buscar dados do pedido online!" & pedidoweb & " " & ex.Message)
                End Try


                dr.Close()

                ' Both the new and the old status codes are translated to descriptions from the
                ' MySQL situacao table for the mail body.
                Dim sqlsituacaoNova = "Select nm_situacao from situacao where idsituacao = " & novasituacao


                drmysql = mysql_getDataReader(sqlsituacaoNova)
                Try
                    drmysql.Read()
                    novasituacaodescr = drmysql("nm_situacao")
                Catch ex As Exception
                    MsgBox("Erro ao buscar situação nova!" & ex.Message)
                End Try
                drmysql.Close()


                Dim sqlsituacao As String = "Select nm_situacao from situacao where idsituacao = " & row("idstatus").ToString
                drmysql = mysql_getDataReader(sqlsituacao)
                Try
                    drmysql.Read()
                    situacao = drmysql("nm_situacao")
                Catch ex As Exception
                    MsgBox("Erro ao buscar situação antiga!" & ex.Message)
                End Try
                drmysql.Close()
                ' Exit Sub leaves the whole method, so any further rows returned for this order
                ' are not processed either.
                If String.IsNullOrEmpty(emailrepres) Then
                    Exit Sub
                End If


                ' The HTML body shows the representative's name, the web and ERP order numbers,
                ' the client code and name, and the old and new status as code-description pairs.
                Try
                    Dim Email As New System.Net.Mail.MailMessage
                    Email.To.Add(New System.Net.Mail.MailAddress(emailrepres))
                    Dim Var_Cliente As New System.Net.Mail.SmtpClient(My.Settings.servidor_smtp)
                    Email.IsBodyHtml = True
                    Email.Subject = "Mudanca situação do pedido Web número:" & pedidoweb
                    Email.Body = "<html><body><br>" & "<b>" & "Sr(a) " & nomerepres & _
                    "<br><br>" & "Informamos que o pedido Web número: " & pedidoweb & ", pedido ERP número: " & pedidozenthi & _
                    "<br>Cliente: " & cliente & "-" & nomecliente & "<br>Mudou da situação " & row("idstatus").ToString & "-" & situacao & " para a nova situação " & novasituacao & "-" & novasituacaodescr & "<br><br><br>" & "Atenciosamente" & _
                        "<br><br>" & "Distribuidora Setor Comercial" & "</b>" & "</body></html>"
                    Email.From = New System.Net.Mail.MailAddress("nfe@empresa.example")

                    ' The port of the settings, with explicit credentials. SSL is not enabled here.
                    Var_Cliente.Port = My.Settings.porta_smtp
                    Var_Cliente.Credentials = New System.Net.NetworkCredential("nfe@empresa.example", "<senha>")
                    Var_Cliente.Send(Email)

                Catch ex As Exception
                    ' Any failure while building or sending the mail ends the method silently,
                    ' without the message box used elsewhere, so the caller still goes on to
                    ' update the order.
                    Exit Sub
                End Try
            End If
        Next
    End Sub
End Module
