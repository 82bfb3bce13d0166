' Loads the Ininjou record for a ShinsaCode into DataIninjouData and can turn that buffer back
' into INSERT text for copying. GetData fills the buffer, and a caller may change fields such as
' ShinsaCode before GetSqlInsert builds the statement from it. GetSqlInsert only returns the SQL
' text and does not run it. There is no list buffer here, and GetData keys on ShinsaCode alone.
Option Strict Off
Option Explicit On
 
Imports System.Data.SqlServerCe


''' <summary>
''' Ininjouテーブルアクセスクラス
''' </summary>
Public Class DbTableIninjou
    Inherits ShinsaDataCls   'アクセスクラスの基底クラス

#Region "Structure"
    ''' <summary>
    ''' データベーステーブル名
    ''' </summary>
    Const TableName As String = "Ininjou"

    ''' <summary>
    ''' データベーステーブルレイアウト
    ''' </summary>
    Public Structure TableIninjouData
        Dim ShinsaCode As Integer           '審査コード
        Dim Jimusyo As String               '事務所
        Dim Jyusyo As String
        Dim Tel As String
        Dim Fax As String
        Dim Shimei As String
        Dim TourokuNo As String
        Dim KoushinDate As DateTime
        Dim OutSelect1 As Integer
        Dim OutSelect2 As Integer

    End Structure
    ''' <summary>
    ''' Written by GetData and read by GetSqlInsert, so the order of calls decides which values get
    ''' inserted.
    ''' </summary>
    Public DataIninjouData As TableIninjouData

#End Region

#Region "Constructor"
    Sub New()
        ' コンストラクタ

        ' レコードバッファの初期化
        DataIninjouData.ShinsaCode = 0
        DataIninjouData.Jimusyo = ""
        DataIninjouData.Jyusyo = ""
        DataIninjouData.Shimei = ""
        DataIninjouData.TourokuNo = ""
        DataIninjouData.Tel = ""
        DataIninjouData.Fax = ""
        DataIninjouData.KoushinDate = #1/1/1753#
        DataIninjouData.OutSelect1 = 0
        DataIninjouData.OutSelect2 = 0

    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' データを１レコード取得する
    ''' </summary>
    ''' <param name="ShinsaCode">審査コード</param>
    ''' <returns>True=成功・False=失敗</returns>
    Public Function GetData(ByVal ShinsaCode As Integer) As Boolean
        ' When no row is found or an error occurs, the buffer is not reset, so a later
        ' GetSqlInsert still uses the previous or initial values.
        GetData = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            If db.GetDataSet(db.SelectFromWhereOrder) Then
                ' Only the first row for the ShinsaCode is used.
                If db.TableSet.Rows.Count > 0 Then
                    DataIninjouData.ShinsaCode = cc.bsVal(db.TableSet.Rows(0)("ShinsaCode"), 0)
                    DataIninjouData.Jimusyo = cc.bsVal(db.TableSet.Rows(0)("Jimusyo"), "")
                    DataIninjouData.Jyusyo = cc.bsVal(db.TableSet.Rows(0)("Jyusyo"), "")
                    DataIninjouData.Shimei = cc.bsVal(db.TableSet.Rows(0)("Shimei"), "")
                    DataIninjouData.TourokuNo = cc.bsVal(db.TableSet.Rows(0)("TourokuNo"), "")
                    DataIninjouData.Tel = cc.bsVal(db.TableSet.Rows(0)("Tel"), "")
                    DataIninjouData.Fax = cc.bsVal(db.TableSet.Rows(0)("Fax"), "")
                    DataIninjouData.KoushinDate = cc.bsVal(db.TableSet.Rows(0)("KoushinDate"), #1/1/1753#)

                    DataIninjouData.OutSelect1 = cc.bsVal(db.TableSet.Rows(0)("OutSelect1"), 0)
                    DataIninjouData.OutSelect2 = cc.bsVal(db.TableSet.Rows(0)("OutSelect2"), 0)

                    GetData = True
                End If
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
    End Function


    ''' <summary>
    ''' Insert文を取得（複写用）。KoushinDate は現在時刻。
    ''' </summary>
    Public Shadows Function GetSqlInsert() As String
        ' An empty string is returned when building the statement throws; the Catch is empty, so
        ' ErrMsg is not set here, unlike in GetData.
        GetSqlInsert = ""
        Try
            db.Clear()
            ' After Clear, only the table name and the column/value pairs below are added; no
            ' select or where clauses are added.
            db.AddFrom(TableName)
            db.AddInsert("ShinsaCode", DataIninjouData.ShinsaCode)
            db.AddInsert("Jimusyo", DataIninjouData.Jimusyo)
            db.AddInsert("Jyusyo", DataIninjouData.Jyusyo)
            db.AddInsert("Shimei", DataIninjouData.Shimei)
            db.AddInsert("TourokuNo", DataIninjouData.TourokuNo)
            db.AddInsert("Tel", DataIninjouData.Tel)
            db.AddInsert("Fax", DataIninjouData.Fax)
            ' KoushinDate comes from the clock when GetSqlInsert runs, not from the buffer, so the
            ' KoushinDate that GetData read is not carried into the copy.
            db.AddInsert("KoushinDate", Now())
            db.AddInsert("OutSelect1", DataIninjouData.OutSelect1)
            db.AddInsert("OutSelect2", DataIninjouData.OutSelect2)
            GetSqlInsert = db.InsertFromValue()
        Catch ex As Exception
        End Try
    End Function
#End Region

End Class
