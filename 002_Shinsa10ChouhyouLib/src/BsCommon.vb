' Helpers for tolerant value conversion, Japanese-era date formatting, rounding, width-aware
' string cutting, and splitting numbers or text into one-character slots. The bsVal overloads fall
' back to a caller-supplied default and record the exception text in the shared ErrMsg field. Both
' era builders start from NewWareki, so every string field is empty rather than Nothing, and they
' fill the fields only for dates after DEFF_DATE_VALUE. The array helpers share one layout: index
' 0 is unused and slots 1..n hold one character each, which ConvStrAryToText can join back into
' text. Most methods catch exceptions and return a default or a partial result instead of
' throwing.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms

Public Class BsCommon
#Region "変数"
    ''' <summary>
    ''' Holds the message of the last exception caught by a bsVal overload; nothing here clears it,
    ''' so a stale message can remain after later successful calls.
    ''' </summary>
    Public ErrMsg As String = ""

    ''' <summary>
    ''' Result of bsWAREKI and bsWAREKIxxxx; numeric fields hold the Gregorian date, and the str
    ''' fields hold Japanese-era texts in several paddings.
    ''' </summary>
    Public Structure WAREKI
        Public DateVal As Date
        Public Year As Integer
        Public Month As Integer
        Public Day As Integer

        Public WarekiNen As String
        Public Gengo As String
        Public strYear As String
        Public strMonth As String
        Public strDay As String
        Public str年月日 As String
        Public str年月日Ex As String   '1桁の datesプロパティの戻り値を　常に0補正をかけた返し
        Public str年月 As String
        Public str年 As String
        Public str月 As String
        Public str日 As String
        Public strShortYMD As String
    End Structure

    ''' <summary>
    ''' Floor date: the era builders only fill the structure for dates strictly after this value,
    ''' and NewWareki stores it in DateVal as the empty marker.
    ''' </summary>
    Public Const DEFF_DATE_VALUE As DateTime = #1/1/1753#
    Private Const ZENKAKU_TEXT As String = "／：（）．１　２３４５６７８９０ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺａｂｃｄｅｆｇｈｉｊｋｌｍｎｏｐｑｒｓｔｕｖｗｘｙｚ，－ー"
    Private Const HANKAKU_TEXT As String = "/:().1 234567890ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz,--"
#End Region

