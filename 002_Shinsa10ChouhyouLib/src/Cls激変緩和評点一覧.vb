''' <summary>
''' Groups a row-count constant with three value types: StruPrintData, which holds PVal values and
''' arrays of PMeisai, and PVal and PMeisai themselves, each a set of String fields. No methods or
''' shared state are declared.
''' </summary>
Public Class Cls激変緩和評点一覧

    ''' <summary>
    ''' Hyou4Rows has no As clause, so it takes Integer from its literal. ReDim a(Hyou4Rows - 1)
    ''' gives 31 elements, and ReDim a(Hyou4Rows) gives 32, because VB upper bounds are inclusive.
    ''' </summary>
    Public Const Hyou4Rows = 31

    Public Structure StruPrintData
        Dim TextDate As String
        Dim HyouLeftKyokabangou As String
        Dim HyouLeftKigyoumei As String
        Dim HyouLeftKessanki As String

        Dim Hyou1NenkanHeukinKankoudaka As PVal
        Dim Hyou1JikoShihongaku As PVal
        Dim Hyou2JikoShihongakuTensuu As PVal
        Dim Hyou2RiekigakuTensuu As PVal
        Dim Hyou2X2 As PVal
        Dim Hyou2Y As PVal
        Dim Hyou3HyoutenY As String

        ''' <summary>
        ''' These six arrays have no bounds, so they are Nothing in a new StruPrintData until they
        ''' are sized. Copying the structure shares them between both copies.
        ''' </summary>
        Dim Hyou4Code() As String
        Dim Hyou4Shurui() As String
        Dim Hyou4P1() As PMeisai
        Dim Hyou4P2() As PMeisai
        Dim Hyou4P3() As PMeisai
        Dim Hyou4P4() As PMeisai


        Dim TextAppName As String

    End Structure

    Public Structure PMeisai
        Dim P1 As String
        Dim X1 As String
        Dim Z As String
        Dim Z1 As String
        Dim Z2 As String
    End Structure

    Public Structure PVal
        Dim P1 As String
        Dim P2 As String
        Dim P3 As String
        Dim P4 As String
    End Structure

End Class
