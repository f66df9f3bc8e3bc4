Imports System.Reflection
Imports C1.Win.C1List

''' <summary>
''' The stock screens (queries, movement entries and the register tables) opened by number from the
''' main form, on the enamels of family 46 and the product E46MV of db/pending/046v2_seed.sql.
''' </summary>
Public Class EstoqueTests

    ''' <summary>
    ''' Instance members of any access, so GetMethod also finds the forms' private event handlers
    ''' and helpers.
    ''' </summary>
    Private Shared ReadOnly Membros As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>Logs in again and runs the steps on the forms' thread in Portuguese, as the program runs.</summary>
    Private Sub Passos(ByVal acao As Action)
        ' Sai then Entra gives each test its own fresh login.
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    ' The culture in place is saved and put back in Finally, so a failed assertion
                    ' inside acao still leaves the thread as it was for the next test.
                    Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
                    Try
                        acao()
                    Finally
                        Threading.Thread.CurrentThread.CurrentCulture = cultura
                    End Try
                End Sub)
    End Sub

    ''' <summary>Runs a method of the form (an event handler gets the form and empty arguments) and returns
    ''' the messages it showed, answered with the given button.</summary>
    Private Function Chama(ByVal tela As Form, ByVal metodo As String, Optional ByVal resposta As DialogResult = DialogResult.Cancel, Optional ByVal argumentos As Object() = Nothing) As List(Of String)
        ' The member is found by name alone, so the form must declare only one method with that
        ' name.
        Dim m As MethodInfo = tela.GetType().GetMethod(metodo, Membros)
        ' Only two-parameter methods get default arguments, a sender and a CancelEventArgs, which
        ' fits the Validating handlers; a parameterless method is invoked with Nothing and any
        ' other needs argumentos.
        If argumentos Is Nothing AndAlso m.GetParameters().Length = 2 Then argumentos = {tela, New ComponentModel.CancelEventArgs()}
        ' Invoke runs inside Mensagens so every message box the method raises is caught and
        ' answered with resposta, Cancel unless given.
        Return Mensagens(Sub() m.Invoke(tela, argumentos), resposta)
    End Function

    Private Function Tabela(ByVal tela As Form, ByVal nome As String) As DataTable
        ' Every table here comes from the form's DataSet field named ds.
        Return Campo(Of DataSet)(tela, "ds").Tables(nome)
    End Function

    Private Function Linhas(ByVal tabela As DataTable, ByVal ParamArray colunas As String()) As String()
        ' Each row becomes its columns joined by "|"; Decimals are formatted "0.##" with the
        ' invariant culture, so 30.00 gives "30" and 2.50 "2.5", and DBNull turns into an empty
        ' string, as in "E4602|1|||0".
        Return tabela.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", colunas.Select(Function(c) If(TypeOf r(c) Is Decimal, CDec(r(c)).ToString("0.##", Globalization.CultureInfo.InvariantCulture), Convert.ToString(r(c)))))).ToArray()
    End Function

    ''' <summary>Runs a handler of the form through ComArquivo.</summary>
    Private Function Dialogos(ByVal tela As Form, ByVal arquivo As String, ByVal metodo As String) As List(Of String)
        ' The handler gets the form as sender and EventArgs.Empty; ComArquivo receives the file
        ' path and returns the messages raised.
        Dim m As MethodInfo = tela.GetType().GetMethod(metodo, Membros)
        Return ComArquivo(tela, arquivo, Sub() m.Invoke(tela, {tela, EventArgs.Empty}))
    End Function

    <Fact>
    Public Sub ConsultaDeEstoqueFiltraAFamiliaEOsProdutosSemSaldo()
        Passos(Sub()
                   Dim tela As Form = Abre("1153", "FormConsultaEstoque")
                   ' Family 46 is passed as the Decimal 46D; numeric combo values in these tests
                   ' are all set as Decimals.
                   Campo(Of C1Combo)(tela, "cbFamilia").SelectedValue = 46D
                   Assert.Empty(Chama(tela, "BtConsultar_Click", argumentos:={tela, EventArgs.Empty}))
                   ' Both enamels of family 46 come back by default, E4602 with zero stock, each
                   ' in the Almoxarifado stock with a minimum of 40.
                   Assert.Equal({"E4601|30|30|Almoxarifado|40", "E4602|0|0|Almoxarifado|40"},
                                Linhas(Tabela(tela, "produtos_estoque"), "produto", "qtde", "total_em_estoque", "desc_estoque", "estoque_minimo"))
                   ' "Não" leaves out the products without stock.
                   Campo(Of C1Combo)(tela, "cbEstoqueNegativo").SelectedValue = "N"
                   Assert.Empty(Chama(tela, "BtConsultar_Click", argumentos:={tela, EventArgs.Empty}))
                   ' Only E4601, with 30, remains.
                   Assert.Equal({"E4601"}, Linhas(Tabela(tela, "produtos_estoque"), "produto"))
                   Mensagens(Sub() tela.Close())
               End Sub)
    End Sub

    Private Function MovimentosDoEsmalteAzul() As Form
        Dim tela As Form = Abre("143", "FormConsultaMovtoEstoque")
        ' A 30-day window ending today, the span the seeded movements of E4601 fall in.
        Campo(Of DateTimePicker)(tela, "DataInicial_1").Value = Date.Today.AddDays(-30)
        Campo(Of DateTimePicker)(tela, "DataFinal_1").Value = Date.Today
        Campo(Of C1Combo)(tela, "cbProduto").SelectedValue = "E4601"
        Assert.Empty(Chama(tela, "BtConsultar_Click", argumentos:={tela, EventArgs.Empty}))
        Return tela
    End Function

    <Fact>
    Public Sub ConsultaDaMovimentacaoListaEntradasESaidasDoPeriodo()
        Passos(Sub()
                   Dim tela As Form = MovimentosDoEsmalteAzul()
                   ' The entry of 40 lifts the balance to 40 and the exit of 10 brings it to 30;
                   ' qtde_atual is the product's stock now, 30 on both rows.
                   Assert.Equal({"E|40|40|NF4601|Entrada por ajuste - Estoque Almoxarifado|30", "S|10|30|REQ46|Saída por ajuste - Estoque Almoxarifado|30"},
                                Linhas(Tabela(tela, "produtos_estoque"), "tipo_movto", "qtde_movto", "qtde_saldo", "documento", "historico", "qtde_atual"))
                   ' Valor is the entry's value on the entry and the exit's value on the exit.
                   Assert.Equal({"400", "100"}, Linhas(Tabela(tela, "produtos_estoque"), "valor"))
                   ' A document narrows it to its movement; the period leaves out what came before.
                   Campo(Of C1.Win.C1Input.C1TextBox)(tela, "TxtDocumento").Text = "req46"
                   Assert.Empty(Chama(tela, "BtConsultar_Click", argumentos:={tela, EventArgs.Empty}))
                   Assert.Equal({"S"}, Linhas(Tabela(tela, "produtos_estoque"), "tipo_movto"))
                   ' Starting yesterday leaves no row, so both movements are older than a day.
                   Campo(Of DateTimePicker)(tela, "DataInicial_1").Value = Date.Today.AddDays(-1)
                   Assert.Empty(Chama(tela, "BtConsultar_Click", argumentos:={tela, EventArgs.Empty}))
                   Assert.Empty(Tabela(tela, "produtos_estoque").Rows)
                   Mensagens(Sub() tela.Close())
               End Sub)
    End Sub

    <Fact>
    Public Sub ConsultaDaMovimentacaoExportaAPlanilhaEImprime()
        ' A GUID in the name keeps runs from sharing a file; it stays in the temp folder.
        Dim arquivo As String = Path.Combine(Path.GetTempPath(), "rel0143-" & Guid.NewGuid().ToString("N") & ".xls")
        Passos(Sub()
                   Dim tela As Form = MovimentosDoEsmalteAzul()
                   ' Export and print both run through ComArquivo with the same path; the print
                   ' messages must mention rel0217.
                   Assert.Equal({"Planilha exportada com sucesso"}, Dialogos(tela, arquivo, "BtExportarExcel_1_Click"))
                   Assert.Contains("rel0217", Dialogos(tela, arquivo, "BtImprimir_1_Click"))
                   Mensagens(Sub() tela.Close())
               End Sub)
        ' Read after Passos has closed the form, the exported file must contain the exit's
        ' document.
        Assert.Contains("REQ46", File.ReadAllText(arquivo))
    End Sub

    ''' <summary>The stock of E46MV in stock 1 and in location 464.</summary>
    Private Function EstoqueDaMassa() As Decimal()
        ' nvl turns a missing row into 0 and to_char returns text parsed with the invariant
        ' culture; index 0 is stock 1 and index 1 is location 464.
        Return {Valor("select to_char(nvl(sum(qtde), 0)) from esto_estoque where empresa = 1 and filial = 1 and estoque = 1 and produto = 'E46MV'"),
                Valor("select to_char(nvl(sum(qtde), 0)) from esto_produto_pilha where empresa = 1 and filial = 1 and pilha = 464 and produto = 'E46MV'")} _
            .Select(Function(v) Decimal.Parse(v, Globalization.CultureInfo.InvariantCulture)).ToArray()
    End Function

    <Fact>
    Public Sub MovimentacaoDoEstoqueLancaOProdutoNoEstoqueENoLocal()
        ' Balances are read before the screen so the final check is relative: both must rise by
        ' exactly 5.
        Dim antes As Decimal() = EstoqueDaMassa()
        Passos(Sub()
                   Dim tela As Form = Abre("4609", "FormEstoque")
                   Dim movto As DataTable = Tabela(tela, "Movto")
                   ' Columns in order codigo, estoque_total, qtde_no_local, qtde and documento:
                   ' the balances start at 0 and 5 pieces enter with document AJ46.
                   movto.Rows.Add("E46MV", 0, 0, 5, "AJ46")
                   ' Row 0 makes the new row current, the row VerificaQtdeEstoque works on.
                   Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridMovtoEstoque").Row = 0
                   ' The stock is asked for before the product's balance.
                   Assert.Equal({"Favor informar o estoque"}, Chama(tela, "VerificaQtdeEstoque", argumentos:={"E46MV"}))
                   ' Stock 1, location 464 and operation 43 are chosen in that order, each
                   ' followed by its own Validating handler, which must show nothing.
                   For Each escolha As Object() In {({"cbEstoque", 1D}), ({"cbLocalEstoque", 464D}), ({"cbOperacao", 43D})}
                       Campo(Of C1Combo)(tela, CStr(escolha(0))).SelectedValue = escolha(1)
                       Assert.Empty(Chama(tela, CStr(escolha(0)) & "_Validating"))
                   Next
                   Assert.Empty(Chama(tela, "VerificaQtdeEstoque", argumentos:={"E46MV"}))
                   ' Once the stock is known, the check fills the row with the totals read before
                   ' the test and keeps the 5.
                   Assert.Equal({"E46MV|" & antes(0) & "|" & antes(1) & "|5"}, Linhas(movto, "codigo", "estoque_total", "qtde_no_local", "qtde"))
                   Campo(Of C1.Win.C1Input.C1TextBox)(tela, "TxtObs").Text = "ENTRADA 046"
                   ' The save asks a question answered Yes and then empties the grid.
                   Assert.Contains("Movimentação efetuada com sucesso", Chama(tela, "btGravar_Click", DialogResult.Yes, {tela, EventArgs.Empty}))
                   Assert.Empty(movto.Rows)
                   ' Closing validates the emptied grid, moving its row past the last; the program stays.
                   Assert.Empty(Mensagens(Sub() tela.Close()))
                   Assert.NotNull(Aberto("Belvebex"))
               End Sub)
        ' Operation 43 added 5 to both stock 1 and location 464.
        Assert.Equal({antes(0) + 5, antes(1) + 5}, EstoqueDaMassa())
    End Sub

    ''' <summary>A product typed in the grid before the stock is chosen, then Tab: the screen asks for the
    ''' stock, sends the focus to it and moves the grid's cursor to the new row; the program goes on.</summary>
    <Fact>
    Public Sub MovimentacaoPedeOEstoqueESegueAposOTab()
        Passos(Sub()
                   Dim tela As Form = Abre("4609", "FormEstoque")
                   Dim grade As DataGridView = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridMovtoEstoque")
                   ' The edit happens inside Mensagens so the stock prompt raised during it is
                   ' caught.
                   Assert.Equal({"Favor informar o estoque"}, Mensagens(Sub()
                                                                          grade.Focus()
                                                                          ' The last row is the grid's row for new entries,
                                                                          ' where a product is typed.
                                                                          grade.CurrentCell = grade(0, grade.Rows.Count - 1)
                                                                          grade.BeginEdit(True)
                                                                          grade.EditingControl.Text = "E46MV"
                                                                          ' ProcessDialogKey is protected, so reflection
                                                                          ' invokes it with Tab, as the key would.
                                                                          grade.GetType().GetMethod("ProcessDialogKey", Membros).Invoke(grade, {Keys.Tab})
                                                                      End Sub))
                   ' The typed code reached the Movto table even though the stock was missing.
                   Assert.Equal("E46MV", Linhas(Tabela(tela, "Movto"), "codigo")(0))
                   ' The same form is still the open FormEstoque, so the prompt did not close it.
                   Assert.Same(tela, Aberto("FormEstoque"))
                   tela.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub MovimentacaoEInventarioGravaEntradasESaidasDaGrade()
        Dim antes As Decimal() = EstoqueDaMassa()
        Passos(Sub()
                   Dim tela As Form = Abre("4613", "FormMovtoEstoque")
                   Dim movto As DataTable = Tabela(tela, "Movto")
                   Dim grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridMovtoEstoque")
                   ' Two rows in location 464 of stock 1: 12 pieces with operation 43 and 5 with
                   ' operation 44; VerificaQtdeEstoque runs on each as it becomes the grid's
                   ' current row.
                   For Each linha As Integer() In {({43, 12}), ({44, 5})}
                       movto.Rows.Add("E46MV", 1, "464", linha(0), 0, 0, linha(1), Nothing, "AJ46")
                       grade.Row = movto.Rows.Count - 1
                       Assert.Empty(Chama(tela, "VerificaQtdeEstoque"))
                   Next
                   ' A row without its operation is refused.
                   Dim semOperacao As DataRow = movto.Rows.Add("E46MV", 1, "464", DBNull.Value, 0, 0, 1)
                   Assert.Equal({"Houve erros na validação. Favor corrigir antes de gravar"}, Chama(tela, "btGravar_Click", DialogResult.Yes, {tela, EventArgs.Empty}))
                   Assert.Equal("Falta informar a operação do estoque", semOperacao.GetColumnError(3))
                   ' Delete takes the bad row out of the save so the second click goes through
                   ' with the two good ones.
                   semOperacao.Delete()
                   Assert.Contains("Movimentação efetuada com sucesso", Chama(tela, "btGravar_Click", DialogResult.Yes, {tela, EventArgs.Empty}))
                   Assert.Empty(movto.Rows)
                   Assert.Empty(Mensagens(Sub() tela.Close()))
                   Assert.NotNull(Aberto("Belvebex"))
               End Sub)
        ' 12 in by operation 43 and 5 out by operation 44 give a net 12 − 5 = 7 on both stock 1
        ' and location 464.
        Assert.Equal({antes(0) + 7, antes(1) + 7}, EstoqueDaMassa())
        ' The latest movement of E46MV, the highest seq_entrada_saida, must be the exit of 5 with
        ' document AJ46.
        Assert.Equal("S|5|AJ46", Valor("select tipo_movto || '|' || to_char(qtde) || '|' || documento from esto_entrada_saida where empresa = 1 and filial = 1 and seq_entrada_saida = (select max(seq_entrada_saida) from esto_entrada_saida where empresa = 1 and filial = 1 and produto = 'E46MV')"))
    End Sub

    <Fact>
    Public Sub InventarioTrazOsProdutosDoTipoEDaFamiliaComSeuSaldo()
        Passos(Sub()
                   Dim tela As Form = Abre("4613", "FormMovtoEstoque")
                   Campo(Of C1Combo)(tela, "cbEstoque").SelectedValue = 1D
                   Campo(Of C1Combo)(tela, "cbFamilia").SelectedValue = 46D
                   Campo(Of C1Combo)(tela, "cbTipoProduto").SelectedValue = "V"
                   ' The grid is filled from stock 1, family 46 and type V.
                   Assert.Empty(Chama(tela, "btAlimentarGrade_Click", argumentos:={tela, EventArgs.Empty}))
                   ' E4601 comes with location 464 and 30 pieces; E4602 has no location, so its
                   ' location and location quantity read empty and its quantity 0.
                   Assert.Equal({"E4601|1|464|30|30", "E4602|1|||0"}, Linhas(Tabela(tela, "Movto"), "codigo", "tipo_estoque", "local_estoque", "qtde_no_local", "qtde"))
                   tela.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub ParametrosIsoGravaUmCriterioNovo()
        ' The code is removed first so the save inserts a new criterion on every run.
        Grava("delete from admm_qualidade_iso where codigo = 4614")
        Passos(Sub()
                   Dim tela As Form = Abre("4614", "FormParametrosIso")
                   ' Columns codigo, tipo, descricao and peso, in the order the final query reads
                   ' them back.
                   Tabela(tela, "admm_qualidade_iso").Rows.Add(4614, 2, "Preço 046", 30)
                   ' The save asks "Deseja gravar?", answered Yes, then confirms.
                   Assert.Equal({"Deseja gravar?", "Cadastro salvo com sucesso"}, Chama(tela, "BtGravar_Click", DialogResult.Yes, {tela, EventArgs.Empty}))
                   Mensagens(Sub() tela.Close())
               End Sub)
        Assert.Equal("2|Preço 046|30", Valor("select to_char(tipo) || '|' || descricao || '|' || to_char(peso) from admm_qualidade_iso where codigo = 4614"))
    End Sub

    <Fact>
    Public Sub TabelasDoPcpGravamAsLinhasNovasDeCadaTabela()
        ' Both rows are deleted first so each save is an insert.
        Grava("delete from enge_aplicacao where codigo = 4620")
        Grava("delete from coml_ambientes where empresa = 1 and ambiente = 4620")
        Passos(Sub()
                   Dim tela As Form = Abre("4620", "FormTabelasPCP")
                   Dim aplicacao As DataRow = Tabela(tela, "enge_aplicacao").NewRow()
                   aplicacao("codigo") = 4620
                   aplicacao("ativo") = "S"
                   aplicacao("descricao") = "Aplicação 046"
                   Tabela(tela, "enge_aplicacao").Rows.Add(aplicacao)
                   Dim ambiente As DataRow = Tabela(tela, "coml_ambientes").NewRow()
                   ambiente("empresa") = 1
                   ambiente("ambiente") = 4620
                   ambiente("descricao") = "Sala 046"
                   Tabela(tela, "coml_ambientes").Rows.Add(ambiente)
                   ' One save stores the new rows of both tables.
                   Assert.Equal({"Deseja gravar?", "Cadastro salvo com sucesso"}, Chama(tela, "BtGravar_Click", DialogResult.Yes, {tela, EventArgs.Empty}))
                   Mensagens(Sub() tela.Close(), DialogResult.No)
               End Sub)
        Assert.Equal("S|Aplicação 046|Sala 046", Valor("select ativo || '|' || descricao || '|' || (select descricao from coml_ambientes where empresa = 1 and ambiente = 4620) from enge_aplicacao where codigo = 4620"))
    End Sub

    <Fact>
    Public Sub TabelasDoProdutoGeramOCodigoDeBarrasDoGrupoEGravam()
        ' Sub-groups go before their group, and the color is removed too, so the inserts below
        ' start from no rows.
        Grava("delete from admm_sub_grupo where empresa = 1 and grupo = '46G'")
        Grava("delete from admm_grupo where empresa = 1 and codigo = '46G'")
        Grava("delete from enge_produto_cor where empresa = 1 and cor = 'AZ46'")
        Passos(Sub()
                   Dim tela As Form = Abre("4621", "FormTabelasProduto")
                   Dim grupos As DataTable = Tabela(tela, "admm_grupo")
                   Dim grupo As DataRow = grupos.NewRow()
                   grupo("empresa") = 1
                   grupo("codigo") = "46G"
                   grupo("nome") = "GRUPO 046"
                   grupo("ativo") = "S"
                   grupos.Rows.Add(grupo)
                   Dim grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridAdmmGrupoProduto")
                   ' The grid row of the new group becomes current, the row the button handler
                   ' acts on.
                   grade.Row = grupos.Rows.IndexOf(grupo)
                   ' The handler gets the grid as sender.
                   Assert.Empty(Chama(tela, "c1TDBGridAdmmGrupoProduto_ButtonClick", argumentos:={grade, EventArgs.Empty}))
                   ' UpdateData commits the grid's edit to the row before codigo_barra is read.
                   grade.UpdateData()
                   Dim codigo As String = Convert.ToString(grupo("codigo_barra"))
                   Assert.Matches("^789[0-9]{10}$", codigo)
                   ' The EAN-13 check digit: the sum of the digits, those in even places times 3, is a multiple of 10.
                   Assert.Equal(0, Enumerable.Range(0, 13).Sum(Function(i) (Asc(codigo(i)) - 48) * If(i Mod 2 = 1, 3, 1)) Mod 10)
                   ' A second click on the same group is refused and keeps the code.
                   Assert.Equal({"Este grupo já possui código de barras gerado"}, Chama(tela, "c1TDBGridAdmmGrupoProduto_ButtonClick", argumentos:={grade, EventArgs.Empty}))
                   Dim cor As DataRow = Tabela(tela, "enge_produto_cor").NewRow()
                   cor("empresa") = 1
                   cor("cor") = "AZ46"
                   cor("ativo") = "S"
                   cor("descricao") = "AZUL 046"
                   Tabela(tela, "enge_produto_cor").Rows.Add(cor)
                   Assert.Equal({"Deseja gravar?", "Cadastro salvo com sucesso"}, Chama(tela, "BtGravar_Click", DialogResult.Yes, {tela, EventArgs.Empty}))
                   ' After the save the database holds the same code the handler put in the row.
                   Assert.Equal(codigo, Valor("select codigo_barra from admm_grupo where empresa = 1 and codigo = '46G'"))
                   Mensagens(Sub() tela.Close(), DialogResult.No)
               End Sub)
        Assert.Equal("AZUL 046", Valor("select descricao from enge_produto_cor where empresa = 1 and cor = 'AZ46'"))
    End Sub

    <Fact>
    Public Sub TabelasDoProdutoChamamOsRelatoriosDeGruposEColecoes()
        Passos(Sub()
                   Dim tela As Form = Abre("4621", "FormTabelasProduto")
                   Assert.Empty(Chama(tela, "BtImprimirGrupoSubGrupo_Click", argumentos:={tela, EventArgs.Empty}))
                   Assert.Empty(Chama(tela, "BtImprimirColecao_Click", argumentos:={tela, EventArgs.Empty}))
                   Mensagens(Sub() tela.Close(), DialogResult.No)
               End Sub)
        For Each relatorio As String In {"rel0121.rep", "rel0182.rep"}
            ' The record is split on line feeds and the last line naming the report is checked, so
            ' only the latest call counts.
            Dim linha As String = Registro("rwrun60", relatorio).Split(ControlChars.Lf).Last(Function(l) l.Contains(relatorio))
            ' Both reports must be called for company 1 without their parameter form.
            Assert.Contains("p_empresa=1", linha)
            Assert.Contains("PARAMFORM=NO", linha)
        Next
    End Sub
End Class
