Imports System.Data.OracleClient

''' <summary>
''' Login of the card editions (022 and 047): checks the user through P_NEW_ACESSO, fills the main
''' form's company and credenciada combos, hides itself and shows Belvebex.Default. The session,
''' company, branch, user, credenciada and style live in My.Settings, where the sales forms read
''' them; the other public fields are read by the forms through BelvebexConecta.Default.
''' </summary>
Public Class BelvebexConecta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backing field of Default. It is recreated when disposed, so asking for Default after the
    ''' form was closed gives a new, empty form.
    ''' </summary>
    Private Shared defaultInstance As BelvebexConecta
    ''' <summary>
    ''' Helper whose connection, command and query methods this form uses. Its session is set before
    ''' each login.
    ''' </summary>
    Dim Classe As New ClasseBelvebex.ClasseBelvebex
    ''' <summary>
    ''' The controls are built in code and laid out by the constructor.
    ''' </summary>
    Friend CbSessao As New ComboBox
    Friend TxtUsuario As New TextBox
    Friend TxtSenha As New TextBox
    Friend OK_Button As New Button
    Friend Cancel_Button As New Button

    Public strSQL As String
    ''' <summary>
    ''' The login as typed, already lower-case through TxtUsuario's CharacterCasing.
    ''' </summary>
    Public LoginUsuario As String
    ''' <summary>
    ''' These public fields are filled from P_NEW_ACESSO's outputs only after a successful login,
    ''' and keep their defaults until then.
    ''' </summary>
    Public TipoNegocio As Integer
    Public CnpjContrato As String
    Public EmailContato As String
    Public CodigoContatoChat As Integer
    Public ApelidoContatoChat As String
    Public PermiteUsarSQL As String = ""
    Public PermiteSiteBelvebex As String = ""

    Public Shared ReadOnly Property [Default]() As BelvebexConecta
        Get
            ' The IsDisposed check matters because a closed form is disposed and cannot be shown
            ' again.
            If defaultInstance Is Nothing OrElse defaultInstance.IsDisposed Then
                defaultInstance = New BelvebexConecta
            End If
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' These properties pass straight through to My.Settings. Their values are therefore shared
    ''' with every form reading the settings, and they outlive this form being recreated.
    ''' </summary>
    Public Property Sessao() As String
        Get
            Return My.Settings.Sessao
        End Get
        Set(ByVal value As String)
            My.Settings.Sessao = value
        End Set
    End Property

    Public Property CodigoEmpresa() As Integer
        Get
            Return My.Settings.CodigoEmpresa
        End Get
        Set(ByVal value As Integer)
            My.Settings.CodigoEmpresa = value
        End Set
    End Property

    Public Property CodigoFilial() As Integer
        Get
            Return My.Settings.CodigoFilial
        End Get
        Set(ByVal value As Integer)
            My.Settings.CodigoFilial = value
        End Set
    End Property

    Public Property CodigoUsuario() As String
        Get
            Return My.Settings.CodigoUsuario
        End Get
        Set(ByVal value As String)
            My.Settings.CodigoUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' A Double, because it is parsed from a zero-padded code: "0004700" becomes 4700.
    ''' </summary>
    Public Property CodigoCredenciada() As Double
        Get
            Return My.Settings.CodigoCredenciada
        End Get
        Set(ByVal value As Double)
            My.Settings.CodigoCredenciada = value
        End Set
    End Property

    Public Property MeuEstilo() As Decimal
        Get
            Return My.Settings.MeuEstilo
        End Get
        Set(ByVal value As Decimal)
            My.Settings.MeuEstilo = value
        End Set
    End Property

    Public Sub New()
        Me.Text = "Belvebex - Conexão"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(300, 135)

        Dim Rotulos() As String = {"Sessão", "Usuário", "Senha"}
        Dim Campos() As Control = {CbSessao, TxtUsuario, TxtSenha}
        ' Three label and field rows, 28 px apart. Row i puts its label at y 18+28i and its field
        ' at 15+28i, so the last row sits at 74 and 71, above the buttons at 100 in the 135 px
        ' client area.
        For i As Integer = 0 To 2
            Dim Rotulo As New Label
            Rotulo.Text = Rotulos(i)
            Rotulo.SetBounds(15, 18 + i * 28, 70, 20)
            Campos(i).SetBounds(90, 15 + i * 28, 190, 20)
            Me.Controls.Add(Rotulo)
            Me.Controls.Add(Campos(i))
        Next
        ' DropDownList allows only sessions read from the file. SelectedValue is Nothing only when
        ' no table was loaded.
        CbSessao.DropDownStyle = ComboBoxStyle.DropDownList
        TxtUsuario.CharacterCasing = CharacterCasing.Lower
        ' The 20-character limit matches the size of the p_usuario and p_senha parameters.
        TxtUsuario.MaxLength = 20
        TxtSenha.MaxLength = 20
        TxtSenha.PasswordChar = "*"c
        OK_Button.Text = "OK"
        OK_Button.SetBounds(115, 100, 80, 25)
        Cancel_Button.Text = "Cancelar"
        Cancel_Button.SetBounds(200, 100, 80, 25)
        Me.Controls.Add(OK_Button)
        Me.Controls.Add(Cancel_Button)
        ' Enter runs the OK handler.
        Me.AcceptButton = OK_Button
        AddHandler OK_Button.Click, AddressOf OK_Button_Click
        AddHandler Cancel_Button.Click, AddressOf Cancel_Button_Click
        ' Sessions are read when the form loads rather than in the constructor.
        AddHandler Me.Load, AddressOf BelvebexConecta_Load
    End Sub

    ''' <summary>The sessions of the session file (sessaodba.xml), by name.</summary>
    Private Sub BelvebexConecta_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' Any failure, such as a missing file or no table, is caught and reported. The combo then
        ' stays empty, so OK stops at its first check.
        Dim Sessoes As New DataSet
        Try
            Sessoes.ReadXml(Classe.VerificaArquivoDBA)
            ' The members are set before DataSource, so the combo shows and returns the NOME
            ' column from the start.
            CbSessao.DisplayMember = "NOME"
            CbSessao.ValueMember = "NOME"
            CbSessao.DataSource = Sessoes.Tables(0)
        Catch
            MessageBox.Show("Não foi possível encontrar a tabela de sessões na rede.")
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the user; on success keeps who logged in, fills the main form's combos and shows it.
    ''' A refused login shows the database's message and clears the password.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        If CbSessao.SelectedValue Is Nothing Then
            MessageBox.Show("Escolha a sessão")
            Exit Sub
        End If
        If TxtUsuario.Text.Length = 0 OrElse TxtSenha.Text.Length = 0 Then
            MessageBox.Show("Por favor informe o seu usuário e a sua senha")
            Exit Sub
        End If
        ' The session goes both to the settings and to the helper before the helper is asked for a
        ' connection.
        Sessao = CbSessao.SelectedValue.ToString
        Classe.Sessao = Sessao
        Classe.jaLeuStringConexao = ""

        Dim Conexao As OracleConnection = Classe.ConexaoBanco
        Dim Comando As OracleCommand = Classe.ConexaoComando("P_NEW_ACESSO")
        Comando.Connection = Conexao
        Comando.CommandType = CommandType.StoredProcedure
        Comando.Parameters.Add("p_usuario", OracleType.VarChar, 20).Value = TxtUsuario.Text
        Comando.Parameters.Add("p_senha", OracleType.VarChar, 20).Value = TxtSenha.Text
        ' A one-character flag; "S" means the login was refused and p_mensagem holds the reason.
        Comando.Parameters.Add("p_erro", OracleType.VarChar, 1).Direction = ParameterDirection.Output
        Comando.Parameters.Add("p_mensagem", OracleType.VarChar, 400).Direction = ParameterDirection.Output
        Comando.Parameters.Add("p_nome_usuario", OracleType.VarChar, 100).Direction = ParameterDirection.Output
        Comando.Parameters.Add("p_codigo", OracleType.Number, 10).Direction = ParameterDirection.Output
        Comando.Parameters.Add("p_empresa", OracleType.Number, 10).Direction = ParameterDirection.Output
        Comando.Parameters.Add("p_filial", OracleType.Number, 10).Direction = ParameterDirection.Output
        Comando.Parameters.Add("p_tipo_negocio", OracleType.Number, 10).Direction = ParameterDirection.Output
        Comando.Parameters.Add("p_cnpj_contrato", OracleType.VarChar, 18).Direction = ParameterDirection.Output
        Comando.Parameters.Add("p_email_contato", OracleType.VarChar, 100).Direction = ParameterDirection.Output
        Comando.Parameters.Add("p_codigo_contato_chat", OracleType.Number, 10).Direction = ParameterDirection.Output
        Comando.Parameters.Add("p_apelido_contato_chat", OracleType.VarChar, 100).Direction = ParameterDirection.Output
        Comando.Parameters.Add("p_permite_usar_sql", OracleType.VarChar, 2).Direction = ParameterDirection.Output
        ' An error while opening or executing shows its message and ends the login. Finally closes
        ' the connection on both paths.
        Try
            Conexao.Open()
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        Finally
            Conexao.Close()
        End Try
        ' Output values are read after Close, since they were already copied into the parameters
        ' by ExecuteNonQuery.
        If Comando.Parameters("p_erro").Value.ToString = "S" Then
            MessageBox.Show(Comando.Parameters("p_mensagem").Value.ToString)
            TxtSenha.Text = ""
            Exit Sub
        End If

        LoginUsuario = TxtUsuario.Text
        CodigoUsuario = Convert.ToString(Comando.Parameters("p_codigo").Value)
        CodigoEmpresa = Convert.ToInt32(Comando.Parameters("p_empresa").Value)
        CodigoFilial = Convert.ToInt32(Comando.Parameters("p_filial").Value)
        TipoNegocio = Convert.ToInt32(Comando.Parameters("p_tipo_negocio").Value)
        CnpjContrato = Convert.ToString(Comando.Parameters("p_cnpj_contrato").Value)
        EmailContato = Convert.ToString(Comando.Parameters("p_email_contato").Value)
        CodigoContatoChat = Convert.ToInt32(Comando.Parameters("p_codigo_contato_chat").Value)
        ApelidoContatoChat = Convert.ToString(Comando.Parameters("p_apelido_contato_chat").Value)
        PermiteUsarSQL = Convert.ToString(Comando.Parameters("p_permite_usar_sql").Value)
        ' CodigoUsuario is concatenated into the query. nvl gives style 1 to a user with no style
        ' stored.
        MeuEstilo = Classe.RetornaNumero("select nvl(meuestilo, 1) from sist_usuario where codigo = " & CodigoUsuario)
        Belvebex.Default.TxtUsuario.Text = Convert.ToString(Comando.Parameters("p_nome_usuario").Value)

        ' Filling a combo selects its first row, which changes the company and the credenciada:
        ' the user's own company is put back afterwards, as Belvebex_Load selects it.
        Dim Empresa As Integer = CodigoEmpresa
        Dim Filial As Integer = CodigoFilial
        ' Each code is the company and the branch padded to three digits each: company 1, branch 2
        ' gives "001002", shown as "fantasia (1/2 )".
        Belvebex.Default.PreencherCbo(Belvebex.Default.CbEmpresa, "codigo_empresa", "nome_empresa", _
            "select lpad(b.empresa,3,'0')||lpad(b.filial,3,'0') codigo_empresa, b.fantasia||' ('||b.empresa||'/'||b.filial||' )' nome_empresa " & _
            " from sist_empresa_usuario a, sist_empresa b where a.empresa = b.empresa and a.filial = b.filial and a.usuario = " & CodigoUsuario & _
            " order by b.fantasia")
        ' Puts back the values saved before the fill changed them.
        CodigoEmpresa = Empresa
        CodigoFilial = Filial

        ' The credenciadas the user sells for; the first is the one in use until another is chosen
        ' in the main form's CbCredenciada (047; 022's main form has none).
        Dim SQLCredenciadaUsuario As String = "select lpad(b.credenciada,7,'0') codigo_credenciada, a.nome||' - '||b.credenciada nome_credenciada " & _
            " from sist_usuario_credenciada b, sist_correntista a where b.credenciada = a.codigo and b.usuario = " & CodigoUsuario & _
            " order by a.nome"
        ' The ordered query is wrapped so that rownum = 1 applies after the ordering by name,
        ' picking the first credenciada alphabetically.
        Dim Primeira As String = Classe.DBRetornaValor("select codigo_credenciada from (" & SQLCredenciadaUsuario & ") c where rownum = 1")
        ' No credenciada gives 0. Otherwise the padded code is parsed, for example "0004700" gives
        ' 4700.
        CodigoCredenciada = If(String.IsNullOrEmpty(Primeira), 0, Double.Parse(Primeira))
        ' The recursive Find returns every CbCredenciada in the main form. With none, the loop
        ' does nothing.
        For Each Combo As ComboBox In Belvebex.Default.Controls.Find("CbCredenciada", True)
            Belvebex.Default.PreencherCbo(Combo, "codigo_credenciada", "nome_credenciada", SQLCredenciadaUsuario)
        Next

        ' The form is hidden rather than closed, so this Default instance and its fields stay
        ' readable by the other forms.
        Me.Hide()
        Belvebex.Default.Show()
    End Sub
End Class
