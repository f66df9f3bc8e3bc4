Imports System.Reflection
Imports C1.Win.C1TrueDBGrid

''' <summary>
''' The access profiles of 046 (program 1) and the report parameters' size rule (program 4617),
''' driven in their ComponentOne grids as the user does, on profiles 46xx of their own.
''' </summary>
Public Class PerfilTests

    ''' <summary>
    ''' Drives the access-profile form and the report-parameters form through their grids on the
    ''' forms' thread, then checks the rows those forms leave in the database. Each test first
    ''' clears and seeds its own rows with Grava. NaTela then logs in, opens the program and hands
    ''' its form to the test's steps. Vai, Escolhe and Clica act as a user would and return the
    ''' message texts shown, so the assertions can compare them. Perfil makes a profile's row
    ''' current, and the other grids and the tree follow it. Membros lets reflection reach the
    ''' forms' instance members, whether private or public.
    ''' </summary>
    Private Shared ReadOnly Membros As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>Logs in, opens the program from the main form and runs the steps on its form in
    ''' Portuguese, as the program runs; the form is closed after them.</summary>
    Private Sub NaTela(ByVal programa As String, ByVal nome As String, ByVal passos As Action(Of Form))
        ' Closes any main form left by an earlier test, so the login below starts from the login
        ' form and gets a fresh main form.
        Sai()
        ' The login must show no message; any text returned fails the test before the program is
        ' opened.
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    ' The thread's culture is saved here and set to pt-BR, and the Finally below
                    ' restores it, because every test shares this one forms' thread.
                    Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
                    Try
                        ' Opening the program must show no message; Aberto then finds its form by
                        ' type name, and returns Nothing if no such form is open.
                        Assert.Empty(Mensagens(Sub() Global.Belvebex.Belvebex.Default.ExecutaPrograma(programa)))
                        Dim tela As Form = Aberto(nome)
                        Try
                            passos(tela)
                        Finally
                            ' Any box the close raises is answered No, so the box does not stay
                            ' open on the shared thread.
                            Mensagens(Sub() tela.Close(), DialogResult.No)
                        End Try
                    Finally
                        Threading.Thread.CurrentThread.CurrentCulture = cultura
                    End Try
                End Sub)
    End Sub

    ''' <summary>
    ''' Reads the grid from the field with that name, or from the property when there is no such
    ''' field (a WithEvents control is a property), and casts it; if the name is neither, the
    ''' property lookup is Nothing and the call fails.
    ''' </summary>
    Private Function Grade(ByVal tela As Form, ByVal nome As String) As C1TrueDBGrid
        Dim campo As FieldInfo = tela.GetType().GetField(nome, Membros)
        Return DirectCast(If(campo IsNot Nothing, campo.GetValue(tela), tela.GetType().GetProperty(nome, Membros).GetValue(tela)), C1TrueDBGrid)
    End Function

    Private Function Clica(ByVal tela As Form, ByVal metodo As String, ByVal resposta As DialogResult) As List(Of String)
        ' Calls the named handler by reflection, with the form as sender and empty args, as a
        ' button click would reach it; every box shown is answered with resposta, e.g. Yes to
        ' "Deseja gravar?".
        Return Mensagens(Sub() tela.GetType().GetMethod(metodo, Membros).Invoke(tela, {tela, EventArgs.Empty}), resposta)
    End Function

    Private Function Coluna(ByVal grade As C1TrueDBGrid, ByVal campo As String) As Integer
        ' Finds the column bound to the field by DataPropertyName, ignoring case, through the
        ' grid's DataGridView columns; First throws when no column matches, so a wrong field name
        ' fails the test at once.
        Return DirectCast(grade, DataGridView).Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName.Equals(campo, StringComparison.OrdinalIgnoreCase)).Index
    End Function

    ''' <summary>Shows the grid's page, goes to the cell of the row and field as the user's click does,
    ''' and types the text where one is given; returns the messages shown.</summary>
    Private Function Vai(ByVal grade As C1TrueDBGrid, ByVal linha As Integer, ByVal campo As String, Optional ByVal texto As String = Nothing) As List(Of String)
        Return Mensagens(Sub()
                             ' Walks up from the grid and selects every TabPage on the way in its
                             ' TabControl, so a grid on a hidden tab, even a nested one, is shown
                             ' before it is focused.
                             Dim pai As Control = grade
                             While pai IsNot Nothing
                                 If TypeOf pai Is TabPage Then DirectCast(pai.Parent, TabControl).SelectedTab = DirectCast(pai, TabPage)
                                 pai = pai.Parent
                             End While
                             ' Lets the tab change run its layout and events before the grid takes
                             ' focus.
                             Application.DoEvents()
                             grade.Focus()
                             ' Setting CurrentCell moves like a click, so leaving the previous row
                             ' runs the form's row checks; any message they show is caught and
                             ' returned by Mensagens.
                             grade.CurrentCell = grade.Rows(linha).Cells(Coluna(grade, campo))
                             ' With no text the call only moves; the tests use this both to leave
                             ' a row and to make a row current.
                             If texto Is Nothing Then Return
                             ' Starts the edit with the text selected, puts the text in the
                             ' editing control, marks the cell dirty and ends the edit, so the
                             ' value is committed as typing and leaving would commit it.
                             grade.BeginEdit(True)
                             grade.EditingControl.Text = texto
                             grade.NotifyCurrentCellDirty(True)
                             grade.EndEdit()
                         End Sub)
    End Function

    ''' <summary>Opens the list of the cell and picks the row whose value member holds the value.</summary>
    Private Sub Escolhe(ByVal grade As C1TrueDBGrid, ByVal linha As Integer, ByVal campo As String, ByVal valor As String)
        ' Moves to the cell first, then raises DataGridView's OnCellClick on the grid for that
        ' cell, which is what opens the cell's list.
        Vai(grade, linha, campo)
        GetType(DataGridView).GetMethod("OnCellClick", Membros).Invoke(grade, {New DataGridViewCellEventArgs(Coluna(grade, campo), linha)})
        ' The list is the dropdown of the column bound to the same field, matched ignoring case.
        Dim lista As C1TrueDBDropdown = grade.Columns.Cast(Of C1DataColumn)().First(Function(c) c.DataField.Equals(campo, StringComparison.OrdinalIgnoreCase)).DropDown
        ' Takes the first list row whose value-member cell, as text, equals valor, e.g. "001001",
        ' after which the company test expects empresa 1 and filial 1; if no row matches, First
        ' throws.
        Dim escolhida As Integer = lista.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells(Coluna(lista, lista.ValueMember)).Value) = valor).Index
        ' Makes that row current and clicks its first cell, which carries the pick back to the
        ' grid's cell.
        lista.CurrentCell = lista.Rows(escolhida).Cells(0)
        GetType(DataGridView).GetMethod("OnCellClick", Membros).Invoke(lista, {New DataGridViewCellEventArgs(0, escolhida)})
    End Sub

    ''' <summary>Makes the profile's row current in the profiles grid; the other grids and the tree follow it.</summary>
    Private Function Perfil(ByVal tela As Form, ByVal codigo As Integer) As Integer
        Dim perfis As C1TrueDBGrid = Grade(tela, "c1TDBGridPerfil")
        ' Matches on the codigo cell's text and skips the new row, whose cells are empty; a code
        ' not in the grid throws.
        Dim linha As Integer = perfis.Rows.Cast(Of DataGridViewRow)().First(Function(r) Not r.IsNewRow AndAlso Convert.ToString(r.Cells(Coluna(perfis, "codigo")).Value) = codigo.ToString()).Index
        ' Moving to the description cell makes the row current without editing it, and no message
        ' may appear.
        Assert.Empty(Vai(perfis, linha, "descricao"))
        ' Lets the dependent grids and the tree reload for the new profile before the caller reads
        ' them.
        Application.DoEvents()
        Return linha
    End Function

    Private Sub NovoPerfil(ByVal codigo As Integer)
        ' Deletes the profile's programs, companies and parameters before the profile itself, then
        ' inserts it again, so each test starts from the same profile whatever an earlier run
        ' left.
        Grava("delete from sist_perfil_programas where perfil = " & codigo)
        Grava("delete from sist_perfil_empresas where perfil = " & codigo)
        Grava("delete from sist_perfil_parametros where perfil = " & codigo)
        Grava("delete from sist_perfil where codigo = " & codigo)
        ' The new profile gets company 1, branch 1, flags S, N, N and the description "Perfil "
        ' plus the code, e.g. "Perfil 4611".
        Grava("insert into sist_perfil (codigo, descricao, data_criacao, empresa, filial, permite_chat, inativa_correntista, possui_privilegios) values (" & codigo & ", 'Perfil " & codigo & "', sysdate, 1, 1, 'S', 'N', 'N')")
    End Sub

    <Fact>
    Public Sub PerfilDigitadoNaLinhaNovaEGravadoComAEmpresaDoLogin()
        ' Removes any row an earlier run saved, since the description is what finds the row
        ' afterwards.
        Grava("delete from sist_perfil where descricao = 'Perfil novo 4610'")
        NaTela("1", "Form0001", Sub(tela)
                                    Dim perfis As C1TrueDBGrid = Grade(tela, "c1TDBGridPerfil")
                                    Assert.Empty(Vai(perfis, perfis.NewRowIndex, "descricao", "Perfil novo 4610"))
                                    ' Leaving the new row for row 0 commits it to the grid's data
                                    ' before saving.
                                    Assert.Empty(Vai(perfis, 0, "descricao"))
                                    ' Saving asks "Deseja gravar?", answered Yes, and then
                                    ' confirms; exactly these two texts, in this order, are
                                    ' expected.
                                    Assert.Equal({"Deseja gravar?", "Cadastro salvo com sucesso"}, Clica(tela, "BtGravar_Click", DialogResult.Yes))
                                End Sub)
        ' codigo is not null checks that the saved row got a code although none was typed; the
        ' rest must read company 1, branch 1 and S, N, N.
        Assert.Equal("1 1 S N N", Valor("select to_char(empresa) || ' ' || to_char(filial) || ' ' || permite_chat || ' ' || inativa_correntista || ' ' || possui_privilegios from sist_perfil where descricao = 'Perfil novo 4610' and codigo is not null"))
    End Sub

    <Fact>
    Public Sub ProgramasMarcadosNaArvoreLiberadosAoPerfil()
        NovoPerfil(4611)
        NaTela("1", "Form0001", Sub(tela)
                                    ' The programs grid's parent's parent is its TabPage;
                                    ' selecting that page before the profile is chosen makes the
                                    ' tree visible.
                                    Dim pagina As TabPage = Grade(tela, "c1TDBProgramas").Parent.Parent
                                    DirectCast(pagina.Parent, TabControl).SelectedTab = pagina
                                    Application.DoEvents()
                                    Perfil(tela, 4611)
                                    Dim arvore As TreeView = DirectCast(tela.GetType().GetProperty("ArvoreProgramas", Membros).GetValue(tela), TreeView)
                                    ' Programs sit at the third level of the tree, below two
                                    ' grouping levels, and hold "PRG" plus the program number in
                                    ' their Tag.
                                    Dim nos As List(Of TreeNode) = arvore.Nodes.Cast(Of TreeNode)().SelectMany(Function(m) m.Nodes.Cast(Of TreeNode)()).SelectMany(Function(t) t.Nodes.Cast(Of TreeNode)()).ToList()
                                    ' The first program goes into an empty list, the second below it.
                                    For Each programa As String In {"PRG1791", "PRG555"}
                                        ' Each node must start unchecked on the new profile, and
                                        ' checking it must show no message.
                                        Dim no As TreeNode = nos.First(Function(n) CStr(n.Tag) = programa)
                                        Assert.False(no.Checked)
                                        Assert.Empty(Mensagens(Sub() no.Checked = True))
                                    Next
                                    ' Contains rather than Equal, because only the confirmation
                                    ' matters here.
                                    Assert.Contains("Cadastro salvo com sucesso", Clica(tela, "BtGravar_Click", DialogResult.Yes))
                                    ' Another profile shows its own programs.
                                    Perfil(tela, 1)
                                    ' After profile 1 becomes current, the checks must be redrawn
                                    ' from that profile's own programs, where PRG2334 is checked.
                                    Assert.True(arvore.Nodes.Cast(Of TreeNode)().SelectMany(Function(m) m.Nodes.Cast(Of TreeNode)()).SelectMany(Function(t) t.Nodes.Cast(Of TreeNode)()).First(Function(n) CStr(n.Tag) = "PRG2334").Checked)
                                End Sub)
        ' having count(*) = 2 yields no row unless exactly two programs exist; min and max must
        ' then be 555 and 1791, so a third program or a missing one fails the comparison.
        Assert.Equal("555 1791", Valor("select to_char(min(programa)) || ' ' || to_char(max(programa)) from sist_perfil_programas where perfil = 4611 having count(*) = 2"))
    End Sub

    <Fact>
    Public Sub ProgramaDesmarcadoNaArvoreDeixaDeSerLiberadoAoPerfil()
        NovoPerfil(4614)
        ' Program 555 is seeded, so its node starts checked.
        Grava("insert into sist_perfil_programas (perfil, programa, data_permissao) values (4614, 555, sysdate)")
        NaTela("1", "Form0001", Sub(tela)
                                    Dim pagina As TabPage = Grade(tela, "c1TDBProgramas").Parent.Parent
                                    DirectCast(pagina.Parent, TabControl).SelectedTab = pagina
                                    Application.DoEvents()
                                    Perfil(tela, 4614)
                                    Dim arvore As TreeView = DirectCast(tela.GetType().GetProperty("ArvoreProgramas", Membros).GetValue(tela), TreeView)
                                    Dim no As TreeNode = arvore.Nodes.Cast(Of TreeNode)().SelectMany(Function(m) m.Nodes.Cast(Of TreeNode)()).SelectMany(Function(t) t.Nodes.Cast(Of TreeNode)()).First(Function(n) CStr(n.Tag) = "PRG555")
                                    Assert.True(no.Checked)
                                    ' Unchecking must show no message; the save that follows has
                                    ' to delete the row.
                                    Assert.Empty(Mensagens(Sub() no.Checked = False))
                                    Assert.Contains("Cadastro salvo com sucesso", Clica(tela, "BtGravar_Click", DialogResult.Yes))
                                End Sub)
        ' A count of 0 shows the unchecked program was removed.
        Assert.Equal("0", Valor("select to_char(count(*)) from sist_perfil_programas where perfil = 4614"))
    End Sub

    <Fact>
    Public Sub EmpresaEscolhidaParaOPerfilEntraNasSuasEmpresas()
        NovoPerfil(4612)
        ' The profile's company and branch are cleared, so the values seen after saving can only
        ' come from the choice.
        Grava("update sist_perfil set empresa = null, filial = null where codigo = 4612")
        NaTela("1", "Form0001", Sub(tela)
                                    Dim linha As Integer = Perfil(tela, 4612)
                                    ' The choice is made in the empresafilial column of the
                                    ' profiles grid, on the profile's own row.
                                    Assert.Empty(Mensagens(Sub() Escolhe(Grade(tela, "c1TDBGridPerfil"), linha, "empresafilial", "001001")))
                                    Assert.Contains("Cadastro salvo com sucesso", Clica(tela, "BtGravar_Click", DialogResult.Yes))
                                End Sub)
        ' The join needs a row in sist_perfil_empresas; without one the query returns no row and
        ' the comparison fails.
        Assert.Equal("1 1 / 1 1", Valor("select to_char(p.empresa) || ' ' || to_char(p.filial) || ' / ' || to_char(e.empresa) || ' ' || to_char(e.filial) from sist_perfil p, sist_perfil_empresas e where p.codigo = 4612 and e.perfil = p.codigo"))
    End Sub

    <Fact>
    Public Sub ParametroDoPerfilSoDeixaALinhaComValorEmMaiusculas()
        NovoPerfil(4613)
        NaTela("1", "Form0001", Sub(tela)
                                    Perfil(tela, 4613)
                                    Dim parametros As C1TrueDBGrid = Grade(tela, "c1TDBGridParametros")
                                    ' Picks parameter 130 from the description list on the new
                                    ' row; the row it lands on is kept as linha.
                                    Escolhe(parametros, parametros.NewRowIndex, "descricao", "130")
                                    Dim linha As Integer = parametros.CurrentCell.RowIndex
                                    ' Without a value the row is not left, and the value cell is current.
                                    Assert.Equal({"Favor informar o valor do parâmetro"}, Vai(parametros, parametros.NewRowIndex, "descricao"))
                                    Assert.Equal(linha, parametros.CurrentCell.RowIndex)
                                    ' Typing a lower-case "s" as the value lets the row be left;
                                    ' the saved value is expected in upper case.
                                    Assert.Empty(Vai(parametros, linha, "valor", "s"))
                                    Assert.Empty(Vai(parametros, parametros.NewRowIndex, "descricao"))
                                    Assert.Contains("Cadastro salvo com sucesso", Clica(tela, "BtGravar_Click", DialogResult.Yes))
                                End Sub)
        ' "130 S" shows both the chosen parameter and the value stored in upper case.
        Assert.Equal("130 S", Valor("select to_char(parametro) || ' ' || valor from sist_perfil_parametros where perfil = 4613"))
    End Sub

    <Fact>
    Public Sub TamanhoDoParametroDeRelatorioForaDe50A315NaoDeixaALinha()
        ' Recreates program 4648 as a report with only the parameters p_obs and p_total, deleting
        ' its parameters before the program itself; the test expects p_obs in row 0.
        Grava("delete from sist_programas_relatorio where programa = 4648")
        Grava("delete from sist_programas where codigo = 4648")
        Grava("insert into sist_programas (codigo, titulo, modulo_05, tipo, tipo_programa, path) values (4648, 'Relatório 4648', 4, 'R', 5, 'rel4648.rep')")
        Grava("insert into sist_programas_relatorio (programa, parametro, descricao, sequencia, tipo_campo, tamanho_campo) values (4648, 'p_obs', 'Observação', 1, 1, 120)")
        Grava("insert into sist_programas_relatorio (programa, parametro, descricao, sequencia, tipo_campo, tamanho_campo) values (4648, 'p_total', 'Total', 2, 1, 100)")
        NaTela("4617", "FormPrograma", Sub(tela)
                                           Dim programas As C1TrueDBGrid = Grade(tela, "c1TDBGridProgramas")
                                           ' Moving to the program's row loads its parameters into
                                           ' the second grid, and DoEvents lets that load run.
                                           Vai(programas, programas.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells(Coluna(programas, "codigo")).Value) = "4648").Index, "titulo")
                                           Application.DoEvents()
                                           Dim parametros As C1TrueDBGrid = Grade(tela, "c1TDBGridParametrosRelatorio")
                                           ' A size of 20 goes into the cell without a message;
                                           ' only leaving the row for row 1 shows the range
                                           ' message, and row 0 stays current.
                                           Assert.Empty(Vai(parametros, 0, "tamanho_campo", "20"))
                                           Assert.Equal({"O tamanho do campo deverá estar entre 50 e 315"}, Vai(parametros, 1, "descricao"))
                                           Assert.Equal(0, parametros.CurrentCell.RowIndex)
                                           ' 315, the upper bound, is accepted, so the row can
                                           ' then be left without a message.
                                           Assert.Empty(Vai(parametros, 0, "tamanho_campo", "315"))
                                           Assert.Empty(Vai(parametros, 1, "descricao"))
                                           Assert.Contains("Cadastro salvo com sucesso", Clica(tela, "BtGravar_Click", DialogResult.Yes))
                                       End Sub)
        ' The saved size of p_obs must be the accepted 315, not the refused 20.
        Assert.Equal("315", Valor("select to_char(tamanho_campo) from sist_programas_relatorio where programa = 4648 and parametro = 'p_obs'"))
    End Sub

End Class
