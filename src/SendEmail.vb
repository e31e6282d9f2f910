' Sends a plain-text mail through the SMTP server named in settings, on port 587 with SSL and
' fixed credentials, and reports the outcome in message boxes. After any failure the user may save
' the body to a file named after the subject. The configured error folder is tried first, then the
' application folder.
Imports System.Net.Mail

Public Class SendEmail

    Public Shared Sub Send(FromEmail As String, ToEmail As String,
                           Subject As String, Body As String)

        ' Both Catch branches set this flag, so the save prompt follows any failure, including an
        ' address rejected by the MailMessage constructor.
        Dim IsAnyError As Boolean

        Try

            Dim sMail As New System.Net.Mail.MailMessage(FromEmail, ToEmail)
            With sMail
                .Body = Body
                .Subject = Subject
            End With

            Dim sender As New System.Net.Mail.SmtpClient(My.Settings.SmtpServer, 587)
            ' Timeout is in milliseconds: 30000 is 30 seconds.
            sender.Timeout = 30000
            sender.EnableSsl = True

            Dim loginInfo As New System.Net.NetworkCredential("SMTP_USER_PLACEHOLDER", "SMTP_PASSWORD_PLACEHOLDER")
            sender.Credentials = loginInfo

            sender.Send(sMail)
            MyMsg.MyMsgBox(My.Resources.MailSentSuccessfull, MsgBoxStyle.Information, "", Nothing, "")

        Catch ex As SmtpException
            IsAnyError = True
            MyMsg.MyErrorMsgBox(My.Resources.SendMailErr, ex.Message, "")

        Catch ex As Exception
            MyMsg.MyErrorMsgBox(My.Resources.SendMailErr, ex.Message, "")
            IsAnyError = True
        End Try

        If IsAnyError Then
            If MyMsg.MyMsgBox(My.Resources.MsgSaveErrToFile, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "", Nothing, "") = MsgBoxResult.Yes Then SaveErrToFile(Subject, Body)
        End If

    End Sub

    Private Shared Sub SaveErrToFile(Subject As String, Body As String)
        Dim FilePath As String
        Try
            ' ErrFilePath is joined directly to the subject, so it needs a trailing separator.
            ' AppendText creates the file or adds to its end.
            FilePath = My.Settings.ErrFilePath & Subject
            Dim Fs = IO.File.AppendText(FilePath)
            Fs.Write(Body)
            Fs.Close()
            MyMsg.MyMsgBox(String.Format(My.Resources.ErrFileSaved, FilePath), MsgBoxStyle.Information, "", Nothing, "")
        Catch ex As Exception
            Try
                ' Fallback target in the application folder. An error here is shown and not
                ' rethrown.
                FilePath = Application.StartupPath & "\" & Subject
                Dim F1 = IO.File.AppendText(FilePath)
                F1.Write(Body)
                F1.Close()
                MyMsg.MyMsgBox(String.Format(My.Resources.ErrFileSaved, FilePath), MsgBoxStyle.Information, "", Nothing, "")
            Catch ex1 As Exception
                MyMsg.MyErrorMsgBox(ex1, "", False, "")
            End Try
        End Try
    End Sub

End Class
