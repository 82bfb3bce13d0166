' Fills the print preview's current page: each SetRep method reads the record at
' PrintData(intPageNumber) and copies one form's values into PrintControl1. It writes either named
' text fields through SetText or table cells through SetTableCellText, addressed by row and column
' or by a cell name. The page index is the only input these methods read, so intPageNumber must
' point at the record for the form being shown before any of them runs. The methods for the
' other-examination-items sheet, the CPD roster and the skilled-worker roster pass exceptions to
' the caller, while the construction-history, change-notice and construction-amount methods
' discard them. GetShutsuryokubi turns a date into text through DbTools.DateTimeToGymd and
' substitutes a blank date template when the conversion gives an empty string.
Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

#Region "変数"
#End Region

#Region "その他の審査項目"
    ''' <summary>
    ''' Copies the SonotaShinsaKoumoku part of the current record into text fields whose names match
    ''' the property names one for one. Values pass through unchanged, so era dates, marks and
    ''' counts must already be formatted in the record. The only conditional output is the
    ''' work-history field near the end.
    ''' </summary>
    Private Sub SetRepその他の審査項目()
        Try
            Dim i As Integer
            ' Every field below reads PrintData(i). If i is outside PrintData's bounds, the first
            ' SetText argument raises and the Catch rethrows it, so nothing on the page is filled.
            i = intPageNumber

            PrintControl1.SetText("Sinseisya", PrintData(i).SonotaShinsaKoumoku.Sinseisya)             '申請者名
            PrintControl1.SetText("SinseisyaTitle", PrintData(i).SonotaShinsaKoumoku.SinseisyaTitle)             '申請者名
            PrintControl1.SetText("TextLine", PrintData(i).SonotaShinsaKoumoku.TextLine)             '申請者名
            PrintControl1.SetText("KoyouHoken", PrintData(i).SonotaShinsaKoumoku.KoyouHoken)             '雇用保険
            PrintControl1.SetText("KenpoNenkin", PrintData(i).SonotaShinsaKoumoku.KenpoNenkin)             '健保・厚生年金
            PrintControl1.SetText("KenpoNenkin2", PrintData(i).SonotaShinsaKoumoku.KenpoNenkin2)             '健康保険+厚生年金で1レコード, 2がなければ1に+(プラス）と印字する
            PrintControl1.SetText("TaisyokuKyousai", PrintData(i).SonotaShinsaKoumoku.TaisyokuKyousai)             '建退共
            PrintControl1.SetText("ItijikinNenkin", PrintData(i).SonotaShinsaKoumoku.ItijikinNenkin)             '中退共
            PrintControl1.SetText("RousaiHosyou", PrintData(i).SonotaShinsaKoumoku.RousaiHosyou)             '労災保険
            PrintControl1.SetText("EigyouNensuu1", PrintData(i).SonotaShinsaKoumoku.EigyouNensuu1)             '営業年数1
            PrintControl1.SetText("EigyouNensuu2", PrintData(i).SonotaShinsaKoumoku.EigyouNensuu2)             '営業年数2
            PrintControl1.SetText("EigyouNensuu3", PrintData(i).SonotaShinsaKoumoku.EigyouNensuu3)             '営業年数3
            ' The permit date arrives already split into era, year, month and day, and each part
            ' goes to its own field. The same four-part pattern is used below for the procedure,
            ' planned-start and planned-completion dates.
            PrintControl1.SetText("KyokaGengou", PrintData(i).SonotaShinsaKoumoku.KyokaGengou)             '許可年月日・元号
            PrintControl1.SetText("Kyoka_y", PrintData(i).SonotaShinsaKoumoku.Kyoka_y)             '許可年月日・年
            PrintControl1.SetText("Kyoka_m", PrintData(i).SonotaShinsaKoumoku.Kyoka_m)             '許可年月日・月
            PrintControl1.SetText("Kyoka_d", PrintData(i).SonotaShinsaKoumoku.Kyoka_d)             '許可年月日・日
            ' The closure period is written as two separate fields, years and months, with no
            ' check or combination here.
            PrintControl1.SetText("KyuugyouNen", PrintData(i).SonotaShinsaKoumoku.KyuugyouNen)             '休業期間・年
            PrintControl1.SetText("KyuugyouTuki", PrintData(i).SonotaShinsaKoumoku.KyuugyouTuki)             '休業期間・月
            PrintControl1.SetText("Bikou", PrintData(i).SonotaShinsaKoumoku.Bikou)             '備考
            PrintControl1.SetText("HouTekiyouUmu", PrintData(i).SonotaShinsaKoumoku.HouTekiyouUmu)             '法適用の有無 '23.01.11
            PrintControl1.SetText("HouTetudukiGengou", PrintData(i).SonotaShinsaKoumoku.HouTetudukiGengou)             '手続年月日・元号
            PrintControl1.SetText("HouTetudukiYear", PrintData(i).SonotaShinsaKoumoku.HouTetudukiYear)             '手続年月日・年
            PrintControl1.SetText("HouTetudukiMonth", PrintData(i).SonotaShinsaKoumoku.HouTetudukiMonth)             '手続年月日・月
            PrintControl1.SetText("HouTetudukiDay", PrintData(i).SonotaShinsaKoumoku.HouTetudukiDay)             '手続年月日・日
            PrintControl1.SetText("HouKeikakuGengou", PrintData(i).SonotaShinsaKoumoku.HouKeikakuGengou)             '着工予定年月日・元号
            PrintControl1.SetText("HouKeikakuYear", PrintData(i).SonotaShinsaKoumoku.HouKeikakuYear)             '着工予定年月日・年
            PrintControl1.SetText("HouKeikakuMonth", PrintData(i).SonotaShinsaKoumoku.HouKeikakuMonth)             '着工予定年月日・月
            PrintControl1.SetText("HouKeikakuDay", PrintData(i).SonotaShinsaKoumoku.HouKeikakuDay)             '着工予定年月日・日
            PrintControl1.SetText("HouShuuketuGengou", PrintData(i).SonotaShinsaKoumoku.HouShuuketuGengou)             '完成予定年月日・元号
            PrintControl1.SetText("HouShuuketuYear", PrintData(i).SonotaShinsaKoumoku.HouShuuketuYear)             '完成予定年月日・年
            PrintControl1.SetText("HouShuuketuMonth", PrintData(i).SonotaShinsaKoumoku.HouShuuketuMonth)             '完成予定年月日・月
            PrintControl1.SetText("HouShuuketuDay", PrintData(i).SonotaShinsaKoumoku.HouShuuketuDay)             '完成予定年月日・日
            PrintControl1.SetText("Bousai", PrintData(i).SonotaShinsaKoumoku.Bousai)             'V.3.1 - 2.4 時点未使用 【新】B様式#11 （11）防災協定の締結の有無
            PrintControl1.SetText("EigyouTeishi", PrintData(i).SonotaShinsaKoumoku.EigyouTeishi)             '【新】B様式#13 （13）営業停止命令等の処分
            PrintControl1.SetText("ShijiSyobun", PrintData(i).SonotaShinsaKoumoku.ShijiSyobun)             '【新】B様式#13 （13）指示処分の日付）
            PrintControl1.SetText("KansaJuri", PrintData(i).SonotaShinsaKoumoku.KansaJuri)             '【新】(4) 経審受審の有無
            ' Kaikeishi and Keiri each run 1 to 4. The property number and the field-name number
            ' must match because every line is written out by hand rather than in a loop.
            PrintControl1.SetText("Kaikeishi1", PrintData(i).SonotaShinsaKoumoku.Kaikeishi1)             '公認会計士・会計処理
            PrintControl1.SetText("Kaikeishi2", PrintData(i).SonotaShinsaKoumoku.Kaikeishi2)             '公認会計士・会計処理
            PrintControl1.SetText("Kaikeishi3", PrintData(i).SonotaShinsaKoumoku.Kaikeishi3)             '公認会計士・会計処理
            PrintControl1.SetText("Kaikeishi4", PrintData(i).SonotaShinsaKoumoku.Kaikeishi4)             '公認会計士・会計処理
            PrintControl1.SetText("Keiri1", PrintData(i).SonotaShinsaKoumoku.Keiri1)             '経理士による会計処理
            PrintControl1.SetText("Keiri2", PrintData(i).SonotaShinsaKoumoku.Keiri2)             '経理士による会計処理
            PrintControl1.SetText("Keiri3", PrintData(i).SonotaShinsaKoumoku.Keiri3)             '経理士による会計処理
            PrintControl1.SetText("Keiri4", PrintData(i).SonotaShinsaKoumoku.Keiri4)             '経理士による会計処理
            ' The KenkyuuKaihatu series runs 1 to 10, one field each, in the same hand-written
            ' pattern.
            PrintControl1.SetText("KenkyuuKaihatu1", PrintData(i).SonotaShinsaKoumoku.KenkyuuKaihatu1)    'V.1.9.1 技研発表追加
            PrintControl1.SetText("KenkyuuKaihatu2", PrintData(i).SonotaShinsaKoumoku.KenkyuuKaihatu2)    'V.1.9.1 技研発表追加
            PrintControl1.SetText("KenkyuuKaihatu3", PrintData(i).SonotaShinsaKoumoku.KenkyuuKaihatu3)    'V.1.9.1 技研発表追加
            PrintControl1.SetText("KenkyuuKaihatu4", PrintData(i).SonotaShinsaKoumoku.KenkyuuKaihatu4)    'V.1.9.1 技研発表追加
            PrintControl1.SetText("KenkyuuKaihatu5", PrintData(i).SonotaShinsaKoumoku.KenkyuuKaihatu5)    'V.1.9.1 技研発表追加
            PrintControl1.SetText("KenkyuuKaihatu6", PrintData(i).SonotaShinsaKoumoku.KenkyuuKaihatu6)    'V.1.9.1 技研発表追加
            PrintControl1.SetText("KenkyuuKaihatu7", PrintData(i).SonotaShinsaKoumoku.KenkyuuKaihatu7)    'V.1.9.1 技研発表追加
            PrintControl1.SetText("KenkyuuKaihatu8", PrintData(i).SonotaShinsaKoumoku.KenkyuuKaihatu8)    'V.1.9.1 技研発表追加
            PrintControl1.SetText("KenkyuuKaihatu9", PrintData(i).SonotaShinsaKoumoku.KenkyuuKaihatu9)    'V.1.9.1 技研発表追加
            PrintControl1.SetText("KenkyuuKaihatu10", PrintData(i).SonotaShinsaKoumoku.KenkyuuKaihatu10)    'V.1.9.1 技研発表追加
            ' The current and previous target works (Taisyou and ZenTaisyou) each run 1 to 10.
            ' Adding an eleventh would need both a new property and a new line here.
            PrintControl1.SetText("Taisyou1", PrintData(i).SonotaShinsaKoumoku.Taisyou1)             '対象工事 1
            PrintControl1.SetText("Taisyou2", PrintData(i).SonotaShinsaKoumoku.Taisyou2)             '対象工事 2
            PrintControl1.SetText("Taisyou3", PrintData(i).SonotaShinsaKoumoku.Taisyou3)             '対象工事 3
            PrintControl1.SetText("Taisyou4", PrintData(i).SonotaShinsaKoumoku.Taisyou4)             '対象工事 4
            PrintControl1.SetText("Taisyou5", PrintData(i).SonotaShinsaKoumoku.Taisyou5)             '対象工事 5
            PrintControl1.SetText("Taisyou6", PrintData(i).SonotaShinsaKoumoku.Taisyou6)             '対象工事 6
            PrintControl1.SetText("Taisyou7", PrintData(i).SonotaShinsaKoumoku.Taisyou7)             '対象工事 7
            PrintControl1.SetText("Taisyou8", PrintData(i).SonotaShinsaKoumoku.Taisyou8)             '対象工事 8
            PrintControl1.SetText("Taisyou9", PrintData(i).SonotaShinsaKoumoku.Taisyou9)             '対象工事 9
            PrintControl1.SetText("Taisyou10", PrintData(i).SonotaShinsaKoumoku.Taisyou10)             '対象工事 10
            PrintControl1.SetText("ZenTaisyou1", PrintData(i).SonotaShinsaKoumoku.ZenTaisyou1)             '前対象工事 1
            PrintControl1.SetText("ZenTaisyou2", PrintData(i).SonotaShinsaKoumoku.ZenTaisyou2)             '前対象工事 2
            PrintControl1.SetText("ZenTaisyou3", PrintData(i).SonotaShinsaKoumoku.ZenTaisyou3)             '前対象工事 3
            PrintControl1.SetText("ZenTaisyou4", PrintData(i).SonotaShinsaKoumoku.ZenTaisyou4)             '前対象工事 4
            PrintControl1.SetText("ZenTaisyou5", PrintData(i).SonotaShinsaKoumoku.ZenTaisyou5)             '前対象工事 5
            PrintControl1.SetText("ZenTaisyou6", PrintData(i).SonotaShinsaKoumoku.ZenTaisyou6)             '前対象工事 6
            PrintControl1.SetText("ZenTaisyou7", PrintData(i).SonotaShinsaKoumoku.ZenTaisyou7)             '前対象工事 7
            PrintControl1.SetText("ZenTaisyou8", PrintData(i).SonotaShinsaKoumoku.ZenTaisyou8)             '前対象工事 8
            PrintControl1.SetText("ZenTaisyou9", PrintData(i).SonotaShinsaKoumoku.ZenTaisyou9)             '前対象工事 9
            PrintControl1.SetText("ZenTaisyou10", PrintData(i).SonotaShinsaKoumoku.ZenTaisyou10)             '前対象工事 10
            ' The machine-count series has only three fields, 1 to 3.
            PrintControl1.SetText("KikaiDaisuu1", PrintData(i).SonotaShinsaKoumoku.KikaiDaisuu1)             '保有機械台数 1
            PrintControl1.SetText("KikaiDaisuu2", PrintData(i).SonotaShinsaKoumoku.KikaiDaisuu2)             '保有機械台数 2
            PrintControl1.SetText("KikaiDaisuu3", PrintData(i).SonotaShinsaKoumoku.KikaiDaisuu3)             '保有機械台数 3
            'V4.4.2 ISO対応とスタッフの追加
            PrintControl1.SetText("Iso9001", PrintData(i).SonotaShinsaKoumoku.Iso9001)          'スタッフの追加　ISO9001の記入チェック
            PrintControl1.SetText("Iso14001", PrintData(i).SonotaShinsaKoumoku.Iso14001)        'スタッフの追加　ISO14001の記入チェック
            PrintControl1.SetText("YouthStaff", PrintData(i).SonotaShinsaKoumoku.YouthStaff)          'スタッフの追加　若手スタッフの記入チェック
            PrintControl1.SetText("NewYouthStaff", PrintData(i).SonotaShinsaKoumoku.NewYouthStaff) 'スタッフの追加　新規若手スタッフの記入チェック
            ' The conditions in the neighbouring comments, such as showing a count only when its
            ' last four digits are numeric, are not checked in this method. Whatever the record
            ' holds is printed, so the filtering must happen when the record is built.
            PrintControl1.SetText("StaffSu", PrintData(i).SonotaShinsaKoumoku.StaffSu)          'スタッフの追加　システムスタッフ数（下4桁が数値の場合のみ表示）
            PrintControl1.SetText("YouthStaffSu", PrintData(i).SonotaShinsaKoumoku.YouthStaffSu)          'スタッフの追加　システム若手スタッフ数（下4桁が数値の場合のみ表示）
            PrintControl1.SetText("YouthStaffRate", PrintData(i).SonotaShinsaKoumoku.YouthStaffRate) 'スタッフの追加　システム若手スタッフ率（推定）
            PrintControl1.SetText("NewYouthStaffSu", PrintData(i).SonotaShinsaKoumoku.NewYouthStaffSu)      'スタッフの追加　システム新規若手スタッフ数（下4桁が数値の場合のみ表示）
            PrintControl1.SetText("NewYouthStaffRate", PrintData(i).SonotaShinsaKoumoku.NewYouthStaffRate)     'スタッフの追加　システム新規若手スタッフ率（推定）
            '        V4.4.2 ISO対応とスタッフの追加

            '2024 CPD
            PrintControl1.SetText("CPD1", PrintData(i).SonotaShinsaKoumoku.CPD1)      'CPDマーク表示1
            PrintControl1.SetText("CPD2", PrintData(i).SonotaShinsaKoumoku.CPD2)      'CPDマーク表示2
            PrintControl1.SetText("CPD3", PrintData(i).SonotaShinsaKoumoku.CPD3)      'CPDマーク表示3
            PrintControl1.SetText("CPD4", PrintData(i).SonotaShinsaKoumoku.CPD4)      'CPDマーク表示4
            PrintControl1.SetText("CPD5", PrintData(i).SonotaShinsaKoumoku.CPD5)      'CPDマーク表示5
            PrintControl1.SetText("CPD6", PrintData(i).SonotaShinsaKoumoku.CPD6)      'CPDマーク表示6
            PrintControl1.SetText("CPD7", PrintData(i).SonotaShinsaKoumoku.CPD7)      'CPDマーク表示7
            PrintControl1.SetText("CPD8", PrintData(i).SonotaShinsaKoumoku.CPD8)      'CPDマーク表示8

            '2024 改正箇所
            PrintControl1.SetText("Jutsu1", PrintData(i).SonotaShinsaKoumoku.Jutsu1)      '出退勤実施状況1
            PrintControl1.SetText("Jutsu2", PrintData(i).SonotaShinsaKoumoku.Jutsu2)      '出退勤実施状況2
            PrintControl1.SetText("Jutsu3", PrintData(i).SonotaShinsaKoumoku.Jutsu3)      '出退勤実施状況3
            PrintControl1.SetText("Jutsu4", PrintData(i).SonotaShinsaKoumoku.Jutsu4)      '出退勤実施状況4
            PrintControl1.SetText("Jutsu5", PrintData(i).SonotaShinsaKoumoku.Jutsu5)      '出退勤実施状況5
            PrintControl1.SetText("Jutsu6", PrintData(i).SonotaShinsaKoumoku.Jutsu6)      '出退勤実施状況6

            PrintControl1.SetText("LevelUp1", PrintData(i).SonotaShinsaKoumoku.LevelUp1)      'レベルアップ1
            PrintControl1.SetText("LevelUp2", PrintData(i).SonotaShinsaKoumoku.LevelUp2)      'レベルアップ2
            PrintControl1.SetText("LevelUp3", PrintData(i).SonotaShinsaKoumoku.LevelUp3)      'レベルアップ3
            PrintControl1.SetText("LevelUp4", PrintData(i).SonotaShinsaKoumoku.LevelUp4)      'レベルアップ4
            PrintControl1.SetText("LevelUp5", PrintData(i).SonotaShinsaKoumoku.LevelUp5)      'レベルアップ5
            PrintControl1.SetText("LevelUp6", PrintData(i).SonotaShinsaKoumoku.LevelUp6)      'レベルアップ6

            PrintControl1.SetText("Nou1", PrintData(i).SonotaShinsaKoumoku.Nou1)      '指標の取組マーク1
            PrintControl1.SetText("Nou2", PrintData(i).SonotaShinsaKoumoku.Nou2)      '指標の取組マーク2
            PrintControl1.SetText("Nou3", PrintData(i).SonotaShinsaKoumoku.Nou3)      '指標の取組マーク3
            PrintControl1.SetText("Nou4", PrintData(i).SonotaShinsaKoumoku.Nou4)      '指標の取組マーク4
            PrintControl1.SetText("Nou5", PrintData(i).SonotaShinsaKoumoku.Nou5)      '指標の取組マーク5
            PrintControl1.SetText("Nou6", PrintData(i).SonotaShinsaKoumoku.Nou6)      '指標の取組マーク6

            PrintControl1.SetText("Koujo1", PrintData(i).SonotaShinsaKoumoku.Koujo1)      '加点マーク1
            PrintControl1.SetText("Koujo2", PrintData(i).SonotaShinsaKoumoku.Koujo2)      '加点マーク2
            PrintControl1.SetText("Koujo3", PrintData(i).SonotaShinsaKoumoku.Koujo3)      '加点マーク3
            PrintControl1.SetText("Koujo4", PrintData(i).SonotaShinsaKoumoku.Koujo4)      '加点マーク4
            PrintControl1.SetText("Koujo5", PrintData(i).SonotaShinsaKoumoku.Koujo5)      '加点マーク5
            PrintControl1.SetText("Koujo6", PrintData(i).SonotaShinsaKoumoku.Koujo6)      '加点マーク6

            ' Three certification fields are copied straight from the record with no condition.
            PrintControl1.SetText("JoseiNintei", PrintData(i).SonotaShinsaKoumoku.JoseiNintei)      '女性活用
            PrintControl1.SetText("JisedaiNintei", PrintData(i).SonotaShinsaKoumoku.JisedaiNintei)      '次世代
            PrintControl1.SetText("WakamonoKoyou", PrintData(i).SonotaShinsaKoumoku.WakamonoKoyou)      'ユースエール

            ' The work-history value is printed only when SyuugyouRirekiTekiyo is exactly the
            ' string "1". Any other value, including "0", an empty string or Nothing (which VB
            ' string comparison treats as empty), takes the Else branch.
            If PrintData(i).SonotaShinsaKoumoku.SyuugyouRirekiTekiyo = "1" Then
                PrintControl1.SetText("SyuugyouRireki", PrintData(i).SonotaShinsaKoumoku.SyuugyouRireki)      '就業履歴
            Else
                ' An empty string is written explicitly so the field is set on every call, not
                ' skipped when the flag is off.
                PrintControl1.SetText("SyuugyouRireki", "")      '就業履歴
            End If

            PrintControl1.SetText("EcoAction21", PrintData(i).SonotaShinsaKoumoku.EcoAction21)      'エコアクション21
        Catch ex As Exception
            ' The exception goes back to the caller, so a failure here is visible to whoever
            ' requested the page, unlike the three methods that follow.
            Throw ex
        End Try
    End Sub
