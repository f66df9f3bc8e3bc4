Imports System.Data.OracleClient


Imports C1.Win.C1List
Imports C1.Win.C1Input
Imports C1.Win.C1SuperTooltip
Imports C1.Win.C1Command

''' <summary>
''' Each configured parameter row becomes a label plus one input control on c1Painel, and the row's
''' Name later becomes the report parameter name; the form then starts rwrun60.exe with those values
''' on its command line.
''' </summary>
Public Class FormRelatorio

#Region " "
    ''' <summary>
    ''' Holds the form that Default returns. The first constructor call sets it when it is empty,
    ''' Default sets it when it has to create a form, and a form that Default created clears it when
    ''' it closes.
    ''' </summary>
    Private Shared defaultInstance As FormRelatorio

    ''' <summary>
    ''' Classe supplies the base folder (PathBelvebex), the style and colour lookups, the connection
    ''' used in Load, and the Sessao that the checkbox-list queries pass to SControle.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    ''' <summary>
    ''' SControle.SQL_CONSULTA returns the adapters that fill the checkbox lists, using
    ''' Classe.Sessao, which Load assigns before any field is built.
    ''' </summary>
    Public SControle As New SControle.SControle

    ''' <summary>
    ''' Running vertical position in pixels. Each field builder adds 24 before it places its label
    ''' and input, so the first field sits at y 54. A checkbox list adds 98 more after itself, and
    ''' MontaCampoGerarRelatorio uses the final value to size the form.
    ''' </summary>
    Dim UltimaAltura As Integer = 30

    Dim ds As New DataSet
    ''' <summary>
    ''' Replaced by the adapter that SControle.SQL_CONSULTA returns each time a checkbox list is
    ''' filled from a query, and disposed right after that fill.
    ''' </summary>
    Dim adapter As New OracleDataAdapter

    ''' <summary>
    ''' Shared scratch text. Each table method overwrites it, then passes it to PreencherC1Combo in
    ''' the same method, so its value only matters between those two steps. Load and
    ''' AlimentaMultiploTipoFornecedor declare a local SQL that hides this field.
    ''' </summary>
    Dim SQL As String = ""
    ''' <summary>
    ''' Report module path relative to Classe.PathBelvebex, read in Load. bt_gerar_Click uses it
    ''' when no field named PATH supplies a value.
    ''' </summary>
    Dim ProgramaExecutar As String = ""
    ''' <summary>
    ''' Picks the parameter rows in Load and names the export file, as in rel&lt;code&gt;.pdf, .rtf
    ''' or .html.
    ''' </summary>
    Dim codigoPrograma As Integer
    ''' <summary>
    ''' Used as the window caption and sent in double quotes as p_titulo_programa.
    ''' </summary>
    Dim descricaoPrograma As String = ""


    ''' <summary>
    ''' Each of these points to the most recently built control of its kind, because the builders
    ''' replace them for every field. After Load they hold only the last one, which is why
    ''' bt_gerar_Click reads values by walking c1Painel.Controls instead.
    ''' </summary>
    Private ObjetoData As C1.Win.C1Input.C1DateEdit
    Private ObjetoLabel As C1.Win.C1Input.C1Label
    Private ObjetoCombo As C1.Win.C1List.C1Combo
    Private MultiplaEscolha As C1.Win.C1List.C1List
    Private ObjetoTexto As System.Windows.Forms.TextBox
    Private bt_gerar As C1.Win.C1Input.C1Button

    ''' <summary>
    ''' Only the first form built while defaultInstance is empty becomes the default; later
    ''' instances leave it unchanged.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        If defaultInstance Is Nothing Then
            defaultInstance = Me
        End If
    End Sub

    ''' <summary>
    ''' Creates the form on first read, and only then subscribes defaultInstance_FormClosed, so
    ''' closing that form empties the slot and the next read builds a fresh one. A form that became
    ''' the default through New gets no such subscription here.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormRelatorio
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormRelatorio()
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' Clearing the slot means Default never hands out a form that has already closed and been
    ''' disposed.
    ''' </summary>
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' Builds a command line for rwrun60.exe from the panel and starts it. Controls are visited in
    ''' the order they were added: the fields in sequencia order, then the export combo, then the
    ''' button. Dates, text boxes, combos and checkbox lists each add a Name=value pair. Labels and
    ''' the button are none of those types, so they add nothing.
    ''' </summary>
    Private Sub bt_gerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim MeuArquivo As String = ""
        Dim MeuPath As String = ""
        Try

            ' Only the file name is given, so the system has to find rwrun60.exe; if it can't,
            ' Process.Start throws and the Catch below reports it.
            Dim arquivo As String = "rwrun60.exe"
            ' Collects the field pairs in panel order. The fixed header built in paramextra1 is
            ' put in front of it before the process starts.
            Dim parametros As String = ""
            Dim paramextra1 As String = ""

            ' Index-based walk over every panel control. The type checks below use exact type
            ' identity (Is GetType), so a subclass of these controls would not be read.
            For IndexControle As Integer = 0 To c1Painel.Controls.Count - 1

                If c1Painel.Controls(IndexControle).GetType Is GetType(C1.Win.C1Input.C1DateEdit) Then
                    ' A date goes out in single quotes with any apostrophes removed. The value is
                    ' the text as displayed in the current culture's short date pattern, for
                    ' example p_data_ini='<short date>' followed by a space.
                    parametros &= DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1Input.C1DateEdit).Name & "='" & DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1Input.C1DateEdit).Text.Replace("'", "") & "' "
                End If

                If c1Painel.Controls(IndexControle).GetType Is GetType(System.Windows.Forms.TextBox) Then
                    ' A text box goes out in double quotes, and double quotes typed by the user
                    ' are removed so they can't end the argument early. For example, a box named
                    ' p_obs holding ab"c adds p_obs="abc" .
                    parametros &= DirectCast(c1Painel.Controls.Item(IndexControle), System.Windows.Forms.TextBox).Name & "=" & Convert.ToChar(34) & DirectCast(c1Painel.Controls.Item(IndexControle), System.Windows.Forms.TextBox).Text.Replace(ControlChars.Quote, "") & Convert.ToChar(34) & " "
                End If

                If c1Painel.Controls(IndexControle).GetType Is GetType(C1.Win.C1List.C1Combo) Then

                    ' parametros do relatório  gerar um arquivo word, pdf ou html
                    If DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1Combo).Name = "p_exporta_relatorio" Then

                        ' If the combo has no selection, SelectedValue is Nothing and ToString
                        ' throws; the Catch then shows the error and no process starts. Value "0"
                        ' (Normal) matches none of these branches, so MeuArquivo stays empty and
                        ' no file options are added.
                        If DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1Combo).SelectedValue.ToString = "1" Then

                            ' The file goes under PathBelvebex in the Relatorios folder and is
                            ' named by program code; with codigoPrograma 218 the name is
                            ' rel218.pdf. Only the PDF branch also adds PRINTJOB=NO.
                            MeuArquivo = Classe.PathBelvebex & "Relatorios\rel" & codigoPrograma & ".pdf"
                            parametros &= " DESTYPE=FILE  DESFORMAT=PDF MODE=DEFAULT  PRINTJOB=NO DESNAME=" & MeuArquivo & " "

                        ElseIf DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1Combo).SelectedValue.ToString = "2" Then

                            ' Same layout as the PDF branch, with an .rtf extension and
                            ' DESFORMAT=RTF.
                            MeuArquivo = Classe.PathBelvebex & "Relatorios\rel" & codigoPrograma & ".rtf"
                            parametros &= " DESTYPE=FILE  DESFORMAT=RTF MODE=DEFAULT  DESNAME=" & MeuArquivo & " "

                        ElseIf DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1Combo).SelectedValue.ToString = "3" Then

                            ' Same layout again, with an .html extension and DESFORMAT=HTML.
                            MeuArquivo = Classe.PathBelvebex & "Relatorios\rel" & codigoPrograma & ".html"
                            parametros &= " DESTYPE=FILE  DESFORMAT=HTML MODE=DEFAULT  DESNAME=" & MeuArquivo & " "

                        End If

                    End If

                    ' The export combo is not named PATH, so it also reaches the Else branch and
                    ' sends p_exporta_relatorio='1' (or '0', '2', '3') as an ordinary parameter. A
                    ' combo named PATH in any letter case is not sent at all; its value replaces
                    ' the module path.
                    If DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1Combo).Name.ToString.ToUpper = "PATH" Then
                        ' Apostrophes are stripped because the value ends up inside module='...'
                        ' in paramextra1. ToString throws when PATH has no selection.
                        MeuPath = DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1Combo).SelectedValue.ToString.Replace("'", "")
                    Else
                        ' Convert.ToString turns Nothing into an empty string, so a combo with
                        ' nothing selected sends name=''. That happens, for example, when its
                        ' AlimentarCampo code matches no table method.
                        parametros &= DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1Combo).Name & "='" & Convert.ToString(DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1Combo).SelectedValue).Replace("'", "") & "' "
                    End If


                End If

                ' multiplos

                If c1Painel.Controls(IndexControle).GetType Is GetType(C1.Win.C1List.C1List) Then

                    ' Comma-separated values of the checked rows of this one list. It is reset for
                    ' each list.
                    Dim Valores As String = ""

                    ' Visits every row. GetSelected reports whether that row's checkbox is ticked,
                    ' because the lists use CheckBox selection mode.
                    For index As Integer = 0 To DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1List).ListCount - 1 Step 1

                        If DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1List).GetSelected(index) = True Then
                            ' Moving the current row makes SelectedValue read that row's value
                            ' member. As a side effect, the list's current row ends on the last
                            ' checked item.
                            DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1List).Row = index

                            ' The first value is written without a comma. For checked rows with
                            ' values 3, 7 and 12 this gives "3,7,12", sent as p_tipo="3,7,12" for
                            ' a list named p_tipo.
                            If Valores = "" Then
                                Valores &= DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1List).SelectedValue
                            Else
                                Valores &= "," & DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1List).SelectedValue
                            End If


                        End If

                    Next

                    ' A list with nothing checked is left off the command line entirely rather
                    ' than sent empty.
                    If Valores.Length >= 1 Then
                        parametros &= DirectCast(c1Painel.Controls.Item(IndexControle), C1.Win.C1List.C1List).Name & "=" & Convert.ToChar(34) & Valores.Replace(ControlChars.Quote, "") & Convert.ToChar(34) & " "
                    End If

                End If

            Next

            ' Appended after every field pair, including the export options, so it always ends the
            ' field part of the command line.
            parametros &= " PARAMFORM='NO'"

            ' MeuPath is empty when there is no PATH combo or its value is empty. The program path
            ' read from Belvebex.Default.PathPrograma in Load is used instead.
            If MeuPath.Length = 0 Then
                MeuPath = ProgramaExecutar

            End If


            ' Fixed header. The module path is PathBelvebex plus the relative path, and USERID
            ' comes from Belvebex.Default.StringConexao. The company, branch and user codes from
            ' BelvebexConecta.Default go unquoted, and the program title goes in double quotes.
            paramextra1 = " module='" & Classe.PathBelvebex & MeuPath & "' USERID='" & Belvebex.Default.StringConexao & "'  p_empresa=" & BelvebexConecta.Default.CodigoEmpresa & "  p_filial=" & BelvebexConecta.Default.CodigoFilial & "  p_login=" & BelvebexConecta.Default.CodigoUsuario & "  p_titulo_programa=" & Convert.ToChar(34) & descricaoPrograma & Convert.ToChar(34) & " "

            ' Prepending puts module and USERID first. The final shape is module='...'
            ' USERID='...' p_empresa=.. p_filial=.. p_login=.. p_titulo_programa="..." followed by
            ' the field pairs, the export options, p_exporta_relatorio='n' and PARAMFORM='NO'.
            parametros = paramextra1 & parametros

            ' Process.Start returns once the process has started and does not wait for it. The
            ' message below can therefore appear while the file is still being written, and the
            ' runner's own errors are not seen here.
            Process.Start(arquivo, parametros)

            ' Only the three export branches set MeuArquivo, so the Normal choice shows no
            ' message.
            If MeuArquivo.Length > 0 Then
                MessageBox.Show("Gerando o relatório " & MeuArquivo)
            End If


        Catch ex As Exception

            ' Any exception raised while reading the controls or starting the process ends up here
            ' and is shown with its full text. Nothing is retried.
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(FormRelatorio))

    ''' <summary>
    ''' Reads the program context, queries the configured parameters, and builds one label and input
    ''' per row in sequencia order. It then appends the export combo and the button. Classe.Sessao
    ''' has to be set before the builders run, because the checkbox lists query through SControle
    ''' with that session.
    ''' </summary>
    Private Sub FormRelatorio_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The user's MeuEstilo setting chooses the panel style here and every colour used by the
        ' builders below.
        c1Painel.VisualStyle = Classe.EstiloPainel(BelvebexConecta.Default.MeuEstilo)

        ' The path, title and code for the report all come from Belvebex.Default, so they have to
        ' be set there before this form loads.
        ProgramaExecutar = Belvebex.Default.PathPrograma
        Classe.Sessao = BelvebexConecta.Default.Sessao
        descricaoPrograma = Belvebex.Default.DescricaoPrograma
        Me.Text = descricaoPrograma

        ' Convert.ToInt16 only accepts -32768 to 32767; a code outside that range throws
        ' OverflowException. This line runs before the Try, so that exception is not caught in
        ' this method.
        codigoPrograma = Convert.ToInt16(Belvebex.Default.CodigoPrograma)

        ' The (+) outer join keeps parameter rows that have no matching sist_tabelas_relatorio
        ' row; their sql and valor_default come back null. The loop reads columns 0 to 4 by
        ' position, so the order of the select list must stay as written.
        Dim SQL As String = "SELECT a.parametro, a.descricao, a.tipo_campo, a.alimentar_campo, a.tamanho_campo,  b.sql, b.valor_default " & _
                                " from sist_programas_relatorio a, " & _
                                        "sist_tabelas_relatorio b " & _
                                        "where programa = " & codigoPrograma & " and a.alimentar_campo = b.codigo(+) " & _
                                        " order by a.sequencia"

        ' The connection and command come from Classe. They are disposed in the Finally block
        ' below, and also in the Catch block when a row fails.
        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        Dim Comando As OracleCommand = Classe.ConexaoComando(SQL)
        Comando.Connection = Conexao
        Comando.CommandType = CommandType.Text

        Try
            Conexao.Open()
            ' The reader obtained from Classe.DBReader is replaced at once by the one
            ' ExecuteReader returns.
            Dim objetoDataReader As OracleDataReader = Classe.DBReader

            objetoDataReader = Comando.ExecuteReader()
            ' Item("sql").ToString and Item("valor_default").ToString give an empty string for a
            ' null column. A row without a linked query therefore fails the length check in the
            ' builders and falls back to its AlimentarCampo code.
            While objetoDataReader.Read()

                ' Field type codes: 1 text, 2 combo, 3 date, 4 checkbox list. Any other code
                ' produces no control and so no parameter. GetString and GetDecimal throw on a
                ' null in the columns they read, which sends Load to the Catch block.
                If objetoDataReader.GetDecimal(2) = 1 Then
                    'Texto
                    MontaCampoTexto(objetoDataReader.GetString(0), objetoDataReader.GetString(1), objetoDataReader.GetInt32(4))

                ElseIf objetoDataReader.GetDecimal(2) = 2 Then
                    'Combo
                    MontaCampoCombo(objetoDataReader.GetString(0), objetoDataReader.GetString(1), objetoDataReader.GetDecimal(3), objetoDataReader.GetInt32(4), objetoDataReader.Item("sql").ToString, objetoDataReader.Item("valor_default").ToString)

                ElseIf objetoDataReader.GetDecimal(2) = 3 Then
                    'Data
                    MontaCampoData(objetoDataReader.GetString(0), objetoDataReader.GetString(1), objetoDataReader.GetDecimal(3), objetoDataReader.GetInt32(4))

                ElseIf objetoDataReader.GetDecimal(2) = 4 Then
                    ' multipla escolha
                    MontaCampoMultiplaEscolha(objetoDataReader.GetString(0), objetoDataReader.GetString(1), objetoDataReader.GetDecimal(3), objetoDataReader.GetInt32(4), objetoDataReader.Item("sql").ToString, objetoDataReader.Item("valor_default").ToString)

                End If

            End While

        Catch ex As Exception
            ' On failure the resources are released and the error is shown. Exit Sub still runs
            ' the Finally block, and it skips MontaCampoGerarRelatorio. Fields built before the
            ' failing row stay on screen, but the form then has no export combo and no button.
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            ' On success the connection is closed here as well; the reader is not used after the
            ' loop.
            Comando.Dispose()
            Conexao.Close()
            Conexao.Dispose()
        End Try


        ' Built after all configured fields, so the export combo is the last field on the panel
        ' and the button sits below everything. This call also sets the form height from the final
        ' UltimaAltura.
        MontaCampoGerarRelatorio()


        ' The background colour is applied after the panel's visual style has been set.
        c1Painel.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        Me.StartPosition = FormStartPosition.CenterScreen


    End Sub

    ''' <summary>
    ''' Text field: a label at x 15 and a TextBox at x 175 on the same row. Tamanho, from
    ''' tamanho_campo, is the width in pixels, and the height is fixed at 20. The box's Name is the
    ''' parameter name that bt_gerar_Click sends.
    ''' </summary>
    Private Sub MontaCampoTexto(ByVal Parametro As String, ByVal Descricao As String, ByVal Tamanho As Integer)

        ' The row advances before anything is placed, so this field's label and box share the new
        ' y.
        UltimaAltura += 24

        MontaLabelCampo(Parametro, Descricao)

        ObjetoTexto = New System.Windows.Forms.TextBox
        ' x 175 is the shared column for every input; labels stay to its left.
        ObjetoTexto.Location = New System.Drawing.Point(175, UltimaAltura)
        ObjetoTexto.Name = Parametro
        ' A tamanho_campo of 0 gives a zero-width box that can't be seen.
        ObjetoTexto.Size = New System.Drawing.Size(Tamanho, 20)
        ObjetoTexto.TabIndex = 26
        ObjetoTexto.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        ObjetoTexto.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo)
        ObjetoTexto.BorderStyle = BorderStyle.Fixed3D
        c1Painel.Controls.Add(ObjetoTexto)

    End Sub

    ''' <summary>
    ''' Places a label at x 15 on the current UltimaAltura, so callers must advance UltimaAltura
    ''' before calling it. The Lbl prefix keeps its Name apart from the input's Name. bt_gerar_Click
    ''' ignores it anyway, because C1Label is none of the types it reads.
    ''' </summary>
    Private Sub MontaLabelCampo(ByVal Parametro As String, ByVal Descricao As String)

        'creates the label
        ObjetoLabel = New C1.Win.C1Input.C1Label
        ' AutoSize lets the label grow past the 113 by 13 set below when a description is long.
        ObjetoLabel.AutoSize = True
        ObjetoLabel.VisualStyle = Classe.EstiloLabel(BelvebexConecta.Default.MeuEstilo)

        ObjetoLabel.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        ObjetoLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ObjetoLabel.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo)
        ObjetoLabel.TextDetached = True
        ObjetoLabel.Location = New System.Drawing.Point(15, UltimaAltura)
        ' For a parameter named p_data, this label is named Lblp_data.
        ObjetoLabel.Name = "Lbl" & Parametro
        ObjetoLabel.Size = New System.Drawing.Size(113, 13)
        ObjetoLabel.TabIndex = 35
        ObjetoLabel.Text = Descricao
        ObjetoLabel.BorderStyle = BorderStyle.None
        ObjetoLabel.UseFieldStyle = False

        c1Painel.Controls.Add(ObjetoLabel)

    End Sub

    ''' <summary>
    ''' Date field: the C1DateEdit is a fixed 118 pixels wide whatever Tamanho says. AlimentarCampo
    ''' picks its starting value, and codes other than 1 to 5 leave it empty, which is sent as
    ''' name=''.
    ''' </summary>
    Private Sub MontaCampoData(ByVal Parametro As String, ByVal Descricao As String, ByVal AlimentarCampo As Decimal, ByVal Tamanho As Integer)

        ' Same row step of 24 as the other field types.
        UltimaAltura += 24

        MontaLabelCampo(Parametro, Descricao)

        ObjetoData = New C1.Win.C1Input.C1DateEdit

        ObjetoData.AutoSize = False
        ObjetoData.VisualStyle = Classe.EstiloLabel(BelvebexConecta.Default.MeuEstilo)
        ObjetoData.VisualStyleBaseStyle = Classe.EstiloLabel(BelvebexConecta.Default.MeuEstilo)
        ObjetoData.BorderStyle = BorderStyle.FixedSingle
        ObjetoData.Calendar.DayNameLength = 2
        ObjetoData.Calendar.DayNamesFont = New System.Drawing.Font("Tahoma", 8.0!)
        ObjetoData.Calendar.Font = New System.Drawing.Font("Tahoma", 8.0!)
        ObjetoData.Calendar.TitleFont = New System.Drawing.Font("Tahoma", 8.0!)
        ' ShortDate formatting decides the text that bt_gerar_Click sends, in the current
        ' culture's short date pattern.
        ObjetoData.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        ObjetoData.Location = New System.Drawing.Point(175, UltimaAltura)
        ObjetoData.MouseClickPassThrough = True
        ObjetoData.Name = Parametro
        ObjetoData.ShowFocusRectangle = True
        ObjetoData.Size = New System.Drawing.Size(118, 21)
        ObjetoData.TabIndex = 40
        ObjetoData.Tag = Nothing
        ObjetoData.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)

        ObjetoData.Cursor = Cursors.Hand
        ObjetoData.ButtonCursor = Cursors.Hand

        ' add the date component to the tab panel object.
        c1Painel.Controls.Add(ObjetoData)

        Dim DataEnviada As Date

        ' Code 1 is the first day of the current month. On day 15 this is AddDays(-15 + 1), which
        ' is AddDays(-14) and lands on day 1. ToShortDateString drops the time part.
        If AlimentarCampo = 1 Then
            ObjetoData.Text = Date.Now.AddDays(-Date.Now.Day + 1).ToShortDateString

        ElseIf AlimentarCampo = 2 Then
            ' Code 2 is the last day of the current month. It starts from day 1, adds one month
            ' and steps back a day. For a 31-day month that gives day 31, and starting from day 1
            ' keeps this right for months of 28 to 31 days. Code 3 below is today.
            DataEnviada = Date.Now.AddDays(-Date.Now.Day + 1).AddMonths(1).AddDays(-1)
            ObjetoData.Text = DataEnviada.ToShortDateString

        ElseIf AlimentarCampo = 3 Then
            ObjetoData.Text = Date.Now.ToShortDateString

        ElseIf AlimentarCampo = 4 Then
            ' Code 4 is the first day of the current year. The text is parsed with the current
            ' culture, and "01/01/" reads the same with either day or month first.
            DataEnviada = Convert.ToDateTime("01/01/" & Date.Now.ToString("yyyy"))
            ObjetoData.Text = DataEnviada.ToShortDateString

        ElseIf AlimentarCampo = 5 Then
            ' Code 5 is the last day of the year. "31/12/" only parses in a culture that puts the
            ' day first. Elsewhere Convert.ToDateTime throws here, and the exception reaches the
            ' Catch in Load.
            DataEnviada = Convert.ToDateTime("31/12/" & Date.Now.ToString("yyyy"))
            ObjetoData.Text = DataEnviada.ToShortDateString
        End If

    End Sub

    ''' <summary>
    ''' Combo field whose width is Tamanho. A query from sist_tabelas_relatorio takes priority;
    ''' otherwise AlimentarCampo picks a built-in table method. Codes not listed below, such as 1 to
    ''' 5, 50 to 54, 58 and 59, leave the combo empty.
    ''' </summary>
    Private Sub MontaCampoCombo(ByVal Parametro As String, ByVal Descricao As String, ByVal AlimentarCampo As Decimal, ByVal Tamanho As Integer, ByVal sql As String, ByVal valor_default As String)

        UltimaAltura += 24

        MontaLabelCampo(Parametro, Descricao)

        ' Create the C1Combo object. 
        ObjetoCombo = New C1.Win.C1List.C1Combo

        ' Initialize the C1Combo object's properties.
        ObjetoCombo.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        ' AutoSize off keeps the height at the 21 pixels given in Size below.
        ObjetoCombo.AutoSize = False
        ObjetoCombo.Caption = ""
        ObjetoCombo.CaptionHeight = 14
        ObjetoCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        ObjetoCombo.ColumnCaptionHeight = 14
        ObjetoCombo.ColumnFooterHeight = 14
        ' DropdownCombo lets the user type as well as pick, and AutoCompletion below matches typed
        ' text to the items.
        ObjetoCombo.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownCombo
        ObjetoCombo.ContentHeight = 12
        ObjetoCombo.DeadAreaBackColor = System.Drawing.Color.Empty
        ObjetoCombo.EditorBackColor = System.Drawing.SystemColors.Window
        ObjetoCombo.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ObjetoCombo.EditorForeColor = System.Drawing.SystemColors.WindowText
        ObjetoCombo.EditorHeight = 12
        ObjetoCombo.ItemHeight = 15
        ObjetoCombo.MatchEntryTimeout = CType(2000, Long)
        ObjetoCombo.MaxDropDownItems = CType(15, Short)
        ObjetoCombo.MaxLength = 32767
        ObjetoCombo.MouseCursor = System.Windows.Forms.Cursors.Default
        ObjetoCombo.RowDivider.Color = System.Drawing.Color.DarkGray
        ObjetoCombo.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        ObjetoCombo.RowSubDividerColor = System.Drawing.Color.DarkGray
        ObjetoCombo.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue

        ObjetoCombo.Location = New System.Drawing.Point(175, UltimaAltura) 'y
        ObjetoCombo.Name = Parametro
        ' Only the closed width follows Tamanho. The drop-down is fixed at 400 pixels, so long
        ' descriptions still show.
        ObjetoCombo.Size = New System.Drawing.Size(Tamanho, 21)
        ObjetoCombo.TabIndex = 24
        ObjetoCombo.DropDownWidth = 400
        ObjetoCombo.AutoCompletion = True
        ObjetoCombo.ExtendRightColumn = True

        ' Add the C1Combo object to the form. 
        c1Painel.Controls.Add(ObjetoCombo)

        ' The ">5" test sends an empty query (a null column read as "") and very short strings to
        ' the AlimentarCampo codes; anything longer is run as the custom query.
        If sql.Length > 5 Then
            AlimentaTabelaAvulsa(ObjetoCombo, sql, valor_default)
        Else

            ' Each code calls one table method. The value each method preselects is what is sent
            ' when the user changes nothing.
            If AlimentarCampo = 6 Then
                AlimentaTabelaClientes(ObjetoCombo)

            ElseIf AlimentarCampo = 7 Then
                AlimentaTabelaRepresentante(ObjetoCombo)

            ElseIf AlimentarCampo = 8 Then
                AlimentaTabelaProdutos(ObjetoCombo)

            ElseIf AlimentarCampo = 9 Then
                AlimentaTabelaFiliais(ObjetoCombo)


            ElseIf AlimentarCampo = 10 Then
                AlimentaTabelaGrupoEconomico(ObjetoCombo)

            ElseIf AlimentarCampo = 11 Then
                AlimentaTabelaGrupoFilial(ObjetoCombo)

            ElseIf AlimentarCampo = 12 Then
                AlimentaTabelaFornecedores(ObjetoCombo)

            ElseIf AlimentarCampo = 13 Then
                AlimentaTabelaFuncionarios(ObjetoCombo)

            ElseIf AlimentarCampo = 14 Then
                AlimentaTabelaPlanoContasContabil(ObjetoCombo)

            ElseIf AlimentarCampo = 15 Then
                AlimentaTabelaPlanoContasCustos(ObjetoCombo)

            ElseIf AlimentarCampo = 16 Then
                AlimentaTabelaUsuarios(ObjetoCombo)

            ElseIf AlimentarCampo = 17 Then
                AlimentaTabelaContasBancaria(ObjetoCombo)

            ElseIf AlimentarCampo = 18 Then
                AlimentaTabelaTipoFaturamento(ObjetoCombo)


            ElseIf AlimentarCampo = 19 Then
                AlimentaTabelaBanco(ObjetoCombo)

            ElseIf AlimentarCampo = 20 Then
                AlimentaTabelaTipoMercado(ObjetoCombo)

            ElseIf AlimentarCampo = 21 Then
                AlimentaTabelaTipoFornecedor(ObjetoCombo)

            ElseIf AlimentarCampo = 22 Then
                AlimentaTabelaModalidade(ObjetoCombo)

            ElseIf AlimentarCampo = 23 Then
                AlimentaTabelaMoeda(ObjetoCombo)

            ElseIf AlimentarCampo = 24 Then
                AlimentaTabelaTipoBaixa(ObjetoCombo)

            ElseIf AlimentarCampo = 25 Then
                AlimentaTabelaTipoDataPagamento(ObjetoCombo)

            ElseIf AlimentarCampo = 26 Then
                AlimentaTabelaTipoTitulo(ObjetoCombo)

            ElseIf AlimentarCampo = 27 Then
                AlimentaTabelaCobranca(ObjetoCombo)

            ElseIf AlimentarCampo = 28 Then
                AlimentaTabelaSimNao(ObjetoCombo)


            ElseIf AlimentarCampo = 29 Then
                AlimentaTabelaOrdenar(ObjetoCombo)

            ElseIf AlimentarCampo = 30 Then
                AlimentaTabelaModuloSistema(ObjetoCombo)

            ElseIf AlimentarCampo = 31 Then
                AlimentaTabelaEstadoUF(ObjetoCombo)


            ElseIf AlimentarCampo = 32 Then
                AlimentaTabelaTipoNegocio(ObjetoCombo)

            ElseIf AlimentarCampo = 33 Then
                AlimentaTabelaCidade(ObjetoCombo)

            ElseIf AlimentarCampo = 34 Then
                AlimentaTabelaTipoProduto(ObjetoCombo)

            ElseIf AlimentarCampo = 35 Then
                AlimentaTabelaTipoPrograma(ObjetoCombo)

            ElseIf AlimentarCampo = 36 Then
                AlimentaTabelaTipoFornecedores(ObjetoCombo)

            ElseIf AlimentarCampo = 37 Then
                AlimentaTabelaTipoCliente(ObjetoCombo)


            ElseIf AlimentarCampo = 38 Then
                AlimentaTabelaGrupoProduto(ObjetoCombo)

            ElseIf AlimentarCampo = 39 Then
                AlimentaTabelaSubGrupoProduto(ObjetoCombo)

            ElseIf AlimentarCampo = 40 Then
                AlimentaTabelaTipoNota(ObjetoCombo)

            ElseIf AlimentarCampo = 41 Then
                AlimentaTabelaFamiliaProduto(ObjetoCombo)

            ElseIf AlimentarCampo = 42 Then
                AlimentaTabelaSituacaoPedido(ObjetoCombo)

            ElseIf AlimentarCampo = 43 Then
                AlimentaTabelaSituacaoLivreDebito(ObjetoCombo)

            ElseIf AlimentarCampo = 44 Then
                AlimentaTipoRelatorio218(ObjetoCombo)

            ElseIf AlimentarCampo = 45 Then
                AlimentaTipoSaidaNota(ObjetoCombo)

            ElseIf AlimentarCampo = 46 Then
                AlimentaOpcaoAtivoInativo(ObjetoCombo)

            ElseIf AlimentarCampo = 47 Then
                AlimentaOpcaoAnaliticoSintetico(ObjetoCombo)

            ElseIf AlimentarCampo = 48 Then
                AlimentaOpcaoSituacaoTitulo(ObjetoCombo)

            ElseIf AlimentarCampo = 49 Then
                AlimentaTabelaFormaPagamento(ObjetoCombo)

            ElseIf AlimentarCampo = 55 Then
                AlimentaTabelaGrupoEmpresa(ObjetoCombo)

            ElseIf AlimentarCampo = 56 Then
                AlimentaTabelaTipoDataEmissao(ObjetoCombo)

            ElseIf AlimentarCampo = 57 Then
                AlimentaTabelaTipoEstoque(ObjetoCombo)


            ElseIf AlimentarCampo = 60 Then
                AlimentaTabelaTipoFuncionario(ObjetoCombo)

            ElseIf AlimentarCampo = 61 Then
                AlimentaTabelaSituacaoFuncionario(ObjetoCombo)

            ElseIf AlimentarCampo = 104 Then
                AlimentaTabelaEngeMaquina(ObjetoCombo)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Checkbox list field 120 pixels tall. It is filled from a custom query via
    ''' AlimentaMultiploAvulso, or from a built-in table through a temporary combo, except codes 21
    ''' and 36, which bind the list directly. Code 104 has no branch here, unlike the combo builder.
    ''' bt_gerar_Click joins the checked values with commas.
    ''' </summary>
    Private Sub MontaCampoMultiplaEscolha(ByVal Parametro As String, ByVal Descricao As String, ByVal AlimentarCampo As Decimal, ByVal Tamanho As Integer, ByVal sql As String, ByVal valor_default As String)

        UltimaAltura += 24

        MontaLabelCampo(Parametro, Descricao)
        ' A new C1List for every field. The shared MultiplaEscolha field just points at the latest
        ' one.
        MultiplaEscolha = New C1.Win.C1List.C1List

        ' Semicolon item separator, the same one the combos use.
        MultiplaEscolha.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)

        MultiplaEscolha.Caption = ""
        MultiplaEscolha.CaptionHeight = 17
        MultiplaEscolha.ColumnCaptionHeight = 17
        MultiplaEscolha.ColumnFooterHeight = 17
        MultiplaEscolha.ColumnHeaders = False
        MultiplaEscolha.DeadAreaBackColor = System.Drawing.SystemColors.ControlDark
        MultiplaEscolha.ExtendRightColumn = True
        MultiplaEscolha.ItemHeight = 15
        MultiplaEscolha.Location = New System.Drawing.Point(175, UltimaAltura)
        MultiplaEscolha.MatchEntryTimeout = CType(2000, Long)
        MultiplaEscolha.Name = Parametro
        MultiplaEscolha.RowDivider.Color = System.Drawing.Color.DarkGray
        MultiplaEscolha.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        MultiplaEscolha.RowSubDividerColor = System.Drawing.Color.DarkGray
        ' CheckBox mode is what makes GetSelected in bt_gerar_Click mean "ticked".
        MultiplaEscolha.SelectionMode = C1.Win.C1List.SelectionModeEnum.CheckBox
        ' Tamanho sets the width, and the height is fixed at 120. The extra step below depends on
        ' that 120.
        MultiplaEscolha.Size = New System.Drawing.Size(Tamanho, 120)
        MultiplaEscolha.TabIndex = 24
        MultiplaEscolha.Text = "c1List1"
        MultiplaEscolha.Cursor = Cursors.Hand

        ' Keeps the next row clear of the list. A list at y 78 reaches 198, UltimaAltura becomes
        ' 176, and the next field goes at 176 + 24 = 200.
        UltimaAltura += 98

        c1Painel.Controls.Add(MultiplaEscolha)

        ' A custom query has to return columns named codigo and descricao. The first of them is
        ' hidden in AlimentaMultiploAvulso.
        If sql.Length > 5 Then
            AlimentaMultiploAvulso(sql, MultiplaEscolha)
        Else
            ' The feeds below fill a combo of this field's own, not the previous field's, and the
            ' checkbox list takes its rows.
            ObjetoCombo = New C1.Win.C1List.C1Combo

            ' The temporary combo is never added to c1Painel, so bt_gerar_Click never sends it. It
            ' only serves to borrow DataSource, ValueMember and DisplayMember, and it replaces the
            ' ObjetoCombo field.
            If AlimentarCampo = 6 Then
                AlimentaTabelaClientes(ObjetoCombo)

            ElseIf AlimentarCampo = 7 Then
                AlimentaTabelaRepresentante(ObjetoCombo)

            ElseIf AlimentarCampo = 8 Then
                AlimentaTabelaProdutos(ObjetoCombo)

            ElseIf AlimentarCampo = 9 Then
                AlimentaTabelaFiliais(ObjetoCombo)


            ElseIf AlimentarCampo = 10 Then
                AlimentaTabelaGrupoEconomico(ObjetoCombo)

            ElseIf AlimentarCampo = 11 Then
                AlimentaTabelaGrupoFilial(ObjetoCombo)

            ElseIf AlimentarCampo = 12 Then
                AlimentaTabelaFornecedores(ObjetoCombo)

            ElseIf AlimentarCampo = 13 Then
                AlimentaTabelaFuncionarios(ObjetoCombo)

            ElseIf AlimentarCampo = 14 Then
                AlimentaTabelaPlanoContasContabil(ObjetoCombo)

            ElseIf AlimentarCampo = 15 Then
                AlimentaTabelaPlanoContasCustos(ObjetoCombo)

            ElseIf AlimentarCampo = 16 Then
                AlimentaTabelaUsuarios(ObjetoCombo)

            ElseIf AlimentarCampo = 17 Then
                AlimentaTabelaContasBancaria(ObjetoCombo)

            ElseIf AlimentarCampo = 18 Then
                AlimentaTabelaTipoFaturamento(ObjetoCombo)


            ElseIf AlimentarCampo = 19 Then
                AlimentaTabelaBanco(ObjetoCombo)

            ElseIf AlimentarCampo = 20 Then
                AlimentaTabelaTipoMercado(ObjetoCombo)

            ElseIf AlimentarCampo = 21 Then
                AlimentaMultiploTipoFornecedor(MultiplaEscolha)

            ElseIf AlimentarCampo = 22 Then
                AlimentaTabelaModalidade(ObjetoCombo)

            ElseIf AlimentarCampo = 23 Then
                AlimentaTabelaMoeda(ObjetoCombo)

            ElseIf AlimentarCampo = 24 Then
                AlimentaTabelaTipoBaixa(ObjetoCombo)

            ElseIf AlimentarCampo = 25 Then
                AlimentaTabelaTipoDataPagamento(ObjetoCombo)

            ElseIf AlimentarCampo = 26 Then
                AlimentaTabelaTipoTitulo(ObjetoCombo)

            ElseIf AlimentarCampo = 27 Then
                AlimentaTabelaCobranca(ObjetoCombo)

            ElseIf AlimentarCampo = 28 Then
                AlimentaTabelaSimNao(ObjetoCombo)


            ElseIf AlimentarCampo = 29 Then
                AlimentaTabelaOrdenar(ObjetoCombo)

            ElseIf AlimentarCampo = 30 Then
                AlimentaTabelaModuloSistema(ObjetoCombo)

            ElseIf AlimentarCampo = 31 Then
                AlimentaTabelaEstadoUF(ObjetoCombo)


            ElseIf AlimentarCampo = 32 Then
                AlimentaTabelaTipoNegocio(ObjetoCombo)

            ElseIf AlimentarCampo = 33 Then
                AlimentaTabelaCidade(ObjetoCombo)

            ElseIf AlimentarCampo = 34 Then
                AlimentaTabelaTipoProduto(ObjetoCombo)

            ElseIf AlimentarCampo = 35 Then
                AlimentaTabelaTipoPrograma(ObjetoCombo)

            ElseIf AlimentarCampo = 36 Then
                AlimentaMultiploTipoFornecedor(MultiplaEscolha)


            ElseIf AlimentarCampo = 37 Then
                AlimentaTabelaTipoCliente(ObjetoCombo)


            ElseIf AlimentarCampo = 38 Then
                AlimentaTabelaGrupoProduto(ObjetoCombo)

            ElseIf AlimentarCampo = 39 Then
                AlimentaTabelaSubGrupoProduto(ObjetoCombo)

            ElseIf AlimentarCampo = 40 Then
                AlimentaTabelaTipoNota(ObjetoCombo)

            ElseIf AlimentarCampo = 41 Then
                AlimentaTabelaFamiliaProduto(ObjetoCombo)

            ElseIf AlimentarCampo = 42 Then
                AlimentaTabelaSituacaoPedido(ObjetoCombo)

            ElseIf AlimentarCampo = 43 Then
                AlimentaTabelaSituacaoLivreDebito(ObjetoCombo)

            ElseIf AlimentarCampo = 44 Then
                AlimentaTipoRelatorio218(ObjetoCombo)

            ElseIf AlimentarCampo = 45 Then
                AlimentaTipoSaidaNota(ObjetoCombo)

            ElseIf AlimentarCampo = 46 Then
                AlimentaOpcaoAtivoInativo(ObjetoCombo)

            ElseIf AlimentarCampo = 47 Then
                AlimentaOpcaoAnaliticoSintetico(ObjetoCombo)

            ElseIf AlimentarCampo = 48 Then
                AlimentaOpcaoSituacaoTitulo(ObjetoCombo)

            ElseIf AlimentarCampo = 49 Then
                AlimentaTabelaFormaPagamento(ObjetoCombo)

            ElseIf AlimentarCampo = 55 Then
                AlimentaTabelaGrupoEmpresa(ObjetoCombo)

            ElseIf AlimentarCampo = 56 Then
                AlimentaTabelaTipoDataEmissao(ObjetoCombo)

            ElseIf AlimentarCampo = 57 Then
                AlimentaTabelaTipoEstoque(ObjetoCombo)


            ElseIf AlimentarCampo = 60 Then
                AlimentaTabelaTipoFuncionario(ObjetoCombo)

            ElseIf AlimentarCampo = 61 Then
                AlimentaTabelaSituacaoFuncionario(ObjetoCombo)

            End If

            ' DataSource is still Nothing when the code had no branch or filled the list itself.
            ' In that case the list stays empty or keeps its own binding.
            If ObjetoCombo.DataSource IsNot Nothing Then
                MultiplaEscolha.DataSource = ObjetoCombo.DataSource
                MultiplaEscolha.ValueMember = ObjetoCombo.ValueMember
                MultiplaEscolha.DisplayMember = ObjetoCombo.DisplayMember
                ' Hides the first display column, the value column, since every table query
                ' selects the code first. Only the descriptions stay visible next to the
                ' checkboxes.
                MultiplaEscolha.Splits(0).DisplayColumns(0).Visible = False
            End If

        End If

    End Sub

