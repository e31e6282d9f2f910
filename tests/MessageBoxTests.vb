Imports System.Reflection
Imports PelvaVel.MyObjects
Imports R = PelvaVel.My.Resources.Resources

Public Class MessageBoxTests
    ''' <summary>
    ''' Shows a message box, hands it to Check, then presses the button that Press picks.
    ''' </summary>
    Private Shared Function Answer(Show As Func(Of MsgBoxResult), Check As Action(Of Msgform), Optional Press As Func(Of Msgform, Button) = Nothing) As MsgBoxResult
        ' Check sees the box before any button is pressed. If Press is omitted, the AcceptButton
        ' is clicked, which is how the default-button test picks its answer.
        Return Ui.Run(Show, Sub(F)
                                Dim M = CType(F, Msgform)
                                Check(M)
                                If Press Is Nothing Then Press = Function(B) CType(B.AcceptButton, Button)
                                Press(M).PerformClick()
                            End Sub)
    End Function

    Private Shared Function Buttons(M As Msgform) As List(Of Button)
        ' Only visible buttons are kept, in B1, B2, B3 order, so an index into this list matches
        ' the expected captions.
        Return New Button() {M.B1Btn, M.B2Btn, M.B3Btn}.Where(Function(B) B.Visible).ToList()
    End Function

    <Fact>
    Sub EachButtonSetReturnsThePressedButton()
        ' Each style lists its visible captions in order and the result each one returns. The
        ' third AbortRetryIgnore button, captioned R.Ignor, returns Cancel and not Ignore.
        Dim Cases As New Dictionary(Of MsgBoxStyle, (Text As String, Result As MsgBoxResult)()) From {
            {MsgBoxStyle.OkOnly, {(R.OK, MsgBoxResult.Ok)}},
            {MsgBoxStyle.OkCancel, {(R.OK, MsgBoxResult.Ok), (R.Cancel, MsgBoxResult.Cancel)}},
            {MsgBoxStyle.AbortRetryIgnore, {(R.Abort, MsgBoxResult.Abort), (R.Retry, MsgBoxResult.Retry), (R.Ignor, MsgBoxResult.Cancel)}},
            {MsgBoxStyle.YesNo, {(R.Yes, MsgBoxResult.Yes), (R.No, MsgBoxResult.No)}},
            {MsgBoxStyle.YesNoCancel, {(R.Yes, MsgBoxResult.Yes), (R.No, MsgBoxResult.No), (R.Cancel, MsgBoxResult.Cancel)}},
            {MsgBoxStyle.RetryCancel, {(R.Retry, MsgBoxResult.Retry), (R.Cancel, MsgBoxResult.Cancel)}}}
        For Each Style In Cases.Keys
            Dim Expected = Cases(Style)
            For I = 0 To Expected.Length - 1
                ' A per-iteration copy, so the Press lambda captures this pass's index and not the
                ' loop variable.
                Dim Index = I
                ' Every button of every style is pressed in a separate box. Each pass checks the
                ' caption order and the result of that one button.
                Dim Result = Answer(Function() MyMsg.MyMsgBox("m", Style),
                                    Sub(M) Assert.Equal(Expected.Select(Function(E) E.Text), Buttons(M).Select(Function(B) B.Text)),
                                    Function(M) Buttons(M)(Index))
                Assert.Equal(Expected(Index).Result, Result)
            Next
        Next
    End Sub

    <Fact>
    Sub DefaultButtonIsTheAcceptButton()
        ' Without a DefaultButton flag the first button (Yes) is the AcceptButton. DefaultButton2
        ' and DefaultButton3 move it to the second and third buttons, and with only two buttons
        ' DefaultButton2 gives No.
        Assert.Equal(MsgBoxResult.Yes, Answer(Function() MyMsg.MyMsgBox("m", MsgBoxStyle.YesNoCancel), Sub(M) Return))
        Assert.Equal(MsgBoxResult.No, Answer(Function() MyMsg.MyMsgBox("m", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton2), Sub(M) Return))
        Assert.Equal(MsgBoxResult.Cancel, Answer(Function() MyMsg.MyMsgBox("m", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton3), Sub(M) Return))
        Assert.Equal(MsgBoxResult.No, Answer(Function() MyMsg.MyMsgBox("m", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2), Sub(M) Return))
    End Sub

    <Fact>
    Sub IconDetailTitleAndSendButton()
        Try
            ' R_DefaultTitle is shared state, so Finally resets it to Nothing.
            MyMsg.R_DefaultTitle = "Default"
            ' Each of the four icon styles shows an image. With detail and mail text, the box is
            ' 425 by 368, shows the detail panel and the send button, and the given title
            ' overrides the default.
            For Each Icon In {MsgBoxStyle.Question, MsgBoxStyle.Critical, MsgBoxStyle.Exclamation, MsgBoxStyle.Information}
                Answer(Function() MyMsg.MyMsgBox("m", Icon, "detail", "T", "mail"),
                       Sub(M)
                           Assert.NotNull(M.PictureEdit.Image)
                           Assert.Equal(New Size(425, 368), M.Size)
                           Assert.True(M.AdvancePanel.Visible)
                           Assert.Equal("detail", M.EXTBox.Text)
                           Assert.True(M.SendBTN.Visible)
                           Assert.Equal("T", M.Text)
                       End Sub)
            Next
            ' A box with only a message has no image, the default title and no detail panel or
            ' send button. It is 325 wide and shorter by the comment layout's height, and the
            ' message ends above the button row.
            Answer(Function() MyMsg.MyMsgBox("message"),
                   Sub(M)
                       Assert.Null(M.PictureEdit.Image)
                       Assert.Equal(New Size(325, 368 - M.CommentLayout.Height), M.Size)
                       Assert.False(M.AdvancePanel.Visible)
                       Assert.False(M.SendBTN.Visible)
                       Assert.Equal("message", M.MSGTextBox.Text)
                       Assert.Equal("Default", M.Text)
                       Assert.True(M.MSGTextBox.Bottom < M.B2Btn.Parent.Top)
                   End Sub)
            ' An explicitly empty title is kept and not replaced by the default.
            Answer(Function() MyMsg.MyMsgBox("m", Title:=""), Sub(M) Assert.Equal("", M.Text))
        Finally
            MyMsg.R_DefaultTitle = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Makes the SqlException that SQL Server raises for a user-defined error of this number.
    ''' </summary>
    Private Shared Function SqlError(Number As Integer, Text As String) As Exception
        ' SqlError, SqlErrorCollection and SqlException are not publicly constructible, so they
        ' are built by reflection. The constructor with the fewest parameters is used; String
        ' parameters receive Text, the Integer at position 0 receives Number, and the rest get
        ' default instances.
        Dim Flags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim Ctor = GetType(SqlClient.SqlError).GetConstructors(Flags).OrderBy(Function(C) C.GetParameters().Length).First()
        Dim Values = Ctor.GetParameters().Select(Function(P) If(P.ParameterType Is GetType(String), Text,
            If(P.ParameterType Is GetType(Integer) AndAlso P.Position = 0, Number, Activator.CreateInstance(P.ParameterType)))).ToArray()
        Dim Errors = Activator.CreateInstance(GetType(SqlClient.SqlErrorCollection), True)
        Errors.GetType().GetMethod("Add", Flags).Invoke(Errors, {Ctor.Invoke(Values)})
        ' The exception comes from SqlException's non-public static CreateException taking the
        ' collection and a string.
        Return GetType(SqlClient.SqlException).GetMethod("CreateException", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {Errors.GetType(), GetType(String)}, Nothing).Invoke(Nothing, {Errors, ""})
    End Function

    <Fact>
    Sub ErrorBoxPicksItsText()
        ' Shown records the main text and the detail text, which is empty when the detail panel is
        ' hidden.
        Dim Shown As (String, String) = Nothing
        Dim Look = Sub(M As Msgform)
                       Assert.NotNull(M.PictureEdit.Image)
                       Shown = (M.MSGTextBox.Text, If(M.AdvancePanel.Visible, M.EXTBox.Text, ""))
                   End Sub
        ' MyErrorMsgBox is called as a statement, so the lambda returns 0 just to fit Answer's
        ' Func.
        Answer(Function()
                   MyMsg.MyErrorMsgBox("err", "why")
                   Return 0
               End Function, Look)
        Assert.Equal(("err", "why"), Shown)
        Dim Sql = SqlError(50001, "from sql"), Sql50000 = SqlError(50000, "from sql")
        ' A CustomException shows its message as the main text. Lead text becomes the main text
        ' and pushes the message into the detail. SQL error 50001 shows its message plainly, while
        ' 50000 and other exceptions show PublicErrMsg with the message as detail. Lead text takes
        ' the place of PublicErrMsg.
        Dim Cases = {(CType(New CustomException("mine"), Exception), "", ("mine", "")),
                     (New CustomException("mine"), "lead", ("lead", "mine")),
                     (Sql, "", (Sql.Message, "")),
                     (Sql50000, "", (R.PublicErrMsg, Sql50000.Message)),
                     (New InvalidOperationException("boom"), "", (R.PublicErrMsg, "boom")),
                     (New InvalidOperationException("boom"), "said", ("said", "boom"))}
        For Each C In Cases
            Shown = Nothing
            Answer(Function()
                       MyMsg.MyErrorMsgBox(C.Item1, C.Item2)
                       Return 0
                   End Function, Look)
            Assert.Equal(C.Item3, Shown)
        Next
        ' NullException and UserCanceledException open no box. Any form that did open would make
        ' the answer throw, and Ui.Run reports that as a failure.
        For Each Quiet In {New NullException, New UserCanceledException}
            Ui.Run(Sub() MyMsg.MyErrorMsgBox(Quiet), Sub(F) Throw New Exception("no box was expected"))
        Next
    End Sub

    <Fact>
    Sub InfoBoxShowsMessageTitleAndRows()
        ' The InfoBox shows the title, the message and one list row per collection item, in order.
        Ui.Run(Sub() MyMsg.MyInfoBox("message", New Collection From {"one", "two"}, "T"),
               Sub(F)
                   Dim Box = CType(F, InfoBox)
                   Assert.Equal("T", Box.Text)
                   Assert.Equal("message", Box.MSGTextBox.Text)
                   Assert.Equal({"one", "two"}, Box.ListBox.Items.Cast(Of Object).Select(Function(I) Box.ListBox.GetItemText(I)))
                   Box.OK_Button.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Sub DevMessageBoxesShowTextAndReturnThePressedButton()
        Dim Seen As New List(Of String)
        ' Close builds an answer that records each dev box's title and its private msgbox_text
        ' field, then closes the box by setting DialogResult.
        Dim Close As Func(Of DialogResult, Action(Of Form)) =
            Function(Result) Sub(F)
                                 Seen.Add(F.Text & ":" & CStr(F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)))
                                 F.DialogResult = Result
                             End Sub
        Ui.Run(Sub() MyMsg.Dev_Error("e", "t1"), Close(DialogResult.OK))
        Ui.Run(Sub() MyMsg.Dev_Info("i", "t2"), Close(DialogResult.OK))
        Ui.Run(Sub() MyMsg.Dev_Warning("w", "t3"), Close(DialogResult.OK))
        ' Dev_Question returns whatever DialogResult closed its box.
        Assert.Equal(DialogResult.No, Ui.Run(Function() MyMsg.Dev_Question("q", "t4"), Close(DialogResult.No)))
        Assert.Equal({"t1:e", "t2:i", "t3:w", "t4:q"}, Seen)
    End Sub
End Class
