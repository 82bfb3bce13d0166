' Collects the paths of the report templates, the numeric codes that identify each report kind, a
' print-entry structure and a lookup from code to template path. The Imports make the calculation
' library's types, and the shared members and nested types of ClsSeisanHyou, ClsTategusi and
' ClsShisanHyou, usable without qualification. A caller can pick a ChouhyouType and get its
' template path from GetChouhyouTypeToReportFileName. It can then record the code, path,
' orientation and report-specific payload in a StruPrintOutData element of PrintOutData. The
' constants and enums are shared through the class name, while PrintOutData and IntPrintOutData
' belong to each instance.
Imports Shinsa10CalcLib
Imports Shinsa10CalcLib.ClsSeisanHyou
Imports Shinsa10CalcLib.ClsTategusi
Imports Shinsa10CalcLib.ClsShisanHyou

''' <summary>
''' Constants are implicitly Shared and the enums are nested types, so only the two fields and the
''' function need an instance; two ChouhyouStruct objects keep separate PrintOutData arrays.
''' </summary>
Public Class ChouhyouStruct
    '定型帳票定義

    Public Const REP_2011経営事項審査入力データリスト As String = "report\2012経営事項審査入力データリスト.rpr"
    ''' <summary>
    ''' The year in a constant's name and the year in its path are independent: this name carries
    ''' 2011 while the path carries 2012, so code that needs the file should read the constant
    ''' rather than rebuild the path from the name.
    ''' </summary>
    Public Const REP_2011連結経営事項審査入力データリスト As String = "report\2012連結経営事項審査入力データリスト.rpr"
    ''' <summary>
    ''' Same pattern with a 2021 path; GetChouhyouTypeToReportFileName returns it for
    ''' C_SougouHyouteitiTuutisho (201).
    ''' </summary>
    Public Const REP_2011総合評定値通知書 As String = "report\2021総合評定値通知書.rpr"

    ''' <summary>
    ''' Each path constant here begins with report\ and has no drive or root, so where it lands
    ''' depends on the directory it is combined with or the process's current directory.
    ''' </summary>
    Public Const REP_2011激変緩和評点一覧 As String = "report\2011激変緩和評点一覧.rpr"

    '技術職員名簿　 20090228滋賀県技術職員名簿のincludeを外した
    Public Const REP_技術職員名簿 As String = "report\2011技術職員名簿.rpr"

    '貸借対照表　法人　2008[134-6]改正対応
    Public Const REP_法人_貸借対照表1 As String = "report\2012法人_貸借対照表1.rpr"
    ''' <summary>
    ''' The four corporate balance-sheet pages are separate templates, mapped one to one from
    ''' C_HoujinTaishakuTaishouHyou1 to 4, codes 301 to 304.
    ''' </summary>
    Public Const REP_法人_貸借対照表2 As String = "report\2012法人_貸借対照表2.rpr"
    Public Const REP_法人_貸借対照表3 As String = "report\2012法人_貸借対照表3.rpr"
    Public Const REP_法人_貸借対照表4 As String = "report\2012法人_貸借対照表4.rpr"
    '損益計算書　法人　2008[134-6]改正対応
    Public Const REP_法人_損益計算書1 As String = "report\2012法人_損益計算書1.rpr"
    ''' <summary>
    ''' The two corporate income-statement pages map from codes 401 and 402.
    ''' </summary>
    Public Const REP_法人_損益計算書2 As String = "report\2012法人_損益計算書2.rpr"

    ''' <summary>
    ''' The individual-owner variants map from 311 and 312 for the balance sheet and from 411 and
    ''' 412 for the income statement, each 10 above the matching corporate page.
    ''' </summary>
    Public Const REP_個人_貸借対照表1 As String = "report\2012個人_貸借対照表1.rpr"
    Public Const REP_個人_貸借対照表2 As String = "report\2012個人_貸借対照表2.rpr"
    Public Const REP_個人_損益計算書1 As String = "report\2012個人_損益計算書1.rpr"
    Public Const REP_個人_損益計算書2 As String = "report\2012個人_損益計算書2.rpr"
    Public Const REP_完成工事原価報告書 As String = "report\2011完成工事原価報告書.rpr"
    Public Const REP_株主資本等変動計算書 As String = "report\2011株主資本等変動計算書.rpr"
    Public Const REP_兼業事業売上原価報告書 As String = "report\2011兼業事業売上原価報告書.rpr"

    ''' <summary>
    ''' The four note tables map from C_TyuukiHyou0 to 3, codes 1020 to 1023, so the template's
    ''' digit equals the code minus 1020; for example, 1022 gives report\2011注記表2.rpr.
    ''' </summary>
    Public Const REP_注記表0 As String = "report\2011注記表0.rpr" '任意
    Public Const REP_注記表1 As String = "report\2011注記表1.rpr" '法人
    Public Const REP_注記表2 As String = "report\2011注記表2.rpr" '個人
    Public Const REP_注記表3 As String = "report\2011注記表3.rpr" '任意（税理士法第３３条の２第1項）

    Public Const REP_委任状 As String = "report\2011委任状.rpr"

    ''' <summary>
    ''' The identifier uses full-width ＪＶ while the path uses ASCII JV; it is returned for C_JV
    ''' (2000).
    ''' </summary>
    Public Const REP_ＪＶ評点計算結果 As String = "report\2012JV評点計算結果.rpr"

    Public Const REP_経営状況分析申請書 As String = "report\2011経営状況分析申請書.rpr"

    Public Const REP_経営規模等評価申請書1 As String = "report\2011経営規模等評価申請書1.rpr"
    Public Const REP_経営規模等評価申請書2 As String = "report\2011経営規模等評価申請書2.rpr"
    Public Const REP_工事種類別完成工事高 As String = "report\2011工事種類別完成工事高.rpr"
    Public Const REP_工事施行金額 As String = "report\2011工事施行金額.rpr"
    Public Const REP_工事経歴書 As String = "report\2011工事経歴書.rpr"
    ''' <summary>
    ''' Returned for C_KansangonoZaimuShohyou1 and 2, codes 901 and 902.
    ''' </summary>
    Public Const REP_換算後の財務諸表1 As String = "report\2011換算後の財務諸表1.rpr"
    Public Const REP_換算後の財務諸表2 As String = "report\2011換算後の財務諸表2.rpr"

    Public Const REP_変更届出書 As String = "report\2011変更届出書.rpr"

    'その他の審査項目
    Public Const REP_2011その他の審査項目 As String = "report\2012その他の審査項目.rpr"

    'シミュレーション
    Public Const REP_2011経営事項審査予想データリスト As String = "report\2012経営事項審査予想データリスト.rpr"
    ''' <summary>
    ''' None of the prediction-list, prediction-score or prediction-notice paths in this group is
    ''' returned by GetChouhyouTypeToReportFileName, so callers reach them through the constants
    ''' themselves.
    ''' </summary>
    Public Const REP_2011連結経営事項審査予想データリスト As String = "report\2012連結経営事項審査予想データリスト.rpr"
    Public Const REP_2011激変緩和評点予想 As String = "report\2011激変緩和評点予想表.rpr"
    Public Const REP_2011総合評定値予想通知書 As String = "report\2021総合評定値予想通知書.rpr"

    '2017_1025 追加
    Public Const REP_2011継続雇用制度の適用を受けている技術職員名簿 As String = "report\2011継続雇用制度の適用を受けている技術職員名簿.rpr"
    ''' <summary>
    ''' The five numbered templates map from C_KeirishorinoTekisei1 to 5, codes 2011 to 2015, so
    ''' template n is code minus 2010.
    ''' </summary>
    Public Const REP_2011経理処理の適正を確認した旨の書類1 As String = "report\2011経理処理の適正を確認した旨の書類1.rpr"
    Public Const REP_2011経理処理の適正を確認した旨の書類2 As String = "report\2011経理処理の適正を確認した旨の書類2.rpr"
    Public Const REP_2011経理処理の適正を確認した旨の書類3 As String = "report\2011経理処理の適正を確認した旨の書類3.rpr"
    Public Const REP_2011経理処理の適正を確認した旨の書類4 As String = "report\2011経理処理の適正を確認した旨の書類4.rpr"
    Public Const REP_2011経理処理の適正を確認した旨の書類5 As String = "report\2011経理処理の適正を確認した旨の書類5.rpr"

    Public Const REP_2011経営状況チャート As String = "report\2011経営状況チャート.rpr"
    Public Const REP_2011経審の総合診断 As String = "report\2011経審の総合診断.rpr"
    Public Const REP_2011経営状況診断表 As String = "report\2011経営状況診断表.rpr"

    Public Const REP_2011項目別グラフシミュレーション_完成工事高_表 As String = "report\2011項目別グラフシミュレーション_完成工事高_表.rpr"
    Public Const REP_2011項目別グラフシミュレーション_技術者資格_表 As String = "report\2011項目別グラフシミュレーション_技術者資格_表.rpr"
    Public Const REP_2011項目別グラフシミュレーション_自己資本額_表 As String = "report\2011項目別グラフシミュレーション_自己資本額_表.rpr"
    ''' <summary>
    ''' Shared by three graph codes (3061, 3071, 3081), whereas each of the three tables above has
    ''' its own template.
    ''' </summary>
    Public Const REP_2011項目別グラフシミュレーション As String = "report\2011項目別グラフシミュレーション.rpr"

    Public Const REP_2011評点ポジショニンググラフ As String = "report\2011評点ポジショニンググラフ.rpr"
    Public Const REP_2011年次評点推移グラフ As String = "report\2011年次評点推移グラフ.rpr"
    Public Const REP_2011経営状況推移グラフ As String = "report\2011経営状況推移グラフ.rpr"

    Public Const REP_2011経営状況推移グラフ表 As String = "report\2011経営状況推移グラフ表.rpr"

    ''' <summary>
    ''' This path has no year and no numbered suffix, and no case of the lookup returns it; the
    ''' numbered versions 1 to 5 are the ones reached by code.
    ''' </summary>
    Public Const REP_経理処理の適正を確認した旨の書類 As String = "report\経理処理の適正を確認した旨の書類.rpr"

    '20090228滋賀県技術職員名簿のincludeを外した
    Public Const REP_滋賀県_技術職員名簿 As String = "report\2011滋賀県技術職員名簿.rpr"
    ''' <summary>
    ''' Returned for C_GijutuShokuinMeiboShousai (1003); the Shiga roster above is returned for
    ''' 1002.
    ''' </summary>
    Public Const REP_技術職員名簿詳細 As String = "report\2011技術職員名簿詳細.rpr"

    ''' <summary>
    ''' This is the only entry that is an Excel workbook rather than an .rpr template, and it is
    ''' returned for C_ExcelKoujiKeirekisho (10010), so a lookup result cannot be assumed to be an
    ''' .rpr file.
    ''' </summary>
    Public Const EXCEL_工事経歴書 As String = "report\20190310工事経歴書.xls"

    Public Const REP_社員年齢構成グラフ As String = "report\2014社員年齢構成グラフ.rpr"

    Public Const REP_2021CPD単位取得技術者名簿 As String = "report\2021CPD単位取得技術者名簿.rpr"
    Public Const REP_2021技能者名簿 As String = "report\2021技能者名簿.rpr"

    ''' <summary>
    ''' No case of the lookup returns this path; the code 1040 returns REP_経営状況分析申請書 instead.
    ''' </summary>
    Public Const REP_国交省_経営状況分析申請書 As String = "report\国交省_経営状況分析申請書.rpr"

    '2021_0825新規作成
    Public Const REP_北海道_完成工事原価報告書 As String = "report\北海道_完成工事原価報告書.rpr"

    '完成工事原価内訳
    Public Const REP_完成工事原価内訳 As String = "report\完成工事原価内訳.rpr"

    '北海道版　貸借対照表　法人　2008[134-6]改正対応
    Public Const REP_北海道_法人_貸借対照表1 As String = "report\北海道_法人_貸借対照表1.rpr"
    ''' <summary>
    ''' The Hokkaido balance-sheet and income-statement pages, along with the Hokkaido cost report
    ''' and the cost breakdown above, have no ChouhyouType case in the lookup and are reached only
    ''' through their constants.
    ''' </summary>
    Public Const REP_北海道_法人_貸借対照表2 As String = "report\北海道_法人_貸借対照表2.rpr"
    Public Const REP_北海道_法人_貸借対照表3 As String = "report\北海道_法人_貸借対照表3.rpr"
    Public Const REP_北海道_法人_貸借対照表4 As String = "report\北海道_法人_貸借対照表4.rpr"
    '北海道版　損益計算書　法人　2008[134-6]改正対応
    Public Const REP_北海道_法人_損益計算書1 As String = "report\北海道_法人_損益計算書1.rpr"
    Public Const REP_北海道_法人_損益計算書2 As String = "report\北海道_法人_損益計算書2.rpr"

    '株主資本等変動計算書の行の種類（ShihonHendou.Type / ShihonHendouTate.Type）
    Public Enum ShihonHendou
        ''' <summary>
        ''' Only three row kinds are named and their values are fixed rather than positional; a
        ''' member added at the end without a value would take 12.
        ''' </summary>
        C_Yokin1_Zen = 4
        C_Deli_Sono1 = 10
        C_Deli_Sono2 = 11
    End Enum

    ''' <summary>
    ''' Codes are explicit and grouped by range: 1xx input lists, 2xx notices, 3xx balance sheets,
    ''' 4xx income statements, 5xx to 9xx single statements, 1001 to 1090 rosters and applications,
    ''' 2000 to 2015 JV and supporting documents, 3001 to 4025 simulation output and 10010 Excel.
    ''' </summary>
    Public Enum ChouhyouType
        C_KeieijikouShinsaNyuuryokuDataList = 101
        C_RenketuKeieijikouShinsaNyuuryokuDataList = 102

        C_SougouHyouteitiTuutisho = 201

        ''' <summary>
        ''' This code has no case in GetChouhyouTypeToReportFileName, so its lookup yields an empty
        ''' string.
        ''' </summary>
        C_SougouHyouteitiTuutishoHakase10 = 202

        C_HoujinTaishakuTaishouHyou1 = 301
        C_HoujinTaishakuTaishouHyou2 = 302
        C_HoujinTaishakuTaishouHyou3 = 303
        C_HoujinTaishakuTaishouHyou4 = 304

        C_KojinTaishakuTaishouHyou1 = 311
        C_KojinTaishakuTaishouHyou2 = 312

        C_HoujinSonekiKeisansho1 = 401
        C_HoujinSonekiKeisansho2 = 402

        C_KojinSonekiKeisansho1 = 411
        C_KojinSonekiKeisansho2 = 412

        C_KanseiKoujiGenkaHoukoku = 501

        C_KabunusiShihonHendouKeisansho = 601

        C_KengyouJigyouUriageGenkaHoukokusho = 701

        C_GekihenKanwaHyoutenItiran = 801

        C_KansangonoZaimuShohyou1 = 901
        C_KansangonoZaimuShohyou2 = 902

        C_GijutuShokuinMeibo = 1001
        C_GijutuShokuinMeiboShiga = 1002
        C_GijutuShokuinMeiboShousai = 1003

        C_SonotaShinsaKoumoku = 1011
        C_TyuukiHyou0 = 1020
        C_TyuukiHyou1 = 1021
        C_TyuukiHyou2 = 1022
        C_TyuukiHyou3 = 1023
        C_Ininjou = 1030
        C_KeieijyoukyouBunsekiShinseisho = 1040

        C_KeieikiboHyoukaShinseisho1 = 1051
        C_KeieikiboHyoukaShinseisho2 = 1052

        C_KoujishuruibetuKanseikoujidaka = 1060
        C_KoujisekoKingaku = 1070
        C_KoujiKeirekisho = 1080

        C_HenkouTodokedesho = 1090

        'シミュレーション
        C_KeieiJoukyouChart = 3001 '経営状況チャート
        ''' <summary>
        ''' Simulation codes step by 10 from 3001 to 3091 and then continue at 4010 and 4021 to
        ''' 4025, so a range test for simulation output has to span both runs.
        ''' </summary>
        C_KeisinNoSougouShindan = 3011 '経審の総合診断
        C_KeieiJoukyouShindanHyou = 3021 '経営状況診断表

        C_KoumokubetuSimuKanseikoujidakaHyou = 3031 '項目別シミュレーション完成工事高表
        C_KoumokubetuSimuGijutushaShikakuSuuHyou = 3041 '項目別シミュレーション技術者資格
        C_KoumokubetuSimuJikoShihonGakuHyou = 3051 '項目別シミュレーション自己資本額
        C_KoumokubetuSimuKanseikoujidakaGraph = 3061 '項目別シミュレーション完成工事高グラフ
        C_KoumokubetuSimuGijutushaShikakuSuuGraph = 3071 '項目別シミュレーション技術者資格
        C_KoumokubetuSimuJikoShihonGakuGraph = 3081 '項目別シミュレーション自己資本額
        C_HyoutenPositioningGraph = 3091 '評点ポジショニンググラフ
        C_NenjiHyoutenSuiiGraph = 4010  '年次評点推移グラフ
        C_KeieiJyoukyouSuiiGraph = 4021 '経営状況推移グラフ
        C_KeieiJyoukyouSuiiHyou = 4022 '経営状況推移グラフ表
        C_ShainNenreiKouseiGraph = 4023 '社員年齢構成グラフ
        C_CPDsyutokuGijutuShaMeibo = 4024 'CPD取得技術者名簿
        C_GinouShaMeibo = 4025 '21_0708追加 技能者名簿


        'ＪＶ評価
        C_JV = 2000

        ''' <summary>
        ''' 2000 to 2015 are declared after the simulation block but numerically sit between the
        ''' 1xxx and 3xxx groups; only the values matter, not the declaration order.
        ''' </summary>
        C_KeizokukoyouGijutusha = 2001   '継続雇用制度の適用を受けている技術職員の名簿
        '各自の作成
        C_KeirishorinoTekisei1 = 2011 '経理処理の適正を確認した旨の書類

        C_KeirishorinoTekisei2 = 2012 '経理処理の適正を確認した旨の書類
        C_KeirishorinoTekisei3 = 2013 '経理処理の適正を確認した旨の書類
        C_KeirishorinoTekisei4 = 2014 '経理処理の適正を確認した旨の書類
        C_KeirishorinoTekisei5 = 2015 '経理処理の適正を確認した旨の書類

        ''' <summary>
        ''' This code lies far outside the other ranges and is the only one whose template is a
        ''' workbook.
        ''' </summary>
        C_ExcelKoujiKeirekisho = 10010 'エクセルの工事経歴書
    End Enum

    '個別に定義
    Public IntPrintOutData As Integer
    ''' <summary>
    ''' PrintOutData is Nothing until it is sized with ReDim, and IntPrintOutData starts at 0;
    ''' because elements are structures, PrintOutData(i).Landscape = True edits the array element in
    ''' place, while editing a local copy of an element leaves the array unchanged.
    ''' </summary>
    Public PrintOutData() As StruPrintOutData

    ''' <summary>
    ''' Each entry pairs a report code, orientation and template path with one payload field per
    ''' report kind; copying an entry copies the nested structures, but array fields inside them,
    ''' such as those of Cls経営事項審査入力データリスト.StruPrintData, still refer to the same arrays.
    ''' </summary>
    Public Structure StruPrintOutData 'PrintOutData

        ''' <summary>
        ''' Kept beside ReportFileName because several codes share one path, so the path alone
        ''' cannot tell which report an entry is.
        ''' </summary>
        Public IntChouhyouType As ChouhyouType '帳票種類

        ''' <summary>
        ''' A new entry starts with False, meaning not landscape, until it is set.
        ''' </summary>
        Public Landscape As Boolean 'True 横
        ''' <summary>
        ''' Holds a relative path of the same form as the REP_ constants, and is Nothing in a fresh
        ''' entry.
        ''' </summary>
        Public ReportFileName As String 'ファイル名

        '一括変換データはプリプロセス中の時の帳票出力用

        '入力データリスト
        Public KeieijikouShinsaNyuuryokuDataList As Cls経営事項審査入力データリスト.StruPrintData
        Public RenketuKeieijikouShinsaNyuuryokuDataList As Cls連結経営事項審査入力データリスト.StruPrintData
        '総合評定値通知書
        Public SougouHyouteitiTuutisho As Cls総合評定値通知書.StruPrintData

        '貸借対照表
        Public HoujinTaishakuTaishouHyou1 As Cls法人_貸借対照表1.StruPrintData
        Public HoujinTaishakuTaishouHyou2 As Cls法人_貸借対照表2.StruPrintData
        Public HoujinTaishakuTaishouHyou3 As Cls法人_貸借対照表3.StruPrintData
        Public HoujinTaishakuTaishouHyou4 As Cls法人_貸借対照表4.StruPrintData

        Public KojinTaishakuTaishouHyou1 As Cls個人_貸借対照表1.StruPrintData
        Public KojinTaishakuTaishouHyou2 As Cls個人_貸借対照表2.StruPrintData

        '損益計算書
        Public HoujinSonekiKeisansho1 As Cls法人_損益計算書1.StruPrintData
        Public HoujinSonekiKeisansho2 As Cls法人_損益計算書2.StruPrintData

        Public KojinSonekiKeisansho1 As Cls個人_損益計算書1.StruPrintData
        Public KojinSonekiKeisansho2 As Cls個人_損益計算書2.StruPrintData

        Public KanseiKoujiGenkaHoukoku As Cls完成工事原価報告書.StruPrintData

        Public KabunusiShihonHendouKeisansho As Cls株主資本等変動計算書.StruPrintData

        Public KengyouJigyouUriageGenkaHoukokusho As Cls兼業事業売上原価報告書.StruPrintData

        Public GekihenKanwaHyoutenItiran As Cls激変緩和評点一覧.StruPrintData

        Public KansangonoZaimuShohyou1 As Cls換算後の財務諸表1.StruPrintData
        Public KansangonoZaimuShohyou2 As Cls換算後の財務諸表2.StruPrintData

        '技術職員名簿
        Public GijutuShokuinMeibo As Cls技術職員名簿.StruPrintData
        ''' <summary>
        ''' Uses the same payload type as GijutuShokuinMeibo but is a separate slot, matching the
        ''' separate codes 1001 and 1002.
        ''' </summary>
        Public GijutuShokuinMeiboShiga As Cls技術職員名簿.StruPrintData
        Public GijutuShokuinMeiboShousai As Cls技術職員名簿詳細.StruPrintData

        Public SonotaShinsaKoumoku As Clsその他の審査項目.StruPrintData
        Public TyuukiHyou0 As Cls注記表0.StruPrintData
        Public TyuukiHyou1 As Cls注記表1.StruPrintData
        Public TyuukiHyou2 As Cls注記表2.StruPrintData

        Public TyuukiHyou3 As Cls注記表3.StruPrintData

        Public Ininjo As Cls委任状.StruPrintData


        '2011

        Public KeieijoukyouBunsekiShinseisho As Cls経営状況分析申請書.StruPrintData

        Public KeieikiboHyoukaShinseisho1 As Cls経営規模等評価申請書1.StruPrintData
        Public KeieikiboHyoukaShinseisho2 As Cls経営規模等評価申請書2.StruPrintData

        Public KoujishuruibetuKanseikoujidaka As Cls工事種類別完成工事高.StruPrintData
        Public KoujisekoKingaku As Cls工事施行金額.StruPrintData
        Public KoujiKeirekisho As Cls工事経歴書.StruPrintData

        Public HenkouTodokedesho As Cls変更届出書.StruPrintData


        '2017_1025 追加
        Public KeizokuGijutushaMeibo As Cls継続雇用制度の適用を受けている技術職員の名簿
        Public KeirishorinoTekisei As Cls経理処理の適正を確認した旨の書類

        Public KeieiJoukyouChart As Cls経営状況チャート.StruPrintData
        Public KeieiJoukyouShindanHyou As Cls経営状況診断表.StruPrintData
        Public KeisinNoSougouShindan As Cls経審の総合診断.StruPrintData
        Public SimuKoumokubetuKanseikoujidataHyou As Cls項目別シミュレーション完成工事高.StruPrintData
        Public SimuGijutushaShikakuSuuHyou As Cls項目別シミュレーション技術者資格.StruPrintData
        Public SimuKoumokubetuJikoShihonHyou As Cls項目別シミュレーション自己資本額.StruPrintData
        ''' <summary>
        ''' There is one graph payload field, while three graph codes (3061, 3071, 3081) map to the
        ''' single graph template.
        ''' </summary>
        Public SimuKoumokubetuGraph As Cls項目別シミュレーショングラフ.StruPrintData
        Public HyoutenPositioningGraph As Cls評点ポジショニンググラフ.StruPrintData
        Public NenjiHyoutenSuiiGraph As Cls年次評点推移グラフ.StruPrintData
        Public KeieiJyoukyouSuiiGraph As Cls経営状況推移グラフ.StruPrintData
        Public KeieiJyoukyouSuiiHyou As Cls経営状況推移グラフ表.StruPrintData

        Public ShainNenreiKouseiGraph As Cls社員年齢構成グラフ.StruPrintData

        Public CPDsyutokuGijutuShaMeibo As ClsCPD取得技術者名簿.StruPrintData

        '21_0708追加
        Public GinouShaMeibo As Cls技能者名簿.StruPrintData

    End Structure

    ''' <summary>
    ''' Walks a Select Case with no Case Else: each listed code assigns its constant, and anything
    ''' else falls through to the initial value. For example, C_TyuukiHyou2 (1022) yields
    ''' report\2011注記表2.rpr. No code appears in two cases, so the order of the cases does not change
    ''' the result.
    ''' </summary>
    Public Function GetChouhyouTypeToReportFileName(ByVal IntChouhyouType As ChouhyouType) As String
        ' This starting value is what comes back when no case matches, such as
        ' C_SougouHyouteitiTuutishoHakase10 (202) or an integer cast to ChouhyouType that is not a
        ' member.
        Dim ReturnFileName As String = ""

        Select Case IntChouhyouType

            Case ChouhyouType.C_GekihenKanwaHyoutenItiran
                ReturnFileName = REP_2011激変緩和評点一覧

            Case ChouhyouType.C_GijutuShokuinMeibo
                ReturnFileName = REP_技術職員名簿

            Case ChouhyouType.C_GijutuShokuinMeiboShiga
                ReturnFileName = REP_滋賀県_技術職員名簿

            Case ChouhyouType.C_HoujinSonekiKeisansho1
                ReturnFileName = REP_法人_損益計算書1

            Case ChouhyouType.C_HoujinSonekiKeisansho2
                ReturnFileName = REP_法人_損益計算書2

            Case ChouhyouType.C_HoujinTaishakuTaishouHyou1
                ReturnFileName = REP_法人_貸借対照表1

            Case ChouhyouType.C_HoujinTaishakuTaishouHyou2
                ReturnFileName = REP_法人_貸借対照表2

            Case ChouhyouType.C_HoujinTaishakuTaishouHyou3
                ReturnFileName = REP_法人_貸借対照表3

            Case ChouhyouType.C_HoujinTaishakuTaishouHyou4
                ReturnFileName = REP_法人_貸借対照表4

            Case ChouhyouType.C_KabunusiShihonHendouKeisansho
                ReturnFileName = REP_株主資本等変動計算書

            Case ChouhyouType.C_KansangonoZaimuShohyou1
                ReturnFileName = REP_換算後の財務諸表1

            Case ChouhyouType.C_KansangonoZaimuShohyou2
                ReturnFileName = REP_換算後の財務諸表2

            Case ChouhyouType.C_KanseiKoujiGenkaHoukoku
                ReturnFileName = REP_完成工事原価報告書

            ' The single and consolidated input lists, 101 and 102, return different templates
            ' even though both constant names carry 2011 while their paths carry 2012.
            Case ChouhyouType.C_KeieijikouShinsaNyuuryokuDataList
                ReturnFileName = REP_2011経営事項審査入力データリスト

            Case ChouhyouType.C_RenketuKeieijikouShinsaNyuuryokuDataList
                ReturnFileName = REP_2011連結経営事項審査入力データリスト

            Case ChouhyouType.C_KengyouJigyouUriageGenkaHoukokusho
                ReturnFileName = REP_兼業事業売上原価報告書

            Case ChouhyouType.C_KojinSonekiKeisansho1
                ReturnFileName = REP_個人_損益計算書1

            Case ChouhyouType.C_KojinSonekiKeisansho2
                ReturnFileName = REP_個人_損益計算書2

            Case ChouhyouType.C_KojinTaishakuTaishouHyou1
                ReturnFileName = REP_個人_貸借対照表1

            Case ChouhyouType.C_KojinTaishakuTaishouHyou2
                ReturnFileName = REP_個人_貸借対照表2

            Case ChouhyouType.C_SougouHyouteitiTuutisho
                ReturnFileName = REP_2011総合評定値通知書

            Case ChouhyouType.C_SonotaShinsaKoumoku
                ReturnFileName = REP_2011その他の審査項目
            Case ChouhyouType.C_TyuukiHyou0
                ReturnFileName = REP_注記表0
            Case ChouhyouType.C_TyuukiHyou1
                ReturnFileName = REP_注記表1
            Case ChouhyouType.C_TyuukiHyou2
                ReturnFileName = REP_注記表2
            Case ChouhyouType.C_TyuukiHyou3
                ReturnFileName = REP_注記表3

            Case ChouhyouType.C_JV
                ReturnFileName = REP_ＪＶ評点計算結果

            Case ChouhyouType.C_Ininjou
                ReturnFileName = REP_委任状

            Case ChouhyouType.C_KeieijyoukyouBunsekiShinseisho
                ReturnFileName = REP_経営状況分析申請書

            Case ChouhyouType.C_KeieikiboHyoukaShinseisho1
                ReturnFileName = REP_経営規模等評価申請書1
            Case ChouhyouType.C_KeieikiboHyoukaShinseisho2
                ReturnFileName = REP_経営規模等評価申請書2
            Case ChouhyouType.C_KoujishuruibetuKanseikoujidaka
                ReturnFileName = REP_工事種類別完成工事高
            Case ChouhyouType.C_KoujisekoKingaku
                ReturnFileName = REP_工事施行金額
            Case ChouhyouType.C_KoujiKeirekisho
                ReturnFileName = REP_工事経歴書

            Case ChouhyouType.C_HenkouTodokedesho
                ReturnFileName = REP_変更届出書

            Case ChouhyouType.C_KeizokukoyouGijutusha
                ReturnFileName = REP_2011継続雇用制度の適用を受けている技術職員名簿

            Case ChouhyouType.C_KeirishorinoTekisei1
                ReturnFileName = REP_2011経理処理の適正を確認した旨の書類1
            Case ChouhyouType.C_KeirishorinoTekisei2
                ReturnFileName = REP_2011経理処理の適正を確認した旨の書類2
            Case ChouhyouType.C_KeirishorinoTekisei3
                ReturnFileName = REP_2011経理処理の適正を確認した旨の書類3
            Case ChouhyouType.C_KeirishorinoTekisei4
                ReturnFileName = REP_2011経理処理の適正を確認した旨の書類4
            Case ChouhyouType.C_KeirishorinoTekisei5
                ReturnFileName = REP_2011経理処理の適正を確認した旨の書類5

            Case ChouhyouType.C_KeieiJoukyouChart
                ReturnFileName = REP_2011経営状況チャート
            Case ChouhyouType.C_KeieiJoukyouShindanHyou
                ReturnFileName = REP_2011経営状況診断表
            Case ChouhyouType.C_KeisinNoSougouShindan
                ReturnFileName = REP_2011経審の総合診断
            Case ChouhyouType.C_KoumokubetuSimuKanseikoujidakaHyou
                ReturnFileName = REP_2011項目別グラフシミュレーション_完成工事高_表
            Case ChouhyouType.C_KoumokubetuSimuGijutushaShikakuSuuHyou
                ReturnFileName = REP_2011項目別グラフシミュレーション_技術者資格_表
            Case ChouhyouType.C_KoumokubetuSimuJikoShihonGakuHyou
                ReturnFileName = REP_2011項目別グラフシミュレーション_自己資本額_表
            ' These three graph codes return the same path, so a caller that needs to know which
            ' graph to draw must keep the code itself, as StruPrintOutData does in
            ' IntChouhyouType.
            Case ChouhyouType.C_KoumokubetuSimuKanseikoujidakaGraph
                ReturnFileName = REP_2011項目別グラフシミュレーション
            Case ChouhyouType.C_KoumokubetuSimuJikoShihonGakuGraph
                ReturnFileName = REP_2011項目別グラフシミュレーション
            Case ChouhyouType.C_KoumokubetuSimuGijutushaShikakuSuuGraph
                ReturnFileName = REP_2011項目別グラフシミュレーション
            Case ChouhyouType.C_HyoutenPositioningGraph
                ReturnFileName = REP_2011評点ポジショニンググラフ
            Case ChouhyouType.C_NenjiHyoutenSuiiGraph
                ReturnFileName = REP_2011年次評点推移グラフ

            Case ChouhyouType.C_KeieiJyoukyouSuiiGraph
                ReturnFileName = REP_2011経営状況推移グラフ
            Case ChouhyouType.C_KeieiJyoukyouSuiiHyou
                ReturnFileName = REP_2011経営状況推移グラフ表

            Case ChouhyouType.C_GijutuShokuinMeiboShousai
                ReturnFileName = REP_技術職員名簿詳細

            ' This code returns the .xls path, so code that opens results as .rpr reports has to
            ' branch on this code first.
            Case ChouhyouType.C_ExcelKoujiKeirekisho
                ReturnFileName = EXCEL_工事経歴書

            Case ChouhyouType.C_ShainNenreiKouseiGraph
                ReturnFileName = REP_社員年齢構成グラフ

            Case ChouhyouType.C_CPDsyutokuGijutuShaMeibo
                ReturnFileName = REP_2021CPD単位取得技術者名簿

            Case ChouhyouType.C_GinouShaMeibo
                ReturnFileName = REP_2021技能者名簿

        End Select

        ' The path is returned as is, with no check that the file exists; opening or resolving it
        ' is left to the caller.
        Return ReturnFileName
    End Function

End Class
