Imports System.Reflection

''' <summary>
''' The start of the program as a user goes through it: the login form, the main form it opens,
''' the menus of the user's profile and the programs started from them, against the database of
''' db/ and the session file that test.sh lays beside the tests.
''' </summary>
Public Class BelvebexTests

    <Fact>
    Public Sub LoginAbreATelaPrincipalComEmpresaMenusAgendaEFeriados()
        Sai()
        Dim vistas As List(Of String) = Entra("admin", "admin")

        ' An empty list means a correct login shows no message.
        Assert.Empty(vistas)
        Executa(Sub()
                    ' The main form is reached through its default instance, the one the login
                    ' opens.
                    Dim principal As Global.Belvebex.Belvebex = Global.Belvebex.Belvebex.Default
                    Assert.True(principal.Visible)
                    ' After login the login form is hidden but still holds the session's user
                    ' code.
                    Assert.False(BelvebexConecta.Default.Visible)
                    Assert.Equal("1", BelvebexConecta.Default.CodigoUsuario)
                    Assert.Equal("Administrador", principal.TxtUsuario.Text)
                    ' The selected value is compared as the text "001001".
                    Assert.Equal("001001", principal.CbEmpresa.SelectedValue)
                    Assert.Contains("(41) 3000-0000", principal.Controls.Find("LblSuporte", True)(0).Text)
                    ' Menu entries read as code, hyphen and title, so a program is found by its
                    ' full text.
                    Assert.Contains(Itens(principal.MenuCentroControleCS.Items), Function(t) t = "2001-Controle de atualizações")
                    Assert.Equal(25, principal.DGCompromisso.Rows.Count)
                    ' 21 April must be among the dates the agenda calendar bolds every year.
                    Assert.Contains(principal.CalendarioAgenda.AnnuallyBoldedDates, Function(d) d.Month = 4 AndAlso d.Day = 21)
                End Sub)
        ' This runs outside Executa, after the form work, and reads the connected flag the login
        ' set in the database.
        Assert.Equal("S", Valor("select usuario_conectado from sist_usuario where codigo = 1"))
    End Sub

    <Fact>
    Public Sub LoginComMaisDe31FeriadosNacionaisMarcaOsAnuaisSemErro()
        ' Codes 4660 to 4689 are cleared first, so a failed earlier run leaves no duplicates.
        Grava("delete from sist_feriado_calendario where codigo between 4660 and 4689")
        ' This makes 30 national holidays, one per day: code 4660 falls on 2040-01-01 (+0) and
        ' code 4689 on 2040-01-30 (+29). Together with the seeded holidays that is over 31.
        For codigo As Integer = 4660 To 4689
            Grava("insert into sist_feriado_calendario (codigo, descricao, data, tipo_feriado) values (" & codigo & ", 'Feriado " & codigo & "', date '2040-01-01' + " & (codigo - 4660) & ", 'N')")
        Next
        ' Finally removes the 30 rows even if login or the assert fails, so other tests see the
        ' usual calendar.
        Try
            Sai()
            Assert.Empty(Entra("admin", "admin"))
            ' With the extra holidays the login must still succeed and still bold 21 April.
            Executa(Sub() Assert.Contains(Global.Belvebex.Belvebex.Default.CalendarioAgenda.AnnuallyBoldedDates, Function(d) d.Month = 4 AndAlso d.Day = 21))
        Finally
            Grava("delete from sist_feriado_calendario where codigo between 4660 and 4689")
        End Try
    End Sub

    <Fact>
    Public Sub SenhaErradaMostraAMensagemDoBancoELimpaASenha()
        Sai()
        Dim vistas As List(Of String) = Entra("admin", "errada")

        ' The wrong password must produce the invalid user or password message.
        Assert.Contains("Usuário ou senha inválidos", vistas)
        Executa(Sub()
                    ' The password box must be emptied and the main form must stay closed.
                    Assert.Equal("", BelvebexConecta.Default.TxtSenha.Text)
                    Assert.Null(Aberto("Belvebex"))
                End Sub)
    End Sub

    <Fact>
    Public Sub MenuTrazSoOsProgramasDoPerfilEORestoNaoAbre()
        Sai()
        ' The "consulta" user has a narrower profile than admin.
        Assert.Empty(Entra("consulta", "consulta"))
        ' The list is declared outside the lambda, so it can be checked after Executa returns.
        Dim vistas As List(Of String) = Nothing
        Executa(Sub()
                    Dim principal As Global.Belvebex.Belvebex = Global.Belvebex.Belvebex.Default
                    ' The administrative and control centre menus are merged, so one check covers
                    ' both.
                    Dim menus As List(Of String) = Itens(principal.MenuAdministrativoCS.Items)
                    menus.AddRange(Itens(principal.MenuCentroControleCS.Items))
                    Assert.Contains("1585-Agenda corporativa", menus)
                    ' Programs 2001, 2002 and 0100, all open to admin, must be missing from this
                    ' profile's menus.
                    Assert.DoesNotContain(menus, Function(t) t.StartsWith("2001") OrElse t.StartsWith("2002") OrElse t.StartsWith("0100"))
                    ' Asking for 2001 directly, past the menu, must also be refused.
                    vistas = Mensagens(Sub() principal.ExecutaPrograma("2001"))
                    Assert.Null(Aberto("FormAtualizacoes"))
                End Sub)
        Assert.Contains("Você não possui acesso a este programa", vistas)
        ' The test ends with Sai, so the limited user is not the one logged in afterwards.
        Sai()
    End Sub

    <Fact>
    Public Sub ProgramaTipo3AbreOFormularioERegistraOAcesso()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Dim antes As Integer = CInt(Valor("select to_char(count(*)) from sist_log_acesso where programa = 2002 and login = 'admin'"))
        Dim vistas As List(Of String) = Nothing
        Executa(Sub()
                    vistas = Mensagens(Sub() Global.Belvebex.Belvebex.Default.ExecutaPrograma("2002"))
                    ' The type 3 program opens its form inside this process, where it can be found
                    ' and closed.
                    Dim log As Form = Aberto("FormChatLog")
                    Assert.NotNull(log)
                    log.Close()
                    ' The last-accesses combo must list program 2002 right after it runs.
                    Assert.Contains(DirectCast(Global.Belvebex.Belvebex.Default.CbUltimosAcessos.DataSource, DataTable).Rows.Cast(Of DataRow), _
                                    Function(r) r("codigo_programa").ToString = "2002")
                End Sub)
        Assert.Empty(vistas)
        ' Each run adds one access log row.
        Assert.Equal(antes + 1, CInt(Valor("select to_char(count(*)) from sist_log_acesso where programa = 2002 and login = 'admin'")))
        ' The last-accesses table keeps a single row per program and user, however many times 2002
        ' has run.
        Assert.Equal("1", Valor("select to_char(count(*)) from sist_ultimos_acessos where programa = 2002 and usuario = 1"))
    End Sub

    <Fact>
    Public Sub ProgramaTipo4ComecaOExecutavelComSessaoProgramaEmpresaFilialEUsuario()
        ' The program row and its profile grant are recreated, so the inserts are repeatable.
        Grava("delete from sist_perfil_programas where programa = 9046")
        Grava("delete from sist_programas where codigo = 9046")
        ' Program 9046 is type 4, and its path names the executable followed by the argument
        ' tipo4.
        Grava("insert into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo) values (9046, 'Registro de inicio', 1, 'C', 0, 4, 'ifrun60.exe tipo4', 'S')")
        ' Granting it to profile 1 lets admin run it.
        Grava("insert into sist_perfil_programas (perfil, programa) values (1, 9046)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        ' The program folder setting is pointed at the test assembly's directory before running
        ' 9046.
        Global.Belvebex.My.MySettings.Default("PastaProgramas") = AppDomain.CurrentDomain.BaseDirectory

        Executa(Sub() Assert.Empty(Mensagens(Sub() Global.Belvebex.Belvebex.Default.ExecutaPrograma("9046"))))

        ' The recorded command line must carry the path's own argument tipo4, then the session,
        ' program, company, branch and user switches: -sBELVEBEX -p9046 -e1 -f1 -u1.
        Assert.Contains("tipo4 -sBELVEBEX -p9046 -e1 -f1 -u1", Registro("ifrun60", "-p9046"))
    End Sub

    <Fact>
    Public Sub ProgramaTipo1ChamaOFormsComAsVariaveisDaSessao()
        Sai()
        Assert.Empty(Entra("admin", "admin"))

        Executa(Sub() Assert.Empty(Mensagens(Sub() Global.Belvebex.Belvebex.Default.ExecutaPrograma("100"))))

        ' The record may hold earlier runs, one per line, so the last line naming program 100 is
        ' taken.
        Dim linha As String = Registro("ifrun60", "P_PROGRAMA=100").Split(ControlChars.Lf).Last(Function(l) l.Contains("P_PROGRAMA=100"))
        ' A type 1 program goes through form_transicao.fmx, with the session values passed as
        ' parameters.
        Assert.Contains("form_transicao.fmx belvebex/", linha)
        Assert.Contains("P_PROGRAMA=100 p_empresa=1 p_filial=1 p_login=1 p_conveniada=0", linha)
        Assert.Contains("p_sessao=BELVEBEX", linha)
    End Sub

    <Fact>
    Public Sub ChatEnviaAMensagemEORelogioALeMostraEApaga()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        ' Chat rows are cleared first, so the counts below see only this test's message.
        Grava("delete from sist_chat")
        Executa(Sub()
                    Dim principal As Global.Belvebex.Belvebex = Global.Belvebex.Belvebex.Default
                    ' The chat opens with the same user as sender and receiver, so the message
                    ' sent comes back to this window.
                    principal.ChamaFormChat("admin@localhost", "Admin", "Admin", "", "admin@localhost", "", "N")
                    Dim conversa As FormChat = DirectCast(Aberto("FormChat"), FormChat)
                    conversa.RTBMensagem.Text = "Bom dia"
                    ' KeyUp with Enter is the path that sends the typed text.
                    GetType(FormChat).GetMethod("RTBMensagem_KeyUp", BindingFlags.NonPublic Or BindingFlags.Instance) _
                        .Invoke(conversa, New Object() {conversa.RTBMensagem, New KeyEventArgs(Keys.Enter)})
                    ' Sending stores one row from and to the same user.
                    Assert.Equal("1", Valor("select to_char(count(*)) from sist_chat where usuario_envio = 'admin@localhost' and usuario_receb = 'admin@localhost' and mensagem = 'Bom dia'"))

                    ' The chat timer's handler is run once by hand instead of waiting for its
                    ' interval.
                    GetType(Global.Belvebex.Belvebex).GetMethod("TempoparaChat_Tick", BindingFlags.NonPublic Or BindingFlags.Instance) _
                        .Invoke(principal, New Object() {Nothing, EventArgs.Empty})
                    Dim texto As String = conversa.RTBCaixaGeral.Text
                    ' Splitting on "Bom dia" gives one part more than there are occurrences: three
                    ' parts mean the text appears twice in the general box after the tick.
                    Assert.Equal(2, texto.Split(New String() {"Bom dia"}, StringSplitOptions.None).Length - 1)
                    conversa.Close()
                End Sub)
        ' After the tick the message is gone from sist_chat and found in sist_chat_log.
        Assert.Equal("0", Valor("select to_char(count(*)) from sist_chat"))
        Assert.NotEqual("0", Valor("select to_char(count(*)) from sist_chat_log where mensagem = 'Bom dia'"))
    End Sub

    <Fact>
    Public Sub AgendaGravaOCompromissoDoHorarioEMostraNoCabecalho()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim principal As Global.Belvebex.Belvebex = Global.Belvebex.Belvebex.Default
                    ' The second time slot's appointment cell is made current and edited as typing
                    ' would.
                    principal.DGCompromisso.CurrentCell = principal.DGCompromisso.Rows(1).Cells("compromisso")
                    principal.DGCompromisso.BeginEdit(True)
                    principal.DGCompromisso.EditingControl.Text = "Reunião"
                    ' Saving shows no message.
                    Assert.Empty(Mensagens(Sub() principal.GravaCompromisso()))
                    ' LeAgenda reloads from the database, so the value read back is the stored
                    ' one.
                    principal.LeAgenda()
                    Assert.Equal("Reunião", principal.DGCompromisso.Rows(1).Cells("compromisso").Value)
                    ' The header counts the day's appointments, here 1.
                    Assert.StartsWith("Você possui 1 compromisso", principal.DGCompromisso.Columns("compromisso").HeaderText)

                    principal.DGCompromisso.CurrentCell = principal.DGCompromisso.Rows(1).Cells("compromisso")
                    principal.ExcluiCompromisso()
                End Sub)
        Assert.Equal("0", Valor("select to_char(count(*)) from sist_agenda_fone where usuario = 1"))
    End Sub

    <Fact>
    Public Sub BlocoDeNotasGravaEExcluiANota()
        Grava("delete from sist_bloco_notas where usuario = 1")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim principal As Global.Belvebex.Belvebex = Global.Belvebex.Belvebex.Default
                    ' Control.OnClick is protected, so it is reached by reflection; it raises
                    ' Click as a real click would.
                    GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(principal.BotaoBlocoNotas, New Object() {EventArgs.Empty})
                    Dim notas As FormAnotacoes = DirectCast(Aberto("FormAnotacoes"), FormAnotacoes)
                    ' Excluir on a new note, which has no code yet, deletes nothing.
                    notas.MenuNovoRegistro.PerformClick()
                    ' Deleting an unsaved note still asks for confirmation, answered Yes.
                    Assert.Equal({"Confirma a exclusão deste cadastro"}, Mensagens(Sub() notas.MenuExcluirRegistro.PerformClick(), DialogResult.Yes))
                    notas.MenuNovoRegistro.PerformClick()
                    notas.TxtTitulo.Text = "Lembrete 046"
                    notas.TxtBlocoNotas.Text = "Ligar ao fornecedor"
                    ' Saving shows exactly one success message.
                    Assert.Equal({"Cadastro salvo com sucesso"}, Mensagens(Sub() notas.MenuSalvar.PerformClick()))
                    Assert.Equal("Lembrete 046", Valor("select titulo from sist_bloco_notas where usuario = 1"))
                    Assert.Equal({"Confirma a exclusão deste cadastro"}, Mensagens(Sub() notas.MenuExcluirRegistro.PerformClick(), DialogResult.Yes))
                    notas.Close()
                End Sub)
        ' After the second delete no notes remain for user 1.
        Assert.Equal("0", Valor("select to_char(count(*)) from sist_bloco_notas where usuario = 1"))
    End Sub

    <Fact>
    Public Sub AlterarSenhaConfereASenhaAtualEOLoginPassaAUsarANova()
        Sai()
        Assert.Empty(Entra("consulta", "consulta"))
        Executa(Sub()
                    ' AlteraSenha returns the message text, and an empty string means success.
                    Assert.Equal("A senha atual não confere", FormAlteraSenha.Default.AlteraSenha("outra", "nova", "nova"))
                    Assert.Equal("A confirmação não confere com a nova senha", FormAlteraSenha.Default.AlteraSenha("consulta", "nova", "novo"))
                    Assert.Equal("", FormAlteraSenha.Default.AlteraSenha("consulta", "nova", "nova"))
                End Sub)
        Sai()
        ' After the change the old password is refused and the new one accepted.
        Assert.Contains("Usuário ou senha inválidos", Entra("consulta", "consulta"))
        Assert.Empty(Entra("consulta", "nova"))
        ' The password goes back to "consulta" for the other tests that log in with it.
        Executa(Sub() FormAlteraSenha.Default.AlteraSenha("nova", "consulta", "consulta"))
        Sai()
    End Sub

    <Fact>
    Public Sub CadastroDeSessoesDaTelaDeLoginGravaUmaSessaoNovaAoLadoDasOutras()
        ' The session file is read first and written back in Finally, whatever the test leaves in
        ' it.
        Dim arquivo As String = Classe.VerificaArquivoDBA
        Dim original As String = File.ReadAllText(arquivo)
        Sai()
        Try
            Executa(Sub()
                        Dim conecta As BelvebexConecta = BelvebexConecta.Default
                        ' The login form is shown if hidden, since the register is opened from its
                        ' user box.
                        If Not conecta.Visible Then conecta.Show()
                        ' The register, opened modal by the right arrow in the user box: a new session typed in
                        ' box by box (the repeated password emptied first, as the boxes come with the shown
                        ' session's) and saved.
                        Dim cadastro As New Windows.Forms.Timer With {.Interval = 100}
                        AddHandler cadastro.Tick, Sub()
                                                      Dim tela As Form = Aberto("FormCadastroSessao")
                                                      ' Ticks before the register is open and visible do
                                                      ' nothing.
                                                      If tela Is Nothing OrElse Not tela.Visible Then Exit Sub
                                                      ' Stopping at once makes the typing run a single
                                                      ' time.
                                                      cadastro.Stop()
                                                      Campo(Of ToolStripMenuItem)(tela, "MenuNovoRegistro").PerformClick()
                                                      ' Each box gets focus before its text, as in
                                                      ' tabbing. The final TxtNome entry moves focus off
                                                      ' TxtRepetirSenha before saving.
                                                      For Each caixa As String() In {({"TxtNome", "FILIAL2"}), ({"TxtEnderecoIP", "127.0.0.1"}), ({"TxtSID", "filial2"}),
                                                                                     ({"TxtTnsnames", "filial2"}), ({"TxtRepetirSenha", ""}), ({"TxtSenhaBanco", "SENHA2"}),
                                                                                     ({"TxtRepetirSenha", "SENHA2"}), ({"TxtNome", "FILIAL2"})}
                                                          Campo(Of Control)(tela, caixa(0)).Focus()
                                                          Campo(Of Control)(tela, caixa(0)).Text = caixa(1)
                                                      Next
                                                      Campo(Of ToolStripMenuItem)(tela, "MenuSalvar").PerformClick()
                                                      Campo(Of ToolStripMenuItem)(tela, "MenuSair").PerformClick()
                                                  End Sub
                        cadastro.Start()
                        Mensagens(Sub() conecta.GetType().GetMethod("TxtUsuario_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(conecta, {conecta.TxtUsuario, New KeyEventArgs(Keys.Right)}))
                        ' The timer is disposed once the modal call has returned.
                        cadastro.Dispose()
                    End Sub)
            Dim sessoes As New DataSet
            sessoes.ReadXml(arquivo)
            ' The names are sorted, so the new session is checked beside the original whatever
            ' order the file keeps.
            Assert.Equal({"BELVEBEX", "FILIAL2"}, sessoes.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("NOME").ToString).OrderBy(Function(n) n))
            Dim nova As DataRow = sessoes.Tables(0).Select("NOME = 'FILIAL2'")(0)
            Assert.Equal("filial2", nova("APELIDO_TNSNAMES"))
            ' The stored password comes back as SENHA2 through CriptaSenha with "D".
            Assert.Equal("SENHA2", Classe.CriptaSenha(nova("SENHA_BANCO").ToString, "D"))
        Finally
            ' The session file is restored, so the added session does not reach other tests.
            File.WriteAllText(arquivo, original)
        End Try
    End Sub

    <Fact>
    Public Sub CadastroDeSessoesRecusaASessaoNovaSemSenha()
        Dim arquivo As String = Classe.VerificaArquivoDBA
        Dim original As String = File.ReadAllText(arquivo)
        Sai()
        Dim vistas As List(Of String) = Nothing
        Try
            Executa(Sub()
                        Dim conecta As BelvebexConecta = BelvebexConecta.Default
                        If Not conecta.Visible Then conecta.Show()
                        Dim cadastro As New Windows.Forms.Timer With {.Interval = 100}
                        AddHandler cadastro.Tick, Sub()
                                                      Dim tela As Form = Aberto("FormCadastroSessao")
                                                      If tela Is Nothing OrElse Not tela.Visible Then Exit Sub
                                                      cadastro.Stop()
                                                      Campo(Of ToolStripMenuItem)(tela, "MenuNovoRegistro").PerformClick()
                                                      ' The password boxes are left untouched this time.
                                                      For Each caixa As String() In {({"TxtNome", "FILIAL2"}), ({"TxtEnderecoIP", "127.0.0.1"}), ({"TxtSID", "filial2"}), ({"TxtTnsnames", "filial2"})}
                                                          Campo(Of Control)(tela, caixa(0)).Focus()
                                                          Campo(Of Control)(tela, caixa(0)).Text = caixa(1)
                                                      Next
                                                      Campo(Of ToolStripMenuItem)(tela, "MenuSalvar").PerformClick()
                                                      Campo(Of ToolStripMenuItem)(tela, "MenuSair").PerformClick()
                                                  End Sub
                        cadastro.Start()
                        vistas = Mensagens(Sub() conecta.GetType().GetMethod("TxtUsuario_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(conecta, {conecta.TxtUsuario, New KeyEventArgs(Keys.Right)}))
                        cadastro.Dispose()
                    End Sub)
            ' Saving with no password is refused with the mismatch message.
            Assert.Contains("Senhas informadas não conferem, verifique", vistas)
            Dim sessoes As New DataSet
            sessoes.ReadXml(arquivo)
            ' The file must still hold only the original session.
            Assert.Equal({"BELVEBEX"}, sessoes.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("NOME").ToString))
        Finally
            File.WriteAllText(arquivo, original)
        End Try
    End Sub

    <Fact>
    Public Sub ChatGravaAMensagemSemALinhaDoEnter()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Grava("delete from sist_chat")
        Executa(Sub()
                    Global.Belvebex.Belvebex.Default.ChamaFormChat("admin@localhost", "Admin", "Admin", "", "admin@localhost", "", "N")
                    Dim conversa As FormChat = DirectCast(Aberto("FormChat"), FormChat)
                    ' The first entry is a lone line feed; the second is text ending in one.
                    For Each digitado As String In {vbLf, "Bom dia" & vbLf}
                        conversa.RTBMensagem.Text = digitado
                        GetType(FormChat).GetMethod("RTBMensagem_KeyUp", BindingFlags.NonPublic Or BindingFlags.Instance) _
                            .Invoke(conversa, New Object() {conversa.RTBMensagem, New KeyEventArgs(Keys.Enter)})
                    Next
                    ' group_concat over all rows equals "Bom dia" only when the lone line feed
                    ' stored nothing and the trailing one was dropped.
                    Assert.Equal("Bom dia", Valor("select group_concat(mensagem) from sist_chat"))
                    conversa.Close()
                End Sub)
        ' The chat table is left empty for the other tests.
        Grava("delete from sist_chat")
    End Sub

    <Fact>
    Public Sub CadastroParaChatSemEmailAvisaENaoAbre()
        ' The admin user's email is cleared before login, so the session starts without it.
        Grava("update sist_usuario set email = null where codigo = 1")
        Sai()
        ' Finally puts the email back and logs out even if an assert fails.
        Try
            Assert.Empty(Entra("admin", "admin"))
            Dim vistas As List(Of String) = Nothing
            Executa(Sub()
                        vistas = Mensagens(Sub() Global.Belvebex.Belvebex.Default.VerificarMeuCadastroParaChatToolStripMenuItem.PerformClick())
                        Assert.Null(Aberto("FormContatoChat"))
                        ' The contact form stays closed and the main form stays visible.
                        Assert.True(Global.Belvebex.Belvebex.Default.Visible)
                    End Sub)
            ' The only message shown asks for the email to be filled in.
            Assert.Equal({"Para ter acesso as funcionalidades do chat você precisa ter o seu e-mail informado no cadastro de usuários"}, vistas)
        Finally
            Grava("update sist_usuario set email = 'admin@localhost' where codigo = 1")
            Sai()
        End Try
    End Sub
End Class
