' Edits the agen_telefone phone book directly in a True DBGrid bound to a DataSet table. The
' adapter supplied by SControle fills that table, and the grid and the navigator share it as their
' data source. Edits, additions and deletions therefore build up as row changes until Gravar hands
' the table to Classe.Salva and marks it unchanged. Refresh throws away the local state by
' clearing the table and refilling it from the same adapter.
Imports C1.Win.C1TrueDBGrid

Public Class FormAgendaTelefone
    Inherits System.Windows.Forms.Form

    Dim c1TDBGridTelefone As C1TrueDBGrid
    Dim adapterAgen_Telefone As OracleClient.OracleDataAdapter
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Public SControle As New SControle.SControle
    Dim Cols As C1DisplayColumnCollection
    Dim Sessao As String

    ''' <summary>
    ''' Holds the agen_telefone table that the grid, navigator, save and refresh all work on.
    ''' </summary>
    Private ds As New DataSet

    Private Sub FormAgendaTelefone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = Sessao

        c1InputPanel3.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)
        c1TDBGridTelefone = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        PainelAgenda.Controls.Add(c1TDBGridTelefone)
        Me.Update()

        AddHandler c1TDBGridTelefone.AfterColEdit, AddressOf c1TDBGridTelefone_AfterColEdit

        adapterAgen_Telefone = SControle.AGEN_TELEFONE(Sessao)
        ' The :codigo parameter is set to null before the first fill; the adapter's query decides
        ' which rows a null code selects.
        adapterAgen_Telefone.SelectCommand.Parameters(":codigo").Value = DBNull.Value

        PreencheTelefone()
        ' Binding happens after the fill so that the columns captioned below already exist.
        c1TDBGridTelefone.DataSource() = ds.Tables.Item("agen_telefone")
        NavAGEN_TELEFONE.DataSource = ds.Tables.Item("agen_telefone")



        c1TDBGridTelefone.Columns.Item("codigo").Caption = "Código"
        c1TDBGridTelefone.Columns.Item("nome").Caption = "Nome"
        c1TDBGridTelefone.Columns.Item("pessoa_contato").Caption = "Contato"
        c1TDBGridTelefone.Columns.Item("fone").Caption = "Telefone"
        c1TDBGridTelefone.Columns.Item("celular").Caption = "Celular"
        c1TDBGridTelefone.Columns.Item("fax").Caption = "Fax"
        c1TDBGridTelefone.Columns.Item("e_mail").Caption = "E-mail"
        c1TDBGridTelefone.Columns.Item("correntista").Caption = "Correntista"
        c1TDBGridTelefone.Columns.Item("fone_alternativo").Caption = "Fone alternativo"


        c1TDBGridTelefone.ExtendRightColumn = True


        c1TDBGridTelefone.AllowAddNew = True
        c1TDBGridTelefone.AllowDelete = True
        c1TDBGridTelefone.AllowSort = True

        ' Display column indices follow the table's column order: index 0 is narrow and
        ' right-aligned, index 1 is wide and left-aligned, and index 7 is hidden.
        Cols = c1TDBGridTelefone.Splits(0).DisplayColumns
        Cols.Item(0).Style.HorizontalAlignment = AlignHorzEnum.Far
        Cols.Item(1).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols.Item(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far
        Cols.Item(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols.Item(0).Width = 50
        Cols.Item(1).Width = 200
        Cols.Item(2).Width = 150
        Cols.Item(3).Width = 90
        Cols.Item(4).Width = 90
        Cols.Item(5).Width = 90
        Cols.Item(6).Width = 200
        Cols.Item(7).Visible = False

    End Sub

    Private Sub BtGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Classe.Salva(Sessao, adapterAgen_Telefone, Nothing, ds.Tables.Item("agen_telefone"))
        ' AcceptChanges after saving marks every row unchanged, so the next save does not send the
        ' same changes again.
        ds.Tables.Item("agen_telefone").AcceptChanges()

    End Sub

    Private Sub BtRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The table is cleared before Fill so that it holds only what the query returns now. Rows
        ' deleted elsewhere disappear, and unsaved local edits are discarded.
        ds.Tables.Item("agen_telefone").Clear()
        PreencheTelefone()
    End Sub

    Private Sub PreencheTelefone()

        adapterAgen_Telefone.Fill(ds, "agen_telefone")

    End Sub

    Private Sub c1TDBGridTelefone_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs)
        ' Columns 1 and 2 are uppercased after each edit, so 'abc' becomes 'ABC'; the other
        ' columns keep what was typed.
        If e.ColIndex = 1 OrElse e.ColIndex = 2 Then
            Dim S As String = ""
            S = c1TDBGridTelefone.Columns(e.ColIndex).Text.ToString.ToUpper
            c1TDBGridTelefone.Columns(e.ColIndex).Text = S
        End If
    End Sub

    Private Sub FormAgendaTelefone_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Me.Dispose()
    End Sub

    Private Sub FormAgendaTelefone_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' The DataSet is disposed while the form is closing, before FormClosed disposes the form.
        ds.Dispose()
    End Sub
End Class
