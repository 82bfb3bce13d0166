''' <summary>
''' Three classes each map one database table, keyed by ShinsaCode, onto a public structure field
''' that callers read and write directly. Each constructor fills the structure with fallback values:
''' empty strings, zero numbers and the #1/1/1753# date. GetData then overwrites the structure from
''' a matching row and returns True only when a row was found. The two Tyukihyo classes also build
''' DELETE and INSERT statement text through the inherited db builder, and the INSERT takes its
''' values from the structure. Callers must therefore load or assign the structure before calling
''' GetSqlInsert.
''' </summary>
Public Class DbTableTekisei
    Inherits ShinsaDataCls

    '適正内容テーブル
    Private Const TableName As String = "Tekisei"
    ''' <summary>
    ''' One row of the Tekisei table; every field is filled by GetData from the column of the same
    ''' name.
    ''' </summary>
    Structure TableTekiseiData
        Dim ShinsaCode As Integer       '審査コード
        Dim Kokyaku As String           '顧客名
        Dim KaishiDate As DateTime      '期首日
        Dim SyuuryouDate As DateTime    '期末日
        Dim Ki As Integer                       '期
        Dim Syougou As String                   '商号
        Dim Syozoku As String                   '所属
        Dim Shimei As String                    '氏名
        Dim KoushinDate As DateTime
    End Structure
    ''' <summary>
    ''' Holds the constructor defaults until a GetData call finds a row; callers read the loaded
    ''' values from here.
    ''' </summary>
    Public DataTekiseiData As TableTekiseiData

    ''' <summary>
    ''' Uses the same fallbacks that GetData passes to cc.bsVal, so a field reads the same whether
    ''' its column was null or never loaded.
    ''' </summary>
    Public Sub New()
        DataTekiseiData.ShinsaCode = 0
        DataTekiseiData.Kokyaku = ""
        DataTekiseiData.KaishiDate = #1/1/1753#
        DataTekiseiData.SyuuryouDate = #1/1/1753#
        DataTekiseiData.Ki = 0
        DataTekiseiData.Syougou = ""
        DataTekiseiData.Syozoku = ""
        DataTekiseiData.Shimei = ""
        DataTekiseiData.KoushinDate = #1/1/1753#
    End Sub

    ''' <summary>
    ''' Queries the rows whose ShinsaCode matches, copies the first one into DataTekiseiData and
    ''' returns True; with no row, a failed query or an exception it returns False.
    ''' </summary>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        GetData = False
        Try
            With db
                ' Resets the shared db builder so the SELECT below holds only the clauses added in
                ' this call.
                .Clear()
                .AddSelect("*")
                .AddFrom(TableName)
                .AddWhere("ShinsaCode", "=", ShinsaCode)
                ' TableSet is only read when GetDataSet reports success.
                If .GetDataSet(.SelectFromWhereOrder()) Then
                    ' Zero rows leaves DataTekiseiData as it was, whether constructor defaults or
                    ' a previous load, and GetData stays False; rows after the first are ignored.
                    If .TableSet.Rows.Count > 0 Then
                        ' Each column goes through cc.bsVal with a fallback of the field's type,
                        ' the same value the constructor sets.
                        DataTekiseiData.ShinsaCode = cc.bsVal(.TableSet.Rows(0).Item("ShinsaCode"), 0)
                        DataTekiseiData.Kokyaku = cc.bsVal(.TableSet.Rows(0).Item("Kokyaku"), "")
                        DataTekiseiData.KaishiDate = cc.bsVal(.TableSet.Rows(0).Item("KaishiDate"), #1/1/1753#)
                        DataTekiseiData.SyuuryouDate = cc.bsVal(.TableSet.Rows(0).Item("SyuuryouDate"), #1/1/1753#)
                        DataTekiseiData.Ki = cc.bsVal(.TableSet.Rows(0).Item("Ki"), 0)
                        DataTekiseiData.Syougou = cc.bsVal(.TableSet.Rows(0).Item("Syougou"), "")
                        DataTekiseiData.Syozoku = cc.bsVal(.TableSet.Rows(0).Item("Syozoku"), "")
                        DataTekiseiData.Shimei = cc.bsVal(.TableSet.Rows(0).Item("Shimei"), "")
                        DataTekiseiData.KoushinDate = cc.bsVal(.TableSet.Rows(0).Item("KoushinDate"), #1/1/1753#)
                        GetData = True
                    End If
                End If
            End With
        Catch exThrown As Exception
            ' Fields assigned before the throw keep their new values, so the structure can be
            ' partly loaded when False is returned; the message is kept in ErrMsg.
            ErrMsg = exThrown.Message
        End Try
        Return GetData
    End Function

End Class


''' <summary>
''' Maps the Tyukihyo1 table; unlike DbTableTekisei it can also produce DELETE and INSERT text for
''' one ShinsaCode.
''' </summary>
Public Class DbTableTyukihyo1
    Inherits ShinsaDataCls

    '中表１テーブル
    Private Const TableName As String = "Tyukihyo1"

    ''' <summary>
    ''' Separate from DataTyukihyo1Data.ShinsaCode; GetSqlInsert writes the structure's value, so
    ''' setting only this field does not change the inserted key.
    ''' </summary>
    Public ShinsaCode As Integer = 0        '審査コード
    ''' <summary>
    ''' Field names match the column names used in both GetData and GetSqlInsert; adding a column
    ''' means touching the structure, the constructor and both methods.
    ''' </summary>
    Structure TableTyukihyo1Data
        Dim ShinsaCode As Integer           '審査コード
        Dim Tyu1 As String                  '項目１（共通記載）注意事項、顧客名・期間
        Dim Tyu2_1 As String                '項目２（貸借対照表） 1)不正資金の源泉
        Dim Tyu2_2 As String                '項目２（貸借対照表） 2)簿外資金の源泉および使途
        Dim Tyu2_3 As String                '項目２（貸借対照表） 3)不良資産
        Dim Tyu2_4 As String                '項目２（貸借対照表） 4)簿外資金
        Dim Tyu2_5 As String                '項目２（貸借対照表） 5)資産の過大または過小計上
        Dim Tyu2_6 As String                '項目２（貸借対照表） 6)その他
        Dim Tyu3_1_1 As String              '項目３（剰余金）  1)過年度商品評価損等
        Dim Tyu3_1_2 As String              '項目３（剰余金）  2)その他の剰余金調整取引
        ''' <summary>
        ''' TegataWaribiki and TegataJouto are Long, so GetData passes 0L as their fallback rather
        ''' than an Integer 0.
        ''' </summary>
        Dim TegataWaribiki As Long          '手形割引額
        Dim TegataJouto As Long             '手形譲渡額
        Dim Tyu3_2 As String                '項目３（剰余金）  2)その他の剰余金調整取引
        Dim Tyu3_3 As String                '項目３（剰余金）   2)その他の剰余金調整取引
        Dim Tyu3_4 As String                '項目３（剰余金）  2)その他の剰余金調整取引
        Dim Tyu3_5 As String                '項目３（剰余金）  2)その他の剰余金調整取引
        Dim KoushinDate As DateTime

        'A20.03.19：中表審査汎用化No1
        Dim Tyu2_5_2 As String
        ''' <summary>
        ''' These string fields are read and inserted together with Tyu2_5_2.
        ''' </summary>
        Dim Taishaku_Miseikouji As String
        Dim Tyu20301 As String
        Dim Tyu20401 As String
        Dim Tyu20501 As String
        Dim Tyu20601 As String
        'A20.03.19：中表審査汎用化No1
    End Structure
    ''' <summary>
    ''' Filled by GetData or by the caller, then read by GetSqlInsert.
    ''' </summary>
    Public DataTyukihyo1Data As TableTyukihyo1Data

    ''' <summary>
    ''' Puts every field at the same fallback that GetData uses for null columns.
    ''' </summary>
    Public Sub New()
        DataTyukihyo1Data.ShinsaCode = 0
        DataTyukihyo1Data.Tyu1 = ""
        DataTyukihyo1Data.Tyu2_1 = ""
        DataTyukihyo1Data.Tyu2_2 = ""
        DataTyukihyo1Data.Tyu2_3 = ""
        DataTyukihyo1Data.Tyu2_4 = ""
        DataTyukihyo1Data.Tyu2_5 = ""
        DataTyukihyo1Data.Tyu2_6 = ""
        DataTyukihyo1Data.Tyu3_1_1 = ""
        DataTyukihyo1Data.Tyu3_1_2 = ""
        DataTyukihyo1Data.TegataWaribiki = 0
        DataTyukihyo1Data.TegataJouto = 0
        DataTyukihyo1Data.Tyu3_2 = ""
        DataTyukihyo1Data.Tyu3_3 = ""
        DataTyukihyo1Data.Tyu3_4 = ""
        DataTyukihyo1Data.Tyu3_5 = ""
        DataTyukihyo1Data.KoushinDate = #1/1/1753#

        'A20.03.19：中表審査汎用化No1
        DataTyukihyo1Data.Tyu2_5_2 = ""
        DataTyukihyo1Data.Taishaku_Miseikouji = ""
        DataTyukihyo1Data.Tyu20301 = ""
        DataTyukihyo1Data.Tyu20401 = ""
        DataTyukihyo1Data.Tyu20501 = ""
        DataTyukihyo1Data.Tyu20601 = ""
        'A20.03.19：中表審査汎用化No1

    End Sub

    ''' <summary>
    ''' Same query as the other GetData methods, but when several rows share the ShinsaCode it
    ''' copies the last row TableSet returns, not the first.
    ''' </summary>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        GetData = False
        Try
            With db
                .Clear()
                .AddSelect("*")
                .AddFrom(TableName)
                .AddWhere("ShinsaCode", "=", ShinsaCode)
                If .GetDataSet(.SelectFromWhereOrder()) Then
                    If .TableSet.Rows.Count > 0 Then
                        ' Index of the last row: with 3 matching rows n = 2, and with one row n =
                        ' 0, which then behaves like reading the first row.
                        Dim n As Integer = .TableSet.Rows.Count - 1
                        DataTyukihyo1Data.ShinsaCode = cc.bsVal(.TableSet.Rows(n).Item("ShinsaCode"), 0)
                        DataTyukihyo1Data.Tyu1 = cc.bsVal(.TableSet.Rows(n).Item("Tyu1"), "")
                        DataTyukihyo1Data.Tyu2_1 = cc.bsVal(.TableSet.Rows(n).Item("Tyu2_1"), "")
                        DataTyukihyo1Data.Tyu2_2 = cc.bsVal(.TableSet.Rows(n).Item("Tyu2_2"), "")
                        DataTyukihyo1Data.Tyu2_3 = cc.bsVal(.TableSet.Rows(n).Item("Tyu2_3"), "")
                        DataTyukihyo1Data.Tyu2_4 = cc.bsVal(.TableSet.Rows(n).Item("Tyu2_4"), "")
                        DataTyukihyo1Data.Tyu2_5 = cc.bsVal(.TableSet.Rows(n).Item("Tyu2_5"), "")
                        DataTyukihyo1Data.Tyu2_6 = cc.bsVal(.TableSet.Rows(n).Item("Tyu2_6"), "")
                        DataTyukihyo1Data.Tyu3_1_1 = cc.bsVal(.TableSet.Rows(n).Item("Tyu3_1_1"), "")
                        DataTyukihyo1Data.Tyu3_1_2 = cc.bsVal(.TableSet.Rows(n).Item("Tyu3_1_2"), "")
                        ' The 0L fallback keeps the value Long, matching the field.
                        DataTyukihyo1Data.TegataWaribiki = cc.bsVal(.TableSet.Rows(n).Item("TegataWaribiki"), 0L)
                        DataTyukihyo1Data.TegataJouto = cc.bsVal(.TableSet.Rows(n).Item("TegataJouto"), 0L)
                        DataTyukihyo1Data.Tyu3_2 = cc.bsVal(.TableSet.Rows(n).Item("Tyu3_2"), "")
                        DataTyukihyo1Data.Tyu3_3 = cc.bsVal(.TableSet.Rows(n).Item("Tyu3_3"), "")
                        DataTyukihyo1Data.Tyu3_4 = cc.bsVal(.TableSet.Rows(n).Item("Tyu3_4"), "")
                        DataTyukihyo1Data.Tyu3_5 = cc.bsVal(.TableSet.Rows(n).Item("Tyu3_5"), "")
                        ' The stored update time is loaded, but GetSqlInsert does not write it
                        ' back.
                        DataTyukihyo1Data.KoushinDate = cc.bsVal(.TableSet.Rows(n).Item("KoushinDate"), #1/1/1753#)

                        'A20.03.19：中表審査汎用化No1
                        '有増（2019年4月）対応 ：Tyu2_5_2追加
                        DataTyukihyo1Data.Tyu2_5_2 = cc.bsVal(.TableSet.Rows(n).Item("Tyu2_5_2"), "")
                        ' Missing or null values in these columns become empty strings.
                        DataTyukihyo1Data.Taishaku_Miseikouji = cc.bsVal(.TableSet.Rows(n).Item("Taishaku_Miseikouji"), "")
                        DataTyukihyo1Data.Tyu20301 = cc.bsVal(.TableSet.Rows(n).Item("Tyu20301"), "")
                        DataTyukihyo1Data.Tyu20401 = cc.bsVal(.TableSet.Rows(n).Item("Tyu20401"), "")
                        DataTyukihyo1Data.Tyu20501 = cc.bsVal(.TableSet.Rows(n).Item("Tyu20501"), "")
                        DataTyukihyo1Data.Tyu20601 = cc.bsVal(.TableSet.Rows(n).Item("Tyu20601"), "")
                        'A20.03.19：中表審査汎用化No1

                        GetData = True
                    End If
                End If
            End With
        Catch exThrown As Exception
            ' As in the other GetData methods, fields set before the exception stay changed and
            ' False is returned.
            ErrMsg = exThrown.Message
        End Try
        Return GetData
    End Function

    ''' <summary>
    ''' Returns the DELETE text for all rows with the given ShinsaCode; no row is removed here, only
    ''' the text is produced.
    ''' </summary>
    Public Overloads Function GetSqlDelete(ByVal ShinsaCode As Integer) As String
        GetSqlDelete = ""
        Try
            With db
                ' Clear drops any SELECT or INSERT clauses left in db, so DeleteFromWhere sees
                ' only this table and filter.
                .Clear()
                .AddFrom(TableName)
                .AddWhere("ShinsaCode", "=", ShinsaCode)
                ' If building throws, the catch below is empty, ErrMsg is not set and the caller
                ' gets an empty string.
                GetSqlDelete = .DeleteFromWhere()
            End With
        Catch exThrown As Exception
        End Try
        ' An empty string here means the statement could not be built.
        Return GetSqlDelete
    End Function


    ''' <summary>
    ''' Shadows hides any base GetSqlInsert; the statement carries every structure field plus an
    ''' update time.
    ''' </summary>
    Public Shadows Function GetSqlInsert() As String
        GetSqlInsert = ""
        Try
            With db
                .Clear()
                .AddFrom(TableName)
                ' The key comes from the structure, so it must be assigned or loaded first,
                ' otherwise the constructor's 0 is inserted.
                .AddInsert("ShinsaCode", DataTyukihyo1Data.ShinsaCode)
                .AddInsert("Tyu1", DataTyukihyo1Data.Tyu1)
                .AddInsert("Tyu2_1", DataTyukihyo1Data.Tyu2_1)
                .AddInsert("Tyu2_2", DataTyukihyo1Data.Tyu2_2)
                .AddInsert("Tyu2_3", DataTyukihyo1Data.Tyu2_3)
                .AddInsert("Tyu2_4", DataTyukihyo1Data.Tyu2_4)
                .AddInsert("Tyu2_5", DataTyukihyo1Data.Tyu2_5)
                .AddInsert("Tyu2_6", DataTyukihyo1Data.Tyu2_6)
                .AddInsert("Tyu3_1_1", DataTyukihyo1Data.Tyu3_1_1)
                .AddInsert("Tyu3_1_2", DataTyukihyo1Data.Tyu3_1_2)
                .AddInsert("TegataWaribiki", DataTyukihyo1Data.TegataWaribiki)
                .AddInsert("TegataJouto", DataTyukihyo1Data.TegataJouto)
                .AddInsert("Tyu3_2", DataTyukihyo1Data.Tyu3_2)
                .AddInsert("Tyu3_3", DataTyukihyo1Data.Tyu3_3)
                .AddInsert("Tyu3_4", DataTyukihyo1Data.Tyu3_4)
                .AddInsert("Tyu3_5", DataTyukihyo1Data.Tyu3_5)
                ' The update time is always the current local time; DataTyukihyo1Data.KoushinDate
                ' is not used.
                .AddInsert("KoushinDate", Now())

                '有増（2019年4月）対応 ：Tyu2_5_2追加
                .AddInsert("Tyu2_5_2", DataTyukihyo1Data.Tyu2_5_2)
                ' Column order here need not follow GetData, since each value is paired with its
                ' column name.
                .AddInsert("Taishaku_Miseikouji", DataTyukihyo1Data.Taishaku_Miseikouji)
                .AddInsert("Tyu20301", DataTyukihyo1Data.Tyu20301)
                .AddInsert("Tyu20401", DataTyukihyo1Data.Tyu20401)
                .AddInsert("Tyu20501", DataTyukihyo1Data.Tyu20501)
                .AddInsert("Tyu20601", DataTyukihyo1Data.Tyu20601)

                ' The INSERT text is produced from the table set by AddFrom and the pairs added
                ' above.
                GetSqlInsert = .InsertFromValue()
            End With
        Catch exThrown As Exception

        End Try
        ' Empty when an exception was thrown while building, because the catch does nothing.
        Return GetSqlInsert
    End Function

End Class

''' <summary>
''' Maps the Tyukihyo2 table with the same load, delete and insert pattern as DbTableTyukihyo1.
''' </summary>
Public Class DbTableTyukihyo2
    Inherits ShinsaDataCls

    '中表２テーブル
    Private Const TableName As String = "Tyukihyo2"

    ''' <summary>
    ''' One row of the Tyukihyo2 table; all fields are strings apart from ShinsaCode, Kaikeikansanin
    ''' and KoushinDate.
    ''' </summary>
    Structure TableTyukihyo2Data
        Dim ShinsaCode As Integer           '審査コード
        Dim Tyu4_1 As String                '項目4-(1) ：経理処理に関する和文意見
        Dim Tyu4_2 As String                '項目4-(2) ：経理処理の重要性と判断
        Dim Tyu4_3 As String                '項目4-(3) ：意見に副次する事項(訂正計算書作成の必要性)
        Dim Tyu4_4 As String                '項目4-(4) ：意見に副次する事項（その他）
        Dim Tyu4_5 As String                '項目5-(5)4） ：意見に副次する事項（重要な後発事象に対する処理）

        Dim Tyu5_1 As String                '項目5-(1) ：解消状況及び今後の 解消方針備考欄（次期の売上高）
        Dim Tyu5_2 As String                '項目5-(1) ：解消状況及び今後の 解消方針備考欄（修正の結果生じる繰越損益金の合計）
        Dim Tyu5_3 As String                '項目5-(5) ：（修正の結果資本金 等となっている金額）
        Dim Tyu5_4 As String                '項目5-(6)3) ：（重要な後発事象）
        Dim Tyu6 As String                  '項目6    ：監査証明の種類および日付
        Dim Tyu7 As String                  '項目7    ：被合併法人の前期の届出状況

        ''' <summary>
        ''' Integer, unlike the nearby text fields, so its fallback in GetData is 0.
        ''' </summary>
        Dim Kaikeikansanin As Integer       '会計参与の有無
        Dim Tyu8_2 As String                '項目8-(2) ：会計参与の有無
        Dim Tyu8_3 As String                '項目8-(3) ：会計参与の有無-：社員・株主

        Dim Tyu9_1 As String                '項目9-(1)： 経理処理に関する和文意見 (1)部分的な作成例
        Dim Tyu9_2 As String                '項目9-(2)： 連結財務諸表支障有  (2)全面的な作成例

        Dim Tyu10 As String                 '項目10  ： 連結財務諸表の作成

        Dim Tyu11 As String                 '項目11  ： 受取補償金等の有無
        Dim Tyu12 As String                 '項目12  ： 和文意見（主要な会計処理の方法）
        Dim KoushinDate As DateTime

        Dim Soneki_Kuriagegaku As String
        Dim Kinyu_Jokyo As String
        Dim Kinyu_Jika As String
        Dim Taishaku_Jokyo As String
        Dim Taishaku_Jika As String
    End Structure
    ''' <summary>
    ''' Filled by GetData or by the caller and read by GetSqlInsert.
    ''' </summary>
    Public DataTyukihyo2Data As TableTyukihyo2Data

    ''' <summary>
    ''' Gives every field the same fallback GetData uses for null columns.
    ''' </summary>
    Public Sub New()
        DataTyukihyo2Data.ShinsaCode = 0
        DataTyukihyo2Data.Tyu4_1 = ""
        DataTyukihyo2Data.Tyu4_2 = ""
        DataTyukihyo2Data.Tyu4_3 = ""
        DataTyukihyo2Data.Tyu4_4 = ""
        DataTyukihyo2Data.Tyu4_5 = ""
        DataTyukihyo2Data.Tyu5_1 = ""
        DataTyukihyo2Data.Tyu5_2 = ""
        DataTyukihyo2Data.Tyu5_3 = ""
        DataTyukihyo2Data.Tyu5_4 = ""
        DataTyukihyo2Data.Tyu6 = ""
        DataTyukihyo2Data.Tyu7 = ""
        DataTyukihyo2Data.Kaikeikansanin = 0
        DataTyukihyo2Data.Tyu8_2 = ""
        DataTyukihyo2Data.Tyu8_3 = ""
        DataTyukihyo2Data.Tyu9_1 = ""
        DataTyukihyo2Data.Tyu9_2 = ""
        DataTyukihyo2Data.Tyu10 = ""
        DataTyukihyo2Data.Tyu11 = ""
        DataTyukihyo2Data.Tyu12 = ""
        DataTyukihyo2Data.KoushinDate = #1/1/1753#
        DataTyukihyo2Data.Soneki_Kuriagegaku = ""
        DataTyukihyo2Data.Kinyu_Jokyo = ""
        DataTyukihyo2Data.Kinyu_Jika = ""
        DataTyukihyo2Data.Taishaku_Jokyo = ""
        DataTyukihyo2Data.Taishaku_Jika = ""
    End Sub

    ''' <summary>
    ''' Unlike DbTableTyukihyo1, this method copies the first matching row, so with duplicate
    ''' ShinsaCode rows the two classes can pick different rows.
    ''' </summary>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        GetData = False
        Try
            With db
                .Clear()
                .AddSelect("*")
                .AddFrom(TableName)
                .AddWhere("ShinsaCode", "=", ShinsaCode)
                If .GetDataSet(.SelectFromWhereOrder()) Then
                    ' When no row matches, the structure is left unchanged and False is returned.
                    If .TableSet.Rows.Count > 0 Then
                        DataTyukihyo2Data.ShinsaCode = cc.bsVal(.TableSet.Rows(0).Item("ShinsaCode"), 0)
                        DataTyukihyo2Data.Tyu4_1 = cc.bsVal(.TableSet.Rows(0).Item("Tyu4_1"), "")
                        DataTyukihyo2Data.Tyu4_2 = cc.bsVal(.TableSet.Rows(0).Item("Tyu4_2"), "")
                        DataTyukihyo2Data.Tyu4_3 = cc.bsVal(.TableSet.Rows(0).Item("Tyu4_3"), "")
                        DataTyukihyo2Data.Tyu4_4 = cc.bsVal(.TableSet.Rows(0).Item("Tyu4_4"), "")
                        DataTyukihyo2Data.Tyu4_5 = cc.bsVal(.TableSet.Rows(0).Item("Tyu4_5"), "")
                        DataTyukihyo2Data.Tyu5_1 = cc.bsVal(.TableSet.Rows(0).Item("Tyu5_1"), "")
                        DataTyukihyo2Data.Tyu5_2 = cc.bsVal(.TableSet.Rows(0).Item("Tyu5_2"), "")
                        DataTyukihyo2Data.Tyu5_3 = cc.bsVal(.TableSet.Rows(0).Item("Tyu5_3"), "")
                        DataTyukihyo2Data.Tyu5_4 = cc.bsVal(.TableSet.Rows(0).Item("Tyu5_4"), "")
                        DataTyukihyo2Data.Tyu6 = cc.bsVal(.TableSet.Rows(0).Item("Tyu6"), "")
                        DataTyukihyo2Data.Tyu7 = cc.bsVal(.TableSet.Rows(0).Item("Tyu7"), "")
                        ' A null column gives 0, the same as a new object.
                        DataTyukihyo2Data.Kaikeikansanin = cc.bsVal(.TableSet.Rows(0).Item("Kaikeikansanin"), 0)
                        DataTyukihyo2Data.Tyu8_2 = cc.bsVal(.TableSet.Rows(0).Item("Tyu8_2"), "")
                        DataTyukihyo2Data.Tyu8_3 = cc.bsVal(.TableSet.Rows(0).Item("Tyu8_3"), "")
                        DataTyukihyo2Data.Tyu9_1 = cc.bsVal(.TableSet.Rows(0).Item("Tyu9_1"), "")
                        DataTyukihyo2Data.Tyu9_2 = cc.bsVal(.TableSet.Rows(0).Item("Tyu9_2"), "")
                        DataTyukihyo2Data.Tyu10 = cc.bsVal(.TableSet.Rows(0).Item("Tyu10"), "")
                        DataTyukihyo2Data.Tyu11 = cc.bsVal(.TableSet.Rows(0).Item("Tyu11"), "")
                        DataTyukihyo2Data.Tyu12 = cc.bsVal(.TableSet.Rows(0).Item("Tyu12"), "")
                        ' Loaded for reading only; GetSqlInsert writes Now() instead.
                        DataTyukihyo2Data.KoushinDate = cc.bsVal(.TableSet.Rows(0).Item("KoushinDate"), #1/1/1753#)

                        ' These five string columns are read with an empty-string fallback, like
                        ' the Tyu fields.
                        DataTyukihyo2Data.Soneki_Kuriagegaku = cc.bsVal(.TableSet.Rows(0).Item("Soneki_Kuriagegaku"), "")
                        DataTyukihyo2Data.Kinyu_Jokyo = cc.bsVal(.TableSet.Rows(0).Item("Kinyu_Jokyo"), "")
                        DataTyukihyo2Data.Kinyu_Jika = cc.bsVal(.TableSet.Rows(0).Item("Kinyu_Jika"), "")
                        DataTyukihyo2Data.Taishaku_Jokyo = cc.bsVal(.TableSet.Rows(0).Item("Taishaku_Jokyo"), "")
                        DataTyukihyo2Data.Taishaku_Jika = cc.bsVal(.TableSet.Rows(0).Item("Taishaku_Jika"), "")
                        GetData = True
                    End If
                End If
            End With
        Catch exThrown As Exception
            ' The message is stored in ErrMsg; any fields already copied keep their new values.
            ErrMsg = exThrown.Message
        End Try
        Return GetData
    End Function

    ''' <summary>
    ''' Builds the DELETE text for every row with this ShinsaCode; if building fails it returns an
    ''' empty string and ErrMsg is not set.
    ''' </summary>
    Public Overloads Function GetSqlDelete(ByVal ShinsaCode As Integer) As String
        GetSqlDelete = ""
        Try
            With db
                .Clear()
                .AddFrom(TableName)
                .AddWhere("ShinsaCode", "=", ShinsaCode)
                GetSqlDelete = .DeleteFromWhere()
            End With
        Catch exThrown As Exception
        End Try
        Return GetSqlDelete
    End Function


    ''' <summary>
    ''' Builds the INSERT text from DataTyukihyo2Data; the structure must already hold the intended
    ''' ShinsaCode and values.
    ''' </summary>
    Public Shadows Function GetSqlInsert() As String
        GetSqlInsert = ""
        Try
            With db
                .Clear()
                .AddFrom(TableName)
                .AddInsert("ShinsaCode", DataTyukihyo2Data.ShinsaCode)
                .AddInsert("Tyu4_1", DataTyukihyo2Data.Tyu4_1)
                .AddInsert("Tyu4_2", DataTyukihyo2Data.Tyu4_2)
                .AddInsert("Tyu4_3", DataTyukihyo2Data.Tyu4_3)
                .AddInsert("Tyu4_4", DataTyukihyo2Data.Tyu4_4)
                .AddInsert("Tyu4_5", DataTyukihyo2Data.Tyu4_5)
                .AddInsert("Tyu5_1", DataTyukihyo2Data.Tyu5_1)
                .AddInsert("Tyu5_2", DataTyukihyo2Data.Tyu5_2)
                .AddInsert("Tyu5_3", DataTyukihyo2Data.Tyu5_3)
                .AddInsert("Tyu5_4", DataTyukihyo2Data.Tyu5_4)
                .AddInsert("Tyu6", DataTyukihyo2Data.Tyu6)
                .AddInsert("Tyu7", DataTyukihyo2Data.Tyu7)
                ' Inserted as the Integer held in the structure.
                .AddInsert("Kaikeikansanin", DataTyukihyo2Data.Kaikeikansanin)
                .AddInsert("Tyu8_2", DataTyukihyo2Data.Tyu8_2)
                .AddInsert("Tyu8_3", DataTyukihyo2Data.Tyu8_3)
                .AddInsert("Tyu9_1", DataTyukihyo2Data.Tyu9_1)
                .AddInsert("Tyu9_2", DataTyukihyo2Data.Tyu9_2)
                .AddInsert("Tyu10", DataTyukihyo2Data.Tyu10)
                .AddInsert("Tyu11", DataTyukihyo2Data.Tyu11)
                .AddInsert("Tyu12", DataTyukihyo2Data.Tyu12)
                ' The time is taken when the text is built, not when it is run.
                .AddInsert("KoushinDate", Now())

                .AddInsert("Soneki_Kuriagegaku", DataTyukihyo2Data.Soneki_Kuriagegaku)
                .AddInsert("Kinyu_Jokyo", DataTyukihyo2Data.Kinyu_Jokyo)
                .AddInsert("Kinyu_Jika", DataTyukihyo2Data.Kinyu_Jika)
                .AddInsert("Taishaku_Jokyo", DataTyukihyo2Data.Taishaku_Jokyo)
                .AddInsert("Taishaku_Jika", DataTyukihyo2Data.Taishaku_Jika)
                ' An exception before this point leaves the result as the empty string set at the
                ' top.
                GetSqlInsert = .InsertFromValue()
            End With
        Catch exThrown As Exception

        End Try
        Return GetSqlInsert
    End Function


End Class