#Region "引数のデータ型が異なる場合でも動作可能"
    ''' <summary>
    ''' CStr of Nothing gives an empty string, so Nothing returns vDefault; DBNull makes CStr throw,
    ''' and the catch also returns vDefault.
    ''' </summary>
    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As String) As String

        Try
            If Len(CStr(vVal)) > 0 Then
                bsVal = CStr(vVal)
            Else
                bsVal = vDefault
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
            bsVal = vDefault
        Finally
        End Try

    End Function

    ''' <summary>
    ''' IsNumeric filters out text first; a value that is numeric but too large for Long throws
    ''' OverflowException, which the catch turns into vDefault. CLng rounds half to even, so "2.5"
    ''' gives 2.
    ''' </summary>
    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As Long) As Long
        Try
            If IsNumeric(vVal) Then
                bsVal = CLng(vVal)
            Else
                bsVal = vDefault
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
            bsVal = vDefault
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as the Long overload, with Integer range; for example, "3000000000" overflows
    ''' and returns vDefault.
    ''' </summary>
    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As Integer) As Integer
        Try
            If IsNumeric(vVal) Then
                bsVal = CInt(vVal)
            Else
                bsVal = vDefault
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
            bsVal = vDefault
        Finally
        End Try
    End Function

    ''' <summary>
    ''' CType to Short rounds and range-checks like CInt, so values outside -32768..32767 fall back
    ''' to vDefault.
    ''' </summary>
    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As Short) As Short
        Try
            If IsNumeric(vVal) Then
                bsVal = CType(vVal, Short)
            Else
                bsVal = vDefault
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
            bsVal = vDefault
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Negative numbers and values above 255 overflow Byte and fall back to vDefault through the
    ''' catch.
    ''' </summary>
    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As Byte) As Byte
        Try
            If IsNumeric(vVal) Then
                bsVal = CByte(vVal)
            Else
                bsVal = vDefault
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
            bsVal = vDefault
        Finally
        End Try
    End Function

    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As Double) As Double
        Try
            If IsNumeric(vVal) Then
                bsVal = CDbl(vVal)
            Else
                bsVal = vDefault
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
            bsVal = vDefault
        Finally
        End Try
    End Function

    ''' <summary>
    ''' IsDate accepts Date values and date-like strings; anything else returns vDefault without
    ''' raising.
    ''' </summary>
    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As DateTime) As DateTime
        Try
            If IsDate(vVal) Then
                bsVal = CDate(vVal)
            Else
                bsVal = vDefault
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
            bsVal = vDefault
        Finally
        End Try
    End Function

    ''' <summary>
    ''' vDefault is used only when CBool throws, for example on non-numeric text such as "abc";
    ''' Nothing converts to False, not to the default.
    ''' </summary>
    Public Function bsVal(ByVal vVal As Object, ByVal vDefault As Boolean) As Boolean
        Try
            If CBool(vVal) Then
                bsVal = True
            Else
                bsVal = False
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
            bsVal = vDefault
        Finally
        End Try
    End Function

    '既定値0のInteger
    Public Function bsVal(ByVal vVal As Object) As Integer
        ' The literal 0 is an Integer, so this calls the Integer overload.
        Return bsVal(vVal, 0)
    End Function
#End Region

    ''' <summary>
    ''' Blocks the calling thread for at least m_second milliseconds, checking TickCount in 10 ms
    ''' sleeps.
    ''' </summary>
    Public Sub bsSleep(ByVal m_second As Long)
        Dim StartTime As Long
        StartTime = System.Environment.TickCount()
        Do While System.Environment.TickCount - StartTime < m_second
            System.Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Returns the text from the first occurrence of strS through the first character of the first
    ''' occurrence of strE, matched case-insensitively. Example: "a[bc]d" with "[" and "]" gives
    ''' start 2, end 5, so Mid(2, 4) returns "[bc]". Returns "" when either marker is missing or
    ''' strE comes before strS.
    ''' </summary>
    Public Function bsNakaMoji(ByVal strtext As String, ByVal strS As String, ByVal strE As String) As String

        Dim r As String = ""
        Try
            Dim intStartPos As Integer
            Dim intEndPos As Integer

            intStartPos = InStr(strtext, strS, CompareMethod.Text)
            intEndPos = InStr(strtext, strE, CompareMethod.Text)

            If (intStartPos > 0) AndAlso (intEndPos) > 0 AndAlso (intStartPos < intEndPos) Then
                r = Mid(strtext, intStartPos, intEndPos - intStartPos + 1)
            End If
        Catch ex As Exception
        End Try
        bsNakaMoji = r

    End Function


    ''' <summary>
    ''' Wraps the text in single quotes; Nothing becomes "''". Embedded quotes are left as they are.
    ''' </summary>
    Public Function bsSQ(strText As String) As String
        bsSQ = "'" & bsVal(strText, "") & "'"
    End Function

    Public Function bsDQ(strText As String) As String
        bsDQ = """" & bsVal(strText, "") & """"
    End Function

    ''' <summary>
    ''' Swaps the first era name it finds for its one-letter code, for example "令和1.5.1" to
    ''' "R1.5.1". Each check replaces within the original text, so if none match the result is "".
    ''' </summary>
    Public Function Chg略号和暦年月日(ByVal str和暦年月日 As String) As String
        Chg略号和暦年月日 = ""
        If InStr(str和暦年月日, "明治") > 0 Then
            Chg略号和暦年月日 = str和暦年月日.Replace("明治", "M")
        End If

        If InStr(str和暦年月日, "大正") > 0 Then
            Chg略号和暦年月日 = str和暦年月日.Replace("大正", "T")
        End If

        If InStr(str和暦年月日, "昭和") > 0 Then
            Chg略号和暦年月日 = str和暦年月日.Replace("昭和", "S")
        End If

        If InStr(str和暦年月日, "平成") > 0 Then
            Chg略号和暦年月日 = str和暦年月日.Replace("平成", "H")
        End If

        If InStr(str和暦年月日, "令和") > 0 Then
            Chg略号和暦年月日 = str和暦年月日.Replace("令和", "R")
        End If

    End Function

    ''' <summary>
    ''' Empty WAREKI used as the starting value by both era builders and returned unchanged for
    ''' dates on or before DEFF_DATE_VALUE.
    ''' </summary>
    Private Function NewWareki() As WAREKI
        Dim w As WAREKI
        w.DateVal = DEFF_DATE_VALUE
        w.Year = 0
        w.Month = 0
        w.Day = 0

        w.WarekiNen = ""
        w.Gengo = ""
        w.strYear = ""
        w.strMonth = ""
        w.strDay = ""
        w.str年月日 = ""
        w.str年 = ""
        w.str月 = ""
        w.str日 = ""
        w.str年月日Ex = ""
        w.str年月 = ""
        w.strShortYMD = ""

        NewWareki = w
    End Function

    Public Function bsWAREKI(ByVal d As DateTime) As WAREKI
        bsWAREKI = NewWareki()

        Dim ci As System.Globalization.CultureInfo
        ci = New System.Globalization.CultureInfo("ja-JP", True)

        Dim intymd As Integer

        Try
            ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
            If IsDate(d) AndAlso d > DEFF_DATE_VALUE Then
                bsWAREKI.DateVal = d

                bsWAREKI.Year = Year(d)
                bsWAREKI.Month = DateAndTime.Month(d)
                bsWAREKI.Day = DateAndTime.Day(d)

                bsWAREKI.strYear = bsVal(bsWAREKI.Year, "")
                bsWAREKI.strMonth = bsVal(bsWAREKI.Month, "")
                bsWAREKI.strDay = bsVal(bsWAREKI.Day, "")

                ' Packs the Gregorian date into yyyymmdd so the era boundaries below can be
                ' compared as plain integers, for example 2019-05-01 becomes 20190501.
                intymd = Integer.Parse(bsWAREKI.strYear & Right("00" & bsWAREKI.strMonth, 2) & Right("00" & bsWAREKI.strDay, 2))

                ' Dates up to this bound return early, with only DateVal, Year, Month, Day and the
                ' strYear, strMonth and strDay strings set; all era texts stay empty.
                If intymd <= 18680125 Then
                    Exit Function
                End If

                bsWAREKI.str月 = Right("00" & bsWAREKI.strMonth, 2)
                bsWAREKI.str日 = Right("00" & bsWAREKI.strDay, 2)

                Dim str元号 As String = ""
                Dim strRekinen As String

                ' Each Case bound is the last yyyymmdd that still belongs to its era, and the
                ' subtracted offset turns the Gregorian year into the era year. Example: 20190501
                ' exceeds 20190430, so it falls to 令和 with 2019 - 2018 = 1.
                Select Case intymd
                    Case Is <= 19120729
                        strRekinen = CStr(Integer.Parse(bsWAREKI.strYear) - 1867)
                        str元号 = "明治"

                    Case Is <= 19261224
                        strRekinen = CStr(Integer.Parse(bsWAREKI.strYear) - 1911)
                        str元号 = "大正"

                    Case Is <= 19890107
                        strRekinen = CStr(Integer.Parse(bsWAREKI.strYear) - 1925)
                        str元号 = "昭和"

                    Case Is <= 20190430
                        strRekinen = CStr(Integer.Parse(bsWAREKI.strYear) - 1988)
                        str元号 = "平成"

                    Case Else
                        strRekinen = CStr(Integer.Parse(bsWAREKI.strYear) - 2018)
                        str元号 = "令和"
                End Select
                bsWAREKI.Gengo = str元号
                ' Era year padded to two digits: "01" for 令和1. WarekiNen and str年月 use this padded
                ' form, while str年月日 and strShortYMD use the unpadded strRekinen.
                bsWAREKI.str年 = Right("00" & strRekinen, 2)
                bsWAREKI.WarekiNen = str元号 & bsWAREKI.str年

                ' For 2019-05-01: str年月日 is "令和1年5月1日", str年月日Ex is "令和1年05月01日", str年月 is
                ' "令和01年05月", and strShortYMD is "R1.5.1".
                bsWAREKI.str年月日 = str元号 & strRekinen & "年" & bsWAREKI.strMonth & "月" & bsWAREKI.strDay & "日"
                bsWAREKI.str年月日Ex = (str元号 & strRekinen & "年" & bsWAREKI.str月 & "月" & bsWAREKI.str日 & "日")
                bsWAREKI.str年月 = bsWAREKI.WarekiNen & "年" & bsWAREKI.str月 & "月"
                bsWAREKI.strShortYMD = Me.Chg略号和暦年月日(str元号 & strRekinen & "." & bsWAREKI.strMonth & "." & bsWAREKI.strDay)

            End If



        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Builds the same structure by formatting with the .NET JapaneseCalendar through the ja-JP
    ''' culture instead of fixed era tables. "gg" gives the era name and "yy" gives the two-digit
    ''' era year.
    ''' </summary>
    Public Function bsWAREKIxxxx(ByVal d As DateTime) As WAREKI
        bsWAREKIxxxx = NewWareki()

        Dim ci As System.Globalization.CultureInfo
        ci = New System.Globalization.CultureInfo("ja-JP", True)


        Try
            ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
            If IsDate(d) AndAlso d > DEFF_DATE_VALUE Then
                bsWAREKIxxxx.DateVal = d

                bsWAREKIxxxx.Year = Year(d)
                bsWAREKIxxxx.Month = DateAndTime.Month(d)
                bsWAREKIxxxx.Day = DateAndTime.Day(d)

                bsWAREKIxxxx.WarekiNen = d.ToString("ggyy", ci)
                bsWAREKIxxxx.strYear = bsVal(bsWAREKIxxxx.Year, "")
                bsWAREKIxxxx.strMonth = bsVal(bsWAREKIxxxx.Month, "")
                bsWAREKIxxxx.strDay = bsVal(bsWAREKIxxxx.Day, "")

                bsWAREKIxxxx.str年月日 = d.ToString("ggy年M月d日", ci)
                bsWAREKIxxxx.str年 = d.ToString("yy", ci)
                bsWAREKIxxxx.str月 = d.ToString("MM", ci)
                bsWAREKIxxxx.str日 = d.ToString("dd", ci)
                bsWAREKIxxxx.str年月日Ex = (d.ToString("ggy年MM月dd日", ci))
                bsWAREKIxxxx.str年月 = d.ToString("ggyy年MM月", ci)
                bsWAREKIxxxx.strShortYMD = Chg略号和暦年月日(d.ToString("gy.M.d", ci))
                ' Takes the first two characters of the "ggyy" text as the era name, which assumes
                ' the era name is two characters long.
                bsWAREKIxxxx.Gengo = bsWAREKIxxxx.WarekiNen.Substring(0, 2)
            End If
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Drops digits beyond iDigits decimals, toward zero. d is the scaled fractional part: 1.239
    ''' with 2 gives 123.9 - 123 = 0.9 &gt; 0, so Int gives 1.23; -1.239 gives -0.9 &lt; 0, so Fix
    ''' gives -1.23. With no fraction the input is returned unchanged.
    ''' </summary>
    Public Function ToRoundDown(ByVal dValue As Double, _
                                ByVal iDigits As Integer) As Double

        Dim dCoef As Double
        Dim dRet As Double = 0

        Try
            dCoef = 10 ^ iDigits

            Dim d As Double = CType(dValue * dCoef - Fix(dValue * dCoef), Double)
            If d > 0 Then
                dRet = Int(dValue * dCoef) / dCoef

            ElseIf d < 0 Then
                dRet = Fix(dValue * dCoef) / dCoef

            Else
                dRet = dValue

            End If

        Catch ex As Exception

        End Try

        Return dRet

    End Function

    ''' <summary>
    ''' Rounds half away from zero at iDigits decimals. 2.345 with 2 gives Int(234.5 + 0.5) = 235,
    ''' then 2.35; -2.345 gives Fix(-235) = -235, then -2.35. A negative iDigits rounds to tens,
    ''' hundreds and so on.
    ''' </summary>
    Public Function To4sha5nyu(ByVal dValue As Double, _
                               ByVal iDigits As Integer) As Double

        Dim dCoef As Double
        Dim dRet As Double = 0

        Try
            dCoef = 10 ^ iDigits

            If dValue > 0 Then
                dRet = Int(dValue * dCoef + 0.5) / dCoef

            Else
                dRet = Fix(dValue * dCoef - 0.5) / dCoef

            End If

        Catch ex As Exception

        End Try

        Return dRet

    End Function

#Region "全角/半角関連"
    ''' <summary>
    ''' A character counts as single-width only if it appears in HANKAKU_TEXT; every other character
    ''' is treated as double-width by bsLenB and bsMidB.
    ''' </summary>
    Private Function bsChkHankaku(strMoji As String) As Boolean
        bsChkHankaku = False
        Try
            Dim i As Integer
            For i = 1 To HANKAKU_TEXT.Length
                If Mid(HANKAKU_TEXT, i, 1) = strMoji Then
                    bsChkHankaku = True
                    Exit Function
                End If
            Next
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Width where listed characters count 1 and all others 2. For example, "AB漢" is 1 + 1 + 2 = 4.
    ''' </summary>
    Public Function bsLenB(strText As String) As Integer
        bsLenB = 0

        Try
            Dim i As Integer
            Dim intLen As Integer
            Dim strMoji As String
            intLen = 0
            For i = 1 To strText.Length
                strMoji = Mid(strText, i, 1)
                If bsChkHankaku(strMoji) Then
                    intLen += 1
                Else
                    intLen += 2
                End If
            Next
            bsLenB = intLen

        Catch ex As Exception
            bsLenB = strText.Length
        End Try
    End Function

    ''' <summary>
    ''' Cuts by width, not by character count. intStartPos is a 1-based width position; a
    ''' double-width character that covers that position is included.
    ''' </summary>
    Public Function bsMidB(strText As String, intStartPos As Integer, intLength As Integer) As String
        bsMidB = ""
        Try
            Dim i As Integer
            Dim intLen As Integer
            Dim intStart As Integer
            Dim strMoji As String
            Dim strWork As String
            Dim strRet As String

            intLen = 0
            intStart = 0
            strRet = ""
            ' Finds the first character whose running width reaches intStartPos. If intStartPos is
            ' past the total width, intStart stays 0, Mid rejects position 0 in the next loop, and
            ' the catch leaves "".
            For i = 1 To strText.Length
                strMoji = Mid(strText, i, 1)
                If bsChkHankaku(strMoji) Then
                    intLen += 1
                Else
                    intLen += 2
                End If
                If intLen >= intStartPos Then
                    intStart = i
                    Exit For
                End If
            Next

            intLen = 0
            ' Appends characters while the running width stays within intLength, and stops before
            ' a character that would exceed it. Example: "AB漢字C" with start 3 and length 3 starts
            ' at 漢 (width 4 ≥ 3), adds 漢 (2), and stops at 字 (4 > 3), so it returns "漢".
            For i = intStart To strText.Length
                strWork = Mid(strText, i, 1)
                If bsChkHankaku(strWork) Then
                    intLen += 1
                Else
                    intLen += 2
                End If
                If intLen = intLength Then
                    strRet &= strWork
                    Exit For
                ElseIf intLen > intLength Then
                    Exit For
                Else
                    strRet &= strWork
                End If
            Next
            bsMidB = strRet
        Catch ex As Exception
        End Try
    End Function

