''' <summary>
''' 審査データ一括取得
''' </summary>
''' <remarks></remarks>
Public Class DbTableShinsa10
    Inherits ShinsaDataCls
    Public ShinsaFormUser As Boolean = False    '申請
    ''' <summary>
    ''' Selects which financial statement tables are read. It starts as 法人, so the corporate branch
    ''' runs unless a caller changes it first. GetData法人財務 acts only on 法人 and GetData個人財務 only on
    ''' 個人. GetDataZenSonekiKeisanSyo treats every value other than 法人 as the individual case.
    ''' </summary>
    Public HoujinKojin As enum法人個人連結 = enum法人個人連結.法人
    ''' <summary>
    ''' Aggregate that every GetData… method fills, one member per table. Because it is a Structure
    ''' held in a field, the assignments below change its members in place. Members not yet fetched
    ''' keep their default values, which for the array members means Nothing.
    ''' </summary>
    Public DataShinsa10 As TableShinsaData
    ''' <summary>
    ''' 審査用　審査登録の呼び出し
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataShinsaTouroku(ByVal ShinsaCode As Integer)

        ' Every single-table reader here follows the same steps. Create the table object, load the
        ' rows for ShinsaCode, then copy the loaded result into one member of DataShinsa10.
        Dim Db As New DbTableShinsaTouroku
        Try
            Db.GetData(ShinsaCode)
            ' The 審査登録 result lands in ShinsaTouroku. GetDataZenShinsaTouroku reads through the
            ' same table class but stores into ZenShinsaTouroku instead, so the two never
            ' overwrite each other.
            DataShinsa10.ShinsaTouroku = Db.DataShinsaTourokuData
        Catch ex As Exception
            ' A failed read is passed to the caller without being handled here. GetData catches it
            ' and reports it through ErrMsg.
            Throw ex
        Finally
            ' Runs whether or not the read succeeded, so the local reference to the table object
            ' is dropped on both paths.
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 申請設定の呼び出し
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataShinseiSettei(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableShinseiSettei
        Try
            Db.GetData(ShinsaCode)
            ' Only the ShinseiSettei member changes; other members of DataShinsa10 keep whatever
            ' they already held.
            DataShinsa10.ShinseiSettei = Db.DataShinseiSetteiData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 帳票印字情報テーブルのデータを取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataFormPrintInfo(ByVal ShinsaCode As Integer)

        ' GetData calls this first, so 帳票印字情報 is present even if a later read in that sequence
        ' fails.
        Dim Db As New DbTableFormPrintInfo
        Try
            Db.GetData(ShinsaCode)
            DataShinsa10.FormPrintInfo = Db.DataFormPrintInfoData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 技術者データの取得（リスト形式）
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <param name="OrderKey"></param>
    ''' <remarks></remarks>
    Public Sub GetDataGijutusyaData(ByVal ShinsaCode As Integer, Optional ByVal OrderKey As String = "")

        Dim Db As New DbTableGijutusya
        Try
            ' OrderKey is passed straight to the table's list query. GetData relies on the default
            ' empty string.
            Db.GetDataList(ShinsaCode, OrderKey)
            DataShinsa10.GijutusyaList = Db.DataGijutusyaList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 技術者データ（軽量版）の取得（リスト形式）
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataGijutusyaLiteData(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableGijutusyaLite
        Try
            Db.GetDataList(ShinsaCode)
            ' The lite list goes into Gijutusya_LiteList, separate from GijutusyaList. GetData
            ' fills both, so the full and the lite technician rows are available side by side.
            DataShinsa10.Gijutusya_LiteList = Db.DataGijutusyaLiteList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 委任状データの取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataIninjouData(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableIninjou
        Try
            Db.GetData(ShinsaCode)
            ' A single 委任状 record is stored; this table is read with GetData, not as a list.
            DataShinsa10.Ininjou = Db.DataIninjouData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 完成工事高
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKanseiKoujidaka(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKanseiKoujidaka
        Try
            ' The second argument 0 selects the 完成工事高 rows stored in KanseiKoujidakaList.
            ' GetDataMotoukeKanseiKoujidaka uses the same table class with 1 for the 元請 rows.
            Db.GetDataList(ShinsaCode, 0)
            DataShinsa10.KanseiKoujidakaList = Db.DataKanseiKoujidakaDataList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 元請　完成工事高
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataMotoukeKanseiKoujidaka(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKanseiKoujidaka
        Try
            ' Same table class and result property as GetDataKanseiKoujidaka, with 1 instead of 0.
            ' The rows go to MotoukeKanseiKoujidakaList, so both lists can be held at once.
            Db.GetDataList(ShinsaCode, 1)
            DataShinsa10.MotoukeKanseiKoujidakaList = Db.DataKanseiKoujidakaDataList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 完成工事原価
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKanseiKoujiGenka(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKanseiKoujiGenka
        Try
            Db.GetData(ShinsaCode)
            ' GetDataZenKanseiKoujiGenka reads through this same table class into
            ' ZenKanseiKoujiGenka. Which period is loaded depends only on the ShinsaCode each one
            ' is given.
            DataShinsa10.KanseiKoujiGenka = Db.DataKanseiKoujiGenkaData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 経営規模総括表（経営状況分析結果）
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKeieiKiboIchiran(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKeieiKiboIchiran
        Try
            ' Loaded as a list, so KeieiKiboIchiranList is an array that stays Nothing until this
            ' method runs.
            Db.GetDataList(ShinsaCode)
            DataShinsa10.KeieiKiboIchiranList = Db.DataKeieiKiboIchiranDataList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 経営規模総括表（経営状況）
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKeieiKiboJoukyou(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKeieiKiboJoukyou
        Try
            ' Fills the single-record KeieiKiboJoukyou member. The list form of the same summary
            ' comes from GetDataKeieiKiboJoukyouLite.
            Db.GetData(ShinsaCode)
            DataShinsa10.KeieiKiboJoukyou = Db.DataKeieiKiboJoukyouData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 経営規模総括表（経営状況　軽量版）
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKeieiKiboJoukyouLite(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKeieiKiboJoukyouLite
        Try
            Db.GetDataList(ShinsaCode)
            ' The lite rows come back as a list and go to KeieiKiboJoukyou_LiteList. GetData reads
            ' both this and the single record.
            DataShinsa10.KeieiKiboJoukyou_LiteList = Db.DataKeieiKiboJoukyouDataLiteList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 建設業売上原価（軽量版）取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKengyouUriageGenkaData(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKengyouUriageGenka
        Try
            Db.GetData(ShinsaCode)
            ' The current-period 建設業売上原価 record. GetDataZenKengyouUriageGenkaData fills
            ' ZenKengyouUriageGenka with the same table class.
            DataShinsa10.KengyouUriageGenka = Db.DataKengyouUriageGenkaData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' その他の審査項目
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataSonotaShinsaKoumoku(ByVal ShinsaCode As Integer)

        ' GetData does not call this method. Within GetData, SonotaShinsa is filled only by the 法人
        ' branch of GetData法人財務, so it stays unfilled there when HoujinKojin is not 法人.
        Dim Db As New DbTableSonotaShinsa
        Try
            Db.GetData(ShinsaCode)
            DataShinsa10.SonotaShinsa = Db.DataSonotaShinsaData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 法人財務諸表を取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetData法人財務(ByVal ShinsaCode As Integer)
        ' Any other value skips the whole block. SonekiKeisanSyo, SonotaShinsa and both 貸借対照表
        ' members then keep their previous contents.
        If HoujinKojin = enum法人個人連結.法人 Then
            Dim Db As New DbTableSonekiKeisanSyo
            Try
                ' The four reads run in order, each in its own Try. An exception in one leaves the
                ' later members of DataShinsa10 unread for this call.
                Db.GetData(ShinsaCode)
                DataShinsa10.SonekiKeisanSyo = Db.DataSonekiKeisanSyoData
            Catch ex As Exception
                Throw ex
            Finally
                Db = Nothing
            End Try
            '-------------------------------------------------------------
            'その他審査項目
            '-------------------------------------------------------------
            Dim DbS As New DbTableSonotaShinsa
            Try
                ' Writes the same SonotaShinsa member as GetDataSonotaShinsaKoumoku, so calling
                ' both just reloads it.
                DbS.GetData(ShinsaCode)
                DataShinsa10.SonotaShinsa = DbS.DataSonotaShinsaData
            Catch ex As Exception
                Throw ex
            Finally
                DbS = Nothing
            End Try
            '-------------------------------------------------------------
            '貸借対照表（負債・純資産）
            '-------------------------------------------------------------
            Dim DbT As New DbTableTaisyakuHusaiJunshisan
            Try
                ' 負債・純資産 side of the corporate balance sheet; the 資産 side follows in
                ' TaisyakuShisan.
                DbT.GetData(ShinsaCode)
                DataShinsa10.TaisyakuHusaiJunshisan = DbT.DataTaisyakuHusaiJunshisanData
            Catch ex As Exception
                Throw ex
            Finally
                DbT = Nothing
            End Try
            '-------------------------------------------------------------
            '貸借対照表（資産）
            '-------------------------------------------------------------
            Dim DbG As New DbTableTaisyakuShisan
            Try
                DbG.GetData(ShinsaCode)
                DataShinsa10.TaisyakuShisan = DbG.DataTaisyakuShisanData
            Catch ex As Exception
                Throw ex
            Finally
                DbG = Nothing
            End Try

        End If
    End Sub

    ''' <summary>
    ''' 個人財務諸表を取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetData個人財務(ByVal ShinsaCode As Integer)
        ' Runs only when HoujinKojin is exactly 個人, unlike GetDataZenSonekiKeisanSyo, which takes
        ' its individual branch for any value other than 法人.
        If HoujinKojin = enum法人個人連結.個人 Then
            Dim Db As New DbTableKojinSonekiKeisanSyo
            Try
                ' The individual statements go into the Kojin… members, so the corporate members
                ' are left as they were. GetData calls both financial methods and lets this flag
                ' pick which one does any work.
                Db.GetData(ShinsaCode)
                DataShinsa10.KojinSonekiKeisanSyo = Db.DataKojinSonekiKeisanSyoData
            Catch ex As Exception
                Throw ex
            Finally
                Db = Nothing
            End Try

            Dim DbT As New DbTableKojinTaisyakuHusaiJunshisan
            Try
                ' Individual 貸借対照表, 負債・純資産 side.
                DbT.GetData(ShinsaCode)
                DataShinsa10.KojinTaisyakuHusaiJunshisan = DbT.DataKojinTaisyakuHusaiJunshisanData
            Catch ex As Exception
                Throw ex
            Finally
                DbT = Nothing
            End Try

            Dim DbB As New DbTableKojinTaisyakuShisan

            Try
                ' Individual 貸借対照表, 資産 side; last of the three individual reads.
                DbB.GetData(ShinsaCode)
                DataShinsa10.KojinTaisyakuShisan = DbB.DataKojinTaisyakuShisanData
            Catch ex As Exception
                Throw ex
            Finally
                DbB = Nothing
            End Try

        End If

    End Sub
    ''' <summary>
    ''' 工事施工情報の取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKojiseko(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKojiseko
        Try
            Db.GetData(ShinsaCode)
            ' Header record of 工事施工の状況; its detail rows come from GetDataKojisekoMeisai.
            DataShinsa10.Kojiseko = Db.DataKojisekoData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 工事施工情報明細の取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKojisekoMeisai(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKojisekoMeisai
        Try
            Db.GetDataList(ShinsaCode)
            ' Detail rows go into KojisekoMeisaiList; GetData calls this directly after
            ' GetDataKojiseko.
            DataShinsa10.KojisekoMeisaiList = Db.DataKojisekoMeisaiDataList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 株主資本変更計画書
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetData株主資本変更計画書(ByVal ShinsaCode As Integer)

        Dim DbC As New DbTableShihonHendouKanjou
        Try
            ' Three related tables are read in sequence. This first one is a single record, and
            ' the next two are lists into ShihonHendouTateList and ShihonHendouList.
            DbC.GetData(ShinsaCode)
            DataShinsa10.ShihonHendouKanjou = DbC.DataShihonHendouKanjouData
        Catch ex As Exception
            Throw ex
        Finally
            DbC = Nothing
        End Try
        '株主資本変更縦
        Dim DbKT As New DbTableShihonHendouTate
        Try
            ' The 縦 list is stored apart from the list read next, even though both belong to
            ' 株主資本変更計画書.
            DbKT.GetDataList(ShinsaCode)
            DataShinsa10.ShihonHendouTateList = DbKT.DataShihonHendouTateDataList
        Catch ex As Exception
            Throw ex
        Finally
            DbKT = Nothing
        End Try
        Dim Db As New DbTableShihonHendou
        Try
            ' Last of the three reads; it is skipped if either earlier read threw.
            Db.GetDataList(ShinsaCode)
            DataShinsa10.ShihonHendouList = Db.DataShihonHendouDataList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 注記表１/注記表２/注記表　取引金額
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetData注記表(ByVal ShinsaCode As Integer)


        Dim Db1 As New DbTableTyukihyo1
        Try
            ' 注記表1, 注記表2 and the 取引金額 list are read in this order. A failure stops the rest,
            ' because each Catch rethrows.
            Db1.GetData(ShinsaCode)
            DataShinsa10.Tyukihyo1 = Db1.DataTyukihyo1Data
        Catch ex As Exception
            Throw ex
        Finally
            Db1 = Nothing
        End Try
        Dim Db2 As New DbTableTyukihyo2
        Try
            Db2.GetData(ShinsaCode)
            DataShinsa10.Tyukihyo2 = Db2.DataTyukihyo2Data
        Catch ex As Exception
            Throw ex
        Finally
            Db2 = Nothing
        End Try
        Dim DbL As New DbTableTyukiTorihiki
        Try
            ' Only the 取引金額 table is loaded as a list, so TyukiTorihikiList is the array member
            ' among the three.
            DbL.GetDataList(ShinsaCode)
            DataShinsa10.TyukiTorihikiList = DbL.DataTyukiTorihikiDataList
        Catch ex As Exception
            Throw ex
        Finally
            DbL = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 変更・異動に関するお届　データ取得（リスト形式）
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataHenkotodokeData(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableHenkotodoke
        Try
            Db.GetDataList(ShinsaCode)
            ' Rows of 変更・異動に関するお届 go into HenkotodokeList.
            DataShinsa10.HenkotodokeList = Db.DataHenkotodokeList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 工事経歴データの取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKoujiKeireki(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKoujiKeireki
        Try
            ' False is passed, the opposite of the True that GetDataKoujiKeirekiNon uses for all
            ' works. This is the variant GetData calls.
            Db.GetDataList(ShinsaCode, False)
            DataShinsa10.KoujiKeirekiList = Db.DataKoujiKeirekiDataList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary> 
    ''' 工事経歴（全工事）データの取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKoujiKeirekiNon(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKoujiKeireki
        Try
            ' すべての工事を取得する為、Trueを設定
            Db.GetDataList(ShinsaCode, True)
            ' Writes the same KoujiKeirekiList as GetDataKoujiKeireki, so whichever of the two
            ' runs last decides which set of works the list holds.
            DataShinsa10.KoujiKeirekiList = Db.DataKoujiKeirekiDataList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 工事経歴　合計データの取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKoujiKeirekiGoukei(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKoujiKeirekiGoukei
        Try
            ' Totals for 工事経歴 go into their own list; KoujiKeirekiList is untouched.
            Db.GetDataList(ShinsaCode)
            DataShinsa10.KoujiKeirekiGoukeiList = Db.DataKoujiKeirekiGoukeiDataList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 工事経歴　その他データの取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataKoujiKeirekiSonota(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKoujiKeirekiSonota
        Try
            ' The その他 rows for 工事経歴 go into KoujiKeirekiSonotaList.
            Db.GetDataList(ShinsaCode)
            DataShinsa10.KoujiKeirekiSonotaList = Db.DataKoujiKeirekiSonotaDataList
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 適性審査データの取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetDataTekisei(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableTekisei
        Try
            Db.GetData(ShinsaCode)
            ' 適性審査 is a single record read with GetData.
            DataShinsa10.Tekisei = Db.DataTekiseiData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary> 
    ''' データ変換後に必要な前期データ取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Sub GetData換算後の財務諸表用前期データ(ByVal ShinsaCode As Integer)
        '前期データ取得
        GetDataZenShinsaTouroku(ShinsaCode)
        '前期個人法人
        GetDataZenSonekiKeisanSyo(ShinsaCode)
        '前期完成工事原価
        GetDataZenKanseiKoujiGenka(ShinsaCode)
        '前期売上原価
        GetDataZenKengyouUriageGenkaData(ShinsaCode)
    End Sub
    ''' <summary>
    ''' 前期審査登録
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Private Sub GetDataZenShinsaTouroku(ByVal ShinsaCode As Integer)

        ' Uses the same table class as GetDataShinsaTouroku. It stores into ZenShinsaTouroku, so
        ' the code passed in decides which period's registration is read.
        Dim Db As New DbTableShinsaTouroku
        Try
            Db.GetData(ShinsaCode)
            DataShinsa10.ZenShinsaTouroku = Db.DataShinsaTourokuData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 前期損益計算書（法人用／個人用）
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Private Sub GetDataZenSonekiKeisanSyo(ByVal ShinsaCode As Integer)
        ' Unlike GetData法人財務 and GetData個人財務, this is a two-way choice: 法人 reads the corporate
        ' table and every other value reads the individual one.
        If HoujinKojin = enum法人個人連結.法人 Then
            Dim Db As New DbTableSonekiKeisanSyo
            Try
                Db.GetData(ShinsaCode)
                ' Only the 損益計算書 is read for the prior period. No prior-period 貸借対照表 member exists
                ' in TableShinsaData.
                DataShinsa10.ZenSonekiKeisanSyo = Db.DataSonekiKeisanSyoData
            Catch ex As Exception
                Throw ex
            Finally
                Db = Nothing
            End Try
        Else

            Dim Db As New DbTableKojinSonekiKeisanSyo
            Try
                Db.GetData(ShinsaCode)
                ' Prior-period individual 損益計算書 goes into ZenKojinSonekiKeisanSyo;
                ' ZenSonekiKeisanSyo is left as it was.
                DataShinsa10.ZenKojinSonekiKeisanSyo = Db.DataKojinSonekiKeisanSyoData
            Catch ex As Exception
                Throw ex
            Finally
                Db = Nothing
            End Try
        End If

    End Sub

    ''' <summary>
    ''' 前期完成工事原価
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Private Sub GetDataZenKanseiKoujiGenka(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKanseiKoujiGenka
        Try
            Db.GetData(ShinsaCode)
            ' Same table and result property as GetDataKanseiKoujiGenka, but the record goes into
            ' ZenKanseiKoujiGenka.
            DataShinsa10.ZenKanseiKoujiGenka = Db.DataKanseiKoujiGenkaData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 前期売上原価
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Private Sub GetDataZenKengyouUriageGenkaData(ByVal ShinsaCode As Integer)

        Dim Db As New DbTableKengyouUriageGenka
        Try
            Db.GetData(ShinsaCode)
            ' Last of the four prior-period reads started by GetData換算後の財務諸表用前期データ; GetData itself
            ' does not run any of them.
            DataShinsa10.ZenKengyouUriageGenka = Db.DataKengyouUriageGenkaData
        Catch ex As Exception
            Throw ex
        Finally
            Db = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 指定した審査コードのデータをテーブルから取得
    ''' </summary>
    ''' <param name="ShinsaCode"></param>
    ''' <remarks></remarks>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        ' Stays False unless every reader in the sequence below finishes without throwing.
        Dim RetBln As Boolean = False
        Try
            '帳票印字情報の取得
            GetDataFormPrintInfo(ShinsaCode)
            '技術者データの取得
            GetDataGijutusyaData(ShinsaCode)
            ' Both technician lists are read, full first and lite second, into separate members.
            GetDataGijutusyaLiteData(ShinsaCode)
            '変更・異動に関するお届データの取得
            GetDataHenkotodokeData(ShinsaCode)
            '委任状データの取得
            GetDataIninjouData(ShinsaCode)

            '完成工事高データの取得
            GetDataKanseiKoujidaka(ShinsaCode)

            ' Runs right after the general 完成工事高 read. The two calls differ only in the 0 or 1
            ' flag and target member.
            GetDataMotoukeKanseiKoujidaka(ShinsaCode)

            '完成工事原価データの取得
            GetDataKanseiKoujiGenka(ShinsaCode)
            '経営規模総括表（経営状況分析）データの取得
            GetDataKeieiKiboIchiran(ShinsaCode)
            '経営規模総括表（経営状況）データの取得
            GetDataKeieiKiboJoukyou(ShinsaCode)
            ' Single-record and lite-list forms of 経営状況 are both loaded.
            GetDataKeieiKiboJoukyouLite(ShinsaCode)
            '建設業売上原価データ（軽量版）
            GetDataKengyouUriageGenkaData(ShinsaCode)
            '法人財務処理
            GetData法人財務(ShinsaCode)
            '個人用財務処理
            GetData個人財務(ShinsaCode)
            '工事施工の状況データの取得
            GetDataKojiseko(ShinsaCode)
            ' Header and detail of 工事施工の状況 are read back to back.
            GetDataKojisekoMeisai(ShinsaCode)
            '工事経歴データの取得（事業所選択なし）
            GetDataKoujiKeireki(ShinsaCode)
            '工事経歴　合計データの取得（事業所選択なし）
            GetDataKoujiKeirekiGoukei(ShinsaCode)
            '工事経歴　その他データの取得（事業所選択なし）
            GetDataKoujiKeirekiSonota(ShinsaCode)

            ' Three capital-change tables are read inside this one call.
            GetData株主資本変更計画書(ShinsaCode)

            '審査登録データの取得
            GetDataShinsaTouroku(ShinsaCode)
            '申請設定データの取得
            GetDataShinseiSettei(ShinsaCode)
            '適性審査データの取得
            GetDataTekisei(ShinsaCode)
            ' Last read in the sequence; reaching the next line means every call above returned
            ' normally.
            GetData注記表(ShinsaCode)
            ' Set only after every reader has returned, so True means the whole set was loaded for
            ' this ShinsaCode.
            RetBln = True
        Catch ex As Exception
            ' The exception is not rethrown. Callers must check the False return and read ErrMsg
            ' for the message.
            ErrMsg = ex.Message
        End Try

        ' Failure shows only through this Boolean; DataShinsa10 may still hold the members read
        ' before the failure.
        Return RetBln
    End Function
    ''' <summary>
    ''' 審査データ
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure TableShinsaData
        ''' <summary>審査登録</summary>
        Dim ShinsaTouroku As DbTableShinsaTouroku.TableShinsaTourokuData
        ''' <summary>帳票印字情報</summary>
        Dim FormPrintInfo As DbTableFormPrintInfo.TableFormPrintInfoData
        ''' <summary>技術者情報</summary>
        Dim GijutusyaList() As DbTableGijutusya.TableGijutusyaData
        ''' <summary>技術者情報（軽量版）</summary>
        Dim Gijutusya_LiteList() As DbTableGijutusyaLite.TableGijutusyaLiteData
        ''' <summary>変更・異動に関するお届</summary>
        Dim HenkotodokeList() As DbTableHenkotodoke.TableHenkotodokeData
        ''' <summary>委任状</summary>
        Dim Ininjou As DbTableIninjou.TableIninjouData
        ''' <summary>完成工事高</summary>
        Dim KanseiKoujidakaList() As DbTableKanseiKoujidaka.TableKanseiKoujidakaData
        ''' <summary>元請　完成工事高</summary>
        Dim MotoukeKanseiKoujidakaList() As DbTableKanseiKoujidaka.TableKanseiKoujidakaData
        ''' <summary>完成工事原価</summary>
        Dim KanseiKoujiGenka As DbTableKanseiKoujiGenka.TableKanseiKoujiGenkaData
        ''' <summary>経営規模総括表（経営状況分析結果）</summary>
        Dim KeieiKiboIchiranList() As DbTableKeieiKiboIchiran.TableKeieiKiboIchiranData
        ''' <summary>経営規模総括表（経営状況）</summary>
        Dim KeieiKiboJoukyou As DbTableKeieiKiboJoukyou.TableKeieiKiboJoukyou
        ''' <summary>
        ''' List form of 経営状況, filled by GetDataKeieiKiboJoukyouLite; it stays Nothing until that
        ''' method runs.
        ''' </summary>
        Dim KeieiKiboJoukyou_LiteList() As DbTableKeieiKiboJoukyouLite.TableKeieiKiboJoukyouLite
        ''' <summary>建設業売上原価データ（軽量版）</summary>
        Dim KengyouUriageGenka As DbTableKengyouUriageGenka.TableKengyouUriageGenkaData
        ''' <summary>損益計算書（個人用）</summary>
        Dim KojinSonekiKeisanSyo As DbTableKojinSonekiKeisanSyo.TableKojinSonekiKeisanSyoData
        ''' <summary>個人用貸借対照表（負債・純資産）</summary>
        Dim KojinTaisyakuHusaiJunshisan As DbTableKojinTaisyakuHusaiJunshisan.TableKojinTaisyakuHusaiJunshisanData
        ''' <summary>個人用貸借対照表（資産）</summary>
        Dim KojinTaisyakuShisan As DbTableKojinTaisyakuShisan.TableKojinTaisyakuShisanData
        ''' <summary>工事施工の状況</summary>
        Dim Kojiseko As DbTableKojiseko.TableKojisekoData
        ''' <summary>工事施工の状況明細</summary>
        Dim KojisekoMeisaiList() As DbTableKojisekoMeisai.TableKojisekoMeisaiData
        ''' <summary>工事経歴</summary>
        Dim KoujiKeirekiList() As DbTableKoujiKeireki.TableKoujiKeirekiData
        ''' <summary>工事経歴　合計</summary>
        Dim KoujiKeirekiGoukeiList() As DbTableKoujiKeirekiGoukei.TableKoujiKeirekiGoukeiData
        ''' <summary>工事経歴　その他</summary>
        Dim KoujiKeirekiSonotaList() As DbTableKoujiKeirekiSonota.TableKoujiKeirekiSonotaData
        '株主資本変更計画書
        Dim ShihonHendouKanjou As DbTableShihonHendouKanjou.TableShihonHendouKanjouData
        ''' <summary>
        ''' 株主資本変更 縦 rows, filled by GetData株主資本変更計画書 alongside ShihonHendouKanjou and
        ''' ShihonHendouList.
        ''' </summary>
        Dim ShihonHendouTateList() As DbTableShihonHendouTate.TableShihonHendouTateData
        '株主資本変更計画書
        Dim ShihonHendouList() As DbTableShihonHendou.TableShihonHendouData
        ''' <summary>申請設定</summary>
        Dim ShinseiSettei As DbTableShinseiSettei.TableShinseiSetteiData
        ''' <summary>損益計算書（法人用）</summary>
        Dim SonekiKeisanSyo As DbTableSonekiKeisanSyo.TableSonekiKeisanSyoData
        ''' <summary>その他の審査項目</summary>
        Dim SonotaShinsa As DbTableSonotaShinsa.TableSonotaShinsaData
        ''' <summary>貸借対照表（法人用　負債・純資産）</summary>
        Dim TaisyakuHusaiJunshisan As DbTableTaisyakuHusaiJunshisan.TableTaisyakuHusaiJunshisanData
        ''' <summary>貸借対照表（法人用　資産）</summary>
        Dim TaisyakuShisan As DbTableTaisyakuShisan.TableTaisyakuShisanData
        ''' <summary>適性審査</summary>
        Dim Tekisei As DbTableTekisei.TableTekiseiData
        ''' <summary>注記表1</summary>
        Dim Tyukihyo1 As DbTableTyukihyo1.TableTyukihyo1Data
        ''' <summary> 注記表2</summary>
        Dim Tyukihyo2 As DbTableTyukihyo2.TableTyukihyo2Data
        ''' <summary>注記表　取引金額</summary>
        Dim TyukiTorihikiList() As DbTableTyukiTorihiki.TableTyukiTorihikiData
        '----------------------------------------------------------------------
        '前期データ
        '----------------------------------------------------------------------
        '審査登録
        Dim ZenShinsaTouroku As DbTableShinsaTouroku.TableShinsaTourokuData

        '損益計算書（法人用）
        Dim ZenSonekiKeisanSyo As DbTableSonekiKeisanSyo.TableSonekiKeisanSyoData
        '損益計算書（個人用）
        Dim ZenKojinSonekiKeisanSyo As DbTableKojinSonekiKeisanSyo.TableKojinSonekiKeisanSyoData
        '完成工事原価
        Dim ZenKanseiKoujiGenka As DbTableKanseiKoujiGenka.TableKanseiKoujiGenkaData
        '建設業売上原価データ（軽量版）
        Dim ZenKengyouUriageGenka As DbTableKengyouUriageGenka.TableKengyouUriageGenkaData
    End Structure

End Class
