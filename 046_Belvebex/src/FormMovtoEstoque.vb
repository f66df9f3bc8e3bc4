' Lets a user enter stock movements in an editable grid and posts them to Oracle through
' pkgEstoque.MovimentaEstoque in one transaction. The grid is backed by an in-memory DataTable
' named Movto. Load reads the session's company and branch, builds the empty table and the grid,
' and attaches dropdowns and grid events. The product filters can instead fill the grid with every
' matching product and its current stock. While the user edits, AfterColUpdate calls
' VerificaQtdeEstoque and ControleMovto, which leave filialRetorno and tipoMovtoAtual in fields
' that later row checks read. Saving first runs ValidarTudo over every row and writes nothing if
' any row fails.
Imports System.Data.OracleClient
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Schedule
Imports C1.Win.C1InputPanel
Imports C1.Win.C1Input
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Public Class FormMovtoEstoque
    ''' <summary>
    ''' Holds the form handed out by Default until that form closes.
    ''' </summary>
    Private Shared defaultInstance As FormMovtoEstoque
    ''' <summary>
    ''' Runs lookups (DBRetornaValor), hands out connections and commands, and builds the grid; Load
    ''' copies Sessao into it before the first query.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Dim SControle As New SControle.SControle
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    Dim Sessao As String = ""
    Dim adapterMovtoEstoque As OracleDataAdapter
    Dim ds As New DataSet()
    Private c1TDBGridMovtoEstoque As C1TrueDBGrid
    Private Cols As C1DisplayColumnCollection
    Private ComboProduto As C1TrueDBDropdown
    Private ComboOperacao As C1TrueDBDropdown
    Private ComboEstoque As C1TrueDBDropdown
    Private ComboLocalEstoque As C1TrueDBDropdown
    Private ComboLocalConsumo As C1TrueDBDropdown
    Private ComboFornecedor As C1TrueDBDropdown
    ''' <summary>
    ''' Style passed to Classe.CriaGrade for the grid; the dropdowns take
    ''' BelvebexConecta.Default.MeuEstilo instead.
    ''' </summary>
    Public MeuEstilo As Decimal = 1
    ''' <summary>
    ''' Company and branch stay -1 until Load copies them from BelvebexConecta.Default; every SQL
    ''' string and procedure call here uses them.
    ''' </summary>
    Private _empresa As Integer = -1
    Private _filial As Integer = -1
    ''' <summary>
    ''' Branch returned by the last pkgEstoque.EstoqueDoProduto call, for whichever row was checked
    ''' last; it stays -1 until the first call, and ValidarTudo's lot balance query uses it for
    ''' every row.
    ''' </summary>
    Private filialRetorno As Integer = -1
    Private tituloPrograma As String = ""
    ''' <summary>
    ''' Values from the last complete row, set by ValidaRegistro and copied into each new row by
    ''' OnAddNew; "" and -1 mean nothing to copy.
    ''' </summary>
    Private _ultimoDocto As String = ""
    Private _ultimoEstoque As Integer = -1
    Private _ultimoOperacaoEstoque As Integer = -1
    Private _ultimolocalEstoque As Integer = -1
    ''' <summary>
    ''' "E" or "S" from esto_operacao.tipo_movto for the last operation checked by ControleMovto,
    ''' whichever row that was.
    ''' </summary>
    Private tipoMovtoAtual As String = ""
    Private produtoCorrente As String = ""
    Private qtdeCorrente As Double
    ''' <summary>
    ''' Parameter 920: "N" hides the lot columns in Load, and "S" makes lote and validade required
    ''' in ValidarTudo.
    ''' </summary>
    Private parametroLoteEstoque As String = "N"

    ''' <summary>
    ''' Creates the form on first use and reuses it; the FormClosed handler clears the field so the
    ''' next call builds a new form.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormMovtoEstoque
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormMovtoEstoque
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    Private Sub FormMovtoEstoque_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sSQL As String
        Dim nome_Empresa As String
        Dim parametroUsuario As String
        ' Session values must be read first, because every query below concatenates the company
        ' and branch codes.
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = Sessao
        tituloPrograma = Belvebex.Default.DescricaoPrograma
        ' Builds the caption as the trade name followed by "(company/branch)".
        nome_Empresa = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        Me.Text = tituloPrograma & " - " & nome_Empresa
        'Controla se vai aparecer o inventário
        parametroUsuario = Classe.DBRetornaValor("select nvl(f_sist_valor_parametro_usuario(" & BelvebexConecta.Default.CodigoUsuario & ",73),'N') from dual")
        ' User parameter 73 controls the inventory tab; nvl turns a missing value into "N", which
        ' hides it.
        If parametroUsuario = "N" Then
            GuiaInventario.Visible = False
        End If
        ' Any value other than "N" shows the lot columns, but only "S" makes ValidarTudo require
        ' lote and validade.
        parametroLoteEstoque = Classe.DBRetornaValor("select f_sist_valor_parametrodef(" & _empresa & ", " & _filial & ", 920, 'N') from dual")
        ' This select only defines the Movto schema and column order. Handlers address cells by
        ' position: 0 codigo, 1 tipo_estoque, 2 local_estoque, 3 operacao, 4 estoque_total, 5
        ' qtde_no_local, 6 qtde, 7 local_consumo, 8 docto, 9 lote, 10 fabricacao, 11 validade, 12
        ' fornecedor. Reordering it breaks those indexes. The filter on one literal code limits
        ' the fill to products carrying that code.
        sSQL = "select codigo, 0 tipo_estoque, '1' local_estoque, 0 operacao, 0 estoque_total, " & _
                " 0 qtde_no_local, 0 qtde, '1' local_consumo, '' docto, '' lote, sysdate fabricacao, sysdate validade, 0 fornecedor " & _
                " from enge_produto_mestre " & _
                " where codigo = '---1' "
        adapterMovtoEstoque = SControle.SQL_CONSULTA(Classe.Sessao, sSQL)
        ' The first Fill creates the Movto table that the grid, the navigator and btGravar_Click
        ' all read.
        adapterMovtoEstoque.Fill(ds, "Movto")

        ' The grid is created at run time inside painelMovto, so its events are wired with
        ' AddHandler at the end of Load rather than with Handles.
        c1TDBGridMovtoEstoque = Classe.CriaGrade(MeuEstilo)
        Me.painelMovto.Controls.Add(Me.c1TDBGridMovtoEstoque)

        c1TDBGridMovtoEstoque.SetDataBinding(ds, "Movto")
        ' The navigator is bound to the same table, so the navigator and the grid move through the
        ' same rows.
        NavMovtoEstoque.SetDataBinding(ds, "Movto")
        c1TDBGridMovtoEstoque.AllowFilter = False
        c1TDBGridMovtoEstoque.FilterBar = False

        ' Split 0's display columns, kept in Cols so btAlimentarGrade_Click can change them later.
        Cols = c1TDBGridMovtoEstoque.Splits(0).DisplayColumns
        c1TDBGridMovtoEstoque.Columns("codigo").Caption = "Produto"
        c1TDBGridMovtoEstoque.Columns("tipo_estoque").Caption = "Tipo estoque"
        c1TDBGridMovtoEstoque.Columns("estoque_total").Caption = "Estoque total"
        c1TDBGridMovtoEstoque.Columns("operacao").Caption = "Operação"
        c1TDBGridMovtoEstoque.Columns("local_estoque").Caption = "Local estoque"
        c1TDBGridMovtoEstoque.Columns("qtde_no_local").Caption = "Qtde no local"
        c1TDBGridMovtoEstoque.Columns("local_consumo").Caption = "Local consumo"
        c1TDBGridMovtoEstoque.Columns("qtde").Caption = "Qtde"
        c1TDBGridMovtoEstoque.Columns("docto").Caption = "Docto"
        c1TDBGridMovtoEstoque.Columns("lote").Caption = "Lote"
        c1TDBGridMovtoEstoque.Columns("fabricacao").Caption = "Fabricação"
        c1TDBGridMovtoEstoque.Columns("validade").Caption = "Validade"
        c1TDBGridMovtoEstoque.Columns("fornecedor").Caption = "Fornecedor"

        Cols("codigo").Width = 350
        Cols("estoque_total").Width = 90
        Cols("qtde_no_local").Width = 90
        Cols("qtde").Width = 70
        Cols("docto").Width = 70
        Cols("tipo_estoque").Width = 150
        Cols("operacao").Width = 180
        Cols("local_estoque").Width = 180
        Cols("local_consumo").Width = 180
        Cols("lote").Width = 100
        Cols("fabricacao").Width = 90
        Cols("validade").Width = 90
        Cols("fornecedor").Width = 250
        ' Both stock columns are read-only because VerificaQtdeEstoque writes them from the
        ' procedure's output.
        Cols("estoque_total").Locked = True
        Cols("qtde_no_local").Locked = True
        Cols("estoque_total").AllowFocus = False
        Cols("qtde_no_local").AllowFocus = False
        Cols("tipo_estoque").Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols("tipo_estoque").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols("operacao").Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols("operacao").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols("fornecedor").Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols("fornecedor").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        ' Red headings mark the columns ValidarTudo requires; lote and validade are required only
        ' when parameter 920 is "S".
        Cols("codigo").HeadingStyle.ForeColor = Color.Red
        Cols("qtde").HeadingStyle.ForeColor = Color.Red
        Cols("tipo_estoque").HeadingStyle.ForeColor = Color.Red
        Cols("operacao").HeadingStyle.ForeColor = Color.Red
        Cols("local_estoque").HeadingStyle.ForeColor = Color.Red
        Cols("lote").HeadingStyle.ForeColor = Color.Red
        Cols("validade").HeadingStyle.ForeColor = Color.Red


        ' Each dropdown column stores the code in the row, with Translate turned on for display,
        ' and opens and completes as the user types.
        ComboProduto = ComboBelvebex.DropDownEngeProduto(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)
        c1TDBGridMovtoEstoque.Columns("codigo").DropDown = ComboProduto
        c1TDBGridMovtoEstoque.Columns("codigo").ValueItems.Translate = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("codigo").ButtonAlways = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("codigo").AutoComplete = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("codigo").AutoDropDown = True

        ComboOperacao = ComboBelvebex.DropDownEstoOperacao(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)
        c1TDBGridMovtoEstoque.Columns("operacao").DropDown = ComboOperacao
        c1TDBGridMovtoEstoque.Columns("operacao").ValueItems.Translate = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("operacao").ButtonAlways = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("operacao").AutoComplete = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("operacao").AutoDropDown = True

        ComboEstoque = ComboBelvebex.DropDownTipoEstoque(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)
        c1TDBGridMovtoEstoque.Columns("tipo_estoque").DropDown = ComboEstoque
        c1TDBGridMovtoEstoque.Columns("tipo_estoque").ValueItems.Translate = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("tipo_estoque").ButtonAlways = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("tipo_estoque").AutoComplete = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("tipo_estoque").AutoDropDown = True

        ComboLocalEstoque = ComboBelvebex.DropDownLocalEstoque(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, Me)
        c1TDBGridMovtoEstoque.Columns("local_estoque").DropDown = ComboLocalEstoque
        c1TDBGridMovtoEstoque.Columns("local_estoque").ValueItems.Translate = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("local_estoque").ButtonAlways = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("local_estoque").AutoComplete = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("local_estoque").AutoDropDown = True

        ' The consumption location list comes from the company's and branch's sectors.
        ComboLocalConsumo = ComboBelvebex.DropDownRhumSetor(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, Me)
        c1TDBGridMovtoEstoque.Columns("local_consumo").DropDown = ComboLocalConsumo
        c1TDBGridMovtoEstoque.Columns("local_consumo").ValueItems.Translate = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("local_consumo").ButtonAlways = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("local_consumo").AutoComplete = True
        c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("local_consumo").AutoDropDown = True

        ' Fornecedor is hidden together with the lot fields, and its dropdown is built only when
        ' the lot columns are shown.
        If parametroLoteEstoque = "N" Then
            Cols("lote").Visible = False
            Cols("fabricacao").Visible = False
            Cols("validade").Visible = False
            Cols("fornecedor").Visible = False
        Else
            ComboFornecedor = ComboBelvebex.DropDownFornecedor(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)
            c1TDBGridMovtoEstoque.Columns("fornecedor").DropDown = ComboFornecedor
            c1TDBGridMovtoEstoque.Columns("fornecedor").ValueItems.Translate = True
            c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("fornecedor").ButtonAlways = True
            c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("fornecedor").AutoComplete = True
            c1TDBGridMovtoEstoque.Splits(0).DisplayColumns("fornecedor").AutoDropDown = True
        End If

        sSQL = "select codigo, descricao from enge_produto_tipo"
        sSQL = sSQL & " order by 2 "
        Belvebex.Default.PreencherC1Combo(Me.cbTipoProduto, "codigo", "descricao", sSQL)

        ' The extra -1 "Todas" entry, selected by default, means no family filter in
        ' btAlimentarGrade_Click.
        sSQL = "select codigo, nome from admm_familia_produto " & _
                " where empresa = " & _empresa & _
                " union all select -1 codigo, 'Todas' nome from dual " & _
                " order by nome"
        Belvebex.Default.PreencherC1Combo(Me.cbFamilia, "codigo", "nome", sSQL)
        Me.cbFamilia.SelectedValue = -1

        ' Only stock types flagged permite_movto = 'S' can be chosen as the filter for loading
        ' products.
        sSQL = "select estoque, nome from esto_tipo where permite_movto = 'S' order by nome"
        Belvebex.Default.PreencherC1Combo(Me.cbEstoque, "estoque", "nome", sSQL)


        AddHandler c1TDBGridMovtoEstoque.OnAddNew, AddressOf c1TDBGridMovtoEstoque_OnAddNew
        AddHandler c1TDBGridMovtoEstoque.AfterColUpdate, AddressOf c1TDBGridMovtoEstoque_AfterColUpdate


        AddHandler c1TDBGridMovtoEstoque.Validating, AddressOf c1TDBGridMovtoEstoque_Validating
    End Sub

    ''' <summary>
    ''' Reacts after a cell edit is committed, using the grid's current row and the edited column's
    ''' index.
    ''' </summary>
    Private Sub c1TDBGridMovtoEstoque_AfterColUpdate(ByVal sender As Object, ByVal e As ColEventArgs)
        Dim linha As Integer = c1TDBGridMovtoEstoque.Row
        ' The stock lookup runs only when product, stock type and location are all filled and one
        ' of those three was the column just edited.
        If c1TDBGridMovtoEstoque(linha, 0).ToString.Length <> 0 Then
            If c1TDBGridMovtoEstoque(linha, 1).ToString.Length <> 0 Then
                If c1TDBGridMovtoEstoque(linha, 2).ToString.Length <> 0 Then
                    If e.ColIndex = 0 Or e.ColIndex = 1 Or e.ColIndex = 2 Then
                        VerificaQtdeEstoque()
                    End If
                End If
            End If
        End If
        ' An entry ("E") may not carry a consumption location. tipoMovtoAtual comes from the last
        ' operation checked, which may belong to another row.
        If e.ColIndex = 7 And tipoMovtoAtual = "E" Then
            If c1TDBGridMovtoEstoque(linha, 7).ToString.Length > 0 Then
                MessageBox.Show("Você não pode informar um local de consumo quando está fazendo uma entrada")
                c1TDBGridMovtoEstoque.Columns(7).Text = ""
            End If
        End If
        ' Choosing an operation refreshes tipoMovtoAtual, and ControleMovto warns when the code
        ' has no E/S type.
        If e.ColIndex = 3 AndAlso c1TDBGridMovtoEstoque(linha, 3).ToString.Length > 0 Then
            ControleMovto(Convert.ToInt32(c1TDBGridMovtoEstoque(linha, 3).ToString))
        End If

        ' Column 9 is lote; its text is forced to upper case.
        If e.ColIndex = 9 Then
            Dim nrodocumento As String = ""
            nrodocumento = c1TDBGridMovtoEstoque.Columns(e.ColIndex).Text.ToString
            nrodocumento = nrodocumento.ToUpper
            c1TDBGridMovtoEstoque.Columns(e.ColIndex).Text = nrodocumento
        End If
    End Sub

    ''' <summary>
    ''' When the grid loses focus, the current row is checked; an empty or complete row moves the
    ''' cursor one row down. e.Cancel is never set, so focus leaves either way.
    ''' </summary>
    Private Sub c1TDBGridMovtoEstoque_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim LinhaAtual As Integer = 0
        Dim retorno As Boolean = False
        LinhaAtual = c1TDBGridMovtoEstoque.Row

        retorno = ValidaRegistro(LinhaAtual)
        If retorno = True Then
            c1TDBGridMovtoEstoque.Row = c1TDBGridMovtoEstoque.Row + 1
        End If

    End Sub

    ''' <summary>
    ''' Returns True when at least one row has an error, and tags each failing cell with
    ''' SetColumnError. UpdateData first commits the cell being edited into the table so it gets
    ''' checked too.
    ''' </summary>
    Private Function ValidarTudo() As Boolean
        Dim Retorno As Boolean = False
        Dim sSQL As String = ""
        Dim saldo_estoque As Double = 0
        Dim qtde_digitada As Double = 0
        Me.c1TDBGridMovtoEstoque.UpdateData()
        ' Error column indexes follow the Movto order: 0 codigo, 6 qtde, 1 tipo_estoque, 3
        ' operacao, 2 local_estoque, 9 lote, 11 validade.
        For i As Integer = 0 To ds.Tables("Movto").Rows.Count - 1
            If ds.Tables("Movto").Rows(i)("codigo").ToString.Length = 0 Then
                ds.Tables("Movto").Rows(i).SetColumnError(0, "Falta informar o produto")
                Retorno = True
            Else
                ds.Tables("Movto").Rows(i).SetColumnError(0, "")
            End If
            If ds.Tables("Movto").Rows(i)("qtde").ToString.Length = 0 Then
                ds.Tables("Movto").Rows(i).SetColumnError(6, "Falta informar a quantidade")
                Retorno = True
            Else
                ds.Tables("Movto").Rows(i).SetColumnError(6, "")
            End If
            If ds.Tables("Movto").Rows(i)("tipo_estoque").ToString.Length = 0 Then
                ds.Tables("Movto").Rows(i).SetColumnError(1, "Falta informar o tipo de estoque")
                Retorno = True
            Else
                ds.Tables("Movto").Rows(i).SetColumnError(1, "")
            End If
            If ds.Tables("Movto").Rows(i)("operacao").ToString.Length = 0 Then
                ds.Tables("Movto").Rows(i).SetColumnError(3, "Falta informar a operação do estoque")
                Retorno = True
            Else
                ds.Tables("Movto").Rows(i).SetColumnError(3, "")
            End If
            If ds.Tables("Movto").Rows(i)("local_estoque").ToString.Length = 0 Then
                ds.Tables("Movto").Rows(i).SetColumnError(2, "Falta informar o local do estoque")
                Retorno = True
            Else
                ds.Tables("Movto").Rows(i).SetColumnError(2, "")
            End If
            If parametroLoteEstoque = "S" Then
                If ds.Tables("Movto").Rows(i)("lote").ToString.Length = 0 Then
                    ds.Tables("Movto").Rows(i).SetColumnError(9, "Falta informar o lote do estoque. Se não trabalhar com lote, modifique o parâmetro 920")
                    Retorno = True
                Else
                    ds.Tables("Movto").Rows(i).SetColumnError(9, "")
                End If
                If ds.Tables("Movto").Rows(i)("validade").ToString.Length = 0 Then
                    ds.Tables("Movto").Rows(i).SetColumnError(11, "Falta informar a validade do lote. Se não trabalhar com lote, modifique o parâmetro 920")
                    Retorno = True
                Else
                    ds.Tables("Movto").Rows(i).SetColumnError(11, "")
                End If
                ' Retorno is never reset between rows, so the lot balance check runs only while no
                ' earlier check in this row or in any previous row has failed.
                If Retorno = False Then
                    If ds.Tables("Movto").Rows(i)("operacao").ToString.Length > 0 Then
                        ControleMovto(Convert.ToInt32(ds.Tables("Movto").Rows(i)("operacao").ToString))
                        ' Only exits ("S") are checked against the lot balance, and ControleMovto
                        ' also updates tipoMovtoAtual for this row's operation.
                        If tipoMovtoAtual = "S" Then
                            Dim saldoRetorno As String
                            ' The lot is looked up in filialRetorno, the branch the last stock
                            ' lookup reported, not in _filial.
                            sSQL = " select to_char(nvl(qtde,0)) from esto_lote " & _
                                    " where empresa = " & _empresa & _
                                    " and filial = " & filialRetorno & _
                                    " and produto = '" & ds.Tables("Movto").Rows(i)("codigo").ToString.Replace("'", "''") & "'" & _
                                    " and lote = '" & ds.Tables("Movto").Rows(i)("lote").ToString.Replace("'", "''") & "'"
                            saldoRetorno = Classe.DBRetornaValor(sSQL)
                            ' With no lot row or an unreadable value the balance becomes 0, so any
                            ' positive quantity is flagged. Example: a balance of "3" and a qtde
                            ' of 5 fails because 5 > 3.
                            Try
                                saldo_estoque = Convert.ToDouble(saldoRetorno)
                            Catch
                                saldo_estoque = 0
                            End Try
                            Try
                                qtde_digitada = Convert.ToDouble(ds.Tables("Movto").Rows(i)("qtde").ToString)
                            Catch
                                qtde_digitada = 0
                            End Try

                            If qtde_digitada > saldo_estoque Then
                                ds.Tables("Movto").Rows(i).SetColumnError(6, "Não tem estoque suficiente no lote para efetuar saída desta quantidade")
                                Retorno = True
                            Else
                                ds.Tables("Movto").Rows(i).SetColumnError(6, "")
                            End If
                        End If
                    End If
                End If

            End If
        Next

        Return Retorno
    End Function

    ''' <summary>
    ''' Returns True when the row's five required cells (0, 1, 2, 3, 6) are all empty or all filled,
    ''' and returns False with a message when only some are filled.
    ''' </summary>
    Private Function ValidaRegistro(ByVal linha As Integer) As Boolean
        Dim retorno As Boolean = True
        If c1TDBGridMovtoEstoque(linha, 0).ToString.Length = 0 AndAlso c1TDBGridMovtoEstoque(linha, 1).ToString.Length = 0 AndAlso c1TDBGridMovtoEstoque(linha, 2).ToString.Length = 0 AndAlso c1TDBGridMovtoEstoque(linha, 3).ToString.Length = 0 AndAlso c1TDBGridMovtoEstoque(linha, 6).ToString.Length = 0 Then
            retorno = True
        Else
            If c1TDBGridMovtoEstoque(linha, 0).ToString.Length = 0 OrElse c1TDBGridMovtoEstoque(linha, 1).ToString.Length = 0 OrElse c1TDBGridMovtoEstoque(linha, 2).ToString.Length = 0 OrElse c1TDBGridMovtoEstoque(linha, 3).ToString.Length = 0 OrElse c1TDBGridMovtoEstoque(linha, 6).ToString.Length = 0 Then
                MessageBox.Show("Você precisa informar todos os campos obrigatórios")
                retorno = False
            Else 'registro preenchido... pode dar valor ao ultimodocto
                ' A complete row supplies the docto, stock type, operation and location that
                ' OnAddNew copies into the next new row.
                _ultimoDocto = c1TDBGridMovtoEstoque(linha, 8).ToString
                _ultimoEstoque = Convert.ToInt32(c1TDBGridMovtoEstoque(linha, 1).ToString)
                _ultimoOperacaoEstoque = Convert.ToInt32(c1TDBGridMovtoEstoque(linha, 3).ToString)
                _ultimolocalEstoque = Convert.ToInt32(c1TDBGridMovtoEstoque(linha, 2).ToString)
            End If
            ' Whenever the row is not fully empty, focus returns to the product column, whether or
            ' not the row passed.
            c1TDBGridMovtoEstoque.Col = 0
            c1TDBGridMovtoEstoque.Focus()
        End If

        Return retorno
    End Function

    ''' <summary>
    ''' Runs when the grid adds a row: the row above must pass ValidaRegistro before its values are
    ''' carried into the new row.
    ''' </summary>
    Private Sub c1TDBGridMovtoEstoque_OnAddNew(ByVal sender As Object, ByVal e As EventArgs)
        Dim LinhaAtual As Integer = 0
        Dim retorno As Boolean = False
        Dim linhaAnterior As Integer

        linhaAnterior = c1TDBGridMovtoEstoque.Row - 1
        If linhaAnterior >= 0 Then
            retorno = ValidaRegistro(linhaAnterior)
            If retorno = True Then
                If _ultimoEstoque <> -1 Then
                    c1TDBGridMovtoEstoque.Item(c1TDBGridMovtoEstoque.Row, 1) = _ultimoEstoque
                End If
                If _ultimolocalEstoque <> -1 Then
                    c1TDBGridMovtoEstoque.Item(c1TDBGridMovtoEstoque.Row, 2) = _ultimolocalEstoque
                End If
                If _ultimoOperacaoEstoque <> -1 Then
                    c1TDBGridMovtoEstoque.Item(c1TDBGridMovtoEstoque.Row, 3) = _ultimoOperacaoEstoque
                End If
                If _ultimoDocto <> "" Then
                    c1TDBGridMovtoEstoque.Item(c1TDBGridMovtoEstoque.Row, 8) = _ultimoDocto
                End If
            Else
                ' If the previous row is incomplete, the cursor moves back to it so the user can
                ' finish it.
                c1TDBGridMovtoEstoque.Row = c1TDBGridMovtoEstoque.Row - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calls pkgEstoque.EstoqueDoProduto for the current row and writes total and local stock into
    ''' columns 4 and 5. It also records filialRetorno, which the lot check depends on.
    ''' Returns False when the product, stock type or location is missing; -1 stands for a missing
    ''' or non-numeric value.
    ''' </summary>
    Private Function VerificaQtdeEstoque() As Boolean
        Dim retorno As Boolean = True
        Dim produto As String = ""
        Dim tipoestoque As Integer = -1
        Dim local_estoque As Integer = -1
        Dim linhaAnterior As Integer = -1
        Try
            produto = c1TDBGridMovtoEstoque(c1TDBGridMovtoEstoque.Row, 0).ToString
        Catch
            produto = ""
        End Try
        Try
            tipoestoque = Convert.ToInt32(c1TDBGridMovtoEstoque(c1TDBGridMovtoEstoque.Row, 1).ToString)
        Catch
            tipoestoque = -1
        End Try
        Try
            local_estoque = Convert.ToInt32(c1TDBGridMovtoEstoque(c1TDBGridMovtoEstoque.Row, 2).ToString)
        Catch
            local_estoque = -1
        End Try
        ' With no product, nothing is called and the function returns False; -1 in the stock type
        ' or location also stops it before the call.
        If produto.Length <> 0 Then
            If tipoestoque.ToString.Length = 0 Or tipoestoque = -1 Then : retorno = False : Exit Function : End If
            If local_estoque.ToString.Length = 0 Or local_estoque = -1 Then : retorno = False : Exit Function : End If

            Dim msg As String = ""
            Dim erro As String = "N"
            Dim OracleConn As OracleConnection = Classe.ConexaoBanco
            Dim OracleComm As OracleCommand = Classe.ConexaoComando("pkgEstoque.EstoqueDoProduto")
            OracleComm.Connection = OracleConn
            OracleComm.CommandType = CommandType.StoredProcedure

            ' Inputs use the session branch, while p_filial_retorno may report a different branch,
            ' which is stored for the lot check.
            OracleComm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
            OracleComm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial
            OracleComm.Parameters.Add("p_estoque", OracleType.Number, 10).Value = tipoestoque
            OracleComm.Parameters.Add("p_local_estoque", OracleType.Number, 20).Value = local_estoque
            OracleComm.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = produto

            OracleComm.Parameters.Add("p_estoque_total", OracleType.Number, 20).Direction = ParameterDirection.Output
            OracleComm.Parameters.Add("p_estoque_local", OracleType.Number, 20).Direction = ParameterDirection.Output
            OracleComm.Parameters.Add("p_mensagem_erro", OracleType.VarChar, 4000).Direction = ParameterDirection.Output
            OracleComm.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output
            OracleComm.Parameters.Add("p_filial_retorno", OracleType.Number, 20).Direction = ParameterDirection.Output

            Try
                OracleConn.Open()
                OracleComm.ExecuteNonQuery()
                OracleConn.Close()
                Try
                    ' Output values that cannot be read as numbers write 0 into the stock columns
                    ' instead of failing the lookup.
                    c1TDBGridMovtoEstoque.Item(c1TDBGridMovtoEstoque.Row, 4) = Convert.ToDouble(OracleComm.Parameters("p_estoque_total").Value.ToString)
                    c1TDBGridMovtoEstoque.UpdateData()
                Catch
                    c1TDBGridMovtoEstoque.Item(c1TDBGridMovtoEstoque.Row, 4) = 0
                End Try
                Try
                    c1TDBGridMovtoEstoque.Item(c1TDBGridMovtoEstoque.Row, 5) = Convert.ToDouble(OracleComm.Parameters("p_estoque_local").Value.ToString)
                    c1TDBGridMovtoEstoque.UpdateData()
                Catch
                    c1TDBGridMovtoEstoque.Item(c1TDBGridMovtoEstoque.Row, 5) = 0
                End Try
                msg = OracleComm.Parameters("p_mensagem_erro").Value.ToString
                erro = OracleComm.Parameters("p_erro").Value.ToString
                ' An empty or non-numeric branch output throws here, and the outer Catch shows the
                ' error.
                filialRetorno = Convert.ToInt32(OracleComm.Parameters("p_filial_retorno").Value.ToString)
            Catch Excp As Exception
                MessageBox.Show("Erro: " & Excp.ToString)
                OracleComm.Dispose()
                OracleConn.Dispose()
                OracleConn.Close()
            End Try
            OracleComm.Dispose()
            OracleConn.Dispose()
            OracleConn.Close()
            ' The procedure's own error flag only shows a message; the function still returns
            ' True.
            If erro = "S" Then
                MessageBox.Show("Erro: " & msg)
            End If
        Else
            retorno = False
        End If
        Return retorno
    End Function
    ''' <summary>
    ''' Saves only after ValidarTudo finds no errors and the user confirms; all rows go through one
    ''' connection and one transaction.
    ''' </summary>
    Private Sub btGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inputButton1.Click
        Dim setou As Boolean = ValidarTudo()
        If setou = True Then
            MessageBox.Show("Houve erros na validação. Favor corrigir antes de gravar")
        Else
            Dim res As DialogResult = DialogResult.No
            res = MessageBox.Show("Confirma a gravação? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If res = System.Windows.Forms.DialogResult.Yes Then
                c1TDBGridMovtoEstoque.UpdateData()

                ' The issue date is sent as day/month/year text without zero padding, so a
                ' single-digit day or month stays one digit.
                Dim data_sistema As String = pdEmissao.Value.Day & "/" & pdEmissao.Value.Month & "/" & pdEmissao.Value.Year
                Dim produto As String = ""
                Dim qtde As Double = 0
                Dim docto As String = ""
                Dim erro As String = "N"
                Dim tipo_estoque As Integer = -1
                Dim operacao As Integer = -1
                Dim local_estoque As Integer = -1
                Dim local_consumo As String = ""
                Dim lote As String = ""
                Dim fabricacao As String = ""
                Dim validade As String = ""
                Dim fornecedor As Integer = -1
                Dim confirmaCriacao As Boolean
                Dim OracleConn As OracleConnection = Classe.ConexaoBanco
                OracleConn.Open()
                Dim OracleComm As OracleCommand = Classe.ConexaoComando("pkgEstoque.MovimentaEstoque")
                ' Read-committed transaction shared by every row's call, so either all rows are
                ' committed or none are.
                Dim OracleTran As OracleTransaction = OracleConn.BeginTransaction(IsolationLevel.ReadCommitted)
                OracleComm.Connection = OracleConn
                OracleComm.CommandType = CommandType.StoredProcedure
                OracleComm.Transaction = OracleTran
                Dim rowindex As Integer
                Dim msg As String
                ' Each field is parsed with a fallback: empty text for strings and -1 for codes;
                ' qtde falls back to 0.
                For rowindex = 0 To ds.Tables("Movto").Rows.Count - 1
                    Try
                        produto = ds.Tables("Movto").Rows(rowindex)("codigo").ToString
                    Catch
                        produto = ""
                    End Try
                    Try
                        qtde = Convert.ToDouble(ds.Tables("Movto").Rows(rowindex)("qtde").ToString)
                    Catch
                        qtde = 0
                    End Try
                    Try
                        docto = ds.Tables("Movto").Rows(rowindex)("docto").ToString
                    Catch
                        docto = ""
                    End Try
                    Try
                        tipo_estoque = Convert.ToInt32(ds.Tables("Movto").Rows(rowindex)("tipo_estoque").ToString)
                    Catch
                        tipo_estoque = -1
                    End Try
                    Try
                        operacao = Convert.ToInt32(ds.Tables("Movto").Rows(rowindex)("operacao").ToString)
                    Catch
                        operacao = -1
                    End Try
                    Try
                        local_estoque = Convert.ToInt32(ds.Tables("Movto").Rows(rowindex)("local_estoque").ToString)
                    Catch
                        local_estoque = -1
                    End Try
                    Try
                        local_consumo = ds.Tables("Movto").Rows(rowindex)("local_consumo").ToString
                    Catch
                        local_consumo = ""
                    End Try
                    Try
                        ' Manufacture and expiry dates are sent as unpadded day/month/year text,
                        ' or empty when they cannot be parsed.
                        Dim fabric As Date = Convert.ToDateTime(ds.Tables("Movto").Rows(rowindex)("fabricacao").ToString)
                        fabricacao = fabric.Day & "/" & fabric.Month & "/" & fabric.Year
                    Catch
                        fabricacao = ""
                    End Try

                    Try
                        Dim valid As Date = Convert.ToDateTime(ds.Tables("Movto").Rows(rowindex)("validade").ToString)
                        validade = valid.Day & "/" & valid.Month & "/" & valid.Year
                    Catch
                        validade = ""
                    End Try
                    Try
                        lote = ds.Tables("Movto").Rows(rowindex)("lote").ToString
                    Catch
                        lote = ""
                    End Try
                    Try
                        fornecedor = Convert.ToInt32(ds.Tables("Movto").Rows(rowindex)("fornecedor").ToString)
                    Catch
                        fornecedor = -1
                    End Try

                    ' Parameters are added fresh for each row and cleared at the end of the
                    ' iteration, so each call carries only that row's values.
                    OracleComm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
                    ' The branch sent here is _filial, the current branch of the session.
                    OracleComm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial
                    OracleComm.Parameters.Add("p_estoque", OracleType.Number, 10).Value = tipo_estoque
                    OracleComm.Parameters.Add("p_local_estoque", OracleType.Number, 20).Value = local_estoque
                    OracleComm.Parameters.Add("p_local_consumo", OracleType.VarChar, 20).Value = local_consumo
                    OracleComm.Parameters.Add("p_operacao", OracleType.Number, 20).Value = operacao
                    OracleComm.Parameters.Add("p_produto", OracleType.VarChar, 20).Value = produto
                    OracleComm.Parameters.Add("p_qtde", OracleType.Number, 20).Value = qtde
                    OracleComm.Parameters.Add("p_docto", OracleType.VarChar, 20).Value = docto
                    OracleComm.Parameters.Add("p_login", OracleType.Number, 20).Value = BelvebexConecta.Default.CodigoUsuario
                    ' The same observation text from TxtObs goes with every row.
                    OracleComm.Parameters.Add("p_obs", OracleType.VarChar, 20).Value = TxtObs.Text
                    OracleComm.Parameters.Add("p_data", OracleType.VarChar, 20).Value = data_sistema
                    OracleComm.Parameters.Add("p_lote", OracleType.VarChar, 20).Value = lote
                    OracleComm.Parameters.Add("p_fabricacao", OracleType.VarChar, 20).Value = fabricacao
                    OracleComm.Parameters.Add("p_validade", OracleType.VarChar, 20).Value = validade
                    OracleComm.Parameters.Add("p_fornecedor", OracleType.Number, 10).Value = fornecedor

                    OracleComm.Parameters.Add("p_mensagem_erro", OracleType.VarChar, 4000).Direction = ParameterDirection.Output
                    OracleComm.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output

                    Try
                        OracleComm.ExecuteNonQuery()
                        msg = OracleComm.Parameters("p_mensagem_erro").Value.ToString
                        erro = OracleComm.Parameters("p_erro").Value.ToString
                        ' A p_erro of "S" from the procedure, or a call that fails, stops the loop
                        ' at that row. The erro value then leads to the rollback below.
                        If erro = "S" Then
                            MessageBox.Show("Erro: " & msg)
                            Exit For
                        End If
                    Catch Excp As Exception
                        erro = "S"
                        MessageBox.Show("Erro: " & Excp.ToString)
                        Exit For
                    End Try
                    OracleComm.Parameters.Clear()
                Next
                ' Commits only when every call returned "N"; with zero rows the loop never runs,
                ' erro stays "N", and the empty transaction is committed.
                If erro = "N" Then
                    OracleTran.Commit()
                    OracleComm.Dispose()
                    MessageBox.Show("Movimentação efetuada com sucesso")
                    ' After a successful commit the grid is emptied, so the same rows cannot be
                    ' posted twice.
                    ds.Tables("Movto").Rows.Clear()
                    c1TDBGridMovtoEstoque.UpdateData()
                Else 'deu erro
                    OracleTran.Rollback()
                    OracleComm.Dispose()
                End If
                OracleConn.Dispose()
                OracleConn.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the operation's tipo_movto, stores it in tipoMovtoAtual for the other handlers, and
    ''' returns False with a message when it is neither "E" nor "S".
    ''' </summary>
    Private Function ControleMovto(ByVal operacao As Integer) As Boolean
        Dim retorno As Boolean = True
        tipoMovtoAtual = Classe.DBRetornaValor("Select tipo_movto from esto_operacao where codigo = " & operacao)
        If tipoMovtoAtual <> "E" And tipoMovtoAtual <> "S" Then
            MessageBox.Show("Favor informar a operação do estoque")
            retorno = False
        End If
        Return retorno
    End Function

    ''' <summary>
    ''' Replaces the grid rows with every active product of the chosen type, family and stock type,
    ''' with current stock, for counting against stored stock.
    ''' </summary>
    Private Sub btAlimentarGrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAlimentarGrade.Click
        Dim tipoproduto As String = ""
        Dim familia As Integer = -1
        Dim temErro As Boolean = False
        Try
            ' Removes the current rows but keeps the Movto columns, so the grid binding and column
            ' settings survive.
            ds.Tables("Movto").Clear()
        Catch
        End Try
        Try
            tipoproduto = Me.cbTipoProduto.SelectedValue.ToString
        Catch
            tipoproduto = ""
        End Try
        Try
            familia = Convert.ToInt32(Me.cbFamilia.SelectedValue.ToString)
        Catch
            familia = -1
        End Try
        Dim filtro As String = ""
        ' A family of -1 (the "Todas" entry or an unreadable value) adds no family filter.
        If familia <> -1 Then
            filtro = " and a.familia_produto = " & familia
        End If
        If Me.cbEstoque.SelectedValue.ToString.Length = 0 Then
            MessageBox.Show("Favor informar o estoque")
            temErro = True
        Else
            ' Products with no esto_estoque record still appear, because the filter also accepts a
            ' null stock type.
            filtro = filtro & " and ((c.estoque = " & cbEstoque.SelectedValue & ")"
            filtro = filtro & " or (c.estoque is null)) "
        End If
        If tipoproduto = "" Then
            MessageBox.Show("Favor informar o tipo do produto no filtro acima e clicar novamente em trazer produtos")
            temErro = True
        End If
        If temErro = False Then
            Dim sSQL As String
            ' Outer joins keep products with no location or stock record. For those rows nvl falls
            ' back to the chosen stock type and to 0, and qtde starts equal to the stored total so
            ' the user edits counts. Every row gets operacao 0 and an empty local_consumo and
            ' docto.
            sSQL = "select a.produto codigo, nvl(c.estoque,'" & Me.cbEstoque.SelectedValue.ToString & "') tipo_estoque, b.pilha local_estoque, 0 operacao, nvl(c.qtde,0) estoque_total, " & _
                   " b.qtde qtde_no_local, nvl(c.qtde,0) qtde, '' local_consumo, '' docto " & _
                   " from v_enge_produto_cadastro a, esto_produto_pilha b, esto_estoque c " & _
                   " where a.data_inativo is null " & _
                    " and a.tipo_produto = '" & tipoproduto & "'" & filtro & _
                    " and " & _empresa & " = b.empresa(+) " & _
                    " and " & _filial & " = b.filial(+) " & _
                    " and a.produto = b.produto(+) " & _
                    " and b.empresa = c.empresa(+) " & _
                    " and b.filial = c.filial(+) " & _
                    " and b.produto = c.produto(+) " & _
                    " order by a.desc_produto, c.qtde "

            ' Fill adds into the existing Movto table by column name; lote, fabricacao, validade
            ' and fornecedor are not selected and stay empty in these rows.
            adapterMovtoEstoque = SControle.SQL_CONSULTA(Classe.Sessao, sSQL)
            adapterMovtoEstoque.Fill(ds, "Movto")
            ' In this mode only the location and the quantity stay editable; operation and
            ' consumption location are hidden, and the required-field colours are removed from the
            ' locked columns.
            Cols("estoque_total").Locked = True
            Cols("qtde_no_local").Locked = True
            Cols("tipo_estoque").Locked = True
            Cols("tipo_estoque").AllowFocus = False
            Cols("local_estoque").AllowFocus = False
            Cols("local_estoque").Locked = False
            Cols("local_consumo").Locked = True
            Cols("operacao").Visible = False
            Cols("local_consumo").Visible = False
            Cols("codigo").Locked = True
            Cols("codigo").AllowFocus = False
            Cols("codigo").HeadingStyle.ForeColor = Color.Black
            Cols("tipo_estoque").HeadingStyle.ForeColor = Color.Black
            Cols("operacao").HeadingStyle.ForeColor = Color.Black
            Cols("local_estoque").HeadingStyle.ForeColor = Color.Black
            ' The product list is fixed by the query, so rows cannot be added or removed in the
            ' grid.
            c1TDBGridMovtoEstoque.AllowAddNew = False
            c1TDBGridMovtoEstoque.AllowDelete = False
        End If
    End Sub


End Class
