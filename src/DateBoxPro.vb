Imports System.Globalization
Imports DevExpress.XtraEditors

''' <summary>
''' A date edit box. Its mask comes from LocalSets.MYDate.DateBoxCustomize when it is made, so it
''' takes Shamsi dates ("yyyy/MM/dd"), or Miladi ones ("yy/MM/dd") while LocalSets.MYDate.MiladiDate
''' is set. ShamsiDate and MiladiDate are two views of the one date it holds.
''' </summary>
Public Class DateBoxPro
    Inherits TextEdit

    Enum DateType
        Shamsi
        Miladi
    End Enum

    Private Const MiladiFormat As String = "yy/MM/dd"
    Private ReadOnly Miladi As Boolean

    Public Property DateBoxType As DateType

    Public Sub New()
        Miladi = LocalSets.MYDate.MiladiDate
        LocalSets.MYDate.DateBoxCustomize(Me)
    End Sub

    ''' <summary>
    ''' False makes the box read-only.
    ''' </summary>
    Public Property Editable As Boolean
        Get
            Return Not [ReadOnly]
        End Get
        Set(value As Boolean)
            [ReadOnly] = Not value
        End Set
    End Property

    Public Property MiladiDate As Date
        Get
            If Not Miladi Then Return LocalSets.MYDate.ShamsiToMiladi(Text)
            Dim Value As Date
            Date.TryParseExact(Text, MiladiFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, Value)
            Return Value
        End Get
        Set(value As Date)
            EditValue = If(Miladi, value.ToString(MiladiFormat, CultureInfo.InvariantCulture), LocalSets.MYDate.MiladiToShamsi(value))
        End Set
    End Property

    Public Property ShamsiDate As String
        Get
            If Not Miladi Or Text = "" Then Return Text
            Return LocalSets.MYDate.MiladiToShamsi(MiladiDate)
        End Get
        Set(value As String)
            If Miladi And value <> "" Then MiladiDate = LocalSets.MYDate.ShamsiToMiladi(value) Else EditValue = value
        End Set
    End Property
End Class
