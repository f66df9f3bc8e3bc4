' Maintains a list of database connection sessions stored in an XML file and rebuilds a
' tnsnames.ora file from that list when the form closes. On load the XML path comes from
' Classe.VerificaArquivoDBA, and a one-session template file is written first if that path is
' empty. The rows are sorted by name into DS, bound to the text boxes, and moved through by a
' single CurrencyManager. Saving commits the current edit and writes the whole DS back to the XML
' file. Closing re-reads that file, not DS, and writes one tnsnames entry per named session.
Imports System
Imports System.IO
Imports System.Data
Imports System.Net.Sockets
Imports System.Data.OracleClient
Imports System.Xml
Imports System.Xml.XPath

Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class FormCadastroSessao

    ''' <summary>
    ''' Holds the first instance built, or the one created by Default, until that form closes.
    ''' </summary>
    Private Shared defaultInstance As FormCadastroSessao

    Friend MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend MenuNovoRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend MenuExcluirRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend MenuSair As System.Windows.Forms.ToolStripMenuItem
    Friend MenuAjuda As System.Windows.Forms.ToolStripMenuItem
    Friend MenuSalvar As System.Windows.Forms.ToolStripMenuItem
    Public MenuAlterar As System.Windows.Forms.ToolStripMenuItem
    Friend ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend BotaoNovo As System.Windows.Forms.ToolStripButton
    Friend BotaoExcluir As System.Windows.Forms.ToolStripButton
    Friend BotaoSair As System.Windows.Forms.ToolStripButton
    Friend BotaoAjuda As System.Windows.Forms.ToolStripButton
    Friend BotaoSalvar As System.Windows.Forms.ToolStripButton
    Public BotaoAlterar As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Holds one table, the sessions sorted by name; every binding and the CurrencyManager point at
    ''' it.
    ''' </summary>
    Public DS As New DataSet 'SET CENTRAL DE DATASETS


    Public Classe As New ClasseBelvebex.ClasseBelvebex 'CLASSES COM MÉTODOS GENÉRICOS DO SISTEMA'

    '***********************************************
    '***INICIALIZAÇÃO DE VARIÁVEIS****************
    '***********************************************

    Public ControleRegistro As Decimal 'VARIAVES CONTROLADORA PARA IDENTIFICAR SE EXISTE EDIÇÃO NÃO SALVA'
    ''' <summary>
    ''' Set only in Vincular, so any handler that uses it needs a successful load first.
    ''' </summary>
    Dim cm As System.Windows.Forms.CurrencyManager 'CURRENCY PARA NAVEGAÇÃO NE REGISTROS'
    ''' <summary>
    ''' Shared by CriaTnsnames, CriarArquivo and GerarTnsnames, which write to whichever writer was
    ''' opened last.
    ''' </summary>
    Public fluxoTexto As StreamWriter
    Public linha As String
    Public Arquivo As String = "c:\Belvebex\oracle\net80\admin\tnsnames.ora"

    Public Sub New()
        InitializeComponent()
        If defaultInstance Is Nothing Then
            defaultInstance = Me
        End If
    End Sub

    ''' <summary>
    ''' Builds the form on first access and clears the cached instance on FormClosed, so the next
    ''' access after a close creates a fresh form.
    ''' </summary>
    Public Shared ReadOnly Property [Default]() As FormCadastroSessao
        Get
            If defaultInstance Is Nothing Then
                defaultInstance = New FormCadastroSessao()
                AddHandler defaultInstance.FormClosed, AddressOf defaultInstance_FormClosed
            End If
            Return defaultInstance
        End Get
    End Property

    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub

    ''' <summary>
    ''' The order matters: bindings in Vincular need the table already in DS, and CalcularPosicao
    ''' needs the CurrencyManager that Vincular sets.
    ''' </summary>
    Private Sub FormCadastroSessao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' Its tables go too: the login's CriaTnsnames may have read the file into DS already.
        DS.Reset() 'limpar Datase para evitar linhas fantasmas',
        Desabilita() 'DESABILITAR CONTROLES PARA IMPEDIR EDIÇÃO'

        Dim local As String = Classe.VerificaArquivoDBA
        ' An empty path means no session file was found; after the template is written the path is
        ' looked up again.
        If local.Length < 1 Then
            CriaXMLSessao()
            local = Classe.VerificaArquivoDBA
        End If
        Try
            Dim DSOrigem As New DataSet
            DSOrigem.ReadXml(local) 'LER XML'

            ' Sorting happens through a DataView whose ToTable copy becomes the table in DS, so
            ' records appear by name while the source DataSet is discarded.
            Dim dv As New DataView(DSOrigem.Tables("Sessao")) 'ORDENAR POR NOME DA SESSÃO
            dv.Sort = " nome ASC"
            DS.Tables.Add(dv.ToTable)
            DSOrigem.Clear()
            DSOrigem.Dispose()
            Vincular()
            CalcularPosicao()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Me.Close()
        End Try

        ControleRegistro = 0

        Me.Text = "Cadastro de Sessões"
        MostraMenu()

        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
        Me.Font = New Font("Tahoma", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.ClientSize = New Drawing.Size(600, 290)

        'FORMULÁRIO
        '-------------------------------

        Me.ControlBox = True

        Me.Controls.Add(ToolStrip1)
        Me.Controls.Add(MenuStrip1)


        Me.KeyPreview = True 'pressionar enter ou seta no grid'

        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    '*******************************************'
    '*****MENUS E BOTÕES PADRÂO DO SISTEMA********'
    '********************************************'

    Public Sub MostraMenu()


        ' Menu and toolbar items come from Classe and get this form's handlers attached here;
        ' BotaoAjuda and MenuAjuda get no handler here.
        MenuStrip1 = Classe.MenuBelvebex
        ToolStrip1 = Classe.TooStripBelvebex

        BotaoNovo = Classe.BotaoNovo
        AddHandler BotaoNovo.Click, AddressOf BotaoNovo_Click

        BotaoExcluir = Classe.BotaoExcluir
        AddHandler BotaoExcluir.Click, AddressOf Botaodbtn_Click

        BotaoSair = Classe.BotaoSair
        AddHandler BotaoSair.Click, AddressOf xbtn_Click

        BotaoAjuda = Classe.BotaoAjuda

        MenuSair = Classe.MenuSair
        AddHandler MenuSair.Click, AddressOf MenuSair_Click

        MenuAjuda = Classe.MenuAjuda

        MenuExcluirRegistro = Classe.MenuExcluirRegistro
        AddHandler MenuExcluirRegistro.Click, AddressOf MenuExcluirRegistro_Click

        MenuNovoRegistro = Classe.MenuNovoRegistro
        AddHandler MenuNovoRegistro.Click, AddressOf MenuVovoRegistro_Click

        MenuSalvar = Classe.MenuSalvar
        AddHandler MenuSalvar.Click, AddressOf MenuSalvar_Click

        MenuAlterar = Classe.MenuAlterar
        AddHandler MenuAlterar.Click, AddressOf MenuAlterar_Click

        BotaoSalvar = Classe.BotaoSalvar
        AddHandler BotaoSalvar.Click, AddressOf BotaoSalvar_Click

        BotaoAlterar = Classe.BotaoAlterar
        AddHandler BotaoAlterar.Click, AddressOf BotaoAlterar_Click


        BotaoAlterar.Enabled = True
        MenuAlterar.Enabled = True
        BotaoNovo.Enabled = True
        MenuNovoRegistro.Enabled = True


    End Sub

    ''' <summary>
    ''' AddNew appends an empty row and moves to it, so the label shows the new count.
    ''' ControleRegistro = 1 makes TestaEdicao ask about saving on exit.
    ''' </summary>
    Private Sub BotaoNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Habilita()
        cm.AddNew()
        CalcularPosicao()
        ControleRegistro = 1
        TxtNome.Focus()
    End Sub

    Private Sub MenuVovoRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Habilita()
        cm.AddNew()
        CalcularPosicao()
        ControleRegistro = 1
        TxtNome.Focus()
    End Sub

    ''' <summary>
    ''' Only enables the fields; ControleRegistro stays unchanged, so exiting after an edit of this
    ''' kind does not prompt.
    ''' </summary>
    Private Sub BotaoAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Habilita()
    End Sub


    Private Sub MenuAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Habilita()
    End Sub

    Private Sub Habilita()
        TxtNome.Enabled = True
        TxtEnderecoIP.Enabled = True
        TxtPorta.Enabled = True
        TxtSID.Enabled = True
        TxtUsuarioBanco.Enabled = True
        TxtSenhaBanco.Enabled = True
        TxtRepetirSenha.Enabled = True
        txtPastaObjetos.Enabled = True
        TxtTnsnames.Enabled = True
        CBProtocolo.Enabled = True


    End Sub
    Private Sub Desabilita()
        TxtNome.Enabled = False
        TxtEnderecoIP.Enabled = False
        TxtPorta.Enabled = False
        TxtSID.Enabled = False

        TxtUsuarioBanco.Enabled = False
        TxtSenhaBanco.Enabled = False
        TxtRepetirSenha.Enabled = False
        txtPastaObjetos.Enabled = False
        TxtTnsnames.Enabled = False
        CBProtocolo.Enabled = False

    End Sub
    Private Sub xbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TestaEdicao()
        Me.Close()

    End Sub


    Private Sub MenuSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SalvarCadastro()
    End Sub

    Private Sub BotaoSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SalvarCadastro()
    End Sub


    Private Sub MenuExcluirRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExcluirCadastro()
    End Sub

    Private Sub Botaodbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExcluirCadastro()
    End Sub

    Private Sub MenuSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TestaEdicao()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any nonzero ControleRegistro triggers the question, and the default button is No. The flag
    ''' is reset whatever the answer.
    ''' </summary>
    Private Sub TestaEdicao()
        If (ControleRegistro <> 0) Then
            Dim exibir As DialogResult = MessageBox.Show("Deseja Salvar o cadastro editado", "Salvar Cadastro", MessageBoxButtons.YesNo, _
             MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If exibir = Windows.Forms.DialogResult.Yes Then
                SalvarCadastro()
            End If
        End If
        ControleRegistro = 0
    End Sub

    Sub SalvarCadastro()
        ' A blank repeated password also blocks the save, so a session cannot be stored without a
        ' password typed twice or filled in by CalcularPosicao.
        If (Me.TxtSenhaBanco.Text <> Me.TxtRepetirSenha.Text) OrElse (Me.TxtRepetirSenha.TextLength = 0) Then

            MessageBox.Show("Senhas informadas não conferem, verifique")
            Exit Sub
        End If

        ' Pushes values still pending in the bound controls into the current row; without it the
        ' last field typed could be missing from the written XML.
        cm.EndCurrentEdit()

        Dim local As String = Classe.VerificaArquivoDBA
        ' Writes every remaining row of DS to the session file, so deletions and new rows reach
        ' disk only here.
        Me.DS.WriteXml(local)

        Desabilita()
    End Sub


    Public Sub ExcluirCadastro()
        ' Position is -1 when the list is empty, so the guard skips removal there. The row leaves
        ' DS only; the file changes on the next save.
        If cm.Position >= 0 Then
            cm.RemoveAt(cm.Position)
        End If
        CalcularPosicao()

        Desabilita()
    End Sub

    ''' <summary>
    ''' Tries LocalXML01 first, creating its folder beforehand. On any failure it uses LocalXML02,
    ''' creating that folder only if opening the writer there fails. A failure in that second
    ''' attempt lands in the outer Catch and only shows the message.
    ''' </summary>
    Public Sub CriaXMLSessao()
        Try
            Dim tw As XmlTextWriter = Nothing
            Dim erro As Boolean = False

            Try
                'TENTA CRIAR XML'
                Directory.CreateDirectory(Classe.LocalXML01)
                tw = New XmlTextWriter(Classe.LocalXML01 & Classe.NomeXml, Nothing)
            Catch
                erro = True
            End Try
            If erro = True Then
                Try
                    tw = New XmlTextWriter(Classe.LocalXML02 & Classe.NomeXml, Nothing)
                Catch
                    Directory.CreateDirectory(Classe.LocalXML02)
                    tw = New XmlTextWriter(Classe.LocalXML02 & Classe.NomeXml, Nothing)
                End Try
            End If

            tw.WriteStartDocument() 'CRIA XML'
            tw.Formatting = Formatting.Indented
            tw.WriteComment("Arquivos.de.Sessoes")


            ' The root element holds one template "sessao" whose child order fixes the column
            ' positions that LerSessoes reads by index.
            tw.WriteStartElement("sessao.banco.dados")

            tw.WriteStartElement("sessao")
            tw.WriteElementString("NOME", "TROQUE O NOME")
            tw.WriteElementString("PROTOCOLO", "TCP")
            tw.WriteElementString("IP", "192.168.7.2")
            tw.WriteElementString("PORTA", "1521")
            tw.WriteElementString("SID", "XE")
            tw.WriteElementString("USUARIO_BANCO", "Belvebex")
            tw.WriteElementString("SENHA_BANCO", "<SENHA_CRIPTOGRAFADA>")
            tw.WriteElementString("PASTA_OBJETOS", "H:\Belvebex")
            tw.WriteElementString("APELIDO_TNSNAMES", "Belvebex")
            tw.WriteEndElement()
            'quebra de linha'
            tw.WriteWhitespace(Chr(10))

            tw.WriteFullEndElement()

            tw.Close()
            MessageBox.Show("Arquivo XML gerado com sucesso.")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Vincular()
        Me.TxtNome.DataBindings.Add("Text", Me.DS, "sessao.nome")
        Me.TxtEnderecoIP.DataBindings.Add("Text", Me.DS, "sessao.ip")
        Me.TxtPorta.DataBindings.Add("Text", Me.DS, "sessao.porta")
        Me.TxtSID.DataBindings.Add("Text", Me.DS, "sessao.sid")


        Me.TxtUsuarioBanco.DataBindings.Add("Text", Me.DS, "sessao.usuario_banco")
        ' The encrypted password is bound to the hidden txtSenhaGravar. The two visible password
        ' boxes are unbound and are filled from it. Never focused, it writes the row as it changes.
        txtSenhaGravar.DataBindings.Add("Text", Me.DS, "sessao.senha_banco", False, DataSourceUpdateMode.OnPropertyChanged)
        Me.txtPastaObjetos.DataBindings.Add("Text", Me.DS, "sessao.pasta_objetos")
        Me.TxtTnsnames.DataBindings.Add("Text", Me.DS, "sessao.apelido_tnsnames")
        ' The protocol combo binds SelectedItem, so a stored value missing from its item list will
        ' not appear selected.
        Me.CBProtocolo.DataBindings.Add("SelectedItem", Me.DS, "sessao.protocolo")

        ' All controls bind through the same "sessao" list, so this one CurrencyManager moves them
        ' together.
        cm = Me.BindingContext.Item(Me.DS, "sessao")
    End Sub


    Private Sub CalcularPosicao()
        Dim intCont As Integer 'VARIAVEL PARA CALCULAR QUANTIDADE DE LINHAS DO GRID'
        Dim intPos As Integer 'VARIAVEL PARA CALCULAR OS REGISTROS'

        ' Example: Position 0 with 3 rows gives "Registro 1 de 3"; an empty list gives Position -1
        ' and "Registro 0 de 0".
        intCont = cm.Count
        intPos = cm.Position + 1
        Me.lblPosicao.Text = "Registro " + intPos.ToString + " de " + intCont.ToString

        ' Mode "D" is passed to Classe.CriptaSenha here, and mode "E" is passed when storing in
        ' the Validated handlers.
        If txtSenhaGravar.TextLength > 0 Then
            ' The decrypted password is copied into both boxes so the match check in
            ' SalvarCadastro passes. When the hidden field is empty, both boxes are cleared.
            TxtSenhaBanco.Text = Classe.CriptaSenha(txtSenhaGravar.Text, "D")
            TxtRepetirSenha.Text = TxtSenhaBanco.Text
        Else
            TxtSenhaBanco.Text = ""
            TxtRepetirSenha.Text = ""
        End If
    End Sub

    Sub btnProximo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' CurrencyManager keeps Position inside the list, so Next on the last record and Previous
        ' on the first leave it in place.
        cm.Position += 1
        CalcularPosicao()
        Desabilita()
    End Sub

    Sub btnAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cm.Position -= 1
        CalcularPosicao()
        Desabilita()
    End Sub

    ''' <summary>
    ''' An empty password keeps focus in the box. When both boxes are filled and differ, the repeat
    ''' box is cleared and focus returns here. In every case the text is then encrypted into
    ''' txtSenhaGravar, and any exception from that is ignored, leaving the stored value unchanged.
    ''' </summary>
    Private Sub TxtSenhaBanco_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If TxtSenhaBanco.TextLength <> 0 Then
            If TxtRepetirSenha.TextLength <> 0 Then
                If TxtSenhaBanco.Text <> TxtRepetirSenha.Text Then
                    MessageBox.Show("Senhas informadas não conferem, verifique")
                    Me.TxtRepetirSenha.Text = ""
                    TxtSenhaBanco.Focus()
                End If
            End If
        Else
            TxtSenhaBanco.Focus()
        End If

        Try
            txtSenhaGravar.Text = Classe.CriptaSenha(TxtSenhaBanco.Text, "E")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Checks the pair only when both boxes are filled, then stores the encrypted first box as
    ''' TxtSenhaBanco_Validated does.
    ''' </summary>
    Private Sub TxtRepetirSenha_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If TxtRepetirSenha.TextLength <> 0 AndAlso TxtSenhaBanco.TextLength <> 0 Then
            If TxtSenhaBanco.Text <> TxtRepetirSenha.Text Then
                MessageBox.Show("Senhas informadas não conferem, verifique")
                TxtRepetirSenha.Focus()
            End If
        End If

        Try
            txtSenhaGravar.Text = Classe.CriptaSenha(TxtSenhaBanco.Text, "E")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reopens the tnsnames file for overwrite and writes the comment header and a blank line, each
    ''' ending in a bare line feed.
    ''' </summary>
    Sub CriarArquivo()
        Try
            fluxoTexto = New StreamWriter(Arquivo)
            linha = "# tnsnames.ora gerado por fornecedor.example controle de sessões"
            fluxoTexto.Write(linha & vbLf)
            linha = " "
            fluxoTexto.Write(linha & vbLf)
        Catch
            MessageBox.Show("Não foi possível criar o arquivo " & Arquivo)
        End Try
    End Sub


    ''' <summary>
    ''' Writes one alias block. For instance, alias Belvebex with TCP, port 1521 and SID XE gives
    ''' "Belvebex = ", then DESCRIPTION with ADDRESS (PROTOCOL = TCP)(HOST = ip )(PORT = 1521 )),
    ''' then CONNECT_DATA (SID = XE)(SERVER = DEDICATED), then a line with one space.
    ''' </summary>
    Sub GerarTnsnames(ByVal TNSProtocolo As String, ByVal TNSIP As String, ByVal TNSPorta As String, ByVal TNSSID As String, ByVal TNSApelido As String)
        Try

            linha = TNSApelido & " = "

            fluxoTexto.Write(linha & vbLf)


            linha = "  (DESCRIPTION ="
            fluxoTexto.Write(linha & vbLf)

            linha = "    (ADDRESS_LIST ="
            fluxoTexto.Write(linha & vbLf)

            linha = "     (ADDRESS = (PROTOCOL = " & TNSProtocolo & ")(HOST = " & TNSIP & " )(PORT = " & TNSPorta & " ))"
            fluxoTexto.Write(linha & vbLf)

            linha = "      )"
            fluxoTexto.Write(linha & vbLf)

            linha = "    (CONNECT_DATA ="
            fluxoTexto.Write(linha & vbLf)

            linha = "      (SID = " & TNSSID & ")"
            fluxoTexto.Write(linha & vbLf)

            linha = "      (SERVER = DEDICATED)"
            fluxoTexto.Write(linha & vbLf)

            linha = "   )"
            fluxoTexto.Write(linha & vbLf)

            linha = " )"
            fluxoTexto.Write(linha & vbLf)

            linha = " "
            fluxoTexto.Write(linha & vbLf)


        Catch ex As Exception
            MessageBox.Show(ex.ToString, "ERRO: ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds tnsnames from the session file on disk, so rows that were not saved do not appear
    ''' in it. DS is then cleared and disposed.
    ''' </summary>
    Private Sub FormCadastroSessao_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        CriaTnsnames()
        DS.Clear()
        DS.Dispose()
        MyBase.Dispose()
    End Sub

    Public Sub LerSessoes()
        DS.Clear() 'limpar Datase para evitar linhas fantazma',

        ' Indexes 0 to 8 are filled from the row's columns by position, following the element
        ' order of the session file.
        Dim Sessao(9) As String


        Try
            Dim local As String = Classe.VerificaArquivoDBA
            DS.ReadXml(local) 'LER XML'

            Dim dv As New DataView(DS.Tables("Sessao")) 'ORDENAR POR NOME DA SESSÃO
            dv.Sort = " nome ASC"

            For Each row As DataRowView In dv
                ' Rows whose first column (the name) is empty are skipped and produce no tnsnames
                ' entry.
                If row(0).ToString.Length > 0 Then
                    Sessao(0) = Convert.ToString(row(0))
                    Sessao(1) = Convert.ToString(row(1))
                    Sessao(2) = Convert.ToString(row(2))
                    Sessao(3) = Convert.ToString(row(3))
                    Sessao(4) = Convert.ToString(row(4))
                    Sessao(5) = Convert.ToString(row(5))
                    Sessao(6) = Convert.ToString(row(6))
                    Sessao(7) = Convert.ToString(row(7))
                    Sessao(8) = Convert.ToString(row(8))

                    ' Passes protocol, IP, port, SID and alias, which are columns 1, 2, 3, 4 and
                    ' 8.
                    GerarTnsnames(Sessao(1), Sessao(2), Sessao(3), Sessao(4), Sessao(8))
                End If


            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub




    ''' <summary>
    ''' The first open only checks that the file can be created, and it truncates it. If it fails
    ''' the form is disposed and closed. If it succeeds the writer is closed, CriarArquivo opens it
    ''' again for the header, LerSessoes appends the entries, and the final Close flushes them to
    ''' disk.
    ''' </summary>
    Public Sub CriaTnsnames()
        Dim DeuErro As Boolean = False
        Try
            fluxoTexto = New StreamWriter(Arquivo)
        Catch
            If fluxoTexto IsNot Nothing Then
                fluxoTexto.Close()
            End If
            MessageBox.Show("Não foi possível criar o arquivo " & Arquivo)
            DeuErro = True
        End Try

        If DeuErro = True Then
            MyBase.Dispose()
            Me.Close()
            Exit Sub
        End If

        fluxoTexto.Close()
        CriarArquivo()
        LerSessoes()
        fluxoTexto.Close()
    End Sub

    Private Sub btnPrimeiro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        cm.Position = 0
        CalcularPosicao()
        Desabilita()

    End Sub

    Private Sub btnUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' With rows this selects the last one; Count - 1 is the index of the last row.
        cm.Position = cm.Count - 1
        CalcularPosicao()
        Desabilita()

    End Sub


End Class
