''' <summary>
''' Cross-checks the financial statement data stored for one ShinsaCode. It loads the balance sheet,
''' income statement, cost reports, application, equity-change and notes tables, and copies their
''' stored totals into strctTaisyakuData, strctSonekiData and strctSumData. It then recomputes the
''' same totals from the detail lines into strctCalicData and compares each stored value with its
''' recomputed one. CheckSum runs these steps in a fixed order, because each step reads what the
''' previous one filled. Every comparison appends one Judge row to ListJudge, and any mismatch sets
''' ErrorFlag. The list goes to a CiicExcelOutCheckForm for display, and CheckSum returns ErrorFlag.
''' </summary>
Public Class CiicExcelOutCheck

    ' Excel出力用構造体
    Protected strctTaisyakuData As TaisyakuData
    ''' <summary>
    ''' Stored income statement figures, filled by GetSumData and read by CheckSonekiData,
    ''' CheckGenkaData and CheckSonotaZaimuData; nothing here is recalculated.
    ''' </summary>
    Protected strctSonekiData As SonekiData
    ''' <summary>
    ''' Amounts and names taken from the cost reports, the application, the equity-change statement
    ''' and the notes. Its string fields are Nothing until GetSumData assigns them, so name checks
    ''' that read them depend on GetSumData having run.
    ''' </summary>
    Protected strctSumData As SumData
    ''' <summary>
    ''' Totals rebuilt from the detail lines by GetCalicData. Each total has a matching Cnt, the
    ''' number of nonzero lines behind it, which JudgeData uses as the allowed difference.
    ''' </summary>
    Protected strctCalicData As CalicData
    ''' <summary>
    ''' Scratch row reused by every Judge* method. Judge is a Structure, so ListJudge.Add stores a
    ''' copy, and overwriting these fields for the next check leaves earlier rows in the list
    ''' unchanged.
    ''' </summary>
    Protected strctJudge As Judge

    ' フォームを使用するか否か
    Private useForm As Boolean = False
    ' フォーム変数
    Private Form As New CiicExcelOutCheckForm

    ' リスト
    Protected ListJudge As List(Of Judge)

    ''' <summary>
    ''' Set by CheckSum before anything is loaded. GetSumData, the equity-change total helpers and
    ''' DispError read this field instead of taking a parameter, so they depend on CheckSum having
    ''' assigned it first.
    ''' </summary>
    Private ShinsaCode As Integer

    ' テーブルの宣言
    Private tl1 As New DbTableTaisyakuShisan
    ''' <summary>
    ''' Each table object below is created together with the instance and reused on every run. The
    ''' shown code always calls GetData first and then reads that object's Data... member.
    ''' </summary>
    Private tl2 As New DbTableTaisyakuHusaiJunshisan
    Private sel As New DbTableSonekiKeisanSyo
    Private kouji As New DbTableKanseiKoujiGenka
    Private kengyou As New DbTableKengyouUriageGenka
    Private kj As New DbTableKeieiKiboJoukyou
    Private th1 As New DbTableTyukihyo1
    Private th2 As New DbTableTyukihyo2
    Private th3 As New DbTableTyukiTorihiki
    ''' <summary>
    ''' Loaded in GetDBData, but only its two name fields are read, in GetSumData; the row-by-row
    ''' lookups go through hendou2 and hendou3.
    ''' </summary>
    Private hendou1 As New DbTableShihonHendouKanjou
    ''' <summary>
    ''' Queried by row number in GetSumData, once for C_Shitei1 and once for C_Shitei2; only NewName
    ''' is read from it.
    ''' </summary>
    Private hendou2 As New DbTableShihonHendouTate
    ''' <summary>
    ''' Queried one row at a time by the equity-change total helpers, with DataShihonHendouData read
    ''' right after each successful GetData.
    ''' </summary>
    Private hendou3 As New DbTableShihonHendou

    ' 株主資本等変動計算書の行番号
    Private Const C_ZenZandaka As Short = 4         ' 前期末残高
    ''' <summary>
    ''' Row that GetJunbikinCalicData and GetTumitatekinCalicData skip when they sum the reserve and
    ''' fund columns.
    ''' </summary>
    Private Const C_Hendou As Short = 5             ' 資本金の変動(新株・減資等)
    ''' <summary>
    ''' Rows 10 and 11 carry the two user-named items. GetSumData reads their names through hendou2,
    ''' and GetTate1kinCalicData and GetTate2kinCalicData total their amounts through hendou3.
    ''' </summary>
    Private Const C_Shitei1 As Short = 10           ' 株主資本等変動計算書に記載する項目の指定1
    Private Const C_Shitei2 As Short = 11           ' 株主資本等変動計算書に記載する項目の指定2
    Private Const C_HokaHendou As Short = 12        ' 資本金の変動以外に資本剰余金の内訳に影響を及ぼす変動
    ''' <summary>
    ''' Inclusive upper bound of the row loops, so rows 4 through 14 are visited: 11 rows, or 10
    ''' once row 5 is skipped.
    ''' </summary>
    Private Const C_TouZandaka As Short = 14        ' 当期末残高

    ''' <summary>
    ''' エラーフラグ
    ''' </summary>
    Protected ErrorFlag As Boolean

    'データのエラーのチェック項目は、
    '　１．正常なデータベース部分に異常なデータが現れていないか･･･　　例　絶対に0になる個所がNullになっていないか　
    '　２．人間がデータベースに異常なデータを入力してしまってないか･･･例　貸借対照表の合計が合計違い　
    'の二つがある。

    ''' <summary>
    ''' フォームがロードされているかの有無を返す
    ''' </summary>
    ''' <returns>True：ロード済　False：未ロード</returns>
    ''' <remarks></remarks>
    Protected Function FormOpenMode() As Boolean
        ' Reports the form's own loaded state. The Form field is assigned with New both at
        ' construction and in DispError, so this returns whether that form is loaded, not whether
        ' an object exists.
        Return Form.FormOpenMode
    End Function

    ''' <summary>
    ''' フォームを閉じる
    ''' </summary>
    Public Sub CloseForm()
        ' When the result form was never loaded, CloseForm does nothing, so it can be called
        ' before any display.
        If FormOpenMode() = True Then
            Form.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs the full check for one ShinsaCode and returns True when any comparison failed. With
    ''' disp True the result list is shown every time; with disp False it is shown only when
    ''' ErrorFlag is set. CanUseForm turns on the application and notes checks, which are skipped
    ''' otherwise. Overrides must keep the order load, copy stored totals, recompute, then check.
    ''' </summary>
    Public Overridable Function CheckSum(ByVal ShinsaCode As Integer, Optional ByVal disp As Boolean = True, Optional ByVal CanUseForm As Boolean = False) As Boolean

        ' フォーム使用の設定
        Me.useForm = CanUseForm
        ' Stored before loading, because GetSumData and DispError read the field rather than this
        ' parameter.
        Me.ShinsaCode = ShinsaCode

        ' A new list on every run, so rows from an earlier CheckSum call on the same instance do
        ' not reappear. A form already showing keeps its old list object.
        ListJudge = New List(Of Judge)

        ' データの取得
        GetDBData(ShinsaCode)

        ' 表示金額の読込み
        GetSumData()

        ' DBからの計算
        GetCalicData()

        ' データチェック
        ErrorFlag = False
        ' ErrorFlag is cleared just above, and only the Judge* methods set it to True, never back
        ' to False. So after this block it is True exactly when at least one check produced NG.
        CheckTaisyakuData()
        CheckTaisyakuKamoku()
        CheckSonekiData()
        CheckSonekiKamoku()
        CheckKanseiKoujiData()
        CheckKengyouGenkaData()
        CheckGenkaData()

        ' The three application comparisons run only when the loaded application data has PFlag
        ' above zero. False is passed as IsKojin, so the capital comparison is included whenever
        ' they run.
        If kj.DataKeieiKiboJoukyouData.PFlag > 0 Then
            CheckSonotaZaimuData(False)
        End If

        ' Called on every run, but it only adds its row when CanUseForm was True.
        CheckSonotaData()

        ' Example: with disp False and no NG rows, no form opens and False is returned. With disp
        ' False and one NG row, the form opens and True is returned.
        If disp Then
            DispError()
        Else
            If ErrorFlag Then DispError()
        End If

        Return ErrorFlag
    End Function

    ''' <summary>
    ''' Loads every table for the given code. A failed load only shows a message box and execution
    ''' continues, so the later steps read whatever the table objects hold after the failed call.
    ''' </summary>
    Protected Overridable Sub GetDBData(ByVal ShinsaCode As Integer)
        ' Uses And, not AndAlso, so all three GetData calls run even when an earlier one fails. A
        ' single message covers a failure in any of the three.
        If tl1.GetData(ShinsaCode) = True And tl2.GetData(ShinsaCode) = True And sel.GetData(ShinsaCode) = True Then
        Else
            MessageBox.Show("今期の財務諸表データがありません。" & vbCrLf &
                            "「財務諸表入力」にて設定してください。")
        End If

        ' 完成工事原価
        If kouji.GetData(ShinsaCode, -1) Then
        Else
            ' Same warn-and-continue handling as above; every following table is treated the same
            ' way, each with its own message naming the input screen.
            MessageBox.Show("完成工事原価データがありません。" & vbCrLf &
                            "「財務諸表入力」にて設定してください。")
        End If

        ' 兼業事業売上原価報告書
        If kengyou.GetData(ShinsaCode, -1) Then
        Else
            MessageBox.Show("兼業事業売上原価報告書データがありません。" & vbCrLf &
                            "「財務諸表入力」にて設定してください。")
        End If

        ' 経営事項審査申請書
        If kj.GetData(ShinsaCode) Then
        Else
            MessageBox.Show("経営規模・状況データがありません。" & vbCrLf &
                            "「経営事項審査申請書入力」にて設定してください。")
        End If

        ' 株主資本変動計算書
        If hendou1.GetData(ShinsaCode) Then
        Else
            ' Only the equity-change table loaded here is covered by this message. The row lookups
            ' through hendou2 and hendou3 happen later and report separately.
            MessageBox.Show("株主資本変動等報告書がありません。" & vbCrLf &
                            "「経営事項審査申請書入力」にて設定してください。")
        End If

        ' 注記表
        If th1.GetData(ShinsaCode) Then
        Else
            MessageBox.Show("注記表データがありません。" & vbCrLf &
                            "「財務諸表入力」にて設定してください。")
        End If

    End Sub

    ''' <summary>
    ''' Copies stored totals, as they are, out of the loaded tables so the Check methods can compare
    ''' them with strctCalicData; it recalculates nothing. It also fetches the names of rows 10 and
    ''' 11 through hendou2, using the ShinsaCode field that CheckSum set.
    ''' </summary>
    Protected Overridable Sub GetSumData()
        With tl1
            ' 貸借対照表
            ' 資産の部
            ' 流動資産
            strctTaisyakuData.RyuudouShisan = .DataTaisyakuShisanData.RyuudouShisan
            ' 固定資産
            ' 有形固定資産
            strctTaisyakuData.Tatemono = .DataTaisyakuShisanData.TatemonoKei
            strctTaisyakuData.Kikai = .DataTaisyakuShisanData.KikaiKei
            strctTaisyakuData.Kougu = .DataTaisyakuShisanData.KouguKei
            strctTaisyakuData.LeaseShisan = .DataTaisyakuShisanData.LeaseShisanKei
            strctTaisyakuData.SonotaKoteiShisan = .DataTaisyakuShisanData.SonotaYuukeiKei
            ' Stored tangible fixed asset subtotal, compared later with the value that
            ' GetYuukeiKoteiShisanCalicData builds from the five sub-totals plus land and
            ' construction in progress.
            strctTaisyakuData.YuukeiKoteiShisan = .DataTaisyakuShisanData.YuukeiKoteiShisan
            ' 無形固定資産
            strctTaisyakuData.MukeiKoteiShisan = .DataTaisyakuShisanData.MukeiKoteiShisan
            ' 投資その他の資産、及び固定資産合計
            strctTaisyakuData.SonotaShisan = .DataTaisyakuShisanData.SonotaShisan
            ' Stored fixed asset total, which CheckTaisyakuData compares with the sum of the
            ' tangible, intangible and investment subtotals.
            strctTaisyakuData.KoteiShisan = .DataTaisyakuShisanData.KoteiShisan

            ' 繰延資産
            strctTaisyakuData.KurinobeShisan = .DataTaisyakuShisanData.KurinobeShisan

            ' 資産の部の合計金額
            strctTaisyakuData.Shisan = .DataTaisyakuShisanData.Shisan
        End With

        ' 貸借対照表
        ' 負債の部
        ' 流動負債
        With tl2
            strctTaisyakuData.RyuudouHusai = .DataTaisyakuHusaiJunshisanData.RyuudouHusai
            ' 固定負債
            strctTaisyakuData.KoteiHusai = .DataTaisyakuHusaiJunshisanData.KoteiHusai
            ' 純資産の部
            ' 株主資本
            strctTaisyakuData.ShihonJouyo = .DataTaisyakuHusaiJunshisanData.ShihonJouyo
            strctTaisyakuData.RiekiJouyo = .DataTaisyakuHusaiJunshisanData.RiekiJouyo
            strctTaisyakuData.KabunushiShihon = .DataTaisyakuHusaiJunshisanData.KabunushiShihon
            ' 評価･換算･･･
            strctTaisyakuData.Hyouka = .DataTaisyakuHusaiJunshisanData.HyoukaKansanSagaku
            ' ShinkabuYoyaku is copied here, but the net assets recomputation reads it straight
            ' from tl2 rather than from this field.
            strctTaisyakuData.Shinkabu = .DataTaisyakuHusaiJunshisanData.ShinkabuYoyaku
            ' 負債の部の合計金額
            strctTaisyakuData.Husai = .DataTaisyakuHusaiJunshisanData.Husai

            ' 純資産の部の合計金額
            strctTaisyakuData.JunShisan = .DataTaisyakuHusaiJunshisanData.JunShisan
            ' 負債の部と純資産の部の合計金額
            strctTaisyakuData.HusaiJunShisan = .DataTaisyakuHusaiJunshisanData.HusaiJunshisan
            ' 資本金
            strctTaisyakuData.ZaimuShion = .DataTaisyakuHusaiJunshisanData.Shihonkin
        End With

        ' 損益計算書
        With sel
            '　完成工事高と兼業事業売上高の計
            strctSonekiData.Uriagedaka = .DataSonekiKeisanSyoData.Uriagedaka
            '　完成工事原価と兼業事業売上原価の計
            strctSonekiData.UriageGenka = .DataSonekiKeisanSyoData.UriageGenka
            strctSonekiData.KanseiKoujiSou = .DataSonekiKeisanSyoData.KanseiSouRiekiSon
            strctSonekiData.KengyouJigyouSou = .DataSonekiKeisanSyoData.KengyouSouRiekiSon
            strctSonekiData.UriageSou = .DataSonekiKeisanSyoData.UriageSouRiekiSon
            ' Stored selling and administrative total, checked against the sum of every individual
            ' expense line in GetHanbaiKanriCalicData.
            strctSonekiData.HanbaiKanri = .DataSonekiKeisanSyoData.HanbaiKanri
            strctSonekiData.EigyougaiSyuueki = .DataSonekiKeisanSyoData.EigyougaiSyuueki
            strctSonekiData.EigyougaiHiyou = .DataSonekiKeisanSyoData.EigyougaiHiyou
            strctSonekiData.TokubetuRieki = .DataSonekiKeisanSyoData.TokubetuRieki
            strctSonekiData.TokubetuSonshitu = .DataSonekiKeisanSyoData.TokubetuSonshitu
            strctSonekiData.Zeibikimae = .DataSonekiKeisanSyoData.ZeimaeJunRiekiSon
            strctSonekiData.Houjinzei = .DataSonekiKeisanSyoData.HoujinzeiKei
            ' The same stored gross profit goes into both UriageSou and UriageSou2. It is checked
            ' twice: once against completed-work plus side-business gross profit, and once against
            ' total sales minus total cost of sales.
            strctSonekiData.UriageSou2 = .DataSonekiKeisanSyoData.UriageSouRiekiSon
            strctSonekiData.EigyouRieki = .DataSonekiKeisanSyoData.EigyouRiekiSon
            strctSonekiData.KeijouRieki = .DataSonekiKeisanSyoData.KeijouRiekiSon
            strctSonekiData.ToukiJun = .DataSonekiKeisanSyoData.ToukiJunRiekiSon
            ' The cost figures as printed on the income statement. They are kept apart from the
            ' cost reports' own totals so that CheckGenkaData can require the two statements to
            ' agree.
            strctSonekiData.SonekiKoujiGenka = .DataSonekiKeisanSyoData.KanseiKoujiGenka
            strctSonekiData.SonekiKengyouGenka = .DataSonekiKeisanSyoData.KengyouUriageGenka
        End With


        ' 完成工事原価報告書
        With kouji
            strctSumData.Roumuhi = .DataKanseiKoujiGenkaData.Roumuhi
            strctSumData.RoumuGaityuuhi = .DataKanseiKoujiGenkaData.RoumuGaityuuhi
            strctSumData.Keihi = .DataKanseiKoujiGenkaData.Keihi
            strctSumData.Jinkenhi = .DataKanseiKoujiGenkaData.Jinkenhi
            ' Stored completed-work cost total, compared with the four-line sum. Labour
            ' outsourcing and personnel cost above are only used in the "at least" checks.
            strctSumData.KanseiKoujiGenka = .DataKanseiKoujiGenkaData.KanseiKoujiGenka
        End With
        ' 兼業事業売上原価報告書
        With kengyou
            ' Stored side-business figures. Goukei, Syoukei, Kei and SeizouGenka are each compared
            ' with a recomputed value, and the two manufacturing-cost figures are also compared
            ' with each other.
            strctSumData.Goukei = .DataKengyouUriageGenkaData.Goukei
            strctSumData.KengyouUriageGenka = .DataKengyouUriageGenkaData.KengyouUriageGenka
            strctSumData.KengyouKeihi = .DataKengyouUriageGenkaData.Keihi
            strctSumData.GaityuuKakouhi = .DataKengyouUriageGenkaData.GaityuuKakouhi
            strctSumData.Syoukei = .DataKengyouUriageGenkaData.ToukiSouHiyou
            strctSumData.Kei = .DataKengyouUriageGenkaData.Kei
            strctSumData.SeizouGenka = .DataKengyouUriageGenkaData.ToukiSeizouGenka2
            ' ToukiSeizouGenka1 is the figure that GetGoukeiCalicData adds into the total.
            ' ToukiSeizouGenka2, copied just above, is the one checked against the Kei-based
            ' recomputation, and CheckGenkaData requires the two to be equal.
            strctSumData.SeizouGenka1 = .DataKengyouUriageGenkaData.ToukiSeizouGenka1
        End With

        ' 経営事項審査申請書
        With kj
            ' 資本金
            strctSumData.ShinseiShinon = .DataKeieiKiboJoukyouData.ShihonSyusshi
            ' 自己資本額
            strctSumData.ShinseiJikoShihon = .DataKeieiKiboJoukyouData.KijunJikoShihon
            ' 営業利益
            strctSumData.ShinseiRieki = .DataKeieiKiboJoukyouData.KijunRieki
        End With

        ' 株主資本変動計算書
        With hendou1
            ' 資本剰余金　その他資本剰余金　準備金
            strctSumData.JunbikinName = .DataShihonHendouKanjouData.JunbikinName
            '　利益剰余金　その他利益剰余金　積立金
            strctSumData.TumitatekinName = .DataShihonHendouKanjouData.TumitatekinName

            '株主資本等変動計算書に記載する項目の設定
            If hendou2.GetData(ShinsaCode, C_Shitei1) Then
                ' Row C_Shitei1 is looked up with the ShinsaCode field, so this must run after
                ' CheckSum has set it.
                strctSumData.TateKamoku1 = hendou2.DataShihonHendouTateData.NewName
            Else
                MessageBox.Show("株主資本等変動計算書の" & C_Shitei1 & "行目の項目名称が見つかりませんでした。" & vbCrLf &
                                "空白にして出力します。")
                ' A missing row name is reported but not treated as an error. The field is set to
                ' an empty string rather than left as Nothing, and the run continues.
                strctSumData.TateKamoku1 = ""
            End If
            If hendou2.GetData(ShinsaCode, C_Shitei2) Then
                ' Row C_Shitei2 is handled the same way as row 10, with its own message on
                ' failure.
                strctSumData.TateKamoku2 = hendou2.DataShihonHendouTateData.NewName
            Else
                MessageBox.Show("株主資本等変動計算書の" & C_Shitei2 & "行目の項目名称が見つかりませんでした。" & vbCrLf &
                                "空白にして出力します。")
                strctSumData.TateKamoku2 = ""
            End If
        End With

        ' 注記表
        With th1
            ' 税金処理方法
            strctSumData.ZeiSyori = .DataTyukihyo1Data.Tyu2_5_2
        End With


    End Sub

    ''' <summary>
    ''' チェック用の合計金額を各明細から計算します
    ''' </summary>
    Protected Overridable Sub GetCalicData()
        ' 貸借対照表
        ' 資産の部
        ' 流動資産
        GetRyuudouShisanCalicData()

        ' Leaf subtotals first: GetYuukeiKoteiShisanCalicData adds the results of these five
        ' calls, so they must run before it.
        GetTatemonoCalicData()
        GetKikaiCalicData()
        GetKouguCalicData()
        GetKoteiLeaseShisanCalicData()
        GetSonotaKoteiShisanCalicData()
        ' Must come after the five calls above and before GetKoteiShisanCalicData, which adds this
        ' total to the intangible and investment totals.
        GetYuukeiKoteiShisanCalicData()
        GetMukeiKoteiShisanCalicData()
        GetSonotaShisanCalicData()

        ' 固定資産
        GetKoteiShisanCalicData()
        ' Computed after the fixed asset total, but it only reads tl1, so it must simply come
        ' before GetShisanCalicData.
        GetKurinobeShisanCalicData()

        ' 負債の部
        ' 流動負債
        GetRyuudouHusaiCalicData()
        ' Both liability subtotals must exist before GetHusaiCalicData adds them.
        GetKoteiHusaiCalicData()

        ' 純資産の部
        ' 株主資本
        GetShihonJouyoCalicData()
        ' Capital surplus and retained earnings must be computed before the shareholders' equity
        ' total, which adds both of them and their counts.
        GetRiekiJouyoCalicData()
        GetKabunushiShionCalicData()

        ' 評価・換算･･･
        GetHyoukaCalicData()

        ' The grand totals come last because each adds subtotals from above. Net assets also needs
        ' the valuation total.
        GetShisanCalicData()
        GetHusaiCalicData()

        GetJunShisanCalicData()

        ' Reads Husai and JunShisan, so it must follow both of those calls.
        GetHusaiJunShisanCalicData()

        '--------------------------------------------------------------------------------------------------------------------

        ' 損益計算書
        GetUriagedakaCalicData()
        GetUriageGenkaCalicData()
        GetKanseiKoujiSouCalicData()
        GetKengyouJigyouSouCalicData()
        ' Needs the completed-work and side-business gross profits computed just above.
        GetUriageSouCalicData()
        GetHanbaiKanriCalicData()
        GetEigyougaiSyuuekiCalicData()
        GetEigyougaiHiyouCalicData()
        GetTokubetuRiekiCalicData()
        GetTokubetuSonshituCalicData()
        GetHoujinzeiCalicData()
        ' From here on, each profit line reads the one before it: gross profit, operating profit,
        ' ordinary profit, pre-tax profit, then net profit. The order of these calls cannot
        ' change.
        GetUriageSou2CalicData()
        GetEigyouRiekiCalicData()
        GetKeijouRiekiCalicData()
        GetZeibikimaeCalicData()
        GetToukiJunCalicData()

        '--------------------------------------------------------------------------------------------------------------------

        ' 完成工事原価
        GetKanseiKoujiGenkaCalicData()
        ' 兼業事業売上原価
        GetGoukeiCalicData()
        ' The side-business chain: merchandise total, then cost of sales from it; subtotal, then
        ' Kei from it, then manufacturing cost from Kei.
        GetKengyouGenkaCalicData()
        GetSyoukeiCalicData()
        GetKeiCalicData()
        GetSeizouGenkaCalicData()
    End Sub

    ' 流動資産合計の計算
    Protected Overridable Sub GetRyuudouShisanCalicData()
        ' Adds every nonzero current-asset line and counts it. Zero lines are skipped so they do
        ' not raise the count used as tolerance. Example: cash 500, notes 300, allowance 20 and
        ' all else zero give gaku 780 and cnt 3, so a stored total within 3 of 780 passes.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl1
            If .DataTaisyakuShisanData.GenkinYokin <> 0 Then
                ' The first line assigns instead of adding; since gaku starts at 0, the result is
                ' the same.
                gaku = .DataTaisyakuShisanData.GenkinYokin
                cnt += 1
            End If
            If .DataTaisyakuShisanData.UketoriTegata <> 0 Then
                gaku += .DataTaisyakuShisanData.UketoriTegata
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Misyuukin <> 0 Then
                gaku += .DataTaisyakuShisanData.Misyuukin
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Yuukasyouken <> 0 Then
                gaku += .DataTaisyakuShisanData.Yuukasyouken
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Shisyutukin <> 0 Then
                gaku += .DataTaisyakuShisanData.Shisyutukin
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Zairyou <> 0 Then
                gaku += .DataTaisyakuShisanData.Zairyou
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Kasituke <> 0 Then
                gaku += .DataTaisyakuShisanData.Kasituke
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Maebarai <> 0 Then
                gaku += .DataTaisyakuShisanData.Maebarai
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Kurinobe <> 0 Then
                gaku += .DataTaisyakuShisanData.Kurinobe
                cnt += 1
            End If
            If .DataTaisyakuShisanData.UrikakeKin <> 0 Then
                gaku += .DataTaisyakuShisanData.UrikakeKin
                cnt += 1
            End If
            ' The free-named lines are summed here, and CheckTaisyakuKamoku checks separately that
            ' each one with an amount has a name.
            If .DataTaisyakuShisanData.Ryuudou_Gaku11 <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Gaku11
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Ryuudou_Gaku12 <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Gaku12
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Ryuudou_Gaku13 <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Gaku13
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Ryuudou_Gaku14 <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Gaku14
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Ryuudou_Gaku1 <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Gaku1
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Ryuudou_Gaku2 <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Gaku2
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Ryuudou_Gaku3 <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Gaku3
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Ryuudou_Gaku4 <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Gaku4
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Ryuudou_Gaku5 <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Gaku5
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Ryuudou_Gaku6 <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Gaku6
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Ryuudou_Gaku7 <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Gaku7
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Ryuudou_Sonota <> 0 Then
                gaku += .DataTaisyakuShisanData.Ryuudou_Sonota
                cnt += 1
            End If
            ' 貸倒引当金は減算
            If .DataTaisyakuShisanData.Ryuudou_Kashidaore <> 0 Then
                ' The allowance is subtracted as entered, so a positive allowance lowers the
                ' total. It still adds one to the count, like any other nonzero line.
                gaku -= .DataTaisyakuShisanData.Ryuudou_Kashidaore
                cnt += 1
            End If
        End With
        ' Both the amount and the count must be written. GetShisanCalicData reads both fields from
        ' strctCalicData.
        strctCalicData.RyuudouShisan = gaku
        strctCalicData.RyuudouShisanCnt = cnt
    End Sub

    ' 建物・構築物合計の計算
    Private Sub GetTatemonoCalicData()
        ' Computes book value as the gross amount minus accumulated depreciation, counting each
        ' when nonzero. Example: gross 1,000 and depreciation 400 give 600 with cnt 2.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl1
            If .DataTaisyakuShisanData.Tatemono <> 0 Then
                gaku = .DataTaisyakuShisanData.Tatemono
                cnt += 1
            End If
            If .DataTaisyakuShisanData.TatemonoSyoukyaku <> 0 Then
                gaku -= .DataTaisyakuShisanData.TatemonoSyoukyaku
                cnt += 1
            End If
        End With
        strctCalicData.Tatemono = gaku
        strctCalicData.TatemonoCnt = cnt
    End Sub

    ' 機械・運搬具合計の計算
    Private Sub GetKikaiCalicData()
        ' Same gross-minus-depreciation pattern as the building total, applied to the machinery
        ' lines.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl1
            If .DataTaisyakuShisanData.Kikai <> 0 Then
                gaku = .DataTaisyakuShisanData.Kikai
                cnt += 1
            End If
            If .DataTaisyakuShisanData.KikaiSyoukyaku <> 0 Then
                gaku -= .DataTaisyakuShisanData.KikaiSyoukyaku
                cnt += 1
            End If
        End With
        strctCalicData.Kikai = gaku
        strctCalicData.KikaiCnt = cnt
    End Sub

    ' 工具器具・備品合計の計算
    Private Sub GetKouguCalicData()
        ' Same gross-minus-depreciation pattern, applied to the tools and fixtures lines.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl1
            If .DataTaisyakuShisanData.Kougu <> 0 Then
                gaku = .DataTaisyakuShisanData.Kougu
                cnt += 1
            End If
            If .DataTaisyakuShisanData.KouguSyoukyaku <> 0 Then
                gaku -= .DataTaisyakuShisanData.KouguSyoukyaku
                cnt += 1
            End If
        End With
        strctCalicData.Kougu = gaku
        strctCalicData.KouguCnt = cnt
    End Sub

    ' リース資産計の計算
    Private Sub GetKoteiLeaseShisanCalicData()
        ' Lease assets minus GenkaShokyakuRuikeigaku. If only the depreciation is entered, the
        ' total goes negative: 0 and 50 give -50 with cnt 1.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl1
            If .DataTaisyakuShisanData.Kokei_LeaseShisan <> 0 Then
                gaku = .DataTaisyakuShisanData.Kokei_LeaseShisan
                cnt += 1
            End If
            If .DataTaisyakuShisanData.GenkaShokyakuRuikeigaku <> 0 Then
                gaku -= .DataTaisyakuShisanData.GenkaShokyakuRuikeigaku
                cnt += 1
            End If
        End With
        strctCalicData.KoteiLeaseShisan = gaku
        strctCalicData.KoteiLeaseShisanCnt = cnt
    End Sub

    ' その他の固定資産合計の計算
    Private Sub GetSonotaKoteiShisanCalicData()
        ' Other tangible assets minus their depreciation. It starts with += where the sibling
        ' methods assign, which gives the same result because gaku starts at 0.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl1
            If .DataTaisyakuShisanData.SonotaYuukei <> 0 Then
                gaku += .DataTaisyakuShisanData.SonotaYuukei
                cnt += 1
            End If
            If .DataTaisyakuShisanData.SonotaSyoukyaku <> 0 Then
                gaku -= .DataTaisyakuShisanData.SonotaSyoukyaku
                cnt += 1
            End If
        End With
        strctCalicData.SonotaKoteiShisan = gaku
        strctCalicData.SonotaKoteiShisanCnt = cnt
    End Sub

    ' 有形固定資産合計の計算
    Private Sub GetYuukeiKoteiShisanCalicData()
        ' Adds the five subtotals computed earlier to land and construction in progress, which are
        ' read straight from tl1. The count combines the subtotals' counts with one each for
        ' nonzero land and construction in progress. Example: building 600 (cnt 2), land 900 (cnt
        ' 1), rest zero give 1,500 with cnt 3.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.Tatemono
        gaku += strctCalicData.Kikai
        gaku += strctCalicData.Kougu
        If tl1.DataTaisyakuShisanData.Toti <> 0 Then
            gaku += tl1.DataTaisyakuShisanData.Toti
            cnt += 1
        End If
        gaku += strctCalicData.KoteiLeaseShisan
        If tl1.DataTaisyakuShisanData.KensetuKari <> 0 Then
            gaku += tl1.DataTaisyakuShisanData.KensetuKari
            cnt += 1
        End If
        gaku += strctCalicData.SonotaKoteiShisan
        strctCalicData.YuukeiKoteiShisan = gaku
        cnt += strctCalicData.TatemonoCnt
        cnt += strctCalicData.KikaiCnt
        cnt += strctCalicData.KouguCnt
        cnt += strctCalicData.KoteiLeaseShisanCnt
        cnt += strctCalicData.SonotaKoteiShisanCnt
        strctCalicData.YuukeiKoteiShisanCnt = cnt
    End Sub

    ' 無形固定資産合計の計算
    Private Sub GetMukeiKoteiShisanCalicData()
        ' Sums the intangible asset lines, including the three free-named amounts whose names
        ' CheckTaisyakuKamoku checks.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl1
            If .DataTaisyakuShisanData.Tokkyo <> 0 Then
                gaku += .DataTaisyakuShisanData.Tokkyo
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Syakuti <> 0 Then
                gaku += .DataTaisyakuShisanData.Syakuti
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Noren <> 0 Then
                gaku += .DataTaisyakuShisanData.Noren
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Mukei_LeaseShisan <> 0 Then
                gaku += .DataTaisyakuShisanData.Mukei_LeaseShisan
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Mukei_Gaku1 <> 0 Then
                gaku += .DataTaisyakuShisanData.Mukei_Gaku1
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Mukei_Gaku2 <> 0 Then
                gaku += .DataTaisyakuShisanData.Mukei_Gaku2
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Mukei_Gaku3 <> 0 Then
                gaku += .DataTaisyakuShisanData.Mukei_Gaku3
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Mukei_Sonota <> 0 Then
                gaku += .DataTaisyakuShisanData.Mukei_Sonota
                cnt += 1
            End If
        End With
        strctCalicData.MukeiKoteiShisan = gaku
        strctCalicData.MukeiKoteiShisanCnt = cnt
    End Sub

    ' 投資その他の資産合計の計算
    Private Sub GetSonotaShisanCalicData()
        ' Investments and other assets are summed like the current assets: every nonzero line is
        ' added and counted, and the bad-debt allowance is subtracted but still counted.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl1
            If .DataTaisyakuShisanData.ToushiYuukasyouken <> 0 Then
                gaku += .DataTaisyakuShisanData.ToushiYuukasyouken
                cnt += 1
            End If
            If .DataTaisyakuShisanData.KankeiKaisya <> 0 Then
                gaku += .DataTaisyakuShisanData.KankeiKaisya
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Kashitukekin <> 0 Then
                gaku += .DataTaisyakuShisanData.Kashitukekin
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Saiken <> 0 Then
                gaku += .DataTaisyakuShisanData.Saiken
                cnt += 1
            End If
            If .DataTaisyakuShisanData.TyoukiMaebarai <> 0 Then
                gaku += .DataTaisyakuShisanData.TyoukiMaebarai
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Sonota_Kurinobe <> 0 Then
                gaku += .DataTaisyakuShisanData.Sonota_Kurinobe
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Sonota_Gaku1 <> 0 Then
                gaku += .DataTaisyakuShisanData.Sonota_Gaku1
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Sonota_Gaku2 <> 0 Then
                gaku += .DataTaisyakuShisanData.Sonota_Gaku2
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Sonota_Gaku3 <> 0 Then
                gaku += .DataTaisyakuShisanData.Sonota_Gaku3
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Sonota_Gaku4 <> 0 Then
                gaku += .DataTaisyakuShisanData.Sonota_Gaku4
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Sonota_Gaku5 <> 0 Then
                gaku += .DataTaisyakuShisanData.Sonota_Gaku5
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Sonota_Gaku6 <> 0 Then
                gaku += .DataTaisyakuShisanData.Sonota_Gaku6
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Sonota_Gaku7 <> 0 Then
                gaku += .DataTaisyakuShisanData.Sonota_Gaku7
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Sonota_Sonota <> 0 Then
                gaku += .DataTaisyakuShisanData.Sonota_Sonota
                cnt += 1
            End If
            ' 貸倒引当金は減算
            If .DataTaisyakuShisanData.Sonota_Kashidaore <> 0 Then
                gaku -= .DataTaisyakuShisanData.Sonota_Kashidaore
                cnt += 1
            End If
        End With
        strctCalicData.SonotaShisan = gaku
        strctCalicData.SonotaShisanCnt = cnt
    End Sub

    ' 固定資産合計の計算
    Protected Overridable Sub GetKoteiShisanCalicData()
        ' Reads the three subtotals already in strctCalicData. If called before they are filled,
        ' it adds whatever those fields hold, which is zero on a new instance.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.YuukeiKoteiShisan
        gaku += strctCalicData.MukeiKoteiShisan
        gaku += strctCalicData.SonotaShisan
        strctCalicData.KoteiShisan = gaku
        cnt += strctCalicData.YuukeiKoteiShisanCnt
        cnt += strctCalicData.MukeiKoteiShisanCnt
        cnt += strctCalicData.SonotaShisanCnt
        strctCalicData.KoteiShisanCnt = cnt
    End Sub

    ' 繰延資産合計の計算
    Private Sub GetKurinobeShisanCalicData()
        ' Five deferred-asset lines, all added, none subtracted, each counted when nonzero.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl1
            If .DataTaisyakuShisanData.Sourituhi <> 0 Then
                gaku += .DataTaisyakuShisanData.Sourituhi
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Kaigyouhi <> 0 Then
                gaku += .DataTaisyakuShisanData.Kaigyouhi
                cnt += 1
            End If
            If .DataTaisyakuShisanData.KabushikiKouhu <> 0 Then
                gaku += .DataTaisyakuShisanData.KabushikiKouhu
                cnt += 1
            End If
            If .DataTaisyakuShisanData.SyasaiHakkou <> 0 Then
                gaku += .DataTaisyakuShisanData.SyasaiHakkou
                cnt += 1
            End If
            If .DataTaisyakuShisanData.Kaihatuhi <> 0 Then
                gaku += .DataTaisyakuShisanData.Kaihatuhi
                cnt += 1
            End If
        End With
        strctCalicData.KurinobeShisan = gaku
        strctCalicData.KurinobeShisanCnt = cnt
    End Sub

    ' 流動負債合計の計算
    Protected Overridable Sub GetRyuudouHusaiCalicData()
        ' Sums the current liabilities from tl2; every line is added and none is subtracted. Its
        ' Ryuudou_Gaku fields belong to tl2's data and are separate from tl1's fields of the same
        ' name.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl2
            If .DataTaisyakuHusaiJunshisanData.ShiharaiTegata <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.ShiharaiTegata
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.KoujiMibarai <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.KoujiMibarai
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.KaikakeKin <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.KaikakeKin
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Kariire <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Kariire
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryudo_LeaseSaimu <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryudo_LeaseSaimu
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Mibaraikin <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Mibaraikin
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.MibaraiShouhizei <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.MibaraiShouhizei
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.MibaraiHiyou <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.MibaraiHiyou
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.MibaraiHoujinzei <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.MibaraiHoujinzei
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.KurinobeHusai <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.KurinobeHusai
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.MiseiUkeire <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.MiseiUkeire
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Azukari <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Azukari
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.MaeukeSyuueki <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.MaeukeSyuueki
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Hikiatekin <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Hikiatekin
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku11 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku11
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku1 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku1
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku2 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku2
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku3 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku3
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku4 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku4
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku5 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku5
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku6 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku6
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku7 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku7
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku8 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku8
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku9 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku9
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Ryuudou_Sonota <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Ryuudou_Sonota
                cnt += 1
            End If
        End With
        strctCalicData.RyuudouHusai = gaku
        strctCalicData.RyuudouHusaiCnt = cnt
    End Sub

    ' 固定負債合計の計算
    Protected Overridable Sub GetKoteiHusaiCalicData()
        ' Sums the fixed liabilities from tl2. Every line is added, including the provision and
        ' the free-named amounts, and each nonzero line is counted.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl2
            If .DataTaisyakuHusaiJunshisanData.Syasai <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Syasai
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.TyoukiKariire <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.TyoukiKariire
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Kotei_LeaseSaimu <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Kotei_LeaseSaimu
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Kotei_KurinobeHusai <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Kotei_KurinobeHusai
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Kotei_Hikiatekin <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Kotei_Hikiatekin
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.HunoNoren <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.HunoNoren
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Kotei_Gaku1 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Kotei_Gaku1
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Kotei_Gaku2 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Kotei_Gaku2
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Kotei_Gaku3 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Kotei_Gaku3
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Kotei_Gaku4 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Kotei_Gaku4
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Kotei_Gaku5 <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Kotei_Gaku5
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Kotei_Sonota <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Kotei_Sonota
                cnt += 1
            End If
        End With
        strctCalicData.KoteiHusai = gaku
        strctCalicData.KoteiHusaiCnt = cnt
    End Sub

    ' 資本剰余金合計の計算
    Private Sub GetShihonJouyoCalicData()
        ' Two lines make up the capital surplus. The result and its count are folded into the
        ' shareholders' equity total.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl2
            If .DataTaisyakuHusaiJunshisanData.ShihonJunbi <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.ShihonJunbi
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.SonotaJouyo <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.SonotaJouyo
                cnt += 1
            End If
        End With
        strctCalicData.ShihonJouyo = gaku
        strctCalicData.ShihonJouyoCnt = cnt
    End Sub

    ' 利益剰余金合計の計算
    Private Sub GetRiekiJouyoCalicData()
        ' Sums four lines, including the user-named Junbikin and Tumitatekin amounts whose names
        ' CheckTaisyakuKamoku checks.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl2
            If .DataTaisyakuHusaiJunshisanData.RiekiJunbi <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.RiekiJunbi
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Junbikin <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Junbikin
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Tumitatekin <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Tumitatekin
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.KurikoshiJouyo <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.KurikoshiJouyo
                cnt += 1
            End If
        End With
        strctCalicData.RiekiJouyo = gaku
        strctCalicData.RiekiJouyoCnt = cnt
    End Sub

    ' 株主資本合計の計算
    Private Sub GetKabunushiShionCalicData()
        ' Adds capital and subscriptions, folds in the capital surplus and retained earnings
        ' subtotals with their counts, subtracts treasury stock and adds back its subscription.
        ' Example: capital 1,000, surplus 200 (cnt 1), retained 300 (cnt 2), treasury 50 give
        ' 1,450 with cnt 5.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl2
            If .DataTaisyakuHusaiJunshisanData.Shihonkin <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Shihonkin
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.ShinkabuSyouko <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.ShinkabuSyouko
                cnt += 1
            End If
            gaku += strctCalicData.ShihonJouyo
            cnt += strctCalicData.ShihonJouyoCnt
            gaku += strctCalicData.RiekiJouyo
            cnt += strctCalicData.RiekiJouyoCnt
            ' 自己株式は減算
            If .DataTaisyakuHusaiJunshisanData.JikoKabushiki <> 0 Then
                gaku -= .DataTaisyakuHusaiJunshisanData.JikoKabushiki
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.JikoKabuSyouko <> 0 Then
                ' Added, unlike the treasury stock line just above, which is subtracted.
                gaku += .DataTaisyakuHusaiJunshisanData.JikoKabuSyouko
                cnt += 1
            End If
        End With
        strctCalicData.KabunushiShihon = gaku
        strctCalicData.KabunushiShihonCnt = cnt
    End Sub

    ' 評価・換算差額等計の計算
    Private Sub GetHyoukaCalicData()
        ' Three valuation lines are summed. They may be negative, and a negative nonzero line
        ' still widens the tolerance by one.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With tl2
            If .DataTaisyakuHusaiJunshisanData.SonotaSagaku <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.SonotaSagaku
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.Hedge <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.Hedge
                cnt += 1
            End If
            If .DataTaisyakuHusaiJunshisanData.TotiSagaku <> 0 Then
                gaku += .DataTaisyakuHusaiJunshisanData.TotiSagaku
                cnt += 1
            End If
        End With
        strctCalicData.Hyouka = gaku
        strctCalicData.HyoukaCnt = cnt
    End Sub

    ' 資産合計の計算
    Protected Overridable Sub GetShisanCalicData()
        ' Total assets from the three asset subtotals. The tolerance is the sum of all their leaf
        ' counts, so the more lines are filled, the larger the difference that passes.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.RyuudouShisan
        gaku += strctCalicData.KoteiShisan
        gaku += strctCalicData.KurinobeShisan
        strctCalicData.Shisan = gaku
        cnt += strctCalicData.RyuudouShisanCnt
        cnt += strctCalicData.KoteiShisanCnt
        cnt += strctCalicData.KurinobeShisanCnt
        strctCalicData.ShisanCnt = cnt
    End Sub

    ' 負債合計の計算
    Protected Sub GetHusaiCalicData()
        ' Total liabilities from the current and fixed subtotals and their counts.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.RyuudouHusai
        gaku += strctCalicData.KoteiHusai
        strctCalicData.Husai = gaku
        cnt += strctCalicData.RyuudouHusaiCnt
        cnt += strctCalicData.KoteiHusaiCnt
        strctCalicData.HusaiCnt = cnt
    End Sub

    ' 純資産合計の計算
    Protected Overridable Sub GetJunShisanCalicData()
        ' Net assets: shareholders' equity plus valuation plus ShinkabuYoyaku, read directly from
        ' tl2 and counted once when nonzero.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.KabunushiShihon
        gaku += strctCalicData.Hyouka
        ' The same nonzero test appears again below for the count, so the two places must be
        ' changed together.
        If tl2.DataTaisyakuHusaiJunshisanData.ShinkabuYoyaku <> 0 Then
            gaku += tl2.DataTaisyakuHusaiJunshisanData.ShinkabuYoyaku
        End If
        strctCalicData.JunShisan = gaku
        cnt += strctCalicData.KabunushiShihonCnt
        cnt += strctCalicData.HyoukaCnt
        If tl2.DataTaisyakuHusaiJunshisanData.ShinkabuYoyaku <> 0 Then
            cnt += 1
        End If
        strctCalicData.JunShisanCnt = cnt
    End Sub

    ' 負債純資産合計の計算
    Protected Overridable Sub GetHusaiJunShisanCalicData()
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        ' Liabilities plus net assets. The count adds every leaf count under both sides, so this
        ' check has the widest tolerance on the balance sheet.
        gaku += strctCalicData.Husai
        gaku += strctCalicData.JunShisan
        strctCalicData.HusaiJunShisan = gaku
        cnt += strctCalicData.HusaiCnt
        cnt += strctCalicData.JunShisanCnt
        strctCalicData.HusaiJunShisanCnt = cnt
    End Sub

    ' 売上高合計の計算
    Protected Overridable Sub GetUriagedakaCalicData()
        ' Total sales: completed-work sales plus side-business sales from sel, each counted when
        ' nonzero.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With sel
            If .DataSonekiKeisanSyoData.KanseiKouji <> 0 Then
                gaku = .DataSonekiKeisanSyoData.KanseiKouji
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.KengyouUriage <> 0 Then
                gaku += .DataSonekiKeisanSyoData.KengyouUriage
                cnt += 1
            End If
        End With
        strctCalicData.Uriagedaka = gaku
        strctCalicData.UriagedakaCnt = cnt
    End Sub

    ' 売上原価合計の計算
    Protected Overridable Sub GetUriageGenkaCalicData()
        ' Total cost of sales from the same two business lines, with the same counting.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With sel
            If .DataSonekiKeisanSyoData.KanseiKoujiGenka <> 0 Then
                gaku = .DataSonekiKeisanSyoData.KanseiKoujiGenka
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.KengyouUriageGenka <> 0 Then
                gaku += .DataSonekiKeisanSyoData.KengyouUriageGenka
                cnt += 1
            End If
        End With
        strctCalicData.UriageGenka = gaku
        strctCalicData.UriageGenkaCnt = cnt
    End Sub

    ' 完成工事総利益の計算
    Protected Overridable Sub GetKanseiKoujiSouCalicData()
        ' Completed-work gross profit as sales minus cost. Example: 10,000 and 8,500 give 1,500
        ' with cnt 2. A loss gives a negative value, which is compared the same way.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With sel
            If .DataSonekiKeisanSyoData.KanseiKouji <> 0 Then
                gaku = .DataSonekiKeisanSyoData.KanseiKouji
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.KanseiKoujiGenka <> 0 Then
                gaku -= .DataSonekiKeisanSyoData.KanseiKoujiGenka
                cnt += 1
            End If
        End With
        strctCalicData.KanseiKoujiSou = gaku
        strctCalicData.KanseiKoujiSouCnt = cnt
    End Sub

    ' 兼業事業総利益の計算
    Protected Overridable Sub GetKengyouJigyouSouCalicData()
        ' Side-business gross profit, built the same way from side-business sales and cost.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With sel
            If .DataSonekiKeisanSyoData.KengyouUriage <> 0 Then
                gaku = .DataSonekiKeisanSyoData.KengyouUriage
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.KengyouUriageGenka <> 0 Then
                gaku -= .DataSonekiKeisanSyoData.KengyouUriageGenka
                cnt += 1
            End If
        End With
        strctCalicData.KengyouJigyouSou = gaku
        strctCalicData.KengyouJigyouSouCnt = cnt
    End Sub

    ' 売上総利益＝完成工事総利益＋兼業事業総利益
    Protected Sub GetUriageSouCalicData()
        ' Adds the two gross profits, so both methods above must run first. This is one of two
        ' independent recomputations of the one stored gross profit.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.KanseiKoujiSou
        gaku += strctCalicData.KengyouJigyouSou
        cnt += strctCalicData.KanseiKoujiSouCnt
        cnt += strctCalicData.KengyouJigyouSouCnt
        strctCalicData.UriageSou = gaku
        strctCalicData.UriageSouCnt = cnt
    End Sub

    ' 販売費及び一般管理費合計の計算
    Protected Overridable Sub GetHanbaiKanriCalicData()
        ' Sums every selling and administrative expense line, the seven free-named amounts and
        ' miscellaneous expenses. Each nonzero line widens the tolerance by one.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With sel
            If .DataSonekiKeisanSyoData.YakuinHousyuu <> 0 Then
                gaku = .DataSonekiKeisanSyoData.YakuinHousyuu
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Kyuuryou <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Kyuuryou
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Taisyokukin <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Taisyokukin
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.HouteiHukuri <> 0 Then
                gaku += .DataSonekiKeisanSyoData.HouteiHukuri
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.HukuriKousei <> 0 Then
                gaku += .DataSonekiKeisanSyoData.HukuriKousei
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Syuuzeniji <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Syuuzeniji
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Jimuyouhin <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Jimuyouhin
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.TuushinKoutuu <> 0 Then
                gaku += .DataSonekiKeisanSyoData.TuushinKoutuu
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Kounetuhi <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Kounetuhi
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.TyousaKenkyuu <> 0 Then
                gaku += .DataSonekiKeisanSyoData.TyousaKenkyuu
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.KoukokuSenden <> 0 Then
                gaku += .DataSonekiKeisanSyoData.KoukokuSenden
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.HikiateKuriire <> 0 Then
                gaku += .DataSonekiKeisanSyoData.HikiateKuriire
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.KashidaoreSonshitu <> 0 Then
                gaku += .DataSonekiKeisanSyoData.KashidaoreSonshitu
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Kousaihi <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Kousaihi
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Kihukin <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Kihukin
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.TidaiYatin <> 0 Then
                gaku += .DataSonekiKeisanSyoData.TidaiYatin
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.GenkaSyoukyaku <> 0 Then
                gaku += .DataSonekiKeisanSyoData.GenkaSyoukyaku
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.KaihatuhiSyoukyaku <> 0 Then
                gaku += .DataSonekiKeisanSyoData.KaihatuhiSyoukyaku
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Sozeikouka <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Sozeikouka
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Hokenryou <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Hokenryou
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.HanbaiKanri_Gaku1 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.HanbaiKanri_Gaku1
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.HanbaiKanri_Gaku2 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.HanbaiKanri_Gaku2
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.HanbaiKanri_Gaku3 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.HanbaiKanri_Gaku3
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.HanbaiKanri_Gaku4 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.HanbaiKanri_Gaku4
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.HanbaiKanri_Gaku5 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.HanbaiKanri_Gaku5
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.HanbaiKanri_Gaku6 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.HanbaiKanri_Gaku6
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.HanbaiKanri_Gaku7 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.HanbaiKanri_Gaku7
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Zappi <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Zappi
                cnt += 1
            End If
        End With
        strctCalicData.HanbaiKanri = gaku
        strctCalicData.HanbaiKanriCnt = cnt
    End Sub

    ' 営業外収益合計の計算
    Protected Overridable Sub GetEigyougaiSyuuekiCalicData()
        ' Non-operating income: the interest and dividend line, four free-named lines and other
        ' income, all added.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With sel
            If .DataSonekiKeisanSyoData.UketoriRisokuHaitou <> 0 Then
                gaku += .DataSonekiKeisanSyoData.UketoriRisokuHaitou
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Syuueki_Gaku1 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Syuueki_Gaku1
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Syuueki_Gaku2 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Syuueki_Gaku2
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Syuueki_Gaku3 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Syuueki_Gaku3
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Syuueki_Gaku4 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Syuueki_Gaku4
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Syuueki_Sonota <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Syuueki_Sonota
                cnt += 1
            End If
        End With
        strctCalicData.EigyougaiSyuueki = gaku
        strctCalicData.EigyougaiSyuuekiCnt = cnt
    End Sub

    ' 営業外費用合計の計算
    Protected Overridable Sub GetEigyougaiHiyouCalicData()
        ' Non-operating expenses. The provision and bad-debt lines used here are separate fields
        ' from those summed in the selling and administrative total.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With sel
            If .DataSonekiKeisanSyoData.ShiharaiRisoku <> 0 Then
                gaku += .DataSonekiKeisanSyoData.ShiharaiRisoku
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.HikiateKuriire2 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.HikiateKuriire2
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.KashidaoreSonshitu2 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.KashidaoreSonshitu2
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Hiyou_Gaku1 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Hiyou_Gaku1
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Hiyou_Gaku2 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Hiyou_Gaku2
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Hiyou_Gaku3 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Hiyou_Gaku3
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Hiyou_Gaku4 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Hiyou_Gaku4
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Hiyou_Sonota <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Hiyou_Sonota
                cnt += 1
            End If
        End With
        strctCalicData.EigyougaiHiyou = gaku
        strctCalicData.EigyougaiHiyouCnt = cnt
    End Sub

    ' 特別利益合計の計算
    Private Sub GetTokubetuRiekiCalicData()
        ' Extraordinary gains: the prior-period line, four free-named lines and other gains, all
        ' added.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With sel
            If .DataSonekiKeisanSyoData.ZenkiSyuuseiEki <> 0 Then
                gaku += .DataSonekiKeisanSyoData.ZenkiSyuuseiEki
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Rieki_Gaku1 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Rieki_Gaku1
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Rieki_Gaku2 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Rieki_Gaku2
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Rieki_Gaku3 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Rieki_Gaku3
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Rieki_Gaku4 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Rieki_Gaku4
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Rieki_Sonota <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Rieki_Sonota
                cnt += 1
            End If
        End With
        strctCalicData.TokubetuRieki = gaku
        strctCalicData.TokubetuRiekiCnt = cnt
    End Sub

    ' 特別損失合計の計算
    Private Sub GetTokubetuSonshituCalicData()
        ' Extraordinary losses, built the same way as the gains from their own six fields.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With sel
            If .DataSonekiKeisanSyoData.ZenkiSyuuseiSon <> 0 Then
                gaku += .DataSonekiKeisanSyoData.ZenkiSyuuseiSon
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Sonshitu_Gaku1 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Sonshitu_Gaku1
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Sonshitu_Gaku2 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Sonshitu_Gaku2
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Sonshitu_Gaku3 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Sonshitu_Gaku3
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Sonshitu_Gaku4 <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Sonshitu_Gaku4
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Sonshitu_Sonota <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Sonshitu_Sonota
                cnt += 1
            End If
        End With
        strctCalicData.TokubetuSonshitu = gaku
        strctCalicData.TokubetuSonshituCnt = cnt
    End Sub

    ' 法人税、住民税及び事業税合計の計算
    Private Sub GetHoujinzeiCalicData()
        ' Tax total: Houjinzei plus Tyouseigaku, both added, so a negative Tyouseigaku lowers the
        ' total.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With sel
            If .DataSonekiKeisanSyoData.Houjinzei <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Houjinzei
                cnt += 1
            End If
            If .DataSonekiKeisanSyoData.Tyouseigaku <> 0 Then
                gaku += .DataSonekiKeisanSyoData.Tyouseigaku
                cnt += 1
            End If
        End With
        strctCalicData.Houjinzei = gaku
        strctCalicData.HoujinzeiCnt = cnt
    End Sub

    ' 売上総利益＝売上高－売上原価
    Protected Sub GetUriageSou2CalicData()
        ' Second recomputation of gross profit, from total sales and total cost, which checks the
        ' same stored value from a different direction. Example: sales 12,000 (cnt 2) and cost
        ' 9,800 (cnt 2) give 2,200 with cnt 4.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.Uriagedaka
        gaku -= strctCalicData.UriageGenka
        cnt += strctCalicData.UriagedakaCnt
        cnt += strctCalicData.UriageGenkaCnt
        strctCalicData.UriageSou2 = gaku
        strctCalicData.UriageSou2Cnt = cnt
    End Sub

    ' 営業利益＝売上総利益－販売費及び一般管理費
    Protected Sub GetEigyouRiekiCalicData()
        ' Built on UriageSou, the per-business figure, not on UriageSou2. The count carries all
        ' the gross-profit and expense leaf counts, so the tolerance grows down the chain.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.UriageSou
        gaku -= strctCalicData.HanbaiKanri
        cnt += strctCalicData.UriageSouCnt
        cnt += strctCalicData.HanbaiKanriCnt
        strctCalicData.EigyouRieki = gaku
        strctCalicData.EigyouRiekiCnt = cnt
    End Sub

    ' 経常利益＝営業利益＋営業外収益－営業外費用
    Protected Sub GetKeijouRiekiCalicData()
        ' Example: operating profit 2,500, non-operating income 300 and expenses 800 give 2,000,
        ' with the three counts added together.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.EigyouRieki
        gaku += strctCalicData.EigyougaiSyuueki
        gaku -= strctCalicData.EigyougaiHiyou
        cnt += strctCalicData.EigyouRiekiCnt
        cnt += strctCalicData.EigyougaiSyuuekiCnt
        cnt += strctCalicData.EigyougaiHiyouCnt
        strctCalicData.KeijouRieki = gaku
        strctCalicData.KeijouRiekiCnt = cnt
    End Sub

    ' 税引前当期純利益＝経常利益＋特別利益－特別損失
    Private Sub GetZeibikimaeCalicData()
        ' Example: ordinary profit 2,000, extraordinary gains 100 and losses 300 give 1,800.
        ' Starting with an assignment is equivalent to adding to zero.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku = strctCalicData.KeijouRieki
        gaku += strctCalicData.TokubetuRieki
        gaku -= strctCalicData.TokubetuSonshitu
        cnt += strctCalicData.KeijouRiekiCnt
        cnt += strctCalicData.TokubetuRiekiCnt
        cnt += strctCalicData.TokubetuSonshituCnt
        strctCalicData.Zeibikimae = gaku
        strctCalicData.ZeibikimaeCnt = cnt
    End Sub

    ' 当期純利益＝税引前当期純利益－法人税、住民税及び事業税
    Private Sub GetToukiJunCalicData()
        ' Net profit is pre-tax profit minus the tax total. Its count includes every leaf count
        ' from sales down to tax.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku = strctCalicData.Zeibikimae
        gaku -= strctCalicData.Houjinzei
        cnt += strctCalicData.ZeibikimaeCnt
        cnt += strctCalicData.HoujinzeiCnt
        strctCalicData.ToukiJun = gaku
        strctCalicData.ToukiJunCnt = cnt
    End Sub

    ' 完成工事原価合計の計算
    Protected Sub GetKanseiKoujiGenkaCalicData()
        ' Four lines make up the completed-work cost. Labour outsourcing and personnel cost are
        ' not added here; CheckKanseiKoujiData only checks that they do not exceed labour and
        ' expenses.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With kouji
            If .DataKanseiKoujiGenkaData.Zairyouhi <> 0 Then
                gaku += .DataKanseiKoujiGenkaData.Zairyouhi
                cnt += 1
            End If
            If .DataKanseiKoujiGenkaData.Roumuhi <> 0 Then
                gaku += .DataKanseiKoujiGenkaData.Roumuhi
                cnt += 1
            End If
            If .DataKanseiKoujiGenkaData.Gaityuuhi <> 0 Then
                gaku += .DataKanseiKoujiGenkaData.Gaityuuhi
                cnt += 1
            End If
            If .DataKanseiKoujiGenkaData.Keihi <> 0 Then
                gaku += .DataKanseiKoujiGenkaData.Keihi
                cnt += 1
            End If
        End With
        strctCalicData.KanseiKoujiGenka = gaku
        strctCalicData.KanseiKoujiGenkaCnt = cnt
    End Sub

    ' 兼業事業売上原価報告書　合計の計算
    Protected Overridable Sub GetGoukeiCalicData()
        ' Opening inventory, purchases and ToukiSeizouGenka1 are summed. The stored manufacturing
        ' cost is used, not the recomputed SeizouGenka, because GetSeizouGenkaCalicData runs after
        ' this method.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With kengyou
            If .DataKengyouUriageGenkaData.KisyuTanaorosi <> 0 Then
                gaku += .DataKengyouUriageGenkaData.KisyuTanaorosi
                cnt += 1
            End If
            If .DataKengyouUriageGenkaData.ToukiShiire <> 0 Then
                gaku += .DataKengyouUriageGenkaData.ToukiShiire
                cnt += 1
            End If
            If .DataKengyouUriageGenkaData.ToukiSeizouGenka1 <> 0 Then
                gaku += .DataKengyouUriageGenkaData.ToukiSeizouGenka1
                cnt += 1
            End If
        End With
        strctCalicData.Goukei = gaku
        strctCalicData.GoukeiCnt = cnt
    End Sub

    ' 兼業事業売上原価＝合計－期末棚卸高
    Protected Overridable Sub GetKengyouGenkaCalicData()
        ' Subtracts closing inventory and counts it once even when it is zero, unlike the leaf
        ' methods, which count only nonzero lines. Example: Goukei 5,000 (cnt 3) and closing
        ' inventory 700 give 4,300 with cnt 4.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.Goukei
        cnt += strctCalicData.GoukeiCnt
        gaku -= kengyou.DataKengyouUriageGenkaData.KimatuTanaorosi
        cnt += 1
        strctCalicData.KengyouUriageGenka = gaku
        strctCalicData.KengyouUriageGenkaCnt = cnt
    End Sub

    ' 兼業事業売上原価報告書　小計の計算
    Protected Overridable Sub GetSyoukeiCalicData()
        ' Materials, labour and expenses. Outsourced processing is not added, because it is only
        ' checked against expenses.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        With kengyou
            If .DataKengyouUriageGenkaData.Zairyouhi <> 0 Then
                gaku += .DataKengyouUriageGenkaData.Zairyouhi
                cnt += 1
            End If
            If .DataKengyouUriageGenkaData.Roumuhi <> 0 Then
                gaku += .DataKengyouUriageGenkaData.Roumuhi
                cnt += 1
            End If
            If .DataKengyouUriageGenkaData.Keihi <> 0 Then
                gaku += .DataKengyouUriageGenkaData.Keihi
                cnt += 1
            End If
        End With
        strctCalicData.Syoukei = gaku
        strctCalicData.SyoukeiCnt = cnt
    End Sub

    ' 計＝小計＋期首仕掛品棚卸高
    Protected Overridable Sub GetKeiCalicData()
        ' Adds opening work in progress and, like closing inventory, always counts it, even when
        ' it is zero.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.Syoukei
        cnt += strctCalicData.SyoukeiCnt
        gaku += kengyou.DataKengyouUriageGenkaData.KisyuShikakari
        cnt += 1
        strctCalicData.Kei = gaku
        strctCalicData.KeiCnt = cnt
    End Sub

    ' 当期製品製造原価＝計－期末仕掛品棚卸高
    Protected Overridable Sub GetSeizouGenkaCalicData()
        ' Subtracts closing work in progress. Example: Kei 3,000 and closing 400 give 2,600, which
        ' must match the stored ToukiSeizouGenka2 within the count.
        Dim cnt As Integer
        Dim gaku As Long = 0
        cnt = 0
        gaku += strctCalicData.Kei
        cnt += strctCalicData.KeiCnt
        gaku -= kengyou.DataKengyouUriageGenkaData.KimatuShikakari
        cnt += 1
        strctCalicData.SeizouGenka = gaku
        strctCalicData.SeizouGenkaCnt = cnt
    End Sub

    ' 株主資本等変動計算書　準備金の合計（資本金の変動の行を除く）
    Protected Sub GetJunbikinCalicData()
        ' Adds the Junbikin column of rows 4 to 14, skipping row 5 and any row hendou3 cannot
        ' load. GetCalicData does not call this, so it must be called on its own before
        ' CheckHendouData uses the result.
        Dim gaku As Long = 0
        For gyou As Short = C_ZenZandaka To C_TouZandaka
            ' AndAlso stops after a failed GetData, so a row that did not load is never read.
            ' Example: 100 in row 4, 50 in row 5 and 100 in row 14 give 200.
            If gyou <> C_Hendou AndAlso hendou3.GetData(ShinsaCode, gyou) AndAlso hendou3.DataShihonHendouData.Junbikin <> 0 Then
                gaku += hendou3.DataShihonHendouData.Junbikin
            End If
        Next
        strctCalicData.Junbikin = gaku
    End Sub

    ' 株主資本等変動計算書　積立金の合計（資本金の変動の行を除く）
    Protected Sub GetTumitatekinCalicData()
        ' Same row walk as the reserve total, over the Tumitatekin column, with the same skip of
        ' row 5 and of rows that fail to load.
        Dim gaku As Long = 0
        For gyou As Short = C_ZenZandaka To C_TouZandaka
            If gyou <> C_Hendou AndAlso hendou3.GetData(ShinsaCode, gyou) AndAlso hendou3.DataShihonHendouData.Tumitatekin <> 0 Then
                gaku += hendou3.DataShihonHendouData.Tumitatekin
            End If
        Next
        strctCalicData.Tumitatekin = gaku
    End Sub

    ' 株主資本等変動計算書　指定1の行の合計
    Protected Sub GetTate1kinCalicData()
        ' Adds every column of row 10, total columns included. If the row cannot be loaded, the
        ' result is 0. Its one shown use is as the amount in CheckHendouData's name check.
        Dim gaku As Long = 0
        If hendou3.GetData(ShinsaCode, C_Shitei1) Then
            With hendou3.DataShihonHendouData
                If .Shihonkin <> 0 Then gaku += .Shihonkin
                If .ShihonJunbikin <> 0 Then gaku += .ShihonJunbikin
                If .ShinkabuSyouko <> 0 Then gaku += .ShinkabuSyouko
                If .SonotaJouyokin <> 0 Then gaku += .SonotaJouyokin
                If .JouyokinGoukei <> 0 Then gaku += .JouyokinGoukei
                If .RiekiJunbikin <> 0 Then gaku += .RiekiJunbikin
                If .Junbikin <> 0 Then gaku += .Junbikin
                If .Tumitatekin <> 0 Then gaku += .Tumitatekin
                If .KurikoshiRiekiJouyo <> 0 Then gaku += .KurikoshiRiekiJouyo
                If .RiekiJouyoGouokei <> 0 Then gaku += .RiekiJouyoGouokei
                If .JikoKabushiki <> 0 Then gaku += .JikoKabushiki
                If .JikoKabuSyouko <> 0 Then gaku += .JikoKabuSyouko
                If .KabunushiGoukei <> 0 Then gaku += .KabunushiGoukei
            End With
        End If
        strctCalicData.Tate1kin = gaku
    End Sub

    ' 株主資本等変動計算書　指定2の行の合計
    Protected Sub GetTate2kinCalicData()
        ' Same as the row 10 total, for row C_Shitei2; a row that fails to load leaves 0.
        Dim gaku As Long = 0
        If hendou3.GetData(ShinsaCode, C_Shitei2) Then
            With hendou3.DataShihonHendouData
                If .Shihonkin <> 0 Then gaku += .Shihonkin
                If .ShihonJunbikin <> 0 Then gaku += .ShihonJunbikin
                If .ShinkabuSyouko <> 0 Then gaku += .ShinkabuSyouko
                If .SonotaJouyokin <> 0 Then gaku += .SonotaJouyokin
                If .JouyokinGoukei <> 0 Then gaku += .JouyokinGoukei
                If .RiekiJunbikin <> 0 Then gaku += .RiekiJunbikin
                If .Junbikin <> 0 Then gaku += .Junbikin
                If .Tumitatekin <> 0 Then gaku += .Tumitatekin
                If .KurikoshiRiekiJouyo <> 0 Then gaku += .KurikoshiRiekiJouyo
                If .RiekiJouyoGouokei <> 0 Then gaku += .RiekiJouyoGouokei
                If .JikoKabushiki <> 0 Then gaku += .JikoKabushiki
                If .JikoKabuSyouko <> 0 Then gaku += .JikoKabuSyouko
                If .KabunushiGoukei <> 0 Then gaku += .KabunushiGoukei
            End With
        End If
        strctCalicData.Tate2kin = gaku
    End Sub

    '--------------------------------------------------------------------------------------------------------
    ' 貸借対照表の各項目のチェック項目を定義する
    '
    '   各合計の項目は、貸借対照表の額　と　計算された額を比べる
    Protected Overridable Sub CheckTaisyakuData()
        ' 流動資産
        ' 貸借対照表
        JudgeData("貸借対照表", "流動資産合計", strctTaisyakuData.RyuudouShisan, strctCalicData.RyuudouShisan, strctCalicData.RyuudouShisanCnt)

        ' 有形固定資産
        ' 貸借対照表
        JudgeData("貸借対照表", "建物・構築物合計", strctTaisyakuData.Tatemono, strctCalicData.Tatemono, strctCalicData.TatemonoCnt)

        ' 貸借対照表
        JudgeData("貸借対照表", "機械・運搬具合計", strctTaisyakuData.Kikai, strctCalicData.Kikai, strctCalicData.KikaiCnt)

        ' 貸借対照表
        JudgeData("貸借対照表", "工具器具・備品合計", strctTaisyakuData.Kougu, strctCalicData.Kougu, strctCalicData.KouguCnt)

        ' 貸借対照表
        JudgeData("貸借対照表", "リース資産計", strctTaisyakuData.LeaseShisan, strctCalicData.KoteiLeaseShisan, strctCalicData.KoteiLeaseShisanCnt)

        ' 貸借対照表
        JudgeData("貸借対照表", "その他の固定資産合計", strctTaisyakuData.SonotaKoteiShisan, strctCalicData.SonotaKoteiShisan, strctCalicData.SonotaKoteiShisanCnt)

        ' 貸借対照表
        JudgeData("貸借対照表", "有形固定資産合計", strctTaisyakuData.YuukeiKoteiShisan, strctCalicData.YuukeiKoteiShisan, strctCalicData.YuukeiKoteiShisanCnt)

        ' 無形固定資産
        ' 貸借対照表
        JudgeData("貸借対照表", "無形固定資産合計", strctTaisyakuData.MukeiKoteiShisan, strctCalicData.MukeiKoteiShisan, strctCalicData.MukeiKoteiShisanCnt)

        ' 投資その他の資産
        ' 貸借対照表
        JudgeData("貸借対照表", "投資その他の資産合計", strctTaisyakuData.SonotaShisan, strctCalicData.SonotaShisan, strctCalicData.SonotaShisanCnt)

        ' 貸借対照表
        JudgeData("貸借対照表", "固定資産合計", strctTaisyakuData.KoteiShisan, strctCalicData.KoteiShisan, strctCalicData.KoteiShisanCnt)

        ' 繰延資産
        ' 貸借対照表
        JudgeData("貸借対照表", "繰延資産合計", strctTaisyakuData.KurinobeShisan, strctCalicData.KurinobeShisan, strctCalicData.KurinobeShisanCnt)

        ' 負債の部
        ' 流動負債
        ' 貸借対照表
        JudgeData("貸借対照表", "流動負債合計", strctTaisyakuData.RyuudouHusai, strctCalicData.RyuudouHusai, strctCalicData.RyuudouHusaiCnt)

        ' 固定負債
        ' 貸借対照表
        JudgeData("貸借対照表", "固定負債合計", strctTaisyakuData.KoteiHusai, strctCalicData.KoteiHusai, strctCalicData.KoteiHusaiCnt)

        ' 純資産の部
        ' 株主資本
        ' 貸借対照表
        JudgeData("貸借対照表", "資本剰余金合計", strctTaisyakuData.ShihonJouyo, strctCalicData.ShihonJouyo, strctCalicData.ShihonJouyoCnt)

        ' 貸借対照表
        JudgeData("貸借対照表", "利益剰余金合計", strctTaisyakuData.RiekiJouyo, strctCalicData.RiekiJouyo, strctCalicData.RiekiJouyoCnt)
        ' 貸借対照表
        JudgeData("貸借対照表", "株主資本合計", strctTaisyakuData.KabunushiShihon, strctCalicData.KabunushiShihon, strctCalicData.KabunushiShihonCnt)
        ' 貸借対照表
        JudgeData("貸借対照表", "評価・換算差額等計", strctTaisyakuData.Hyouka, strctCalicData.Hyouka, strctCalicData.HyoukaCnt)
        ' 貸借対照表
        JudgeData("貸借対照表", "資産合計", strctTaisyakuData.Shisan, strctCalicData.Shisan, strctCalicData.ShisanCnt)
        ' 貸借対照表
        JudgeData("貸借対照表", "負債合計", strctTaisyakuData.Husai, strctCalicData.Husai, strctCalicData.HusaiCnt)
        ' 貸借対照表
        JudgeData("貸借対照表", "純資産合計", strctTaisyakuData.JunShisan, strctCalicData.JunShisan, strctCalicData.JunShisanCnt)

        ' 貸借対照表
        JudgeData("貸借対照表", "負債純資産合計", strctTaisyakuData.HusaiJunShisan, strctCalicData.HusaiJunShisan, strctCalicData.HusaiJunShisanCnt)
        ' 資産の部の合計額＝負債・純資産の部の合計額となるかチェック
        JudgeData2("貸借対照表", "資産合計=負債純資産合計", "資産合計", "負債純資産合計", strctTaisyakuData.Shisan, strctTaisyakuData.HusaiJunShisan)
        '--------------------------------------------------------------------------------------------------------------------


    End Sub

    ''' <summary>
    ''' 貸借対照表の補足情報である明細情報チェック
    ''' 流動資産、固定資産、流動負債、固定負債、純資産の中の
    ''' 任意入力により、金額が入っている場合、名称入っている
    ''' という制約を想定した場合のチェック
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub CheckTaisyakuKamoku()
        ' Each call requires a name only when its amount is positive or exactly -1; any other
        ' amount gives OK. Every call adds a row, so the result list has one row per free line
        ' even when nothing was entered.
        With tl1
            '貸借対照表
            JudgeData4("貸借対照表", "流動資産　販売用資産（上書き可能）の名称", .DataTaisyakuShisanData.Ryuudou_Kamoku11, .DataTaisyakuShisanData.Ryuudou_Gaku11)
            '貸借対照表
            JudgeData4("貸借対照表", "流動資産　未収入金（上書き可能）の名称", .DataTaisyakuShisanData.Ryuudou_Kamoku12, .DataTaisyakuShisanData.Ryuudou_Gaku12)
            '貸借対照表
            JudgeData4("貸借対照表", "流動資産　立替金（上書き可能）の名称", .DataTaisyakuShisanData.Ryuudou_Kamoku13, .DataTaisyakuShisanData.Ryuudou_Gaku13)
            '貸借対照表
            JudgeData4("貸借対照表", "流動資産　仮払金（上書き可能）の名称", .DataTaisyakuShisanData.Ryuudou_Kamoku14, .DataTaisyakuShisanData.Ryuudou_Gaku14)
            '貸借対照表
            JudgeData4("貸借対照表", "流動資産　任意勘定科目１の名称", .DataTaisyakuShisanData.Ryuudou_Kamoku1, .DataTaisyakuShisanData.Ryuudou_Gaku1)
            '貸借対照表
            JudgeData4("貸借対照表", "流動資産　任意勘定科目２の名称", .DataTaisyakuShisanData.Ryuudou_Kamoku2, .DataTaisyakuShisanData.Ryuudou_Gaku2)
            '貸借対照表
            JudgeData4("貸借対照表", "流動資産　任意勘定科目３の名称", .DataTaisyakuShisanData.Ryuudou_Kamoku3, .DataTaisyakuShisanData.Ryuudou_Gaku3)
            '貸借対照表
            JudgeData4("貸借対照表", "流動資産　任意勘定科目４の名称", .DataTaisyakuShisanData.Ryuudou_Kamoku4, .DataTaisyakuShisanData.Ryuudou_Gaku4)
            '貸借対照表
            JudgeData4("貸借対照表", "流動資産　任意勘定科目５の名称", .DataTaisyakuShisanData.Ryuudou_Kamoku5, .DataTaisyakuShisanData.Ryuudou_Gaku5)
            '貸借対照表
            JudgeData4("貸借対照表", "流動資産　任意勘定科目６の名称", .DataTaisyakuShisanData.Ryuudou_Kamoku6, .DataTaisyakuShisanData.Ryuudou_Gaku6)
            '貸借対照表
            JudgeData4("貸借対照表", "流動資産　任意勘定科目７の名称", .DataTaisyakuShisanData.Ryuudou_Kamoku7, .DataTaisyakuShisanData.Ryuudou_Gaku7)

            ' 無形固定資産
            '貸借対照表
            JudgeData4("貸借対照表", "無形固定資産　任意勘定科目１の名称", .DataTaisyakuShisanData.Mukei_Kamoku1, .DataTaisyakuShisanData.Mukei_Gaku1)
            '貸借対照表
            JudgeData4("貸借対照表", "無形固定資産　任意勘定科目２の名称", .DataTaisyakuShisanData.Mukei_Kamoku2, .DataTaisyakuShisanData.Mukei_Gaku2)
            '貸借対照表
            JudgeData4("貸借対照表", "無形固定資産　任意勘定科目３の名称", .DataTaisyakuShisanData.Mukei_Kamoku3, .DataTaisyakuShisanData.Mukei_Gaku3)

            ' 投資その他の資産(投資等)はチェックしない

            ' 投資その他の資産(その他)
            '貸借対照表
            JudgeData4("貸借対照表", "投資その他の資産　任意勘定科目１の名称", .DataTaisyakuShisanData.Sonota_Kamoku1, .DataTaisyakuShisanData.Sonota_Gaku1)
            '貸借対照表
            JudgeData4("貸借対照表", "投資その他の資産　任意勘定科目２の名称", .DataTaisyakuShisanData.Sonota_Kamoku2, .DataTaisyakuShisanData.Sonota_Gaku2)
            '貸借対照表
            JudgeData4("貸借対照表", "投資その他の資産　任意勘定科目３の名称", .DataTaisyakuShisanData.Sonota_Kamoku3, .DataTaisyakuShisanData.Sonota_Gaku3)
            '貸借対照表
            JudgeData4("貸借対照表", "投資その他の資産　任意勘定科目４の名称", .DataTaisyakuShisanData.Sonota_Kamoku4, .DataTaisyakuShisanData.Sonota_Gaku4)
            '貸借対照表
            JudgeData4("貸借対照表", "投資その他の資産　任意勘定科目５の名称", .DataTaisyakuShisanData.Sonota_Kamoku5, .DataTaisyakuShisanData.Sonota_Gaku5)
            '貸借対照表
            JudgeData4("貸借対照表", "投資その他の資産　任意勘定科目６の名称", .DataTaisyakuShisanData.Sonota_Kamoku6, .DataTaisyakuShisanData.Sonota_Gaku6)
            '貸借対照表
            JudgeData4("貸借対照表", "投資その他の資産　任意勘定科目７の名称", .DataTaisyakuShisanData.Sonota_Kamoku7, .DataTaisyakuShisanData.Sonota_Gaku7)
        End With

        ' Before the blank test, the provision name has the '・・・' run and the suffix '引当金'
        ' removed, so a name made only of those parts counts as blank. Example: '・・・引当金' becomes
        ' empty, and with Hikiatekin 500 the row is NG.
        With tl2
            ' 流動負債
            '貸借対照表
            Dim v As String = ""
            ' If the stored name is Nothing, v stays empty, so a positive amount fails the check
            ' instead of raising an error on Replace.
            If .DataTaisyakuHusaiJunshisanData.HikiatekinMei IsNot Nothing Then
                v = .DataTaisyakuHusaiJunshisanData.HikiatekinMei.Replace("・・・", "")
                v = v.Replace("引当金", "")
            End If
            JudgeData4("貸借対照表", "流動負債　引当金の名称", v, .DataTaisyakuHusaiJunshisanData.Hikiatekin)


            '貸借対照表 
            '流動負債　借受金（上書き可能）の名称
            JudgeData4("貸借対照表", "流動負債　借受金（上書き可能）の名称", .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku11, .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku11)

            '貸借対照表 
            '流動負債　任意勘定科目１の名称
            JudgeData4("貸借対照表", "流動負債　任意勘定科目１の名称", .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku1, .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku1)

            '貸借対照表 
            '流動負債　任意勘定科目２の名称
            JudgeData4("貸借対照表", "流動負債　任意勘定科目２の名称", .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku2, .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku2)

            '貸借対照表 
            '流動負債　任意勘定科目３の名称
            JudgeData4("貸借対照表", "流動負債　任意勘定科目３の名称", .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku3, .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku3)

            '貸借対照表 
            '流動負債　任意勘定科目４の名称
            JudgeData4("貸借対照表", "流動負債　任意勘定科目４の名称", .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku4, .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku4)

            '貸借対照表 
            '流動負債　任意勘定科目５の名称
            JudgeData4("貸借対照表", "流動負債　任意勘定科目５の名称", .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku5, .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku5)

            '貸借対照表 
            '流動負債　任意勘定科目６の名称
            JudgeData4("貸借対照表", "流動負債　任意勘定科目６の名称", .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku6, .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku6)

            '貸借対照表 
            '流動負債　任意勘定科目７の名称
            JudgeData4("貸借対照表", "流動負債　任意勘定科目７の名称", .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku7, .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku7)

            '貸借対照表 
            '流動負債　任意勘定科目８の名称
            JudgeData4("貸借対照表", "流動負債　任意勘定科目８の名称", .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku8, .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku8)

            '貸借対照表 
            '流動負債　任意勘定科目９の名称
            JudgeData4("貸借対照表", "流動負債　任意勘定科目９の名称", .DataTaisyakuHusaiJunshisanData.Ryuudou_Kamoku9, .DataTaisyakuHusaiJunshisanData.Ryuudou_Gaku9)

            ' 固定負債
            '貸借対照表
            v = ""
            ' Same cleaning for the fixed-liability provision name. v is reset to empty just
            ' above, so the current-liability name cannot carry over when this one is Nothing.
            If .DataTaisyakuHusaiJunshisanData.Kotei_HikiatekinMei IsNot Nothing Then
                v = .DataTaisyakuHusaiJunshisanData.Kotei_HikiatekinMei.Replace("・・・", "")
                v = v.Replace("引当金", "")
            End If
            JudgeData4("貸借対照表", "固定負債　引当金の名称", v, .DataTaisyakuHusaiJunshisanData.Kotei_Hikiatekin)

            '貸借対照表
            '固定負債　任意勘定科目１の名称
            JudgeData4("貸借対照表", "固定負債　任意勘定科目１の名称", .DataTaisyakuHusaiJunshisanData.Kotei_Kamoku1, .DataTaisyakuHusaiJunshisanData.Kotei_Gaku1)

            '貸借対照表
            '固定負債　任意勘定科目２の名称
            JudgeData4("貸借対照表", "固定負債　任意勘定科目２の名称", .DataTaisyakuHusaiJunshisanData.Kotei_Kamoku2, .DataTaisyakuHusaiJunshisanData.Kotei_Gaku2)

            '貸借対照表
            '固定負債　任意勘定科目３の名称
            JudgeData4("貸借対照表", "固定負債　任意勘定科目３の名称", .DataTaisyakuHusaiJunshisanData.Kotei_Kamoku3, .DataTaisyakuHusaiJunshisanData.Kotei_Gaku3)

            '貸借対照表
            '固定負債　任意勘定科目４の名称
            JudgeData4("貸借対照表", "固定負債　任意勘定科目４の名称", .DataTaisyakuHusaiJunshisanData.Kotei_Kamoku4, .DataTaisyakuHusaiJunshisanData.Kotei_Gaku4)

            '貸借対照表
            '固定負債　任意勘定科目５の名称
            JudgeData4("貸借対照表", "固定負債　任意勘定科目５の名称", .DataTaisyakuHusaiJunshisanData.Kotei_Kamoku5, .DataTaisyakuHusaiJunshisanData.Kotei_Gaku5)

            ' 純資産の部
            ' 株主資本
            ' 準備金の名称のチェック
            v = ""
            ' The reserve name has '・・・' and the suffix '準備金' removed before the blank test, after
            ' v is reset as above.
            If .DataTaisyakuHusaiJunshisanData.JunbikinMei IsNot Nothing Then
                v = .DataTaisyakuHusaiJunshisanData.JunbikinMei.Replace("・・・", "")
                v = v.Replace("準備金", "")
            End If
            JudgeData4("貸借対照表", "株主資本　準備金の名称", v, .DataTaisyakuHusaiJunshisanData.Junbikin)

            ' その他の利益剰余金の内訳　積立金
            v = ""
            ' The fund name is cleaned of '・・・' and '積立金', and then checked against Tumitatekin.
            If .DataTaisyakuHusaiJunshisanData.TumitatekinMei IsNot Nothing Then
                v = .DataTaisyakuHusaiJunshisanData.TumitatekinMei.Replace("・・・", "")
                v = v.Replace("積立金", "")
            End If
            JudgeData4("貸借対照表", "株主資本　積立金の名称", v, .DataTaisyakuHusaiJunshisanData.Tumitatekin)
        End With
    End Sub

    ''' <summary>
    ''' Compares each stored income statement total with its recomputed value, using that value's
    ''' leaf count as tolerance. Gross profit appears twice, once against each of its two
    ''' recomputations.
    ''' </summary>
    Protected Overridable Sub CheckSonekiData()

        ' 損益計算書の各合計をチェックする

        ' 売上高
        JudgeData("損益計算書", "売上高合計", strctSonekiData.Uriagedaka, strctCalicData.Uriagedaka, strctCalicData.UriagedakaCnt)

        ' 売上原価
        JudgeData("損益計算書", "売上原価合計", strctSonekiData.UriageGenka, strctCalicData.UriageGenka, strctCalicData.UriageGenkaCnt)

        ' 完成工事総利益
        JudgeData("損益計算書", "完成工事総利益（損失）合計", strctSonekiData.KanseiKoujiSou, strctCalicData.KanseiKoujiSou, strctCalicData.KanseiKoujiSouCnt)

        ' 兼業事業総利益
        JudgeData("損益計算書", "兼業事業総利益（損失）合計", strctSonekiData.KengyouJigyouSou, strctCalicData.KengyouJigyouSou, strctCalicData.KengyouJigyouSouCnt)

        ' 売上総利益
        JudgeData("損益計算書", "売上総利益（損失）合計", strctSonekiData.UriageSou, strctCalicData.UriageSou, strctCalicData.UriageSouCnt)

        ' 販売費及び一般管理費
        JudgeData("損益計算書", "販売費及び一般管理費合計", strctSonekiData.HanbaiKanri, strctCalicData.HanbaiKanri, strctCalicData.HanbaiKanriCnt)

        ' 営業外収益
        JudgeData("損益計算書", "営業外収益合計", strctSonekiData.EigyougaiSyuueki, strctCalicData.EigyougaiSyuueki, strctCalicData.EigyougaiSyuuekiCnt)

        ' 営業外費用
        JudgeData("損益計算書", "営業外費用合計", strctSonekiData.EigyougaiHiyou, strctCalicData.EigyougaiHiyou, strctCalicData.EigyougaiHiyouCnt)

        ' 特別利益
        JudgeData("損益計算書", "特別利益合計", strctSonekiData.TokubetuRieki, strctCalicData.TokubetuRieki, strctCalicData.TokubetuRiekiCnt)

        ' 特別損失
        JudgeData("損益計算書", "特別損失合計", strctSonekiData.TokubetuSonshitu, strctCalicData.TokubetuSonshitu, strctCalicData.TokubetuSonshituCnt)

        ' 法人税、住民税及び事業税
        JudgeData("損益計算書", "法人税、住民税及び事業税合計", strctSonekiData.Houjinzei, strctCalicData.Houjinzei, strctCalicData.HoujinzeiCnt)

        ' 売上総利益＝売上高－売上原価
        ' 損益計算書
        JudgeData("損益計算書", "売上総利益（損失）", strctSonekiData.UriageSou2, strctCalicData.UriageSou2, strctCalicData.UriageSou2Cnt)

        ' 営業利益＝売上総利益－販売費及び一般管理費
        ' 損益計算書
        JudgeData("損益計算書", "営業利益（損失）", strctSonekiData.EigyouRieki, strctCalicData.EigyouRieki, strctCalicData.EigyouRiekiCnt)

        ' 経常利益＝営業利益＋営業外収益－営業外費用
        ' 損益計算書
        JudgeData("損益計算書", "経常利益（損失）", strctSonekiData.KeijouRieki, strctCalicData.KeijouRieki, strctCalicData.KeijouRiekiCnt)

        ' 税引前当期純利益(損失)＝経常利益＋特別利益－特別損失
        ' 損益計算書
        JudgeData("損益計算書", "税引前当期純利益（損失）合計", strctSonekiData.Zeibikimae, strctCalicData.Zeibikimae, strctCalicData.ZeibikimaeCnt)

        ' 当期純利益(損失)＝税引前当期純利益(損失)－｛法人税、住民税及び事業税｝
        ' 損益計算書
        JudgeData("損益計算書", "当期純利益（損失）合計", strctSonekiData.ToukiJun, strctCalicData.ToukiJun, strctCalicData.ToukiJunCnt)

    End Sub

    ''' <summary>
    ''' 損益計算書の任意勘定科目について、金額が入っている場合に名称が入っているかをチェックする
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub CheckSonekiKamoku()
        ' Name checks for the income statement's free-named lines, with the same rule as on the
        ' balance sheet: an amount that is positive or exactly -1 needs a non-empty name.
        With sel
            '販売費及び一般管理費
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目１の名称", .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku1, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku1)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目２の名称", .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku2, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku2)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目３の名称", .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku3, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku3)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目４の名称", .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku4, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku4)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目５の名称", .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku5, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku5)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目６の名称", .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku6, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku6)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目７の名称", .DataSonekiKeisanSyoData.HanbaiKanri_Kamoku7, .DataSonekiKeisanSyoData.HanbaiKanri_Gaku7)

            '営業外収益
            JudgeData4("損益計算書", "営業外収益　任意勘定科目１の名称", .DataSonekiKeisanSyoData.Syuueki_Kamoku1, .DataSonekiKeisanSyoData.Syuueki_Gaku1)
            ' Non-operating income has four free-named lines, against seven for selling and
            ' administrative expenses, matching the fields summed in the recomputations.
            JudgeData4("損益計算書", "営業外収益　任意勘定科目２の名称", .DataSonekiKeisanSyoData.Syuueki_Kamoku2, .DataSonekiKeisanSyoData.Syuueki_Gaku2)
            JudgeData4("損益計算書", "営業外収益　任意勘定科目３の名称", .DataSonekiKeisanSyoData.Syuueki_Kamoku3, .DataSonekiKeisanSyoData.Syuueki_Gaku3)
            JudgeData4("損益計算書", "営業外収益　任意勘定科目４の名称", .DataSonekiKeisanSyoData.Syuueki_Kamoku4, .DataSonekiKeisanSyoData.Syuueki_Gaku4)

            '営業外費用
            JudgeData4("損益計算書", "営業外費用　任意勘定科目１の名称", .DataSonekiKeisanSyoData.Hiyou_Kamoku1, .DataSonekiKeisanSyoData.Hiyou_Gaku1)
            JudgeData4("損益計算書", "営業外費用　任意勘定科目２の名称", .DataSonekiKeisanSyoData.Hiyou_Kamoku2, .DataSonekiKeisanSyoData.Hiyou_Gaku2)
            JudgeData4("損益計算書", "営業外費用　任意勘定科目３の名称", .DataSonekiKeisanSyoData.Hiyou_Kamoku3, .DataSonekiKeisanSyoData.Hiyou_Gaku3)
            JudgeData4("損益計算書", "営業外費用　任意勘定科目４の名称", .DataSonekiKeisanSyoData.Hiyou_Kamoku4, .DataSonekiKeisanSyoData.Hiyou_Gaku4)

            '特別利益
            JudgeData4("損益計算書", "特別利益　任意勘定科目１の名称", .DataSonekiKeisanSyoData.Rieki_Kamoku1, .DataSonekiKeisanSyoData.Rieki_Gaku1)
            JudgeData4("損益計算書", "特別利益　任意勘定科目２の名称", .DataSonekiKeisanSyoData.Rieki_Kamoku2, .DataSonekiKeisanSyoData.Rieki_Gaku2)
            JudgeData4("損益計算書", "特別利益　任意勘定科目３の名称", .DataSonekiKeisanSyoData.Rieki_Kamoku3, .DataSonekiKeisanSyoData.Rieki_Gaku3)
            ' The last free-named line for extraordinary gains. The losses below follow the same
            ' four-line pattern.
            JudgeData4("損益計算書", "特別利益　任意勘定科目４の名称", .DataSonekiKeisanSyoData.Rieki_Kamoku4, .DataSonekiKeisanSyoData.Rieki_Gaku4)

            '特別損失
            JudgeData4("損益計算書", "特別損失　任意勘定科目１の名称", .DataSonekiKeisanSyoData.Sonshitu_Kamoku1, .DataSonekiKeisanSyoData.Sonshitu_Gaku1)
            JudgeData4("損益計算書", "特別損失　任意勘定科目２の名称", .DataSonekiKeisanSyoData.Sonshitu_Kamoku2, .DataSonekiKeisanSyoData.Sonshitu_Gaku2)
            JudgeData4("損益計算書", "特別損失　任意勘定科目３の名称", .DataSonekiKeisanSyoData.Sonshitu_Kamoku3, .DataSonekiKeisanSyoData.Sonshitu_Gaku3)
            JudgeData4("損益計算書", "特別損失　任意勘定科目４の名称", .DataSonekiKeisanSyoData.Sonshitu_Kamoku4, .DataSonekiKeisanSyoData.Sonshitu_Gaku4)


        End With
    End Sub

    ''' <summary>
    ''' Two "at least" checks ensure each included amount does not exceed the line that contains it;
    ''' for example, labour 1,000 with outsourced labour 1,200 is NG. The stored cost total is then
    ''' compared with the four-line sum.
    ''' </summary>
    Private Sub CheckKanseiKoujiData()

        ' 完成工事原価報告書の労務費と（うち労務外注費）、経費と（うち人件費）は
        ' 内数で計上するため、「以上」で判定する
        JudgeData2("完成工事原価報告書", "労務費と（うち労務外注費）", "労務費", "（うち労務外注費）", strctSumData.Roumuhi, strctSumData.RoumuGaityuuhi, True)
        JudgeData2("完成工事原価報告書", "経費と（うち人件費）", "経費", "（うち人件費）", strctSumData.Keihi, strctSumData.Jinkenhi, True)
        ' Uses the count from GetKanseiKoujiGenkaCalicData as tolerance, at most 4 because only
        ' four lines are summed.
        JudgeData("完成工事原価報告書", "完成工事原価合計", strctSumData.KanseiKoujiGenka, strctCalicData.KanseiKoujiGenka, strctCalicData.KanseiKoujiGenkaCnt)
    End Sub

    ''' <summary>
    ''' Checks the side-business report in the order of its lines. The count-based tolerances come
    ''' from methods that count inventory and work-in-progress lines even when they are zero.
    ''' </summary>
    Protected Sub CheckKengyouGenkaData()
        ' 兼業事業売上原価報告書の経費と（うち外注加工費）は内数で計上するため、「以上」で判定する

        ' 兼業事業売上原価報告書
        JudgeData("兼業事業売上原価報告書", "合計", strctSumData.Goukei, strctCalicData.Goukei, strctCalicData.GoukeiCnt)
        JudgeData("兼業事業売上原価報告書", "兼業事業売上原価合計", strctSumData.KengyouUriageGenka, strctCalicData.KengyouUriageGenka, strctCalicData.KengyouUriageGenkaCnt)
        ' With bOver True, expenses must be at least the outsourced processing they include; equal
        ' values pass.
        JudgeData2("兼業事業売上原価報告書", "経費と（うち外注加工費）", "経費", "（うち外注加工費）", strctSumData.KengyouKeihi, strctSumData.GaityuuKakouhi, True)
        JudgeData("兼業事業売上原価報告書", "小計", strctSumData.Syoukei, strctCalicData.Syoukei, strctCalicData.SyoukeiCnt)
        JudgeData("兼業事業売上原価報告書", "計", strctSumData.Kei, strctCalicData.Kei, strctCalicData.KeiCnt)
        JudgeData("兼業事業売上原価報告書", "当期製品製造原価合計", strctSumData.SeizouGenka, strctCalicData.SeizouGenka, strctCalicData.SeizouGenkaCnt)

    End Sub

    ''' <summary>
    ''' Name checks for the equity-change statement. The names come from GetSumData, and the amounts
    ''' from the four equity-change total helpers, which must have run first because GetCalicData
    ''' does not fill those fields.
    ''' </summary>
    Private Sub CheckHendouData()

        ' 準備金・積立金の名称
        JudgeData4("株主資本変動等報告書", "準備金の名称", strctSumData.JunbikinName.Replace("準備金", ""), strctCalicData.Junbikin)
        JudgeData4("株主資本変動等報告書", "積立金の名称", strctSumData.TumitatekinName.Replace("積立金", ""), strctCalicData.Tumitatekin)

        ' 株主資本等変動計算書に記載する項目の名称
        JudgeData4("株主資本変動等報告書", "任意勘定科目（上）の名称", strctSumData.TateKamoku1, strctCalicData.Tate1kin)
        JudgeData4("株主資本変動等報告書", "任意勘定科目（下）の名称", strctSumData.TateKamoku2, strctCalicData.Tate2kin)

    End Sub

    ''' <summary>
    ''' Cross-statement checks by exact equality, with no tolerance: the cost on the income
    ''' statement against each report's own total, and the report's two manufacturing-cost figures
    ''' against each other.
    ''' </summary>
    Protected Overridable Sub CheckGenkaData()
        ' 同じ内容を別々の帳票で持っている箇所の整合をチェックする
        ' 完成工事原価
        JudgeData2("完成工事原価", "損益計算書と完成工事原価報告書", "損益計算書", "完成工事原価報告書", strctSonekiData.SonekiKoujiGenka, strctSumData.KanseiKoujiGenka)
        ' 当期製品製造原価
        JudgeData2("当期製品製造原価", "兼業事業売上原価報告書", "当期製品製造原価", "当期製品製造原価（合計）", strctSumData.SeizouGenka1, strctSumData.SeizouGenka)
        ' 兼業事業売上原価
        JudgeData2("兼業事業売上原価", "損益計算書と兼業事業売上原価報告書", "損益計算書", "兼業事業売上原価報告書", strctSonekiData.SonekiKengyouGenka, strctSumData.KengyouUriageGenka)
    End Sub

    ''' <summary>
    ''' Compares application values with the statements by exact equality, and only when CanUseForm
    ''' was True in CheckSum. IsKojin True drops the capital comparison; the equity and operating
    ''' profit comparisons still run.
    ''' </summary>
    Protected Sub CheckSonotaZaimuData(ByVal IsKojin As Boolean)
        If useForm = True Then
            '　申請時資本金 = 貸借対照表資本金 　　　ただし、個人ではない
            If IsKojin = False Then JudgeData2("その他財務", "資本金", "（申請）資本金", "（財務諸表）資本金", strctSumData.ShinseiShinon, strctTaisyakuData.ZaimuShion)
            '　申請時自己資本 = 純資産
            JudgeData2("その他財務", "自己資本・純資産", "（申請）自己資本額", "（財務諸表）純資産合計", strctSumData.ShinseiJikoShihon, strctTaisyakuData.JunShisan)
            ' 申請時営業利益 = 損益計算書営業利益     
            JudgeData2("その他財務", "営業利益", "（申請）営業利益", "（財務諸表）営業利益", strctSumData.ShinseiRieki, strctSonekiData.EigyouRieki)
        Else
            ' チェックなし
            Return
        End If

    End Sub

    ''' <summary>
    ''' Checks that a tax treatment was chosen in the notes, using the text copied from Tyu2_5_2,
    ''' but only when CanUseForm was True.
    ''' </summary>
    Private Sub CheckSonotaData()
        ' 注記表　税金処理方法が選択されているか

        If useForm = True Then
            ' チェック
            JudgeData3("注記表", "税金処理方法の選択", strctSumData.ZeiSyori)
        Else
            ' チェックなし
            Return
        End If
    End Sub


    ''' <summary>
    ''' Compares a stored amount with a recomputed one, allowing a difference up to gosa, the count
    ''' of nonzero lines behind it. Example: 1,000,002 against 1,000,000 with gosa 3 is OK, and NG
    ''' with gosa 1. With gosa 0, only an exact match passes.
    ''' </summary>
    Protected Sub JudgeData(ByVal report As String, ByVal item As String, ByVal input As Long, ByVal calic As Long, ByVal gosa As Integer)
        Dim res As String

        ' In this single-line If, both statements before Else belong to the NG branch, so a pass
        ' sets only res and never clears ErrorFlag.
        If Math.Abs(input - calic) > gosa Then res = "NG" : ErrorFlag = True Else res = "OK"

        strctJudge.ReportName = report                              ' 帳票名称
        strctJudge.CheckItem = item                                 ' チェック項目
        ' Amounts are stored as text with thousands separators: 1234567 becomes "1,234,567", and
        ' negatives keep their minus sign.
        strctJudge.InputData = String.Format("{0:#,0}", input)      ' 入力されている数値
        strctJudge.CalicData = String.Format("{0:#,0}", calic)      ' 計算している数値
        strctJudge.Result = res                                     ' 結果

        ' Adds a copy of strctJudge to ListJudge; the same variable is then reused for the next
        ' check.
        ListJudge.Add(strctJudge)

    End Sub

    ''' <summary>
    ''' 二つの金額を比較する
    ''' </summary>
    ''' <param name="bOver">True の場合は「等しい」ではなく「以上」で判定する</param>
    ''' <remarks></remarks>
    Protected Sub JudgeData2(ByVal report As String, ByVal item As String, ByVal NameA As String, ByVal NameB As String, ByVal inputA As Long, ByVal inputB As Long, Optional ByVal bOver As Boolean = False)
        ' Compares two entered amounts with no tolerance: they must be equal, or with bOver, A
        ' must be at least B. Example with bOver: 800 and 800 is OK, 800 and 801 is NG.
        Dim res As String
        If bOver Then
            If inputA >= inputB Then
                res = "OK"
            Else
                res = "NG"
                ErrorFlag = True
            End If
        Else
            If inputA = inputB Then
                res = "OK"
            Else
                res = "NG"
                ErrorFlag = True
            End If
        End If

        strctJudge.ReportName = report                      ' 帳票名称
        strctJudge.CheckItem = item                         ' チェック項目
        ' Each side is labelled, for example "労務費 : 1,000", so the row shows which two figures
        ' were compared.
        strctJudge.InputData = NameA & " : " & String.Format("{0:#,0}", inputA)      ' 入力されている数値
        strctJudge.CalicData = NameB & " : " & String.Format("{0:#,0}", inputB)  ' 計算している数値
        strctJudge.Result = res                             ' 結果

        ListJudge.Add(strctJudge)

    End Sub

    ''' <summary>
    ''' Marks the row NG when the text is empty. The row carries no amounts, only the report, the
    ''' item and the result.
    ''' </summary>
    Protected Sub JudgeData3(ByVal report As String, ByVal item As String, ByVal input As String)

        Dim res As String

        If input.Equals("") Or IsDBNull(input) Then res = "NG" : ErrorFlag = True Else res = "OK"

        strctJudge.ReportName = report                      ' 帳票名称
        strctJudge.CheckItem = item                         ' チェック項目
        strctJudge.InputData = ""                           ' 入力されている数値
        strctJudge.CalicData = ""                           ' 計算している数値
        strctJudge.Result = res                             ' 結果

        ListJudge.Add(strctJudge)
    End Sub

    ''' <summary>
    ''' 金額が入力されている場合に名称が入力されているかを判定する
    ''' 金額欄はすべてLongで統一しているため、valはLongを指定している
    ''' </summary>
    ''' <param name="report">帳票名称</param>
    ''' <param name="item">チェック項目</param>
    ''' <param name="input">名称</param>
    ''' <param name="val">金額</param>
    ''' <remarks></remarks>
    Protected Sub JudgeData4(ByVal report As String, ByVal item As String, ByVal input As String, ByVal val As Long)
        ' Starts as OK, and only an amount above zero or exactly -1 triggers the name test.
        ' Example: 500 with an empty name is NG, while 0 or -20 is OK whatever the name.
        Dim res As String = "OK"

        If 0 < val Or -1 = val Then
            If input.Equals("") Then res = "NG" : ErrorFlag = True
        End If


        strctJudge.ReportName = report                      ' 帳票名称
        strctJudge.CheckItem = item                         ' チェック項目
        strctJudge.InputData = ""                           ' 入力されている数値
        strctJudge.CalicData = ""                           ' 計算している数値
        strctJudge.Result = res                             ' 結果

        ListJudge.Add(strctJudge)
    End Sub

    ''' <summary>
    ''' 格納されたデータを一斉表示する
    ''' </summary>
    Protected Sub DispError()

        ' Closes any loaded result form and replaces it with a new one, so each display uses a
        ' fresh form. Show is modeless, so CheckSum returns while the form stays open.
        If FormOpenMode() Then Form.Close()
        Form = New CiicExcelOutCheckForm()
        ' The form receives this list object itself. The next CheckSum assigns a new list rather
        ' than clearing this one, so a form still open keeps its rows.
        Form.SetJudeList(ListJudge)
        Form.SetShinsaCode(ShinsaCode)
        Form.Show()

    End Sub

    ''' <summary>
    ''' Each amount has a matching Cnt of nonzero lines, which JudgeData uses as its tolerance. The
    ''' four equity-change totals have no Cnt because they only feed name checks.
    ''' </summary>
    Protected Structure CalicData
        Dim RyuudouShisan As Long
        Dim RyuudouShisanCnt As Integer
        Dim Tatemono As Long
        Dim TatemonoCnt As Integer
        Dim Kikai As Long
        Dim KikaiCnt As Integer
        Dim Kougu As Long
        Dim KouguCnt As Integer
        Dim KoteiLeaseShisan As Long
        Dim KoteiLeaseShisanCnt As Integer
        Dim SonotaKoteiShisan As Long
        Dim SonotaKoteiShisanCnt As Integer
        Dim YuukeiKoteiShisan As Long
        Dim YuukeiKoteiShisanCnt As Integer
        Dim MukeiKoteiShisan As Long
        Dim MukeiKoteiShisanCnt As Integer
        Dim SonotaShisan As Long
        Dim SonotaShisanCnt As Integer
        Dim KoteiShisan As Long
        Dim KoteiShisanCnt As Integer
        Dim KurinobeShisan As Long
        Dim KurinobeShisanCnt As Integer
        Dim RyuudouHusai As Long
        Dim RyuudouHusaiCnt As Integer
        Dim KoteiHusai As Long
        Dim KoteiHusaiCnt As Integer
        Dim ShihonJouyo As Long
        Dim ShihonJouyoCnt As Integer
        Dim RiekiJouyo As Long
        Dim RiekiJouyoCnt As Integer
        Dim KabunushiShihon As Long
        Dim KabunushiShihonCnt As Integer
        Dim Hyouka As Long
        Dim HyoukaCnt As Integer
        Dim Shisan As Long
        Dim ShisanCnt As Integer
        Dim Husai As Long
        Dim HusaiCnt As Integer
        Dim JunShisan As Long
        Dim JunShisanCnt As Integer
        Dim HusaiJunShisan As Long
        Dim HusaiJunShisanCnt As Integer
        Dim Uriagedaka As Long
        Dim UriagedakaCnt As Integer
        Dim UriageGenka As Long
        Dim UriageGenkaCnt As Integer
        Dim KanseiKoujiSou As Long
        Dim KanseiKoujiSouCnt As Integer
        Dim KengyouJigyouSou As Long
        Dim KengyouJigyouSouCnt As Integer
        Dim UriageSou As Long
        Dim UriageSouCnt As Integer
        Dim HanbaiKanri As Long
        Dim HanbaiKanriCnt As Integer
        Dim EigyougaiSyuueki As Long
        Dim EigyougaiSyuuekiCnt As Integer
        Dim EigyougaiHiyou As Long
        Dim EigyougaiHiyouCnt As Integer
        Dim TokubetuRieki As Long
        Dim TokubetuRiekiCnt As Integer
        Dim TokubetuSonshitu As Long
        Dim TokubetuSonshituCnt As Integer
        Dim Zeibikimae As Long
        Dim ZeibikimaeCnt As Integer
        Dim Houjinzei As Long
        Dim HoujinzeiCnt As Integer
        Dim UriageSou2 As Long
        Dim UriageSou2Cnt As Integer
        Dim EigyouRieki As Long
        Dim EigyouRiekiCnt As Integer
        Dim KeijouRieki As Long
        Dim KeijouRiekiCnt As Integer
        Dim ToukiJun As Long
        Dim ToukiJunCnt As Integer
        Dim KanseiKoujiGenka As Long
        Dim KanseiKoujiGenkaCnt As Integer
        ''' <summary>
        ''' These four fields are filled only by the equity-change total helpers, not by
        ''' GetCalicData.
        ''' </summary>
        Dim Junbikin As Long
        Dim Tumitatekin As Long
        Dim Tate1kin As Long
        Dim Tate2kin As Long
        Dim Goukei As Long
        Dim GoukeiCnt As Integer
        Dim KengyouUriageGenka As Long
        Dim KengyouUriageGenkaCnt As Integer
        Dim Syoukei As Long
        Dim SyoukeiCnt As Integer
        Dim Kei As Long
        Dim KeiCnt As Integer
        Dim SeizouGenka As Long
        Dim SeizouGenkaCnt As Integer


    End Structure

    ''' <summary>
    ''' One displayed result row. Every field is text, the amounts are already formatted, and Result
    ''' is "OK" or "NG". It is public because the list is handed to the form.
    ''' </summary>
    Public Structure Judge
        Public ReportName As String
        Public CheckItem As String
        Public InputData As String
        Public CalicData As String
        Public Result As String
    End Structure

    ''' <summary>
    ''' Stored income statement figures copied in GetSumData. UriageSou and UriageSou2 hold the same
    ''' stored value, which is checked against two different recomputations.
    ''' </summary>
    Protected Structure SonekiData
        Dim Uriagedaka As Long
        Dim UriageGenka As Long
        Dim KanseiKoujiSou As Long
        Dim KengyouJigyouSou As Long
        Dim UriageSou As Long
        Dim HanbaiKanri As Long
        Dim EigyougaiSyuueki As Long
        Dim EigyougaiHiyou As Long
        Dim TokubetuRieki As Long
        Dim TokubetuSonshitu As Long
        Dim Zeibikimae As Long
        Dim Houjinzei As Long
        Dim UriageSou2 As Long
        Dim EigyouRieki As Long
        Dim KeijouRieki As Long
        Dim ToukiJun As Long
        Dim SonekiKoujiGenka As Long
        Dim SonekiKengyouGenka As Long
        Dim JigyouRieki As Long
    End Structure

    ''' <summary>
    ''' Mixed amounts and names from several reports. JudgeData and JudgeData2 compare the amounts;
    ''' JudgeData3 and JudgeData4 check the names.
    ''' </summary>
    Protected Structure SumData
        Dim Roumuhi As Long
        Dim RoumuGaityuuhi As Long
        Dim Keihi As Long
        Dim Jinkenhi As Long
        Dim KanseiKoujiGenka As Long
        Dim Goukei As Long
        Dim KengyouUriageGenka As Long
        Dim KengyouKeihi As Long
        Dim GaityuuKakouhi As Long
        Dim Syoukei As Long
        Dim Kei As Long
        Dim SeizouGenka As Long
        ''' <summary>
        ''' Like every String field in this structure, Nothing until GetSumData assigns it.
        ''' </summary>
        Dim JunbikinName As String
        Dim TumitatekinName As String
        Dim TateKamoku1 As String
        Dim TateKamoku2 As String
        Dim SeizouGenka1 As Long
        Dim ShinseiShinon As Long
        Dim ShinseiJikoShihon As Long
        Dim ShinseiRieki As Long
        Dim ZeiSyori As String
    End Structure

    ''' <summary>
    ''' Stored balance sheet totals from GetSumData. ZaimuShion holds the capital figure that
    ''' CheckSonotaZaimuData compares with the application.
    ''' </summary>
    Protected Structure TaisyakuData
        ' 資産の部
        Dim RyuudouShisan As Long                   ' 流動資産の合計金額
        Dim Tatemono As Long
        Dim Kikai As Long
        Dim Kougu As Long
        Dim LeaseShisan As Long
        Dim SonotaKoteiShisan As Long
        Dim YuukeiKoteiShisan As Long
        Dim MukeiKoteiShisan As Long
        Dim SonotaShisan As Long
        Dim KoteiShisan As Long
        Dim KurinobeShisan As Long          ' 繰延資産の合計金額
        ' 負債の部
        Dim RyuudouHusai As Long
        Dim KoteiHusai As Long
        ' 純資産の部
        ' 株主資本
        Dim ShihonJouyo As Long
        Dim RiekiJouyo As Long
        Dim KabunushiShihon As Long
        Dim Hyouka As Long
        ''' <summary>
        ''' Copied from ShinkabuYoyaku in GetSumData. No shown check reads it, because the net
        ''' assets recomputation reads the table field directly.
        ''' </summary>
        Dim Shinkabu As Long
        Dim Shisan As Long
        Dim Husai As Long
        Dim JunShisan As Long
        Dim HusaiJunShisan As Long

        ' 資本金
        Dim ZaimuShion As Long
        Dim Saiken As Long
        Dim KisyuShihon As Long
        Dim KariKanjou As Long
        Dim KashiKanjou As Long
        Dim JigyouRieki As Long
    End Structure
End Class
