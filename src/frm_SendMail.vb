Imports System.Net.Mail

''' <summary>
''' Sends a question or request to the vendor by mail. The SMTP server comes from the
''' system.net/mailSettings section of the program's configuration file.
''' </summary>
Public Class frm_SendMail

    Private Sub btn_Send_Click(sender As Object, e As EventArgs) Handles btn_Send.Click
        If txt_Body.Text = "" Then
            MessageBox.Show("質問・要望の内容を入力してください。", "WULF3")
            Exit Sub
        End If
        Try
            Using mail As New MailMessage(txt_From.Text, "support@vendor.example", txt_Subject.Text, txt_Body.Text)
                Using client As New SmtpClient()
                    client.Send(mail)
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("メールを送信できませんでした。" & vbCr & ex.Message, "WULF3")
            Exit Sub
        End Try
        Me.Close()
    End Sub

    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

End Class
