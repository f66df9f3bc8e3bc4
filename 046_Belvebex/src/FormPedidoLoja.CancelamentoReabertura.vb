' This part of the order form covers several order actions. It shows a CFOP lookup grid, and a
' double-click on it stores the chosen code and sequence and then finalizes the order. It cancels
' or reopens the current order through stored procedures in pkgBelvebex. It runs a customer lookup
' once per edit of the CPF/CNPJ field, prints bank slips for an account the user picks, and loads
' the stock lots of a product. The handlers share form state: pdSituacao, which this code treats
' as 0 for open and 1 for cancelled; the ConsultouCliente flag, which KeyPress resets and
' Validating sets; and codigoCFOP/codigoCFOPSeq, which must be set before FinalizaPedido runs.
Imports ClasseBelvebex.ClasseBelvebex
Imports System.Drawing.Printing
Imports C1.Win.C1List
Imports C1.C1Excel
Imports System.Data.OleDb
Imports System.Data.OracleClient
Imports System.Text
Imports SControle.SControle
Imports System.Drawing
Imports C1.Win.C1TrueDBGrid
Imports SMarketing

Partial Public Class FormPedidoLoja
    Inherits System.Windows.Forms.Form


#Region " Declarações "

    'Required by the Windows Form Designer

#End Region

#Region " Preenche a grid de consulta para CFOP "
    ''' <summary>
    ''' Runs the query through SControle.SQL_CONSULTA with the session and fills "sist_combo_cfop".
    ''' It then builds a new grid, places it on painelCabecalho and wires its events. The query must
    ''' return codigo, sequencial, descricao and tipo_nota in that order, because widths are set by
    ''' position, captions by name, and the double-click reads columns 0 and 1.
    ''' </summary>
    Private Sub MostraGradeCFOP(ByVal sql As String)
        Try
            ' On the first call the table does not yet exist in ds, so Tables returns Nothing and
            ' Clear throws; the empty Catch lets the Fill below create the table. On later calls,
            ' clearing stops the new rows being added to the old ones.
            ds.Tables("sist_combo_cfop").Clear()
        Catch
        End Try
        adapterComboCFOP = Me.SControle.SQL_CONSULTA(Sessao, sql)
        adapterComboCFOP.Fill(ds, "sist_combo_cfop")
        c1TDBGridConsultaCFOP = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelCabecalho.Controls.Add(c1TDBGridConsultaCFOP)
        c1TDBGridConsultaCFOP.Width = 900
        c1TDBGridConsultaCFOP.DataSource = ds.Tables("sist_combo_cfop")
        Cols = c1TDBGridConsultaCFOP.Splits(0).DisplayColumns
        'Define largura das colunas da grade
        Cols = c1TDBGridConsultaCFOP.Splits(0).DisplayColumns
        ' Widths are set by column position, so a different column order in the query would size
        ' the wrong columns.
        Cols(0).Width = 90
        Cols(1).Width = 90
        Cols(2).Width = 400
        Cols(3).Width = 90
        c1TDBGridConsultaCFOP.Columns("codigo").Caption = "Código"
        c1TDBGridConsultaCFOP.Columns("sequencial").Caption = "Seq"
        c1TDBGridConsultaCFOP.Columns("descricao").Caption = "Descrição"
        c1TDBGridConsultaCFOP.Columns("tipo_nota").Caption = "Tipo nota"
        ' The handlers are attached to the grid created in this call; the double-click is the only
        ' path from this grid to FinalizaPedido.
        AddHandler c1TDBGridConsultaCFOP.MouseDoubleClick, AddressOf c1TDBGridConsultaCFOP_MouseDoubleClick
        AddHandler c1TDBGridConsultaCFOP.LostFocus, AddressOf c1TDBGridConsultaCFOP_LostFocus
        ' The filter bar lets the user type in it to narrow the rows. Delete, add and update are
        ' turned off, so the grid is used only to pick a row.
        c1TDBGridConsultaCFOP.AllowFilter = True
        c1TDBGridConsultaCFOP.FilterBar = True
        c1TDBGridConsultaCFOP.AllowDelete = False
        c1TDBGridConsultaCFOP.AllowAddNew = False
        c1TDBGridConsultaCFOP.AllowUpdate = False
        c1TDBGridConsultaCFOP.Visible = True
        c1TDBGridConsultaCFOP.BringToFront()
        c1TDBGridConsultaCFOP.Show()
    End Sub
#End Region

