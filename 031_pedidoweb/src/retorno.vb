Imports MySql.Data.MySqlClient

''' <summary>
''' Copies web orders from MySQL into the Oracle tables coml_pedido_online and
''' coml_pedido_online_itens, and removes MySQL price rows that no longer exist in Oracle. pedidos,
''' pedidos_bloqueia and pedidos_itens all select the same set of MySQL orders, those with idstatus
''' 4 or 8. pedidos writes the Oracle header rows and sets each MySQL order to status 8, which keeps
''' it in that set for later runs. pedidos_itens deletes Oracle items and any situacao-1 headers for
''' those orders and then reinserts the items, so running it after pedidos removes the headers that
''' pedidos has just inserted with situacao 1. Each failed statement is shown in a MsgBox and the
''' loop goes on with the next row.
''' </summary>
Module retorno

    ''' <summary>
    ''' For each selected order, looks up the representative and item count in MySQL, then updates
    ''' the Oracle header if one exists or inserts a new one.
    ''' </summary>
    Sub pedidos()

        Dim sql_mysql, sql_oracle, pedido, usuario, empresa As String
        Dim rows As DataTable
        Dim n As Integer

        ' The ifnull defaults give condition '1', term '0' and type '1' when those columns are
        ' null, and the date comes as dd/mm/yyyy to match the TO_DATE masks below.
        sql_mysql = "Select idempresa, idpedido, date_format(dt_inclusao,'%d/%m/%Y') dt_inclusao, idcliente, ifnull(idcondicao,'1') idcondicao, idpedido_cliente, ifnull(prazo_pagto,'0') prazo_pagto, idstatus, convert(obs, char) obs, usuario_inclusao,  ifnull(idtipo,'1') tipo from pedidos where idstatus in (4,8)"
        rows = mysql_getDataTable(sql_mysql)
        For Each r As DataRow In rows.Rows

            pedido = r.Item("idpedido").ToString
            empresa = r.Item("idempresa").ToString

            Dim rep As String = Nothing
            Dim r_verificacao As Boolean
            sql_oracle = "Select * from coml_pedido_online where pedido = " & pedido & " and empresa = " & empresa
            ' Any existing Oracle row for this pedido and empresa makes the code take the update
            ' branch instead of the insert.
            r_verificacao = ora_getDataReader(sql_oracle).HasRows

            usuario = r.Item("usuario_inclusao").ToString
            sql_mysql = "Select idrepresentante from usuarios where username = '" & MySqlHelper.EscapeString(usuario) & "'"
            Dim reader_rep As MySqlDataReader = mysql_getDataReader(sql_mysql)
            Try

                ' If the user has no row, Read returns False and Item throws; the MsgBox shows the
                ' error and rep stays Nothing.
                reader_rep.Read()
                rep = reader_rep.Item("idrepresentante")

            Catch ex As Exception
                MsgBox("Erro ao buscar representante!" & ex.Message & "'" & usuario & "'")
            End Try

            reader_rep.Close()

            ' Starts at "0" so the Oracle statement still gets a numeric item count if the count
            ' query fails.
            Dim itens As String = "0"
            Dim reader_itens As MySqlDataReader

            sql_mysql = "Select count(*) itens from pedidos_itens where idpedido = " & pedido & " and idempresa = " & empresa
            reader_itens = mysql_getDataReader(sql_mysql)

            Try

                reader_itens.Read()
                itens = reader_itens.Item("itens").ToString

            Catch ex As Exception
                MsgBox("Erro ao buscar numero de itens!" & ex.Message & "'" & usuario & "'")
            End Try

            reader_itens.Close()

            ' The update only matches Oracle headers still in situacao 1, so headers already moved
            ' to another situation are left as they are. When it matches, situacao is set to the
            ' MySQL idstatus (4 or 8).
            If r_verificacao = True Then

                sql_oracle = "update coml_pedido_online set origem = 'W', repres = " & rep & _
                " , data_emissao = TO_DATE('" & r.Item("dt_inclusao") & " 00:00:00', 'DD/MM/YYYY HH24:MI:SS'), data_cadastro = TO_DATE('" & r.Item("dt_inclusao") & " 00:00:00', 'DD/MM/YYYY HH24:MI:SS'), razao_social = 'Cliente Internet" & _
                "', tipo_frete = 'CIF" & _
                "', condicao_pagto = '" & ora_texto(r.Item("idcondicao").ToString) & _
                "', usuario = " & rep & _
                " , situacao = " & r.Item("idstatus").ToString & _
                " , codigo_cliente = " & r.Item("idcliente").ToString & _
                " , obs = '" & ora_texto(r.Item("obs").ToString) & _
                "' , pedido_cliente = '" & ora_texto(r.Item("idpedido_cliente").ToString) & _
                "' , prazo = '" & ora_texto(r.Item("prazo_pagto").ToString) & _
                "', tipo = '" & ora_texto(r.Item("tipo").ToString) & _
                "' , numero_itens_online = " & itens & " where pedido = " & r.Item("idpedido").ToString & _
                " and empresa = " & r.Item("idempresa").ToString & " and situacao in (1)"
            Else

                ' New headers always get origem 'W', situacao 1, CIF freight and the fixed name
                ' 'Cliente Internet'. The representative code goes into both REPRES and USUARIO.
                sql_oracle = "Insert into COML_PEDIDO_ONLINE(" & _
                    "EMPRESA, " & _
                    "PEDIDO, " & _
                    "ORIGEM, " & _
                    "REPRES, " & _
                    "DATA_EMISSAO, " & _
                    "DATA_CADASTRO, " & _
                    "CODIGO_CLIENTE, " & _
                    "RAZAO_SOCIAL, " & _
                    "TIPO_FRETE, " & _
                    "CONDICAO_PAGTO, " & _
                    "USUARIO, " & _
                    "SITUACAO, " & _
                    "OBS, " & _
                    "PEDIDO_CLIENTE, " & _
                    "PRAZO, " & _
                    "TIPO, " & _
                    "NUMERO_ITENS_ONLINE) VALUES (" & r.Item("idempresa").ToString & ", " & r.Item("idpedido").ToString & " , 'W', " & rep & _
                   ", TO_DATE('" & r.Item("dt_inclusao") & " 00:00:00', 'DD/MM/YYYY HH24:MI:SS'), TO_DATE('" & r.Item("dt_inclusao") + " 00:00:00', 'DD/MM/YYYY HH24:MI:SS'), " & _
                   r.Item("idcliente").ToString & ", 'Cliente Internet" & _
                   "', 'CIF', '" & ora_texto(r.Item("idcondicao").ToString) & _
                   "', " & rep & ", 1" & _
                   " , '" & ora_texto(r.Item("obs").ToString) & "', '" & _
                    ora_texto(r.Item("idpedido_cliente").ToString) & "', '" & _
                    ora_texto(r.Item("prazo_pagto").ToString) & "', '" & _
                    ora_texto(r.Item("tipo").ToString) & "'," & _
                    itens & ")"
            End If


            ' A failure here is only shown; the MySQL status is still set to 8 below.
            Try
                ora_executeQuery(sql_oracle)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' Filters on idpedido alone, without idempresa, so every company's order with that
            ' number is updated.
            sql_mysql = "update pedidos set idstatus = 8 where idpedido = " & r.Item("idpedido").ToString
            Try
                mysql_executeQuery(sql_mysql)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            n += 1

        Next

    End Sub

    ''' <summary>
    ''' Walks the same order set as pedidos and sets each one to status 8 without writing anything
    ''' to Oracle.
    ''' </summary>
    Sub pedidos_bloqueia()

        Dim sql_mysql, pedido, empresa As String
        Dim rows As DataTable
        Dim n As Integer

        sql_mysql = "Select idempresa, idpedido, date_format(dt_inclusao,'%d/%m/%Y') dt_inclusao, idcliente, ifnull(idcondicao,'1') idcondicao, idpedido_cliente, ifnull(prazo_pagto,'0') prazo_pagto, idstatus, convert(obs, char) obs, usuario_inclusao,  ifnull(idtipo,'1') tipo from pedidos where idstatus in (4,8)"
        rows = mysql_getDataTable(sql_mysql)
        For Each r As DataRow In rows.Rows

            pedido = r.Item("idpedido").ToString
            empresa = r.Item("idempresa").ToString

            sql_mysql = "update pedidos set idstatus = 8 where idpedido = " & r.Item("idpedido").ToString
            Try
                mysql_executeQuery(sql_mysql)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            n += 1

        Next

    End Sub

    ''' <summary>
    ''' Runs in two passes over the same item rows. The first pass deletes the Oracle data for each
    ''' order, and the second inserts one Oracle item per MySQL item.
    ''' </summary>
    Sub pedidos_itens()

        Dim sql_mysql, sql_oracle, pedido, empresa, descricao, seq, produto, dt_entrega As String
        Dim rows As DataTable
        Dim n As Integer
        Dim qtde As Double
        Dim tam As Integer

        ' Numbers are formatted with two decimals and their thousands commas are removed, so they
        ' can go straight into Oracle as numeric literals. For example, 1234.5 becomes "1,234.50"
        ' and then "1234.50".
        sql_mysql = "Select iditem, idempresa, idpedido, UCASE(idproduto) idproduto, un, " & _
        "replace(format(qt, 2,'en_us'),',','') qt, " & _
        "replace(format(vlr_unit,2,'en_us'),',','') vlr_unit, " & _
        "replace(format(vlr_desconto, 2,'en_us'),',','') vlr_desconto, " & _
        "replace(format(vlr_acrescimo, 2,'en_us'),',','') vlr_acrescimo, " & _
        "replace(format(vl_total, 2,'en_us'),',','') vl_total, " & _
        "date_format(dt_inclusao,'%d/%m/%Y') dt_inclusao, " & _
        "hora_inclusao, usuario_inclusao, " & _
        "date_format(dt_alteracao,'%d/%m/%Y') dt_alteracao, usuario_alteracao, " & _
        "replace(format(ifnull(per_desc,0), 2,'en_us'),',','') per_desc " & _
        "from pedidos_itens where idpedido in (select idpedido from pedidos where idstatus in (4,8))"
        rows = mysql_getDataTable(sql_mysql)

        ' Despite its name, qtde is written to SEQUENCIA, not QTDE. It starts at 1 and grows by
        ' one for each item across all orders, without resetting per order.
        qtde = 1

        ' Runs once per item row, so an order with three items is deleted three times; the repeats
        ' match nothing after the first.
        For Each r As DataRow In rows.Rows

            sql_oracle = "delete from coml_pedido_online_itens where pedido = " & r.Item("idpedido").ToString & " and empresa = " & r.Item("idempresa").ToString
            Try
                ora_executeQuery(sql_oracle)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' Only headers in situacao 1 are removed, so headers in any other situation are kept.
            sql_oracle = "delete from coml_pedido_online where pedido = " & r.Item("idpedido").ToString & " and empresa = " & r.Item("idempresa").ToString & " and situacao = 1"
            Try
                ora_executeQuery(sql_oracle)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Next


        For Each r1 As DataRow In rows.Rows

            pedido = r1.Item("idpedido").ToString
            empresa = r1.Item("idempresa").ToString
            produto = r1.Item("idproduto").ToString
            descricao = ""

            ' A null product name comes back as 'vazio'. A missing product makes Read return
            ' False, so the Item call throws.
            sql_mysql = "Select ifnull(nm_produto,'vazio') nm_produto from produtos where idproduto = '" & MySqlHelper.EscapeString(produto) & "'"
            Dim reader_produto As MySqlDataReader = mysql_getDataReader(sql_mysql)
            Try

                reader_produto.Read()
                descricao = reader_produto.Item("nm_produto").ToString

                ' Caps the description at 50 characters. For example, a 60-character name keeps
                ' its first 50.
                tam = descricao.Length
                If tam > 50 Then
                    tam = 50
                End If

                descricao = descricao.Substring(0, tam)

            Catch ex As Exception
                MsgBox("Erro ao buscar produto!" & produto & " - " & descricao & " - " & ex.Message & "'" & seq & "'")
            End Try

            ' Covers the case where the product lookup failed and left descricao empty.
            If descricao.Length = 0 Then
                descricao = "Produto Web"

            End If

            reader_produto.Close()


            ' Falls back to the order's inclusion date when there is no delivery date.
            sql_mysql = "Select ifnull(dt_entrega, dt_inclusao) dt_entrega from pedidos where idpedido = " & r1.Item("idpedido").ToString
            Dim reader_pedido As MySqlDataReader = mysql_getDataReader(sql_mysql)

            Try

                reader_pedido.Read()
                dt_entrega = reader_pedido.Item("dt_entrega")

            Catch ex As Exception
                MsgBox("Erro ao buscar pedido!" & ex.Message & "'" & seq & "'")
            End Try

            reader_pedido.Close()

            ' The size, colour and model columns are all given the fixed value 'P', and descricao
            ' fills both the description and fantasy-name columns.
            sql_oracle = "Insert into COML_PEDIDO_ONLINE_ITENS(EMPRESA, PEDIDO, PRODUTO,DESCRICAO_PRODUTO, NM_FANTASIA_PRODUTO, TAMANHO, COR_FUNDO,COR_IMPRESSAO, MODELO, QTDE, PRECO_UNITARIO, VALOR_ITEM, SEQUENCIA, PERC_DESCONTO) VALUES (" & r1.Item("idempresa").ToString & ", " & r1.Item("idpedido").ToString & _
            " , '" & ora_texto(r1.Item("idproduto").ToString) & "', '" & ora_texto(descricao) & "', '" & ora_texto(descricao) & _
            "', 'P', 'P', 'P', 'P' , " & _
            r1.Item("qt").ToString & ", " & r1.Item("vlr_unit").ToString & " , " & r1.Item("vl_total").ToString & " , " & qtde.ToString & _
            ", " & r1.Item("per_desc").ToString & ")"

            Try
                ora_executeQuery(sql_oracle)
            Catch ex As Exception
                ' The message names the order and product, so a failed insert can be traced while
                ' the loop goes on.
                MsgBox("Erro ao inserir pedido: " & r1.Item("idpedido").ToString & " Produto: " & r1.Item("idproduto").ToString & " Erro: " & ex.Message)
            End Try

            n += 1
            qtde += 1

        Next

    End Sub

    ''' <summary>
    ''' For each MySQL price row, checks Oracle for the same table and product pair and deletes the
    ''' MySQL row when Oracle has none.
    ''' </summary>
    Sub limpar_tabela_precos()

        Dim sql_mysql, sql_oracle, tabela, produto As String
        Dim rows As DataTable
        Dim n As Integer
        Dim existe As Boolean

        sql_mysql = "Select idtabela, idproduto from tabela_preco"
        rows = mysql_getDataTable(sql_mysql)
        For Each r As DataRow In rows.Rows

            tabela = r.Item("idtabela").ToString
            produto = r.Item("idproduto").ToString

            ' Uses bind parameters, so tabela and produto are never placed inside the SQL text.
            sql_oracle = "Select * from cust_tabela_preco_produto where tabela = :tabela and produto = :produto"

            ' Each row opens and closes its own Oracle connection, using the connection string
            ' from My.Settings.oracle.
            Dim Oraconnect As String = My.Settings.oracle

            Dim oconn As New OracleClient.OracleConnection(Oraconnect)

            oconn.Open()
            Dim ocmd As New OracleClient.OracleCommand(sql_oracle, oconn)
            ocmd.Parameters.AddWithValue("tabela", tabela)
            ocmd.Parameters.AddWithValue("produto", produto)
            Dim dr As OracleClient.OracleDataReader

            dr = ocmd.ExecuteReader
            ' Reads HasRows before the reader is closed, so the result survives the cleanup that
            ' follows.
            existe = dr.HasRows
            ocmd.Dispose()
            dr.Close()
            oconn.Close()

            If existe = False Then
                Dim sql_mysql_tabela As String
                sql_mysql_tabela = "delete from tabela_preco where idtabela = '" & MySqlHelper.EscapeString(tabela) & "' and idproduto = '" & MySqlHelper.EscapeString(produto) & "'"
                Try
                    mysql_executeQuery(sql_mysql_tabela)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

            n += 1

        Next


    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside an Oracle string literal, for example
    ''' "D'agua" becomes "D''agua". A Nothing input is returned unchanged.
    ''' </summary>
    Private Function ora_texto(ByVal valor As String) As String
        If valor Is Nothing Then
            Return valor
        End If
        Return valor.Replace("'", "''")
    End Function

End Module
