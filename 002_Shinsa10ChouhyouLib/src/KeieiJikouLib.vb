''' <summary>
''' Reads one examination record from the KeieiKiboJoukyou table into the public structure
''' strctKeieiJikou and derives display text from it. GetKeieiJikou fills the structure from the
''' first row matching a ShinsaCode. It turns each date column into a wareki year plus month and day
''' strings, and replaces each NULL with a per-field default. GetShiKuChouSonCodeWithMaeZero and
''' GetShozaitiFromShiKuChouSonCodeAndAddress read the structure, so they give meaningful results
''' only after GetKeieiJikou has returned True. GetChiikiName is independent and opens its own
''' connection for a single name lookup.
''' </summary>
Public Class KeieiJikouLib

    ''' <summary>
    ''' Shared state for the whole instance. It is overwritten field by field on each successful
    ''' load, and it is left untouched when no row matches, so values from an earlier call remain in
    ''' that case.
    ''' </summary>
    Public strctKeieiJikou As KeieiJikou

    ''' <summary>
    ''' Returns the prefecture name joined to the region name for the given region code. It returns
    ''' "" when no row matches or any error occurs, because the Catch block swallows everything.
    ''' When the LEFT OUTER JOIN finds no prefecture, NULL + text yields NULL under the database's
    ''' default concatenation, and the cast of that value fails into the same "".
    ''' </summary>
    Public Function GetChiikiName(ByVal code As String) As String

        Dim shinsaDB As New ShinsaDbLib
        Dim ret As String = ""

        Try

            Call shinsaDB.SetCONN()

            ' The join matches the first two characters of the region code to DAIJINCHIJICODE; for
            ' example, a code "13101" is joined on "13". Nothing is treated as "", and single
            ' quotes are doubled so that O'X is sent as 'O''X'.
            Call shinsaDB.SetSQL(String.Format("SELECT (T.TODOFUKENNAME + C.CHIIKINAME) AS 名称 FROM CHIIKIMASTER c LEFT OUTER JOIN DAIJINCHIJIMASTER t ON SUBSTRING(c.CHIIKICODE,1,2) = t.DAIJINCHIJICODE WHERE c.CHIIKICODE = '{0}' ", If(code, "").Replace("'", "''")))

            ' A failed query is turned into an exception so that it takes the same silent "" path
            ' as every other error.
            If Not shinsaDB.GetDataSet() Then Throw New Exception(shinsaDB.ErrMsg)

            Dim ds As DataSet = shinsaDB.ResultData
            ' Only the first row is used; the count serves only to detect the empty case.
            Dim recCnt As Int16 = CShort(ds.Tables(0).Rows.Count)
            If recCnt <= 0 Then
                GoTo PROC_EXIT
            End If

            Dim row As DataRow = ds.Tables(0).Rows(0)
            ' A DBNull value here throws InvalidCastException, which the empty Catch turns into a
            ' result of "".
            ret = CType(row("名称"), String)


        Catch ex As Exception

        Finally

        End Try