#End Region
    ''' <summary>
    ''' Right-aligns the decimal digits into slots 1..intKeta, filling the leading slots with
    ''' MaeMoji. Example: 42 with 5 and "0" gives slots "0","0","0","4","2". A minus sign takes a
    ''' slot of its own.
    ''' </summary>
    Public Function ConvNumberToStrAry(ByVal intNumber As Integer, ByVal intKeta As Integer, Optional ByVal MaeMoji As String = "") As String()
        ConvNumberToStrAry = New String() {}
        Try
            Dim strNumber As String
            strNumber = intNumber.ToString
            Dim ary As String() = New String(intKeta) {}  'アレイを定義　基本：0は使用しない
            ' The array is returned by reference, so if a number has more digits than intKeta, the
            ' out-of-range write is caught and the slots filled so far are returned: 12345 with 3
            ' gives "1","2","3".
            ConvNumberToStrAry = ary
            Dim intMoveKeta As Integer  '右寄せ位置移動数
            Dim i As Integer

            intMoveKeta = 0
            '文字数が桁未満の時は　前文字をセット
            If strNumber.Length < intKeta Then
                intMoveKeta = intKeta - strNumber.Length
                For i = 1 To intMoveKeta
                    ary(i) = MaeMoji
                Next
            End If
            '1桁づつセット
            For i = 1 To strNumber.Length
                ary(intMoveKeta + i) = Mid(strNumber, i, 1)
            Next

        Catch ex As Exception
        End Try
    End Function
    'Longの時
    Public Function ConvNumberToStrAry(ByVal intNumber As Long, ByVal intKeta As Integer, Optional ByVal MaeMoji As String = "") As String()
        ConvNumberToStrAry = New String() {}
        Try
            Dim strNumber As String
            strNumber = intNumber.ToString
            Dim ary As String() = New String(intKeta) {}  'アレイを定義　基本：0は使用しない
            ConvNumberToStrAry = ary
            Dim intMoveKeta As Integer  '右寄せ位置移動数
            Dim i As Integer

            intMoveKeta = 0
            '文字数が桁未満の時は　前文字をセット
            If strNumber.Length < intKeta Then
                intMoveKeta = intKeta - strNumber.Length
                For i = 1 To intMoveKeta
                    ary(i) = MaeMoji
                Next
            End If
            '1桁づつセット
            For i = 1 To strNumber.Length
                ary(intMoveKeta + i) = Mid(strNumber, i, 1)
            Next

        Catch ex As Exception
        End Try
    End Function

    'Doubleの時
    Public Function ConvNumberToStrAry(ByVal dblNumber As Double, ByVal intKeta As Integer, Optional ByVal MaeMoji As String = "") As String()
        ' CLng rounds half to even before the split, so 2.5 becomes "2" and 3.5 becomes "4".
        Return ConvNumberToStrAry(CLng(dblNumber), intKeta, MaeMoji)
    End Function

    ''' <summary>
    ''' Puts one character per slot 1..intBunkaisuu. Longer text is cut to the first intBunkaisuu
    ''' characters. Shorter text is left-aligned, or right-aligned when boolUsirokara is set; for
    ''' example, "AB" with 4 and True gives "","","A","B". Nothing text throws on Length and returns
    ''' the all-Nothing array.
    ''' </summary>
    Public Function ConvTextToStrAry(ByVal strText As String, ByVal intBunkaisuu As Integer, Optional ByVal boolUsirokara As Boolean = False) As String()
        ConvTextToStrAry = New String() {}
        Try
            Dim i As Integer
            Dim j As Integer
            Dim intMoveKeta As Integer  '右寄せ位置移動数
            Dim intLen As Integer
            Dim ary As String() = New String(intBunkaisuu) {}  'アレイを定義　基本：0は使用しない
            ConvTextToStrAry = ary

            intLen = strText.Length
            If strText.Length >= intBunkaisuu Then
                intLen = intBunkaisuu
                For i = 1 To intLen
                    ary(i) = Mid(strText, i, 1)
                Next
            Else
                If boolUsirokara Then
                    intMoveKeta = intBunkaisuu - strText.Length
                    For j = 1 To intMoveKeta
                        ary(j) = ""
                    Next
                    For i = 1 To strText.Length
                        ary(i + intMoveKeta) = Mid(strText, i, 1)
                    Next
                Else
                    For i = 1 To strText.Length
                        ary(i) = Mid(strText, i, 1)
                    Next
                    For j = strText.Length + 1 To intBunkaisuu
                        ary(j) = ""
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Like ConvTextToStrAry right-aligned, but pads with "0": "7" with 3 gives "0","0","7". Empty
    ''' text gives all "" so a blank field prints blank rather than zeros.
    ''' </summary>
    Public Function ConvTextToStrAryMaeZero(ByVal strText As String, ByVal intBunkaisuu As Integer) As String()
        ConvTextToStrAryMaeZero = New String() {}
        Try
            Dim i As Integer
            Dim j As Integer
            Dim intMoveKeta As Integer  '右寄せ位置移動数
            Dim intLen As Integer

            Dim ary As String() = New String(intBunkaisuu) {}  'アレイを定義　基本：0は使用しない
            ConvTextToStrAryMaeZero = ary
            intLen = strText.Length
            If strText.Length >= intBunkaisuu Then
                intLen = intBunkaisuu
                For i = 1 To intLen
                    ary(i) = Mid(strText, i, 1)
                Next
            Else
                If strText.Length > 0 Then
                    intMoveKeta = intBunkaisuu - strText.Length
                    For j = 1 To intMoveKeta
                        ary(j) = "0"
                    Next
                    For i = 1 To strText.Length
                        ary(i + intMoveKeta) = Mid(strText, i, 1)
                    Next
                Else
                    For j = 1 To intBunkaisuu
                        ary(j) = ""
                    Next

                End If
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Joins slots intStartPos through intStartPos + intKeta - 1, using strDef for positions past
    ''' the array's upper bound, and intKeta copies of strDef when strVal is Nothing. Nothing
    ''' elements join as "". Joining ConvNumberToStrAry(42, 5, "0") from slot 1 with 5 slots gives
    ''' "00042".
    ''' </summary>
    Public Function ConvStrAryToText(ByVal strVal() As String, ByVal intStartPos As Integer, ByVal intKeta As Integer, Optional ByVal strDef As String = " ") As String
        ConvStrAryToText = ""
        Try
            Dim i As Integer
            Dim intEndPos As Integer

            If IsArray(strVal) Then
                intEndPos = intStartPos + intKeta - 1
                For i = intStartPos To intEndPos
                    If i <= UBound(strVal, 1) Then
                        ConvStrAryToText &= strVal(i)
                    Else
                        ConvStrAryToText &= strDef
                    End If
                Next
            Else
                For i = 1 To intKeta
                    ConvStrAryToText &= strDef
                Next

            End If
        Catch ex As Exception
        End Try
    End Function

End Class
