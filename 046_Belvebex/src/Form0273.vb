' Maintains five code tables (crec_cobranca, crec_titulo_situacao, crec_alinea, cpag_titulo_tipo,
' cpag_bordero_forma_lancto) in one editable form. Load builds an OracleDataAdapter per table from
' SFinanceiro and fills all five into the shared DataSet ds through Preenche. Only then does it
' create one grid per table, bound to that table and to its navigator. Every save button goes
' through PerguntaGravacao, which writes all five tables and then reloads them, and every refresh
' button reloads all five, whichever tab it sits on. The flag falhaPreenche is set by Preenche and
' read afterwards by Load and PerguntaGravacao.
Imports System.Data.OracleClient

Public Class Form0273

    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Public SFinanceiro As New SFinanceiro.SFinanceiro
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex

    ''' <summary>
    ''' One adapter per table, kept for the life of the form because the same adapter both fills its
    ''' table and later writes it back in Gravar.
    ''' </summary>
    Dim adapterCrecCobranca As OracleDataAdapter
    Dim adapterCrecTituloSituacao As OracleDataAdapter
    Dim adapterCrecAlinea As OracleDataAdapter
    Dim adapterCpagTituloTipo As OracleDataAdapter
    Dim adapterCpagBorderoFormaLancto As OracleDataAdapter

    ''' <summary>
    ''' Scratch reference reused for each grid's display columns in turn during Load.
    ''' </summary>
    Dim Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    ''' <summary>
    ''' Single DataSet holding all five tables; grids and navigators bind to its tables, so it must
    ''' keep the same table objects for as long as the form is open.
    ''' </summary>
    Dim ds As New DataSet

    Private c1TDBGridCobranca As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridCpagBorderoFormaLancto As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridCpagTituloTipo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridCrecAlinea As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridCrecTituloSituacao As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private c1TDBGridCarteira As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private ComboBanco As C1.Win.C1TrueDBGrid.C1TrueDBDropdown

    Dim sessao As String
    Dim _empresa As Integer
    Dim _filial As Integer
    Dim tituloPrograma As String = ""
    Dim MeuEstilo As Decimal = 1D
    ''' <summary>
    ''' True when at least one table failed to fill on the most recent Preenche call.
    ''' </summary>
    Dim falhaPreenche As Boolean = False

    ''' <summary>
    ''' Reads session, company, branch and program title from the settings, prepares the adapters,
    ''' fills the data, and only then builds the grids.
    ''' </summary>
    Private Sub Form0273_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma

        ' Each adapter comes from SFinanceiro for this session, and its :codigo parameter is set
        ' to DBNull before any fill, so the select runs with a null code.
        adapterCrecCobranca = SFinanceiro.CREC_COBRANCA(sessao)
        adapterCrecCobranca.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterCrecTituloSituacao = SFinanceiro.CREC_TITULO_SITUACAO(sessao)
        adapterCrecTituloSituacao.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterCrecAlinea = SFinanceiro.CREC_ALINEA(sessao)
        adapterCrecAlinea.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterCpagTituloTipo = SFinanceiro.CPAG_TITULO_TIPO(sessao)
        adapterCpagTituloTipo.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        adapterCpagBorderoFormaLancto = SFinanceiro.CPAG_BORDERO_FORMA_LANCTO(sessao)
        adapterCpagBorderoFormaLancto.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        ' The grid setup below indexes tables by name that only exist once their fill has run, so
        ' a failure here stops setup before any grid is built.
        Preenche()
        If falhaPreenche Then
            ' Closed once Load has returned: a form disposed inside Load cannot finish showing.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Return
        End If

        ' Grid for crec_cobranca; the lookup by lower-case name reaches the table filled as
        ' "CREC_COBRANCA" because DataSet table names match regardless of case when only one table
        ' carries the name.
        c1TDBGridCobranca = Classe.CriaGrade(MeuEstilo)
        painelTipoCobranca.Controls.Add(c1TDBGridCobranca)
        c1TDBGridCobranca.DataSource = ds.Tables("crec_cobranca")
        NavCREC_COBRANCA.DataSource = ds.Tables("crec_cobranca")
        c1TDBGridCobranca.Columns("codigo").Caption = "Código"
        c1TDBGridCobranca.Columns("nome").Caption = "Descrição"
        c1TDBGridCobranca.Columns("titulo_descontado").Caption = "Título descontado"
        c1TDBGridCobranca.ExtendRightColumn = True
        c1TDBGridCobranca.AllowAddNew = True
        c1TDBGridCobranca.AllowDelete = True
        c1TDBGridCobranca.AllowSort = True

        ' Columns 0 and 1 are aligned by position, which assumes the select returns codigo first
        ' and nome second: code right-aligned, description left-aligned.
        Cols = c1TDBGridCobranca.Splits(0).DisplayColumns
        Cols(0).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        Cols("codigo").Width = 80
        Cols("nome").Width = 350
        Cols("titulo_descontado").Width = 150
        ' Red headings are applied to every column of every grid in this form.
        Cols("codigo").HeadingStyle.ForeColor = Color.Red
        Cols("nome").HeadingStyle.ForeColor = Color.Red
        Cols("titulo_descontado").HeadingStyle.ForeColor = Color.Red
        ' The column stores "N" or "S" and shows "Não" or "Sim" in a combo box; with Translate on,
        ' picking "Sim" writes "S" to the row.
        With c1TDBGridCobranca.Columns("titulo_descontado").ValueItems
            .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
            .Translate = True
        End With
        c1TDBGridCobranca.Splits(0).DisplayColumns("titulo_descontado").ButtonAlways = True
        ' Rows added through the grid start as "N", so this column is filled before any save even
        ' if the user never touches it.
        ds.Tables("crec_cobranca").Columns("titulo_descontado").DefaultValue = "N"

        ComboBanco = ComboBelvebex.DropDownBanco(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)

        ' Grid for crec_titulo_situacao, set up the same way as the one above; new rows default
        ' permite_movto to "S".
        c1TDBGridCrecTituloSituacao = Classe.CriaGrade(MeuEstilo)
        painelGradeSituacaoTitulo.Controls.Add(c1TDBGridCrecTituloSituacao)
        c1TDBGridCrecTituloSituacao.DataSource = ds.Tables("crec_titulo_situacao")
        NavCrecTituloSituacao.DataSource = ds.Tables("crec_titulo_situacao")
        c1TDBGridCrecTituloSituacao.Columns("codigo").Caption = "Código"
        c1TDBGridCrecTituloSituacao.Columns("nome").Caption = "Descrição"
        c1TDBGridCrecTituloSituacao.Columns("permite_movto").Caption = "Permite movto"
        c1TDBGridCrecTituloSituacao.ExtendRightColumn = True
        c1TDBGridCrecTituloSituacao.AllowAddNew = True
        c1TDBGridCrecTituloSituacao.AllowDelete = True
        c1TDBGridCrecTituloSituacao.AllowSort = True

        Cols = c1TDBGridCrecTituloSituacao.Splits(0).DisplayColumns
        Cols(0).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        Cols("codigo").Width = 80
        Cols("nome").Width = 350
        Cols("permite_movto").Width = 150
        Cols("nome").HeadingStyle.ForeColor = Drawing.Color.Red
        Cols("codigo").HeadingStyle.ForeColor = Drawing.Color.Red
        Cols("permite_movto").HeadingStyle.ForeColor = Drawing.Color.Red
        With c1TDBGridCrecTituloSituacao.Columns("permite_movto").ValueItems
            .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
            .Translate = True
        End With
        c1TDBGridCrecTituloSituacao.Splits(0).DisplayColumns("permite_movto").ButtonAlways = True
        ds.Tables("crec_titulo_situacao").Columns("permite_movto").DefaultValue = "S"

        ' Grid for crec_alinea, set up the same way; new rows default cheque_devolvido to "S".
        c1TDBGridCrecAlinea = Classe.CriaGrade(MeuEstilo)
        painelGradeCrecAlineas.Controls.Add(c1TDBGridCrecAlinea)
        c1TDBGridCrecAlinea.DataSource = ds.Tables("crec_alinea")
        NavCrecAlineas.DataSource = ds.Tables("crec_alinea")
        c1TDBGridCrecAlinea.Columns("codigo").Caption = "Código"
        c1TDBGridCrecAlinea.Columns("nome").Caption = "Descrição"
        c1TDBGridCrecAlinea.Columns("cheque_devolvido").Caption = "cheque devolvido"
        c1TDBGridCrecAlinea.ExtendRightColumn = True
        c1TDBGridCrecAlinea.AllowAddNew = True
        c1TDBGridCrecAlinea.AllowDelete = True
        c1TDBGridCrecAlinea.AllowSort = True

        Cols = c1TDBGridCrecAlinea.Splits(0).DisplayColumns
        Cols(0).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
        Cols(1).HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Near

        Cols("codigo").Width = 80
        Cols("nome").Width = 350
        Cols("cheque_devolvido").Width = 150
        Cols("nome").HeadingStyle.ForeColor = Drawing.Color.Red
        Cols("codigo").HeadingStyle.ForeColor = Drawing.Color.Red
        Cols("cheque_devolvido").HeadingStyle.ForeColor = Drawing.Color.Red
        With c1TDBGridCrecAlinea.Columns("cheque_devolvido").ValueItems
            .Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
            .Values.Clear()
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("N", "Não"))
            .Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("S", "Sim"))
            .Translate = True
        End With
        c1TDBGridCrecAlinea.Splits(0).DisplayColumns("cheque_devolvido").ButtonAlways = True
        ds.Tables("crec_alinea").Columns("cheque_devolvido").DefaultValue = "S"

        ' The two payable tables only have their code and description columns configured, so they
        ' get widths and heading colours but no alignment by position and no value list.
        c1TDBGridCpagTituloTipo = Classe.CriaGrade(MeuEstilo)
        painelGradeTipotituloPagar.Controls.Add(c1TDBGridCpagTituloTipo)
        c1TDBGridCpagTituloTipo.DataSource = ds.Tables("cpag_titulo_tipo")
        NavCpagTituloTipo.DataSource = ds.Tables("cpag_titulo_tipo")
        c1TDBGridCpagTituloTipo.Columns("codigo").Caption = "Código"
        c1TDBGridCpagTituloTipo.Columns("nome").Caption = "Descrição"
        c1TDBGridCpagTituloTipo.ExtendRightColumn = True
        c1TDBGridCpagTituloTipo.AllowAddNew = True
        c1TDBGridCpagTituloTipo.AllowDelete = True
        c1TDBGridCpagTituloTipo.AllowSort = True

        Cols = c1TDBGridCpagTituloTipo.Splits(0).DisplayColumns
        Cols("codigo").Width = 80
        Cols("nome").Width = 350
        Cols("nome").HeadingStyle.ForeColor = Drawing.Color.Red
        Cols("codigo").HeadingStyle.ForeColor = Drawing.Color.Red

        c1TDBGridCpagBorderoFormaLancto = Classe.CriaGrade(MeuEstilo)
        painelGradeCpagBorderoFormaLancto.Controls.Add(c1TDBGridCpagBorderoFormaLancto)
        c1TDBGridCpagBorderoFormaLancto.DataSource = ds.Tables("cpag_bordero_forma_lancto")
        NavCpagBorderoFormaLancto.DataSource = ds.Tables("cpag_bordero_forma_lancto")
        c1TDBGridCpagBorderoFormaLancto.Columns("codigo").Caption = "Código"
        ' This table's description column is named descricao rather than nome.
        c1TDBGridCpagBorderoFormaLancto.Columns("descricao").Caption = "Descrição"
        c1TDBGridCpagBorderoFormaLancto.ExtendRightColumn = True
        c1TDBGridCpagBorderoFormaLancto.AllowAddNew = True
        c1TDBGridCpagBorderoFormaLancto.AllowDelete = True
        c1TDBGridCpagBorderoFormaLancto.AllowSort = True

        Cols = c1TDBGridCpagBorderoFormaLancto.Splits(0).DisplayColumns
        Cols("codigo").Width = 80
        Cols("descricao").Width = 350
        Cols("descricao").HeadingStyle.ForeColor = Drawing.Color.Red
        Cols("codigo").HeadingStyle.ForeColor = Drawing.Color.Red

        ' Upper-casing is attached only to the crec_cobranca grid, once that grid exists.
        AddHandler c1TDBGridCobranca.AfterColEdit, AddressOf c1TDBGridCobranca_AfterColEdit

    End Sub

    ''' <summary>
    ''' Fills the five tables into ds. Each fill has its own Try, so one failing table does not keep
    ''' the others from loading. Each failure shows the full exception text and leaves falhaPreenche
    ''' True until the next call.
    ''' </summary>
    Private Sub Preenche()
        ' Reset first so the flag reflects only this run, not an earlier failure.
        falhaPreenche = False

        Try
            adapterCrecCobranca.Fill(ds, "CREC_COBRANCA")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da tabela crec_cobranca. " & ex.ToString)
            falhaPreenche = True
        End Try

        Try
            adapterCrecTituloSituacao.Fill(ds, "crec_titulo_situacao")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da crec_titulo_situacao. " & ex.ToString)
            falhaPreenche = True
        End Try

        Try
            adapterCrecAlinea.Fill(ds, "crec_alinea")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da crec_alinea. " & ex.ToString)
            falhaPreenche = True
        End Try

        Try
            adapterCpagTituloTipo.Fill(ds, "cpag_titulo_tipo")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da cpag_titulo_tipo. " & ex.ToString)
            falhaPreenche = True
        End Try

        Try
            adapterCpagBorderoFormaLancto.Fill(ds, "cpag_bordero_forma_lancto")
        Catch ex As Exception
            MessageBox.Show("Houve erro na alimentação da cpag_bordero_forma_lancto. " & ex.ToString)
            falhaPreenche = True
        End Try

    End Sub

    ''' <summary>
    ''' Upper-cases the value after an edit in column 1, the description column, e.g. "boleto"
    ''' becomes "BOLETO" before the row is saved.
    ''' </summary>
    Private Sub c1TDBGridCobranca_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)
        If e.ColIndex = 1 Then
            Dim nome As String = ""
            nome = c1TDBGridCobranca.Columns(1).Text.ToString.ToUpper
            c1TDBGridCobranca.Columns(1).Text = nome
        End If
    End Sub

    ''' <summary>
    ''' Disposes the shared DataSet when the form closes.
    ''' </summary>
    Private Sub Form0273_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ds.Dispose()
    End Sub

    Private Sub btGravarTipoCobranca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        PerguntaGravacao()

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then saves all five tables and reloads them. Any exception raised
    ''' while saving lands in the Catch below, which skips the reload and the success message.
    ''' </summary>
    Private Sub PerguntaGravacao()

        Try

            Dim resDialog As DialogResult = DialogResult.No

            ' Button2 makes "No" the default, so pressing Enter on the prompt does not save.
            resDialog = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If resDialog = DialogResult.Yes Then
                Gravar()
                AtualizaTabelas()
                ' The flag read here comes from the reload in AtualizaTabelas, not from the save,
                ' so the success message appears only when all five tables were re-read without
                ' error.
                If Not falhaPreenche Then
                    MessageBox.Show("Gravado com sucesso")
                End If
            End If

        Catch ex As Exception

            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub


    ''' <summary>
    ''' Sends each table's pending inserts, updates and deletes through its own adapter, in the
    ''' order shown. If one Update throws, the tables before it are already written and accepted,
    ''' while it and the tables after it keep their pending changes.
    ''' </summary>
    Private Sub Gravar()
        adapterCrecCobranca.Update(ds.Tables("CREC_COBRANCA"))
        ' Marks every row unchanged after its write, so the same rows are not sent again by a
        ' later save.
        ds.Tables("CREC_COBRANCA").AcceptChanges()

        adapterCpagBorderoFormaLancto.Update(ds.Tables("cpag_bordero_forma_lancto"))
        ds.Tables("cpag_bordero_forma_lancto").AcceptChanges()

        adapterCpagTituloTipo.Update(ds.Tables("cpag_titulo_tipo"))
        ds.Tables("cpag_titulo_tipo").AcceptChanges()

        adapterCrecAlinea.Update(ds.Tables("crec_alinea"))
        ds.Tables("crec_alinea").AcceptChanges()

        adapterCrecTituloSituacao.Update(ds.Tables("crec_titulo_situacao"))
        ds.Tables("crec_titulo_situacao").AcceptChanges()

    End Sub

    ''' <summary>
    ''' Clears the rows of all five tables and refills them from the database. Clearing keeps the
    ''' table objects and their columns, so the grids stay bound to them. Any unsaved edit in any
    ''' table is discarded.
    ''' </summary>
    Private Sub AtualizaTabelas()
        ds.Tables("CREC_COBRANCA").Clear()
        ds.Tables("cpag_bordero_forma_lancto").Clear()
        ds.Tables("cpag_titulo_tipo").Clear()
        ds.Tables("crec_alinea").Clear()
        ds.Tables("crec_titulo_situacao").Clear()
        Preenche()
    End Sub

    ''' <summary>
    ''' Each tab has its own save and refresh buttons, but they all call the same two routines, so
    ''' they act on all five tables, not just the tab's own.
    ''' </summary>
    Private Sub BtAtualizaTipoCobranca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        AtualizaTabelas()

    End Sub

    Private Sub BtGravarSituacaoTitulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PerguntaGravacao()
    End Sub

    Private Sub BtAtualizarSituacaoTitulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AtualizaTabelas()
    End Sub

    Private Sub BtGravarCrecAlineas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PerguntaGravacao()
    End Sub

    Private Sub BtAtualizarTelaCrecAlineas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AtualizaTabelas()
    End Sub

    Private Sub BtGravarCpagBorderoFormaLancto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PerguntaGravacao()
    End Sub

    Private Sub BtAtualizarTelaCpagBorderoFormaLancto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AtualizaTabelas()
    End Sub

    Private Sub BtGravarCpagTituloTipo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PerguntaGravacao()
    End Sub

    Private Sub BtAtualizarTelaCpagTituloTipoPagar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AtualizaTabelas()
    End Sub

    ''' <summary>
    ''' Each print button hands its tab's grid to Classe.ImprimeGrade, along with the company,
    ''' branch and program title read in Load.
    ''' </summary>
    Private Sub BtImprimirTipoCobranca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridCobranca, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirSituacaoTitulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridCrecTituloSituacao, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirCrecAlineas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridCrecAlinea, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirCpagTituloPagar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridCpagTituloTipo, _empresa, _filial, tituloPrograma, True)
    End Sub

    Private Sub BtImprimirCpagBorderoFormaLancto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.ImprimeGrade(c1TDBGridCpagBorderoFormaLancto, _empresa, _filial, tituloPrograma, True)
    End Sub
End Class
