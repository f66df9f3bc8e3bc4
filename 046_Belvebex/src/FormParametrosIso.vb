' Edits the admm_qualidade_iso table through an Oracle data adapter, showing its rows in a grid
' and a navigator that share one DataSet. Load takes the session, builds the adapter and fills the
' table, and only then creates and configures the grid; if the fill fails, sair is set and the
' form closes instead. Saving writes pending changes back, accepts them and reloads from the
' database. On closing, the grid's pending edit is pushed into the DataSet and the user is offered
' a save, and a failed save cancels the close.
Imports ClasseBelvebex
Imports SControle
Imports System.Data.OracleClient
Public Class FormParametrosIso
    ''' <summary>
    ''' Set by Preenche when the fill fails and read by Load and VerificaGravacao; BtRefresh clears
    ''' it before refilling.
    ''' </summary>
    Dim sair As Boolean
    ' Set by VerificaGravacao when saving on close fails, so FormClosing keeps the form open.
    Dim cancelaFechamento As Boolean

    Dim adapterAdmmQualidadeIso As OracleDataAdapter

    Private c1TDBGridAdmmQualidadeIso As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Private Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Public SControle As New SControle.SControle
    Dim ds As New DataSet
    Public MeuEstilo As Decimal = BelvebexConecta.Default.MeuEstilo

#Region "RODAPÉ"

    ''' <summary>
    ''' Created on first access to Default and cleared on FormClosed, so the next access builds a
    ''' fresh form rather than returning a disposed one.
    ''' </summary>
    Private Shared defaultInstance As FormParametrosIso
    Public Shared ReadOnly Property [Default]() As FormParametrosIso
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormParametrosIso
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property
    Private Shared Sub defaultInstance_FormClosed(sender As Object, _
              e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    Private Sub VerificaGravacao()
        ' Skipped after a failed fill, when Load may have exited before the grid was created and
        ' UpdateData would have no grid to call.
        If Not (sair) Then
            Dim result As New DialogResult
            Dim alt_ult_grid As DataSet = Nothing
            ' Commits the cell still being edited into the DataSet, so GetChanges below also sees
            ' that change.
            AtualizarGrade()
            Try
                alt_ult_grid = ds.GetChanges
                ' GetChanges returns Nothing when no rows are added, changed or deleted, so in
                ' that case the form closes without asking.
                If alt_ult_grid IsNot Nothing Then
                    result = MessageBox.Show("Deseja gravar antes de sair? ", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If result = Windows.Forms.DialogResult.Yes Then
                        Gravar()
                    End If
                End If
            Catch ex As Exception
                cancelaFechamento = True
                MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub AtualizarGrade()
        c1TDBGridAdmmQualidadeIso.UpdateData()
    End Sub

    Private Sub Gravar()
        ' Sends the table's pending inserts, updates and deletes through the adapter. An exception
        ' here reaches the caller's Catch, so AcceptChanges and the reload are skipped.
        adapterAdmmQualidadeIso.Update(ds.Tables("admm_qualidade_iso"))
        ds.Tables("admm_qualidade_iso").AcceptChanges()
        ' Clears and refills the table so the grid shows what the database now holds.
        BtRefresh_Click(Nothing, Nothing)
        MessageBox.Show("Cadastro salvo com sucesso")
    End Sub
#End Region

#Region "LOAD"

    Private Sub FormParametrosIso_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Classe.Sessao = BelvebexConecta.Default.Sessao

        adapterAdmmQualidadeIso = Me.SControle.ADMM_QUALIDADE_ISO(Classe.Sessao)
        ' Given before any Fill, because Preenche and the refresh both reuse this adapter and its
        ' parameter.
        adapterAdmmQualidadeIso.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        Preenche()

        If sair Then
            ' Closed once Load has returned: a form disposed inside Load cannot finish showing.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        ' Built only after a successful fill, which is why an early exit leaves the grid unset.
        c1TDBGridAdmmQualidadeIso = Classe.CriaGrade(MeuEstilo)
        c1PainelGradeAplicacao.Controls.Add(c1TDBGridAdmmQualidadeIso)
        c1TDBGridAdmmQualidadeIso.SetDataBinding(ds, "admm_qualidade_iso")
        NavAdmm_qualidade_iso.SetDataBinding(ds, "admm_qualidade_iso")

        c1TDBGridAdmmQualidadeIso.Columns("codigo").Caption = "Código"
        c1TDBGridAdmmQualidadeIso.Columns("descricao").Caption = "Descrição"
        c1TDBGridAdmmQualidadeIso.Columns("tipo").Caption = "Tipo Controle"
        c1TDBGridAdmmQualidadeIso.Columns("peso").Caption = "Peso"

        Cols = c1TDBGridAdmmQualidadeIso.Splits(0).DisplayColumns
        Cols("codigo").Width = 80
        Cols("tipo").Width = 150
        Cols("descricao").Width = 300
        Cols("peso").Width = 80

        Cols("codigo").Locked = True

        Cols("tipo").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
        Cols("tipo").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center

        ' The column stores codes "1" to "6"; with Translate on, a stored "2" shows as "Preço",
        ' and picking "Qualidade" in the combo writes "4".
        Dim VitemsIso As C1.Win.C1TrueDBGrid.ValueItems = c1TDBGridAdmmQualidadeIso.Columns("tipo").ValueItems
        VitemsIso.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        VitemsIso.Values.Clear()
        VitemsIso.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("1", "Prazo/Entrega"))
        VitemsIso.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("2", "Preço"))
        VitemsIso.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("3", "Especificação"))
        VitemsIso.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("4", "Qualidade"))
        VitemsIso.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("5", "Pagamento"))
        VitemsIso.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("6", "Quantidade"))
        VitemsIso.Translate = True
        c1TDBGridAdmmQualidadeIso.Splits(0).DisplayColumns("tipo").ButtonAlways = True
    End Sub

 
#End Region

#Region "CICLO COMPONENTES"

    Private Sub BtRefresh_Click(sender As System.Object, e As System.EventArgs) Handles BtRefresh.Click
        ' Cleared so Fill does not add to the rows already loaded; unsaved edits are discarded
        ' without a prompt.
        ds.Tables("admm_qualidade_iso").Clear()
        sair = False
        Preenche()
    End Sub

    Private Sub BtGravar_Click(sender As System.Object, e As System.EventArgs) Handles BtGravar.Click
        Try
            Dim resultgrava As New DialogResult
            ' No is the default button, so pressing Enter does not save.
            resultgrava = MessageBox.Show("Deseja gravar?", "Salvar Cadastro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If resultgrava = Windows.Forms.DialogResult.Yes Then
                Gravar()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Preenche()
        Try
            adapterAdmmQualidadeIso.Fill(ds, "admm_qualidade_iso")
        Catch ex As Exception
            MessageBox.Show("Problemas com a tabela admm_qualidade_iso. Por favor contacte o suporte. Erro retornado: " & ex.ToString)
            ' Callers check sair after calling; the error is not rethrown.
            sair = True
        End Try
    End Sub

    Private Sub FormParametrosIso_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Reset on each close attempt so an earlier failure does not block a later close.
        cancelaFechamento = False
        VerificaGravacao()
        If cancelaFechamento Then
            e.Cancel = True
            Exit Sub
        End If
        ' Disposed only once the close is going ahead, since a cancelled close keeps the form and
        ' its data in use.
        ds.Dispose()
    End Sub
    Private Sub FormParametrosIso_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub
#End Region

#Region "OUTROS EVENTOS"

#End Region

End Class
