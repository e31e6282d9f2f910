Imports System.IO
Imports DevExpress.XtraEditors
Imports PelvaVel.LocalSets
Imports PelvaVel.myTools

''' <summary>
''' Each test builds its controls inside the first delegate given to Ui.Run and asserts on them
''' there, passing an empty second delegate.
''' </summary>
Public Class FormTests
    <Fact>
    Sub DateBoxProConvertsAndKeepsOutRefusedText()
        ' DateBoxPro reads MYDate.MiladiDate once in its constructor, so the setting is changed
        ' before each box is made. It is put back to Shamsi in Finally because every later test
        ' shares it.
        Try
            For Each Miladi In {False, True}
                MYDate.MiladiDate = Miladi
                Ui.Run(Sub()
                           Dim F As New Form
                           Dim Box As New DateBoxPro, Other As New TextBox With {.Top = 40}
                           F.Controls.AddRange({Box, Other})
                           F.Show()
                           ' In Miladi mode the mask is yy/MM/dd, so 21/03/21 is 21 March 2021,
                           ' the same day as Shamsi 1400/01/01; both passes must reach that date.
                           InputTests.Type(Box, If(Miladi, "21/03/21", "1400/01/01"))
                           F.ValidateChildren()
                           Assert.Equal(New Date(2021, 3, 21), Box.MiladiDate)
                           Assert.Equal("1400/01/01", Box.ShamsiDate)
                           ' The first Shamsi months here run 31 days, so 1400/02/01 is 21 April
                           ' 2021 and 1400/03/01 is 22 May 2021.
                           Box.ShamsiDate = "1400/02/01"
                           Assert.Equal(New Date(2021, 4, 21), Box.MiladiDate)
                           Box.MiladiDate = New Date(2021, 5, 22)
                           Assert.Equal("1400/03/01", Box.ShamsiDate)
                           ' Each mode is given the other calendar's text. Validation must refuse
                           ' it and put back the last accepted date, so 1400/03/01 survives.
                           InputTests.Type(Box, If(Miladi, "1400/01/01", "21/03/21"))
                           F.ValidateChildren()
                           Assert.Equal("1400/03/01", Box.ShamsiDate)
                           Box.Editable = False
                           Assert.True(Box.ReadOnly)
                           F.Close()
                       End Sub, Sub(F) Return)
            Next
        Finally
            MYDate.MiladiDate = False
        End Try
    End Sub

    <Fact>
    Sub FormCustomiserHighlightsTheFocusedEditorUntilInActive()
        Ui.Run(Sub()
                   Dim F As New Form
                   Dim One As New TextEdit With {.BackColor = Color.Blue, .ForeColor = Color.White}
                   Dim Two As New TextBox With {.Top = 40}
                   F.Controls.AddRange({One, Two})
                   Dim Customiser As New FormCustomiser With {.MainForm = F}
                   F.Show()
                   One.Focus()
                   Assert.Equal((Color.Yellow, Color.Black), (One.BackColor, One.ForeColor))
                   Two.Focus()
                   Assert.Equal((Color.Blue, Color.White), (One.BackColor, One.ForeColor))
                   Assert.Equal(Color.Yellow, Two.BackColor)
                   One.Focus()
                   ' Turning the customiser off while One is highlighted leaves One yellow, and
                   ' Two is then not highlighted when it gets focus.
                   Customiser.InActive = True
                   Two.Focus()
                   Assert.Equal(Color.Yellow, One.BackColor)
                   Assert.NotEqual(Color.Yellow, Two.BackColor)
                   F.Close()
               End Sub, Sub(F) Return)
    End Sub

    <Fact>
    Sub F1OpensTheHelpPageOfTheSendersTag()
        Dim Site = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString()) & "/"
        Dim Page = Site & "document/Index/page7"
        Directory.CreateDirectory(Path.GetDirectoryName(Page))
        Try
            ' The page is a shell script that writes a marker file when run. It sits at the site
            ' named in WebSiteUrl.inf, then document/Index/, then the form's Tag.
            File.WriteAllText(Page, "#!/bin/sh" & vbLf & "echo opened > """ & Site & "opened""" & vbLf)
            Process.Start("chmod", "+x " & Page).WaitForExit()
            File.WriteAllText(IOTools.AppCurrentDir() & "WebSiteUrl.inf", Site)
            Ui.Run(Sub()
                       Dim F As New Form With {.Tag = "page7"}
                       Dim Customiser As New FormCustomiser With {.MainForm = F}
                       F.Show()
                       ' OnHelpRequested is protected, so reflection raises HelpRequested as
                       ' pressing F1 would.
                       F.GetType().GetMethod("OnHelpRequested", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {New HelpEventArgs(Point.Empty)})
                       F.Close()
                   End Sub, Sub(F) Return)
            ' The page runs in another process, so the marker is polled up to 50 times at 100 ms,
            ' five seconds in all.
            For I = 1 To 50
                If File.Exists(Site & "opened") Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.True(File.Exists(Site & "opened"))
        Finally
            File.Delete(IOTools.AppCurrentDir() & "WebSiteUrl.inf")
            Directory.Delete(Site, True)
        End Try
    End Sub

    <Fact>
    Sub Form1ShowsItsControls()
        Ui.Run(Sub()
                   Dim F As New Form1
                   F.Show()
                   Assert.True(F.UltraPictureBox1.Visible And F.UltraGroupBox1.Visible And F.UltraExpandableGroupBox1.Visible)
                   F.Close()
               End Sub, Sub(F) Return)
    End Sub
End Class
