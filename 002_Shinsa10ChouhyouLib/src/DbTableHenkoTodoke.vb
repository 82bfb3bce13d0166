Option Strict Off
Option Explicit On
 
Imports System.Data.SqlServerCe


''' <summary>
''' Henkotodokeテーブルアクセスクラス
''' </summary>
Public Class DbTableHenkotodoke
    Inherits ShinsaDataCls   'アクセスクラスの基底クラス

#Region "Structure"
    ''' <summary>
    ''' データベーステーブル名
    ''' </summary>
    Const TableName As String = "Henkotodoke"

    ''' <summary>
    ''' データベーステーブルレイアウト
    ''' </summary>
    Public Structure TableHenkotodokeData
        Dim ShinsaCode As Integer           '審査コード
        Dim TodofukenCode As String         '"002-005"
        Dim ShoruiCode As Integer
        Dim ShiyoFlag As Integer
        Dim KoushinDate As DateTime
        Dim Ki As Integer
    End Structure
    Public DataHenkotodokeData As TableHenkotodokeData
    Public DataHenkotodokeList() As TableHenkotodokeData

#End Region

#Region "Constructor"
    Sub New()
        ' コンストラクタ

        ' レコードバッファの初期化
        DataHenkotodokeData.ShinsaCode = 0
        DataHenkotodokeData.TodofukenCode = ""
        DataHenkotodokeData.ShoruiCode = 0
        DataHenkotodokeData.ShiyoFlag = 0
        DataHenkotodokeData.KoushinDate = #1/1/1753#
        DataHenkotodokeData.Ki = 0

        ' One-element list holding a copy of the initial buffer, so index 0 is readable before
        ' GetDataList runs.
        ReDim DataHenkotodokeList(0)
        DataHenkotodokeList(0) = DataHenkotodokeData
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' データを１レコード取得する
    ''' </summary>
    ''' <param name="ShinsaCode">審査コード</param>
    ''' <param name="TodofukenCode">都道府県コード</param>
    ''' <param name="ShoruiCode">書類コード</param>
    ''' <returns>True=成功・False=失敗</returns>
    Public Function GetData(ByVal ShinsaCode As Integer, ByVal TodofukenCode As String, ByVal ShoruiCode As Integer) As Boolean
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            ' The prefecture key is passed as a String, unlike the two integer keys.
            db.AddWhere("TodofukenCode", "=", TodofukenCode)
            db.AddWhere("ShoruiCode", "=", ShoruiCode)

            If db.GetDataSet(db.SelectFromWhereOrder) Then
                If db.TableSet.Rows.Count > 0 Then
                    ' Only row 0 is copied, even if several rows share all three keys.
                    DataHenkotodokeData.ShinsaCode = cc.bsVal(db.TableSet.Rows(0)("ShinsaCode"), 0)
                    DataHenkotodokeData.TodofukenCode = cc.bsVal(db.TableSet.Rows(0)("TodofukenCode"), "")
                    DataHenkotodokeData.ShoruiCode = cc.bsVal(db.TableSet.Rows(0)("ShoruiCode"), 0)
                    DataHenkotodokeData.ShiyoFlag = cc.bsVal(db.TableSet.Rows(0)("ShiyoFlag"), 0)
                    DataHenkotodokeData.KoushinDate = cc.bsVal(db.TableSet.Rows(0)("KoushinDate"), #1/1/1753#)

                    DataHenkotodokeData.Ki = cc.bsVal(db.TableSet.Rows(0)("Ki"), 0)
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
            db.AddOrderBy("TodofukenCode")
            db.AddOrderBy("ShoruiCode")

            If db.GetDataSet(db.SelectFromWhereOrder) Then
                If db.TableSet.Rows.Count > 0 Then
                    RecCount = db.TableSet.Rows.Count
                    ' Upper bound RecCount gives one element more than the rows read: with 2 rows,
                    ' indices 0 and 1 are filled and index 2 keeps default values, so loops should
                    ' stop at RecCount - 1.
                    ReDim DataHenkotodokeList(RecCount)
                    For i = 0 To RecCount - 1
                        With DataHenkotodokeList(i)
                            .ShinsaCode = cc.bsVal(db.TableSet.Rows(i)("ShinsaCode"), 0)
                            .TodofukenCode = cc.bsVal(db.TableSet.Rows(i)("TodofukenCode"), "")
                            .ShoruiCode = cc.bsVal(db.TableSet.Rows(i)("ShoruiCode"), 0)
                            .ShiyoFlag = cc.bsVal(db.TableSet.Rows(i)("ShiyoFlag"), 0)
                            .KoushinDate = cc.bsVal(db.TableSet.Rows(i)("KoushinDate"), #1/1/1753#)

                            .Ki = cc.bsVal(db.TableSet.Rows(i)("Ki"), 0)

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
