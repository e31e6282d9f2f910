''' <summary>
''' Shows a modal GetDateIntervalFrm in either two-date or single-date mode by toggling which boxes
''' and labels are visible, seeds it with the caller's strings, and reads the values back after
''' ShowDialog returns. GetTowDates packs both strings into a DateItem, sets Filled, and sets IsOk
''' only when the dialog closed with OK. GetOneDate returns SingleDate whatever the dialog result,
''' so a cancelled dialog still yields the form's current value. Each call creates and disposes its
''' own form.
''' </summary>
Public Class GetInputDate
    Public Structure DateItem
        Dim FirstDate As String
        Dim SeccondDate As String
        Dim Filled As Boolean
        Dim IsOk As Boolean
    End Structure

    Public Shared Function GetTowDates(ByVal First As String, ByVal Seccond As String) As DateItem
        GetTowDates = Nothing

        Dim df As New GetDateIntervalFrm
        With df
            .FirstDateBox.Visible = True
            .FirstLbl.Visible = True
            .SeccondDateBox.Visible = True
            .SeccondLbl.Visible = True
            .DateBox.Visible = False
            .DateLbl.Visible = False
            .FirstDate = First
            .SeccondDate = Seccond
        End With
        df.ShowDialog()
        GetTowDates.FirstDate = df.FirstDate
        GetTowDates.SeccondDate = df.SeccondDate
        GetTowDates.Filled = True
        GetTowDates.IsOk = df.DialogResult = DialogResult.OK
        df.Dispose()
    End Function
    Public Shared Function GetOneDate(ByVal SingleDate As String) As String
        Dim T As String = Nothing
        Dim df As New GetDateIntervalFrm
        With df
            .FirstDateBox.Visible = False
            .FirstLbl.Visible = False
            .SeccondDateBox.Visible = False
            .SeccondLbl.Visible = False
            .DateBox.Visible = True
            .DateLbl.Visible = True
            .SingleDate = SingleDate
        End With
        df.ShowDialog()
        T = df.SingleDate
        df.Dispose()
        Return T
    End Function
End Class
