' Provides a modal replacement for the standard message box. CustomShow decodes a MsgBoxStyle bit
' mask into up to three buttons, each with a caption, a dialog result and an image, and also picks
' the default and cancel buttons and an icon. It then fills in the message, the optional comment
' text and the title, and returns whatever ShowDialog returns. The Load handler runs inside that
' ShowDialog call; it sizes the form from the icon and comment state and puts the button images in
' place. When email text is supplied, a send button appears that mails that text.
Option Compare Text

Friend Class Msgform
    Public B1Img As Bitmap
    Public B2Img As Bitmap
    Public B3Img As Bitmap
    ''' <summary>
    ''' Width depends on whether an icon is shown; when the comment is hidden, Load subtracts
    ''' CommentLayout's height, so a 120-pixel comment area would give a 325 x 248 form without an
    ''' icon.
    ''' </summary>
    Dim WithPictureSize As New Size(425, 368)
    Dim WithoutPictureSize As New Size(325, 368)
    ''' <summary>
    ''' Set by CustomShow before ShowDialog and read only by SendBTN_Click as the email body.
    ''' </summary>
    Private _InfoForSendingEmail As String

    ''' <summary>
    ''' Depends on CustomShow having already set PictureEdit.Image, CommentLayout visibility and the
    ''' three image fields, because this handler runs only once ShowDialog starts.
    ''' </summary>
    Private Sub Msgform_Load(sender As Object, e As EventArgs) Handles Me.Load
        If PictureEdit.Image Is Nothing Then
            Me.Size = WithoutPictureSize
            ImageLayout.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            If CommentLayout.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never Then
                Me.Size = New Size(Me.Size.Width, WithoutPictureSize.Height - CommentLayout.Height)
            End If

        Else
            Me.Size = WithPictureSize
            ImageLayout.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            If CommentLayout.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never Then
                Me.Size = New Size(Me.Size.Width, WithPictureSize.Height - CommentLayout.Height)
            End If
        End If
        ' The images come from the public fields because CustomShow collects them before the form
        ' is shown.
        B1Btn.Image = B1Img
        B2Btn.Image = B2Img
        B3Btn.Image = B3Img
    End Sub

