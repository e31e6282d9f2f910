Imports System.Data.SqlClient
Imports PelvaVel.MyObjects

Public Class MyMsg
    Private Shared _DefaultTitle As String
    Private Shared _DefaultErrMsg As String = My.Resources.PublicErrMsg

    Public Shared Property R_DefaultTitle As String
        Get
            Return _DefaultTitle
        End Get
        Set(value As String)
            _DefaultTitle = value
        End Set
    End Property

    Private Shared Property R_DefaultErrMsg As String
        Get
            Return _DefaultErrMsg
        End Get
        Set(value As String)
            _DefaultErrMsg = value
        End Set
    End Property

    Public Shared Function MyMsgBox(Message As String, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ExtendedMessage As String = "", Optional Title As String = Nothing, Optional MailMsg As String = "") As MsgBoxResult
        If Title Is Nothing Then
            ' Only Nothing takes the default title; an empty string stays an empty title.
            Title = _DefaultTitle
        End If

        Dim R As MsgBoxResult = Msgform.CustomShow(Message, Buttons, ExtendedMessage, Title, MailMsg)

        Return R
    End Function

    Public Shared Sub MyErrorMsgBox(ErrMsg As String, Optional EXMsg As String = Nothing, Optional MailMsg As String = "")
        ' No title is passed, so error boxes always use the default title.
        MyMsgBox(ErrMsg, MsgBoxStyle.Critical, EXMsg, MailMsg:=MailMsg)
    End Sub

    Public Shared Sub MyInfoBox(Message As String, CollectionStr As Collection, Optional Title As String = Nothing)
        If Title Is Nothing Then
            Title = _DefaultTitle
        End If

        InfoBox.CustomShow(Message, CollectionStr, Title)
    End Sub

    Public Shared Sub MyErrorMsgBox(Err As Exception, Optional ErrMsg As String = "", Optional DontUseDefaultMsg As Boolean = False, Optional MailMsg As String = "")
        ' Null-value and user-cancel exceptions show no dialog at all.
        If TypeOf Err Is NullException Or TypeOf Err Is UserCanceledException Then Exit Sub

        ' SQL Server numbers user-defined messages above 50000, so their text is meant for the
        ' user and is shown as is; number 50000 itself still gets the default text.
        DontUseDefaultMsg = DontUseDefaultMsg Or (TypeOf Err Is SqlException AndAlso DirectCast(Err, SqlException).Number > 50000)
        DontUseDefaultMsg = DontUseDefaultMsg Or (TypeOf Err Is CustomException)

        If DontUseDefaultMsg Then
            ' Caller text goes first, and the exception message moves to the extended detail.
            If ErrMsg <> "" Then
                MyErrorMsgBox(ErrMsg, Err.Message, MailMsg)
            Else
                MyErrorMsgBox(Err.Message, , MailMsg)
            End If
        Else
            If ErrMsg = String.Empty Then ErrMsg = _DefaultErrMsg
            MyErrorMsgBox(ErrMsg, Err.Message, MailMsg)
        End If
    End Sub
End Class
