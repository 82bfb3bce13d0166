''' <summary>
''' Keeps a fixed table of three rounding-method entries, each written as "code|name". The
''' constructor splits each entry on '|' into a Code and Name pair. The two lookups scan those pairs
''' linearly and return the first match, so GetCodeToName(2) gives "切り上げ". An unknown code yields an
''' empty string, and an unknown name yields 0.
''' </summary>
Public Class HkdHasuuSHoriData
    Dim cc As New BsCommon

    Public Structure TableHasuuSHoriData
        Dim Code As Integer
        Dim Name As String
    End Structure

    Public RecCount As Integer = 0
    Public HasuuSHori() As String = {"1|切り捨て", _
                                     "2|切り上げ", _
                                     "3|四捨五入"}
    Public DataHasuuSHoriData() As TableHasuuSHoriData

    Public Sub New()
        Call GetDataList()
    End Sub
    Private Sub GetDataList()
        Dim i As Integer
        Try
            RecCount = HasuuSHori.Length
            'クリア
            ReDim DataHasuuSHoriData(RecCount)   'Index "0" 値なし
            For i = 0 To RecCount - 1

                With DataHasuuSHoriData(i)
                    .Code = cc.bsVal(HasuuSHori(i).Split("|"c)(0), 0)
                    .Name = cc.bsVal(HasuuSHori(i).Split("|"c)(1), "")
                End With
            Next

        Catch ex As Exception
        End Try
    End Sub

    Public Function GetCodeToName(ByVal Code As Integer) As String
        GetCodeToName = ""
        Try
            For i As Integer = 0 To RecCount - 1
                If Code = DataHasuuSHoriData(i).Code Then
                    GetCodeToName = DataHasuuSHoriData(i).Name
                    Exit Function
                End If
            Next

        Catch ex As Exception
        End Try
    End Function

    Public Function GetNameToCode(ByVal Name As String) As Integer
        ' Nothing converts to 0 for Integer, and 0 is not a code in the table, so a 0 result means
        ' no match.
        GetNameToCode = Nothing
        Try
            For i As Integer = 0 To RecCount - 1
                If Name = DataHasuuSHoriData(i).Name Then
                    GetNameToCode = DataHasuuSHoriData(i).Code
                    Exit Function
                End If
            Next

        Catch ex As Exception
        End Try
    End Function
End Class
