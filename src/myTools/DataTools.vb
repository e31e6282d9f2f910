' NullFilter returns ReturnValue when Value is Nothing or DBNull, and otherwise Value unchanged.
Namespace myTools
Public Class DataTools

    Public Shared Function NullFilter(Value As Object, ReturnValue As Object)
        If TypeOf Value Is DBNull Then
            Return ReturnValue
        ElseIf Value Is Nothing Then
            Return ReturnValue
        Else
            Return Value
        End If

    End Function

End Class
End Namespace
