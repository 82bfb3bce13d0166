' Cross-checks one set of financial statements for an examination code. The label "事業主利益" marks it
' as a sole-proprietor's set. It loads the asset half of the balance sheet, the liabilities and
' net-assets half, the income statement, the side-business cost-of-sales report and the
' management-scale record. It copies the totals that were entered into the inherited
' strctTaisyakuData, strctSonekiData and strctSumData, and rebuilds the same totals from the line
' items into strctCalicData. Each stated/computed pair, with a count of the nonzero items behind
' it, then goes to the inherited JudgeData family. CheckSum fixes the order: load, copy, compute,
' check, display.
Option Strict Off
Option Explicit On

''' <summary>
''' Members marked Shadows hide base members of the same name by name, not by virtual dispatch.
''' Calls made from this class's own code, including the overriding CheckSum, reach these versions,
''' while the calls the code makes to GetHusaiCalicData, GetUriageSouCalicData,
''' GetKeijouRiekiCalicData and similar reach the inherited members.
''' </summary>
Public Class CiicExcelOutCheckKojin
    Inherits CiicExcelOutCheck

    ''' <summary>
    ''' Asset half of the balance sheet. It is loaded in GetDBData and read by GetSumData,
    ''' GetRyuudouShisanCalicData, GetKoteiShisanCalicData and CheckTaisyakuKamoku.
    ''' </summary>
    Dim tl1 As New DbTableKojinTaisyakuShisan
    ''' <summary>
    ''' Liabilities and net-assets half of the balance sheet. It feeds the stated totals, the
    ''' liability and net-asset sums and the liability account-name checks.
    ''' </summary>
    Dim tl2 As New DbTableKojinTaisyakuHusaiJunshisan
    ''' <summary>
    ''' Income statement table. It supplies the stated profit figures and every item summed by the
    ''' sales, cost, gross profit, selling/admin and non-operating methods.
    ''' </summary>
    Dim sel As New DbTableKojinSonekiKeisanSyo
    Dim kouji As New DbTableKanseiKoujiGenka
    ''' <summary>
    ''' Side-business cost-of-sales report. Its stated totals go to strctSumData, and its item
    ''' fields feed GetGoukeiCalicData through GetSeizouGenkaCalicData.
    ''' </summary>
    Dim kengyou As New DbTableKengyouUriageGenka
    Dim kj As New DbTableKeieiKiboJoukyou
    Dim th1 As New DbTableTyukihyo1
    Dim th2 As New DbTableTyukihyo2
    Dim th3 As New DbTableTyukiTorihiki

    ''' <summary>
    ''' Runs every step for one examination code and returns the inherited ErrorFlag. The disp flag
    ''' only decides whether DispError runs on a clean result.
    ''' </summary>
    Public Overrides Function CheckSum(ShinsaCode As Integer, Optional disp As Boolean = True, Optional CanUseForm As Boolean = False) As Boolean

        ' A new list is created on each call, so results from an earlier CheckSum call are not
        ' mixed into this run.
        ListJudge = New List(Of Judge)

        'データベースから各帳表データ取得
        GetDBData(ShinsaCode)

        '各帳表の合計データ取得
        GetSumData()

        '計算データ取得
        GetCalicData()

        '各内容のチェック
        CheckTaisyakuData()
        ' Account-name checks read the raw table fields directly, so they do not depend on the
        ' totals computed above.
        CheckTaisyakuKamoku()
        CheckSonekiData()
        CheckSonekiKamoku()
        CheckKengyouGenkaData()
        CheckGenkaData()
        ' The extra financial check runs only when PFlag of the loaded management-scale record is
        ' above zero. A zero or negative value skips it.
        If kj.DataKeieiKiboJoukyouData.PFlag > 0 Then
            CheckSonotaZaimuData(True)
        End If
        ' With disp True the results are always shown. With disp False they are shown only when
        ' ErrorFlag is True, so a silent caller sees nothing on a clean run.
        If disp = True Then
            DispError()
        Else
            If ErrorFlag = True Then
                DispError()
            End If
        End If

        ' This is the same flag that decides display when disp is False.
        Return ErrorFlag
    End Function

    ''' <summary>
    ''' Loads every table the checks read. A failed load only shows a message box pointing the user
    ''' to the input screen named in it. Nothing stops CheckSum, so the later steps run on whatever
    ''' the table objects hold.
    ''' </summary>
    Private Shadows Sub GetDBData(ByVal ShinsaCode As Integer)
        ' VB's And does not short-circuit, so all three GetData calls run even if an earlier one
        ' returns False. A single message covers any combination of failures.
        If tl1.GetData(ShinsaCode) And tl2.GetData(ShinsaCode) And sel.GetData(ShinsaCode) Then
        Else
            MessageBox.Show("今期の財務諸表データがありません。" & Chr(13) & Chr(10) & "「財務諸表入力」にて設定してください。")
        End If

        ' The side-business report is loaded with -1 as its second argument. Failure gives its own
        ' message and does not affect the loads above.
        If kengyou.GetData(ShinsaCode, -1) Then
        Else
            MessageBox.Show("兼業事業売上原価報告書データがありません。" & Chr(13) & Chr(10) & "「財務諸表入力」にて設定してください。")
        End If

        ' The management-scale record is loaded last. CheckSum later reads its PFlag whether or
        ' not this load succeeded.
        If kj.GetData(ShinsaCode) Then
        Else
            MessageBox.Show("経営規模・状況データがありません。" & Chr(13) & Chr(10) & "「経営事項審査申請書入力」にて設定してください。")
        End If
    End Sub


    ''' <summary>
    ''' Copies the totals as they were entered on each statement. These are the "stated" side of
    ''' every comparison, against which the recomputed values in strctCalicData are judged.
    ''' </summary>
    Private Shadows Sub GetSumData()

        With tl1
            strctTaisyakuData.RyuudouShisan = .DataKojinTaisyakuShisanData.RyuudouShisan
            strctTaisyakuData.KoteiShisan = .DataKojinTaisyakuShisanData.KoteiShisan
            strctTaisyakuData.Shisan = .DataKojinTaisyakuShisanData.Shisan
            ' Saiken is copied here as a stated figure, and GetKoteiShisanCalicData also counts it
            ' as one of the fixed-asset items.
            strctTaisyakuData.Saiken = .DataKojinTaisyakuShisanData.Saiken
        End With

        With tl2

            strctTaisyakuData.RyuudouHusai = .DataKojinTaisyakuHusaiJunshisanData.RyuudouHusai
            strctTaisyakuData.KoteiHusai = .DataKojinTaisyakuHusaiJunshisanData.KoteiHusai
            strctTaisyakuData.Husai = .DataKojinTaisyakuHusaiJunshisanData.Husai
            strctTaisyakuData.JunShisan = .DataKojinTaisyakuHusaiJunshisanData.JunShisan
            strctTaisyakuData.HusaiJunShisan = .DataKojinTaisyakuHusaiJunshisanData.HusaiJunshisan
            strctTaisyakuData.ZaimuShion = .DataKojinTaisyakuHusaiJunshisanData.KisyuShihon
            strctTaisyakuData.KisyuShihon = .DataKojinTaisyakuHusaiJunshisanData.KisyuShihon
            strctTaisyakuData.KariKanjou = .DataKojinTaisyakuHusaiJunshisanData.KariKanjou
            strctTaisyakuData.KashiKanjou = .DataKojinTaisyakuHusaiJunshisanData.KashiKanjou
            ' Rieki is stored as the stated profit on the balance sheet. GetJunShisanCalicData
            ' also adds the same field into computed net assets.
            strctTaisyakuData.JigyouRieki = .DataKojinTaisyakuHusaiJunshisanData.Rieki
        End With

        With sel

            strctSonekiData.Uriagedaka = .DataKojinSonekiKeisanSyoData.Uriagedaka
            strctSonekiData.UriageGenka = .DataKojinSonekiKeisanSyoData.UriageGenka
            strctSonekiData.KanseiKoujiSou = .DataKojinSonekiKeisanSyoData.KanseiSouRiekiSon
            strctSonekiData.KengyouJigyouSou = .DataKojinSonekiKeisanSyoData.KengyouSouRiekiSon
            strctSonekiData.UriageSou = .DataKojinSonekiKeisanSyoData.UriageSouRiekiSon
            strctSonekiData.HanbaiKanri = .DataKojinSonekiKeisanSyoData.HanbaiKanri
            strctSonekiData.EigyougaiSyuueki = .DataKojinSonekiKeisanSyoData.EigyougaiSyuueki
            strctSonekiData.EigyougaiHiyou = .DataKojinSonekiKeisanSyoData.EigyougaiHiyou
            ' UriageSou2 receives the same source field as UriageSou. CheckSonekiData therefore
            ' compares one stated gross profit against two separately computed values.
            strctSonekiData.UriageSou2 = .DataKojinSonekiKeisanSyoData.UriageSouRiekiSon
            strctSonekiData.EigyouRieki = .DataKojinSonekiKeisanSyoData.EigyouRiekiSon
            ' The stated proprietor profit is later judged against the computed KeijouRieki, not
            ' against an item of the same name.
            strctSonekiData.JigyouRieki = .DataKojinSonekiKeisanSyoData.JigyounushiRiekiSon
            strctSonekiData.SonekiKoujiGenka = .DataKojinSonekiKeisanSyoData.KanseiKoujiGenka
            ' The income statement's side-business cost of sales is kept separately so that
            ' CheckGenkaData can set it against the figure in the side-business report.
            strctSonekiData.SonekiKengyouGenka = .DataKojinSonekiKeisanSyoData.KengyouUriageGenka
        End With

        ' Syoukei takes ToukiSouHiyou, SeizouGenka takes ToukiSeizouGenka2, and SeizouGenka1 takes
        ' ToukiSeizouGenka1. CheckGenkaData compares the last two with each other.
        With kengyou
            strctSumData.Goukei = .DataKengyouUriageGenkaData.Goukei
            strctSumData.KengyouUriageGenka = .DataKengyouUriageGenkaData.KengyouUriageGenka
            strctSumData.KengyouKeihi = .DataKengyouUriageGenkaData.Keihi
            strctSumData.GaityuuKakouhi = .DataKengyouUriageGenkaData.GaityuuKakouhi
            strctSumData.Syoukei = .DataKengyouUriageGenkaData.ToukiSouHiyou
            strctSumData.Kei = .DataKengyouUriageGenkaData.Kei
            strctSumData.SeizouGenka = .DataKengyouUriageGenkaData.ToukiSeizouGenka2
            strctSumData.SeizouGenka1 = .DataKengyouUriageGenkaData.ToukiSeizouGenka1
        End With

        ' Three stated figures from the management-scale record are stored next to the
        ' side-business totals in strctSumData.
        With kj
            strctSumData.ShinseiShinon = .DataKeieiKiboJoukyouData.ShihonSyusshi
            strctSumData.ShinseiJikoShihon = .DataKeieiKiboJoukyouData.KijunJikoShihon
            strctSumData.ShinseiRieki = .DataKeieiKiboJoukyouData.KijunRieki
        End With

    End Sub


    ''' <summary>
    ''' The order of these calls matters because later steps read earlier results from
    ''' strctCalicData. GetShisanCalicData needs both asset totals, and GetHusaiJunShisanCalicData
    ''' needs Husai from GetHusaiCalicData. The side-business chain runs Goukei, then
    ''' KengyouUriageGenka, then Syoukei, then Kei, then SeizouGenka. Moving a step before its input
    ''' would make it read whatever the field held before.
    ''' </summary>
    Private Shadows Sub GetCalicData()

        '流動資産計数計算
        GetRyuudouShisanCalicData()

        '固定資産計数計算
        GetKoteiShisanCalicData()

        '流動負債計数計算
        GetRyuudouHusaiCalicData()

        '固定負債計数計算
        GetKoteiHusaiCalicData()

        '資産合計計数計算
        GetShisanCalicData()

        '負債合計計数計算
        GetHusaiCalicData()

        '純資産計数計算
        GetJunShisanCalicData()

        '負債純資産合計額計数計算
        GetHusaiJunShisanCalicData()

        '売上高（完成工事売上高＋兼業事業売上高）計数計算
        GetUriagedakaCalicData()

        '売上原価（完成工事原価＋兼業事業売上原価）計数計算
        GetUriageGenkaCalicData()

        '完成工事総利益（損失）計数計算
        GetKanseiKoujiSouCalicData()

        '兼業事業総利益（損失）計数計算
        GetKengyouJigyouSouCalicData()

        '売上総利益（損失）計数計算
        GetUriageSouCalicData()

        '販売費及び一般管理費計数計算
        GetHanbaiKanriCalicData()

        '営業外収益計数計算
        GetEigyougaiSyuuekiCalicData()

        '営業外費用計数計算
        GetEigyougaiHiyouCalicData()

        '売上総利益（損失）計数計算
        GetUriageSou2CalicData()

        '営業利益（損失）計数計算
        GetEigyouRiekiCalicData()

        '経常利益（損失）計数計算
        GetKeijouRiekiCalicData()

        '合計
        GetGoukeiCalicData()

        '兼業事業売上原価計数計算
        GetKengyouGenkaCalicData()

        '小計
        GetSyoukeiCalicData()

        '計
        GetKeiCalicData()

        '当期総製造費用計数計算
        GetSeizouGenkaCalicData()

    End Sub

    ''' <summary>
    ''' Each nonzero current-asset field is added, and each one adds 1 to cnt, so cnt counts the
    ''' items actually entered. Zero fields are skipped and leave both unchanged. An empty sheet
    ''' gives sum 0 and cnt 0. The sum and count are stored as RyuudouShisan and RyuudouShisanCnt
    ''' for CheckTaisyakuData and GetShisanCalicData.
    ''' </summary>
    Private Shadows Sub GetRyuudouShisanCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With tl1
            If .DataKojinTaisyakuShisanData.GenkinYokin <> 0 Then
                ' Plain assignment here equals adding, because sum starts at 0 and this is the
                ' first item.
                sum = .DataKojinTaisyakuShisanData.GenkinYokin
                cnt = cnt + 1
            End If
            If .DataKojinTaisyakuShisanData.UketoriTegata <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.UketoriTegata
                cnt = cnt + 1
            End If
            If .DataKojinTaisyakuShisanData.Misyuukin <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Misyuukin
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.UrikakeKin <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.UrikakeKin
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Yuukasyouken <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Yuukasyouken
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Shisyutukin <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Shisyutukin
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Zairyou <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Zairyou
                cnt = cnt + 1
            End If

            ' The numbered Gaku fields are the amounts whose entered names CheckTaisyakuKamoku
            ' checks. Numbers 11 to 14 come first here, before 1 to 7.
            If .DataKojinTaisyakuShisanData.Ryuudou_Gaku11 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Gaku11
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Ryuudou_Gaku12 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Gaku12
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Ryuudou_Gaku13 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Gaku13
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Ryuudou_Gaku14 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Gaku14
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Ryuudou_Gaku1 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Gaku1
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Ryuudou_Gaku2 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Gaku2
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Ryuudou_Gaku3 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Gaku3
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Ryuudou_Gaku4 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Gaku4
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Ryuudou_Gaku5 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Gaku5
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Ryuudou_Gaku6 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Gaku6
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Ryuudou_Gaku7 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Gaku7
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Ryuudou_Sonota <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Ryuudou_Sonota
                cnt = cnt + 1
            End If

            ' The bad-debt allowance is the only current-asset item subtracted, yet it still adds
            ' 1 to the count. Example: GenkinYokin 500, UrikakeKin 300 and Kashidaore 20 give sum
            ' 780 and cnt 3.
            If .DataKojinTaisyakuShisanData.Ryuudou_Kashidaore <> 0 Then
                sum = sum - .DataKojinTaisyakuShisanData.Ryuudou_Kashidaore
                cnt = cnt + 1
            End If

        End With

        ' These results are read again by GetShisanCalicData, so this method must run first.
        strctCalicData.RyuudouShisan = sum
        strctCalicData.RyuudouShisanCnt = cnt

    End Sub


    ''' <summary>
    ''' Fixed-asset total, built the same way from nonzero fields only, with every item added and
    ''' none subtracted.
    ''' </summary>
    Private Shadows Sub GetKoteiShisanCalicData()

        Dim sum As Long = 0
        Dim cnt As Integer = 0
        With tl1
            If .DataKojinTaisyakuShisanData.Tatemono <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Tatemono
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Kikai <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Kikai
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Kougu <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Kougu
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Toti <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Toti
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.KensetuKari <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.KensetuKari
                cnt = cnt + 1
            End If

            ' Saiken is summed as a fixed asset here. Its stated value is also copied separately
            ' in GetSumData.
            If .DataKojinTaisyakuShisanData.Saiken <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Saiken
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Kotei_Gaku1 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Kotei_Gaku1
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Kotei_Gaku2 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Kotei_Gaku2
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Kotei_Gaku3 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Kotei_Gaku3
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Kotei_Gaku4 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Kotei_Gaku4
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Kotei_Gaku5 <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Kotei_Gaku5
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuShisanData.Kotei_Sonota <> 0 Then
                sum = sum + .DataKojinTaisyakuShisanData.Kotei_Sonota
                cnt = cnt + 1
            End If

        End With

        strctCalicData.KoteiShisan = sum
        strctCalicData.KoteiShisanCnt = cnt

    End Sub


    ''' <summary>
    ''' Current-liability total from the liabilities table, built the same way: each nonzero field
    ''' is added and counted once.
    ''' </summary>
    Private Shadows Sub GetRyuudouHusaiCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With tl2

            If .DataKojinTaisyakuHusaiJunshisanData.ShiharaiTegata <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.ShiharaiTegata
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.KoujiMibarai <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.KoujiMibarai
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.KaikakeKin <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.KaikakeKin
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Kariire <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Kariire
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Mibaraikin <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Mibaraikin
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.MibaraiShouhizei <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.MibaraiShouhizei
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.MibaraiHiyou <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.MibaraiHiyou
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.MiseiUkeire <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.MiseiUkeire
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Azukari <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Azukari
                cnt = cnt + 1
            End If

            ' Hikiatekin is summed like the other items. Its entered name is checked separately in
            ' CheckTaisyakuKamoku after the word for allowance is stripped.
            If .DataKojinTaisyakuHusaiJunshisanData.Hikiatekin <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Hikiatekin
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku1 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku1
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku2 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku2
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku3 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku3
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku4 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku4
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku5 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku5
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku6 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku6
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku7 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku7
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku8 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku8
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku9 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku9
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku10 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku10
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Sonota <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Sonota
                cnt = cnt + 1
            End If

        End With

        ' These values are not read by the net-asset steps in this file. They go to
        ' CheckTaisyakuData.
        strctCalicData.RyuudouHusai = sum
        strctCalicData.RyuudouHusaiCnt = cnt

    End Sub


    ''' <summary>
    ''' Fixed-liability total: long-term borrowings plus five numbered free-form lines and the
    ''' "other" line. Only nonzero values are added and counted.
    ''' </summary>
    Private Shadows Sub GetKoteiHusaiCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With tl2

            If .DataKojinTaisyakuHusaiJunshisanData.TyoukiKariire <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.TyoukiKariire
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku1 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku1
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku2 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku2
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku3 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku3
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku4 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku4
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku5 <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku5
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Kotei_Sonota <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Kotei_Sonota
                cnt = cnt + 1
            End If

        End With

        strctCalicData.KoteiHusai = sum
        strctCalicData.KoteiHusaiCnt = cnt

    End Sub

    ''' <summary>
    ''' Adds the two computed asset totals and their counts without reading any table. Example:
    ''' current 780 (cnt 3) plus fixed 1,200 (cnt 2) gives Shisan 1,980 and ShisanCnt 5.
    ''' </summary>
    Private Shadows Sub GetShisanCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        sum = sum + strctCalicData.RyuudouShisan
        sum = sum + strctCalicData.KoteiShisan

        strctCalicData.Shisan = sum

        cnt = cnt + strctCalicData.RyuudouShisanCnt
        cnt = cnt + strctCalicData.KoteiShisanCnt

        strctCalicData.ShisanCnt = cnt

    End Sub


    ''' <summary>
    ''' Net assets are opening capital plus KariKanjou plus Rieki minus KashiKanjou, using nonzero
    ''' fields only. Example: 500, 100, 200 and 150 give 500 + 100 + 200 - 150 = 650 with cnt 4.
    ''' </summary>
    Private Shadows Sub GetJunShisanCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With tl2

            If .DataKojinTaisyakuHusaiJunshisanData.KisyuShihon <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.KisyuShihon
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.KariKanjou <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.KariKanjou
                cnt = cnt + 1
            End If

            ' KashiKanjou is subtracted but, like the other items, still adds 1 to the count.
            If .DataKojinTaisyakuHusaiJunshisanData.KashiKanjou <> 0 Then
                sum = sum - .DataKojinTaisyakuHusaiJunshisanData.KashiKanjou
                cnt = cnt + 1
            End If

            If .DataKojinTaisyakuHusaiJunshisanData.Rieki <> 0 Then
                sum = sum + .DataKojinTaisyakuHusaiJunshisanData.Rieki
                cnt = cnt + 1
            End If
        End With

        strctCalicData.JunShisan = sum
        strctCalicData.JunShisanCnt = cnt
    End Sub

    ''' <summary>
    ''' Adds the computed liability total to the stated net assets from strctTaisyakuData, not the
    ''' computed JunShisan. The count therefore includes only the liability items. Example: Husai
    ''' 1,000 (cnt 6) plus stated JunShisan 400 gives 1,400 with cnt 6. Both GetHusaiCalicData and
    ''' GetSumData must have run before this.
    ''' </summary>
    Private Shadows Sub GetHusaiJunShisanCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        sum = sum + strctCalicData.Husai
        sum = sum + strctTaisyakuData.JunShisan

        cnt = cnt + strctCalicData.HusaiCnt

        strctCalicData.HusaiJunShisan = sum
        strctCalicData.HusaiJunShisanCnt = cnt

    End Sub


    ''' <summary>
    ''' Sales are completed-work sales plus side-business sales. The count is 0, 1 or 2 depending on
    ''' how many are nonzero.
    ''' </summary>
    Private Shadows Sub GetUriagedakaCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With sel

            If .DataKojinSonekiKeisanSyoData.KanseiKouji <> 0 Then
                sum = .DataKojinSonekiKeisanSyoData.KanseiKouji
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.KengyouUriage <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.KengyouUriage
                cnt = cnt + 1
            End If
        End With

        strctCalicData.Uriagedaka = sum
        strctCalicData.UriagedakaCnt = cnt
    End Sub
    ''' <summary>
    ''' Cost of sales is completed-work cost plus side-business cost, each added only when nonzero.
    ''' </summary>
    Private Shadows Sub GetUriageGenkaCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With sel

            If .DataKojinSonekiKeisanSyoData.KanseiKoujiGenka <> 0 Then
                sum = .DataKojinSonekiKeisanSyoData.KanseiKoujiGenka
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.KengyouUriageGenka <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.KengyouUriageGenka
                cnt = cnt + 1
            End If
        End With

        strctCalicData.UriageGenka = sum
        strctCalicData.UriageGenkaCnt = cnt

    End Sub
    ''' <summary>
    ''' Completed-work gross profit is sales minus cost. Example: 1,000 - 700 gives 300 with cnt 2.
    ''' If only the cost is entered, the result is negative, for example -700 with cnt 1.
    ''' </summary>
    Private Shadows Sub GetKanseiKoujiSouCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With sel

            If .DataKojinSonekiKeisanSyoData.KanseiKouji <> 0 Then
                sum = .DataKojinSonekiKeisanSyoData.KanseiKouji
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.KanseiKoujiGenka <> 0 Then
                sum = sum - .DataKojinSonekiKeisanSyoData.KanseiKoujiGenka
                cnt = cnt + 1
            End If
        End With

        strctCalicData.KanseiKoujiSou = sum
        strctCalicData.KanseiKoujiSouCnt = cnt

    End Sub

    ''' <summary>
    ''' Side-business gross profit works the same way: side-business sales minus their cost,
    ''' counting whichever of the two is nonzero.
    ''' </summary>
    Private Shadows Sub GetKengyouJigyouSouCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With sel

            If .DataKojinSonekiKeisanSyoData.KengyouUriage <> 0 Then
                sum = .DataKojinSonekiKeisanSyoData.KengyouUriage
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.KengyouUriageGenka <> 0 Then
                sum = sum - .DataKojinSonekiKeisanSyoData.KengyouUriageGenka
                cnt = cnt + 1
            End If

        End With
        strctCalicData.KengyouJigyouSou = sum
        strctCalicData.KengyouJigyouSouCnt = cnt

    End Sub

    ''' <summary>
    ''' Selling and administrative expenses: fifteen named expense fields, seven numbered free-form
    ''' lines and miscellaneous expenses. Each is added and counted only when nonzero.
    ''' </summary>
    Private Shadows Sub GetHanbaiKanriCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With sel

            If .DataKojinSonekiKeisanSyoData.Kyuuryou <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Kyuuryou
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Taisyokukin <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Taisyokukin
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.HouteiHukuri <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.HouteiHukuri
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.HukuriKousei <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.HukuriKousei
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Syuuzeniji <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Syuuzeniji
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Jimuyouhin <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Jimuyouhin
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.TuushinKoutuu <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.TuushinKoutuu
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Kounetuhi <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Kounetuhi
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.KoukokuSenden <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.KoukokuSenden
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Kousaihi <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Kousaihi
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Kihukin <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Kihukin
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.TidaiYatin <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.TidaiYatin
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.GenkaSyoukyaku <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.GenkaSyoukyaku
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Sozeikouka <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Sozeikouka
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Hokenryou <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Hokenryou
                cnt = cnt + 1
            End If

            ' The numbered lines are the amounts whose names CheckSonekiKamoku checks.
            If .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku1 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku1
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku2 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku2
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku3 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku3
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku4 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku4
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku5 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku5
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku6 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku6
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku7 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku7
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Zappi <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Zappi
                cnt = cnt + 1
            End If

        End With

        strctCalicData.HanbaiKanri = sum
        strctCalicData.HanbaiKanriCnt = cnt
    End Sub

    ''' <summary>
    ''' Non-operating income: interest and dividends received, four numbered lines and "other". Zero
    ''' fields are skipped.
    ''' </summary>
    Private Shadows Sub GetEigyougaiSyuuekiCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With sel

            If .DataKojinSonekiKeisanSyoData.UketoriRisokuHaitou <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.UketoriRisokuHaitou
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Syuueki_Gaku1 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Syuueki_Gaku1
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Syuueki_Gaku2 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Syuueki_Gaku2
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Syuueki_Gaku3 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Syuueki_Gaku3
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Syuueki_Gaku4 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Syuueki_Gaku4
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Syuueki_Sonota <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Syuueki_Sonota
                cnt = cnt + 1
            End If

        End With

        strctCalicData.EigyougaiSyuueki = sum
        strctCalicData.EigyougaiSyuuekiCnt = cnt
    End Sub

    ''' <summary>
    ''' Non-operating expenses: interest paid, four numbered lines and "other", totalled the same
    ''' way as the income side.
    ''' </summary>
    Private Shadows Sub GetEigyougaiHiyouCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With sel

            If .DataKojinSonekiKeisanSyoData.ShiharaiRisoku <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.ShiharaiRisoku
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Hiyou_Gaku1 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Hiyou_Gaku1
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Hiyou_Gaku2 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Hiyou_Gaku2
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Hiyou_Gaku3 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Hiyou_Gaku3
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Hiyou_Gaku4 <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Hiyou_Gaku4
                cnt = cnt + 1
            End If
            If .DataKojinSonekiKeisanSyoData.Hiyou_Sonota <> 0 Then
                sum = sum + .DataKojinSonekiKeisanSyoData.Hiyou_Sonota
                cnt = cnt + 1
            End If

        End With

        strctCalicData.EigyougaiHiyou = sum
        strctCalicData.EigyougaiHiyouCnt = cnt

    End Sub

    ''' <summary>
    ''' First step of the side-business cost chain: opening inventory plus purchases plus this
    ''' period's manufacturing cost, each added only when nonzero. Protected, so derived classes can
    ''' call it too.
    ''' </summary>
    Protected Shadows Sub GetGoukeiCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        With kengyou

            If .DataKengyouUriageGenkaData.KisyuTanaorosi <> 0 Then
                sum = sum + .DataKengyouUriageGenkaData.KisyuTanaorosi
                cnt = cnt + 1
            End If
            If .DataKengyouUriageGenkaData.ToukiShiire <> 0 Then
                sum = sum + .DataKengyouUriageGenkaData.ToukiShiire
                cnt = cnt + 1
            End If

            ' ToukiSeizouGenka1 is the same field that CheckGenkaData compares with
            ' ToukiSeizouGenka2.
            If .DataKengyouUriageGenkaData.ToukiSeizouGenka1 <> 0 Then
                sum = sum + .DataKengyouUriageGenkaData.ToukiSeizouGenka1
                cnt = cnt + 1
            End If

        End With

        strctCalicData.Goukei = sum
        strctCalicData.GoukeiCnt = cnt

    End Sub
    ''' <summary>
    ''' Subtracts closing inventory from the Goukei computed just before, so GetGoukeiCalicData must
    ''' run first. Example: Goukei 900 (cnt 3) minus closing inventory 100 gives 800 with cnt 4.
    ''' </summary>
    Protected Shadows Sub GetKengyouGenkaCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        sum = sum + strctCalicData.Goukei
        cnt = cnt + strctCalicData.GoukeiCnt


        ' Unlike the item sums, this subtraction and the count increment always happen. A zero
        ' closing inventory still raises the count by 1.
        sum = sum - kengyou.DataKengyouUriageGenkaData.KimatuTanaorosi
        cnt = cnt + 1

        strctCalicData.KengyouUriageGenka = sum
        strctCalicData.KengyouUriageGenkaCnt = cnt
    End Sub
    ''' <summary>
    ''' Manufacturing subtotal from material, labour and expense, each added and counted only when
    ''' nonzero.
    ''' </summary>
    Protected Shadows Sub GetSyoukeiCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0


        With kengyou

            If .DataKengyouUriageGenkaData.Zairyouhi <> 0 Then
                sum = sum + .DataKengyouUriageGenkaData.Zairyouhi
                cnt = cnt + 1
            End If
            If .DataKengyouUriageGenkaData.Roumuhi <> 0 Then
                sum = sum + .DataKengyouUriageGenkaData.Roumuhi
                cnt = cnt + 1
            End If
            If .DataKengyouUriageGenkaData.Keihi <> 0 Then
                sum = sum + .DataKengyouUriageGenkaData.Keihi
                cnt = cnt + 1
            End If

        End With

        strctCalicData.Syoukei = sum
        strctCalicData.SyoukeiCnt = cnt

    End Sub
    ''' <summary>
    ''' Adds opening work in progress to Syoukei. GetSyoukeiCalicData must run first.
    ''' </summary>
    Protected Shadows Sub GetKeiCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        sum = sum + strctCalicData.Syoukei
        cnt = cnt + strctCalicData.SyoukeiCnt

        With kengyou
            ' This is added and counted unconditionally, so the count rises by 1 even when the
            ' value is zero.
            sum = sum + .DataKengyouUriageGenkaData.KisyuShikakari
            cnt = cnt + 1
        End With

        strctCalicData.Kei = sum
        strctCalicData.KeiCnt = cnt

    End Sub
    ''' <summary>
    ''' Takes closing work in progress off Kei. Example: Syoukei 600 (cnt 3), plus opening WIP 50,
    ''' gives Kei 650 (cnt 4). Minus closing WIP 80, that gives 570 with cnt 5.
    ''' </summary>
    Protected Shadows Sub GetSeizouGenkaCalicData()
        Dim sum As Long = 0
        Dim cnt As Integer = 0

        sum = sum + strctCalicData.Kei
        cnt = cnt + strctCalicData.KeiCnt

        sum = sum - kengyou.DataKengyouUriageGenkaData.KimatuShikakari
        cnt = cnt + 1

        strctCalicData.SeizouGenka = sum
        strctCalicData.SeizouGenkaCnt = cnt

    End Sub


    ''' <summary>
    ''' Each call passes the statement name, the item label, the stated total, the recomputed total
    ''' and the number of nonzero items behind it.
    ''' </summary>
    Private Shadows Sub CheckTaisyakuData()
        JudgeData("貸借対照表", "流動資産合計", strctTaisyakuData.RyuudouShisan, strctCalicData.RyuudouShisan, strctCalicData.RyuudouShisanCnt)
        JudgeData("貸借対照表", "固定資産合計", strctTaisyakuData.KoteiShisan, strctCalicData.KoteiShisan, strctCalicData.KoteiShisanCnt)
        JudgeData("貸借対照表", "流動負債合計", strctTaisyakuData.RyuudouHusai, strctCalicData.RyuudouHusai, strctCalicData.RyuudouHusaiCnt)
        JudgeData("貸借対照表", "固定負債合計", strctTaisyakuData.KoteiHusai, strctCalicData.KoteiHusai, strctCalicData.KoteiHusaiCnt)
        JudgeData("貸借対照表", "資産合計", strctTaisyakuData.Shisan, strctCalicData.Shisan, strctCalicData.ShisanCnt)
        JudgeData("貸借対照表", "負債合計", strctTaisyakuData.Husai, strctCalicData.Husai, strctCalicData.HusaiCnt)
        JudgeData("貸借対照表", "純資産合計", strctTaisyakuData.JunShisan, strctCalicData.JunShisan, strctCalicData.JunShisanCnt)
        JudgeData("貸借対照表", "負債純資産合計", strctTaisyakuData.HusaiJunShisan, strctCalicData.HusaiJunShisan, strctCalicData.HusaiJunShisanCnt)
        ' Compares two stated figures with each other: total assets against total liabilities plus
        ' net assets. No computed value is involved.
        JudgeData2("貸借対照表", "資産合計=負債純資産合計", "資産合計", "負債純資産合計", strctTaisyakuData.Shisan, strctTaisyakuData.HusaiJunShisan, False)
    End Sub

    ''' <summary>
    ''' Sends each free-form account line's entered name, with its amount, to JudgeData4. The labels
    ''' name the item on the statement.
    ''' </summary>
    Protected Shadows Sub CheckTaisyakuKamoku()

        With tl1
            JudgeData4("貸借対照表", "流動資産　販売用資産（上書き可能）の名称", .DataKojinTaisyakuShisanData.Ryuudou_Kamoku11, .DataKojinTaisyakuShisanData.Ryuudou_Gaku11)
            JudgeData4("貸借対照表", "流動資産　短期貸付金（上書き可能）の名称", .DataKojinTaisyakuShisanData.Ryuudou_Kamoku12, .DataKojinTaisyakuShisanData.Ryuudou_Gaku12)
            JudgeData4("貸借対照表", "流動資産　前払費用（上書き可能）の名称", .DataKojinTaisyakuShisanData.Ryuudou_Kamoku13, .DataKojinTaisyakuShisanData.Ryuudou_Gaku13)
            JudgeData4("貸借対照表", "流動資産　未収入金（上書き可能）の名称", .DataKojinTaisyakuShisanData.Ryuudou_Kamoku14, .DataKojinTaisyakuShisanData.Ryuudou_Gaku14)
            JudgeData4("貸借対照表", "流動資産　任意勘定科目１の名称", .DataKojinTaisyakuShisanData.Ryuudou_Kamoku1, .DataKojinTaisyakuShisanData.Ryuudou_Gaku1)
            JudgeData4("貸借対照表", "流動資産　任意勘定科目２の名称", .DataKojinTaisyakuShisanData.Ryuudou_Kamoku2, .DataKojinTaisyakuShisanData.Ryuudou_Gaku2)
            JudgeData4("貸借対照表", "流動資産　任意勘定科目３の名称", .DataKojinTaisyakuShisanData.Ryuudou_Kamoku3, .DataKojinTaisyakuShisanData.Ryuudou_Gaku3)
            JudgeData4("貸借対照表", "流動資産　任意勘定科目４の名称", .DataKojinTaisyakuShisanData.Ryuudou_Kamoku4, .DataKojinTaisyakuShisanData.Ryuudou_Gaku4)
            JudgeData4("貸借対照表", "流動資産　任意勘定科目５の名称", .DataKojinTaisyakuShisanData.Ryuudou_Kamoku5, .DataKojinTaisyakuShisanData.Ryuudou_Gaku5)
            JudgeData4("貸借対照表", "流動資産　任意勘定科目６の名称", .DataKojinTaisyakuShisanData.Ryuudou_Kamoku6, .DataKojinTaisyakuShisanData.Ryuudou_Gaku6)
            JudgeData4("貸借対照表", "流動資産　任意勘定科目７の名称", .DataKojinTaisyakuShisanData.Ryuudou_Kamoku7, .DataKojinTaisyakuShisanData.Ryuudou_Gaku7)
            JudgeData4("貸借対照表", "固定資産　任意勘定科目１の名称", .DataKojinTaisyakuShisanData.Kotei_Kamoku1, .DataKojinTaisyakuShisanData.Kotei_Gaku1)
            JudgeData4("貸借対照表", "固定資産　任意勘定科目２の名称", .DataKojinTaisyakuShisanData.Kotei_Kamoku2, .DataKojinTaisyakuShisanData.Kotei_Gaku2)
            JudgeData4("貸借対照表", "固定資産　任意勘定科目３の名称", .DataKojinTaisyakuShisanData.Kotei_Kamoku3, .DataKojinTaisyakuShisanData.Kotei_Gaku3)
            JudgeData4("貸借対照表", "固定資産　任意勘定科目４の名称", .DataKojinTaisyakuShisanData.Kotei_Kamoku4, .DataKojinTaisyakuShisanData.Kotei_Gaku4)
            JudgeData4("貸借対照表", "固定資産　任意勘定科目５の名称", .DataKojinTaisyakuShisanData.Kotei_Kamoku5, .DataKojinTaisyakuShisanData.Kotei_Gaku5)
        End With
        Dim Kamoku As String
        With tl2
            ' Replace removes every occurrence of the word for allowance, so an entry such as
            ' "賞与引当金" is passed on as "賞与".
            Kamoku = .DataKojinTaisyakuHusaiJunshisanData.HikiatekinMei.Replace("引当金", "")
            JudgeData4("貸借対照表", "流動負債　引当金の名称", Kamoku, .DataKojinTaisyakuHusaiJunshisanData.Hikiatekin)
            JudgeData4("貸借対照表", "流動負債　任意勘定科目１の名称", .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku1, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku1)
            JudgeData4("貸借対照表", "流動負債　任意勘定科目２の名称", .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku2, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku2)
            JudgeData4("貸借対照表", "流動負債　任意勘定科目３の名称", .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku3, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku3)
            JudgeData4("貸借対照表", "流動負債　任意勘定科目４の名称", .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku4, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku4)
            JudgeData4("貸借対照表", "流動負債　任意勘定科目５の名称", .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku5, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku5)
            JudgeData4("貸借対照表", "流動負債　任意勘定科目６の名称", .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku6, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku6)
            JudgeData4("貸借対照表", "流動負債　任意勘定科目７の名称", .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku7, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku7)
            JudgeData4("貸借対照表", "流動負債　任意勘定科目８の名称", .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku8, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku8)
            JudgeData4("貸借対照表", "流動負債　任意勘定科目９の名称", .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku9, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku9)
            JudgeData4("貸借対照表", "流動負債　任意勘定科目１０の名称", .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Kamoku10, .DataKojinTaisyakuHusaiJunshisanData.Ryuudou_Gaku10)

            JudgeData4("貸借対照表", "固定負債　任意勘定科目１の名称", .DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku1, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku1)
            JudgeData4("貸借対照表", "固定負債　任意勘定科目２の名称", .DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku2, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku2)
            JudgeData4("貸借対照表", "固定負債　任意勘定科目３の名称", .DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku3, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku3)
            JudgeData4("貸借対照表", "固定負債　任意勘定科目４の名称", .DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku4, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku4)
            JudgeData4("貸借対照表", "固定負債　任意勘定科目５の名称", .DataKojinTaisyakuHusaiJunshisanData.Kotei_Kamoku5, .DataKojinTaisyakuHusaiJunshisanData.Kotei_Gaku5)
        End With

    End Sub


    ''' <summary>
    ''' Income-statement totals, stated against recomputed, each with its item count.
    ''' </summary>
    Private Shadows Sub CheckSonekiData()
        JudgeData("損益計算書", "売上高合計", strctSonekiData.Uriagedaka, strctCalicData.Uriagedaka, strctCalicData.UriagedakaCnt)
        JudgeData("損益計算書", "売上原価合計", strctSonekiData.UriageGenka, strctCalicData.UriageGenka, strctCalicData.UriageGenkaCnt)
        JudgeData("損益計算書", "完成工事総利益（損失）合計", strctSonekiData.KanseiKoujiSou, strctCalicData.KanseiKoujiSou, strctCalicData.KanseiKoujiSouCnt)
        JudgeData("損益計算書", "兼業事業総利益（損失）合計", strctSonekiData.KengyouJigyouSou, strctCalicData.KengyouJigyouSou, strctCalicData.KengyouJigyouSouCnt)
        JudgeData("損益計算書", "売上総利益（損失）合計", strctSonekiData.UriageSou, strctCalicData.UriageSou, strctCalicData.UriageSouCnt)
        JudgeData("損益計算書", "販売費及び一般管理費合計", strctSonekiData.HanbaiKanri, strctCalicData.HanbaiKanri, strctCalicData.HanbaiKanriCnt)
        JudgeData("損益計算書", "営業外収益合計", strctSonekiData.EigyougaiSyuueki, strctCalicData.EigyougaiSyuueki, strctCalicData.EigyougaiSyuuekiCnt)
        JudgeData("損益計算書", "営業外費用合計", strctSonekiData.EigyougaiHiyou, strctCalicData.EigyougaiHiyou, strctCalicData.EigyougaiHiyouCnt)
        ' The stated value here is the same gross profit as two lines above. It is set against the
        ' separately computed UriageSou2.
        JudgeData("損益計算書", "売上総利益（損失）", strctSonekiData.UriageSou2, strctCalicData.UriageSou2, strctCalicData.UriageSou2Cnt)
        JudgeData("損益計算書", "営業利益（損失）", strctSonekiData.EigyouRieki, strctCalicData.EigyouRieki, strctCalicData.EigyouRiekiCnt)
        ' The stated proprietor profit is judged against the computed KeijouRieki and its count.
        JudgeData("損益計算書", "事業主利益（損失）", strctSonekiData.JigyouRieki, strctCalicData.KeijouRieki, strctCalicData.KeijouRiekiCnt)
    End Sub

    ''' <summary>
    ''' Name and amount pairs for the income statement's numbered selling/admin and non-operating
    ''' lines, passed in the same form as CheckTaisyakuKamoku uses.
    ''' </summary>
    Protected Shadows Sub CheckSonekiKamoku()

        With sel
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目１の名称", .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku1, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku1)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目２の名称", .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku2, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku2)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目３の名称", .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku3, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku3)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目４の名称", .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku4, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku4)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目５の名称", .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku5, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku5)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目６の名称", .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku6, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku6)
            JudgeData4("損益計算書", "販売・管理費　任意勘定科目７の名称", .DataKojinSonekiKeisanSyoData.HanbaiKanri_Kamoku7, .DataKojinSonekiKeisanSyoData.HanbaiKanri_Gaku7)
            JudgeData4("損益計算書", "営業外収益　任意勘定科目１の名称", .DataKojinSonekiKeisanSyoData.Syuueki_Kamoku1, .DataKojinSonekiKeisanSyoData.Syuueki_Gaku1)
            JudgeData4("損益計算書", "営業外収益　任意勘定科目２の名称", .DataKojinSonekiKeisanSyoData.Syuueki_Kamoku2, .DataKojinSonekiKeisanSyoData.Syuueki_Gaku2)
            JudgeData4("損益計算書", "営業外収益　任意勘定科目３の名称", .DataKojinSonekiKeisanSyoData.Syuueki_Kamoku3, .DataKojinSonekiKeisanSyoData.Syuueki_Gaku3)
            JudgeData4("損益計算書", "営業外収益　任意勘定科目４の名称", .DataKojinSonekiKeisanSyoData.Syuueki_Kamoku4, .DataKojinSonekiKeisanSyoData.Syuueki_Gaku4)
            JudgeData4("損益計算書", "営業外費用　任意勘定科目１の名称", .DataKojinSonekiKeisanSyoData.Hiyou_Kamoku1, .DataKojinSonekiKeisanSyoData.Hiyou_Gaku1)
            JudgeData4("損益計算書", "営業外費用　任意勘定科目２の名称", .DataKojinSonekiKeisanSyoData.Hiyou_Kamoku2, .DataKojinSonekiKeisanSyoData.Hiyou_Gaku2)
            JudgeData4("損益計算書", "営業外費用　任意勘定科目３の名称", .DataKojinSonekiKeisanSyoData.Hiyou_Kamoku3, .DataKojinSonekiKeisanSyoData.Hiyou_Gaku3)
            JudgeData4("損益計算書", "営業外費用　任意勘定科目４の名称", .DataKojinSonekiKeisanSyoData.Hiyou_Kamoku4, .DataKojinSonekiKeisanSyoData.Hiyou_Gaku4)
        End With

    End Sub

    ''' <summary>
    ''' Both checks compare two stated figures and recompute nothing. The first uses the two
    ''' manufacturing-cost fields of the side-business report. The second uses the side-business
    ''' cost of sales on the income statement against the same figure in the report.
    ''' </summary>
    Private Shadows Sub CheckGenkaData()
        JudgeData2("当期製品製造原価", "兼業事業売上原価報告書", "当期製品製造原価", "当期製品製造原価（合計）", strctSumData.SeizouGenka1, strctSumData.SeizouGenka, False)
        JudgeData2("兼業事業売上原価", "損益計算書と兼業事業売上原価報告書", "損益計算書", "兼業事業売上原価報告書", strctSonekiData.SonekiKengyouGenka, strctSumData.KengyouUriageGenka, False)

    End Sub

End Class
