' Maps one record of the SonekiKeisanSyo table, selected by ShinsaCode, to and from the public
' structure field DataSonekiKeisanSyoData. The constructor fills that structure with fixed
' defaults. GetData overwrites it from the last row matching a code, GetSqlInsert reads it back
' out to build an INSERT statement, and GetSqlDelete builds a DELETE for a code. Each of the three
' query methods works through db and begins with db.Clear() before adding its own parts, and the
' two Sql methods return text without running it. No field is derived from another here: every
' amount, including ones placed after a group of related amounts, is stored and reloaded exactly
' as a caller set it.
Imports Microsoft.VisualBasic

''' <summary>
''' Three members below reuse names a base class may also define. GetSqlInsert is declared Shadows,
''' so it hides every base member of that name whatever the signature. GetData and GetSqlDelete are
''' declared Overloads, so they add an Integer-parameter version beside any base signatures.
''' </summary>
Public Class DbTableSonekiKeisanSyo
    Inherits ShinsaDataCls

    ''' <summary>
    ''' Holds one table row, and each field name matches the column name used in GetData and
    ''' GetSqlInsert. Adding a column means adding a field here plus one line in each of the
    ''' constructor, GetData and GetSqlInsert; leaving out the GetSqlInsert line would leave that
    ''' column out of the INSERT while GetData still reads it.
    ''' </summary>
    Public Structure TableSonekiKeisanSyoData
        ''' <summary>
        ''' GetData filters on this value and GetSqlDelete targets it through its parameter, while
        ''' GetSqlInsert writes it like any other column.
        ''' </summary>
        Dim ShinsaCode As Integer
        Dim KanseiKouji As Integer
        Dim KengyouUriage As Integer
        Dim Uriagedaka As Integer
        Dim KanseiKoujiGenka As Integer
        Dim KengyouUriageGenka As Integer
        Dim UriageGenka As Integer
        Dim KanseiSouRiekiSon As Integer
        Dim KengyouSouRiekiSon As Integer
        Dim UriageSouRiekiSon As Integer
        Dim YakuinHousyuu As Integer
        Dim Kyuuryou As Integer
        Dim Taisyokukin As Integer
        Dim HouteiHukuri As Integer
        Dim HukuriKousei As Integer
        Dim Syuuzeniji As Integer
        Dim Jimuyouhin As Integer
        Dim TuushinKoutuu As Integer
        Dim Kounetuhi As Integer
        Dim TyousaKenkyuu As Integer
        Dim KoukokuSenden As Integer
        Dim HikiateKuriire As Integer
        Dim KashidaoreSonshitu As Integer
        Dim Kousaihi As Integer
        Dim Kihukin As Integer
        Dim TidaiYatin As Integer
        Dim GenkaSyoukyaku As Integer
        Dim KaihatuhiSyoukyaku As Integer
        Dim Sozeikouka As Integer
        Dim Hokenryou As Integer
        ''' <summary>
        ''' Each numbered Kamoku string sits beside the Gaku amount with the same suffix: seven
        ''' pairs under the HanbaiKanri prefix here, then four each under Syuueki, Hiyou, Rieki and
        ''' Sonshitu further down. The pairs are separate fields, not an array, so their count is
        ''' fixed by the structure and the column list.
        ''' </summary>
        Dim HanbaiKanri_Kamoku1 As String
        Dim HanbaiKanri_Gaku1 As Integer
        Dim HanbaiKanri_Kamoku2 As String
        Dim HanbaiKanri_Gaku2 As Integer
        Dim HanbaiKanri_Kamoku3 As String
        Dim HanbaiKanri_Gaku3 As Integer
        Dim HanbaiKanri_Kamoku4 As String
        Dim HanbaiKanri_Gaku4 As Integer
        Dim HanbaiKanri_Kamoku5 As String
        Dim HanbaiKanri_Gaku5 As Integer
        Dim HanbaiKanri_Kamoku6 As String
        Dim HanbaiKanri_Gaku6 As Integer
        Dim HanbaiKanri_Kamoku7 As String
        Dim HanbaiKanri_Gaku7 As Integer
        ''' <summary>
        ''' Zappi and HanbaiKanri, like the other Integer amounts, are plain stored values; nothing
        ''' in this class adds the preceding fields up, so keeping any sum consistent is left to
        ''' whoever fills the structure.
        ''' </summary>
        Dim Zappi As Integer
        Dim HanbaiKanri As Integer
        Dim EigyouRiekiSon As Integer
        Dim UketoriRisokuHaitou As Integer
        Dim Syuueki_Kamoku1 As String
        Dim Syuueki_Gaku1 As Integer
        Dim Syuueki_Kamoku2 As String
        Dim Syuueki_Gaku2 As Integer
        Dim Syuueki_Kamoku3 As String
        Dim Syuueki_Gaku3 As Integer
        Dim Syuueki_Kamoku4 As String
        Dim Syuueki_Gaku4 As Integer
        ''' <summary>
        ''' In each of the Syuueki, Hiyou, Rieki and Sonshitu groups, the four Kamoku/Gaku pairs are
        ''' followed by a single _Sonota amount that has no matching name string.
        ''' </summary>
        Dim Syuueki_Sonota As Integer
        Dim EigyougaiSyuueki As Integer
        Dim ShiharaiRisoku As Integer
        Dim HikiateKuriire2 As Integer
        Dim KashidaoreSonshitu2 As Integer
        Dim Hiyou_Kamoku1 As String
        Dim Hiyou_Gaku1 As Integer
        Dim Hiyou_Kamoku2 As String
        Dim Hiyou_Gaku2 As Integer
        Dim Hiyou_Kamoku3 As String
        Dim Hiyou_Gaku3 As Integer
        Dim Hiyou_Kamoku4 As String
        Dim Hiyou_Gaku4 As Integer
        Dim Hiyou_Sonota As Integer
        Dim EigyougaiHiyou As Integer
        Dim KeijouRiekiSon As Integer
        Dim ZenkiSyuuseiEki As Integer
        Dim Rieki_Kamoku1 As String
        Dim Rieki_Gaku1 As Integer
        Dim Rieki_Kamoku2 As String
        Dim Rieki_Gaku2 As Integer
        Dim Rieki_Kamoku3 As String
        Dim Rieki_Gaku3 As Integer
        Dim Rieki_Kamoku4 As String
        Dim Rieki_Gaku4 As Integer
        Dim Rieki_Sonota As Integer
        Dim TokubetuRieki As Integer
        Dim ZenkiSyuuseiSon As Integer
        Dim Sonshitu_Kamoku1 As String
        Dim Sonshitu_Gaku1 As Integer
        Dim Sonshitu_Kamoku2 As String
        Dim Sonshitu_Gaku2 As Integer
        Dim Sonshitu_Kamoku3 As String
        Dim Sonshitu_Gaku3 As Integer
        Dim Sonshitu_Kamoku4 As String
        Dim Sonshitu_Gaku4 As Integer
        Dim Sonshitu_Sonota As Integer
        Dim TokubetuSonshitu As Integer
        Dim ZeimaeJunRiekiSon As Integer
        Dim Houjinzei As Integer
        Dim Tyouseigaku As Integer
        Dim HoujinzeiKei As Integer
        Dim ToukiJunRiekiSon As Integer
        ''' <summary>
        ''' GetData loads this field, but GetSqlInsert ignores it and writes the current time
        ''' instead, so a value a caller sets here never reaches the database through this class.
        ''' </summary>
        Dim KoushinDate As Date
    End Structure

    ''' <summary>
    ''' Table name used by all three query builders.
    ''' </summary>
    Private Const TableName As String = "SonekiKeisanSyo"
    ''' <summary>
    ''' Because this is a public field of structure type, callers can assign
    ''' obj.DataSonekiKeisanSyoData.Kyuuryou directly. Copying the structure into a local variable
    ''' gives an independent copy, and GetSqlInsert does not see changes made to that copy.
    ''' </summary>
    Public DataSonekiKeisanSyoData As TableSonekiKeisanSyoData

    ''' <summary>
    ''' Every field is set explicitly because a new structure would otherwise hold Nothing in its
    ''' String fields and the Date type's own default in KoushinDate. After this runs, GetSqlInsert
    ''' on a fresh object passes "" and 0 rather than Nothing.
    ''' </summary>
    Public Sub New()
        With DataSonekiKeisanSyoData
            .ShinsaCode = 0
            .KanseiKouji = 0
            .KengyouUriage = 0
            .Uriagedaka = 0
            .KanseiKoujiGenka = 0
            .KengyouUriageGenka = 0
            .UriageGenka = 0
            .KanseiSouRiekiSon = 0
            .KengyouSouRiekiSon = 0
            .UriageSouRiekiSon = 0
            .YakuinHousyuu = 0
            .Kyuuryou = 0
            .Taisyokukin = 0
            .HouteiHukuri = 0
            .HukuriKousei = 0
            .Syuuzeniji = 0
            .Jimuyouhin = 0
            .TuushinKoutuu = 0
            .Kounetuhi = 0
            .TyousaKenkyuu = 0
            .KoukokuSenden = 0
            .HikiateKuriire = 0
            .KashidaoreSonshitu = 0
            .Kousaihi = 0
            .Kihukin = 0
            .TidaiYatin = 0
            .GenkaSyoukyaku = 0
            .KaihatuhiSyoukyaku = 0
            .Sozeikouka = 0
            .Hokenryou = 0
            ' The String fields start as "" to match the "" second argument that GetData passes to
            ' cc.bsVal for the same columns.
            .HanbaiKanri_Kamoku1 = ""
            .HanbaiKanri_Gaku1 = 0
            .HanbaiKanri_Kamoku2 = ""
            .HanbaiKanri_Gaku2 = 0
            .HanbaiKanri_Kamoku3 = ""
            .HanbaiKanri_Gaku3 = 0
            .HanbaiKanri_Kamoku4 = ""
            .HanbaiKanri_Gaku4 = 0
            .HanbaiKanri_Kamoku5 = ""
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
            .Syuueki_Gaku1 = 0
            .Syuueki_Kamoku2 = ""
            .Syuueki_Gaku2 = 0
            .Syuueki_Kamoku3 = ""
            .Syuueki_Gaku3 = 0
            .Syuueki_Kamoku4 = ""
            .Syuueki_Gaku4 = 0
            .Syuueki_Sonota = 0
            .EigyougaiSyuueki = 0
            .ShiharaiRisoku = 0
            .HikiateKuriire2 = 0
            .KashidaoreSonshitu2 = 0
            .Hiyou_Kamoku1 = ""
            .Hiyou_Gaku1 = 0
            .Hiyou_Kamoku2 = ""
            .Hiyou_Gaku2 = 0
            .Hiyou_Kamoku3 = ""
            .Hiyou_Gaku3 = 0
            .Hiyou_Kamoku4 = ""
            .Hiyou_Gaku4 = 0
            .Hiyou_Sonota = 0
            .EigyougaiHiyou = 0
            .KeijouRiekiSon = 0
            .ZenkiSyuuseiEki = 0
            .Rieki_Kamoku1 = ""
            .Rieki_Gaku1 = 0
            .Rieki_Kamoku2 = ""
            .Rieki_Gaku2 = 0
            .Rieki_Kamoku3 = ""
            .Rieki_Gaku3 = 0
            .Rieki_Kamoku4 = ""
            .Rieki_Gaku4 = 0
            .Rieki_Sonota = 0
            .TokubetuRieki = 0
            .ZenkiSyuuseiSon = 0
            .Sonshitu_Kamoku1 = ""
            .Sonshitu_Gaku1 = 0
            .Sonshitu_Kamoku2 = ""
            .Sonshitu_Gaku2 = 0
            .Sonshitu_Kamoku3 = ""
            .Sonshitu_Gaku3 = 0
            .Sonshitu_Kamoku4 = ""
            .Sonshitu_Gaku4 = 0
            .Sonshitu_Sonota = 0
            .TokubetuSonshitu = 0
            .ZeimaeJunRiekiSon = 0
            .Houjinzei = 0
            .Tyouseigaku = 0
            .HoujinzeiKei = 0
            .ToukiJunRiekiSon = 0
            ' GetData passes this same date literal to cc.bsVal for KoushinDate, so keep the two
            ' literals identical if either changes.
            .KoushinDate = #1/1/1753#
        End With
    End Sub

    ''' <summary>
    ''' Loads the row for ShinsaCode into DataSonekiKeisanSyoData and returns True. It returns False
    ''' when GetDataSet reports failure, when no row matches, or when any step throws; in the last
    ''' case the exception message is kept in ErrMsg. Inside the With block the dotted .ShinsaCode
    ''' is the structure field, while the bare ShinsaCode in AddWhere is this parameter.
    ''' </summary>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean

        ' Assigning to the function name sets the return value at the start, so every exit path
        ' that does not reach GetData = True returns False.
        GetData = False

        Dim i As Integer

        Try

            ' This db.Clear() call comes before any Add call, and GetSqlInsert and GetSqlDelete
            ' open the same way.
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            ' The filter compares the single column ShinsaCode with "=", so the result holds every
            ' row with that code, and only one of those rows is kept below.
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            ' The statement text from SelectFromWhereOrder goes straight to GetDataSet. A False
            ' result skips the load, leaves the structure untouched and returns False.
            If db.GetDataSet(db.SelectFromWhereOrder()) = True Then
                ' With zero matching rows the structure keeps whatever it held before, which is
                ' the constructor defaults on a fresh object or the previous load otherwise, and
                ' the method returns False.
                If db.TableSet.Rows.Count > 0 Then
                    ' When more than one row matches, the last one is used: with three rows,
                    ' Rows.Count is 3 and i becomes 2, the final index. No ordering is added
                    ' before the query, so which row comes last depends on the order the result
                    ' arrives in.
                    i = db.TableSet.Rows.Count - 1
                    With DataSonekiKeisanSyoData
                        ' Each column is read by name from that row, and the second argument to
                        ' cc.bsVal is the same default the constructor uses for the field: 0 for
                        ' amounts and "" for names. If a line throws partway, the fields assigned
                        ' before it already hold the new row's values while the rest keep their
                        ' old ones.
                        .ShinsaCode = cc.bsVal(db.TableSet.Rows(i).Item("ShinsaCode"), 0)
                        .KanseiKouji = cc.bsVal(db.TableSet.Rows(i).Item("KanseiKouji"), 0)
                        .KengyouUriage = cc.bsVal(db.TableSet.Rows(i).Item("KengyouUriage"), 0)
                        .Uriagedaka = cc.bsVal(db.TableSet.Rows(i).Item("Uriagedaka"), 0)
                        .KanseiKoujiGenka = cc.bsVal(db.TableSet.Rows(i).Item("KanseiKoujiGenka"), 0)
                        .KengyouUriageGenka = cc.bsVal(db.TableSet.Rows(i).Item("KengyouUriageGenka"), 0)
                        .UriageGenka = cc.bsVal(db.TableSet.Rows(i).Item("UriageGenka"), 0)
                        .KanseiSouRiekiSon = cc.bsVal(db.TableSet.Rows(i).Item("KanseiSouRiekiSon"), 0)
                        .KengyouSouRiekiSon = cc.bsVal(db.TableSet.Rows(i).Item("KengyouSouRiekiSon"), 0)
                        .UriageSouRiekiSon = cc.bsVal(db.TableSet.Rows(i).Item("UriageSouRiekiSon"), 0)
                        .YakuinHousyuu = cc.bsVal(db.TableSet.Rows(i).Item("YakuinHousyuu"), 0)
                        .Kyuuryou = cc.bsVal(db.TableSet.Rows(i).Item("Kyuuryou"), 0)
                        .Taisyokukin = cc.bsVal(db.TableSet.Rows(i).Item("Taisyokukin"), 0)
                        .HouteiHukuri = cc.bsVal(db.TableSet.Rows(i).Item("HouteiHukuri"), 0)
                        .HukuriKousei = cc.bsVal(db.TableSet.Rows(i).Item("HukuriKousei"), 0)
                        .Syuuzeniji = cc.bsVal(db.TableSet.Rows(i).Item("Syuuzeniji"), 0)
                        .Jimuyouhin = cc.bsVal(db.TableSet.Rows(i).Item("Jimuyouhin"), 0)
                        .TuushinKoutuu = cc.bsVal(db.TableSet.Rows(i).Item("TuushinKoutuu"), 0)
                        .Kounetuhi = cc.bsVal(db.TableSet.Rows(i).Item("Kounetuhi"), 0)
                        .TyousaKenkyuu = cc.bsVal(db.TableSet.Rows(i).Item("TyousaKenkyuu"), 0)
                        .KoukokuSenden = cc.bsVal(db.TableSet.Rows(i).Item("KoukokuSenden"), 0)
                        .HikiateKuriire = cc.bsVal(db.TableSet.Rows(i).Item("HikiateKuriire"), 0)
                        .KashidaoreSonshitu = cc.bsVal(db.TableSet.Rows(i).Item("KashidaoreSonshitu"), 0)
                        .Kousaihi = cc.bsVal(db.TableSet.Rows(i).Item("Kousaihi"), 0)
                        .Kihukin = cc.bsVal(db.TableSet.Rows(i).Item("Kihukin"), 0)
                        .TidaiYatin = cc.bsVal(db.TableSet.Rows(i).Item("TidaiYatin"), 0)
                        .GenkaSyoukyaku = cc.bsVal(db.TableSet.Rows(i).Item("GenkaSyoukyaku"), 0)
                        .KaihatuhiSyoukyaku = cc.bsVal(db.TableSet.Rows(i).Item("KaihatuhiSyoukyaku"), 0)
                        .Sozeikouka = cc.bsVal(db.TableSet.Rows(i).Item("Sozeikouka"), 0)
                        .Hokenryou = cc.bsVal(db.TableSet.Rows(i).Item("Hokenryou"), 0)
                        .HanbaiKanri_Kamoku1 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Kamoku1"), "")
                        .HanbaiKanri_Gaku1 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Gaku1"), 0)
                        .HanbaiKanri_Kamoku2 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Kamoku2"), "")
                        .HanbaiKanri_Gaku2 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Gaku2"), 0)
                        .HanbaiKanri_Kamoku3 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Kamoku3"), "")
                        .HanbaiKanri_Gaku3 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Gaku3"), 0)
                        .HanbaiKanri_Kamoku4 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Kamoku4"), "")
                        .HanbaiKanri_Gaku4 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Gaku4"), 0)
                        .HanbaiKanri_Kamoku5 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Kamoku5"), "")
                        .HanbaiKanri_Gaku5 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Gaku5"), 0)
                        .HanbaiKanri_Kamoku6 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Kamoku6"), "")
                        .HanbaiKanri_Gaku6 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Gaku6"), 0)
                        .HanbaiKanri_Kamoku7 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Kamoku7"), "")
                        .HanbaiKanri_Gaku7 = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri_Gaku7"), 0)
                        .Zappi = cc.bsVal(db.TableSet.Rows(i).Item("Zappi"), 0)
                        .HanbaiKanri = cc.bsVal(db.TableSet.Rows(i).Item("HanbaiKanri"), 0)
                        .EigyouRiekiSon = cc.bsVal(db.TableSet.Rows(i).Item("EigyouRiekiSon"), 0)
                        .UketoriRisokuHaitou = cc.bsVal(db.TableSet.Rows(i).Item("UketoriRisokuHaitou"), 0)
                        .Syuueki_Kamoku1 = cc.bsVal(db.TableSet.Rows(i).Item("Syuueki_Kamoku1"), "")
                        .Syuueki_Gaku1 = cc.bsVal(db.TableSet.Rows(i).Item("Syuueki_Gaku1"), 0)
                        .Syuueki_Kamoku2 = cc.bsVal(db.TableSet.Rows(i).Item("Syuueki_Kamoku2"), "")
                        .Syuueki_Gaku2 = cc.bsVal(db.TableSet.Rows(i).Item("Syuueki_Gaku2"), 0)
                        .Syuueki_Kamoku3 = cc.bsVal(db.TableSet.Rows(i).Item("Syuueki_Kamoku3"), "")
                        .Syuueki_Gaku3 = cc.bsVal(db.TableSet.Rows(i).Item("Syuueki_Gaku3"), 0)
                        .Syuueki_Kamoku4 = cc.bsVal(db.TableSet.Rows(i).Item("Syuueki_Kamoku4"), "")
                        .Syuueki_Gaku4 = cc.bsVal(db.TableSet.Rows(i).Item("Syuueki_Gaku4"), 0)
                        .Syuueki_Sonota = cc.bsVal(db.TableSet.Rows(i).Item("Syuueki_Sonota"), 0)
                        .EigyougaiSyuueki = cc.bsVal(db.TableSet.Rows(i).Item("EigyougaiSyuueki"), 0)
                        .ShiharaiRisoku = cc.bsVal(db.TableSet.Rows(i).Item("ShiharaiRisoku"), 0)
                        .HikiateKuriire2 = cc.bsVal(db.TableSet.Rows(i).Item("HikiateKuriire2"), 0)
                        .KashidaoreSonshitu2 = cc.bsVal(db.TableSet.Rows(i).Item("KashidaoreSonshitu2"), 0)
                        .Hiyou_Kamoku1 = cc.bsVal(db.TableSet.Rows(i).Item("Hiyou_Kamoku1"), "")
                        .Hiyou_Gaku1 = cc.bsVal(db.TableSet.Rows(i).Item("Hiyou_Gaku1"), 0)
                        .Hiyou_Kamoku2 = cc.bsVal(db.TableSet.Rows(i).Item("Hiyou_Kamoku2"), "")
                        .Hiyou_Gaku2 = cc.bsVal(db.TableSet.Rows(i).Item("Hiyou_Gaku2"), 0)
                        .Hiyou_Kamoku3 = cc.bsVal(db.TableSet.Rows(i).Item("Hiyou_Kamoku3"), "")
                        .Hiyou_Gaku3 = cc.bsVal(db.TableSet.Rows(i).Item("Hiyou_Gaku3"), 0)
                        .Hiyou_Kamoku4 = cc.bsVal(db.TableSet.Rows(i).Item("Hiyou_Kamoku4"), "")
                        .Hiyou_Gaku4 = cc.bsVal(db.TableSet.Rows(i).Item("Hiyou_Gaku4"), 0)
                        .Hiyou_Sonota = cc.bsVal(db.TableSet.Rows(i).Item("Hiyou_Sonota"), 0)
                        .EigyougaiHiyou = cc.bsVal(db.TableSet.Rows(i).Item("EigyougaiHiyou"), 0)
                        .KeijouRiekiSon = cc.bsVal(db.TableSet.Rows(i).Item("KeijouRiekiSon"), 0)
                        .ZenkiSyuuseiEki = cc.bsVal(db.TableSet.Rows(i).Item("ZenkiSyuuseiEki"), 0)
                        .Rieki_Kamoku1 = cc.bsVal(db.TableSet.Rows(i).Item("Rieki_Kamoku1"), "")
                        .Rieki_Gaku1 = cc.bsVal(db.TableSet.Rows(i).Item("Rieki_Gaku1"), 0)
                        .Rieki_Kamoku2 = cc.bsVal(db.TableSet.Rows(i).Item("Rieki_Kamoku2"), "")
                        .Rieki_Gaku2 = cc.bsVal(db.TableSet.Rows(i).Item("Rieki_Gaku2"), 0)
                        .Rieki_Kamoku3 = cc.bsVal(db.TableSet.Rows(i).Item("Rieki_Kamoku3"), "")
                        .Rieki_Gaku3 = cc.bsVal(db.TableSet.Rows(i).Item("Rieki_Gaku3"), 0)
                        .Rieki_Kamoku4 = cc.bsVal(db.TableSet.Rows(i).Item("Rieki_Kamoku4"), "")
                        .Rieki_Gaku4 = cc.bsVal(db.TableSet.Rows(i).Item("Rieki_Gaku4"), 0)
                        .Rieki_Sonota = cc.bsVal(db.TableSet.Rows(i).Item("Rieki_Sonota"), 0)
                        .TokubetuRieki = cc.bsVal(db.TableSet.Rows(i).Item("TokubetuRieki"), 0)
                        .ZenkiSyuuseiSon = cc.bsVal(db.TableSet.Rows(i).Item("ZenkiSyuuseiSon"), 0)
                        .Sonshitu_Kamoku1 = cc.bsVal(db.TableSet.Rows(i).Item("Sonshitu_Kamoku1"), "")
                        .Sonshitu_Gaku1 = cc.bsVal(db.TableSet.Rows(i).Item("Sonshitu_Gaku1"), 0)
                        .Sonshitu_Kamoku2 = cc.bsVal(db.TableSet.Rows(i).Item("Sonshitu_Kamoku2"), "")
                        .Sonshitu_Gaku2 = cc.bsVal(db.TableSet.Rows(i).Item("Sonshitu_Gaku2"), 0)
                        .Sonshitu_Kamoku3 = cc.bsVal(db.TableSet.Rows(i).Item("Sonshitu_Kamoku3"), "")
                        .Sonshitu_Gaku3 = cc.bsVal(db.TableSet.Rows(i).Item("Sonshitu_Gaku3"), 0)
                        .Sonshitu_Kamoku4 = cc.bsVal(db.TableSet.Rows(i).Item("Sonshitu_Kamoku4"), "")
                        .Sonshitu_Gaku4 = cc.bsVal(db.TableSet.Rows(i).Item("Sonshitu_Gaku4"), 0)
                        .Sonshitu_Sonota = cc.bsVal(db.TableSet.Rows(i).Item("Sonshitu_Sonota"), 0)
                        .TokubetuSonshitu = cc.bsVal(db.TableSet.Rows(i).Item("TokubetuSonshitu"), 0)
                        .ZeimaeJunRiekiSon = cc.bsVal(db.TableSet.Rows(i).Item("ZeimaeJunRiekiSon"), 0)
                        .Houjinzei = cc.bsVal(db.TableSet.Rows(i).Item("Houjinzei"), 0)
                        .Tyouseigaku = cc.bsVal(db.TableSet.Rows(i).Item("Tyouseigaku"), 0)
                        .HoujinzeiKei = cc.bsVal(db.TableSet.Rows(i).Item("HoujinzeiKei"), 0)
                        .ToukiJunRiekiSon = cc.bsVal(db.TableSet.Rows(i).Item("ToukiJunRiekiSon"), 0)
                        .KoushinDate = cc.bsVal(db.TableSet.Rows(i).Item("KoushinDate"), #1/1/1753#)
                    End With
                    ' Reached only after every field above has been assigned without an exception.
                    GetData = True
                End If
            End If

        Catch ex As Exception
            ' Within this class only GetData records the message; the empty Catch blocks of the
            ' two Sql builders leave ErrMsg unchanged.
            ErrMsg = ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Builds, but does not run, an INSERT of the current structure values into SonekiKeisanSyo and
    ''' returns the SQL text. It returns "" if any step throws, and the exception is swallowed
    ''' without setting ErrMsg, so the empty result is the caller's only sign of failure.
    ''' </summary>
    Public Shadows Function GetSqlInsert() As String

        ' Starting from "" means that an exception anywhere returns an empty string, including one
        ' in the final InsertFromValue call.
        GetSqlInsert = ""

        Try

            db.Clear()

            ' AddFrom names the target table here just as it does for the select in GetData and
            ' the delete in GetSqlDelete.
            db.AddFrom(TableName)

            ' Columns and values are given as pairs, and each structure field appears once in the
            ' structure's declared order. ShinsaCode is written from the structure rather than
            ' taken as a parameter, so it must be set before this call.
            db.AddInsert("ShinsaCode", DataSonekiKeisanSyoData.ShinsaCode)
            db.AddInsert("KanseiKouji", DataSonekiKeisanSyoData.KanseiKouji)
            db.AddInsert("KengyouUriage", DataSonekiKeisanSyoData.KengyouUriage)
            db.AddInsert("Uriagedaka", DataSonekiKeisanSyoData.Uriagedaka)
            db.AddInsert("KanseiKoujiGenka", DataSonekiKeisanSyoData.KanseiKoujiGenka)
            db.AddInsert("KengyouUriageGenka", DataSonekiKeisanSyoData.KengyouUriageGenka)
            db.AddInsert("UriageGenka", DataSonekiKeisanSyoData.UriageGenka)
            db.AddInsert("KanseiSouRiekiSon", DataSonekiKeisanSyoData.KanseiSouRiekiSon)
            db.AddInsert("KengyouSouRiekiSon", DataSonekiKeisanSyoData.KengyouSouRiekiSon)
            db.AddInsert("UriageSouRiekiSon", DataSonekiKeisanSyoData.UriageSouRiekiSon)
            db.AddInsert("YakuinHousyuu", DataSonekiKeisanSyoData.YakuinHousyuu)
            db.AddInsert("Kyuuryou", DataSonekiKeisanSyoData.Kyuuryou)
            db.AddInsert("Taisyokukin", DataSonekiKeisanSyoData.Taisyokukin)
            db.AddInsert("HouteiHukuri", DataSonekiKeisanSyoData.HouteiHukuri)
            db.AddInsert("HukuriKousei", DataSonekiKeisanSyoData.HukuriKousei)
            db.AddInsert("Syuuzeniji", DataSonekiKeisanSyoData.Syuuzeniji)
            db.AddInsert("Jimuyouhin", DataSonekiKeisanSyoData.Jimuyouhin)
            db.AddInsert("TuushinKoutuu", DataSonekiKeisanSyoData.TuushinKoutuu)
            db.AddInsert("Kounetuhi", DataSonekiKeisanSyoData.Kounetuhi)
            db.AddInsert("TyousaKenkyuu", DataSonekiKeisanSyoData.TyousaKenkyuu)
            db.AddInsert("KoukokuSenden", DataSonekiKeisanSyoData.KoukokuSenden)
            db.AddInsert("HikiateKuriire", DataSonekiKeisanSyoData.HikiateKuriire)
            db.AddInsert("KashidaoreSonshitu", DataSonekiKeisanSyoData.KashidaoreSonshitu)
            db.AddInsert("Kousaihi", DataSonekiKeisanSyoData.Kousaihi)
            db.AddInsert("Kihukin", DataSonekiKeisanSyoData.Kihukin)
            db.AddInsert("TidaiYatin", DataSonekiKeisanSyoData.TidaiYatin)
            db.AddInsert("GenkaSyoukyaku", DataSonekiKeisanSyoData.GenkaSyoukyaku)
            db.AddInsert("KaihatuhiSyoukyaku", DataSonekiKeisanSyoData.KaihatuhiSyoukyaku)
            db.AddInsert("Sozeikouka", DataSonekiKeisanSyoData.Sozeikouka)
            db.AddInsert("Hokenryou", DataSonekiKeisanSyoData.Hokenryou)
            ' Name strings are passed as held, so a field left at "" from the constructor is
            ' inserted as "" rather than left out.
            db.AddInsert("HanbaiKanri_Kamoku1", DataSonekiKeisanSyoData.HanbaiKanri_Kamoku1)
            db.AddInsert("HanbaiKanri_Gaku1", DataSonekiKeisanSyoData.HanbaiKanri_Gaku1)
            db.AddInsert("HanbaiKanri_Kamoku2", DataSonekiKeisanSyoData.HanbaiKanri_Kamoku2)
            db.AddInsert("HanbaiKanri_Gaku2", DataSonekiKeisanSyoData.HanbaiKanri_Gaku2)
            db.AddInsert("HanbaiKanri_Kamoku3", DataSonekiKeisanSyoData.HanbaiKanri_Kamoku3)
            db.AddInsert("HanbaiKanri_Gaku3", DataSonekiKeisanSyoData.HanbaiKanri_Gaku3)
            db.AddInsert("HanbaiKanri_Kamoku4", DataSonekiKeisanSyoData.HanbaiKanri_Kamoku4)
            db.AddInsert("HanbaiKanri_Gaku4", DataSonekiKeisanSyoData.HanbaiKanri_Gaku4)
            db.AddInsert("HanbaiKanri_Kamoku5", DataSonekiKeisanSyoData.HanbaiKanri_Kamoku5)
            db.AddInsert("HanbaiKanri_Gaku5", DataSonekiKeisanSyoData.HanbaiKanri_Gaku5)
            db.AddInsert("HanbaiKanri_Kamoku6", DataSonekiKeisanSyoData.HanbaiKanri_Kamoku6)
            db.AddInsert("HanbaiKanri_Gaku6", DataSonekiKeisanSyoData.HanbaiKanri_Gaku6)
            db.AddInsert("HanbaiKanri_Kamoku7", DataSonekiKeisanSyoData.HanbaiKanri_Kamoku7)
            db.AddInsert("HanbaiKanri_Gaku7", DataSonekiKeisanSyoData.HanbaiKanri_Gaku7)
            db.AddInsert("Zappi", DataSonekiKeisanSyoData.Zappi)
            db.AddInsert("HanbaiKanri", DataSonekiKeisanSyoData.HanbaiKanri)
            db.AddInsert("EigyouRiekiSon", DataSonekiKeisanSyoData.EigyouRiekiSon)
            db.AddInsert("UketoriRisokuHaitou", DataSonekiKeisanSyoData.UketoriRisokuHaitou)
            db.AddInsert("Syuueki_Kamoku1", DataSonekiKeisanSyoData.Syuueki_Kamoku1)
            db.AddInsert("Syuueki_Gaku1", DataSonekiKeisanSyoData.Syuueki_Gaku1)
            db.AddInsert("Syuueki_Kamoku2", DataSonekiKeisanSyoData.Syuueki_Kamoku2)
            db.AddInsert("Syuueki_Gaku2", DataSonekiKeisanSyoData.Syuueki_Gaku2)
            db.AddInsert("Syuueki_Kamoku3", DataSonekiKeisanSyoData.Syuueki_Kamoku3)
            db.AddInsert("Syuueki_Gaku3", DataSonekiKeisanSyoData.Syuueki_Gaku3)
            db.AddInsert("Syuueki_Kamoku4", DataSonekiKeisanSyoData.Syuueki_Kamoku4)
            db.AddInsert("Syuueki_Gaku4", DataSonekiKeisanSyoData.Syuueki_Gaku4)
            db.AddInsert("Syuueki_Sonota", DataSonekiKeisanSyoData.Syuueki_Sonota)
            db.AddInsert("EigyougaiSyuueki", DataSonekiKeisanSyoData.EigyougaiSyuueki)
            db.AddInsert("ShiharaiRisoku", DataSonekiKeisanSyoData.ShiharaiRisoku)
            db.AddInsert("HikiateKuriire2", DataSonekiKeisanSyoData.HikiateKuriire2)
            db.AddInsert("KashidaoreSonshitu2", DataSonekiKeisanSyoData.KashidaoreSonshitu2)
            db.AddInsert("Hiyou_Kamoku1", DataSonekiKeisanSyoData.Hiyou_Kamoku1)
            db.AddInsert("Hiyou_Gaku1", DataSonekiKeisanSyoData.Hiyou_Gaku1)
            db.AddInsert("Hiyou_Kamoku2", DataSonekiKeisanSyoData.Hiyou_Kamoku2)
            db.AddInsert("Hiyou_Gaku2", DataSonekiKeisanSyoData.Hiyou_Gaku2)
            db.AddInsert("Hiyou_Kamoku3", DataSonekiKeisanSyoData.Hiyou_Kamoku3)
            db.AddInsert("Hiyou_Gaku3", DataSonekiKeisanSyoData.Hiyou_Gaku3)
            db.AddInsert("Hiyou_Kamoku4", DataSonekiKeisanSyoData.Hiyou_Kamoku4)
            db.AddInsert("Hiyou_Gaku4", DataSonekiKeisanSyoData.Hiyou_Gaku4)
            db.AddInsert("Hiyou_Sonota", DataSonekiKeisanSyoData.Hiyou_Sonota)
            db.AddInsert("EigyougaiHiyou", DataSonekiKeisanSyoData.EigyougaiHiyou)
            db.AddInsert("KeijouRiekiSon", DataSonekiKeisanSyoData.KeijouRiekiSon)
            db.AddInsert("ZenkiSyuuseiEki", DataSonekiKeisanSyoData.ZenkiSyuuseiEki)
            db.AddInsert("Rieki_Kamoku1", DataSonekiKeisanSyoData.Rieki_Kamoku1)
            db.AddInsert("Rieki_Gaku1", DataSonekiKeisanSyoData.Rieki_Gaku1)
            db.AddInsert("Rieki_Kamoku2", DataSonekiKeisanSyoData.Rieki_Kamoku2)
            db.AddInsert("Rieki_Gaku2", DataSonekiKeisanSyoData.Rieki_Gaku2)
            db.AddInsert("Rieki_Kamoku3", DataSonekiKeisanSyoData.Rieki_Kamoku3)
            db.AddInsert("Rieki_Gaku3", DataSonekiKeisanSyoData.Rieki_Gaku3)
            db.AddInsert("Rieki_Kamoku4", DataSonekiKeisanSyoData.Rieki_Kamoku4)
            db.AddInsert("Rieki_Gaku4", DataSonekiKeisanSyoData.Rieki_Gaku4)
            db.AddInsert("Rieki_Sonota", DataSonekiKeisanSyoData.Rieki_Sonota)
            db.AddInsert("TokubetuRieki", DataSonekiKeisanSyoData.TokubetuRieki)
            db.AddInsert("ZenkiSyuuseiSon", DataSonekiKeisanSyoData.ZenkiSyuuseiSon)
            db.AddInsert("Sonshitu_Kamoku1", DataSonekiKeisanSyoData.Sonshitu_Kamoku1)
            db.AddInsert("Sonshitu_Gaku1", DataSonekiKeisanSyoData.Sonshitu_Gaku1)
            db.AddInsert("Sonshitu_Kamoku2", DataSonekiKeisanSyoData.Sonshitu_Kamoku2)
            db.AddInsert("Sonshitu_Gaku2", DataSonekiKeisanSyoData.Sonshitu_Gaku2)
            db.AddInsert("Sonshitu_Kamoku3", DataSonekiKeisanSyoData.Sonshitu_Kamoku3)
            db.AddInsert("Sonshitu_Gaku3", DataSonekiKeisanSyoData.Sonshitu_Gaku3)
            db.AddInsert("Sonshitu_Kamoku4", DataSonekiKeisanSyoData.Sonshitu_Kamoku4)
            db.AddInsert("Sonshitu_Gaku4", DataSonekiKeisanSyoData.Sonshitu_Gaku4)
            db.AddInsert("Sonshitu_Sonota", DataSonekiKeisanSyoData.Sonshitu_Sonota)
            db.AddInsert("TokubetuSonshitu", DataSonekiKeisanSyoData.TokubetuSonshitu)
            db.AddInsert("ZeimaeJunRiekiSon", DataSonekiKeisanSyoData.ZeimaeJunRiekiSon)
            db.AddInsert("Houjinzei", DataSonekiKeisanSyoData.Houjinzei)
            db.AddInsert("Tyouseigaku", DataSonekiKeisanSyoData.Tyouseigaku)
            db.AddInsert("HoujinzeiKei", DataSonekiKeisanSyoData.HoujinzeiKei)
            db.AddInsert("ToukiJunRiekiSon", DataSonekiKeisanSyoData.ToukiJunRiekiSon)
            ' KoushinDate is stamped with Now when the statement is built, not when it is run, so
            ' a statement built now and executed later carries the build time.
            db.AddInsert("KoushinDate", Now)

            ' InsertFromValue turns the collected column/value pairs into the returned statement
            ' text.
            GetSqlInsert = db.InsertFromValue()

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Builds, without running, a DELETE on SonekiKeisanSyo for rows whose ShinsaCode equals the
    ''' argument, whatever the structure currently holds. It returns "" if any step throws, and the
    ''' exception is swallowed.
    ''' </summary>
    Public Overloads Function GetSqlDelete(ByVal ShinsaCode As Integer) As String

        ' As in the other builders, "" is the result whenever an exception leaves the Try block.
        GetSqlDelete = ""

        Try

            db.Clear()

            db.AddFrom(TableName)
            ' The condition uses the parameter, not the structure field, so a call with 0 targets
            ' rows whose code is 0, the same value the constructor puts in a fresh structure.
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            ' DeleteFromWhere produces the statement from the table and the condition added just
            ' above.
            GetSqlDelete = db.DeleteFromWhere()

        Catch ex As Exception

        End Try

    End Function

End Class
