' Manages lot separation for a sales order. An order's items are loaded into a C1FlexGrid that
' shows a balance from f_coml_pedido_lote next to each ordered quantity, and scanned lot barcodes
' are inserted into COML_PEDIDO_LOTE against the matching item. AlimentaComboConsultaPedido does
' all loading and also refuses orders blocked by situation or customer credit. Every handler that
' reloads first removes all rows below the header, so the grid is rebuilt from the database each
' time. The fields pedido and _filial carry the current order and branch between handlers, and
' hidden grid column 6 holds an "O"/"X" mark that fg_Click sets and button2_Click reads.
Imports C1.Win.C1FlexGrid
Imports System.Data.OracleClient

Public Class FormPedidoLote
    Public Erro As Boolean
    ''' <summary>
    ''' Supplies the Oracle connections and commands used by every query here; its Sessao is copied
    ''' from My.Settings before the queries run.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Public SControle As New SControle.SControle
    Private Sessao As String = ""
    ''' <summary>
    ''' Current order number. It is taken from tbPedido only when that box is not empty, so an empty
    ''' box reuses the previous value. btOk_Click puts this initial value back. The lot insert and
    ''' the per-product delete both use it.
    ''' </summary>
    Private pedido As String = "9999999999"
    ''' <summary>
    ''' Current branch. When it is empty, the loader falls back to My.Settings.CodigoFilial. An
    ''' order barcode sets it from its first three characters, and the loader overwrites it with the
    ''' filial column of each row it reads.
    ''' </summary>
    Private _filial As String = ""
    ''' <summary>
    ''' Replaced by a new instance in InicializaFlex, which is the instance that actually appears on
    ''' the form.
    ''' </summary>
    Private fg As New C1FlexGrid

    ''' <summary>
    ''' InicializaFlex must run after InitializeComponent, because it adds the grid to
    ''' painelCabecalho, which the designer code creates.
    ''' </summary>
    Sub New()
        ' Esta chamada de método é requerida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada InitializeComponent().
        InicializaFlex()
    End Sub

    ''' <summary>
    ''' Builds the grid in code and places it in painelCabecalho. Column headers and widths are set
    ''' later, in FormPedidoLote_Load.
    ''' </summary>
    Private Sub InicializaFlex()

        'flex
        fg = New C1FlexGrid
        ' BeginInit/EndInit and SuspendLayout/ResumeLayout bracket the property assignments so the
        ' grid and form do not lay out once per property.
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()

        Me.fg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.fg.BackColor = System.Drawing.SystemColors.Window
        Me.fg.ColumnInfo = "10,1,0,0,0,75,Columns:"
        Me.fg.Location = New System.Drawing.Point(8, 32)
        Me.fg.Name = "fg"
        Me.fg.Size = New System.Drawing.Size(536, 280)
        ' The style collection is a single string of name{attributes} definitions separated by tab
        ' characters (ChrW(9)).
        Me.fg.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Fl" & _
                "at,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                "Subtotal4{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.fg.TabIndex = 0
        ' Dock Fill makes the grid fill the panel once it is added, so the Location and Size set
        ' above have no visible effect.
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue

        painelCabecalho.Controls.Add(Me.fg)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Loads the items of order pedido for branch _filial into fg, one row per item, coloured by
    ''' balance. Before each row is added, the order's situation and the customer's credit are
    ''' checked, and the first blocking case stops the read loop. The row counter starts at 1 and
    ''' must match the grid's row index, so callers clear every row below the header before calling.
    ''' </summary>
    Private Sub AlimentaComboConsultaPedido()

        Dim sqlCommand As String = ""

        Dim ProdutoAdd As String = ""
        Dim CorAdd As String = ""
        Dim SaldoAdd As String = ""
        Dim QtdeAdd As String = ""
        Dim CodBarAdd As String = ""

        Dim CodigoSituacao As String = ""

        Dim Cliente As String = ""
        Dim Bloqueio As String = ""
        Dim Bloqueio1 As String = ""
        Dim LibCredito As String = ""

        ' An empty branch means no order barcode has set it yet, so the configured branch is used.
        If _filial = String.Empty Then
            _filial = My.Settings.CodigoFilial.ToString
        End If
        'saldo, status,qtde,produto, desc_produto, cod_barra,filial

        Dim contador As Integer = 1

        ' Row-wide highlighting is set again here and in fg_Click, so the selected row stays
        ' visible over the coloured row styles.
        Me.fg.Styles.Highlight.BackColor = Color.Blue
        Me.fg.Styles.Highlight.ForeColor = Color.White

        Me.fg.HighLight = HighLightEnum.Always
        Me.fg.SelectionMode = SelectionModeEnum.Row
        Dim Estilo As CellStyle
        ' estilo com background verde e letra branca
        Estilo = Me.fg.Styles.Add("EstiloVerde")
        Estilo.Font = New System.Drawing.Font(Me.fg.Font, FontStyle.Regular)
        Estilo.BackColor = Color.Green
        Estilo.ForeColor = Color.White
        ' estilo com background vermelho e letra branca
        Estilo = Me.fg.Styles.Add("EstiloVermelho")
        Estilo.Font = New System.Drawing.Font(Me.fg.Font, FontStyle.Regular)
        Estilo.BackColor = Color.Red
        Estilo.ForeColor = Color.White

        ' estilo com background amarelo e letra preta
        Estilo = Me.fg.Styles.Add("EstiloAmarelo")
        Estilo.Font = New System.Drawing.Font(Me.fg.Font, FontStyle.Regular)
        Estilo.BackColor = Color.Gold
        Estilo.ForeColor = Color.Black

        ' Only a non-empty box replaces pedido; otherwise the last loaded order, or the initial
        ' value, is queried.
        If tbPedido.Text.Length > 0 Then
            pedido = tbPedido.Text
        End If
        Sessao = My.Settings.Sessao
        Classe.Sessao = Sessao

        'traz dados do produto
        sqlCommand = "select f_coml_pedido_lote(a.empresa, a.filial, a.pedido, a.produto) saldo, " & _
        "      decode(f_coml_pedido_lote(a.empresa, a.filial, a.pedido, a.produto),0,'B',decode(a.qtde - f_coml_pedido_lote(a.empresa, a.filial, a.pedido, a.produto),0,'C','A')) status, " & _
        "      a.qtde, a.produto, c.desc_produto, c.codigo_barra_14_produto cod_barra, c.desc_cor cor, a.filial, b.situacao, b.cliente, b.pendente_liberacao, " & _
        "      case when (b.lib_credito > (sysdate - 1)) then 'S' else 'N' end as liberado " & _
        "      from coml_pedido_itens a, v_enge_produto_cadastro c, coml_pedido b " & _
        "      where a.pedido = :pedido " & _
        "      and a.empresa = :empresa " & _
        "      and a.filial = :filial " & _
        "      and c.produto = a.produto " & _
        "      and c.empresa = a.empresa " & _
        "      and b.empresa = a.empresa " & _
        "      and b.pedido  = a.pedido " & _
        "      and b.filial  = a.filial " & _
        "      order by status asc"

        Dim ConCliente As OracleConnection = Classe.ConexaoBanco
        Dim cmdCliente As OracleCommand = Classe.ConexaoComando(sqlCommand)

        cmdCliente.Connection = ConCliente

        cmdCliente.CommandType = CommandType.Text
        cmdCliente.Parameters.AddWithValue("pedido", pedido)
        cmdCliente.Parameters.AddWithValue("empresa", My.Settings.CodigoEmpresa)
        cmdCliente.Parameters.AddWithValue("filial", _filial)
        Dim TituloDr As OracleDataReader

        Try
            'Preenchendo o objeto de leitura de dados

            ConCliente.Open()
            TituloDr = Classe.DBReader
            TituloDr = cmdCliente.ExecuteReader

            ' The header columns (situacao, cliente, liberado) repeat on every item row. The
            ' credit checks below therefore run again for each item.
            While TituloDr.Read

                SaldoAdd = TituloDr("saldo").ToString
                QtdeAdd = TituloDr("qtde").ToString
                ProdutoAdd = TituloDr("produto").ToString
                CorAdd = TituloDr("cor").ToString
                CodBarAdd = TituloDr("cod_barra").ToString
                _filial = TituloDr("filial").ToString
                CodigoSituacao = TituloDr("situacao").ToString
                Cliente = TituloDr("cliente").ToString
                Bloqueio1 = TituloDr("pendente_liberacao").ToString
                LibCredito = TituloDr("liberado").ToString

                ' Every item row carries the same order header, so the first row decides. Exit While
                ' leaves any rows already added in the grid.
                If CodigoSituacao = "1" Or CodigoSituacao = "3" Or CodigoSituacao = "7" Then
                    Dim SituacaoDt As String = ""
                    If CodigoSituacao = "1" Then
                        SituacaoDt = "1 - Cancelado"
                    ElseIf CodigoSituacao = "3" Then
                        SituacaoDt = "3 - Aguardando Crédito"
                    ElseIf CodigoSituacao = "7" Then
                        SituacaoDt = "7 - Recusado"
                    End If
                    Dim Audio As System.Media.SoundPlayer
                    Audio = New System.Media.SoundPlayer("C:\Belvebex\Erp\Dotnet\Erro.wav")
                    Audio.Play()
                    tbCB.Text = String.Empty
                    MessageBox.Show("Situação do pedido: " & SituacaoDt & Chr(10) & "Não permite separar lotes!", "Pedido", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit While
                End If

                ' Reset for each row, so only the checks run for the current row decide the block.
                Bloqueio = "N"

                'BLOQUEIO 2 STATUS PENDENTE
                sqlCommand = "select nvl(count(*),0) count " & _
                "from coml_pedido x " & _
                " where x.pedido = :pedido " & _
                " and x.situacao <> 1 " & _
                " and (x.pendente_liberacao = 'S')"

                Dim ConCliente1 As OracleConnection = Classe.ConexaoBanco
                Dim cmdCliente1 As OracleCommand = Classe.ConexaoComando(sqlCommand)

                cmdCliente1.Connection = ConCliente1

                cmdCliente1.CommandType = CommandType.Text
                cmdCliente1.Parameters.AddWithValue("pedido", pedido)
                Dim TituloDr1 As OracleDataReader

                Dim Qtos As Integer = 0

                Try
                    'Preenchendo o objeto de leitura de dados

                    ConCliente1.Open()
                    TituloDr1 = Classe.DBReader
                    TituloDr1 = cmdCliente1.ExecuteReader

                    While TituloDr1.Read
                        ' The count is parsed through its string form. A failure here is shown by
                        ' the Catch below, and the remaining checks still run.
                        Qtos = Convert.ToInt16(TituloDr1("count").ToString)
                        If Qtos > 0 Then
                            Bloqueio = "S"
                        End If
                    End While

                Catch excecao As Exception
                    MessageBox.Show("Erro: " & excecao.ToString)
                    'Comando SQL com problema.
                    cmdCliente1.Dispose()
                    ConCliente1.Dispose()
                    ConCliente1.Close()
                End Try

                cmdCliente1.Dispose()
                ConCliente1.Dispose()
                ConCliente1.Close()

                ' The three customer checks are skipped when the order is in situation 4 or its
                ' credit was released within the last day (liberado = 'S').
                If CodigoSituacao <> "4" And LibCredito = "N" Then

                    'TITULOS PENDENTES
                    sqlCommand = "select count(*) count " & _
                       " from crec_titulo a " & _
                       " where a.cliente = :cliente" & _
                       " and a.situacao <> 20 " & _
                       " and a.saldo > 0 " & _
                       " and (trunc(sysdate) - trunc(a.vencto)) > f_sist_valor_parametro( :empresa , :filial , 812) " & _
                       " and not exists (select 1 " & _
                       " from crec_titulo_pagto b " & _
                       " where b.empresa = a.empresa " & _
                       " and a.filial  = b.filial " & _
                       " and a.titulo  = b.titulo) "

                    ConCliente1 = Classe.ConexaoBanco
                    cmdCliente1 = Classe.ConexaoComando(sqlCommand)

                    cmdCliente1.Connection = ConCliente1
                    cmdCliente1.CommandType = CommandType.Text
                    cmdCliente1.Parameters.AddWithValue("cliente", Cliente)
                    cmdCliente1.Parameters.AddWithValue("empresa", My.Settings.CodigoEmpresa)
                    cmdCliente1.Parameters.AddWithValue("filial", _filial)

                    Try
                        'Preenchendo o objeto de leitura de dados
                        ConCliente1.Open()
                        TituloDr1 = Classe.DBReader
                        TituloDr1 = cmdCliente1.ExecuteReader

                        While TituloDr1.Read
                            Qtos = Convert.ToInt16(TituloDr1("count").ToString)
                            If Qtos > 0 Then
                                Bloqueio = "S"
                            End If
                        End While
                    Catch excecao As Exception
                        MessageBox.Show("Erro: " & excecao.ToString)
                        'Comando SQL com problema.
                        cmdCliente1.Dispose()
                        ConCliente1.Dispose()
                        ConCliente1.Close()
                    End Try
                    cmdCliente1.Dispose()
                    ConCliente1.Dispose()
                    ConCliente1.Close()


                    'CHEQUES DEVOLVIDOS
                    sqlCommand = "select count(*) count " & _
                                 " from crec_cheque c " & _
                                 " where c.situacao = 4 " & _
                                 " and c.cliente  = :cliente"

                    Dim ConCliente2 As OracleConnection = Classe.ConexaoBanco
                    Dim cmdCliente2 As OracleCommand = Classe.ConexaoComando(sqlCommand)

                    cmdCliente2.Connection = ConCliente2
                    cmdCliente2.CommandType = CommandType.Text
                    cmdCliente2.Parameters.AddWithValue("cliente", Cliente)
                    Dim TituloDr2 As OracleDataReader

                    Try
                        ConCliente2.Open()
                        TituloDr2 = Classe.DBReader
                        TituloDr2 = cmdCliente2.ExecuteReader
                        While TituloDr2.Read
                            Qtos = Convert.ToInt16(TituloDr2("count").ToString)
                            If Qtos > 0 Then
                                Bloqueio = "S"
                            End If
                        End While
                    Catch excecao As Exception
                        MessageBox.Show("Erro: " & excecao.ToString)
                        'Comando SQL com problema.
                        cmdCliente2.Dispose()
                        ConCliente2.Dispose()
                        ConCliente2.Close()
                    End Try
                    cmdCliente2.Dispose()
                    ConCliente2.Dispose()
                    ConCliente2.Close()

                    'LIMITE DE CREDITO
                    sqlCommand = "((select count(*) count " & _
                                 "from coml_cliente " & _
                                 " where coml_cliente.codigo = :cliente" & _
                                 " and coml_cliente.credito_lib = 'N' " & _
                                 " and ((select coml_cliente.limite_credito " & _
                                 " from coml_cliente " & _
                                 " where coml_cliente.codigo = :cliente) < f_coml_credito_utilizado( :empresa, null, :cliente))))"

                    Dim ConCliente3 As OracleConnection = Classe.ConexaoBanco
                    Dim cmdCliente3 As OracleCommand = Classe.ConexaoComando(sqlCommand)

                    cmdCliente3.Connection = ConCliente3
                    cmdCliente3.CommandType = CommandType.Text
                    cmdCliente3.Parameters.AddWithValue("cliente", Cliente)
                    cmdCliente3.Parameters.AddWithValue("empresa", My.Settings.CodigoEmpresa)
                    Dim TituloDr3 As OracleDataReader

                    Try
                        'Preenchendo o objeto de leitura de dados
                        ConCliente3.Open()
                        TituloDr3 = Classe.DBReader
                        TituloDr3 = cmdCliente3.ExecuteReader
                        While TituloDr3.Read
                            Qtos = Convert.ToInt16(TituloDr3("count").ToString)
                            If Qtos > 0 Then
                                Bloqueio = "S"
                            End If
                        End While
                    Catch excecao As Exception
                        MessageBox.Show("Erro: " & excecao.ToString)
                        'Comando SQL com problema.
                        cmdCliente3.Dispose()
                        ConCliente3.Dispose()
                        ConCliente3.Close()
                    End Try
                    cmdCliente3.Dispose()
                    ConCliente3.Dispose()
                    ConCliente3.Close()

                End If

                ' A block stops reading, so only item rows already added before this one stay in
                ' the grid.
                If Bloqueio = "S" Then
                    Dim Audio As System.Media.SoundPlayer
                    Audio = New System.Media.SoundPlayer("C:\Belvebex\Erp\Dotnet\Erro.wav")
                    Audio.Play()
                    tbCB.Text = String.Empty
                    MessageBox.Show("Precisa ser liberado o crédito para o pedido!", "Pedido", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit While
                End If

                Dim linhaItem As String = ""
                ' The leading tab leaves column 0 empty for the delete image. The fields fill
                ' columns 1 to 5, and the trailing "O" goes into hidden column 6 as the unmarked
                ' state.
                linhaItem = Chr(9) & SaldoAdd & Chr(9) & QtdeAdd & Chr(9) & ProdutoAdd & Chr(9) & CorAdd & Chr(9) & CodBarAdd & Chr(9) & "O"
                Me.fg.AddItem(linhaItem)

                ' Example: saldo 0 with qtde 12 is red, saldo 12 with qtde 12 is green, and saldo
                ' 5 with qtde 12 is gold. A non-numeric text would throw here and be reported by
                ' the outer Catch.
                If Convert.ToDouble(SaldoAdd) = 0 Then
                    Me.fg.Rows(contador).Style = Me.fg.Styles("EstiloVermelho")
                ElseIf Convert.ToDouble(SaldoAdd) = Convert.ToDouble(QtdeAdd) Then
                    Me.fg.Rows(contador).Style = Me.fg.Styles("EstiloVerde")
                Else
                    Me.fg.Rows(contador).Style = Me.fg.Styles("EstiloAmarelo")
                End If

                ' The image goes on the row just added, which is always the last row.
                Me.fg.SetCellImage(fg.Rows.Count - 1, 0, My.Resources.exclui)

                Me.fg.Cols(0).Selected = True

                ' Kept in step with AddItem, so contador equals the index of the next row to be
                ' added.
                contador += 1

            End While

        Catch excecao As Exception
            MessageBox.Show("Erro: " & excecao.ToString)
            'Comando SQL com problema.
            cmdCliente.Dispose()
            ConCliente.Dispose()
            ConCliente.Close()
        End Try

        cmdCliente.Dispose()
        ConCliente.Dispose()
        ConCliente.Close()

    End Sub

    ''' <summary>
    ''' Lots are already written when each barcode is scanned, so this handler only empties the grid
    ''' and both text boxes and restores the initial order number.
    ''' </summary>
    Private Sub btOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        MessageBox.Show("Dados gravados!")
        i = Me.fg.Rows.Count - 1
        For cont = i To 1 Step -1
            Me.fg.RemoveItem(cont)
        Next
        tbPedido.Text = String.Empty
        tbCB.Text = String.Empty
        pedido = "9999999999"

    End Sub

    ''' <summary>
    ''' Enter acts as Tab, and returning True keeps the key from reaching the focused control.
    ''' tbPedido runs a search when focus leaves it, so Enter in the order box loads the typed order.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            Me.ProcessTabKey(True)
            Return True
        Else

            Return MyBase.ProcessCmdKey(msg, keyData)

        End If

    End Function

    ''' <summary>
    ''' Sets up the seven grid columns. The local Sessao here shadows the field of the same name.
    ''' </summary>
    Private Sub FormPedidoLote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Sessao As String = ""

        Sessao = My.Settings.Sessao
        Classe.Sessao = Sessao

        ' Column 6 receives the "O"/"X" mark from each loaded row and is hidden below. Its header
        ' stays blank.
        Me.fg.Cols.Count = 7
        Me.fg.Rows.Count = 1
        Me.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        Me.fg.Item(0, 0) = "Ex."
        Me.fg.Item(0, 1) = "Saldo"
        Me.fg.Item(0, 2) = "Qtde"
        Me.fg.Item(0, 3) = "Produto"
        Me.fg.Item(0, 4) = "Cor"
        Me.fg.Item(0, 5) = "Cod.Barra14"
        Me.fg.Cols(0).Width = 25
        Me.fg.Cols(1).Width = 40
        Me.fg.Cols(2).Width = 40
        Me.fg.Cols(3).Width = 60
        Me.fg.Cols(4).Width = 200
        Me.fg.Cols(5).Width = 100
        Me.fg.Cols(0).ImageAlign = ImageAlignEnum.CenterCenter

        ' The mark column is hidden but is still read by button2_Click and written by fg_Click.
        Me.fg.Cols(6).Visible = False

        ' Editing is off, so the only way to change the mark is the toggle in fg_Click.
        Me.fg.AllowEditing = False
        Me.fg.Dock = DockStyle.Fill
        Me.fg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue


        AddHandler fg.Click, AddressOf fg_Click

        Me.fg.Enabled = True

    End Sub

    ''' <summary>
    ''' This handler is also wired to the Leave event of tbPedido, so it runs whenever focus leaves the
    ''' order box.
    ''' </summary>
    Private Sub btnPesquisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Rows are removed from the bottom up to row 1, so the indexes still to be removed do not
        ' shift. Row 0, the header, is kept.
        Dim i As Integer
        i = Me.fg.Rows.Count - 1
        For cont = i To 1 Step -1
            Me.fg.RemoveItem(cont)
        Next

        AlimentaComboConsultaPedido()
    End Sub

    ''' <summary>
    ''' Runs on every change of the text, including the clearing done inside it. It acts only on a
    ''' text longer than 30 characters (a lot barcode) or one ending in "PED" (an order barcode);
    ''' anything else is left alone while typing continues.
    ''' </summary>
    Private Sub tbCB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim CB As String = ""
        Dim Produto As String = ""
        Dim Trab As String = ""

        Dim dtAno As String = ""
        Dim dtMes As String = ""
        Dim dtDia As String = ""
        Dim achou As String = "N"

        ' A length above 30 guarantees the last substring read below, which is Substring(29, 2)
        ' and needs 31 characters, is in range.
        If tbCB.Text.Length > 30 Then
            CB = tbCB.Text
            ' Characters 2 to 15 hold the 14-digit product barcode, which is compared with column
            ' 5 of the grid.
            Trab = CB.Substring(2, 14)
            Produto = ""
            achou = "N"
            dtAno = ""
            dtMes = ""
            dtDia = ""
            ' The first pass only checks whether any row matches, so an unknown product is
            ' rejected before anything is written.
            For cont = 1 To Me.fg.Rows.Count - 1
                Try
                    If (Me.fg.Item(cont, 5)).ToString = Trab Then
                        achou = "S"
                    End If
                Catch
                End Try
            Next
            If achou = "N" Then
                Dim Audio As System.Media.SoundPlayer
                Audio = New System.Media.SoundPlayer("C:\Belvebex\Erp\Dotnet\Erro.wav")
                Audio.Play()

                MessageBox.Show("Produto do código de barras " & Chr(10) & "não localizado neste pedido!", "Produto", MessageBoxButtons.OK, MessageBoxIcon.Error)
                tbCB.Text = String.Empty
                Exit Sub
            End If
            ' Each matching row that is not yet complete gets an insert. Because the loader orders
            ' rows by status, rows that are not yet complete come before complete ones for the
            ' same barcode.
            For cont = 1 To Me.fg.Rows.Count - 1
                Try
                    If (Me.fg.Item(cont, 5)).ToString = Trab Then
                        ' Balance and quantity are compared as their grid text. Equal text means
                        ' the item already has all its lots, so the scan is refused.
                        If (Me.fg.Item(cont, 1)).ToString = (Me.fg.Item(cont, 2)).ToString Then
                            Dim Audio As System.Media.SoundPlayer
                            Audio = New System.Media.SoundPlayer("C:\Belvebex\Erp\Dotnet\Erro.wav")
                            Audio.Play()
                            MessageBox.Show("Produto: " & (Me.fg.Item(cont, 3)).ToString & " já está" & Chr(10) & "completo neste pedido!")
                            tbCB.Text = String.Empty
                            Exit Sub
                        Else
                            ' The date comes from the barcode as day at 25-26, month at 27-28 and
                            ' year at 29-30. The lot number is the five characters starting at
                            ' index 18.
                            dtAno = CB.Substring(29, 2)
                            dtMes = CB.Substring(27, 2)
                            dtDia = CB.Substring(25, 2)
                            Produto = (Me.fg.Item(cont, 3)).ToString
                            'insert do lote na base de dados
                            Dim sqlCommand As String = "INSERT INTO COML_PEDIDO_LOTE (EMPRESA, FILIAL, PRODUTO, LOTE, PEDIDO, DATA_FABRICACAO) " & _
                                " VALUES (:empresa, :filial, :produto, :lote, :pedido, to_date(:data_fabricacao))"

                            Dim ConCliente2 As OracleConnection = Classe.ConexaoBanco
                            Dim cmdCliente2 As OracleCommand = Classe.ConexaoComando(sqlCommand)

                            Try
                                cmdCliente2.Connection = ConCliente2
                                cmdCliente2.CommandType = CommandType.Text
                                cmdCliente2.Parameters.AddWithValue("empresa", My.Settings.CodigoEmpresa.ToString)
                                cmdCliente2.Parameters.AddWithValue("filial", _filial)
                                cmdCliente2.Parameters.AddWithValue("produto", Produto)
                                ' The insert uses pedido, the same order number the grid was
                                ' loaded with.
                                cmdCliente2.Parameters.AddWithValue("lote", CB.Substring(18, 5))
                                cmdCliente2.Parameters.AddWithValue("pedido", pedido)
                                ' to_date without a format mask parses with the session's
                                ' NLS_DATE_FORMAT (DD/MM/RRRR), so the text is "dd/mm/yy".
                                cmdCliente2.Parameters.AddWithValue("data_fabricacao", dtDia & "/" & dtMes & "/" & dtAno)

                                ' The connection is opened just for this single insert. On failure
                                ' the Catch reports the error and leaves without clearing the box
                                ' or reloading.
                                ConCliente2.Open()
                                cmdCliente2.ExecuteNonQuery()
                                ConCliente2.Close()

                            Catch excecao As Exception
                                MessageBox.Show("Erro: " & excecao.ToString)
                                'Comando SQL com problema.
                                cmdCliente2.Dispose()
                                ConCliente2.Dispose()
                                ConCliente2.Close()
                                Exit Sub
                            End Try

                            cmdCliente2.Dispose()
                            ConCliente2.Dispose()
                            ConCliente2.Close()
                            ' Focus returns to the barcode box so the next lot can be scanned
                            ' right away.
                            tbCB.Focus()

                        End If

                    End If
                Catch
                End Try
            Next

            ' Clearing the box fires this handler again with empty text, which matches neither
            ' branch and does nothing.
            tbCB.Text = String.Empty

            ' Reloading refreshes the balances and colours, so the row just scanned shows its new
            ' state.
            Dim i As Integer
            i = Me.fg.Rows.Count - 1
            For cont = i To 1 Step -1
                Me.fg.RemoveItem(cont)
            Next
            AlimentaComboConsultaPedido()

        Else
            ' An order barcode is three branch characters, then the order number, then "PED". For
            ' example, "001123456PED" (length 12) gives branch "001" and Substring(3, 6) gives
            ' order "123456". The text must be at least six characters long for this substring.
            If tbCB.Text.EndsWith("PED") Then
                tbPedido.Text = tbCB.Text.Substring(3, tbCB.Text.Length - 6)
                ' The branch is set before the load, so the loader queries this branch instead of
                ' the configured one.
                _filial = tbCB.Text.Substring(0, 3)
                tbCB.Text = String.Empty
                Dim i As Integer
                i = Me.fg.Rows.Count - 1
                For cont = i To 1 Step -1
                    Me.fg.RemoveItem(cont)
                Next
                AlimentaComboConsultaPedido()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes lots. Each row marked "X" in column 6 is confirmed on its own and deletes every lot
    ''' of that product in the current order. When no row is marked, the user is offered to delete
    ''' every lot of the order in tbPedido. The grid is reloaded only if something was deleted.
    ''' </summary>
    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim achou As String = "N"
        Dim apagou As Boolean = False
        For cont = 1 To Me.fg.Rows.Count - 1
            Try
                ' The per-row Try swallows errors, such as an empty cell, so one bad row does not
                ' stop the loop.
                If (Me.fg.Item(cont, 6)).ToString = "X" Then
                    achou = "S"
                    If MessageBox.Show("Apagar todos os lotes do" & Chr(10) & "produto " & (Me.fg.Item(cont, 3)).ToString, "Confirmação", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim Produto As String = (Me.fg.Item(cont, 3)).ToString

                        Dim sqlCommand As String = "DELETE FROM COML_PEDIDO_LOTE " & _
                        " WHERE EMPRESA = :empresa AND FILIAL = :filial AND PEDIDO = :pedido AND PRODUTO = :produto"

                        ' Deletes by pedido (the loaded order) and _filial. A database error
                        ' leaves the method without reloading the grid.
                        Dim ConCliente2 As OracleConnection = Classe.ConexaoBanco
                        Dim cmdCliente2 As OracleCommand = Classe.ConexaoComando(sqlCommand)

                        Try
                            cmdCliente2.Connection = ConCliente2
                            cmdCliente2.CommandType = CommandType.Text
                            cmdCliente2.Parameters.AddWithValue("empresa", My.Settings.CodigoEmpresa.ToString)
                            cmdCliente2.Parameters.AddWithValue("filial", _filial)
                            cmdCliente2.Parameters.AddWithValue("pedido", pedido)
                            cmdCliente2.Parameters.AddWithValue("produto", Produto)

                            ConCliente2.Open()
                            cmdCliente2.ExecuteNonQuery()
                            ConCliente2.Close()

                        Catch excecao As Exception
                            MessageBox.Show("Erro: " & excecao.ToString)
                            'Comando SQL com problema.
                            cmdCliente2.Dispose()
                            ConCliente2.Dispose()
                            ConCliente2.Close()
                            Exit Sub
                        End Try
                        MessageBox.Show("Dados apagados!")
                        cmdCliente2.Dispose()
                        ConCliente2.Dispose()
                        ConCliente2.Close()

                        ' Remembered so the grid is refreshed once after the loop, not once per
                        ' deleted product.
                        apagou = True

                    End If

                End If
            Catch
            End Try
        Next
        ' This whole-order delete is offered only when no row is marked and the order box has
        ' text.
        If achou = "N" Then
            If tbPedido.Text.Length > 0 Then
                If MessageBox.Show("Apagar todos os lotes do" & Chr(10) & "pedido " & tbPedido.Text, "Confirmação", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    Dim sqlCommand As String = "DELETE FROM COML_PEDIDO_LOTE " & _
                        " WHERE EMPRESA = :empresa AND FILIAL = :filial AND PEDIDO = :pedido"

                    Dim ConCliente2 As OracleConnection = Classe.ConexaoBanco
                    Dim cmdCliente2 As OracleCommand = Classe.ConexaoComando(sqlCommand)

                    Try
                        cmdCliente2.Connection = ConCliente2
                        cmdCliente2.CommandType = CommandType.Text
                        cmdCliente2.Parameters.AddWithValue("empresa", My.Settings.CodigoEmpresa.ToString)
                        cmdCliente2.Parameters.AddWithValue("filial", _filial)
                        ' Here the order number comes from the text box, not from the pedido
                        ' field.
                        cmdCliente2.Parameters.AddWithValue("pedido", tbPedido.Text)

                        ConCliente2.Open()
                        cmdCliente2.ExecuteNonQuery()
                        ConCliente2.Close()

                    Catch excecao As Exception
                        MessageBox.Show("Erro: " & excecao.ToString)
                        'Comando SQL com problema.
                        cmdCliente2.Dispose()
                        ConCliente2.Dispose()
                        ConCliente2.Close()
                        Exit Sub
                    End Try
                    MessageBox.Show("Dados apagados!")
                    cmdCliente2.Dispose()
                    ConCliente2.Dispose()
                    ConCliente2.Close()

                    apagou = True

                End If

            End If

        End If
        ' After any deletion, the grid is cleared below the header and reloaded, so the balances
        ' show the removed lots.
        If apagou Then
            Dim i As Integer
            i = Me.fg.Rows.Count - 1
            For cont1 = i To 1 Step -1
                Me.fg.RemoveItem(cont1)
            Next
            AlimentaComboConsultaPedido()
            tbCB.Focus()
        End If

    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' A click in column 1 (Saldo) toggles the row's delete mark in hidden column 6. A marked row
    ''' turns bold white on purple. An unmarked row gets back the red, green or gold style by the
    ''' same balance rule the loader uses. Any error, such as an empty cell, is ignored by the empty
    ''' Catch.
    ''' </summary>
    Private Sub fg_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.fg.Styles.Highlight.BackColor = Color.Blue
            Me.fg.Styles.Highlight.ForeColor = Color.White

            Me.fg.HighLight = HighLightEnum.Always
            Me.fg.SelectionMode = SelectionModeEnum.Row

            ' Only column 1 is handled. Clicks in any other column just reapply the highlight
            ' settings.
            Select Case fg.Col

                Case 1
                    ' Any value other than "X", including the loader's "O", counts as unmarked, so
                    ' the first click marks the row.
                    If (Me.fg.Item(Me.fg.Row, 6)).ToString <> "X" Then
                        Me.fg.Item(Me.fg.Row, 6) = "X"

                        Dim Estilo As CellStyle
                        'MOSTRAR QUANDO O ESTAR SELECIONADO TODA A LINHA

                        Estilo = Me.fg.Styles.Add("EstiloExclui")
                        ' EstiloExclui is added again on every mark, with the same look each time.
                        Estilo.Font = New System.Drawing.Font(Me.fg.Font, FontStyle.Bold)
                        Estilo.BackColor = Color.Purple
                        Estilo.ForeColor = Color.White
                        Me.fg.Rows(Me.fg.Row).Style = Me.fg.Styles("EstiloExclui")
                    Else
                        ' Unmarking writes "O" back, so button2_Click no longer picks up this row.
                        Me.fg.Item(Me.fg.Row, 6) = "O"

                        If Convert.ToDouble((Me.fg.Item(Me.fg.Row, 1)).ToString) = 0 Then
                            Me.fg.Rows(Me.fg.Row).Style = Me.fg.Styles("EstiloVermelho")
                        ElseIf Convert.ToDouble((Me.fg.Item(Me.fg.Row, 1)).ToString) = Convert.ToDouble((Me.fg.Item(Me.fg.Row, 2)).ToString) Then
                            Me.fg.Rows(Me.fg.Row).Style = Me.fg.Styles("EstiloVerde")
                        Else
                            Me.fg.Rows(Me.fg.Row).Style = Me.fg.Styles("EstiloAmarelo")
                        End If
                    End If


            End Select

        Catch
        End Try
    End Sub
End Class
