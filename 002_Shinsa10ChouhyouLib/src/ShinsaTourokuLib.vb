' Loads one applicant's registration row from the ShinsaTouroku table of the user data file into a
' structure the caller supplies, for printing. GetShinsaTouroku opens its own ShinsaDbLib
' connection, selects by ShinsaCode and converts each column to its field's type. Dates become a
' year string from CommonUtil.GetWarekiNen plus plain month and day text, and the connection is
' disposed before returning. Errors are rethrown to the caller, and the return value tells whether
' a row was found.
Imports System.Data.SqlServerCe

Public Class ShinsaTourokuLib
    ''' <summary>
    ''' Date parts are held as strings so they can be left empty when the source date is null.
    ''' </summary>
    Public Structure ShinsaTouroku
        Dim shtZeiKubun As Short		' --	1:内税 2:別掲 3:外税 
        Dim shtKeisanKijun As Short		' --	1:税込 2:税抜
        Dim shtVEtokurei As Short		' --	1:契約額記載 2:契約額記載しない
        Dim strKessanDateY As String	' --	決算年
        Dim strKessanDateM As String	' --	決算月
        Dim strSyougouKana As String	' --	肩書（屋号）ふりがな
        Dim strSyougou As String		' --	肩書（屋号）
        Dim strDaihyouSeiKana As String	' --	代表者（姓）ふりがな
        Dim strDaihyouMeiKana As String	' --	代表者（名）ふりがな
        Dim strDaihyouSei As String		' --	代表者（姓）
        Dim strDaihyouMei As String		' --	代表者（名）
        Dim shtDaijinChijiCode As Short	' --	大臣知事区分
        ''' <summary>
        ''' Not assigned by GetShinsaTouroku, so it keeps whatever the caller's structure held.
        ''' </summary>
        Dim strTodouhuken As String		' --	都道府県名
        Dim shtIppanTokusyu As Short		' --	一般特殊区分
        Dim shtKousyuCode As Short		' --	工種コード
        Dim strKyokaBangou As String	' --	許可番号
        Dim strKyokaDateY As String		' --	許可年月日　年
        Dim strKyokaDateM As String		' --	許可年月日　月
        Dim strKyokaDateD As String		' --	許可年月日　日
        Dim intChoku2 As Integer		' --	登録免許税計算用
        Dim intChoku3 As Integer		' --	登録免許税計算用
        Dim strTodofukenCode As String	' --	都道府県コード
        Dim strCityCode As String		' --	市区町村コード
        Dim strAddress As String		' --	住所（代表者住所）
        Dim strPostCode As String		' --	代表者郵便番号
        Dim strTel As String			' --	電話番号
        Dim shtHoujinKojin As Short		' --	法人個人区分：1:法人,2:個人
    End Structure

    ''' <summary>
    ''' 申請者データ取得
    ''' </summary>
    ''' <returns>True:正常終了
    ''' 　　　　 False:データなし</returns>
    Public Function GetShinsaTouroku(ByVal intShinsaCode As Integer, ByRef strctShinsaTouroku As ShinsaTouroku, Optional ByVal strTarget As String = "印刷") As Boolean

        Dim cDB As New ShinsaDbLib
        Dim cUtil As New CommonUtil
        Dim DR As DataRow
        Dim blnRtn As Boolean = False

        Try
            'DataBaseの設定
            cDB.SetCONN()


            'Where分用パラメータ設定
            cDB.ResetWhere()
            ' Numeric term; for example, ShinsaCode 120 gives ' Where ShinsaCode=120'.
            cDB.AddWhere("ShinsaCode", "=", intShinsaCode)
            Dim strWhere As String = cDB.GetWhere

            'SQL設定&実行
            cDB.SetSQL("select * from ShinsaTouroku" & strWhere)

            If cDB.GetDataSet() Then
                Dim DS As DataSet = cDB.ResultData
                Dim shtCnt As Short = DS.Tables(0).Rows.Count

                If shtCnt > 0 Then
                    ' Only the first matching row is read; any further matches are ignored.
                    DR = DS.Tables(0).Rows(0)

                    '---Short型---

                    '申請者基本情報
                    If Not IsDBNull(DR.Item("ZeiKubun")) Then
                        ' These three code columns are checked for null explicitly and default to
                        ' 0; a non-null value is narrowed to Short implicitly.
                        strctShinsaTouroku.shtZeiKubun = DR.Item("ZeiKubun")    '税区分
                    Else
                        strctShinsaTouroku.shtZeiKubun = 0
                    End If

                    If Not IsDBNull(DR.Item("KeisanKijun")) Then
                        strctShinsaTouroku.shtKeisanKijun = DR.Item("KeisanKijun")  '計算基準
                    Else
                        strctShinsaTouroku.shtKeisanKijun = 0
                    End If

                    If Not IsDBNull(DR.Item("KeiyakugoVE")) Then
                        ' The KeiyakugoVE column feeds the shtVEtokurei field.
                        strctShinsaTouroku.shtVEtokurei = DR.Item("KeiyakugoVE")
                    Else
                        strctShinsaTouroku.shtVEtokurei = 0
                    End If


                    If Not IsDBNull(DR.Item("KessanDate")) Then     '決算年月日
                        Dim dt As DateTime = DR.Item("KessanDate")
                        strctShinsaTouroku.strKessanDateY = cUtil.GetWarekiNen(dt)
                        ' The month is converted without padding, so a March date gives "3"; a
                        ' null date leaves both parts empty.
                        strctShinsaTouroku.strKessanDateM = dt.Month
                    Else
                        strctShinsaTouroku.strKessanDateY = ""
                        strctShinsaTouroku.strKessanDateM = ""
                    End If

                    '申請者名称・代表者名称
                    strctShinsaTouroku.strSyougouKana = cUtil.GetStringData(DR.Item("Syougou_kana"))    '商号（ふりがな）
                    strctShinsaTouroku.strSyougou = cUtil.GetStringData(DR.Item("Syougou"))             '商号（漢字）
                    strctShinsaTouroku.strDaihyouSeiKana = cUtil.GetStringData(DR.Item("DaihyouSei_kana"))  '代表者姓（ふりがな）
                    strctShinsaTouroku.strDaihyouMeiKana = cUtil.GetStringData(DR.Item("DaihyouMei_kana"))  '代表者名（ふりがな）
                    strctShinsaTouroku.strDaihyouSei = cUtil.GetStringData(DR.Item("DaihyouSei"))       '代表者姓（漢字）
                    strctShinsaTouroku.strDaihyouMei = cUtil.GetStringData(DR.Item("DaihyouMei"))       '代表者名（漢字）


                    '大臣知事等
                    strctShinsaTouroku.shtDaijinChijiCode = cUtil.GetShortData(DR.Item("DaijinChijiCode"))
                    '一般特殊区分
                    strctShinsaTouroku.shtIppanTokusyu = cUtil.GetShortData(DR.Item("IppanTokusyu"))
                    '許可番号
                    strctShinsaTouroku.shtKousyuCode = cUtil.GetShortData(DR.Item("KousyuCode"))
                    strctShinsaTouroku.strKyokaBangou = cUtil.GetStringData(DR.Item("KyokaBangou"))
                    If Not IsDBNull(DR.Item("KyokaDate")) Then
                        Dim dt As DateTime = DR.Item("KyokaDate")
                        strctShinsaTouroku.strKyokaDateY = cUtil.GetWarekiNen(dt)
                        strctShinsaTouroku.strKyokaDateM = dt.Month
                        ' The day is likewise unpadded; the 5th gives "5".
                        strctShinsaTouroku.strKyokaDateD = dt.Day
                    Else
                        strctShinsaTouroku.strKyokaDateY = ""
                        strctShinsaTouroku.strKyokaDateM = ""
                        strctShinsaTouroku.strKyokaDateD = ""
                    End If

                    '登録免許税計算用
                    strctShinsaTouroku.intChoku2 = cUtil.GetIntData(DR.Item("Choku2"))        'CHOKU2 
                    strctShinsaTouroku.intChoku3 = cUtil.GetIntData(DR.Item("Choku3"))        'CHOKU3 

                    '没データ対策
                    If cUtil.CheckIsNull(DR.Item("TodofukenCode")) Then
                        strctShinsaTouroku.strTodofukenCode = "00"
                    Else
                        strctShinsaTouroku.strTodofukenCode = cUtil.GetStringData(DR.Item("TodofukenCode"))  '都道府県コード
                    End If
                    strctShinsaTouroku.strCityCode = cUtil.GetStringData(DR.Item("CityCode"))               '市区町村コード

                    '郵便番号・電話番号
                    strctShinsaTouroku.strPostCode = cUtil.GetStringData(DR.Item("PostCode"))   '郵便番号
                    strctShinsaTouroku.strAddress = cUtil.GetStringData(DR.Item("Address"))     '住所（代表者住所）
                    strctShinsaTouroku.strTel = cUtil.GetStringData(DR.Item("Tel"))             '電話番号
                    strctShinsaTouroku.shtHoujinKojin = cUtil.GetShortData(DR.Item("HoujinKojin"))

                    blnRtn = True
                Else
                    'データがない場合は何もしない
                End If
            Else
                ' A failed query becomes an exception carrying cDB.ErrMsg, which the Catch below
                ' rethrows to the caller instead of showing a message box as CodeDataLib does.
                Throw New Exception(cDB.ErrMsg)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection from SetCONN is disposed on both success and failure, so each call
            ' opens and releases its own.
            cDB.CONN.Dispose()
            cDB = Nothing
            cUtil = Nothing

        End Try
        ' True only after a row was found and copied.
        Return blnRtn
    End Function
End Class
