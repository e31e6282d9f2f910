Imports PelvaVel

' Shows the library to a user: a question in the message box, then the two-date dialog.
Module Program
    Sub Main()
        Dim Answer As MsgBoxResult = MyMsg.MyMsgBox("Shall we pick a date range?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "", "PelvaVel example")
        Console.WriteLine("Message box answer: " & Answer.ToString())
        If Answer <> MsgBoxResult.Yes Then Return
        Dim Today As String = LocalSets.MYDate.MiladiToShamsi(Date.Today)
        Dim Range As GetInputDate.DateItem = GetInputDate.GetTowDates(Today, LocalSets.MYDate.AddDayToShamsi(Today, 7))
        Console.WriteLine("Dates: " & Range.FirstDate & " - " & Range.SeccondDate & ", OK pressed: " & Range.IsOk.ToString())
    End Sub
End Module
