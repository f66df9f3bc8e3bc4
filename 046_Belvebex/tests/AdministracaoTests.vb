Imports System.Reflection

''' <summary>
''' The administration and register forms of 046 (profiles 1, addresses 31, finance tables 273,
''' pre-sales agenda 555, holidays 1791, order agenda 4601, program parameters 4617), the type 5
''' report form (4622) and the management report (1957), each opened by number from the main form
''' and driven through its own buttons, on rows of their own (codes 46xx).
''' </summary>
Public Class AdministracaoTests

    ''' <summary>
    ''' NonPublic and Instance are included because the forms' button handlers are private instance
    ''' methods.
    ''' </summary>
    Private Shared ReadOnly Membros As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>Runs a handler of the form as its button does, answering its questions with the given button.</summary>
    Private Function Clica(ByVal tela As Form, ByVal metodo As String, Optional ByVal resposta As DialogResult = DialogResult.Cancel) As List(Of String)
        ' If the form has no method of that name, m is Nothing and the call fails inside the
        ' action, so a wrong handler name fails the test.
        Dim m As MethodInfo = tela.GetType().GetMethod(metodo, Membros)
        ' A handler with parameters gets the form as sender and EventArgs.Empty, as when the form
        ' raises the event; a parameterless method gets no arguments.
        Return Mensagens(Sub() m.Invoke(tela, If(m.GetParameters().Length = 0, Nothing, New Object() {tela, EventArgs.Empty})), resposta)
    End Function

    ''' <summary>Types the values (column, text, column, text...) in the cells of a row of the grid, as
    ''' the user does (the new row becomes a row of the list), and leaves the row.</summary>
    Private Sub Digita(ByVal grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal linha As Integer, ByVal valores As String())
        grade.Focus()
        ' The values come in pairs, column then text, so an odd-length array fails on the missing
        ' text.
        For i As Integer = 0 To valores.Length - 1 Step 2
            Dim nome As String = valores(i)
            ' Columns are found by DataPropertyName, ignoring case, rather than by name or header;
            ' First throws when no column is bound to that field.
            grade.CurrentCell = grade.Rows(linha).Cells(DirectCast(grade, DataGridView).Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName.Equals(nome, StringComparison.OrdinalIgnoreCase)).Index)
            ' BeginEdit(True) selects the cell's text, so the text written next replaces it.
            grade.BeginEdit(True)
            grade.EditingControl.Text = valores(i + 1)
            ' Marking the cell dirty makes EndEdit push the edited text into the bound row instead
            ' of dropping it.
            grade.NotifyCurrentCellDirty(True)
            grade.EndEdit()
        Next
        ' Moving to row 0 in the same column leaves the edited row, which ends the row edit and
        ' commits it to the list.
        grade.CurrentCell = grade.Rows(0).Cells(grade.CurrentCell.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Culture of the thread before EmPortugues switched it, restored afterwards.
    ''' </summary>
    Private cultura As Globalization.CultureInfo

    ''' <summary>Logs in again and runs the steps in Portuguese, as the program runs (start.sh).</summary>
    Private Sub EmPortugues(ByVal passos As Action)
        Sai()
        ' Entra must return no messages, so the admin login has to succeed.
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    cultura = Threading.Thread.CurrentThread.CurrentCulture
                    ' Under pt-BR numbers use a decimal comma and dates day/month/year, as in the
                    ' expected texts "0,833", "100,00" and "07/09/2031".
                    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
                    Try
                        passos()
                    Finally
                        ' Restored in Finally, so a failed assertion inside the steps does not
                        ' leave the thread in pt-BR.
                        Threading.Thread.CurrentThread.CurrentCulture = cultura
                    End Try
                End Sub)
    End Sub

    Private Sub Fecha(ByVal tela As Form)
        ' Any question the form asks while closing is answered No.
        Mensagens(Sub() tela.Close(), DialogResult.No)
    End Sub

    <Fact>
    Public Sub UsuarioDigitadoNaGradeEGravadoComOsPadroesDoNovoUsuario()
        ' Removing the row first lets the test run again on the same database.
        Grava("delete from sist_usuario where codigo = 4601")
        EmPortugues(Sub()
                        Dim tela As Form = Abre("1", "Form0001")
                        Dim grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridUsuario")
                        ' The tab holding the grid is selected, and DoEvents lets it finish its
                        ' layout before typing.
                        Campo(Of TabControl)(tela, "c1GuiaGeral").SelectedTab = Campo(Of TabControl)(tela, "c1GuiaGeral").TabPages.Cast(Of TabPage)().First(Function(p) p.Contains(grade))
                        Application.DoEvents()
                        ' Typing at NewRowIndex starts from the grid's empty new row.
                        Digita(grade, grade.NewRowIndex, {"codigo", "4601", "login", "Ana4601", "nome_usuario", "Ana Souza"})
                        ' Yes answers the save question, and the messages shown must include the
                        ' success text.
                        Assert.Contains("Cadastro salvo com sucesso", Clica(tela, "BtGravarUsuario_Click", DialogResult.Yes))
                        Fecha(tela)
                    End Sub)
        ' The login is kept in lower case, the password made from it; company, branch and the flags of a new user.
        Assert.Equal("ana4601 Ana Souza 1 1 S S N N", Valor("select login || ' ' || nome_usuario || ' ' || to_char(empresa) || ' ' || to_char(filial) || ' ' || ativo || ' ' || permite_chat || ' ' || inativa_correntista || ' ' || acesso_completo from sist_usuario where codigo = 4601 and senha = f_senha_user('ana4601', 'E')"))
    End Sub

    <Fact>
    Public Sub RuaDigitadaEGravadaNaTabelaDeRuas()
        Grava("delete from sist_ruas where codigo = 4631")
        EmPortugues(Sub()
                        Dim tela As Form = Abre("31", "Form0031")
                        ' Rows.Add takes values in column order, so the table's first two columns
                        ' receive code and description.
                        Dim ruas As DataTable = Campo(Of DataSet)(tela, "ds").Tables("sist_ruas")
                        ruas.Rows.Add(4631, "RUA DAS FLORES")
                        Dim vistas As List(Of String) = Clica(tela, "BtGravarRuas_Click", DialogResult.Yes)
                        ' The first message is the confirmation with the row count, trailing space
                        ' included.
                        Assert.Equal("Deseja gravar 1 linha(s)? ", vistas.First())
                        Fecha(tela)
                    End Sub)
        Assert.Equal("RUA DAS FLORES", Valor("select descricao from sist_ruas where codigo = 4631"))
    End Sub

    <Fact>
    Public Sub RuaRepetidaDesfazAsOutrasRuasDaMesmaGravacao()
        Grava("delete from sist_ruas where codigo in (4631, 4632)")
        ' Code 4631 already exists, so adding it again in the grid collides on save.
        Grava("insert into sist_ruas (codigo, descricao) values (4631, 'RUA DAS FLORES')")
        Dim vistas As List(Of String) = Nothing
        EmPortugues(Sub()
                        Dim tela As Form = Abre("31", "Form0031")
                        Dim ruas As DataTable = Campo(Of DataSet)(tela, "ds").Tables("sist_ruas")
                        ruas.Rows.Add(4632, "RUA DOS IPES")
                        ' The duplicate comes after 4632, so 4632 is already part of the same save
                        ' when the collision happens.
                        ruas.Rows.Add(4631, "RUA REPETIDA")
                        vistas = Clica(tela, "BtGravarRuas_Click", DialogResult.Yes)
                        Fecha(tela)
                    End Sub)
        Assert.StartsWith("Os registros não foram atualizados.", vistas.Last())
        ' A count of 0 shows that 4632 was not kept either, so the save is all or nothing.
        Assert.Equal("0", Valor("select to_char(count(*)) from sist_ruas where codigo = 4632"))
    End Sub

    <Fact>
    Public Sub TabelasDoFinanceiroGravamTodasAsGuiasDeUmaVez()
        Grava("delete from crec_cobranca where codigo = 4673")
        Grava("delete from cpag_titulo_tipo where codigo = 4673")
        EmPortugues(Sub()
                        Dim tela As Form = Abre("273", "Form0273")
                        Dim ds As DataSet = Campo(Of DataSet)(tela, "ds")
                        ' titulo_descontado is never set on this row, so the N in the final check
                        ' comes from a default and not from the test.
                        Dim cobranca As DataRow = ds.Tables("crec_cobranca").NewRow()
                        cobranca("codigo") = 4673
                        cobranca("nome") = "CARTEIRA 4673"
                        ds.Tables("crec_cobranca").Rows.Add(cobranca)
                        Dim tipo As DataRow = ds.Tables("cpag_titulo_tipo").NewRow()
                        tipo("codigo") = 4673
                        tipo("nome") = "DUPLICATA 4673"
                        ds.Tables("cpag_titulo_tipo").Rows.Add(tipo)
                        ' The button of the first tab saves the other tabs too.
                        Assert.Contains("Gravado com sucesso", Clica(tela, "btGravarTipoCobranca_Click", DialogResult.Yes))
                        Fecha(tela)
                    End Sub)
        ' The two tables are joined by code, so the query returns a row only when both rows were
        ' saved.
        Assert.Equal("CARTEIRA 4673 N DUPLICATA 4673", Valor("select c.nome || ' ' || c.titulo_descontado || ' ' || t.nome from crec_cobranca c, cpag_titulo_tipo t where c.codigo = 4673 and t.codigo = 4673"))
    End Sub

    <Fact>
    Public Sub AgendaPreVendaGravaOContatoDaEmpresaEscolhida()
        Grava("delete from mark_empresas_atendimento where informacao = 'Retorno 4655'")
        EmPortugues(Sub()
                        Dim tela As Form = Abre("555", "Form0555")
                        Dim agenda As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridAgenda")
                        ' Only rows bound to a DataRowView are searched, which skips the grid's
                        ' new row; the current cell is set on company 555.
                        agenda.CurrentCell = agenda.Rows.Cast(Of DataGridViewRow).First(Function(r) TypeOf r.DataBoundItem Is DataRowView AndAlso Convert.ToString(DirectCast(r.DataBoundItem, DataRowView)("codigo")) = "555").Cells(1)
                        ' DoEvents lets the contacts grid follow the newly chosen company.
                        Application.DoEvents()
                        Dim contatos As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridAtendimento")
                        ' Only the text is typed; company, code, login and contact date in the
                        ' final check are filled in by the form.
                        Digita(contatos, contatos.NewRowIndex, {"informacao", "Retorno 4655"})
                        Assert.Contains("Cadastro salvo com sucesso", Clica(tela, "BtGravar_Click", DialogResult.Yes))
                        Fecha(tela)
                    End Sub)
        Assert.Equal("1 555 1 " & Date.Today.ToString("dd/MM/yyyy"), Valor("select to_char(empresa) || ' ' || to_char(codigo) || ' ' || to_char(login) || ' ' || to_char(data_contato, 'DD/MM/YYYY') from mark_empresas_atendimento where informacao = 'Retorno 4655'"))
    End Sub

    <Fact>
    Public Sub AgendaPreVendaAbreOCadastroDaEmpresaNoOracleForms()
        EmPortugues(Sub()
                        Dim tela As Form = Abre("555", "Form0555")
                        Dim agenda As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridAgenda")
                        agenda.CurrentCell = agenda.Rows.Cast(Of DataGridViewRow).First(Function(r) TypeOf r.DataBoundItem Is DataRowView AndAlso Convert.ToString(DirectCast(r.DataBoundItem, DataRowView)("codigo")) = "555").Cells(1)
                        ' Opening the register must show no message.
                        Assert.Empty(Clica(tela, "BtCadastro_Click"))
                        Fecha(tela)
                    End Sub)
        ' Only the last logged line for program 398 is checked, and the trailing space keeps
        ' p_cliente=5550 from matching.
        Assert.Contains("p_cliente=555 ", Registro("ifrun60", "P_PROGRAMA=398 ").Split(ControlChars.Lf).Last(Function(l) l.Contains("P_PROGRAMA=398 ")))
    End Sub

    <Fact>
    Public Sub FeriadoGravadoComTipoECidade()
        Grava("delete from sist_feriado_calendario where descricao = 'Dia 4691'")
        EmPortugues(Sub()
                        ' The concrete Form1791 type is needed to reach its fields and its save
                        ' and new methods directly.
                        Dim tela As Form1791 = DirectCast(Abre("1791", "Form1791"), Form1791)
                        ' NovoRegistro runs before the fields are filled, so the save is of a new
                        ' record.
                        tela.NovoRegistro()
                        tela.TxtTitulo.Text = "Dia 4691"
                        tela.TxtData.Text = "07/09/2031"
                        tela.CBTipo.SelectedItem = "Unico"
                        ' The value is given as a Decimal, and a boxed Integer is not Equal to a
                        ' boxed Decimal, so the type has to match the list's values.
                        tela.CbCidade.SelectedValue = 4106902D
                        Assert.Contains("Cadastro salvo com sucesso", Mensagens(Sub() tela.SalvarCadastro()))
                        Fecha(tela)
                    End Sub)
        ' The "Unico" choice is stored as U.
        Assert.Equal("07/09/2031 U 4106902", Valor("select to_char(data, 'DD/MM/YYYY') || ' ' || tipo_feriado || ' ' || to_char(cidade) from sist_feriado_calendario where descricao = 'Dia 4691'"))
    End Sub

    <Fact>
    Public Sub AgendaDePedidosListaClienteEGrupoEGuardaAObservacao()
        ' Child rows are deleted before their parent rows, in both tables.
        Grava("delete from coml_agenda_evvanor_informe where codigo_agenda in (select codigo from coml_agenda_evvanor where cliente = 10)")
        Grava("delete from coml_agenda_evvanor where cliente = 10")
        Grava("delete from coml_pedido_itens where empresa = 1 and filial = 1 and pedido in (4601, 4602)")
        Grava("delete from coml_pedido where empresa = 1 and filial = 1 and pedido in (4601, 4602)")
        ' trunc(sysdate, 'MM') minus 20 days always falls in the previous month: a run on 15 March
        ' gives 9 February.
        Grava("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao) values (1, 1, 4601, 10, 40, trunc(sysdate, 'MM') - interval 20 day)")
        Grava("insert into coml_pedido_itens (empresa, filial, pedido, produto, qtde, preco_unitario) values (1, 1, 4601, '1001', 5, 20)")
        ' A cancelled order is no purchase.
        Grava("insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, data_canc) values (1, 1, 4602, 10, 40, trunc(sysdate, 'MM') - interval 10 day, sysdate)")
        ' The cancelled order is later and larger (7 at 30), so a wrong choice would show 4602, 7
        ' and 30 in the check below.
        Grava("insert into coml_pedido_itens (empresa, filial, pedido, produto, qtde, preco_unitario) values (1, 1, 4602, '1002', 7, 30)")
        EmPortugues(Sub()
                        Dim tela As Form = Abre("4601", "FormAgendaEvvanor")
                        ' Generating the agenda must show no message.
                        Assert.Empty(Clica(tela, "btGerarAgenda_Click"))
                        Dim agenda As DataTable = Campo(Of DataSet)(tela, "ds").Tables("Agenda")
                        ' Single requires exactly one agenda row for customer 10.
                        Dim linha As DataRow = agenda.Select("cliente = 10").Single()
                        ' Each number is formatted with 0.###, which drops trailing zeros and
                        ' keeps at most three decimals with the pt-BR comma: 20 shows as 20 and
                        ' five sixths as 0,833.
                        Assert.Equal("1 4601 5 20 5 0,833 5", String.Join(" ", {linha("grupo_produto"), linha("ultimo_pedido")}) & " " &
                                     String.Join(" ", {"ultima_qtde", "ultimo_preco", "mes_ano_6_valor", "consumo", "potencial"}.Select(Function(c) Convert.ToDecimal(linha(c)).ToString("0.###"))))
                        ' Moving the form's CurrencyManager to the row makes the bound text box
                        ' edit that row.
                        Campo(Of CurrencyManager)(tela, "cm").Position = agenda.Rows.IndexOf(linha)
                        Dim nota As Control = Campo(Of Control)(tela, "TxtAdicionarInforme")
                        nota.Text = "Ligar na terça"
                        ' WriteValue pushes the text into the row now, without waiting for the box
                        ' to be validated or to lose focus.
                        nota.DataBindings(0).WriteValue()
                        Assert.Contains("Cadastro salvo com sucesso", Clica(tela, "BtGravar_Click", DialogResult.Yes))
                        Fecha(tela)
                    End Sub)
        ' The note is found through the agenda row of customer 10, so it must have been saved
        ' together with its agenda entry.
        Assert.Equal("Ligar na terça 1", Valor("select i.informe || ' ' || to_char(i.login) from coml_agenda_evvanor_informe i, coml_agenda_evvanor a where a.cliente = 10 and i.codigo_agenda = a.codigo"))
        ' Customer 10's orders also feed 043's agenda test: this test's orders go.
        Grava("delete from coml_pedido_itens where empresa = 1 and filial = 1 and pedido in (4601, 4602)")
        Grava("delete from coml_pedido where empresa = 1 and filial = 1 and pedido in (4601, 4602)")
    End Sub

    <Fact>
    Public Sub ParametrosDosProgramasGravamOProgramaESeuParametroDeRelatorio()
        ' The program's parameters are deleted before the program.
        Grava("delete from sist_programas_relatorio where programa = 4647")
        Grava("delete from sist_programas where codigo = 4647")
        EmPortugues(Sub()
                        Dim tela As Form = Abre("4617", "FormPrograma")
                        Dim ds As DataSet = Campo(Of DataSet)(tela, "ds")
                        Dim programa As DataRow = ds.Tables("sist_programas").NewRow()
                        programa("codigo") = 4647
                        programa("titulo") = "Relatório 4647"
                        programa("modulo_05") = 4
                        programa("tipo") = "R"
                        programa("tipo_programa") = 5
                        programa("path") = "rel4647.rep"
                        ' Program and parameter are saved by one click, the parameter linked by
                        ' programa = 4647.
                        ds.Tables("sist_programas").Rows.Add(programa)
                        Dim parametro As DataRow = ds.Tables("sist_programas_relatorio").NewRow()
                        parametro("programa") = 4647
                        parametro("parametro") = "p_data_ini"
                        parametro("descricao") = "Data inicial"
                        parametro("sequencia") = 1
                        parametro("tipo_campo") = 3
                        parametro("tamanho_campo") = 120
                        ds.Tables("sist_programas_relatorio").Rows.Add(parametro)
                        Assert.Contains("Cadastro salvo com sucesso", Clica(tela, "BtGravar_Click", DialogResult.Yes))
                        Fecha(tela)
                    End Sub)
        ' The join returns a row only if both the program and its parameter were saved.
        Assert.Equal("Relatório 4647 5 p_data_ini 3 120", Valor("select p.titulo || ' ' || to_char(p.tipo_programa) || ' ' || r.parametro || ' ' || to_char(r.tipo_campo) || ' ' || to_char(r.tamanho_campo) from sist_programas p, sist_programas_relatorio r where p.codigo = 4647 and r.programa = p.codigo"))
    End Sub

    <Fact>
    Public Sub RelatorioTipo5MontaOsParametrosEChamaOReportsComEles()
        ' rwrun60.log next to the test binaries is deleted first, so its earlier lines are gone.
        Dim log As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log")
        File.Delete(log)
        EmPortugues(Sub()
                        Dim tela As Form = Abre("4622", "FormRelatorio")
                        Dim painel As Control = Campo(Of Control)(tela, "c1Painel")
                        ' Assert.Equal compares in order: non-label controls follow the parameter
                        ' sequence, with the generate button last.
                        Assert.Equal({"p_data_ini", "p_data_fin", "p_fornecedor", "p_situacao", "p_obs", "p_tipo_fornecedor", "p_exporta_relatorio", "bt_gerar"},
                                     painel.Controls.Cast(Of Control)().Where(Function(c) Not c.Name.StartsWith("Lbl")).Select(Function(c) c.Name).ToArray())
                        ' The two date fields keep their defaults, so the expected line below
                        ' starts at p_fornecedor.
                        DirectCast(painel.Controls("p_fornecedor"), C1.Win.C1List.C1Combo).SelectedValue = 20D
                        DirectCast(painel.Controls("p_situacao"), C1.Win.C1List.C1Combo).SelectedValue = "2"
                        painel.Controls("p_obs").Text = "urgente"
                        DirectCast(painel.Controls("p_exporta_relatorio"), C1.Win.C1List.C1Combo).SelectedValue = "1"
                        ' Single requires exactly one message, and it must announce the report
                        ' being generated.
                        Assert.StartsWith("Gerando o relatório ", Clica(tela, "bt_gerar_Click").Single())
                        Fecha(tela)
                    End Sub)
        Dim linha As String = Registro("rwrun60", "PARAMFORM")
        ' The report file comes first, followed by the database login.
        Assert.Contains("rel4622.rep USERID=belvebex/belvebex@", linha)
        ' The parameters follow in sequence order, then DESTYPE and DESFORMAT.
        Assert.Contains(" p_fornecedor=20 p_situacao=2 p_obs=urgente DESTYPE=FILE DESFORMAT=PDF ", linha)
        ' The file the report is written to, then the output choice itself.
        Assert.Contains("rel4622.pdf p_exporta_relatorio=1 PARAMFORM=NO", linha)
    End Sub

    <Fact>
    Public Sub RelatorioTipo5ListaOsClientesNaMultiplaEscolhaSemMudarOCampoAnterior()
        Dim log As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rwrun60.log")
        File.Delete(log)
        ' A multiple choice of clients (feed 6, no query of its own) after the situation combo.
        Grava("delete from sist_programas_relatorio where programa = 4622 and parametro = 'p_cliente'")
        Grava("insert into sist_programas_relatorio (programa, parametro, descricao, sequencia, tipo_campo, alimentar_campo, tamanho_campo) values (4622, 'p_cliente', 'Clientes', 7, 4, 6, 300)")
        ' The Finally removes the extra parameter even when the test fails, since report 4622 is
        ' also used by the previous test, whose control list has no p_cliente.
        Try
            EmPortugues(Sub()
                            Dim tela As Form = Abre("4622", "FormRelatorio")
                            Dim painel As Control = Campo(Of Control)(tela, "c1Painel")
                            Dim situacao As C1.Win.C1List.C1Combo = DirectCast(painel.Controls("p_situacao"), C1.Win.C1List.C1Combo)
                            ' The situation combo must still list just its two rows after the
                            ' client list is built.
                            Assert.Equal({"Abertos", "Pagos"}, DirectCast(situacao.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("descricao").ToString()))
                            Dim clientes As C1.Win.C1List.C1List = DirectCast(painel.Controls("p_cliente"), C1.Win.C1List.C1List)
                            ' The item texts are gathered to find the client's index;
                            ' Array.IndexOf returns -1 when the text is missing, and checking item
                            ' -1 fails.
                            Dim nomes As String() = Enumerable.Range(0, clientes.ListCount).Select(Function(i) clientes.GetItemText(clientes.Items(i))).ToArray()
                            clientes.SetItemChecked(Array.IndexOf(nomes, "Cliente Teste (10)"), True)
                            DirectCast(painel.Controls("p_exporta_relatorio"), C1.Win.C1List.C1Combo).SelectedValue = "1"
                            Assert.StartsWith("Gerando o relatório ", Clica(tela, "bt_gerar_Click").Single())
                            Fecha(tela)
                        End Sub)
        Finally
            Grava("delete from sist_programas_relatorio where programa = 4622 and parametro = 'p_cliente'")
        End Try
        ' The checked client's code is passed, bounded by spaces so no other code can match.
        Assert.Contains(" p_cliente=10 ", Registro("rwrun60", "PARAMFORM"))
    End Sub

    <Fact>
    Public Sub RelatorioGerencialSomaOMesDiaADia()
        EmPortugues(Sub()
                        Dim tela As Form = Abre("1957", "FormRelatorioGerencial_1")
                        Campo(Of DateTimePicker)(tela, "data_inicial").Value = New Date(2029, 2, 1)
                        ' February 2029 has 28 days, so the range is the whole month.
                        Campo(Of DateTimePicker)(tela, "data_final").Value = New Date(2029, 2, 28)
                        Assert.Empty(Clica(tela, "BtGerarConsulta_1_Click"))
                        Dim grade As C1.Win.C1FlexGrid.C1FlexGrid = Campo(Of C1.Win.C1FlexGrid.C1FlexGrid)(tela, "_flex")
                        ' Row 0 is the header; each day row shows columns 1 to 6, and the last row
                        ' sums each column, e.g. 100,00 plus 200,00 gives 300,00.
                        Assert.Equal({"3|100,00|80,00|0,00|0,00|0,00", "10|200,00|0,00|300,00|40,00|0,00", "20|0,00|0,00|0,00|0,00|75,00", "Acumulado mensal|300,00|80,00|300,00|40,00|75,00"},
                                     Enumerable.Range(1, grade.Rows.Count - 1).Select(Function(i) String.Join("|", Enumerable.Range(1, 6).Select(Function(c) Convert.ToString(grade(i, c))))).ToArray())
                        Fecha(tela)
                    End Sub)
    End Sub
    <Fact>
    Public Sub CidadesNovasGanhamOsCodigosSeguintesAoMaiorAoGravar()
        Grava("delete from sist_cidade where descricao like 'CIDADE 4631%'")
        ' The highest code is read before saving, and nvl gives 0 on an empty table, so the new
        ' codes would then be 1 and 2.
        Dim maior As Decimal = Convert.ToDecimal(Valor("select to_char(nvl(max(codigo), 0)) from sist_cidade"))
        EmPortugues(Sub()
                        Dim tela As Form = Abre("31", "Form0031")
                        Dim cidades As DataTable = Campo(Of DataSet)(tela, "ds").Tables("sist_cidade")
                        ' No code is given to the new cities, so the form has to assign one on
                        ' save.
                        For Each nome As String In {"CIDADE 4631 A", "CIDADE 4631 B"}
                            Dim cidade As DataRow = cidades.NewRow()
                            cidade("descricao") = nome
                            cidade("estado") = 41
                            cidades.Rows.Add(cidade)
                        Next
                        ' Yes answers the question, which counts both new rows.
                        Assert.Equal("Deseja gravar 2 linha(s)? ", Clica(tela, "BtGravarCidade_Click", DialogResult.Yes).First())
                        Fecha(tela)
                    End Sub)
        ' The two cities get the two codes after the old highest one, in the order they were
        ' added.
        Assert.Equal((maior + 1) & " " & (maior + 2), Valor("select to_char(min(codigo)) || ' ' || to_char(max(codigo)) from sist_cidade where descricao like 'CIDADE 4631%'"))
    End Sub

    <Fact>
    Public Sub FeriadoEscolhidoNaGradeEExcluido()
        Grava("delete from sist_feriado_calendario where codigo = 4691")
        ' Tipo A is what the form shows as Anual.
        Grava("insert into sist_feriado_calendario (codigo, descricao, data, tipo_feriado, cidade) values (4691, 'Feriado 4691', date '2031-11-20', 'A', 4106902)")
        EmPortugues(Sub()
                        Dim tela As Form1791 = DirectCast(Abre("1791", "Form1791"), Form1791)
                        Dim grade As DataGridView = tela.Classe.meuDataGridView
                        grade.CurrentCell = grade.Rows.Cast(Of DataGridViewRow).First(Function(r) "4691".Equals(Convert.ToString(r.Cells("codigo").Value))).Cells("descricao")
                        ' The chosen row is read into the fields.
                        Assert.Equal("4691 Feriado 4691 Anual", tela.TxtCodigo.Text & " " & tela.TxtTitulo.Text & " " & Convert.ToString(tela.CBTipo.SelectedItem))
                        ' The only message is the delete confirmation, and answering Yes deletes
                        ' the record.
                        Assert.Equal({"Confirma a exclusão deste cadastro"}, Mensagens(Sub() tela.ExcluirCadastro(), DialogResult.Yes))
                        Fecha(tela)
                    End Sub)
        Assert.Equal("0", Valor("select to_char(count(*)) from sist_feriado_calendario where codigo = 4691"))
    End Sub

    <Fact>
    Public Sub RelatorioGerencialAvaliaOEstoqueVendavelPorFamiliaEExporta()
        ' A GUID in the name (N format, no hyphens) keeps runs from writing to the same file.
        Dim arquivo As String = Path.Combine(Path.GetTempPath(), "avaliacao-" & Guid.NewGuid().ToString("N") & ".xls")
        EmPortugues(Sub()
                        Dim tela As Form = Abre("1957", "FormRelatorioGerencial_1")
                        Dim pagina As TabPage = Campo(Of TabPage)(tela, "GuiaValorEstoqueVenda")
                        ' With this tab selected, the same generate handler fills the fg grid
                        ' instead of the day-by-day grid.
                        DirectCast(pagina.Parent, TabControl).SelectedTab = pagina
                        Assert.Empty(Clica(tela, "BtGerarConsulta_1_Click"))
                        Dim grade As C1.Win.C1FlexGrid.C1FlexGrid = Campo(Of C1.Win.C1FlexGrid.C1FlexGrid)(tela, "fg")
                        ' Only columns 1, 4 and 7 of each row are read, joined with "|".
                        Dim linhas As String() = Enumerable.Range(1, grade.Rows.Count - 1).Select(Function(i) String.Join("|", {1, 4, 7}.Select(Function(c) Convert.ToString(grade(i, c))))).ToArray()
                        ' On failure the message lists every row read.
                        Assert.True(linhas.Length > 0 AndAlso linhas(0).StartsWith("Total Geral|"), String.Join(vbLf, linhas))
                        ' A row with an empty first column and family E4301 must appear below the
                        ' general total.
                        Assert.Contains(linhas, Function(l) l.StartsWith("|E4301|"))
                        Dim exportar As MethodInfo = tela.GetType().GetMethod("BtExportarExcel_1_Click", Membros)
                        ' ComArquivo is given the target path, and the export must show only its
                        ' success message.
                        Assert.Equal({"Relatório exportado com sucesso"}, ComArquivo(tela, arquivo, Sub() exportar.Invoke(tela, {tela, EventArgs.Empty})))
                        Fecha(tela)
                    End Sub)
        ' The exported file must hold the same family shown in the grid.
        Assert.Contains("E4301", File.ReadAllText(arquivo))
    End Sub

    <Fact>
    Public Sub RelatorioGerencialComClienteGuardaSoAsVendasERecebimentosDele()
        EmPortugues(Sub()
                        Dim tela As Form = Abre("1957", "FormRelatorioGerencial_1")
                        Campo(Of C1.Win.C1Input.C1TextBox)(tela, "TxtCodigoCliente").Text = "10"
                        ' Setting Text raises no Validating event without a focus change, so the
                        ' handler is called directly with fresh CancelEventArgs.
                        Dim valida As MethodInfo = tela.GetType().GetMethod("TxtCodigoCliente_Validating", Membros)
                        ' A customer code that is accepted shows no message.
                        Assert.Empty(Mensagens(Sub() valida.Invoke(tela, {tela, New ComponentModel.CancelEventArgs()})))
                        Campo(Of DateTimePicker)(tela, "data_inicial").Value = New Date(2029, 2, 1)
                        Campo(Of DateTimePicker)(tela, "data_final").Value = New Date(2029, 2, 28)
                        Assert.Empty(Clica(tela, "BtGerarConsulta_1_Click"))
                        ' Same month as the day-by-day test, now limited to customer 10.
                        Dim grade As C1.Win.C1FlexGrid.C1FlexGrid = Campo(Of C1.Win.C1FlexGrid.C1FlexGrid)(tela, "_flex")
                        ' Purchases and payments stay; the other customers' invoices and receipts go.
                        Assert.Equal({"3|100,00|80,00|0,00|0,00|0,00", "10|0,00|0,00|300,00|40,00|0,00", "20|0,00|0,00|0,00|0,00|70,00", "Acumulado mensal|100,00|80,00|300,00|40,00|70,00"},
                                     Enumerable.Range(1, grade.Rows.Count - 1).Select(Function(i) String.Join("|", Enumerable.Range(1, 6).Select(Function(c) Convert.ToString(grade(i, c))))).ToArray())
                        Fecha(tela)
                    End Sub)
    End Sub
    <Fact>
    Public Sub EstadoNovoGravadoComSeuPais()
        Grava("delete from sist_estado where codigo = 4631")
        EmPortugues(Sub()
                        Dim tela As Form = Abre("31", "Form0031")
                        Dim estados As DataTable = Campo(Of DataSet)(tela, "ds").Tables("sist_estado")
                        Dim estado As DataRow = estados.NewRow()
                        estado("codigo") = 4631
                        estado("pais") = 1058
                        estado("descricao") = "ESTADO 4631"
                        estado("sigla") = "E4"
                        estado("perc_icms") = 18
                        estados.Rows.Add(estado)
                        ' No answer is passed, and the only message is the success, so this save
                        ' asks no question.
                        Assert.Equal({"Tabela de estado gravada com sucesso"}, Clica(tela, "BtGravarEstados_Click"))
                        Fecha(tela)
                    End Sub)
        ' Country, description, abbreviation and ICMS rate must all have been saved.
        Assert.Equal("1058 ESTADO 4631 E4 18", Valor("select to_char(pais) || ' ' || descricao || ' ' || sigla || ' ' || to_char(perc_icms) from sist_estado where codigo = 4631"))
    End Sub

End Class
