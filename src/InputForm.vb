' Builds a modal input dialog on demand and returns what the user entered. Each MyInputBox
' overload creates a fresh form and shows one editor: a lookup, a masked text box, a combo or a
' date box. It then blocks in ShowDialog until the OK or Cancel handler sets DialogResult and
' closes the form. On OK the editor's value is returned, otherwise CancelValue.
Option Compare Text

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports PelvaVel.MyObjects

Friend Class InputForm
    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    Shared Function MyInputBox(ByVal Message As String, ByVal DefaultValue As Object, ByVal CancelValue As Object, ByVal MaskFormat As String,
                               Optional ByVal RepositoryItem As RepositoryItem = Nothing) As Object
        Dim InputDialog As New InputForm

        Dim editor As Object = Nothing
        InputDialog.MsgLbl.Text = Message

        ' A repository item takes precedence: its settings are copied onto the lookup editor and
        ' the other editors are hidden.
        If RepositoryItem IsNot Nothing Then
            InputDialog.LookUpEditor.Properties.Assign(RepositoryItem)
            InputDialog.LookUpEditor.Properties.Appearance.Assign(RepositoryItem.Appearance)
            editor = InputDialog.LookUpEditor
            InputDialog.NormalEditor.Visible = False
            InputDialog.ComboEditor.Visible = False
            If DefaultValue IsNot Nothing Then
                InputDialog.LookUpEditor.EditValue = DefaultValue
            End If
        Else
            ' Any format other than "Pass" becomes a numeric mask, e.g. "f0" for whole numbers;
            ' Option Compare Text makes "pass" match too.
            If MaskFormat IsNot Nothing And MaskFormat <> "Pass" Then
                InputDialog.NormalEditor.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
                InputDialog.NormalEditor.Properties.Mask.EditMask = MaskFormat
                InputDialog.NormalEditor.Properties.Mask.UseMaskAsDisplayFormat = True
            End If
            InputDialog.NormalEditor.Text = DefaultValue
            editor = InputDialog.NormalEditor
            InputDialog.LookUpEditor.Visible = False
            InputDialog.ComboEditor.Visible = False
        End If

        If MaskFormat = "Pass" Then
            InputDialog.NormalEditor.Properties.PasswordChar = "*"c

        End If
        ' editor is late-bound, so Visible here and EditValue below resolve at run time against
        ' whichever editor was chosen.
        editor.Visible = True
        InputDialog.ShowDialog()

        If InputDialog.DialogResult = DialogResult.OK Then
            MyInputBox = editor.EditValue
        Else
            MyInputBox = CancelValue
        End If
        ' Close does not dispose a form shown with ShowDialog, so it is released here, after its
        ' value has been read.
        InputDialog.Dispose()
    End Function

    Shared Function MyInputBox(ByVal Message As String, ByVal DefaultIndex As Integer, ByVal CancelValue As Object, ByVal Items As Object()) As Object
        Dim InputDialog As New InputForm

        InputDialog.MsgLbl.Text = Message
        ComboItem.Fill(InputDialog.ComboEditor, Items)
        InputDialog.ComboEditor.SelectedIndex = DefaultIndex
        InputDialog.ComboEditor.Visible = True
        InputDialog.ComboEditor.TabIndex = 0
        InputDialog.ComboEditor.Focus()


        InputDialog.ShowDialog()

        If InputDialog.DialogResult = DialogResult.OK Then
            ' Returns the late-bound value member of the chosen item, not the item itself.
            MyInputBox = InputDialog.ComboEditor.SelectedItem.value
        Else
            MyInputBox = CancelValue
        End If
        InputDialog.Dispose()
    End Function

    ''' <summary>
    ''' The picked MiladiDate reaches the caller's ByRef argument only on OK; the return value is
    ''' DateBox.ShamsiDate.
    ''' </summary>
    Shared Function MyInputBox(Message As String, ByRef Miladidate As Date, CancelValue As String) As String
        Dim InputDialog As New InputForm
        InputDialog.MsgLbl.Text = Message
        InputDialog.DateBox.Visible = True
        InputDialog.DateBox.Location = New Point(12, 68)
        InputDialog.DateBox.MiladiDate = Miladidate
        InputDialog.DateBox.Focus()
        InputDialog.ShowDialog()
        If InputDialog.DialogResult = DialogResult.OK Then
            Miladidate = InputDialog.DateBox.MiladiDate
            MyInputBox = InputDialog.DateBox.ShamsiDate
        Else
            MyInputBox = CancelValue
        End If
        InputDialog.Dispose()
    End Function

    ''' <summary>
    ''' Selecting all on entry lets typing replace the default instead of appending to it.
    ''' </summary>
    Private Sub NormalEditor_Enter(sender As Object, e As EventArgs)
        sender.SelectAll()
    End Sub
End Class
