' A modal dialog that asks for a date interval or a single date and exposes each box as a string
' property. Every property reads LocalSets.MYDate.MiladiDate on each access, so a caller sets the
' values before showing the form and reads them back after ShowDialog returns OK. When the form
' loads, any box that is still empty gets today's date.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Friend Class GetDateIntervalFrm


    Public Property FirstDate As String
        Get

            ' The flag is read on every call. The Gregorian branch formats with the current
            ' culture's short date pattern ("d").
            If LocalSets.MYDate.MiladiDate Then
                Return FirstDateBox.MiladiDate.ToString("d")
            Else

                Return FirstDateBox.ShamsiDate
            End If

        End Get
        Set(value As String)
            If LocalSets.MYDate.MiladiDate Then
                ' VB's implicit conversion turns the string into a Date, so the text must parse
                ' under the current culture.
                FirstDateBox.MiladiDate = value
            Else

                FirstDateBox.ShamsiDate = value
            End If
        End Set
    End Property

    Public Property SeccondDate As String
        Get
            If LocalSets.MYDate.MiladiDate Then
                Return SeccondDateBox.MiladiDate.ToString("d")

            Else
                Return SeccondDateBox.ShamsiDate

            End If
        End Get

        Set(value As String)
            If LocalSets.MYDate.MiladiDate Then
                SeccondDateBox.MiladiDate = value
            Else

                SeccondDateBox.ShamsiDate = value
            End If
        End Set

    End Property
    Public Property SingleDate As String
        Get
            If LocalSets.MYDate.MiladiDate Then
                Return DateBox.MiladiDate
            Else
                Return DateBox.ShamsiDate


            End If
        End Get
        Set(value As String)
            If LocalSets.MYDate.MiladiDate Then
                DateBox.MiladiDate = value
            Else
                DateBox.ShamsiDate = value
            End If
        End Set
    End Property

    
    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        ' On a modal form, setting DialogResult closes it and ShowDialog returns this value.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Today's date fills only a box that was left empty; dates assigned through the properties
    ''' before the form was shown stay.
    ''' </summary>
    Private Sub GetDateIntervalFrm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The default always goes in through the Shamsi side, whichever calendar the flag selects.
        If FirstDateBox.Text = "" Then FirstDateBox.ShamsiDate = LocalSets.MYDate.MiladiToShamsi(Date.Now)
        If SeccondDateBox.Text = "" Then SeccondDateBox.ShamsiDate = LocalSets.MYDate.MiladiToShamsi(Date.Now)
        If DateBox.Text = "" Then DateBox.ShamsiDate = LocalSets.MYDate.MiladiToShamsi(Date.Now)

    End Sub
End Class
