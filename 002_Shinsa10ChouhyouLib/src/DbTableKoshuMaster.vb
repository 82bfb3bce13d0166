''' <summary>
''' Reads rows of the KoshuMaster table through the inherited db query builder, either one row
''' matched by KoshuCode or GyoshuCode, or whole-table lists. Each method resets db, adds select,
''' from, where and order clauses, runs SelectFromWhereOrder through GetDataSet and copies rows out
''' of db.TableSet via cc.bsVal. Every single-row lookup overwrites the shared DataKoshuMasterData,
''' so the name getters leave the whole matched row there as a side effect, while the two list reads
''' replace DataKoshuMasterList and RecCount. Exceptions are caught and their message kept in
''' ErrMsg, and the method returns an empty string or False.
''' </summary>
Public Class DbTableKoshuMaster
    Inherits ShinsaDataCls
    Private Const TableName As String = "KoshuMaster"          '検索用テーブル名

#Region "工種マスターテーブルの構造体"
    ''' <summary>
    ''' 工種マスターテーブルレイアウトデータ
    ''' </summary>
    ''' <remarks></remarks>
    Structure TableKoshuMasterData
        ''' <summary>
        ''' KoshuCode and GyoshuCode are strings and are passed to the where clauses exactly as
        ''' given, with no padding or trimming before the lookup.
        ''' </summary>
        Dim KoshuCode As String             '工種コード
        Dim KoshuName As String             '工種名
        Dim GyoshuCode As String            '業種コード
        Dim GyoshuName As String            '業種名
        ''' <summary>
        ''' SortNo sets the order of the full list built by the parameterless GetData.
        ''' </summary>
        Dim SortNo As Integer               '表示順序
    End Structure

#End Region

#Region "工種マスターテーブルのデータ定義"
    '工種マスターテーブルシングルデータ
    Public DataKoshuMasterData As TableKoshuMasterData

    '工種マスターテーブルリストデータ
    Public DataKoshuMasterList() As TableKoshuMasterData
#End Region

#Region "工種コードから工種名を取得するメソッド"
    ''' <summary>
    ''' 工種コードから工種名を取得するメソッド
    ''' </summary>
    ''' <returns>工種名</returns>
    ''' <remarks></remarks>
    Public Function GetDataKoshuName(ByVal KoshuCode2keta As String) As String

        ' An empty string is returned both when no row matches and when an exception occurs, so an
        ' empty name cannot be told apart from a failed lookup without checking ErrMsg.
        Dim ret As String = ""

        Try
            'クリア
            db.Clear()

            '抽出項目
            db.AddSelect("*")

            'テーブル
            db.AddFrom(TableName)

            '抽出条件
            db.AddWhere("KoshuCode", "=", KoshuCode2keta)

            If (db.GetDataSet(db.SelectFromWhereOrder)) Then
                ' Only Rows(0) is read and no order is added, so if several rows matched, the
                ' database decides which one is used.
                If db.TableSet.Rows.Count > 0 Then

                    '工種マスターテーブルデータに読込データを代入
                    With DataKoshuMasterData
                        .KoshuCode = cc.bsVal(db.TableSet.Rows(0)("KoshuCode"), "")
                        .KoshuName = cc.bsVal(db.TableSet.Rows(0)("KoshuName"), "")
                        .GyoshuCode = cc.bsVal(db.TableSet.Rows(0)("GyoshuCode"), "")
                        .GyoshuName = cc.bsVal(db.TableSet.Rows(0)("GyoshuName"), "")
                        .SortNo = cc.bsVal(db.TableSet.Rows(0)("SortNo"), 0)
                    End With

                    ' Returns KoshuName; GetDataKoshuNameS runs the same KoshuCode query and
                    ' returns GyoshuName instead.
                    ret = DataKoshuMasterData.KoshuName
                End If
            End If

        Catch ex As Exception
            ' The message is stored and not rethrown, so the caller still receives an empty
            ' string.
            ErrMsg = ex.Message
        End Try

        '戻り値をセット
        Return (ret)

    End Function
#End Region

#Region "工種コードから業種名（省略）を取得する	"
    ''' <summary>
    ''' 工種コードから業種名（省略）を取得する
    ''' </summary>
    ''' <returns>工種名</returns>
    ''' <remarks></remarks>
    Public Function GetDataKoshuNameS(ByVal KoshuCode2keta As String) As String

        Dim ret As String = ""

        Try
            'クリア
            db.Clear()

            '抽出項目
            db.AddSelect("*")

            'テーブル
            db.AddFrom(TableName)

            '抽出条件
            db.AddWhere("KoshuCode", "=", KoshuCode2keta)

            If (db.GetDataSet(db.SelectFromWhereOrder)) Then
                If db.TableSet.Rows.Count > 0 Then

                    '工種マスターテーブルデータに読込データを代入
                    With DataKoshuMasterData
                        .KoshuCode = cc.bsVal(db.TableSet.Rows(0)("KoshuCode"), "")
                        .KoshuName = cc.bsVal(db.TableSet.Rows(0)("KoshuName"), "")
                        .GyoshuCode = cc.bsVal(db.TableSet.Rows(0)("GyoshuCode"), "")
                        .GyoshuName = cc.bsVal(db.TableSet.Rows(0)("GyoshuName"), "")
                        .SortNo = cc.bsVal(db.TableSet.Rows(0)("SortNo"), 0)
                    End With

                    ' This is the same query as in GetDataKoshuName; the only difference is that
                    ' the matched row's GyoshuName is returned.
                    ret = DataKoshuMasterData.GyoshuName
                End If
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try

        '戻り値をセット
        Return (ret)

    End Function
