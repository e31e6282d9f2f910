' Defines an exception hierarchy rooted at CustomException, whose Message adds the inner
' exception's message on a new line. NullException carries an empty message and
' UserCanceledException a resource text. ComboItem pairs a stored value with the text shown in a
' combo box.
Namespace MyObjects
Public Class NullException
    Inherits CustomException
    Public Sub New()
        MyBase.New("")
    End Sub
End Class
Public Class CustomException
    Inherits System.ApplicationException

    Public Sub New(Msg As String)
        MyBase.New(Msg)
    End Sub

    Public Sub New(Msg As String, Ex As Exception)
        MyBase.New(Msg, Ex)
    End Sub

    ''' <summary>
    ''' Example: "Save failed" wrapping "Disk full" gives "Save failed", a newline, then "Disk
    ''' full". A CustomException inner adds its own inner too.
    ''' </summary>
    Public Overrides ReadOnly Property Message As String
        Get
            If MyBase.InnerException Is Nothing Then
                Return MyBase.Message
            Else
                Return MyBase.Message + vbNewLine + MyBase.InnerException.Message
            End If
        End Get
    End Property

End Class
Public Class UserCanceledException
    Inherits CustomException

    Public Sub New()
        MyBase.New(My.Resources.UserCancelError)
    End Sub

End Class
Public Class ComboItem
    Public Value As Object
    Public DisplayText As String

    ''' <summary>
    ''' The editor displays DisplayText, while the selected item still carries Value.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return DisplayText
    End Function

    Public Sub New(V As Object, D As String)
        Value = V
        DisplayText = D
    End Sub

    Public Shared Sub Fill(Combo As DevExpress.XtraEditors.ComboBoxEdit, Items() As ComboItem)

        ' Clearing first makes Fill replace the list rather than append to it.
        Combo.Properties.Items.Clear()
        Combo.Properties.Items.AddRange(Items)
    End Sub

End Class

End Namespace
