''' <summary>
''' Copies one review record's data into the public strctKeieiJikou structure and turns its codes
''' into printable names. GetKeieiJikou has to succeed first, because
''' GetShozaitiFromShiKuChouSonCodeAndAddress and GetShiKuChouSonCodeWithMaeZero read only
''' strCityCode and strAddress from that structure. Before a load, strCityCode is Nothing, so both
''' return an empty string. GetChiikiName stands apart: it queries the database with the code it is
''' passed and reads no instance state. Dates are kept as separate year, month and day strings.
''' Short and Long codes go through bsVal with a fallback value.
''' </summary>
Public Class HkdKeieiJikouLib
    Inherits Shinsa10ChouhyouLib.ShinsaPrintBase

    ''' <summary>
    ''' Shared state between the loader and the address helpers. It is a public field, so callers
    ''' can also set members such as strCityCode directly before calling the helpers.
    ''' </summary>
    Public strctKeieiJikou As KeieiJikou

    ''' <summary>
    ''' Fields without a prefix hold the current application, Zen fields the previous one and Zenzen
    ''' fields the one before that. Each date is split into three strings filled from the same
    ''' bsWAREKI result.
    ''' </summary>
    Public Structure KeieiJikou
        Public intShinsaCode As Integer
        Public strShinseiDateY As String
        Public strShinseiDateM As String
        Public strShinseiDateD As String
        ''' <summary>
        ''' GetKeieiJikou gives this code a bsVal fallback of -1. IppanTokusyu and KousyuCode get a
        ''' fallback of 0, so -1 and 0 cannot be treated as interchangeable "unset" markers across
        ''' fields.
        ''' </summary>
        Public shtDaijinChijiCode As Short
        Public shtIppanTokusyu As Short
        Public shtKousyuCode As Short
        Public ShityouCode As Integer
        Public strKyokaBangou As String
        Public strKyokaDateY As String
        Public strKyokaDateM As String
        Public strKyokaDateD As String
        Public shtZenDaijinChijiCode As Short
        Public shtZenIppanTokusyu As Short
        Public shtZenKousyuCode As Short
        Public ZenShityouCode As Integer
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
        ''' Filled with a bsVal fallback of -1L, unlike the other Long amounts below, which are
        ''' copied without any fallback.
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
        Public strCityCode As String
        Public strAddress As String
        Public strPostCode As String
        Public strTel As String
        Public SeturituKi As String
        Public HasuSyori As Integer
        ''' <summary>
        ''' These three strings become exactly 29 spaces when the source value is empty, so they are
        ''' never zero-length after a load.
        ''' </summary>
        Public strKyokaKensetuIppan As String
        Public strKyokaKensetuTokutei As String
        Public strTaisyouKensetu As String
        Public lJikoShihon As Long
        Public shtShinsaTaisyou As Short
        Public lKijunJikoShihon As Long
        Public lZenKijunJikoShihon As Long
        Public lRieki As Long
        Public lKijunRieki As Long
        Public lZenKijunRieki As Long
        Public lKijunGenkasyoukyaku As Long
        Public lZenKijunGenkasyoukyaku As Long
        Public shtGijutuSyokuin As Short
        Public shtBunsekiKikan As Short
        Public strBikou As String
        Public shtYFlag As Short
        Public shtPFlag As Short
    End Structure

    ''' <summary>
    ''' 地域名を取得
    ''' </summary>
    Public Function GetChiikiName(ByVal code As String) As String

        ' Any failure here, whether connection, query or conversion, ends in the empty catch, so
        ' the caller gets "" and cannot tell "not found" from "failed".
        Dim dbCls As New ShinsaDbLib()
        Dim retStr As String = ""


        Try

            dbCls.SetCONN()

            ' The first two characters of the region code pick the DAIJINCHIJIMASTER row, and the
            ' result is that row's name followed by the region name. Single quotes are doubled so
            ' that a code such as A'B stays inside the SQL literal instead of ending it.
            dbCls.SetSQL(String.Format("SELECT " & _
                                        "(T.TODOFUKENNAME + C.CHIIKINAME) AS 名称 " & _
                                        "FROM CHIIKIMASTER c " & _
                                        "LEFT OUTER JOIN DAIJINCHIJIMASTER t ON SUBSTRING(c.CHIIKICODE,1,2) = t.DAIJINCHIJICODE " & _
                                        "WHERE c.CHIIKICODE = '{0}' ", Replace(code, "'", "''")))

            ' A failed query is rethrown with the library's message only to land in the catch
            ' below, which swallows it.
            If dbCls.GetDataSet() Then

                Dim ResultDs As DataSet = dbCls.ResultData
                Dim dtCount As Int16 = ResultDs.Tables(0).Rows.Count

                ' With no matching row the result stays "". With several rows only the first is
                ' used.
                If dtCount <= 0 Then
                Else
                    Dim dr As DataRow = ResultDs.Tables(0).Rows(0)
                    ' If 名称 comes back as a database NULL, the conversion to String throws, and
                    ' the catch turns that into an empty result.
                    retStr = dr("名称")
                End If
            Else
                Throw New Exception(dbCls.ErrMsg)
            End If

        Catch ex As Exception
            '' 何もしない

        End Try

        Return retStr

    End Function

    ''' <summary>
    ''' Returns True only when GetData finds the record and every field has been copied. When
    ''' GetData returns False, nothing is written, and strctKeieiJikou keeps whatever an earlier
    ''' call loaded. Unlike GetChiikiName, exceptions reach the caller.
    ''' </summary>
    Public Function GetKeieiJikou(ByVal intShinsaCode As Integer,
                                  Optional ByVal nomessage As Boolean = False) As Boolean

        Dim EntDbLib As DbTableKeieiKiboJoukyou = New DbTableKeieiKiboJoukyou()
        Dim commonCls As BsCommon = New BsCommon()


        ' Assigning to the function name sets the return value, so every path that does not reach
        ' the assignment to True returns False.
        GetKeieiJikou = False

        Try

            If EntDbLib.GetData(intShinsaCode) Then

                With EntDbLib
                    strctKeieiJikou.intShinsaCode = .DataKeieiKiboJoukyouData.ShinsaCode
                    ' bsWAREKI is called once per part, so each date is converted three times.
                    ' Year, month and day come from WarekiNen, strMonth and strDay of separate
                    ' results.
                    strctKeieiJikou.strShinseiDateY = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ShinseiDate).WarekiNen
                    strctKeieiJikou.strShinseiDateM = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ShinseiDate).strMonth
                    strctKeieiJikou.strShinseiDateD = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ShinseiDate).strDay
                    ' The S suffix makes the fallback a Short literal, matching the field type.
                    ' The fallback is what bsVal is handed when the source value does not give a
                    ' number.
                    strctKeieiJikou.shtDaijinChijiCode = commonCls.bsVal(.DataKeieiKiboJoukyouData.DaijinChijiCode, -1S)
                    strctKeieiJikou.shtIppanTokusyu = commonCls.bsVal(.DataKeieiKiboJoukyouData.IppanTokusyu, 0S)
                    strctKeieiJikou.shtKousyuCode = commonCls.bsVal(.DataKeieiKiboJoukyouData.KousyuCode, 0S)
                    strctKeieiJikou.strKyokaBangou = .DataKeieiKiboJoukyouData.KyokaBangou
                    strctKeieiJikou.strKyokaDateY = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.KyokaDate).WarekiNen
                    strctKeieiJikou.strKyokaDateM = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.KyokaDate).strMonth
                    strctKeieiJikou.strKyokaDateD = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.KyokaDate).strDay
                    strctKeieiJikou.shtZenDaijinChijiCode = commonCls.bsVal(.DataKeieiKiboJoukyouData.ZenDaijinChijiCode, -1S)
                    strctKeieiJikou.shtZenIppanTokusyu = commonCls.bsVal(.DataKeieiKiboJoukyouData.ZenIppanTokusyu, 0S)
                    strctKeieiJikou.shtZenKousyuCode = commonCls.bsVal(.DataKeieiKiboJoukyouData.ZenKousyuCode, 0S)
                    strctKeieiJikou.strZenKyokaBangou = .DataKeieiKiboJoukyouData.ZenKyokaBangou
                    strctKeieiJikou.strZenKyokaDateY = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenKyokaDate).WarekiNen
                    strctKeieiJikou.strZenKyokaDateM = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenKyokaDate).strMonth
                    strctKeieiJikou.strZenKyokaDateD = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenKyokaDate).strDay
                    ' Both earlier review codes are copied as they are, without bsVal, so they get
                    ' no -1 fallback.
                    strctKeieiJikou.intZenShinsaCode = .DataKeieiKiboJoukyouData.ZenShinsaCode
                    strctKeieiJikou.intZenzenShinsaCode = .DataKeieiKiboJoukyouData.ZenzenShinsaCode
                    strctKeieiJikou.strShinseiKijunDateY = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ShinseiKijunDate).WarekiNen
                    strctKeieiJikou.strShinseiKijunDateM = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ShinseiKijunDate).strMonth
                    strctKeieiJikou.strShinseiKijunDateD = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ShinseiKijunDate).strDay
                    strctKeieiJikou.shtShinseiKubun = commonCls.bsVal(.DataKeieiKiboJoukyouData.ShinseiKubun, 0S)
                    strctKeieiJikou.strKaishiDateY = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.KaishiDate).WarekiNen
                    strctKeieiJikou.strKaishiDateM = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.KaishiDate).strMonth
                    strctKeieiJikou.strKaishiDateD = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.KaishiDate).strDay
                    strctKeieiJikou.strSyuuryouDateY = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.SyuuryouDate).WarekiNen
                    strctKeieiJikou.strSyuuryouDateM = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.SyuuryouDate).strMonth
                    strctKeieiJikou.strSyuuryouDateD = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.SyuuryouDate).strDay
                    ' The processing divisions for all three periods use -1 as the fallback, so a
                    ' missing value stays distinguishable from a real division of 0.
                    strctKeieiJikou.shtSyoriKubun1 = commonCls.bsVal(.DataKeieiKiboJoukyouData.SyoriKubun1, -1S)
                    strctKeieiJikou.shtSyoriKubun2 = commonCls.bsVal(.DataKeieiKiboJoukyouData.SyoriKubun2, -1S)
                    strctKeieiJikou.strZenKaishiDateY = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenKaishiDate).WarekiNen
                    strctKeieiJikou.strZenKaishiDateM = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenKaishiDate).strMonth
                    strctKeieiJikou.strZenKaishiDateD = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenKaishiDate).strDay
                    strctKeieiJikou.strZenSyuuryouDateY = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenSyuuryouDate).WarekiNen
                    strctKeieiJikou.strZenSyuuryouDateM = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenSyuuryouDate).strMonth
                    strctKeieiJikou.strZenSyuuryouDateD = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenSyuuryouDate).strDay
                    strctKeieiJikou.shtZenSyoriKubun1 = commonCls.bsVal(.DataKeieiKiboJoukyouData.ZenSyoriKubun1, -1S)
                    strctKeieiJikou.shtZenSyoriKubun2 = commonCls.bsVal(.DataKeieiKiboJoukyouData.ZenSyoriKubun2, -1S)
                    strctKeieiJikou.strZenzenKaishiDateY = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenzenKaishiDate).WarekiNen
                    strctKeieiJikou.strZenzenKaishiDateM = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenzenKaishiDate).strMonth
                    strctKeieiJikou.strZenzenKaishiDateD = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenzenKaishiDate).strDay
                    strctKeieiJikou.strZenzenSyuuryouDateY = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenzenSyuuryouDate).WarekiNen
                    strctKeieiJikou.strZenzenSyuuryouDateM = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenzenSyuuryouDate).strMonth
                    strctKeieiJikou.strZenzenSyuuryouDateD = commonCls.bsWAREKI(.DataKeieiKiboJoukyouData.ZenzenSyuuryouDate).strDay
                    strctKeieiJikou.shtZenzenSyoriKubun1 = commonCls.bsVal(.DataKeieiKiboJoukyouData.ZenzenSyoriKubun1, -1S)
                    strctKeieiJikou.shtZenzenSyoriKubun2 = commonCls.bsVal(.DataKeieiKiboJoukyouData.ZenzenSyoriKubun2, -1S)
                    ' This is the one flag converted with CShort instead of bsVal. A value that
                    ' cannot become a Short throws, and the catch below passes that exception to
                    ' the caller.
                    strctKeieiJikou.shtKansanZaimuFlag = CShort(.DataKeieiKiboJoukyouData.KansanZaimuFlag)
                    strctKeieiJikou.shtKijunKessan = commonCls.bsVal(.DataKeieiKiboJoukyouData.KijunKessan, -1S)
                    strctKeieiJikou.shtZenKijunKessan = commonCls.bsVal(.DataKeieiKiboJoukyouData.ZenKijunKessan, -1S)
                    strctKeieiJikou.lShihonSyusshi = commonCls.bsVal(.DataKeieiKiboJoukyouData.ShihonSyusshi, -1L)
                    strctKeieiJikou.shtHoujinKojin = commonCls.bsVal(.DataKeieiKiboJoukyouData.HoujinKojin, 0S)
                    strctKeieiJikou.shtZenShinseiUmu = commonCls.bsVal(.DataKeieiKiboJoukyouData.ZenShinseiUmu, -1S)
                    strctKeieiJikou.shtTandokuRenketu = commonCls.bsVal(.DataKeieiKiboJoukyouData.TandokuRenketu, -1S)
                    ' Name, address and contact strings are copied unchanged, so a Nothing in the
                    ' source stays Nothing here.
                    strctKeieiJikou.strSyougou_Kana = .DataKeieiKiboJoukyouData.Syougou_kana
                    strctKeieiJikou.strSyougou = .DataKeieiKiboJoukyouData.Syougou
                    strctKeieiJikou.strDaihyouSei_kana = .DataKeieiKiboJoukyouData.DaihyouSei_kana
                    strctKeieiJikou.strDaihyouMei_kana = .DataKeieiKiboJoukyouData.DaihyouMei_kana
                    strctKeieiJikou.strDaihyouSei = .DataKeieiKiboJoukyouData.DaihyouSei
                    strctKeieiJikou.strDaihyouMei = .DataKeieiKiboJoukyouData.DaihyouMei
                    strctKeieiJikou.strCityCode = .DataKeieiKiboJoukyouData.CityCode
                    strctKeieiJikou.strAddress = .DataKeieiKiboJoukyouData.Address
                    strctKeieiJikou.strPostCode = .DataKeieiKiboJoukyouData.PostCode
                    strctKeieiJikou.strTel = .DataKeieiKiboJoukyouData.Tel
                    ' IIf evaluates both branches before choosing. In VB a Nothing string compares
                    ' equal to "", so both an empty and a Nothing source give Space(29), a string
                    ' of 29 spaces.
                    strctKeieiJikou.strKyokaKensetuIppan = IIf(.DataKeieiKiboJoukyouData.KyokaKensetuIppan = "", Space(29), .DataKeieiKiboJoukyouData.KyokaKensetuIppan)
                    strctKeieiJikou.strKyokaKensetuTokutei = IIf(.DataKeieiKiboJoukyouData.KyokaKensetuTokutei = "", Space(29), .DataKeieiKiboJoukyouData.KyokaKensetuTokutei)
                    strctKeieiJikou.strTaisyouKensetu = IIf(.DataKeieiKiboJoukyouData.TaisyouKensetu = "", Space(29), .DataKeieiKiboJoukyouData.TaisyouKensetu)
                    ' Capital, profit and depreciation amounts are assigned directly with no
                    ' fallback. Any conversion error in them propagates like the CShort above.
                    strctKeieiJikou.lJikoShihon = .DataKeieiKiboJoukyouData.JikoShihon
                    strctKeieiJikou.shtShinsaTaisyou = commonCls.bsVal(.DataKeieiKiboJoukyouData.ShinsaTaisyou, -1S)
                    strctKeieiJikou.lKijunJikoShihon = .DataKeieiKiboJoukyouData.KijunJikoShihon
                    strctKeieiJikou.lZenKijunJikoShihon = .DataKeieiKiboJoukyouData.ZenKijunJikoShihon
                    strctKeieiJikou.lRieki = .DataKeieiKiboJoukyouData.Rieki
                    strctKeieiJikou.lKijunRieki = .DataKeieiKiboJoukyouData.KijunRieki
                    strctKeieiJikou.lZenKijunRieki = .DataKeieiKiboJoukyouData.ZenKijunRieki
                    strctKeieiJikou.lKijunGenkasyoukyaku = .DataKeieiKiboJoukyouData.KijunGenkasyoukyaku
                    strctKeieiJikou.lZenKijunGenkasyoukyaku = .DataKeieiKiboJoukyouData.ZenKijunGenkasyoukyaku
                    strctKeieiJikou.shtGijutuSyokuin = commonCls.bsVal(.DataKeieiKiboJoukyouData.GijutuSyokuin, -1S)
                    strctKeieiJikou.shtBunsekiKikan = commonCls.bsVal(.DataKeieiKiboJoukyouData.BunsekiKikan, -1S)
                    strctKeieiJikou.strBikou = .DataKeieiKiboJoukyouData.Bikou
                    strctKeieiJikou.shtYFlag = commonCls.bsVal(.DataKeieiKiboJoukyouData.YFlag, 0S)
                    strctKeieiJikou.shtPFlag = commonCls.bsVal(.DataKeieiKiboJoukyouData.PFlag, 0S)

                    ' Set last, so a True result means every assignment above completed.
                    GetKeieiJikou = True

                End With

            End If

        Catch ex As Exception
            ' Rethrows to the caller. Any fields assigned before the failure keep their new
            ' values, while the rest keep their old ones.
            Throw ex

        Finally
            ' Only releases the references. Neither object is disposed here.
            commonCls = Nothing
            EntDbLib = Nothing

        End Try

    End Function

    ''' <summary>
    ''' 市区町村コード+住所欄から、所在地を求める
    ''' </summary>
    Public Function GetShozaitiFromShiKuChouSonCodeAndAddress() As String

        ' The result is the municipality name followed directly by strAddress, with no separator
        ' between them.
        Dim retStr As String = ""

        Dim cmDb As New CommonDbLib200908

        Try

            ' The code is first padded to five characters with leading zeros, then passed to the
            ' name lookup.
            Dim SiKuChouSonCode As String = GetShiKuChouSonCodeWithMaeZero()
            ' If this lookup throws, the append never completes, the empty catch runs and "" is
            ' returned without the address. If the lookup succeeds, the address is appended next.
            retStr &= cmDb.GetShiKuChoSonCodeToName(SiKuChouSonCode)
            retStr &= strctKeieiJikou.strAddress

        Catch ex As Exception

        Finally
            cmDb = Nothing

        End Try

        Return retStr

    End Function


    ''' <summary>
    ''' 市区町村コードを頭ゼロで求める
    ''' </summary>
    Public Function GetShiKuChouSonCodeWithMaeZero() As String

        ' An empty string is also the result when strCityCode is Nothing: reading its Length
        ' throws and the empty catch swallows the error.
        Dim RetStr As String = ""
        Dim CharFlieldLen As Integer

        Try
            Dim SiKuChouSonCode As String = strctKeieiJikou.strCityCode

            CharFlieldLen = SiKuChouSonCode.Length

            ' Only shorter codes are padded. For example, "1101" gets 5 − 4 = 1 zero and becomes
            ' "01101", while "131016" is returned as it is, never truncated.
            If CharFlieldLen < 5 Then

                Dim MaeZeroCnt As Integer

                ' The loop runs 5 − length times, so an empty code yields "00000".
                For MaeZeroCnt = 1 To 5 - CharFlieldLen
                    RetStr += "0"
                Next

                RetStr += SiKuChouSonCode

            Else

                RetStr = SiKuChouSonCode

            End If

        Catch ex As Exception

        End Try

        Return RetStr

    End Function

End Class
