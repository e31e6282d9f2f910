Imports DevExpress.XtraEditors.Repository

Public Class MyInput

    ''' <summary>
    ''' Shared and settable, so one assignment changes the mask that every Decimal prompt gets.
    ''' </summary>
    Public Shared Property R_CurencyMask As String = "c"
    Public Shared Function MyInputBox(ByVal Message As String, ByVal Defaultindex As Integer,
                                      ByVal CancelValue As Object, ByVal Items() As MyObjects.ComboItem) As Object
        Try
            Return InputForm.MyInputBox(Message, Defaultindex, CancelValue, Items)
        Catch ex As Exception
            MyMsg.MyErrorMsgBox(ex)
            Return CancelValue
        End Try
    End Function

    Public Shared Function MyInputBox(ByVal Message As String, ByVal DefaultValue As Object,
                                      Optional ByVal CancelValue As Object = Nothing,
                                      Optional ByVal MaskFormatString As String = Nothing,
                                      Optional ByVal RepositoryItem As RepositoryItem = Nothing) As Object

        Try
            If RepositoryItem IsNot Nothing Then
                Return InputForm.MyInputBox(Message, DefaultValue, CancelValue, MaskFormatString, RepositoryItem)

            ElseIf MaskFormatString Is Nothing Then
                ' With no explicit format, a Decimal default gets R_CurencyMask and an Integer,
                ' Long or Short default gets "f0", so 5 shows as a whole number. Anything else
                ' gets a plain, unmasked editor.
                If TypeOf DefaultValue Is Decimal Then
                    Return InputForm.MyInputBox(Message, DefaultValue, CancelValue, R_CurencyMask)
                ElseIf TypeOf DefaultValue Is Integer Or TypeOf DefaultValue Is Long Or TypeOf DefaultValue Is Short Then
                    Return InputForm.MyInputBox(Message, DefaultValue, CancelValue, "f0") 'f0
                Else
                    Return InputForm.MyInputBox(Message, DefaultValue, CancelValue, Nothing)
                End If
            Else
                Return InputForm.MyInputBox(Message, DefaultValue, CancelValue, MaskFormatString)

            End If


        Catch ex As Exception
            MyMsg.MyErrorMsgBox(ex)
            Return CancelValue

        End Try

    End Function

    ''' <summary>
    ''' Miladidate is passed ByRef straight through, so the caller's variable receives the date
    ''' chosen on OK.
    ''' </summary>
    Public Shared Function MyInputDateBox(Message As String, ByRef Miladidate As Date, CancelValue As String) As Object
        Try
            Return InputForm.MyInputBox(Message, Miladidate, CancelValue)

        Catch ex As Exception
            MyMsg.MyErrorMsgBox(ex)
            Return CancelValue

        End Try
    End Function

End Class
