Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports PelvaVel.LocalSets
Imports PelvaVel.MyObjects

Public Class InputTests
    ''' <summary>
    ''' Types Value into the box as a user would: focus, select all, type over it.
    ''' </summary>
    Friend Shared Sub Type(Box As TextBoxBase, Value As String)
        Box.Focus()
        Box.SelectAll()
        Box.SelectedText = Value
    End Sub

    ''' <summary>
    ''' Shows the input box, checks it, types Typed unless it is Nothing, and presses OK or Cancel.
    ''' </summary>
    Private Shared Function Input(Show As Func(Of Object), Check As Action(Of InputForm), Typed As String, Ok As Boolean) As Object
        ' Check runs on the open form before anything is typed, and Input gives back what Ui.Run
        ' returns for Show.
        Return Ui.Run(Show, Sub(F)
                                Dim Box = CType(F, InputForm)
                                Check(Box)
                                If Typed IsNot Nothing Then Type(Box.NormalEditor, Typed)
                                If Ok Then Box.OkBtn.PerformClick() Else Box.CancelBtn.PerformClick()
                            End Sub)
    End Function

    <Fact>
    Sub DefaultValuePicksTheMask()
        ' Each case is (default value, mask passed or Nothing, expected EditMask, text typed,
        ' expected result). A Decimal picks c, whole-number types pick f0, a given mask is kept
        ' and a string gets no mask. Numeric results come back as Decimal, so typing 9 over an
        ' Integer 7 gives 9D.
        Dim Cases = {(CObj(12.5D), Nothing, "c", "40", CObj(40D)),
                     (7, Nothing, "f0", "9", 9D),
                     (7L, Nothing, "f0", "9", 9D),
                     (CShort(7), Nothing, "f0", "9", 9D),
                     (3.14159, "f2", "f2", "2.5", 2.5D),
                     ("text", Nothing, "", "typed", "typed")}
        For Each C In Cases
            ' The third argument is what comes back on Cancel, as the last assertion of this test
            ' shows with -1.
            Dim Result = Input(Function() If(C.Item2 Is Nothing, MyInput.MyInputBox("m", C.Item1, -1), MyInput.MyInputBox("m", C.Item1, -1, C.Item2)),
                               Sub(Box)
                                   Dim Mask = Box.NormalEditor.Properties.Mask
                                   Assert.True(Box.NormalEditor.Visible)
                                   Assert.False(Box.ComboEditor.Visible Or Box.LookUpEditor.Visible Or Box.DateBox.Visible)
                                   Assert.Equal("m", Box.MsgLbl.Text)
                                   Assert.Equal(C.Item3, Mask.EditMask)
                                   ' The default is shown already formatted with the mask: CDec of
                                   ' the default through the mask string, so 3.14159 with f2 shows
                                   ' two decimals.
                                   If C.Item3 <> "" Then Assert.Equal(CDec(C.Item1).ToString(C.Item3), Box.NormalEditor.Text)
                               End Sub, C.Item4, True)
            Assert.Equal(C.Item5, Result)
        Next
        ' The mask argument Pass asks for a password editor: it shows * for each character and
        ' returns the plain typed text.
        Assert.Equal("sesame", Input(Function() MyInput.MyInputBox("m", "", -1, "Pass"),
                                     Sub(Box) Assert.Equal("*"c, Box.NormalEditor.PasswordChar), "sesame", True))
        ' Cancel gives back the third argument, -1, even though 9 was typed.
        Assert.Equal(-1, Input(Function() MyInput.MyInputBox("m", 5, -1), Sub(Box) Return, "9", False))
    End Sub

    <Fact>
    Sub LookupShowsRowsAndReturnsTheChosenValue()
        Dim Table As New DataTable
        Table.Columns.Add("Id", GetType(Integer))
        Table.Columns.Add("Name", GetType(String))
        Table.Rows.Add(1, "One")
        Table.Rows.Add(2, "Two")
        Dim Lookup As New RepositoryItemLookUpEdit With {.DataSource = Table, .DisplayMember = "Name", .ValueMember = "Id"}
        ' The default 2 is matched against the ValueMember column, so row Id 2 shows as Two.
        ' Choosing index 0 returns that row's Id, 1.
        Dim Result = Ui.Run(Function() MyInput.MyInputBox("m", 2, -1, Nothing, Lookup),
                            Sub(F)
                                Dim Box = CType(F, InputForm).LookUpEditor
                                Assert.True(Box.Visible)
                                Assert.Equal("Two", Box.Text)
                                Assert.Equal({"One", "Two"}, Box.Items.Cast(Of Object).Select(Function(I) Box.GetItemText(I)))
                                Box.SelectedIndex = 0
                                CType(F, InputForm).OkBtn.PerformClick()
                            End Sub)
        Assert.Equal(1, Result)
    End Sub

    <Fact>
    Sub ComboShowsItemsAndReturnsTheChosenValue()
        Dim Items = {New ComboItem(10, "Ten"), New ComboItem(20, "Twenty"), New ComboItem(30, "Thirty")}
        ' With a ComboItem array the default 1 is a position, so Twenty (index 1) shows first. The
        ' result, though, is the chosen item's value, 30, not its index 2.
        Dim Result = Ui.Run(Function() MyInput.MyInputBox("m", 1, -1, Items),
                            Sub(F)
                                Dim Box = CType(F, InputForm).ComboEditor
                                Assert.True(Box.Visible)
                                Assert.Equal("Twenty", Box.Text)
                                Assert.Equal({"Ten", "Twenty", "Thirty"}, Box.Items.Cast(Of Object).Select(Function(I) Box.GetItemText(I)))
                                Box.SelectedIndex = 2
                                CType(F, InputForm).OkBtn.PerformClick()
                            End Sub)
        Assert.Equal(30, Result)
    End Sub

    <Fact>
    Sub DateBoxReturnsShamsiAndUpdatesTheDateOnOkOnly()
        For Each Ok In {True, False}
            ' D is written back only on OK. 2021-03-21 shows as 1400/01/01, and typing 1400/01/02
            ' moves D to 22 March 2021. Cancel returns the third argument, none, and leaves D
            ' unchanged.
            Dim D As New Date(2021, 3, 21)
            Dim Result = Ui.Run(Function() MyInput.MyInputDateBox("m", D, "none"),
                                Sub(F)
                                    Dim Box = CType(F, InputForm)
                                    Assert.True(Box.DateBox.Visible)
                                    Assert.Equal("1400/01/01", Box.DateBox.Text)
                                    Type(Box.DateBox, "1400/01/02")
                                    If Ok Then Box.OkBtn.PerformClick() Else Box.CancelBtn.PerformClick()
                                End Sub)
            Assert.Equal(If(Ok, "1400/01/02", "none"), Result)
            Assert.Equal(If(Ok, New Date(2021, 3, 22), New Date(2021, 3, 21)), D)
        Next
    End Sub

    <Fact>
    Sub DateDialogsShowTheDatesPassedAndReturnTypedOnes()
        Try
            For Each Miladi In {False, True}
                MYDate.MiladiDate = Miladi
                ' In Miladi mode the dates go in and come back as current-culture short dates,
                ' while the boxes show them as yy/MM/dd.
                Dim First = If(Miladi, New Date(2021, 3, 21).ToString("d"), "1400/01/01")
                Dim Second = If(Miladi, New Date(2021, 4, 21).ToString("d"), "1400/02/01")
                Dim Typed = If(Miladi, "21/05/22", "1400/03/01")
                Dim Back = If(Miladi, New Date(2021, 5, 22).ToString("d"), "1400/03/01")
                For Each Ok In {True, False}
                    Dim Range = Ui.Run(Function() GetInputDate.GetTowDates(First, Second),
                                       Sub(F)
                                           Dim Dialog = CType(F, GetDateIntervalFrm)
                                           Assert.Equal(If(Miladi, "21/03/21", "1400/01/01"), Dialog.FirstDateBox.Text)
                                           Assert.Equal(If(Miladi, "21/04/21", "1400/02/01"), Dialog.SeccondDateBox.Text)
                                           Assert.False(Dialog.DateBox.Visible)
                                           Type(Dialog.SeccondDateBox, Typed)
                                           If Ok Then Dialog.OkBtn.PerformClick() Else Dialog.CancelBtn.PerformClick()
                                       End Sub)
                    ' The second date comes back as typed and Filled is True whether OK or Cancel
                    ' was pressed; only IsOk tells the two apart.
                    Assert.Equal((First, Back, True, Ok), (Range.FirstDate, Range.SeccondDate, Range.Filled, Range.IsOk))
                Next
                ' GetOneDate uses the single DateBox and hides the two range boxes. In Miladi mode
                ' it returns CStr of the date rather than the short-date text.
                Dim One = Ui.Run(Function() GetInputDate.GetOneDate(First),
                                 Sub(F)
                                     Dim Dialog = CType(F, GetDateIntervalFrm)
                                     Assert.Equal(If(Miladi, "21/03/21", "1400/01/01"), Dialog.DateBox.Text)
                                     Assert.False(Dialog.FirstDateBox.Visible Or Dialog.SeccondDateBox.Visible)
                                     Type(Dialog.DateBox, Typed)
                                     Dialog.OkBtn.PerformClick()
                                 End Sub)
                Assert.Equal(If(Miladi, CStr(New Date(2021, 5, 22)), Back), One)
            Next
        Finally
            ' Put back so the Shamsi default holds for later tests.
            MYDate.MiladiDate = False
        End Try
    End Sub
End Class