#End Region

#Region "業種コードから業種名を取得するメソッド"
    ''' <summary>
    ''' 業種コードから業種名を取得するメソッド
    ''' </summary>
    ''' <returns>業種名</returns>
    ''' <remarks></remarks>
    Public Function GetDataGyoushuName(ByVal GyoshuCode3keta As String) As String

        Dim ret As String = ""

        Try
            'クリア
            db.Clear()

            '抽出項目
            db.AddSelect("*")

            'テーブル
            db.AddFrom(TableName)

            '抽出条件
            db.AddWhere("GyoshuCode", "=", GyoshuCode3keta)

            ' Filtering on GyoshuCode can match several rows; only the first is kept, and no sort
            ' order decides which one that is.
            If (db.GetDataSet(db.SelectFromWhereOrder)) Then
                If db.TableSet.Rows.Count > 0 Then

                    '工種マスターテーブルシングルデータに読込データを代入
                    With DataKoshuMasterData
                        .KoshuCode = cc.bsVal(db.TableSet.Rows(0)("KoshuCode"), "")
                        .KoshuName = cc.bsVal(db.TableSet.Rows(0)("KoshuName"), "")
                        .GyoshuCode = cc.bsVal(db.TableSet.Rows(0)("GyoshuCode"), "")
                        .GyoshuName = cc.bsVal(db.TableSet.Rows(0)("GyoshuName"), "")
                        .SortNo = cc.bsVal(db.TableSet.Rows(0)("SortNo"), 0)
                    End With

                    ' This method assigns every field of DataKoshuMasterData, including
                    ' GyoshuCode.
                    ret = DataKoshuMasterData.KoshuName
                End If
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try

        '戻り値をセット
        Return (ret)

    End Function

#End Region

#Region "業種コードから業種名（省略）を取得するメソッド"
    ''' <summary>
    ''' 業種コードから業種名（省略）を取得するメソッド
    ''' </summary>
    ''' <returns>業種名</returns>
    ''' <remarks></remarks>
    Public Function GetDataGyoushuNameS(ByVal GyoshuCode3keta As String) As String

        Dim ret As String = ""

        Try
            'クリア
            db.Clear()

            '抽出項目
            db.AddSelect("*")

            'テーブル
            db.AddFrom(TableName)

            '抽出条件
            db.AddWhere("GyoshuCode", "=", GyoshuCode3keta)

            ' This is the same GyoshuCode query as in GetDataGyoushuName, but the first matching
            ' row's GyoshuName is returned instead of its KoshuName.
            If (db.GetDataSet(db.SelectFromWhereOrder)) Then
                If db.TableSet.Rows.Count > 0 Then

                    '工種マスターテーブルデータに読込データを代入
                    With DataKoshuMasterData
                        .KoshuCode = cc.bsVal(db.TableSet.Rows(0)("KoshuCode"), "")
                        .KoshuName = cc.bsVal(db.TableSet.Rows(0)("KoshuName"), "")
                        .GyoshuCode = cc.bsVal(db.TableSet.Rows(0)("GyoshuCode"), "")
                        .GyoshuName = cc.bsVal(db.TableSet.Rows(0)("GyoshuName"), "")
                        .SortNo = cc.bsVal(db.TableSet.Rows(0)("SortNo"), 0)
                    End With

                    ret = DataKoshuMasterData.GyoshuName
                End If
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try

        '戻り値をセット
        Return (ret)

    End Function

#End Region

