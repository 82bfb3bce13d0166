Partial Public Class Sinsa10PreviewForm
    Inherits System.Windows.Forms.Form

    '現在のページ

    '****************************************************************
    '各帳票のSetText処理（書式に従って）
    '****************************************************************


    Private Sub SetRep経営状況分析申請書()

        Dim blnPrint As Boolean

        ' This copies every item of the current page's KeieijoukyouBunsekiShinseisho into the
        ' report field with the given name. Fields are written in form order with no checks on the
        ' values, and anything that fails is rethrown to the caller.
        Try
            blnPrint = True

            '担当者宛文書発行日
            PrintControl1.SetText("TextDate", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.TextDate)
            '各機関名
            PrintControl1.SetText("ShinsaKikan", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaKikan)
            ' PrintData is indexed with intPageNumber again in every call, not read once into a
            ' local. The method therefore relies on intPageNumber staying fixed while it runs. If
            ' it changed partway through, fields after that point would take their values from
            ' another page's record. Riji and ShinsaKikan are passed straight from that record as
            ' single fields, and this method does no formatting, trimming or checking on them.
            PrintControl1.SetText("Riji", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.Riji)
            '申請者
            PrintControl1.SetText("TextShinseisya1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.TextShinseisya1)
            ' The applicant lines are seven separate members, each written to its own field by a
            ' fixed call. They are not an indexed array handled by a loop like the blocks near the
            ' end. Adding an eighth line therefore means a new member, a new layout field and a
            ' new call here, not just a changed bound.
            PrintControl1.SetText("TextShinseisya2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.TextShinseisya2)
            PrintControl1.SetText("TextShinseisya3", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.TextShinseisya3)
            PrintControl1.SetText("TextShinseisya4", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.TextShinseisya4)
            PrintControl1.SetText("TextShinseisya5", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.TextShinseisya5)
            ' The first five fields use "Shinseisya" and these two use "Shinseisha", in both the
            ' field name and the member name. They must match the layout and the data structure
            ' exactly, so keep each spelling as it stands.
            PrintControl1.SetText("TextShinseisha6", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.TextShinseisha6)
            PrintControl1.SetText("TextShinseisha7", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.TextShinseisha7)

            '申請年月日
            PrintControl1.SetText("ShinseiG", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseiDate.Gengo(1) & PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseiDate.Gengo(2))
            ' The year, month and day are not joined like the era field on the line above. Each is
            ' split into two fields with suffixes 1 and 2, one array element per field. The era
            ' field instead joins Gengo(1) and Gengo(2) with the & operator, which turns both
            ' operands into strings. For example, elements "A" and "B" give "AB" in one field.
            PrintControl1.SetText("Shinsei_y1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseiDate.Nen(1))
            PrintControl1.SetText("Shinsei_y2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseiDate.Nen(2))
            PrintControl1.SetText("Shinsei_m1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseiDate.Gatu(1))
            PrintControl1.SetText("Shinsei_m2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseiDate.Gatu(2))
            ' The day pair ends the date. Every date block below repeats this seven-field shape:
            ' one joined era field, then y1, y2, m1, m2, d1 and d2. A new date block should follow
            ' the same pattern so that its field names line up with its array indexes.
            PrintControl1.SetText("Shinsei_d1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseiDate.Hi(1))
            PrintControl1.SetText("Shinsei_d2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseiDate.Hi(2))

            '申請時許可（認定、登録等）番号
            PrintControl1.SetText("DaiTi_code1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.DaiTi_code(1))
            ' DaiTi_code is read only at indexes 1 and 2, like the date arrays. The nested
            ' ShinseijiKyokaData record supplies every field in this block, including its own
            ' KyokaDate that is written just after the number boxes.
            PrintControl1.SetText("DaiTi_code2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.DaiTi_code(2))
            PrintControl1.SetText("Tijimei", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Tijimei)
            ' LineKokudoKoutuuDaijin and LineTiji are both written on every call, whatever they
            ' hold. This method does not choose between them or hide one, so whatever difference
            ' there is between the two comes from the data passed in.
            PrintControl1.SetText("LineKokudoKoutuuDaijin", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.LineKokudoKoutuuDaijin)
            PrintControl1.SetText("LineTiji", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.LineTiji)
            ' Han and Toku are single values, while Hantoku is an array read at indexes 1 and 2.
            ' The field names follow the same split: two plain names, then Hantoku1 and Hantoku2.
            PrintControl1.SetText("Han", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Han)
            PrintControl1.SetText("Toku", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Toku)
            PrintControl1.SetText("Hantoku1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Hantoku(1))
            PrintControl1.SetText("Hantoku2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Hantoku(2))
            ' Kyoka_no has six boxes, indexes 1 through 6, written by six fixed calls rather than
            ' a loop. Changing the number of boxes means adding or removing calls here, together
            ' with the matching layout fields, not just editing a bound.
            PrintControl1.SetText("Kyoka_no1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Kyoka_no(1))
            PrintControl1.SetText("Kyoka_no2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Kyoka_no(2))
            PrintControl1.SetText("Kyoka_no3", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Kyoka_no(3))
            PrintControl1.SetText("Kyoka_no4", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Kyoka_no(4))
            PrintControl1.SetText("Kyoka_no5", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Kyoka_no(5))
            PrintControl1.SetText("Kyoka_no6", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.Kyoka_no(6))

            '許可年月日
            PrintControl1.SetText("KyokaG", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.KyokaDate.Gengo(1) & PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.KyokaDate.Gengo(2))
            ' This KyokaDate is a member of ShinseijiKyokaData, not of the outer page record. The
            ' date written here is therefore the one held in the same nested record as the number
            ' boxes just above. Its era field, on the line before, is joined the same way as the
            ' other era fields.
            PrintControl1.SetText("Kyoka_y1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.KyokaDate.Nen(1))
            PrintControl1.SetText("Kyoka_y2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.KyokaDate.Nen(2))
            PrintControl1.SetText("Kyoka_m1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.KyokaDate.Gatu(1))
            PrintControl1.SetText("Kyoka_m2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.KyokaDate.Gatu(2))
            PrintControl1.SetText("Kyoka_d1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.KyokaDate.Hi(1))
            PrintControl1.SetText("Kyoka_d2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinseijiKyokaData.KyokaDate.Hi(2))

            '前回許可（認定、登録等）番号
            PrintControl1.SetText("ZenDaiTi_code1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.DaiTi_code(1))
            ' This block mirrors the ShinseijiKyokaData block field for field. It reads the same
            ' member names from ZenkaiShinseijiKyokaData and writes to field names with a Zen
            ' prefix. Because the two records share member names, a line copied from the block
            ' above needs both its source record and its field prefix changed. Changing only one
            ' would send the current values to the previous fields, or the reverse.
            PrintControl1.SetText("ZenDaiTi_code2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.DaiTi_code(2))
            PrintControl1.SetText("ZenTijimei", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Tijimei)
            PrintControl1.SetText("ZenLineKokudoKoutuuDaijin", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.LineKokudoKoutuuDaijin)
            PrintControl1.SetText("ZenLineTiji", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.LineTiji)
            PrintControl1.SetText("ZenHan", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Han)
            PrintControl1.SetText("ZenToku", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Toku)
            PrintControl1.SetText("ZenHantoku1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Hantoku(1))
            PrintControl1.SetText("ZenHantoku2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Hantoku(2))
            PrintControl1.SetText("ZenKyoka_no1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Kyoka_no(1))
            PrintControl1.SetText("ZenKyoka_no2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Kyoka_no(2))
            PrintControl1.SetText("ZenKyoka_no3", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Kyoka_no(3))
            PrintControl1.SetText("ZenKyoka_no4", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Kyoka_no(4))
            PrintControl1.SetText("ZenKyoka_no5", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Kyoka_no(5))
            PrintControl1.SetText("ZenKyoka_no6", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.Kyoka_no(6))

            '前回許可年月日
            PrintControl1.SetText("ZenKyokaG", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.KyokaDate.Gengo(1) & PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.KyokaDate.Gengo(2))
            ' The previous record's own KyokaDate feeds these fields. The previous date block
            ' therefore always comes from the same nested record as the previous number block,
            ' never from the current one.
            PrintControl1.SetText("ZenKyoka_y1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.KyokaDate.Nen(1))
            PrintControl1.SetText("ZenKyoka_y2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.KyokaDate.Nen(2))
            PrintControl1.SetText("ZenKyoka_m1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.KyokaDate.Gatu(1))
            PrintControl1.SetText("ZenKyoka_m2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.KyokaDate.Gatu(2))
            PrintControl1.SetText("ZenKyoka_d1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.KyokaDate.Hi(1))
            PrintControl1.SetText("ZenKyoka_d2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenkaiShinseijiKyokaData.KyokaDate.Hi(2))

            '基準日
            PrintControl1.SetText("KijunG", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.KijunDate.Gengo(1) & PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.KijunDate.Gengo(2))
            ' KijunDate hangs directly off the page record rather than off a nested record. It
            ' fills the Kijun fields in the same seven-field date shape used everywhere else in
            ' this method.
            PrintControl1.SetText("Kijun_y1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.KijunDate.Nen(1))
            PrintControl1.SetText("Kijun_y2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.KijunDate.Nen(2))
            PrintControl1.SetText("Kijun_m1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.KijunDate.Gatu(1))
            PrintControl1.SetText("Kijun_m2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.KijunDate.Gatu(2))
            PrintControl1.SetText("Kijun_d1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.KijunDate.Hi(1))
            PrintControl1.SetText("Kijun_d2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.KijunDate.Hi(2))

            '今回審査対象事業年度
            PrintControl1.SetText("Taisyou_jiG", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date1.Gengo(1) & PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date1.Gengo(2))
            ' ShinsaTaishoujigyouNendo holds two dates, Date1 and Date2. Date1 feeds the fields
            ' with _ji in their names and Date2 feeds those with _sou, each in the seven-field
            ' shape.
            PrintControl1.SetText("Taisyou_ji_y1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date1.Nen(1))
            PrintControl1.SetText("Taisyou_ji_y2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date1.Nen(2))
            PrintControl1.SetText("Taisyou_ji_m1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date1.Gatu(1))
            PrintControl1.SetText("Taisyou_ji_m2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date1.Gatu(2))
            PrintControl1.SetText("Taisyou_ji_d1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date1.Hi(1))
            PrintControl1.SetText("Taisyou_ji_d2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date1.Hi(2))
            ' Date2 starts here with its own joined era field. The record yields seven fields for
            ' each date plus the four kubun fields below, which is 7 + 7 + 4 = 18 writes for this
            ' block.
            PrintControl1.SetText("Taisyou_souG", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date2.Gengo(1) & PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date2.Gengo(2))
            PrintControl1.SetText("Taisyou_sou_y1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date2.Nen(1))
            PrintControl1.SetText("Taisyou_sou_y2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date2.Nen(2))
            PrintControl1.SetText("Taisyou_sou_m1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date2.Gatu(1))
            PrintControl1.SetText("Taisyou_sou_m2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date2.Gatu(2))
            PrintControl1.SetText("Taisyou_sou_d1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date2.Hi(1))
            PrintControl1.SetText("Taisyou_sou_d2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Date2.Hi(2))
            ' The field suffixes run 1 to 4 across two arrays. Syori_kubun1 and Syori_kubun2 take
            ' Kubun1(1) and Kubun1(2), while Syori_kubun3 and Syori_kubun4 take Kubun2(1) and
            ' Kubun2(2). Pointing a field at a different element changes what that box shows.
            PrintControl1.SetText("Syori_kubun1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Kubun1(1))
            PrintControl1.SetText("Syori_kubun2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Kubun1(2))
            PrintControl1.SetText("Syori_kubun3", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Kubun2(1))
            PrintControl1.SetText("Syori_kubun4", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShinsaTaishoujigyouNendo.Kubun2(2))

            '前回審査対象事業年度
            PrintControl1.SetText("ZenTaisyou_jiG", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date1.Gengo(1) & PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date1.Gengo(2))
            ' The previous year reads ZenShinsaTaishoujigyouNendo with the same split, Date1 to
            ' the _ji fields and Date2 to the _sou fields. Only the field names change, gaining a
            ' Zen prefix, so this block also makes eighteen writes.
            PrintControl1.SetText("ZenTaisyou_ji_y1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date1.Nen(1))
            PrintControl1.SetText("ZenTaisyou_ji_y2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date1.Nen(2))
            PrintControl1.SetText("ZenTaisyou_ji_m1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date1.Gatu(1))
            PrintControl1.SetText("ZenTaisyou_ji_m2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date1.Gatu(2))
            PrintControl1.SetText("ZenTaisyou_ji_d1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date1.Hi(1))
            PrintControl1.SetText("ZenTaisyou_ji_d2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date1.Hi(2))
            PrintControl1.SetText("ZenTaisyou_souG", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date2.Gengo(1) & PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date2.Gengo(2))
            PrintControl1.SetText("ZenTaisyou_sou_y1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date2.Nen(1))
            PrintControl1.SetText("ZenTaisyou_sou_y2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date2.Nen(2))
            PrintControl1.SetText("ZenTaisyou_sou_m1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date2.Gatu(1))
            PrintControl1.SetText("ZenTaisyou_sou_m2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date2.Gatu(2))
            PrintControl1.SetText("ZenTaisyou_sou_d1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date2.Hi(1))
            PrintControl1.SetText("ZenTaisyou_sou_d2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Date2.Hi(2))
            ' This uses the same mapping as the current year, so ZenSyori_kubun3 takes Kubun2(1),
            ' not Kubun1(3).
            PrintControl1.SetText("ZenSyori_kubun1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Kubun1(1))
            PrintControl1.SetText("ZenSyori_kubun2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Kubun1(2))
            PrintControl1.SetText("ZenSyori_kubun3", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Kubun2(1))
            PrintControl1.SetText("ZenSyori_kubun4", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinsaTaishoujigyouNendo.Kubun2(2))

            '前々回審査対象事業年度
            PrintControl1.SetText("ZenzenTaisyou_jiG", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date1.Gengo(1) & PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date1.Gengo(2))
            ' For the year before that, the member is spelled ZenZen but the field prefix is
            ' spelled Zenzen, with a lower-case second z. Copying the member name into a field
            ' name would not give the same string, so keep each spelling as it stands when editing
            ' this block.
            PrintControl1.SetText("ZenzenTaisyou_ji_y1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date1.Nen(1))
            PrintControl1.SetText("ZenzenTaisyou_ji_y2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date1.Nen(2))
            PrintControl1.SetText("ZenzenTaisyou_ji_m1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date1.Gatu(1))
            PrintControl1.SetText("ZenzenTaisyou_ji_m2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date1.Gatu(2))
            PrintControl1.SetText("ZenzenTaisyou_ji_d1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date1.Hi(1))
            PrintControl1.SetText("ZenzenTaisyou_ji_d2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date1.Hi(2))
            PrintControl1.SetText("ZenzenTaisyou_souG", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date2.Gengo(1) & PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date2.Gengo(2))
            PrintControl1.SetText("ZenzenTaisyou_sou_y1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date2.Nen(1))
            PrintControl1.SetText("ZenzenTaisyou_sou_y2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date2.Nen(2))
            PrintControl1.SetText("ZenzenTaisyou_sou_m1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date2.Gatu(1))
            PrintControl1.SetText("ZenzenTaisyou_sou_m2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date2.Gatu(2))
            PrintControl1.SetText("ZenzenTaisyou_sou_d1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date2.Hi(1))
            PrintControl1.SetText("ZenzenTaisyou_sou_d2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Date2.Hi(2))
            ' This uses the same mapping again, so ZenzenSyori_kubun3 and ZenzenSyori_kubun4 come
            ' from Kubun2, not from further Kubun1 elements.
            PrintControl1.SetText("ZenzenSyori_kubun1", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Kubun1(1))
            PrintControl1.SetText("ZenzenSyori_kubun2", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Kubun1(2))
            PrintControl1.SetText("ZenzenSyori_kubun3", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Kubun2(1))
            PrintControl1.SetText("ZenzenSyori_kubun4", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenShinsaTaishoujigyouNendo.Kubun2(2))

            'その他
            PrintControl1.SetText("HoujinKojin", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.HoujinKojin)
            ' These three single values are written as they stand. This method does not map any
            ' code to display text, so whatever form the record holds is what the fields receive.
            PrintControl1.SetText("ZenShinseiUmu", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenShinseiUmu)
            PrintControl1.SetText("TandokuRenketu", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.TandokuRenketu)
            ' Field names are built by appending the unpadded index, so i = 7 gives
            ' "Syougou_kana7" and i = 40 gives "Syougou_kana40". Each loop bound must equal both
            ' the number of fields in the layout and the highest index the source array accepts. A
            ' bound past the array's end throws IndexOutOfRangeException, which reaches the
            ' caller. Together the loops in this block write 40 + 40 + 20 + 10 + 5 + 40 + 7 + 13 +
            ' 10 + 10 + 8 = 203 fields.
            For i As Integer = 1 To 40
                PrintControl1.SetText("Syougou_kana" & CStr(i), PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.SyougouKana(i))
            Next i
            ' Every loop and fixed index in this method starts at 1, so element 0 of each source
            ' array is never printed.
            For i As Integer = 1 To 40
                PrintControl1.SetText("Syougou" & CStr(i), PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.Syougou(i))
            Next i
            For i As Integer = 1 To 20
                ' ShimeiKana gets half the boxes of SyougouKana. In every loop here the field
                ' prefix and the member name are spelled differently, for example Shimei_kana
                ' against ShimeiKana. The prefix string cannot be derived from the member name and
                ' must be kept in step with the layout by hand.
                PrintControl1.SetText("Shimei_kana" & CStr(i), PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ShimeiKana(i))
            Next i
            ' There are ten name fields against twenty kana fields, and the two loops are
            ' independent, so their bounds need not match.
            For i As Integer = 1 To 10
                PrintControl1.SetText("Shimei" & CStr(i), PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.Shimei(i))
            Next i
            ' The loops run one after another on the same page record, and an exception in any of
            ' them ends the method before the later loops run. For example, a failure at
            ' Syozai_code3 leaves Syozai1 through Syozai40, and every field written after them,
            ' untouched by this call.
            For i As Integer = 1 To 5
                PrintControl1.SetText("Syozai_code" & CStr(i), PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.SyozaiCode(i))
            Next i
            For i As Integer = 1 To 40
                PrintControl1.SetText("Syozai" & CStr(i), PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.Syozai(i))
            Next i
            For i As Integer = 1 To 7
                ' Each of the seven Yuubin elements goes to its own field as it is. This method
                ' inserts no separator between boxes and does not check how many elements actually
                ' hold a value.
                PrintControl1.SetText("Yuubin" & CStr(i), PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.Yuubin(i))
            Next i
            For i As Integer = 1 To 13
                ' Tel follows the same one-element-per-box rule across thirteen boxes, and no
                ' separator is added between them here.
                PrintControl1.SetText("Tel" & CStr(i), PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.Tel(i))
            Next i
            For i As Integer = 1 To 10
                ' GenkaSyoukyaku and ZenGenkaSyoukyaku share the ten-box shape. The two loops
                ' differ only in the Zen prefix, which appears on both the field name and the
                ' member name. Changing the box count for one without the other would make the two
                ' rows unequal.
                PrintControl1.SetText("Genka_syoukyaku" & CStr(i), PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.GenkaSyoukyaku(i))
            Next i
            For i As Integer = 1 To 10
                PrintControl1.SetText("ZenGenka_syoukyaku" & CStr(i), PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenGenkaSyoukyaku(i))
            Next i
            For i As Integer = 1 To 8
                ' Bikou is the last indexed block, with eight boxes read from elements 1 through
                ' 8.
                PrintControl1.SetText("Bikou" & CStr(i), PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.Bikou(i))
            Next i
            ' The contact items are single values written to one field each, unlike the indexed
            ' fields above.
            PrintControl1.SetText("RenrakusakiSyozoku", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.RenrakusakiSyozoku)
            PrintControl1.SetText("RenrakusakiShimei", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.RenrakusakiShimei)
            PrintControl1.SetText("RenrakusakiTel", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.RenrakusakiTel)
            PrintControl1.SetText("RenrakusakiFax", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.RenrakusakiFax)
            ' Syounin and ZenZenGenka are single values as well. ZenZenGenka takes one field here,
            ' unlike the ten-box GenkaSyoukyaku and ZenGenkaSyoukyaku rows written by the loops
            ' above.
            PrintControl1.SetText("Syounin", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.Syounin)
            PrintControl1.SetText("ZenZenGenka", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.ZenZenGenka)

            ' GyouseiSyoshi is the last write. Every value was read at call time from
            ' PrintData(intPageNumber). After intPageNumber changes, the fields keep showing this
            ' page's values until the method runs again and overwrites them.
            PrintControl1.SetText("GyouseiSyoshi", PrintData(intPageNumber).KeieijoukyouBunsekiShinseisho.GyouseiSyoshi)


        Catch ex As Exception
            ' Any failure stops the fill at the failing field. Fields set before it are not
            ' cleared here, so the preview can be left showing a partly filled page.
            Throw ex

        End Try

    End Sub

    Private Sub SetRep国土交通省版_経営状況分析申請書()

    End Sub


End Class
