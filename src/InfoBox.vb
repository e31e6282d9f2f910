' Shows a message, a title and a list of items in a modal box, then disposes of it after it
' closes.
Imports DevExpress.XtraEditors

Friend Class InfoBox

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Shared Sub CustomShow(ByVal Message As String, ByVal CollectionStr As Collection, ByVal Title As String)

        Dim IFB As New InfoBox
        IFB.MSGTextBox.Text = Message
        IFB.Text = Title
        IFB.ListBox.DataSource = CollectionStr
        ' ShowDialog blocks until the box closes, so Dispose runs only afterwards.
        IFB.ShowDialog()
        IFB.Dispose()

    End Sub

End Class
