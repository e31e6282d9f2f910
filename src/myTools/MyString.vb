' String helpers. ChangeString replaces the first occurrence of a key in place. ColectionToString
' joins a collection's items with a newline after each.
Option Compare Text

Namespace myTools
Public Class MyString

    Public Shared Sub ChangeString(ByRef Source As String, Key As String, Value As String)
        ' An empty key, or an empty or Nothing source, leaves Source unchanged.
        If Key = "" Or Source Is Nothing Or Source = "" Then Exit Sub
        If Source.Contains(Key) Then
            Dim i As Integer = Source.IndexOf(Key)
            ' Example: Source "Hello NAME", Key "NAME" and Value "World" give "Hello World".
            Source = Source.Remove(i, Key.Length)
            Source = Source.Insert(i, Value)
        End If
    End Sub

    Public Shared Function ColectionToString(StringCollection As Collection) As String
        Dim s As String
        ColectionToString = ""
        For Each s In StringCollection
            ' The last item also gets a newline; an empty collection yields "".
            ColectionToString &= s & vbNewLine
        Next
    End Function

End Class
End Namespace
