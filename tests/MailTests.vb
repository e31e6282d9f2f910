Imports System.IO
Imports R = PelvaVel.My.Resources.Resources

''' <summary>
''' The send button of a message box given MailMsg. The send test needs the SMTP stand-in
''' (stubs/SmtpServer/start.sh) running, writing to stubs/SmtpServer/mail.
''' </summary>
Public Class MailTests
    ''' <summary>
    ''' Settings is the shared default instance. The tests write SmtpServer and ErrFilePath into it,
    ''' and FailedSendOffersToSaveTheReport resets it at the end.
    ''' </summary>
    Private Shared ReadOnly Settings As PelvaVel.My.MySettings = PelvaVel.My.MySettings.Default

    ''' <summary>
    ''' Presses the send button of the first box; each box that follows is read into Shown and
    ''' answered with OK, or with Yes or No where it asks whether to save.
    ''' </summary>
    Private Shared Function SendReport(Body As String, Save As Boolean) As List(Of String)
        Dim Shown As New List(Of String)
        Dim First = True
        ' The first box is the error box holding Body. Every box opened after it is an answer to
        ' the send.
        Ui.Run(Sub() MyMsg.MyMsgBox("failed", MsgBoxStyle.Critical, "", Nothing, Body),
               Sub(F)
                   Dim Box = CType(F, Msgform)
                   If First Then
                       First = False
                       ' The send runs inside this click, and its follow-up boxes open from the
                       ' message loop, where Ui's timer answers them. Only after they close does
                       ' B2Btn close the first box.
                       Box.SendBTN.PerformClick()
                       Box.B2Btn.PerformClick()
                   Else
                       Shown.Add(Box.MSGTextBox.Text)
                       ' A box with B3 hidden is treated as a plain notice and closed with B2Btn.
                       ' A box with B3 showing is the save question: B1Btn saves and B3Btn
                       ' declines.
                       Dim Choice = If(Not Box.B3Btn.Visible, Box.B2Btn, If(Save, Box.B1Btn, Box.B3Btn))
                       Choice.PerformClick()
                   End If
               End Sub)
        Return Shown
    End Function

    <Fact>
    Sub SendButtonMailsTheReport()
        ' The folder lies four levels above the test binaries. The count taken beforehand lets the
        ' test check that exactly one mail file was added.
        Dim Folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/SmtpServer/mail")
        Dim Before = If(Directory.Exists(Folder), Directory.GetFiles(Folder).Length, 0)
        Settings("SmtpServer") = "localhost"
        Assert.Equal({R.MailSentSuccessfull}, SendReport("report body", False))
        ' The newest file by write time is taken as the mail just sent.
        Dim Mail = Directory.GetFiles(Folder).OrderBy(Function(M) File.GetLastWriteTime(M)).Last()
        Assert.Equal(Before + 1, Directory.GetFiles(Folder).Length)
        Dim Text = File.ReadAllText(Mail)
        Assert.Contains("From: bugreports@mail.example", Text)
        Assert.Contains("To: support@mail.example", Text)
        ' Only the fixed subject prefix is checked, since the rest of the subject varies.
        Assert.Contains("Subject: Belroro Bug Report-", Text)
        Assert.Contains("report body", Text)
    End Sub

    <Fact>
    Sub FailedSendOffersToSaveTheReport()
        ' A fresh temporary folder, so the saved report is the only file in it.
        Dim Folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(Folder)
        ' Nothing listens on this loopback address.
        Settings("SmtpServer") = "127.0.0.2"
        ' This snapshot of the startup folder lets the fallback file be found afterwards and
        ' deleted in Finally.
        Dim Earlier = Directory.GetFiles(Application.StartupPath)
        Try
            Settings("ErrFilePath") = Folder & "/"
            ' Declining shows the send error and then the save question, and writes no file.
            Assert.Equal({R.SendMailErr, R.MsgSaveErrToFile}, SendReport("no", False))
            Assert.Empty(Directory.GetFiles(Folder))
            Dim Shown = SendReport("saved body", True)
            Dim Saved = Directory.GetFiles(Folder).Single()
            ' The file name is chosen by the code under test, so it is read back and inserted into
            ' the expected ErrFileSaved text.
            Assert.Equal({R.SendMailErr, R.MsgSaveErrToFile, String.Format(R.ErrFileSaved, Folder & "/" & Path.GetFileName(Saved))}, Shown)
            Assert.Equal("saved body", File.ReadAllText(Saved))
            ' A missing subfolder makes the save fall back to Application.StartupPath, and the
            ' message joins that path and the name with a backslash.
            Settings("ErrFilePath") = Folder & "/missing/"
            Shown = SendReport("fallback body", True)
            Dim AppFolderFile = Directory.GetFiles(Application.StartupPath).Except(Earlier).Single()
            Assert.Equal(String.Format(R.ErrFileSaved, Application.StartupPath & "\" & Path.GetFileName(AppFolderFile)), Shown.Last())
            Assert.Equal("fallback body", File.ReadAllText(AppFolderFile))
        Finally
            ' Reset puts the changed settings back for later tests.
            Settings.Reset()
            For Each Written In Directory.GetFiles(Application.StartupPath).Except(Earlier)
                File.Delete(Written)
            Next
            Directory.Delete(Folder, True)
        End Try
    End Sub
End Class
