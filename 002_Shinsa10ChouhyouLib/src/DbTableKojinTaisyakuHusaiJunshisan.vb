''' <summary>
''' Loads one record of the KojinTaisyakuHusaiJunshisan table, chosen by ShinsaCode, into one public
''' structure that callers read after the call. The constructor gives every member of that structure
''' a fixed starting value, so a caller reading it before any load, or after a load that finds
''' nothing, sees those values. GetData passes the table name, a select of all columns and an
''' equality test on ShinsaCode to db, then copies each column of the returned row into the
''' same-named structure member through cc.bsVal. Callers must construct, call GetData, check its
''' Boolean result, and only then read the structure.
''' </summary>
Public Class DbTableKojinTaisyakuHusaiJunshisan
    Inherits ShinsaDataCls
    'テーブル名
    Const TableName As String = "KojinTaisyakuHusaiJunshisan"

    ''' <summary>
    ''' Single shared holder for the loaded record; GetData writes into it and callers read it
    ''' directly. Because it is a Structure, assigning it to a local variable copies it, so edits to
    ''' that copy do not change this field.
    ''' </summary>
    Public DataKojinTaisyakuHusaiJunshisanData As TableKojinTaisyakuHusaiJunshisanData
    ''' <summary>
    ''' Each member name matches a column name of the table exactly, and GetData looks columns up by
    ''' these same strings, so renaming a member means changing the matching column string in
    ''' GetData as well.
    ''' </summary>
    Public Structure TableKojinTaisyakuHusaiJunshisanData
        ''' <summary>
        ''' Key of the record; it is the only column GetData filters on.
        ''' </summary>
        Public ShinsaCode As Integer
        Public ShiharaiTegata As Integer
        Public KoujiMibarai As Integer
        Public Kariire As Integer
        Public Mibaraikin As Integer
        Public MiseiUkeire As Integer
        Public Azukari As Integer
        ''' <summary>
        ''' String label paired with the Integer amount Hikiatekin that follows it.
        ''' </summary>
        Public HikiatekinMei As String
        Public Hikiatekin As Integer
        ''' <summary>
        ''' Ryuudou_KamokuN and Ryuudou_GakuN form ten numbered pairs of a String and an Integer, 1
        ''' through 10, followed by the single Integer Ryuudou_Sonota; adding an eleventh pair needs
        ''' a member here, a starting value in New and a copy line in GetData.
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
        Public Ryuudou_Sonota As Integer
        Public RyuudouHusai As Integer
        Public TyoukiKariire As Integer
        ''' <summary>
        ''' Kotei_KamokuN and Kotei_GakuN form five numbered String and Integer pairs, followed by
        ''' Kotei_Sonota, in the same layout as the Ryuudou pairs.
        ''' </summary>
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
        Public KoteiHusai As Integer
        Public Husai As Integer
        Public KisyuShihon As Integer
        Public KariKanjou As Integer
        Public KashiKanjou As Integer
        Public Rieki As Integer
        Public JunShisan As Integer
        Public HusaiJunshisan As Integer
        ''' <summary>
        ''' The only DateTime member; both New and GetData use the same literal #1/1/1753# for it,
        ''' so the two must be kept in step.
        ''' </summary>
        Public KoushinDate As DateTime
        ''' <summary>
        ''' These three members come after KoushinDate, out of the order of the other amounts, but
        ''' GetData reads every column by name, so member order has no effect on loading.
        ''' </summary>
        Public KaikakeKin As Integer
        Public MibaraiShouhizei As Integer
        Public MibaraiHiyou As Integer
    End Structure

    '初期値設定
    Public Sub New()
        ' Integer members of a new structure already start at 0 in VB, so these assignments only
        ' make the starting state explicit.
        DataKojinTaisyakuHusaiJunshisanData.ShinsaCode = 0
        DataKojinTaisyakuHusaiJunshisanData.ShiharaiTegata = 0
        DataKojinTaisyakuHusaiJunshisanData.KoujiMibarai = 0
        DataKojinTaisyakuHusaiJunshisanData.Kariire = 0
        DataKojinTaisyakuHusaiJunshisanData.Mibaraikin = 0
        DataKojinTaisyakuHusaiJunshisanData.MiseiUkeire = 0
        DataKojinTaisyakuHusaiJunshisanData.Azukari = 0
        ' String members of a structure start as Nothing in VB; setting them to an empty string
        ' here means a caller that reads a label before any successful load does not receive
        ' Nothing.
        DataKojinTaisyakuHusaiJunshisanData.HikiatekinMei = ""
        DataKojinTaisyakuHusaiJunshisanData.Hikiatekin = 0
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku1 = ""
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku1 = 0
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku2 = ""
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku2 = 0
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku3 = ""
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku3 = 0
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku4 = ""
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku4 = 0
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku5 = ""
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku5 = 0
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku6 = ""
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku6 = 0
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku7 = ""
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku7 = 0
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku8 = ""
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku8 = 0
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku9 = ""
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku9 = 0
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku10 = ""
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku10 = 0
        DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Sonota = 0
        DataKojinTaisyakuHusaiJunshisanData.RyuudouHusai = 0
        DataKojinTaisyakuHusaiJunshisanData.TyoukiKariire = 0
        DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku1 = ""
        DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku1 = 0
        DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku2 = ""
        DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku2 = 0
        DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku3 = ""
        DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku3 = 0
        DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku4 = ""
        DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku4 = 0
        DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku5 = ""
        DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku5 = 0
        DataKojinTaisyakuHusaiJunshisanData.Kotei_Sonota = 0
        DataKojinTaisyakuHusaiJunshisanData.KoteiHusai = 0
        DataKojinTaisyakuHusaiJunshisanData.Husai = 0
        DataKojinTaisyakuHusaiJunshisanData.KisyuShihon = 0
        DataKojinTaisyakuHusaiJunshisanData.KariKanjou = 0
        DataKojinTaisyakuHusaiJunshisanData.KashiKanjou = 0
        DataKojinTaisyakuHusaiJunshisanData.Rieki = 0
        DataKojinTaisyakuHusaiJunshisanData.JunShisan = 0
        DataKojinTaisyakuHusaiJunshisanData.HusaiJunshisan = 0
        ' Without this line KoushinDate would hold DateTime's default of 1/1/0001; it is set to
        ' the same literal that GetData passes to cc.bsVal for this column.
        DataKojinTaisyakuHusaiJunshisanData.KoushinDate = #1/1/1753#
        DataKojinTaisyakuHusaiJunshisanData.KaikakeKin = 0
        DataKojinTaisyakuHusaiJunshisanData.MibaraiShouhizei = 0
        DataKojinTaisyakuHusaiJunshisanData.MibaraiHiyou = 0
    End Sub

    ''' <summary>
    ''' 審査データ取得
    ''' </summary>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        ' Stays False unless a row is found and every column copy finishes, so False covers a
        ' failed db.GetDataSet call, zero rows, and any exception.
        Dim RtnVal As Boolean = False
        Try
            ' Called before the AddSelect, AddFrom and AddWhere calls so that each call of GetData
            ' starts from db.Clear.
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            ' The ShinsaCode argument is the only condition passed, and no AddOrder-style call is
            ' made here.
            db.AddWhere("ShinsaCode", "=", ShinsaCode)
            If db.GetDataSet(db.SelectFromWhereOrder) Then
                ' With zero rows nothing is assigned, so the structure keeps whatever it held
                ' before, either the constructor values or an earlier load for another ShinsaCode.
                If db.TableSet.Rows.Count > 0 Then
                    ' Picks the last row returned: with 3 matching rows Count is 3 and r is 2, the
                    ' third row; with exactly one row r is 0.
                    Dim r As Integer = db.TableSet.Rows.Count - 1
                    'データあり
                    DataKojinTaisyakuHusaiJunshisanData.ShinsaCode = cc.bsVal(db.TableSet.Rows(r)("ShinsaCode"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.ShiharaiTegata = cc.bsVal(db.TableSet.Rows(r)("ShiharaiTegata"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.KoujiMibarai = cc.bsVal(db.TableSet.Rows(r)("KoujiMibarai"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Kariire = cc.bsVal(db.TableSet.Rows(r)("Kariire"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Mibaraikin = cc.bsVal(db.TableSet.Rows(r)("Mibaraikin"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.MiseiUkeire = cc.bsVal(db.TableSet.Rows(r)("MiseiUkeire"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Azukari = cc.bsVal(db.TableSet.Rows(r)("Azukari"), 0)
                    ' String columns use an empty string as the second argument, where the Integer
                    ' columns around them use 0.
                    DataKojinTaisyakuHusaiJunshisanData.HikiatekinMei = cc.bsVal(db.TableSet.Rows(r)("HikiatekinMei"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Hikiatekin = cc.bsVal(db.TableSet.Rows(r)("Hikiatekin"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku1 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Kamoku1"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku1 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Gaku1"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku2 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Kamoku2"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku2 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Gaku2"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku3 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Kamoku3"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku3 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Gaku3"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku4 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Kamoku4"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku4 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Gaku4"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku5 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Kamoku5"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku5 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Gaku5"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku6 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Kamoku6"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku6 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Gaku6"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku7 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Kamoku7"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku7 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Gaku7"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku8 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Kamoku8"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku8 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Gaku8"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku9 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Kamoku9"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku9 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Gaku9"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku10 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Kamoku10"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku10 = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Gaku10"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Sonota = cc.bsVal(db.TableSet.Rows(r)("Ryuudou_Sonota"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.RyuudouHusai = cc.bsVal(db.TableSet.Rows(r)("RyuudouHusai"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.TyoukiKariire = cc.bsVal(db.TableSet.Rows(r)("TyoukiKariire"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku1 = cc.bsVal(db.TableSet.Rows(r)("Kotei_Kamoku1"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku1 = cc.bsVal(db.TableSet.Rows(r)("Kotei_Gaku1"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku2 = cc.bsVal(db.TableSet.Rows(r)("Kotei_Kamoku2"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku2 = cc.bsVal(db.TableSet.Rows(r)("Kotei_Gaku2"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku3 = cc.bsVal(db.TableSet.Rows(r)("Kotei_Kamoku3"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku3 = cc.bsVal(db.TableSet.Rows(r)("Kotei_Gaku3"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku4 = cc.bsVal(db.TableSet.Rows(r)("Kotei_Kamoku4"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku4 = cc.bsVal(db.TableSet.Rows(r)("Kotei_Gaku4"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku5 = cc.bsVal(db.TableSet.Rows(r)("Kotei_Kamoku5"), "")
                    DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku5 = cc.bsVal(db.TableSet.Rows(r)("Kotei_Gaku5"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Kotei_Sonota = cc.bsVal(db.TableSet.Rows(r)("Kotei_Sonota"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.KoteiHusai = cc.bsVal(db.TableSet.Rows(r)("KoteiHusai"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Husai = cc.bsVal(db.TableSet.Rows(r)("Husai"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.KisyuShihon = cc.bsVal(db.TableSet.Rows(r)("KisyuShihon"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.KariKanjou = cc.bsVal(db.TableSet.Rows(r)("KariKanjou"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.KashiKanjou = cc.bsVal(db.TableSet.Rows(r)("KashiKanjou"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.Rieki = cc.bsVal(db.TableSet.Rows(r)("Rieki"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.JunShisan = cc.bsVal(db.TableSet.Rows(r)("JunShisan"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.HusaiJunshisan = cc.bsVal(db.TableSet.Rows(r)("HusaiJunshisan"), 0)
                    ' Same date literal as in New, so the two places must change together if the
                    ' starting date ever changes.
                    DataKojinTaisyakuHusaiJunshisanData.KoushinDate = cc.bsVal(db.TableSet.Rows(r)("KoushinDate"), #1/1/1753#)
                    DataKojinTaisyakuHusaiJunshisanData.KaikakeKin = cc.bsVal(db.TableSet.Rows(r)("KaikakeKin"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.MibaraiShouhizei = cc.bsVal(db.TableSet.Rows(r)("MibaraiShouhizei"), 0)
                    DataKojinTaisyakuHusaiJunshisanData.MibaraiHiyou = cc.bsVal(db.TableSet.Rows(r)("MibaraiHiyou"), 0)
                    ' Reached only after all column copies above have run without an exception.
                    RtnVal = True
                End If
            End If
        Catch ex As Exception
            ' If an exception occurs partway through the copies, members already assigned keep the
            ' new row's values while later members keep their earlier values, and the method
            ' returns False with the message held in ErrMsg.
            ErrMsg = ex.Message
        End Try
        ' Callers should check this result before reading DataKojinTaisyakuHusaiJunshisanData,
        ' since on False its contents may be stale or mixed.
        Return RtnVal
    End Function

End Class
