' Shows a company's cash flow in two C1FlexGrid layouts and edits the saved opening balances and
' forecasts behind it. Load fills the account and branch filter combos, builds both grids and runs
' the per-entry layout once. It then fills a shared DataSet through four Oracle adapters and binds
' two C1TrueDBGrid editors with lookup drop-downs. The per-date layout is built on request: stored
' procedures supply the column count, opening balance and movements, and InsereLinha writes one
' grid row per date from the form-level arrays Nota and situacaolinha. Both grid builders share
' seqLinha, linha, saldo, maxCelulas and cabecalho, so each resets them first.
Imports ClasseBelvebex
Imports System
Imports System.Drawing.Drawing2D
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Data.OracleClient

''' <summary>
''' Every query is scoped by _empresa. _filial is sent as the user's own branch, while the combo
''' values, where -1 is the all entry, choose the branch and account shown.
''' </summary>
Public Class FormFluxoCaixa
    ''' <summary>
    ''' Classe supplies the session, connections, commands, readers and grid factories used
    ''' throughout. Its Sessao is set again from BelvebexConecta.Default before each batch of
    ''' database work.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Public SFinanceiro As New SFinanceiro.SFinanceiro
    Public SControle As New SControle.SControle
    Dim _bmp As Bitmap = New Bitmap(80, 80)
    Private _flex As C1FlexGrid
    Private _fluxo As C1FlexGrid
    ''' <summary>
    ''' Set once in Load from BelvebexConecta.Default. Every SQL string, adapter parameter and
    ''' stored procedure call reads them afterwards, so nothing here may run before Load.
    ''' </summary>
    Dim _empresa As Integer
    Dim _filial As Integer
    ''' <summary>
    ''' Holds the tables cont_conta_banco, cont_conta_banco_previsao, fluxo_saldo and fluxo_previsao
    ''' under those names. The grids and drop-downs bind to them by name, so Atualiza clears their
    ''' rows instead of replacing the tables, which keeps those bindings in place.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Created in Load. Preenche fills all four tables, while BtGravar_Click writes back only
    ''' through adapterSaldo and adapterPrevisao; the two account tables are never written.
    ''' </summary>
    Dim adapterSaldo As OracleDataAdapter
    Dim adapterConta As OracleDataAdapter
    Dim adapterPrevisao As OracleDataAdapter
    Dim adapterContaPrevisao As OracleDataAdapter
    Public MeuEstilo As Decimal = 1
    Private c1TDBGridSaldo As C1TrueDBGrid
    Private c1TDBDropDownConta As C1TrueDBDropdown
    Private c1TDBGridPrevisao As C1TrueDBGrid
    Private c1TDBDropDownContaPrevisao As C1TrueDBDropdown
    Private Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    ''' <summary>
    ''' Number of movement columns in the per-date layout, as returned by Fluxo_maximo_celulas.
    ''' ExecutaFluxoModelo_1 overwrites it with 10, so BTFluxo_Click always queries it again before
    ''' building rows.
    ''' </summary>
    Dim maxCelulas As Integer
    ''' <summary>
    ''' In the per-date layout credito and debito hold the current row, while in the per-entry
    ''' layout they are running totals for the total row. valor is the amount written to the next
    ''' movement cell.
    ''' </summary>
    Dim saldoInicial, credito, debito, valor, saldoAtual As Double
    Dim marcou As Boolean
    ''' <summary>
    ''' Scratch cell range reused by every styling step in both layouts.
    ''' </summary>
    Dim rg As CellRange
    ''' <summary>
    ''' Running balance shared by both layouts. The per-date layout starts it at the opening
    ''' balance; the per-entry layout starts it at 0.
    ''' </summary>
    Dim saldo As Double
    ''' <summary>
    ''' tipo_conta of the current movement row. The values 2 and 3 choose which stored procedure
    ''' builds the cell note.
    ''' </summary>
    Dim controle As Integer
    ''' <summary>
    ''' Tab-separated header line. The leading tab leaves column 0 empty, and both layouts hide that
    ''' column. BTFluxo_Click adds one more Movimentações title for each extra movement column and
    ''' then appends Saldo atual.
    ''' </summary>
    Dim cabecalho As String = vbTab & "Data" & vbTab & "Saldo anterior" & vbTab & "Movimentações"
    ''' <summary>
    ''' Grid row that InsereLinha styles and annotates. Row 0 is the header, so data starts at 1,
    ''' and this index must advance in step with each AddItem.
    ''' </summary>
    Dim seqLinha As Integer = 1
    ''' <summary>
    ''' Note text for each column of the row being built, indexed by grid column. InsereLinha turns
    ''' each entry longer than one character into a CellNote and then empties it. With 500 slots,
    ''' maxCelulas + 3 must stay at or below 499.
    ''' </summary>
    Dim Nota(499) As String
    ''' <summary>
    ''' Starts as a single space, which InsereLinha's length check treats as no note.
    ''' </summary>
    Dim TextoNota As String = " "
    Dim linha As String = ""
    ''' <summary>
    ''' Next free movement column in linha. It is set to 3 at each new date, because columns 1 and 2
    ''' hold the date and the previous balance.
    ''' </summary>
    Dim seqColuna As Integer = 1
    Dim situacao As Integer = 1
    ''' <summary>
    ''' Colour code for each column of the row being built. 1 picks the blue verde style, 2 the red
    ''' vermelho style, 3 the yellow amarelo style, and 0 leaves the default. InsereLinha resets
    ''' each styled slot to 0 afterwards.
    ''' </summary>
    Dim situacaolinha(499) As Integer
    Dim tituloPrograma As String = ""
    ''' <summary>
    ''' Note listing the accounts behind the opening balance. Only the previous-balance cell of the
    ''' first date gets it.
    ''' </summary>
    Dim comentarioSaldo As String = ""

    ''' <summary>
    ''' The order of steps matters. The combos must be filled before ExecutaFluxoModelo_1 reads
    ''' cbFilial_2 and cbConta_2. Preenche must run before SetDataBinding, because the tables named
    ''' in the bindings exist only once the adapters have filled them.
    ''' </summary>
    Private Sub FormFluxoCaixa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Classe.Sessao = BelvebexConecta.Default.Sessao
        Dim Descricao As String
        Dim Sql As String
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        ' Caption suffix in the form fantasia(empresa/filial), read from sist_empresa for the
        ' current company and branch.
        Descricao = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma & " - " & Descricao
        ' Moves back to the first day of the current month. On 17 March, AddDays(-(17 - 1)) gives
        ' 1 March. Both layouts start with the same range.
        DataInicial_2.Value = Date.Today.AddDays(-(Date.Now.Day - 1))
        DataInicial_1.Value = DataInicial_2.Value
        ' Last day of the current month: 1 March plus one month is 1 April, and minus one day is
        ' 31 March. The same steps give the right day for February and for 30-day months.
        DataFinal_2.Value = Date.Today.AddDays(-(Date.Now.Day - 1)).AddMonths(1).AddDays(-1)
        DataFinal_1.Value = DataFinal_2.Value

        ' Active bank accounts of the company, plus an extra row with code -1 for all accounts,
        ' all sorted together by the nome text. Whichever value is chosen, -1 included, is passed
        ' unchanged as p_conta.
        Sql = "select codigo codigo, nome||' Agência: '||agencia||'-'||digito_agencia||' Conta: '||conta_corrente||'-'||digito_conta||' Código: ('||codigo||')' nome from cont_conta_banco " & _
                  " where data_inativo is null " & _
                  " and empresa = " & _empresa & " union all " & _
                  "select -1 codigo, 'Todas as contas' nome from dual " & _
                  " order by nome"
        Belvebex.Default.PreencherCbo(cbConta, "codigo", "nome", Sql)
        Belvebex.Default.PreencherCbo(cbConta_2, "codigo", "nome", Sql)

        ' Lists only the branches this user is linked to in sist_empresa_usuario, plus -1 for all
        ' branches, ordered by the second column, the display name.
        Sql = "select b.filial codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " & _
            "from sist_empresa_usuario a, sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and " & _
            "a.usuario = " & BelvebexConecta.Default.CodigoUsuario & " and b.empresa = " & _empresa & _
            " union all " & _
            "select -1 codigo_empresa, 'Todas as filiais' nome_empresa from dual " & _
            " order by 2"
        Belvebex.Default.PreencherCbo(cbFilial, "codigo_empresa", "nome_empresa", Sql)
        Belvebex.Default.PreencherCbo(cbFilial_2, "codigo_empresa", "nome_empresa", Sql)
        ' All four combos start on their -1 entry, given as a Decimal literal.
        cbConta.SelectedValue = -1D
        cbFilial.SelectedValue = -1D
        cbConta_2.SelectedValue = -1D
        cbFilial_2.SelectedValue = -1D

        ' Programa de fluxo modelo 2
        _flex = New C1FlexGrid
        ' The per-date grid is read-only, with no sorting, resizing or dragging, and fills
        ' painelFluxo. BTFluxo_Click builds its rows later.
        With _flex
            .BeginInit()
            Me.SuspendLayout()
            .AllowDragging = AllowDraggingEnum.None
            .AllowEditing = False
            .ColumnInfo = "10,1,0,0,0,85,Columns:"
            .Dock = DockStyle.Fill
            .Location = New System.Drawing.Point(0, 56)
            .Name = "_flex"
            .Rows.DefaultSize = 17
            .Size = New System.Drawing.Size(724, 433)
            .TabIndex = 4
            .VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
            .AllowEditing = False
            .AllowDragging = AllowDraggingEnum.None
            .AllowResizing = AllowResizingEnum.None
            .AllowSorting = AllowSortingEnum.None
            .EndInit()
            Me.ResumeLayout(False)
        End With
        painelFluxo.Controls.Add(_flex)
        ' Fim do programa fluxo modelo 2

        ' Programa de fluxo modelo 1
        _fluxo = New C1FlexGrid
        ' The per-entry grid has the same settings and goes into painelFluxo_2.
        ' ExecutaFluxoModelo_1 fills it right below.
        With _fluxo
            .BeginInit()
            Me.SuspendLayout()
            .AllowDragging = AllowDraggingEnum.None
            .AllowEditing = False
            .ColumnInfo = "10,1,0,0,0,85,Columns:"
            .Dock = DockStyle.Fill
            .Location = New System.Drawing.Point(0, 56)
            .Name = "_fluxo"
            .Rows.DefaultSize = 17
            .Size = New System.Drawing.Size(724, 433)
            .TabIndex = 4
            .VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
            .AllowEditing = False
            .AllowDragging = AllowDraggingEnum.None
            .AllowResizing = AllowResizingEnum.None
            .AllowSorting = AllowSortingEnum.None
            .EndInit()
            Me.ResumeLayout(False)
        End With

        painelFluxo_2.Controls.Add(_fluxo)

        ' Programa de fluxo modelo 1
        AddHandler _fluxo.BeforeDoubleClick, AddressOf _fluxo_BeforeDoubleClick

        ' The per-entry layout is built at once with this month's dates, so the form opens with
        ' data already shown.
        ExecutaFluxoModelo_1()

        ' A partir daqui vem instruções generalíssimas
        adapterSaldo = SFinanceiro.FINC_FLUXO_CAIXA_SALDO_INICIAL(Classe.Sessao)
        ' Both editing adapters take the company, and :filial is given DBNull rather than the
        ' user's branch.
        adapterSaldo.SelectCommand.Parameters(":empresa").Value = _empresa
        adapterSaldo.SelectCommand.Parameters(":filial").Value = DBNull.Value
        adapterPrevisao = SFinanceiro.FINC_FLUXO_CAIXA_PREVISAO(Classe.Sessao)
        adapterPrevisao.SelectCommand.Parameters(":empresa").Value = _empresa
        adapterPrevisao.SelectCommand.Parameters(":filial").Value = DBNull.Value
        Dim SqlConta As String = ""
        ' The chave column packs empresa, filial and codigo as 3, 3 and 5 zero-padded digits, so
        ' empresa 1, filial 2 and codigo 15 give 00100200015. The saldo grid stores this key and
        ' shows descricao through its drop-down.
        SqlConta = "select 'Filial: '||filial||'-'||nome||' ('||codigo||')' descricao, codigo, nome, filial, " & _
        " lpad(empresa,3,'0')||lpad(filial,3,'0')||lpad(codigo,5,'0') chave " & _
        " from cont_conta_banco " & _
        " where empresa = " & _empresa & _
        " and data_inativo is null" & _
        " order by filial, codigo "
        adapterConta = SControle.SQL_CONSULTA(Classe.Sessao, SqlConta)
        ' The same SQL feeds two separate adapters, so the saldo and previsão drop-downs each get
        ' their own table, filled and cleared on its own.
        adapterContaPrevisao = SControle.SQL_CONSULTA(Classe.Sessao, SqlConta)
        c1TDBGridSaldo = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridSaldo.Dock = DockStyle.Fill
        painelSaldo.Controls.Add(c1TDBGridSaldo)
        c1TDBGridPrevisao = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridPrevisao.Dock = DockStyle.Fill
        painelPrevisao.Controls.Add(c1TDBGridPrevisao)
        Preenche()
        c1TDBGridSaldo.SetDataBinding(ds, "fluxo_saldo")
        NavSaldo.SetDataBinding(ds, "fluxo_saldo")
        ' The captions look swapped on purpose: the conta column is shown as Código, and chave as
        ' Conta, because chave is displayed through the account drop-down.
        c1TDBGridSaldo.Columns("Conta").Caption = "Código"
        c1TDBGridSaldo.Columns("chave").Caption = "Conta"
        c1TDBGridSaldo.Columns("saldo").Caption = "Saldo"
        Cols = c1TDBGridSaldo.Splits(0).DisplayColumns
        Cols("conta").Width = 70
        Cols("chave").Width = 400
        Cols("saldo").Width = 100
        Cols("empresa").Visible = False
        Cols("filial").Visible = False
        Cols("descricao").Visible = False
        Cols("filial_origem").Visible = False
        Cols("conta_origem").Visible = False
        c1TDBGridSaldo.Columns("saldo").NumberFormat = "##,###,###,##0.00"
        Cols("conta").Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols("conta").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        ' The drop-down lists cont_conta_banco. ValueMember chave together with ValueTranslate
        ' makes the grid show the account description while the stored value stays the packed key.
        c1TDBDropDownConta = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        Controls.Add(c1TDBDropDownConta)
        c1TDBDropDownConta.DataSource = ds.Tables("cont_conta_banco")
        c1TDBGridSaldo.Columns("chave").DropDown = c1TDBDropDownConta
        c1TDBDropDownConta.ValueMember = "chave"
        c1TDBDropDownConta.DisplayMember = "descricao"
        c1TDBGridSaldo.Columns("chave").ValueItems.Translate = True
        c1TDBDropDownConta.ValueTranslate = True
        c1TDBDropDownConta.ExtendRightColumn = True
        c1TDBDropDownConta.Columns("codigo").Caption = "Código"
        c1TDBDropDownConta.Columns("Descricao").Caption = "Descrição"
        ' Display columns follow SqlConta's order, so index 0 is descricao and index 1 is codigo.
        ' These are the only two left visible.
        Cols = c1TDBDropDownConta.DisplayColumns
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).Width = 500
        Cols(1).Width = 90
        Cols("nome").Visible = False
        Cols("filial").Visible = False
        Cols("chave").Visible = False
        ' ButtonAlways shows the drop-down button in every cell of the column, not only in the
        ' current one.
        c1TDBGridSaldo.Splits(0).DisplayColumns("chave").ButtonAlways = True
        ' Picking an account copies its parts into the other columns of the row; see
        ' c1TDBDropDownConta_SelChange.
        AddHandler c1TDBDropDownConta.SelChange, AddressOf c1TDBDropDownConta_SelChange

        ' The forecast grid is wired like the saldo grid, but its drop-down uses codigo as the
        ' value. Its conta column therefore stores the plain account code rather than the packed
        ' key.
        c1TDBGridPrevisao.SetDataBinding(ds, "fluxo_previsao")
        NavPrevisao.SetDataBinding(ds, "fluxo_previsao")
        c1TDBGridPrevisao.Columns("Conta").Caption = "Conta"
        c1TDBGridPrevisao.Columns("descricao").Caption = "Descrição"
        c1TDBGridPrevisao.Columns("vencto").Caption = "Vencto"
        c1TDBGridPrevisao.Columns("credito").Caption = "Crédito"
        c1TDBGridPrevisao.Columns("debito").Caption = "Débito"
        Cols = c1TDBGridPrevisao.Splits(0).DisplayColumns
        Cols("conta").Width = 250
        Cols("descricao").Width = 250
        Cols("vencto").Width = 70
        Cols("credito").Width = 70
        Cols("debito").Width = 70
        Cols("empresa").Visible = False
        Cols("filial").Visible = False
        Cols("codigo").Visible = False
        c1TDBGridPrevisao.Columns("credito").NumberFormat = "##,###,###,##0.00"
        c1TDBGridPrevisao.Columns("debito").NumberFormat = "##,###,###,##0.00"
        Cols("conta").Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols("conta").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        c1TDBDropDownContaPrevisao = Classe.CriaCombo(BelvebexConecta.Default.MeuEstilo)
        Controls.Add(c1TDBDropDownContaPrevisao)
        c1TDBDropDownContaPrevisao.DataSource = ds.Tables("cont_conta_banco_previsao")
        c1TDBGridPrevisao.Columns("conta").DropDown = c1TDBDropDownContaPrevisao
        c1TDBDropDownContaPrevisao.ValueMember = "codigo"
        c1TDBDropDownContaPrevisao.DisplayMember = "descricao"
        c1TDBGridPrevisao.Columns("conta").ValueItems.Translate = True
        c1TDBDropDownContaPrevisao.ValueTranslate = True
        c1TDBDropDownContaPrevisao.ExtendRightColumn = True
        c1TDBDropDownContaPrevisao.Columns("codigo").Caption = "Código"
        c1TDBDropDownContaPrevisao.Columns("Descricao").Caption = "Descrição"
        Cols = c1TDBDropDownContaPrevisao.DisplayColumns
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).Width = 500
        Cols(1).Width = 90
        Cols("nome").Visible = False
        Cols("filial").Visible = False
        Cols("chave").Visible = False
        c1TDBGridPrevisao.Splits(0).DisplayColumns("conta").ButtonAlways = True
        AddHandler c1TDBDropDownContaPrevisao.SelChange, AddressOf c1TDBDropDownContaPrevisao_SelChange
        ' New forecast rows get the company and branch filled in at once; see
        ' c1TDBGridPrevisao_OnAddNew.
        AddHandler c1TDBGridPrevisao.OnAddNew, AddressOf c1TDBGridPrevisao_OnAddNew
    End Sub

    ''' <summary>
    ''' Fills each table in its own Try, so one failing query shows a message and the other three
    ''' still load. Fill adds rows to a table that already exists, so callers must clear first, as
    ''' Atualiza does. On the first call, Fill creates the tables.
    ''' </summary>
    Private Sub Preenche()
        Try
            adapterConta.Fill(ds, "cont_conta_banco")
        Catch errExcept As Exception
            MessageBox.Show("Problemas com a tabela cont_conta_banco. Por favor contacte o suporte. Erro retornado: " & errExcept.ToString)
        End Try
        Try
            adapterContaPrevisao.Fill(ds, "cont_conta_banco_previsao")
        Catch errExcept As Exception
            MessageBox.Show("Problemas com a tabela cont_conta_banco_previsao. Por favor contacte o suporte. Erro retornado: " & errExcept.ToString)
        End Try
        Try
            adapterSaldo.Fill(ds, "fluxo_saldo")
        Catch errExcept As Exception
            MessageBox.Show("Problemas com a tabela de saldos. Por favor contacte o suporte. Erro retornado: " & errExcept.ToString)
        End Try
        Try
            adapterPrevisao.Fill(ds, "fluxo_previsao")
        Catch errExcept As Exception
            MessageBox.Show("Problemas com a tabela de previsões. Por favor contacte o suporte. Erro retornado: " & errExcept.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Clears rows, not tables, so the grid and drop-down bindings set up in Load keep working.
    ''' Unsaved edits in either grid are lost.
    ''' </summary>
    Private Sub Atualiza()
        ds.Tables("fluxo_saldo").Clear()
        ds.Tables("cont_conta_banco").Clear()
        ds.Tables("fluxo_previsao").Clear()
        ds.Tables("cont_conta_banco_previsao").Clear()
        Preenche()
    End Sub

    Private Sub BtRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRefreshSaldo.Click
        Atualiza()
    End Sub

    ''' <summary>
    ''' The default button is No. The saldo table is written first; an exception there skips the
    ''' forecast update and the reload, and the error is shown. AcceptChanges marks the rows
    ''' unchanged, and then Atualiza reloads both from the database.
    ''' </summary>
    Private Sub BtGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtGravarSaldo.Click
        Try
            Dim Result As DialogResult = Windows.Forms.DialogResult.No
            Result = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If Result = Windows.Forms.DialogResult.Yes Then
                adapterSaldo.Update(ds.Tables("fluxo_saldo"))
                ds.Tables("fluxo_saldo").AcceptChanges()
                adapterPrevisao.Update(ds.Tables("fluxo_previsao"))
                ds.Tables("fluxo_previsao").AcceptChanges()
                Atualiza()
                MessageBox.Show("Cadastro salvo com sucesso")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Copies values by column position from the chosen drop-down row. Grid column 0 gets _empresa,
    ''' 1 gets the drop-down's column 3 (filial), 2 gets its column 1 (codigo) and 4 gets its column
    ''' 0 (descricao), following SqlConta's order. Reordering that SELECT or the saldo table's
    ''' columns changes what lands where.
    ''' </summary>
    Private Sub c1TDBDropDownConta_SelChange(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        c1TDBGridSaldo.Item(c1TDBGridSaldo.Row, 0) = _empresa
        c1TDBGridSaldo.Item(c1TDBGridSaldo.Row, 1) = c1TDBDropDownConta.Columns(3).CellValue(c1TDBDropDownConta.Row)
        c1TDBGridSaldo.Item(c1TDBGridSaldo.Row, 2) = c1TDBDropDownConta.Columns(1).CellValue(c1TDBDropDownConta.Row)
        c1TDBGridSaldo.Item(c1TDBGridSaldo.Row, 4) = c1TDBDropDownConta.Columns(0).CellValue(c1TDBDropDownConta.Row)
    End Sub

    ''' <summary>
    ''' Makes the same positional copy for the forecast grid, without the description. UpdateData
    ''' then commits the edit to the bound row at once.
    ''' </summary>
    Private Sub c1TDBDropDownContaPrevisao_SelChange(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        c1TDBGridPrevisao.Item(c1TDBGridPrevisao.Row, 0) = _empresa
        c1TDBGridPrevisao.Item(c1TDBGridPrevisao.Row, 1) = c1TDBDropDownContaPrevisao.Columns(3).CellValue(c1TDBDropDownContaPrevisao.Row)
        c1TDBGridPrevisao.Item(c1TDBGridPrevisao.Row, 2) = c1TDBDropDownContaPrevisao.Columns(1).CellValue(c1TDBDropDownContaPrevisao.Row)
        c1TDBGridPrevisao.UpdateData()
    End Sub

    ''' <summary>
    ''' Runs when the grid adds a row. empresa and filial are written as text into the new row and
    ''' committed, so adapterPrevisao.Update finds them filled.
    ''' </summary>
    Private Sub c1TDBGridPrevisao_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        c1TDBGridPrevisao.Columns("empresa").Text = Convert.ToString(_empresa)
        c1TDBGridPrevisao.Columns("filial").Text = Convert.ToString(_filial)
        c1TDBGridPrevisao.UpdateData()
    End Sub

    ''' <summary>
    ''' Builds the per-date layout. Each distinct due date gets one row, holding the balance before
    ''' that date, one cell per movement and the balance after. The method resets all shared state,
    ''' then runs three queries on one connection: column count, opening balance and movements.
    ''' InsereLinha writes each finished row, and it is called once more after the loop for the last
    ''' date.
    ''' </summary>
    Private Sub BTFluxo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTFluxo.Click
        saldoInicial = 0
        saldoAtual = 0
        ' Clears colour codes left over from an earlier run. seqColuna starts at 0, but the first
        ' movement row sets it to 3.
        Array.Clear(situacaolinha, 0, situacaolinha.Length)
        marcou = False
        seqLinha = 1
        linha = ""
        seqColuna = 0
        situacao = 1
        saldo = 0
        cabecalho = vbTab & "Data" & vbTab & "Saldo anterior" & vbTab & "Movimentações"

        With _flex
            ' Emptying the grid removes the previous run's rows before the new header goes in at
            ' row 0.
            .Cols.Fixed = 0
            .Rows.Count = 0
            .Rows.Fixed = 0
            Dim vermelho As CellStyle = .Styles.Add("vermelho")
            Dim amarelo As CellStyle = .Styles.Add("amarelo")
            Dim verde As CellStyle = .Styles.Add("verde")
            Dim Borda As CellStyle = .Styles.Add("Borda")
            Dim Negrito As CellStyle = .Styles.Add("Negrito")
            Dim Centraliza As CellStyle = .Styles.Add("Centraliza")
            vermelho.ForeColor = Color.Red
            amarelo.ForeColor = Color.Black
            amarelo.BackColor = Color.Yellow
            verde.ForeColor = Color.Blue
            Centraliza.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold)
            Negrito.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold)
            Centraliza.TextAlign = TextAlignEnum.CenterCenter

            Borda.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Fillet
            Borda.Border.Color = Color.Red

            ' Verifica o número máximo de colunas da grade.
            Classe.Sessao = BelvebexConecta.Default.Sessao
            Dim Conexao As OracleConnection

            ' One connection carries the first three stored procedure calls. It is closed on each
            ' early exit; otherwise the Finally of the movement query closes it.
            Conexao = Classe.ConexaoBanco()
            Dim v_consulta As OracleCommand = Classe.ConexaoComando("pkgBelvebex.Fluxo_maximo_celulas")

            v_consulta.Connection = Conexao
            v_consulta.CommandType = CommandType.StoredProcedure

            v_consulta.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa
            ' The combos' -1 entries are passed through unchanged to mean all branches or all
            ' accounts.
            v_consulta.Parameters.Add("p_filial", OracleType.Number, 20).Value = cbFilial.SelectedValue
            v_consulta.Parameters.Add("p_data_inicial", OracleType.DateTime).Value = DataInicial_2.Text
            v_consulta.Parameters.Add("p_data_final", OracleType.DateTime).Value = DataFinal_2.Text
            v_consulta.Parameters.Add("p_conta", OracleType.Number, 20).Value = cbConta.SelectedValue
            v_consulta.Parameters.Add("cur_celulas", OracleType.Cursor).Direction = ParameterDirection.Output
            Dim v_resultado As OracleDataReader

            Try
                Conexao.Open()
                v_resultado = Classe.DBReader()

                v_resultado = v_consulta.ExecuteReader()

                ' If several rows come back, the last one's celulas value wins. Convert.ToInt16
                ' caps it at 32767.
                While v_resultado.Read
                    maxCelulas = Convert.ToInt16(v_resultado.Item("celulas").ToString)
                End While

            Catch errExcept As Exception
                v_consulta.Dispose()
                Conexao.Close()
                Conexao.Dispose()
                MessageBox.Show(errExcept.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Finally
                v_consulta.Dispose()
            End Try
            ' Zero columns means there is nothing to show for the period. The run stops with a
            ' message, and the grid stays cleared.
            If maxCelulas = 0 Then
                Conexao.Close()
                Conexao.Dispose()
                MessageBox.Show("Não existem lançamentos para o período")
                Exit Sub
            End If

            ' Verifica o saldo inicial do período.
            v_consulta = Classe.ConexaoComando("pkgBelvebex.Fluxo_Saldo_inicial")

            v_consulta.Connection = Conexao
            v_consulta.CommandType = CommandType.StoredProcedure


            ' The opening-balance call takes only company, branch and account, without the dates.
            v_consulta.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa
            v_consulta.Parameters.Add("p_filial", OracleType.Number, 20).Value = cbFilial.SelectedValue
            v_consulta.Parameters.Add("p_conta", OracleType.Number, 20).Value = cbConta.SelectedValue
            v_consulta.Parameters.Add("cur_saldo", OracleType.Cursor).Direction = ParameterDirection.Output

            Try
                v_resultado = Classe.DBReader()
                v_resultado = v_consulta.ExecuteReader()

                ' Again the last row read sets saldoInicial. If no row comes back, it stays at the
                ' 0 set in the reset above.
                While v_resultado.Read
                    saldoInicial = Convert.ToDouble(v_resultado.Item("saldo_inicial").ToString)
                End While

            Catch errExcept As Exception
                v_consulta.Dispose()
                Conexao.Close()
                Conexao.Dispose()
                MessageBox.Show(errExcept.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Finally
                v_consulta.Dispose()
            End Try

            ' Constrói o cabeçalho.
            Dim seqCelula As Integer
            ' Adds one Movimentações title for each extra movement column. With maxCelulas = 3 the
            ' loop runs for 2 and 3, which gives three titles in columns 3 to 5 and puts Saldo
            ' atual in column 6.
            For seqCelula = 2 To maxCelulas
                cabecalho = cabecalho & vbTab & "Movimentações"
            Next

            cabecalho = cabecalho & vbTab & "Saldo atual"
            ' Decide a quantidade de colunas que serão exibidos
            .Cols.Count = maxCelulas + 4

            ' Coloca o cabeçalho
            .AddItem(cabecalho)

            ' Define a coluna horizontal
            .Rows.Fixed = 0

            ' Conecta a função Pkg para montar o extrato.
            Classe.Sessao = BelvebexConecta.Default.Sessao
            ' Fluxo_caixa receives both the user's branch _filial and the combo choice as
            ' p_filial_escolhida.
            v_consulta = Classe.ConexaoComando("pkgBelvebex.Fluxo_caixa")

            v_consulta.Connection = Conexao
            v_consulta.CommandType = CommandType.StoredProcedure

            v_consulta.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa
            v_consulta.Parameters.Add("p_filial", OracleType.Number, 20).Value = _filial
            v_consulta.Parameters.Add("p_filial_escolhida", OracleType.Number, 20).Value = cbFilial.SelectedValue
            v_consulta.Parameters.Add("p_data_inicial", OracleType.DateTime).Value = DataInicial_2.Text
            v_consulta.Parameters.Add("p_data_final", OracleType.DateTime).Value = DataFinal_2.Text
            v_consulta.Parameters.Add("p_conta", OracleType.Number, 20).Value = cbConta.SelectedValue
            v_consulta.Parameters.Add("cur_fluxo", OracleType.Cursor).Direction = ParameterDirection.Output


            Dim dataVencto As Date
            Dim data As Date

            ' Recupera o saldo inicial do período
            saldo = saldoInicial
            ' A fixed sentinel date marks that no row has been read yet; the first row replaces
            ' it, and each later row is compared with the last date seen. The account-list note
            ' below is fetched once per run over its own connection, with the combos' -1 values
            ' passed on unchanged.
            data = Convert.ToDateTime("01/01/01")
            ' Tipo 1 = Crédito
            ' Tipo 2 = Débito
            ' Tipo 3 = Cheque
            comentarioSaldo = MontaOBSSaldo(_empresa, Convert.ToInt16(cbFilial.SelectedValue), Convert.ToInt16(cbConta.SelectedValue))

            Try
                v_resultado = Classe.DBReader()
                v_resultado = v_consulta.ExecuteReader()

                While v_resultado.Read
                    ' Rows must arrive ordered by vencto. If a date shows up again after a
                    ' different date, it starts a new grid row instead of joining the earlier one.
                    controle = Convert.ToInt16(v_resultado.Item("tipo_conta").ToString)
                    dataVencto = Convert.ToDateTime(v_resultado.Item("vencto").ToString)
                    ' Verifica se é uma nova data, ou a primeira data
                    If data = Convert.ToDateTime("01/01/01") Then
                        ' First date: the row starts with the date and the opening balance in
                        ' column 2, and that cell also gets the account-list note.
                        data = dataVencto
                        linha = vbTab & Convert.ToDateTime(v_resultado.Item("vencto").ToString).ToShortDateString & vbTab & saldo.ToString("###,###,##0.00")
                        Nota(2) = comentarioSaldo
                        If saldo < 0 Then
                            ' When saldo is exactly zero, the slot stays 0, the default style.
                            situacaolinha(2) = 2
                        ElseIf saldo > 0 Then
                            situacaolinha(2) = 1
                        End If
                        seqColuna = 3
                    ElseIf dataVencto <> data Then
                        ' New date: InsereLinha adds the finished row at seqLinha, then the index
                        ' moves to the next row. saldo already includes every earlier movement, so
                        ' column 2 shows the balance carried into this date.
                        data = dataVencto
                        ' Chegou aqui, não é a primeira data e é uma nova data.
                        ' Para isto, insere a linha corrente, e inicia uma nova linha.
                        InsereLinha()
                        seqLinha += 1

                        linha = vbTab & Convert.ToDateTime(v_resultado.Item("vencto").ToString).ToShortDateString & vbTab & saldo.ToString("###,###,##0.00")
                        If saldo < 0 Then
                            situacaolinha(2) = 2
                        ElseIf saldo > 0 Then
                            situacaolinha(2) = 1
                        End If
                        seqColuna = 3
                    End If
                    credito = Convert.ToDouble(v_resultado.Item("credito").ToString)
                    debito = Convert.ToDouble(v_resultado.Item("debito").ToString)
                    ' Worked example: an opening balance of 1,000.00 with a credit of 200.00 and a
                    ' debit of 50.00 on one date gives cells 200.00 and 50.00 and a closing
                    ' 1,150.00. That closing value is also column 2 of the next date.
                    saldo = saldo + credito - debito
                    ' The credit wins when both amounts are positive. A row where both are zero
                    ' keeps valor and situacao from the previous movement.
                    If credito > 0 Then
                        valor = credito
                        situacao = 1
                    ElseIf debito > 0 Then
                        valor = debito
                        situacao = 2
                    End If
                    ' A non-empty cod_cheque overrides the colour with the yellow code 3, whatever
                    ' the direction of the movement.
                    If v_resultado.Item("cod_cheque").ToString <> "" Then
                        situacao = 3
                    End If
                    situacaolinha(seqColuna) = situacao
                    linha = linha & vbTab & valor.ToString("###,###,##0.00")
                    ' tipo_conta 2 and 3 fetch a multi-line note from their own procedures,
                    ' opening a connection for each row. Other types build the note from the row's
                    ' own columns.
                    If controle = 2 Then
                        TextoNota = MontaOBSReceber(Convert.ToInt16(v_resultado.Item("empresa").ToString), Convert.ToInt16(v_resultado.Item("filial").ToString), v_resultado.Item("titulo").ToString)
                    ElseIf controle = 3 Then
                        TextoNota = MontaOBSPagar(Convert.ToInt16(v_resultado.Item("empresa").ToString), Convert.ToInt16(v_resultado.Item("filial").ToString), v_resultado.Item("titulo").ToString)
                    Else
                        TextoNota = v_resultado.Item("descricao").ToString & vbNewLine & "Conta: " & v_resultado.Item("conta").ToString & _
                            " - " & v_resultado.Item("desc_conta").ToString & vbNewLine & "Título: " & v_resultado.Item("titulo").ToString & _
                            vbNewLine & "Filial: " & v_resultado.Item("fantasia").ToString & "(" & v_resultado.Item("filial").ToString & ")" & vbNewLine

                    End If
                    ' The note and the colour code go to the same column index as the value just
                    ' appended, and then seqColuna moves on.
                    Nota(seqColuna) = TextoNota
                    seqColuna += 1
                End While

            Catch errExcept As Exception
                v_consulta.Dispose()
                Conexao.Close()
                Conexao.Dispose()
                MessageBox.Show(errExcept.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Finally
                v_consulta.Dispose()
                Conexao.Close()
                Conexao.Dispose()
            End Try
            ' Writes the last date's row; without this call the final date would never reach the
            ' grid.
            InsereLinha()

            ' Alinha com os cabeçalhos
            .Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
            .BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Fixed3D
            .Styles.Normal.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
            ' Column 0 only holds the empty leading cell of each tab-separated line.
            _flex.Cols.Item(0).Visible = False
            .Rows.MinSize = 12

            ' Define a largura da coluna
            Dim seqColunas As Integer
            For seqColunas = 1 To _flex.Cols.Count - 1
                .Cols.Item(seqColunas).Width = 76
            Next

            ' Para mesclar é necessário, para cada coluna, definir Flexgrid1.AllowMerging = True
            _flex.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
            ' É necessário definir para cada linha que você vai mesclar Flexgrid1.Rows(0).AllowMerging = True 
            _flex.Rows.Item(0).AllowMerging = True
            ' The header row is made bold and centred across all maxCelulas + 4 columns, from 0 to
            ' maxCelulas + 3.
            rg = .GetCellRange(0, 0, 0, maxCelulas + 3)
            rg.Style = .Styles("Centraliza")

            ' Corrige o bug dos gradientes
            Dim bounds As Rectangle = Rectangle.Empty
            bounds.Size = _bmp.Size

            ' cria um caminho que o gradiente passará a percorrer
            Dim path As GraphicsPath = New GraphicsPath()
            path.AddRectangle(bounds)

            Using g As Graphics = Graphics.FromImage(_bmp)
                ' pinta o fundo com um PathGradientBrush de bordas azuis e centro transparente
                Using b As PathGradientBrush = New PathGradientBrush(path)
                    b.CenterColor = Color.Transparent
                    b.SurroundColors = New Color() {Color.FromArgb(50, Color.Blue)}
                    g.FillRectangle(b, bounds)
                End Using
            End Using
            .Focus()
            ' Created only after every row and every CellNote is in place in the grid.
            Dim nm As CellNoteManager = New CellNoteManager(_flex)
        End With
    End Sub

    ''' <summary>
    ''' Pads linha with empty cells up to column maxCelulas + 2 and appends the closing balance as
    ''' column maxCelulas + 3. It then adds the line as a new row and styles and annotates row
    ''' seqLinha from situacaolinha and Nota. Example with maxCelulas = 3 and one movement: linha
    ''' covers cells 0 to 3, seqColuna is 4, the loop adds tabs for 4 and 5, and the balance lands
    ''' in column 6.
    ''' </summary>
    Private Sub InsereLinha()
        Dim Coluna As Integer
        For Coluna = seqColuna To maxCelulas + 2
            linha = linha & vbTab
        Next
        linha = linha & vbTab & saldo.ToString("###,###,##0.00")
        If saldo < 0 Then
            ' A zero balance leaves the slot at 0, the default style.
            situacaolinha(maxCelulas + 3) = 2
        ElseIf saldo > 0 Then
            situacaolinha(maxCelulas + 3) = 1
        End If

        ' Insere a linha
        _flex.AddItem(linha)
        ' Define as cores
        For Coluna = 1 To maxCelulas + 3
            ' Each cell gets the style for its code, then its slot is reset to 0 so the next row
            ' starts clean. An error is shown for that cell only and does not stop the loop.
            Try
                rg = _flex.GetCellRange(seqLinha, Coluna, seqLinha, Coluna)
                If situacaolinha(Coluna) = 2 Then
                    rg.Style = _flex.Styles("vermelho")
                ElseIf situacaolinha(Coluna) = 3 Then
                    rg.Style = _flex.Styles("amarelo")
                ElseIf situacaolinha(Coluna) = 1 Then
                    rg.Style = _flex.Styles("verde")
                End If
            Catch errExcept As Exception
                MessageBox.Show("Erro: Linha/coluna:" & seqLinha.ToString & "/" & Coluna.ToString & errExcept.ToString)
            End Try
            situacaolinha(Coluna) = 0
        Next

        Dim i As Integer
        ' Notes start at column 2, the previous-balance cell; column 1, the date, never carries
        ' one.
        For i = 2 To maxCelulas + 3
            Try
                ' Slots never written are Nothing, so Length throws and the empty Catch skips
                ' them. Single-character text such as TextoNota's initial space is skipped too.
                ' Each used slot is emptied so its note does not repeat on the next row.
                If Nota(i).Length > 1 Then
                    rg = _flex.GetCellRange(seqLinha, i, seqLinha, i)
                    Dim cn As New CellNote(Nota(i))
                    rg.UserData = cn
                    Nota(i) = ""
                End If
            Catch
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Returns a header line followed by one conta-desc_conta line for each row of Fluxo_obs_saldo.
    ''' On error the message is shown and whatever was gathered is returned. The result is therefore
    ''' never shorter than the header, so the first date's balance cell always gets a note.
    ''' </summary>
    Private Function MontaOBSSaldo(ByVal p_empresa As Integer, ByVal p_filial As Integer, ByVal p_conta As Integer) As String
        Dim p_Obs As String = "Saldo das contas: " & vbNewLine
        Dim Conexao As OracleConnection
        Conexao = Classe.ConexaoBanco()
        Dim v_consulta As OracleCommand = Classe.ConexaoComando("pkgBelvebex.Fluxo_obs_saldo")
        v_consulta.Connection = Conexao
        v_consulta.CommandType = CommandType.StoredProcedure

        v_consulta.Parameters.Add("p_empresa", OracleType.Number, 20).Value = p_empresa
        v_consulta.Parameters.Add("p_filial", OracleType.Number, 20).Value = p_filial
        v_consulta.Parameters.Add("p_conta", OracleType.VarChar).Value = p_conta
        v_consulta.Parameters.Add("cur_saldo", OracleType.Cursor).Direction = ParameterDirection.Output
        Dim v_resultado As OracleDataReader

        Try
            Conexao.Open()
            v_resultado = Classe.DBReader()

            v_resultado = v_consulta.ExecuteReader()

            While v_resultado.Read
                p_Obs = p_Obs & v_resultado.Item("conta").ToString & "-" & v_resultado.Item("desc_conta").ToString & vbNewLine
            End While

        Catch errExcept As Exception
            v_consulta.Dispose()
            Conexao.Close()
            Conexao.Dispose()
            MessageBox.Show(errExcept.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            v_consulta.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
        Return p_Obs
    End Function

    ''' <summary>
    ''' Builds a multi-line note for one title from Fluxo_obs_receber. Each row read replaces the
    ''' text, so only the last row counts. With no rows or an error the result is empty, and
    ''' InsereLinha attaches no note to that cell.
    ''' </summary>
    Private Function MontaOBSReceber(ByVal p_empresa As Integer, ByVal p_filial As Integer, ByVal p_titulo As String) As String
        Dim p_Obs As String = ""
        Dim Conexao As OracleConnection
        Conexao = Classe.ConexaoBanco()
        Dim v_consulta As OracleCommand = Classe.ConexaoComando("pkgBelvebex.Fluxo_obs_receber")
        v_consulta.Connection = Conexao
        v_consulta.CommandType = CommandType.StoredProcedure

        v_consulta.Parameters.Add("p_empresa", OracleType.Number, 20).Value = p_empresa
        v_consulta.Parameters.Add("p_filial", OracleType.Number, 20).Value = p_filial
        v_consulta.Parameters.Add("p_titulo", OracleType.VarChar).Value = p_titulo
        v_consulta.Parameters.Add("cur_obs_receber", OracleType.Cursor).Direction = ParameterDirection.Output
        Dim v_resultado As OracleDataReader

        Try
            Conexao.Open()
            v_resultado = Classe.DBReader()

            v_resultado = v_consulta.ExecuteReader()

            While v_resultado.Read
                p_Obs = v_resultado.Item("nome_cliente").ToString & vbNewLine & "Título: " & _
                v_resultado.Item("titulo").ToString & vbNewLine & "Vencimento: " & _
                v_resultado.Item("vencto").ToString & vbNewLine & "Emissão: " & _
                v_resultado.Item("emissao").ToString & vbNewLine & "Conta: " & _
                v_resultado.Item("desc_conta").ToString & vbNewLine & "Representante: " & _
                v_resultado.Item("nome_repres").ToString & vbNewLine & _
                v_resultado.Item("nota_fiscal").ToString & vbNewLine & _
                v_resultado.Item("pedido").ToString & vbNewLine & _
                "Envio a cartório: " & _
                v_resultado.Item("data_cartorio").ToString & vbNewLine & "Filial: " & _
                v_resultado.Item("nome_filial").ToString & vbNewLine & "OBS: " & v_resultado.Item("obs").ToString
            End While

        Catch errExcept As Exception
            v_consulta.Dispose()
            Conexao.Close()
            Conexao.Dispose()
            MessageBox.Show(errExcept.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            v_consulta.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
        Return p_Obs
    End Function

    ''' <summary>
    ''' Follows the same pattern over Fluxo_obs_pagar, with supplier and aviso fields in place of
    ''' client, representative, order and registry date; again the last row wins and an empty result
    ''' means no note.
    ''' </summary>
    Private Function MontaOBSPagar(ByVal p_empresa As Integer, ByVal p_filial As Integer, ByVal p_titulo As String) As String
        Dim p_Obs As String = ""
        Dim Conexao As OracleConnection
        Conexao = Classe.ConexaoBanco()
        Dim v_consulta As OracleCommand = Classe.ConexaoComando("pkgBelvebex.Fluxo_obs_pagar")
        v_consulta.Connection = Conexao
        v_consulta.CommandType = CommandType.StoredProcedure

        v_consulta.Parameters.Add("p_empresa", OracleType.Number, 20).Value = p_empresa
        v_consulta.Parameters.Add("p_filial", OracleType.Number, 20).Value = p_filial
        v_consulta.Parameters.Add("p_titulo", OracleType.VarChar).Value = p_titulo
        v_consulta.Parameters.Add("cur_obs_pagar", OracleType.Cursor).Direction = ParameterDirection.Output
        Dim v_resultado As OracleDataReader

        Try
            Conexao.Open()
            v_resultado = Classe.DBReader()

            v_resultado = v_consulta.ExecuteReader()

            While v_resultado.Read
                p_Obs = v_resultado.Item("nome_fornecedor").ToString & vbNewLine & "Título: " & _
                v_resultado.Item("titulo").ToString & vbNewLine & "Vencimento: " & _
                v_resultado.Item("vencto").ToString & vbNewLine & "Emissão: " & _
                v_resultado.Item("emissao").ToString & vbNewLine & "Conta: " & _
                v_resultado.Item("desc_conta").ToString & vbNewLine & _
                v_resultado.Item("nota_fiscal").ToString & vbNewLine & _
                v_resultado.Item("aviso").ToString & vbNewLine & "Filial: " & _
                v_resultado.Item("nome_filial").ToString & vbNewLine & "OBS: " & v_resultado.Item("obs").ToString
            End While

        Catch errExcept As Exception
            v_consulta.Dispose()
            Conexao.Close()
            Conexao.Dispose()
            MessageBox.Show(errExcept.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            v_consulta.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try
        Return p_Obs
    End Function

    ''' <summary>
    ''' Writes the per-date grid to the chosen file through SaveExcel. Any exception, whatever its
    ''' cause, is reported with the same folder permission message.
    ''' </summary>
    Private Sub BtExportar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtExportar.Click
        Try
            DialogoBox.FileName = "Fluxo.xls"
            DialogoBox.Filter = "Arquivos de Excel |*.xls"
            If DialogoBox.ShowDialog() = DialogResult.OK Then
                If DialogoBox.FileName.ToString.Length > 0 Then
                    _flex.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Planilha exportada com sucesso")
                End If
            End If
        Catch
            MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada")
        End Try
    End Sub


    Private Sub BtGerarConsulta_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtGerarConsulta_1.Click
        ExecutaFluxoModelo_1()
    End Sub

    ''' <summary>
    ''' Builds the per-entry layout: one row per movement, then a total row. Each row holds branch,
    ''' account, title, description, due date, credit, debit, running balance and the hidden
    ''' tipo_conta. The running balance starts at 0, not at the opening balance, and maxCelulas is
    ''' set to 10 as this layout's column count.
    ''' </summary>
    Private Sub ExecutaFluxoModelo_1()
        seqLinha = 1
        linha = ""
        saldo = 0
        ' Ten cells in all. The leading tab leaves column 0 empty, and column 9, controle, holds
        ' tipo_conta for the double-click handler and is hidden later.
        cabecalho = vbTab & "Filial" & vbTab & "Conta" & vbTab & "Título" & vbTab & _
        "Descrição" & vbTab & "Vencto" & vbTab & "Crédito" & vbTab & "Débito" & vbTab & "Saldo" & vbTab & "controle"
        maxCelulas = 10


        ' A partir daqui vem as instruções para o fluxo 1
        With _fluxo
            .Cols.Fixed = 0
            .Rows.Count = 0
            .Rows.Fixed = 0
            Dim vermelho As CellStyle = .Styles.Add("vermelho")
            Dim amarelo As CellStyle = .Styles.Add("amarelo")
            Dim verde As CellStyle = .Styles.Add("verde")
            Dim vermelhoHoje As CellStyle = .Styles.Add("vermelhoHoje")
            Dim amareloHoje As CellStyle = .Styles.Add("amareloHoje")
            Dim verdeHoje As CellStyle = .Styles.Add("verdeHoje")
            Dim VendaCartao As CellStyle = .Styles.Add("VendaCartao")
            Dim Borda As CellStyle = .Styles.Add("Borda")
            Dim Centraliza As CellStyle = .Styles.Add("Centraliza")
            Dim Negrito As CellStyle = _flex.Styles.Add("Negrito")

            vermelho.ForeColor = Color.Red
            amarelo.ForeColor = Color.Black
            amarelo.BackColor = Color.Yellow
            verde.ForeColor = Color.Blue
            VendaCartao.ForeColor = Color.Green
            vermelhoHoje.ForeColor = Color.Red
            amareloHoje.ForeColor = Color.Black
            amareloHoje.BackColor = Color.Yellow
            verdeHoje.ForeColor = Color.Blue

            Centraliza.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold)
            Centraliza.TextAlign = TextAlignEnum.CenterCenter
            Negrito.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold)

            vermelhoHoje.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold)
            amareloHoje.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold)
            verdeHoje.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold)
            VendaCartao.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold)

            Borda.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Fillet
            Borda.Border.Color = Color.Red

            ' Decide a quantidade de colunas que serão exibidos
            .Cols.Count = maxCelulas

            ' Coloca o cabeçalho
            .AddItem(cabecalho)

            ' Define a coluna 0 como horizontal
            .Rows.Fixed = 0

            ' Alinha com os cabeçalhos
            .Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
            .BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Fixed3D
            .SelectionMode = SelectionModeEnum.Row
            .FocusRect = FocusRectEnum.None
            .DrawMode = DrawModeEnum.OwnerDraw
        End With
        ' Configura a conexão com o banco de dados
        Dim SConexao As OracleConnection
        Classe.Sessao = BelvebexConecta.Default.Sessao
        SConexao = Classe.ConexaoBanco()
        ' This layout reads its filters from the second set of controls: cbFilial_2, cbConta_2 and
        ' the _1 date pickers.
        Dim SqlFluxo As OracleCommand = Classe.ConexaoComando("pkgBelvebex.Fluxo_modelo_1")

        ' A partir daqui inicia a montagem do extrato
        SqlFluxo.Connection = SConexao
        SqlFluxo.CommandType = CommandType.StoredProcedure

        ' Configura a entrada dos parâmetros
        SqlFluxo.Parameters.Add("p_empresa", OracleType.Number, 20).Value = _empresa
        SqlFluxo.Parameters.Add("p_filial", OracleType.Number, 20).Value = _filial
        SqlFluxo.Parameters.Add("p_filial_escolhida", OracleType.Number, 20).Value = cbFilial_2.SelectedValue
        SqlFluxo.Parameters.Add("p_data_inicial", OracleType.DateTime).Value = DataInicial_1.Text
        SqlFluxo.Parameters.Add("p_data_final", OracleType.DateTime).Value = DataFinal_1.Text
        SqlFluxo.Parameters.Add("p_conta", OracleType.Number, 20).Value = cbConta_2.SelectedValue
        SqlFluxo.Parameters.Add("cur_fluxo", OracleType.Cursor).Direction = ParameterDirection.Output

        Dim SDataReader As OracleDataReader
        ' Monta a linha
        saldo = 0
        credito = 0
        debito = 0

        Dim v_credito As String = ""
        Dim v_debito As String = ""
        Dim v_dataVen As String = ""
        Dim v_dataAtual As String = ""
        Dim dataDotSistema As Date = New Date

        Try
            SConexao.Open()
            SDataReader = Classe.DBReader()
            SDataReader = SqlFluxo.ExecuteReader()

            While SDataReader.Read
                ' Today is taken for each row as a short date string and compared with the due
                ' date formatted the same way, so both sides use the same format.
                dataDotSistema = Date.Now
                v_dataAtual = dataDotSistema.ToShortDateString
                ' Calcula o saldo e línha de exibição
                saldo = saldo + (Convert.ToDouble(SDataReader.Item("credito").ToString)) - (Convert.ToDouble(SDataReader.Item("debito").ToString))
                ' Zero amounts show as blank cells instead of 0.00, while the running saldo still
                ' uses both amounts.
                If Convert.ToDouble(SDataReader.Item("credito").ToString) = 0 Then
                    v_credito = ""
                Else
                    Dim v_parte_2 As Double
                    v_parte_2 = Convert.ToDouble(SDataReader.Item("credito").ToString)

                    v_credito = v_parte_2.ToString("###,###,##0.00")
                End If
                If Convert.ToDouble(SDataReader.Item("debito").ToString) = 0 Then
                    v_debito = ""
                Else
                    Dim v_parte_2 As Double
                    v_parte_2 = Convert.ToDouble(SDataReader.Item("debito").ToString)

                    v_debito = v_parte_2.ToString("###,###,##0.00")

                End If
                ' An empty vencto gives a blank date cell, which never matches today.
                If SDataReader.Item("vencto").ToString.Length = 0 Then
                    v_dataVen = ""
                Else
                    Dim dataVencto As Date = Convert.ToDateTime(SDataReader.Item("vencto").ToString)
                    v_dataVen = dataVencto.ToShortDateString
                End If
                linha = vbTab & SDataReader.Item("filial").ToString & vbTab & SDataReader.Item("desc_conta").ToString & vbTab & _
                SDataReader.Item("titulo").ToString & vbTab & SDataReader.Item("descricao").ToString & vbTab & v_dataVen & vbTab & _
                v_credito & vbTab & v_debito & vbTab & _
                saldo.ToString("###,###,##0.00") & vbTab & SDataReader.Item("tipo_conta").ToString
                ' Insere a linha
                _fluxo.AddItem(linha)

                ' Se o vencimento do título for igual a hoje, destaca em negrito
                If v_dataAtual = v_dataVen Then
                    ' Rows due today get bold text, plus bold coloured credit, debit and balance
                    ' cells; other rows get the plain colours. In both cases a negative balance is
                    ' red, and zero or positive is blue.
                    rg = _fluxo.GetCellRange(seqLinha, 0, seqLinha, 9)
                    rg.Style = _flex.Styles("Negrito")
                    ' Cor das colunas crédito, débito e saldo.
                    rg = _fluxo.GetCellRange(seqLinha, 6, seqLinha, 6)
                    rg.Style = _fluxo.Styles("verdeHoje")

                    rg = _fluxo.GetCellRange(seqLinha, 7, seqLinha, 7)
                    rg.Style = _fluxo.Styles("vermelhoHoje")

                    rg = _fluxo.GetCellRange(seqLinha, 8, seqLinha, 8)
                    If saldo < 0 Then
                        rg.Style = _fluxo.Styles("vermelhoHoje")
                    Else
                        rg.Style = _fluxo.Styles("verdeHoje")
                    End If
                Else
                    rg = _fluxo.GetCellRange(seqLinha, 6, seqLinha, 6)
                    rg.Style = _fluxo.Styles("verde")

                    rg = _fluxo.GetCellRange(seqLinha, 7, seqLinha, 7)
                    rg.Style = _fluxo.Styles("vermelho")

                    rg = _fluxo.GetCellRange(seqLinha, 8, seqLinha, 8)
                    If saldo < 0 Then
                        rg.Style = _fluxo.Styles("vermelho")
                    Else
                        rg.Style = _fluxo.Styles("verde")
                    End If
                End If

                ' Se o tipo da conta for cheques, pinta de vermelho
                ' =========== 5 = Vendas cartão
                If SDataReader.Item("tipo_conta").ToString = "4" Then
                    ' tipo_conta 4 and 5 recolour the title and description cells, columns 3 and
                    ' 4, on top of the colours set above.
                    rg = _fluxo.GetCellRange(seqLinha, 3, seqLinha, 4)
                    rg.Style = _fluxo.Styles("vermelhoHoje")

                ElseIf SDataReader.Item("tipo_conta").ToString = "5" Then
                    rg = _fluxo.GetCellRange(seqLinha, 3, seqLinha, 4)
                    rg.Style = _fluxo.Styles("VendaCartao")

                End If
                ' credito and debito accumulate here for the total row. seqLinha advances with
                ' each AddItem, so the next styling targets the right row.
                credito = credito + Convert.ToDouble(SDataReader.Item("credito").ToString)
                debito = debito + Convert.ToDouble(SDataReader.Item("debito").ToString)
                seqLinha = seqLinha + 1
            End While

        Catch errExcept As Exception
            SqlFluxo.Dispose()
            SConexao.Close()
            SConexao.Dispose()
            MessageBox.Show(errExcept.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            SqlFluxo.Dispose()
            SConexao.Close()
            SConexao.Dispose()
        End Try

        ' The total row holds the summed credits and debits and the final running balance, which
        ' equals total credit minus total debit because saldo started at 0. It lands at seqLinha,
        ' the row after the last movement.
        linha = vbTab & vbTab & vbTab & vbTab & "Total" & vbTab & vbTab & credito.ToString("###,###,##0.00") & vbTab & debito.ToString("###,###,##0.00") & vbTab & saldo.ToString("###,###,##0.00") & vbTab
        _fluxo.AddItem(linha)
        rg = _fluxo.GetCellRange(seqLinha, 6, seqLinha, 6)
        rg.Style = _fluxo.Styles("verde")

        rg = _fluxo.GetCellRange(seqLinha, 7, seqLinha, 7)
        rg.Style = _fluxo.Styles("vermelho")

        rg = _fluxo.GetCellRange(seqLinha, 8, seqLinha, 8)
        If saldo < 0 Then
            rg.Style = _fluxo.Styles("vermelho")
        Else
            rg.Style = _fluxo.Styles("verde")
        End If

        ' Formata a grade
        _fluxo.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Double
        ' Column 9 stays in the grid while hidden, so _fluxo_BeforeDoubleClick can still read
        ' tipo_conta from it.
        _fluxo.Cols.Item(0).Visible = False
        _fluxo.Cols.Item(9).Visible = False
        _fluxo.Rows.MinSize = 12
        _fluxo.Cols.Item(1).Width = 40
        _fluxo.Cols.Item(2).Width = 200
        _fluxo.Cols.Item(3).Width = 90
        _fluxo.Cols.Item(4).Width = 300
        _fluxo.Cols.Item(5).Width = 70
        _fluxo.Cols.Item(6).Width = 76
        _fluxo.Cols.Item(7).Width = 76
        _fluxo.Cols.Item(8).Width = 76

        ' The header row, columns 0 to 9, is made bold and centred.
        rg = _fluxo.GetCellRange(0, 0, 0, 9)
        rg.Style = _fluxo.Styles("Centraliza")

        ' Corrige o bug dos gradientes
        Dim bounds As Rectangle = Rectangle.Empty
        bounds.Size = _bmp.Size

        ' cria um caminho que o gradiente passará a percorrer
        Dim path As GraphicsPath = New GraphicsPath()
        path.AddRectangle(bounds)

        Using g As Graphics = Graphics.FromImage(_bmp)
            ' pinta o fundo com um PathGradientBrush de bordas azuis e centro transparente
            Using b As PathGradientBrush = New PathGradientBrush(path)
                b.CenterColor = Color.Transparent
                b.SurroundColors = New Color() {Color.FromArgb(50, Color.Blue)}
                g.FillRectangle(b, bounds)
            End Using
        End Using

        ' Leva o foco para a grade
        _fluxo.Focus()
    End Sub

    ''' <summary>
    ''' Acts on the hidden tipo_conta in column 9 of the current row: 3 opens
    ''' FormConsultaTituloPagar for that row, 5 opens FormControleCartao, and other values do
    ''' nothing. The total row's column 9 is empty and the header's reads controle, so neither of
    ''' them opens anything.
    ''' </summary>
    Private Sub _fluxo_BeforeDoubleClick(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs)
        If _fluxo(_fluxo.Row, 9).ToString = "3" Then ' Pagar
            BelvebexConecta.Default.empresaConsulta = _empresa
            ' Filial and título come from columns 1 and 3 of the row, and BelvebexConecta carries
            ' them to the form created next.
            BelvebexConecta.Default.filialConsulta = Convert.ToInt32(_fluxo(_fluxo.Row, 1).ToString)
            BelvebexConecta.Default.tituloPagarConsulta = _fluxo(_fluxo.Row, 3).ToString
            Belvebex.Default.CriaInstancia("FormConsultaTituloPagar")
        ElseIf _fluxo(_fluxo.Row, 9).ToString = "5" Then ' Vendas cartao
            ' DescricaoPrograma is the same setting Load reads for the window title, so it is set
            ' before the new form is created.
            Belvebex.Default.DescricaoPrograma = "Controle de recebimentos cartão crédito/débito [0232]"
            Belvebex.Default.CriaInstancia("FormControleCartao")
        End If
    End Sub


    ''' <summary>
    ''' Writes the per-entry grid to the chosen file through SaveExcel. Any exception is reported
    ''' with the same permission message.
    ''' </summary>
    Private Sub BtExportarExcel_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtExportarExcel_1.Click
        Try
            DialogoBox.FileName = "Fluxo.xls"
            DialogoBox.Filter = "Arquivos de Excel |*.xls"
            If DialogoBox.ShowDialog() = DialogResult.OK Then
                If DialogoBox.FileName.ToString.Length > 0 Then
                    _fluxo.SaveExcel(DialogoBox.FileName.ToString)
                    MessageBox.Show("Planilha exportada com sucesso")
                End If
            End If
        Catch
            MessageBox.Show("Não foi possível exportar a planilha. Verifique se você tem permissão na pasta selecionada")
        End Try
    End Sub

    ''' <summary>
    ''' Prints the per-entry grid fitted to the page width, after a page-setup dialog. The header
    ''' text uses tabs to separate its sections and {0} and {1} for the page number and page count,
    ''' with the range taken from the _1 pickers.
    ''' </summary>
    Private Sub BtImprimir_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtImprimir_1.Click
        Dim PrintFlags As PrintGridFlags = PrintGridFlags.FitToPageWidth Or PrintGridFlags.ShowPageSetupDialog

        _fluxo.PrintGrid("Fluxo de caixa", PrintFlags, "Fluxo de caixa de: " & _
            Convert.ToDateTime(DataInicial_1.Text).ToShortDateString & " à " & Convert.ToDateTime(DataFinal_1.Text).ToShortDateString & _
            vbTab & vbTab & "Impresso em: " & Convert.ToDateTime(DateTime.Now).ToString & _
            " - Página {0} de {1}", "" & vbTab & vbTab & "Belvebex Tecnologia")

    End Sub

    ''' <summary>
    ''' Prints the per-date grid the same way, with the range taken from the _2 pickers.
    ''' </summary>
    Private Sub BtImprimir_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtImprimir_2.Click
        Dim PrintFlags As PrintGridFlags = PrintGridFlags.FitToPageWidth Or PrintGridFlags.ShowPageSetupDialog

        _flex.PrintGrid("Fluxo de caixa", PrintFlags, "Fluxo de caixa de: " & _
            Convert.ToDateTime(DataInicial_2.Text).ToShortDateString & " à " & Convert.ToDateTime(DataFinal_2.Text).ToShortDateString & _
            vbTab & vbTab & "Impresso em: " & Convert.ToDateTime(DateTime.Now).ToString & _
            " - Página {0} de {1}", "" & vbTab & vbTab & "Belvebex Tecnologia")
    End Sub

    ''' <summary>
    ''' The DataSet is released when the form closes, and FormClosed then disposes the form itself.
    ''' </summary>
    Private Sub FormFluxoCaixa_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ds.Dispose()
    End Sub

    Private Sub FormFluxoCaixa_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

End Class
