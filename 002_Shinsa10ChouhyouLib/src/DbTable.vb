''' <summary>
''' 個人貸借対照表資産明細
''' </summary>
Public Class DbTableKojinTaisyakuShisan
    Inherits ShinsaDataCls

    ' テーブル名
    Private Const TableName As String = "KojinTaisyakuShisan"

    ''' <summary>
    ''' 個人貸借対照表資産明細データ
    ''' </summary>
    Public DataKojinTaisyakuShisanData As TableKojinTaisyakuShisanData

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    Public Sub New()

        'データ初期値設定
        With DataKojinTaisyakuShisanData
            ' The constructor gives every field of the structure a known starting value. When no
            ' row matches, GetData leaves the structure untouched, so callers see zeros, empty
            ' strings and the fixed date rather than unset members.
            .ShinsaCode = 0
            .GenkinYokin = 0
            .UketoriTegata = 0
            .Misyuukin = 0
            .Yuukasyouken = 0
            .Shisyutukin = 0
            .Zairyou = 0
            ' A String member of a structure starts as Nothing. Setting "" here means the Kamoku
            ' fields read as empty strings before any fetch, which matches the "" second argument
            ' GetData passes to cc.bsVal for the same fields.
            .Ryuudou_Kamoku1 = ""
            .Ryuudou_Gaku1 = 0
            .Ryuudou_Kamoku2 = ""
            .Ryuudou_Gaku2 = 0
            .Ryuudou_Kamoku3 = ""
            .Ryuudou_Gaku3 = 0
            .Ryuudou_Kamoku4 = ""
            .Ryuudou_Gaku4 = 0
            .Ryuudou_Kamoku5 = ""
            .Ryuudou_Gaku5 = 0
            .Ryuudou_Kamoku6 = ""
            .Ryuudou_Gaku6 = 0
            .Ryuudou_Kamoku7 = ""
            .Ryuudou_Gaku7 = 0
            .Ryuudou_Kamoku8 = ""
            .Ryuudou_Gaku8 = 0
            .Ryuudou_Kamoku9 = ""
            .Ryuudou_Gaku9 = 0
            .Ryuudou_Kamoku10 = ""
            .Ryuudou_Gaku10 = 0
            ' UrikakeKin sits between the tenth and eleventh Ryuudou pair. It takes the same
            ' position in the structure and in GetData, so the three lists can be compared line by
            ' line when a column is added or removed.
            .UrikakeKin = 0
            .Ryuudou_Kamoku11 = ""
            .Ryuudou_Gaku11 = 0
            .Ryuudou_Kamoku12 = ""
            .Ryuudou_Gaku12 = 0
            .Ryuudou_Kamoku13 = ""
            .Ryuudou_Gaku13 = 0
            .Ryuudou_Kamoku14 = ""
            .Ryuudou_Gaku14 = 0
            .Ryuudou_Sonota = 0
            .Ryuudou_Kashidaore = 0
            .RyuudouShisan = 0
            .Tatemono = 0
            .Kikai = 0
            .Kougu = 0
            .Toti = 0
            .KensetuKari = 0
            .Saiken = 0
            .Kotei_Kamoku1 = ""
            .Kotei_Gaku1 = 0
            .Kotei_Kamoku2 = ""
            .Kotei_Gaku2 = 0
            .Kotei_Kamoku3 = ""
            .Kotei_Gaku3 = 0
            .Kotei_Kamoku4 = ""
            .Kotei_Gaku4 = 0
            .Kotei_Kamoku5 = ""
            .Kotei_Gaku5 = 0
            .Kotei_Sonota = 0
            .KoteiShisan = 0
            .Shisan = 0
            ' This date literal is the same one GetData passes as the second argument for
            ' KoushinDate, so both paths give the field the same starting value.
            .KoushinDate = #1/1/1753#
        End With
    End Sub

    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <param name="ShinsaCode">審査コード</param>
    ''' <returns>処理結果(True = 取得OK)</returns>
    Public Function GetData(ByVal ShinsaCode As Integer) As Boolean

        ' Holds the index of the single row that is copied into the structure; it is set only
        ' after at least one row is known to exist.
        Dim Reccnt As Integer

        ' Set before the Try, so every path that does not reach the final assignment returns
        ' False. That covers both a missing row and an exception.
        GetData = False

        Try

            ' The query is built in order: clear, select all columns, the table named by
            ' TableName, then a filter on ShinsaCode equal to the argument. GetDataSet then runs
            ' the statement that SelectFromWhereOrder returns.
            db.Clear()

            ' 抽出項目
            db.AddSelect("*")

            ' テーブル
            db.AddFrom(TableName)

            ' 条件
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            'SQL文
            If db.GetDataSet(db.SelectFromWhereOrder) = True AndAlso db.TableSet.Rows.Count > 0 Then

                ' Rows.Count - 1 is the index of the last row. With one matching row it is 0; with
                ' three rows it is 2, so the last of them is read. The AndAlso test above only
                ' reads Rows.Count when GetDataSet returned True and requires a count above zero,
                ' so the index is never -1.
                Reccnt = db.TableSet.Rows.Count - 1

                'データ設定
                With DataKojinTaisyakuShisanData
                    ' Every field is read from the same row and passed to cc.bsVal. The second
                    ' argument always equals the constructor's initial value for that field: 0 for
                    ' Integer members, "" for Kamoku members and the fixed date for KoushinDate.
                    .ShinsaCode = cc.bsVal(db.TableSet.Rows(Reccnt)("ShinsaCode"), 0)
                    .GenkinYokin = cc.bsVal(db.TableSet.Rows(Reccnt)("GenkinYokin"), 0)
                    .UketoriTegata = cc.bsVal(db.TableSet.Rows(Reccnt)("UketoriTegata"), 0)
                    .Misyuukin = cc.bsVal(db.TableSet.Rows(Reccnt)("Misyuukin"), 0)
                    .Yuukasyouken = cc.bsVal(db.TableSet.Rows(Reccnt)("Yuukasyouken"), 0)
                    .Shisyutukin = cc.bsVal(db.TableSet.Rows(Reccnt)("Shisyutukin"), 0)
                    .Zairyou = cc.bsVal(db.TableSet.Rows(Reccnt)("Zairyou"), 0)
                    .Ryuudou_Kamoku1 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku1"), "")
                    .Ryuudou_Gaku1 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku1"), 0)
                    .Ryuudou_Kamoku2 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku2"), "")
                    .Ryuudou_Gaku2 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku2"), 0)
                    .Ryuudou_Kamoku3 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku3"), "")
                    .Ryuudou_Gaku3 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku3"), 0)
                    .Ryuudou_Kamoku4 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku4"), "")
                    .Ryuudou_Gaku4 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku4"), 0)
                    .Ryuudou_Kamoku5 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku5"), "")
                    .Ryuudou_Gaku5 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku5"), 0)
                    .Ryuudou_Kamoku6 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku6"), "")
                    .Ryuudou_Gaku6 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku6"), 0)
                    .Ryuudou_Kamoku7 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku7"), "")
                    .Ryuudou_Gaku7 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku7"), 0)
                    .Ryuudou_Kamoku8 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku8"), "")
                    .Ryuudou_Gaku8 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku8"), 0)
                    .Ryuudou_Kamoku9 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku9"), "")
                    .Ryuudou_Gaku9 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku9"), 0)
                    .Ryuudou_Kamoku10 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku10"), "")
                    .Ryuudou_Gaku10 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku10"), 0)
                    .UrikakeKin = cc.bsVal(db.TableSet.Rows(Reccnt)("UrikakeKin"), 0)
                    .Ryuudou_Kamoku11 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku11"), "")
                    .Ryuudou_Gaku11 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku11"), 0)
                    .Ryuudou_Kamoku12 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku12"), "")
                    .Ryuudou_Gaku12 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku12"), 0)
                    .Ryuudou_Kamoku13 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku13"), "")
                    .Ryuudou_Gaku13 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku13"), 0)
                    .Ryuudou_Kamoku14 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kamoku14"), "")
                    .Ryuudou_Gaku14 = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Gaku14"), 0)
                    .Ryuudou_Sonota = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Sonota"), 0)
                    .Ryuudou_Kashidaore = cc.bsVal(db.TableSet.Rows(Reccnt)("Ryuudou_Kashidaore"), 0)
                    ' RyuudouShisan, KoteiShisan and Shisan are copied as stored. This method does
                    ' not add up the detail amounts or compare them with these totals.
                    .RyuudouShisan = cc.bsVal(db.TableSet.Rows(Reccnt)("RyuudouShisan"), 0)
                    .Tatemono = cc.bsVal(db.TableSet.Rows(Reccnt)("Tatemono"), 0)
                    .Kikai = cc.bsVal(db.TableSet.Rows(Reccnt)("Kikai"), 0)
                    .Kougu = cc.bsVal(db.TableSet.Rows(Reccnt)("Kougu"), 0)
                    .Toti = cc.bsVal(db.TableSet.Rows(Reccnt)("Toti"), 0)
                    .KensetuKari = cc.bsVal(db.TableSet.Rows(Reccnt)("KensetuKari"), 0)
                    .Saiken = cc.bsVal(db.TableSet.Rows(Reccnt)("Saiken"), 0)
                    .Kotei_Kamoku1 = cc.bsVal(db.TableSet.Rows(Reccnt)("Kotei_Kamoku1"), "")
                    .Kotei_Gaku1 = cc.bsVal(db.TableSet.Rows(Reccnt)("Kotei_Gaku1"), 0)
                    .Kotei_Kamoku2 = cc.bsVal(db.TableSet.Rows(Reccnt)("Kotei_Kamoku2"), "")
                    .Kotei_Gaku2 = cc.bsVal(db.TableSet.Rows(Reccnt)("Kotei_Gaku2"), 0)
                    .Kotei_Kamoku3 = cc.bsVal(db.TableSet.Rows(Reccnt)("Kotei_Kamoku3"), "")
                    .Kotei_Gaku3 = cc.bsVal(db.TableSet.Rows(Reccnt)("Kotei_Gaku3"), 0)
                    .Kotei_Kamoku4 = cc.bsVal(db.TableSet.Rows(Reccnt)("Kotei_Kamoku4"), "")
                    .Kotei_Gaku4 = cc.bsVal(db.TableSet.Rows(Reccnt)("Kotei_Gaku4"), 0)
                    .Kotei_Kamoku5 = cc.bsVal(db.TableSet.Rows(Reccnt)("Kotei_Kamoku5"), "")
                    .Kotei_Gaku5 = cc.bsVal(db.TableSet.Rows(Reccnt)("Kotei_Gaku5"), 0)
                    .Kotei_Sonota = cc.bsVal(db.TableSet.Rows(Reccnt)("Kotei_Sonota"), 0)
                    .KoteiShisan = cc.bsVal(db.TableSet.Rows(Reccnt)("KoteiShisan"), 0)
                    .Shisan = cc.bsVal(db.TableSet.Rows(Reccnt)("Shisan"), 0)
                    ' KoushinDate is the only field given a Date as its second argument, matching
                    ' the Date type of the member it fills.
                    .KoushinDate = cc.bsVal(db.TableSet.Rows(Reccnt)("KoushinDate"), #1/1/1753#)
                End With

                'レコードあり
                GetData = True

            End If

        Catch ex As Exception
            ' If an exception occurs partway through the With block, fields assigned before it
            ' keep their new values and later ones keep what they held. GetData stays False and
            ' the exception message is left in ErrMsg for the caller.
            ErrMsg = ex.Message
        End Try

    End Function

    ''' <summary>
    ''' 個人貸借対照表資産明細データ
    ''' </summary>
    Public Structure TableKojinTaisyakuShisanData
        ''' <summary>
        ''' ShinsaCode is the column filtered on in GetData and is copied back from the row. After a
        ''' True result it therefore equals the argument passed in.
        ''' </summary>
        Public ShinsaCode As Integer
        ''' <summary>
        ''' Amounts are Integer, so each holds values from -2,147,483,648 to 2,147,483,647.
        ''' </summary>
        Public GenkinYokin As Integer
        Public UketoriTegata As Integer
        Public Misyuukin As Integer
        Public Yuukasyouken As Integer
        Public Shisyutukin As Integer
        Public Zairyou As Integer
        ''' <summary>
        ''' Each Kamoku String pairs with the Gaku Integer that follows it. The structure has
        ''' fourteen Ryuudou pairs and five Kotei pairs, and the constructor and GetData both handle
        ''' every pair.
        ''' </summary>
        Public Ryuudou_Kamoku1 As String
        Public Ryuudou_Gaku1 As Integer
        Public Ryuudou_Kamoku2 As String
        Public Ryuudou_Gaku2 As Integer
        Public Ryuudou_Kamoku3 As String
        Public Ryuudou_Gaku3 As Integer
        Public Ryuudou_Kamoku4 As String
        Public Ryuudou_Gaku4 As Integer
        Public Ryuudou_Kamoku5 As String
        Public Ryuudou_Gaku5 As Integer
        Public Ryuudou_Kamoku6 As String
        Public Ryuudou_Gaku6 As Integer
        Public Ryuudou_Kamoku7 As String
        Public Ryuudou_Gaku7 As Integer
        Public Ryuudou_Kamoku8 As String
        Public Ryuudou_Gaku8 As Integer
        Public Ryuudou_Kamoku9 As String
        Public Ryuudou_Gaku9 As Integer
        Public Ryuudou_Kamoku10 As String
        Public Ryuudou_Gaku10 As Integer
        Public UrikakeKin As Integer
        Public Ryuudou_Kamoku11 As String
        Public Ryuudou_Gaku11 As Integer
        Public Ryuudou_Kamoku12 As String
        Public Ryuudou_Gaku12 As Integer
        Public Ryuudou_Kamoku13 As String
        Public Ryuudou_Gaku13 As Integer
        Public Ryuudou_Kamoku14 As String
        Public Ryuudou_Gaku14 As Integer
        ''' <summary>
        ''' Ryuudou_Sonota, Ryuudou_Kashidaore and RyuudouShisan follow the fourteenth Ryuudou pair.
        ''' Kotei_Sonota and KoteiShisan follow the fifth Kotei pair in the same way.
        ''' </summary>
        Public Ryuudou_Sonota As Integer
        Public Ryuudou_Kashidaore As Integer
        Public RyuudouShisan As Integer
        Public Tatemono As Integer
        Public Kikai As Integer
        Public Kougu As Integer
        Public Toti As Integer
        Public KensetuKari As Integer
        Public Saiken As Integer
        Public Kotei_Kamoku1 As String
        Public Kotei_Gaku1 As Integer
        Public Kotei_Kamoku2 As String
        Public Kotei_Gaku2 As Integer
        Public Kotei_Kamoku3 As String
        Public Kotei_Gaku3 As Integer
        Public Kotei_Kamoku4 As String
        Public Kotei_Gaku4 As Integer
        Public Kotei_Kamoku5 As String
        Public Kotei_Gaku5 As Integer
        Public Kotei_Sonota As Integer
        Public KoteiShisan As Integer
        Public Shisan As Integer
        ''' <summary>
        ''' Because DataKojinTaisyakuShisanData is a field rather than a property, the With blocks
        ''' above assign into the stored structure itself and not into a copy.
        ''' </summary>
        Public KoushinDate As Date
    End Structure
