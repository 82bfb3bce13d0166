Option Explicit On

Imports Shinsa10ChouhyouLib.ChouhyouStruct

Partial Public Class Sinsa10PreviewForm
   Inherits System.Windows.Forms.Form

   ' 現在表示されている印刷イメージのページを保持する


   ''' <summary>
   ''' Fills the equity-changes page: the header, the named heading cells, then the same 11 × 19
   ''' figures into both Meisai and MeisaiSmall.
   ''' </summary>
   Private Sub SetRep株主資本等変動計算書()

      ' The three header fields and the four heading cells are written before either figure loop.
      ' If a later figure call throws, the header is already on the page and the tables are only
      ' partly filled.
      Try

         ' Every SetRep method reads only the element at intPageNumber, so that index must already
         ' point at the page being drawn. An index outside PrintData throws and goes to the
         ' caller.
         With PrintData(intPageNumber)

            ' ヘッダー
            PrintControl1.SetText("KaishiDate", .KabunusiShihonHendouKeisansho.KaishiDate)
            ' The dates and company name go to the named fields unchanged. No formatting happens
            ' here, so the stored strings are exactly what is printed.
            PrintControl1.SetText("SyuuryouDate", .KabunusiShihonHendouKeisansho.SyuuryouDate)
            PrintControl1.SetText("Kaisyamei", .KabunusiShihonHendouKeisansho.Kaisyamei)

            ' 科目
            PrintControl1.SetTableCellText("Tate", "Sono1", .KabunusiShihonHendouKeisansho.TateSono1)
            ' Cells here are addressed by two names rather than by row and column numbers. Tate
            ' and Kamoku each take a Sono1 and a Sono2 text.
            PrintControl1.SetTableCellText("Tate", "Sono2", .KabunusiShihonHendouKeisansho.TateSono2)
            ' The Kamoku heading cells carry the same Sono1 and Sono2 suffixes as Hyou1KamokuSono1
            ' and Hyou1KamokuSono2. Those two fields fill Meisai columns 6 and 7 below.
            PrintControl1.SetTableCellText("Kamoku", "Sono1", .KabunusiShihonHendouKeisansho.KamokuSono1)
            PrintControl1.SetTableCellText("Kamoku", "Sono2", .KabunusiShihonHendouKeisansho.KamokuSono2)

            ' 明細
            For i = 1 To 11
               ' Source arrays are read from 1 to 11 but table rows start at 0, so i = 1 fills row
               ' 0 and i = 11 fills row 10. Element 0 of each Hyou1 array is not printed.
               PrintControl1.SetTableCellText("Meisai", i - 1, 0, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1Shihonkin(i), 8))
               ' The column index is the field's place in this list. For example, at i = 3 the
               ' call with column 2 puts Hyou1ShihonJunbikin(3) into row 2, column 2.
               PrintControl1.SetTableCellText("Meisai", i - 1, 1, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1SinKabusikiMousikomiShoukokin(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 2, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1ShihonJunbikin(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 3, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1SonotaShihinJouyokin(i), 8))
               ' Column 4 is filled from its own stored array like every other column. Nothing in
               ' this method adds the figures of neighbouring columns together.
               PrintControl1.SetTableCellText("Meisai", i - 1, 4, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1ShihonJouyokinGoukei(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 5, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1RiekiJunbikin(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 6, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1KamokuSono1(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 7, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1KamokuSono2(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 8, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1KurikosiRiekiJouyokin(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 9, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1RiekiJouyokinGoukei(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 10, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1JikoKabusiki(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 11, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1JikoKabusikiMousikomiShoukokin(i), 8))
               ' Column 12 takes Hyou1KabunusiShihonGoukei. It is printed as stored, like the
               ' other Goukei columns 4, 9 and 16, with no total worked out here.
               PrintControl1.SetTableCellText("Meisai", i - 1, 12, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1KabunusiShihonGoukei(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 13, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1SonotaYuukaShoukenHyoukaSagakukin(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 14, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1KurikosiHeddiSoneki(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 15, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1TotiSaiHyoukaSagakukin(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 16, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1HyoukaKansanSagakuGoukei(i), 8))
               PrintControl1.SetTableCellText("Meisai", i - 1, 17, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1SinKabuYoyakuken(i), 8))
               ' Column 18 is the last one written. Meisai must therefore offer at least 11 rows
               ' and 19 columns for these calls to land.
               PrintControl1.SetTableCellText("Meisai", i - 1, 18, KetaOkPut(.KabunusiShihonHendouKeisansho.Hyou1JunShisanGoukei(i), 8))
            Next

            ' This loop reads the same 19 arrays at the same 11 indexes again, so both tables show
            ' the same figures for each row. It never runs if the first loop threw.
            For i = 1 To 11
               ' MeisaiSmall takes the same 19 fields in the same column order as Meisai; the only
               ' difference is KetaOkNon instead of KetaOkPut, both with 8. A field added or moved
               ' in one loop has to be changed in the other as well.
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 0, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1Shihonkin(i), 8))
               ' At i = 1, row 0, column 0 of MeisaiSmall gets Hyou1Shihonkin(1) through
               ' KetaOkNon. The same element goes through KetaOkPut at row 0, column 0 of Meisai.
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 1, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1SinKabusikiMousikomiShoukokin(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 2, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1ShihonJunbikin(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 3, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1SonotaShihinJouyokin(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 4, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1ShihonJouyokinGoukei(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 5, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1RiekiJunbikin(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 6, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1KamokuSono1(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 7, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1KamokuSono2(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 8, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1KurikosiRiekiJouyokin(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 9, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1RiekiJouyokinGoukei(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 10, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1JikoKabusiki(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 11, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1JikoKabusikiMousikomiShoukokin(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 12, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1KabunusiShihonGoukei(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 13, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1SonotaYuukaShoukenHyoukaSagakukin(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 14, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1KurikosiHeddiSoneki(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 15, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1TotiSaiHyoukaSagakukin(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 16, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1HyoukaKansanSagakuGoukei(i), 8))
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 17, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1SinKabuYoyakuken(i), 8))
               ' MeisaiSmall also ends at column 18, so it needs the same 11 by 19 shape as
               ' Meisai.
               PrintControl1.SetTableCellText("MeisaiSmall", i - 1, 18, KetaOkNon(.KabunusiShihonHendouKeisansho.Hyou1JunShisanGoukei(i), 8))
            Next

         End With

      Catch ex As Exception

         ' The catch only rethrows, so any failure in SetText or SetTableCellText stops filling
         ' the page partway and reaches the caller. The same holds for every SetRep method below.
         Throw ex

      End Try

   End Sub

   '2011/10/06 追加 修正START 欠損額対応（クラスにメンバー追加のみ）
   Private Sub SetRep注記表0()

      ' This is the first of two note pages that each write one column of free text. Only this
      ' page sets a header.
      Try

         ' The record is read through TyuukiHyou0. This is a different member from the TyuukiHyou1
         ' used by the next method.
         With PrintData(intPageNumber)

            ' ヘッダー
            PrintControl1.SetText("Kaisyamei", .TyuukiHyou0.Kaisyamei)
            ' These are the same three header names the equity page uses, set here in a different
            ' order. Each value goes to its own named field.
            PrintControl1.SetText("KaishiDate", .TyuukiHyou0.KaishiDate)
            PrintControl1.SetText("SyuuryouDate", .TyuukiHyou0.SyuuryouDate)

            ' テーブル
            For i As Integer = 0 To 25 '注記表(0)
               ' Unlike the other tables, HyouText is read from index 0, so element i goes to row
               ' i: 26 rows, 0 to 25.
               PrintControl1.SetTableCellText("Table1", i, 0, .TyuukiHyou0.HyouText(i))
            Next

         End With

      Catch ex As Exception

         ' Any failure, including an index past the end of HyouText, is passed on unchanged, as in
         ' the equity statement.
         Throw ex

      End Try

   End Sub

   ''' <summary>
   ''' This page fills one text column of Table1 and nothing else. No header, title or date field is
   ''' touched.
   ''' </summary>
   Private Sub SetRep注記表1()

      Try

         ' HyouText is read from TyuukiHyou1 at indexes 0 to 34. An array shorter than 35 elements
         ' throws partway through, and the caller gets the exception.
         With PrintData(intPageNumber)

            ' テーブル
            For i As Integer = 0 To 34 '注記表(1)

               ' Same zero-based mapping as 注記表0 but with 35 rows, 0 to 34. This page sets no
               ' header fields.
               PrintControl1.SetTableCellText("Table1", i, 0, .TyuukiHyou1.HyouText(i))

            Next

         End With

      Catch ex As Exception

         ' An exception is rethrown after the rows already written stay on the page.
         Throw ex

      End Try

   End Sub
   '2011/10/06 追加 修正END 欠損額対応（クラスにメンバー追加のみ）

   Private Sub SetRep注記表2()

      ' This page writes a Title field and then a table of 13 rows by 8 columns. The row numbers
      ' are the array indexes themselves.
      Try

         ' Every field read in this method comes from TyuukiHyou2. The Hyou arrays must each have
         ' an element at index 13.
         With PrintData(intPageNumber)

            ' タイトルの設定
            PrintControl1.SetText("Title", .TyuukiHyou2.Title)

            ' テーブル
            For i As Integer = 1 To 13  '注記表(2)

               ' Rows start at 1 and i is used unchanged, unlike the i - 1 tables elsewhere. Row 0
               ' of Table1 is never written here and element 0 of each Hyou array is never read.
               PrintControl1.SetTableCellText("Table1", i, 0, .TyuukiHyou2.HyouZokusei(i))
               ' Column 1 gets HyouKaishamei. The column order Zokusei, Kaishamei,
               ' GiketukenWariai, KankeiNaiyou matches 注記表3 for columns 0 to 3.
               PrintControl1.SetTableCellText("Table1", i, 1, .TyuukiHyou2.HyouKaishamei(i))
               PrintControl1.SetTableCellText("Table1", i, 2, .TyuukiHyou2.HyouGiketukenWariai(i))
               PrintControl1.SetTableCellText("Table1", i, 3, .TyuukiHyou2.HyouKankeiNaiyou(i))
               PrintControl1.SetTableCellText("Table1", i, 4, .TyuukiHyou2.HyouTorihikiNaiyou(i))
               ' Column 5 takes HyouTorihikiKingaku as stored text. No amount formatting is
               ' applied, unlike the KetaOk step on the equity page.
               PrintControl1.SetTableCellText("Table1", i, 5, .TyuukiHyou2.HyouTorihikiKingaku(i))
               PrintControl1.SetTableCellText("Table1", i, 6, .TyuukiHyou2.HyouKamoku(i))
               ' KimatuZandaka is column 7 here. 注記表3 has no TorihikiNaiyou or TorihikiKingaku
               ' column, so its HyouKamoku and HyouKimatuZandaka move to columns 4 and 5.
               PrintControl1.SetTableCellText("Table1", i, 7, .TyuukiHyou2.HyouKimatuZandaka(i))

            Next

         End With

      Catch ex As Exception

         ' The exception is rethrown with the rows already written left in place.
         Throw ex

      End Try

   End Sub

   ''' <summary>
   ''' This page has the same layout pattern as 注記表2, but with 22 rows and 6 columns, read from
   ''' TyuukiHyou3.
   ''' </summary>
   Private Sub SetRep注記表3()

      Try

         ' The Hyou arrays of TyuukiHyou3 must reach index 22, because the loop reads up to and
         ' including it.
         With PrintData(intPageNumber)

            ' タイトルの設定
            PrintControl1.SetText("Title", .TyuukiHyou3.Title)

            ' テーブル
            For i As Integer = 1 To 22  '注記表(3)

               ' As in 注記表2, i is the row index itself: rows 1 to 22 are filled and row 0 is left
               ' as the layout has it.
               PrintControl1.SetTableCellText("Table1", i, 0, .TyuukiHyou3.HyouZokusei(i))
               ' Column 1 is HyouKaishamei, as in 注記表2. The columns only differ from column 4 on.
               PrintControl1.SetTableCellText("Table1", i, 1, .TyuukiHyou3.HyouKaishamei(i))
               PrintControl1.SetTableCellText("Table1", i, 2, .TyuukiHyou3.HyouGiketukenWariai(i))
               PrintControl1.SetTableCellText("Table1", i, 3, .TyuukiHyou3.HyouKankeiNaiyou(i))
               ' HyouKamoku goes to column 4 here, against column 6 on 注記表2. A field moved on one
               ' page does not follow automatically on the other.
               PrintControl1.SetTableCellText("Table1", i, 4, .TyuukiHyou3.HyouKamoku(i))
               PrintControl1.SetTableCellText("Table1", i, 5, .TyuukiHyou3.HyouKimatuZandaka(i))

            Next

         End With

      Catch ex As Exception

         ' This is the same rethrow as on the other pages.
         Throw ex

      End Try

   End Sub

   ''' <summary>
   ''' This page is filled only by SetText calls: three header fields and fifteen figures, each
   ''' matched to a field of the same name.
   ''' </summary>
   Private Sub SetRep兼業事業売上原価報告書()

      Try

         ' Every value is taken from the KengyouJigyouUriageGenkaHoukokusho member of the current
         ' page's record.
         With PrintData(intPageNumber)
            ' ヘッダー
            PrintControl1.SetText("KaishiDate", .KengyouJigyouUriageGenkaHoukokusho.KaishiDate)
            ' The header order here is dates first, then the company name, as on the equity page.
            PrintControl1.SetText("SyuuryouDate", .KengyouJigyouUriageGenkaHoukokusho.SyuuryouDate)
            PrintControl1.SetText("Kaisyamei", .KengyouJigyouUriageGenkaHoukokusho.Kaisyamei)

            ' These figures are written as stored, with no KetaOk step, unlike the equity
            ' statement.
            PrintControl1.SetText("KisyuTanaorosi", .KengyouJigyouUriageGenkaHoukokusho.KisyuTanaorosi)
            PrintControl1.SetText("ToukiShiire", .KengyouJigyouUriageGenkaHoukokusho.ToukiShiire)
            PrintControl1.SetText("ToukiSeizouGenka1", .KengyouJigyouUriageGenkaHoukokusho.ToukiSeizouGenka1)
            ' Goukei is printed as stored. Nothing in this method adds KisyuTanaorosi, ToukiShiire
            ' and ToukiSeizouGenka1, so any total must already agree in the data.
            PrintControl1.SetText("Goukei", .KengyouJigyouUriageGenkaHoukokusho.Goukei)
            PrintControl1.SetText("KimatuTanaorosi", .KengyouJigyouUriageGenkaHoukokusho.KimatuTanaorosi)
            ' KengyouUriageGenka is also taken as given, not derived from Goukei and
            ' KimatuTanaorosi.
            PrintControl1.SetText("KengyouUriageGenka", .KengyouJigyouUriageGenkaHoukokusho.KengyouUriageGenka)
            PrintControl1.SetText("Zairyouhi", .KengyouJigyouUriageGenkaHoukokusho.Zairyouhi)
            PrintControl1.SetText("Roumuhi", .KengyouJigyouUriageGenkaHoukokusho.Roumuhi)
            PrintControl1.SetText("Keihi", .KengyouJigyouUriageGenkaHoukokusho.Keihi)
            PrintControl1.SetText("GaityuuKakouhi", .KengyouJigyouUriageGenkaHoukokusho.GaityuuKakouhi)
            ' ToukiSouHiyou is not summed here from Zairyouhi, Roumuhi, Keihi and GaityuuKakouhi.
            ' It is written exactly as held in the record.
            PrintControl1.SetText("ToukiSouHiyou", .KengyouJigyouUriageGenkaHoukokusho.ToukiSouHiyou)
            PrintControl1.SetText("KisyuShikakari", .KengyouJigyouUriageGenkaHoukokusho.KisyuShikakari)
            ' Kei and ToukiSeizouGenka2 are stored values as well. The two cost figures
            ' ToukiSeizouGenka1 and ToukiSeizouGenka2 are separate fields with separate names.
            PrintControl1.SetText("Kei", .KengyouJigyouUriageGenkaHoukokusho.Kei)
            PrintControl1.SetText("KimatuShikakari", .KengyouJigyouUriageGenkaHoukokusho.KimatuShikakari)
            PrintControl1.SetText("ToukiSeizouGenka2", .KengyouJigyouUriageGenkaHoukokusho.ToukiSeizouGenka2)

         End With

      Catch ex As Exception

         ' The same rethrow applies. A failure partway leaves the earlier figures set.
         Throw ex

      End Try

   End Sub

   ''' <summary>
   ''' This first conversion page writes the month counts and amounts, four period fields, and then
   ''' three tables: Uriage with 9 rows, Eigyou with 24 and Keijou with 9.
   ''' </summary>
   Private Sub SetRep換算後の財務諸表1()

      Try

         ' All values come from KansangonoZaimuShohyou1. The second page reads
         ' KansangonoZaimuShohyou2 instead.
         With PrintData(intPageNumber)

            ' Cells are addressed by row name and column name. Values on both conversion pages go
            ' in as stored, without the KetaOk step used for the equity statement.
            PrintControl1.SetTableCellText("Kessam_tukisu", "ZenkiTukisuu", .KansangonoZaimuShohyou1.ZenkiTukisuu)
            ' ZenkiKansanGaku sits beside ZenkiTukisuu. The Touki pair follows the same pattern on
            ' the next two calls.
            PrintControl1.SetTableCellText("Kessam_tukisu", "ZenkiKansanGaku", .KansangonoZaimuShohyou1.ZenkiKansanGaku)
            PrintControl1.SetTableCellText("Kessam_tukisu", "ToukiTukisuu", .KansangonoZaimuShohyou1.ToukiTukisuu)
            PrintControl1.SetTableCellText("Kessam_tukisu", "ToukiKansanGaku", .KansangonoZaimuShohyou1.ToukiKansanGaku)

            ' 変換期間
            PrintControl1.SetText("Zen_Nen", .KansangonoZaimuShohyou1.Zen_Nen)
            ' The four period fields are plain SetText calls. Zen_ marks the first pair, and Nen
            ' and Tuki without a prefix form the second pair.
            PrintControl1.SetText("Zen_Tuki", .KansangonoZaimuShohyou1.Zen_Tuki)
            PrintControl1.SetText("Nen", .KansangonoZaimuShohyou1.Nen)
            PrintControl1.SetText("Tuki", .KansangonoZaimuShohyou1.Tuki)

            ' 損益計算書項目/売上高
            For i As Integer = 1 To 9
               ' Every table on both conversion pages uses the same column order, ZenkiKessan to
               ' KansanKekka in columns 0 to 3, and the same i - 1 row shift: Uriage(9) lands in
               ' row 8.
               PrintControl1.SetTableCellText("Uriage", i - 1, 0, .KansangonoZaimuShohyou1.Uriage(i).ZenkiKessan)
               ' Each Uriage element supplies four members, one per column. ZenkiKansanKirisute
               ' always goes to column 1.
               PrintControl1.SetTableCellText("Uriage", i - 1, 1, .KansangonoZaimuShohyou1.Uriage(i).ZenkiKansanKirisute)
               PrintControl1.SetTableCellText("Uriage", i - 1, 2, .KansangonoZaimuShohyou1.Uriage(i).ToukiKessan)
               PrintControl1.SetTableCellText("Uriage", i - 1, 3, .KansangonoZaimuShohyou1.Uriage(i).KansanKekka)
            Next

            ' 損益計算書項目/営業費
            For i As Integer = 1 To 24
               ' Eigyou has 24 entries, filling rows 0 to 23.
               PrintControl1.SetTableCellText("Eigyou", i - 1, 0, .KansangonoZaimuShohyou1.Eigyou(i).ZenkiKessan)
               ' At i = 24, Eigyou(24) fills row 23, the last row of that table.
               PrintControl1.SetTableCellText("Eigyou", i - 1, 1, .KansangonoZaimuShohyou1.Eigyou(i).ZenkiKansanKirisute)
               PrintControl1.SetTableCellText("Eigyou", i - 1, 2, .KansangonoZaimuShohyou1.Eigyou(i).ToukiKessan)
               PrintControl1.SetTableCellText("Eigyou", i - 1, 3, .KansangonoZaimuShohyou1.Eigyou(i).KansanKekka)
            Next

            ' Keijou uses the same four-member element and the same i - 1 shift, so Keijou(1) to
            ' Keijou(9) fill rows 0 to 8.
            For i As Integer = 1 To 9
               PrintControl1.SetTableCellText("Keijou", i - 1, 0, .KansangonoZaimuShohyou1.Keijou(i).ZenkiKessan)
               PrintControl1.SetTableCellText("Keijou", i - 1, 1, .KansangonoZaimuShohyou1.Keijou(i).ZenkiKansanKirisute)
               PrintControl1.SetTableCellText("Keijou", i - 1, 2, .KansangonoZaimuShohyou1.Keijou(i).ToukiKessan)
               PrintControl1.SetTableCellText("Keijou", i - 1, 3, .KansangonoZaimuShohyou1.Keijou(i).KansanKekka)
            Next

         End With

      Catch ex As Exception

         ' This is the same rethrow as the other pages.
         Throw ex

      End Try

   End Sub

   ''' <summary>
   ''' The second conversion page has no header or period fields. It writes four row tables and one
   ''' single-row table, all with the four-column layout of the first page.
   ''' </summary>
   Private Sub SetRep換算後の財務諸表2()

      Try

         ' Values come from KansangonoZaimuShohyou2 at the current page index.
         With PrintData(intPageNumber)

            ' Row counts on this page: Soneki 10, Kansei 7, Uriag_genka 4 and Seizou_genka 7, each
            ' shifted to start at row 0.
            For i As Integer = 1 To 10
               ' For example, Soneki(10) is written to row 9, the last row filled.
               PrintControl1.SetTableCellText("Soneki", i - 1, 0, .KansangonoZaimuShohyou2.Soneki(i).ZenkiKessan)
               PrintControl1.SetTableCellText("Soneki", i - 1, 1, .KansangonoZaimuShohyou2.Soneki(i).ZenkiKansanKirisute)
               PrintControl1.SetTableCellText("Soneki", i - 1, 2, .KansangonoZaimuShohyou2.Soneki(i).ToukiKessan)
               PrintControl1.SetTableCellText("Soneki", i - 1, 3, .KansangonoZaimuShohyou2.Soneki(i).KansanKekka)
            Next

            For i As Integer = 1 To 7
               PrintControl1.SetTableCellText("Kansei", i - 1, 0, .KansangonoZaimuShohyou2.Kansei(i).ZenkiKessan)
               PrintControl1.SetTableCellText("Kansei", i - 1, 1, .KansangonoZaimuShohyou2.Kansei(i).ZenkiKansanKirisute)
               PrintControl1.SetTableCellText("Kansei", i - 1, 2, .KansangonoZaimuShohyou2.Kansei(i).ToukiKessan)
               PrintControl1.SetTableCellText("Kansei", i - 1, 3, .KansangonoZaimuShohyou2.Kansei(i).KansanKekka)
            Next

            ' Uriag_genka is the shortest table on this page: indexes 1 to 4 go to rows 0 to 3.
            For i As Integer = 1 To 4
               PrintControl1.SetTableCellText("Uriag_genka", i - 1, 0, .KansangonoZaimuShohyou2.Uriag_genka(i).ZenkiKessan)
               PrintControl1.SetTableCellText("Uriag_genka", i - 1, 1, .KansangonoZaimuShohyou2.Uriag_genka(i).ZenkiKansanKirisute)
               PrintControl1.SetTableCellText("Uriag_genka", i - 1, 2, .KansangonoZaimuShohyou2.Uriag_genka(i).ToukiKessan)
               PrintControl1.SetTableCellText("Uriag_genka", i - 1, 3, .KansangonoZaimuShohyou2.Uriag_genka(i).KansanKekka)
            Next

            For i As Integer = 1 To 7
               PrintControl1.SetTableCellText("Seizou_genka", i - 1, 0, .KansangonoZaimuShohyou2.Seizou_genka(i).ZenkiKessan)
               PrintControl1.SetTableCellText("Seizou_genka", i - 1, 1, .KansangonoZaimuShohyou2.Seizou_genka(i).ZenkiKansanKirisute)
               PrintControl1.SetTableCellText("Seizou_genka", i - 1, 2, .KansangonoZaimuShohyou2.Seizou_genka(i).ToukiKessan)
               PrintControl1.SetTableCellText("Seizou_genka", i - 1, 3, .KansangonoZaimuShohyou2.Seizou_genka(i).KansanKekka)
            Next

            ' Genkasyoukyaku is a single entry, not an array, so it always goes to row 0.
            PrintControl1.SetTableCellText("Genkasyoukyaku", 0, 0, .KansangonoZaimuShohyou2.Genkasyoukyaku.ZenkiKessan)
            ' Column order for Genkasyoukyaku matches the arrays: ZenkiKessan,
            ' ZenkiKansanKirisute, ToukiKessan, KansanKekka in columns 0 to 3.
            PrintControl1.SetTableCellText("Genkasyoukyaku", 0, 1, .KansangonoZaimuShohyou2.Genkasyoukyaku.ZenkiKansanKirisute)
            PrintControl1.SetTableCellText("Genkasyoukyaku", 0, 2, .KansangonoZaimuShohyou2.Genkasyoukyaku.ToukiKessan)
            PrintControl1.SetTableCellText("Genkasyoukyaku", 0, 3, .KansangonoZaimuShohyou2.Genkasyoukyaku.KansanKekka)

         End With

      Catch ex As Exception

         ' The exception is rethrown. Tables filled before the failure stay filled.
         Throw ex

      End Try

   End Sub

   ''' <summary>
   ''' This page consists only of named text fields, ten in all: five about the office and
   ''' registration, then the purpose, date, location, trade name and representative.
   ''' </summary>
   Private Sub SetRep委任状()

      Try

         ' Each value is read from the Ininjo member of the current page's record.
         With PrintData(intPageNumber)

            ' ヘッダー
            PrintControl1.SetText("Jimusyo", .Ininjo.Jimusyo)
            ' The address and the TelFax text go in unchanged. Any joining of telephone and fax
            ' numbers must already be done in the stored string.
            PrintControl1.SetText("Jyusyo", .Ininjo.Jyusyo)
            PrintControl1.SetText("TelFax", .Ininjo.TelFax)
            PrintControl1.SetText("GyouseiSyoshi", .Ininjo.GyouseiSyoshi)
            PrintControl1.SetText("TourokuNo", .Ininjo.TourokuNo)

            ' TextMokuteki is written as one field, with no splitting into lines here.
            PrintControl1.SetText("TextMokuteki", .Ininjo.TextMokuteki)

            ' 作成日
            PrintControl1.SetText("TextDate", .Ininjo.TextDate)

            ' 事業所所在地
            PrintControl1.SetText("Syozaiti", .Ininjo.Syozaiti)

            ' 申告法人-商号又は名称
            PrintControl1.SetText("Syougou", .Ininjo.Syougou)

            ' 代表者
            PrintControl1.SetText("Daihyousya", .Ininjo.Daihyousya)

         End With

      Catch ex As Exception

         ' This is the same rethrow as the other SetRep methods.
         Throw ex

      End Try

   End Sub
End Class
