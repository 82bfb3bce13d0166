' Shared helpers for the ChouhyouPrintOut report class turn numbers, flags and codes into
' printable text, look up names in master tables, build date strings that keep a fixed layout when
' parts are blank, and collect wrapped comment lines. Each master-table lookup creates its own
' table object, catches any exception and returns "" or False. The comment helpers share
' IntCommentText, strCommentText and IntCommentKeta. Call Clearコメント first, then Setコメント桁数, then
' Addコメント as many times as needed, and Getコメント last. Get分析機関Data stores its result in the class
' field DbTable分析機関 rather than returning it.
Imports System.Data.SqlServerCe
Imports Shinsa16CalcLib

Partial Public Class ChouhyouPrintOut

    ''' <summary>
    ''' Formats with "####0", so no digit grouping is added: 12345 gives "12345" and -5 gives "-5".
    ''' Zero gives "0", or "" when zeroview is False.
    ''' </summary>
    Private Function NoKanmaNum(ByVal NumberData As Integer, _
                           Optional ByVal zeroview As Boolean = True) As String
        NoKanmaNum = ""
        If NumberData <> 0 Then
            NoKanmaNum = Format(NumberData, "####0")
        Else
            If zeroview = True Then
                NoKanmaNum = "0"
            End If
        End If
    End Function

    ''' <summary>
    ''' Same rules as the Integer version, for Long values.
    ''' </summary>
    Private Function NoKanmaNum(ByVal NumberData As Long, _
                           Optional ByVal zeroview As Boolean = True) As String
        NoKanmaNum = ""
        If NumberData <> 0 Then
            NoKanmaNum = Format(NumberData, "####0")
        Else
            If zeroview = True Then
                NoKanmaNum = "0"
            End If
        End If
    End Function

    ''' <summary>
    ''' Looks only at cc.bsVal(UmuVal, 0). A value of 1 gives "有". A value of 3 gives "除外", or
    ''' "適用除外" when JyogaiMojiFull is set. Any other value keeps "無".
    ''' </summary>
    Private Function UmuToText(ByVal UmuVal As Integer, Optional ByVal JyogaiMojiFull As Boolean = False) As String
        UmuToText = "無"
        Try
            If cc.bsVal(UmuVal, 0) = 1 Then
                UmuToText = "有"
            End If
            If cc.bsVal(UmuVal, 0) = 3 Then
                If JyogaiMojiFull Then
                    UmuToText = "適用除外"
                Else
                    UmuToText = "除外"
                End If
            End If

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Passes the text through unchanged, except that "適用除外" is shortened to "除外", matching the
    ''' default short form of the Integer version.
    ''' </summary>
    Private Function UmuToText(ByVal strUmuVal As String) As String
        UmuToText = "無"
        Try
            If strUmuVal = "適用除外" Then
                UmuToText = "除外"
            Else
                UmuToText = strUmuVal
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' True gives "有" and False gives "無".
    ''' </summary>
    Private Function UmuToText(ByVal boolUmuVal As Boolean) As String
        UmuToText = "無"
        Try
            If boolUmuVal = True Then
                UmuToText = "有"
            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Sets the word first and, when NumReturn is set, replaces it with a code. True gives "1" and
    ''' False gives "2". The second check cannot fire after the first, because "1" never equals
    ''' "非該当".
    ''' </summary>
    Private Function GaitoToText(ByVal boolGaitoVal As Boolean, Optional ByVal NumReturn As Boolean = False) As String
        GaitoToText = "非該当"
        Try
            If boolGaitoVal = True Then
                GaitoToText = "該当"
            End If
            If NumReturn = True Then
                If GaitoToText = "該当" Then
                    GaitoToText = "1"
                End If
                If GaitoToText = "非該当" Then
                    GaitoToText = "2"
                End If
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Drops a hyphen only when it is the very first or last character and keeps every other
    ''' character. For example, "-03-1234-" gives "03-1234". Input that is empty or made only of
    ''' hyphens returns "", and Nothing also returns "" because the exception from .Length is
    ''' caught.
    ''' </summary>
    Private Function ConvHaifunNumber(ByVal strText As String) As String
        Dim w As String
        Dim i As Integer
        ConvHaifunNumber = ""
        Try
            If strText.Length > 0 Then
                w = strText.Replace("-", "")
                If w.Length > 0 Then
                    For i = 1 To strText.Length
                        If Mid(strText, i, 1) = "-" Then
                            If i > 1 And i < strText.Length Then
                                ConvHaifunNumber = ConvHaifunNumber & Mid(strText, i, 1)
                            End If
                        Else
                            ConvHaifunNumber = ConvHaifunNumber & Mid(strText, i, 1)
                        End If
                    Next
                End If
            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Maps each listed code to a 0-based row, in ascending code order from 0 to 33. For example,
    ''' 51 gives 6 and 980 gives 32. A code that is not listed also returns 0, the same row as code
    ''' 10.
    ''' </summary>
    Private Function KousyuCodoToRowNum(ByVal KousyuCode As Integer) As Integer
        KousyuCodoToRowNum = 0
        Select Case KousyuCode
            Case 10
                KousyuCodoToRowNum = 0
            Case 11
                KousyuCodoToRowNum = 1
            Case 20
                KousyuCodoToRowNum = 2
            Case 30
                KousyuCodoToRowNum = 3
            Case 40
                KousyuCodoToRowNum = 4
            Case 50
                KousyuCodoToRowNum = 5
            Case 51
                KousyuCodoToRowNum = 6
            Case 60
                KousyuCodoToRowNum = 7
            Case 70
                KousyuCodoToRowNum = 8
            Case 80
                KousyuCodoToRowNum = 9
            Case 90
                KousyuCodoToRowNum = 10
            Case 100
                KousyuCodoToRowNum = 11
            Case 110
                KousyuCodoToRowNum = 12
            Case 111
                KousyuCodoToRowNum = 13
            Case 120
                KousyuCodoToRowNum = 14
            Case 130
                KousyuCodoToRowNum = 15
            Case 140
                KousyuCodoToRowNum = 16
            Case 150
                KousyuCodoToRowNum = 17
            Case 160
                KousyuCodoToRowNum = 18
            Case 170
                KousyuCodoToRowNum = 19
            Case 180
                KousyuCodoToRowNum = 20
            Case 190
                KousyuCodoToRowNum = 21
            Case 200
                KousyuCodoToRowNum = 22
            Case 210
                KousyuCodoToRowNum = 23
            Case 220
                KousyuCodoToRowNum = 24
            Case 230
                KousyuCodoToRowNum = 25
            Case 240
                KousyuCodoToRowNum = 26
            Case 250
                KousyuCodoToRowNum = 27
            Case 260
                KousyuCodoToRowNum = 28
            Case 270
                KousyuCodoToRowNum = 29
            Case 280
                KousyuCodoToRowNum = 30
            Case 290
                KousyuCodoToRowNum = 31
            Case 980
                KousyuCodoToRowNum = 32
            Case 990
                KousyuCodoToRowNum = 33
        End Select

    End Function
    ''' <summary>
    ''' Builds intSize full-width "＝" characters, and zero or a negative size gives "". Unlike most
    ''' helpers here, it rethrows exceptions.
    ''' </summary>
    Private Function Set消線(ByVal intSize As Integer) As String
        Set消線 = ""
        Try
            Dim i As Integer
            For i = 1 To intSize
                Set消線 = Set消線 & "＝"
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Judging by the label text, iKeisankijun 1 or 2 picks two- or three-year averaging of 完工高,
    ''' and iJikoShihon 1 or 2 picks single-year or two-year 自己資本額, giving P1 to P4. For example,
    ''' (2, 1) gives P2. Any other combination gives "".
    ''' </summary>
    Private Function Get激変区分表記(ByVal iKeisankijun As Integer, ByVal iJikoShihon As Integer) As String

        Get激変区分表記 = ""

        Select Case iKeisankijun
            Case 1
                Select Case iJikoShihon
                    Case 1
                        Get激変区分表記 = "激変区分=P1（完工高=2年平均、自己資本額=単年）"
                    Case 2
                        Get激変区分表記 = "激変区分=P3（完工高=2年平均、自己資本額=2年平均）"
                End Select
            Case 2
                Select Case iJikoShihon
                    Case 1
                        Get激変区分表記 = "激変区分=P2（完工高=3年平均、自己資本額=単年）"
                    Case 2
                        Get激変区分表記 = "激変区分=P4（完工高=3年平均、自己資本額=2年平均）"
                End Select
        End Select

    End Function
    ''' <summary>
    ''' Same combination rules as Get激変区分表記, returning only the short full-width label.
    ''' </summary>
    Private Function Get激変区分簡易表記(ByVal iKeisankijun As Integer, ByVal iJikoShihon As Integer) As String

        Get激変区分簡易表記 = ""

        Select Case iKeisankijun
            Case 1
                Select Case iJikoShihon
                    Case 1
                        Get激変区分簡易表記 = "激変区分＝Ｐ１"
                    Case 2
                        Get激変区分簡易表記 = "激変区分＝Ｐ３"
                End Select
            Case 2
                Select Case iJikoShihon
                    Case 1
                        Get激変区分簡易表記 = "激変区分＝Ｐ２"
                    Case 2
                        Get激変区分簡易表記 = "激変区分＝Ｐ４"
                End Select
        End Select

    End Function
    ''' <summary>
    ''' Takes the number from 1 to 4 as produced by Get激変区分値, so (1, 2) becomes 3 there and "Ｐ３"
    ''' here. Other values give "".
    ''' </summary>
    Private Function Get激変区分簡易表記(ByVal iGekihen As Integer) As String

        Get激変区分簡易表記 = ""

        Select Case iGekihen
            Case 1
                Get激変区分簡易表記 = "激変区分＝Ｐ１"
            Case 2
                Get激変区分簡易表記 = "激変区分＝Ｐ２"
            Case 3
                Get激変区分簡易表記 = "激変区分＝Ｐ３"
            Case 4
                Get激変区分簡易表記 = "激変区分＝Ｐ４"
        End Select

    End Function
    ''' <summary>
    ''' Gives the numeric form of the same mapping: (1,1)=1, (2,1)=2, (1,2)=3, (2,2)=4. Any other
    ''' combination gives 0.
    ''' </summary>
    Private Function Get激変区分値(ByVal iKeisankijun As Integer, ByVal iJikoShihon As Integer, ByVal intP As Integer) As Integer

        Get激変区分値 = 0

        Select Case iKeisankijun
            Case 1
                Select Case iJikoShihon
                    Case 1
                        Get激変区分値 = 1
                    Case 2
                        Get激変区分値 = 3
                End Select
            Case 2
                Select Case iJikoShihon
                    Case 1
                        Get激変区分値 = 2
                    Case 2
                        Get激変区分値 = 4
                End Select
        End Select

    End Function

    ''' <summary>
    ''' A code shorter than five characters gets a single leading "0" before the lookup, so "1234"
    ''' becomes "01234". Any exception leaves "".
    ''' </summary>
    Private Function Get都道府県名称(ByVal strCityCode As String) As String

        Dim dbChiiki As DbTableChiikiMaster
        Get都道府県名称 = ""
        dbChiiki = New DbTableChiikiMaster
        Try
            If strCityCode.Length < 5 Then
                strCityCode = "0" & strCityCode
            End If
            Get都道府県名称 = dbChiiki.Get名称In都道府県(strCityCode)

        Catch ex As Exception

        Finally
            dbChiiki = Nothing
        End Try

    End Function

    ''' <summary>
    ''' On a hit, copies the record into the DbTable分析機関 field and returns True. On a miss or an
    ''' exception, the field is left as it was and the result is False.
    ''' </summary>
    Private Function Get分析機関Data(ByVal strCode As String) As Boolean

        Dim db分析機関 As DbTableBunsekiKikanMaster
        Get分析機関Data = False
        db分析機関 = New DbTableBunsekiKikanMaster
        Try
            If db分析機関.GetData(strCode) = True Then
                DbTable分析機関 = db分析機関.DataBunsekiKikanMasterData
                Get分析機関Data = True
            End If
        Catch ex As Exception

        Finally
            db分析機関 = Nothing
        End Try

    End Function
    Private Function Get大臣知事名称(ByVal strDaijinChijiCode As String) As String

        Dim db大臣知事機関 As DbTableDaijinChijiMaster
        Get大臣知事名称 = ""
        db大臣知事機関 = New DbTableDaijinChijiMaster
        Try
            If strDaijinChijiCode.Length = 1 Then
                strDaijinChijiCode = "0" & strDaijinChijiCode
            End If
            If db大臣知事機関.GetData(strDaijinChijiCode) = True Then
                Get大臣知事名称 = db大臣知事機関.DataDaijinChijiMasterData.TodofukenName
            End If
        Catch ex As Exception

        Finally
            db大臣知事機関 = Nothing
        End Try

    End Function

    ''' <summary>
    ''' The "00#" format builds a three-digit key, so 5 becomes "005" and 50 becomes "050".
    ''' </summary>
    Private Function Get工種名(ByVal intKoshuCode As Integer) As String

        Dim dbKoushuMst As DbTableKoshuMaster
        Get工種名 = ""
        dbKoushuMst = New DbTableKoshuMaster
        Try
            Get工種名 = dbKoushuMst.GetDataGyoushuName(Format(intKoshuCode, "00#"))

        Catch ex As Exception

        Finally
            dbKoushuMst = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Uses the same three-digit key as Get工種名, but reads from GetDataGyoushuNameS.
    ''' </summary>
    Private Function Get工種名S(ByVal intKoshuCode As Integer) As String

        Dim dbKoushuMst As DbTableKoshuMaster
        Get工種名S = ""
        dbKoushuMst = New DbTableKoshuMaster
        Try
            Get工種名S = dbKoushuMst.GetDataGyoushuNameS(Format(intKoshuCode, "00#"))

        Catch ex As Exception

        Finally
            dbKoushuMst = Nothing
        End Try

    End Function

    ''' <summary>
    ''' The "0#" format gives at least two digits, so 5 becomes "05", while 110 stays "110".
    ''' </summary>
    Private Function Get工種名2桁から(ByVal intKoshuCode As Integer) As String

        Dim dbKoushuMst As DbTableKoshuMaster
        Get工種名2桁から = ""
        dbKoushuMst = New DbTableKoshuMaster
        Try
            Get工種名2桁から = dbKoushuMst.GetDataKoushuNameS(Format(intKoshuCode, "0#"))

        Catch ex As Exception

        Finally
            dbKoushuMst = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Codes 1 to 3 map to names, and any other code, including 0, gives "無".
    ''' </summary>
    Private Function Get監査の受審状況名称(ByVal intCode As Integer) As String

        Get監査の受審状況名称 = ""
        Try
            Select Case intCode
                Case 1
                    Get監査の受審状況名称 = "会計監査人"
                Case 2
                    Get監査の受審状況名称 = "会計参与"
                Case 3
                    Get監査の受審状況名称 = "自主監査"
                Case Else
                    Get監査の受審状況名称 = "無"
            End Select

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' After a successful lookup, "整備局長" in KyokuName is rewritten as "地方整備局長". A code that is not
    ''' found gives "".
    ''' </summary>
    Private Function Get地方整備局名称(ByVal stChiikiCode As String) As String

        Dim db地方整備局 As DbTableChihouSeibikyokuMaster
        Get地方整備局名称 = ""
        db地方整備局 = New DbTableChihouSeibikyokuMaster
        Try
            If db地方整備局.GetData(stChiikiCode) = True Then
                Get地方整備局名称 = db地方整備局.DataChihouSeibikyokuMasterData.KyokuName
                Get地方整備局名称 = Get地方整備局名称.Replace("整備局長", "地方整備局長")
            End If
        Catch ex As Exception

        Finally
            db地方整備局 = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Only 1 and 2 have names, and anything else gives "".
    ''' </summary>
    Private Function Get元請下請名称(ByVal intCode As Integer) As String

        Get元請下請名称 = ""
        Try
            Select Case intCode
                Case 1
                    Get元請下請名称 = "元請"
                Case 2
                    Get元請下請名称 = "下請"

            End Select

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Fills the template from the parts of cc.bsWAREKI(DateVal). Each part whose cc.bsVal text is
    ''' empty becomes spaces of the placeholder's width (six for the year, two for month and day),
    ''' so printed columns stay aligned. DayBlank forces the day to blanks even when one exists.
    ''' </summary>
    Private Function Set年月日空対応(ByVal DateVal As Date, Optional ByVal DayBlank As Boolean = False) As String

        Set年月日空対応 = ""
        Try
            Dim w As BsCommon.WAREKI = New BsCommon.WAREKI
            Dim str1 As String
            w = cc.bsWAREKI(DateVal)
            str1 = "YYYYYY年MM月DD日"
            If cc.bsVal(w.WarekiNen, "").Length > 0 Then
                str1 = str1.Replace("YYYYYY", w.WarekiNen)
            Else
                str1 = str1.Replace("YYYYYY", "      ")
            End If
            If cc.bsVal(w.str月, "").Length > 0 Then
                str1 = str1.Replace("MM", w.str月)
            Else
                str1 = str1.Replace("MM", "  ")
            End If
            If DayBlank Then
                str1 = str1.Replace("DD", "  ")
            Else
                If cc.bsVal(w.str日, "").Length > 0 Then
                    str1 = str1.Replace("DD", w.str日)
                Else
                    str1 = str1.Replace("DD", "  ")
                End If
            End If
            Set年月日空対応 = str1
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Same template and blanking rules as the Date version, but with the year, month and day
    ''' supplied as separate strings.
    ''' </summary>
    Private Function Set年月日空対応(ByVal strYear As String, ByVal strMonth As String, ByVal strDay As String) As String

        Set年月日空対応 = ""
        Try
            Dim str1 As String
            str1 = "YYYYYY年MM月DD日"
            If cc.bsVal(strYear, "").Length > 0 Then
                str1 = str1.Replace("YYYYYY", strYear)
            Else
                str1 = str1.Replace("YYYYYY", "      ")
            End If
            If cc.bsVal(strMonth, "").Length > 0 Then
                str1 = str1.Replace("MM", strMonth)
            Else
                str1 = str1.Replace("MM", "  ")
            End If
            If cc.bsVal(strDay, "").Length > 0 Then
                str1 = str1.Replace("DD", strDay)
            Else
                str1 = str1.Replace("DD", "  ")
            End If
            Set年月日空対応 = str1
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Same as the Date version, except that an empty year becomes "令和  ", so the era label still
    ''' prints with a blank number. The day cannot be forced blank here.
    ''' </summary>
    Private Function Set年月日空対応平成付(ByVal DateVal As Date) As String

        Set年月日空対応平成付 = ""
        Try
            Dim w As BsCommon.WAREKI = New BsCommon.WAREKI
            Dim str1 As String
            w = cc.bsWAREKI(DateVal)
            str1 = "YYYYYY年MM月DD日"
            If cc.bsVal(w.WarekiNen, "").Length > 0 Then
                str1 = str1.Replace("YYYYYY", w.WarekiNen)
            Else
                str1 = str1.Replace("YYYYYY", "令和  ")
            End If
            If cc.bsVal(w.str月, "").Length > 0 Then
                str1 = str1.Replace("MM", w.str月)
            Else
                str1 = str1.Replace("MM", "  ")
            End If
            If cc.bsVal(w.str日, "").Length > 0 Then
                str1 = str1.Replace("DD", w.str日)
            Else
                str1 = str1.Replace("DD", "  ")
            End If
            Set年月日空対応平成付 = str1
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Builds era-year text, then "年", the month (or two spaces when w.Month is 0), then "月 期". The
    ''' second argument of cc.bsVal is the fallback text passed for the year.
    ''' </summary>
    Private Function Set年月期(ByVal DateVal As Date) As String
        Dim w As BsCommon.WAREKI
        Set年月期 = ""
        Try
            w = cc.bsWAREKI(DateVal)

            Set年月期 = cc.bsVal(w.WarekiNen, "　　  ") & "年" & IIf(w.Month = 0, "  ", w.Month) & "月 期"

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Returns intKeta half-width spaces, and a value of zero or less gives "".
    ''' </summary>
    Private Function Set半角空白(ByVal intKeta As Integer) As String

        Set半角空白 = ""
        Try
            Dim i As Integer
            For i = 1 To intKeta
                Set半角空白 = Set半角空白 & " "
            Next

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Replaces each CR and each LF with one space, so a CRLF pair becomes two spaces and the text
    ''' length is kept. Nothing in gives "" through the caught exception.
    ''' </summary>
    Private Function Set改行除去(ByVal strText As String) As String

        Set改行除去 = ""
        Try
            Dim w As String
            w = strText
            w = w.Replace(Chr(13), " ")
            w = w.Replace(Chr(10), " ")
            Set改行除去 = w

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Resets the count to 0 and shrinks the array to its single slot 0. Slot 0 is never filled,
    ''' because Addコメント increments the count before writing.
    ''' </summary>
    Private Sub Clearコメント()

        IntCommentText = 0
        ReDim strCommentText(IntCommentText)

    End Sub

    ''' <summary>
    ''' Sets the maximum line width, measured in the units cc.bsLenB returns. Later Addコメント calls
    ''' wrap text at this width.
    ''' </summary>
    Private Sub Setコメント桁数(ByVal intKeta As Integer)

        IntCommentKeta = intKeta

    End Sub
    ''' <summary>
    ''' Appends one line, or several if the text is longer than IntCommentKeta. For example, with a
    ''' width of 10, a text of length 25 and no MaeBlk, it stores lines of 10, 10 and 5. With a
    ''' two-wide MaeBlk, the 15 left after the first line becomes 17, giving lines of 10 and then 9.
    ''' </summary>
    Private Sub Addコメント(ByVal strText As String, Optional ByVal MaeBlk As String = "")

        Dim copylen As Integer
        Dim remaind_byte As Integer

        ' The count rises before ReDim Preserve so the new slot exists, which means lines occupy
        ' slots 1 to IntCommentText.
        IntCommentText = IntCommentText + 1
        ReDim Preserve strCommentText(IntCommentText)
        copylen = cc.bsLenB(strText)
        If copylen > IntCommentKeta Then
            strCommentText(IntCommentText) = cc.bsMidB(strText, 1, IntCommentKeta)
            remaind_byte = copylen - IntCommentKeta
            ' Recurses with the remainder prefixed by MaeBlk, so every continuation line starts
            ' with that prefix, and the prefix counts against the width.
            Addコメント(MaeBlk & cc.bsMidB(strText, IntCommentKeta + 1, remaind_byte), MaeBlk)
        Else
            strCommentText(IntCommentText) = strText
        End If

    End Sub

    Private Function Getコメント() As String

        Getコメント = ""
        Try
            Dim i As Integer
            For i = 1 To IntCommentText
                Getコメント = Getコメント & strCommentText(i) & Chr(13) & Chr(10)
            Next

        Catch ex As Exception

        End Try

    End Function
End Class
