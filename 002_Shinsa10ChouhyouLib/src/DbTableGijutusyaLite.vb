' Reads rows of the Gijutusya_Lite table through the inherited db query builder into public
' buffers. GetData loads one record, matched on ShinsaCode and KousyuCode, into
' DataGijutusyaLiteData. GetDataList loads every record for a ShinsaCode, sorted by KousyuCode,
' into DataGijutusyaLiteList and sets RecCount. Both methods return True only when at least one
' row comes back; otherwise the buffers keep whatever they held before, so callers must test the
' result before reading them. Exceptions are caught and their message is left in ErrMsg instead of
' being thrown.
Option Strict Off
Option Explicit On
 
Imports System.Data.SqlServerCe


''' <summary>
''' Gijutusya_Liteテーブルアクセスクラス
''' </summary>
Public Class DbTableGijutusyaLite
    Inherits ShinsaDataCls   'アクセスクラスの基底クラス

#Region "Structure"
    ''' <summary>
    ''' データベーステーブル名
    ''' </summary>
    Const TableName As String = "Gijutusya_Lite"

    ''' <summary>
    ''' データベーステーブルレイアウト
    ''' </summary>
    Public Structure TableGijutusyaLiteData
        Dim ShinsaCode As Integer
        Dim KousyuCode As Integer
        Dim Ikkyu As Integer
        Dim KoushuUke As Integer
        Dim KanriHosa As Integer
        Dim Kikan As Integer
        Dim Nikyu As Integer
        Dim Sonota As Integer
        Dim KoushinDate As DateTime
    End Structure
    ''' <summary>
    ''' Single-record buffer filled by GetData; it holds the constructor's zeros until a read
    ''' succeeds.
    ''' </summary>
    Public DataGijutusyaLiteData As TableGijutusyaLiteData
    ''' <summary>
    ''' Filled by GetDataList; the entries read from the table run from index 0 to RecCount - 1.
    ''' </summary>
    Public DataGijutusyaLiteList() As TableGijutusyaLiteData
#End Region

#Region "Constructor"
    Sub New()
        ' コンストラクタ

        ' レコードバッファの初期化
        DataGijutusyaLiteData.ShinsaCode = 0
        DataGijutusyaLiteData.KousyuCode = 0
        DataGijutusyaLiteData.Ikkyu = 0
        DataGijutusyaLiteData.KoushuUke = 0
        DataGijutusyaLiteData.KanriHosa = 0
        DataGijutusyaLiteData.Kikan = 0
        DataGijutusyaLiteData.Nikyu = 0
        DataGijutusyaLiteData.Sonota = 0
        ' This is the same date that GetData and GetDataList pass as the second argument to
        ' cc.bsVal for KoushinDate, so a fresh buffer and a read one use matching values.
        DataGijutusyaLiteData.KoushinDate = #1/1/1753#

        ' The list starts with one element, a copy of the zeroed buffer, so element 0 can be read
        ' before any GetDataList call.
        ReDim DataGijutusyaLiteList(0)
        DataGijutusyaLiteList(0) = DataGijutusyaLiteData
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' データを１レコード取得する
    ''' </summary>
    ''' <param name="ShinsaCode">審査コード</param>
    ''' <param name="KousyuCode">技術者種別コード</param>
    ''' <returns>True=成功・False=失敗</returns>
    Public Function GetData(ByVal ShinsaCode As Integer, ByVal KousyuCode As Integer) As Boolean
        ' Stays False when the query fails, returns no row, or throws.
        GetData = False

        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            db.AddWhere("KousyuCode", "=", KousyuCode)

            If db.GetDataSet(db.SelectFromWhereOrder) Then
                ' Only row 0 is copied; if several rows match both codes, the rest are ignored.
                If db.TableSet.Rows.Count > 0 Then
                    DataGijutusyaLiteData.ShinsaCode = cc.bsVal(db.TableSet.Rows(0)("ShinsaCode"), 0)
                    DataGijutusyaLiteData.KousyuCode = cc.bsVal(db.TableSet.Rows(0)("KousyuCode"), 0)
                    DataGijutusyaLiteData.Ikkyu = cc.bsVal(db.TableSet.Rows(0)("Ikkyu"), 0)
                    DataGijutusyaLiteData.KoushuUke = cc.bsVal(db.TableSet.Rows(0)("KoushuUke"), 0)
                    DataGijutusyaLiteData.KanriHosa = cc.bsVal(db.TableSet.Rows(0)("KanriHosa"), 0)
                    DataGijutusyaLiteData.Kikan = cc.bsVal(db.TableSet.Rows(0)("Kikan"), 0)
                    DataGijutusyaLiteData.Nikyu = cc.bsVal(db.TableSet.Rows(0)("Nikyu"), 0)
                    DataGijutusyaLiteData.Sonota = cc.bsVal(db.TableSet.Rows(0)("Sonota"), 0)
                    DataGijutusyaLiteData.KoushinDate = cc.bsVal(db.TableSet.Rows(0)("KoushinDate"), #1/1/1753#)

                    GetData = True
                End If
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' データを複数レコード取得する
    ''' </summary>
    ''' <returns>True=成功・False=失敗</returns>
    Public Function GetDataList(ByVal ShinsaCode As Integer) As Boolean
        Dim i As Integer
        GetDataList = False

        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            ' Rows come back ordered by KousyuCode, so the list index follows that order.
            db.AddOrderBy("KousyuCode")

            If db.GetDataSet(db.SelectFromWhereOrder) Then
                If db.TableSet.Rows.Count > 0 Then
                    RecCount = db.TableSet.Rows.Count
                    ' ReDim takes RecCount as the upper bound, which makes RecCount + 1 elements:
                    ' for 3 rows the array has indices 0 to 3, the loop fills 0 to 2, and index 3
                    ' keeps default values.
                    ReDim DataGijutusyaLiteList(RecCount)
                    For i = 0 To RecCount - 1
                        With DataGijutusyaLiteList(i)
                            .ShinsaCode = cc.bsVal(db.TableSet.Rows(i)("ShinsaCode"), 0)
                            .KousyuCode = cc.bsVal(db.TableSet.Rows(i)("KousyuCode"), 0)
                            .Ikkyu = cc.bsVal(db.TableSet.Rows(i)("Ikkyu"), 0)
                            .KoushuUke = cc.bsVal(db.TableSet.Rows(i)("KoushuUke"), 0)
                            .KanriHosa = cc.bsVal(db.TableSet.Rows(i)("KanriHosa"), 0)
                            .Kikan = cc.bsVal(db.TableSet.Rows(i)("Kikan"), 0)
                            .Nikyu = cc.bsVal(db.TableSet.Rows(i)("Nikyu"), 0)
                            .Sonota = cc.bsVal(db.TableSet.Rows(i)("Sonota"), 0)
                            .KoushinDate = cc.bsVal(db.TableSet.Rows(i)("KoushinDate"), #1/1/1753#)
                        End With
                    Next

                    GetDataList = True
                End If
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function

#End Region

End Class