#Region "工種コードから工種名（省略）を取得するメソッド"
    ''' <summary>
    ''' 工種コードから工種名（省略）を取得するメソッド
    ''' </summary>
    ''' <returns>工種名</returns>
    ''' <remarks></remarks>
    Public Function GetDataKoushuNameS(ByVal GyoshuCode2keta As String) As String

        Dim ret As String = ""

        Try
            'クリア
            db.Clear()

            '抽出項目
            db.AddSelect("*")

            'テーブル
            db.AddFrom(TableName)

            '抽出条件
            db.AddWhere("KoshuCode", "=", GyoshuCode2keta)

            ' The argument is matched against KoshuCode, so for the same value this returns what
            ' GetDataKoshuNameS returns.
            If (db.GetDataSet(db.SelectFromWhereOrder)) Then
                If db.TableSet.Rows.Count > 0 Then

                    '工種マスターテーブルデータに読込データを代入
                    With DataKoshuMasterData
                        .KoshuCode = cc.bsVal(db.TableSet.Rows(0)("KoshuCode"), "")
                        .KoshuName = cc.bsVal(db.TableSet.Rows(0)("KoshuName"), "")
                        .GyoshuCode = cc.bsVal(db.TableSet.Rows(0)("GyoshuCode"), "")
                        .GyoshuName = cc.bsVal(db.TableSet.Rows(0)("GyoshuName"), "")
                        .SortNo = cc.bsVal(db.TableSet.Rows(0)("SortNo"), 0)
                    End With

                    ret = DataKoshuMasterData.GyoshuName
                End If
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try

        '戻り値をセット
        Return (ret)

    End Function

#End Region

#Region "工種マスターテーブルのデータを取得するメソッド"
    ''' <summary>
    ''' 工種マスターテーブルの該当データを取得するメソッド
    ''' </summary>
    ''' <param name="KoshuCode">工種コード</param>
    ''' <returns>該当データ（True:あり,False:なし）</returns>
    ''' <remarks></remarks>
    Public Function GetData(ByVal KoshuCode As String) As Boolean

        ' True only when a row matched, and DataKoshuMasterData then holds that row;
        ' GetKoshuComboName reads the structure right after this call and depends on it.
        Dim ret As Boolean = False

        Try

            'クリア
            db.Clear()

            '抽出項目
            db.AddSelect("*")

            'テーブル
            db.AddFrom(TableName)

            '抽出条件
            db.AddWhere("KoshuCode", "=", KoshuCode)

            If (db.GetDataSet(db.SelectFromWhereOrder)) Then
                If db.TableSet.Rows.Count > 0 Then

                    '工種マスターテーブルデータに読込データを代入
                    With DataKoshuMasterData
                        .KoshuCode = cc.bsVal(db.TableSet.Rows(0)("KoshuCode"), "")
                        .KoshuName = cc.bsVal(db.TableSet.Rows(0)("KoshuName"), "")
                        .GyoshuCode = cc.bsVal(db.TableSet.Rows(0)("GyoshuCode"), "")
                        .GyoshuName = cc.bsVal(db.TableSet.Rows(0)("GyoshuName"), "")
                        .SortNo = cc.bsVal(db.TableSet.Rows(0)("SortNo"), 0)
                    End With

                    ret = True
                End If
            End If

        Catch ex As Exception
            ' The exception is not rethrown; DataKoshuMasterData may keep earlier contents, partly
            ' overwritten if the error came mid-read.
            ErrMsg = ex.Message
        End Try

        '戻り値をセット
        Return (ret)

    End Function
#End Region

#Region "工種マスターテーブル, 業種マスターテーブルの該当データを全て取得するメソッド"
    ''' <summary>
    ''' 工種マスターテーブルの該当データ（複数行）を取得するメソッド
    ''' </summary>
    ''' <returns>該当データの件数（True:1件以上,False:0件）</returns>
    ''' <remarks></remarks>
    Public Function GetData() As Boolean

        Dim ret As Boolean = False

        Try
            'クリア
            db.Clear()

            '抽出項目
            db.AddSelect("*")

            'テーブル
            db.AddFrom(TableName)

            'ソート順
            db.AddOrderBy("SortNo")

            ' There is no where clause, so every row of the table is read, ordered by SortNo.
            If (db.GetDataSet(db.SelectFromWhereOrder)) Then
                If db.TableSet.Rows.Count > 0 Then

                    '工種マスターテーブルリストデータに読込データを代入
                    RecCount = db.TableSet.Rows.Count                                              'レコード数を取得
                    ' The upper bound equals RecCount, which gives RecCount+1 elements: with 5
                    ' rows, indices 0 to 4 hold data and index 5 keeps default values (Nothing
                    ' strings, SortNo 0).
                    ReDim DataKoshuMasterList(RecCount)                                         'レコード数+1に設定
                    For RecCnt As Integer = 0 To RecCount - 1
                        With DataKoshuMasterList(RecCnt)
                            .KoshuCode = cc.bsVal(db.TableSet.Rows(RecCnt)("KoshuCode"), "")
                            .KoshuName = cc.bsVal(db.TableSet.Rows(RecCnt)("KoshuName"), "")
                            .GyoshuCode = cc.bsVal(db.TableSet.Rows(RecCnt)("GyoshuCode"), "")
                            .GyoshuName = cc.bsVal(db.TableSet.Rows(RecCnt)("GyoshuName"), "")
                            .SortNo = cc.bsVal(db.TableSet.Rows(RecCnt)("SortNo"), 0)
                        End With
                    Next

                    ret = True
                End If
            End If

        Catch ex As Exception
            ' As in the single reads, an exception after the ReDim can leave the list partly
            ' filled while False is returned.
            ErrMsg = ex.Message
        End Try

        '戻り値をセット
        Return (ret)

    End Function

