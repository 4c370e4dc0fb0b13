Public Class DateTests

    <Fact>
    Public Sub MonthBoundsAndQuarterEnd()
        Assert.Equal(New Date(2024, 2, 1), FunctionsEx.GetFirstDayOfMonth(New Date(2024, 2, 17)))
        Assert.Equal(New Date(2024, 2, 29), FunctionsEx.GetLastDayOfMonth(New Date(2024, 2, 17)))
        ' Month 13 rolls into the next year.
        Assert.Equal(New Date(2024, 12, 31), FunctionsEx.GetLastDayOfMonth(New Date(2024, 12, 5)))
        Dim f As New FunctionsEx
        Assert.Equal(New Date(2024, 6, 30), f.GetLastDayOfQuarter(New Date(2024, 5, 3)))
        Assert.Equal(New Date(2024, 12, 31), f.GetLastDayOfQuarter(New Date(2024, 12, 31)))
        Assert.True(f.IsLastMonthOfQuarter(New Date(2024, 9, 1)))
        Assert.False(f.IsLastMonthOfQuarter(New Date(2024, 8, 31)))
    End Sub

    <Fact>
    Public Sub TimeBetweenBoundsAndEndOfDayWindow()
        Dim d As New Date(2024, 3, 1)
        ' Both bounds inclusive; with the date the next day is outside.
        Assert.True(FunctionsEx.IsTimeBetween(d.AddHours(11), d.AddHours(14), d.AddHours(14)))
        Assert.False(FunctionsEx.IsTimeBetween(d.AddHours(11), d.AddHours(14), d.AddDays(1).AddHours(12)))
        Assert.True(FunctionsEx.IsTimeBetween(d.AddHours(11), d.AddHours(14), d.AddDays(1).AddHours(12), True))
        ' An end of 00:00 is the end of the day; any other window over midnight matches nothing.
        Assert.True(FunctionsEx.IsTimeBetween(d.AddHours(22), d, d.AddHours(23.5), True))
        Assert.False(FunctionsEx.IsTimeBetween(d.AddHours(22), d, d.AddHours(21), True))
        Assert.False(FunctionsEx.IsTimeBetween(d.AddHours(22), d.AddHours(2), d.AddHours(23.5), True))
    End Sub

End Class
