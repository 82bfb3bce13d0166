''' <summary>
''' Maps the KanseiKoujidaka table, where each row is identified by ShinsaCode, MotoukeFlag and
''' KousyuCode and holds a ShinseiFlg plus four Long amounts. A single record lives in
''' DataKanseiKoujidakaData: GetData fills it, GetSqlInsert and GetSqlUpdate read it, and the
''' SetWhere and SetDeleteWhere properties write its key fields. Lists go into
''' DataKanseiKoujidakaDataList. GetDataList fills that list from stored rows only, while
''' GetDataWithKoshuMaster fills it with one entry per KoshuMaster row. Readers signal errors with
''' False and ErrMsg; the GetSql methods return statement text, which is empty on error.
''' </summary>
Public Class DbTableKanseiKoujidaka
    Inherits ShinsaDataCls

    Private Const TableName As String = "KanseiKoujidaka"
    ''' <summary>
    ''' The amounts are Long, while flags and codes are Integer. ShinsaCode, MotoukeFlag and
    ''' KousyuCode form the key that GetSqlUpdate matches on.
    ''' </summary>
    Public Structure TableKanseiKoujidakaData
        Dim ShinsaCode As Integer
        Dim ShinseiFlg As Integer
        Dim MotoukeFlag As Integer
        Dim KousyuCode As Integer
        Dim Tyokuzen4 As Long
        Dim Tyokuzen3 As Long
        Dim KijunMae As Long
        Dim Kijun As Long
        Dim KoushinDate As DateTime
    End Structure

    ''' <summary>
    ''' Each array holds two display labels, at indexes 0 and 1.
    ''' </summary>
    Public MotoukeFlagText() As String = {"完成工事高", "元請完成工事高"}
    Public ShinseiFlgText() As String = {"申請しない", "申請する"}
    Public DataKanseiKoujidakaData As TableKanseiKoujidakaData
    ''' <summary>
    ''' Each loader resizes this with ReDim using the row count as the upper bound, so after a load
    ''' it holds one more slot than the rows read.
    ''' </summary>
    Public DataKanseiKoujidakaDataList() As TableKanseiKoujidakaData

    Public Sub New()

        'Where句デフォルト値設定
        DataKanseiKoujidakaData.ShinsaCode = 0                                        '審査コード
        DataKanseiKoujidakaData.ShinseiFlg = 0                                        '申請フラグ
        DataKanseiKoujidakaData.MotoukeFlag = 0                                        '元請・下請フラグ
        DataKanseiKoujidakaData.KousyuCode = 0                                        '工種コード
        DataKanseiKoujidakaData.Tyokuzen4 = 0                                        '直前４年
        DataKanseiKoujidakaData.Tyokuzen3 = 0                                        '直前３年
        DataKanseiKoujidakaData.KijunMae = 0                                        '基準日前6ヶ月
        DataKanseiKoujidakaData.Kijun = 0                                        '基準日
        DataKanseiKoujidakaData.KoushinDate = #1/1/1753#                                '更新日

        ' The list starts with one default entry so it is not Nothing before the first load.
        ReDim DataKanseiKoujidakaDataList(0)
        DataKanseiKoujidakaDataList(0) = DataKanseiKoujidakaData
    End Sub

    'Where句のデータを定義
    Public WriteOnly Property SetWhereShinsaCode() As Integer                                '審査コード
        Set(ByVal Value As Integer)
            'bsVal関数は文字列（Value）を整数（0)に変換します。
            DataKanseiKoujidakaData.ShinsaCode = bsVal(Value, 0)
        End Set
    End Property

    ''' <summary>
    ''' Like SetWhereShinsaCode, this writes straight into DataKanseiKoujidakaData. It therefore
    ''' changes the key GetSqlUpdate matches and the value GetSqlInsert writes. GetData takes its
    ''' filters as arguments and does not read these fields.
    ''' </summary>
    Public WriteOnly Property SetWhereMotoukeFlag() As Integer                                '元請・下請フラグ
        Set(ByVal Value As Integer)
            'bsVal関数は文字列（Value）を整数（0)に変換します。
            DataKanseiKoujidakaData.MotoukeFlag = bsVal(Value, 0)
        End Set
    End Property

    Public WriteOnly Property SetWhereKousyuCode() As Integer                                '工種コード
        Set(ByVal Value As Integer)
            'bsVal関数は文字列（Value）を整数（0)に変換します。
            DataKanseiKoujidakaData.KousyuCode = bsVal(Value, 0)
        End Set
    End Property

    ''' <summary>
    ''' Looks up one row by the full three-part key and copies row 0 into DataKanseiKoujidakaData,
    ''' the structure that gives GetSqlUpdate its key and new values. If no row is found or an
    ''' exception occurs, it returns False and leaves the structure unchanged.
    ''' </summary>
    Public Function GetData(ByVal ShinsaCode As Integer, ByVal MotoukeFlag As Integer, ByVal KousyuCode As Integer) As Boolean
        Dim Ans As Boolean = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            db.AddWhere("MotoukeFlag", "=", MotoukeFlag)
            db.AddWhere("KousyuCode", "=", KousyuCode)
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then

                DataKanseiKoujidakaData.ShinsaCode = bsVal(db.TableSet.Rows(0).Item("ShinsaCode"), 0)                                        '審査コード
                DataKanseiKoujidakaData.ShinseiFlg = bsVal(db.TableSet.Rows(0).Item("ShinseiFlg"), 0)                                        '申請フラグ
                DataKanseiKoujidakaData.MotoukeFlag = bsVal(db.TableSet.Rows(0).Item("MotoukeFlag"), 0)                                        '元請・下請フラグ
                DataKanseiKoujidakaData.KousyuCode = bsVal(db.TableSet.Rows(0).Item("KousyuCode"), 0)                                        '工種コード
                DataKanseiKoujidakaData.Tyokuzen4 = bsVal(db.TableSet.Rows(0).Item("Tyokuzen4"), 0L)                                        '直前４年
                DataKanseiKoujidakaData.Tyokuzen3 = bsVal(db.TableSet.Rows(0).Item("Tyokuzen3"), 0L)                                        '直前３年
                DataKanseiKoujidakaData.KijunMae = bsVal(db.TableSet.Rows(0).Item("KijunMae"), 0L)                                        '基準日前6ヶ月
                DataKanseiKoujidakaData.Kijun = bsVal(db.TableSet.Rows(0).Item("Kijun"), 0L)                                        '基準日
                DataKanseiKoujidakaData.KoushinDate = bsVal(db.TableSet.Rows(0).Item("KoushinDate"), #1/1/1753#)                                '更新日

                Ans = True

            End If

        Catch ex As Exception
            'エラー時の応答
            ErrMsg = ex.Message
        End Try

        Return Ans
    End Function

    '外部から条件(ShinsaCode,MotoukeFlag)を与えてListで取得する
    '  戻り値.....True:正常取得  False:取得失敗
    Public Function GetDataWithKoshuMaster(ByVal ShinsaCode As Integer, ByVal MotoukeFlag As Integer) As Boolean
        ' The join is written as raw SQL text. db.Clear() still runs first, but none of the
        ' builder's clauses are used, and the two Integer arguments are concatenated into the
        ' text.
        Dim SqlWhere As String
        Dim Ans As Boolean = False

        Try

            db.Clear()
            SqlWhere = ""
            SqlWhere += " Select "
            SqlWhere += "  kan.ShinsaCode AS  ShinsaCode "
            SqlWhere += " ,kan.ShinseiFlg AS  ShinseiFlg "
            SqlWhere += " ,kan.MotoukeFlag AS  MotoukeFlag "
            ' KousyuCode comes from kou, not kan, so it is set even for work types that have no
            ' saved row.
            SqlWhere += " ,kou.GyoshuCode AS  KousyuCode "
            SqlWhere += " ,kan.Tyokuzen4 AS Tyokuzen4 "
            SqlWhere += " ,kan.Tyokuzen3 AS Tyokuzen3 "
            SqlWhere += " ,kan.KijunMae AS KijunMae "
            SqlWhere += " ,kan.Kijun AS Kijun "
            SqlWhere += " ,kan.KoushinDate AS KoushinDate "

            SqlWhere += " From KoshuMaster kou "
            ' The ShinsaCode and MotoukeFlag tests sit in the ON clause rather than a WHERE, so
            ' every KoshuMaster row survives. Work types with no matching kan row come back with
            ' NULL kan columns, whereas moving the tests into WHERE would drop those rows.
            SqlWhere += " Left Outer Join KanseiKoujidaka kan On "
            SqlWhere += " kou.GyoshuCode = kan.KousyuCode "
            SqlWhere += " And"
            ' For example, ShinsaCode 12 and MotoukeFlag 1 produce "... kan.ShinsaCode = 12 And
            ' kan.MotoukeFlag = 1 Order By kou.SORTNO".
            SqlWhere += " kan.ShinsaCode = " & ShinsaCode
            SqlWhere += " And"
            SqlWhere += " kan.MotoukeFlag = " & MotoukeFlag
            ' List order follows the master's SORTNO, unlike GetDataList, which orders by
            ' KousyuCode.
            SqlWhere += " Order By kou.SORTNO"

            If db.GetDataSet(SqlWhere) AndAlso db.TableSet.Rows.Count > 0 Then
                ' With 5 master rows, RecCount is 5, so the array gets indexes 0 to 5. The loop
                ' fills 0 to 4 and leaves index 5 at default values.
                RecCount = db.TableSet.Rows.Count
                ReDim DataKanseiKoujidakaDataList(RecCount)
                For ii As Integer = 0 To RecCount - 1
                    ' For master rows without saved data, ShinsaCode and MotoukeFlag come from
                    ' bsVal on NULL, not from the method's arguments. KousyuCode is still filled
                    ' from the master.
                    DataKanseiKoujidakaDataList(ii).ShinsaCode = bsVal(db.TableSet.Rows(ii).Item("ShinsaCode"), 0)
                    DataKanseiKoujidakaDataList(ii).ShinseiFlg = bsVal(db.TableSet.Rows(ii).Item("ShinseiFlg"), 0)
                    DataKanseiKoujidakaDataList(ii).MotoukeFlag = bsVal(db.TableSet.Rows(ii).Item("MotoukeFlag"), 0)
                    DataKanseiKoujidakaDataList(ii).KousyuCode = bsVal(db.TableSet.Rows(ii).Item("KousyuCode"), 0)
                    DataKanseiKoujidakaDataList(ii).Tyokuzen4 = bsVal(db.TableSet.Rows(ii).Item("Tyokuzen4"), 0L)
                    DataKanseiKoujidakaDataList(ii).Tyokuzen3 = bsVal(db.TableSet.Rows(ii).Item("Tyokuzen3"), 0L)
                    DataKanseiKoujidakaDataList(ii).KijunMae = bsVal(db.TableSet.Rows(ii).Item("KijunMae"), 0L)
                    DataKanseiKoujidakaDataList(ii).Kijun = bsVal(db.TableSet.Rows(ii).Item("Kijun"), 0L)
                    DataKanseiKoujidakaDataList(ii).KoushinDate = bsVal(db.TableSet.Rows(ii).Item("KoushinDate"), #1/1/1753#)
                Next
                Ans = True
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
        Return Ans

    End Function

    '外部から条件(ShinsaCode)を与えてListで取得する
    '  戻り値.....True:正常取得  False:取得失敗
    Public Function GetDataList(ByVal ShinsaCode As Integer, Optional ByVal MotoukeFlag As Integer = 0) As Boolean

        ' MotoukeFlag defaults to 0 when omitted, so a call with only ShinsaCode lists only
        ' MotoukeFlag 0 rows. Only stored rows are returned, ordered by KousyuCode. When there are
        ' no rows or the call fails, the list keeps its earlier contents.
        Dim Ans As Boolean = False
        Try
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)           '審査コード
            db.AddWhere("MotoukeFlag", "=", MotoukeFlag)           '元請・下請フラグ
            db.AddOrderBy("KousyuCode")                                  '並べ貯え条件

            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then
                RecCount = db.TableSet.Rows.Count '取得レコード数
                ' Sized the same way as in GetDataWithKoshuMaster, so one trailing slot stays at
                ' default values.
                ReDim DataKanseiKoujidakaDataList(RecCount)


                For ii As Integer = 0 To RecCount - 1

                    DataKanseiKoujidakaDataList(ii).ShinsaCode = bsVal(db.TableSet.Rows(ii).Item("ShinsaCode"), 0)                                        '審査コード
                    DataKanseiKoujidakaDataList(ii).ShinseiFlg = bsVal(db.TableSet.Rows(ii).Item("ShinseiFlg"), 0)                                        '申請フラグ
                    DataKanseiKoujidakaDataList(ii).MotoukeFlag = bsVal(db.TableSet.Rows(ii).Item("MotoukeFlag"), 0)                                        '元請・下請フラグ
                    DataKanseiKoujidakaDataList(ii).KousyuCode = bsVal(db.TableSet.Rows(ii).Item("KousyuCode"), 0)                                        '工種コード
                    DataKanseiKoujidakaDataList(ii).Tyokuzen4 = bsVal(db.TableSet.Rows(ii).Item("Tyokuzen4"), 0L)                                        '直前４年
                    DataKanseiKoujidakaDataList(ii).Tyokuzen3 = bsVal(db.TableSet.Rows(ii).Item("Tyokuzen3"), 0L)                                        '直前３年
                    DataKanseiKoujidakaDataList(ii).KijunMae = bsVal(db.TableSet.Rows(ii).Item("KijunMae"), 0L)                                        '基準日前6ヶ月
                    DataKanseiKoujidakaDataList(ii).Kijun = bsVal(db.TableSet.Rows(ii).Item("Kijun"), 0L)                                        '基準日
                    DataKanseiKoujidakaDataList(ii).KoushinDate = bsVal(db.TableSet.Rows(ii).Item("KoushinDate"), #1/1/1753#)                                '更新日

                Next
                Ans = True
            End If

        Catch ex As Exception
            'エラー時の応答
            ErrMsg = ex.Message
        End Try
        Return Ans
    End Function

    ''' <summary>
    ''' Writes every field of DataKanseiKoujidakaData except KoushinDate, which takes the current
    ''' time. An exception yields an empty string.
    ''' </summary>
    Public Function GetSqlInsert() As String
        'Insert文の生成
        '  戻り値....Insert文

        Dim Ans As String = ""
        Try

            db.Clear()
            db.AddFrom(TableName)
            db.AddInsert("ShinsaCode", DataKanseiKoujidakaData.ShinsaCode)                                        '審査コード
            db.AddInsert("ShinseiFlg", DataKanseiKoujidakaData.ShinseiFlg)                                        '申請フラグ
            db.AddInsert("MotoukeFlag", DataKanseiKoujidakaData.MotoukeFlag)                                        '元請・下請フラグ
            db.AddInsert("KousyuCode", DataKanseiKoujidakaData.KousyuCode)                                        '工種コード
            db.AddInsert("Tyokuzen4", DataKanseiKoujidakaData.Tyokuzen4)                                        '直前４年
            db.AddInsert("Tyokuzen3", DataKanseiKoujidakaData.Tyokuzen3)                                        '直前３年
            db.AddInsert("KijunMae", DataKanseiKoujidakaData.KijunMae)                                        '基準日前6ヶ月
            db.AddInsert("Kijun", DataKanseiKoujidakaData.Kijun)                                        '基準日
            db.AddInsert("KoushinDate", Now)                                '更新日

            Ans = db.InsertFromValue

        Catch ex As Exception

        End Try
        Return Ans

    End Function
    '本当の 縛り値(ShinsaCode,MotoukeFlag,KousyuCode)を与えて更新する。
    Public Function GetSqlUpdate() As String

        'Update文の生成
        '  戻り値....Update文
        Dim Ans As String = ""

        Try

            db.Clear()
            db.AddFrom(TableName)

            ' The three key fields go only into WHERE and are never in the SET list, so this
            ' statement cannot move a row to another ShinsaCode, MotoukeFlag or KousyuCode.
            db.AddWhere("ShinsaCode", "=", DataKanseiKoujidakaData.ShinsaCode)                                        '審査コード
            db.AddWhere("MotoukeFlag", "=", DataKanseiKoujidakaData.MotoukeFlag)                                        '元請・下請フラグ
            db.AddWhere("KousyuCode", "=", DataKanseiKoujidakaData.KousyuCode)                                        '工種コード

            db.AddUpdate("ShinseiFlg", DataKanseiKoujidakaData.ShinseiFlg)                                        '申請フラグ
            db.AddUpdate("Tyokuzen4", DataKanseiKoujidakaData.Tyokuzen4)                                        '直前４年
            db.AddUpdate("Tyokuzen3", DataKanseiKoujidakaData.Tyokuzen3)                                        '直前３年
            db.AddUpdate("KijunMae", DataKanseiKoujidakaData.KijunMae)                                        '基準日前6ヶ月
            db.AddUpdate("Kijun", DataKanseiKoujidakaData.Kijun)                                        '基準日
            ' The update time is the moment the text is built, not the structure's KoushinDate.
            db.AddUpdate("KoushinDate", Now)                                '更新日

            ' Errors are swallowed, and the initial empty string is returned.
            Ans = db.UpdateFromWhere

        Catch ex As Exception

        End Try
        Return Ans
    End Function

    'Where句のデータを定義
    Public WriteOnly Property SetDeleteWhereShinsaCode() As Integer                                '審査コード
        Set(ByVal Value As Integer)
            'bsVal関数は文字列（Value）を整数（0)に変換します。
            DataKanseiKoujidakaData.ShinsaCode = bsVal(Value, 0)
        End Set
    End Property

    ''' <summary>
    ''' These delete setters write the same key fields as the SetWhere properties. GetSqlDelete
    ''' below takes its own arguments and does not read them.
    ''' </summary>
    Public WriteOnly Property SetDeleteWhereMotoukeFlag() As Integer                                '元請・下請フラグ
        Set(ByVal Value As Integer)
            'bsVal関数は文字列（Value）を整数（0)に変換します。
            DataKanseiKoujidakaData.MotoukeFlag = bsVal(Value, 0)
        End Set
    End Property

    '外部から条件(ShinsaCode,MotoukeFlag)を与えて削除する。
    Public Function GetSqlDelete(ByVal ShinsaCode As Integer, ByVal MotoukeFlag As Integer) As String
        ' The DELETE text matches only ShinsaCode and MotoukeFlag, so it covers every KousyuCode
        ' row for that pair.
        Dim Ans As String = ""
        Try
            db.Clear()
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)           '審査コード
            db.AddWhere("MotoukeFlag", "=", MotoukeFlag)           '元請・下請フラグ
            Ans = db.DeleteFromWhere
        Catch ex As Exception

        End Try
        Return Ans
    End Function

End Class