#End Region

#Region "工種マスターテーブルの該当データを全て取得するメソッド(参考：ReadDataEzCombo)"
    ''' <summary>
    ''' 工種マスターテーブルの該当データ（複数行）を取得するメソッド
    ''' </summary>
    ''' <returns>該当データの件数（True:1件以上,False:0件）</returns>
    ''' <remarks></remarks>
    Public Function GetDataCombo() As Boolean

        Dim ret As Boolean = False

        Try
            'クリア
            db.Clear()

            '抽出項目
            db.AddSelect("*")

            'テーブル
            db.AddFrom(TableName)

            ' The exclusion is passed as one raw condition string instead of a column, operator
            ' and value triple; rows with the three listed codes are left out of this list.
            db.AddWhere("KoshuCode Not In(31,41,51)")

            'ソート順
            db.AddOrderBy("KoshuCode")

            ' The result replaces DataKoshuMasterList and RecCount, the same members the
            ' parameterless GetData fills, so whichever of the two ran last decides their
            ' contents.
            If (db.GetDataSet(db.SelectFromWhereOrder)) Then
                If db.TableSet.Rows.Count > 0 Then

                    '工種マスターテーブルリストデータに読込データを代入
                    RecCount = db.TableSet.Rows.Count                                              'レコード数を取得
                    ' The list is sized as in the parameterless GetData, with one spare default
                    ' element past the last row.
                    ReDim DataKoshuMasterList(RecCount)                                         'レコード数+1に設定
                    For RecCnt As Integer = 0 To RecCount - 1
                        With DataKoshuMasterList(RecCnt)
                            .KoshuCode = cc.bsVal(db.TableSet.Rows(RecCnt)("KoshuCode"), "")
                            .KoshuName = cc.bsVal(db.TableSet.Rows(RecCnt)("KoshuName"), "")
                            .GyoshuCode = cc.bsVal(db.TableSet.Rows(RecCnt)("GyoshuCode"), "")
                            .GyoshuName = cc.bsVal(db.TableSet.Rows(RecCnt)("GyoshuName"), "")
                            .SortNo = cc.bsVal(db.TableSet.Rows(RecCnt)("SortNo"), 0)
                        End With
                    Next

                    ret = True
                End If
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try

        '戻り値をセット
        Return (ret)

    End Function

#End Region


#Region "工種コンボ用文字列を返す"

    ''' <summary>
    ''' コンボボックスで表示する用の工種用文字列を返します
    ''' </summary>
    ''' <param name="KoshuCode">工事のコード</param>
    ''' <param name="delimiter">区切り文字</param>
    ''' <returns>項目用文字列。存在しないときは空白を返します。</returns>
    ''' <remarks></remarks>
    Public Function GetKoshuComboName(ByVal KoshuCode As String, ByVal delimiter As String) As String
        Dim ret As String = ""
        Dim str As String = ""
        ' Unlike the other methods, this Catch leaves ErrMsg untouched; GetData already records
        ' its own exceptions there.
        Try

            ' Calling GetData overwrites DataKoshuMasterData, which the next lines read; when it
            ' returns False, nothing is built and an empty string is returned.
            If GetData(KoshuCode) = True Then
                '文字列生成
                str = ""
                ' KoshuCode, delimiter and GyoshuName are joined with no padding: KoshuCode "05",
                ' delimiter ":" and GyoshuName "X" give "05:X".
                str &= DataKoshuMasterData.KoshuCode
                str &= delimiter
                str &= DataKoshuMasterData.GyoshuName
                ret = str


            End If
        Catch ex As Exception
        End Try
        '戻り値をセット
        GetKoshuComboName = ret
    End Function
#End Region

End Class
