''' <summary>
''' 工事施工証明書明細テーブルを操作するクラス
''' </summary>
''' <remarks></remarks>
Public Class DbTableKojisekoMeisai
    Inherits ShinsaDataCls
    ''' <summary>
    ''' The one table name that GetData and GetDataList both pass to db.AddFrom, so the single-row
    ''' read and the list read always query the same table.
    ''' </summary>
    Private Const TableName As String = "KojisekoMeisai"          '検索用テーブル名

    ''' <summary>
    ''' 工事施工証明書明細テーブルレイアウトデータ
    ''' </summary>
    ''' <remarks></remarks>
    Structure TableKojisekoMeisaiData
        ''' <summary>
        ''' ShinsaCode is the only filter either Get method applies; Kessanki and KousyuCode serve
        ''' as the sort keys of the list read.
        ''' </summary>
        Dim ShinsaCode As Integer
        Dim Kessanki As Integer
        Dim KousyuCode As Integer
        ''' <summary>
        ''' Koukyo, Minkan, Shitauke and Gokei are Long and are read with a 0L second argument,
        ''' unlike the Integer keys above; Gokei comes from its own column and is not computed from
        ''' the other three here.
        ''' </summary>
        Dim Koukyo As Long
        Dim Minkan As Long
        Dim Shitauke As Long
        Dim Gokei As Long

        Dim KoushinDate As System.DateTime
    End Structure

    '工事施工証明書明細テーブルシングルデータ
    Public DataKojisekoMeisaiData As TableKojisekoMeisaiData

    '工事施工証明書明細テーブルリストデータ
    Public DataKojisekoMeisaiDataList() As TableKojisekoMeisaiData

    ''' <summary>
    ''' テーブルデータ初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        '工事施工証明書明細テーブルシングルデータ
        With DataKojisekoMeisaiData
            ' Only the single-record structure is reset; DataKojisekoMeisaiDataList stays Nothing
            ' until GetDataList finds at least one row.
            .ShinsaCode = 0
            .Kessanki = 0
            .KousyuCode = 0
            .Koukyo = 0
            .Minkan = 0
            .Shitauke = 0
            .Gokei = 0
            ' This is the same Date value that both Get methods pass with KoushinDate to cc.bsVal,
            ' so an unloaded instance and a read row use one shared value there.
            .KoushinDate = New Date(1753, 1, 1)
        End With

    End Sub

    ''' <summary>
    ''' 工事施工証明書明細テーブルの該当データを取得するメソッド
    ''' </summary>
    ''' <param name="ShinsaCode">申請書コード</param>
    ''' <returns>該当データ（True:あり,False:なし）</returns>
    ''' <remarks></remarks>
    Public Function GetData(ByVal ShinsaCode As Integer) As Boolean

        ' Stays False on no match and on any exception; in both cases DataKojisekoMeisaiData keeps
        ' its earlier contents, except fields already assigned if the exception hits mid-read.
        Dim ret As Boolean = False

        Try

            'クリア
            db.Clear()

            '抽出項目
            db.AddSelect("*")

            'テーブル
            db.AddFrom(TableName)

            '抽出条件
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            ' No sort order is added here, so when several rows share a ShinsaCode, the database
            ' decides which one lands in Rows(0).
            If (db.GetDataSet(db.SelectFromWhereOrder)) Then
                If db.TableSet.Rows.Count > 0 Then

                    '工事施工証明書明細テーブルシングルデータに読込データを代入
                    With DataKojisekoMeisaiData
                        .ShinsaCode = cc.bsVal(db.TableSet.Rows(0)("ShinsaCode"), 0)
                        .Kessanki = cc.bsVal(db.TableSet.Rows(0)("Kessanki"), 0)
                        .KousyuCode = cc.bsVal(db.TableSet.Rows(0)("KousyuCode"), 0)
                        .Koukyo = cc.bsVal(db.TableSet.Rows(0)("Koukyo"), 0L)
                        .Minkan = cc.bsVal(db.TableSet.Rows(0)("Minkan"), 0L)
                        .Shitauke = cc.bsVal(db.TableSet.Rows(0)("Shitauke"), 0L)
                        .Gokei = cc.bsVal(db.TableSet.Rows(0)("Gokei"), 0L)
                        .KoushinDate = cc.bsVal(db.TableSet.Rows(0)("KoushinDate"), New Date(1753, 1, 1))
                    End With

                    ret = True
                End If
            End If

        Catch ex As Exception
            ' The exception is not rethrown; callers see only False and must check ErrMsg to tell
            ' a failure from an empty result.
            ErrMsg = ex.Message
        End Try

        '戻り値をセット
        Return (ret)

    End Function

    ''' <summary>
    ''' 工事施工証明書明細テーブルの該当データ（複数行）を取得するメソッド
    ''' </summary>
    ''' <param name="ShinsaCode">申請書コード</param>
    ''' <returns>該当データの件数（True:1件以上,False:0件）</returns>
    ''' <remarks></remarks>
    Public Function GetDataList(ByVal ShinsaCode As Integer) As Boolean
        Dim ret As Boolean = False

        Try
            'クリア
            db.Clear()

            '抽出項目
            db.AddSelect("*")

            'テーブル
            db.AddFrom(TableName)

            '抽出条件
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            'ソート順
            db.AddOrderBy("Kessanki")
            ' Rows come ordered by Kessanki, then by KousyuCode within each Kessanki, and the
            ' array keeps that order.
            db.AddOrderBy("KousyuCode")

            If (db.GetDataSet(db.SelectFromWhereOrder)) Then
                If db.TableSet.Rows.Count > 0 Then
                    '工事施工証明書明細テーブルリストデータに読込データを代入
                    ReDim DataKojisekoMeisaiDataList(db.TableSet.Rows.Count)                                    'レコード数+1に設定
                    For RecCnt As Integer = 0 To db.TableSet.Rows.Count - 1
                        With DataKojisekoMeisaiDataList(RecCnt)
                            .ShinsaCode = cc.bsVal(db.TableSet.Rows(RecCnt)("ShinsaCode"), 0)
                            .Kessanki = cc.bsVal(db.TableSet.Rows(RecCnt)("Kessanki"), 0)
                            .KousyuCode = cc.bsVal(db.TableSet.Rows(RecCnt)("KousyuCode"), 0)
                            .Koukyo = cc.bsVal(db.TableSet.Rows(RecCnt)("Koukyo"), 0L)
                            .Minkan = cc.bsVal(db.TableSet.Rows(RecCnt)("Minkan"), 0L)
                            .Shitauke = cc.bsVal(db.TableSet.Rows(RecCnt)("Shitauke"), 0L)
                            .Gokei = cc.bsVal(db.TableSet.Rows(RecCnt)("Gokei"), 0L)
                            .KoushinDate = cc.bsVal(db.TableSet.Rows(RecCnt)("KoushinDate"), New Date(1753, 1, 1))
                        End With
                    Next

                    ret = True
                End If
            End If

        Catch ex As Exception
            ' If the exception occurs after the ReDim, the array may be partly filled while the
            ' method still returns False.
            ErrMsg = ex.Message
        End Try

        '戻り値をセット
        Return (ret)
    End Function

End Class
