''' <summary>
''' Formats strings: pads to a fixed width with zeros or spaces, removes every kind of blank, counts
''' a character, writes numbers with thousands separators, and wraps text in double quotes. The
''' numeric helpers go through the DbTools converters, so null or unparsable input gives an empty
''' string rather than an exception.
''' </summary>
Public Module StringTools


#Region "オブジェクト文字列化処理"

    ''' <summary>
    ''' 0ウメする
    ''' </summary>
    ''' <param name="keta">長さ</param>
    Public Function ZeroUme(ByVal s As String, ByVal keta As Integer) As String
        ' ToInt64 returns -1 for null or unparsable text, so those inputs and real negatives all
        ' give ""; a value outside Integer range makes CInt throw, which is not caught.
        Dim ii As Integer = CInt(DbTools.ToInt64(s))
        If ii < 0 Then Return ""

        Dim f As String = ""
        ' keta zeros form the format: ZeroUme("42", 5) gives "00042", and longer numbers are not
        ' cut, so ZeroUme("123456", 3) gives "123456".
        For i As Integer = 0 To keta - 1
            f &= "0"
        Next

        Return ii.ToString(f)
    End Function

    ''' <summary>
    ''' スペースウメする前ウメ
    ''' </summary>
    ''' <param name="keta">長さ</param>
    Public Function SpaceUmeHead(ByVal s As String, ByVal keta As Integer) As String

        Dim ret As String = ""
        For i As Integer = 0 To keta - 1
            ret &= " "
        Next
        ret &= s
        ' Keeps the rightmost keta characters: ("ab", 5) gives "   ab", and ("abcdef", 3) gives
        ' "def".
        ret = Right(ret, keta)
        Return ret
    End Function
    ''' <summary>
    ''' スペースウメする後ウメ
    ''' </summary>
    ''' <param name="keta">長さ</param>
    Public Function SpaceUmeTail(ByVal s As String, ByVal keta As Integer) As String

        Dim ret As String = ""
        ret &= s
        For i As Integer = 0 To keta - 1
            ret &= " "
        Next
        ' Keeps the leftmost keta characters: ("ab", 5) gives "ab   ", and ("abcdef", 3) gives
        ' "abc".
        ret = Left(ret, keta)
        Return ret
    End Function

    ''' <summary>
    ''' 空白（半角・全角・タブ）を全部消す
    ''' </summary>
    Public Function ForceTrim(ByVal s As String) As String

        Dim ret As String = ""
        Try
            ' Removes half-width spaces, full-width spaces and tabs anywhere in the text, not only
            ' at the ends; Nothing gives "".
            ret = s.Replace(" ", "").Replace("　", "").Replace(vbTab, "")
        Catch ex As Exception

        End Try

        Return ret
    End Function

    ''' <summary>
    ''' 文字列中の指定された文字数を返す
    ''' </summary>
    ''' <param name="s">文字列</param>
    ''' <param name="c">文字指定</param>
    Public Function GetKosu(ByVal s As String, ByVal c As Char) As Integer
        GetKosu = 0

        '先頭の文字位置
        Dim lp As Integer = s.IndexOf(c)

        Dim pos As Integer = lp

        While pos > -1

            ' Each match moves the search one past the found position, so "a,b,,c" with ',' gives
            ' 3; Nothing for s throws.
            GetKosu += 1

            '次の文字位置
            pos += 1
            If s.Length < pos Then
                pos = -1
            Else
                pos = s.IndexOf(c, pos)
            End If
        End While

    End Function
#End Region

    ''' <summary>
    ''' オブジェクトを3桁区切り文字列化処理
    ''' </summary>
    Public Function ToCommaFormatedString(ByVal o As Object) As String
        Dim ret As String = ""
        If objIsNotNull(o) Then
            Try
                Dim s As String = CType(o, String).Trim()
                If IsNumeric(s) Then
                    ' Conversion to Long rounds fractions to even, so "2.5" gives "2".
                    Dim l As Long = CType(s, Long)
                    ' The "#,###" format prints zero as an empty string, so zero is handled on its
                    ' own; 1234567 gives "1,234,567".
                    If l = 0 Then
                        ret = "0"
                    Else
                        ret = l.ToString("#,###")
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
        Return ret
    End Function

    ''' <summary>
    ''' 文字列を""(Double Quotes)で囲む
    ''' </summary>
    Public Function DubleQuotedStr(ByVal o As Object) As String
        ' Null becomes an empty pair of quotes; the text is inserted as it is.
        Dim s As String = DbTools.ToString(o)
        Return """" & s & """"
    End Function

End Module
