' Lets a user find a customer's receivable titles, tick which ones get a bank slip, and produce
' those slips, either through a bank web link or through a stored procedure followed by an
' external report run. Load reads session data and the chosen bank account, BuscarCliente then
' AlimentarTitulo fill the shared DataSet ds and bind it to a grid, and ImprimeBoleto walks the
' ticked rows. For every bank but code 41, ChamarImpressao reloads the titles, restores the ticks
' from the copy dsCopia, stores a barcode image and a shared batch number on each title, and runs
' the report for that batch. An optional second pass writes the report to a PDF file and hands it
' to an external mail program. ImprimeBackground runs the same chain without the user, with every
' title ticked.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Data.OracleClient
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports C1.Win.C1TrueDBGrid
Imports System.Drawing.Image
Imports System.IO
Imports System.Drawing.Imaging
Imports ComboBelvebex
Public Class FormBoleto

    ''' <summary>
    ''' Single instance handed out by Default; cleared when that form closes.
    ''' </summary>
    Private Shared defaultInstance As FormBoleto
    Public Classe As New ClasseBelvebex.ClasseBelvebex
    Dim ComboBelvebex As New ComboBelvebex.ComboBelvebex
    Private c1TDBGridTitulo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    ''' <summary>
    ''' Holds the tables "cliente", "titulos" and "conta"; each is cleared before refilling because
    ''' Fill appends rows to an existing table.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Snapshot of ds taken in ImprimeBoleto, so ChamarImpressao can put back the ticks that
    ''' AlimentarTitulo wipes when it reloads the titles.
    ''' </summary>
    Private dsCopia As New DataSet
    Public Sessao As String = ""
    Public tituloPrograma As String = ""
    Public StringConexao As String = ""
    Public tituloPadrao As String = ""
    Public tituloAvulso As String = ""
    Public _notaFiscal As String = ""
    Public MeuEstilo As Decimal = 1
    Public _codigoUsuario As String = ""
    Private _codigoCedente As String = ""
    ''' <summary>
    ''' Filter clause appended to the title queries; it always compares one column with the bind
    ''' variable :p_filtro, whose value is kept in valorFiltro.
    ''' </summary>
    Private filtro As String = ""
    Private valorFiltro As String = ""
    Public _empresa, _filial, _filialConta As Integer
    Public localPDF As String = ""
    ''' <summary>
    ''' Literal placed in the marcado column of every loaded title: "0" leaves all unticked, while
    ''' ImprimeBackground sets "1" so all start ticked.
    ''' </summary>
    Private marcado As String = "0"
    ''' <summary>
    ''' Batch number shared by every title handled in one print run; set on the first barcode write
    ''' and cleared at the start of each search.
    ''' </summary>
    Public _loteBoleto As String = ""
    Private _instrucao1 As String = ""
    Private _instrucao2 As String = ""
    ''' <summary>
    ''' Set by ImprimeBoleto when at least one ticked title passed ChecarTituloBanco;
    ''' ChamarImpressao does nothing without it.
    ''' </summary>
    Private temTitulosAImprimir As Boolean
    ''' <summary>
    ''' When True, ChamarImpressao sends the report to the file in localPDF instead of the default
    ''' destination.
    ''' </summary>
    Public gerarPDF As Boolean
    Private taxaBoletoBancario As Double
    Private _juros As Double
    Public _contaPadrao As Integer
    ''' <summary>
    ''' _contaCorrente is the account picked in the combo (0 when none); _ContaImprimir is the
    ''' account ChecarTituloBanco settles on.
    ''' </summary>
    Public _contaCorrente, _ContaImprimir As Integer
    Private carteiraComRegistro As Decimal
    Private carteiraSemRegistro As Decimal
    Private tipoLayoutConta As Decimal
    ''' <summary>
    ''' Account passed to the slip procedure for the title currently being processed.
    ''' </summary>
    Public _ContaTitulo As Integer
    ''' <summary>
    ''' Gates the e-mail question after printing; the print button sets it back to True, and the
    ''' e-mail pass sets it to False so the question is not asked again during the second report
    ''' run.
    ''' </summary>
    Public controle2 As Boolean = True
    Private Cols As C1.Win.C1TrueDBGrid.C1DisplayColumnCollection

    ''' <summary>
    ''' Lazily creates the form on first access; after the form closes the handler clears the field,
    ''' so the next access builds a new form instead of returning a disposed one.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormBoleto
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormBoleto()
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    ''' <summary>
    ''' Session values come from other shared instances; if any read fails the remaining reads are
    ''' skipped silently and the fields keep their defaults. Order matters: IniciaVariaveis needs
    ''' Sessao and the company codes, and the account data is loaded after the combos are filled.
    ''' </summary>
    Private Sub FormBoleto_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            StringConexao = Belvebex.Default.StringConexao
            Sessao = BelvebexConecta.Default.Sessao
            _empresa = BelvebexConecta.Default.CodigoEmpresa
            _filial = BelvebexConecta.Default.CodigoFilial
            _codigoUsuario = BelvebexConecta.Default.CodigoUsuario
            tituloPrograma = Belvebex.Default.DescricaoPrograma


        Catch
        End Try

        IniciaVariaveis()
        _filialConta = _filial
        ' Client combo is filled for the company, the account combo for the company and branch.
        ComboBelvebex.ComboCliente(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, cbCliente, False)
        ComboBelvebex.ComboContaCorrente(Sessao, BelvebexConecta.Default.MeuEstilo, _empresa, _filial, cbContaCorrente, False)
        DadosDaConta()
        ' Binding to the "conta" table object keeps the logo in step with later DadosDaConta
        ' calls, since those clear and refill the same table rather than replacing it.
        FiguraBanco.DataSource = ds.Tables("conta")
        FiguraBanco.DataField = "logomarca"
        TxtJuros.Text = _juros.ToString

        'CONTROLE DE PROGRAMA PARA VENDEDOR
        Dim _telePrev As String
        ' A user without full access, or a failed lookup, is treated as restricted.
        Dim sql4 As String = "select acesso_completo from sist_usuario where codigo = " & _codigoUsuario
        Try
            _telePrev = Convert.ToString(Classe.DBRetornaValor(sql4))
        Catch
            _telePrev = "N"
        End Try
        ' Restricted users get the client combo fixed to their own convênio code and locked, and
        ' the e-mail question is switched off.
        If _telePrev = "N" Then
            cbCliente.SelectedValue = BelvebexConecta.Default.CodigoConveniada.ToString
            cbCliente.Enabled = False
            controle2 = False
        End If
        ' Selects the default account loaded from parameter 808 when one was found; any error
        ' while selecting it is ignored.
        Try
            If _contaPadrao <> 0 Then
                cbContaCorrente.SelectedValue = _contaPadrao.ToString
            End If
        Catch
        End Try


    End Sub

    ''' <summary>
    ''' Sets the session on the helper before any query, builds the window title from the company's
    ''' name and codes, creates the grid inside GPVencto with its edit check, and loads two company
    ''' parameters used by printing.
    ''' </summary>
    Public Sub IniciaVariaveis()
        Classe.Sessao = Sessao
        Dim Sql As String
        Dim _titulo As String = Classe.DBRetornaValor("Select fantasia||'('||empresa||'/'||filial||')' from sist_empresa where empresa = " & _empresa & " and filial = " & _filial)
        Me.Text = tituloPrograma & " - " & _titulo
        'gera grade
        c1TDBGridTitulo = Classe.CriaGrade(MeuEstilo)
        GPVencto.Controls.Add(c1TDBGridTitulo)
        AddHandler c1TDBGridTitulo.BeforeColEdit, AddressOf c1TDBGridTitulo_BeforeColEdit
        ' Parameter 204 is formatted with the database's group and decimal separators and then
        ' parsed with the current culture; any failure leaves the interest at 0.
        Sql = "select TO_CHAR(F_SIST_VALOR_PARAMETRO(" & _empresa & ", " & _filial & ", 204),'999G999D00') from dual "
        Try
            _juros = Convert.ToDouble(Classe.DBRetornaValor(Sql))
        Catch
            _juros = 0.00
        End Try
        'CARREGA CONTA PADRAO
        Sql = "select F_SIST_VALOR_PARAMETRO(" & _empresa & ", " & _filial & ", 808) from dual "
        ' Parameter 808 is taken as the default account code; anything that does not convert to an
        ' integer gives 0, meaning no default.
        Try
            _contaPadrao = Convert.ToInt32(Classe.DBRetornaValor(Sql))
        Catch
            _contaPadrao = 0
        End Try
    End Sub


    ''' <summary>
    ''' Works out one filter from the form inputs, loads the single customer matching it into the
    ''' address boxes, then loads that filter's titles. Returns True only when both a customer row
    ''' was found and the title load succeeded; otherwise the user is told nothing was found.
    ''' </summary>
    Private Function BuscarCliente() As Boolean
        _loteBoleto = ""
        Dim cn As OracleConnection = Classe.ConexaoBanco
        Dim Sql As String = ""
        Dim controle As Boolean = False
        TxtCodigoCliente.Text = ""
        TxtBairro.Text = ""
        TxtCEP.Text = ""
        TxtCidade.Text = ""
        TxtComplemento.Text = ""
        TxtNomeCliente.Text = ""
        TxtNumero.Text = ""
        TxtRua.Text = ""
        ' Precedence: standard title number, then loose title number, then invoice; a value in the
        ' client combo then overrides all three.
        If tituloPadrao.Length > 0 Then
            valorFiltro = tituloPadrao
            filtro = " and a.titulo_padrao = :p_filtro"
        ElseIf tituloAvulso.Length > 0 Then
            valorFiltro = tituloAvulso
            filtro = " and a.titulo = :p_filtro"
        ElseIf _notaFiscal.Length > 0 Then
            valorFiltro = _notaFiscal
            filtro = " and a.nota_fiscal = :p_filtro"
        End If
        'BUSCAR POR COMBO
        Try
            ' A SelectedValue of Nothing throws here and is swallowed, keeping the filter chosen
            ' above.
            If cbCliente.SelectedValue.ToString.Length > 0 Then
                valorFiltro = cbCliente.SelectedValue.ToString
                filtro = " and a.cliente = :p_filtro"
            ElseIf cbCliente.Text.Length > 0 Then
                valorFiltro = cbCliente.SelectedValue.ToString
                filtro = " and a.cliente = :p_filtro"
            End If
        Catch
        End Try

        ' Length is converted to Boolean, so any non-empty filter counts as true.
        If filtro.Length Then

            ' Only the first matching title's customer is fetched (rownum = 1); the outer joins
            ' keep the customer even when its city or state is missing.
            Sql = "select b.codigo, f_sist_translate(b.nome) nome, f_sist_translate(b.ende_cob) ende_cob, " & _
                  " b.numero_cob, f_sist_translate(b.bairro_cob) bairro_cob, c.descricao cidade, " & _
                  " f_sist_translate(b.complemento_cob) complemento_cob, b.cep_cob, d.sigla uf_cob" & _
                  " from crec_titulo a, v_coml_cliente b, sist_cidade c, sist_estado d " & _
                  " where a.empresa = " & _empresa & filtro & " and a.cliente = b.codigo " & _
                  " and b.cidade_cob = c.codigo(+) " & _
                  " and c.estado = d.codigo(+) " & _
                  " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11) " & _
                  " and rownum = 1 "

            Try
                cn.Open()

                'PREENCHE DATASET
                Dim da_clientes As New OracleDataAdapter(Sql, cn)
                da_clientes.SelectCommand.Parameters.Add(New OracleParameter("p_filtro", valorFiltro))
                da_clientes.Fill(ds, "cliente")
                cn.Close()

                ' Zero rows leaves controle False, so the loop below does not run and the "not
                ' found" message is shown.
                If Convert.ToDecimal(ds.Tables("cliente").Rows.Count.ToString) = 0 Then
                    controle = False
                End If

                'atualizar campos do cliente
                Dim y As Integer
                For y = 0 To ds.Tables("cliente").Rows.Count - 1
                    TxtCodigoCliente.Text = ds.Tables("cliente").Rows(y)("codigo").ToString
                    TxtBairro.Text = ds.Tables("cliente").Rows(y)("bairro_cob").ToString
                    TxtCEP.Text = ds.Tables("cliente").Rows(y)("cep_cob").ToString
                    TxtCidade.Text = ds.Tables("cliente").Rows(y)("cidade").ToString
                    TxtComplemento.Text = ds.Tables("cliente").Rows(y)("complemento_cob").ToString
                    TxtNomeCliente.Text = ds.Tables("cliente").Rows(y)("nome").ToString
                    TxtNumero.Text = ds.Tables("cliente").Rows(y)("numero_cob").ToString
                    TxtRua.Text = ds.Tables("cliente").Rows(y)("ende_cob").ToString
                    TxtUF.Text = ds.Tables("cliente").Rows(y)("uf_cob").ToString
                    controle = True
                Next

            Catch ex As Exception
                cn.Close()
                cn.Dispose()
                MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                controle = False
            Finally
                cn.Close()
                cn.Dispose()
            End Try

            Try
                ' Cleared so the next search starts empty; the table does not exist before the
                ' first Fill, hence the ignored error.
                ds.Tables("cliente").Clear()
            Catch
            End Try

            If controle Then
                controle = AlimentarTitulo()
            End If
            If Not controle Then
                MessageBox.Show("O título não foi encontrado")
            End If

        Else

            MessageBox.Show("Favor selecionar um parâmetro de filtro acima", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            controle = False

        End If

        Return controle

    End Function

    ''' <summary>
    ''' Reloads every title matching the current filter with marcado set to the form's literal, then
    ''' binds and formats the grid. Called from BuscarCliente and again from ChamarImpressao, which
    ''' relies on the reload to read codigo_barras and the other bank fields after the slip
    ''' procedure has run.
    ''' </summary>
    Private Function AlimentarTitulo() As Boolean
        Try
            ' Clear keeps the grid's bound table object; the table is missing on the first call,
            ' hence the ignored error.
            ds.Tables("titulos").Clear()
        Catch
        End Try

        Dim controle As Boolean = False
        Dim cn As OracleConnection = Classe.ConexaoBanco

        Dim Sql As String = ""
        ' nosso_numero shows a fixed text when a borderô exists but no number has come back, so
        ' the grid and the checks in ImprimeBoleto see it as non-empty. The bank account join uses
        ' _filialConta, not the title's own branch.
        Sql = "select '" & marcado & "' marcado, a.titulo, a.emissao, a.vencto, a.saldo," & _
                " a.pedido, a.nota_fiscal, c.nome||' - '||a.conta_banco desc_conta, " & _
                " c.agencia, a.num_titulo_banco,  " & _
                " CASE WHEN (a.nosso_numero is null and a.bordero is not null) THEN 'SEM RETORNO BANCARIO' " & _
                "       ELSE a.nosso_numero  " & _
                "  END AS nosso_numero, " & _
                " a.bordero, a.carteira, a.barras_representacao, a.codigo_barras, " & _
                " a.obs||' '||b.mensagem_boleto obs, a.conta_banco " & _
                " from crec_titulo a, v_coml_cliente b, cont_conta_banco c" & _
                " where a.empresa = " & _empresa & _
                " and a.cliente = b.codigo " & _
                " and a.empresa = c.empresa(+) " & _
                " and " & _filialConta & " = c.filial(+) " & _
                " and a.conta_banco = c.codigo(+) " & filtro & _
                " and a.situacao in (0,1,2,3,4,5,6,7,8,9,11) " & _
                " order by a.titulo_padrao, a.emissao, a.vencto"

        Try

            cn.Open()
            'PREENCHE DATASET
            Dim da_titulos As New OracleDataAdapter(Sql, cn)
            ' The bind value is added only when a filter exists, because only the filter clause
            ' carries :p_filtro.
            If filtro.Length > 0 Then
                da_titulos.SelectCommand.Parameters.Add(New OracleParameter("p_filtro", valorFiltro))
            End If
            da_titulos.Fill(ds, "titulos")
            cn.Close()

            'configura PrimaryKey
            Dim pkTitulos(0) As DataColumn
            ' Primary key on titulo lets ChamarImpressao look up rows of the copied table with
            ' Rows.Find.
            pkTitulos(0) = ds.Tables("titulos").Columns("titulo")
            ds.Tables("titulos").PrimaryKey = pkTitulos
            ds.Tables("titulos").DefaultView.Sort = "titulo"

            ' Column names used in the captions, widths and locks below must match the aliases in
            ' the query.
            c1TDBGridTitulo.SetDataBinding(ds, "titulos")

            'Caption da grade
            c1TDBGridTitulo.Columns("titulo").Caption = "Título"
            c1TDBGridTitulo.Columns("emissao").Caption = "Emissão"
            c1TDBGridTitulo.Columns("vencto").Caption = "Vencto"
            c1TDBGridTitulo.Columns("saldo").Caption = "Valor"
            c1TDBGridTitulo.Columns("pedido").Caption = "Pedido"
            c1TDBGridTitulo.Columns("nota_fiscal").Caption = "NF"
            c1TDBGridTitulo.Columns("num_titulo_banco").Caption = "Nº título banco"
            c1TDBGridTitulo.Columns("nosso_numero").Caption = "Nosso número"
            c1TDBGridTitulo.Columns("desc_conta").Caption = "Conta banco"
            c1TDBGridTitulo.Columns("carteira").Caption = "Carteira"
            c1TDBGridTitulo.Columns("barras_representacao").Caption = "Código barras"
            c1TDBGridTitulo.Columns("obs").Caption = "Observações"
            c1TDBGridTitulo.Columns("agencia").Caption = "Agência"
            c1TDBGridTitulo.Columns("marcado").Caption = "Imprimir"
            c1TDBGridTitulo.Columns("bordero").Caption = "Borderô"

            'Ajusta o tamanho da grade
            Cols = c1TDBGridTitulo.Splits(0).DisplayColumns
            c1TDBGridTitulo.ExtendRightColumn = True

            Cols("titulo").Width = 100
            Cols("emissao").Width = 70
            Cols("vencto").Width = 70
            Cols("saldo").Width = 80
            Cols("pedido").Width = 80
            Cols("agencia").Width = 70
            Cols("nota_fiscal").Width = 80
            Cols("num_titulo_banco").Width = 130
            Cols("desc_conta").Width = 100
            Cols("nosso_numero").Width = 130
            Cols("carteira").Width = 60
            Cols("barras_representacao").Width = 335
            Cols("obs").Width = 200
            Cols("bordero").Width = 80

            Cols("codigo_barras").Visible = False
            Cols("conta_banco").Visible = False

            'Lock as colunas
            Cols("titulo").Locked = True
            Cols("emissao").Locked = True
            Cols("vencto").Locked = True
            Cols("saldo").Locked = True
            Cols("pedido").Locked = True
            Cols("agencia").Locked = True
            Cols("nota_fiscal").Locked = True
            Cols("num_titulo_banco").Locked = True
            Cols("desc_conta").Locked = True
            Cols("nosso_numero").Locked = True
            Cols("carteira").Locked = True
            Cols("barras_representacao").Locked = True
            Cols("obs").Locked = True
            Cols("bordero").Locked = True

            'Formata a coluna Marcado em checkbox
            Cols("marcado").Width = 60
            Cols("marcado").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
            Cols("marcado").HeadingStyle.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Center
            c1TDBGridTitulo.Columns("saldo").NumberFormat = "###,###,##0.00"
            ' Shows marcado as a checkbox mapped to the strings "0" and "1", which is why the
            ' print code tests for "1" (and also "True").
            Dim items As C1.Win.C1TrueDBGrid.ValueItems = c1TDBGridTitulo.Columns("marcado").ValueItems
            items.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
            items.Values.Clear()
            items.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("0", False))
            items.Values.Add(New C1.Win.C1TrueDBGrid.ValueItem("1", True))
            controle = True
        Catch ex As Exception
            cn.Close()
            cn.Dispose()
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            controle = False
        Finally
            cn.Close()
            cn.Dispose()
        End Try

        Return controle
    End Function

    ''' <summary>
    ''' Column 0 is marcado; by the query's column order, 11 is bordero and 9 is num_titulo_banco. A
    ''' title sent in a borderô that has no bank title number yet cannot be ticked. Example: bordero
    ''' "120" with num_titulo_banco empty cancels the edit and shows the message.
    ''' </summary>
    Private Sub c1TDBGridTitulo_BeforeColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColEditEventArgs)
        If e.ColIndex = 0 Then
            If c1TDBGridTitulo(c1TDBGridTitulo.Row, 11).ToString.Length <> 0 AndAlso c1TDBGridTitulo(c1TDBGridTitulo.Row, 9).ToString.Length = 0 Then
                MessageBox.Show("Você não pode marcar este título pois o mesmo está no banco sem retorno processado, aguarde o retorno.", "OPA! ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Loads the account in _contaCorrente and its bank, fills the bank labels, payment texts and
    ''' instructions, and stores the fee, wallet and layout values used later. Only active accounts
    ''' with a non-zero bank code match; with no match the labels keep their previous text.
    ''' </summary>
    Private Sub DadosDaConta()

        Dim Sql As String = ""
        Dim CarteiraRegistro As Decimal = 0
        Dim cn As OracleConnection = Classe.ConexaoBanco

        Try
            ' Cleared rather than recreated so the bound logo control keeps its table.
            ds.Tables("conta").Clear()
        Catch
        End Try

        Sql = " select a.nome, a.cnb, a.taxa_boleto_bancario, a.carteira_impressa_boleto, a.modalidade_cobranca, " & _
              " a.codigo_cedente, convenio, nvl(a.sequencia_bloqueto,0), a.agencia, rtrim(ltrim(a.digito_agencia)), " & _
              " a.conta_corrente, a.digito_conta, a.carteira, b.descricao desc_banco, " & _
              " b.texto_local_pagto_1, b.texto_local_pagto_2, b.instrucoes_1, b.instrucoes_2, b.logomarca, a.taxa_boleto_bancario, " & _
              " a.carteira_sem_registro, a.tipo_layout, a.modalidade_cobranca " & _
              " from cont_conta_banco a, cont_banco b" & _
              " where a.empresa = " & _empresa & " and a.filial  = " & _filial & _
              " and a.codigo  = " & _contaCorrente & _
              " and a.data_inativo is null " & _
              " and a.cnb <> 0 " & _
              " and a.cnb = b.codigo "

        Try
            cn.Open()
            'PREENCHE DATASET - principal com a grade na sessao atual
            Dim da_conta As New OracleDataAdapter(Sql, cn)
            da_conta.Fill(ds, "conta")
            cn.Close()

            Dim y As Integer
            ' With several rows the last one wins; each optional numeric field is parsed in its
            ' own Try so one bad value does not stop the rest.
            For y = 0 To ds.Tables("conta").Rows.Count - 1
                LblCodigoBanco.Text = ds.Tables("conta").Rows(y)("cnb").ToString
                LblNomeBanco.Text = ds.Tables("conta").Rows(y)("desc_banco").ToString
                Try
                    TxtInstrucao1.Text = ds.Tables("conta").Rows(y)("instrucoes_1").ToString
                Catch
                End Try
                Try
                    TxtInstrucao2.Text = ds.Tables("conta").Rows(y)("instrucoes_2").ToString
                Catch
                End Try
                Try
                    _instrucao1 = ds.Tables("conta").Rows(y)("instrucoes_1").ToString
                    _instrucao2 = ds.Tables("conta").Rows(y)("instrucoes_2").ToString
                Catch
                End Try

                TxtInfoPagto1.Text = ds.Tables("conta").Rows(y)("texto_local_pagto_1").ToString
                TxtInfoPagto2.Text = ds.Tables("conta").Rows(y)("texto_local_pagto_2").ToString
                _codigoCedente = ds.Tables("conta").Rows(y)("codigo_cedente").ToString
                Try
                    taxaBoletoBancario = Convert.ToDouble(ds.Tables("conta").Rows(y)("taxa_boleto_bancario").ToString)
                Catch
                End Try
                Try
                    carteiraComRegistro = Convert.ToDecimal(ds.Tables("conta").Rows(y)("carteira").ToString)
                Catch
                End Try
                Try
                    carteiraSemRegistro = Convert.ToDecimal(ds.Tables("conta").Rows(y)("carteira_sem_registro").ToString)
                Catch
                End Try
                Try
                    tipoLayoutConta = Convert.ToDecimal(ds.Tables("conta").Rows(y)("tipo_layout").ToString)
                Catch
                End Try
                Try
                    CarteiraRegistro = Convert.ToDecimal(ds.Tables("conta").Rows(y)("modalidade_cobranca").ToString)
                Catch
                End Try

                ' Modality 1 ticks the "com registro" option; any other value, or a failed parse
                ' leaving 0, ticks "sem registro". ImprimeBoleto later turns "com registro" into
                ' tipo 0 and the other option into 1.
                If CarteiraRegistro = 1 Then
                    OpcaoComRegistro.Checked = True
                Else
                    OpcaoSemRegistro.Checked = True
                End If

            Next

        Catch ex As Exception
            cn.Close()
            cn.Dispose()
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cn.Close()
            cn.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Copies the two title boxes into the public filter fields before searching; the invoice
    ''' filter comes only from callers setting _notaFiscal.
    ''' </summary>
    Private Sub BtConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tituloPadrao = TxtTituloPadrao.Text
        tituloAvulso = TxtTituloAvulso.Text

        BuscarCliente()

    End Sub

    ''' <summary>
    ''' Re-enables the e-mail question for a manual print.
    ''' </summary>
    Private Sub btImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        controle2 = True
        ImprimeBoleto()
    End Sub

    ''' <summary>
    ''' A missing or non-numeric selection gives 0, which keeps the previously loaded account data
    ''' on screen.
    ''' </summary>
    Private Sub cbContaCorrente_RowChange(sender As Object, e As EventArgs)
        'BUSCAR POR COMBO
        Try
            _contaCorrente = Convert.ToInt32(cbContaCorrente.SelectedValue.ToString)
        Catch
            _contaCorrente = 0
        End Try


        If _contaCorrente <> 0 Then
            DadosDaConta()
        End If
    End Sub

    ''' <summary>
    ''' Renders the barcode text as a JPEG, shows it in ImgBarra and writes it, with the batch
    ''' number, into the title row in one committed transaction. Returns False and shows the error
    ''' if any step fails.
    ''' </summary>
    Private Function GravaCodigoBarras(ByVal _codigoBarras As String, ByVal _titulo As String, ByVal _filialTitulo As Decimal) As Boolean

        Dim controle As Boolean = True

        ' The batch number is built once from the database clock and reused for every later title
        ' until BuscarCliente clears it, so all slips of one run share it.
        If _loteBoleto.Length = 0 Then
            _loteBoleto = Classe.DBRetornaValor("select to_char(sysdate,'DDMMYYHH24MISSSSS') FROM DUAL")
        End If

        ' The outer Try catches failures obtaining the connection; the inner one handles the
        ' database steps and always disposes the command and closes the connection.
        Try
            Dim connection As OracleConnection = Classe.ConexaoBanco
            Dim command As New OracleCommand
            Dim transaction As OracleTransaction
            Dim loBlob As OracleLob = Nothing

            Try
                connection.Open()
                command = connection.CreateCommand()

                'Inicia a transaçao
                transaction = connection.BeginTransaction()
                command.Transaction = transaction

                ' 1 - cria o lob temporario
                command.CommandText = "declare yy blob; begin  dbms_lob.createtemporary(yy, false, 0); :tempblob := yy; end;"
                ' An Oracle temporary BLOB is created on the server and returned through this
                ' output parameter, giving a LOB locator the client can write into.
                command.Parameters.Add(New OracleParameter("tempblob", OracleType.Blob)).Direction = ParameterDirection.Output
                command.ExecuteNonQuery()

                ' cria figura
                Dim fs As New MemoryStream()

                codBarraLote.Text = _codigoBarras
                ' The previous image is disposed before being replaced so its resources are
                ' released.
                If ImgBarra.Image IsNot Nothing Then ImgBarra.Image.Dispose()
                ImgBarra.Image = codBarraLote.GetImage(ImageFormat.Jpeg)
                ImgBarra.Image.Save(fs, ImageFormat.Jpeg)
                Dim arrImage() As Byte = fs.ToArray()

                ' 2 - escreve a figura dentro do lob temporario
                loBlob = CType(command.Parameters(0).Value, OracleLob)
                ' BeginBatch and EndBatch wrap the write in a single open and close of the LOB.
                loBlob.BeginBatch(OracleLobOpenMode.ReadWrite)
                loBlob.Write(arrImage, 0, arrImage.Length)
                loBlob.EndBatch()

                'Atualiza campo figura no titulo
                command.Parameters.Clear()
                command.CommandType = CommandType.Text
                ' The same command is reused, so its parameters were cleared and this update binds
                ' the BLOB, the batch number and the title.
                Dim sql As String = "update crec_titulo " & _
                " set figura_codigo_barras = :blb, " & _
                " lote_boleto = :lote" & _
                " where empresa = " & _empresa & _
                " and titulo = :titulo"

                command.CommandText = sql
                command.Parameters.Add(New OracleParameter("blb", OracleType.Blob)).Value = loBlob
                command.Parameters.Add(New OracleParameter("lote", OracleType.VarChar)).Value = _loteBoleto
                command.Parameters.Add(New OracleParameter("titulo", OracleType.VarChar)).Value = _titulo

                command.ExecuteNonQuery()

                transaction.Commit()

            Catch ex As Exception
                MessageBox.Show("Erro na montagem do código de barras e gravação do lote: " & ex.Message)
                controle = False

            Finally
                command.Dispose()
                connection.Close()
            End Try
        Catch ex As Exception
            MessageBox.Show("Erro na montagem do código de barras: " & ex.Message)
            controle = False
        End Try

        Return controle

    End Function

    ''' <summary>
    ''' For each ticked title it picks the account, checks it with ChecarTituloBanco, then either
    ''' opens the bank's web slip (bank code 41) or calls the stored procedure
    ''' pkgCobrancaEscritural.proc_gera_boleto; afterwards it runs the report and may e-mail a PDF.
    ''' Returns False only when an unexpected error escapes; procedure failures stop the loop but
    ''' still return True.
    ''' </summary>
    Public Function ImprimeBoleto() As Boolean
        Dim Valor As Double = 0.00
        Dim sql As String = ""
        Dim InfoPagto As String = ""
        Dim controle As Integer = 0
        Dim TipoCobranca As Decimal = 0

        ' The radio choice maps inversely: "com registro" sends 0, "sem registro" sends 1.
        If OpcaoComRegistro.Checked Then
            TipoCobranca = 0
        Else
            TipoCobranca = 1
        End If

        temTitulosAImprimir = False
        Try
            dsCopia.Tables("titulos").Clear()
        Catch
        End Try
        ' Snapshot of the ticks taken before anything reloads ds.
        dsCopia = ds.Copy

        Try
            For y As Integer = 0 To ds.Tables("titulos").Rows.Count - 1

                ' The checkbox stores "1"; "True" is accepted as well.
                If ds.Tables("titulos").Rows(y)("marcado").ToString = "True" Or ds.Tables("titulos").Rows(y)("marcado").ToString = "1" Then

                    If _contaCorrente = 0 AndAlso ds.Tables("titulos").Rows(y)("conta_banco").ToString.Length = 0 Then
                        MessageBox.Show("Você precisa selecionar a conta bancária que fará o recebimento do boleto")
                        Exit For
                    End If

                    ' A title already tied to an account with a nosso número keeps that account;
                    ' otherwise the account chosen in the combo is used.
                    If ds.Tables("titulos").Rows(y)("conta_banco").ToString.Length > 0 AndAlso ds.Tables("titulos").Rows(y)("nosso_numero").ToString.Length > 0 Then
                        _ContaTitulo = Convert.ToInt32(ds.Tables("titulos").Rows(y)("conta_banco").ToString)
                    Else
                        _ContaTitulo = _contaCorrente
                    End If

                    If ChecarTituloBanco(ds.Tables("titulos").Rows(y)("titulo").ToString _
                                        , ds.Tables("titulos").Rows(y)("conta_banco").ToString _
                                        , ds.Tables("titulos").Rows(y)("nosso_numero").ToString _
                                        , ds.Tables("titulos").Rows(y)("codigo_barras").ToString _
                                        , ds.Tables("titulos").Rows(y)("bordero").ToString) Then

                        temTitulosAImprimir = True

                        ' Bank 41 needs no procedure: payment texts and instructions are joined
                        ' with <br> and translated in the database, then each value is URL-encoded
                        ' into the bank's link and opened with the shell's default handler. Single
                        ' quotes are doubled because the texts sit inside a SQL string literal.
                        If LblCodigoBanco.Text = "41" Then
                            'Banrisul
                            Dim Mensagem As String = "select f_sist_translate('" & TxtInfoPagto1.Text.Replace("'", "''") & "<br> " & TxtInfoPagto2.Text.Replace("'", "''") & "<BR>" & TxtInstrucao1.Text.Replace("'", "''") & "<br> " & TxtInstrucao2.Text.Replace("'", "''") & "') from dual"
                            InfoPagto = Classe.DBRetornaValor(Mensagem)
                            Try
                                ' Value is formatted with the current culture before encoding;
                                ' example 1234.5 becomes "1.234,50" under pt-BR.
                                Valor = Convert.ToDouble(ds.Tables("titulos").Rows(y)("saldo").ToString)
                                sql = "https://www.banrisul.com.br/bbl/link/ativa.asp?CodCedente=" & CodificaParametroUrl(_codigoCedente) & "&Valor=" & CodificaParametroUrl(Valor.ToString("###,###,##0.00")) & _
                                         "&SeuNumero=" & CodificaParametroUrl(ds.Tables("titulos").Rows(y)("titulo").ToString) & "&DiaVcto=" & Convert.ToDateTime(ds.Tables("titulos").Rows(y)("vencto").ToString).ToString("dd") & _
                                         "&MesVcto=" & Convert.ToDateTime(ds.Tables("titulos").Rows(y)("vencto").ToString).ToString("MM") & _
                                         "&AnoVcto=" & Convert.ToDateTime(ds.Tables("titulos").Rows(y)("vencto").ToString).ToString("yyyy") & _
                                         "&NomeSacado=" & CodificaParametroUrl(TxtNomeCliente.Text) & _
                                         "&Endereco=" & CodificaParametroUrl(TxtRua.Text & ", " & TxtNumero.Text) & _
                                         "&Cidade=" & CodificaParametroUrl(TxtCidade.Text) & _
                                         "&UF=" & CodificaParametroUrl(TxtUF.Text) & _
                                         "&CEP=" & CodificaParametroUrl(TxtCEP.Text) & _
                                         "&Observacoes=" & CodificaParametroUrl(InfoPagto)

                                Dim Pdf_Boleto As System.Diagnostics.Process
                                Pdf_Boleto = New System.Diagnostics.Process
                                Pdf_Boleto.StartInfo.UseShellExecute = True
                                Pdf_Boleto.StartInfo.FileName = sql
                                Pdf_Boleto.StartInfo.CreateNoWindow = False
                                Pdf_Boleto.Start()
                            Catch ex As Exception
                                MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try

                        ElseIf LblCodigoBanco.Text = "341" Or LblCodigoBanco.Text = "1" Or _
                            LblCodigoBanco.Text = "237" Or LblCodigoBanco.Text = "033" Or _
                            LblCodigoBanco.Text = "104" Or LblCodigoBanco.Text = "399" Or LblCodigoBanco.Text = "748" Then

                            ' The other listed bank codes go through the stored procedure, each
                            ' title on its own connection and transaction.
                            Dim conn As OracleConnection = Classe.ConexaoBanco

                            conn.Open()
                            Dim comm As OracleCommand = Classe.ConexaoComando("pkgCobrancaEscritural.proc_gera_boleto")

                            comm.Connection = conn
                            comm.CommandType = CommandType.StoredProcedure

                            Dim tran As OracleTransaction = conn.BeginTransaction(IsolationLevel.ReadCommitted)
                            comm.Connection = conn

                            comm.CommandType = CommandType.StoredProcedure
                            comm.Transaction = tran

                            Try
                                'passagem de parametros
                                comm.Parameters.Add("p_empresa", OracleType.Number, 5).Value = _empresa
                                comm.Parameters.Add("p_filial", OracleType.Number, 5).Value = _filial
                                comm.Parameters.Add("p_titulo", OracleType.VarChar, 20).Value = ds.Tables("titulos").Rows(y)("titulo").ToString
                                comm.Parameters.Add("p_conta_corrente", OracleType.Number, 20).Value = _ContaTitulo
                                comm.Parameters.Add("p_login", OracleType.Number, 20).Value = _codigoUsuario
                                comm.Parameters.Add("p_tipo_cobranca", OracleType.Number, 10).Value = TipoCobranca
                                'parametros de saida
                                comm.Parameters.Add("p_controle", OracleType.Number, 10).Direction = ParameterDirection.Output
                                comm.Parameters.Add("p_mensagem", OracleType.VarChar, 4000).Direction = ParameterDirection.Output

                                'executa procedure
                                comm.ExecuteNonQuery()

                                'definir mensagem que deve ser exibida
                                Try
                                    ' p_controle 0 means success, and a value that cannot be
                                    ' converted is also taken as 0. Any other value shows
                                    ' p_mensagem and stops processing further titles.
                                    controle = Convert.ToInt32(comm.Parameters("p_controle").Value.ToString)
                                Catch
                                    controle = 0
                                End Try


                                If controle <> 0 Then
                                    MessageBox.Show("Erro: " & comm.Parameters("p_mensagem").Value.ToString)
                                    Exit For
                                End If

                            Catch ex As Exception
                                MessageBox.Show("Erro: " & ex.ToString)
                                Exit For
                            Finally
                                comm.Parameters.Clear()
                                comm.Dispose()
                                conn.Dispose()

                                conn.Close()
                            End Try
                        End If
                    Else
                        ' A title rejected by ChecarTituloBanco sets controle to 1; the report
                        ' below runs only while controle is 0.
                        controle = 1
                    End If
                End If

                'fim do check

            Next

            ' The report runs only with no pending error and at least one accepted title; bank 41
            ' has already opened its slips in the loop.
            If controle = 0 Then
                If temTitulosAImprimir Then
                    If LblCodigoBanco.Text <> "41" Then
                        ChamarImpressao()
                    End If
                Else
                    MessageBox.Show("Você não selecionou nenhum título para impressão")
                End If
                ' controle2 is cleared before the report is generated again, so that pass does
                ' not ask again. gerarPDF makes that pass write the
                ' report to localPDF instead of the printer.
                If controle2 AndAlso temTitulosAImprimir Then
                    Dim pergunta As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.No
                    pergunta = System.Windows.Forms.MessageBox.Show("Deseja enviar e-mail do boleto gerado?", "E-mail do boleto", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1)
                    If pergunta = System.Windows.Forms.DialogResult.Yes Then
                        controle2 = False
                        gerarPDF = True
                        ' The PDF path is wrapped in double quotes and named after the batch
                        ' number, so the report's DESNAME and the mail program's last argument
                        ' each stay one token even with spaces.
                        localPDF = Convert.ToChar(34) & "C:\Belvebex\" & _loteBoleto & ".pdf" & Convert.ToChar(34)
                        If LblCodigoBanco.Text <> "41" Then
                            ChamarImpressao()
                        End If
                        ' The recipient is the first customer found with a title in this batch for
                        ' the current company and branch.
                        Dim s1 As String = "select a.e_mail from v_coml_cliente a, crec_titulo b where b.lote_boleto = '" & _loteBoleto & "' and b.empresa = " & _empresa & " and b.filial = " & _filial & " and a.codigo = b.cliente and rownum = 1"
                        Dim sMailDestinatario = Convert.ToString(Classe.DBRetornaValor(s1))
                        Dim sArquivoComando As String = "c:\belvebex\erp\sendmail.exe "
                        ' Arguments are recipient, subject, HTML body and PDF path, each in double
                        ' quotes; quotes are stripped from the address so it cannot split its
                        ' argument.
                        Dim sArquivoParametros As String = " " & Convert.ToChar(34) & Replace(sMailDestinatario, Convert.ToChar(34), "") & Convert.ToChar(34) & " " & Convert.ToChar(34) & "Cobrança Mensal" & Convert.ToChar(34) & " " & Convert.ToChar(34) & "Segue anexo boleto da cobrança mensal.<br><br>Att.<br><br>RalteTix" & Convert.ToChar(34) & " " & localPDF
                        System.Diagnostics.Process.Start(sArquivoComando, sArquivoParametros)
                        gerarPDF = False
                        ' Blocks the UI thread for 8 seconds (8000 ms) after starting the mail
                        ' program.
                        System.Threading.Thread.Sleep(8000)
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try


        Return True

    End Function

    ''' <summary>
    ''' Reloads the titles, restores the user's ticks from dsCopia, writes a barcode image and batch
    ''' number for each ticked title, then runs the slip report for that batch. Text typed in the
    ''' instruction boxes wins over the account's stored instructions.
    ''' </summary>
    Private Sub ChamarImpressao()
        Dim controle As Boolean = True
        Dim Instrucao1 As String = ""
        Dim Instrucao2 As String = ""

        Try
            If TxtInstrucao1.Text.ToString.Length > 0 Then
                Instrucao1 = TxtInstrucao1.Text.ToString
            Else
                Instrucao1 = _instrucao1
            End If
        Catch
            Instrucao1 = _instrucao1
        End Try

        Try
            If TxtInstrucao2.Text.ToString.Length > 0 Then
                Instrucao2 = TxtInstrucao2.Text.ToString
            Else
                Instrucao2 = _instrucao2
            End If
        Catch
            Instrucao2 = _instrucao2
        End Try

        ' Nothing happens unless ImprimeBoleto accepted at least one title.
        If temTitulosAImprimir Then
            'PRIMEIRA COISA NECESSARIA SUBMETER ESSES TITULOS PARA GRAVAR OS CODIGOS DE BARRA.

            AlimentarTitulo()
            ' The reload above resets every marcado to the form literal and picks up data written
            ' by the slip procedure.
            Dim listaTitulos As String = ""

            For y As Integer = 0 To ds.Tables("titulos").Rows.Count - 1
                Dim _titulo As String = ds.Tables("titulos").Rows(y)("titulo").ToString
                Dim dr As DataRow
                ' Rows.Find works because the copy carries the primary key on titulo; dr(0) is
                ' marcado, the first column of the query. Titles not found in the copy keep the
                ' reloaded value.
                dr = dsCopia.Tables("titulos").Rows.Find(_titulo)
                If Not dr Is Nothing Then
                    ds.Tables("titulos").Rows(y)("marcado") = dr(0).ToString

                    If ds.Tables("titulos").Rows(y)("marcado").ToString = "True" Or ds.Tables("titulos").Rows(y)("marcado").ToString = "1" Then

                        'MONTA CODIGO DE TITULO
                        If listaTitulos.Length = 0 Then
                            ' Builds a quoted list, e.g. titles 10 and 11 give "'10', '11'"; below
                            ' only its emptiness is checked.
                            listaTitulos = "'" & ds.Tables("titulos").Rows(y)("titulo").ToString & "'"
                        Else
                            listaTitulos = listaTitulos & ", '" & ds.Tables("titulos").Rows(y)("titulo").ToString & "'"
                        End If

                        controle = GravaCodigoBarras(ds.Tables("titulos").Rows(y)("codigo_barras").ToString, ds.Tables("titulos").Rows(y)("titulo").ToString, _filial)
                        ' The first failed barcode write stops the loop and skips the report.
                        If controle = False Then
                            Exit For
                        End If

                    End If
                End If

            Next

            If controle AndAlso listaTitulos.Length > 0 Then
                'Encerra e chama o report boleto
                Dim sNomeReport As String = "rel0119-ideal.rep"

                ' Command line for the report runner: module path, connection string as USERID,
                ' company, branch, batch and bank, then the instructions in double quotes with
                ' their own quotes removed, e.g. Não "protestar" becomes p_instrucao1="Não
                ' protestar", followed by fee and interest.
                Dim repBoleto As String = " module='" & Classe.PathBelvebex & sNomeReport & _
                        "' USERID='" & StringConexao & "' " & _
                        " p_empresa=" & _empresa & _
                        "  p_filial=" & _filial & _
                        "  p_lote_boleto='" & _loteBoleto & "'" & _
                        " p_banco=" & LblCodigoBanco.Text & _
                        " p_instrucao1=" & Convert.ToChar(34) & Replace(Instrucao1, Convert.ToChar(34), "") & Convert.ToChar(34) & _
                        " p_instrucao2=" & Convert.ToChar(34) & Replace(Instrucao2, Convert.ToChar(34), "") & Convert.ToChar(34) & _
                        " p_taxa=" & taxaBoletoBancario.ToString & _
                        "  p_juros=" & _juros.ToString & " "

                ' The e-mail pass routes the output to a PDF file at localPDF.
                If gerarPDF Then
                    repBoleto = repBoleto & " DESTYPE=FILE  DESFORMAT=PDF MODE=DEFAULT  PRINTJOB=NO DESNAME=" & localPDF
                End If
                Classe.GeraRelatorioReports(repBoleto)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Ticks only titles with no borderô; titles already sent to the bank keep their current state.
    ''' </summary>
    Private Sub BtMarcarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For y As Integer = 0 To ds.Tables("titulos").Rows.Count - 1
            If ds.Tables("titulos").Rows(y)("bordero").ToString.Length = 0 Then
                ds.Tables("titulos").Rows(y)("marcado") = "1"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unticks every row, with no borderô check.
    ''' </summary>
    Private Sub BtDesmarcarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For y As Integer = 0 To ds.Tables("titulos").Rows.Count - 1
            ds.Tables("titulos").Rows(y)("marcado") = "0"
        Next
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control, wrapping at the end; Alt+G prints, Alt+M ticks all,
    ''' Alt+D unticks all and Alt+C searches, by calling the button handlers directly.
    ''' </summary>
    Private Sub FormBoleto_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        'Troca o enter pelo tab
        Dim frm As Form = CType(sender, Form)
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(frm.ActiveControl, True, False, True, True)
        End If

        ' Atalhos do teclado
        If e.Alt = True AndAlso e.KeyCode = Keys.G Then
            'chama botao imprimir
            btImprimir_Click(Nothing, Nothing)
        End If
        If e.Alt = True AndAlso e.KeyCode = Keys.M Then
            'chama botao marcar todos
            BtMarcarTodos_Click(Nothing, Nothing)
        End If
        If e.Alt = True AndAlso e.KeyCode = Keys.D Then
            'chama botao desmarcar todos
            BtDesmarcarTodos_Click(Nothing, Nothing)
        End If
        If e.Alt = True AndAlso e.KeyCode = Keys.C Then
            'chama botao consultar
            BtConsultar_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Decides whether a title may be printed with the current account and which account applies,
    ''' asking the user when a title already printed on another account would move. Returns False
    ''' when no account is available, or when the title is on another account with bank data and a
    ''' borderô.
    ''' </summary>
    Private Function ChecarTituloBanco(ByVal p_titulo As String, ByVal p_conta As String, ByVal p_nosso_numero As String, _
                                        ByVal p_codigo_barras As String, ByVal p_bordero As String) As Boolean

        'Checar se o titulo ja tem conta e ja foi impresso boleto, se sim perguntar reimprimir ou trocar a conta
        Dim retorno As Boolean = False
        Dim pergunta As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.No
        Dim msg As String = "Já foi impresso boleto para o título " & p_titulo & " na conta " & p_conta & ". Deseja realmente transferí-lo para a conta " & _contaCorrente & "?"

        ' With no account in the combo and none on the title there is nothing to print with.
        If _contaCorrente = 0 AndAlso p_conta.Length = 0 Then
            MessageBox.Show("Você precisa selecionar a conta bancária que fará o recebimento do boleto")
            Return False
        End If

        ' Comparison is on text, so a title with no account ("") differs from any selected
        ' account.
        If p_conta <> Convert.ToString(_contaCorrente) Then
            ' Title already has bank data on another account. Example: title on account 12, combo
            ' on 15, barcode present and no borderô, so the question is asked.
            If p_codigo_barras.Length <> 0 OrElse p_nosso_numero.Length <> 0 Then

                If p_bordero.Length = 0 Then

                    pergunta = Windows.Forms.MessageBox.Show(msg, "Checagem de conta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    ' Yes clears the title's bank data and moves it to the selected account; No
                    ' keeps printing on the title's own account.
                    If pergunta = System.Windows.Forms.DialogResult.Yes Then
                        TiraTituloBanco(p_titulo)
                        _ContaImprimir = _contaCorrente
                        _ContaTitulo = _contaCorrente
                        retorno = True
                    Else
                        _ContaImprimir = Convert.ToInt32(p_conta)
                        retorno = True
                    End If

                End If

            Else
                ' No bank data yet, so the selected account is simply used.
                _ContaImprimir = _contaCorrente
                retorno = True

            End If
        Else
            _ContaImprimir = _contaCorrente
            retorno = True
        End If

        Return retorno

    End Function

    ''' <summary>
    ''' Clears every bank-related column of the title (barcode, image, nosso número, wallet, bank
    ''' and account) in one committed transaction so it can be issued again on another account.
    ''' Returns False and shows the error on failure.
    ''' </summary>
    Private Function TiraTituloBanco(ByVal p_titulo As String) As Boolean

        Dim controle As Boolean = True

        Try
            Dim connection As OracleConnection = Classe.ConexaoBanco
            Dim command As New OracleCommand
            Dim transaction As OracleTransaction

            Try
                connection.Open()
                command = connection.CreateCommand()

                'Inicia a transaçao
                transaction = connection.BeginTransaction()
                command.Transaction = transaction

                command.CommandType = CommandType.Text

                Dim sql As String = "update crec_titulo " & _
                                    " set figura_codigo_barras = null, " & _
                                    " nosso_numero = null, " & _
                                    " nosso_numero_formatado = null, " & _
                                    " codigo_barras = null, " & _
                                    " barras_representacao = null, " & _
                                    " num_titulo_banco = null, " & _
                                    " carteira = null, " & _
                                    " banco = null, " & _
                                    " conta_banco = null " & _
                                    " where empresa = " & _empresa & _
                                    " and titulo = :titulo"

                command.CommandText = sql
                command.Parameters.Add(New OracleParameter("titulo", OracleType.VarChar)).Value = p_titulo

                command.ExecuteNonQuery()

                transaction.Commit()

            Catch ex As Exception
                MessageBox.Show("Erro na atualizacao do titulo para troca de conta: " & ex.Message)
                controle = False

            Finally
                command.Dispose()
                connection.Close()
            End Try
        Catch ex As Exception
            MessageBox.Show("Erro na atualizacao do titulo para troca de conta: " & ex.Message)
            controle = False
        End Try

        Return controle

    End Function

    ''' <summary>
    ''' Unattended entry point: callers set one of the public filter fields first, and every loaded
    ''' title starts ticked, so everything found is printed. Any exception is swallowed.
    ''' </summary>
    Public Sub ImprimeBackground()
        IniciaVariaveis()
        Try
            ' Without a title or invoice filter nothing runs.
            If tituloPadrao.Length > 0 OrElse tituloAvulso.Length > 0 OrElse _notaFiscal.Length > 0 Then

                marcado = "1"

                BuscarCliente()

                DadosDaConta()

                ImprimeBoleto()

            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" for Nothing; otherwise percent-encodes reserved characters, e.g. "Rua A, 10"
    ''' becomes "Rua%20A%2C%2010".
    ''' </summary>
    Private Shared Function CodificaParametroUrl(ByVal valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return Uri.EscapeDataString(valor)
    End Function

    ''' <summary>
    ''' Any text that does not parse sets the interest to 0 rather than keeping the old value; the
    ''' value goes to the report as p_juros.
    ''' </summary>
    Private Sub TxtJuros_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        'validar
        Try
            _juros = Convert.ToDouble(TxtJuros.Text.ToString)
        Catch
            _juros = 0.00
        End Try
    End Sub
End Class
