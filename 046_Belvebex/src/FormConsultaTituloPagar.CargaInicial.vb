' Prepares the accounts payable title query screen when the form loads. It sets the date filters,
' loads the filter combos from the database and builds six grids on their panels, each bound to a
' table of the shared dataset ds. It then sets captions, visibility, widths and number formats for
' each grid, binds detail text boxes and combos to the current title row, and attaches the grid
' event handlers. Order matters: PreencheTitulo and PreenchePagtosTitulo must fill their tables
' before any column is looked up by name. The shared Cols field is reassigned before each grid's
' block of settings.
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Command
Imports C1.Win.C1Schedule
Imports C1.Win.C1BarCode
Imports System
Imports System.Drawing.Printing


Partial Public Class FormConsultaTituloPagar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every step after the combos depends on ds already holding the tables the grids bind to, and
    ''' a table or column missing by name makes the matching line throw.
    ''' </summary>
    Private Sub FormConsultaTituloPagar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The form and Classe both get the same session object from the global connection, so
        ' their queries run on one session.
        Me.Sessao = BelvebexConecta.Default.Sessao
        Classe.Sessao = BelvebexConecta.Default.Sessao

        ' The start date is built from its year, month and day parts, so it is the first day of
        ' the current month whatever order the current culture uses for day and month.
        Dim moIni As Date = New Date(DateTime.Now.Year, DateTime.Now.Month, 1)
        ' Adding one month to the first day and stepping back one day gives the last day for any
        ' month length; for a 30-day month, day 1 plus one month is day 1 of the next month, and
        ' minus one day is day 30.
        Dim firstDayOfMonth As Date = moIni.AddMonths(1)
        Dim lastDayOfMonth As Date = firstDayOfMonth.AddDays(-1)
        ' The due, issue and settlement ranges all default to the same current month.
        VenctoInicial.Value = moIni
        VenctoFinal.Value = lastDayOfMonth
        EmissaoInicial.Value = moIni
        EmissaoFinal.Value = lastDayOfMonth
        BaixaInicial.Value = moIni
        BaixaFinal.Value = lastDayOfMonth

        ComboBelvebex.ComboSituacaoTitulo(Me.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbSituacao, True)
        ' Selecting value 0 only has an effect after the fill above, because the entry must
        ' already be in the list.
        cbSituacao.SelectedValue = 0

        ComboBelvebex.ComboComlCondicoesPagto(Me.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCondicao, True)


        ' Lists the branches of the current company that the current user is linked to. The code
        ' is a three-digit zero-padded company followed by a three-digit branch, so company 1,
        ' branch 2 gives "001002".
        Dim sql As String = "select to_char(lpad(b.empresa,3,'0')||lpad(b.filial,3,'0')) codigo_empresa,  " _
                           & " b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa from sist_empresa_usuario a, " _
                           & " sist_empresa b where(a.empresa = b.empresa) and a.filial = b.filial and a.usuario = " & BelvebexConecta.Default.CodigoUsuario _
                           & " and b.empresa = " & BelvebexConecta.Default.CodigoEmpresa
        ' The union adds one fixed "000000" row labelled Todas that is not tied to any branch.
        sql = sql & " union all select '000000' codigo_empresa, 'Todas' nome_empresa from dual "
        ' Sorting by column 2 sorts by the display name, so Todas falls among the branch names
        ' alphabetically, not necessarily first.
        sql = sql & " order by 2 "
        Belvebex.Default.PreencherC1Combo(cbFilial, "codigo_empresa", "nome_empresa", sql)

        ' Preselects the Todas row that the union added.
        cbFilial.SelectedValue = "000000"


        ' If the cust_rateio query throws, the message is shown and Exit Sub ends the load, so the
        ' grids, bindings and handlers below are never set up.
        Try
            sql = " select codigo, descricao " _
                   & " from cust_rateio " _
                   & " where empresa = " & BelvebexConecta.Default.CodigoEmpresa & " and receita_despesa = 'D'"
            Belvebex.Default.PreencherC1Combo(cbRateioCusto, "codigo", "descricao", sql)
        Catch
            MessageBox.Show("Tabela cust_rateio não existe em sua base de dados. Por favor contacte o suporte Belvebex")
            Exit Sub
        End Try


        ' The grid is built by Classe.CriaGrade with the form's style and added to the panel, so
        ' it takes its place and sizing from that panel.
        c1TDBGridTitulos = Classe.CriaGrade(MeuEstilo)
        painelTitulos.Controls.Add(c1TDBGridTitulos)


        ' A non-empty tituloPagarConsulta in the global connection makes the form open straight on
        ' that title.
        If Not BelvebexConecta.Default.tituloPagarConsulta.Length = 0 Then
            TxtFiltroTitulo.Text = BelvebexConecta.Default.tituloPagarConsulta
            Try
                ' Rebuilds the same six-digit code as the branch query, so company 5 and branch 12
                ' give "005012". Any error from selecting it is ignored, and the combo then keeps
                ' "000000".
                cbFilial.SelectedValue = BelvebexConecta.Default.empresaConsulta.ToString.PadLeft(3, "0"c) & BelvebexConecta.Default.filialConsulta.ToString.PadLeft(3, "0"c)
            Catch

            End Try

            ' The request fields are cleared after the query, so a later load takes the Else
            ' branch unless they are set again.
            PreencheTitulo(BelvebexConecta.Default.tituloPagarConsulta)
            BelvebexConecta.Default.tituloPagarConsulta = ""
            BelvebexConecta.Default.empresaConsulta = 0
            BelvebexConecta.Default.filialConsulta = 0
            ' The grid and the navigator share the same table, so moving in either moves the
            ' other.
            c1TDBGridTitulos.DataSource = ds.Tables("Titulos")
            NavTitulos.DataSource = ds.Tables("Titulos")

            ' AlimentaDropDown is called only in this branch.
            AlimentaDropDown()

        Else
            ' PreencheTitulo is still called here so that ds holds a Titulos table whose columns
            ' the code below configures by name.
            PreencheTitulo("-1nao")
            c1TDBGridTitulos.DataSource = ds.Tables("Titulos")
            NavTitulos.DataSource = ds.Tables("Titulos")

        End If

        ' Only adding and deleting are turned off. Updates stay at the grid's setting, so visible
        ' columns not locked further down can be edited, and those edits reach the AfterColUpdate
        ' handler.
        c1TDBGridTitulos.AllowAddNew = False
        c1TDBGridTitulos.AllowDelete = False


        ' Captions are set by column name, so each name must match a column returned by
        ' PreencheTitulo.
        c1TDBGridTitulos.Columns("filial").Caption = "Filial"
        c1TDBGridTitulos.Columns("titulo").Caption = "Título"
        c1TDBGridTitulos.Columns("emissao").Caption = "Emissão"
        c1TDBGridTitulos.Columns("vencto").Caption = "Vencto"
        c1TDBGridTitulos.Columns("banco").Caption = "Banco"
        c1TDBGridTitulos.Columns("data_custo").Caption = "Data custo"
        c1TDBGridTitulos.Columns("data_contabil").Caption = "Data contábil"
        c1TDBGridTitulos.Columns("situacao_titulo").Caption = "Situação"
        c1TDBGridTitulos.Columns("cobranca").Caption = "Cobrança"
        c1TDBGridTitulos.Columns("total_nota").Caption = "Total nota"
        c1TDBGridTitulos.Columns("nota_fiscal").Caption = "Nota fiscal"
        c1TDBGridTitulos.Columns("ordem_compra").Caption = "Ordem compra"
        c1TDBGridTitulos.Columns("aviso").Caption = "Aviso"
        c1TDBGridTitulos.Columns("moeda").Caption = "Moeda"
        c1TDBGridTitulos.Columns("valor").Caption = "Valor"
        c1TDBGridTitulos.Columns("saldo").Caption = "Saldo"
        c1TDBGridTitulos.Columns("titulo_padrao").Caption = "Título padrão"
        c1TDBGridTitulos.Columns("desc_tipo_titulo").Caption = "Tipo título"
        c1TDBGridTitulos.Columns("condicao_pagto").Caption = "Condição pagto"
        c1TDBGridTitulos.Columns("conta_banco").Caption = "Conta bancária"
        c1TDBGridTitulos.Columns("nr_documento").Caption = "Documento"
        c1TDBGridTitulos.Columns("desc_usuario").Caption = "Usuário"
        c1TDBGridTitulos.Columns("favorecido").Caption = "Favorecido"
        c1TDBGridTitulos.Columns("fornecedor").Caption = "Fornecedor"
        c1TDBGridTitulos.Columns("data_sistema").Caption = "Dt.Sistema"
        c1TDBGridTitulos.Columns("desc_usuario_alteracao").Caption = "Usuário alteração"
        c1TDBGridTitulos.Columns("valor_multa").Caption = "Valor multa"
        c1TDBGridTitulos.Columns("valor_juros").Caption = "Valor juros"
        c1TDBGridTitulos.Columns("valor_despesas").Caption = "Valor despesas"
        c1TDBGridTitulos.Columns("valor_cartorio").Caption = "Valor cartório"
        c1TDBGridTitulos.Columns("valor_desconto").Caption = "Valor desconto"
        c1TDBGridTitulos.Columns("autorizacao").Caption = "Autorização"

        ' Cols is a form field shared by all grids. It is reassigned before each grid's block, and
        ' each block acts on whichever grid was assigned last.
        Cols = c1TDBGridTitulos.Splits(0).DisplayColumns
        ' Hidden columns stay in the table, so the text boxes and combos bound below can still
        ' show values such as obs, motivo_cancto and the ccontabil and calcula columns.
        Cols("obs").Visible = False
        Cols("imagem").Visible = False
        Cols("bordero").Visible = False
        Cols("emissao_bordero").Visible = False
        Cols("num_titulo_banco").Visible = False
        Cols("motivo_cancto").Visible = False
        Cols("data_cancto").Visible = False
        Cols("calcula_ir").Visible = False
        Cols("retem_iss").Visible = False
        Cols("calcula_pis").Visible = False
        Cols("calcula_cofins").Visible = False
        Cols("calcula_csll").Visible = False
        Cols("valor_irrf").Visible = False
        Cols("valor_pis").Visible = False
        Cols("valor_cofins").Visible = False
        Cols("valor_csll").Visible = False
        Cols("valor_iss").Visible = False
        Cols("credito_pis").Visible = False
        Cols("credito_cofins").Visible = False
        Cols("credito_csll").Visible = False
        Cols("credito_irrf").Visible = False
        Cols("credito_iss").Visible = False
        Cols("credito_ipi").Visible = False
        Cols("credito_icms").Visible = False
        Cols("escrita_fiscal").Visible = False
        Cols("retencao_inss").Visible = False
        Cols("lote_contabil").Visible = False
        Cols("lote_cancto").Visible = False
        Cols("filial_lote").Visible = False
        Cols("filial_conta").Visible = False
        Cols("codigo_barras").Visible = False
        Cols("filial_bordero").Visible = False
        Cols("conta_contabil").Visible = False
        Cols("valor_icms").Visible = False

        Cols("ccontabil_inss").Visible = False
        Cols("ccontabil_irrf").Visible = False
        Cols("ccontabil_iss").Visible = False
        Cols("ccusto_inss").Visible = False
        Cols("ccusto_irrf").Visible = False
        Cols("ccusto_iss").Visible = False
        Cols("af_irrf").Visible = False
        Cols("af_iss").Visible = False
        Cols("ccontabil_pis").Visible = False
        Cols("ccontabil_cofins").Visible = False
        Cols("ccontabil_csll").Visible = False
        Cols("ccusto_pis").Visible = False
        Cols("ccusto_cofins").Visible = False
        Cols("ccusto_csll").Visible = False
        Cols("af_pis").Visible = False
        Cols("af_cofins").Visible = False
        Cols("af_csll").Visible = False
        Cols("af_inss").Visible = False
        Cols("pis_cofins_csll").Visible = False
        Cols("situacao").Visible = False
        Cols("empresa").Visible = False
        Cols("desc_conta_contabil").Visible = False
        Cols("area_funcional").Visible = False
        Cols("desc_area_funcional").Visible = False

        Cols("base_impostos").Visible = False


        Cols("titulo").Width = 90
        Cols("emissao").Width = 70
        Cols("vencto").Width = 70
        Cols("data_custo").Width = 70
        Cols("data_contabil").Width = 70
        Cols("conta_contabil").Width = 70
        Cols("total_nota").Width = 100
        Cols("nota_fiscal").Width = 70
        Cols("ordem_compra").Width = 80
        Cols("moeda").Width = 50
        Cols("aviso").Width = 70
        Cols("valor").Width = 100
        Cols("saldo").Width = 100
        Cols("titulo_padrao").Width = 70
        Cols("nr_documento").Width = 90
        Cols("desc_usuario").Width = 80
        Cols("favorecido").Width = 120
        Cols("fornecedor").Width = 200
        Cols("desc_tipo_titulo").Width = 100
        Cols("data_sistema").Width = 80
        Cols("valor_multa").Width = 80
        Cols("valor_juros").Width = 80
        Cols("valor_despesas").Width = 90
        Cols("valor_cartorio").Width = 90
        Cols("valor_desconto").Width = 90
        Cols("filial").Width = 60
        Cols("banco").Width = 120

        ' This pattern groups thousands and shows two decimals with at least one integer digit,
        ' using the current culture's separators, so 1234567.5 shows as 1,234,567.50.
        c1TDBGridTitulos.Columns("total_nota").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulos.Columns("valor").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulos.Columns("saldo").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulos.Columns("valor_multa").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulos.Columns("valor_juros").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulos.Columns("valor_despesas").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulos.Columns("valor_cartorio").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulos.Columns("valor_desconto").NumberFormat = "##,###,###,##0.00"

        ' Locked makes these columns read-only, while the other visible columns stay editable.
        Cols("filial").Locked = True
        Cols("titulo").Locked = True
        Cols("situacao_titulo").Locked = True
        Cols("ordem_compra").Locked = True
        Cols("aviso").Locked = True
        Cols("saldo").Locked = True
        Cols("titulo_padrao").Locked = True
        Cols("desc_tipo_titulo").Locked = True
        Cols("desc_usuario").Locked = True
        Cols("data_sistema").Locked = True
        Cols("desc_usuario_alteracao").Locked = True


        ' Text columns are aligned left in both the cells and the headings.
        Cols("fornecedor").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("banco").Style.HorizontalAlignment = AlignHorzEnum.Near

        Cols("fornecedor").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near
        Cols("banco").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        ' cm keeps the form's binding manager for the Titulos table, and the controls bound below
        ' to that same table follow its current row.
        cm = Me.BindingContext(ds.Tables("Titulos"))


        ' Each box shows the named column of the Titulos row currently selected.
        TxtObs.DataBindings.Add("Text", ds.Tables("Titulos"), "obs")
        TxtMotivoCancto.DataBindings.Add("Text", ds.Tables("Titulos"), "motivo_cancto")
        TxtDataCancto.DataBindings.Add("Text", ds.Tables("Titulos"), "data_cancto")

        TxtAreaFuncional.DataBindings.Add("Text", ds.Tables("Titulos"), "area_funcional")
        TxtBaseImpostos.DataBindings.Add("Text", ds.Tables("Titulos"), "base_impostos")
        TxtContaAreaFuncional.DataBindings.Add("Text", ds.Tables("Titulos"), "conta_contabil")
        TxtDescAreaFuncional.DataBindings.Add("Text", ds.Tables("Titulos"), "desc_area_funcional")
        TxtDescContaAreaFuncional.DataBindings.Add("Text", ds.Tables("Titulos"), "desc_conta_contabil")
        TxtLoteAreaFuncional.DataBindings.Add("Text", ds.Tables("Titulos"), "lote_contabil")

        TxtCContabilCOFINS.DataBindings.Add("Text", ds.Tables("Titulos"), "ccontabil_cofins")
        TxtCContabilCSLL.DataBindings.Add("Text", ds.Tables("Titulos"), "ccontabil_csll")
        TxtCContabilINSS.DataBindings.Add("Text", ds.Tables("Titulos"), "ccontabil_inss")
        TxtCContabilIRRF.DataBindings.Add("Text", ds.Tables("Titulos"), "ccontabil_irrf")
        TxtCContabilISS.DataBindings.Add("Text", ds.Tables("Titulos"), "ccontabil_iss")
        TxtCContabilPIS.DataBindings.Add("Text", ds.Tables("Titulos"), "ccontabil_pis")
        TxtCCustoCOFINS.DataBindings.Add("Text", ds.Tables("Titulos"), "ccusto_cofins")
        TxtCCustoCSLL.DataBindings.Add("Text", ds.Tables("Titulos"), "ccusto_csll")
        TxtCCustoINSS.DataBindings.Add("Text", ds.Tables("Titulos"), "ccusto_inss")
        TxtCCustoIRRF.DataBindings.Add("Text", ds.Tables("Titulos"), "ccusto_irrf")
        TxtCCustoISS.DataBindings.Add("Text", ds.Tables("Titulos"), "ccusto_iss")
        TxtCCustoPIS.DataBindings.Add("Text", ds.Tables("Titulos"), "ccusto_pis")

        ' These combos bind through SelectedValue. Their Sim/Não lists are loaded by ComboSimNao
        ' further down, and the binding then shows the matching entry.
        cbCalculaCOFINS.DataBindings.Add("SelectedValue", ds.Tables("Titulos"), "calcula_cofins")
        cbCalculaCSLL.DataBindings.Add("SelectedValue", ds.Tables("Titulos"), "calcula_csll")
        cbCalculaIR.DataBindings.Add("SelectedValue", ds.Tables("Titulos"), "calcula_ir")
        cbCalculaPIS.DataBindings.Add("SelectedValue", ds.Tables("Titulos"), "calcula_pis")

        ' The payments grid is created the same way as the titles grid, on its own panel.
        c1TDBGridTitulosPagto = Classe.CriaGrade(MeuEstilo)
        painelPagtos.Controls.Add(c1TDBGridTitulosPagto)

        ' Called with the current branch code as a string before SetDataBinding, so the
        ' TitulosPagto table and its named columns exist when the grid is bound.
        PreenchePagtosTitulo(BelvebexConecta.Default.CodigoFilial.ToString, "1nao")
        c1TDBGridTitulosPagto.AllowAddNew = False
        c1TDBGridTitulosPagto.AllowDelete = False
        ' This grid is fully read-only; changes to payments go only through the button column set
        ' up below.
        c1TDBGridTitulosPagto.AllowUpdate = False

        ' This grid binds through the dataset plus a member name, whereas the titles grid binds to
        ' the table through DataSource.
        c1TDBGridTitulosPagto.SetDataBinding(ds, "TitulosPagto")

        c1TDBGridTitulosPagto.Columns("data_baixa").Caption = "Dt.baixa"
        c1TDBGridTitulosPagto.Columns("data_sistema").Caption = "Dt.sistema"
        c1TDBGridTitulosPagto.Columns("desc_tipo_baixa").Caption = "Tipo baixa"
        c1TDBGridTitulosPagto.Columns("valor_pago").Caption = "Valor pago"
        c1TDBGridTitulosPagto.Columns("juros").Caption = "Juros"
        c1TDBGridTitulosPagto.Columns("descontos").Caption = "Desconto"
        c1TDBGridTitulosPagto.Columns("despesas").Caption = "Despesas"
        c1TDBGridTitulosPagto.Columns("historico").Caption = "Histórico"
        c1TDBGridTitulosPagto.Columns("filial_conta").Caption = "Filial conta"
        c1TDBGridTitulosPagto.Columns("conta").Caption = "Conta"
        c1TDBGridTitulosPagto.Columns("credito").Caption = "Crédito"
        c1TDBGridTitulosPagto.Columns("valor_total").Caption = "Valor total"
        c1TDBGridTitulosPagto.Columns("desc_usuario").Caption = "Usuário"
        c1TDBGridTitulosPagto.Columns("titulo_permuta").Caption = "Título permuta"
        c1TDBGridTitulosPagto.Columns("filial_lote").Caption = "Filial lote"
        c1TDBGridTitulosPagto.Columns("lote_contabil").Caption = "Lote contábil"
        c1TDBGridTitulosPagto.Columns("lote_baixa").Caption = "Lote baixa"
        c1TDBGridTitulosPagto.Columns("estornar_pagto").Caption = "Estornar"

        ' Cols now points at the payments grid's display columns.
        Cols = c1TDBGridTitulosPagto.Splits(0).DisplayColumns

        Cols("data_baixa").Width = 70
        Cols("data_sistema").Width = 70
        Cols("desc_tipo_baixa").Width = 180
        Cols("valor_pago").Width = 90
        Cols("juros").Width = 90
        Cols("descontos").Width = 90
        Cols("despesas").Width = 90
        Cols("historico").Width = 200
        Cols("filial_conta").Width = 70
        Cols("conta").Width = 60
        Cols("credito").Width = 90
        Cols("valor_total").Width = 90
        Cols("desc_usuario").Width = 90
        Cols("titulo_permuta").Width = 80
        Cols("filial_lote").Width = 70
        Cols("lote_contabil").Width = 90
        Cols("lote_baixa").Width = 80
        Cols("estornar_pagto").Width = 70
        ' tipo_baixa stays in the data but is hidden; only its description column is shown.
        Cols("tipo_baixa").Visible = False



        c1TDBGridTitulosPagto.Columns("valor_pago").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulosPagto.Columns("juros").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulosPagto.Columns("descontos").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulosPagto.Columns("despesas").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulosPagto.Columns("credito").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulosPagto.Columns("valor_total").NumberFormat = "##,###,###,##0.00"

        ' estornar_pagto is drawn as a button that is always visible and uses the cell text as its
        ' caption. Clicks reach the ButtonClick handler attached further down.
        c1TDBGridTitulosPagto.Splits(0).DisplayColumns("estornar_pagto").Button = True
        c1TDBGridTitulosPagto.Splits(0).DisplayColumns("estornar_pagto").ButtonText = True
        c1TDBGridTitulosPagto.Splits(0).DisplayColumns("estornar_pagto").ButtonAlways = True
        c1TDBGridTitulosPagto.Splits(0).DisplayColumns("estornar_pagto").Style.HorizontalAlignment = AlignHorzEnum.Center

        Cols("estornar_pagto").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Center


        ' This grid shows the change history of a title, with the date, what was changed and who
        ' changed it, and it is read-only.
        c1TDBGridTitulosMovto = Classe.CriaGrade(MeuEstilo)
        PainelMovimentacao.Controls.Add(c1TDBGridTitulosMovto)


        c1TDBGridTitulosMovto.AllowAddNew = False
        c1TDBGridTitulosMovto.AllowDelete = False
        c1TDBGridTitulosMovto.AllowUpdate = False

        ' TitulosMovto must already be in ds here, since its columns are looked up by name right
        ' after binding.
        c1TDBGridTitulosMovto.SetDataBinding(ds, "TitulosMovto")

        c1TDBGridTitulosMovto.Columns("data").Caption = "Data"
        c1TDBGridTitulosMovto.Columns("movto").Caption = "Informação alterada"
        c1TDBGridTitulosMovto.Columns("desc_usuario").Caption = "Quem alterou"

        Cols = c1TDBGridTitulosMovto.Splits(0).DisplayColumns

        Cols("data").Width = 70
        Cols("movto").Width = 250
        Cols("desc_usuario").Width = 120

        ' ExtendRightColumn stretches the last column to fill the remaining width of the panel.
        c1TDBGridTitulosMovto.ExtendRightColumn = True

        ' The cheques grid is read-only and bound to TitulosCheque, which must already exist in
        ' ds.
        c1TDBGridTitulosCheque = Classe.CriaGrade(MeuEstilo)
        painelCheque.Controls.Add(c1TDBGridTitulosCheque)


        c1TDBGridTitulosCheque.AllowAddNew = False
        c1TDBGridTitulosCheque.AllowDelete = False
        c1TDBGridTitulosCheque.AllowUpdate = False

        c1TDBGridTitulosCheque.SetDataBinding(ds, "TitulosCheque")

        c1TDBGridTitulosCheque.Columns("codigo_cheque").Caption = "Código"
        c1TDBGridTitulosCheque.Columns("cheque").Caption = "Cheque"
        c1TDBGridTitulosCheque.Columns("banco").Caption = "Banco"
        c1TDBGridTitulosCheque.Columns("agencia").Caption = "Agência"
        c1TDBGridTitulosCheque.Columns("conta").Caption = "Conta"
        c1TDBGridTitulosCheque.Columns("vencto").Caption = "Vencto"
        c1TDBGridTitulosCheque.Columns("valor").Caption = "Valor"
        c1TDBGridTitulosCheque.Columns("correntista").Caption = "Correntista"

        Cols = c1TDBGridTitulosCheque.Splits(0).DisplayColumns

        Cols("codigo_cheque").Width = 70
        Cols("cheque").Width = 70
        Cols("banco").Width = 70
        Cols("agencia").Width = 70
        Cols("conta").Width = 70
        Cols("vencto").Width = 70
        Cols("valor").Width = 90
        Cols("correntista").Width = 200
        c1TDBGridTitulosCheque.Columns("valor").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulosCheque.ExtendRightColumn = True


        ' The accounting allocation grid is read-only, and its filter bar is turned off.
        c1TDBGridTitulosRateioContabil = Classe.CriaGrade(MeuEstilo)
        painelRateioContabil.Controls.Add(c1TDBGridTitulosRateioContabil)

        c1TDBGridTitulosRateioContabil.AllowAddNew = False
        c1TDBGridTitulosRateioContabil.AllowDelete = False
        c1TDBGridTitulosRateioContabil.AllowUpdate = False

        c1TDBGridTitulosRateioContabil.SetDataBinding(ds, "RateioContabil")

        c1TDBGridTitulosRateioContabil.Columns("conta_contabil").Caption = "Conta contábil"
        c1TDBGridTitulosRateioContabil.Columns("conta_custo").Caption = "Conta custo"
        c1TDBGridTitulosRateioContabil.Columns("valor_custo").Caption = "Valor custo"


        Cols = c1TDBGridTitulosRateioContabil.Splits(0).DisplayColumns

        Cols("conta_contabil").Width = 95
        Cols("conta_custo").Width = 95
        Cols("valor_custo").Width = 95
        c1TDBGridTitulosRateioContabil.Columns("valor_custo").NumberFormat = "##,###,###,##0.00"
        c1TDBGridTitulosRateioContabil.ExtendRightColumn = True
        c1TDBGridTitulosRateioContabil.AllowFilter = False
        c1TDBGridTitulosRateioContabil.FilterBar = False

        ' Unlike the other detail grids, this one keeps CriaGrade's add, delete and update
        ' settings. New rows go through the OnAddNew handler, and edits go through AfterColUpdate.
        c1TDBGridTitulosCusto = Classe.CriaGrade(MeuEstilo)
        painelCustos.Controls.Add(c1TDBGridTitulosCusto)

        c1TDBGridTitulosCusto.SetDataBinding(ds, "cpag_titulo_conta_custo")

        ' The navigator is bound to the same dataset and member as the grid, so both share one
        ' current row.
        NavContaCustos.SetDataBinding(ds, "cpag_titulo_conta_custo")

        c1TDBGridTitulosCusto.Columns("conta_custo").Caption = "Conta custo"
        c1TDBGridTitulosCusto.Columns("valor").Caption = "Valor"
        c1TDBGridTitulosCusto.Columns("percentual").Caption = "%"
        c1TDBGridTitulosCusto.Columns("desc_login").Caption = "Usuário"

        Cols = c1TDBGridTitulosCusto.Splits(0).DisplayColumns

        Cols("conta_custo").Width = 400
        Cols("valor").Width = 95
        Cols("percentual").Width = 95
        Cols("desc_login").Width = 100
        ' Key and audit columns are hidden but kept, so the handlers can still read them from the
        ' row.
        Cols("old_conta_custo").Visible = False
        Cols("empresa").Visible = False
        Cols("filial").Visible = False
        Cols("titulo_padrao").Visible = False
        Cols("titulo").Visible = False
        Cols("login").Visible = False


        c1TDBGridTitulosCusto.Columns("valor").NumberFormat = "##,###,###,##0.00"
        ' Percentages show six decimals, so a share such as 33.3333335 shows as 33.333334 instead
        ' of being rounded to two places.
        c1TDBGridTitulosCusto.Columns("percentual").NumberFormat = "###,##0.000000"
        c1TDBGridTitulosCusto.ExtendRightColumn = True
        c1TDBGridTitulosCusto.AllowFilter = False
        c1TDBGridTitulosCusto.FilterBar = False

        Cols("conta_custo").Style.HorizontalAlignment = AlignHorzEnum.Near
        Cols("conta_custo").HeadingStyle.HorizontalAlignment = AlignHorzEnum.Near

        ' The description is indented with as many spaces as the code has characters, so deeper
        ' codes sit further right. Code "1.01" gets four spaces, then the title, then "(1.01)".
        ' Rows are sorted by the code as text.
        sql = " select codigo, lpad(' ', length(codigo), ' ') || titulo ||' ('||codigo||')' desc_titulo " _
            & " from cust_plano_contas " _
            & " where empresa = " & BelvebexConecta.Default.CodigoEmpresa _
            & " order by to_char(codigo)"
        ' The adapter from SControle fills a new cust_plano_contas table in the same dataset,
        ' which is the combo's source.
        adapterCombo = SControle.SQL_CONSULTA(Me.Sessao, sql)
        adapterCombo.Fill(ds, "cust_plano_contas")

        ' The combo is added to the form's controls so it has a parent when the grid shows it as a
        ' dropdown.
        Combo = Classe.CriaCombo(MeuEstilo)
        Me.Controls.Add(Combo)

        Combo.Width = 400
        Combo.DataSource = ds.Tables("cust_plano_contas")

        Cols = Combo.DisplayColumns

        ' Columns are taken by position in the select, so 0 is codigo and 1 is desc_titulo.
        Cols(0).Width = 90
        Cols(1).Width = 250

        Combo.Columns("codigo").Caption = "Código"
        Combo.Columns("desc_titulo").Caption = "Descrição"

        ' With ValueTranslate on, the grid stores codigo but shows its desc_titulo, so a cell
        ' holding "1.01" shows the indented title.
        Combo.ValueMember = "codigo"
        Combo.DisplayMember = "desc_titulo"
        Combo.ValueTranslate = True
        Combo.ExtendRightColumn = True

        ' Attaching the combo turns conta_custo cells into a searchable list of the cost plan
        ' accounts.
        c1TDBGridTitulosCusto.Columns("conta_custo").DropDown = Combo

        ' The button shows on every row, and typing completes from the list and opens it.
        c1TDBGridTitulosCusto.Splits(0).DisplayColumns("conta_custo").ButtonAlways = True
        c1TDBGridTitulosCusto.Splits(0).DisplayColumns("conta_custo").AutoComplete = True
        c1TDBGridTitulosCusto.Splits(0).DisplayColumns("conta_custo").AutoDropDown = True

        ' Fills the four tax combos that were bound to the calcula columns above.
        ComboBelvebex.ComboSimNao(Me.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCalculaCOFINS)
        ComboBelvebex.ComboSimNao(Me.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCalculaCSLL)
        ComboBelvebex.ComboSimNao(Me.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCalculaIR)
        ComboBelvebex.ComboSimNao(Me.Sessao, BelvebexConecta.Default.MeuEstilo, BelvebexConecta.Default.CodigoEmpresa, cbCalculaPIS)

        ' Handlers are attached only after all grids are bound and configured, so none of them
        ' runs during the setup above.
        AddHandler c1TDBGridTitulos.RowColChange, AddressOf Me.c1TDBGridTitulos_RowColChange
        AddHandler c1TDBGridTitulos.AfterColUpdate, AddressOf Me.c1TDBGridTitulos_AfterColUpdate
        AddHandler c1TDBGridTitulosCusto.OnAddNew, AddressOf Me.c1TDBGridTitulosCusto_OnAddNew
        AddHandler c1TDBGridTitulosCusto.AfterColUpdate, AddressOf Me.c1TDBGridTitulosCusto_AfterColUpdate
        AddHandler c1TDBGridTitulosPagto.ButtonClick, AddressOf Me.c1TDBGridTitulosPagto_ButtonClick
        AddHandler c1TDBGridTitulosPagto.FetchCellStyle, AddressOf Me.c1TDBGridTitulosPagto_FetchCellStyle

        ' FetchStyle on the first display column makes FetchCellStyle fire for that column's cells
        ' only.
        Me.c1TDBGridTitulosPagto.Splits(0).DisplayColumns(0).FetchStyle = True

        ' Runs last, once every grid is bound and every handler is attached.
        MostrarPagtos()
        ValoresTotais()

    End Sub

End Class
