''' <summary>
''' Sends one question from the 質問・要望 window to python's aiosmtpd on port 2525, which prints each
''' arriving message. The handler first sends with an empty body, which raises a message box and
''' sends nothing, then fills the body and sends, after which the window is hidden. The server is
''' killed before its output is read, so the checks see everything it printed.
''' </summary>
Public Class SendMailTests

    <Fact>
    Public Sub AQuestionArrivesAtTheMailServerAndEmptyTextSendsNothing()
        UI.UseHost()
        ' The mail server of src/App.config: Debian's aiosmtpd, which prints what arrives.
        Using server = UI.StartServer("-u -m aiosmtpd -n -l localhost:2525", 2525)
            UI.Run(Sub()
                       Dim main = UI.StartMain()
                       Dim messages As List(Of String) = Nothing
                       UI.Expect(Sub(dialog)
                                     Dim mail = CType(dialog, WULF3.frm_SendMail)
                                     mail.txt_From.Text = "user@example.org"
                                     mail.txt_Subject.Text = "WULF3 question"
                                     ' Queued inside the handler, as the message box opens only
                                     ' after this dialog has been answered.
                                     messages = UI.ExpectMessages(1)
                                     mail.btn_Send.PerformClick()
                                     mail.txt_Body.Text = "エクスポートの方法は？"
                                     mail.btn_Send.PerformClick()
                                 End Sub)
                       main.btn_SendMail.PerformClick()
                       Assert.Equal("質問・要望の内容を入力してください。", messages.Single())
                       Assert.False(WULF3.My.Forms.frm_SendMail.Visible)
                   End Sub)
            server.Kill()
            Dim received = server.StandardOutput.ReadToEnd()
            ' Splitting on "MESSAGE FOLLOWS" gives one part more than the messages received, so a
            ' single part after Skip(1) means exactly one mail arrived.
            Assert.Single(received.Split({"MESSAGE FOLLOWS"}, StringSplitOptions.None).Skip(1))
            Assert.Contains("To: support@vendor.example", received)
            Assert.Contains("Subject: WULF3 question", received)
            ' The body arrives as Base64 of its UTF-8 bytes.
            Assert.Contains(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("エクスポートの方法は？")), received)
        End Using
    End Sub

End Class