#Region " MsgBoxButtons "
    ''' <summary>
    ''' The result is ShowDialog's DialogResult converted to MsgBoxResult; the two enums share
    ''' numeric values, so for example Yes stays Yes.
    ''' </summary>
    Friend Shared Function CustomShow(Message As String, _
                       Buttons As MsgBoxStyle, _
                       ByVal ExtraMessage As String, _
                       Title As String, _
                       ByVal InfoForSendingEmail As String) As MsgBoxResult
        Dim NewMsgBox As New Msgform
        Dim B1 As Bitmap = Nothing
        Dim B2 As Bitmap = Nothing
        Dim B3 As Bitmap = Nothing

        ' The low four bits choose the button set, for example YesNo Or Question is 4 Or 32 = 36,
        ' and 36 And &HF = 4 selects YesNo; values 6 to 15 match no Case and leave the buttons as
        ' designed.
        Select Case Int(Buttons And &HF) ' ButftonStyle
            Case _
                MsgBoxStyle.AbortRetryIgnore
                NewMsgBox.B1Btn.Text = My.Resources.Abort
                NewMsgBox.B1Btn.DialogResult = DialogResult.Abort
                B1 = My.Resources._exit

                NewMsgBox.B2Btn.Text = My.Resources.Retry
                NewMsgBox.B2Btn.DialogResult = DialogResult.Retry
                B2 = My.Resources.RepeatHS

                NewMsgBox.B3Btn.Text = My.Resources.Ignor
                NewMsgBox.B3Btn.DialogResult = DialogResult.Cancel
                B3 = My.Resources.DoubleLeftArrowHS

                ' Escape and the window's close box return B3's result.
                NewMsgBox.CancelButton = NewMsgBox.B3Btn
            Case _
                 MsgBoxStyle.OkCancel
                NewMsgBox.B1Btn.Text = My.Resources.OK
                NewMsgBox.B1Btn.DialogResult = DialogResult.OK
                B1 = My.Resources.save_share

                ' Enabled is cleared as well as Visible, because the default-button logic below
                ' tests Enabled.
                NewMsgBox.B2Btn.Visible = False
                NewMsgBox.B2Btn.Enabled = False

                NewMsgBox.B3Btn.Text = My.Resources.Cancel
                B3 = My.Resources._exit
                NewMsgBox.B3Btn.DialogResult = DialogResult.Cancel
                NewMsgBox.CancelButton = NewMsgBox.B3Btn
            ' Only B2 is used here, and it is both AcceptButton and CancelButton, so Enter and
            ' Escape both give OK.
            Case MsgBoxStyle.OkOnly
                NewMsgBox.B2Btn.Text = My.Resources.OK
                NewMsgBox.B2Btn.DialogResult = DialogResult.OK
                B2 = My.Resources.save_share
                NewMsgBox.B1Btn.Visible = False
                NewMsgBox.B3Btn.Visible = False
                NewMsgBox.B1Btn.Enabled = False
                NewMsgBox.B3Btn.Enabled = False
                NewMsgBox.CancelButton = NewMsgBox.B2Btn

            Case _
                MsgBoxStyle.RetryCancel
                NewMsgBox.B1Btn.Text = My.Resources.Retry
                NewMsgBox.B1Btn.DialogResult = DialogResult.Retry
                B1 = My.Resources.DoubleLeftArrowHS
                NewMsgBox.B2Btn.Visible = False
                NewMsgBox.B2Btn.Enabled = False

                NewMsgBox.B3Btn.Text = My.Resources.Cancel
                NewMsgBox.B3Btn.DialogResult = DialogResult.Cancel
                B3 = My.Resources._exit
                NewMsgBox.CancelButton = NewMsgBox.B3Btn
            Case _
                MsgBoxStyle.YesNo
                NewMsgBox.B1Btn.Text = My.Resources.Yes
                NewMsgBox.B1Btn.DialogResult = DialogResult.Yes
                B1 = My.Resources.save_share
                B3 = My.Resources._exit
                NewMsgBox.B2Btn.Visible = False
                NewMsgBox.B2Btn.Enabled = False

                NewMsgBox.B3Btn.Text = My.Resources.No
                NewMsgBox.B3Btn.DialogResult = DialogResult.No
                NewMsgBox.CancelButton = NewMsgBox.B3Btn
            Case _
                MsgBoxStyle.YesNoCancel
                NewMsgBox.B1Btn.Text = My.Resources.Yes
                NewMsgBox.B1Btn.DialogResult = DialogResult.Yes
                B1 = My.Resources.save_share

                NewMsgBox.B2Btn.Text = My.Resources.No
                NewMsgBox.B2Btn.DialogResult = DialogResult.No
                B3 = My.Resources._exit

                NewMsgBox.B3Btn.Text = My.Resources.Cancel
                NewMsgBox.B3Btn.DialogResult = DialogResult.Cancel
                NewMsgBox.CancelButton = NewMsgBox.B3Btn
        End Select

        'Set AcceptButton :
        NewMsgBox.AcceptButton = IIf(NewMsgBox.B1Btn.Enabled, NewMsgBox.B1Btn, NewMsgBox.B2Btn)
        ' A default-button value with no Case here keeps the AcceptButton chosen just above.
        Select Case Int(Buttons And &H380) 'DefultButton
            ' DefaultButton1 is zero, so any mask without default bits lands here; for example
            ' YesNo Or DefaultButton2 = 260, and 260 And &H380 = 256 selects the next Case.
            Case MsgBoxStyle.DefaultButton1
                ' TabIndex 0 moves the chosen button to the front of the tab order.
                NewMsgBox.B1Btn.TabIndex = 0
                ' OkOnly hides B1, so its one button, chosen above, stays the default.
                If NewMsgBox.B1Btn.Enabled Then NewMsgBox.AcceptButton = NewMsgBox.B1Btn
            Case MsgBoxStyle.DefaultButton2
                ' Sets without a middle button, such as YesNo, fall through to B3, so
                ' DefaultButton2 there makes No the default.
                If NewMsgBox.B2Btn.Enabled Then
                    NewMsgBox.B2Btn.TabIndex = 0
                    NewMsgBox.AcceptButton = NewMsgBox.B2Btn
                Else
                    NewMsgBox.B3Btn.TabIndex = 0
                    NewMsgBox.AcceptButton = NewMsgBox.B3Btn
                End If

            Case MsgBoxStyle.DefaultButton3
                NewMsgBox.B3Btn.TabIndex = 0
                NewMsgBox.AcceptButton = NewMsgBox.B3Btn
        End Select

        'Set Icon :
        Select Case Int(Buttons And &H70)
            ' The icon bits are Critical 16, Question 32, Exclamation 48 and Information 64; with
            ' none set, the image stays Nothing and Load uses the narrow layout.
            Case MsgBoxStyle.Question

                NewMsgBox.PictureEdit.Image = My.Resources.question_p1

            Case MsgBoxStyle.Critical

                NewMsgBox.PictureEdit.Image = My.Resources._error

            Case MsgBoxStyle.Exclamation

                NewMsgBox.PictureEdit.Image = My.Resources.warning_p1

            Case MsgBoxStyle.Information

                NewMsgBox.PictureEdit.Image = My.Resources.INFO_p1

        End Select

        'set MSG :
        If ExtraMessage Is Nothing OrElse ExtraMessage = "" Then
            ' A hidden comment area also makes Load shorten the form by its height.
            NewMsgBox.CommentLayout.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Else
            NewMsgBox.CommentLayout.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            NewMsgBox.EXTBox.Text = ExtraMessage
        End If
        ' Load copies these onto the buttons; a button with no image for its set gets Nothing.
        NewMsgBox.B1Img = B1
        NewMsgBox.B2Img = B2
        NewMsgBox.B3Img = B3
        NewMsgBox.MSGTextBox.Text = Message

        NewMsgBox.Text = Title
        'Email Options :
        NewMsgBox.SendBTNLayout.Visibility = IIf(InfoForSendingEmail = String.Empty, DevExpress.XtraLayout.Utils.LayoutVisibility.Never, DevExpress.XtraLayout.Utils.LayoutVisibility.Always)
        ' VB treats Nothing as equal to String.Empty, so either value hides the send button above.
        NewMsgBox._InfoForSendingEmail = InfoForSendingEmail
        ' Blocks until a button carrying a DialogResult, or Escape, closes the form.
        CustomShow = NewMsgBox.ShowDialog()
        ' Needed because a form shown with ShowDialog is only hidden when closed, not disposed;
        ' the result has already been read.
        NewMsgBox.Dispose()
    End Function
#End Region

#Region " Email Sending Option "
    Private Sub SendBTN_Click(sender As Object, e As EventArgs) Handles SendBTN.Click
        ' Shows the wait cursor only while Send is running.
        MouseCursor.MouseWait(Nothing)
        ' Environment.TickCount is appended to the subject so that successive reports get
        ' different subjects; the body is the text stored by CustomShow.
        SendEmail.Send("bugreports@mail.example", "support@mail.example", "Belroro Bug Report-" & Environment.TickCount.ToString(), _InfoForSendingEmail)
        MouseCursor.MouseUnWait(Nothing)
    End Sub
#End Region

End Class
