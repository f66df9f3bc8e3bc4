' Prints a fixed-layout request for a dismissed employee of the current company and branch. On
' load, the employee combo is filled with people who have a dismissal date and a termination
' record. Generating runs one query for the chosen employee, covering personal, employer, job and
' three monthly salary fields. It lays each value out as spaced characters, with padding and blank
' lines, in the TextoImpressao box. Printing wraps that text in the shared Reader, and PrintPage
' draws it line by line. Load must run first, because it sets the session, the company and branch
' codes, and the PrintPage handler.
Imports ClasseBelvebex
Imports ComboBelvebex
Imports SControle
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.OracleClient

Public Class FormSeguroDesemprego

    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private SControle As New SControle.SControle()
    Private _empresa As Integer
    Private _filial As Integer
    Dim tituloPrograma As String = ""

    ''' <summary>
    ''' State shared across the form's methods. ds keeps the "Requerimento" table between clicks.
    ''' Imprime creates Reader, and PrintPage then reads from it. The load handler attaches
    ''' PrintPage to DocumentToPrint.
    ''' </summary>
    Private adapterRelatorio As OracleDataAdapter
    Private Reader As StringReader
    Private ds As New DataSet()
    Private DocumentToPrint As New PrintDocument()

    Private ComboBelvebex As New ComboBelvebex.ComboBelvebex()

    Public Sub New()
        MyBase.New()

        'Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub FormSeguroDesemprego_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Classe.Sessao = BelvebexConecta.Default.Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial

        ' Builds the name shown in the window title as fantasia(empresa/filial). For example,
        ' company 1 and branch 2 give "Name(1/2)".
        Dim nome_empresa As String = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)

        tituloPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = tituloPrograma & " - " & nome_empresa

        Dim sql_cbempresa As String = "select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa, " & _
            " b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, " & _
            " sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " & BelvebexConecta.Default.CodigoUsuario

        sql_cbempresa = sql_cbempresa & " and b.empresa = " & _empresa

        sql_cbempresa = sql_cbempresa & " union all select '000000' codigo_empresa, 'Todas' nome_empresa from dual "
        sql_cbempresa = sql_cbempresa & " order by 2 "


        ' Inner joins with city, state, job and termination tables. An employee missing any of
        ' these rows, or without a dismissal date, is left out. matricula becomes the combo value
        ' and nome the text shown.
        Dim sql As String = " select a.matricula, a.nome " & _
        " from rhum_funcionario a, sist_cidade b, sist_estado c, sist_empresa d, rhum_Cargo e, rhum_rescisao f " & _
        " where a.cidade = b.codigo " & _
        " and b.estado = c.codigo " & _
        " and a.cargo = e.codigo " & _
        " and a.empresa = d.empresa " & _
        " and a.filial = d.filial " & _
        " and a.empresa = f.empresa " & _
        " and a.filial = f.filial " & _
        " and a.matricula = f.funcionario " & _
        " and trunc(a.data_demissao) is not null " & _
        " and a.empresa = " & _empresa & _
        " and a.filial = " & _filial

        Classe.PreencherC1Combo(cbMatricula, "matricula", "nome", sql)

        ' Starts with no employee chosen. BtGerar_Click exits until the selected value parses as a
        ' Long.
        cbMatricula.SelectedValue = ""

        ' Atribui o manipulador de eventos para PrintPage.
        AddHandler DocumentToPrint.PrintPage, AddressOf Me.DocumentToPrint_PrintPage

    End Sub

    ''' <summary>
    ''' Queries the chosen employee and writes the whole form layout into TextoImpressao. Radio
    ''' buttons and meses_campo21 supply the fields not taken from the database.
    ''' </summary>
    Private Sub BtGerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim quadro22 As String = ""
        Dim quadro23 As String = ""
        ' Five-space left margin placed before every printed line, so all fields move together
        ' horizontally.
        Dim RestanteAnterior As String = "".PadRight(5)

        ' The two yes/no boxes print as code 1 for yes and 2 for anything else.
        If RBQuadro22Sim.Checked = True Then
            quadro22 = "1"
        Else
            quadro22 = "2"
        End If

        If RBQuadro23Sim.Checked = True Then
            quadro23 = "1"
        Else
            quadro23 = "2"
        End If


        Dim contador As Integer

        Dim matricula As Long = 0
        ' An empty or non-numeric selection ends the click without querying or changing the text.
        If Not Long.TryParse(Convert.ToString(cbMatricula.SelectedValue), matricula) Then
            Exit Sub
        End If

        ' Text fields are cut to the widths the layout expects. A CEP of 8 characters such as
        ' 12345678 becomes "12345 678", while any other length takes characters 1-5 and 7-9, so
        ' "12345-678" also gives "12345 678". Salaries use the format 9999999d00 and then drop
        ' commas; when the session decimal character is a comma, 1500.5 turns into 150050 after
        ' leading spaces. Months come from sysdate: in March the last month is 03, while the
        ' previous two are the last days of 02 and 01. Those dates feed
        ' F_RHUM_SALARIO_BASE_NA_DATA, and the sum adds all three salaries with nulls as 0. rownum
        ' = 1 keeps a single row.
        Dim sql As String = "select substr(a.nome,1,40) nome, substr(a.mae,1,40) mae, substr(a.endereco||' - '||a.numero,1,40) endereco, " & _
        " substr(a.complemento,1,16) complemento, decode(length(a.cep),8,substr(a.cep,1,5)||' '||substr(a.cep,6,3),substr(a.cep,1,5)||' '||substr(a.cep,7,3)) cep, " & _
        " c.sigla, a.fone, a.pis, lpad(a.carteira_trabalho||a.serie_carteira||a.UF_CTPS,13,'0') carteira_trabalho, a.cpf, " & _
        " d.tipo_inscricao, d.cnpj, d.cnae, substr(e.cbo,1,4)||' '||substr(e.cbo,6,2) cbo, e.descricao desc_ocupacao, " & _
        " to_char(a.data_admissao,'DDMMYY') data_admissao, " & _
        " to_char(f.data_afastamento, 'DDMMYY') data_afastamento, decode(a.sexo,'M',1,'2') sexo, a.grau_instrucao, " & _
        " to_char(a.data_nascimento, 'DDMMYY') data_nascimento, a.horas_semanais, " & _
        " replace(to_char(nvl(a.salario_base,0), '9999999d00'),',','') ultimo_salario, " & _
        " to_char(sysdate,'MM') mes_ultimo, " & _
        " replace(to_char(nvl(F_RHUM_SALARIO_BASE_NA_DATA(a.empresa, a.filial, a.matricula, trunc(sysdate, 'month') -1),0), '9999999d00'),',','') penultimo_salario, " & _
        " to_char(trunc(sysdate, 'month') -1,'MM') mes_penultimo, " & _
        " replace(to_char(nvl(F_RHUM_SALARIO_BASE_NA_DATA(a.empresa, a.filial, a.matricula, trunc(trunc(sysdate, 'month') -1,'month') -1),0), '9999999d00'),',','') antepenultimo_salario, " & _
        " replace(to_char(nvl(a.salario_base,0) + " & _
        " nvl(F_RHUM_SALARIO_BASE_NA_DATA(a.empresa, a.filial, a.matricula, trunc(sysdate, 'month') -1),0) + " & _
        " nvl(F_RHUM_SALARIO_BASE_NA_DATA(a.empresa, a.filial, a.matricula, trunc(trunc(sysdate, 'month') -1,'month') -1),0), '9999999d00'),',','') soma_ultimos_salarios, " & _
        " to_char(trunc(trunc(sysdate, 'month') -1,'month') -1,'MM') mes_antepenultimo, " & _
        " lpad(a.banco,3,'0')||lpad(a.agencia,4,'0') banco_agencia, a.digito_agencia " & _
        " from rhum_funcionario a, sist_cidade b, sist_estado c, sist_empresa d, rhum_Cargo e, rhum_rescisao f " & _
        " where a.cidade = b.codigo " & _
        " and b.estado = c.codigo " & _
        " and a.cargo = e.codigo " & _
        " and a.empresa = d.empresa " & _
        " and a.filial = d.filial " & _
        " and a.empresa = f.empresa " & _
        " and a.filial = f.filial " & _
        " and a.matricula = f.funcionario " & _
        " and a.matricula = " & matricula & _
        " and a.empresa = " & _empresa & _
        " and a.filial = " & _filial & _
        " and rownum = 1"

        adapterRelatorio = SControle.SQL_CONSULTA(Classe.Sessao, sql)

        adapterRelatorio.Fill(ds, "Requerimento")

        'Loop para cada registro retornado no Banco de Dados
        For contador = 0 To ds.Tables("Requerimento").Rows.Count - 1

            ' Assigns rather than appends, so each row restarts the text with eight blank lines as
            ' the top margin. The following statement prints each value through SeparaCaracter,
            ' except desc_ocupacao. Its fixed space counts and runs of vbLf put each value in a
            ' column and row of the form.
            TextoImpressao.Text = "" & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf

            'Quadros 1 a 16
            TextoImpressao.Text = TextoImpressao.Text & RestanteAnterior & "".PadRight(1) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("nome").ToString()) & vbLf & vbLf & vbLf & _
                RestanteAnterior & "".PadRight(1) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("mae").ToString()) & vbLf & vbLf & _
                RestanteAnterior & "".PadRight(1) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("endereco").ToString()) & vbLf & vbLf & vbLf & vbLf & _
                RestanteAnterior & "".PadRight(1) + SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("complemento").ToString.PadRight(18)) + SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("cep").ToString()) & "".PadRight(4) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("sigla").ToString()) & "".PadRight(4) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("fone").ToString()) & vbLf & vbLf & vbLf & _
                RestanteAnterior & "".PadRight(1) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("pis").ToString()) & "".PadRight(8) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("carteira_Trabalho").ToString()) & "".PadRight(7) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("cpf").ToString()) & vbLf & vbLf & vbLf & vbLf & _
                RestanteAnterior & "".PadRight(11) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("tipo_inscricao").ToString()) & "".PadRight(4) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("cnpj").ToString()) & "".PadRight(6) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("cnae").ToString()) & vbLf & vbLf & vbLf & _
                RestanteAnterior & "".PadRight(1) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("cbo").ToString()) & "".PadRight(5) & ds.Tables("Requerimento").Rows(contador).Item("desc_ocupacao").ToString() & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & _
                RestanteAnterior & "".PadRight(1) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("data_admissao").ToString()) & "".PadRight(6) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("data_afastamento").ToString()) & "".PadRight(14) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("sexo").ToString()) & "".PadRight(10) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("grau_instrucao").ToString()) & "".PadRight(5) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("data_nascimento").ToString()) & "".PadRight(6) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("horas_semanais").ToString()) & vbLf & vbLf & vbLf & _
                RestanteAnterior & "".PadRight(1) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("mes_antepenultimo").ToString()) & "".PadRight(3) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("antepenultimo_salario").ToString()) & "".PadRight(4) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("mes_penultimo").ToString()) & "".PadRight(3) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("penultimo_salario").ToString()) & "".PadRight(4) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("mes_ultimo").ToString()) & "".PadRight(3) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("ultimo_salario").ToString()) & vbLf & vbLf & vbLf

            ' The salary sum begins the last data line, followed by a 10-space gap before the bank
            ' fields.
            TextoImpressao.Text = TextoImpressao.Text & RestanteAnterior & "".PadRight(1) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("soma_ultimos_salarios").ToString()) & "".PadRight(10)


            ' Without bank data, 18 spaces keep later fields aligned. The 7-character bank plus
            ' agency code spaced out takes 13 characters. Adding 2 spaces, a one-character digit
            ' and 2 more spaces also gives 18.
            If ds.Tables("Requerimento").Rows(contador).Item("banco_agencia").ToString().Length = 0 Then
                TextoImpressao.Text = TextoImpressao.Text & "".PadRight(18)
            Else
                TextoImpressao.Text = TextoImpressao.Text & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("banco_agencia").ToString()) & "".PadRight(2) & SeparaCaracter(ds.Tables("Requerimento").Rows(contador).Item("digito_agencia").ToString()) & "".PadRight(2)
            End If

            ' Puts the spaced month count from meses_campo21 at the end of the same line. The two
            ' yes/no codes then go on their own line, 19 and then 26 spaces in.
            TextoImpressao.Text = TextoImpressao.Text & "".PadRight(33) & SeparaCaracter(meses_campo21.Text) & vbLf & vbLf & vbLf & _
                                  RestanteAnterior & "".PadRight(19) & quadro22 & "".PadRight(26) & quadro23 & vbLf & vbLf & vbLf & vbLf


        Next contador

    End Sub

    ''' <summary>
    ''' Puts one space between consecutive characters, so "ABC" becomes "A B C". A string of n
    ''' characters returns 2n-1 characters, and an empty string returns an empty result. The
    ''' layout's padding counts depend on this width.
    ''' </summary>
    Private Function SeparaCaracter(ByVal campo As String) As String

        Dim resultado As String = ""
        Dim espacos As Integer = 1
        Dim contador As Integer = 1

        For contador = 1 To campo.Length

            If contador = 1 Then
                resultado = campo.Substring(contador - 1, 1)
            Else
                resultado = resultado & "".PadLeft(espacos) & campo.Substring(contador - 1, 1)
            End If

        Next contador

        Return resultado

    End Function

    Private Sub BtImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Chama o método Imprime.

        Imprime()

    End Sub

    ''' <summary>
    ''' Shows the print dialog bound to DocumentToPrint, and prints only when the user confirms with
    ''' OK.
    ''' </summary>
    Private Sub Imprime()

        ' Abre o quadro de diálogo do Windows apropriado e define a propriedade Document.
        Dim printDialog1 As New PrintDialog()
        printDialog1.Document = DocumentToPrint
        Dim Resultado As DialogResult = printDialog1.ShowDialog()
        If Resultado = DialogResult.OK Then
            DocumentToPrint.DocumentName = "RequerimentoSD"

            ' A new Reader on every print starts reading at the first line of the current text. It
            ' must exist before Print, because PrintPage reads from it.
            Reader = New StringReader(TextoImpressao.Text)

            DocumentToPrint.Print()

        End If
    End Sub

    ''' <summary>
    ''' Called once per page while the current Reader still has text. It draws lines in the text
    ''' box's font until the page is full or the text ends.
    ''' </summary>
    Private Sub DocumentToPrint_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        ' Declara variáveis usadas na impressão.
        Dim LinesPerPage As Single = 0
        ' Margins stay at 0, so drawing starts at the page origin. The line count, by contrast,
        ' comes from MarginBounds. A bounds height of 900 with a font height of 15 gives 60 lines
        ' per page.
        Dim YPosition As Single = 0
        Dim Count As Integer = 0
        Dim LeftMargin As Single = 0
        Dim TopMargin As Single = 0
        Dim Line As String = Nothing

        Dim objFont As Font = TextoImpressao.Font
        Dim objBrush As New SolidBrush(System.Drawing.Color.Black)

        ' Calcula o número de linhas por página usando os limites do tamanho da página.
        LinesPerPage = e.MarginBounds.Height / objFont.GetHeight(e.Graphics)

        ' Imprime cada linha do arquivo.
        Do While Count < LinesPerPage
            ' Nothing means the text is exhausted, so the loop stops before drawing.
            Line = Reader.ReadLine()
            If Line Is Nothing Then
                Exit Do
            End If
            YPosition = TopMargin + Count * objFont.GetHeight(e.Graphics)

            ' Imprime cada linha do arquivo
            e.Graphics.DrawString(Line, objFont, objBrush, LeftMargin, YPosition, New StringFormat())
            Count += 1
        Loop

        ' Se ainda houver linhas, imprime a próxima página.
        If Line IsNot Nothing Then
            ' A non-Nothing Line means the loop stopped because the page was full. The next
            ' PrintPage call then continues from the same Reader position.
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' Certifique-se de descartar o objeto criado.
        objBrush.Dispose()

    End Sub

End Class
