' Fills print-data pages for three forms: the other-review-items sheet, the change notification
' and the ＪＶ評点計算結果 page. The change-notification and ＪＶ routines each append a page to their own
' array, the portrait PrintDataTate or the landscape PrintDataYoko, and raise the matching page
' counter. They then stamp the page's orientation, form type and report file name. The
' notification page is blanked and then filled from ShinsaData by SetData変更届出書, while the
' other-review-items routine writes into the portrait page that is already current. The small
' string builders replace placeholders in fixed templates and return an empty string when anything
' inside them throws.
Partial Public Class ChouhyouPrintOut

    ''' <summary>
    ''' Copies the other-review-items data and two calculated values into the current portrait page
    ''' PrintDataTate(intPageNumberTate). It adds no page, so the caller must already have grown
    ''' PrintDataTate to that index. When the matching ShinsaCode is zero or less, the applicant
    ''' fields and the item fields are left as the page already held them.
    ''' </summary>
    Private Sub SetDataその他の審査項目()
        Dim StruPrintData As New ChouhyouStruct
        Dim KeisanFactory As New Shinsa10CalcLib.KeisanFactory
        Try
            Dim KeisanHoujin As Shinsa10CalcLib.KeisanHoujin
            Dim intPageNum As Integer
            Dim ArySonotaOut() As String = {}

            KeisanHoujin = KeisanFactory.GetKeisanClass(ShinsaCode)

            intPageNum = intPageNumberTate
            ' CalcALL runs on the object picked by ShinsaCode before its YouthStaff and
            ' NewYouthStaff are read further down, so this call must stay ahead of those reads.
            KeisanHoujin.CalcALL()

            '申請者
            If Me.ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                ' The applicant name, the title and the TextLine from Set半角空白(40) are set only
                ' when the size-status record exists (ShinsaCode above zero) and the Bool flag is
                ' True. Both conditions must hold.
                If Bool申請者その他の審査項目 = True Then
                    PrintDataTate(intPageNum).SonotaShinsaKoumoku.Sinseisya = Me.ShinsaData.ShinsaTouroku.Syougou
                    PrintDataTate(intPageNum).SonotaShinsaKoumoku.SinseisyaTitle = "申請者"
                    PrintDataTate(intPageNum).SonotaShinsaKoumoku.TextLine = Me.Set半角空白(40)
                End If
            End If

            'その他審査項目がデータ無の場合はブランク
            If Me.ShinsaData.SonotaShinsa.ShinsaCode > 0 Then

                '労働保険，健康保険，厚生年金保険，退職共済制度
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KoyouHoken = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.KoyouHoken, 1, 3, 1)
                ' Each code field passes the stored code and three numbers to Setその他審査項目コード範囲. The
                ' insurance rows use 1 to 3 or 1 to 2 with a last argument of 1, while later items
                ' use other ranges and last arguments, so a new row needs its own exact arguments.
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenpoNenkin = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.KenpoNenkin, 1, 3, 1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenpoNenkin2 = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.KenpoNenkin2, 1, 3, 1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.TaisyokuKyousai = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.TaisyokuKyousai, 1, 2, 1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ItijikinNenkin = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.ItijikinNenkin, 1, 2, 1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.RousaiHosyou = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.RousaiHosyou, 1, 2, 1)

                'YOUTHｽﾀｯﾌ
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.YouthStaff = Me.GaitoToText(KeisanHoujin.YouthStaff, True)
                ' Both youth flags come from the calculation object, not from SonotaShinsa, which
                ' is why CalcALL has to run first.
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.NewYouthStaff = Me.GaitoToText(KeisanHoujin.NewYouthStaff, True)
                ' The StaffSu test keeps both divisions below from running with a zero
                ' denominator. With no staff, both rates print as 0.0.
                If Me.ShinsaData.SonotaShinsa.StaffSu <> 0 Then
                    ' The ratio is scaled by 1000, cut to a whole number and divided by 10, which
                    ' keeps one decimal without rounding up. For example, 3 youth staff out of 7
                    ' gives 0.428571, then 428.571, then 428 and 42.8, printed as "42.8" through
                    ' the F1 format.
                    If Me.ShinsaData.SonotaShinsa.YouthStaffSu / Me.ShinsaData.SonotaShinsa.StaffSu > 0 Then
                        PrintDataTate(intPageNum).SonotaShinsaKoumoku.YouthStaffRate = String.Format("{0:F1}", Math.Floor(Me.ShinsaData.SonotaShinsa.YouthStaffSu / Me.ShinsaData.SonotaShinsa.StaffSu * 1000) / 10)
                    Else
                        ' For a zero ratio, Ceiling gives 0 and prints "0.0". For a negative ratio
                        ' such as -0.428571, Ceiling gives -428 and prints "-42.8". Together the
                        ' two branches always cut toward zero.
                        PrintDataTate(intPageNum).SonotaShinsaKoumoku.YouthStaffRate = String.Format("{0:F1}", Math.Ceiling(Me.ShinsaData.SonotaShinsa.YouthStaffSu / Me.ShinsaData.SonotaShinsa.StaffSu * 1000) / 10)
                    End If
                    ' New youth staff use the same toward-zero cut as above, still divided by the
                    ' total StaffSu.
                    If Me.ShinsaData.SonotaShinsa.NewYouthStaffSu / Me.ShinsaData.SonotaShinsa.StaffSu > 0 Then
                        PrintDataTate(intPageNum).SonotaShinsaKoumoku.NewYouthStaffRate = String.Format("{0:F1}", Math.Floor(Me.ShinsaData.SonotaShinsa.NewYouthStaffSu / Me.ShinsaData.SonotaShinsa.StaffSu * 1000) / 10)
                    Else
                        PrintDataTate(intPageNum).SonotaShinsaKoumoku.NewYouthStaffRate = String.Format("{0:F1}", Math.Ceiling(Me.ShinsaData.SonotaShinsa.NewYouthStaffSu / Me.ShinsaData.SonotaShinsa.StaffSu * 1000) / 10)
                    End If
                Else
                    ' "0.0" matches what the F1 format would print, so the column looks the same
                    ' whether or not staff exist.
                    PrintDataTate(intPageNum).SonotaShinsaKoumoku.YouthStaffRate = "0.0"
                    PrintDataTate(intPageNum).SonotaShinsaKoumoku.NewYouthStaffRate = "0.0"
                End If

                'ｽﾀｯﾌ数
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.StaffSu = Me.KanmaNum(Me.ShinsaData.SonotaShinsa.StaffSu, True)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.YouthStaffSu = Me.KanmaNum(Me.ShinsaData.SonotaShinsa.YouthStaffSu, True)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.NewYouthStaffSu = Me.KanmaNum(Me.ShinsaData.SonotaShinsa.NewYouthStaffSu, True)

                'CPD(継続学習)ポイント数
                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.CpdPoints, 8, "")
                ' ConvNumberToStrAry is asked for 8 positions, and only elements 1 to 8 are read,
                ' one per printed box, so element 0 is never used. The blocks below repeat this
                ' pattern with 6, 3, 4 and 10 positions. Each position count must be at least the
                ' highest index read, or the read fails and the exception reaches the caller.
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.CPD1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.CPD2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.CPD3 = ArySonotaOut(3)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.CPD4 = ArySonotaOut(4)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.CPD5 = ArySonotaOut(5)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.CPD6 = ArySonotaOut(6)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.CPD7 = ArySonotaOut(7)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.CPD8 = ArySonotaOut(8)

                '技術
                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.GijutsuSu, 6, "")
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Jutsu1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Jutsu2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Jutsu3 = ArySonotaOut(3)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Jutsu4 = ArySonotaOut(4)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Jutsu5 = ArySonotaOut(5)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Jutsu6 = ArySonotaOut(6)

                'ﾚﾍﾞﾙｱｯﾌﾟ
                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.LevelUpSu, 6, "")
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.LevelUp1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.LevelUp2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.LevelUp3 = ArySonotaOut(3)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.LevelUp4 = ArySonotaOut(4)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.LevelUp5 = ArySonotaOut(5)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.LevelUp6 = ArySonotaOut(6)

                '能力ｱｯﾌﾟ
                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.GinouSu, 6, "")
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Nou1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Nou2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Nou3 = ArySonotaOut(3)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Nou4 = ArySonotaOut(4)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Nou5 = ArySonotaOut(5)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Nou6 = ArySonotaOut(6)

                '向上
                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.KoujoSu, 6, "")
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Koujo1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Koujo2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Koujo3 = ArySonotaOut(3)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Koujo4 = ArySonotaOut(4)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Koujo5 = ArySonotaOut(5)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Koujo6 = ArySonotaOut(6)

                '女性認定
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.JoseiNintei = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.JoseiNintei, 1, 5, 5)

                '次世代法
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.JisedaiNintei = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.JisedaiNintei, 1, 4, 4)

                '若者等の雇用促進
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.WakamonoKoyou = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.WakamonoKoyou, 1, 2, 2)

                '就業経験
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.SyuugyouRireki = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.SyuugyouRireki, 1, 3, 3)
                ' This flag is the only code field here whose range starts at 0 (0 to 1, last
                ' argument 0); the fields around it use 1-based ranges.
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.SyuugyouRirekiTekiyo = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.SyuugyouRirekiTekiyo, 0, 1, 0)

                '営業年数
                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.EigyouNensuu, 3, "")
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.EigyouNensuu1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.EigyouNensuu2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.EigyouNensuu3 = ArySonotaOut(3)

                '許可取得日
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KyokaGengou = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.HatuKyokaDate).Gengo
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Kyoka_y = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.HatuKyokaDate).str年
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Kyoka_m = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.HatuKyokaDate).str月
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Kyoka_d = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.HatuKyokaDate).str日

                '休業
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KyuugyouNen = IIf(Me.ShinsaData.SonotaShinsa.KyuugyouNen > 0, Me.ShinsaData.SonotaShinsa.KyuugyouNen, "")
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KyuugyouTuki = IIf(Me.ShinsaData.SonotaShinsa.KyuugyouTuki > 0, Me.ShinsaData.SonotaShinsa.KyuugyouTuki, "")

                '備考
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Bikou = Me.ShinsaData.SonotaShinsa.Bikou

                '法適用再生手続き有り無し
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouTekiyouUmu = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.WasSaisei, 1, 2, 1)

                '法再生開始手続き日
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouTetudukiGengou = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiStartDate).Gengo
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouTetudukiYear = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiStartDate).str年
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouTetudukiMonth = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiStartDate).str月
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouTetudukiDay = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiStartDate).str日

                '法再生計画認可日
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouKeikakuGengou = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiNinkaDate).Gengo
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouKeikakuYear = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiNinkaDate).str年
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouKeikakuMonth = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiNinkaDate).str月
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouKeikakuDay = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiNinkaDate).str日

                '法再生終結決定日
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouShuuketuGengou = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiEndDate).Gengo
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouShuuketuYear = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiEndDate).str年
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouShuuketuMonth = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiEndDate).str月
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.HouShuuketuDay = Me.cc.bsWAREKI(Me.ShinsaData.SonotaShinsa.SaiseiEndDate).str日

                '暴対社会処分
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Bousai = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.Bousai, 1, 2, 1)

                '営業停止処分
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.EigyouTeishi = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.EigyouTeishi, 1, 2, 2)

                '指示処分
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ShijiSyobun = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.ShijiSyobun, 1, 2, 2)

                '監査上の措置
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KansaJuri = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.KansaJuri, 1, 4, 4)

                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.KaikeishiSu, 4, "")
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Kaikeishi1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Kaikeishi2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Kaikeishi3 = ArySonotaOut(3)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Kaikeishi4 = ArySonotaOut(4)

                '経理
                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.KeiriGoukakuSu, 4, "")
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Keiri1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Keiri2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Keiri3 = ArySonotaOut(3)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Keiri4 = ArySonotaOut(4)

                '研究開発
                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.KenkyuuKaihatu, 10, "")
                ' The research amount and both specific-account amounts use ten positions each.
                ' Widening one of these box rows means changing both the count argument and the
                ' list of fields read.
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenkyuuKaihatu1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenkyuuKaihatu2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenkyuuKaihatu3 = ArySonotaOut(3)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenkyuuKaihatu4 = ArySonotaOut(4)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenkyuuKaihatu5 = ArySonotaOut(5)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenkyuuKaihatu6 = ArySonotaOut(6)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenkyuuKaihatu7 = ArySonotaOut(7)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenkyuuKaihatu8 = ArySonotaOut(8)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenkyuuKaihatu9 = ArySonotaOut(9)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KenkyuuKaihatu10 = ArySonotaOut(10)

                'その他特定勘定対象額
                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.TaisyouGaku, 10, "")
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Taisyou1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Taisyou2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Taisyou3 = ArySonotaOut(3)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Taisyou4 = ArySonotaOut(4)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Taisyou5 = ArySonotaOut(5)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Taisyou6 = ArySonotaOut(6)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Taisyou7 = ArySonotaOut(7)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Taisyou8 = ArySonotaOut(8)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Taisyou9 = ArySonotaOut(9)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Taisyou10 = ArySonotaOut(10)

                '前特定勘定対象額
                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.ZenTaisyouGaku, 10, "")
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ZenTaisyou1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ZenTaisyou2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ZenTaisyou3 = ArySonotaOut(3)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ZenTaisyou4 = ArySonotaOut(4)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ZenTaisyou5 = ArySonotaOut(5)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ZenTaisyou6 = ArySonotaOut(6)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ZenTaisyou7 = ArySonotaOut(7)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ZenTaisyou8 = ArySonotaOut(8)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ZenTaisyou9 = ArySonotaOut(9)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.ZenTaisyou10 = ArySonotaOut(10)

                '建設機械
                ArySonotaOut = Me.cc.ConvNumberToStrAry(Me.ShinsaData.SonotaShinsa.KensetsukikiSu, 3, "")
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KikaiDaisuu1 = ArySonotaOut(1)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KikaiDaisuu2 = ArySonotaOut(2)
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.KikaiDaisuu3 = ArySonotaOut(3)

                'ECO
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.EcoAction21 = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.EcoAction21, 1, 2, 2)
                'ISO9001
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Iso9001 = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.HasISO9001, 1, 2, 2)
                'ISO14001
                PrintDataTate(intPageNum).SonotaShinsaKoumoku.Iso14001 = Me.Setその他審査項目コード範囲(Me.ShinsaData.SonotaShinsa.HasISO14001, 1, 2, 2)

            End If

        Catch ex As Exception
            ' Any failure, such as an index past the end of a converted array, goes to the caller
            ' once the Finally block has run.
            Throw (ex)
        Finally
            StruPrintData = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Appends and prepares the change-notification page: it adds the page, sets its header fields,
    ''' blanks every text field, creates Maru, and only then calls SetData変更届出書, which depends on
    ''' that blanking and on Maru existing.
    ''' </summary>
    Private Sub GetData変更届出書()
        Dim StruPrintData As New ChouhyouStruct
        Try
            ' ReDim Preserve keeps the earlier pages while growing the array to the new counter.
            ' For example, a counter of 2 becomes 3, pages 0 to 2 are kept, and page 3 is new.
            intPageNumberTate += 1
            ReDim Preserve PrintDataTate(intPageNumberTate)

            '(2)データの設定
            '以下は用紙ごとに設定の必要あり
            '印刷データ格納エリアの初期設定
            PrintDataTate(intPageNumberTate).Landscape = False
            PrintDataTate(intPageNumberTate).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_HenkouTodokedesho
            ' The report file name is derived from the type assigned just above, so the type has
            ' to be set first.
            PrintDataTate(intPageNumberTate).ReportFileName = StruPrintData.GetChouhyouTypeToReportFileName(PrintDataTate(intPageNumberTate).IntChouhyouType)

            ' Every field is cleared first because SetData変更届出書 writes most of them only when
            ' ShinsaCode is above zero, and writes the Chiji or strike fields on only one branch.
            ' Any field it skips prints blank.
            With PrintDataTate(intPageNumberTate)
                .HenkouTodokedesho.TextShinseiDate = ""
                .HenkouTodokedesho.TextKyokaDate = ""
                .HenkouTodokedesho.KokudoKeshi = ""
                .HenkouTodokedesho.Chiji = ""
                .HenkouTodokedesho.ChijiKeshi = ""
                .HenkouTodokedesho.TextHanToku = ""
                .HenkouTodokedesho.TextKyokaNo = ""
                .HenkouTodokedesho.TextHojinNo = ""
                .HenkouTodokedesho.KyokuKeshi = ""
                .HenkouTodokedesho.Chiji2 = ""
                .HenkouTodokedesho.ChijiKeshi2 = ""
                .HenkouTodokedesho.Jyusyo = ""
                .HenkouTodokedesho.Syougou = ""
                .HenkouTodokedesho.Shimei = ""
                .HenkouTodokedesho.TextKi = ""
                .HenkouTodokedesho.TextStartDate = ""
                .HenkouTodokedesho.TextEndDate = ""

                ' Maru gets 15 slots, 0 to 14, all empty. SetData変更届出書 marks slot ShoruiCode + 1
                ' for codes 0 to 13, so slot 0 stays blank for those codes. Without this ReDim,
                ' that marking would hit an array that was never created.
                Dim maxShoruiCode As Integer = 14
                ReDim .HenkouTodokedesho.Maru(maxShoruiCode)
                Dim Index As Integer
                For Index = 0 To maxShoruiCode
                    .HenkouTodokedesho.Maru(Index) = ""
                Next

                .HenkouTodokedesho.Chiji3 = ""
                .HenkouTodokedesho.Chiji4 = ""
            End With

            '項目設定
            SetData変更届出書()

        Catch ex As Exception
            Throw (ex)
        Finally
            StruPrintData = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds the permit-type text from the template 許可（XX YY）. XX becomes 般 when IppanTokusyu is 1
    ''' and 特 for any other value, including 0. YY becomes the text from Conv許可年To許可年度, or two
    ''' spaces when that text is empty. For example, a type code of 2 with the conversion returning
    ''' "5" gives 許可（特 5）. Without a size-status record, both placeholders become two spaces, which
    ''' leaves five spaces inside the brackets.
    ''' </summary>
    Private Function Set般特文字列() As String
        Set般特文字列 = ""
        Try

            Dim strBase As String = "許可（XX YY）"
            If Me.ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then

                If Me.ShinsaData.KeieiKiboJoukyou.IppanTokusyu = 1 Then
                    strBase = strBase.Replace("XX", "般")
                Else
                    strBase = strBase.Replace("XX", "特")
                End If

                Dim kyokaNendo As String = Me.Conv許可年To許可年度(Me.ShinsaData.KeieiKiboJoukyou.KyokaDate)
                ' A Nothing result would throw on Length. The Catch then leaves the function
                ' returning its initial empty string.
                If kyokaNendo.Length > 0 Then
                    strBase = strBase.Replace("YY", kyokaNendo)
                Else
                    strBase = strBase.Replace("YY", "  ")
                End If

            Else
                strBase = strBase.Replace("XX", "  ")
                strBase = strBase.Replace("YY", "  ")
            End If

            Set般特文字列 = strBase

        Catch ex As Exception
            '無視する
        End Try
    End Function

    ''' <summary>
    ''' Builds 第 XXXXXX 号 with the permit number fitted to six positions: ConvTextToStrAry splits
    ''' it, and ConvStrAryToText joins positions 1 to 6 with a space as filler. An empty number
    ''' gives six spaces. With no size-status record, the function returns an empty string rather
    ''' than the blank template, unlike Set般特文字列.
    ''' </summary>
    Private Function Set許可番号() As String
        Set許可番号 = ""
        Try
            Dim strBase As String = "第 XXXXXX 号"
            If Me.ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then

                Dim strKyokaBangou As String = Me.ShinsaData.KeieiKiboJoukyou.KyokaBangou
                ' A Nothing KyokaBangou throws on Length, and the swallowed exception leaves the
                ' result empty.
                If strKyokaBangou.Length > 0 Then
                    Dim maxKetaSu As Integer = 6
                    Dim StrHensyu As String = Me.cc.ConvStrAryToText(Me.cc.ConvTextToStrAry(strKyokaBangou, maxKetaSu, False), 1, maxKetaSu, " ")
                    Set許可番号 = strBase.Replace("XXXXXX", StrHensyu)
                Else
                    Set許可番号 = strBase.Replace("XXXXXX", "      ")
                End If
            End If

        Catch ex As Exception
            '無視する
        End Try
    End Function

    ''' <summary>
    ''' Builds 第 XXX 期 from the Ki of the first entry in HenkotodokeList, fitted to three positions
    ''' the same way as the permit number. Ki is used only when the list's upper bound is above
    ''' zero, meaning two or more entries, and the first Ki is positive. For example, two entries
    ''' with a first Ki of 12 put the three-position form of "12" in place of XXX. A single entry,
    ''' or a first Ki of 0, gives three spaces.
    ''' </summary>
    Private Function Set第何期() As String
        Set第何期 = ""
        Try

            Dim strBase As String = "第 XXX 期"
            ' A Nothing list makes UBound throw, and the Catch returns an empty string. An empty
            ' array has an upper bound of -1 and gets the blank template.
            If UBound(Me.ShinsaData.HenkotodokeList) > 0 Then
                '２件目以降の変更が有った場合

                Dim textKi As String = ""
                If Me.ShinsaData.HenkotodokeList(0).Ki > 0 Then
                    ' Ki becomes text through implicit conversion. A zero or negative Ki leaves
                    ' textKi empty, which leads to the blank template.
                    textKi = Me.ShinsaData.HenkotodokeList(0).Ki
                End If

                If textKi.Length > 0 Then
                    '初回は変更なしの為

                    Dim maxKetaSu As Integer = 3
                    Dim StrHensyu As String = Me.cc.ConvStrAryToText(Me.cc.ConvTextToStrAry(textKi, maxKetaSu, False), 1, maxKetaSu, " ")
                    Set第何期 = strBase.Replace("XXX", StrHensyu)
                Else
                    Set第何期 = strBase.Replace("XXX", "   ")
                End If
            Else
                '変更が一件も無かった場合、スペースで設定する
                Set第何期 = strBase.Replace("XXX", "   ")
            End If

        Catch ex As Exception
            '無視する
        End Try
    End Function

    ''' <summary>
    ''' Fills the change-notification page at intPageNumberTate, which GetData変更届出書 must already
    ''' have created and blanked. The submission date is always set from PrintOutDate, and every
    ''' other field only when ShinsaCode is above zero.
    ''' </summary>
    Private Sub SetData変更届出書()
        Dim StruPrintData As New ChouhyouStruct
        Try
            Dim i As Integer
            With PrintDataTate(intPageNumberTate)

                '申請日
                .HenkouTodokedesho.TextShinseiDate = Me.Set年月日空対応平成付(Me.PrintOutDate)

                If Me.ShinsaData.KeieiKiboJoukyou.ShinsaCode > 0 Then
                    '許可日
                    .HenkouTodokedesho.TextKyokaDate = Me.Set年月日空対応平成付(Me.ShinsaData.KeieiKiboJoukyou.KyokaDate)

                    '大臣知事
                    If Me.ShinsaData.KeieiKiboJoukyou.DaijinChijiCode > 0 Then
                        ' A positive DaijinChijiCode strikes through the two 26-wide fields and
                        ' puts the same name into all four Chiji fields. Otherwise only the two
                        ' 2-wide strike fields are set, and the Chiji names stay blank from
                        ' initialization.
                        .HenkouTodokedesho.KokudoKeshi = Me.Set消線(26)
                        .HenkouTodokedesho.KyokuKeshi = Me.Set消線(26)

                        ' Format with "0#" pads the code to two digits before the name lookup, so
                        ' 5 is looked up as 05 and 13 stays 13.
                        Dim daijinChiji As String = Me.Get大臣知事名称(Format(Me.ShinsaData.KeieiKiboJoukyou.DaijinChijiCode, "0#"))
                        .HenkouTodokedesho.Chiji = daijinChiji
                        .HenkouTodokedesho.Chiji2 = daijinChiji
                        .HenkouTodokedesho.Chiji3 = daijinChiji
                        .HenkouTodokedesho.Chiji4 = daijinChiji

                    Else
                        .HenkouTodokedesho.ChijiKeshi = Me.Set消線(2)
                        .HenkouTodokedesho.ChijiKeshi2 = Me.Set消線(2)

                    End If

                    '許可種類 
                    .HenkouTodokedesho.TextHanToku = Me.Set般特文字列()

                    '許可番号
                    .HenkouTodokedesho.TextKyokaNo = Me.Set許可番号()

                    '法人番号
                    .HenkouTodokedesho.TextHojinNo = Me.ShinsaData.KeieiKiboJoukyou.HoujinBangou

                    '住所
                    .HenkouTodokedesho.Jyusyo = Me.Get都道府県名称(Me.ShinsaData.KeieiKiboJoukyou.CityCode) & Me.ShinsaData.KeieiKiboJoukyou.Address

                    '商号
                    .HenkouTodokedesho.Syougou = Me.ShinsaData.KeieiKiboJoukyou.Syougou

                    '代表者名
                    .HenkouTodokedesho.Shimei = Me.ShinsaData.KeieiKiboJoukyou.DaihyouSei & " " & Me.ShinsaData.KeieiKiboJoukyou.DaihyouMei

                    '期間(開始・終了)
                    .HenkouTodokedesho.TextStartDate = Me.Set年月日空対応(Me.ShinsaData.KeieiKiboJoukyou.KaishiDate, False)
                    .HenkouTodokedesho.TextEndDate = Me.Set年月日空対応(Me.ShinsaData.KeieiKiboJoukyou.SyuuryouDate, False)

                    ' Both branches call Set第何期, which repeats this upper-bound test and returns
                    ' the blank template when there is at most one entry. Only the two-or-more
                    ' branch also marks the submitted documents.
                    If UBound(Me.ShinsaData.HenkotodokeList) > 0 Then
                        '２件目以降の変更が有った場合

                        .HenkouTodokedesho.TextKi = Me.Set第何期()

                        '提出書類一覧
                        For i = 0 To UBound(Me.ShinsaData.HenkotodokeList) - 1

                            '使用フラグがＯＮの時
                            If Me.ShinsaData.HenkotodokeList(i).ShiyoFlag = 1 Then

                                ' The loop runs from 0 to the upper bound minus one, so the last
                                ' entry is never examined. With entries 0 to 3, only entries 0, 1
                                ' and 2 are checked. Only a ShiyoFlag of exactly 1 marks a slot,
                                ' and a repeated code just marks the same slot again.
                                Dim itemIndex As Integer = Me.ShinsaData.HenkotodokeList(i).ShoruiCode
                                ' Code 13 marks Maru(14), the last slot. Codes 14 and above are
                                ' skipped because Maru has no slot 15.
                                If itemIndex < 14 Then
                                    .HenkouTodokedesho.Maru(itemIndex + 1) = "○"
                                End If
                            End If
                        Next
                    Else
                        '変更が一件も無かった場合、スペースで設定する
                        .HenkouTodokedesho.TextKi = Me.Set第何期()

                    End If

                End If

            End With
        Catch ex As Exception
            Throw (ex)
        Finally
            StruPrintData = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Appends one landscape page to PrintDataYoko, using its own counter intPageNumberYoko so that
    ''' landscape pages are numbered separately from portrait ones. Only the orientation, the form
    ''' type C_JV and the report file name derived from that type are set; no field data is written
    ''' here.
    ''' </summary>
    Private Sub GetDataＪＶ評点計算結果()
        Dim StruPrintData As New ChouhyouStruct
        Try
            intPageNumberYoko += 1
            ReDim Preserve PrintDataYoko(intPageNumberYoko)

            '(2)データの設定
            '以下は用紙ごとに設定の必要あり
            '印刷データ格納エリアの初期設定
            PrintDataYoko(intPageNumberYoko).Landscape = True
            PrintDataYoko(intPageNumberYoko).IntChouhyouType = ChouhyouStruct.ChouhyouType.C_JV
            PrintDataYoko(intPageNumberYoko).ReportFileName = StruPrintData.GetChouhyouTypeToReportFileName(PrintDataYoko(intPageNumberYoko).IntChouhyouType)
        Catch ex As Exception
            Throw (ex)
        Finally
            StruPrintData = Nothing
        End Try
    End Sub

End Class
