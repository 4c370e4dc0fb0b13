Public Class DateTests

    <Fact>
    Public Sub MonthBoundsAndQuarterEnd()
        Assert.Equal(New Date(2024, 2, 1), FunctionsEx.GetFirstDayOfMonth(New Date(2024, 2, 17)))
        Assert.Equal(New Date(2024, 2, 29), FunctionsEx.GetLastDayOfMonth(New Date(2024, 2, 17)))
        Assert.Equal(New Date(2024, 6, 30), New FunctionsEx().GetLastDayOfQuarter(New Date(2024, 5, 3)))
    End Sub

End Class
