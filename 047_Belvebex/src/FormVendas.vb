Imports ClasseBelvebex
Imports System.Data.OracleClient
Imports ComboBelvebex
Imports C1.Win.C1TrueDBGrid

Public Class FormVendas
    Dim _empresa As Integer ' Variável que armazena o código da empresa
    Dim _filial As Integer  ' Variável que armazea o código da filial
    Dim adapter As OracleDataAdapter 'objeto que adapta a conexão para exibir a combo
    ''' <summary>
    ''' Filled by AlimentaComboConsultaPedido from SControle.SQL_CONSULTA. Its Fill loads table
    ''' "sist_combo_cliente" into ds, which FormVendas_Load then binds to the lookup grid.
    ''' </summary>
    Dim adapterComboCliente As OracleDataAdapter
    ''' <summary>
    ''' The lookup grid is built at load time by Classe.CriaGrade and added to painelCabecalho. It
    ''' stays hidden until btConsultarCliente_Click shows it. A double-click on a row loads that
    ''' customer, and losing focus hides the grid again.
    ''' </summary>
    Dim c1TDBGridConsultaCliente As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    ''' <summary>
    ''' Closing and due days of the current customer, set by ConsultaCliente. diavencimento may be
    ''' lowered to 28 there when the first due month is February, and the lowered value stays in the
    ''' field.
    ''' </summary>
    Public diafechamento As Integer
    Public diavencimento As Integer
    ''' <summary>
    ''' Set by ConsultaCliente. limitecredito is the customer's total limit; limiteconveniada and
    ''' limitecrediario hold the values returned by the two f_coml_credito functions. Both the
    ''' displayed available limit and btGravar_Click subtract one of the two from limitecredito,
    ''' chosen by tipoconveniada.
    ''' </summary>
    Public limiteconveniada As Double
    Public limitecrediario As Double
    Public limitecredito As Double
    Public nomerepresentante As String
    ''' <summary>
    ''' Maximum number of installments from the customer row. btGravar_Click replaces it with
    ''' coml_conveniada_restricao.nr_parcelas when that value is non-zero, then compares pdParcelas
    ''' against it.
    ''' </summary>
    Public nummaxparcelas As Double
    Public nummaxparcelasrestricao As Double
    Dim pdSituacao As Decimal
    ''' <summary>
    ''' Representative code linked to the logged-in user, read in FormVendas_Load. The form closes
    ''' if it stays empty, and it is sent as p_repres when the order is written.
    ''' </summary>
    Public representante As String
    ''' <summary>
    ''' Days of grace added to each title's due date in the overdue-title count of btGravar_Click.
    ''' The value is concatenated into the SQL text as a number.
    ''' </summary>
    Public tolerancia_atraso As Double
    ''' <summary>
    ''' User code returned by LoginVendedor. FormVendas_Load closes the form when it is Nothing or
    ''' empty.
    ''' </summary>
    Public vendedor As String

    ''' <summary>
    ''' Display columns of split 0, addressed by position. Indices 0 to 6 follow the column order of
    ''' the SELECT in AlimentaComboConsultaPedido: associado, dependente, cpf_cnpj, cartao,
    ''' conveniada, bloqueado, codigo.
    ''' </summary>
    Private Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    ''' <summary>
    ''' Holds the "sist_combo_cliente" table that feeds the lookup grid.
    ''' </summary>
    Private ReadOnly ds As New DataSet()
    ''' <summary>
    ''' Database helper used for connections, commands and single-value queries. FormVendas_Load
    ''' gives it the session before running any query through it.
    ''' </summary>
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Private ComboBelvebex As New ComboBelvebex.ComboBelvebex

    Private ProgramaExecutar As String = ""
    ''' <summary>
    ''' Runs the lookup-grid query with the session string kept in Sessao.
    ''' </summary>
    Public SControle As New SControle.SControle
    Private Sessao As String = ""
    ''' <summary>
    ''' Copy of tbCpfcnpj taken at the end of each ConsultaCliente call.
    ''' </summary>
    Private _cpfCnpj As String = ""
    Private cidadeEmpresa As String = ""
    ''' <summary>
    ''' Both codes are read from the customer row. codassociado is sent as p_codigo_cliente and, for
    ''' type "C", is the client of the overdue-title count. codconveniada keys the restriction
    ''' queries, is sent as p_conveniada, and is the client of the overdue count for other types.
    ''' </summary>
    Public codassociado As String = ""
    Public codconveniada As String = ""
    Private descricaoPrograma As String = ""
    Private dsLote As New System.Data.DataSet
    Private dtLote As New System.Data.DataTable
    Private fg As New C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Status flags from the customer row. btGravar_Click refuses the sale unless situacaoassociado
    ''' is "T", and also refuses it when spcassociado is "S". situacaocartao is filled from the card
    ''' query during btGravar_Click.
    ''' </summary>
    Public situacaoassociado As String = ""
    Public situacaocartao As String = ""
    Public spcassociado As String = ""
    ''' <summary>
    ''' The value "C" switches ConsultaCliente and btGravar_Click to the crediário rules. These
    ''' cover the limit source, the due-day source, the due-month rule, the password check and which
    ''' client the overdue titles are counted for.
    ''' </summary>
    Public tipoconveniada As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Brings the lookup grid to the front so it overlays the other header-panel controls. The grid
    ''' was already filled and bound in FormVendas_Load, so this only shows it.
    ''' </summary>
    Private Sub btConsultarCliente_Click(ByVal sender As Object, ByVal e As EventArgs)
        c1TDBGridConsultaCliente.BringToFront()
        c1TDBGridConsultaCliente.Show()
    End Sub

    ''' <summary>
    ''' Loads every customer or dependent that has a card, joined to its conveniada and ordered by
    ''' the first column (associate name). It runs once from FormVendas_Load, before the grid is
    ''' given ds as DataSource.
    ''' </summary>
    Private Sub AlimentaComboConsultaPedido()

        Dim sql As String = ""
        sql = "select a.nome_associado associado, a.nome_dependente dependente, a.cpf_cnpj cpf_cnpj, a.nro_cartao cartao, " & _
              "b.nome conveniada, A.BLOQUEADO bloqueado, a.codigo codigo " & _
              "from v_coml_cliente_dependente a, v_coml_conveniada b " & _
              "where a.nro_cartao is not null and " & _
              "      b.codigo = A.CONVENIADA " & _
              "order by 1"
        adapterComboCliente = SControle.SQL_CONSULTA(Sessao, sql)
        adapterComboCliente.Fill(ds, "sist_combo_cliente")
    End Sub

    ''' <summary>
    ''' Order of work: set the session and company/branch, title the form, fill and configure the
    ''' lookup grid, ask for the seller login, resolve the linked representative, then show seller
    ''' and credenciada. Each early Close stops the remaining steps.
    ''' </summary>
    Private Sub FormVendas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = Sessao
        _empresa = BelvebexConecta.Default.CodigoEmpresa
        _filial = BelvebexConecta.Default.CodigoFilial
        ' Builds the caption suffix as fantasia(empresa/filial). For example, company 1 and branch
        ' 2 add "(1/2)" after the trade name.
        Dim empresa As String = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        Me.Text = Me.Text & " - " & empresa

        Me.descricaoPrograma = Belvebex.Default.DescricaoPrograma
        Me.ProgramaExecutar = Belvebex.Default.PathPrograma
        ' Must run before the DataSource assignment below, otherwise the table bound to the grid
        ' would not exist yet.
        AlimentaComboConsultaPedido()
        c1TDBGridConsultaCliente = Classe.CriaGrade(BelvebexConecta.Default.MeuEstilo)
        painelCabecalho.Controls.Add(c1TDBGridConsultaCliente)
        c1TDBGridConsultaCliente.Width = 900
        c1TDBGridConsultaCliente.DataSource = ds.Tables("sist_combo_cliente")
        ' Column positions are fixed by the SELECT, so reordering its columns changes which column
        ' each style and width below applies to.
        Cols = c1TDBGridConsultaCliente.Splits(0).DisplayColumns
        Cols(0).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(0).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(1).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(1).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(2).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(2).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols(3).Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols(3).HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        ' The seven widths add up to 190+190+100+100+150+50+80 = 860, which fits inside the
        ' 900-pixel grid width set above.
        Cols(0).Width = 190
        Cols(1).Width = 190
        Cols(2).Width = 100
        Cols(3).Width = 100
        Cols(4).Width = 150
        Cols(5).Width = 50
        Cols(6).Width = 80
        c1TDBGridConsultaCliente.Columns("associado").Caption = "Associado"
        c1TDBGridConsultaCliente.Columns("dependente").Caption = "Dependente"
        c1TDBGridConsultaCliente.Columns("cpf_cnpj").Caption = "CPF/CNPJ"
        c1TDBGridConsultaCliente.Columns("cartao").Caption = "Cartão"
        c1TDBGridConsultaCliente.Columns("conveniada").Caption = "Conveniada"
        c1TDBGridConsultaCliente.Columns("bloqueado").Caption = "Bloq."
        c1TDBGridConsultaCliente.Columns("codigo").Caption = "Código"
        ' Handlers are attached in code because the grid is created at runtime, not in the
        ' designer.
        AddHandler c1TDBGridConsultaCliente.MouseDoubleClick, AddressOf Me.c1TDBGridConsultaCliente_MouseDoubleClick
        AddHandler c1TDBGridConsultaCliente.LostFocus, AddressOf Me.c1TDBGridConsultaCliente_LostFocus
        ' The filter bar lets the user type a filter above each column. Delete, add and update are
        ' off, so the grid is lookup-only.
        c1TDBGridConsultaCliente.AllowFilter = True
        c1TDBGridConsultaCliente.FilterBar = True
        c1TDBGridConsultaCliente.AllowDelete = False
        c1TDBGridConsultaCliente.AllowAddNew = False
        c1TDBGridConsultaCliente.AllowUpdate = False
        c1TDBGridConsultaCliente.Visible = False

        ' A modal seller login is shown before the form is usable. An empty or cancelled login
        ' closes the form from inside Load.
        vendedor = LoginVendedor()

        If String.IsNullOrEmpty(vendedor) Then
            Me.Close()
            Exit Sub
        End If

        Dim sql As String = ""
        ' Maps the logged-in user to a representative through sist_usuario.repres. The user code
        ' is bound as :vendedor.
        sql = "select a.repres codigo_repres, b.nome nome from sist_usuario a, v_coml_repres b where a.codigo = :vendedor and b.codigo = a.repres"
        Dim con As OracleConnection = Classe.ConexaoBanco
        Dim comand As OracleCommand = Classe.ConexaoComando(sql)
        comand.Connection = con
        comand.CommandType = CommandType.Text
        comand.Parameters.AddWithValue("vendedor", vendedor)
        Dim reader As OracleDataReader
        Try
            con.Open()
            reader = Classe.DBReader()
            reader = comand.ExecuteReader
            ' If several rows match, the last one read wins. If none match, representante stays
            ' empty and the check below closes the form.
            While (reader.Read())
                Me.representante = reader.Item("codigo_repres").ToString()
                Me.nomerepresentante = reader.Item("nome").ToString()
            End While
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString())
            comand.Dispose()
            con.Dispose()
            con.Close()
        End Try
        comand.Dispose()
        con.Dispose()
        con.Close()

        If String.IsNullOrEmpty(Me.representante) Then
            MessageBox.Show("Usuario não possui representante vinculado!")
            Me.Close()
            Exit Sub
        End If

        ' Every programmatic write to these display fields in this form is wrapped the same way:
        ' ReadOnly is set False, the text is assigned, then ReadOnly is set True again.
        tbVendedor.ReadOnly = False
        tbVendedor.Text = Me.representante & " - " & Me.nomerepresentante
        tbVendedor.ReadOnly = True

        tbCredenciada.ReadOnly = False
        ' The credenciada code comes from the connection settings and is shown as "code - name".
        Dim nomecre As String = Classe.DBRetornaValor("select nome from v_sist_correntista where codigo = " & BelvebexConecta.Default.CodigoCredenciada.ToString())
        tbCredenciada.Text = BelvebexConecta.Default.CodigoCredenciada.ToString() & " - " & nomecre
        tbCredenciada.ReadOnly = True

    End Sub

    ''' <summary>
    ''' ContainsFocus is still true when focus moved to a child of the grid, such as its filter-bar
    ''' editor. In that case the grid stays visible; otherwise it is hidden.
    ''' </summary>
    Private Sub c1TDBGridConsultaCliente_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        If Not c1TDBGridConsultaCliente.ContainsFocus Then
            c1TDBGridConsultaCliente.Visible = False
        End If
    End Sub

    Private Sub c1TDBGridConsultaCliente_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim codigo As String = ""
        ' Column 3 is "cartao" in the SELECT order, so the card number of the current row becomes
        ' the lookup key.
        codigo = c1TDBGridConsultaCliente.Columns(3).CellValue(c1TDBGridConsultaCliente.Row).ToString
        c1TDBGridConsultaCliente.Visible = False
        ConsultaCliente(codigo, "")
    End Sub

    ''' <summary>
    ''' Looks up one customer by card number, or by CPF/CNPJ when no card is given; the card wins
    ''' when both are given. It fills the display fields and public state that btGravar_Click later
    ''' relies on, and computes the first due date from pdEmissao.
    ''' </summary>
    Private Sub ConsultaCliente(ByVal codigo As String, ByVal cpfCNPJ As String)
        ' Both start at "-1". Only the one matching the chosen branch is overwritten and bound as
        ' a parameter.
        Dim parcodigo As String = "-1"
        Dim param As String = "-1"
        If (codigo.Length <> 0) Then
            parcodigo = codigo
        ElseIf (cpfCNPJ.Length <> 0) Then
            param = cpfCNPJ
        End If
        ' Clears the message, observation, authorization and order number left by a previous sale
        ' before a new customer is loaded.
        tbMensagem.ReadOnly = False
        tbObservacao.ReadOnly = False
        tbAutorizacao.ReadOnly = False
        tbNumerovenda.ReadOnly = False
        pdVencto.ReadOnly = False
        tbMensagem.Text = ""
        tbObservacao.Text = ""
        tbAutorizacao.Text = ""
        tbNumerovenda.Text = ""
        tbMensagem.ReadOnly = True
        tbObservacao.ReadOnly = True
        tbAutorizacao.ReadOnly = True
        tbNumerovenda.ReadOnly = True

        tbNome.ReadOnly = False
        tbConveniada.ReadOnly = False
        tbBloqueado.ReadOnly = False
        tbDependente.ReadOnly = False
        tbLimitedispo.ReadOnly = False
        tbNome.Text = ""
        tbCpfcnpj.Text = ""
        tbConveniada.Text = ""
        tbBloqueado.Text = ""
        tbDependente.Text = ""
        tbCartao.Text = ""
        ' Placeholder shown until a row is read. It uses a comma as the decimal mark, like the
        ' formatted values written later.
        tbLimitedispo.Text = "0,00"
        Dim sqlConsulta As String = ""

        If (codigo.Length <> 0) Then
            ' Both queries return the same columns. nvl turns a missing closing day into 0 and a
            ' missing crediário due day into 10. The company code is concatenated into the two
            ' f_coml_credito calls.
            sqlConsulta = "select a.nome_associado associado, " & _
                          "a.nome_dependente dependente, " & _
                          "a.cpf_cnpj cpf_cnpj, " & _
                          "a.nro_cartao cartao, " & _
                          "b.nome conveniada, " & _
                          "A.BLOQUEADO bloqueado, " & _
                          "a.codigo codigo, " & _
                          "a.limite limite, " & _
                          "a.parcelas parcelas, " & _
                          "a.situacao situacao, " & _
                          "a.spc spc, " & _
                          "b.tipo_cobranca tipo_cobranca, " & _
                          "a.conveniada cod_conveniada, " & _
                          "nvl(b.dia_fechamento,0) dia_fechamento, " & _
                          "b.dia_vencimento dia_vencimento, " & _
                          "nvl(a.vencimento,10) dia_venc_crediario, " & _
                          "f_coml_credito_crediario(" & _empresa & ", null, a.codigo) limite_crediario, " & _
                          "f_coml_credito_conveniada(" & _empresa & ", null, a.codigo) limite_conveniada, " & _
                          "b.tolerancia_atraso tolerancia_atraso " & _
                          "from v_coml_cliente_dependente a, " & _
                          "v_coml_conveniada b " & _
                          "where a.nro_cartao is not null and " & _
                          "      b.codigo = A.CONVENIADA and " & _
                          "      a.nro_cartao = :codigo"
        ElseIf (cpfCNPJ.Length <> 0) Then
            ' Same as the card query except for the cpf_cnpj filter. If several cards share one
            ' CPF/CNPJ, every row is read and the last one fills the form.
            sqlConsulta = "select a.nome_associado associado, " & _
                          "a.nome_dependente dependente, " & _
                          "a.cpf_cnpj cpf_cnpj, " & _
                          "a.nro_cartao cartao, " & _
                          "b.nome conveniada, " & _
                          "A.BLOQUEADO bloqueado, " & _
                          "a.codigo codigo, " & _
                          "a.limite limite, " & _
                          "a.parcelas parcelas, " & _
                          "a.situacao situacao, " & _
                          "a.spc spc, " & _
                          "b.tipo_cobranca tipo_cobranca, " & _
                          "a.conveniada cod_conveniada, " & _
                          "nvl(b.dia_fechamento,0) dia_fechamento, " & _
                          "b.dia_vencimento dia_vencimento, " & _
                          "nvl(a.vencimento,10) dia_venc_crediario, " & _
                          "f_coml_credito_crediario(" & _empresa & ", null, a.codigo) limite_crediario, " & _
                          "f_coml_credito_conveniada(" & _empresa & ", null, a.codigo) limite_conveniada, " & _
                          "b.tolerancia_atraso tolerancia_atraso " & _
                          "from v_coml_cliente_dependente a, " & _
                          "v_coml_conveniada b " & _
                          "where a.nro_cartao is not null and " & _
                          "      b.codigo = A.CONVENIADA and " & _
                          "      a.cpf_cnpj = :cpfcnpj"
        End If
        Dim con As OracleConnection = Classe.ConexaoBanco
        Dim comand As OracleCommand = Classe.ConexaoComando(sqlConsulta)
        comand.Connection = con
        comand.CommandType = CommandType.Text
        ' The parameter names match the :codigo and :cpfcnpj placeholders of the chosen query.
        If (codigo.Length <> 0) Then
            comand.Parameters.AddWithValue("codigo", parcodigo)
        ElseIf (cpfCNPJ.Length <> 0) Then
            comand.Parameters.AddWithValue("cpfcnpj", param)
        End If
        Dim reader As OracleDataReader
        Try
            con.Open()
            reader = Classe.DBReader()
            reader = comand.ExecuteReader
            ' Each row overwrites the display fields and the public state, so the last row read
            ' decides the result. When no row matches, only the text boxes were reset; the public
            ' limit and status fields keep their earlier values, and the cleared tbCartao and
            ' tbNome are what btGravar_Click checks first.
            While (reader.Read())
                Me.tbNome.Text = reader.Item("associado").ToString()
                Me.tbCpfcnpj.Text = reader.Item("cpf_cnpj").ToString()
                Me.tbDependente.Text = reader.Item("dependente").ToString()
                Me.tbCartao.Text = reader.Item("cartao").ToString()
                Me.tbConveniada.Text = reader.Item("conveniada").ToString()
                Me.tbBloqueado.Text = reader.Item("bloqueado").ToString()
                Me.limitecredito = Convert.ToDouble(reader.Item("limite").ToString())
                Me.limitecrediario = Convert.ToDouble(reader.Item("limite_crediario").ToString())
                Me.limiteconveniada = Convert.ToDouble(reader.Item("limite_conveniada").ToString())
                Me.nummaxparcelas = Convert.ToDouble(reader.Item("parcelas").ToString())
                Me.situacaoassociado = reader.Item("situacao").ToString()
                Me.spcassociado = reader.Item("spc").ToString()
                Me.tipoconveniada = reader.Item("tipo_cobranca").ToString()
                Me.codconveniada = reader.Item("cod_conveniada").ToString()
                Me.codassociado = reader.Item("codigo").ToString()
                Me.tbLimitedispo.Text = Convert.ToString(String.Format("{0:0.00}", Convert.ToDouble(reader.Item("limite_crediario").ToString())))

                Me.tolerancia_atraso = Convert.ToDouble(reader.Item("tolerancia_atraso").ToString())

                ' Available limit = total limit minus the value returned for the customer's type.
                ' For example, limit 1000 with 300 returned gives 700,00, formatted with two
                ' decimals in the current culture.
                If (Me.tipoconveniada <> "C") Then
                    Me.tbLimitedispo.Text = Convert.ToString(String.Format("{0:0.00}", Me.limitecredito - Me.limiteconveniada))
                Else
                    Me.tbLimitedispo.Text = Convert.ToString(String.Format("{0:0.00}", Me.limitecredito - Me.limitecrediario))
                End If


                Dim mes, ano, imesvenc, ianovenc As Integer
                ' Type "C" takes the crediário due day, which defaults to 10; other types take the
                ' conveniada's due day.
                If (Me.tipoconveniada <> "C") Then
                    Me.diavencimento = Convert.ToInt16(reader.Item("dia_vencimento").ToString())
                Else
                    Me.diavencimento = Convert.ToInt16(reader.Item("dia_venc_crediario").ToString())
                End If
                Me.diafechamento = Convert.ToInt16(reader.Item("dia_fechamento").ToString())
                If (Me.tipoconveniada <> "C") Then
                    ' For non-"C" types, an emission on or before the closing day falls due next
                    ' month, and a later emission falls due in two months. Example: closing day 10
                    ' and emission on day 5 of month 3 give month 4. Closing day 10 and emission
                    ' on day 20 of month 11 give 13, which wraps to month 1 of the next year.
                    If (Me.diafechamento >= Me.pdEmissao.Value.Day) Then
                        mes = Convert.ToInt16(Me.pdEmissao.Value.Month) + 1
                        ano = Convert.ToInt16(Me.pdEmissao.Value.Year)
                        If (mes = 13) Then
                            mes = 1
                            ano = ano + 1
                        ElseIf (mes = 14) Then
                            mes = 2
                            ano = ano + 1
                        End If
                        ' Only February is clamped: a due day from 29 to 31 becomes 28. The field
                        ' itself is changed, not a local copy.
                        If (mes = 2 And Me.diavencimento > 28) Then
                            Me.diavencimento = 28
                        End If
                        ' pdVencto receives day/month/year with no zero padding, e.g. 5/1 followed
                        ' by the year. That text is later sent as p_vencto_primeira.
                        Me.pdVencto.Text = Me.diavencimento & "/" & mes & "/" & ano
                    ElseIf (Me.diafechamento < Me.pdEmissao.Value.Day) Then
                        imesvenc = Convert.ToInt16(Me.pdEmissao.Value.Month) + 2
                        ianovenc = Convert.ToInt16(Me.pdEmissao.Value.Year)
                        If (imesvenc = 13) Then
                            imesvenc = 1
                            ianovenc = ianovenc + 1
                        ElseIf (imesvenc = 14) Then
                            imesvenc = 2
                            ianovenc = ianovenc + 1
                        End If
                        If (imesvenc = 2 And Me.diavencimento > 28) Then
                            Me.diavencimento = 28
                        End If
                        Me.pdVencto.Text = Me.diavencimento & "/" & imesvenc & "/" & ianovenc
                    End If
                Else
                    ' Crediário customers always fall due the month after emission, whatever the
                    ' closing day is.
                    imesvenc = Convert.ToInt16(Me.pdEmissao.Value.Month) + 1
                    ianovenc = Convert.ToInt16(Me.pdEmissao.Value.Year)
                    If (imesvenc = 13) Then
                        imesvenc = 1
                        ianovenc = ianovenc + 1
                    ElseIf (imesvenc = 14) Then
                        imesvenc = 2
                        ianovenc = ianovenc + 1
                    End If
                    If (imesvenc = 2 And Me.diavencimento > 28) Then
                        Me.diavencimento = 28
                    End If
                    Me.pdVencto.Text = Me.diavencimento & "/" & imesvenc & "/" & ianovenc
                End If

            End While
        Catch ex As Exception
            ' Clearing tbNome makes the not-found message below fire for any read or conversion
            ' error.
            MessageBox.Show("Erro: " & ex.ToString())
            Me.tbNome.Text = ""
            comand.Dispose()
            con.Dispose()
            con.Close()
        End Try
        comand.Dispose()
        con.Dispose()
        con.Close()

        Me._cpfCnpj = Me.tbCpfcnpj.Text

        ' An empty name after the lookup means no row was read, or reading failed.
        If (Me.tbNome.Text.Length = 0) Then
            MessageBox.Show("Associado ou Dependente não encontrado!")
        End If

        ' Only warns here. The sale itself is refused in btGravar_Click.
        If (Me.tbBloqueado.Text = "S") Then
            MessageBox.Show("Associado Bloqueado. Não será possivel realizar a venda!", "Associado bloqueado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' Puts the fields back to read-only after the lookup. tbCpfcnpj and tbCartao are left
        ' editable for the next search.
        tbNome.ReadOnly = True
        tbConveniada.ReadOnly = True
        tbBloqueado.ReadOnly = True
        tbDependente.ReadOnly = True
        pdVencto.ReadOnly = True
        tbLimitedispo.ReadOnly = True

    End Sub

    Private Sub btCancelar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs a chain of checks, and any failure shows a message and exits. The checks cover the
    ''' customer, the credenciada's line of business, conveniada and credenciada restrictions,
    ''' installments, amount, card password, overdue titles, limit and card status. Only after all
    ''' of them pass does it take the next order number, write the order, activate the card, reset
    ''' the form, launch printing and generate titles.
    ''' </summary>
    Private Sub btGravar_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' tbCartao is cleared by ConsultaCliente and only refilled from a found row, so an empty
        ' card means no valid customer is loaded.
        If (tbCartao.Text = "") Then
            MessageBox.Show("Informe um cartão válido para a venda.", "Associado inválido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If (tbBloqueado.Text = "S") Then
            MessageBox.Show("Associado Bloqueado. Não será possivel realizar a venda!", "Associado bloqueado - Bloqueado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The associate's situation must be exactly "T"; any other value, including empty, refuses
        ' the sale.
        If (Me.situacaoassociado <> "T") Then
            MessageBox.Show("Associado bloqueado. Não será possivel realizar a venda!", "Associado bloqueado - Situação", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If (Me.spcassociado = "S") Then
            MessageBox.Show("Associado Bloqueado. Não será possivel realizar a venda!", "Associado bloqueado - Crédito", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If (tbNome.Text = "") Then
            MessageBox.Show("Informe um cartão válido para a venda.", "Associado inválido", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim ramoatividade As String = ""
        Dim parcela As String = ""

        ' The line of business belongs to the credenciada configured in the settings. Its code is
        ' concatenated into the SQL.
        parcela = "select ramo_atividade from cpag_fornecedor where codigo =  " & BelvebexConecta.Default.CodigoCredenciada.ToString()
        Dim con As OracleConnection = Classe.ConexaoBanco
        Dim comand As OracleCommand = Classe.ConexaoComando(parcela)
        comand.Connection = con
        comand.CommandType = CommandType.Text
        Dim reader As OracleDataReader
        Try
            con.Open()
            reader = Classe.DBReader()
            reader = comand.ExecuteReader
            While (reader.Read())
                ramoatividade = reader.Item("ramo_atividade").ToString()
            End While
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString())
            comand.Dispose()
            con.Dispose()
            con.Close()
        End Try
        comand.Dispose()
        con.Dispose()
        con.Close()

        ' No row, or an empty ramo_atividade, stops the sale because the restriction lookup below
        ' needs it.
        If (String.IsNullOrEmpty(ramoatividade)) Then
            MessageBox.Show("Credenciada sem ramo de atividade definido." & vbLf & "Contate a administradora do cartão.", "Credenciada inválida", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim numparc As Double = Convert.ToDouble(0.0)
        Dim bloqueio As String = ""
        Dim obs As String = ""
        parcela = ""
        ' A conveniada may have a restriction per line of business. If several rows match, the
        ' last one read supplies the installments, the block flag and the observation.
        parcela = "select nr_parcelas, bloqueado, observacao from coml_conveniada_restricao where conveniada = :conveniada and ramo_atividade = :ramo"

        con = Classe.ConexaoBanco
        comand = Classe.ConexaoComando(parcela)
        comand.Connection = con
        comand.CommandType = CommandType.Text
        comand.Parameters.AddWithValue("conveniada", Me.codconveniada)
        comand.Parameters.AddWithValue("ramo", ramoatividade)
        Try
            con.Open()
            reader = Classe.DBReader()
            reader = comand.ExecuteReader
            While (reader.Read())
                numparc = Convert.ToDouble(reader.Item("nr_parcelas").ToString())
                bloqueio = reader.Item("bloqueado").ToString()
                obs = reader.Item("observacao").ToString()
            End While
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString())
            comand.Dispose()
            con.Dispose()
            con.Close()
            Exit Sub
        End Try
        comand.Dispose()
        con.Dispose()
        con.Close()

        ' Zero means there is no override. For example, an associate allowed 10 installments under
        ' a restriction of 3 ends up with a maximum of 3.
        If (numparc <> Convert.ToDouble(0.0)) Then
            Me.nummaxparcelas = numparc
        End If

        ' A blocked restriction shows its observation in tbObservacao so the operator can see why.
        If (bloqueio = "S") Then
            MessageBox.Show("Conveniada não autorizada para compra nesta credenciada.", "Restrição Conveniada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tbObservacao.ReadOnly = False
            tbObservacao.Text = obs
            tbObservacao.ReadOnly = True
            Exit Sub
        End If

        Dim restricaoobs As String = ""
        Dim restricao As Boolean = False
        parcela = ""
        ' Any row for this conveniada and credenciada pair blocks the sale. The first query only
        ' checks whether rows exist.
        parcela = "select conveniada, credenciada, data_restricao, observacao from sist_credenciada_restricao where conveniada = :conveniada and credenciada = " & BelvebexConecta.Default.CodigoCredenciada.ToString()

        con = Classe.ConexaoBanco
        comand = Classe.ConexaoComando(parcela)
        comand.Connection = con
        comand.CommandType = CommandType.Text
        comand.Parameters.AddWithValue("conveniada", Me.codconveniada)
        Dim dsssss As OracleDataReader
        Try
            con.Open()
            restricao = comand.ExecuteReader().HasRows
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString())
            comand.Dispose()
            con.Dispose()
            con.Close()
            Exit Sub
        End Try
        comand.Dispose()
        con.Dispose()
        con.Close()
        ' Re-runs the same query just to read the observation. With several rows, the last one is
        ' shown.
        If (restricao = True) Then
            con = Classe.ConexaoBanco
            comand = Classe.ConexaoComando(parcela)
            comand.Connection = con
            comand.CommandType = CommandType.Text
            comand.Parameters.AddWithValue("conveniada", Me.codconveniada)
            Try
                con.Open()
                dsssss = Classe.DBReader()
                dsssss = comand.ExecuteReader
                While (dsssss.Read())
                    restricaoobs = dsssss.Item("observacao").ToString()
                End While
            Catch ex As Exception
                MessageBox.Show("Erro: " & ex.ToString())
                comand.Dispose()
                con.Dispose()
                con.Close()
            End Try
            comand.Dispose()
            con.Dispose()
            con.Close()
            MessageBox.Show("Credenciada não autorizada para venda a esta conveniada.", "Restrição Credenciada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tbObservacao.ReadOnly = False
            tbObservacao.Text = restricaoobs
            tbObservacao.ReadOnly = True
            Exit Sub
        End If

        ' pdParcelas is read as a number. For example, 12 requested against a maximum of 10 is
        ' refused, and the message shows both values.
        If (Me.nummaxparcelas < Convert.ToDouble(Me.pdParcelas.Text)) Then
            MessageBox.Show("Número de parcelas maior que o permitido para o associado." & vbLf & "Informado: " & Me.pdParcelas.Text & " Permitido: " & Me.nummaxparcelas, "Número de Parcelas", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If (tbValor.Text.Length = 0) Then
            MessageBox.Show("Informe um valor válido para a venda.", "Valor da Venda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim valor As Double = 0.00
        Try
            ' The dot is replaced by a comma, so "12.50" becomes "12,50". That parses as 12.5
            ' where the comma is the decimal separator; text that still fails to parse is caught
            ' and rejected.
            valor = Convert.ToDouble(tbValor.Text.Replace(".", ","))
        Catch
            MessageBox.Show("Informe um valor válido para a venda.", "Valor da Venda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
        ' Zero and negative amounts are rejected, as is an empty field above.
        If (valor <= 0.00) Then
            MessageBox.Show("Informe um valor válido para a venda.", "Valor da Venda", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim senhadigitada As String = ""
        ' The card password is asked only for non-"C" types. The prompt shows the amount with two
        ' decimals and a thousands separator (N2), and "*" is passed as the dialog's default
        ' value.
        If (Me.tipoconveniada <> "C") Then
            senhadigitada = SenhaVenda("Valor da Venda: R$ " & valor.ToString("N2") & vbLf & vbLf & " Digite a senha do Cartão:", "Autorização da Venda", "*")
        End If

        Dim senhaconfere As String = ""
        Try
            parcela = ""
            ' The query runs for every type. For "C" the password is "", and the result is ignored
            ' because the check below applies only to non-"C" types.
            parcela = "select 'S' from coml_card_cartao where codigo = :cartao and senha = :senha"
            con = Classe.ConexaoBanco
            comand = Classe.ConexaoComando(parcela)
            comand.Connection = con
            comand.CommandType = CommandType.Text
            comand.Parameters.AddWithValue("cartao", tbCartao.Text)
            comand.Parameters.AddWithValue("senha", senhadigitada)
            con.Open()
            Dim retornosenha As Object = comand.ExecuteScalar()
            ' ExecuteScalar returns Nothing when no card matches the code and password, so
            ' senhaconfere stays "" and the password counts as incorrect.
            If (retornosenha IsNot Nothing AndAlso Not IsDBNull(retornosenha)) Then
                senhaconfere = retornosenha.ToString()
            End If
        Catch ex As Exception
            ' Any database error here is reported as a card without a password and stops the sale.
            MessageBox.Show("Senha não definida para o cartão!" & ex.ToString())
            Exit Sub
        Finally
            comand.Dispose()
            con.Dispose()
            con.Close()
        End Try

        If (Me.tipoconveniada <> "C") Then
            If (senhaconfere <> "S") Then
                MessageBox.Show("Senha Incorreta.", "Senha", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        parcela = ""
        Dim titulosvencidos As Double = Convert.ToDouble(0.00)
        ' Both branches build the same SQL. Only the bound client differs: the conveniada for
        ' non-"C" types, the associate for "C". Titles in situation 0 or 11 count as overdue once
        ' their due date plus the tolerance is before today. For example, with a tolerance of 5, a
        ' title due 6 days ago counts and one due 5 days ago does not.
        If (Me.tipoconveniada <> "C") Then
            parcela = "select " & _
                      "count(*) titulos " & _
                      "from crec_titulo " & _
                      "where situacao in (0, 11) and " & _
                      "      vencto + " & Me.tolerancia_atraso & " < trunc(sysdate) and " & _
                      "      cliente = :cliente"
        Else
            parcela = "select " & _
                      "count(*) titulos " & _
                      "from crec_titulo " & _
                      "where situacao in (0, 11) and " & _
                      "      vencto + " & Me.tolerancia_atraso & " < trunc(sysdate) and " & _
                      "      cliente = :cliente"
        End If
        con = Classe.ConexaoBanco
        comand = Classe.ConexaoComando(parcela)
        comand.Connection = con
        comand.CommandType = CommandType.Text
        If (Me.tipoconveniada <> "C") Then
            comand.Parameters.AddWithValue("cliente", Me.codconveniada)
        Else
            comand.Parameters.AddWithValue("cliente", Me.codassociado)
        End If
        Try
            con.Open()
            reader = Classe.DBReader()
            reader = comand.ExecuteReader
            While (reader.Read())
                titulosvencidos = Convert.ToDouble(reader.Item("titulos").ToString())
            End While
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString())
            comand.Dispose()
            con.Dispose()
            con.Close()
            Exit Sub
        End Try
        comand.Dispose()
        con.Dispose()
        con.Close()

        ' Any overdue title refuses the sale. For "C", the message also shows the value returned
        ' as limitecrediario.
        If (titulosvencidos > Convert.ToDouble(0.00)) Then
            If (Me.tipoconveniada <> "C") Then
                MessageBox.Show("Venda não permitida!" & vbLf & "Conveniada possui " & titulosvencidos & " titulo(s) vencidos.", "Titulos Vencidos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Venda não permitida!" & vbLf & "Associado possui " & titulosvencidos & " titulo(s) vencidos." & vbLf & "Valor de titulos em aberto ou vencidos: " & Convert.ToString(String.Format("{0:0.00}", Me.limitecrediario)), "Titulos Vencidos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

        ' The sale must fit in the available limit computed the same way as in ConsultaCliente.
        ' For example, limit 1000 with 300 used refuses a sale of 800, because 800 > 700.
        If (Me.tipoconveniada <> "C") Then
            If (valor > Me.limitecredito - Me.limiteconveniada) Then
                MessageBox.Show("Associado não possui limite disponivel.", "Limite de Crédito", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            If (valor > Me.limitecredito - Me.limitecrediario) Then
                ' When the crediário value is positive, the message adds it as open titles;
                ' otherwise only the sale value and the limit are shown.
                If (Me.limitecrediario > 0.00) Then
                    MessageBox.Show("Associado não possui limite disponivel." & vbLf & "Valor da Venda: " & Convert.ToString(String.Format("{0:0.00}", valor)) & vbLf & "Valor do limite: " & Convert.ToString(String.Format("{0:0.00}", Me.limitecredito)) & vbLf & "Valor de titulos em aberto: " & Convert.ToString(String.Format("{0:0.00}", Me.limitecrediario)), "Titulos em Aberto", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Associado não possui limite disponivel." & vbLf & "Valor da Venda: " & Convert.ToString(String.Format("{0:0.00}", valor)) & vbLf & "Valor do limite: " & Convert.ToString(String.Format("{0:0.00}", Me.limitecredito)), "Limite de Crédito", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                Exit Sub
            End If
        End If

        Dim bloqueia As String = ""
        parcela = ""
        ' The card's situation is joined to its rule. The rule says whether sales are blocked and
        ' which message to show.
        parcela = "select " & _
                  "a.situacao situacao, " & _
                  "b.bloqueia bloqueia, " & _
                  "b.mensagem_venda mensagem_venda " & _
                  "from coml_card_cartao a, " & _
                  "coml_card_regra_cartao b " & _
                  "where a.codigo = :cartao and " & _
                  "      b.codigo = a.situacao"
        con = Classe.ConexaoBanco
        comand = Classe.ConexaoComando(parcela)
        comand.Connection = con
        comand.CommandType = CommandType.Text
        comand.Parameters.AddWithValue("cartao", tbCartao.Text)
        Dim ss As OracleDataReader
        Try
            con.Open()
            ss = Classe.DBReader()
            ss = comand.ExecuteReader
            ' The rule's sales message is shown even when the sale goes on.
            While (ss.Read())
                bloqueia = ss.Item("bloqueia").ToString()
                Me.situacaocartao = ss.Item("situacao").ToString()
                tbMensagem.ReadOnly = False
                tbMensagem.Text = ss.Item("mensagem_venda").ToString()
                tbMensagem.ReadOnly = True
            End While
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString())
            comand.Dispose()
            con.Dispose()
            con.Close()
        End Try
        comand.Dispose()
        con.Dispose()
        con.Close()

        ' Only "N" lets the sale continue. A card with no matching rule leaves bloqueia as "", and
        ' the sale is refused.
        If (bloqueia <> "N") Then
            MessageBox.Show("Situação do cartão não permite a venda." & vbLf & "Verifique campo de mensagens.", "Situação do Cartão", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        parcela = ""
        parcela = ""
        Dim pedido As String = ""
        ' Next order number = largest numeric order of this company + 1, or 1 when there is none.
        ' For example, 41 gives 42. It is read on its own connection before the insert.
        parcela = "select nvl(MAX(to_number(f_sist_retorna_numero(pedido))),0)+1 pedido from COML_PEDIDO where empresa = " & _empresa

        con = Classe.ConexaoBanco
        comand = Classe.ConexaoComando(parcela)
        comand.Connection = con
        comand.CommandType = CommandType.Text
        Dim ssss As OracleDataReader
        Try
            con.Open()
            ssss = Classe.DBReader()
            ssss = comand.ExecuteReader
            While (ssss.Read())
                pedido = ssss.Item("pedido").ToString()
            End While
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString())
            comand.Dispose()
            con.Dispose()
            con.Close()
            Exit Sub
        End Try
        comand.Dispose()
        con.Dispose()
        con.Close()

        ' The emission date is sent as text in day/month/year form with no zero padding.
        Dim emissao As String = Me.pdEmissao.Value.Day & "/" & Me.pdEmissao.Value.Month & "/" & Me.pdEmissao.Value.Year
        Dim vencto1pacela As String = Me.pdVencto.Text
        Dim pCon As OracleConnection = Classe.ConexaoBanco()
        ' The order is written through P_COML_PEDIDO_CARD. Order type 1, situation 0 and payment
        ' form 1 are fixed values; the rest come from the form, the settings and the loaded
        ' customer.
        comand = Classe.ConexaoComando("P_COML_PEDIDO_CARD")
        Try
            comand.Connection = pCon
            comand.CommandType = CommandType.StoredProcedure
            comand.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
            comand.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial
            comand.Parameters.Add("p_pedido", OracleType.VarChar, 20).Value = pedido
            comand.Parameters.Add("p_tipo_pedido", OracleType.Number, 5).Value = 1
            comand.Parameters.Add("p_emissao", OracleType.VarChar, 20).Value = emissao
            comand.Parameters.Add("p_situacao", OracleType.Number, 5).Value = 0
            comand.Parameters.Add("p_cartao", OracleType.Number, 15).Value = tbCartao.Text
            comand.Parameters.Add("p_codigo_cliente", OracleType.VarChar, 10).Value = Me.codassociado
            comand.Parameters.Add("p_repres", OracleType.Number, 10).Value = Me.representante
            comand.Parameters.Add("p_forma_pagto", OracleType.Number, 10).Value = 1
            comand.Parameters.Add("p_parcelas", OracleType.Number, 10).Value = Me.pdParcelas.Text
            comand.Parameters.Add("p_vencto_primeira", OracleType.VarChar, 20).Value = vencto1pacela
            ' Total and value both receive the typed amount, with the dot turned into a comma as
            ' in the earlier check.
            comand.Parameters.Add("p_total_pedido", OracleType.Number, 15).Value = Me.tbValor.Text.Replace(".", ",")
            comand.Parameters.Add("p_valor_pedido", OracleType.Number, 15).Value = Me.tbValor.Text.Replace(".", ",")
            comand.Parameters.Add("p_obs", OracleType.VarChar, 1000).Value = tbObservacao.Text
            comand.Parameters.Add("p_usuario", OracleType.Number, 15).Value = BelvebexConecta.Default.CodigoUsuario
            comand.Parameters.Add("p_credenciada", OracleType.Number, 7).Value = BelvebexConecta.Default.CodigoCredenciada.ToString()
            comand.Parameters.Add("p_conveniada", OracleType.Number, 7).Value = Me.codconveniada
            pCon.Open()
            comand.ExecuteNonQuery()
            pCon.Close()
            ' The order number is shown as soon as the order is written.
            tbNumerovenda.ReadOnly = False
            tbNumerovenda.Text = pedido
            tbNumerovenda.ReadOnly = True
        Catch ex As Exception
            MessageBox.Show("Erro ao gravar o pedido, favor revisar os valores digitados!" & vbLf & "Erro: " & ex.ToString)
            comand.Dispose()
            pCon.Dispose()
            pCon.Close()
            Exit Sub
        End Try
        comand.Dispose()
        pCon.Dispose()
        pCon.Close()

        pCon = Classe.ConexaoBanco()
        ' The "data_ativacao is null" condition means only the card's first sale sets its
        ' activation time.
        comand = Classe.ConexaoComando("update coml_card_cartao set data_ativacao = sysdate where codigo = :cartao and data_ativacao is null")
        Try
            comand.Connection = pCon
            comand.CommandType = CommandType.Text
            comand.Parameters.AddWithValue("cartao", tbCartao.Text)
            pCon.Open()
            comand.ExecuteNonQuery()
            pCon.Close()
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString)
            comand.Dispose()
            pCon.Dispose()
            pCon.Close()
            Exit Sub
        End Try
        comand.Dispose()
        pCon.Dispose()
        pCon.Close()


        ' The authorization stamp uses the local clock in HH:mm:ss dd/MM/yyyy.
        tbAutorizacao.ReadOnly = False
        tbAutorizacao.Text = "Venda Autorizada às " & DateTime.Now.ToString("HH:mm:ss dd/MM/yyyy")
        tbAutorizacao.ReadOnly = True

        ' Clears the customer and sale inputs for the next sale. tbNumerovenda and tbAutorizacao
        ' keep showing the order just written.
        tbNome.ReadOnly = False
        tbConveniada.ReadOnly = False
        tbBloqueado.ReadOnly = False
        tbDependente.ReadOnly = False
        pdVencto.ReadOnly = False
        tbLimitedispo.ReadOnly = False
        tbNome.Text = ""
        tbCpfcnpj.Text = ""
        tbConveniada.Text = ""
        tbBloqueado.Text = ""
        tbDependente.Text = ""
        tbCartao.Text = ""
        tbValor.Clear()
        tbLimitedispo.Clear()
        pdVencto.Text = DateTime.Today.ToString("dd/MM/yyyy")
        pdParcelas.Text = "1"
        tbNome.ReadOnly = True
        tbConveniada.ReadOnly = True
        tbBloqueado.ReadOnly = True
        tbDependente.ReadOnly = True
        pdVencto.ReadOnly = True
        tbLimitedispo.ReadOnly = True

        ' The order number and print type "0" go into user settings, and from there into the print
        ' command line below.
        My.Settings.p_pedido = pedido
        My.Settings.p_tipo_impressao = "0"
        Dim formPedido As String = "fmb7006.fmx"
        Dim formExecutar As String = "ifrun60.exe"
        ' Builds the argument line for ifrun60.exe. It carries the fmb7006.fmx module path, the
        ' stored connection string as USERID, the company, the branch, the quoted order number,
        ' the print type and the user code.
        Dim Param As String = " module='" & Classe.PathBelvebex() & formPedido & "' " _
                        & "USERID='" & Belvebex.Default.StringConexao & "' " _
                        & "p_empresa=" & BelvebexConecta.Default.CodigoEmpresa _
                        & " p_filial=" & BelvebexConecta.Default.CodigoFilial _
                        & " p_pedido='" & My.Settings.p_pedido & "' " _
                        & "p_tipo =" & My.Settings.p_tipo_impressao _
                        & " p_login=" & BelvebexConecta.Default.CodigoUsuario
        ' Process.Start returns without waiting, so the printout runs alongside the title
        ' generation below.
        Process.Start(formExecutar, Param)

        pCon = Classe.ConexaoBanco()
        ' P_COML_GERA_TITULO_CARD is called with no parameters, after the order and the card
        ' activation were written.
        comand = Classe.ConexaoComando("P_COML_GERA_TITULO_CARD")
        Try
            comand.Connection = pCon
            comand.CommandType = CommandType.StoredProcedure
            pCon.Open()
            comand.ExecuteNonQuery()
            pCon.Close()
            tbNumerovenda.ReadOnly = False
            tbNumerovenda.Text = pedido
            tbNumerovenda.ReadOnly = True
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.ToString)
            comand.Dispose()
            pCon.Dispose()
            pCon.Close()
            Exit Sub
        End Try
        comand.Dispose()
        pCon.Dispose()
        pCon.Close()

    End Sub

    ''' <summary>
    ''' Shows the modal password dialog and returns what the user typed.
    ''' </summary>
    Public Shared Function SenhaVenda(ByVal prompt As String, ByVal title As String, ByVal defaultValue As String) As String
        Dim senha As New FormSenhaVenda()
        senha.FormPrompt = prompt
        senha.FormCaption = title
        senha.DefaultValue = defaultValue
        senha.ShowDialog()
        Dim retornosenha As String = senha.InputResponse
        senha.Close()
        ' In Visual Basic, Nothing compares equal to String.Empty, so a null response also returns
        ' "".
        If (retornosenha = String.Empty) Then
            Return ""
        Else
            Return retornosenha
        End If
    End Function

    ''' <summary>
    ''' Shows the modal seller login and returns the seller code. An empty or null code returns
    ''' Nothing, which FormVendas_Load treats as a cancelled login.
    ''' </summary>
    Public Shared Function LoginVendedor() As String
        Dim login As New FormUsuarioVenda()
        login.ShowDialog()
        Dim retornologin As String = login.CodigoVendedor
        login.Close()
        If (retornologin = String.Empty) Then
            Return Nothing
        Else
            Return retornologin
        End If
    End Function

    ''' <summary>
    ''' A typed card number takes precedence over CPF/CNPJ. With both empty, only a message is
    ''' shown.
    ''' </summary>
    Private Sub btBuscaCliente_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim codigo As String = ""
        Dim cpf As String = ""
        If (Me.tbCartao.Text.Length <> 0) Then
            codigo = Me.tbCartao.Text
            ConsultaCliente(codigo, "")
        ElseIf (Me.tbCpfcnpj.Text.Length <> 0) Then
            cpf = Me.tbCpfcnpj.Text
            ConsultaCliente("", cpf)
        Else
            MessageBox.Show("Informe um número de cartão ou CPF / CNPJ")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Enter acts as Tab here and in the other handlers that send "{TAB}", moving to the next
    ''' control in tab order.
    ''' </summary>
    Private Sub tbCartao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = Chr(13)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub btBuscaCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = Chr(13)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Enter in the CPF/CNPJ box jumps straight to the amount field.
    ''' </summary>
    Private Sub tbCpfcnpj_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = Chr(13)) Then
            Me.tbValor.Focus()
        End If
    End Sub

    Private Sub tbValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = Chr(13)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Enter in the installments field moves focus to the save button.
    ''' </summary>
    Private Sub pdParcelas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = Chr(13)) Then
            Me.btGravar.Focus()
        End If
    End Sub

    Private Sub pdVencto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = Chr(13)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub pdEmissao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = Chr(13)) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Enter on the save button runs the same sale as a click. Nothing is passed for sender and e
    ''' because the handler does not use them.
    ''' </summary>
    Private Sub btGravar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar = Chr(13)) Then
            Me.btGravar_Click(Nothing, Nothing)
        End If
    End Sub

End Class
