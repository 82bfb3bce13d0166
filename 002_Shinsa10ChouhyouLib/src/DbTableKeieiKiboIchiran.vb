''' <summary>
''' Reads the KeieiKiboIchiran table, whose rows pair a KeieikiboCode and its name with a
''' ShinsaCode. GetData copies one row matched on both codes into DataKeieiKiboIchiranData.
''' GetDataList copies every row for a ShinsaCode into DataKeieiKiboIchiranDataList. Both return
''' True only when at least one row comes back.
''' </summary>
Public Class DbTableKeieiKiboIchiran
    Inherits ShinsaDataCls

    Private Const TableName As String = "KeieiKiboIchiran"
    Public Structure TableKeieiKiboIchiranData
        Dim KeieikiboCode As Integer
        Dim KeieikiboName As String
        Dim ShinsaCode As Integer
        Dim KoushinDate As DateTime
    End Structure


    Public DataKeieiKiboIchiranData As TableKeieiKiboIchiranData
    Public DataKeieiKiboIchiranDataList() As TableKeieiKiboIchiranData

    Public Sub New()
        'Where句デフォルト値設定
        DataKeieiKiboIchiranData.KeieikiboCode = 0                                        '経営規模コード
        DataKeieiKiboIchiranData.KeieikiboName = ""                                        '経営規模名称
        DataKeieiKiboIchiranData.ShinsaCode = 0                                        '審査コード
        DataKeieiKiboIchiranData.KoushinDate = #1/1/1753#                                '更新日

        ' A one-entry default list keeps the array from being Nothing before GetDataList runs.
        ReDim DataKeieiKiboIchiranDataList(0)
        DataKeieiKiboIchiranDataList(0) = DataKeieiKiboIchiranData
    End Sub

    '外部から条件(ShinsaCode,KeieikiboCode)を与えて取得する

    Public Function GetData(ByVal ShinsaCode As Integer, ByVal KeieikiboCode As Integer) As Boolean
        Dim Ans As Boolean = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)

            db.AddWhere("KeieikiboCode", "=", KeieikiboCode)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            ' If several rows match, only row 0 is copied. A miss or an exception returns False
            ' and leaves the structure as it was.
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                DataKeieiKiboIchiranData.KeieikiboCode = bsVal(db.TableSet.Rows(0).Item("KeieikiboCode"), 0)                                        '経営規模コード
                DataKeieiKiboIchiranData.KeieikiboName = bsVal(db.TableSet.Rows(0).Item("KeieikiboName"), "")                                        '経営規模名称
                DataKeieiKiboIchiranData.ShinsaCode = bsVal(db.TableSet.Rows(0).Item("ShinsaCode"), 0)                                        '審査コード
                DataKeieiKiboIchiranData.KoushinDate = bsVal(db.TableSet.Rows(0).Item("KoushinDate"), #1/1/1753#)                                '更新日
                Ans = True
            End If

        Catch ex As Exception
            'エラー時の応答
            ErrMsg = ex.Message
        End Try

        Return Ans
    End Function

    '外部から条件(ShinsaCode)を与えてListで取得する
    '  戻り値.....True:正常取得  False:取得失敗
    Public Function GetDataList(ByVal ShinsaCode As Integer) As Boolean

        Dim Ans As Boolean = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)           '審査コード

            ' No ORDER BY is added, so list entries follow the order the data set returns.
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                RecCount = db.TableSet.Rows.Count
                ' Using RecCount as the upper bound yields one trailing default slot: 4 rows give
                ' indexes 0 to 4, and index 4 is left unfilled.
                ReDim DataKeieiKiboIchiranDataList(RecCount)

                For ii As Integer = 0 To RecCount - 1

                    DataKeieiKiboIchiranDataList(ii).KeieikiboCode = bsVal(db.TableSet.Rows(ii).Item("KeieikiboCode"), 0)                                        '経営規模コード
                    DataKeieiKiboIchiranDataList(ii).KeieikiboName = bsVal(db.TableSet.Rows(ii).Item("KeieikiboName"), "")                                        '経営規模名称
                    DataKeieiKiboIchiranDataList(ii).ShinsaCode = bsVal(db.TableSet.Rows(ii).Item("ShinsaCode"), 0)                                        '審査コード
                    DataKeieiKiboIchiranDataList(ii).KoushinDate = bsVal(db.TableSet.Rows(ii).Item("KoushinDate"), #1/1/1753#)                                '更新日

                Next
                Ans = True
            End If

        Catch ex As Exception
            'エラー時の応答
            db.ErrMsg = ex.Message
        End Try
        ' On an exception, the message is in db.ErrMsg rather than ErrMsg as in GetData. In every
        ' failure case the list keeps its prior contents and False is returned.
        Return Ans
    End Function

End Class
