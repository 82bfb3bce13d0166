''' <summary>
''' Stateless helpers shared by the report classes: Japanese-era date formatting, text padding and
''' display conversions, DBNull-tolerant casts of DataRow values, and decimal rounding. No method
''' reads or keeps instance state, so a new CommonUtil per call, as the callers here create, behaves
''' the same as a shared one. Error handling differs by method. The era, padding, null-check and
''' cast helpers rethrow errors. ToCommaFormatedString, the 「・・・」 converters, the fiscal-year
''' conversion and both rounding methods swallow them and return a default.
''' </summary>
Public Class CommonUtil

    ''************************************************************************************
    ''	機能：和暦年を返す関数
    ''	引数：Byval  d As Date
    ''	戻値：integer	：	和暦年
    ''************************************************************************************
    Public Function GetWarekiNen(ByVal d As Date) As Integer

        Dim cmnStr As String = ""
        Dim jpCalendar As System.Globalization.Calendar
        Dim cInfo As System.Globalization.CultureInfo

        ' A ja-JP culture with its calendar switched to JapaneseCalendar makes 'gg' print the era
        ' name and 'yy' the two-digit year within that era.
        cInfo = New System.Globalization.CultureInfo("ja-JP", True)
        Try
            jpCalendar = New System.Globalization.JapaneseCalendar
            cInfo.DateTimeFormat.Calendar = jpCalendar
            cmnStr = d.ToString("ggyy", cInfo)

        Catch exp As Exception
            Throw exp
        End Try

        ' Right keeps the last two characters, the era year, and the implicit conversion turns
        ' them into an Integer. For example, era year 5 is formatted as '05' and returned as 5.
        GetWarekiNen = Microsoft.VisualBasic.Right(cmnStr, 2)

    End Function

    ''************************************************************************************
    ''	機能：和暦年月日を返す関数
    ''	引数：Byval  d As Date
    ''	戻値：string	：	和暦年月日
    ''************************************************************************************
    Public Function GetWareki(ByVal d As Date) As String

        Dim cmnStr As String = ""
        Dim jpCalendar As System.Globalization.Calendar
        Dim cInfo As System.Globalization.CultureInfo

        cInfo = New System.Globalization.CultureInfo("ja-JP", True)
        Try
            jpCalendar = New System.Globalization.JapaneseCalendar
            cInfo.DateTimeFormat.Calendar = jpCalendar
            ' A single 'y' does not zero-pad, so era year 5, 3 April prints as the era name
            ' followed by '5年4月3日'.
            cmnStr = d.ToString("ggy年M月d日", cInfo)

        Catch exp As Exception
            Throw exp
        End Try

        GetWareki = cmnStr
    End Function

    ''************************************************************************************
    ''	機能：キャンセル用斜線を作成する関数
    ''	引数：Byval  intSize As Integer
    ''	戻値：String	：	作成した斜線
    ''************************************************************************************
    Public Function GetKeshisen(ByVal intSize As Integer) As String
        Dim i As Integer
        Dim str As String = ""

        Try
            ' Builds intSize full-width '＝' characters; for example, 3 gives '＝＝＝'. A size of zero
            ' or less skips the loop and returns an empty string.
            For i = 1 To intSize
                str &= "＝"
            Next
        Catch exp As Exception
            Throw exp
        End Try

        GetKeshisen = str
    End Function

    ''************************************************************************************
    ''	機能：マイナス値文字列の先頭にある"-"を"△"に置き換える関数
    ''	引数：Byval str As String	：	変換する文字列
    ''	戻値：string	：	変換後の文字列
    ''************************************************************************************
    Public Function ChgMinusMark(ByVal str As String) As String

        Dim ret As String = str
        Dim mark As String
        ' An empty string is returned unchanged, and only a leading '-' is replaced. So '-1,200'
        ' becomes '△1,200', while '12-3' stays as it is. A Nothing argument throws on Length.
        If str.Length > 0 Then
            mark = Microsoft.VisualBasic.Mid(str, 1, 1)
            If mark = "-" Then
                ret = "△"
                ret &= Microsoft.VisualBasic.Mid(str, 2, str.Length)
            End If
        End If

        Return ret
    End Function

    ''************************************************************************************
    ''	機能：文字列の左側を指定文字で埋めて指定桁数にする関数
    ''	引数：Byval stTarget As String	：	対象文字列
    ''	　　　Byval iLength As Integer	：	桁数
    ''	　　　Byval chOne As String	：	埋める文字
    ''	戻値：string	：	変換後の文字列
    ''************************************************************************************
    Public Function PadLeft(ByVal stTarget As String, ByVal iLength As Integer, Optional ByVal chOne As String = " ") As String

        Try
            ' Prepends chOne until the length reaches iLength, then Right trims back to exactly
            ' iLength. This also cuts a longer input from the left: PadLeft("7", 3, "0") gives
            ' "007", and PadLeft("12345", 3) gives "345".
            Do While Len(stTarget) < iLength
                stTarget = chOne & stTarget
            Loop

        Catch ex As Exception
            Throw ex
        End Try

        PadLeft = Microsoft.VisualBasic.Right(stTarget, iLength)

    End Function

    ''************************************************************************************
    ''	機能：値がNullまたは空文字かを判定する関数
    ''	引数：Byval obj As Object	：	判定する値
    ''	戻値：Boolean	：	Nullまたは空文字の場合True
    ''************************************************************************************
    Public Function CheckIsNull(ByVal obj As Object) As Boolean
        Dim ret As Boolean = False
        Try
            ' DBNull is tested first because DBNull.Equals("") is False. Only a String equal to ""
            ' passes the second test, so 0 or " " return False. A Nothing argument makes Equals
            ' throw, and the exception is rethrown.
            If IsDBNull(obj) Then
                ret = True
                Return ret
            End If

            If obj.Equals("") Then
                ret = True
            End If

        Catch ex As Exception
            Throw ex
        End Try

        CheckIsNull = ret
    End Function

    ''************************************************************************************
    ''	機能：DBNullでない値をShort型に変換して返す関数
    ''	引数：Byval obj As Object	：	変換する値
    ''	戻値：Short	：	変換後の値（DBNullの場合0）
    ''************************************************************************************
    Public Function GetShortData(ByVal obj As Object) As Short
        GetShortData = 0
        Try
            If Not IsDBNull(obj) Then
                ' CShort accepts numbers and numeric strings. Out-of-range or non-numeric values
                ' throw, and the exception goes back to the caller.
                GetShortData = CShort(obj)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''************************************************************************************
    ''	機能：DBNullでない値をInteger型に変換して返す関数
    ''	引数：Byval obj As Object	：	変換する値
    ''	戻値：Integer	：	変換後の値（DBNullの場合0）
    ''************************************************************************************
    Public Function GetIntData(ByVal obj As Object) As Integer
        GetIntData = 0
        Try
            If Not IsDBNull(obj) Then
                ' CInt rounds fractions to even, so 2.5 gives 2 and 3.5 gives 4.
                GetIntData = CInt(obj)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''************************************************************************************
    ''	機能：DBNullでない値をLong型に変換して返す関数
    ''	引数：Byval obj As Object	：	変換する値
    ''	戻値：Long	：	変換後の値（DBNullの場合0）
    ''************************************************************************************
    Public Function GetLongData(ByVal obj As Object) As Long
        GetLongData = 0
        Try
            If Not IsDBNull(obj) Then
                ' As in GetIntData, fractions round to even, and values outside the Long range
                ' throw to the caller.
                GetLongData = CLng(obj)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''************************************************************************************
    ''	機能：DBNullでない値をString型に変換して返す関数
    ''	引数：Byval obj As Object	：	変換する値
    ''	戻値：String	：	変換後の値（DBNullの場合空文字）
    ''************************************************************************************
    Public Function GetStringData(ByVal obj As Object) As String
        GetStringData = ""
        Try
            If Not IsDBNull(obj) Then
                ' Only DBNull becomes an empty string; every other value goes through CStr.
                GetStringData = CStr(obj)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''************************************************************************************
    ''	機能：3桁区切りカンマ付きの文字型数値を返す関数
    ''	引数：Byval  o As object
    ''	戻値：string	：	転換後の文字列
    ''************************************************************************************
    Public Function ToCommaFormatedString(ByVal o As Object) As String
        ToCommaFormatedString = ""
        ' DBNull, a non-numeric string and any conversion error all leave the empty default, so
        ' the caller cannot tell them apart.
        If Not IsDBNull(o) Then
            Try
                Dim tmp As String = CStr(o).Trim
                If IsNumeric(tmp) Then
                    ' CLng rounds a fractional string to even, so "1234.5" gives 1234 and "1235.5"
                    ' gives 1236.
                    Dim longValue As Long = CLng(tmp)
                    ' "#,###" prints nothing for zero, so zero is handled on its own. 1234567
                    ' gives "1,234,567" and -5000 gives "-5,000".
                    If longValue = 0 Then
                        ToCommaFormatedString = "0"
                    Else
                        ToCommaFormatedString = longValue.ToString("#,###")
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Function

    ''************************************************************************************
    ''	機能：「・・・」を全角空白に置きかえる
    ''	引数：	Byval  strText As String		：	置換元
    ''	戻値：string	：	置換後
    ''************************************************************************************
    Public Function ConvNakaTenToZenBlank(ByVal strText As String) As String

        ConvNakaTenToZenBlank = ""

        Try
            ' Each run of three '・' becomes three full-width spaces, which keeps the text width. A
            ' Nothing input falls into the empty catch and returns an empty string.
            ConvNakaTenToZenBlank = strText.Replace("・・・", "　　　")

        Catch ex As Exception
        End Try

    End Function

    ''************************************************************************************
    ''	機能：「・・・」を削除する
    ''	引数：	Byval  strText As String		：	置換元
    ''	戻値：string	：	置換後
    ''************************************************************************************
    Public Function ConvNakaTenCut(ByVal strText As String) As String

        ConvNakaTenCut = ""

        Try
            ' Each run of three '・' is removed, so the text gets shorter. A Nothing input returns
            ' an empty string.
            ConvNakaTenCut = strText.Replace("・・・", "")

        Catch ex As Exception
        End Try

    End Function

    ''************************************************************************************
    ''	機能：年度変換
    ''	引数：	Byval  strNen As String, strGatu As String, strHi As String	：	年, 月, 日
    ''	戻値：string	：	年度（2桁）
    ''************************************************************************************
    Public Function ConvKyokaNenToKyokaNendo(ByVal strNen As String, ByVal strGatu As String, ByVal strHi As String) As String

        ConvKyokaNenToKyokaNendo = ""

        Try
            ' Any exception in parsing or in the later integer conversions is caught without
            ' handling and leaves the empty default.
            Dim d As Date = CDate(Date.Parse("H" & strNen & "/" & strGatu & "/" & strHi).ToShortDateString)
            Dim NendoNen As Integer = 0
            ' The fiscal year starts in April, so months 1 to 3 belong to the previous year. Year
            ' 25, month 3 gives "24", and year 25, month 4 gives "25". Year 10, month 2 gives "09"
            ' because "0#" pads to two digits.
            If CInt(strGatu) < 4 Then
                NendoNen = CInt(strNen) - 1
            Else
                NendoNen = CInt(strNen)
            End If
            ConvKyokaNenToKyokaNendo = Format(NendoNen, "0#")

        Catch ex As Exception
        End Try

    End Function

    ''************************************************************************************
    ''	機能：切り下げ
    ''	引数：	Byval  dValue As Double, iDigits As Integer	：	値, 桁数
    ''	戻値：Double	：	切り下げ後の値
    ''************************************************************************************
    Public Function ToRoundDown(ByVal dValue As Double, ByVal iDigits As Integer) As Double
        Dim dFigure As Double
        Dim dResult As Double = 0

        Try
            ' Scaling by 10^iDigits moves the cut to the wanted decimal place. The sign of the
            ' leftover fraction picks Int for positive values and Fix for negative ones, and both
            ' move toward zero. So 1.239 with 2 digits gives 1.23 and -1.239 gives -1.23. A value
            ' with no fraction is returned as it is.
            dFigure = 10 ^ iDigits
            Select Case dValue * dFigure - Fix(dValue * dFigure)
                Case Is > 0
                    dResult = Int(dValue * dFigure) / dFigure
                Case Is < 0
                    dResult = Fix(dValue * dFigure) / dFigure
                Case Else
                    dResult = dValue
            End Select
        Catch
        End Try
        Return dResult
    End Function

    ''************************************************************************************
    ''	機能：四捨五入
    ''	引数：	Byval  dValue As Double, iDigits As Integer	：	値, 桁数
    ''	戻値：Double	：	四捨五入後の値
    ''************************************************************************************
    Public Function To4sha5nyu(ByVal dValue As Double, ByVal iDigits As Integer) As Double
        Dim dFigure As Double
        Dim dResult As Double = 0

        Try
            dFigure = 10 ^ iDigits
            ' Positive values add 0.5 before Int, and all others subtract 0.5 before Fix, so
            ' halves round away from zero. 1.25 with 1 digit gives 1.3, -1.25 gives -1.3, and 0
            ' gives 0.
            If dValue > 0 Then
                dResult = Int((dValue * dFigure) + 0.5) / dFigure
            Else
                dResult = Fix((dValue * dFigure) - 0.5) / dFigure
            End If
        Catch ex As Exception
        End Try
        Return dResult
    End Function

End Class
