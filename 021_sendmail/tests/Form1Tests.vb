' The jobs of sendmail's Form1: the arguments into the boxes, sending through the Outlook
' stand-in to the local SMTP server (whose Maildir is BELVEBEX_MAIL_DIR, /tmp/belvebex-mail by
' default), choosing an attachment, cancelling.
Public Class Form1Tests

    ''' <summary>
    ''' Maildir root searched for delivered mail. If() takes the environment variable whenever it is
    ''' not Nothing and falls back to the fixed path only when the variable is unset.
    ''' </summary>
    Private Shared ReadOnly Caixa As String = If(Environment.GetEnvironmentVariable("BELVEBEX_MAIL_DIR"), "/tmp/belvebex-mail")

    ' Runs a click while a timer answers the message box it opens; gives the box's caption back.
    Private Shared Function Clica(ByVal botao As Button) As String
        ' Stays Nothing when no message box opens during the click, which is what Assert.NotNull
        ' in the error test relies on.
        Dim legenda As String = Nothing
        ' This Timer has Interval and Tick, so it is the Windows Forms timer. Its ticks run on the
        ' UI thread while a message loop pumps, and the modal box opened by the click provides
        ' that loop.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' ToList copies the open forms first, because closing a box
                                   ' inside the loop changes Application.OpenForms.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' Boxes are recognised by a type name containing
                                       ' "MessageBox". Form1 itself never matches.
                                       If f.GetType().Name.Contains("MessageBox") Then
                                           ' The caption is kept rather than the message text. The
                                           ' send tests tell the success box from an error box by
                                           ' this caption alone.
                                           legenda = f.Text
                                           ' Closing the box ends its modal loop, which lets
                                           ' PerformClick return. Later ticks find no box and do
                                           ' nothing.
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        ' Started before the click, since PerformClick blocks until the handler and any box it
        ' shows have finished.
        timer.Start()
        botao.PerformClick()
        timer.Stop()
        Return legenda
    End Function

    ''' <summary>
    ''' Returns the first delivered message whose raw text holds the subject header, or Nothing when
    ''' none matches. Every file of the Maildir's new folder is read on each call.
    ''' </summary>
    Private Shared Function Recebido(ByVal assunto As String) As String
        Dim novos = Path.Combine(Caixa, "new")
        For Each arquivo In Directory.GetFiles(novos)
            Dim texto = File.ReadAllText(arquivo)
            ' Subjects carry a fresh Guid, so a match can only be this run's message and not older
            ' mail in the box.
            If texto.Contains("Subject: " & assunto) Then Return texto
        Next
        ' Read once with no retry, so the message must already be delivered when the click
        ' returns.
        Return Nothing
    End Function

    <Fact>
    Public Sub Load_PoeOsArgumentosNasCaixas()
        ' Skip(1) drops the program path. Five empty strings are appended so that args(0) to
        ' args(4) exist even with fewer arguments; any missing one means that box is expected to
        ' be empty.
        Dim args = Environment.GetCommandLineArgs().Skip(1).Concat(Enumerable.Repeat("", 5)).ToArray()
        Using f As New Form1()
            ' Show raises Load, which fills the boxes, so the asserts must come after it.
            f.Show()
            Assert.Equal(args(0), f.TextBox1.Text)
            Assert.Equal(args(1), f.TextBox2.Text)
            Assert.Equal(args(2), f.rtb1.Text)
            Assert.Equal(args(3), f.TextBox3.Text)
            Assert.Equal(args(4), f.TextBox4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Enviar_MandaOEmailComOsAnexosEFecha()
        Dim assunto = "Cobranca Mensal " & Guid.NewGuid().ToString("N")
        ' A fresh folder per run keeps boleto2.pdf absent until the timer below writes it.
        Dim pasta = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(pasta)
        Dim anexo1 = Path.Combine(pasta, "boleto1.pdf")
        Dim anexo2 = Path.Combine(pasta, "boleto2.pdf")
        File.WriteAllText(anexo1, "um")
        ' The second file appears while the form waits for it.
        Dim criador As New Threading.Timer(Sub(s) File.WriteAllText(anexo2, "dois"), Nothing, 2000, Threading.Timeout.Infinite)
        Using f As New Form1()
            f.Show()
            f.TextBox1.Text = "rep@cliente.example"
            f.TextBox2.Text = assunto
            f.rtb1.Text = "Segue o boleto"
            f.TextBox3.Text = anexo1
            f.TextBox4.Text = anexo2
            ' Clica returns the caption of the box the send shows, and this value is the success
            ' caption. Button1 is clicked before the delayed second attachment exists.
            Assert.Equal("Belvebex Sistemas", Clica(f.Button1))
            ' After a successful send the form hides itself.
            Assert.False(f.Visible)
        End Using
        Dim mensagem = Recebido(assunto)
        Assert.NotNull(mensagem)
        Assert.Contains("To: rep@cliente.example", mensagem)
        ' The form asks for a read receipt and sends the body as HTML with the text in bold. Both
        ' are checked in the raw message.
        Assert.Contains("Disposition-Notification-To: belvebex@localhost", mensagem)
        Assert.Contains("<b>Segue o boleto</b>", mensagem)
        ' Each attachment shows up by its file name somewhere in the message's MIME parts.
        Assert.Contains("boleto1.pdf", mensagem)
        Assert.Contains("boleto2.pdf", mensagem)
    End Sub

    <Fact>
    Public Sub Enviar_SemDestinatarioMostraOErroENaoManda()
        Dim assunto = "Sem destino " & Guid.NewGuid().ToString("N")
        Using f As New Form1()
            f.Show()
            ' With an empty recipient and no attachments, the send has to fail before anything
            ' reaches the server.
            f.TextBox1.Text = ""
            f.TextBox2.Text = assunto
            f.TextBox3.Text = ""
            f.TextBox4.Text = ""
            Dim legenda = Clica(f.Button1)
            Assert.NotNull(legenda)
            ' NotNull proves that a box opened, and any caption other than the success one counts
            ' as the error box.
            Assert.NotEqual("Belvebex Sistemas", legenda)
            ' The form hides on an error as well.
            Assert.False(f.Visible)
        End Using
        ' Nothing was delivered under this run's unique subject.
        Assert.Null(Recebido(assunto))
    End Sub

    ' Picks the file in the open-file dialog that the click shows, as a person would: its name typed
    ' into the dialog's name box, then its accept button.
    Private Shared Sub Escolhe(ByVal botao As Button, ByVal arquivo As String)
        ' Picks a file through the dialog the button opens. A 300 ms timer searches the open forms
        ' until the dialog appears.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' The name box is taken as the topmost control whose exact
                                       ' type is ComboBox. The exact-type test drops any ComboBox
                                       ' subclasses the dialog holds.
                                       Dim nome = f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).FirstOrDefault()
                                       Dim aceita = f.AcceptButton
                                       ' The button's own form is skipped, so Form1 can never be
                                       ' mistaken for the dialog. The dialog is the other form
                                       ' having both a name box and an AcceptButton.
                                       If f IsNot botao.FindForm() AndAlso nome IsNot Nothing AndAlso aceita IsNot Nothing Then
                                           ' Stopped before typing, so a later tick cannot type
                                           ' into the dialog again while the accept click runs.
                                           timer.Stop()
                                           nome.Text = arquivo
                                           aceita.PerformClick()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        botao.PerformClick()
        timer.Stop()
    End Sub

    <Fact>
    Public Sub Selecionar_PoeOArquivoEscolhidoNoAnexo()
        ' The dialog opens on a folder of its own: Mono's file list fails to draw a folder of hundreds of files.
        Dim pasta = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim anexo1 = Path.Combine(pasta, "anexo1.pdf")
        Dim anexo2 = Path.Combine(pasta, "anexo2.pdf")
        File.WriteAllText(anexo1, "1")
        File.WriteAllText(anexo2, "2")
        Using f As New Form1()
            ' Set before any click, so the dialog opens on the folder that holds only the two
            ' files.
            f.OFD.InitialDirectory = pasta
            f.Show()
            ' Button2 fills TextBox3 and Button3 fills TextBox4. The asserts expect each box to
            ' hold exactly the full path typed into the dialog.
            Escolhe(f.Button2, anexo1)
            Escolhe(f.Button3, anexo2)
            Assert.Equal(anexo1, f.TextBox3.Text)
            Assert.Equal(anexo2, f.TextBox4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Cancelar_FechaSemMandar()
        Using f As New Form1()
            f.Show()
            ' Cancelling only hides the form. The fact that no mail is sent is not checked here.
            f.Button4.PerformClick()
            Assert.False(f.Visible)
        End Using
    End Sub

End Class