End Class

''' <summary>
''' 個人決算期
''' </summary>
Public Class DbTableKojiseko
    Inherits ShinsaDataCls

    ' テーブル名
    Private Const TableName As String = "Kojiseko"

    ''' <summary>
    ''' 個人決算期データ
    ''' </summary>
    Public DataKojisekoData As TableKojisekoData

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    Public Sub New()

        'データ初期値設定
        With DataKojisekoData
            ' As in the asset class, each member gets a starting value that GetData leaves in
            ' place when no row matches. The four periods Choku4, Choku3, Choku2 and Touki each
            ' have a Kessanki number and a From/To date pair.
            .ShinsaCode = 0
            .Choku4Hissu = 0
            .Choku4Kessanki = 0
            .Choku4FromYMD = #1/1/1753#
            .Choku4ToYMD = #1/1/1753#
            .Choku3Kessanki = 0
            .Choku3FromYMD = #1/1/1753#
            .Choku3ToYMD = #1/1/1753#
            .Choku2Kessanki = 0
            .Choku2FromYMD = #1/1/1753#
            .Choku2ToYMD = #1/1/1753#
            .ToukiKessanki = 0
            .ToukiFromYMD = #1/1/1753#
            .ToukiToYMD = #1/1/1753#
            ' KoushinDate starts with the same date literal as the From/To members.
            .KoushinDate = #1/1/1753#
        End With
    End Sub

    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <param name="ShinsaCode">審査コード</param>
    ''' <returns>処理結果(True = 取得OK)</returns>
    Public Function GetData(ByVal ShinsaCode As Integer) As Boolean

        ' Starts False, so a missing row or an exception returns False with DataKojisekoData
        ' unchanged, apart from any fields already assigned before an exception.
        GetData = False

        Try

            ' The query is built by the same sequence as in the asset class: clear, select all
            ' columns, this TableName, then ShinsaCode equal to the argument.
            db.Clear()

            ' 抽出項目
            db.AddSelect("*")

            ' テーブル
            db.AddFrom(TableName)

            ' 条件
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            'SQL文
            If db.GetDataSet(db.SelectFromWhereOrder) = True AndAlso db.TableSet.Rows.Count > 0 Then

                'データ設定
                With DataKojisekoData
                    ' Reads Rows(0), the first row, whereas the asset class reads the last row.
                    ' With exactly one matching row both give the same result. The Rows.Count > 0
                    ' test guarantees that index 0 exists.
                    .ShinsaCode = cc.bsVal(db.TableSet.Rows(0)("ShinsaCode"), 0)
                    ' Choku4Hissu is an Integer read with 0 as its second argument, like the
                    ' Kessanki members. Nothing in this class reads it to decide whether the
                    ' Choku4 dates are loaded; all of them are always read.
                    .Choku4Hissu = cc.bsVal(db.TableSet.Rows(0)("Choku4Hissu"), 0)
                    .Choku4Kessanki = cc.bsVal(db.TableSet.Rows(0)("Choku4Kessanki"), 0)
                    ' Each From/To member is given the constructor's initial date as its second
                    ' argument, so the two paths agree on the starting value for every date.
                    .Choku4FromYMD = cc.bsVal(db.TableSet.Rows(0)("Choku4FromYMD"), #1/1/1753#)
                    .Choku4ToYMD = cc.bsVal(db.TableSet.Rows(0)("Choku4ToYMD"), #1/1/1753#)
                    .Choku3Kessanki = cc.bsVal(db.TableSet.Rows(0)("Choku3Kessanki"), 0)
                    .Choku3FromYMD = cc.bsVal(db.TableSet.Rows(0)("Choku3FromYMD"), #1/1/1753#)
                    .Choku3ToYMD = cc.bsVal(db.TableSet.Rows(0)("Choku3ToYMD"), #1/1/1753#)
                    .Choku2Kessanki = cc.bsVal(db.TableSet.Rows(0)("Choku2Kessanki"), 0)
                    .Choku2FromYMD = cc.bsVal(db.TableSet.Rows(0)("Choku2FromYMD"), #1/1/1753#)
                    .Choku2ToYMD = cc.bsVal(db.TableSet.Rows(0)("Choku2ToYMD"), #1/1/1753#)
                    ' The Touki group is read last among the periods, after Choku4, Choku3 and
                    ' Choku2, which is the same order the constructor uses.
                    .ToukiKessanki = cc.bsVal(db.TableSet.Rows(0)("ToukiKessanki"), 0)
                    .ToukiFromYMD = cc.bsVal(db.TableSet.Rows(0)("ToukiFromYMD"), #1/1/1753#)
                    .ToukiToYMD = cc.bsVal(db.TableSet.Rows(0)("ToukiToYMD"), #1/1/1753#)
                    .KoushinDate = cc.bsVal(db.TableSet.Rows(0)("KoushinDate"), #1/1/1753#)
                End With

                'レコードあり
                GetData = True

            End If

        Catch ex As Exception
            ' The message is kept in ErrMsg and the function returns False. A caller should check
            ' the return value before relying on DataKojisekoData.
            ErrMsg = ex.Message
        End Try

    End Function

    ''' <summary>
    ''' 個人決算期データ
    ''' </summary>
    Public Structure TableKojisekoData
        ''' <summary>
        ''' ShinsaCode is the column filtered on in GetData. After a True result it equals the
        ''' argument passed in.
        ''' </summary>
        Public ShinsaCode As Integer
        Public Choku4Hissu As Integer
        Public Choku4Kessanki As Integer
        ''' <summary>
        ''' Each period is held as a From and To Date. This class does not check that From comes
        ''' before To or that the periods are in sequence.
        ''' </summary>
        Public Choku4FromYMD As Date
        Public Choku4ToYMD As Date
        Public Choku3Kessanki As Integer
        Public Choku3FromYMD As Date
        Public Choku3ToYMD As Date
        Public Choku2Kessanki As Integer
        Public Choku2FromYMD As Date
        Public Choku2ToYMD As Date
        Public ToukiKessanki As Integer
        Public ToukiFromYMD As Date
        Public ToukiToYMD As Date
        ''' <summary>
        ''' DataKojisekoData is a field of this structure type, so the With blocks assign into it
        ''' directly.
        ''' </summary>
        Public KoushinDate As Date
    End Structure

End Class
