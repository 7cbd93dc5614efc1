' The date and time rules every job rests on (Module1): the screens show dd/MM/yyyy and hh:mm,
' the data holds yyyyMMdd and hhmm.
Public Class DateRulesTests

    <Fact>
    Public Sub DatesAndTimesGoBothWays()
        Assert.Equal("20261231", Module1.Insert_Date("31/12/2026"))
        Assert.Equal("05/01/2027", Module1.Select_Date("20270105"))
        Assert.Equal("0930", Module1.Insert_time("09:30"))
        Assert.Equal("17:05", Module1.select_time("1705"))
    End Sub

    <Fact>
    Public Sub DemoExpiryIsThirtyDaysAcrossAMonthEnd()
        Module1.soft_instdate = "20270115"
        Module1.exp_date_calculate()
        Assert.Equal("20270214", Module1.soft_expdate)
        Module1.soft_instdate = "20261215"
        Module1.exp_date_calculate()
        Assert.Equal("20270114", Module1.soft_expdate)
    End Sub

End Class