#Region "Tabelas"

    ''' <summary>
    ''' The custom query must return columns codigo and descricao, because those names are what
    ''' PreencherC1Combo is told to bind.
    ''' </summary>
    Private Sub AlimentaTabelaAvulsa(ByVal Combo As C1.Win.C1List.C1Combo, ByVal sql As String, ByVal valorDefault As String)

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", sql)
        ' valor_default comes from sist_tabelas_relatorio and is an empty string when that column
        ' is null.
        Combo.SelectedValue = valorDefault

    End Sub

    Private Sub AlimentaTabelaClientes(ByVal Combo As C1.Win.C1List.C1Combo)

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQLCliente)
        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' Writes the shared SQL field as a side effect, then returns the same text.
    ''' </summary>
    Private Function SQLCliente() As String
        SQL = " select codigo, nome||' ('||codigo||')' nome from v_coml_cliente  " & _
                " where baixa is null " & _
                " union all " & _
                " select -1 Codigo, 'Todos' Nome from dual " & _
                " order by 2"
        Return SQL
    End Function

    ''' <summary>
    ''' Only active products of the current company. The sentinel is the text '-1' rather than a
    ''' number.
    ''' </summary>
    Private Sub AlimentaTabelaProdutos(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select codigo, descricao||' ('||codigo||')' descricao from enge_produto_mestre " & _
                " where data_inativo is null " & _
                " and empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                " union all " & _
                " select '-1' codigo, 'Todos' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaFornecedores(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select codigo, nome||' ('||codigo||')' nome from v_cpag_fornecedor " & _
                " where baixa is null " & _
                " union all " & _
                " select -1 Codigo, 'Todos' Nome from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' Employees of the current company and branch who have no dismissal date. The value column is
    ''' matricula, so that is what the report receives.
    ''' </summary>
    Private Sub AlimentaTabelaFuncionarios(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select matricula, nome from rhum_funcionario " & _
                " where data_demissao is null " & _
                " and empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                " and filial = " & BelvebexConecta.Default.CodigoFilial & _
                " union all " & _
                " select -1 matricula, 'Todos' Nome from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "matricula", "nome", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaPlanoContasContabil(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select codigo, titulo||' ('||codigo||')' titulo from cont_plano_contas " & _
                " where empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                " union all " & _
                " select -1 codigo, 'Todos' titulo from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "titulo", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' Same shape as the accounting chart, read from cust_plano_contas.
    ''' </summary>
    Private Sub AlimentaTabelaPlanoContasCustos(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select codigo, titulo||' ('||codigo||')' titulo from cust_plano_contas " & _
                " where empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                " union all " & _
                " select -1 codigo, 'Todos' titulo from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "titulo", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' Active users. decode shows the login when nome_usuario is null.
    ''' </summary>
    Private Sub AlimentaTabelaUsuarios(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select codigo, decode(nome_usuario, null, login, nome_usuario) nome_usuario from sist_usuario " & _
                " where data_inativo is null " & _
                " union all " & _
                " select -1 codigo, 'Todos' Nome_usuario from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome_usuario", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaContasBancaria(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select codigo, nome from cont_conta_banco " & _
                " where data_inativo is null " & _
                " union all " & _
                " select -1 codigo, 'Todos' nome from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaBanco(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select codigo, descricao from cont_banco " & _
                " union all " & _
                " select -1 codigo, 'Todos' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaSimNao(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select 'S' codigo, 'Sim' descricao from dual " & _
                "union all " & _
                " select 'N' codigo, 'Não' descricao from dual " & _
                "union all " & _
                " select '-1' codigo, 'Todos' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' No "all" row here. '2' (Descrição) is preselected, and sorting by text gives Código,
    ''' Descrição.
    ''' </summary>
    Private Sub AlimentaTabelaOrdenar(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select '1' codigo, 'Código' descricao from dual " & _
                "union all " & _
                " select '2' codigo, 'Descrição' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)

        ' Code "2" is the preselected sort order.
        Combo.SelectedValue = "2"

    End Sub

    ''' <summary>
    ''' 'T' means both markets and is the preselected value.
    ''' </summary>
    Private Sub AlimentaTabelaTipoMercado(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select 'I' codigo, 'Interno' descricao from dual " & _
                "union all " & _
                " select 'E' codigo, 'Externo' descricao from dual " & _
                "union all " & _
                " select 'T' codigo, 'Todos' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)

        Combo.SelectedValue = "T"

    End Sub

    ''' <summary>
    ''' The value column is named tipo, not codigo. 'A' (Ambas) covers both kinds and is
    ''' preselected.
    ''' </summary>
    Private Sub AlimentaTabelaTipoFaturamento(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select 'S' tipo, 'Faturamento' descricao from dual " & _
                "union all " & _
                " select 'N' tipo, 'Não faturamento' descricao from dual " & _
                "union all " & _
                " select 'A' tipo, 'Ambas' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "tipo", "descricao", SQL)

        Combo.SelectedValue = "A"

    End Sub

    ''' <summary>
    ''' Uses 0 with DESCONSIDERAR as its sentinel instead of -1, preselected, and lists only the
    ''' current company's branch groups.
    ''' </summary>
    Private Sub AlimentaTabelaGrupoFilial(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 0 codigo, 'DESCONSIDERAR' descricao from dual" & _
                " union all " & _
                " select codigo, descricao from sist_grupo_filial " & _
                " where empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                " order by 2 "

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)

        Combo.SelectedValue = "0"

    End Sub

    ''' <summary>
    ''' The same 0 DESCONSIDERAR sentinel, with no company filter.
    ''' </summary>
    Private Sub AlimentaTabelaGrupoEmpresa(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 0 codigo, 'DESCONSIDERAR' descricao from dual" & _
                " union all " & _
                " select codigo, descricao from sist_grupo_empresa " & _
                " order by 2 "

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)

        Combo.SelectedValue = "0"

    End Sub

    Private Sub AlimentaTabelaGrupoEconomico(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo ,'TODOS' nome from dual" & _
                " union all " & _
                " select codigo, Initcap(descricao) nome from sist_grupo_economico " & _
                " order by 2 "

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaRepresentante(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select codigo, nome from v_coml_repres " & _
                                " where baixa is null " & _
                                " union all " & _
                                " select -1 codigo,'TODOS' nome from dual " & _
                                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' Only the branches linked to the current user in the current company through
    ''' sist_empresa_usuario. They are shown as "fantasia (empresa/filial )" and keyed by filial,
    ''' with TODAS -1.
    ''' </summary>
    Private Sub AlimentaTabelaFiliais(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select b.filial, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, sist_empresa b where a.empresa = b.empresa and a.filial = b.filial " & _
                                " and a.usuario = " & BelvebexConecta.Default.CodigoUsuario & " and a.empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                                " union all " & _
                                " select -1  filial,'TODAS' nome_empresa from dual " & _
                                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "filial", "nome_empresa", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaTipoFornecedor(ByVal Combo As C1.Win.C1List.C1Combo)

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQLTipoFornecedor)

        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' Queries through SControle.SQL_CONSULTA with Classe.Sessao rather than PreencherC1Combo, then
    ''' binds the list to a DataTable using codigo as value and descricao as display.
    ''' </summary>
    Private Sub AlimentaMultiploTipoFornecedor(ByVal Multiplo As C1.Win.C1List.C1List)

        Dim SQL As String = "select codigo, descricao " &
                                " from cpag_tipo_fornecedor " &
                                " order by 2 "

        ' Replaces the shared adapter field. The adapter is disposed once the table has been
        ' filled.
        adapter = SControle.SQL_CONSULTA(Classe.Sessao, SQL)
        Dim tabela As New DataTable("cpag_tipo_fornecedor")
        adapter.Fill(tabela)

        Multiplo.DataSource = tabela
        Multiplo.ValueMember = "codigo"
        Multiplo.DisplayMember = "descricao"

        ' Hides the code column, leaving only descriptions beside the checkboxes.
        Multiplo.Splits(0).DisplayColumns(0).Visible = False

        adapter.Dispose()

    End Sub

    ''' <summary>
    ''' Runs a configured query for a checkbox list. Only the query is used, so no row starts
    ''' ticked.
    ''' </summary>
    Private Sub AlimentaMultiploAvulso(ByVal sql As String, ByVal Multiplo As C1.Win.C1List.C1List)

        ' Depends on Classe.Sessao having been set in Load before the fields were built.
        adapter = SControle.SQL_CONSULTA(Classe.Sessao, sql)
        Dim tabela As New DataTable("tabela_multiplo")
        adapter.Fill(tabela)

        Multiplo.DataSource = tabela
        Multiplo.ValueMember = "codigo"
        Multiplo.DisplayMember = "descricao"

        Multiplo.Splits(0).DisplayColumns(0).Visible = False

        adapter.Dispose()

    End Sub

    Private Function SQLTipoFornecedor() As String

        SQL = "select codigo, descricao " & _
                " from cpag_tipo_fornecedor " & _
                " union all " & _
                " select -1 codigo, 'TODOS' descricao from dual " & _
                " order by 2 "

        Return SQL

    End Function

    ''' <summary>
    ''' Supplier modalities with TODAS -1 preselected.
    ''' </summary>
    Private Sub AlimentaTabelaModalidade(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select codigo, descricao " & _
                " from cpag_modalidade_fornecedor " & _
                " union all " & _
                " select -1 codigo, 'TODAS' descricao from dual " & _
                " order by 2 "

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' Two sentinels, -1 Todas and -2 Estrangeiras, sorted by text among the currency symbols; -1
    ''' is preselected.
    ''' </summary>
    Private Sub AlimentaTabelaMoeda(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todas' sigla from dual " & _
                " union all " & _
                " select -2 codigo, 'Estrangeiras' sigla from dual " & _
                " union all " & _
                " select codigo, sigla from sist_moeda " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "sigla", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaTipoBaixa(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todos' descricao from dual " & _
                " union all " & _
                " select codigo, descricao from crec_tipo_baixa " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' No "all" option here. P (Pagamento) is preselected, and V and C choose other date columns.
    ''' </summary>
    Private Sub AlimentaTabelaTipoDataPagamento(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 'P' codigo, 'Pagamento' descricao from dual " & _
                " union all " & _
                " select 'V' codigo, 'Vencimento' descricao from dual " & _
                " union all " & _
                " select 'C' codigo, 'Cadastro' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "P"

    End Sub

    ''' <summary>
    ''' Same pattern as the payment-date list, with E (Emissão) preselected.
    ''' </summary>
    Private Sub AlimentaTabelaTipoDataEmissao(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 'E' codigo, 'Emissão' descricao from dual " &
                " union all " &
                " select 'V' codigo, 'Vencimento' descricao from dual " &
                " union all " &
                " select 'C' codigo, 'Cadastro' descricao from dual " &
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "E"

    End Sub


    Private Sub AlimentaTabelaTipoTitulo(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select codigo, nome from cpag_titulo_tipo " & _
                " union all " & _
                " select -1 codigo, 'Todos' nome from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)
        Combo.SelectedValue = "-1"

    End Sub


    ''' <summary>
    ''' Collection types with Todas -1 preselected.
    ''' </summary>
    Private Sub AlimentaTabelaCobranca(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todas' nome from dual " & _
                " union all " & _
                " select codigo, nome from crec_cobranca " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)
        Combo.SelectedValue = "-1"

    End Sub


    Private Sub AlimentaTabelaModuloSistema(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todos' descricao from dual " & _
                " union all " & _
                " select codigo, descricao from sist_modulos_05 " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' States are keyed by sigla, so the sentinel is the text '-1'.
    ''' </summary>
    Private Sub AlimentaTabelaEstadoUF(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select '-1' sigla, 'Todos' descricao from dual " & _
                " union all " & _
                " select sigla, descricao from sist_estado " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "sigla", "descricao", SQL)
        Combo.SelectedValue = "-1"

    End Sub


    Private Sub AlimentaTabelaTipoNegocio(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todos' descricao from dual " & _
                " union all " & _
                " select codigo, descricao from sist_tipo_negocio " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaCidade(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todos' descricao from dual " & _
                " union all " & _
                " select codigo, descricao from sist_cidade " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' Fixed product kinds A, V and S, plus T for all, which is preselected.
    ''' </summary>
    Private Sub AlimentaTabelaTipoProduto(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 'A' codigo, 'Almoxarifado' descricao from dual" & _
                " union all" & _
                " select 'V' codigo, 'Venda' descricao from dual" & _
                " union all" & _
                " select 'S' codigo, 'Serviço' descricao from dual" & _
                " union all" & _
                " select 'T' codigo, 'Todos' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "T"

    End Sub

    ''' <summary>
    ''' Fixed program types 1 to 5 plus -1 for all, none of them read from a table.
    ''' </summary>
    Private Sub AlimentaTabelaTipoPrograma(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 1 codigo, 'Oracle Forms' descricao from dual" & _
                                    " union all" & _
                                    " select 2 codigo, 'Oracle Reports' descricao from dual" & _
                                    " union all" & _
                                    " select 3 codigo, 'Dotnet' descricao from dual" & _
                                    " union all" & _
                                    " select 4 codigo, 'Executável externo' descricao from dual" & _
                                    " union all" & _
                                    " select 5 codigo, 'Reports com parâmetros dotnet' descricao from dual" & _
                                    " union all" & _
                                    " select -1 codigo, 'Todos' descricao from dual " & _
                                    " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaTipoFornecedores(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todos' descricao from dual " & _
                " union all " & _
                " select codigo, descricao from cpag_tipo_fornecedor " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaTipoCliente(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todos' descricao from dual " & _
                " union all " & _
                " select codigo, descricao from coml_tipo_cliente " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"

    End Sub


    ''' <summary>
    ''' Product groups of the current company only, with the text sentinel '-1'.
    ''' </summary>
    Private Sub AlimentaTabelaGrupoProduto(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select '-1' codigo, 'Todos' nome from dual " & _
                " union all " & _
                " select codigo, nome from admm_grupo " & _
                " where empresa = " & BelvebexConecta.Default.CodigoEmpresa & " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)

        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' The value is the sub_grupo code and the display is "group-subgroup". The two tables are
    ''' joined on company and group, and only the current company is included.
    ''' </summary>
    Private Sub AlimentaTabelaSubGrupoProduto(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select '-1' codigo, 'Todos' nome from dual " & _
                " union all " & _
                " select a.sub_grupo codigo, b.nome||'-'||a.nome nome from admm_sub_grupo a, admm_grupo b where a.empresa = " & BelvebexConecta.Default.CodigoEmpresa & " and a.empresa = b.empresa and a.grupo = b.codigo  order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaFamiliaProduto(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todos' nome from dual " & _
                    " union all " & _
                    "  select codigo, nome " & _
                    "  from admm_familia_produto " & _
                    " where empresa = " & BelvebexConecta.Default.CodigoEmpresa & " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaTabelaTipoNota(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todos' nome from dual " & _
                    " union all " & _
                    "  select codigo, nome " & _
                    "  from fisc_nota_tipo " & _
                    " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' Fixed order states 0, 1 and 2 plus -1 for all.
    ''' </summary>
    Private Sub AlimentaTabelaSituacaoPedido(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todos' nome from dual " & _
                " union all " & _
                " select 0 codigo, 'Normal' nome from dual " & _
                " union all " & _
                " select 1 codigo, 'Cancelado' nome from dual " & _
                " union all " & _
                " select 2 codigo, 'Encerrado' nome from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' No "all" option; N is preselected.
    ''' </summary>
    Private Sub AlimentaTabelaSituacaoLivreDebito(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 'S' codigo, 'Somente faturamento livre de débito' nome from dual " & _
                " union all " & _
                " select 'N' codigo, 'Sem faturamento livre de débito' nome from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)
        Combo.SelectedValue = "N"

    End Sub

    ''' <summary>
    ''' Two fixed options; S is preselected.
    ''' </summary>
    Private Sub AlimentaTipoRelatorio218(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 'S' codigo, 'Sintético por representante' nome from dual " & _
                " UNION ALL " & _
                " select 'A' codigo, 'Acumulado por cliente' nome from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)
        Combo.SelectedValue = "S"

    End Sub

    Private Sub AlimentaTipoSaidaNota(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select codigo, descricao " & _
                " from coml_tipo_saida " & _
                " where empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                " union all " & _
                " select -1 codigo,'TODOS' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    Private Sub AlimentaOpcaoAtivoInativo(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 'A' codigo, 'Ativos' descricao from dual" & _
                " union all" & _
                " select 'I' codigo, 'Inativos' descricao from dual" & _
                " union all " & _
                " select '-1' codigo, 'TODOS' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "A"

    End Sub

    ''' <summary>
    ''' Two fixed options; A (Analítico) is preselected.
    ''' </summary>
    Private Sub AlimentaOpcaoAnaliticoSintetico(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 'A' codigo, 'Analítico' descricao from dual " & _
                " union all" & _
                " select 'S' codigo, 'Sintético' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "A"

    End Sub

    ''' <summary>
    ''' -1 stands for open and paid together; 1 (Aberto) is preselected.
    ''' </summary>
    Private Sub AlimentaOpcaoSituacaoTitulo(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Aberto e Pagos' descricao from dual" & _
                " union all " & _
                " select 0 codigo, 'Pagos' descricao from dual" & _
                " union all " & _
                " select 1 codigo, 'Aberto' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "1"

    End Sub

    Private Sub AlimentaTabelaFormaPagamento(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 codigo, 'Todos' descricao from dual" & _
                " union all " & _
                " select codigo, descricao from coml_condicoes_pagto " & _
                " where empresa = " & BelvebexConecta.Default.CodigoEmpresa & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' The value column is estoque, not codigo, so the sentinel -1 is named estoque too.
    ''' </summary>
    Private Sub AlimentaTabelaTipoEstoque(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select -1 estoque, 'Todos' nome from dual " & _
                "union all " & _
                " select estoque, nome" & _
                " from esto_tipo " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "estoque", "nome", SQL)
        Combo.SelectedValue = "-1"

    End Sub

    ''' <summary>
    ''' The "all" value FEPT is the four single-letter codes written together, and it is
    ''' preselected.
    ''' </summary>
    Private Sub AlimentaTabelaTipoFuncionario(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 'F' codigo, 'Funcionário' nome from dual  " & _
                " union all  " & _
                " select 'E' codigo, 'Estagiário' nome from dual  " & _
                " union all  " & _
                " select 'P' codigo, 'Pró-labore' nome from dual  " & _
                " union all  " & _
                " select 'T' codigo, 'Terceiros' nome from dual  " & _
                " union all  " & _
                " select 'FEPT' codigo, 'Todos' nome from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "nome", SQL)
        Combo.SelectedValue = "FEPT"


    End Sub


    ''' <summary>
    ''' This query has no order by, so the row order is whatever the database returns. -1 is
    ''' preselected, labelled as everyone except the dismissed.
    ''' </summary>
    Private Sub AlimentaTabelaSituacaoFuncionario(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = "select 0 codigo,'Trabalhando' descricao from dual  " & _
                " union all  " & _
                " select 1 codigo, 'Afastado' descricao from dual  " & _
                " union all  " & _
                " select 2 codigo, 'Férias' descricao from dual  " & _
                " union all  " & _
                " select 3 codigo, 'Demitidos' descricao from dual  " & _
                " union all  " & _
                " select -1 codigo, 'Todos sem os demitidos' descricao from dual "


        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"


    End Sub

    ''' <summary>
    ''' Machines of the current company. Only the combo builder reaches this, through code 104.
    ''' </summary>
    Private Sub AlimentaTabelaEngeMaquina(ByVal Combo As C1.Win.C1List.C1Combo)

        SQL = " select codigo, descricao  " & _
                " from enge_maquina  " & _
                " where empresa = " & BelvebexConecta.Default.CodigoEmpresa & " " & _
                " union all  " & _
                " select -1 codigo, 'Todos' descricao from dual  " & _
                " order by 2 "

        Belvebex.Default.PreencherC1Combo(Combo, "codigo", "descricao", SQL)
        Combo.SelectedValue = "-1"


    End Sub



    ''' <summary>
    ''' Adds the export-format combo and the Gerar button below the last field, then fits the form's
    ''' height to the rows built.
    ''' </summary>
    Private Sub MontaCampoGerarRelatorio()

        ' Same 24-pixel row step as the fields, so the export combo lines up with them.
        UltimaAltura += 24

        MontaLabelCampo("GerarRelatorio", "Gerar relatório")

        ObjetoCombo = New C1.Win.C1List.C1Combo

        ObjetoCombo.Location = New System.Drawing.Point(175, UltimaAltura) 'y
        ' bt_gerar_Click looks for this exact Name to choose DESTYPE and DESFORMAT.
        ObjetoCombo.Name = "p_exporta_relatorio"
        ObjetoCombo.Size = New System.Drawing.Size(200, 21)
        ObjetoCombo.TabIndex = 24
        ' DropdownList limits the user to the listed values, so SelectedValue is always one of '0'
        ' to '3'.
        ObjetoCombo.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList

        ObjetoCombo.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        ObjetoCombo.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo)


        ' Add the C1Combo object to the form. 
        c1Painel.Controls.Add(ObjetoCombo)

        ' Values '0' to '3' match the branches in bt_gerar_Click: '1' PDF, '2' RTF, '3' HTML. '0'
        ' matches none of them. The rows are sorted by their text.
        SQL = " select '0' tipo, 'Normal' descricao from dual" & _
                " union all " & _
                " select '1' tipo, 'Gerar arquivo PDF' descricao from dual" & _
                " union all " & _
                " select '2' tipo, 'Gerar arquivo Word RTF' descricao from dual" & _
                " union all " & _
                " select '3' tipo, 'Gerar arquivo Página HTML' descricao from dual " & _
                " order by 2"

        Belvebex.Default.PreencherC1Combo(ObjetoCombo, "tipo", "descricao", SQL)

        ' Normal is preselected, so a run without a change writes no file.
        ObjetoCombo.SelectedValue = "0"

        ' The button goes one row below the export combo, at x 252.
        UltimaAltura += 24

        bt_gerar = New C1.Win.C1Input.C1Button
        bt_gerar.Location = New System.Drawing.Point(252, UltimaAltura)
        bt_gerar.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        bt_gerar.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo)
        bt_gerar.Name = "bt_gerar"
        bt_gerar.Size = New System.Drawing.Size(95, 23)
        bt_gerar.TabIndex = 38
        bt_gerar.Text = "Gerar relatório"
        bt_gerar.UseVisualStyleBackColor = True
        ' Attached once, since Load builds the button only once per form.
        AddHandler bt_gerar.Click, AddressOf bt_gerar_Click

        ' After this, the form height becomes the final UltimaAltura plus 72. With one text field:
        ' 30 becomes 54, the export combo is at 78, the button at 102, and the height is 174. The
        ' width is left as it was.
        c1Painel.Controls.Add(bt_gerar)

        ' Adjust the formsize based on how many items are in the tab panel.
        Me.Size = New System.Drawing.Size(Me.Size.Width, UltimaAltura + 72)


    End Sub

#End Region

    ''' <summary>
    ''' Disposes the form once it has closed. For a form created by Default,
    ''' defaultInstance_FormClosed has already cleared the slot, so the next read of Default builds
    ''' a new one.
    ''' </summary>
    Private Sub FormRelatorio_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        MyBase.Dispose()
    End Sub


End Class
