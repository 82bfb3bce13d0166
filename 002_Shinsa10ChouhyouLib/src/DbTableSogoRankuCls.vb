' Reads the SogoRanku table to turn a score into a rank, and to fetch score bounds and scale marks
' for one CkuCod. Each public query first builds a column name from the field type and a converted
' course code. It then runs the db builder in a fixed order: Clear, add select/from/where/order,
' SelectFromWhereOrder, GetDataSet, and finally read TableSet. Because every call clears db first,
' TableSet only reflects the latest query. Errors are caught, their message goes to ErrMsg, and
' the method returns its preset default.
Imports Shinsa16CalcLib.DbCommon
Imports Shinsa16CalcLib.cf

Public Class DbTableSogoRankuCls
    Inherits ShinsaDataPositioningCls

    Private Const TableName As String = "SogoRanku"

    ''' <summary>
    ''' Member order matches FldType, so each enum value indexes its prefix string there; keep both
    ''' in step when adding members.
    ''' </summary>
    Enum nFldType
        p = 0
        x
        y
        z
        w
        x2
    End Enum
    Public FldType() As String = {"p", "x", "y", "z", "w", "x2"}
    ''' <summary>
    ''' Filled by GetDataMemori in ascending Juni order; it stays Nothing until that call succeeds.
    ''' </summary>
    Public Memori() As Integer

    '順位を求める
    Public Function GetDataRank(ByVal CkuCod As Double, ByVal intFldType As nFldType, _
                                ByVal intKoshuCode As Integer, ByVal nVal As Integer) As Integer
        ' 100 is returned when no row has a score at or below nVal, or when an error occurs.
        GetDataRank = 100
        Try
            ' The course code is divided by ten and rounded by CInt, which uses banker's rounding:
            ' 140 gives 14, which ConvKoshuCode maps to 8, and 25 gives 2.
            Dim ConvKoshu As Integer = ConvKoshuCode(CInt(intKoshuCode * 0.1))
            Dim strFldName As String = ""
            ' The y, w and x2 columns have no course suffix (e.g. yHtn). The others get a
            ' two-digit suffix, so p with course 5 gives p05Htn.
            Select Case intFldType
                Case nFldType.y, nFldType.w, nFldType.x2
                    strFldName = FldType(CType(intFldType, Integer)) & "Htn"
                Case Else
                    strFldName = FldType(intFldType) & Format(ConvKoshu, "0#") & "Htn"
            End Select

            db.Clear()

            db.AddSelect("Juni")
            db.AddFrom(TableName)
            db.AddWhere("CkuCod", "=", CkuCod)
            ' Only scores not above nVal are kept and sorted descending, so row 0 is the nearest
            ' score at or below nVal, and its Juni is the rank.
            db.AddWhere(strFldName, "<=", nVal)
            db.AddOrderBy(strFldName & " desc")
            Dim SQL As String = db.SelectFromWhereOrder()
            If db.GetDataSet(SQL) AndAlso db.TableSet.Rows.Count > 0 Then
                GetDataRank = bsVal(db.TableSet.Rows(0)("Juni"), 0)
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function
    '最低点を求める
    Public Function GetDataRankMin(ByVal CkuCod As Double, ByVal intFldType As nFldType, ByVal intKoshuCode As Integer) As Integer
        GetDataRankMin = 0
        Try
            Dim ConvKoshu As Integer = ConvKoshuCode(CInt(intKoshuCode * 0.1))

            Dim strFldName As String = ""
            Select Case intFldType
                Case nFldType.y, nFldType.w, nFldType.x2
                    strFldName = FldType(CType(intFldType, Integer)) & "Htn"
                Case Else
                    strFldName = FldType(intFldType) & Format(ConvKoshu, "0#") & "Htn"
            End Select

            db.Clear()
            ' The aggregate yields one value over all rows of this CkuCod; 0 is kept on error.
            db.AddSelect("Min(" & strFldName & ")")
            db.AddFrom(TableName)
            db.AddWhere("CkuCod", "=", CkuCod)

            Dim SQL As String = db.SelectFromWhereOrder()
            If db.GetDataSet(SQL) AndAlso db.TableSet.Rows.Count > 0 Then
                GetDataRankMin = bsVal(db.TableSet.Rows(0)(0), 0)
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function
    '最高点を求める
    Public Function GetDataRankMax(ByVal CkuCod As Double, ByVal intFldType As nFldType, ByVal intKoshuCode As Integer) As Integer
        GetDataRankMax = 0
        Try
            Dim ConvKoshu As Integer = ConvKoshuCode(CInt(intKoshuCode * 0.1))
            Dim strFldName As String = ""
            Select Case intFldType
                Case nFldType.y, nFldType.w, nFldType.x2
                    strFldName = FldType(CType(intFldType, Integer)) & "Htn"
                Case Else
                    strFldName = FldType(intFldType) & Format(ConvKoshu, "0#") & "Htn"
            End Select

            db.Clear()
            ' Same column naming as the other queries; returns the largest score for this CkuCod,
            ' or 0 on error.
            db.AddSelect("Max(" & strFldName & ")")
            db.AddFrom(TableName)
            db.AddWhere("CkuCod", "=", CkuCod)

            Dim SQL As String = db.SelectFromWhereOrder()
            If db.GetDataSet(SQL) AndAlso db.TableSet.Rows.Count > 0 Then
                GetDataRankMax = bsVal(db.TableSet.Rows(0)(0), 0)
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function
    '目盛り
    Public Function GetDataMemori(ByVal CkuCod As Double, ByVal intFldType As nFldType, ByVal intKoshuCode As Integer) As Boolean
        GetDataMemori = False
        Try
            Dim ConvKoshu As Integer = ConvKoshuCode(CInt(intKoshuCode * 0.1))
            Dim strFldName As String = ""
            Select Case intFldType
                Case nFldType.y, nFldType.w, nFldType.x2
                    strFldName = FldType(CType(intFldType, Integer)) & "Htn"
                Case Else
                    strFldName = FldType(intFldType) & Format(ConvKoshu, "0#") & "Htn"
            End Select

            db.Clear()
            db.AddSelect(strFldName)
            db.AddFrom(TableName)
            db.AddWhere("CkuCod", "=", CkuCod)
            '2012/04/20③
            db.AddWhere("JUNI IN(99,97,90,60)")
            db.AddOrderBy("JUNI")

            Dim SQL As String = db.SelectFromWhereOrder()
            If db.GetDataSet(SQL) AndAlso db.TableSet.Rows.Count > 0 Then
                ' ReDim with the row count gives Count+1 slots; the last slot is not filled and
                ' stays 0.
                ReDim Memori(db.TableSet.Rows.Count)
                For i As Integer = 0 To db.TableSet.Rows.Count - 1
                    Memori(i) = bsVal(db.TableSet.Rows(i)(strFldName), 0)
                Next i
                GetDataMemori = True
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
        Return GetDataMemori
    End Function

    ''' <summary>
    ''' Maps a course number to the column suffix. Listed numbers pass through, 14, 20 and 22 fold
    ''' to 8, and any other number gives 5 (e.g. 3 gives 5).
    ''' </summary>
    Private Function ConvKoshuCode(ByVal nKoshuNo As Integer) As Integer

        Try
            Select Case nKoshuNo
                Case 1, 2, 5, 8, 9, 11, 13, 17, 23
                    Return nKoshuNo
                Case 14, 20, 22
                    Return 8
                Case Else
                    Return 5
            End Select
        Catch ex As Exception

        End Try

        Return 0
    End Function

End Class
