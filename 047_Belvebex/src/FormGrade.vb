Imports System.Data.OracleClient
Imports C1.Win.C1TrueDBGrid

Public Class FormGrade

    ''' <summary>
    ''' Created in FormGrade_Load by Classe.CriaGrade and placed in painelGrade; MontaGrade binds it
    ''' to the "grade" table of ds.
    ''' </summary>
    Dim c1TDBGridGrade As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private ComboBelvebex As New ComboBelvebex.ComboBelvebex

    Public _empresa As Integer
    Public _filial As Integer
    ''' <summary>
    ''' Copied into Classe.Sessao when the form loads, so the caller must set it before showing the
    ''' form.
    ''' </summary>
    Public Sessao As String = ""

    Private tituloPrograma As String = ""
    Private ds As New System.Data.DataSet
    Private dsCopia As New System.Data.DataSet

    Private Cols As C1DisplayColumnCollection

    Public MeuEstilo As Decimal = 1D
    ''' <summary>
    ''' Query the caller must assign before the form loads. Its result must have columns named
    ''' "codigo" and "descricao" and may have "filial". If it is left empty, loading stops and Erros
    ''' is set.
    ''' </summary>
    Public sql As String = ""

    ''' <summary>
    ''' Read by the caller after the form closes. It is filled from the third grid column only when
    ''' the grid has more than two columns.
    ''' </summary>
    Public _filialSelecionada As Integer
    ''' <summary>
    ''' Result read by the caller after closing. It ends up empty unless the form was closed through
    ''' BtConfirmar.
    ''' </summary>
    Public _codigoSelecionado As String = ""
    ''' <summary>
    ''' Set only by BtConfirmar_Click; FormClosing reads it and then resets it to False.
    ''' </summary>
    Private _confirmado As Boolean = False

    ''' <summary>
    ''' Set to True when sql is empty or the query or grid setup throws, so the caller can check
    ''' whether the form loaded usable data.
    ''' </summary>
    Public Erros As Boolean

    Private Sub FormGrade_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Classe.Sessao = Sessao

        Dim descricao As String
        ' Builds "fantasia(empresa/filial)"; for empresa 1 and filial 2 this is the company's
        ' fantasia value followed by "(1/2)".
        descricao = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)

        tituloPrograma = ""
        Me.Text = tituloPrograma & " - " & descricao

        c1TDBGridGrade = Classe.CriaGrade(MeuEstilo)
        Me.painelGrade.Controls.Add(c1TDBGridGrade)
        ' Stays disabled until BeforeColEdit captures a row.
        Me.BtConfirmar.Enabled = False

        Dim concistencia As Boolean
        concistencia = TestaSql()

        If concistencia = False Then
            MessageBox.Show("O SQL da grade não foi montado")
            Erros = True
            Exit Sub
        End If

        MontaGrade()

    End Sub

    Private Function TestaSql() As Boolean

        Dim resultado As Boolean
        resultado = True

        ' Only checks that sql is non-empty; a malformed query is caught later by MontaGrade.
        If sql.Length = 0 Then
            resultado = False
        End If

        TestaSql = resultado

    End Function

    Private Sub MontaGrade()
        Dim cn As OracleConnection
        Dim da As OracleDataAdapter

        cn = Classe.ConexaoBanco

        Try
            ' On the first call ds has no "grade" table, so the lookup returns Nothing and the
            ' resulting exception is ignored. On later calls, clearing keeps Fill from appending
            ' the rows a second time.
            ds.Tables("grade").Clear()
        Catch
        End Try

        Try

            cn.Open()

            da = New OracleDataAdapter(sql, cn)
            da.Fill(ds, "grade")

            cn.Close()

            c1TDBGridGrade.SetDataBinding(ds, "grade")

            ' Columns are addressed by name, so the query must alias them "codigo" and
            ' "descricao"; otherwise the exception goes to the Catch below.
            c1TDBGridGrade.Columns("codigo").Caption = "Código"
            c1TDBGridGrade.Columns("descricao").Caption = "Descrição"

            Cols = c1TDBGridGrade.Splits(0).DisplayColumns
            c1TDBGridGrade.ExtendRightColumn = True

            Cols("codigo").Width = 80
            Cols("descricao").Width = 250

            ' "filial" is optional; when the query has no such column, the lookup throws and the
            ' error is ignored.
            Try
                c1TDBGridGrade.Columns("filial").Caption = "Filial"
                Cols("filial").Width = 60
            Catch
            End Try

            ' Far aligns the code column and its heading to the right.
            Cols("codigo").Style.HorizontalAlignment = AlignHorzEnum.Far
            Cols("codigo").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Far

            AddHandler c1TDBGridGrade.Click, AddressOf c1TDBGridGrade_Click
            AddHandler c1TDBGridGrade.BeforeColEdit, AddressOf c1TDBGridGrade_BeforeColEdit

        Catch ex As System.Exception
            cn.Close()
            cn.Dispose()
            MessageBox.Show(ex.ToString(), "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Erros = True
        Finally
            cn.Close()
            cn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Starting an edit on a cell is what selects a row. Column 0 is taken as the code and column 2
    ''' as the filial, by position. For a query returning codigo, descricao, filial, Count is 3, so
    ''' the filial is read as well.
    ''' </summary>
    Private Sub c1TDBGridGrade_BeforeColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColEditEventArgs)

        Try

            _codigoSelecionado = c1TDBGridGrade(c1TDBGridGrade.Row, 0).ToString
            If c1TDBGridGrade.Columns.Count > 2 Then
                _filialSelecionada = Convert.ToInt32(c1TDBGridGrade(c1TDBGridGrade.Row, 2))
            End If

            LblSelecao.Text = c1TDBGridGrade(c1TDBGridGrade.Row, 0).ToString & " - " & c1TDBGridGrade(c1TDBGridGrade.Row, 1).ToString
            LblSelecao.Visible = True
            Me.BtConfirmar.Enabled = True

        Catch

            _codigoSelecionado = ""
            LblSelecao.Text = ""
            LblSelecao.Visible = False
            Me.BtConfirmar.Enabled = False

        End Try

    End Sub

    Private Sub c1TDBGridGrade_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Closing by any route other than BtConfirmar clears the selected code. Resetting the flag
    ''' lets the same instance be shown again.
    ''' </summary>
    Private Sub FormGrade_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not _confirmado Then
            _codigoSelecionado = ""
        End If
        _confirmado = False
    End Sub

    Private Sub BtConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtConfirmar.Click
        ' The flag is set before Close so that FormClosing keeps _codigoSelecionado.
        _confirmado = True
        Me.Close()
        Exit Sub
    End Sub

    Private Sub BtCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCancelar.Click
        _codigoSelecionado = ""
        Me.Close()
        Exit Sub
    End Sub

End Class
