''' <summary>
''' Loads one KeieiKiboJoukyou row into the public structure DataKeieiKiboJoukyouData and builds
''' update, insert and delete strings from that structure. The constructor gives every field a
''' baseline value. GetData then overwrites the fields from the row whose ShinsaCode matches its
''' argument. Callers edit the structure and ask GetSqlUpdate or GetSqlInsert for a string built
''' from its current contents, while GetSqlDelete needs only the key. The four database methods
''' share db, each starting with db.Clear, so one must return before the next begins; the two
''' trailing helpers turn codes and the KyokaBangou string into display values.
''' </summary>
Public Class DbTableKeieiKiboJoukyou
    Inherits ShinsaDataCls

    ''' <summary>
    ''' Every database method passes this name to db.AddFrom, but the column names are literal
    ''' strings repeated in GetData, GetSqlUpdate and GetSqlInsert, so adding or renaming a column
    ''' means editing all three lists plus the constructor and the structure together.
    ''' </summary>
    Const TableName As String = "KeieiKiboJoukyou"
    ''' <summary>
    ''' This is a Structure, so it is a value type: callers must assign through the field itself
    ''' (obj.DataKeieiKiboJoukyouData.Bikou = ...), because copying it into a local variable and
    ''' editing the copy leaves the instance unchanged, and GetSqlUpdate and GetSqlInsert read only
    ''' the instance field.
    ''' </summary>
    Public DataKeieiKiboJoukyouData As TableKeieiKiboJoukyou

    ''' <summary>
    ''' データ構造体
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure TableKeieiKiboJoukyou
        '''<summary>審査コード　INTEGER</summary>
        Public ShinsaCode As Integer
        '''<summary>申請日付　DATE</summary>
        Public ShinseiDate As Date
        '''<summary>大臣治治コード　INTEGER</summary>
        Public DaijinChijiCode As Integer
        '''<summary>一般特殊　INTEGER</summary>
        Public IppanTokusyu As Integer
        '''<summary>工種コード　INTEGER</summary>
        Public KousyuCode As Integer
        '''<summary>許可番号　VARCHAR(5)</summary>
        Public KyokaBangou As String
        '''<summary>交付年月日　DATE</summary>
        Public KyokaDate As Date
        '''<summary>前大臣治治コード　INTEGER</summary>
        Public ZenDaijinChijiCode As Integer
        '''<summary>前一般特殊　INTEGER</summary>
        Public ZenIppanTokusyu As Integer
        '''<summary>前工種コード　INTEGER</summary>
        Public ZenKousyuCode As Integer
        '''<summary>前許可番号　VARCHAR(5)</summary>
        Public ZenKyokaBangou As String
        '''<summary>前交付年月日　DATE</summary>
        Public ZenKyokaDate As Date
        '''<summary>申請基準日　DATE</summary>
        Public ShinseiKijunDate As Date
        '''<summary>申請区分　INTEGER</summary>
        Public ShinseiKubun As Integer
        '''<summary>処理開始日　DATE</summary>
        Public KaishiDate As Date
        '''<summary>処理終了日　DATE</summary>
        Public SyuuryouDate As Date
        '''<summary>処理区分1　INTEGER</summary>
        Public SyoriKubun1 As Integer
        '''<summary>処理区分2　INTEGER</summary>
        Public SyoriKubun2 As Integer
        '''<summary>前回処理開始日　DATE</summary>
        Public ZenKaishiDate As Date
        '''<summary>前回処理終了日　DATE</summary>
        Public ZenSyuuryouDate As Date
        '''<summary>前回処理区分1　INTEGER</summary>
        Public ZenSyoriKubun1 As Integer
        '''<summary>前回処理区分2　INTEGER</summary>
        Public ZenSyoriKubun2 As Integer
        '''<summary>前回審査コード　INTEGER</summary>
        Public ZenShinsaCode As Integer
        '''<summary>前々回処理開始日　DATE</summary>
        Public ZenzenKaishiDate As Date
        '''<summary>前々回処理終了日　DATE</summary>
        Public ZenzenSyuuryouDate As Date
        '''<summary>前々回処理区分1　INTEGER</summary>
        Public ZenzenSyoriKubun1 As Integer
        '''<summary>前々回処理区分2　INTEGER</summary>
        Public ZenzenSyoriKubun2 As Integer
        '''<summary>前々回審査コード　INTEGER</summary>
        Public ZenzenShinsaCode As Integer
        '''<summary>勘案資産区分　INTEGER</summary>
        Public KansanZaimuFlag As Integer
        '''<summary>基準決算　INTEGER</summary>
        Public KijunKessan As Integer
        '''<summary>前基準決算　INTEGER</summary>
        Public ZenKijunKessan As Integer
        '''<summary>資本出資　int64</summary>
        Public ShihonSyusshi As Int64
        '''<summary>法人個人　INTEGER</summary>
        Public HoujinKojin As Integer
        '''<summary>前新規区分　INTEGER</summary>
        Public ZenShinseiUmu As Integer
        '''<summary>単独連携区分　INTEGER</summary>
        Public TandokuRenketu As Integer
        '''<summary>商号フリガナ　VARCHAR(50)</summary>
        Public Syougou_kana As String
        '''<summary>商号　VARCHAR(50)</summary>
        Public Syougou As String
        '''<summary>代表者姓フリガナ　VARCHAR(50)</summary>
        Public DaihyouSei_kana As String
        '''<summary>代表者名　VARCHAR(50)</summary>
        Public DaihyouMei_kana As String
        '''<summary>代表者姓　VARCHAR(50)</summary>
        Public DaihyouSei As String
        '''<summary>代表者名　VARCHAR(50)</summary>
        Public DaihyouMei As String
        '''<summary>都道府県市区町村コード　VARCHAR(5)</summary>
        Public CityCode As String
        '''<summary>住所　VARCHAR(50)</summary>
        Public Address As String
        '''<summary>郵便番号　VARCHAR(8)</summary>
        Public PostCode As String
        '''<summary>電話番号　VARCHAR(15)</summary>
        Public Tel As String
        '''<summary>許可建設業一般　VARCHAR(70)</summary>
        Public KyokaKensetuIppan As String
        '''<summary>許可建設業特定　VARCHAR(70)</summary>
        Public KyokaKensetuTokutei As String
        '''<summary>対象建設業　VARCHAR(70)</summary>
        Public TaisyouKensetu As String
        '''<summary>自己資本額　int64</summary>
        Public JikoShihon As Int64
        '''<summary>審査対象　INTEGER</summary>
        Public ShinsaTaisyou As Integer
        '''<summary>基準自己資本　int64</summary>
        Public KijunJikoShihon As Int64
        '''<summary>前基準自己資本　int64</summary>
        Public ZenKijunJikoShihon As Int64
        '''<summary>利益　int64</summary>
        Public Rieki As Int64
        '''<summary>基準利益　int64</summary>
        Public KijunRieki As Int64
        '''<summary>前基準利益　int64</summary>
        Public ZenKijunRieki As Int64
        '''<summary>基準現漢所経　int64</summary>
        Public KijunGenkasyoukyaku As Int64
        '''<summary>前基準現漢所経　int64</summary>
        Public ZenKijunGenkasyoukyaku As Int64
        '''<summary>技術職員　INTEGER</summary>
        Public GijutuSyokuin As Integer
        '''<summary>分析期間　INTEGER</summary>
        Public BunsekiKikan As Integer
        '''<summary>備考　VARCHAR(50)</summary>
        Public Bikou As String
        '''<summary>更新日付　DATE</summary>
        Public KoushinDate As Date
        '''<summary>Ｙフラグ　INTEGER</summary>
        Public YFlag As Integer
        '''<summary>Ｐフラグ　INTEGER</summary>
        Public PFlag As Integer
        '''<summary>法人番号　VARCHAR(13)</summary>
        Public HoujinBangou As String
    End Structure
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Without these assignments the String fields would start as Nothing and the Date fields
        ' as the language default of 1 January of year 1, so the constructor sets every field in
        ' the same order as the structure, giving strings "" and dates 1753/1/1 to match most of
        ' the second arguments GetData passes to cc.bsVal.
        DataKeieiKiboJoukyouData.ShinsaCode = 0
        ' The 1753/1/1 date is used for every DATE field both here and as the second argument in
        ' GetData, so a record built here and one read from a null column carry the same date.
        DataKeieiKiboJoukyouData.ShinseiDate = CDate("1753/1/1")
        DataKeieiKiboJoukyouData.DaijinChijiCode = 0
        DataKeieiKiboJoukyouData.IppanTokusyu = 0
        DataKeieiKiboJoukyouData.KousyuCode = 0
        DataKeieiKiboJoukyouData.KyokaBangou = ""
        DataKeieiKiboJoukyouData.KyokaDate = CDate("1753/1/1")
        ' ZenDaijinChijiCode is the only code that starts at -1 instead of 0, and GetData passes
        ' the same -1 for it, so code that tests this field should not assume 0 as its empty
        ' value.
        DataKeieiKiboJoukyouData.ZenDaijinChijiCode = -1
        DataKeieiKiboJoukyouData.ZenIppanTokusyu = 0
        DataKeieiKiboJoukyouData.ZenKousyuCode = 0
        DataKeieiKiboJoukyouData.ZenKyokaBangou = ""
        DataKeieiKiboJoukyouData.ZenKyokaDate = CDate("1753/1/1")
        DataKeieiKiboJoukyouData.ShinseiKijunDate = CDate("1753/1/1")
        DataKeieiKiboJoukyouData.ShinseiKubun = 0
        DataKeieiKiboJoukyouData.KaishiDate = CDate("1753/1/1")
        DataKeieiKiboJoukyouData.SyuuryouDate = CDate("1753/1/1")
        DataKeieiKiboJoukyouData.SyoriKubun1 = 0
        DataKeieiKiboJoukyouData.SyoriKubun2 = 0
        DataKeieiKiboJoukyouData.ZenKaishiDate = CDate("1753/1/1")
        DataKeieiKiboJoukyouData.ZenSyuuryouDate = CDate("1753/1/1")
        DataKeieiKiboJoukyouData.ZenSyoriKubun1 = 0
        DataKeieiKiboJoukyouData.ZenSyoriKubun2 = 0
        DataKeieiKiboJoukyouData.ZenShinsaCode = 0
        DataKeieiKiboJoukyouData.ZenzenKaishiDate = CDate("1753/1/1")
        DataKeieiKiboJoukyouData.ZenzenSyuuryouDate = CDate("1753/1/1")
        DataKeieiKiboJoukyouData.ZenzenSyoriKubun1 = 0
        DataKeieiKiboJoukyouData.ZenzenSyoriKubun2 = 0
        DataKeieiKiboJoukyouData.ZenzenShinsaCode = 0
        ' The Integer flags and codes from here down start at 0, and the Int64 amounts
        ' (ShihonSyusshi, JikoShihon, the Kijun and ZenKijun values, Rieki) also start at 0.
        DataKeieiKiboJoukyouData.KansanZaimuFlag = 0
        DataKeieiKiboJoukyouData.KijunKessan = 0
        DataKeieiKiboJoukyouData.ZenKijunKessan = 0
        DataKeieiKiboJoukyouData.ShihonSyusshi = 0
        DataKeieiKiboJoukyouData.HoujinKojin = 0
        DataKeieiKiboJoukyouData.ZenShinseiUmu = 0
        DataKeieiKiboJoukyouData.TandokuRenketu = 0
        DataKeieiKiboJoukyouData.Syougou_kana = ""
        DataKeieiKiboJoukyouData.Syougou = ""
        DataKeieiKiboJoukyouData.DaihyouSei_kana = ""
        DataKeieiKiboJoukyouData.DaihyouMei_kana = ""
        DataKeieiKiboJoukyouData.DaihyouSei = ""
        DataKeieiKiboJoukyouData.DaihyouMei = ""
        DataKeieiKiboJoukyouData.CityCode = ""
        DataKeieiKiboJoukyouData.Address = ""
        DataKeieiKiboJoukyouData.PostCode = ""
        DataKeieiKiboJoukyouData.Tel = ""
        DataKeieiKiboJoukyouData.KyokaKensetuIppan = ""
        DataKeieiKiboJoukyouData.KyokaKensetuTokutei = ""
        DataKeieiKiboJoukyouData.TaisyouKensetu = ""
        DataKeieiKiboJoukyouData.JikoShihon = 0
        ' ShinsaTaisyou starts at 0 here, but GetData passes 1 as the second argument to cc.bsVal
        ' for this column, so a new object and a record read from a row with a null value can hold
        ' different ShinsaTaisyou values.
        DataKeieiKiboJoukyouData.ShinsaTaisyou = 0
        DataKeieiKiboJoukyouData.KijunJikoShihon = 0
        DataKeieiKiboJoukyouData.ZenKijunJikoShihon = 0
        DataKeieiKiboJoukyouData.Rieki = 0
        DataKeieiKiboJoukyouData.KijunRieki = 0
        DataKeieiKiboJoukyouData.ZenKijunRieki = 0
        DataKeieiKiboJoukyouData.KijunGenkasyoukyaku = 0
        DataKeieiKiboJoukyouData.ZenKijunGenkasyoukyaku = 0
        DataKeieiKiboJoukyouData.GijutuSyokuin = 0
        DataKeieiKiboJoukyouData.BunsekiKikan = 0
        DataKeieiKiboJoukyouData.Bikou = ""
        ' KoushinDate is set here, but neither GetSqlUpdate nor GetSqlInsert writes this field;
        ' both write Now instead, so changing this value has no effect on what those methods
        ' return.
        DataKeieiKiboJoukyouData.KoushinDate = CDate("1753/1/1")
        DataKeieiKiboJoukyouData.YFlag = 0
        DataKeieiKiboJoukyouData.PFlag = 0
        DataKeieiKiboJoukyouData.HoujinBangou = ""
    End Sub
    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <param name="ShinsaCode">審査コード</param>
    ''' <returns>成功：True  失敗：False</returns>
    ''' <remarks></remarks>
    Public Function GetData(ByVal ShinsaCode As Integer) As Boolean

        ' The result stays False unless every step below completes: the query succeeds, at least
        ' one row comes back and all columns are copied.
        GetData = False

        Try

            ' Every method in this class calls db in the same order: Clear, then the table, the
            ' key and the columns, then one final call that gives the result.
            db.Clear()
            db.AddSelect("*")
            db.AddFrom(TableName)
            'キー
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            ' GetData returns True only when GetDataSet returns True and the table holds rows;
            ' with zero rows no field is touched, so the structure keeps whatever it held before,
            ' either the constructor defaults or the previous record.
            If db.GetDataSet(db.SelectFromWhereOrder) Then
                If db.TableSet.Rows.Count > 0 Then

                    ' The copy uses the last row rather than the first: with 3 matching rows, i =
                    ' 3 - 1 = 2, so only the third row ends up in the structure and GetData still
                    ' returns True.
                    Dim i As Integer = db.TableSet.Rows.Count - 1

                    ' Each column goes through cc.bsVal with a second argument of the field's
                    ' type: 0 for Integer, 0L for Int64, "" for strings and the 1753/1/1 date for
                    ' dates. These mostly mirror the constructor's values.
                    DataKeieiKiboJoukyouData.ShinsaCode = cc.bsVal(db.TableSet.Rows(i)("ShinsaCode"), 0)  '審査コード　INTEGER
                    DataKeieiKiboJoukyouData.ShinseiDate = cc.bsVal(db.TableSet.Rows(i)("ShinseiDate"), CDate("1753/1/1"))  '申請日付　DATE
                    DataKeieiKiboJoukyouData.DaijinChijiCode = cc.bsVal(db.TableSet.Rows(i)("DaijinChijiCode"), 0)  '大臣治治コード　INTEGER
                    DataKeieiKiboJoukyouData.IppanTokusyu = cc.bsVal(db.TableSet.Rows(i)("IppanTokusyu"), 0)  '一般特殊　INTEGER
                    DataKeieiKiboJoukyouData.KousyuCode = cc.bsVal(db.TableSet.Rows(i)("KousyuCode"), 0)  '工種コード　INTEGER
                    DataKeieiKiboJoukyouData.KyokaBangou = cc.bsVal(db.TableSet.Rows(i)("KyokaBangou"), "")  '許可番号　VARCHAR(5)
                    DataKeieiKiboJoukyouData.KyokaDate = cc.bsVal(db.TableSet.Rows(i)("KyokaDate"), CDate("1753/1/1"))  '交付年月日　DATE
                    ' As in the constructor, ZenDaijinChijiCode uses -1 rather than 0 as its
                    ' second argument.
                    DataKeieiKiboJoukyouData.ZenDaijinChijiCode = cc.bsVal(db.TableSet.Rows(i)("ZenDaijinChijiCode"), -1)  '前大臣治治コード　INTEGER
                    DataKeieiKiboJoukyouData.ZenIppanTokusyu = cc.bsVal(db.TableSet.Rows(i)("ZenIppanTokusyu"), 0)  '前一般特殊　INTEGER
                    DataKeieiKiboJoukyouData.ZenKousyuCode = cc.bsVal(db.TableSet.Rows(i)("ZenKousyuCode"), 0)  '前工種コード　INTEGER
                    DataKeieiKiboJoukyouData.ZenKyokaBangou = cc.bsVal(db.TableSet.Rows(i)("ZenKyokaBangou"), "")  '前許可番号　VARCHAR(5)
                    DataKeieiKiboJoukyouData.ZenKyokaDate = cc.bsVal(db.TableSet.Rows(i)("ZenKyokaDate"), CDate("1753/1/1"))  '前交付年月日　DATE
                    DataKeieiKiboJoukyouData.ShinseiKijunDate = cc.bsVal(db.TableSet.Rows(i)("ShinseiKijunDate"), CDate("1753/1/1"))  '申請基準日　DATE
                    DataKeieiKiboJoukyouData.ShinseiKubun = cc.bsVal(db.TableSet.Rows(i)("ShinseiKubun"), 0)  '申請区分　INTEGER
                    DataKeieiKiboJoukyouData.KaishiDate = cc.bsVal(db.TableSet.Rows(i)("KaishiDate"), CDate("1753/1/1"))  '処理開始日　DATE
                    DataKeieiKiboJoukyouData.SyuuryouDate = cc.bsVal(db.TableSet.Rows(i)("SyuuryouDate"), CDate("1753/1/1"))  '処理終了日　DATE
                    DataKeieiKiboJoukyouData.SyoriKubun1 = cc.bsVal(db.TableSet.Rows(i)("SyoriKubun1"), 0)  '処理区分1　INTEGER
                    DataKeieiKiboJoukyouData.SyoriKubun2 = cc.bsVal(db.TableSet.Rows(i)("SyoriKubun2"), 0)  '処理区分2　INTEGER
                    DataKeieiKiboJoukyouData.ZenKaishiDate = cc.bsVal(db.TableSet.Rows(i)("ZenKaishiDate"), CDate("1753/1/1"))  '前回処理開始日　DATE
                    DataKeieiKiboJoukyouData.ZenSyuuryouDate = cc.bsVal(db.TableSet.Rows(i)("ZenSyuuryouDate"), CDate("1753/1/1"))  '前回処理終了日　DATE
                    DataKeieiKiboJoukyouData.ZenSyoriKubun1 = cc.bsVal(db.TableSet.Rows(i)("ZenSyoriKubun1"), 0)  '前回処理区分1　INTEGER
                    DataKeieiKiboJoukyouData.ZenSyoriKubun2 = cc.bsVal(db.TableSet.Rows(i)("ZenSyoriKubun2"), 0)  '前回処理区分2　INTEGER
                    DataKeieiKiboJoukyouData.ZenShinsaCode = cc.bsVal(db.TableSet.Rows(i)("ZenShinsaCode"), 0)  '前回審査コード　INTEGER
                    DataKeieiKiboJoukyouData.ZenzenKaishiDate = cc.bsVal(db.TableSet.Rows(i)("ZenzenKaishiDate"), CDate("1753/1/1"))  '前々回処理開始日　DATE
                    DataKeieiKiboJoukyouData.ZenzenSyuuryouDate = cc.bsVal(db.TableSet.Rows(i)("ZenzenSyuuryouDate"), CDate("1753/1/1"))  '前々回処理終了日　DATE
                    DataKeieiKiboJoukyouData.ZenzenSyoriKubun1 = cc.bsVal(db.TableSet.Rows(i)("ZenzenSyoriKubun1"), 0)  '前々回処理区分1　INTEGER
                    DataKeieiKiboJoukyouData.ZenzenSyoriKubun2 = cc.bsVal(db.TableSet.Rows(i)("ZenzenSyoriKubun2"), 0)  '前々回処理区分2　INTEGER
                    DataKeieiKiboJoukyouData.ZenzenShinsaCode = cc.bsVal(db.TableSet.Rows(i)("ZenzenShinsaCode"), 0)  '前々回審査コード　INTEGER
                    DataKeieiKiboJoukyouData.KansanZaimuFlag = cc.bsVal(db.TableSet.Rows(i)("KansanZaimuFlag"), 0)  '勘案資産区分　INTEGER
                    DataKeieiKiboJoukyouData.KijunKessan = cc.bsVal(db.TableSet.Rows(i)("KijunKessan"), 0)  '基準決算　INTEGER
                    DataKeieiKiboJoukyouData.ZenKijunKessan = cc.bsVal(db.TableSet.Rows(i)("ZenKijunKessan"), 0)  '前基準決算　INTEGER
                    ' The 0L literal makes the second argument a Long, matching the Int64 field;
                    ' the Int64 columns below use the same 0L.
                    DataKeieiKiboJoukyouData.ShihonSyusshi = cc.bsVal(db.TableSet.Rows(i)("ShihonSyusshi"), 0L)  '資本出資　INT64
                    DataKeieiKiboJoukyouData.HoujinKojin = cc.bsVal(db.TableSet.Rows(i)("HoujinKojin"), 0)  '法人個人　INTEGER
                    DataKeieiKiboJoukyouData.ZenShinseiUmu = cc.bsVal(db.TableSet.Rows(i)("ZenShinseiUmu"), 0)  '前新規区分　INTEGER
                    DataKeieiKiboJoukyouData.TandokuRenketu = cc.bsVal(db.TableSet.Rows(i)("TandokuRenketu"), 0)  '単独連携区分　INTEGER
                    DataKeieiKiboJoukyouData.Syougou_kana = cc.bsVal(db.TableSet.Rows(i)("Syougou_kana"), "")  '商号フリガナ　VARCHAR(50)
                    DataKeieiKiboJoukyouData.Syougou = cc.bsVal(db.TableSet.Rows(i)("Syougou"), "")  '商号　VARCHAR(50)
                    DataKeieiKiboJoukyouData.DaihyouSei_kana = cc.bsVal(db.TableSet.Rows(i)("DaihyouSei_kana"), "")  '代表者姓フリガナ　VARCHAR(50)
                    DataKeieiKiboJoukyouData.DaihyouMei_kana = cc.bsVal(db.TableSet.Rows(i)("DaihyouMei_kana"), "")  '代表者名　VARCHAR(50)
                    DataKeieiKiboJoukyouData.DaihyouSei = cc.bsVal(db.TableSet.Rows(i)("DaihyouSei"), "")  '代表者姓　VARCHAR(50)
                    DataKeieiKiboJoukyouData.DaihyouMei = cc.bsVal(db.TableSet.Rows(i)("DaihyouMei"), "")  '代表者名　VARCHAR(50)
                    DataKeieiKiboJoukyouData.CityCode = cc.bsVal(db.TableSet.Rows(i)("CityCode"), "")  '都道府県市区町村コード　VARCHAR(5)
                    DataKeieiKiboJoukyouData.Address = cc.bsVal(db.TableSet.Rows(i)("Address"), "")  '住所　VARCHAR(50)
                    DataKeieiKiboJoukyouData.PostCode = cc.bsVal(db.TableSet.Rows(i)("PostCode"), "")  '郵便番号　VARCHAR(8)
                    DataKeieiKiboJoukyouData.Tel = cc.bsVal(db.TableSet.Rows(i)("Tel"), "")  '電話番号　VARCHAR(15)
                    DataKeieiKiboJoukyouData.KyokaKensetuIppan = cc.bsVal(db.TableSet.Rows(i)("KyokaKensetuIppan"), "")  '許可建設業一般　VARCHAR(70)
                    DataKeieiKiboJoukyouData.KyokaKensetuTokutei = cc.bsVal(db.TableSet.Rows(i)("KyokaKensetuTokutei"), "")  '許可建設業特定　VARCHAR(70)
                    DataKeieiKiboJoukyouData.TaisyouKensetu = cc.bsVal(db.TableSet.Rows(i)("TaisyouKensetu"), "")  '対象建設業　VARCHAR(70)
                    DataKeieiKiboJoukyouData.JikoShihon = cc.bsVal(db.TableSet.Rows(i)("JikoShihon"), 0L)  '自己資本額　INT64
                    ' ShinsaTaisyou is the one column whose second argument (1) differs from the
                    ' constructor's value (0).
                    DataKeieiKiboJoukyouData.ShinsaTaisyou = cc.bsVal(db.TableSet.Rows(i)("ShinsaTaisyou"), 1)  '審査対象　INTEGER
                    DataKeieiKiboJoukyouData.KijunJikoShihon = cc.bsVal(db.TableSet.Rows(i)("KijunJikoShihon"), 0L)  '基準自己資本　INT64
                    DataKeieiKiboJoukyouData.ZenKijunJikoShihon = cc.bsVal(db.TableSet.Rows(i)("ZenKijunJikoShihon"), 0L)  '前基準自己資本　INT64
                    DataKeieiKiboJoukyouData.Rieki = cc.bsVal(db.TableSet.Rows(i)("Rieki"), 0L)  '利益　INT64
                    DataKeieiKiboJoukyouData.KijunRieki = cc.bsVal(db.TableSet.Rows(i)("KijunRieki"), 0L)  '基準利益　INT64
                    DataKeieiKiboJoukyouData.ZenKijunRieki = cc.bsVal(db.TableSet.Rows(i)("ZenKijunRieki"), 0L)  '前基準利益　INT64
                    DataKeieiKiboJoukyouData.KijunGenkasyoukyaku = cc.bsVal(db.TableSet.Rows(i)("KijunGenkasyoukyaku"), 0L)  '基準現漢所経　INT64
                    DataKeieiKiboJoukyouData.ZenKijunGenkasyoukyaku = cc.bsVal(db.TableSet.Rows(i)("ZenKijunGenkasyoukyaku"), 0L)  '前基準現漢所経　INT64
                    DataKeieiKiboJoukyouData.GijutuSyokuin = cc.bsVal(db.TableSet.Rows(i)("GijutuSyokuin"), 0)  '技術職員　INTEGER
                    DataKeieiKiboJoukyouData.BunsekiKikan = cc.bsVal(db.TableSet.Rows(i)("BunsekiKikan"), 0)  '分析期間　INTEGER
                    DataKeieiKiboJoukyouData.Bikou = cc.bsVal(db.TableSet.Rows(i)("Bikou"), "")  '備考　VARCHAR(50)
                    ' KoushinDate is read back from the row here, though the write methods never
                    ' take it from the structure.
                    DataKeieiKiboJoukyouData.KoushinDate = cc.bsVal(db.TableSet.Rows(i)("KoushinDate"), CDate("1753/1/1"))  '更新日付　DATE
                    DataKeieiKiboJoukyouData.YFlag = cc.bsVal(db.TableSet.Rows(i)("YFlag"), 0)  'Ｙフラグ　INTEGER
                    DataKeieiKiboJoukyouData.PFlag = cc.bsVal(db.TableSet.Rows(i)("PFlag"), 0)  'Ｐフラグ　INTEGER
                    ' HoujinBangou is the last column copied; only after it does the result become
                    ' True.
                    DataKeieiKiboJoukyouData.HoujinBangou = cc.bsVal(db.TableSet.Rows(i)("HoujinBangou"), "")  '法人番号　VARCHAR(13)

                    GetData = True
                End If
            End If

        Catch ex As Exception
            ' On an exception the message is kept in ErrMsg and the result stays False, but fields
            ' already assigned before the failing column keep their new values, so the structure
            ' can mix data from the row with earlier values.
            ErrMsg = ex.Message
        End Try

    End Function
    ''' <summary>
    ''' アップデート文作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Function GetSqlUpdate(ByVal ShinsaCode As Integer) As String
        ' Because the method is declared Shadows, it hides any base-class member of the same name
        ' by name only: a call made through a variable typed as ShinsaDataCls does not reach this
        ' version. It returns "" if anything inside the Try throws.
        GetSqlUpdate = ""

        Try

            ' db is cleared and rebuilt from scratch, so any parts left from an earlier GetData or
            ' GetSql call are not meant to carry over into this update.
            db.Clear()
            db.AddFrom(TableName)
            'キー
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            ' ShinsaCode is not among the updated columns; the row is chosen by the method's
            ' argument, not by the structure's ShinsaCode, so the two can differ and the argument
            ' wins.
            db.AddUpdate("ShinseiDate", DataKeieiKiboJoukyouData.ShinseiDate)  '申請日付　DATE
            db.AddUpdate("DaijinChijiCode", DataKeieiKiboJoukyouData.DaijinChijiCode)  '大臣治治コード　INTEGER
            db.AddUpdate("IppanTokusyu", DataKeieiKiboJoukyouData.IppanTokusyu)  '一般特殊　INTEGER
            db.AddUpdate("KousyuCode", DataKeieiKiboJoukyouData.KousyuCode)  '工種コード　INTEGER
            db.AddUpdate("KyokaBangou", DataKeieiKiboJoukyouData.KyokaBangou)  '許可番号　VARCHAR(5)
            db.AddUpdate("KyokaDate", DataKeieiKiboJoukyouData.KyokaDate)  '交付年月日　DATE
            db.AddUpdate("ZenDaijinChijiCode", DataKeieiKiboJoukyouData.ZenDaijinChijiCode)  '前大臣治治コード　INTEGER
            db.AddUpdate("ZenIppanTokusyu", DataKeieiKiboJoukyouData.ZenIppanTokusyu)  '前一般特殊　INTEGER
            db.AddUpdate("ZenKousyuCode", DataKeieiKiboJoukyouData.ZenKousyuCode)  '前工種コード　INTEGER
            db.AddUpdate("ZenKyokaBangou", DataKeieiKiboJoukyouData.ZenKyokaBangou)  '前許可番号　VARCHAR(5)
            db.AddUpdate("ZenKyokaDate", DataKeieiKiboJoukyouData.ZenKyokaDate)  '前交付年月日　DATE
            db.AddUpdate("ShinseiKijunDate", DataKeieiKiboJoukyouData.ShinseiKijunDate)  '申請基準日　DATE
            db.AddUpdate("ShinseiKubun", DataKeieiKiboJoukyouData.ShinseiKubun)  '申請区分　INTEGER
            db.AddUpdate("KaishiDate", DataKeieiKiboJoukyouData.KaishiDate)  '処理開始日　DATE
            db.AddUpdate("SyuuryouDate", DataKeieiKiboJoukyouData.SyuuryouDate)  '処理終了日　DATE
            db.AddUpdate("SyoriKubun1", DataKeieiKiboJoukyouData.SyoriKubun1)  '処理区分1　INTEGER
            db.AddUpdate("SyoriKubun2", DataKeieiKiboJoukyouData.SyoriKubun2)  '処理区分2　INTEGER
            db.AddUpdate("ZenKaishiDate", DataKeieiKiboJoukyouData.ZenKaishiDate)  '前回処理開始日　DATE
            db.AddUpdate("ZenSyuuryouDate", DataKeieiKiboJoukyouData.ZenSyuuryouDate)  '前回処理終了日　DATE
            db.AddUpdate("ZenSyoriKubun1", DataKeieiKiboJoukyouData.ZenSyoriKubun1)  '前回処理区分1　INTEGER
            db.AddUpdate("ZenSyoriKubun2", DataKeieiKiboJoukyouData.ZenSyoriKubun2)  '前回処理区分2　INTEGER
            db.AddUpdate("ZenShinsaCode", DataKeieiKiboJoukyouData.ZenShinsaCode)  '前回審査コード　INTEGER
            db.AddUpdate("ZenzenKaishiDate", DataKeieiKiboJoukyouData.ZenzenKaishiDate)  '前々回処理開始日　DATE
            db.AddUpdate("ZenzenSyuuryouDate", DataKeieiKiboJoukyouData.ZenzenSyuuryouDate)  '前々回処理終了日　DATE
            db.AddUpdate("ZenzenSyoriKubun1", DataKeieiKiboJoukyouData.ZenzenSyoriKubun1)  '前々回処理区分1　INTEGER
            db.AddUpdate("ZenzenSyoriKubun2", DataKeieiKiboJoukyouData.ZenzenSyoriKubun2)  '前々回処理区分2　INTEGER
            db.AddUpdate("ZenzenShinsaCode", DataKeieiKiboJoukyouData.ZenzenShinsaCode)  '前々回審査コード　INTEGER
            db.AddUpdate("KansanZaimuFlag", DataKeieiKiboJoukyouData.KansanZaimuFlag)  '勘案資産区分　INTEGER
            db.AddUpdate("KijunKessan", DataKeieiKiboJoukyouData.KijunKessan)  '基準決算　INTEGER
            db.AddUpdate("ZenKijunKessan", DataKeieiKiboJoukyouData.ZenKijunKessan)  '前基準決算　INTEGER
            db.AddUpdate("ShihonSyusshi", DataKeieiKiboJoukyouData.ShihonSyusshi)  '資本出資　int64
            db.AddUpdate("HoujinKojin", DataKeieiKiboJoukyouData.HoujinKojin)  '法人個人　INTEGER
            db.AddUpdate("ZenShinseiUmu", DataKeieiKiboJoukyouData.ZenShinseiUmu)  '前新規区分　INTEGER
            db.AddUpdate("TandokuRenketu", DataKeieiKiboJoukyouData.TandokuRenketu)  '単独連携区分　INTEGER
            db.AddUpdate("Syougou_kana", DataKeieiKiboJoukyouData.Syougou_kana)  '商号フリガナ　VARCHAR(50)
            db.AddUpdate("Syougou", DataKeieiKiboJoukyouData.Syougou)  '商号　VARCHAR(50)
            db.AddUpdate("DaihyouSei_kana", DataKeieiKiboJoukyouData.DaihyouSei_kana)  '代表者姓フリガナ　VARCHAR(50)
            db.AddUpdate("DaihyouMei_kana", DataKeieiKiboJoukyouData.DaihyouMei_kana)  '代表者名　VARCHAR(50)
            db.AddUpdate("DaihyouSei", DataKeieiKiboJoukyouData.DaihyouSei)  '代表者姓　VARCHAR(50)
            db.AddUpdate("DaihyouMei", DataKeieiKiboJoukyouData.DaihyouMei)  '代表者名　VARCHAR(50)
            db.AddUpdate("CityCode", DataKeieiKiboJoukyouData.CityCode)  '都道府県市区町村コード　VARCHAR(5)
            db.AddUpdate("Address", DataKeieiKiboJoukyouData.Address)  '住所　VARCHAR(50)
            db.AddUpdate("PostCode", DataKeieiKiboJoukyouData.PostCode)  '郵便番号　VARCHAR(8)
            db.AddUpdate("Tel", DataKeieiKiboJoukyouData.Tel)  '電話番号　VARCHAR(15)
            db.AddUpdate("KyokaKensetuIppan", DataKeieiKiboJoukyouData.KyokaKensetuIppan)  '許可建設業一般　VARCHAR(70)
            db.AddUpdate("KyokaKensetuTokutei", DataKeieiKiboJoukyouData.KyokaKensetuTokutei)  '許可建設業特定　VARCHAR(70)
            db.AddUpdate("TaisyouKensetu", DataKeieiKiboJoukyouData.TaisyouKensetu)  '対象建設業　VARCHAR(70)
            db.AddUpdate("JikoShihon", DataKeieiKiboJoukyouData.JikoShihon)  '自己資本額　INT64
            db.AddUpdate("ShinsaTaisyou", DataKeieiKiboJoukyouData.ShinsaTaisyou)  '審査対象　INTEGER
            db.AddUpdate("KijunJikoShihon", DataKeieiKiboJoukyouData.KijunJikoShihon)  '基準自己資本　INT64
            db.AddUpdate("ZenKijunJikoShihon", DataKeieiKiboJoukyouData.ZenKijunJikoShihon)  '前基準自己資本　INT64
            db.AddUpdate("Rieki", DataKeieiKiboJoukyouData.Rieki)  '利益　INT64
            db.AddUpdate("KijunRieki", DataKeieiKiboJoukyouData.KijunRieki)  '基準利益　INT64
            db.AddUpdate("ZenKijunRieki", DataKeieiKiboJoukyouData.ZenKijunRieki)  '前基準利益　INT64
            db.AddUpdate("KijunGenkasyoukyaku", DataKeieiKiboJoukyouData.KijunGenkasyoukyaku)  '基準現漢所経　INT64
            db.AddUpdate("ZenKijunGenkasyoukyaku", DataKeieiKiboJoukyouData.ZenKijunGenkasyoukyaku)  '前基準現漢所経　INT64
            db.AddUpdate("GijutuSyokuin", DataKeieiKiboJoukyouData.GijutuSyokuin)  '技術職員　INTEGER
            db.AddUpdate("BunsekiKikan", DataKeieiKiboJoukyouData.BunsekiKikan)  '分析期間　INTEGER
            db.AddUpdate("Bikou", DataKeieiKiboJoukyouData.Bikou)  '備考　VARCHAR(50)
            ' The stored update date is always the moment this string is built (Now), not
            ' DataKeieiKiboJoukyouData.KoushinDate, and the structure field is not changed to
            ' match.
            db.AddUpdate("KoushinDate", Now)  '更新日付　DATE
            db.AddUpdate("YFlag", DataKeieiKiboJoukyouData.YFlag)  'Ｙフラグ　INTEGER
            db.AddUpdate("PFlag", DataKeieiKiboJoukyouData.PFlag)  'Ｐフラグ　INTEGER
            ' The column order here follows the structure, so a new column should go in the same
            ' place in GetData, this list and GetSqlInsert.
            db.AddUpdate("HoujinBangou", DataKeieiKiboJoukyouData.HoujinBangou)  '法人番号　VARCHAR(13)

            ' The return value is whatever db.UpdateFromWhere gives; it is only a string, and
            ' nothing in this method runs it against the database.
            GetSqlUpdate = db.UpdateFromWhere()

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' インサート文作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Function GetSqlInsert() As String
        ' Shadows applies here as in GetSqlUpdate; the result is "" if any step throws, and
        ' callers can test for that before using it.
        GetSqlInsert = ""

        Try

            ' Unlike update and delete, insert takes no key argument, so the structure's own
            ' ShinsaCode must be set before calling this.
            db.Clear()
            db.AddFrom(TableName)
            ' ShinsaCode is the first inserted column and comes from the structure; left at the
            ' constructor value it is inserted as 0.
            db.AddInsert("ShinsaCode", DataKeieiKiboJoukyouData.ShinsaCode)  '審査コード　INTEGER
            db.AddInsert("ShinseiDate", DataKeieiKiboJoukyouData.ShinseiDate)  '申請日付　DATE
            db.AddInsert("DaijinChijiCode", DataKeieiKiboJoukyouData.DaijinChijiCode)  '大臣治治コード　INTEGER
            db.AddInsert("IppanTokusyu", DataKeieiKiboJoukyouData.IppanTokusyu)  '一般特殊　INTEGER
            db.AddInsert("KousyuCode", DataKeieiKiboJoukyouData.KousyuCode)  '工種コード　INTEGER
            db.AddInsert("KyokaBangou", DataKeieiKiboJoukyouData.KyokaBangou)  '許可番号　VARCHAR(5)
            db.AddInsert("KyokaDate", DataKeieiKiboJoukyouData.KyokaDate)  '交付年月日　DATE
            db.AddInsert("ZenDaijinChijiCode", DataKeieiKiboJoukyouData.ZenDaijinChijiCode)  '前大臣治治コード　INTEGER
            db.AddInsert("ZenIppanTokusyu", DataKeieiKiboJoukyouData.ZenIppanTokusyu)  '前一般特殊　INTEGER
            db.AddInsert("ZenKousyuCode", DataKeieiKiboJoukyouData.ZenKousyuCode)  '前工種コード　INTEGER
            db.AddInsert("ZenKyokaBangou", DataKeieiKiboJoukyouData.ZenKyokaBangou)  '前許可番号　VARCHAR(5)
            db.AddInsert("ZenKyokaDate", DataKeieiKiboJoukyouData.ZenKyokaDate)  '前交付年月日　DATE
            db.AddInsert("ShinseiKijunDate", DataKeieiKiboJoukyouData.ShinseiKijunDate)  '申請基準日　DATE
            db.AddInsert("ShinseiKubun", DataKeieiKiboJoukyouData.ShinseiKubun)  '申請区分　INTEGER
            db.AddInsert("KaishiDate", DataKeieiKiboJoukyouData.KaishiDate)  '処理開始日　DATE
            db.AddInsert("SyuuryouDate", DataKeieiKiboJoukyouData.SyuuryouDate)  '処理終了日　DATE
            db.AddInsert("SyoriKubun1", DataKeieiKiboJoukyouData.SyoriKubun1)  '処理区分1　INTEGER
            db.AddInsert("SyoriKubun2", DataKeieiKiboJoukyouData.SyoriKubun2)  '処理区分2　INTEGER
            db.AddInsert("ZenKaishiDate", DataKeieiKiboJoukyouData.ZenKaishiDate)  '前回処理開始日　DATE
            db.AddInsert("ZenSyuuryouDate", DataKeieiKiboJoukyouData.ZenSyuuryouDate)  '前回処理終了日　DATE
            db.AddInsert("ZenSyoriKubun1", DataKeieiKiboJoukyouData.ZenSyoriKubun1)  '前回処理区分1　INTEGER
            db.AddInsert("ZenSyoriKubun2", DataKeieiKiboJoukyouData.ZenSyoriKubun2)  '前回処理区分2　INTEGER
            db.AddInsert("ZenShinsaCode", DataKeieiKiboJoukyouData.ZenShinsaCode)  '前回審査コード　INTEGER
            db.AddInsert("ZenzenKaishiDate", DataKeieiKiboJoukyouData.ZenzenKaishiDate)  '前々回処理開始日　DATE
            db.AddInsert("ZenzenSyuuryouDate", DataKeieiKiboJoukyouData.ZenzenSyuuryouDate)  '前々回処理終了日　DATE
            db.AddInsert("ZenzenSyoriKubun1", DataKeieiKiboJoukyouData.ZenzenSyoriKubun1)  '前々回処理区分1　INTEGER
            db.AddInsert("ZenzenSyoriKubun2", DataKeieiKiboJoukyouData.ZenzenSyoriKubun2)  '前々回処理区分2　INTEGER
            db.AddInsert("ZenzenShinsaCode", DataKeieiKiboJoukyouData.ZenzenShinsaCode)  '前々回審査コード　INTEGER
            db.AddInsert("KansanZaimuFlag", DataKeieiKiboJoukyouData.KansanZaimuFlag)  '勘案資産区分　INTEGER
            db.AddInsert("KijunKessan", DataKeieiKiboJoukyouData.KijunKessan)  '基準決算　INTEGER
            db.AddInsert("ZenKijunKessan", DataKeieiKiboJoukyouData.ZenKijunKessan)  '前基準決算　INTEGER
            db.AddInsert("ShihonSyusshi", DataKeieiKiboJoukyouData.ShihonSyusshi)  '資本出資　int64
            db.AddInsert("HoujinKojin", DataKeieiKiboJoukyouData.HoujinKojin)  '法人個人　INTEGER
            db.AddInsert("ZenShinseiUmu", DataKeieiKiboJoukyouData.ZenShinseiUmu)  '前新規区分　INTEGER
            db.AddInsert("TandokuRenketu", DataKeieiKiboJoukyouData.TandokuRenketu)  '単独連携区分　INTEGER
            db.AddInsert("Syougou_kana", DataKeieiKiboJoukyouData.Syougou_kana)  '商号フリガナ　VARCHAR(50)
            db.AddInsert("Syougou", DataKeieiKiboJoukyouData.Syougou)  '商号　VARCHAR(50)
            db.AddInsert("DaihyouSei_kana", DataKeieiKiboJoukyouData.DaihyouSei_kana)  '代表者姓フリガナ　VARCHAR(50)
            db.AddInsert("DaihyouMei_kana", DataKeieiKiboJoukyouData.DaihyouMei_kana)  '代表者名　VARCHAR(50)
            db.AddInsert("DaihyouSei", DataKeieiKiboJoukyouData.DaihyouSei)  '代表者姓　VARCHAR(50)
            db.AddInsert("DaihyouMei", DataKeieiKiboJoukyouData.DaihyouMei)  '代表者名　VARCHAR(50)
            db.AddInsert("CityCode", DataKeieiKiboJoukyouData.CityCode)  '都道府県市区町村コード　VARCHAR(5)
            db.AddInsert("Address", DataKeieiKiboJoukyouData.Address)  '住所　VARCHAR(50)
            db.AddInsert("PostCode", DataKeieiKiboJoukyouData.PostCode)  '郵便番号　VARCHAR(8)
            db.AddInsert("Tel", DataKeieiKiboJoukyouData.Tel)  '電話番号　VARCHAR(15)
            db.AddInsert("KyokaKensetuIppan", DataKeieiKiboJoukyouData.KyokaKensetuIppan)  '許可建設業一般　VARCHAR(70)
            db.AddInsert("KyokaKensetuTokutei", DataKeieiKiboJoukyouData.KyokaKensetuTokutei)  '許可建設業特定　VARCHAR(70)
            db.AddInsert("TaisyouKensetu", DataKeieiKiboJoukyouData.TaisyouKensetu)  '対象建設業　VARCHAR(70)
            db.AddInsert("JikoShihon", DataKeieiKiboJoukyouData.JikoShihon)  '自己資本額　INT64
            db.AddInsert("ShinsaTaisyou", DataKeieiKiboJoukyouData.ShinsaTaisyou)  '審査対象　INTEGER
            db.AddInsert("KijunJikoShihon", DataKeieiKiboJoukyouData.KijunJikoShihon)  '基準自己資本　INT64
            db.AddInsert("ZenKijunJikoShihon", DataKeieiKiboJoukyouData.ZenKijunJikoShihon)  '前基準自己資本　INT64
            db.AddInsert("Rieki", DataKeieiKiboJoukyouData.Rieki)  '利益　INT64
            db.AddInsert("KijunRieki", DataKeieiKiboJoukyouData.KijunRieki)  '基準利益　INT64
            db.AddInsert("ZenKijunRieki", DataKeieiKiboJoukyouData.ZenKijunRieki)  '前基準利益　INT64
            db.AddInsert("KijunGenkasyoukyaku", DataKeieiKiboJoukyouData.KijunGenkasyoukyaku)  '基準現漢所経　INT64
            db.AddInsert("ZenKijunGenkasyoukyaku", DataKeieiKiboJoukyouData.ZenKijunGenkasyoukyaku)  '前基準現漢所経　INT64
            db.AddInsert("GijutuSyokuin", DataKeieiKiboJoukyouData.GijutuSyokuin)  '技術職員　INTEGER
            db.AddInsert("BunsekiKikan", DataKeieiKiboJoukyouData.BunsekiKikan)  '分析期間　INTEGER
            db.AddInsert("Bikou", DataKeieiKiboJoukyouData.Bikou)  '備考　VARCHAR(50)
            ' As in GetSqlUpdate, the insert writes Now as KoushinDate and ignores the structure's
            ' value.
            db.AddInsert("KoushinDate", Now)  '更新日付　DATE
            db.AddInsert("YFlag", DataKeieiKiboJoukyouData.YFlag)  'Ｙフラグ　INTEGER
            db.AddInsert("PFlag", DataKeieiKiboJoukyouData.PFlag)  'Ｐフラグ　INTEGER
            db.AddInsert("HoujinBangou", DataKeieiKiboJoukyouData.HoujinBangou)  '法人番号　VARCHAR(13)

            ' The result is the string db.InsertFromValue returns; the caller decides when and how
            ' to run it.
            GetSqlInsert = db.InsertFromValue()

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' デリート文作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Function GetSqlDelete(ByVal ShinsaCode As Integer) As String
        ' Returns "" if building fails; the structure is not read at all, so only the ShinsaCode
        ' argument decides which row the string targets.
        GetSqlDelete = ""

        Try

            ' No columns are added here, only the table and the key condition, so the result
            ' depends on nothing else set earlier on this object.
            db.Clear()
            db.AddFrom(TableName)

            'キー
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            ' Like the other GetSql methods, this only returns text from db.DeleteFromWhere and
            ' leaves running it to the caller.
            GetSqlDelete = db.DeleteFromWhere()

        Catch ex As Exception

        End Try

    End Function

    'ユーザー定義関数群、項目の編集

    Public Function Get端数処理方法(ByVal HasuuSHoriHouhou As Integer) As String
        ' Returns "" when GetCodeToName throws; otherwise it returns exactly what GetCodeToName
        ' gives for the code passed in.
        Get端数処理方法 = ""
        ' A new HkdHasuuSHoriData is created on every call, so each lookup constructs its own
        ' instance rather than reusing one.
        Dim hd As New HkdHasuuSHoriData
        Try
            ' The code is passed through unchanged; this method adds no range check of its own.
            Get端数処理方法 = hd.GetCodeToName(HasuuSHoriHouhou)
        Catch ex As Exception
        Finally
            ' The reference is dropped in Finally so this step runs whether the lookup succeeded
            ' or threw.
            hd = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shortens KyokaBangou only when DaijinChijiCode is 1, keeping 5 characters when ShichouCode
    ''' is 7 and 4 otherwise; for any other DaijinChijiCode the string comes back as given.
    ''' </summary>
    Public Function Get許可番号(ByVal DaijinChijiCode As Integer, ByVal ShichouCode As Integer, ByVal KyokaBangou As String) As String
        ' The input string is the result by default, so every path that skips the branches below,
        ' including DaijinChijiCode values other than 1, returns KyokaBangou untouched.
        Get許可番号 = KyokaBangou
        Try
            ' Only DaijinChijiCode = 1 leads to trimming; for example DaijinChijiCode 2 with
            ' "12345" returns "12345".
            If DaijinChijiCode = 1 Then
                ' ShichouCode matters only inside the DaijinChijiCode = 1 branch; for any other
                ' DaijinChijiCode it is ignored.
                If ShichouCode = 7 Then
                    ' Left keeps at most 5 characters: "123456" becomes "12345", while a shorter
                    ' string such as "123" is returned whole, since Left does not pad.
                    Get許可番号 = Left(KyokaBangou, 5)
                Else
                    ' With DaijinChijiCode 1 and ShichouCode 3, "12345" becomes "1234"; a string
                    ' of 4 or fewer characters comes back as it is.
                    Get許可番号 = Left(KyokaBangou, 4)
                End If
            End If
        Catch ex As Exception

        End Try
    End Function

End Class
