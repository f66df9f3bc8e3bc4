' Edits bank collection-location records (bank and CEP) in a grid bound to one DataSet table. Load
' fills that table through the adapter from SFinanceiro, then builds the grid and the navigator
' over the same table. The save button and the exit check both push the grid's pending cell edit
' into ds before writing changes back through the same adapter. The sair flag, set by Preenche,
' records whether the fill failed, so that Load stops before creating the grid and
' VerificaGravacao skips the save prompt.
Imports System.Data.OracleClient

Public Class FormPracaCobranca
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Dim adapterCONT_BANCO_PRACA_COBRANCA As OracleDataAdapter
    Dim SFinanceiro As New SFinanceiro.SFinanceiro
    Dim ComboBanco As C1.Win.C1TrueDBGrid.C1TrueDBDropdown
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    Dim ds As New DataSet
    Dim c1TDBGridPracaCobranca As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection
    ''' <summary>
    ''' True after a failed fill; the grid is only created when this is False.
    ''' </summary>
    Dim sair As Boolean
    Dim _empresa As Integer
    Dim _filial As Integer
    Public MeuEstilo As Decimal = BelvebexConecta.Default.MeuEstilo
    Dim tituloPrograma As String = ""


    Private Sub VerificaGravacao()
        If sair = False Then 'se for falso, poderá gravar, caso tenha ocorrido algum erro, não terá que gravar tendo em vista que terá saído antes
            Dim msgResult As DialogResult = DialogResult.No
            Dim DSAlteracoes As DataSet = Nothing
            ' Runs only when the fill succeeded, because the grid it calls into does not exist
            ' otherwise.
            AtualizarGrade()
            Try
                DSAlteracoes = ds.GetChanges()
                ' GetChanges returns Nothing when no row was added, changed or deleted, so the
                ' prompt appears only when there is something to save.
                If DSAlteracoes Is Nothing = False Then
                    msgResult = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1)
                    If msgResult = DialogResult.Yes Then
                        Gravar()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub FormPracaCobranca_Load(sender As System.Object, e As System.EventArgs)
        Classe.Sessao = BelvebexConecta.Default.Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        tituloPrograma = Belvebex.Default.DescricaoPrograma
        ' The SQL concatenation builds a caption suffix such as X(1/2) for empresa 1 and filial 2.
        Dim empresa As String = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        Me.Text = tituloPrograma & " - " & empresa
        adapterCONT_BANCO_PRACA_COBRANCA = SFinanceiro.CONT_BANCO_PRACA_COBRANCA(Classe.Sessao)
        ' The select command's :banco parameter has to be given a value before Fill runs; here it
        ' is set to null.
        adapterCONT_BANCO_PRACA_COBRANCA.SelectCommand.Parameters(":banco").Value = DBNull.Value
        Preenche()
        If sair = True Then
            ' Closed once Load has returned: a form disposed inside Load cannot finish showing.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        c1TDBGridPracaCobranca = Classe.CriaGrade(MeuEstilo)
        painelGridPracaCobranca.Controls.Add(c1TDBGridPracaCobranca)
        ' Binding both controls to the same table keeps the navigator's position and the grid's
        ' current row in step.
        c1TDBGridPracaCobranca.SetDataBinding(ds, "CONT_BANCO_PRACA_COBRANCA")
        NavPracaCobranca.SetDataBinding(ds, "CONT_BANCO_PRACA_COBRANCA")
        c1TDBGridPracaCobranca.Columns("banco").Caption = "Banco"
        c1TDBGridPracaCobranca.Columns("cep").Caption = "CEP"
        Cols = c1TDBGridPracaCobranca.Splits(0).DisplayColumns
        c1TDBGridPracaCobranca.ExtendRightColumn = True
        Cols("banco").Width = 300
        Cols("cep").Width = 200
        ' These columns are hidden from view but stay in the bound table.
        Cols("banco_anterior").Visible = False
        Cols("cep_anterior").Visible = False
        Cols("banco").Style.HorizontalAlignment = 1
        Cols("banco").HeadingStyle.HorizontalAlignment = 1
        ComboBanco = ComboBelvebex.DropDownBanco(Classe.Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, Me)
        c1TDBGridPracaCobranca.Columns("banco").DropDown = ComboBanco
        ' With Translate on, the cell shows the dropdown's display text rather than the stored
        ' bank value.
        c1TDBGridPracaCobranca.Columns("banco").ValueItems.Translate = True
        c1TDBGridPracaCobranca.Splits(0).DisplayColumns("banco").ButtonAlways = True   '###########################################################
        c1TDBGridPracaCobranca.Splits(0).DisplayColumns("banco").AutoComplete = True   '## HABILITA PROCURAR CONFORME DIGITAÇÃO QUANDO
        c1TDBGridPracaCobranca.Splits(0).DisplayColumns("banco").AutoDropDown = True    '#########################################################
    End Sub

    Private Sub Preenche()
        Try
            ' Fill adds rows to the existing table, which is why the refresh handler clears the
            ' table before calling this.
            adapterCONT_BANCO_PRACA_COBRANCA.Fill(ds, "CONT_BANCO_PRACA_COBRANCA")
            sair = False
        Catch ex As Exception
            MessageBox.Show("Problemas com a tabela CONT_BANCO_PRACA_COBRANCA. Por favor contacte o suporte. Erro retornado: " & ex.ToString)
            sair = True
        End Try
    End Sub

    Private Sub Gravar()
        ' If Update throws, the exception reaches the caller's handler, and neither AcceptChanges
        ' nor the success message runs.
        adapterCONT_BANCO_PRACA_COBRANCA.Update(ds.Tables("CONT_BANCO_PRACA_COBRANCA"))
        ' Marks every row unchanged, so a later GetChanges finds nothing and no prompt appears on
        ' exit.
        ds.Tables("CONT_BANCO_PRACA_COBRANCA").AcceptChanges()
        MessageBox.Show("Cadastro salvo com sucesso")
    End Sub

    Private Sub BtGravarPracaCobranca_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' The cell still being edited goes into ds first, so that it is saved too.
            AtualizarGrade()
            Gravar()
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtRefreshPracaCobranca_Click(sender As Object, e As System.EventArgs)
        ' Clear drops the rows without marking them deleted, so unsaved edits are lost and nothing
        ' is deleted in the database.
        ds.Tables("CONT_BANCO_PRACA_COBRANCA").Clear()
        Preenche()
    End Sub

    Private Sub AtualizarGrade()
        ' Commits the cell currently being edited into its bound row, so GetChanges and Update can
        ' see it.
        c1TDBGridPracaCobranca.UpdateData()
    End Sub

End Class
