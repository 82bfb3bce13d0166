Imports Excel = Microsoft.Office.Interop.Excel
Imports CommonModule
Imports CommonConst
Imports ExcelModule

Imports System.Runtime.InteropServices.Marshal

Partial Public Class ShinsaFormExcelSetupReports
    Inherits ShinsaFormExeclMainForm


#Region "ｴｸｾﾙ記載関数 - 095 株主資本等変動計算書"
    '''-----------------------------------------------------------------------
    ''' <summary>
    '''     株主資本等変動計算書 - 095 株主資本等変動計算書</summary>
    ''' <param name="shinsaCode">
    '''     審査コード</param>
    ''' <param name="sheet">
    '''     シート オブジェクト</param>
    '''-----------------------------------------------------------------------
    Private Sub SetupKabunushiShihonTouHendouKeisanSho(ByVal shinsaCode As Integer, ByVal sheet As Object)
        ' A new instance is created for each call, so loaded data never carries over between cases
        ' or sheets.
        Dim cHndKmk As Shinsa10ChouhyouLib.HendouLib = New Shinsa10ChouhyouLib.HendouLib

        ' Each of these flags receives the Boolean returned by SetCellLabelValue for one heading.
        ' They start False, are set once near the top of the Try below, and are locals, so their
        ' values end with this call.
        Dim l1KikanSet As Boolean = False
        Dim l10KikanSet As Boolean = False
        Dim lFree01Set As Boolean = False
        Dim lFree02Set As Boolean = False
        ' Every step that touches the sheet runs inside this Try. Nothing is rolled back on
        ' failure, so cells written before an exception stay written and a failure partway leaves
        ' the sheet partly filled.
        Try

            ' If no case data exists, this throws before any cell is touched, so the sheet is left
            ' unchanged.
            If cHndKmk.GetKamoku(shinsaCode) = False Then
                ' The Catch below rethrows this same exception object, so the caller receives this
                ' type and message unchanged.
                Throw New Exception("データが存在しません (ShihonHendouKanjou)")
            End If
            ' lDataFlg records whether any profit-surplus component on the current free row was
            ' nonzero. It is reset before each of the two free rows, so one row's state never
            ' leaks into the other.
            Dim lDataFlg As Boolean
            ' lRiekiSum adds the nonzero RiekiJunbikin, Junbikin, Tumitatekin and
            ' KurikoshiRiekiJouyo amounts of the current free row. It only decides whether a zero
            ' goes into that row's RiekiJouyoKinGoukei cell, and that is the only value of it ever
            ' written.
            Dim lRiekiSum As Long
            ' Replace removes every occurrence of the suffix, not just a trailing one. For
            ' example, "別途積立金" becomes "別途". If the stored name is Nothing, Replace throws and the
            ' exception propagates to the caller.
            Dim JunbikinName As String = cHndKmk.strctShihonHendouKanjou.strJunbikinName.Replace("準備金", "")
            ' The same suffix stripping applies to the reserve-fund name used for the second
            ' reserve column heading.
            Dim TumitatekinName As String = cHndKmk.strctShihonHendouKanjou.strTumitatekinName.Replace("積立金", "")

            ' The stripped reserve name goes to the heading found through S04_FreeHead01Label.
            ' Headings are written before any amount, so they stay on the sheet even if a later
            ' GetOneData call throws.
            l1KikanSet = SetCellLabelValue(sheet, My.Resources.S04_FreeHead01Label, JunbikinName)

            ' The second heading takes the stripped reserve-fund name in the same way, before any
            ' amount rows are read.
            l10KikanSet = SetCellLabelValue(sheet, My.Resources.S04_FreeHead02Label, TumitatekinName)

            ' The free row headings are taken from items 10 and 11, which are the same row numbers
            ' loaded for the Free01 and Free02 amounts below.
            lFree01Set = SetCellLabelValue(sheet, My.Resources.S04_Free01Label, cHndKmk.GetTateKoumoku(shinsaCode, 10))
            ' Both free headings come from the same shinsaCode as the amounts, so each heading and
            ' its figures belong to the same case.
            lFree02Set = SetCellLabelValue(sheet, My.Resources.S04_Free02Label, cHndKmk.GetTateKoumoku(shinsaCode, 11))
            ' Each GetOneData call replaces the contents of strctShihonHendou. Every block below
            ' reads only the row loaded just before it, so a block must not be moved away from its
            ' call. Row 4 feeds the ZenkimatuZandaka cells.
            Call cHndKmk.GetOneData(shinsaCode, 4)
            ' Each setter here takes the raw field from the loaded row. No total is recomputed in
            ' this method, so the Goukei cells show the stored figures even when they differ from
            ' the sum of their components.
            Call SetCellValue(sheet, My.Resources.S04_ShihonKin_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lShihonkin)
            Call SetCellValue(sheet, My.Resources.S04_ShinKabushikiMoushikomiShoukoKin_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lShinkabuSyouko)
            Call SetCellValue(sheet, My.Resources.S04_ShihonJunbiKin_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lShihonJunbikin)
            Call SetCellValue(sheet, My.Resources.S04_SonotaShihonJouyoKin_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lSonotaJouyokin)
            ' lJouyokinGoukei feeds the surplus total cell directly, and the same field is used
            ' for that column on every row that fills it.
            Call SetCellValue(sheet, My.Resources.S04_ShihonJouyoKinGoukei_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lJouyokinGoukei)
            Call SetCellValue(sheet, My.Resources.S04_RiekiJunbiKin_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lRiekiJunbikin)
            ' The two reserve columns are written only when nonzero, so an unused reserve column
            ' stays blank. The other columns receive their value even when it is zero.
            If cHndKmk.strctShihonHendou.lJunbikin <> 0 Then
                ' For example, a row 4 lJunbikin of 0 leaves S04_JunbiKin_ZenkimatuZandaka
                ' untouched, so whatever the template already holds in that cell remains.
                Call SetCellValue(sheet, My.Resources.S04_JunbiKin_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lJunbikin)
            End If
            If cHndKmk.strctShihonHendou.lTumitatekin <> 0 Then
                Call SetCellValue(sheet, My.Resources.S04_TumitateKin_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lTumitatekin)
            End If
            ' After the two reserve columns, the writes go back to being unconditional, zeros
            ' included.
            Call SetCellValue(sheet, My.Resources.S04_KurikoshiRiekiJouyoKin_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lKurikoshiRiekiJouyo)
            Call SetCellValue(sheet, My.Resources.S04_RiekiJouyoKinGoukei_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lRiekiJouyoGouokei)
            Call SetCellValue(sheet, My.Resources.S04_JikoKabushiki_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lJikoKabushiki)
            Call SetCellValue(sheet, My.Resources.S04_JikoKabushikiMoushikomiShoukoKin_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lJikoKabuSyouko)
            Call SetCellValue(sheet, My.Resources.S04_KabushikiShihonGoukei_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lKabunushiGoukei)
            ' The valuation-difference columns (lYuukasyoukenSagaku, lHedge, lTotiSagaku and their
            ' total lHyoukaKansanSagaku) all come from the same row 4 load as the columns before
            ' them.
            Call SetCellValue(sheet, My.Resources.S04_SonotaYuukaShoukenHyoukaSagakuKin_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lYuukasyoukenSagaku)
            Call SetCellValue(sheet, My.Resources.S04_KurinobeHeadgeSoneki_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lHedge)
            Call SetCellValue(sheet, My.Resources.S04_TochiSaihyoukaSagakuKin_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lTotiSagaku)
            Call SetCellValue(sheet, My.Resources.S04_HyoukaKansanSagakuTouGoukei_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lHyoukaKansanSagaku)
            Call SetCellValue(sheet, My.Resources.S04_ShinKabuYoyakuKen_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lShinkabuYoyaku)
            ' JunShisanGoukei is the last column on each line. Every fixed row in this method (4,
            ' 6, 7, 8, 9, 12, 13 and 14) writes it without any condition.
            Call SetCellValue(sheet, My.Resources.S04_JunShisanGoukei_ZenkimatuZandaka, cHndKmk.strctShihonHendou.lJunShisanGoukei)

            ' Row 6 supplies the ShinKabuHakkou cells. Only the columns listed here receive a
            ' value on that row.
            Call cHndKmk.GetOneData(shinsaCode, 6)
            Call SetCellValue(sheet, My.Resources.S04_ShihonKin_ShinKabuHakkou, cHndKmk.strctShihonHendou.lShihonkin)
            Call SetCellValue(sheet, My.Resources.S04_ShinKabushikiMoushikomiShoukoKin_ShinKabuHakkou, cHndKmk.strctShihonHendou.lShinkabuSyouko)
            Call SetCellValue(sheet, My.Resources.S04_ShihonJunbiKin_ShinKabuHakkou, cHndKmk.strctShihonHendou.lShihonJunbikin)

            ' SonotaShihonJouyoKin is skipped on this line, so a nonzero lSonotaJouyokin in row 6
            ' never reaches the sheet.
            Call SetCellValue(sheet, My.Resources.S04_ShihonJouyoKinGoukei_ShinKabuHakkou, cHndKmk.strctShihonHendou.lJouyokinGoukei)
            Call SetCellValue(sheet, My.Resources.S04_KabushikiShihonGoukei_ShinKabuHakkou, cHndKmk.strctShihonHendou.lKabunushiGoukei)
            Call SetCellValue(sheet, My.Resources.S04_JunShisanGoukei_ShinKabuHakkou, cHndKmk.strctShihonHendou.lJunShisanGoukei)

            ' Row 7 supplies the JouyoKinHaitou cells.
            Call cHndKmk.GetOneData(shinsaCode, 7)
            ' Row 7 fills neither reserve column nor any capital column. Junbikin and Tumitatekin
            ' amounts stored on this row are therefore never shown.
            Call SetCellValue(sheet, My.Resources.S04_RiekiJunbiKin_JouyoKinHaitou, cHndKmk.strctShihonHendou.lRiekiJunbikin)
            Call SetCellValue(sheet, My.Resources.S04_KurikoshiRiekiJouyoKin_JouyoKinHaitou, cHndKmk.strctShihonHendou.lKurikoshiRiekiJouyo)
            Call SetCellValue(sheet, My.Resources.S04_RiekiJouyoKinGoukei_JouyoKinHaitou, cHndKmk.strctShihonHendou.lRiekiJouyoGouokei)
            Call SetCellValue(sheet, My.Resources.S04_KabushikiShihonGoukei_JouyoKinHaitou, cHndKmk.strctShihonHendou.lKabunushiGoukei)
            Call SetCellValue(sheet, My.Resources.S04_JunShisanGoukei_JouyoKinHaitou, cHndKmk.strctShihonHendou.lJunShisanGoukei)

            ' Row 8 supplies the ToukiJunRieki cells.
            Call cHndKmk.GetOneData(shinsaCode, 8)
            ' Only KurikoshiRiekiJouyoKin, its Goukei and the two overall totals are filled here.
            ' The RiekiJunbiKin cell of this line stays as the template has it.
            Call SetCellValue(sheet, My.Resources.S04_KurikoshiRiekiJouyoKin_ToukiJunRieki, cHndKmk.strctShihonHendou.lKurikoshiRiekiJouyo)
            Call SetCellValue(sheet, My.Resources.S04_RiekiJouyoKinGoukei_ToukiJunRieki, cHndKmk.strctShihonHendou.lRiekiJouyoGouokei)
            Call SetCellValue(sheet, My.Resources.S04_KabushikiShihonGoukei_ToukiJunRieki, cHndKmk.strctShihonHendou.lKabunushiGoukei)
            Call SetCellValue(sheet, My.Resources.S04_JunShisanGoukei_ToukiJunRieki, cHndKmk.strctShihonHendou.lJunShisanGoukei)

            ' Row 9 supplies the JikoKabushikiShobun cells.
            Call cHndKmk.GetOneData(shinsaCode, 9)
            ' Row 9 fills the two JikoKabushiki columns and the totals. The capital, surplus and
            ' reserve cells of this line are left alone.
            Call SetCellValue(sheet, My.Resources.S04_JikoKabushiki_JikoKabushikiShobun, cHndKmk.strctShihonHendou.lJikoKabushiki)
            Call SetCellValue(sheet, My.Resources.S04_JikoKabushikiMoushikomiShoukoKin_JikoKabushikiShobun, cHndKmk.strctShihonHendou.lJikoKabuSyouko)
            Call SetCellValue(sheet, My.Resources.S04_KabushikiShihonGoukei_JikoKabushikiShobun, cHndKmk.strctShihonHendou.lKabunushiGoukei)
            Call SetCellValue(sheet, My.Resources.S04_JunShisanGoukei_JikoKabushikiShobun, cHndKmk.strctShihonHendou.lJunShisanGoukei)

            ' Row 10 supplies the Free01 cells, except for the two reserve columns, which are
            ' written at the end.
            Call cHndKmk.GetOneData(shinsaCode, 10)
            ' In the free rows every amount is written only when nonzero. A free movement with no
            ' activity therefore leaves all of its cells blank instead of showing zeros.
            If cHndKmk.strctShihonHendou.lShihonkin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_ShihonKin_Free01, cHndKmk.strctShihonHendou.lShihonkin)
            If cHndKmk.strctShihonHendou.lShinkabuSyouko <> 0 Then Call SetCellValue(sheet, My.Resources.S04_ShinKabushikiMoushikomiShoukoKin_Free01, cHndKmk.strctShihonHendou.lShinkabuSyouko)
            If cHndKmk.strctShihonHendou.lShihonJunbikin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_ShihonJunbiKin_Free01, cHndKmk.strctShihonHendou.lShihonJunbikin)
            If cHndKmk.strctShihonHendou.lSonotaJouyokin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_SonotaShihonJouyoKin_Free01, cHndKmk.strctShihonHendou.lSonotaJouyokin)
            ' Because the writes are conditional, a zero amount never overwrites a cell on a free
            ' row, even one the template has prefilled.
            If cHndKmk.strctShihonHendou.lJouyokinGoukei <> 0 Then Call SetCellValue(sheet, My.Resources.S04_ShihonJouyoKinGoukei_Free01, cHndKmk.strctShihonHendou.lJouyokinGoukei)

            ' Both accumulators are set here, right before the row 10 component checks. Any
            ' earlier value is discarded.
            lRiekiSum = 0
            lDataFlg = False
            ' RiekiJunbiKin is the only component that is both written to its cell and counted
            ' toward lRiekiSum in this block.
            If cHndKmk.strctShihonHendou.lRiekiJunbikin <> 0 Then
                Call SetCellValue(sheet, My.Resources.S04_RiekiJunbiKin_Free01, cHndKmk.strctShihonHendou.lRiekiJunbikin)
                lRiekiSum = lRiekiSum + cHndKmk.strctShihonHendou.lRiekiJunbikin
                lDataFlg = True
            End If
            ' The Junbikin and Tumitatekin amounts count toward lRiekiSum but are not written to
            ' their cells here. They are written near the end, after row 10 is reloaded.
            If cHndKmk.strctShihonHendou.lJunbikin <> 0 Then
                lRiekiSum = lRiekiSum + cHndKmk.strctShihonHendou.lJunbikin
                lDataFlg = True
            End If
            If cHndKmk.strctShihonHendou.lTumitatekin <> 0 Then
                lRiekiSum = lRiekiSum + cHndKmk.strctShihonHendou.lTumitatekin
                lDataFlg = True
            End If
            ' KurikoshiRiekiJouyo is the last component counted. After this block lRiekiSum holds
            ' the sum of the nonzero components, and lDataFlg is True if at least one of them was
            ' nonzero.
            If cHndKmk.strctShihonHendou.lKurikoshiRiekiJouyo <> 0 Then
                Call SetCellValue(sheet, My.Resources.S04_KurikoshiRiekiJouyoKin_Free01, cHndKmk.strctShihonHendou.lKurikoshiRiekiJouyo)
                lRiekiSum = lRiekiSum + cHndKmk.strctShihonHendou.lKurikoshiRiekiJouyo
                lDataFlg = True
            End If
            ' A nonzero stored total takes priority over the component check, so the cell always
            ' holds the loaded figure in that case.
            If cHndKmk.strctShihonHendou.lRiekiJouyoGouokei <> 0 Then
                Call SetCellValue(sheet, My.Resources.S04_RiekiJouyoKinGoukei_Free01, cHndKmk.strctShihonHendou.lRiekiJouyoGouokei)
            ElseIf (lRiekiSum = 0) And lDataFlg = True Then
                ' This branch runs only when the stored total is 0 and the components cancel out.
                ' Example: lRiekiJunbikin 300, lJunbikin 0, lTumitatekin 0 and
                ' lKurikoshiRiekiJouyo -300 give lRiekiSum 0 with lDataFlg True, so 0 is written.
                ' With components 300 and -100 and a stored total of 0, lRiekiSum is 200 and
                ' nothing is written. With every component 0, lDataFlg stays False and the cell
                ' stays blank.
                Call SetCellValue(sheet, My.Resources.S04_RiekiJouyoKinGoukei_Free01, lRiekiSum)
            End If

            ' The remaining Free01 columns, including KabunushiGoukei and JunShisanGoukei, use the
            ' plain nonzero rule with no fallback.
            If cHndKmk.strctShihonHendou.lJikoKabushiki <> 0 Then Call SetCellValue(sheet, My.Resources.S04_JikoKabushiki_Free01, cHndKmk.strctShihonHendou.lJikoKabushiki)
            If cHndKmk.strctShihonHendou.lJikoKabuSyouko <> 0 Then Call SetCellValue(sheet, My.Resources.S04_JikoKabushikiMoushikomiShoukoKin_Free01, cHndKmk.strctShihonHendou.lJikoKabuSyouko)
            If cHndKmk.strctShihonHendou.lKabunushiGoukei <> 0 Then Call SetCellValue(sheet, My.Resources.S04_KabushikiShihonGoukei_Free01, cHndKmk.strctShihonHendou.lKabunushiGoukei)
            If cHndKmk.strctShihonHendou.lJunShisanGoukei <> 0 Then Call SetCellValue(sheet, My.Resources.S04_JunShisanGoukei_Free01, cHndKmk.strctShihonHendou.lJunShisanGoukei)

            ' Row 11 supplies the Free02 cells, using the same nonzero rules as Free01.
            Call cHndKmk.GetOneData(shinsaCode, 11)
            If cHndKmk.strctShihonHendou.lShihonkin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_ShihonKin_Free02, cHndKmk.strctShihonHendou.lShihonkin)
            If cHndKmk.strctShihonHendou.lShinkabuSyouko <> 0 Then Call SetCellValue(sheet, My.Resources.S04_ShinKabushikiMoushikomiShoukoKin_Free02, cHndKmk.strctShihonHendou.lShinkabuSyouko)
            If cHndKmk.strctShihonHendou.lShihonJunbikin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_ShihonJunbiKin_Free02, cHndKmk.strctShihonHendou.lShihonJunbikin)
            If cHndKmk.strctShihonHendou.lSonotaJouyokin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_SonotaShihonJouyoKin_Free02, cHndKmk.strctShihonHendou.lSonotaJouyokin)
            ' lJouyokinGoukei is written as stored. Unlike the profit-surplus total, it has no
            ' fallback when its components cancel.
            If cHndKmk.strctShihonHendou.lJouyokinGoukei <> 0 Then Call SetCellValue(sheet, My.Resources.S04_ShihonJouyoKinGoukei_Free02, cHndKmk.strctShihonHendou.lJouyokinGoukei)

            ' This reset keeps row 10 sums out of the row 11 check.
            lRiekiSum = 0
            ' Resetting the flag matters as much as resetting the sum. Without it, if row 10 had a
            ' nonzero component, a row 11 whose components are all zero would still write 0 into
            ' its total cell.
            lDataFlg = False
            If cHndKmk.strctShihonHendou.lRiekiJunbikin <> 0 Then
                Call SetCellValue(sheet, My.Resources.S04_RiekiJunbiKin_Free02, cHndKmk.strctShihonHendou.lRiekiJunbikin)
                lRiekiSum = lRiekiSum + cHndKmk.strctShihonHendou.lRiekiJunbikin
                lDataFlg = True
            End If

            ' As on Free01, the reserve amounts only feed the sum here. Their Free02 cells are
            ' written after row 11 is loaded a second time at the end.
            If cHndKmk.strctShihonHendou.lJunbikin <> 0 Then
                lRiekiSum = lRiekiSum + cHndKmk.strctShihonHendou.lJunbikin
                lDataFlg = True
            End If
            If cHndKmk.strctShihonHendou.lTumitatekin <> 0 Then
                lRiekiSum = lRiekiSum + cHndKmk.strctShihonHendou.lTumitatekin
                lDataFlg = True
            End If
            If cHndKmk.strctShihonHendou.lKurikoshiRiekiJouyo <> 0 Then
                Call SetCellValue(sheet, My.Resources.S04_KurikoshiRiekiJouyoKin_Free02, cHndKmk.strctShihonHendou.lKurikoshiRiekiJouyo)
                lRiekiSum = lRiekiSum + cHndKmk.strctShihonHendou.lKurikoshiRiekiJouyo
                lDataFlg = True
            End If
            If cHndKmk.strctShihonHendou.lRiekiJouyoGouokei <> 0 Then
                Call SetCellValue(sheet, My.Resources.S04_RiekiJouyoKinGoukei_Free02, cHndKmk.strctShihonHendou.lRiekiJouyoGouokei)
            ElseIf (lRiekiSum = 0) And lDataFlg = True Then
                ' This is the same fallback as Free01. Example: a stored total of 0 with
                ' lTumitatekin 1000 and lKurikoshiRiekiJouyo -1000 writes 0 to
                ' S04_RiekiJouyoKinGoukei_Free02.
                Call SetCellValue(sheet, My.Resources.S04_RiekiJouyoKinGoukei_Free02, lRiekiSum)
            End If
            If cHndKmk.strctShihonHendou.lJikoKabushiki <> 0 Then Call SetCellValue(sheet, My.Resources.S04_JikoKabushiki_Free02, cHndKmk.strctShihonHendou.lJikoKabushiki)
            If cHndKmk.strctShihonHendou.lJikoKabuSyouko <> 0 Then Call SetCellValue(sheet, My.Resources.S04_JikoKabushikiMoushikomiShoukoKin_Free02, cHndKmk.strctShihonHendou.lJikoKabuSyouko)
            If cHndKmk.strctShihonHendou.lKabunushiGoukei <> 0 Then Call SetCellValue(sheet, My.Resources.S04_KabushikiShihonGoukei_Free02, cHndKmk.strctShihonHendou.lKabunushiGoukei)
            ' On a free row the net asset total appears only when nonzero, while the fixed rows
            ' always write it.
            If cHndKmk.strctShihonHendou.lJunShisanGoukei <> 0 Then Call SetCellValue(sheet, My.Resources.S04_JunShisanGoukei_Free02, cHndKmk.strctShihonHendou.lJunShisanGoukei)

            ' Row 12 covers only the valuation, share warrant and net asset columns of the
            ' KabunushiShihonIgaiToukiHendou row.
            Call cHndKmk.GetOneData(shinsaCode, 12)
            ' Row 12 does not fill the capital, surplus, treasury share or KabushikiShihonGoukei
            ' columns of this line. Any amounts in those fields of row 12 are ignored.
            Call SetCellValue(sheet, My.Resources.S04_SonotaYuukaShoukenHyoukaSagakuKin_KabunushiShihonIgaiToukiHendou, cHndKmk.strctShihonHendou.lYuukasyoukenSagaku)
            Call SetCellValue(sheet, My.Resources.S04_KurinobeHeadgeSoneki_KabunushiShihonIgaiToukiHendou, cHndKmk.strctShihonHendou.lHedge)
            Call SetCellValue(sheet, My.Resources.S04_TochiSaihyoukaSagakuKin_KabunushiShihonIgaiToukiHendou, cHndKmk.strctShihonHendou.lTotiSagaku)
            Call SetCellValue(sheet, My.Resources.S04_HyoukaKansanSagakuTouGoukei_KabunushiShihonIgaiToukiHendou, cHndKmk.strctShihonHendou.lHyoukaKansanSagaku)
            Call SetCellValue(sheet, My.Resources.S04_ShinKabuYoyakuKen_KabunushiShihonIgaiToukiHendou, cHndKmk.strctShihonHendou.lShinkabuYoyaku)
            ' lJunShisanGoukei from row 12 is the last value read from that row. The next call
            ' replaces the whole structure.
            Call SetCellValue(sheet, My.Resources.S04_JunShisanGoukei_KabunushiShihonIgaiToukiHendou, cHndKmk.strctShihonHendou.lJunShisanGoukei)

            ' Row 13 supplies the ToukiHendouGakuGoukei cells. The reserve columns again follow
            ' the nonzero rule.
            Call cHndKmk.GetOneData(shinsaCode, 13)
            ' Row 13 writes every column, as rows 4 and 14 do. Only the two reserve cells may be
            ' left blank.
            Call SetCellValue(sheet, My.Resources.S04_ShihonKin_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lShihonkin)
            Call SetCellValue(sheet, My.Resources.S04_ShinKabushikiMoushikomiShoukoKin_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lShinkabuSyouko)
            Call SetCellValue(sheet, My.Resources.S04_ShihonJunbiKin_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lShihonJunbikin)
            Call SetCellValue(sheet, My.Resources.S04_SonotaShihonJouyoKin_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lSonotaJouyokin)
            Call SetCellValue(sheet, My.Resources.S04_ShihonJouyoKinGoukei_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lJouyokinGoukei)
            Call SetCellValue(sheet, My.Resources.S04_RiekiJunbiKin_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lRiekiJunbikin)
            ' A zero reserve change leaves the cell blank. The same holds on every fixed row that
            ' includes a reserve column, so an unused reserve shows nothing on rows 4, 13 and 14.
            If cHndKmk.strctShihonHendou.lJunbikin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_JunbiKin_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lJunbikin)
            If cHndKmk.strctShihonHendou.lTumitatekin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_TumitateKin_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lTumitatekin)
            Call SetCellValue(sheet, My.Resources.S04_KurikoshiRiekiJouyoKin_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lKurikoshiRiekiJouyo)
            Call SetCellValue(sheet, My.Resources.S04_RiekiJouyoKinGoukei_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lRiekiJouyoGouokei)
            Call SetCellValue(sheet, My.Resources.S04_JikoKabushiki_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lJikoKabushiki)
            Call SetCellValue(sheet, My.Resources.S04_JikoKabushikiMoushikomiShoukoKin_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lJikoKabuSyouko)
            Call SetCellValue(sheet, My.Resources.S04_KabushikiShihonGoukei_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lKabunushiGoukei)
            Call SetCellValue(sheet, My.Resources.S04_SonotaYuukaShoukenHyoukaSagakuKin_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lYuukasyoukenSagaku)
            Call SetCellValue(sheet, My.Resources.S04_KurinobeHeadgeSoneki_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lHedge)
            Call SetCellValue(sheet, My.Resources.S04_TochiSaihyoukaSagakuKin_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lTotiSagaku)
            Call SetCellValue(sheet, My.Resources.S04_HyoukaKansanSagakuTouGoukei_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lHyoukaKansanSagaku)
            Call SetCellValue(sheet, My.Resources.S04_ShinKabuYoyakuKen_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lShinkabuYoyaku)
            ' With this write, the period-change line is complete. Row 14 is loaded next, so no
            ' row 13 field can be read after this point.
            Call SetCellValue(sheet, My.Resources.S04_JunShisanGoukei_ToukiHendouGakuGoukei, cHndKmk.strctShihonHendou.lJunShisanGoukei)

            ' Row 14 supplies the ToukimatuZandaka cells. This is the last row read before rows 10
            ' and 11 are reloaded.
            Call cHndKmk.GetOneData(shinsaCode, 14)
            ' Row 14 mirrors row 4 column for column, with the same conditional reserve writes. It
            ' closes the fixed rows.
            Call SetCellValue(sheet, My.Resources.S04_ShihonKin_ToukimatuZandaka, cHndKmk.strctShihonHendou.lShihonkin)
            Call SetCellValue(sheet, My.Resources.S04_ShinKabushikiMoushikomiShoukoKin_ToukimatuZandaka, cHndKmk.strctShihonHendou.lShinkabuSyouko)
            Call SetCellValue(sheet, My.Resources.S04_ShihonJunbiKin_ToukimatuZandaka, cHndKmk.strctShihonHendou.lShihonJunbikin)
            Call SetCellValue(sheet, My.Resources.S04_SonotaShihonJouyoKin_ToukimatuZandaka, cHndKmk.strctShihonHendou.lSonotaJouyokin)
            Call SetCellValue(sheet, My.Resources.S04_ShihonJouyoKinGoukei_ToukimatuZandaka, cHndKmk.strctShihonHendou.lJouyokinGoukei)
            Call SetCellValue(sheet, My.Resources.S04_RiekiJunbiKin_ToukimatuZandaka, cHndKmk.strctShihonHendou.lRiekiJunbikin)
            If cHndKmk.strctShihonHendou.lJunbikin <> 0 Then
                Call SetCellValue(sheet, My.Resources.S04_JunbiKin_ToukimatuZandaka, cHndKmk.strctShihonHendou.lJunbikin)
            End If
            If cHndKmk.strctShihonHendou.lTumitatekin <> 0 Then
                Call SetCellValue(sheet, My.Resources.S04_TumitateKin_ToukimatuZandaka, cHndKmk.strctShihonHendou.lTumitatekin)
            End If
            ' From here to the end of the row, the writes are unconditional again, so a zero
            ' closing balance shows as 0.
            Call SetCellValue(sheet, My.Resources.S04_KurikoshiRiekiJouyoKin_ToukimatuZandaka, cHndKmk.strctShihonHendou.lKurikoshiRiekiJouyo)
            Call SetCellValue(sheet, My.Resources.S04_RiekiJouyoKinGoukei_ToukimatuZandaka, cHndKmk.strctShihonHendou.lRiekiJouyoGouokei)
            Call SetCellValue(sheet, My.Resources.S04_JikoKabushiki_ToukimatuZandaka, cHndKmk.strctShihonHendou.lJikoKabushiki)
            Call SetCellValue(sheet, My.Resources.S04_JikoKabushikiMoushikomiShoukoKin_ToukimatuZandaka, cHndKmk.strctShihonHendou.lJikoKabuSyouko)
            Call SetCellValue(sheet, My.Resources.S04_KabushikiShihonGoukei_ToukimatuZandaka, cHndKmk.strctShihonHendou.lKabunushiGoukei)
            Call SetCellValue(sheet, My.Resources.S04_SonotaYuukaShoukenHyoukaSagakuKin_ToukimatuZandaka, cHndKmk.strctShihonHendou.lYuukasyoukenSagaku)
            Call SetCellValue(sheet, My.Resources.S04_KurinobeHeadgeSoneki_ToukimatuZandaka, cHndKmk.strctShihonHendou.lHedge)
            Call SetCellValue(sheet, My.Resources.S04_TochiSaihyoukaSagakuKin_ToukimatuZandaka, cHndKmk.strctShihonHendou.lTotiSagaku)
            Call SetCellValue(sheet, My.Resources.S04_HyoukaKansanSagakuTouGoukei_ToukimatuZandaka, cHndKmk.strctShihonHendou.lHyoukaKansanSagaku)
            Call SetCellValue(sheet, My.Resources.S04_ShinKabuYoyakuKen_ToukimatuZandaka, cHndKmk.strctShihonHendou.lShinkabuYoyaku)
            ' After this write, strctShihonHendou holds row 14. Any Free01 or Free02 value still
            ' needed has to be loaded again.
            Call SetCellValue(sheet, My.Resources.S04_JunShisanGoukei_ToukimatuZandaka, cHndKmk.strctShihonHendou.lJunShisanGoukei)

            ' Rows 11 to 14 have overwritten strctShihonHendou since row 10 was read, so row 10
            ' must be loaded again. Without this call the Free01 reserve cells would receive row
            ' 14 values.
            Call cHndKmk.GetOneData(shinsaCode, 10)
            ' Both conditions repeat the free-row nonzero rule, so a zero reserve amount in row 10
            ' leaves its Free01 cell blank.
            If cHndKmk.strctShihonHendou.lJunbikin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_JunbiKin_Free01, cHndKmk.strctShihonHendou.lJunbikin)
            If cHndKmk.strctShihonHendou.lTumitatekin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_TumitateKin_Free01, cHndKmk.strctShihonHendou.lTumitatekin)
            ' Row 11 is reloaded for the same reason, and it must follow the Free01 writes above
            ' because both read the same structure.
            Call cHndKmk.GetOneData(shinsaCode, 11)
            ' These are the last writes of the method. After them, strctShihonHendou holds row 11
            ' until the loader is released.
            If cHndKmk.strctShihonHendou.lJunbikin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_JunbiKin_Free02, cHndKmk.strctShihonHendou.lJunbikin)
            If cHndKmk.strctShihonHendou.lTumitatekin <> 0 Then Call SetCellValue(sheet, My.Resources.S04_TumitateKin_Free02, cHndKmk.strctShihonHendou.lTumitatekin)
            ' The Finally block still runs after this Return.
            Return
        Catch ex As Exception
            ' The caught exception is thrown again as the same object. Any error, including the
            ' missing-data one above, therefore reaches the caller, and the Finally block runs
            ' first.
            Throw ex
        Finally
            ' This drops the method's reference to the loader. No dispose or close call is made on
            ' it here. The line runs both on the normal Return path and on the rethrow path.
            cHndKmk = Nothing
        End Try
    End Sub
#End Region

End Class
