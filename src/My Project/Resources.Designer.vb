Namespace My.Resources

    ''' <summary>
    ''' The strings and images of Resources.resx, read through a ResourceManager.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PelvaVel.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Abort() As String
            Get
                Return ResourceManager.GetString("Abort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Retry() As String
            Get
                Return ResourceManager.GetString("Retry", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Ignor() As String
            Get
                Return ResourceManager.GetString("Ignor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OK() As String
            Get
                Return ResourceManager.GetString("OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cancel() As String
            Get
                Return ResourceManager.GetString("Cancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Yes() As String
            Get
                Return ResourceManager.GetString("Yes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property No() As String
            Get
                Return ResourceManager.GetString("No", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PublicErrMsg() As String
            Get
                Return ResourceManager.GetString("PublicErrMsg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IncorectDate() As String
            Get
                Return ResourceManager.GetString("IncorectDate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserCancelError() As String
            Get
                Return ResourceManager.GetString("UserCancelError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MailSentSuccessfull() As String
            Get
                Return ResourceManager.GetString("MailSentSuccessfull", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SendMailErr() As String
            Get
                Return ResourceManager.GetString("SendMailErr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MsgSaveErrToFile() As String
            Get
                Return ResourceManager.GetString("MsgSaveErrToFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrFileSaved() As String
            Get
                Return ResourceManager.GetString("ErrFileSaved", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount1() As String
            Get
                Return ResourceManager.GetString("PersianMount1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount2() As String
            Get
                Return ResourceManager.GetString("PersianMount2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount3() As String
            Get
                Return ResourceManager.GetString("PersianMount3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount4() As String
            Get
                Return ResourceManager.GetString("PersianMount4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount5() As String
            Get
                Return ResourceManager.GetString("PersianMount5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount6() As String
            Get
                Return ResourceManager.GetString("PersianMount6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount7() As String
            Get
                Return ResourceManager.GetString("PersianMount7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount8() As String
            Get
                Return ResourceManager.GetString("PersianMount8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount9() As String
            Get
                Return ResourceManager.GetString("PersianMount9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount10() As String
            Get
                Return ResourceManager.GetString("PersianMount10", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount11() As String
            Get
                Return ResourceManager.GetString("PersianMount11", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PersianMount12() As String
            Get
                Return ResourceManager.GetString("PersianMount12", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount1() As String
            Get
                Return ResourceManager.GetString("MildiMount1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount2() As String
            Get
                Return ResourceManager.GetString("MildiMount2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount3() As String
            Get
                Return ResourceManager.GetString("MildiMount3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount4() As String
            Get
                Return ResourceManager.GetString("MildiMount4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount5() As String
            Get
                Return ResourceManager.GetString("MildiMount5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount6() As String
            Get
                Return ResourceManager.GetString("MildiMount6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount7() As String
            Get
                Return ResourceManager.GetString("MildiMount7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount8() As String
            Get
                Return ResourceManager.GetString("MildiMount8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount9() As String
            Get
                Return ResourceManager.GetString("MildiMount9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount10() As String
            Get
                Return ResourceManager.GetString("MildiMount10", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount11() As String
            Get
                Return ResourceManager.GetString("MildiMount11", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MildiMount12() As String
            Get
                Return ResourceManager.GetString("MildiMount12", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property _exit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_exit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RepeatHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RepeatHS", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DoubleLeftArrowHS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DoubleLeftArrowHS", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save_share() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save_share", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property question_p1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("question_p1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _error() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_error", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property warning_p1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("warning_p1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property INFO_p1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("INFO_p1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Info() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Info", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