#Region " Quando o grid de consulta perde o foco "
    ''' <summary>
    ''' ContainsFocus is false only when neither the grid nor any of its child controls has focus,
    ''' so moving into the filter bar does not hide the grid.
    ''' </summary>
    Private Sub c1TDBGridConsultaCFOP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If c1TDBGridConsultaCFOP.ContainsFocus = False Then
            c1TDBGridConsultaCFOP.Visible = False
        End If
    End Sub
#End Region

#Region " Botão do mouse dentro do Grid de consulta "
    ''' <summary>
    ''' Reads the current row. For example, a row with codigo 5102 and sequencial 1 sets codigoCFOP
    ''' = 5102 and codigoCFOPSeq = 1, then hides the grid and finalizes. A cell that is not numeric
    ''' makes Convert.ToInt32 throw.
    ''' </summary>
    Private Sub c1TDBGridConsultaCFOP_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'pega conteudo do grid de consulta
        codigoCFOP = Convert.ToInt32(c1TDBGridConsultaCFOP.Columns(0).CellValue(c1TDBGridConsultaCFOP.Row).ToString)
        codigoCFOPSeq = Convert.ToInt32(c1TDBGridConsultaCFOP.Columns(1).CellValue(c1TDBGridConsultaCFOP.Row).ToString)
        c1TDBGridConsultaCFOP.Visible = False
        ' Runs only after both CFOP fields are set, so FinalizaPedido sees the chosen pair.
        FinalizaPedido()
    End Sub
#End Region

#Region " Cancelar pedido """
    ''' <summary>
    ''' Blocks only when pdSituacao is 1. After the user confirms, it calls
    ''' pkgBelvebex.CancelaPedido with the company, the order's branch, the order number text and
    ''' the user code. The procedure answers through p_mensagem and p_controle_retorno, and this
    ''' code treats 0 as success.
    ''' </summary>
    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Podeprosseguir As Boolean = True
        If pdSituacao = System.Convert.ToDecimal(1) Then
            MessageBox.Show("Este pedido já está cancelado")
            Podeprosseguir = False
        End If
        If Podeprosseguir = True Then
            Dim result As DialogResult = DialogResult.No
            result = MessageBox.Show("Confirma o cancelamento do pedido? ", "Cancelar pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                Dim _Conn As OracleConnection = Classe.ConexaoBanco
                Dim _comm As OracleClient.OracleCommand = Classe.ConexaoComando("pkgBelvebex.CancelaPedido")
                Try
                    _comm.Connection = _Conn
                    _comm.CommandType = CommandType.StoredProcedure
                    _comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
                    _comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido
                    _comm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text
                    _comm.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario
                    ' Output parameters need a declared size so the provider has room to return
                    ' their values.
                    _comm.Parameters.Add("p_mensagem", OracleType.VarChar, 500).Direction = ParameterDirection.Output
                    _comm.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output
                    _Conn.Open()
                    _comm.ExecuteNonQuery()
                    _Conn.Close()
                    ' Output values stay in the parameter collection after execution, so reading
                    ' them after the connection is closed still works.
                    Dim mensagem As String = _comm.Parameters.Item("p_mensagem").Value.ToString()
                    ' If the procedure leaves the code null, ToString gives an empty string,
                    ' Convert.ToInt32 throws, and the Catch shows the error instead.
                    Dim controleretorno As Integer = Convert.ToInt32(_comm.Parameters.Item("p_controle_retorno").Value.ToString())
                    ' The code and message are shown whatever the result, so a failed cancellation
                    ' still reports its reason.
                    MessageBox.Show(controleretorno.ToString & "-" & mensagem)
                    ' Only on success is the local state changed: the status becomes 1, the
                    ' description is refreshed, the fields are disabled and the query is
                    ' refreshed. A nonzero code leaves the form as it was.
                    If controleretorno = 0 Then
                        pdSituacao = System.Convert.ToDecimal(1)
                        pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao)
                        Desabilita()
                        AtualizaConsultaPedido()
                    End If
                Catch ex As System.Exception
                    MessageBox.Show("Erro: " & ex.ToString)
                    _comm.Dispose()
                    _Conn.Dispose()
                    _Conn.Close()
                End Try
                _comm.Dispose()
                _Conn.Dispose()
                _Conn.Close()
            End If
        End If
    End Sub
#End Region

#Region " CRIA ROTINA PARA REABRIR PEDIDO """
    ''' <summary>
    ''' Mirrors the cancellation but calls pkgBelvebex.ReabrePedido. It blocks only when pdSituacao
    ''' is 0, so any other status may go ahead. On return code 0 it sets the status to 0 and enables
    ''' the fields again.
    ''' </summary>
    Private Sub bt_reabrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Podeprosseguir As Boolean = True
        If pdSituacao = 0 Then
            MessageBox.Show("Este pedido já está aberto")
            Podeprosseguir = False
        End If
        If Podeprosseguir = True Then
            Dim result As DialogResult = DialogResult.No
            result = MessageBox.Show("Confirma a reabertura do pedido? ", "Reabrir pedido", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                Dim _Conn As OracleConnection = Classe.ConexaoBanco
                Dim _comm As OracleClient.OracleCommand = Classe.ConexaoComando("pkgBelvebex.ReabrePedido")
                Try
                    _comm.Connection = _Conn
                    _comm.CommandType = CommandType.StoredProcedure
                    _comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
                    _comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filialPedido
                    _comm.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = TxtPedidoGravar.Text
                    _comm.Parameters.Add("p_login", OracleType.Number, 10).Value = BelvebexConecta.Default.CodigoUsuario
                    _comm.Parameters.Add("p_mensagem", OracleType.VarChar, 500).Direction = ParameterDirection.Output
                    _comm.Parameters.Add("p_controle_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output
                    _Conn.Open()
                    _comm.ExecuteNonQuery()
                    _Conn.Close()
                    Dim mensagem As String = _comm.Parameters.Item("p_mensagem").Value.ToString()
                    Dim controleretorno As Integer = Convert.ToInt32(_comm.Parameters.Item("p_controle_retorno").Value.ToString())
                    MessageBox.Show(controleretorno.ToString & "-" & mensagem)
                    If controleretorno = 0 Then
                        pdSituacao = System.Convert.ToDecimal(0)
                        pdDescSituacao.Text = ControleSituacaoPedido(pdSituacao)
                        HabilitaCampos()
                        AtualizaConsultaPedido()
                    End If
                Catch ex As System.Exception
                    MessageBox.Show("Erro: " & ex.ToString)
                    _comm.Dispose()
                    _Conn.Dispose()
                    _Conn.Close()
                End Try
                _comm.Dispose()
                _Conn.Dispose()
                _Conn.Close()
            End If
        End If
    End Sub
#End Region

#Region " Quando sair do campo tabela de preco deve alimentar combo de produto para consulta "
    ''' <summary>
    ''' Runs after the price table field passes validation and reloads the product lookup combo.
    ''' </summary>
    Private Sub cbTabelaPreco_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        AlimentaComboConsultaProduto()
    End Sub
#End Region

#Region " Quando sair do campo de CPF/CNPJ "
    ''' <summary>
    ''' ConsultaCliente runs at most once per edit. KeyPress clears ConsultouCliente, and this
    ''' handler sets it to true before the lookup. Typing "123" and tabbing out runs the lookup;
    ''' tabbing back in and out without typing does not. An empty field skips everything.
    ''' </summary>
    Private Sub pdCPFCNPJ_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If pdCPFCNPJ.Text.Length > 0 Then
            Try
                If ConsultouCliente = False Then
                    ' The customer code is cleared first, so a stale code from an earlier document
                    ' does not stay if the lookup finds nothing.
                    pdCodigoCliente.Text = ""
                    ConsultouCliente = True
                    If pdCPFCNPJ.Text.Length <> 0 Then
                        _cpfCnpj = pdCPFCNPJ.Text
                        ConsultaCliente("", pdCPFCNPJ.Text)
                    End If
                End If
            Catch
            End Try
        End If
    End Sub
#End Region

#Region " Quando usuário apertar qualquer tecla "
    Private Sub pdCPFCNPJ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ConsultouCliente = False
    End Sub
#End Region

#Region " Aqui será controlado impressão de boletos do SPC "
    ''' <summary>
    ''' Opens FormGrade as a modal list of the company's active bank accounts with cnb &lt;&gt; 0.
    ''' If Erros is set or no code was chosen, it stops. Otherwise it hands the chosen account and
    ''' its branch to FormBoleto and prints in the background.
    ''' </summary>
    Private Sub btBoleto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FormGrade
        frm.sql = "select codigo, nome descricao, Filial from cont_conta_banco where empresa = " & _empresa & " and cnb <> 0  and data_inativo is null"
        frm.Sessao = Classe.Sessao
        frm._empresa = _empresa
        frm._filial = _filial
        frm.ShowDialog()
        ' se ERROS retornou true, não foi selecionada conta
        If frm.Erros Then
            frm.Dispose()
            MessageBox.Show("Nenhuma conta selecionada")
            Exit Sub
        Else
            If frm._codigoSelecionado.Length = 0 Then
                MessageBox.Show("Nenhuma conta selecionada")
                Exit Sub
            End If
        End If
        ' se chegou aqui passou pelas verificações em cima
        Dim fmb As New FormBoleto
        ' The selected code comes back as text and must be numeric, or the conversion throws.
        fmb._contaCorrente = System.Convert.ToInt32(frm._codigoSelecionado)
        fmb._filialConta = frm._filialSelecionada

        fmb._empresa = _empresa
        fmb._filial = _filial
        fmb.tituloPadrao = _tituloPadrao
        fmb.Sessao = Classe.Sessao
        fmb._codigoUsuario = BelvebexConecta.Default.CodigoUsuario
        fmb.StringConexao = Belvebex.Default.StringConexao
        fmb.tituloPrograma = "Impressão de boletos"
        fmb.gerarPDF = False
        ' With pdNumero "1234" the path ends in Relatorios\BoletoPedido1234.pdf. It is set even
        ' though gerarPDF is False.
        fmb.localPDF = Classe.PathBelvebex() & "Relatorios\BoletoPedido" & pdNumero.Text & ".pdf"
        fmb.ImprimeBackground()
        frm.Dispose()
    End Sub
#End Region

#Region " Busca Consistencia para lote de produto "
    ''' <summary>
    ''' Loads the lots of one product for the company and the stock branch (_filialStock, not the
    ''' order branch) into dtLote. When _mostraLote is "S", it also stores in _loteQtde the total
    ''' quantity of the product, or of the typed lot only.
    ''' </summary>
    Private Sub AlimentaTabelaLote(ByVal produtoLote As String)
        'se controle de lote ativo ALIMENTAR TABELA --------------------
        Dim _Conn As OracleConnection = Classe.ConexaoBanco
        Dim _comando As String = ""
        Dim _comandoRetorno As String = ""
        Try
            ' The Try covers a first call where the objects may not exist. Clearing keeps the
            ' previous product's lots out of this Fill.
            dsLote.Clear()
            dtLote.Clear()
        Catch
        End Try
        ' Dates come back as DD/MM/YYYY text, not as date values.
        _comando = "select empresa, filial, produto, lote, qtde, to_char(fabricacao, 'DD/MM/YYYY') fabricacao, to_char(validade, 'DD/MM/YYYY') validade, fornecedor "
        ' The lots come by expiry date, the order PegarLoteAutomatico takes them in. The view's
        ' sort below goes by the text of validade, day first, not by date.
        _comando = _comando & " from esto_lote where empresa = " & _empresa & " and filial = " & _filialEstoque & " and produto = :p_produto order by esto_lote.validade"
        _Conn.Open()
        Dim _comm As OracleClient.OracleCommand = Nothing
        _comm = New OracleClient.OracleCommand(_comando, _Conn)
        _comm.CommandType = CommandType.Text
        ' A Nothing product is bound as an empty string, so the command still runs and returns its
        ' rows for that value.
        _comm.Parameters.Add("p_produto", OracleType.VarChar).Value = If(produtoLote, "")
        adapter = New OracleDataAdapter
        adapter.SelectCommand = _comm
        adapter.Fill(dsLote, "LOTE_PRODUTOS")
        dtLote = dsLote.Tables("LOTE_PRODUTOS")
        dtLote.DefaultView.Sort = "validade asc"
        _Conn.Close()
        'se lote foi digitado buscar a quantidade total dele
        If _mostraLote = "S" Then
            If _loteProduto.Length > 0 Then
                ' Single quotes are doubled before being placed in the literal, so product AB'1
                ' becomes 'AB''1'. nvl makes a product with no lots return "0" rather than null.
                _comando = " select to_char(nvl(sum(qtde),0)) from esto_lote  where empresa = " & _empresa & " and filial = " & _filialEstoque & " and produto = '" & If(produtoLote, "").Replace("'", "''") & "' and lote = '" & _loteProduto.Replace("'", "''") & "'"
            Else
                _comando = " select to_char(nvl(sum(qtde),0)) from esto_lote  where empresa = " & _empresa & " and filial = " & _filialEstoque & " and produto = '" & If(produtoLote, "").Replace("'", "''") & "'"
            End If
            _comandoRetorno = Classe.DBRetornaValor(_comando)
            Try
                ' If the returned text cannot be converted, the catch below sets the total to 0.
                _loteQtde = Convert.ToDouble(_comandoRetorno)
            Catch
                _loteQtde = 0
            End Try
        End If
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the designer components only when called from Dispose(), not from the
        ' finalizer, then lets the base Form release its own resources.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
