Imports PelvaVel.LocalSets
Imports DevExpress.XtraEditors

Public Class MYDateTests
    <Fact>
    Sub ShamsiAndMiladiConvertBothWays()
        ' The first Shamsi day of 1400 maps to 21 March 2021, and CCDate gives the same kind of
        ' Date result as ShamsiToMiladi for a Shamsi string.
        Assert.Equal(New Date(2021, 3, 21), MYDate.ShamsiToMiladi("1400/01/01"))
        Assert.Equal(New Date(2018, 4, 18), MYDate.CCDate("1397/01/29"))
        Assert.Equal("1400/01/01", MYDate.MiladiToShamsi(New Date(2021, 3, 21)))
        Assert.Equal("1397/01/29", MYDate.MiladiToShamsi(New Date(2018, 4, 18)))
        ' Month 13 does not exist, so the conversion returns Date.MinValue rather than throwing,
        ' and callers have to test for that value.
        Assert.Equal(Date.MinValue, MYDate.ShamsiToMiladi("1400/13/01"))
    End Sub

    <Fact>
    Sub AddsDaysAcrossTheYearEnd()
        ' Adding one day to 1400/12/29 lands on 1401/01/01, so month 12 of 1400 ends on day 29.
        ' Going back from 1400/01/01 gives 1399/12/30, so in 1399 month 12 has 30 days.
        Assert.Equal("1401/01/01", MYDate.AddDayToShamsi("1400/12/29", 1))
        Assert.Equal("1399/12/30", MYDate.AddToDate("1400/01/01", -1))
    End Sub

    <Fact>
    Sub DifferentDateCountsWholeDaysWithSign()
        ' The 23:00 time on the 24th is dropped, so 21 to 24 March counts as 3 whole days and not
        ' 4. The sign follows the argument order: second minus first.
        Assert.Equal(3, MYDate.DifferentDate(New Date(2021, 3, 21), New Date(2021, 3, 24, 23, 0, 0)))
        Assert.Equal(-1, MYDate.DifferentDate(New Date(2021, 3, 21), New Date(2021, 3, 20)))
    End Sub

    <Fact>
    Sub ConvertToDBDateAndDateStringFormats()
        Dim D As New Date(2021, 3, 21)
        Assert.Equal("1400/01/01", MYDate.ConvertToDBDate(D))
        ' A string that is not a date comes back unchanged instead of failing.
        Assert.Equal("abc", MYDate.ConvertToDBDate("abc"))
        Assert.Equal("1400/01/01", MYDate.DateString(D))
        Assert.Equal("1400/01/01", MYDate.DateString(D, MYDate.DateStringType.LongFormat))
        ' The weekday format puts the Persian weekday name first, then the day without its leading
        ' zero, the month name and the year.
        Assert.Equal("یکشنبه, 1 فروردین 1400", MYDate.DateString(D, MYDate.DateStringType.WeekdayFormat))
    End Sub

    <Fact>
    Sub MonthAndDayNames()
        ' The calendar argument is matched regardless of case. In Shamsi mode the month comes from
        ' the string and the Date is ignored; in Miladi mode the month comes from the Date.
        Assert.Equal("اسفند", MYDate.GetMountString("1400/12/01", Date.Today, "SHAMSI"))
        Assert.Equal("مه", MYDate.GetMountString("1400/12/01", New Date(2021, 5, 1), "miladi"))
        ' An impossible month gives an empty string, not an exception.
        Assert.Equal("", MYDate.GetMountString("1400/13/01", Date.Today, "shamsi"))
        Assert.Equal("جمعه", MYDate.GetPersianDayName(DayOfWeek.Friday))
        Assert.Equal("شنبه", MYDate.GetPersianDayName(DayOfWeek.Saturday))
    End Sub

    <Fact>
    Sub OldShamsiDateByArithmetic()
        ' OldShamsiDate yields a two-digit year: 1 June 1990 becomes 69/03/11.
        Assert.Equal("69/03/11", MYDate.OldShamsiDate(New Date(1990, 6, 1)))
    End Sub

    <Fact>
    Sub IsitShamsiDateChecksTheParts()
        ' Months 1 to 6 allow day 31 and month 7 does not. Day 30 of month 12 passes for 1399, a
        ' month 00 fails and a year 0050 fails.
        Assert.True(MYDate.IsitShamsiDate("1400/06/31"))
        Assert.True(MYDate.IsitShamsiDate("1399/12/30"))
        Assert.False(MYDate.IsitShamsiDate("1400/07/31"))
        Assert.False(MYDate.IsitShamsiDate("1400/00/10"))
        Assert.False(MYDate.IsitShamsiDate("0050/01/10"))
        ' With the second argument True, an invalid date throws NotCorrectDateFormat carrying the
        ' IncorectDate resource text instead of returning False.
        Dim Ex = Assert.Throws(Of MYDate.NotCorrectDateFormat)(Function() MYDate.IsitShamsiDate("1400/01/32", True))
        Assert.Equal(PelvaVel.My.Resources.IncorectDate, Ex.Message)
    End Sub

    <Fact>
    Sub DateMasksFollowTheCalendar()
        ' MiladiDate is shared state read by the mask methods, so Finally resets it to False to
        ' leave the Shamsi default for other tests.
        Try
            For Each Miladi In {False, True}
                MYDate.MiladiDate = Miladi
                Dim Box As New TextEdit
                ' DateBoxCustomize both applies the mask to the box and returns it. The
                ' parameterless DateBoxMaskSetting must build the same mask, and the overload
                ' taking a box must apply it.
                Dim Mask = MYDate.DateBoxCustomize(Box)
                Assert.Equal(MYDate.DateBoxMaskSetting().EditMask, Mask.EditMask)
                Assert.Equal(Mask.EditMask, Box.Properties.Mask.EditMask)
                Assert.Equal(DevExpress.XtraEditors.Mask.MaskType.RegEx, Box.Properties.Mask.MaskType)
                Assert.False(Box.Properties.Mask.ShowPlaceHolders)
                Dim Other As New TextEdit
                MYDate.DateBoxMaskSetting(Other)
                Assert.Equal(Mask.EditMask, Other.Properties.Mask.EditMask)
                ' The mask is tried as an anchored whole-string regex. The Miladi mask accepts a
                ' form with two-digit parts only, and the Shamsi mask accepts a four-digit leading
                ' year.
                Assert.Equal(Miladi, Text.RegularExpressions.Regex.IsMatch("21/03/05", "^" & Mask.EditMask & "$"))
                Assert.Equal(Not Miladi, Text.RegularExpressions.Regex.IsMatch("1400/03/05", "^" & Mask.EditMask & "$"))
            Next
        Finally
            MYDate.MiladiDate = False
        End Try
    End Sub
End Class
