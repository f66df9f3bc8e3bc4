' Shows a company agenda from the v_mark_empresas view in an editable grid and, under it, the
' contact notes of the selected company, and saves both back through Oracle data adapters. Load
' builds every adapter from one session value and fills one shared DataSet. It links the two
' tables by a relation on codigo so the notes grid follows the agenda's current row, and binds
' three lookup tables as drop-downs that show names in place of codes. Changing the agenda row
' first offers to save pending notes, then clears and refetches notes for the new company; closing
' offers to save any change in the DataSet.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.OracleClient
Imports SMarketing
Imports SEngenharia
Imports C1.Win.C1TrueDBGrid

Public Class Form0555
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Public SMarketing As New SMarketing.SMarketing
    Public SControle As New SControle.SControle
    ''' <summary>
    ''' Shared by every grid, navigator and drop-down: the agenda table, the notes table, three
    ''' lookup tables and the EmpresaAtendimento relation between the first two.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Reads and writes the agenda view; its :empresa and :codigo parameters are set once in Load
    ''' and reused by every refresh.
    ''' </summary>
    Private adapter As OracleDataAdapter
    Private adapterMark_empresas_atendimento As OracleDataAdapter
    Private adapterV_coml_repres_nome As OracleDataAdapter
    Private adapterComl_tipo_cliente As OracleDataAdapter
    Private adapterMark_situacao_concluido As OracleDataAdapter
    ''' <summary>
    ''' Reused scratch reference to whichever grid's or drop-down's display columns are being
    ''' configured at the moment.
    ''' </summary>
    Private Cols As C1DisplayColumnCollection
    Private Sessao As String


    ''' <summary>
    ''' Order matters here: adapters and parameters first, then the fills, then the bindings. The
    ''' relation needs both tables to exist, and the row-change handler is attached only after the
    ''' relation so a row change cannot refetch notes too early.
    ''' </summary>
    Private Sub Form0555_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The session is read once and handed to every adapter factory and to Classe, so all
        ' queries run under the same session.
        Sessao = BelvebexConecta.Default.Sessao

        Classe.Sessao = Sessao
        adapter = SMarketing.V_MARK_EMPRESAS(Sessao)
        adapter.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapter.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterMark_empresas_atendimento = SMarketing.MARK_EMPRESAS_ATENDIMENTO(Sessao)

        adapterV_coml_repres_nome = SControle.V_COML_REPRES_NOME(Sessao)
        adapterComl_tipo_cliente = SControle.COML_TIPO_CLIENTE(Sessao)
        adapterMark_situacao_concluido = SMarketing.MARK_SITUACAO_CONCLUIDO(Sessao)
        adapterV_coml_repres_nome.SelectCommand.Parameters(":codigo").Value = DBNull.Value
        adapterComl_tipo_cliente.SelectCommand.Parameters(":codigo").Value = DBNull.Value
        adapterMark_situacao_concluido.SelectCommand.Parameters(":codigo").Value = DBNull.Value


        Preenche()
        ' The agenda table exists only if its Fill succeeded. Without it every binding and column
        ' lookup below would fail, and Preenche has already queued the form to close.
        If Not ds.Tables.Contains("v_mark_empresas") Then Exit Sub

        NavV_MARK_EMPRESAS.SetDataBinding(ds, "v_mark_empresas")
        c1TDBGridAgenda.SetDataBinding(ds, "v_mark_empresas")
        c1TDBGridAgenda.Columns("codigo").Caption = "Código"
        c1TDBGridAgenda.Columns("nome").Caption = "Nome"
        c1TDBGridAgenda.Columns("pessoa_contato").Caption = "Contato"
        c1TDBGridAgenda.Columns("telefone").Caption = "Telefone"
        c1TDBGridAgenda.Columns("ramo_atividade").Caption = "Segmento"
        c1TDBGridAgenda.Columns("data_agenda").Caption = "data Agenda"
        c1TDBGridAgenda.Columns("representante").Caption = "Representante"
        c1TDBGridAgenda.Columns("nome_regiao").Caption = "Região"
        c1TDBGridAgenda.Columns("desc_cidade").Caption = "Cidade"
        c1TDBGridAgenda.Columns("situacao_concluido_motivo").Caption = "Situação para conclusão"

        c1TDBGridAgenda.ExtendRightColumn = True
        c1TDBGridAgenda.AllowAddNew = False
        c1TDBGridAgenda.AllowDelete = True
        c1TDBGridAgenda.AllowSort = True

        Cols = c1TDBGridAgenda.Splits(0).DisplayColumns

        ' Positions 0 to 3 follow the view's column order. If codigo is one of them, the later
        ' assignment of width 70 by name replaces the 200 set here.
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center

        Cols(0).Width = 200
        Cols(1).Width = 200
        Cols(2).Width = 100
        Cols(3).Width = 200
        ' obs is hidden in the grid and shown only through the tooltip built in
        ' c1TDBGridAgenda_FetchCellTips.
        Cols("obs").Visible = False

        Cols("representante").Width = 200
        Cols("representante").Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols("representante").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center

        Cols("ramo_atividade").Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols("ramo_atividade").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center

        Cols("situacao_concluido_motivo").Width = 200
        Cols("situacao_concluido_motivo").Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols("situacao_concluido_motivo").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center


        Cols("codigo").Width = 70
        Cols("data_agenda").Width = 70
        Cols(7).Width = 200
        Cols(8).Width = 200

        ' Called here so the notes table exists before the relation below refers to it.
        PreencheAtendimento()

        ' ADO.NET's default relation also adds constraints: codigo must be unique in the agenda,
        ' and every note's codigo must match an agenda row, otherwise Add throws. The relation is
        ' added only once, so refreshes reuse it.
        ds.Relations.Add("EmpresaAtendimento", ds.Tables("v_mark_empresas").Columns("codigo"), ds.Tables("mark_empresas_atendimento").Columns("codigo"))

        AddHandler c1TDBGridAgenda.RowColChange, AddressOf c1TDBGridAgenda_RowColChange

        c1TDBGridAtendimento.Splits(0).EditorStyle.BackColor = Color.Beige
        c1TDBGridAtendimento.Splits(0).EditorStyle.ForeColor = Color.Black


        ' Binding to the path "table.relation" makes the navigator and the notes grid show only
        ' the child rows of the agenda's current row.
        NavMARK_EMPRESAS_ATENDIMENTO.SetDataBinding(ds, "v_mark_empresas.EmpresaAtendimento")
        c1TDBGridAtendimento.SetDataBinding(ds, "v_mark_empresas.EmpresaAtendimento")

        Cols = c1TDBGridAtendimento.Splits(0).DisplayColumns
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.General
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.General
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).Width = 90
        Cols(1).Width = 100
        Cols(1).Visible = False
        Cols(2).Visible = False
        Cols(3).Visible = False
        Cols("controle").Visible = False
        ' These columns are filled by c1TDBGridAtendimento_OnAddNew, not typed by the user.
        Cols("data_contato").Locked = True
        Cols("login").Locked = True
        Cols("desc_usuario").Locked = True

        c1TDBGridAtendimento.ExtendRightColumn = True

        c1TDBGridAtendimento.Columns("data_contato").Caption = "Data"
        c1TDBGridAtendimento.Columns("informacao").Caption = "Informação"
        c1TDBGridAtendimento.Columns("desc_usuario").Caption = "Atendente"

        'Padrão representante
        c1TDBDropDownRepres.DataSource = ds.Tables("V_COML_REPRES_NOME")
        ' With Translate on the column and ValueTranslate on the drop-down, the cell stores the
        ' representative's codigo but displays its nome. The table lookup above matches
        ' "v_coml_repres_nome" even though the case differs, because DataSet table names are
        ' matched without regard to case when only one table fits.
        c1TDBGridAgenda.Columns("representante").DropDown = c1TDBDropDownRepres
        c1TDBDropDownRepres.ValueMember = "codigo"
        c1TDBDropDownRepres.DisplayMember = "nome"
        c1TDBGridAgenda.Columns("representante").ValueItems.Translate = True
        c1TDBDropDownRepres.ValueTranslate = True
        c1TDBDropDownRepres.ExtendRightColumn = True

        Cols = c1TDBDropDownRepres.DisplayColumns
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.General
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.General
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).Width = 90
        Cols(1).Width = 100

        'Fim padrão representante

        'Padrão ramo
        c1TDBDropDownRamo.DataSource = ds.Tables("coml_tipo_cliente")
        ' Same pattern as the representative column: codigo is stored and descricao is displayed.
        c1TDBGridAgenda.Columns("ramo_atividade").DropDown = c1TDBDropDownRamo
        c1TDBDropDownRamo.ValueMember = "codigo"
        c1TDBDropDownRamo.DisplayMember = "descricao"
        c1TDBGridAgenda.Columns("ramo_atividade").ValueItems.Translate = True
        c1TDBDropDownRamo.ValueTranslate = True
        c1TDBDropDownRamo.ExtendRightColumn = True

        Cols = c1TDBDropDownRamo.DisplayColumns
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.General
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.General
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).Width = 90
        Cols(1).Width = 100
        ''Fim Padrão ramo

        ' Padrão situação_concluido_motivo
        c1TDBDropDownSituacao.DataSource = ds.Tables("mark_situacao_concluido")
        ' Same pattern again for the completion situation: codigo is stored and descricao is
        ' displayed.
        c1TDBGridAgenda.Columns("situacao_concluido_motivo").DropDown = c1TDBDropDownSituacao
        c1TDBDropDownSituacao.ValueMember = "codigo"
        c1TDBDropDownSituacao.DisplayMember = "descricao"
        c1TDBGridAgenda.Columns("situacao_concluido_motivo").ValueItems.Translate = True
        c1TDBDropDownSituacao.ValueTranslate = True
        c1TDBDropDownSituacao.ExtendRightColumn = True

        Cols = c1TDBDropDownSituacao.DisplayColumns
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.General
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.General
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center
        Cols(0).Width = 90
        Cols(1).Width = 100
        ''Fim Padrão situação_concluido_motivo


    End Sub

    ''' <summary>
    ''' Also called directly by TestaGravacaoTudo and TestaGravacaoAtendimento, so the user is asked
    ''' again each time. The default button is No.
    ''' </summary>
    Private Sub BtGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Result As DialogResult = DialogResult.No

        Result = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If Result = DialogResult.Yes Then
            ' Companies are saved before their notes. An error in the first Update stops the
            ' save, so the notes are not saved.
            Try
                adapter.Update(ds.Tables("v_mark_empresas"))
                ' If this second Update throws, the company changes are already written, while the
                ' note rows keep their pending state because the AcceptChanges calls are skipped.
                adapterMark_empresas_atendimento.Update(ds.Tables("mark_empresas_atendimento"))
                ds.Tables("v_mark_empresas").AcceptChanges()
                ds.Tables("mark_empresas_atendimento").AcceptChanges()
                MessageBox.Show("Cadastro salvo com sucesso")
            Catch ex As Exception
                MessageBox.Show("Não foi possível gravar o cadastro. Contacte o suporte com esta informação. " & ex.ToString)
            End Try
        End If
    End Sub

    Private Sub BtRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Notes are cleared before companies because the relation's constraint makes clearing a
        ' parent table fail while child rows still refer to it.
        ds.Tables("mark_empresas_atendimento").Clear()
        ds.Tables("v_mark_empresas").Clear()
        Preenche()
        PreencheAtendimento()
    End Sub

    ''' <summary>
    ''' Fills the agenda table and the three lookup tables. Callers must clear the agenda table
    ''' beforehand, because Fill adds rows to an existing table.
    ''' </summary>
    Private Sub Preenche()
        Try
            adapter.Fill(ds, "v_mark_empresas")
        Catch ex As Exception
            MessageBox.Show("A view v_mark_empresas não existe ou está com problemas. Contacte o suporte com esta informação. " & ex.ToString)
            ' Closed once the caller has returned: a form disposed inside Load cannot finish
            ' showing.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            ' When the agenda view fails, the lookup tables are not filled.
            Exit Sub
        End Try
        Try
            ' Cleared before filling so that a refresh does not add the lookup rows a second time.
            If ds.Tables.Contains("coml_tipo_cliente") Then ds.Tables("coml_tipo_cliente").Clear()
            adapterComl_tipo_cliente.Fill(ds, "coml_tipo_cliente")
        Catch ex As Exception
            MessageBox.Show("A tabela coml_tipo_cliente não existe ou está com problemas. Contacte o suporte com esta informação. " & ex.ToString)
        End Try
        Try
            If ds.Tables.Contains("v_coml_repres_nome") Then ds.Tables("v_coml_repres_nome").Clear()
            adapterV_coml_repres_nome.Fill(ds, "v_coml_repres_nome")
        Catch ex As Exception
            MessageBox.Show("A view v_coml_repres_nome não existe ou está com problemas. Contacte o suporte com esta informação. " & ex.ToString)
        End Try
        Try
            If ds.Tables.Contains("mark_situacao_concluido") Then ds.Tables("mark_situacao_concluido").Clear()
            adapterMark_situacao_concluido.Fill(ds, "mark_situacao_concluido")
        Catch ex As Exception
            MessageBox.Show("A tabela mark_situacao_concluido não existe ou está com problemas. Contacte o suporte com esta informação. " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the notes for the agenda's current row and appends them to the notes table, so
    ''' callers clear it first. The key is the value at position 5 of that row.
    ''' </summary>
    Private Sub PreencheAtendimento()
        Dim codigo As Decimal = -1
        Try
            ' With no current row, or an empty or non-numeric cell, the conversion throws. The
            ' error is swallowed and -1 is sent as the key.
            codigo = Convert.ToDecimal(c1TDBGridAgenda(c1TDBGridAgenda.Row, 5))
        Catch

        End Try
        adapterMark_empresas_atendimento.SelectCommand.Parameters(":empresa").Value = BelvebexConecta.Default.CodigoEmpresa
        adapterMark_empresas_atendimento.SelectCommand.Parameters(":codigo").Value = codigo
        Try
            adapterMark_empresas_atendimento.Fill(ds, "mark_empresas_atendimento")
        Catch ex As Exception
            MessageBox.Show("A tabela mark_empresas_atendimento não existe ou está com problemas. Contacte o suporte com esta informação. " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Pre-fills each new note with the current user, the present time and the company code. The
    ''' user's display name is looked up from the login, so CodigoUsuario must convert to a decimal
    ''' or this handler throws.
    ''' </summary>
    Private Sub c1TDBGridAtendimento_OnAddNew(ByVal sender As Object, ByVal e As System.EventArgs)
        c1TDBGridAtendimento.Columns("login").Text = BelvebexConecta.Default.CodigoUsuario
        c1TDBGridAtendimento.Columns("data_contato").Text = Date.Now.ToString
        c1TDBGridAtendimento.Columns("empresa").Text = Convert.ToString(BelvebexConecta.Default.CodigoEmpresa)
        c1TDBGridAtendimento.Columns("desc_usuario").Text = Classe.DBNomeUsuario(Convert.ToDecimal(c1TDBGridAtendimento.Columns("login").Text))
        Cols = c1TDBGridAtendimento.Splits(0).DisplayColumns
    End Sub

    Private Sub c1TDBGridAtendimento_BeforeColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColEditEventArgs)
        ' Notes whose controle is "1" cannot be edited in any cell.
        If c1TDBGridAtendimento.Columns("controle").Text = "1" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub BtCadastro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Convert.ToInt16 throws on an empty cell and on codes outside -32768 to 32767, for
        ' example 40000.
        Belvebex.Default.CodigoCliente = Convert.ToInt16(c1TDBGridAgenda.Columns("Codigo").Text)
        Belvebex.Default.ExecutaPrograma("398")
    End Sub

    Private Sub c1TDBGridAgenda_FetchCellTips(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FetchCellTipsEventArgs)
        Dim TextoToolTip As String
        Dim C1DB As C1.Win.C1TrueDBGrid.C1DataColumn

        C1DB = c1TDBGridAgenda.Columns("nome")
        ' The tooltip has the company name on one line and the hidden obs text on the next,
        ' whichever cell is hovered.
        TextoToolTip = C1DB.CellText(e.Row) & vbLf
        C1DB = c1TDBGridAgenda.Columns("obs")
        TextoToolTip = TextoToolTip & "OBS: " & C1DB.CellText(e.Row) 'Texto que aparece no ToolTip.
        e.CellTip = TextoToolTip
    End Sub
    ''' <summary>
    ''' Drops the notes of the previous company and loads those of the current row.
    ''' </summary>
    Private Sub AlterouCliente()
        If ds.Tables("mark_empresas_atendimento") IsNot Nothing Then
            ds.Tables("mark_empresas_atendimento").Clear()
        End If
        PreencheAtendimento()
    End Sub
    Private Sub c1TDBGridAgenda_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs)
        ' Pending notes are offered for saving first, because AlterouCliente clears the notes
        ' table and would otherwise discard them. If the user answers No, those edits are lost.
        TestaGravacaoAtendimento()
        AlterouCliente()
    End Sub

    Private Sub c1TDBGridAtendimento_FetchCellTips(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FetchCellTipsEventArgs)
        Dim TextoToolTip As String
        Dim C1DB As C1.Win.C1TrueDBGrid.C1DataColumn

        C1DB = c1TDBGridAtendimento.Columns("informacao")
        ' Shows the full text of the informacao column, which can be longer than the cell.
        TextoToolTip = C1DB.CellText(e.Row)
        e.CellTip = TextoToolTip
    End Sub

    ''' <summary>
    ''' UpdateData pushes any cell still being edited in either grid into the DataSet, so GetChanges
    ''' also sees that edit. Any change in any table triggers the save prompt.
    ''' </summary>
    Private Sub TestaGravacaoTudo()
        c1TDBGridAtendimento.UpdateData()
        c1TDBGridAgenda.UpdateData()
        Dim dsCheck As DataSet = Nothing
        If ds IsNot Nothing Then
            dsCheck = ds.GetChanges()
            If dsCheck IsNot Nothing Then
                BtGravar_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks only the notes table. It does not call UpdateData, so it sees only edits the grid has
    ''' already committed to the table.
    ''' </summary>
    Private Sub TestaGravacaoAtendimento()
        Dim dtCheck As DataTable = Nothing
        If ds.Tables("mark_empresas_atendimento") IsNot Nothing Then
            dtCheck = ds.Tables("mark_empresas_atendimento").GetChanges()
            If dtCheck IsNot Nothing Then
                BtGravar_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub Form0555_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' The save offer does not stop the close: whatever the answer, the DataSet is disposed
        ' afterwards.
        TestaGravacaoTudo()
        ds.Dispose()
    End Sub

End Class
