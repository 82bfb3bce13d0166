Imports Shinsa10CalcLib
Imports Shinsa10ChouhyouLib

Public Class StringRulesTests

    <Fact>
    Public Sub ZeroUme_PadsWorkTypeCodes()
        Assert.Equal("010", StringTools.ZeroUme(10, 3))
    End Sub

End Class