#End Region

#Region "工事経歴書"
    ''' <summary>
    ''' Fills the construction-history sheet: six header text fields, a 13-row detail table, then
    ''' two summary tables addressed by cell name.
    ''' </summary>
    Private Sub SetRep工事経歴書()
        Dim j As Integer
        Dim r As Integer
        Try
            Dim i As Integer
            i = intPageNumber

            PrintControl1.SetText("Kousyu", PrintData(i).KoujiKeirekisho.Kousyu)             'タイトル工種
            PrintControl1.SetText("Zeikomi", PrintData(i).KoujiKeirekisho.Zeikomi)             '請負金額　税込
            PrintControl1.SetText("Zeinuki", PrintData(i).KoujiKeirekisho.Zeinuki)             '請負金額　税抜
            PrintControl1.SetText("Uchi1", PrintData(i).KoujiKeirekisho.Uchi1)
            PrintControl1.SetText("Uchi2", PrintData(i).KoujiKeirekisho.Uchi2)
            PrintControl1.SetText("Uchi3", PrintData(i).KoujiKeirekisho.Uchi3)

            ' Record rows 1 to 13 are read, so Table1 in the record must reach index 13. A shorter
            ' array raises inside the loop, and the empty Catch ends the method, leaving the later
            ' rows and both summary tables unwritten.
            For j = 1 To 13
                ' The record index is shifted by two: j = 1 goes to table row 3 and j = 13 to row
                ' 15. Table rows below 3 are never written by this loop.
                r = j + 2   '1行目は見出し
                PrintControl1.SetTableCellText("Table1", r, 0, PrintData(i).KoujiKeirekisho.Table1(j).ChuumonshaName)            '注文者の名称
                PrintControl1.SetTableCellText("Table1", r, 1, PrintData(i).KoujiKeirekisho.Table1(j).MotoukeShitauke)            '元請か下請か
                PrintControl1.SetTableCellText("Table1", r, 2, PrintData(i).KoujiKeirekisho.Table1(j).JV)            'JVか否か
                PrintControl1.SetTableCellText("Table1", r, 3, PrintData(i).KoujiKeirekisho.Table1(j).Koujimei)
                PrintControl1.SetTableCellText("Table1", r, 4, PrintData(i).KoujiKeirekisho.Table1(j).Koujigenba)
                PrintControl1.SetTableCellText("Table1", r, 5, PrintData(i).KoujiKeirekisho.Table1(j).HaitiGijutushaName)
                PrintControl1.SetTableCellText("Table1", r, 6, PrintData(i).KoujiKeirekisho.Table1(j).HaitiGijutushaShunin)     'V4.0.0.0-28 配置予定技術者のチェック整理No.44
                PrintControl1.SetTableCellText("Table1", r, 7, PrintData(i).KoujiKeirekisho.Table1(j).HaitiGijutushaKanri)     'V4.0.0.0-28 配置予定技術者のチェック整理No.44
                ' Table columns 9 and 11 are skipped. The amount goes to column 8, its breakdown
                ' to 10, the start date to 12 and the completion date to 13, so the column numbers
                ' do not follow the property order one to one.
                PrintControl1.SetTableCellText("Table1", r, 8, PrintData(i).KoujiKeirekisho.Table1(j).UkeoiKingaku)
                PrintControl1.SetTableCellText("Table1", r, 10, PrintData(i).KoujiKeirekisho.Table1(j).KingakuUtiwake)
                PrintControl1.SetTableCellText("Table1", r, 12, PrintData(i).KoujiKeirekisho.Table1(j).Chakkoubi)
                PrintControl1.SetTableCellText("Table1", r, 13, PrintData(i).KoujiKeirekisho.Table1(j).Kanseibi)
            Next

            ' The summary tables are addressed by cell name, not by row and column. Table2 and
            ' Table3 use the same five names, Kei1 to Kei5, each resolved within its own table.
            PrintControl1.SetTableCellText("Table2", "Kei1", PrintData(i).KoujiKeirekisho.Table2.Kensuu)               '件数
            PrintControl1.SetTableCellText("Table2", "Kei2", PrintData(i).KoujiKeirekisho.Table2.UkeoiKingaku)         '金額
            PrintControl1.SetTableCellText("Table2", "Kei3", PrintData(i).KoujiKeirekisho.Table2.KingakuUtiwake)        '元請けの場合は受注金額の内訳
            PrintControl1.SetTableCellText("Table2", "Kei4", PrintData(i).KoujiKeirekisho.Table2.MotoukeKouji1)      '元請工事の金額
            PrintControl1.SetTableCellText("Table2", "Kei5", PrintData(i).KoujiKeirekisho.Table2.MotoukeKouji2)      '元請金額のうち土木の金額

            ' Table3 repeats Table2's five cells exactly, filled from the record's own Table3
            ' object.
            PrintControl1.SetTableCellText("Table3", "Kei1", PrintData(i).KoujiKeirekisho.Table3.Kensuu)               '件数
            PrintControl1.SetTableCellText("Table3", "Kei2", PrintData(i).KoujiKeirekisho.Table3.UkeoiKingaku)         '金額
            PrintControl1.SetTableCellText("Table3", "Kei3", PrintData(i).KoujiKeirekisho.Table3.KingakuUtiwake)        '元請けの場合は受注金額の内訳
            PrintControl1.SetTableCellText("Table3", "Kei4", PrintData(i).KoujiKeirekisho.Table3.MotoukeKouji1)      '元請工事の金額
            PrintControl1.SetTableCellText("Table3", "Kei5", PrintData(i).KoujiKeirekisho.Table3.MotoukeKouji2)      '元請金額のうち土木の金額

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "変更届出書"
    ''' <summary>
    ''' Fills the change-notice form: date, addressee and applicant text fields, the
    ''' accounting-period fields, then fourteen numbered mark fields.
    ''' </summary>
    Private Sub SetRep変更届出書()
        Dim i As Integer
        Dim k As Integer
        Try
            i = intPageNumber

            PrintControl1.SetText("TextShinseiDate", PrintData(i).HenkouTodokedesho.TextShinseiDate)      ' 申請日
            PrintControl1.SetText("TextKyokaDate", PrintData(i).HenkouTodokedesho.TextKyokaDate)      '許可日

            ' The Keshi fields are copied like every other value. Which addressee is masked is
            ' decided when the record is built, not in this method.
            PrintControl1.SetText("KokudoKeshi", PrintData(i).HenkouTodokedesho.KokudoKeshi)        '古い宛先の遮蔽

            PrintControl1.SetText("Chiji", PrintData(i).HenkouTodokedesho.Chiji)                    '新しい宛先-知事
            PrintControl1.SetText("ChijiKeshi", PrintData(i).HenkouTodokedesho.ChijiKeshi)          '新しい宛先の遮蔽-知事

            PrintControl1.SetText("TextHanToku", PrintData(i).HenkouTodokedesho.TextHanToku)        '許可番号-国土交通大臣と知事
            PrintControl1.SetText("TextKyokaNo", PrintData(i).HenkouTodokedesho.TextKyokaNo)        '許可番号-国土交通大臣と知事
            PrintControl1.SetText("TextHojinNo", PrintData(i).HenkouTodokedesho.TextHojinNo)        '2014法人番号追加

            PrintControl1.SetText("KyokuKeshi", PrintData(i).HenkouTodokedesho.KyokuKeshi)

            PrintControl1.SetText("Chiji2", PrintData(i).HenkouTodokedesho.Chiji2)
            PrintControl1.SetText("ChijiKeshi2", PrintData(i).HenkouTodokedesho.ChijiKeshi2)
            PrintControl1.SetText("Jyusyo", PrintData(i).HenkouTodokedesho.Jyusyo)                  '申請者情報-住所
            PrintControl1.SetText("Syougou", PrintData(i).HenkouTodokedesho.Syougou)                '申請者情報-商号
            PrintControl1.SetText("Shimei", PrintData(i).HenkouTodokedesho.Shimei)                  '申請者情報-代表者名

            PrintControl1.SetText("TextKi", PrintData(i).HenkouTodokedesho.TextKi)              '年度と期
            PrintControl1.SetText("TextStartDate", PrintData(i).HenkouTodokedesho.TextStartDate)  '開始日
            PrintControl1.SetText("TextEndDate", PrintData(i).HenkouTodokedesho.TextEndDate)      '終了日

            ' Marks 1 to 14 go to fields named by concatenation; for example, k = 7 writes Maru(7)
            ' into "Maru7". Index 0 of the Maru array is never read here, and the array must reach
            ' index 14.
            For k = 1 To 14
                PrintControl1.SetText("Maru" + k.ToString, PrintData(i).HenkouTodokedesho.Maru(k))                       '変更の受付項目
            Next

            PrintControl1.SetText("Chiji3", PrintData(i).HenkouTodokedesho.Chiji3)
            PrintControl1.SetText("Chiji4", PrintData(i).HenkouTodokedesho.Chiji4)

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "工事施工金額"
    'V.1.9.1 工事施工金額追加
    Private Sub SetRep工事施工金額()
        ' The variable a is reused: first for the four work-type headers (1 to 4), then as the
        ' zero-based row index inside each table.
        Dim i As Integer
        Dim a As Integer
        Dim k As Integer
        Dim h As Integer
        Try
            i = intPageNumber

            PrintControl1.SetText("Zeikomi", PrintData(i).KoujisekoKingaku.Zeikomi)             '請負金額　税込
            PrintControl1.SetText("Zeinuki", PrintData(i).KoujisekoKingaku.Zeinuki)             '請負金額　税抜

            ' Each work-type name is written twice with the same width argument, 4: through
            ' KetaOkNon into KousyuS{a} and through KetaOkPut into Kousyu{a}. The layout therefore
            ' carries a paired field for each of the four headers.
            For a = 1 To 4
                PrintControl1.SetText("KousyuS" + a.ToString, KetaOkNon(PrintData(i).KoujisekoKingaku.Kousyu(a), 4))
                PrintControl1.SetText("Kousyu" + a.ToString, KetaOkPut(PrintData(i).KoujisekoKingaku.Kousyu(a), 4))
            Next

            ' Six period blocks, k = 1 to 6, each with its own label and date-range fields
            ' suffixed by k and its own pair of tables, TableS{k} and Table{k}.
            For k = 1 To 6
                PrintControl1.SetText("TextKi" + k.ToString, PrintData(i).KoujisekoKingaku.Table(k).Ki)
                PrintControl1.SetText("TextStartDate" + k.ToString, PrintData(i).KoujisekoKingaku.Table(k).StartDate)
                PrintControl1.SetText("TextEndDate" + k.ToString, PrintData(i).KoujisekoKingaku.Table(k).EndDate)

                ' Rows and columns are zero-based and map straight across: record row a goes to
                ' table row a, with no offset as in the construction-history table.
                For a = 0 To 3
                    For h = 0 To 3
                        ' Each record cell is written to both tables. For example, k = 2, a = 1, h
                        ' = 3 reads Table(2).Row(1).Col(3) and writes it through KetaOkNon to cell
                        ' (1,3) of "TableS2" and through KetaOkPut to cell (1,3) of "Table2".
                        PrintControl1.SetTableCellText("TableS" + k.ToString, a, h, KetaOkNon(PrintData(i).KoujisekoKingaku.Table(k).Row(a).Col(h), 9))
                        PrintControl1.SetTableCellText("Table" + k.ToString, a, h, KetaOkPut(PrintData(i).KoujisekoKingaku.Table(k).Row(a).Col(h), 9))
                    Next
                    ' Columns 4 and 5 come from Sonota and Goukei rather than Col, so each row
                    ' fills columns 0 to 5. Over six periods and four rows, that is 144 cells per
                    ' table family and 288 writes in all.
                    PrintControl1.SetTableCellText("TableS" + k.ToString, a, 4, KetaOkNon(PrintData(i).KoujisekoKingaku.Table(k).Row(a).Sonota, 9))
                    PrintControl1.SetTableCellText("Table" + k.ToString, a, 4, KetaOkPut(PrintData(i).KoujisekoKingaku.Table(k).Row(a).Sonota, 9))
                    PrintControl1.SetTableCellText("TableS" + k.ToString, a, 5, KetaOkNon(PrintData(i).KoujisekoKingaku.Table(k).Row(a).Goukei, 9))
                    PrintControl1.SetTableCellText("Table" + k.ToString, a, 5, KetaOkPut(PrintData(i).KoujisekoKingaku.Table(k).Row(a).Goukei, 9))
                Next

            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "CPD取得技術者名簿"
    ''' <summary>
    ''' Fills the CPD engineer roster. The number of rows comes from the array bound rather than a
    ''' fixed count, and three totals follow in named cells.
    ''' </summary>
    Private Sub SetRepCPD取得技術者名簿()
        Dim r As Integer = 0
        Dim i As Integer
        Try
            i = intPageNumber

            ' The upper bound of Hyou1Renban decides the row count, and the other three arrays are
            ' read at the same index, so they must be at least as long. A bound of 10 fills table
            ' rows 1 to 10; row 0 is never written; a bound of 0 skips the loop and writes only
            ' the totals.
            For r = 1 To UBound(PrintData(i).CPDsyutokuGijutuShaMeibo.Hyou1Renban, 1)  '埋めたい行に着目
                PrintControl1.SetTableCellText("Table1", r, 0, PrintData(i).CPDsyutokuGijutuShaMeibo.Hyou1Renban(r))
                PrintControl1.SetTableCellText("Table1", r, 1, PrintData(i).CPDsyutokuGijutuShaMeibo.Hyou1Shimei(r))
                PrintControl1.SetTableCellText("Table1", r, 2, PrintData(i).CPDsyutokuGijutuShaMeibo.Hyou1Seinengappi(r))
                PrintControl1.SetTableCellText("Table1", r, 3, PrintData(i).CPDsyutokuGijutuShaMeibo.Hyou1GijutushaCPDpts(r))
            Next
            ' The totals are named cells inside the same Table1 that holds the rows, so they are
            ' set after the loop by name, not by row.
            PrintControl1.SetTableCellText("Table1", "totalCPD_NoLicense", PrintData(i).CPDsyutokuGijutuShaMeibo.totalCPD_NoLicense)
            PrintControl1.SetTableCellText("Table1", "totalCPD_OnLicense", PrintData(i).CPDsyutokuGijutuShaMeibo.totalCPD_OnLicense)
            PrintControl1.SetTableCellText("Table1", "totalCPD", PrintData(i).CPDsyutokuGijutuShaMeibo.totalCPD)

        Catch ex As Exception
            ' Index errors from a short array and any other failure reach the caller.
            Throw ex
        End Try
    End Sub
