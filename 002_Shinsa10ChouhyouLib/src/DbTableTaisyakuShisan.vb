' Keeps one row of the TaisyakuShisan table, keyed by ShinsaCode, in the public structure
' DataTaisyakuShisanData, and moves values between that structure and the table. The constructor
' gives every field a starting value of 0, an empty string or 1/1/1753. GetData overwrites the
' fields from a row that matches a code. GetSqlInsert and GetSqlDelete return strings built from
' the structure or from a code. Each of these methods begins with db.Clear and then adds its own
' parts to the inherited db object. Column names appear as string literals that match the field
' names, so a new column needs a field, a start value, a read and an insert line.
Imports System.Windows.Forms

''' <summary>
''' Callers read and write the public DataTaisyakuShisanData structure directly. The class adds no
''' checks between fields, and stored figures such as RyuudouShisan or Shisan are copied as they
''' are, never recomputed here from other fields.
''' </summary>
Public Class DbTableTaisyakuShisan
    Inherits ShinsaDataCls

    ''' <summary>
    ''' GetData, GetSqlInsert and GetSqlDelete all pass this name to AddFrom, so changing it moves
    ''' all three to another table at once.
    ''' </summary>
    Const TableName As String = "TaisyakuShisan"

    ''' <summary>
    ''' This is a public field of a structure type, not a property. Copying it into a local variable
    ''' and changing the copy leaves the instance's data unchanged, so edit it through the instance,
    ''' for example obj.DataTaisyakuShisanData.GenkinYokin = 5.
    ''' </summary>
    Public DataTaisyakuShisanData As TableTaisyakuShisanData

    ''' <summary>
    ''' Each field name matches a column name written as a literal string in GetData and
    ''' GetSqlInsert. The compiler does not check those strings, so a renamed column must be changed
    ''' in both lists by hand.
    ''' </summary>
    Public Structure TableTaisyakuShisanData
        ''' <summary>
        ''' GetData filters on this key and GetSqlInsert writes it from here, so it must hold the
        ''' intended code before an insert string is built.
        ''' </summary>
        Public ShinsaCode As Integer
        Public GenkinYokin As Integer
        Public UketoriTegata As Integer
        Public Misyuukin As Integer
        Public Yuukasyouken As Integer
        Public Shisyutukin As Integer
        Public Zairyou As Integer
        Public Kasituke As Integer
        Public Maebarai As Integer
        Public Kurinobe As Integer
        ''' <summary>
        ''' The Kamoku and Gaku fields form numbered slots that pair a String with an Integer
        ''' amount. This group has 14 slots, and UrikakeKin sits between slot 10 and slot 11 in the
        ''' structure, the constructor, the reads and the inserts alike.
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
        ''' <summary>
        ''' UrikakeKin keeps this position in every list in the class. Moving it in one list only
        ''' reorders that list and does not change which column the value goes to, because columns
        ''' are matched by name.
        ''' </summary>
        Public UrikakeKin As Integer
        Public Ryuudou_Kamoku11 As String
        Public Ryuudou_Gaku11 As Integer
        Public Ryuudou_Kamoku12 As String
        Public Ryuudou_Gaku12 As Integer
        Public Ryuudou_Kamoku13 As String
        Public Ryuudou_Gaku13 As Integer
        Public Ryuudou_Kamoku14 As String
        Public Ryuudou_Gaku14 As Integer
        Public Ryuudou_Sonota As Integer
        Public Ryuudou_Kashidaore As Integer
        ''' <summary>
        ''' RyuudouShisan, like TatemonoKei, KikaiKei, KouguKei, SonotaYuukeiKei, YuukeiKoteiShisan,
        ''' MukeiKoteiShisan, SonotaShisan, KoteiShisan, KurinobeShisan and Shisan, is stored as its
        ''' own Integer. Nothing in this class keeps it equal to any sum of other fields.
        ''' </summary>
        Public RyuudouShisan As Integer
        Public Tatemono As Integer
        Public TatemonoSyoukyaku As Integer
        Public TatemonoKei As Integer
        Public Kikai As Integer
        Public KikaiSyoukyaku As Integer
        Public KikaiKei As Integer
        Public Kougu As Integer
        Public KouguSyoukyaku As Integer
        Public KouguKei As Integer
        Public Toti As Integer
        Public KensetuKari As Integer
        Public SonotaYuukei As Integer
        Public SonotaSyoukyaku As Integer
        Public SonotaYuukeiKei As Integer
        Public YuukeiKoteiShisan As Integer
        Public Tokkyo As Integer
        Public Syakuti As Integer
        Public Noren As Integer
        ''' <summary>
        ''' There are three Mukei slots here, against 14 Ryuudou and 7 Sonota slots. Changing a slot
        ''' count means adding fields plus matching lines in the constructor, GetData and
        ''' GetSqlInsert.
        ''' </summary>
        Public Mukei_Kamoku1 As String
        Public Mukei_Gaku1 As Integer
        Public Mukei_Kamoku2 As String
        Public Mukei_Gaku2 As Integer
        Public Mukei_Kamoku3 As String
        Public Mukei_Gaku3 As Integer
        Public Mukei_Sonota As Integer
        Public MukeiKoteiShisan As Integer
        Public ToushiYuukasyouken As Integer
        Public KankeiKaisya As Integer
        Public Kashitukekin As Integer
        Public Saiken As Integer
        Public TyoukiMaebarai As Integer
        Public Sonota_Kurinobe As Integer
        ''' <summary>
        ''' The seven Sonota slots follow Sonota_Kurinobe and come before Sonota_Sonota and
        ''' Sonota_Kashidaore, in the same order in all four lists.
        ''' </summary>
        Public Sonota_Kamoku1 As String
        Public Sonota_Gaku1 As Integer
        Public Sonota_Kamoku2 As String
        Public Sonota_Gaku2 As Integer
        Public Sonota_Kamoku3 As String
        Public Sonota_Gaku3 As Integer
        Public Sonota_Kamoku4 As String
        Public Sonota_Gaku4 As Integer
        Public Sonota_Kamoku5 As String
        Public Sonota_Gaku5 As Integer
        Public Sonota_Kamoku6 As String
        Public Sonota_Gaku6 As Integer
        Public Sonota_Kamoku7 As String
        Public Sonota_Gaku7 As Integer
        Public Sonota_Sonota As Integer
        Public Sonota_Kashidaore As Integer
        Public SonotaShisan As Integer
        Public KoteiShisan As Integer
        Public Sourituhi As Integer
        Public Kaigyouhi As Integer
        Public KabushikiKouhu As Integer
        Public SyasaiHakkou As Integer
        Public Kaihatuhi As Integer
        Public KurinobeShisan As Integer
        Public Shisan As Integer
        ''' <summary>
        ''' GetData sets this from the stored column, but GetSqlInsert writes Now instead of this
        ''' field. A value placed here is therefore never written to the table by this class.
        ''' </summary>
        Public KoushinDate As Date
        ''' <summary>
        ''' These four fields come after KoushinDate in every list. Like the other Integer fields,
        ''' they start at 0, and GetData passes 0 to cc.bsVal as their default argument.
        ''' </summary>
        Public GenkaShokyakuRuikeigaku As Integer
        Public LeaseShisanKei As Integer
        Public Kokei_LeaseShisan As Integer
        Public Mukei_LeaseShisan As Integer
    End Structure

    ''' <summary>
    ''' Every field gets an explicit starting value. This matters for the String fields: a String
    ''' field of a VB structure starts as Nothing, so without these lines the Kamoku fields would
    ''' hold Nothing rather than an empty string until GetData runs.
    ''' </summary>
    Public Sub New()
        DataTaisyakuShisanData.ShinsaCode = 0
        DataTaisyakuShisanData.GenkinYokin = 0
        DataTaisyakuShisanData.UketoriTegata = 0
        DataTaisyakuShisanData.Misyuukin = 0
        DataTaisyakuShisanData.Yuukasyouken = 0
        DataTaisyakuShisanData.Shisyutukin = 0
        DataTaisyakuShisanData.Zairyou = 0
        DataTaisyakuShisanData.Kasituke = 0
        DataTaisyakuShisanData.Maebarai = 0
        DataTaisyakuShisanData.Kurinobe = 0
        ' The empty string used here matches the default argument that GetData hands to cc.bsVal
        ' for each Kamoku column, so the two places use one default per type.
        DataTaisyakuShisanData.Ryuudou_Kamoku1 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku1 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku2 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku2 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku3 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku3 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku4 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku4 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku5 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku5 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku6 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku6 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku7 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku7 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku8 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku8 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku9 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku9 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku10 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku10 = 0
        DataTaisyakuShisanData.UrikakeKin = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku11 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku11 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku12 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku12 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku13 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku13 = 0
        DataTaisyakuShisanData.Ryuudou_Kamoku14 = ""
        DataTaisyakuShisanData.Ryuudou_Gaku14 = 0
        DataTaisyakuShisanData.Ryuudou_Sonota = 0
        DataTaisyakuShisanData.Ryuudou_Kashidaore = 0
        DataTaisyakuShisanData.RyuudouShisan = 0
        DataTaisyakuShisanData.Tatemono = 0
        DataTaisyakuShisanData.TatemonoSyoukyaku = 0
        DataTaisyakuShisanData.TatemonoKei = 0
        DataTaisyakuShisanData.Kikai = 0
        DataTaisyakuShisanData.KikaiSyoukyaku = 0
        DataTaisyakuShisanData.KikaiKei = 0
        DataTaisyakuShisanData.Kougu = 0
        DataTaisyakuShisanData.KouguSyoukyaku = 0
        DataTaisyakuShisanData.KouguKei = 0
        DataTaisyakuShisanData.Toti = 0
        DataTaisyakuShisanData.KensetuKari = 0
        DataTaisyakuShisanData.SonotaYuukei = 0
        DataTaisyakuShisanData.SonotaSyoukyaku = 0
        DataTaisyakuShisanData.SonotaYuukeiKei = 0
        DataTaisyakuShisanData.YuukeiKoteiShisan = 0
        DataTaisyakuShisanData.Tokkyo = 0
        DataTaisyakuShisanData.Syakuti = 0
        DataTaisyakuShisanData.Noren = 0
        DataTaisyakuShisanData.Mukei_Kamoku1 = ""
        DataTaisyakuShisanData.Mukei_Gaku1 = 0
        DataTaisyakuShisanData.Mukei_Kamoku2 = ""
        DataTaisyakuShisanData.Mukei_Gaku2 = 0
        DataTaisyakuShisanData.Mukei_Kamoku3 = ""
        DataTaisyakuShisanData.Mukei_Gaku3 = 0
        DataTaisyakuShisanData.Mukei_Sonota = 0
        DataTaisyakuShisanData.MukeiKoteiShisan = 0
        DataTaisyakuShisanData.ToushiYuukasyouken = 0
        DataTaisyakuShisanData.KankeiKaisya = 0
        DataTaisyakuShisanData.Kashitukekin = 0
        DataTaisyakuShisanData.Saiken = 0
        DataTaisyakuShisanData.TyoukiMaebarai = 0
        DataTaisyakuShisanData.Sonota_Kurinobe = 0
        DataTaisyakuShisanData.Sonota_Kamoku1 = ""
        DataTaisyakuShisanData.Sonota_Gaku1 = 0
        DataTaisyakuShisanData.Sonota_Kamoku2 = ""
        DataTaisyakuShisanData.Sonota_Gaku2 = 0
        DataTaisyakuShisanData.Sonota_Kamoku3 = ""
        DataTaisyakuShisanData.Sonota_Gaku3 = 0
        DataTaisyakuShisanData.Sonota_Kamoku4 = ""
        DataTaisyakuShisanData.Sonota_Gaku4 = 0
        DataTaisyakuShisanData.Sonota_Kamoku5 = ""
        DataTaisyakuShisanData.Sonota_Gaku5 = 0
        DataTaisyakuShisanData.Sonota_Kamoku6 = ""
        DataTaisyakuShisanData.Sonota_Gaku6 = 0
        DataTaisyakuShisanData.Sonota_Kamoku7 = ""
        DataTaisyakuShisanData.Sonota_Gaku7 = 0
        DataTaisyakuShisanData.Sonota_Sonota = 0
        DataTaisyakuShisanData.Sonota_Kashidaore = 0
        DataTaisyakuShisanData.SonotaShisan = 0
        DataTaisyakuShisanData.KoteiShisan = 0
        DataTaisyakuShisanData.Sourituhi = 0
        DataTaisyakuShisanData.Kaigyouhi = 0
        DataTaisyakuShisanData.KabushikiKouhu = 0
        DataTaisyakuShisanData.SyasaiHakkou = 0
        DataTaisyakuShisanData.Kaihatuhi = 0
        DataTaisyakuShisanData.KurinobeShisan = 0
        DataTaisyakuShisanData.Shisan = 0
        ' GetData gives cc.bsVal this same date literal as the default argument for KoushinDate.
        ' Keep the two in step if either one changes.
        DataTaisyakuShisanData.KoushinDate = #1/1/1753#
        DataTaisyakuShisanData.GenkaShokyakuRuikeigaku = 0
        DataTaisyakuShisanData.LeaseShisanKei = 0
        DataTaisyakuShisanData.Kokei_LeaseShisan = 0
        DataTaisyakuShisanData.Mukei_LeaseShisan = 0
    End Sub

    ''' <summary>
    ''' Loads the row for ShinsaCode into DataTaisyakuShisanData and returns True only when
    ''' GetDataSet succeeds and at least one row comes back. Fields are overwritten one at a time.
    ''' On a False result the structure keeps whatever it held before, whether constructor values or
    ''' an earlier load. After an exception part-way through, it may mix new and old values.
    ''' </summary>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        Dim i As Integer
        ' Assigning the function name sets the return value early. Every exit that skips the later
        ' True, including the Catch path, therefore returns False.
        GetData = False
        Try
            ' Each method in this class starts its work on the inherited db object with this call,
            ' before adding its own parts.
            db.Clear()
            ' All columns are requested; the reads below pick columns by name.
            db.AddSelect("*")
            db.AddFrom(TableName)
            ' Filters on the ShinsaCode column using the Integer argument. If more than one row
            ' matches, the lines below choose which row to read.
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            ' GetDataSet receives the string from SelectFromWhereOrder. When it returns False,
            ' control skips the reads and the function returns False with the structure untouched.
            If (db.GetDataSet(db.SelectFromWhereOrder)) Then
                ' A query that succeeds but returns zero rows also returns False and leaves the
                ' structure as it was.
                If (db.TableSet.Rows.Count > 0) Then
                    ' This reads the last row, not the first. With 3 matching rows, Count is 3 and
                    ' i is 2, so values from Rows(2) are used and the other two rows are ignored.
                    ' With exactly one row, i is 0.
                    i = db.TableSet.Rows.Count - 1
                    ' Every field is read through cc.bsVal, passing the row's column value and a
                    ' default of the field's own type: 0 for Integer fields, an empty string for
                    ' Kamoku fields and 1/1/1753 for KoushinDate.
                    DataTaisyakuShisanData.ShinsaCode = cc.bsVal(db.TableSet.Rows(i)("ShinsaCode"), 0)
                    DataTaisyakuShisanData.GenkinYokin = cc.bsVal(db.TableSet.Rows(i)("GenkinYokin"), 0)
                    DataTaisyakuShisanData.UketoriTegata = cc.bsVal(db.TableSet.Rows(i)("UketoriTegata"), 0)
                    DataTaisyakuShisanData.Misyuukin = cc.bsVal(db.TableSet.Rows(i)("Misyuukin"), 0)
                    DataTaisyakuShisanData.Yuukasyouken = cc.bsVal(db.TableSet.Rows(i)("Yuukasyouken"), 0)
                    DataTaisyakuShisanData.Shisyutukin = cc.bsVal(db.TableSet.Rows(i)("Shisyutukin"), 0)
                    DataTaisyakuShisanData.Zairyou = cc.bsVal(db.TableSet.Rows(i)("Zairyou"), 0)
                    DataTaisyakuShisanData.Kasituke = cc.bsVal(db.TableSet.Rows(i)("Kasituke"), 0)
                    DataTaisyakuShisanData.Maebarai = cc.bsVal(db.TableSet.Rows(i)("Maebarai"), 0)
                    DataTaisyakuShisanData.Kurinobe = cc.bsVal(db.TableSet.Rows(i)("Kurinobe"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku1 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku1"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku1 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku1"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku2 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku2"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku2 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku2"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku3 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku3"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku3 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku3"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku4 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku4"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku4 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku4"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku5 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku5"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku5 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku5"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku6 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku6"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku6 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku6"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku7 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku7"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku7 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku7"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku8 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku8"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku8 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku8"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku9 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku9"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku9 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku9"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku10 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku10"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku10 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku10"), 0)
                    DataTaisyakuShisanData.UrikakeKin = cc.bsVal(db.TableSet.Rows(i)("UrikakeKin"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku11 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku11"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku11 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku11"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku12 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku12"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku12 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku12"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku13 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku13"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku13 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku13"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kamoku14 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kamoku14"), "")
                    DataTaisyakuShisanData.Ryuudou_Gaku14 = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Gaku14"), 0)
                    DataTaisyakuShisanData.Ryuudou_Sonota = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Sonota"), 0)
                    DataTaisyakuShisanData.Ryuudou_Kashidaore = cc.bsVal(db.TableSet.Rows(i)("Ryuudou_Kashidaore"), 0)
                    DataTaisyakuShisanData.RyuudouShisan = cc.bsVal(db.TableSet.Rows(i)("RyuudouShisan"), 0)
                    DataTaisyakuShisanData.Tatemono = cc.bsVal(db.TableSet.Rows(i)("Tatemono"), 0)
                    DataTaisyakuShisanData.TatemonoSyoukyaku = cc.bsVal(db.TableSet.Rows(i)("TatemonoSyoukyaku"), 0)
                    DataTaisyakuShisanData.TatemonoKei = cc.bsVal(db.TableSet.Rows(i)("TatemonoKei"), 0)
                    DataTaisyakuShisanData.Kikai = cc.bsVal(db.TableSet.Rows(i)("Kikai"), 0)
                    DataTaisyakuShisanData.KikaiSyoukyaku = cc.bsVal(db.TableSet.Rows(i)("KikaiSyoukyaku"), 0)
                    DataTaisyakuShisanData.KikaiKei = cc.bsVal(db.TableSet.Rows(i)("KikaiKei"), 0)
                    DataTaisyakuShisanData.Kougu = cc.bsVal(db.TableSet.Rows(i)("Kougu"), 0)
                    DataTaisyakuShisanData.KouguSyoukyaku = cc.bsVal(db.TableSet.Rows(i)("KouguSyoukyaku"), 0)
                    DataTaisyakuShisanData.KouguKei = cc.bsVal(db.TableSet.Rows(i)("KouguKei"), 0)
                    DataTaisyakuShisanData.Toti = cc.bsVal(db.TableSet.Rows(i)("Toti"), 0)
                    DataTaisyakuShisanData.KensetuKari = cc.bsVal(db.TableSet.Rows(i)("KensetuKari"), 0)
                    DataTaisyakuShisanData.SonotaYuukei = cc.bsVal(db.TableSet.Rows(i)("SonotaYuukei"), 0)
                    DataTaisyakuShisanData.SonotaSyoukyaku = cc.bsVal(db.TableSet.Rows(i)("SonotaSyoukyaku"), 0)
                    DataTaisyakuShisanData.SonotaYuukeiKei = cc.bsVal(db.TableSet.Rows(i)("SonotaYuukeiKei"), 0)
                    DataTaisyakuShisanData.YuukeiKoteiShisan = cc.bsVal(db.TableSet.Rows(i)("YuukeiKoteiShisan"), 0)
                    DataTaisyakuShisanData.Tokkyo = cc.bsVal(db.TableSet.Rows(i)("Tokkyo"), 0)
                    DataTaisyakuShisanData.Syakuti = cc.bsVal(db.TableSet.Rows(i)("Syakuti"), 0)
                    DataTaisyakuShisanData.Noren = cc.bsVal(db.TableSet.Rows(i)("Noren"), 0)
                    DataTaisyakuShisanData.Mukei_Kamoku1 = cc.bsVal(db.TableSet.Rows(i)("Mukei_Kamoku1"), "")
                    DataTaisyakuShisanData.Mukei_Gaku1 = cc.bsVal(db.TableSet.Rows(i)("Mukei_Gaku1"), 0)
                    DataTaisyakuShisanData.Mukei_Kamoku2 = cc.bsVal(db.TableSet.Rows(i)("Mukei_Kamoku2"), "")
                    DataTaisyakuShisanData.Mukei_Gaku2 = cc.bsVal(db.TableSet.Rows(i)("Mukei_Gaku2"), 0)
                    DataTaisyakuShisanData.Mukei_Kamoku3 = cc.bsVal(db.TableSet.Rows(i)("Mukei_Kamoku3"), "")
                    DataTaisyakuShisanData.Mukei_Gaku3 = cc.bsVal(db.TableSet.Rows(i)("Mukei_Gaku3"), 0)
                    DataTaisyakuShisanData.Mukei_Sonota = cc.bsVal(db.TableSet.Rows(i)("Mukei_Sonota"), 0)
                    DataTaisyakuShisanData.MukeiKoteiShisan = cc.bsVal(db.TableSet.Rows(i)("MukeiKoteiShisan"), 0)
                    DataTaisyakuShisanData.ToushiYuukasyouken = cc.bsVal(db.TableSet.Rows(i)("ToushiYuukasyouken"), 0)
                    DataTaisyakuShisanData.KankeiKaisya = cc.bsVal(db.TableSet.Rows(i)("KankeiKaisya"), 0)
                    DataTaisyakuShisanData.Kashitukekin = cc.bsVal(db.TableSet.Rows(i)("Kashitukekin"), 0)
                    DataTaisyakuShisanData.Saiken = cc.bsVal(db.TableSet.Rows(i)("Saiken"), 0)
                    DataTaisyakuShisanData.TyoukiMaebarai = cc.bsVal(db.TableSet.Rows(i)("TyoukiMaebarai"), 0)
                    DataTaisyakuShisanData.Sonota_Kurinobe = cc.bsVal(db.TableSet.Rows(i)("Sonota_Kurinobe"), 0)
                    DataTaisyakuShisanData.Sonota_Kamoku1 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Kamoku1"), "")
                    DataTaisyakuShisanData.Sonota_Gaku1 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Gaku1"), 0)
                    DataTaisyakuShisanData.Sonota_Kamoku2 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Kamoku2"), "")
                    DataTaisyakuShisanData.Sonota_Gaku2 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Gaku2"), 0)
                    DataTaisyakuShisanData.Sonota_Kamoku3 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Kamoku3"), "")
                    DataTaisyakuShisanData.Sonota_Gaku3 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Gaku3"), 0)
                    DataTaisyakuShisanData.Sonota_Kamoku4 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Kamoku4"), "")
                    DataTaisyakuShisanData.Sonota_Gaku4 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Gaku4"), 0)
                    DataTaisyakuShisanData.Sonota_Kamoku5 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Kamoku5"), "")
                    DataTaisyakuShisanData.Sonota_Gaku5 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Gaku5"), 0)
                    DataTaisyakuShisanData.Sonota_Kamoku6 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Kamoku6"), "")
                    DataTaisyakuShisanData.Sonota_Gaku6 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Gaku6"), 0)
                    DataTaisyakuShisanData.Sonota_Kamoku7 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Kamoku7"), "")
                    DataTaisyakuShisanData.Sonota_Gaku7 = cc.bsVal(db.TableSet.Rows(i)("Sonota_Gaku7"), 0)
                    DataTaisyakuShisanData.Sonota_Sonota = cc.bsVal(db.TableSet.Rows(i)("Sonota_Sonota"), 0)
                    DataTaisyakuShisanData.Sonota_Kashidaore = cc.bsVal(db.TableSet.Rows(i)("Sonota_Kashidaore"), 0)
                    DataTaisyakuShisanData.SonotaShisan = cc.bsVal(db.TableSet.Rows(i)("SonotaShisan"), 0)
                    DataTaisyakuShisanData.KoteiShisan = cc.bsVal(db.TableSet.Rows(i)("KoteiShisan"), 0)
                    DataTaisyakuShisanData.Sourituhi = cc.bsVal(db.TableSet.Rows(i)("Sourituhi"), 0)
                    DataTaisyakuShisanData.Kaigyouhi = cc.bsVal(db.TableSet.Rows(i)("Kaigyouhi"), 0)
                    DataTaisyakuShisanData.KabushikiKouhu = cc.bsVal(db.TableSet.Rows(i)("KabushikiKouhu"), 0)
                    DataTaisyakuShisanData.SyasaiHakkou = cc.bsVal(db.TableSet.Rows(i)("SyasaiHakkou"), 0)
                    DataTaisyakuShisanData.Kaihatuhi = cc.bsVal(db.TableSet.Rows(i)("Kaihatuhi"), 0)
                    DataTaisyakuShisanData.KurinobeShisan = cc.bsVal(db.TableSet.Rows(i)("KurinobeShisan"), 0)
                    DataTaisyakuShisanData.Shisan = cc.bsVal(db.TableSet.Rows(i)("Shisan"), 0)
                    ' KoushinDate is loaded from the column, even though GetSqlInsert never writes
                    ' this field's value, so after a load it holds whatever that column contains.
                    DataTaisyakuShisanData.KoushinDate = cc.bsVal(db.TableSet.Rows(i)("KoushinDate"), #1/1/1753#)
                    DataTaisyakuShisanData.GenkaShokyakuRuikeigaku = cc.bsVal(db.TableSet.Rows(i)("GenkaShokyakuRuikeigaku"), 0)
                    DataTaisyakuShisanData.LeaseShisanKei = cc.bsVal(db.TableSet.Rows(i)("LeaseShisanKei"), 0)
                    DataTaisyakuShisanData.Kokei_LeaseShisan = cc.bsVal(db.TableSet.Rows(i)("Kokei_LeaseShisan"), 0)
                    DataTaisyakuShisanData.Mukei_LeaseShisan = cc.bsVal(db.TableSet.Rows(i)("Mukei_LeaseShisan"), 0)
                    ' True is set only after the last field assignment, so a True result means
                    ' every field was assigned from the chosen row.
                    GetData = True
                End If
            End If
        Catch ex As Exception
            ' The exception message is kept in ErrMsg and not rethrown, and the function returns
            ' the earlier False. This class writes ErrMsg only here, so after a later True result
            ' it still holds any message from an earlier failure.
            ErrMsg = ex.Message
        End Try
    End Function


    ''' <summary>
    ''' Returns the string that db.InsertFromValue produces from the current DataTaisyakuShisanData;
    ''' it does not change the structure. Shadows hides any GetSqlInsert of ShinsaDataCls, so a call
    ''' through a reference typed as ShinsaDataCls reaches the base member, not this one.
    ''' </summary>
    Public Shadows Function GetSqlInsert() As String

        ' The empty string is the result whenever anything below throws. The Catch is empty and
        ' sets no ErrMsg, so a caller can spot that case only by checking for an empty result.
        GetSqlInsert = ""
        Try
            db.Clear()
            ' AddFrom names the target table, and the AddInsert calls that follow list the columns
            ' in the structure's field order.
            db.AddFrom(TableName)
            ' ShinsaCode is taken from the structure, not from a parameter. GetSqlDelete takes its
            ' code as an argument instead, so the two strings refer to the same code only if the
            ' caller keeps them equal.
            db.AddInsert("ShinsaCode", DataTaisyakuShisanData.ShinsaCode)
            db.AddInsert("GenkinYokin", DataTaisyakuShisanData.GenkinYokin)
            db.AddInsert("UketoriTegata", DataTaisyakuShisanData.UketoriTegata)
            db.AddInsert("Misyuukin", DataTaisyakuShisanData.Misyuukin)
            db.AddInsert("Yuukasyouken", DataTaisyakuShisanData.Yuukasyouken)
            db.AddInsert("Shisyutukin", DataTaisyakuShisanData.Shisyutukin)
            db.AddInsert("Zairyou", DataTaisyakuShisanData.Zairyou)
            db.AddInsert("Kasituke", DataTaisyakuShisanData.Kasituke)
            db.AddInsert("Maebarai", DataTaisyakuShisanData.Maebarai)
            db.AddInsert("Kurinobe", DataTaisyakuShisanData.Kurinobe)
            ' Kamoku strings are passed as they are, including the empty strings the constructor
            ' sets for slots never filled.
            db.AddInsert("Ryuudou_Kamoku1", DataTaisyakuShisanData.Ryuudou_Kamoku1)
            db.AddInsert("Ryuudou_Gaku1", DataTaisyakuShisanData.Ryuudou_Gaku1)
            db.AddInsert("Ryuudou_Kamoku2", DataTaisyakuShisanData.Ryuudou_Kamoku2)
            db.AddInsert("Ryuudou_Gaku2", DataTaisyakuShisanData.Ryuudou_Gaku2)
            db.AddInsert("Ryuudou_Kamoku3", DataTaisyakuShisanData.Ryuudou_Kamoku3)
            db.AddInsert("Ryuudou_Gaku3", DataTaisyakuShisanData.Ryuudou_Gaku3)
            db.AddInsert("Ryuudou_Kamoku4", DataTaisyakuShisanData.Ryuudou_Kamoku4)
            db.AddInsert("Ryuudou_Gaku4", DataTaisyakuShisanData.Ryuudou_Gaku4)
            db.AddInsert("Ryuudou_Kamoku5", DataTaisyakuShisanData.Ryuudou_Kamoku5)
            db.AddInsert("Ryuudou_Gaku5", DataTaisyakuShisanData.Ryuudou_Gaku5)
            db.AddInsert("Ryuudou_Kamoku6", DataTaisyakuShisanData.Ryuudou_Kamoku6)
            db.AddInsert("Ryuudou_Gaku6", DataTaisyakuShisanData.Ryuudou_Gaku6)
            db.AddInsert("Ryuudou_Kamoku7", DataTaisyakuShisanData.Ryuudou_Kamoku7)
            db.AddInsert("Ryuudou_Gaku7", DataTaisyakuShisanData.Ryuudou_Gaku7)
            db.AddInsert("Ryuudou_Kamoku8", DataTaisyakuShisanData.Ryuudou_Kamoku8)
            db.AddInsert("Ryuudou_Gaku8", DataTaisyakuShisanData.Ryuudou_Gaku8)
            db.AddInsert("Ryuudou_Kamoku9", DataTaisyakuShisanData.Ryuudou_Kamoku9)
            db.AddInsert("Ryuudou_Gaku9", DataTaisyakuShisanData.Ryuudou_Gaku9)
            db.AddInsert("Ryuudou_Kamoku10", DataTaisyakuShisanData.Ryuudou_Kamoku10)
            db.AddInsert("Ryuudou_Gaku10", DataTaisyakuShisanData.Ryuudou_Gaku10)
            db.AddInsert("UrikakeKin", DataTaisyakuShisanData.UrikakeKin)
            db.AddInsert("Ryuudou_Kamoku11", DataTaisyakuShisanData.Ryuudou_Kamoku11)
            db.AddInsert("Ryuudou_Gaku11", DataTaisyakuShisanData.Ryuudou_Gaku11)
            db.AddInsert("Ryuudou_Kamoku12", DataTaisyakuShisanData.Ryuudou_Kamoku12)
            db.AddInsert("Ryuudou_Gaku12", DataTaisyakuShisanData.Ryuudou_Gaku12)
            db.AddInsert("Ryuudou_Kamoku13", DataTaisyakuShisanData.Ryuudou_Kamoku13)
            db.AddInsert("Ryuudou_Gaku13", DataTaisyakuShisanData.Ryuudou_Gaku13)
            db.AddInsert("Ryuudou_Kamoku14", DataTaisyakuShisanData.Ryuudou_Kamoku14)
            db.AddInsert("Ryuudou_Gaku14", DataTaisyakuShisanData.Ryuudou_Gaku14)
            db.AddInsert("Ryuudou_Sonota", DataTaisyakuShisanData.Ryuudou_Sonota)
            db.AddInsert("Ryuudou_Kashidaore", DataTaisyakuShisanData.Ryuudou_Kashidaore)
            db.AddInsert("RyuudouShisan", DataTaisyakuShisanData.RyuudouShisan)
            db.AddInsert("Tatemono", DataTaisyakuShisanData.Tatemono)
            db.AddInsert("TatemonoSyoukyaku", DataTaisyakuShisanData.TatemonoSyoukyaku)
            db.AddInsert("TatemonoKei", DataTaisyakuShisanData.TatemonoKei)
            db.AddInsert("Kikai", DataTaisyakuShisanData.Kikai)
            db.AddInsert("KikaiSyoukyaku", DataTaisyakuShisanData.KikaiSyoukyaku)
            db.AddInsert("KikaiKei", DataTaisyakuShisanData.KikaiKei)
            db.AddInsert("Kougu", DataTaisyakuShisanData.Kougu)
            db.AddInsert("KouguSyoukyaku", DataTaisyakuShisanData.KouguSyoukyaku)
            db.AddInsert("KouguKei", DataTaisyakuShisanData.KouguKei)
            db.AddInsert("Toti", DataTaisyakuShisanData.Toti)
            db.AddInsert("KensetuKari", DataTaisyakuShisanData.KensetuKari)
            db.AddInsert("SonotaYuukei", DataTaisyakuShisanData.SonotaYuukei)
            db.AddInsert("SonotaSyoukyaku", DataTaisyakuShisanData.SonotaSyoukyaku)
            db.AddInsert("SonotaYuukeiKei", DataTaisyakuShisanData.SonotaYuukeiKei)
            db.AddInsert("YuukeiKoteiShisan", DataTaisyakuShisanData.YuukeiKoteiShisan)
            db.AddInsert("Tokkyo", DataTaisyakuShisanData.Tokkyo)
            db.AddInsert("Syakuti", DataTaisyakuShisanData.Syakuti)
            db.AddInsert("Noren", DataTaisyakuShisanData.Noren)
            db.AddInsert("Mukei_Kamoku1", DataTaisyakuShisanData.Mukei_Kamoku1)
            db.AddInsert("Mukei_Gaku1", DataTaisyakuShisanData.Mukei_Gaku1)
            db.AddInsert("Mukei_Kamoku2", DataTaisyakuShisanData.Mukei_Kamoku2)
            db.AddInsert("Mukei_Gaku2", DataTaisyakuShisanData.Mukei_Gaku2)
            db.AddInsert("Mukei_Kamoku3", DataTaisyakuShisanData.Mukei_Kamoku3)
            db.AddInsert("Mukei_Gaku3", DataTaisyakuShisanData.Mukei_Gaku3)
            db.AddInsert("Mukei_Sonota", DataTaisyakuShisanData.Mukei_Sonota)
            db.AddInsert("MukeiKoteiShisan", DataTaisyakuShisanData.MukeiKoteiShisan)
            db.AddInsert("ToushiYuukasyouken", DataTaisyakuShisanData.ToushiYuukasyouken)
            db.AddInsert("KankeiKaisya", DataTaisyakuShisanData.KankeiKaisya)
            db.AddInsert("Kashitukekin", DataTaisyakuShisanData.Kashitukekin)
            db.AddInsert("Saiken", DataTaisyakuShisanData.Saiken)
            db.AddInsert("TyoukiMaebarai", DataTaisyakuShisanData.TyoukiMaebarai)
            db.AddInsert("Sonota_Kurinobe", DataTaisyakuShisanData.Sonota_Kurinobe)
            db.AddInsert("Sonota_Kamoku1", DataTaisyakuShisanData.Sonota_Kamoku1)
            db.AddInsert("Sonota_Gaku1", DataTaisyakuShisanData.Sonota_Gaku1)
            db.AddInsert("Sonota_Kamoku2", DataTaisyakuShisanData.Sonota_Kamoku2)
            db.AddInsert("Sonota_Gaku2", DataTaisyakuShisanData.Sonota_Gaku2)
            db.AddInsert("Sonota_Kamoku3", DataTaisyakuShisanData.Sonota_Kamoku3)
            db.AddInsert("Sonota_Gaku3", DataTaisyakuShisanData.Sonota_Gaku3)
            db.AddInsert("Sonota_Kamoku4", DataTaisyakuShisanData.Sonota_Kamoku4)
            db.AddInsert("Sonota_Gaku4", DataTaisyakuShisanData.Sonota_Gaku4)
            db.AddInsert("Sonota_Kamoku5", DataTaisyakuShisanData.Sonota_Kamoku5)
            db.AddInsert("Sonota_Gaku5", DataTaisyakuShisanData.Sonota_Gaku5)
            db.AddInsert("Sonota_Kamoku6", DataTaisyakuShisanData.Sonota_Kamoku6)
            db.AddInsert("Sonota_Gaku6", DataTaisyakuShisanData.Sonota_Gaku6)
            db.AddInsert("Sonota_Kamoku7", DataTaisyakuShisanData.Sonota_Kamoku7)
            db.AddInsert("Sonota_Gaku7", DataTaisyakuShisanData.Sonota_Gaku7)
            db.AddInsert("Sonota_Sonota", DataTaisyakuShisanData.Sonota_Sonota)
            db.AddInsert("Sonota_Kashidaore", DataTaisyakuShisanData.Sonota_Kashidaore)
            db.AddInsert("SonotaShisan", DataTaisyakuShisanData.SonotaShisan)
            db.AddInsert("KoteiShisan", DataTaisyakuShisanData.KoteiShisan)
            db.AddInsert("Sourituhi", DataTaisyakuShisanData.Sourituhi)
            db.AddInsert("Kaigyouhi", DataTaisyakuShisanData.Kaigyouhi)
            db.AddInsert("KabushikiKouhu", DataTaisyakuShisanData.KabushikiKouhu)
            db.AddInsert("SyasaiHakkou", DataTaisyakuShisanData.SyasaiHakkou)
            db.AddInsert("Kaihatuhi", DataTaisyakuShisanData.Kaihatuhi)
            db.AddInsert("KurinobeShisan", DataTaisyakuShisanData.KurinobeShisan)
            db.AddInsert("Shisan", DataTaisyakuShisanData.Shisan)
            ' Uses the current time from Now rather than DataTaisyakuShisanData.KoushinDate. Each
            ' built string therefore carries the moment it was built, and the structure's
            ' KoushinDate is left unchanged.
            db.AddInsert("KoushinDate", Now)
            db.AddInsert("GenkaShokyakuRuikeigaku", DataTaisyakuShisanData.GenkaShokyakuRuikeigaku)
            db.AddInsert("LeaseShisanKei", DataTaisyakuShisanData.LeaseShisanKei)
            db.AddInsert("Kokei_LeaseShisan", DataTaisyakuShisanData.Kokei_LeaseShisan)
            db.AddInsert("Mukei_LeaseShisan", DataTaisyakuShisanData.Mukei_LeaseShisan)
            ' The result is assigned only after every AddInsert call has returned, so a failure
            ' part-way through leaves the empty string set at the start.
            GetSqlInsert = db.InsertFromValue
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns the string from db.DeleteFromWhere with the condition ShinsaCode equals the
    ''' argument. That condition covers every row with this code, not just the last one, which is
    ''' the row GetData reads.
    ''' </summary>
    Public Overloads Function GetSqlDelete(ByVal ShinsaCode As Integer) As String

        ' As in GetSqlInsert, an exception leaves this empty string as the result and sets no
        ' ErrMsg.
        GetSqlDelete = ""
        Try
            db.Clear()
            db.AddFrom(TableName)
            ' This is the same condition GetData uses: the same column name, the same "=" operator
            ' and the Integer code.
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            ' The string is only returned here. Whatever happens to it next is up to the caller.
            GetSqlDelete = db.DeleteFromWhere()
        Catch ex As Exception
        End Try
    End Function
End Class
