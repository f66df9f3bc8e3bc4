' A Windows Forms window that composes and sends one Outlook e-mail built from its text boxes,
' which can be prefilled from command-line arguments when the form loads. The send button creates
' the mail item, adds up to two attachments with short waits for files that are not there yet,
' sends it, reports the outcome and closes the form. Two other buttons fill the attachment boxes
' from a file dialog, and one closes the form without sending.
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Threading.Thread


Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Any runtime error jumps to Erro and skips Send; a successful send also falls through to
        ' Erro, so Err.Number tells the two apart.
        On Error GoTo Erro

        Dim oApp As New Outlook.Application
        Dim oMsg As Outlook._MailItem
        oMsg = oApp.CreateItem(Outlook.OlItemType.olMailItem)

        With oMsg
            .UnRead = True      'O e-mail ficará em negrito na caixa de entrada
            .To = TextBox1.Text        'Informe nos peços acima o destinatário do e-mail.
            .Subject = TextBox2.Text
            .Body = rtb1.Text
            .ReadReceiptRequested = True
            ' HTMLBody is set after Body, so the message carries the same text in bold HTML, with
            ' an image tag that names logo.jpg only by relative path.
            .HTMLBody = "<html><body><img src = ""logo.jpg"" align = ""top""><br><br><b>" & rtb1.Text & "</b></body></html> "

            'Anexando arquivo
            If TextBox3.Text = "" Then
            Else
                If System.IO.File.Exists(TextBox3.Text) Then
                    .Attachments.Add(TextBox3.Text)
                Else
                    Sleep(4000)

                    If System.IO.File.Exists(TextBox3.Text) Then
                        .Attachments.Add(TextBox3.Text)
                    Else
                        Sleep(4000)

                        If System.IO.File.Exists(TextBox3.Text) Then
                            .Attachments.Add(TextBox3.Text)
                        End If
                    End If
                End If
            End If

            ' Same rule as the first attachment; Sleep runs on the click's thread, so if both
            ' files are missing the form freezes for 16 seconds.
            If TextBox4.Text = "" Then
            Else
                If System.IO.File.Exists(TextBox4.Text) Then
                    .Attachments.Add(TextBox4.Text)
                Else
                    Sleep(4000)

                    If System.IO.File.Exists(TextBox4.Text) Then
                        .Attachments.Add(TextBox4.Text)
                    Else
                        Sleep(4000)

                        If System.IO.File.Exists(TextBox4.Text) Then
                            .Attachments.Add(TextBox4.Text)
                        End If
                    End If
                End If
            End If

            .Send()

        End With

        oApp = Nothing
        oMsg = Nothing

Erro:
        ' Zero means the code arrived here by falling through after Send, not through an error.
        If Err.Number = 0 Then
            MsgBox("E-mail enviado com Sucesso!", MsgBoxStyle.Exclamation, "Belvebex Sistemas")
        Else
            MsgBox(Err.Number.ToString & " " & Err.Description.ToString & " O e-mail nao pode ser enviado.")
        End If

        ' The form closes after success or failure alike.
        Err.Number = 0

        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        OFD.CheckFileExists = True
        OFD.Title = "Selecione um arquivo para anexar"
        OFD.ShowDialog()

        ' Each pass overwrites the box, so it ends up holding the last entry in FileNames.
        For i = 0 To UBound(OFD.FileNames)
            TextBox3.Text = OFD.FileNames(i)
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer
        Dim j As Integer
        OFD.CheckFileExists = True
        OFD.Title = "Selecione um arquivo para anexar"
        OFD.ShowDialog()

        For j = 0 To UBound(OFD.FileNames)
            TextBox4.Text = OFD.FileNames(i)
        Next
    End Sub

    ''' <summary>
    ''' Closes without sending anything.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Holds at least six arguments, indices 0 to 5, and grows to fit any extra ones. Missing
        ' arguments stay Nothing and leave their box empty.
        Dim str(Math.Max(5, My.Application.CommandLineArgs.Count - 1)) As String
        Dim index = 0

        For Each i As String In My.Application.CommandLineArgs
            str(index) = i
            index += 1
        Next

        ' Arguments are positional: recipient, subject, body, then two attachment paths; any
        ' beyond the fifth are ignored.
        TextBox1.Text = str(0)
        TextBox2.Text = str(1)
        rtb1.Text = str(2)
        TextBox3.Text = str(3)
        TextBox4.Text = str(4)

    End Sub


End Class