#End Region

#Region "技能者名簿"
    'V4.5.0 PrintInfo®が20人から18人に変更になった。
    Private Sub SetRep技能者名簿()
        ' Fills the skilled-worker roster with exactly 18 rows, then three totals in named cells.
        Dim r As Integer 'index of "row"
        Dim i As Integer
        Try
            i = intPageNumber

            ' The row count is fixed, unlike the CPD roster. All six arrays must reach index 18,
            ' or the error is rethrown to the caller. Entries beyond 18 are never printed, and
            ' table row 0 is left untouched.
            For r = 1 To 18  '埋めたい行に着目　V4.5.0
                PrintControl1.SetTableCellText("Table1", r, 0, PrintData(i).GinouShaMeibo.Hyou1Renban(r))
                PrintControl1.SetTableCellText("Table1", r, 1, PrintData(i).GinouShaMeibo.Hyou1Shimei(r))
                PrintControl1.SetTableCellText("Table1", r, 2, PrintData(i).GinouShaMeibo.Hyou1Seinengappi(r))
                PrintControl1.SetTableCellText("Table1", r, 3, PrintData(i).GinouShaMeibo.Hyou1Hyoukabi(r))
                PrintControl1.SetTableCellText("Table1", r, 4, PrintData(i).GinouShaMeibo.Hyou1LevelUpOnOff(r))
                PrintControl1.SetTableCellText("Table1", r, 5, PrintData(i).GinouShaMeibo.Hyou1KoujoOnOff(r))

            Next
            ' The three totals are written by cell name after the rows, as in the CPD roster.
            PrintControl1.SetTableCellText("Table1", "total_ninzuu", PrintData(i).GinouShaMeibo.Hyou1sumGinouSuu)
            PrintControl1.SetTableCellText("Table1", "total_levelupsuu", PrintData(i).GinouShaMeibo.Hyou1sumLevelupSuu)
            PrintControl1.SetTableCellText("Table1", "total_kojosuu", PrintData(i).GinouShaMeibo.Hyou1sumKoujoSuu)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "その他"
    ''' <summary>
    ''' Formats the current local date and time taken from Now.
    ''' </summary>
    Private Function GetShutsuryokubi() As String
        Dim ret As String = Shinsa10CalcLib.DbTools.DateTimeToGymd(Now)
        ' Length < 1 is true only for an empty result. The fallback keeps the year, month and day
        ' labels with spaces before them, so the printed date area is never blank.
        If ret.Length < 1 Then ret = "      年  月  日"
        Return ret
    End Function
    ''' <summary>
    ''' Same conversion for a caller-supplied date. The fallback text is duplicated from the
    ''' overload above, so a change to the template has to be made in both.
    ''' </summary>
    Private Function GetShutsuryokubi(ByVal d As Date) As String
        Dim ret As String = Shinsa10CalcLib.DbTools.DateTimeToGymd(d)
        If ret.Length < 1 Then ret = "      年  月  日"
        Return ret
    End Function
#End Region

End Class
