' Converts between Shamsi date strings in "yyyy/MM/dd" form and .NET Date values through
' PersianCalendar, validates and formats such strings, and sets DevExpress regex masks on date
' boxes. Parsing always goes through IsitShamsiDate first, and the add-days helpers round-trip a
' string through Date and back. The shared MiladiDate flag chooses which mask pattern the two mask
' functions apply. Option Compare Text makes string comparisons here case-insensitive, which
' matters for the DateType text in GetMountString.
Option Compare Text
Imports System.Globalization
Imports DevExpress.XtraEditors

Namespace LocalSets
Public Class MYDate

    ''' <summary>
    ''' DateString gives SimpleFormat and LongFormat the same padded output.
    ''' </summary>
    Enum DateStringType
        SimpleFormat
        LongFormat
        WeekdayFormat
    End Enum

    Enum DateType
        shamsi
        miladi
    End Enum

    ''' <summary>
    ''' IsitShamsiDate throws this only when called with RaiseError; its message comes from
    ''' resources.
    ''' </summary>
    Public Class NotCorrectDateFormat
        Inherits MyObjects.CustomException
        Public Sub New()
            MyBase.New(My.Resources.IncorectDate)
        End Sub
    End Class

    ''' <summary>
    ''' Process-wide and read on each mask call, so it must be set before boxes are configured;
    ''' boxes already configured keep their old mask.
    ''' </summary>
    Public Shared MiladiDate As Boolean
    ''' <summary>
    ''' Builds a new regex mask from the pattern in settings and, if a box is given, copies it there
    ''' with the mask as display format and no placeholders; the returned object is not the box's
    ''' own mask.
    ''' </summary>
    Public Shared Function DateBoxCustomize(Optional DateBox As TextEdit = Nothing) As DevExpress.XtraEditors.Mask.MaskProperties
        Dim DateMask As New DevExpress.XtraEditors.Mask.MaskProperties()
        DateMask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        If MiladiDate = True Then
            DateMask.EditMask = My.Settings.MiladiDateMask
        Else DateMask.EditMask = My.Settings.ShamsiDateMask
        End If
        If DateBox IsNot Nothing Then
            DateBox.Properties.Mask.EditMask = DateMask.EditMask
            DateBox.Properties.Mask.MaskType = DateMask.MaskType
            DateBox.Properties.Mask.UseMaskAsDisplayFormat = True
            DateBox.Properties.Mask.ShowPlaceHolders = False
        End If
        Return DateMask
    End Function
    ''' <summary>
    ''' Same as DateBoxCustomize except the patterns are fixed in code rather than read from
    ''' settings.
    ''' </summary>
    Public Shared Function DateBoxMaskSetting(Optional DateBox As TextEdit = Nothing) As DevExpress.XtraEditors.Mask.MaskProperties
        Dim DateMask As New DevExpress.XtraEditors.Mask.MaskProperties()
        DateMask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        If MiladiDate = True Then
            ' Both patterns allow day 31 in any month, so month lengths and leap days are left to
            ' IsitShamsiDate; the Shamsi pattern only accepts years 1300 to 1499.
            DateMask.EditMask = "([012][0-9])/(0[1-9]|1[012])/(0[1-9]|[12][0-9]|[3][01])"
        Else DateMask.EditMask = "([1][34][0-9][0-9])/(0[1-9]|1[012])/(0[1-9]|[12][0-9]|[3][01])"
        End If
        If DateBox IsNot Nothing Then
            DateBox.Properties.Mask.EditMask = DateMask.EditMask
            DateBox.Properties.Mask.MaskType = DateMask.MaskType
            DateBox.Properties.Mask.UseMaskAsDisplayFormat = True
            DateBox.Properties.Mask.ShowPlaceHolders = False
        End If
        Return DateMask

    End Function
    ''' <summary>
    ''' Passes the ShamsiToMiladi result through unchanged, so invalid text reaches AddToDate as
    ''' Date.MinValue.
    ''' </summary>
    Public Shared Function CCDate(ByVal DateStr As String) As Date
        CCDate = ShamsiToMiladi(DateStr)
    End Function

    ''' <summary>
    ''' Fields are read by position, so the input must be padded to "yyyy/MM/dd". Invalid input
    ''' returns Nothing, which is Date.MinValue, so callers must test for it.
    ''' </summary>
    Public Shared Function ShamsiToMiladi(ByVal DateStr As String) As Date
        If IsitShamsiDate(DateStr) = False Then
            Return Nothing
        Else
            Dim sYear = CInt(Left(DateStr, 4))
            Dim smonth = CInt(Mid(DateStr, 6, 2))
            Dim sday = CInt(Right(DateStr, 2))
            ' Example: "1402/07/15" gives year 1402, month 7, day 15, and PersianCalendar returns
            ' 2023-10-07 at midnight.
            Dim TDate = (New PersianCalendar).ToDateTime(sYear, smonth, sday, 0, 0, 0, 0)
            Return TDate
        End If
    End Function

    ''' <summary>
    ''' Month and day are zero-padded by hand and the year is not, so 2023-10-07 becomes
    ''' "1402/07/15" and a three-digit year would break the positional reads elsewhere.
    ''' </summary>
    Public Shared Function MiladiToShamsi(ByVal GDate As Date) As String
        Dim Calendar = New PersianCalendar
        Dim sYear As Integer = Calendar.GetYear(GDate)
        Dim smonth As Integer = Calendar.GetMonth(GDate)
        Dim sday As Integer = Calendar.GetDayOfMonth(GDate)
        Return String.Format("{0}/{1}/{2}", sYear, IIf(smonth > 9, smonth, "0" & smonth.ToString), IIf(sday > 9, sday,
                "0" & sday.ToString))
    End Function
    ''' <summary>
    ''' Round-trips through Date so PersianCalendar handles month lengths, e.g. "1402/06/31" plus 1
    ''' gives "1402/07/01".
    ''' </summary>
    Public Shared Function AddDayToShamsi(shamsiDate As String, days As Integer) As String
        Return MiladiToShamsi(ShamsiToMiladi(shamsiDate).AddDays(days))
    End Function
    ''' <summary>
    ''' Counts whole days only, truncating partial days toward zero, and is negative when SecondDate
    ''' is earlier.
    ''' </summary>
    Public Shared Function DifferentDate(ByVal FirstDate As DateTime, ByVal SecondDate As DateTime) As Integer
        DifferentDate = (SecondDate - FirstDate).Days
    End Function

    Public Shared Function AddToDate(ByVal DateStr As String, ByVal Days As Integer) As String
        Dim SDate As Date = CCDate(DateStr)
        Dim RDate As Date = DateAdd(DateInterval.Day, Days, SDate)
        Return DateString(RDate)
    End Function
    ''' <summary>
    ''' Only DateTime values are converted; anything else goes through CStr untouched, so strings
    ''' are not validated.
    ''' </summary>
    Public Shared Function ConvertToDBDate(MyDate As Object) As String
        If TypeOf MyDate Is DateTime Then
            Return DateString(CDate(MyDate))
        Else Return CStr(MyDate)
        End If
    End Function

    Public Shared Function DateString(ByVal DS As DateTime, Optional Type As DateStringType = DateStringType.SimpleFormat) As String
        Select Case Type
            Case DateStringType.LongFormat
                Return MiladiToShamsi(DS)
            Case DateStringType.WeekdayFormat
                Dim _persian As New PersianCalendar
                ' Example for 2023-10-07, a Saturday: the Saturday name, then "15", the seventh
                ' Shamsi month name and "1402"; the day number is not padded here.
                Return $"{GetPersianDayName(DS.DayOfWeek)}, {_persian.GetDayOfMonth(DS)} {GetMountString(MiladiToShamsi(DS), DS, "shamsi")} {_persian.GetYear(DS)}"
            Case Else
                Return MiladiToShamsi(DS)
        End Select
    End Function

    ''' <summary>
    ''' Any DateType text other than "shamsi" picks the Gregorian branch; the Shamsi branch reads
    ''' the month from characters 6 and 7 of ShamsiDT, so it needs the padded string.
    ''' </summary>
    Public Shared Function GetMountString(ShamsiDT As String, MiladiDT As DateTime, DateType As String) As String
        If DateType = "shamsi" Then
            ' "1402/07/15" becomes "1402/07", then "07".
            Dim X As String = Right(Left(ShamsiDT, 7), 2)
                Select Case X
                    Case "01"
                        Return My.Resources.PersianMount1
                    Case "02"
                        Return My.Resources.PersianMount2
                    Case "03"
                        Return My.Resources.PersianMount3
                    Case "04"
                        Return My.Resources.PersianMount4
                    Case "05"
                        Return My.Resources.PersianMount5
                    Case "06"
                        Return My.Resources.PersianMount6
                    Case "07"
                        Return My.Resources.PersianMount7
                    Case "08"
                        Return My.Resources.PersianMount8
                    Case "09"
                        Return My.Resources.PersianMount9
                    Case "10"
                        Return My.Resources.PersianMount10
                    Case "11"
                        Return My.Resources.PersianMount11
                    Case "12"
                        Return My.Resources.PersianMount12
                End Select
            Else
                Select Case MiladiDT.Month
                Case 1
                    Return My.Resources.MildiMount1
                Case 2
                    Return My.Resources.MildiMount2
                Case 3
                    Return My.Resources.MildiMount3
                Case 4
                    Return My.Resources.MildiMount4
                Case 5
                    Return My.Resources.MildiMount5
                Case 6
                    Return My.Resources.MildiMount6
                Case 7
                    Return My.Resources.MildiMount7
                Case 8
                    Return My.Resources.MildiMount8
                Case 9
                    Return My.Resources.MildiMount9
                Case 10
                    Return My.Resources.MildiMount10
                Case 11
                    Return My.Resources.MildiMount11
                Case 12
                    Return My.Resources.MildiMount12
            End Select
            End If

        ' Reached only when the sliced text is not "01" to "12", such as when ShamsiDT is not in
        ' the padded form.
        Return ""
    End Function

    Public Shared Function GetPersianDayName(dayOfWeek As DayOfWeek) As String
        Select Case dayOfWeek
            Case DayOfWeek.Saturday
                Return "شنبه"
            Case DayOfWeek.Sunday
                Return "یکشنبه"
            Case DayOfWeek.Monday
                Return "دوشنبه"
            Case DayOfWeek.Tuesday
                Return "سه‌شنبه"
            Case DayOfWeek.Wednesday
                Return "چهارشنبه"
            Case DayOfWeek.Thursday
                Return "پنج‌شنبه"
            Case DayOfWeek.Friday
                Return "جمعه"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Computes a Shamsi date by day arithmetic instead of PersianCalendar and returns a two-digit
    ''' year. With On Error Resume Next a failing statement is skipped and the result is built from
    ''' whatever values remain; Err.Clear resets the error state before returning.
    ''' </summary>
    Public Shared Function OldShamsiDate(ByVal DS As DateTime) As String
        On Error Resume Next

        Dim sYear As Integer = Year(DS)
        Dim sMonth As Integer = Month(DS)
        Dim sDay As Integer = DateAndTime.Day(DS)
        Dim sYear01 As Integer
        ' Rebuilding from parts drops the time of day, so DateDiff counts whole days; the CDate
        ' parse follows the current culture.
        Dim MDate As Date = CDate(Format(sYear, "0000") & "/" & Format(sMonth, "00") & "/" & Format(sDay, "00"))
        Dim ShamsiYearFirst As Date = CDate(Trim(Str(sYear)) & "/01/01")
        ' Zero-based day of the Gregorian year: January 1 gives 0.
        sDay = DateDiff(DateInterval.Day, ShamsiYearFirst, MDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        sYear = sYear - 1900
        Dim NoruziDay As Integer = 287
        Dim years As Byte
        If (sYear - 1) Mod 4 = 0 Then years = 1
        sDay = sDay + NoruziDay + years
        sYear01 = sYear - 22
        sDay = sDay - 1
        ' Past 365 days the count wraps into the next Shamsi year and the extra day is removed
        ' again.
        If sDay > 365 Then
            sDay = sDay - 365 - years
            sYear01 = sYear01 + 1
        End If
        ' Days 0 to 185 fill the first six 31-day months; later days use 30-day months. Example:
        ' 200 becomes 14, month 7, day 14, and then "07/15" after the final +1.
        If sDay >= 186 Then
            sMonth = 6
            sDay = sDay - 186
            sMonth = sMonth + Int(sDay / 30) + 1
            sDay = sDay Mod 30
        Else
            ' Example: 40 gives month 2 and day 9, shown as day 10 after the +1.
            sMonth = Int(sDay / 31) + 1
            sDay = sDay Mod 31
        End If
        sDay = sDay + 1
        OldShamsiDate = Format(sYear01, "00") & "/" & Format(sMonth, "00") & "/" & Format(sDay, "00")
        Err.Clear()
    End Function

    ''' <summary>
    ''' Val reads leading digits and ignores trailing junk, so this check is looser than the CInt
    ''' parsing in ShamsiToMiladi. Day 30 of month 12 passes only in a leap year. With RaiseError,
    ''' NotCorrectDateFormat is thrown instead of returning False.
    ''' </summary>
    Public Shared Function IsitShamsiDate(ByVal DS As String, Optional ByVal RaiseError As Boolean = False) As Boolean
        Try

            Dim sMonth As Integer = Val(Mid(DS, 6, 2))
            Dim sYear As Integer = Val(Left(DS, 4))
            Dim sDay As Integer = Val(Right(DS, 2))
            DS = Format(sYear, "0000") & "/" & Format(sMonth, "00") & "/" & Format(sDay, "00")
            ' Each failed check throws so the one Catch decides between False and
            ' NotCorrectDateFormat; any other exception raised in the Try lands there as well.
            If sDay <= 0 Or sDay > 31 Then Throw New Exception
            If sYear <= 60 Then Throw New Exception
            If sMonth <= 0 Or sMonth > 12 Then Throw New Exception
            ' Months 7 to 12 allow at most 30 days; months 1 to 6 allow 31.
            If sMonth > 6 And sDay > 30 Then Throw New Exception
            If sMonth = 12 AndAlso sDay = 30 AndAlso Not (New PersianCalendar).IsLeapYear(sYear) Then Throw New Exception
            Return True
        Catch ex As Exception
            If RaiseError = True Then Throw New NotCorrectDateFormat Else Return False
        End Try
    End Function
End Class
End Namespace
