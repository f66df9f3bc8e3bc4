Imports System.Reflection

''' <summary>
''' The business forms opened by number from the main form, as the user starts them, each on the
''' rows of db/ and the rows a test lays for itself; each test closes the forms it opened.
''' </summary>
Public Class FormulariosTests

    ''' <summary>Starts a program by number and returns the form it opened; no message may be shown.</summary>
    Private Function Abre(ByVal programa As String, ByVal nome As String) As Form
        Assert.Empty(Mensagens(Sub() Global.Belvebex.Belvebex.Default.ExecutaPrograma(programa)))
        Dim tela As Form = Aberto(nome)
        Assert.NotNull(tela)
        Return tela
    End Function

    Private Function Campo(Of T)(ByVal tela As Form, ByVal nome As String) As T
        Return DirectCast(tela.GetType().GetField(nome, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(tela), T)
    End Function

    <Fact>
    Public Sub AgendaCorporativaAbreNoUsuarioComOsCompromissosDoMes()
        Grava("delete from sist_agenda_fone where usuario = 1")
        Grava("insert into sist_agenda_fone (usuario, data, hora_compromisso, compromisso, agendado_por, data_cadastro) values (1, decode(trunc(sysdate), trunc(sysdate, 'month'), last_day(trunc(sysdate)), trunc(sysdate, 'month')), '09:00', 'Visita', 1, sysdate)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim agenda As Form1585 = DirectCast(Abre("1585", "Form1585"), Form1585)
                    Assert.Equal(1D, agenda.Classe.CbProcura.SelectedValue)
                    Assert.Contains(agenda.Classe.meuDataGridView.Rows.Cast(Of DataGridViewRow), _
                                    Function(r) "Visita".Equals(r.Cells("Compromisso").Value))
                    agenda.Close()
                End Sub)
        Grava("delete from sist_agenda_fone where usuario = 1")
    End Sub

    <Fact>
    Public Sub ControleDeAtualizacoesMostraALicencaDoClienteComContratoAberto()
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("2001", "FormAtualizacoes")
                    Dim grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridSistLicencaClientes")
                    Assert.Equal(1, grade.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                    Assert.Equal("Servidor", grade.Rows(0).Cells("DESCRICAO").Value)
                    Assert.Equal("Cliente do Contrato", grade.Rows(0).Cells("NOME_CLIENTE").Value)
                    tela.Close()
                End Sub)
    End Sub

    <Fact>
    Public Sub ControleFinanceiroSomaOMesECalculaOSaldoLinhaALinha()
        Grava("delete from user_financeiro where login = 1")
        Grava("insert into user_financeiro (data, descricao, credito, debito, codigo, login) values (decode(trunc(sysdate), trunc(sysdate, 'month'), last_day(trunc(sysdate)), trunc(sysdate, 'month')), 'Salário', 500, 0, 1, 1)")
        Grava("insert into user_financeiro (data, descricao, credito, debito, codigo, login) values (decode(trunc(sysdate), trunc(sysdate, 'month'), last_day(trunc(sysdate)), trunc(sysdate, 'month')), 'Mercado', 0, 320, 2, 1)")
        Grava("insert into user_financeiro (data, descricao, credito, debito, codigo, login) values (sysdate - interval 2 month, 'Outro mês', 900, 0, 3, 1)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As FormControleFinanceiro = DirectCast(Abre("4607", "FormControleFinanceiro"), FormControleFinanceiro)
                    Assert.Equal(500.0.ToString("c"), tela.TxtCreditos.Text)
                    Assert.Equal(320.0.ToString("c"), tela.TxtDebitos.Text)
                    Assert.Equal(180.0.ToString("c"), tela.TxtSaldo.Text)
                    Dim saldos As List(Of Double) = tela.DGFinanceiro.Rows.Cast(Of DataGridViewRow) _
                        .Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToDouble(r.Cells("Saldo").Value)).ToList()
                    Assert.Equal(New List(Of Double) From {500, 180}, saldos)
                    tela.Close()
                End Sub)
        Grava("delete from user_financeiro where login = 1")
    End Sub

    <Fact>
    Public Sub ControleCartaoListaOsRecebimentosAindaNaoCreditadosComTotais()
        Grava("delete from crec_cartao")
        Grava("insert into crec_cartao (empresa, filial, codigo, data, tipo, cliente, valor_pagto, valor_taxa) values (1, 1, 1, sysdate, 'C', 10, 100, 3)")
        Grava("insert into crec_cartao (empresa, filial, codigo, data, tipo, cliente, valor_pagto, valor_taxa, data_credito) values (1, 1, 2, sysdate, 'C', 10, 900, 9, sysdate)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("232", "FormControleCartao")
                    Assert.Equal(100.0.ToString("c"), Campo(Of TextBox)(tela, "TxtValorVendas").Text)
                    Assert.Equal(3.0.ToString("c"), Campo(Of TextBox)(tela, "TxtValorTaxas").Text)
                    Assert.Equal(97.0.ToString("c"), Campo(Of TextBox)(tela, "TxtValorReceber").Text)
                    tela.Close()
                End Sub)
        Grava("delete from crec_cartao")
    End Sub

    <Fact>
    Public Sub TabelasDoEstoqueMostramAsPilhasDaFilial()
        Grava("delete from esto_pilha where empresa = 1 and filial = 1 and pilha = 46")
        Grava("insert into esto_pilha (empresa, filial, pilha, descricao, limite_qtde) values (1, 1, 46, 'Pilha 46', 10)")
        Sai()
        Assert.Empty(Entra("admin", "admin"))
        Executa(Sub()
                    Dim tela As Form = Abre("4619", "FormTabelasEstoque")
                    Dim grade As C1.Win.C1TrueDBGrid.C1TrueDBGrid = Campo(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(tela, "c1TDBGridEstoPilha")
                    Assert.Equal("Código", grade.Columns("pilha").Caption)
                    Assert.Contains(grade.Rows.Cast(Of DataGridViewRow), Function(r) "Pilha 46".Equals(r.Cells("DESCRICAO").Value))
                    tela.Close()
                End Sub)
        Grava("delete from esto_pilha where empresa = 1 and filial = 1 and pilha = 46")
    End Sub
End Class
