' Loads the ShinseiSettei row for one screening code into a single public structure. The
' constructor gives every field a starting value, and GetData replaces them from the first
' matching row. When no row matches or the query fails, the fields keep their earlier values, so
' callers should check the returned flag.
Option Explicit On

Public Class DbTableShinseiSettei
    Inherits ShinsaDataCls

    Const TableName As String = "ShinseiSettei"

    '1申請のデータ
    Public Structure TableShinseiSetteiData
        Public ShinsaCode As Integer        '審査コード
        Public ShinseiDate As Date          '申請日付
        Public Mae2Shinsa As String         '同前番号(2)
        Public Mae3Shinsa As String         '同前番号(3)

        Public KansanZaimuFlag As Integer   '換算する財務データ 0:する（デフォルト）,1:しない
        Public KoushinDate As Date             '更新日時
    End Structure

    Public DataShinseiSetteiData As TableShinseiSetteiData

    Public Sub New()
        With DataShinseiSetteiData

            .ShinsaCode = 0
            ' The same 1/1/1753 date is the fallback GetData passes for both date columns.
            .ShinseiDate = #1/1/1753#
            .Mae2Shinsa = ""
            .Mae3Shinsa = ""

            .KansanZaimuFlag = 0
            .KoushinDate = #1/1/1753#
        End With
    End Sub
    '//////////////////////////////////////////////////////////////////////////////////
    'データの取得
    '－IN
    '　ShinsaCode:審査コード
    '//////////////////////////////////////////////////////////////////////////////////
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        Dim flg As Boolean = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            If db.GetDataSet(db.SelectFromWhereOrder) Then
                ' Only row 0 is read, so any extra rows with the same code are ignored; an empty
                ' result returns False without touching the fields.
                If db.TableSet.Rows.Count > 0 Then
                    With DataShinseiSetteiData
                        .ShinsaCode = cc.bsVal(db.TableSet.Rows(0)("ShinsaCode"), 0)
                        .ShinseiDate = cc.bsVal(db.TableSet.Rows(0)("ShinseiDate"), #1/1/1753#)
                        .Mae2Shinsa = cc.bsVal(db.TableSet.Rows(0)("Mae2Shinsa"), "")
                        .Mae3Shinsa = cc.bsVal(db.TableSet.Rows(0)("Mae3Shinsa"), "")

                        .KansanZaimuFlag = cc.bsVal(db.TableSet.Rows(0)("KansanZaimuFlag"), 0)
                        .KoushinDate = cc.bsVal(db.TableSet.Rows(0)("KoushinDate"), #1/1/1753#)
                    End With
                    flg = True
                End If
            End If
        Catch ex As Exception
            ' An exception part way through the With block can leave some fields already
            ' overwritten while the function still returns False.
            ErrMsg = ex.Message
        End Try
        Return flg
    End Function
End Class
