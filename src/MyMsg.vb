' Central message-box helpers. MyMsgBox fills in R_DefaultTitle when no title is given and hands
' off to Msgform.CustomShow. The string MyErrorMsgBox builds on it with the Critical style, and
' the exception overload picks the text before calling that string overload. The Dev_ helpers go
' straight to XtraMessageBox with their own title and bypass the default title.
Option Compare Text

Public Class MyMsg

    Public Shared Property R_DefaultTitle As String

    ''' <summary>
    ''' Fallback text from the resources, used as the main message when an exception's own text is
    ''' not.
    ''' </summary>
    Private Shared Property R_DefaultErrMsg As String = My.Resources.PublicErrMsg

    Public Shared Function MyMsgBox(ByVal Message As String, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal ExtendedMessage As String = "", Optional ByVal Title As String = Nothing, Optional ByVal MailMsg As String = "") As MsgBoxResult
        If Title Is Nothing Then Title = R_DefaultTitle
        MyMsgBox = Msgform.CustomShow(Message, Buttons, ExtendedMessage, Title, MailMsg)
    End Function

    Public Shared Sub MyErrorMsgBox(ByVal ErrMsg As String, Optional ByVal EXMsg As String = Nothing, Optional ByVal MailMsg As String = "")
        MyMsgBox(ErrMsg, MsgBoxStyle.Critical, EXMsg, , MailMsg)
    End Sub
    Public Shared Sub MyInfoBox(ByVal Message As String, ByVal CollectionStr As Collection, Optional ByVal Title As String = Nothing)
        If Title Is Nothing Then Title = R_DefaultTitle
        InfoBox.CustomShow(Message, CollectionStr, Title)
    End Sub
    Public Shared Sub Dev_Error(ByVal message As String, Optional ByVal title As String = "")
        DevExpress.XtraEditors.XtraMessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
    End Sub
    Public Shared Sub Dev_Info(ByVal message As String, Optional ByVal title As String = "")
        DevExpress.XtraEditors.XtraMessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub
    Public Shared Sub Dev_Warning(ByVal message As String, Optional ByVal title As String = "")
        DevExpress.XtraEditors.XtraMessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
    End Sub
    Public Shared Function Dev_Question(ByVal message As String, Optional ByVal title As String = "") As DialogResult
        ' Yes, No and Cancel with a warning icon; the first button, Yes, is the default.
        Return DevExpress.XtraEditors.XtraMessageBox.Show(message, title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
    End Function
    Public Shared Sub MyErrorMsgBox(ByVal Err As Exception, Optional ByVal ErrMsg As String = "", Optional ByVal DontUseDefaultMsg As Boolean = False, Optional ByVal MailMsg As String = "")
        ' Null and user-cancel exceptions are dropped without any message.
        If TypeOf Err Is MyObjects.NullException Or TypeOf Err Is MyObjects.UserCanceledException Then Exit Sub
        ' SQL errors numbered above 50000, the range SQL Server uses for user-defined messages,
        ' keep their own text, as does CustomException. Error 50001 shows Err.Message as the main
        ' text, while 547 shows the fallback with Err.Message as extended text.
        DontUseDefaultMsg = DontUseDefaultMsg Or ((TypeOf Err Is SqlClient.SqlException) AndAlso CType(Err, SqlClient.SqlException).Number > 50000)
        DontUseDefaultMsg = DontUseDefaultMsg Or TypeOf Err Is MyObjects.CustomException
        If DontUseDefaultMsg Then
            If ErrMsg <> "" Then
                ' These calls pass strings, so they resolve to the string overload rather than
                ' recursing.
                MyErrorMsgBox(ErrMsg, Err.Message, MailMsg)
            Else
                MyErrorMsgBox(Err.Message, , MailMsg)
            End If
        Else
            If ErrMsg = String.Empty Then ErrMsg = R_DefaultErrMsg
            MyErrorMsgBox(ErrMsg, Err.Message, MailMsg)

        End If
    End Sub
End Class
