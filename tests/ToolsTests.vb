Imports System.IO
Imports System.IO.Compression
Imports PelvaVel.MyObjects
Imports PelvaVel.myTools

Public Class ToolsTests
    <Fact>
    Sub ExceptionsAndComboItemText()
        Dim Ex As New CustomException("outer", New InvalidOperationException("inner"))
        ' With an inner exception, the message is the outer and inner texts joined by a newline;
        ' without one, it is the outer text alone.
        Assert.Equal("outer" & vbNewLine & "inner", Ex.Message)
        Assert.Equal("outer", New CustomException("outer").Message)
        Assert.Equal(PelvaVel.My.Resources.UserCancelError, New UserCanceledException().Message)
        ' ComboItem.ToString gives the text, not the value.
        Assert.Equal("Two", New ComboItem(2, "Two").ToString())
    End Sub

    <Fact>
    Sub NullFilterReplacesDBNullAndNothing()
        ' NullFilter returns the fallback for both DBNull and Nothing. Any other value comes back
        ' unchanged, even when its type differs from the fallback.
        Assert.Equal(5, DataTools.NullFilter(DBNull.Value, 5))
        Assert.Equal(5, DataTools.NullFilter(Nothing, 5))
        Assert.Equal("x", DataTools.NullFilter("x", 5))
    End Sub

    <Fact>
    Sub ChangeStringReplacesTheFirstOnly()
        Dim S = "a-b-c"
        ' S is changed in place, and only the first "-" is replaced. An empty search string leaves
        ' S as it was.
        MyString.ChangeString(S, "-", "+")
        Assert.Equal("a+b-c", S)
        MyString.ChangeString(S, "", "+")
        Assert.Equal("a+b-c", S)
        Dim Items As New Collection From {"x", "y"}
        ' Each item is followed by a newline, including the last one, and an empty collection
        ' gives an empty string.
        Assert.Equal("x" & vbNewLine & "y" & vbNewLine, MyString.ColectionToString(Items))
        Assert.Equal("", MyString.ColectionToString(New Collection))
    End Sub

    <Fact>
    Sub RunAFileReadsTheProgramsOutput()
        ' RunAFile returns a reader over the program's output, and AppCurrentDir ends with a
        ' backslash.
        Assert.Equal("hello", IOTools.RunAFile("/bin/echo", "hello").ReadToEnd().Trim())
        Assert.EndsWith("\", IOTools.AppCurrentDir())
    End Sub

    <Fact>
    Sub ZipFileRoundTripsAndFailsOnAMissingSource()
        Dim Dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(Dir)
        Try
            ' The 50000 bytes follow a repeating 0 to 250 pattern, so the round trip through
            ' compress and decompress must restore every byte exactly.
            Dim Data = Enumerable.Range(0, 50000).Select(Function(I) CByte(I Mod 251)).ToArray()
            File.WriteAllBytes(Path.Combine(Dir, "a"), Data)
            IOTools.ZipFile(Path.Combine(Dir, "a"), Path.Combine(Dir, "a.gz"), CompressionMode.Compress)
            IOTools.ZipFile(Path.Combine(Dir, "a.gz"), Path.Combine(Dir, "b"), CompressionMode.Decompress)
            Assert.Equal(Data, File.ReadAllBytes(Path.Combine(Dir, "b")))
            ' A missing source file throws FileNotFoundException.
            Assert.Throws(Of FileNotFoundException)(Sub() IOTools.ZipFile(Path.Combine(Dir, "none"), Path.Combine(Dir, "c"), CompressionMode.Compress))
        Finally
            Directory.Delete(Dir, True)
        End Try
    End Sub

    <Fact>
    Sub FindFormByType()
        ' The forms are shown inside Ui.Run on its STA thread, and the answer does nothing.
        ' FindForm matches open forms by the type of the sample form: the first match alone, or
        ' all matches as a Collection when the third argument is True.
        Ui.Run(Sub()
                   Dim A As New Form1, B As New Form1, C As New Form
                   A.Show() : B.Show() : C.Show()
                   Assert.Same(A, GDI.FindForm(Application.OpenForms, New Form1))
                   Dim All As Collection = GDI.FindForm(Application.OpenForms, New Form1, True)
                   Assert.Equal(2, All.Count)
                   ' The plain Form C never matches. With no match, the result is Nothing or an
                   ' empty Collection.
                   Assert.Null(GDI.FindForm(Application.OpenForms, New InfoBox))
                   Assert.Equal(0, GDI.FindForm(Application.OpenForms, New InfoBox, True).Count)
                   A.Close() : B.Close() : C.Close()
               End Sub, Sub(F) Return)
    End Sub

    <Fact>
    Sub MouseCursorSetsAndRestores()
        ' The constructor saves the form's Hand cursor and shows WaitCursor, and Release restores
        ' the saved cursor. The shared MouseUnWait sets Default rather than the earlier cursor.
        Dim F As New Form With {.Cursor = Cursors.Hand}
        Dim M As New MouseCursor(F)
        Assert.Same(Cursors.WaitCursor, F.Cursor)
        M.setCursur(Cursors.Cross)
        Assert.Same(Cursors.Cross, F.Cursor)
        M.Release()
        Assert.Same(Cursors.Hand, F.Cursor)
        MouseCursor.MouseWait(F)
        Assert.Same(Cursors.WaitCursor, F.Cursor)
        MouseCursor.MouseUnWait(F)
        Assert.Same(Cursors.Default, F.Cursor)
    End Sub

    <Fact>
    Sub NextFocusSkipsDisabledAndHiddenControls()
        Ui.Run(Sub()
                   Dim F As New Form
                   ' Each TextBox gets a tab index equal to its number. NextFocus from T0 skips
                   ' the disabled T1 and the hidden T2 and lands on T3.
                   Dim Boxes = Enumerable.Range(0, 4).Select(Function(I) New TextBox With {.Name = "T" & I, .TabIndex = I, .Top = I * 30}).ToArray()
                   F.Controls.AddRange(Boxes)
                   Boxes(1).Enabled = False
                   Boxes(2).Visible = False
                   F.Show()
                   Boxes(0).Focus()
                   VisualTools.NextFocus(F, Boxes(0))
                   Assert.Same(Boxes(3), F.ActiveControl)
                   F.Close()
               End Sub, Sub(F) Return)
    End Sub
End Class
