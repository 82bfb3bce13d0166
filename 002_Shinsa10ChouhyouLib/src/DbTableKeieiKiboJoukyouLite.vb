''' <summary>
''' Loads the KeieiKiboJoukyou_Lite rows that share one ShinsaCode into an array of
''' TableKeieiKiboJoukyouLite structures, ordered by Kanjokamoku. The constructor leaves a zeroed
''' record and a one-element list holding a copy of it, so the list exists before the first read.
''' GetDataList calls db.Clear, adds select, from, where and order parts, and passes
''' db.SelectFromWhereOrder to db.GetDataSet. It then copies each row of db.TableSet into the list.
''' On True the list was rebuilt; on False it is either untouched or, after an exception mid-loop,
''' partly overwritten.
''' </summary>
Public Class DbTableKeieiKiboJoukyouLite
    Inherits ShinsaDataCls

    '---------------------------------------------------------------------
    '  データベースレイアウト
    '---------------------------------------------------------------------
    Private Const TableName As String = "KeieiKiboJoukyou_Lite"

    ''' <summary>
    ''' One row of the table; the three Atai columns are held as Int64 while the codes are Int32.
    ''' </summary>
    Public Structure TableKeieiKiboJoukyouLite
        Dim ShinsaCode As Int32                         '審査コード
        Dim Houjinkojin As Int32                        '0;法人 1;個人
        Dim Kanjokamoku As Int32                        '科目コード 
        Dim AtaiChoku3 As Int64                         '対前年度比(実数:3年度)
        Dim AtaiChoku2 As Int64                         '対前年度比(実数:2年度)
        Dim AtaiTouki As Int64                          '対前年度比(実数:当年度)
        Dim KoushinDate As DateTime                     '更新年月日
    End Structure

    '---------------------------------------------------------------------
    '   構造体とデータクラスのインスタンス
    '---------------------------------------------------------------------
    Public DataKeieiKiboJoukyouDataLite As TableKeieiKiboJoukyouLite
    ''' <summary>
    ''' Holds one element after construction; after a successful GetDataList it holds one more
    ''' element than the row count (see the ReDim there).
    ''' </summary>
    Public DataKeieiKiboJoukyouDataLiteList() As TableKeieiKiboJoukyouLite


    '=====================================================================
    '   コンストラクタ
    '=====================================================================
    Public Sub New()
        '------------------------------------------
        '   クラスの初期化
        '------------------------------------------
        With DataKeieiKiboJoukyouDataLite
            .ShinsaCode = 0                               '審査コード
            .Houjinkojin = 0                              '法人個人
            .Kanjokamoku = 0
            .AtaiChoku3 = 0
            .AtaiChoku2 = 0
            .AtaiTouki = 0
            .KoushinDate = #1/1/1753#
        End With
        '-----------------------------------------------------------
        ReDim DataKeieiKiboJoukyouDataLiteList(0)
        ' Structures are value types, so this stores a copy; later changes to
        ' DataKeieiKiboJoukyouDataLite do not reach the list element.
        DataKeieiKiboJoukyouDataLiteList(0) = DataKeieiKiboJoukyouDataLite
    End Sub

    Public Function GetDataList(ByVal ShinsaCode As Integer) As Boolean
        Dim RetValue As Boolean = False
        Try
            db.Clear()

            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            db.AddOrderBy("Kanjokamoku")

            If db.GetDataSet(db.SelectFromWhereOrder) Then
                ' With zero matching rows the method returns False, and neither RecCount nor the
                ' list changes.
                If db.TableSet.Rows.Count > 0 Then
                    RecCount = db.TableSet.Rows.Count
                    ' ReDim takes the upper bound, not the length: 3 rows give indices 0 to 3, the
                    ' loop fills 0 to 2, and element 3 keeps the structure defaults (zeros and an
                    ' unset DateTime), not #1/1/1753#.
                    ReDim DataKeieiKiboJoukyouDataLiteList(RecCount)
                    For intI As Int32 = 0 To RecCount - 1
                        With DataKeieiKiboJoukyouDataLiteList(intI)
                            .ShinsaCode = cc.bsVal(db.TableSet.Rows(intI).Item("ShinsaCode"), 0)
                            .Houjinkojin = cc.bsVal(db.TableSet.Rows(intI).Item("Houjinkojin"), 0)
                            .Kanjokamoku = cc.bsVal(db.TableSet.Rows(intI).Item("Kanjokamoku"), 0)
                            .AtaiChoku3 = cc.bsVal(db.TableSet.Rows(intI).Item("AtaiChoku3"), 0)
                            .AtaiChoku2 = cc.bsVal(db.TableSet.Rows(intI).Item("AtaiChoku2"), 0)
                            .AtaiTouki = cc.bsVal(db.TableSet.Rows(intI).Item("AtaiTouki"), 0)
                            .KoushinDate = cc.bsVal(db.TableSet.Rows(intI).Item("KoushinDate"), #1/1/1753#)
                        End With
                    Next
                    RetValue = True
                End If
            End If
        Catch ex As Exception
            ' An exception mid-loop leaves the earlier elements already overwritten and returns
            ' False.
            ErrMsg = ex.Message
        End Try
        Return RetValue
    End Function


End Class
