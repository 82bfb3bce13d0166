''' <summary>
''' 個人損益計算書のデータアクセスクラス
''' </summary>
Public Class DbTableKojinSonekiKeisanSyo
    Inherits ShinsaDataCls

    ''' <summary>
    ''' GetData passes this constant as the table name when it builds its query, so every read this
    ''' class makes goes to the table named here.
    ''' </summary>
    Private Const TableName As String = "KojinSonekiKeisanSyo"      'テーブル名

    '個人損益計算書データ
    Public DataKojinSonekiKeisanSyoData As TableKojinSonekiKeisanSyoData

    ''' <summary>
    '''  個人損益計算書テーブルの項目
    ''' </summary>
    Public Structure TableKojinSonekiKeisanSyoData
        ''' <summary>
        ''' GetData filters on ShinsaCode, but on a successful read it fills this field from the
        ''' row's own ShinsaCode column, not from the method argument.
        ''' </summary>
        Public ShinsaCode As Integer
        ''' <summary>
        ''' Each field has the same name as the column GetData reads into it. To add a column, add a
        ''' field here, an initial value in New and a read in GetData, all with the same spelling.
        ''' </summary>
        Public KanseiKouji As Integer
        Public KengyouUriage As Integer
        Public Uriagedaka As Integer
        Public Zairyouhi As Integer
        Public Roumuhi As Integer
        Public RoumuGaityuuhi As Integer
        Public Gaityuuhi As Integer
        Public Keihi As Integer
        Public KanseiKoujiGenka As Integer
        Public KengyouUriageGenka As Integer
        Public UriageGenka As Integer
        Public KanseiSouRiekiSon As Integer
        Public KengyouSouRiekiSon As Integer
        Public UriageSouRiekiSon As Integer
        Public Kyuuryou As Integer
        Public Taisyokukin As Integer
        Public HouteiHukuri As Integer
        Public HukuriKousei As Integer
        Public Syuuzeniji As Integer
        Public Jimuyouhin As Integer
        Public TuushinKoutuu As Integer
        Public Kounetuhi As Integer
        Public KoukokuSenden As Integer
        Public Kousaihi As Integer
        Public Kihukin As Integer
        Public TidaiYatin As Integer
        Public GenkaSyoukyaku As Integer
        Public Sozeikouka As Integer
        Public Hokenryou As Integer
        ''' <summary>
        ''' Kamoku (String) and Gaku (Integer) fields come in numbered pairs: seven for HanbaiKanri
        ''' and four each for Syuueki and Hiyou. New and GetData give the text half "" and the
        ''' amount half 0.
        ''' </summary>
        Public HanbaiKanri_Kamoku1 As String
        Public HanbaiKanri_Gaku1 As Integer
        Public HanbaiKanri_Kamoku2 As String
        Public HanbaiKanri_Gaku2 As Integer
        Public HanbaiKanri_Kamoku3 As String
        Public HanbaiKanri_Gaku3 As Integer
        Public HanbaiKanri_Kamoku4 As String
        Public HanbaiKanri_Gaku4 As Integer
        Public HanbaiKanri_Kamoku5 As String
        Public HanbaiKanri_Gaku5 As Integer
        Public HanbaiKanri_Kamoku6 As String
        Public HanbaiKanri_Gaku6 As Integer
        Public HanbaiKanri_Kamoku7 As String
        Public HanbaiKanri_Gaku7 As Integer
        ''' <summary>
        ''' Zappi, HanbaiKanri and EigyouRiekiSon are separate stored amounts. Nothing in this class
        ''' computes them from the fields above, so whatever the row holds is what the caller gets.
        ''' </summary>
        Public Zappi As Integer
        Public HanbaiKanri As Integer
        Public EigyouRiekiSon As Integer
        Public UketoriRisokuHaitou As Integer
        Public Syuueki_Kamoku1 As String
        Public Syuueki_Gaku1 As Integer
        Public Syuueki_Kamoku2 As String
        Public Syuueki_Gaku2 As Integer
        Public Syuueki_Kamoku3 As String
        Public Syuueki_Gaku3 As Integer
        Public Syuueki_Kamoku4 As String
        Public Syuueki_Gaku4 As Integer
        ''' <summary>
        ''' Syuueki_Sonota and EigyougaiSyuueki have no text partner and sit outside the numbered
        ''' Syuueki pairs.
        ''' </summary>
        Public Syuueki_Sonota As Integer
        Public EigyougaiSyuueki As Integer
        Public ShiharaiRisoku As Integer
        Public Hiyou_Kamoku1 As String
        Public Hiyou_Gaku1 As Integer
        Public Hiyou_Kamoku2 As String
        Public Hiyou_Gaku2 As Integer
        Public Hiyou_Kamoku3 As String
        Public Hiyou_Gaku3 As Integer
        Public Hiyou_Kamoku4 As String
        Public Hiyou_Gaku4 As Integer
        ''' <summary>
        ''' Hiyou_Sonota, EigyougaiHiyou and JigyounushiRiekiSon are plain amounts with no text
        ''' partner, read the same way as the other Integer fields.
        ''' </summary>
        Public Hiyou_Sonota As Integer
        Public EigyougaiHiyou As Integer
        Public JigyounushiRiekiSon As Integer
        ''' <summary>
        ''' KoushinDate is the only DateTime field. New and GetData both use the literal #1/1/1753#
        ''' for it, so keep the two literals the same.
        ''' </summary>
        Public KoushinDate As DateTime
    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' The Integer members would already be zero by language default. These assignments matter
        ' for the String members, which would otherwise be Nothing, and for KoushinDate, which
        ' would otherwise be DateTime.MinValue. After construction every text field is "" and the
        ' date is the 1753 literal, even before any GetData call.
        With DataKojinSonekiKeisanSyoData
            .ShinsaCode = 0
            .KanseiKouji = 0
            .KengyouUriage = 0
            .Uriagedaka = 0
            .Zairyouhi = 0
            .Roumuhi = 0
            .RoumuGaityuuhi = 0
            .Gaityuuhi = 0
            .Keihi = 0
            .KanseiKoujiGenka = 0
            .KengyouUriageGenka = 0
            .UriageGenka = 0
            .KanseiSouRiekiSon = 0
            .KengyouSouRiekiSon = 0
            .UriageSouRiekiSon = 0
            .Kyuuryou = 0
            .Taisyokukin = 0
            .HouteiHukuri = 0
            .HukuriKousei = 0
            .Syuuzeniji = 0
            .Jimuyouhin = 0
            .TuushinKoutuu = 0
            .Kounetuhi = 0
            .KoukokuSenden = 0
            .Kousaihi = 0
            .Kihukin = 0
            .TidaiYatin = 0
            .GenkaSyoukyaku = 0
            .Sozeikouka = 0
            .Hokenryou = 0
            ' The HanbaiKanri assignments run Kamoku 1–5, then Gaku 1–5, then the pairs for 6 and
            ' 7. Order has no effect here because each line sets a different field.
            .HanbaiKanri_Kamoku1 = ""
            .HanbaiKanri_Kamoku2 = ""
            .HanbaiKanri_Kamoku3 = ""
            .HanbaiKanri_Kamoku4 = ""
            .HanbaiKanri_Kamoku5 = ""
            .HanbaiKanri_Gaku1 = 0
            .HanbaiKanri_Gaku2 = 0
            .HanbaiKanri_Gaku3 = 0
            .HanbaiKanri_Gaku4 = 0
            .HanbaiKanri_Gaku5 = 0
            .HanbaiKanri_Kamoku6 = ""
            .HanbaiKanri_Gaku6 = 0
            .HanbaiKanri_Kamoku7 = ""
            .HanbaiKanri_Gaku7 = 0
            .Zappi = 0
            .HanbaiKanri = 0
            .EigyouRiekiSon = 0
            .UketoriRisokuHaitou = 0
            .Syuueki_Kamoku1 = ""
            .Syuueki_Kamoku2 = ""
            .Syuueki_Kamoku3 = ""
            .Syuueki_Kamoku4 = ""
            .Syuueki_Gaku1 = 0
            .Syuueki_Gaku2 = 0
            .Syuueki_Gaku3 = 0
            .Syuueki_Gaku4 = 0
            .Syuueki_Sonota = 0
            .EigyougaiSyuueki = 0
            .ShiharaiRisoku = 0
            .Hiyou_Kamoku1 = ""
            .Hiyou_Kamoku2 = ""
            .Hiyou_Kamoku3 = ""
            .Hiyou_Kamoku4 = ""
            .Hiyou_Gaku1 = 0
            .Hiyou_Gaku2 = 0
            .Hiyou_Gaku3 = 0
            .Hiyou_Gaku4 = 0
            .Hiyou_Sonota = 0
            .EigyougaiHiyou = 0
            .JigyounushiRiekiSon = 0
            .KoushinDate = #1/1/1753#
        End With
    End Sub

    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <param name="ShinsaCode">審査コード</param>
    ''' <returns>True:データあり  False:データなし</returns>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        ' ret is set to True only after every field has been copied from a row. It stays False
        ' when the query call returns False, when no row comes back, or when an exception is
        ' caught.
        Dim ret As Boolean = False

        ' Exceptions raised while building, running or copying the result are caught below. If one
        ' is thrown partway through the With block, fields assigned before it keep their new
        ' values and later fields keep whatever they held before this call.
        Try

            'パラメータクリア
            db.Clear()

            '条件設定
            db.AddSelect("*")                            '取得項目
            ' The query selects every column of TableName and filters on the ShinsaCode argument.
            ' The calls on db run in this order: clear, select, from, where, then the run through
            ' GetDataSet. GetDataSet's Boolean result decides whether any row is read at all.
            db.AddFrom(TableName)                       'テーブル名

            '条件設定
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            'SQL実行
            If db.GetDataSet(db.SelectFromWhereOrder) Then
                ' With zero rows the method returns False without touching
                ' DataKojinSonekiKeisanSyoData. Values from an earlier successful call, or the
                ' constructor's values, stay in place, so a caller cannot use the structure alone
                ' to tell whether this call found data.
                If db.TableSet.Rows.Count > 0 Then

                    'データあり
                    With DataKojinSonekiKeisanSyoData
                        ' When more than one row matches, only the last row in the result is
                        ' copied. For example, three matching rows give rowindex 3 - 1 = 2, and
                        ' rows 0 and 1 are ignored. Which row is last depends on the order in
                        ' which the rows come back.
                        Dim rowindex As Integer = db.TableSet.Rows.Count - 1

                        ' Every numeric read passes 0 as the second argument to cc.bsVal, the same
                        ' value New assigns. Every line reads from the same rowindex, so all
                        ' fields come from a single row.
                        .ShinsaCode = cc.bsVal(db.TableSet.Rows(rowindex)("ShinsaCode"), 0)
                        .KanseiKouji = cc.bsVal(db.TableSet.Rows(rowindex)("KanseiKouji"), 0)
                        .KengyouUriage = cc.bsVal(db.TableSet.Rows(rowindex)("KengyouUriage"), 0)
                        .Uriagedaka = cc.bsVal(db.TableSet.Rows(rowindex)("Uriagedaka"), 0)
                        .Zairyouhi = cc.bsVal(db.TableSet.Rows(rowindex)("Zairyouhi"), 0)
                        .Roumuhi = cc.bsVal(db.TableSet.Rows(rowindex)("Roumuhi"), 0)
                        .RoumuGaityuuhi = cc.bsVal(db.TableSet.Rows(rowindex)("RoumuGaityuuhi"), 0)
                        .Gaityuuhi = cc.bsVal(db.TableSet.Rows(rowindex)("Gaityuuhi"), 0)
                        .Keihi = cc.bsVal(db.TableSet.Rows(rowindex)("Keihi"), 0)
                        .KanseiKoujiGenka = cc.bsVal(db.TableSet.Rows(rowindex)("KanseiKoujiGenka"), 0)
                        .KengyouUriageGenka = cc.bsVal(db.TableSet.Rows(rowindex)("KengyouUriageGenka"), 0)
                        .UriageGenka = cc.bsVal(db.TableSet.Rows(rowindex)("UriageGenka"), 0)
                        .KanseiSouRiekiSon = cc.bsVal(db.TableSet.Rows(rowindex)("KanseiSouRiekiSon"), 0)
                        .KengyouSouRiekiSon = cc.bsVal(db.TableSet.Rows(rowindex)("KengyouSouRiekiSon"), 0)
                        .UriageSouRiekiSon = cc.bsVal(db.TableSet.Rows(rowindex)("UriageSouRiekiSon"), 0)
                        .Kyuuryou = cc.bsVal(db.TableSet.Rows(rowindex)("Kyuuryou"), 0)
                        .Taisyokukin = cc.bsVal(db.TableSet.Rows(rowindex)("Taisyokukin"), 0)
                        .HouteiHukuri = cc.bsVal(db.TableSet.Rows(rowindex)("HouteiHukuri"), 0)
                        .HukuriKousei = cc.bsVal(db.TableSet.Rows(rowindex)("HukuriKousei"), 0)
                        .Syuuzeniji = cc.bsVal(db.TableSet.Rows(rowindex)("Syuuzeniji"), 0)
                        .Jimuyouhin = cc.bsVal(db.TableSet.Rows(rowindex)("Jimuyouhin"), 0)
                        .TuushinKoutuu = cc.bsVal(db.TableSet.Rows(rowindex)("TuushinKoutuu"), 0)
                        .Kounetuhi = cc.bsVal(db.TableSet.Rows(rowindex)("Kounetuhi"), 0)
                        .KoukokuSenden = cc.bsVal(db.TableSet.Rows(rowindex)("KoukokuSenden"), 0)
                        .Kousaihi = cc.bsVal(db.TableSet.Rows(rowindex)("Kousaihi"), 0)
                        .Kihukin = cc.bsVal(db.TableSet.Rows(rowindex)("Kihukin"), 0)
                        .TidaiYatin = cc.bsVal(db.TableSet.Rows(rowindex)("TidaiYatin"), 0)
                        .GenkaSyoukyaku = cc.bsVal(db.TableSet.Rows(rowindex)("GenkaSyoukyaku"), 0)
                        .Sozeikouka = cc.bsVal(db.TableSet.Rows(rowindex)("Sozeikouka"), 0)
                        .Hokenryou = cc.bsVal(db.TableSet.Rows(rowindex)("Hokenryou"), 0)
                        ' Text columns pass "" rather than 0 as the second argument, matching
                        ' their String type and the value New gives them. A new Kamoku-style
                        ' column should follow the same pattern.
                        .HanbaiKanri_Kamoku1 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Kamoku1"), "")
                        .HanbaiKanri_Kamoku2 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Kamoku2"), "")
                        .HanbaiKanri_Kamoku3 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Kamoku3"), "")
                        .HanbaiKanri_Kamoku4 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Kamoku4"), "")
                        .HanbaiKanri_Kamoku5 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Kamoku5"), "")
                        .HanbaiKanri_Gaku1 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Gaku1"), 0)
                        .HanbaiKanri_Gaku2 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Gaku2"), 0)
                        .HanbaiKanri_Gaku3 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Gaku3"), 0)
                        .HanbaiKanri_Gaku4 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Gaku4"), 0)
                        .HanbaiKanri_Gaku5 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Gaku5"), 0)
                        ' Pairs 6 and 7 are read after Gaku 1–5, following the same order as New.
                        ' Each field is assigned independently, so this order does not affect the
                        ' result.
                        .HanbaiKanri_Kamoku6 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Kamoku6"), "")
                        .HanbaiKanri_Gaku6 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Gaku6"), 0)
                        .HanbaiKanri_Kamoku7 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Kamoku7"), "")
                        .HanbaiKanri_Gaku7 = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri_Gaku7"), 0)
                        .Zappi = cc.bsVal(db.TableSet.Rows(rowindex)("Zappi"), 0)
                        .HanbaiKanri = cc.bsVal(db.TableSet.Rows(rowindex)("HanbaiKanri"), 0)
                        .EigyouRiekiSon = cc.bsVal(db.TableSet.Rows(rowindex)("EigyouRiekiSon"), 0)
                        .UketoriRisokuHaitou = cc.bsVal(db.TableSet.Rows(rowindex)("UketoriRisokuHaitou"), 0)
                        .Syuueki_Kamoku1 = cc.bsVal(db.TableSet.Rows(rowindex)("Syuueki_Kamoku1"), "")
                        .Syuueki_Kamoku2 = cc.bsVal(db.TableSet.Rows(rowindex)("Syuueki_Kamoku2"), "")
                        .Syuueki_Kamoku3 = cc.bsVal(db.TableSet.Rows(rowindex)("Syuueki_Kamoku3"), "")
                        .Syuueki_Kamoku4 = cc.bsVal(db.TableSet.Rows(rowindex)("Syuueki_Kamoku4"), "")
                        .Syuueki_Gaku1 = cc.bsVal(db.TableSet.Rows(rowindex)("Syuueki_Gaku1"), 0)
                        .Syuueki_Gaku2 = cc.bsVal(db.TableSet.Rows(rowindex)("Syuueki_Gaku2"), 0)
                        .Syuueki_Gaku3 = cc.bsVal(db.TableSet.Rows(rowindex)("Syuueki_Gaku3"), 0)
                        .Syuueki_Gaku4 = cc.bsVal(db.TableSet.Rows(rowindex)("Syuueki_Gaku4"), 0)
                        .Syuueki_Sonota = cc.bsVal(db.TableSet.Rows(rowindex)("Syuueki_Sonota"), 0)
                        .EigyougaiSyuueki = cc.bsVal(db.TableSet.Rows(rowindex)("EigyougaiSyuueki"), 0)
                        .ShiharaiRisoku = cc.bsVal(db.TableSet.Rows(rowindex)("ShiharaiRisoku"), 0)
                        .Hiyou_Kamoku1 = cc.bsVal(db.TableSet.Rows(rowindex)("Hiyou_Kamoku1"), "")
                        .Hiyou_Kamoku2 = cc.bsVal(db.TableSet.Rows(rowindex)("Hiyou_Kamoku2"), "")
                        .Hiyou_Kamoku3 = cc.bsVal(db.TableSet.Rows(rowindex)("Hiyou_Kamoku3"), "")
                        .Hiyou_Kamoku4 = cc.bsVal(db.TableSet.Rows(rowindex)("Hiyou_Kamoku4"), "")
                        .Hiyou_Gaku1 = cc.bsVal(db.TableSet.Rows(rowindex)("Hiyou_Gaku1"), 0)
                        .Hiyou_Gaku2 = cc.bsVal(db.TableSet.Rows(rowindex)("Hiyou_Gaku2"), 0)
                        .Hiyou_Gaku3 = cc.bsVal(db.TableSet.Rows(rowindex)("Hiyou_Gaku3"), 0)
                        .Hiyou_Gaku4 = cc.bsVal(db.TableSet.Rows(rowindex)("Hiyou_Gaku4"), 0)
                        .Hiyou_Sonota = cc.bsVal(db.TableSet.Rows(rowindex)("Hiyou_Sonota"), 0)
                        .EigyougaiHiyou = cc.bsVal(db.TableSet.Rows(rowindex)("EigyougaiHiyou"), 0)
                        .JigyounushiRiekiSon = cc.bsVal(db.TableSet.Rows(rowindex)("JigyounushiRiekiSon"), 0)
                        ' The date read passes the same 1753 literal that New assigns, which keeps
                        ' the read value and the constructor value in step.
                        .KoushinDate = cc.bsVal(db.TableSet.Rows(rowindex)("KoushinDate"), #1/1/1753#)
                    End With

                    ' This is the only place ret becomes True. A True return means
                    ' DataKojinSonekiKeisanSyoData now holds the selected row in full.
                    ret = True
                End If
            End If

        Catch ex As Exception
            ' A False return covers two cases: no matching row, and a caught exception. Only the
            ' exception path assigns ErrMsg here, setting it to the exception's message, and the
            ' exception is not rethrown to the caller.
            ErrMsg = ex.Message
        End Try

        ' The method has a single return point, so every path, including the exception path, ends
        ' here with the value held in ret.
        Return ret
    End Function
End Class