' Reached both by the GoTo on an empty result and by normal flow, so ret is "" unless a row was
' read.
PROC_EXIT:

        Return ret
    End Function

    ''' <summary>
    ''' Loads the record for intShinsaCode into strctKeieiJikou and returns True. It returns False
    ''' only when no row matches, and in that case the structure keeps its previous contents. Any
    ''' query or conversion error is rethrown to the caller, unlike the other methods in this class.
    ''' </summary>
    Public Function GetKeieiJikou(ByVal intShinsaCode As Integer, Optional ByVal nomessage As Boolean = False) As Boolean

        Dim myShinsaDB As New ShinsaDbLib
        Dim cu As New CommonUtil

        Dim recCnt As Short

        ' The default result is False, so the early GoTo exit on zero rows reports failure without
        ' assigning it again.
        GetKeieiJikou = False

        Try

            Call myShinsaDB.SetCONN()

            Call myShinsaDB.AddWhere("ShinsaCode", "=", intShinsaCode)
            Dim strWhere As String = myShinsaDB.GetWhere()

            ' The filter is assembled by the database helper from AddWhere and appended directly
            ' after the table name.
            Call myShinsaDB.SetSQL("select * from KeieiKiboJoukyou" & strWhere)
            If Not myShinsaDB.GetDataSet() Then Throw New Exception(myShinsaDB.ErrMsg)

            Dim ds As DataSet = myShinsaDB.ResultData
            recCnt = CShort(ds.Tables(0).Rows.Count)
            If recCnt <= 0 Then
                GoTo PROC_EXIT
            End If

            ' One DateTime variable is reused for every date column; each block assigns it before
            ' reading it.
            Dim dt As DateTime

            Dim row As DataRow = ds.Tables(0).Rows(0)

            ' Every column below is read from this first row only, even if more rows match.
            Me.strctKeieiJikou.intShinsaCode = cu.GetIntData(row("ShinsaCode"))

            'SHINSEIDATE　YYYYMMDD
            If (IsDBNull(row("ShinseiDate")) = False) Then
                ' Each date becomes three strings: a wareki year from GetWarekiNen, then month and
                ' day without leading zeros. For example, April 5 yields M = "4" and D = "5".
                dt = row("ShinseiDate")
                strctKeieiJikou.strShinseiDateY = cu.GetWarekiNen(dt)
                strctKeieiJikou.strShinseiDateM = CStr(dt.Month)
                strctKeieiJikou.strShinseiDateD = CStr(dt.Day)
            Else
                ' A NULL date clears all three parts to "" rather than leaving values from a
                ' previous load.
                strctKeieiJikou.strShinseiDateY = ""
                strctKeieiJikou.strShinseiDateM = ""
                strctKeieiJikou.strShinseiDateD = ""
            End If

            'DaijinChijiCode　INT2
            If (IsDBNull(row("DaijinChijiCode")) = False) Then strctKeieiJikou.shtDaijinChijiCode = row("DaijinChijiCode") Else strctKeieiJikou.shtDaijinChijiCode = -1

            'IppanTokusyu　INT2
            If (IsDBNull(row("IppanTokusyu")) = False) Then strctKeieiJikou.shtIppanTokusyu = row("IppanTokusyu") Else strctKeieiJikou.shtIppanTokusyu = 0

            'KousyuCode　INT2
            If (IsDBNull(row("KousyuCode")) = False) Then strctKeieiJikou.shtKousyuCode = row("KousyuCode") Else strctKeieiJikou.shtKousyuCode = 0

            'KyokaBangou　NVARCHAR(15)
            If (IsDBNull(row("KyokaBangou")) = False) Then strctKeieiJikou.strKyokaBangou = row("KyokaBangou") Else strctKeieiJikou.strKyokaBangou = ""

            'KyokaDate　YYYYMMDD
            If (IsDBNull(row("KyokaDate")) = False) Then
                ' This block follows the same split as ShinseiDate, and the Zen and Zenzen date
                ' blocks below repeat the pattern for their own columns.
                dt = row("KyokaDate")
                strctKeieiJikou.strKyokaDateY = cu.GetWarekiNen(dt)
                strctKeieiJikou.strKyokaDateM = CStr(dt.Month)
                strctKeieiJikou.strKyokaDateD = CStr(dt.Day)
            Else
                strctKeieiJikou.strKyokaDateY = ""
                strctKeieiJikou.strKyokaDateM = ""
                strctKeieiJikou.strKyokaDateD = ""
            End If

            'ZenDaijinChijiCode　INT2
            If (IsDBNull(row("ZenDaijinChijiCode")) = False) Then strctKeieiJikou.shtZenDaijinChijiCode = row("ZenDaijinChijiCode") Else strctKeieiJikou.shtZenDaijinChijiCode = -1

            'ZenIppanTokusyu　INT2
            If (IsDBNull(row("ZenIppanTokusyu")) = False) Then strctKeieiJikou.shtZenIppanTokusyu = row("ZenIppanTokusyu") Else strctKeieiJikou.shtZenIppanTokusyu = 0

            'ZenKousyuCode　INT2
            If (IsDBNull(row("ZenKousyuCode")) = False) Then strctKeieiJikou.shtZenKousyuCode = row("ZenKousyuCode") Else strctKeieiJikou.shtZenKousyuCode = 0

            'ZenKyokaBangou　NVARCHAR(15)
            If (IsDBNull(row("ZenKyokaBangou")) = False) Then strctKeieiJikou.strZenKyokaBangou = row("ZenKyokaBangou") Else strctKeieiJikou.strZenKyokaBangou = ""

            'ZenKyokaDate　YYYYMMDD
            If (IsDBNull(row("ZenKyokaDate")) = False) Then
                ' The Zen date columns have the same three-part layout and the same all-empty
                ' fallback as the current ones.
                dt = row("ZenKyokaDate")
                strctKeieiJikou.strZenKyokaDateY = cu.GetWarekiNen(dt)
                strctKeieiJikou.strZenKyokaDateM = CStr(dt.Month)
                strctKeieiJikou.strZenKyokaDateD = CStr(dt.Day)
            Else
                strctKeieiJikou.strZenKyokaDateY = ""
                strctKeieiJikou.strZenKyokaDateM = ""
                strctKeieiJikou.strZenKyokaDateD = ""
            End If

            'ZenShinsaCode　INT4
            If (IsDBNull(row("ZenShinsaCode")) = False) Then strctKeieiJikou.intZenShinsaCode = row("ZenShinsaCode") Else strctKeieiJikou.intZenShinsaCode = 0

            'ZenzenShinsaCode　INT4
            If (IsDBNull(row("ZenzenShinsaCode")) = False) Then strctKeieiJikou.intZenzenShinsaCode = row("ZenzenShinsaCode") Else strctKeieiJikou.intZenzenShinsaCode = 0

            'ShinseiKijunDate YYYYMMDD
            If (IsDBNull(row("ShinseiKijunDate")) = False) Then
                ' NULL defaults are not uniform. Code-like columns such as DaijinChijiCode,
                ' SyoriKubun1/2, ShinsaTaisyou and TandokuRenketu fall back to -1, while
                ' IppanTokusyu, KousyuCode and most flags fall back to 0. Callers that test for a
                ' missing value must use the sentinel of that particular field.
                dt = row("ShinseiKijunDate")
                strctKeieiJikou.strShinseiKijunDateY = cu.GetWarekiNen(dt)
                strctKeieiJikou.strShinseiKijunDateM = CStr(dt.Month)
                strctKeieiJikou.strShinseiKijunDateD = CStr(dt.Day)
            Else
                strctKeieiJikou.strShinseiKijunDateY = ""
                strctKeieiJikou.strShinseiKijunDateM = ""
                strctKeieiJikou.strShinseiKijunDateD = ""
            End If

            'ShinseiKubun　INT2
            If (IsDBNull(row("ShinseiKubun")) = False) Then strctKeieiJikou.shtShinseiKubun = row("ShinseiKubun") Else strctKeieiJikou.shtShinseiKubun = 0

            'KaishiDate　YYYYMMDD
            If (IsDBNull(row("KaishiDate")) = False) Then
                ' Short fields are assigned from database values by implicit conversion, so a
                ' value outside the Short range throws OverflowException and propagates through
                ' the Catch.
                dt = row("KaishiDate")
                strctKeieiJikou.strKaishiDateY = cu.GetWarekiNen(dt)
                strctKeieiJikou.strKaishiDateM = CStr(dt.Month)
                strctKeieiJikou.strKaishiDateD = CStr(dt.Day)
            Else
                strctKeieiJikou.strKaishiDateY = ""
                strctKeieiJikou.strKaishiDateM = ""
                strctKeieiJikou.strKaishiDateD = ""
            End If

            'SyuuryouDate　YYYYMMDD
            If (IsDBNull(row("SyuuryouDate")) = False) Then
                ' Even when a date is NULL, all three parts are still assigned, so the Y, M and D
                ' parts of one date are always either all filled or all "".
                dt = row("SyuuryouDate")
                strctKeieiJikou.strSyuuryouDateY = cu.GetWarekiNen(dt)
                strctKeieiJikou.strSyuuryouDateM = CStr(dt.Month)
                strctKeieiJikou.strSyuuryouDateD = CStr(dt.Day)
            Else
                strctKeieiJikou.strSyuuryouDateY = ""
                strctKeieiJikou.strSyuuryouDateM = ""
                strctKeieiJikou.strSyuuryouDateD = ""
            End If

            'SyoriKubun1　INT2
            If (IsDBNull(row("SyoriKubun1")) = False) Then strctKeieiJikou.shtSyoriKubun1 = row("SyoriKubun1") Else strctKeieiJikou.shtSyoriKubun1 = -1

            'SyoriKubun2　INT2
            If (IsDBNull(row("SyoriKubun2")) = False) Then strctKeieiJikou.shtSyoriKubun2 = row("SyoriKubun2") Else strctKeieiJikou.shtSyoriKubun2 = -1

            'ZenKaishiDate　YYYYMMDD
            If (IsDBNull(row("ZenKaishiDate")) = False) Then
                ' The Zen and Zenzen blocks are independent; either set can be empty while the
                ' other is filled.
                dt = row("ZenKaishiDate")
                strctKeieiJikou.strZenKaishiDateY = cu.GetWarekiNen(dt)
                strctKeieiJikou.strZenKaishiDateM = CStr(dt.Month)
                strctKeieiJikou.strZenKaishiDateD = CStr(dt.Day)
            Else
                strctKeieiJikou.strZenKaishiDateY = ""
                strctKeieiJikou.strZenKaishiDateM = ""
                strctKeieiJikou.strZenKaishiDateD = ""
            End If

            'ZenSyuuryouDate　YYYYMMDD
            If (IsDBNull(row("ZenSyuuryouDate")) = False) Then
                dt = row("ZenSyuuryouDate")
                strctKeieiJikou.strZenSyuuryouDateY = cu.GetWarekiNen(dt)
                strctKeieiJikou.strZenSyuuryouDateM = CStr(dt.Month)
                strctKeieiJikou.strZenSyuuryouDateD = CStr(dt.Day)
            Else
                strctKeieiJikou.strZenSyuuryouDateY = ""
                strctKeieiJikou.strZenSyuuryouDateM = ""
                strctKeieiJikou.strZenSyuuryouDateD = ""
            End If

            'ZenSyoriKubun1　INT2
            If (IsDBNull(row("ZenSyoriKubun1")) = False) Then strctKeieiJikou.shtZenSyoriKubun1 = row("ZenSyoriKubun1") Else strctKeieiJikou.shtZenSyoriKubun1 = -1

            'ZenSyoriKubun2　INT2
            If (IsDBNull(row("ZenSyoriKubun2")) = False) Then strctKeieiJikou.shtZenSyoriKubun2 = row("ZenSyoriKubun2") Else strctKeieiJikou.shtZenSyoriKubun2 = -1

            'ZenzenKaishiDate　YYYYMMDD
            If (IsDBNull(row("ZenzenKaishiDate")) = False) Then
                ' The Zenzen dates have the same three-part layout and the same all-empty
                ' fallback.
                dt = row("ZenzenKaishiDate")
                strctKeieiJikou.strZenzenKaishiDateY = cu.GetWarekiNen(dt)
                strctKeieiJikou.strZenzenKaishiDateM = CStr(dt.Month)
                strctKeieiJikou.strZenzenKaishiDateD = CStr(dt.Day)
            Else
                strctKeieiJikou.strZenzenKaishiDateY = ""
                strctKeieiJikou.strZenzenKaishiDateM = ""
                strctKeieiJikou.strZenzenKaishiDateD = ""
            End If

            'ZenzenSyuuryouDate　YYYYMMDD
            If (IsDBNull(row("ZenzenSyuuryouDate")) = False) Then
                dt = row("ZenzenSyuuryouDate")
                strctKeieiJikou.strZenzenSyuuryouDateY = cu.GetWarekiNen(dt)
                strctKeieiJikou.strZenzenSyuuryouDateM = CStr(dt.Month)
                strctKeieiJikou.strZenzenSyuuryouDateD = CStr(dt.Day)
            Else
                strctKeieiJikou.strZenzenSyuuryouDateY = ""
                strctKeieiJikou.strZenzenSyuuryouDateM = ""
                strctKeieiJikou.strZenzenSyuuryouDateD = ""
            End If

            'ZenzenSyoriKubun1　INT2
            If (IsDBNull(row("ZenzenSyoriKubun1")) = False) Then strctKeieiJikou.shtZenzenSyoriKubun1 = row("ZenzenSyoriKubun1") Else strctKeieiJikou.shtZenzenSyoriKubun1 = -1

            'ZenzenSyoriKubun2　INT2
            If (IsDBNull(row("ZenzenSyoriKubun2")) = False) Then strctKeieiJikou.shtZenzenSyoriKubun2 = row("ZenzenSyoriKubun2") Else strctKeieiJikou.shtZenzenSyoriKubun2 = -1

            'KansanZaimuFlag　INT2
            If (IsDBNull(row("KansanZaimuFlag")) = False) Then strctKeieiJikou.shtKansanZaimuFlag = row("KansanZaimuFlag") Else strctKeieiJikou.shtKansanZaimuFlag = 0

            'KijunKessan　INT2
            If (IsDBNull(row("KijunKessan")) = False) Then strctKeieiJikou.shtKijunKessan = row("KijunKessan") Else strctKeieiJikou.shtKijunKessan = 0

            'ZenKijunKessan　INT2
            If (IsDBNull(row("ZenKijunKessan")) = False) Then strctKeieiJikou.shtZenKijunKessan = row("ZenKijunKessan") Else strctKeieiJikou.shtZenKijunKessan = 0

            'ShihonSyusshi　INT4
            If (IsDBNull(row("ShihonSyusshi")) = False) Then Me.strctKeieiJikou.lShihonSyusshi = row("ShihonSyusshi") Else Me.strctKeieiJikou.lShihonSyusshi = -1

            'HoujinKojin　INT2
            If (IsDBNull(row("HoujinKojin")) = False) Then strctKeieiJikou.shtHoujinKojin = row("HoujinKojin") Else strctKeieiJikou.shtHoujinKojin = 0

            'ZenShinseiUmu　INT2
            If (IsDBNull(row("ZenShinseiUmu")) = False) Then strctKeieiJikou.shtZenShinseiUmu = row("ZenShinseiUmu") Else strctKeieiJikou.shtZenShinseiUmu = -1

            'TandokuRenketu　INT2
            If (IsDBNull(row("TandokuRenketu")) = False) Then strctKeieiJikou.shtTandokuRenketu = row("TandokuRenketu") Else strctKeieiJikou.shtTandokuRenketu = -1

            'Syougou_Kana　VARCHAR(50)
            If (IsDBNull(row("Syougou_Kana")) = False) Then strctKeieiJikou.strSyougou_Kana = row("Syougou_Kana") Else strctKeieiJikou.strSyougou_Kana = ""

            'Syougou　VARCHAR(50)
            If (IsDBNull(row("Syougou")) = False) Then strctKeieiJikou.strSyougou = row("Syougou") Else strctKeieiJikou.strSyougou = ""

            'DaihyouSei_kana　VARCHAR(50)
            If (IsDBNull(row("DaihyouSei_kana")) = False) Then strctKeieiJikou.strDaihyouSei_kana = row("DaihyouSei_kana") Else strctKeieiJikou.strDaihyouSei_kana = ""

            'DaihyouMei_kana　VARCHAR(50)
            If (IsDBNull(row("DaihyouMei_kana")) = False) Then strctKeieiJikou.strDaihyouMei_kana = row("DaihyouMei_kana") Else strctKeieiJikou.strDaihyouMei_kana = ""


            'DaihyouSei　VARCHAR(50)
            If (IsDBNull(row("DaihyouSei")) = False) Then strctKeieiJikou.strDaihyouSei = row("DaihyouSei") Else strctKeieiJikou.strDaihyouSei = ""

            'DaihyouMei　VARCHAR(50)
            If (IsDBNull(row("DaihyouMei")) = False) Then strctKeieiJikou.strDaihyouMei = row("DaihyouMei") Else strctKeieiJikou.strDaihyouMei = ""

            'CityCode　INT4
            If (IsDBNull(row("CityCode")) = False) Then strctKeieiJikou.strCityCode = row("CityCode") Else strctKeieiJikou.strCityCode = ""

            'Address　NVARCHAR(100)
            If (IsDBNull(row("Address")) = False) Then strctKeieiJikou.strAddress = row("Address") Else strctKeieiJikou.strAddress = ""

            'PostCode　CHAR(8)
            If (IsDBNull(row("PostCode")) = False) Then strctKeieiJikou.strPostCode = row("PostCode") Else strctKeieiJikou.strPostCode = ""

            'Tel　VARCHAR(15)
            If (IsDBNull(row("Tel")) = False) Then strctKeieiJikou.strTel = row("Tel") Else strctKeieiJikou.strTel = ""

            'KyokaKensetuIppan　VARCHAR(50)
            If (IsDBNull(row("KyokaKensetuIppan")) = False) Then strctKeieiJikou.strKyokaKensetuIppan = row("KyokaKensetuIppan") Else strctKeieiJikou.strKyokaKensetuIppan = "                             "

            'KyokaKensetuTokutei　VARCHAR(50)
            If (IsDBNull(row("KyokaKensetuTokutei")) = False) Then strctKeieiJikou.strKyokaKensetuTokutei = row("KyokaKensetuTokutei") Else strctKeieiJikou.strKyokaKensetuTokutei = "                             "

            'TaisyouKensetu　VARCHAR(70)
            If (IsDBNull(row("TaisyouKensetu")) = False) Then strctKeieiJikou.strTaisyouKensetu = row("TaisyouKensetu") Else strctKeieiJikou.strTaisyouKensetu = "                             "

            'JikoShihon　INT4
            If (IsDBNull(row("JikoShihon")) = False) Then Me.strctKeieiJikou.lJikoShihon = row("JikoShihon") Else Me.strctKeieiJikou.lJikoShihon = 0

            'ShinsaTaisyou　INT2
            If (IsDBNull(row("ShinsaTaisyou")) = False) Then strctKeieiJikou.shtShinsaTaisyou = row("ShinsaTaisyou") Else strctKeieiJikou.shtShinsaTaisyou = -1

            'KijunJikoShihon　INT4
            If (IsDBNull(row("KijunJikoShihon")) = False) Then Me.strctKeieiJikou.lKijunJikoShihon = row("KijunJikoShihon") Else Me.strctKeieiJikou.lKijunJikoShihon = 0

            'ZenKijunJikoShihon　INT4
            If (IsDBNull(row("ZenKijunJikoShihon")) = False) Then Me.strctKeieiJikou.lZenKijunJikoShihon = row("ZenKijunJikoShihon") Else Me.strctKeieiJikou.lZenKijunJikoShihon = 0

            'Rieki　INT4
            If (IsDBNull(row("Rieki")) = False) Then Me.strctKeieiJikou.lRieki = row("Rieki") Else Me.strctKeieiJikou.lRieki = 0

            'KijunRieki　INT4
            If (IsDBNull(row("KijunRieki")) = False) Then Me.strctKeieiJikou.lKijunRieki = row("KijunRieki") Else Me.strctKeieiJikou.lKijunRieki = 0

            'ZenKijunRieki　INT4
            If (IsDBNull(row("ZenKijunRieki")) = False) Then Me.strctKeieiJikou.lZenKijunRieki = row("ZenKijunRieki") Else Me.strctKeieiJikou.lZenKijunRieki = 0

            ' Money-like Long fields default to 0 when NULL, except lShihonSyusshi, which uses -1,
            ' so a zero here cannot tell a stored 0 from a missing value.
            If (IsDBNull(row("KijunGenkasyoukyaku")) = False) Then Me.strctKeieiJikou.lKijunGenkasyoukyaku = row("KijunGenkasyoukyaku") Else Me.strctKeieiJikou.lKijunGenkasyoukyaku = 0

            ' A column name absent from the result set raises ArgumentException and aborts the
            ' load, leaving earlier fields already overwritten.
            If (IsDBNull(row("ZenKijunGenkasyoukyaku")) = False) Then Me.strctKeieiJikou.lZenKijunGenkasyoukyaku = row("ZenKijunGenkasyoukyaku") Else Me.strctKeieiJikou.lZenKijunGenkasyoukyaku = 0


            'GijutuSyokuin　INT2
            If (IsDBNull(row("GijutuSyokuin")) = False) Then strctKeieiJikou.shtGijutuSyokuin = row("GijutuSyokuin") Else strctKeieiJikou.shtGijutuSyokuin = -1

            'BunsekiKikan　INT2
            If (IsDBNull(row("BunsekiKikan")) = False) Then strctKeieiJikou.shtBunsekiKikan = row("BunsekiKikan") Else strctKeieiJikou.shtBunsekiKikan = -1

            'Bikou　NVARCHAR(255)
            If (IsDBNull(row("Bikou")) = False) Then strctKeieiJikou.strBikou = row("Bikou") Else strctKeieiJikou.strBikou = ""

            'Y_Flag　INT2
            If (IsDBNull(row("YFlag")) = False) Then strctKeieiJikou.shtYFlag = row("YFlag") Else strctKeieiJikou.shtYFlag = 0

            'P_Flag　INT2
            If (IsDBNull(row("PFlag")) = False) Then strctKeieiJikou.shtPFlag = row("PFlag") Else strctKeieiJikou.shtPFlag = 0

            ' True is set only after every column has been copied; any exception above skips this
            ' line.
            GetKeieiJikou = True


        Catch ex As Exception
            ' Errors go back to the caller, so code that calls GetKeieiJikou must handle
            ' exceptions itself.
            Throw ex

        Finally

            ' The Finally block also runs when the GoTo leaves the Try on the zero-row path, not
            ' only on success or error.
            myShinsaDB = Nothing
            cu = Nothing

        End Try

' Reaching this label by the GoTo leaves the function result at False.
PROC_EXIT:

    End Function

    ''' <summary>
    ''' Combines the name looked up for the zero-padded city code with strAddress. It depends on
    ''' strctKeieiJikou having been loaded by GetKeieiJikou. Any exception is swallowed, and the
    ''' function returns whatever text was appended before the failure, which is "" if the lookup
    ''' itself throws.
    ''' </summary>
    Public Function GetShozaitiFromShiKuChouSonCodeAndAddress() As String

        GetShozaitiFromShiKuChouSonCodeAndAddress = ""
        Dim db As New CommonDbLib200908

        Try
            ' The lookup expects a five-character code, which is why the padded form is passed
            ' instead of strCityCode itself.
            Dim shikuchousoncode As String = GetShiKuChouSonCodeWithMaeZero()
            GetShozaitiFromShiKuChouSonCodeAndAddress &= db.GetShiKuChoSonCodeToName(shikuchousoncode) 'SYOZAITIMASTER.CHOSONNAME
            ' If strAddress is Nothing, VB concatenation treats it as "", so the result is just
            ' the looked-up name.
            GetShozaitiFromShiKuChouSonCodeAndAddress &= Me.strctKeieiJikou.strAddress 'ADDRESS
        Catch
        Finally
            ' Setting the local to Nothing only drops this method's reference; the Finally runs
            ' whether or not the lookup failed.
            db = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Left-pads strctKeieiJikou.strCityCode with zeros to five characters. For example, "1101"
    ''' becomes "01101", the empty string stored for a NULL CityCode becomes "00000", and codes of
    ''' five or more characters are returned unchanged. If strCityCode is Nothing, Length throws,
    ''' the empty Catch swallows it, and the result is "".
    ''' </summary>
    Public Function GetShiKuChouSonCodeWithMaeZero() As String

        GetShiKuChouSonCodeWithMaeZero = ""
        Dim str As String

        Dim slen As Integer
        Dim idx As Integer

        Try
            ' strCityCode holds the decimal text of an INT4 column, so leading zeros are lost on
            ' load and must be restored here.
            str = strctKeieiJikou.strCityCode
            slen = str.Length()

            If slen < 5 Then
                ' The loop appends 5 - slen zeros; for a 3-character code that is two zeros,
                ' before the code itself.
                For idx = 1 To 5 - slen
                    GetShiKuChouSonCodeWithMaeZero &= "0"
                Next idx

                GetShiKuChouSonCodeWithMaeZero &= str
            Else
                ' Longer codes are neither trimmed nor checked.
                GetShiKuChouSonCodeWithMaeZero = str
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Mirrors the columns of KeieiKiboJoukyou. Each date is held as separate wareki-year, month
    ''' and day strings, and the Zen and Zenzen groups repeat the same date and classification
    ''' layout for their own columns. INT4 amounts are held in Long fields.
    ''' </summary>
    Public Structure KeieiJikou

        Public intShinsaCode As Integer
        ''' <summary>
        ''' The three parts of a date are always filled or cleared together by GetKeieiJikou.
        ''' </summary>
        Public strShinseiDateY As String
        Public strShinseiDateM As String
        Public strShinseiDateD As String
        Public shtDaijinChijiCode As Short
        Public shtIppanTokusyu As Short
        Public shtKousyuCode As Short
        Public strKyokaBangou As String
        Public strKyokaDateY As String
        Public strKyokaDateM As String
        Public strKyokaDateD As String

        Public shtZenDaijinChijiCode As Short
        Public shtZenIppanTokusyu As Short
        Public shtZenKousyuCode As Short
        Public strZenKyokaBangou As String
        Public strZenKyokaDateY As String
        Public strZenKyokaDateM As String
        Public strZenKyokaDateD As String

        Public strShinseiKijunDateY As String
        Public strShinseiKijunDateM As String
        Public strShinseiKijunDateD As String
        Public shtShinseiKubun As Short

        Public strKaishiDateY As String
        Public strKaishiDateM As String
        Public strKaishiDateD As String
        Public strSyuuryouDateY As String
        Public strSyuuryouDateM As String
        Public strSyuuryouDateD As String

        Public shtSyoriKubun1 As Short
        Public shtSyoriKubun2 As Short

        Public strZenKaishiDateY As String
        Public strZenKaishiDateM As String
        Public strZenKaishiDateD As String
        Public strZenSyuuryouDateY As String
        Public strZenSyuuryouDateM As String
        Public strZenSyuuryouDateD As String

        Public shtZenSyoriKubun1 As Short
        Public shtZenSyoriKubun2 As Short

        Public intZenShinsaCode As Integer

        Public strZenzenKaishiDateY As String
        Public strZenzenKaishiDateM As String
        Public strZenzenKaishiDateD As String
        Public strZenzenSyuuryouDateY As String
        Public strZenzenSyuuryouDateM As String
        Public strZenzenSyuuryouDateD As String

        Public shtZenzenSyoriKubun1 As Short
        Public shtZenzenSyoriKubun2 As Short

        Public intZenzenShinsaCode As Integer

        Public shtKansanZaimuFlag As Short
        Public shtKijunKessan As Short
        Public shtZenKijunKessan As Short

        ''' <summary>
        ''' Unlike the other Long amounts, this field uses -1 rather than 0 for NULL.
        ''' </summary>
        Public lShihonSyusshi As Long
        Public shtHoujinKojin As Short
        Public shtZenShinseiUmu As Short
        Public shtTandokuRenketu As Short

        Public strSyougou_Kana As String
        Public strSyougou As String
        Public strDaihyouSei_kana As String
        Public strDaihyouMei_kana As String
        Public strDaihyouSei As String
        Public strDaihyouMei As String

        ''' <summary>
        ''' Stored as text without zero padding, so use GetShiKuChouSonCodeWithMaeZero wherever a
        ''' five-character code is needed.
        ''' </summary>
        Public strCityCode As String
        Public strAddress As String
        Public strPostCode As String
        Public strTel As String

        ''' <summary>
        ''' These three fields default to a fixed run of spaces instead of "" when NULL, so an
        ''' emptiness test must trim first.
        ''' </summary>
        Public strKyokaKensetuIppan As String
        Public strKyokaKensetuTokutei As String
        Public strTaisyouKensetu As String

        Public lJikoShihon As Long

        ''' <summary>
        ''' Defaults to -1 when NULL, like the other code-like Short fields.
        ''' </summary>
        Public shtShinsaTaisyou As Short

        Public lKijunJikoShihon As Long
        Public lZenKijunJikoShihon As Long

        Public lRieki As Long
        Public lKijunRieki As Long
        Public lZenKijunRieki As Long

        ''' <summary>
        ''' Both depreciation fields default to 0 when NULL.
        ''' </summary>
        Public lKijunGenkasyoukyaku As Long
        Public lZenKijunGenkasyoukyaku As Long


        Public shtGijutuSyokuin As Short
        Public shtBunsekiKikan As Short
        Public strBikou As String
        ''' <summary>
        ''' The YFlag and PFlag columns default to 0 when NULL.
        ''' </summary>
        Public shtYFlag As Short
        Public shtPFlag As Short
    End Structure

End Class
