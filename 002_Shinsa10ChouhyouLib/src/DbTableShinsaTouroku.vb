' Maps rows of the ShinsaTouroku table to the TableShinsaTourokuData structure and back. Reads
' fill either the single current record DataShinsaTourokuData (GetData) or the array
' DataShinsaTourokuDataList together with RecCount (GetDataList). They do this through calls on
' the inherited db object. The name, date and combo helpers read only from those fields, so a
' successful read or direct assignment has to come first. For writes, the caller fills
' DataShinsaTourokuData and GetSqlUpdate, GetSqlInsert and GetSqlDelete return statement strings
' built from it, executing nothing themselves. Read failures give False with the exception text in
' ErrMsg, while the statement builders give an empty string.
Imports System.Data.SqlServerCe

Public Class DbTableShinsaTouroku
    Inherits ShinsaDataCls
    '法人個人区分（HoujinKojin）
    Public Enum eHoujinKojin
        Houjin = 0
        Kojin = 1
        Renketsu = 2
    End Enum
    ''' <summary>
    ''' Table name used by every query and statement in the class, so a rename needs only this line.
    ''' </summary>
    Const TableName = "ShinsaTouroku"

    ''' <summary>
    ''' One table row, field for field; the field names match the column names passed in the read
    ''' and write calls, so a new column has to be added here, in the constructor, in each reader
    ''' and in both writers.
    ''' </summary>
    Public Structure TableShinsaTourokuData
        Dim ShinsaCode As Integer
        Dim ShinsaName As String
        Dim KigyouCode As String
        Dim KessanDate As Date
        Dim ZeiKubun As Integer
        Dim Kessanki As Integer
        Dim Syougou_kana As String
        Dim Syougou As String
        Dim DaihyouSei_kana As String
        Dim DaihyouMei_kana As String
        Dim DaihyouSei As String
        Dim DaihyouMei As String
        Dim TodofukenCode As String
        Dim CityCode As String
        Dim PostCode As String
        Dim Address As String
        Dim Tel As String
        Dim HoujinKojin As Integer
        Dim DaijinChijiCode As Integer
        Dim IppanTokusyu As Integer
        Dim KousyuCode As Integer
        Dim KyokaBangou As String
        Dim KyokaDate As Date
        Dim Choku2 As Integer
        Dim Choku3 As Integer
        Dim Keisankijun As Integer
        Dim KeiyakugoVE As Integer
        Dim KoushinDate As Date
        Dim KessankiTo As Date
    End Structure

    ''' <summary>
    ''' The current record, filled by GetData(Integer) and SetDeleteWhereShinsaCode and read by
    ''' Get名称, Get決算期 and the three statement builders; whatever it last held is what an update,
    ''' insert or delete will use.
    ''' </summary>
    Public DataShinsaTourokuData As TableShinsaTourokuData
    ''' <summary>
    ''' Result array of both GetDataList overloads; only the first RecCount entries hold rows,
    ''' because ReDim gives it one slot more than the row count.
    ''' </summary>
    Public DataShinsaTourokuDataList() As TableShinsaTourokuData

    ''' <summary>
    ''' Gives every field an empty value (zero, an empty string or #1/1/1753#), matching the second
    ''' arguments the readers pass to cc.bsVal; Kessanki is not assigned and keeps the Integer
    ''' default of 0.
    ''' </summary>
    Public Sub New()
        DataShinsaTourokuData.ShinsaCode = 0
        DataShinsaTourokuData.ShinsaName = ""
        DataShinsaTourokuData.KigyouCode = ""
        DataShinsaTourokuData.KessanDate = #1/1/1753#
        DataShinsaTourokuData.ZeiKubun = 0
        DataShinsaTourokuData.Syougou_kana = ""
        DataShinsaTourokuData.Syougou = ""
        DataShinsaTourokuData.DaihyouSei_kana = ""
        DataShinsaTourokuData.DaihyouMei_kana = ""
        DataShinsaTourokuData.DaihyouSei = ""
        DataShinsaTourokuData.DaihyouMei = ""
        DataShinsaTourokuData.TodofukenCode = ""
        DataShinsaTourokuData.CityCode = ""
        DataShinsaTourokuData.PostCode = ""
        DataShinsaTourokuData.Address = ""
        DataShinsaTourokuData.Tel = ""
        DataShinsaTourokuData.HoujinKojin = 0
        DataShinsaTourokuData.DaijinChijiCode = 0
        DataShinsaTourokuData.IppanTokusyu = 0
        DataShinsaTourokuData.KousyuCode = 0
        DataShinsaTourokuData.KyokaBangou = ""
        DataShinsaTourokuData.KyokaDate = #1/1/1753#
        DataShinsaTourokuData.Choku2 = 0
        DataShinsaTourokuData.Choku3 = 0
        DataShinsaTourokuData.Keisankijun = 0
        DataShinsaTourokuData.KeiyakugoVE = 0
        DataShinsaTourokuData.KoushinDate = #1/1/1753#
        DataShinsaTourokuData.KessankiTo = #1/1/1753#

        ' The list starts as one element holding a copy of the blank record, because assigning a
        ' Structure copies it; later changes to DataShinsaTourokuData do not reach this element.
        ReDim DataShinsaTourokuDataList(0)
        DataShinsaTourokuDataList(0) = DataShinsaTourokuData

    End Sub

    ''' <summary>
    ''' 該当する会社のデータを取得し、データセットに設定
    ''' </summary>
    ''' <param name="ShinsaCode">会社コード</param>
    ''' <returns>True=データあり、Fakse=データなし</returns>
    Public Overloads Function GetData(ShinsaCode As Integer) As Boolean

        Dim Sts As Boolean = False

        Try

            ' Every method here that uses db calls db.Clear() first and then its Add calls; all of
            ' them share the one inherited db, so one method's sequence must not be interleaved
            ' with another's.
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            ' Only when GetDataSet returns True and at least one row came back is the current
            ' record overwritten; with no match the method returns False and DataShinsaTourokuData
            ' keeps its earlier values, so callers should check the result before reading the
            ' fields.
            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then

                ' Only row 0 is read, so if several rows shared this ShinsaCode the rest would be
                ' ignored.
                DataShinsaTourokuData.ShinsaCode = cc.bsVal(db.TableSet.Rows(0)("ShinsaCode"), 0)
                DataShinsaTourokuData.ShinsaName = cc.bsVal(db.TableSet.Rows(0)("ShinsaName"), "")
                DataShinsaTourokuData.KigyouCode = cc.bsVal(db.TableSet.Rows(0)("KigyouCode"), "")
                DataShinsaTourokuData.KessanDate = cc.bsVal(db.TableSet.Rows(0)("KessanDate"), #1/1/1753#)
                DataShinsaTourokuData.ZeiKubun = cc.bsVal(db.TableSet.Rows(0)("ZeiKubun"), 0)
                DataShinsaTourokuData.Syougou_kana = cc.bsVal(db.TableSet.Rows(0)("Syougou_kana"), "")
                DataShinsaTourokuData.Syougou = cc.bsVal(db.TableSet.Rows(0)("Syougou"), "")
                DataShinsaTourokuData.DaihyouSei_kana = cc.bsVal(db.TableSet.Rows(0)("DaihyouSei_kana"), "")
                DataShinsaTourokuData.DaihyouMei_kana = cc.bsVal(db.TableSet.Rows(0)("DaihyouMei_kana"), "")
                DataShinsaTourokuData.DaihyouSei = cc.bsVal(db.TableSet.Rows(0)("DaihyouSei"), "")
                DataShinsaTourokuData.DaihyouMei = cc.bsVal(db.TableSet.Rows(0)("DaihyouMei"), "")
                DataShinsaTourokuData.TodofukenCode = cc.bsVal(db.TableSet.Rows(0)("TodofukenCode"), "")
                DataShinsaTourokuData.CityCode = cc.bsVal(db.TableSet.Rows(0)("CityCode"), "")
                DataShinsaTourokuData.PostCode = cc.bsVal(db.TableSet.Rows(0)("PostCode"), "")
                DataShinsaTourokuData.Address = cc.bsVal(db.TableSet.Rows(0)("Address"), "")
                DataShinsaTourokuData.Tel = cc.bsVal(db.TableSet.Rows(0)("Tel"), "")
                DataShinsaTourokuData.HoujinKojin = cc.bsVal(db.TableSet.Rows(0)("HoujinKojin"), 0)
                DataShinsaTourokuData.DaijinChijiCode = cc.bsVal(db.TableSet.Rows(0)("DaijinChijiCode"), 0)
                DataShinsaTourokuData.IppanTokusyu = cc.bsVal(db.TableSet.Rows(0)("IppanTokusyu"), 0)
                DataShinsaTourokuData.KousyuCode = cc.bsVal(db.TableSet.Rows(0)("KousyuCode"), 0)
                DataShinsaTourokuData.KyokaBangou = cc.bsVal(db.TableSet.Rows(0)("KyokaBangou"), "")
                DataShinsaTourokuData.KyokaDate = cc.bsVal(db.TableSet.Rows(0)("KyokaDate"), #1/1/1753#)
                DataShinsaTourokuData.Choku2 = cc.bsVal(db.TableSet.Rows(0)("Choku2"), 0)
                DataShinsaTourokuData.Choku3 = cc.bsVal(db.TableSet.Rows(0)("Choku3"), 0)
                DataShinsaTourokuData.Keisankijun = cc.bsVal(db.TableSet.Rows(0)("Keisankijun"), 0)
                DataShinsaTourokuData.KeiyakugoVE = cc.bsVal(db.TableSet.Rows(0)("KeiyakugoVE"), 0)
                DataShinsaTourokuData.KoushinDate = cc.bsVal(db.TableSet.Rows(0)("KoushinDate"), #1/1/1753#)

                ' Kessanki and KessankiTo are read here but in neither GetDataList overload, so
                ' list entries keep the array defaults for these two fields: 0 and Date's default,
                ' not #1/1/1753#.
                DataShinsaTourokuData.Kessanki = cc.bsVal(db.TableSet.Rows(0)("Kessanki"), 0)
                DataShinsaTourokuData.KessankiTo = cc.bsVal(db.TableSet.Rows(0)("KessankiTo"), #1/1/1753#)

                Sts = True

            End If

        Catch ex As Exception
            ' ErrMsg is set only on this path and not cleared on success, so a value in it may
            ' come from an earlier call; the False return is the same as for a lookup with no row.
            ErrMsg = ex.Message

        End Try

        Return Sts

    End Function

    ''' <summary>
    ''' 全会社のデータを取得し、データセットにリストを設定
    ''' </summary>
    ''' <returns>True=データあり、Fakse=データなし</returns>
    Public Function GetDataList() As Boolean

        Dim Sts As Boolean = False

        Try

            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)

            ' Ordering by ShinsaCode makes list positions follow code order, and GetComboName
            ' indexes by those positions.
            db.AddOrderBy("ShinsaCode")

            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then

                ' RecCount is inherited state changed only when rows are found; on an empty result
                ' RecCount and the list both keep the values from the previous call.
                RecCount = db.TableSet.Rows.Count
                ' ReDim takes an upper bound, not a length: 3 rows give indices 0 to 3, the loop
                ' fills 0 to 2, and element 3 stays at structure defaults (Nothing strings, zeros,
                ' Date's default).
                ReDim DataShinsaTourokuDataList(RecCount)

                For i As Integer = 0 To RecCount - 1
                    ' With on an element of a Structure array assigns the fields of the element in
                    ' the array itself, not of a copy.
                    With DataShinsaTourokuDataList(i)
                        .ShinsaCode = cc.bsVal(db.TableSet.Rows(i)("ShinsaCode"), 0)
                        .ShinsaName = cc.bsVal(db.TableSet.Rows(i)("ShinsaName"), "")
                        .KigyouCode = cc.bsVal(db.TableSet.Rows(i)("KigyouCode"), "")
                        .KessanDate = cc.bsVal(db.TableSet.Rows(i)("KessanDate"), #1/1/1753#)
                        .ZeiKubun = cc.bsVal(db.TableSet.Rows(i)("ZeiKubun"), 0)
                        .Syougou_kana = cc.bsVal(db.TableSet.Rows(i)("Syougou_kana"), "")
                        .Syougou = cc.bsVal(db.TableSet.Rows(i)("Syougou"), "")
                        .DaihyouSei_kana = cc.bsVal(db.TableSet.Rows(i)("DaihyouSei_kana"), "")
                        .DaihyouMei_kana = cc.bsVal(db.TableSet.Rows(i)("DaihyouMei_kana"), "")
                        .DaihyouSei = cc.bsVal(db.TableSet.Rows(i)("DaihyouSei"), "")
                        .DaihyouMei = cc.bsVal(db.TableSet.Rows(i)("DaihyouMei"), "")
                        .TodofukenCode = cc.bsVal(db.TableSet.Rows(i)("TodofukenCode"), "")
                        .CityCode = cc.bsVal(db.TableSet.Rows(i)("CityCode"), "")
                        .PostCode = cc.bsVal(db.TableSet.Rows(i)("PostCode"), "")
                        .Address = cc.bsVal(db.TableSet.Rows(i)("Address"), "")
                        .Tel = cc.bsVal(db.TableSet.Rows(i)("Tel"), "")
                        .HoujinKojin = cc.bsVal(db.TableSet.Rows(i)("HoujinKojin"), 0)
                        .DaijinChijiCode = cc.bsVal(db.TableSet.Rows(i)("DaijinChijiCode"), 0)
                        .IppanTokusyu = cc.bsVal(db.TableSet.Rows(i)("IppanTokusyu"), 0)
                        .KousyuCode = cc.bsVal(db.TableSet.Rows(i)("KousyuCode"), 0)
                        .KyokaBangou = cc.bsVal(db.TableSet.Rows(i)("KyokaBangou"), "")
                        .KyokaDate = cc.bsVal(db.TableSet.Rows(i)("KyokaDate"), #1/1/1753#)
                        .Choku2 = cc.bsVal(db.TableSet.Rows(i)("Choku2"), 0)
                        .Choku3 = cc.bsVal(db.TableSet.Rows(i)("Choku3"), 0)
                        .Keisankijun = cc.bsVal(db.TableSet.Rows(i)("Keisankijun"), 0)
                        .KeiyakugoVE = cc.bsVal(db.TableSet.Rows(i)("KeiyakugoVE"), 0)
                        .KoushinDate = cc.bsVal(db.TableSet.Rows(i)("KoushinDate"), #1/1/1753#)
                    End With

                Next

                ' True means at least one row was loaded; loop to RecCount - 1, not to the array's
                ' upper bound.
                Sts = True

            End If

        Catch ex As Exception
            ErrMsg = ex.Message

        End Try

        Return Sts

    End Function

    ''' <summary>
    ''' 同一企業の別の審議員を取得し、データセットにリストを設定する
    ''' </summary>
    ''' <param name="ShinsaCode">会社コード</param>
    ''' <param name="KigyouCode">事業所コード</param>
    ''' <returns>True=データあり、Fakse=データなし</returns>
    Public Function GetDataList(ShinsaCode As Integer, KigyouCode As String) As Boolean

        Dim Sts As Boolean = False

        Try

            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)

            db.AddWhere("KigyouCode", "=", KigyouCode)
            ' KigyouCode always filters; a positive ShinsaCode also leaves that record out, while
            ' zero or a negative value keeps all. Example: code 5 with KigyouCode "A" returns
            ' every "A" row except code 5; if 5 is the only "A" row the result is empty and the
            ' method returns False.
            If ShinsaCode > 0 Then db.AddWhere("ShinsaCode", "!=", ShinsaCode)

            db.AddOrderBy("ShinsaCode")

            If db.GetDataSet(db.SelectFromWhereOrder) AndAlso db.TableSet.Rows.Count > 0 Then

                RecCount = db.TableSet.Rows.Count
                ' Same sizing as the parameterless overload: one spare element past RecCount - 1,
                ' and nothing changes when no row matches.
                ReDim DataShinsaTourokuDataList(RecCount)

                For i As Integer = 0 To RecCount - 1
                    With DataShinsaTourokuDataList(i)
                        .ShinsaCode = cc.bsVal(db.TableSet.Rows(i)("ShinsaCode"), 0)
                        .ShinsaName = cc.bsVal(db.TableSet.Rows(i)("ShinsaName"), "")
                        .KigyouCode = cc.bsVal(db.TableSet.Rows(i)("KigyouCode"), "")
                        .KessanDate = cc.bsVal(db.TableSet.Rows(i)("KessanDate"), #1/1/1753#)
                        .ZeiKubun = cc.bsVal(db.TableSet.Rows(i)("ZeiKubun"), 0)
                        .Syougou_kana = cc.bsVal(db.TableSet.Rows(i)("Syougou_kana"), "")
                        .Syougou = cc.bsVal(db.TableSet.Rows(i)("Syougou"), "")
                        .DaihyouSei_kana = cc.bsVal(db.TableSet.Rows(i)("DaihyouSei_kana"), "")
                        .DaihyouMei_kana = cc.bsVal(db.TableSet.Rows(i)("DaihyouMei_kana"), "")
                        .DaihyouSei = cc.bsVal(db.TableSet.Rows(i)("DaihyouSei"), "")
                        .DaihyouMei = cc.bsVal(db.TableSet.Rows(i)("DaihyouMei"), "")
                        .TodofukenCode = cc.bsVal(db.TableSet.Rows(i)("TodofukenCode"), "")
                        .CityCode = cc.bsVal(db.TableSet.Rows(i)("CityCode"), "")
                        .PostCode = cc.bsVal(db.TableSet.Rows(i)("PostCode"), "")
                        .Address = cc.bsVal(db.TableSet.Rows(i)("Address"), "")
                        .Tel = cc.bsVal(db.TableSet.Rows(i)("Tel"), "")
                        .HoujinKojin = cc.bsVal(db.TableSet.Rows(i)("HoujinKojin"), 0)
                        .DaijinChijiCode = cc.bsVal(db.TableSet.Rows(i)("DaijinChijiCode"), 0)
                        .IppanTokusyu = cc.bsVal(db.TableSet.Rows(i)("IppanTokusyu"), 0)
                        .KousyuCode = cc.bsVal(db.TableSet.Rows(i)("KousyuCode"), 0)
                        .KyokaBangou = cc.bsVal(db.TableSet.Rows(i)("KyokaBangou"), "")
                        .KyokaDate = cc.bsVal(db.TableSet.Rows(i)("KyokaDate"), #1/1/1753#)
                        .Choku2 = cc.bsVal(db.TableSet.Rows(i)("Choku2"), 0)
                        .Choku3 = cc.bsVal(db.TableSet.Rows(i)("Choku3"), 0)
                        .Keisankijun = cc.bsVal(db.TableSet.Rows(i)("Keisankijun"), 0)
                        .KeiyakugoVE = cc.bsVal(db.TableSet.Rows(i)("KeiyakugoVE"), 0)
                        .KoushinDate = cc.bsVal(db.TableSet.Rows(i)("KoushinDate"), #1/1/1753#)
                    End With

                Next

                Sts = True

            End If

        Catch ex As Exception
            ErrMsg = ex.Message

        End Try

        Return Sts

    End Function

    ''' <summary>
    ''' 該当する会社のデータを取得し、データセットに設定
    ''' </summary>
    ''' <param name="StrShinsaCode">会社コード</param>
    ''' <returns>True=データあり、Fakse=データなし</returns>
    Public Overloads Function GetData(StrShinsaCode As String) As Boolean
        ' The string goes through cc.bsVal with 0 as the second argument and on to the Integer
        ' overload, so this fills the same record and returns that lookup's result.
        GetData = GetData(cc.bsVal(StrShinsaCode, 0))
    End Function

    ''' <summary>
    ''' 審議員名を返し
    ''' </summary>
    ''' <returns>審議員名</returns>
    Public Function Get名称() As String
        ' Reflects the last successful GetData, a direct assignment, or the constructor's empty
        ' string.
        Get名称 = DataShinsaTourokuData.ShinsaName
    End Function

    ''' <summary>
    ''' 決算日を返す
    ''' </summary>
    ''' <returns>決算日</returns>
    Public Function Get決算期() As Date
        ' Returns KessanDate of the current record, not the Integer Kessanki field; before any
        ' load it is #1/1/1753#.
        Get決算期 = DataShinsaTourokuData.KessanDate
    End Function

    ''' <summary>
    ''' コンボボックスリスト用データ取得
    ''' </summary>
    ''' <returns>True=取得、False=取得なし</returns>
    Public Function GetComboList() As Boolean

        GetComboList = False

        Try
            ' The combo data is the list and RecCount left by GetDataList; this wrapper passes on
            ' only its True or False.
            If GetDataList() Then

                GetComboList = True

            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' コンボボックスリストの各要素に表示する文字列を作成
    ''' </summary>
    ''' <param name="Ipos">リストの順番</param>
    ''' <param name="delimiter">区切り文字</param>
    ''' <returns>リストの要素に表示する文字列</returns>
    Public Function GetComboName(Ipos As Integer, delimiter As String) As String

        GetComboName = ""
        Try
            ' "00000#" pads the code to at least six digits and never cuts longer ones: 42 becomes
            ' "000042", 1234567 stays "1234567". An Ipos outside the array throws here, the Catch
            ' swallows it, and the result is "".
            GetComboName += Format(DataShinsaTourokuDataList(Ipos).ShinsaCode, "00000#")
            GetComboName += delimiter
            ' With delimiter " : " and name "Sample", code 42 gives "000042 : Sample".
            GetComboName += DataShinsaTourokuDataList(Ipos).ShinsaName

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' 法人個人連結種別を返す
    ''' </summary>
    ''' <param name="HoujinKojin">法人個人連結区分</param>
    ''' <returns>法人区分名称</returns>
    Public Function Get法人個人連結(HoujinKojin As Integer) As String

        Get法人個人連結 = ""

        ' Codes 0, 1 and 2 match Houjin, Kojin and Renketsu in eHoujinKojin; any other value, such
        ' as 3 or -1, returns the empty string set above.
        Select Case HoujinKojin
            Case 0
                Get法人個人連結 = "法人"
            Case 1
                Get法人個人連結 = "個人"
            Case 2
                Get法人個人連結 = "連結"
        End Select

    End Function
    ''' <summary>
    ''' 更新sql文を取得
    ''' </summary>
    ''' <returns>更新sql文</returns>
    Public Shadows Function GetSqlUpdate() As String

        ' Shadows means that, if ShinsaDataCls declares a member of this name, a call through a
        ' ShinsaDataCls reference runs that member, not this one; the same holds for the insert
        ' and delete builders.
        GetSqlUpdate = ""

        Try

            db.Clear()
            db.AddFrom(TableName)

            ' The row is matched by the current record's ShinsaCode and ShinsaCode is not among
            ' the updated columns, so this statement cannot change a record's code.
            db.AddWhere("ShinsaCode", "=", DataShinsaTourokuData.ShinsaCode)

            db.AddUpdate("ShinsaName", DataShinsaTourokuData.ShinsaName)
            db.AddUpdate("KigyouCode", DataShinsaTourokuData.KigyouCode)
            db.AddUpdate("KessanDate", DataShinsaTourokuData.KessanDate)
            db.AddUpdate("ZeiKubun", DataShinsaTourokuData.ZeiKubun)
            db.AddUpdate("Syougou_kana", DataShinsaTourokuData.Syougou_kana)
            db.AddUpdate("Syougou", DataShinsaTourokuData.Syougou)
            db.AddUpdate("DaihyouSei_kana", DataShinsaTourokuData.DaihyouSei_kana)
            db.AddUpdate("DaihyouMei_kana", DataShinsaTourokuData.DaihyouMei_kana)
            db.AddUpdate("DaihyouSei", DataShinsaTourokuData.DaihyouSei)
            db.AddUpdate("DaihyouMei", DataShinsaTourokuData.DaihyouMei)
            db.AddUpdate("TodofukenCode", DataShinsaTourokuData.TodofukenCode)
            db.AddUpdate("CityCode", DataShinsaTourokuData.CityCode)
            db.AddUpdate("PostCode", DataShinsaTourokuData.PostCode)
            db.AddUpdate("Address", DataShinsaTourokuData.Address)
            db.AddUpdate("Tel", DataShinsaTourokuData.Tel)
            db.AddUpdate("HoujinKojin", DataShinsaTourokuData.HoujinKojin)
            db.AddUpdate("DaijinChijiCode", DataShinsaTourokuData.DaijinChijiCode)
            db.AddUpdate("IppanTokusyu", DataShinsaTourokuData.IppanTokusyu)
            db.AddUpdate("KousyuCode", DataShinsaTourokuData.KousyuCode)
            db.AddUpdate("KyokaBangou", DataShinsaTourokuData.KyokaBangou)
            db.AddUpdate("KyokaDate", DataShinsaTourokuData.KyokaDate)
            db.AddUpdate("Choku2", DataShinsaTourokuData.Choku2)
            db.AddUpdate("Choku3", DataShinsaTourokuData.Choku3)
            db.AddUpdate("Keisankijun", DataShinsaTourokuData.Keisankijun)
            db.AddUpdate("KeiyakugoVE", DataShinsaTourokuData.KeiyakugoVE)
            db.AddUpdate("Kessanki", DataShinsaTourokuData.Kessanki)
            db.AddUpdate("KessankiTo", DataShinsaTourokuData.KessankiTo)
            ' KoushinDate is stamped with the time the string is built, not taken from the
            ' structure, so a statement built well before it runs carries that earlier time.
            db.AddUpdate("KoushinDate", Now())

            GetSqlUpdate = db.UpdateFromWhere

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Insert文を取得
    ''' </summary>
    ''' <returns>Insert文</returns>
    Public Shadows Function GetSqlInsert() As String

        GetSqlInsert = ""

        Try

            db.Clear()
            db.AddFrom(TableName)

            ' Unlike the update, the insert includes ShinsaCode exactly as held in the current
            ' record; nothing here picks a new code, so the caller must set one.
            db.AddInsert("ShinsaCode", DataShinsaTourokuData.ShinsaCode)
            db.AddInsert("ShinsaName", DataShinsaTourokuData.ShinsaName)
            db.AddInsert("KigyouCode", DataShinsaTourokuData.KigyouCode)
            db.AddInsert("KessanDate", DataShinsaTourokuData.KessanDate)
            db.AddInsert("ZeiKubun", DataShinsaTourokuData.ZeiKubun)
            db.AddInsert("Syougou_kana", DataShinsaTourokuData.Syougou_kana)
            db.AddInsert("Syougou", DataShinsaTourokuData.Syougou)
            db.AddInsert("DaihyouSei_kana", DataShinsaTourokuData.DaihyouSei_kana)
            db.AddInsert("DaihyouMei_kana", DataShinsaTourokuData.DaihyouMei_kana)
            db.AddInsert("DaihyouSei", DataShinsaTourokuData.DaihyouSei)
            db.AddInsert("DaihyouMei", DataShinsaTourokuData.DaihyouMei)
            db.AddInsert("TodofukenCode", DataShinsaTourokuData.TodofukenCode)
            db.AddInsert("CityCode", DataShinsaTourokuData.CityCode)
            db.AddInsert("PostCode", DataShinsaTourokuData.PostCode)
            db.AddInsert("Address", DataShinsaTourokuData.Address)
            db.AddInsert("Tel", DataShinsaTourokuData.Tel)
            db.AddInsert("HoujinKojin", DataShinsaTourokuData.HoujinKojin)
            db.AddInsert("DaijinChijiCode", DataShinsaTourokuData.DaijinChijiCode)
            db.AddInsert("IppanTokusyu", DataShinsaTourokuData.IppanTokusyu)
            db.AddInsert("KousyuCode", DataShinsaTourokuData.KousyuCode)
            db.AddInsert("KyokaBangou", DataShinsaTourokuData.KyokaBangou)
            db.AddInsert("KyokaDate", DataShinsaTourokuData.KyokaDate)
            db.AddInsert("Choku2", DataShinsaTourokuData.Choku2)
            db.AddInsert("Choku3", DataShinsaTourokuData.Choku3)
            db.AddInsert("Keisankijun", DataShinsaTourokuData.Keisankijun)
            db.AddInsert("KeiyakugoVE", DataShinsaTourokuData.KeiyakugoVE)
            db.AddInsert("Kessanki", DataShinsaTourokuData.Kessanki)
            db.AddInsert("KessankiTo", DataShinsaTourokuData.KessankiTo)
            ' As in the update, KoushinDate comes from Now() at build time, not from the
            ' structure.
            db.AddInsert("KoushinDate", Now())

            GetSqlInsert = db.InsertFromValue

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' 削除条件:会社コード
    ''' </summary>
    Public WriteOnly Property SetDeleteWhereShinsaCode As Integer
        Set(value As Integer)
            ' Writes straight into the current record, so a GetSqlUpdate built after this would
            ' target the new code with the previous record's other fields; set it just before
            ' GetSqlDelete.
            DataShinsaTourokuData.ShinsaCode = cc.bsVal(value, 0)
        End Set
    End Property

    ''' <summary>
    ''' Delete文を取得
    ''' </summary>
    ''' <returns>Delete文</returns>
    Public Shadows Function GetSqlDelete() As String

        GetSqlDelete = ""

        Try

            db.Clear()
            db.AddFrom(TableName)

            ' ShinsaCode alone forms the condition; with the constructor's default of 0 the
            ' statement targets code 0.
            db.AddWhere("ShinsaCode", "=", DataShinsaTourokuData.ShinsaCode)

            GetSqlDelete = db.DeleteFromWhere

        Catch ex As Exception
        End Try
    End Function

End Class
