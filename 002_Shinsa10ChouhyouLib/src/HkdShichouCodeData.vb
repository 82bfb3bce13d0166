''' <summary>
''' Keeps a fixed list of 14 code/name pairs, each written as "code|name". The codes are not
''' contiguous: 7 is followed by 52 through 64. The constructor splits every entry on '|' into Code
''' and Name. The lookups scan the pairs in list order and return the first match, so
''' GetCodeToName(52) returns "渡島支庁". An unmatched code yields an empty string, and an unmatched
''' name yields 0.
''' </summary>
Public Class HkdShichouCodeData
    Dim cc As New BsCommon

    Public Structure TableShichouCodeData
        Dim Code As Integer
        Dim Name As String
    End Structure

    Public RecCount As Integer = 0
    Public DaijinChijiCode As String = ""
    Public ShichouName() As String = {"7|石狩支庁", _
                                      "52|渡島支庁", _
                                      "53|檜山支庁", _
                                      "54|後志支庁", _
                                      "55|空知支庁", _
                                      "56|上川支庁", _
                                      "57|留萌支庁", _
                                      "58|宗谷支庁", _
                                      "59|網走支庁", _
                                      "60|胆振支庁", _
                                      "61|日高支庁", _
                                      "62|十勝支庁", _
                                      "63|釧路支庁", _
                                      "64|根室支庁"}
    Public DataShichouCodeData() As TableShichouCodeData

    Public Sub New()
        Call GetDataList()
    End Sub
    Private Sub GetDataList()
        Dim i As Integer
        Try
            RecCount = ShichouName.Length
            'クリア
            ReDim DataShichouCodeData(ShichouName.Length)   'Index "0" 値なし
            For i = 0 To ShichouName.Length - 1

                With DataShichouCodeData(i)
                    .Code = cc.bsVal(ShichouName(i).Split("|"c)(0), 0)
                    .Name = cc.bsVal(ShichouName(i).Split("|"c)(1), "")
                End With
            Next

        Catch ex As Exception
        End Try
    End Sub

    Public Function GetCodeToName(ByVal Code As Integer) As String
        GetCodeToName = ""
        Try
            ' A code between 8 and 51 matches nothing, and the function returns the empty string
            ' assigned above.
            For i As Integer = 0 To RecCount - 1
                If Code = DataShichouCodeData(i).Code Then
                    GetCodeToName = DataShichouCodeData(i).Name
                    Exit Function
                End If
            Next

        Catch ex As Exception
        End Try
    End Function

    Public Function GetNameToCode(ByVal Name As String) As Integer
        ' Nothing becomes 0 for an Integer result, and no entry uses code 0, so 0 signals that the
        ' name was not found. The comparison is an exact string match.
        GetNameToCode = Nothing
        Try
            For i As Integer = 0 To RecCount - 1
                If Name = DataShichouCodeData(i).Name Then
                    GetNameToCode = DataShichouCodeData(i).Code
                    Exit Function
                End If
            Next

        Catch ex As Exception
        End Try
    End Function
End Class
