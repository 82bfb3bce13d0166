''' <summary>
''' その他審査項目に関するTable定義およびアクセスモジュール
''' </summary>
Public Class DbTableSonotaShinsa
    Inherits ShinsaDataCls

    ''' <summary>
    ''' Table name shared by the SELECT in GetData and the INSERT in GetSqlInsert, so both always
    ''' target the same table.
    ''' </summary>
    Const TableName As String = "SonotaShinsa"

    ''' <summary>
    ''' その他審査項目を保持するStructure
    ''' </summary>
    Public Structure TableSonotaShinsaData
        ''' <summary>
        ''' 審査対象者コード
        ''' </summary>
        Dim ShinsaCode As Integer

        ''' <summary>
        ''' 雇用保険 0:未加入　1:加入
        ''' </summary>
        Dim KoyouHoken As Integer
        ''' <summary>
        ''' 健康保険・厚生年金保険 0:未加入　1:加入
        ''' </summary>
        Dim KenpoNenkin As Integer
        ''' <summary>
        ''' Has no description of its own; it is read from and written to the column of the same
        ''' name, like its neighbour KenpoNenkin.
        ''' </summary>
        Dim KenpoNenkin2 As Integer
        ''' <summary>
        ''' 退職金共済 0:未加入　1:加入
        ''' </summary>
        Dim TaisyokuKyousai As Integer
        ''' <summary>
        ''' 一時金・年金 0:未加入　1:加入
        ''' </summary>
        Dim ItijikinNenkin As Integer
        ''' <summary>
        ''' 労災補償 0:未加入　1:加入
        ''' </summary>
        Dim RousaiHosyou As Integer

        ''' <summary>
        ''' 営業年数
        ''' </summary>
        Dim EigyouNensuu As Integer
        ''' <summary>
        ''' 新規建設業許可取得年月日
        ''' </summary>
        Dim HatuKyokaDate As Date
        ''' <summary>
        ''' 休業年数
        ''' </summary>
        Dim KyuugyouNen As Integer
        ''' <summary>
        ''' 休業月数
        ''' </summary>
        Dim KyuugyouTuki As Integer
        ''' <summary>
        ''' 備考
        ''' </summary>
        Dim Bikou As String

        ''' <summary>
        ''' 防災協定　0:無　1:有
        ''' </summary>
        Dim Bousai As Integer
        ''' <summary>
        ''' 営業の停止処分
        ''' </summary>
        Dim EigyouTeishi As Integer
        ''' <summary>
        ''' 監督処分（指示処分）
        ''' </summary>
        Dim ShijiSyobun As Integer
        ''' <summary>
        ''' 監査受理
        ''' </summary>
        Dim KansaJuri As Integer

        ''' <summary>
        ''' 公認会計士等数
        ''' </summary>
        Dim KaikeishiSu As Integer
        ''' <summary>
        ''' 経理合格者数
        ''' </summary>
        Dim KeiriGoukakuSu As Integer
        ''' <summary>
        ''' 研究・開発費
        ''' </summary>
        Dim KenkyuuKaihatu As Integer

        ''' <summary>
        ''' 対象額
        ''' </summary>
        Dim TaisyouGaku As Long
        ''' <summary>
        ''' 前年の対象額
        ''' </summary>
        Dim ZenTaisyouGaku As Long
        ''' <summary>
        ''' 更新日付
        ''' </summary>
        Dim KoushinDate As Date

        ''' <summary>
        ''' 再生手続の有無
        ''' </summary>
        Dim WasSaisei As Integer
        ''' <summary>
        ''' 再生手続開始日
        ''' </summary>
        Dim SaiseiStartDate As Date
        ''' <summary>
        ''' 再生計画認可日
        ''' </summary>
        Dim SaiseiNinkaDate As Date
        ''' <summary>
        ''' 再生手続終了日
        ''' </summary>
        Dim SaiseiEndDate As Date


        ''' <summary>
        ''' 建設機械　0:無　1:有
        ''' </summary>
        Dim KensetsukikiSu As Integer

        ''' <summary>
        ''' ISO9001　0:無　1:有
        ''' </summary>
        Dim HasISO9001 As Integer
        ''' <summary>
        ''' ISO14001　0:無　1:有
        ''' </summary>
        Dim HasISO14001 As Integer

        ''' <summary>
        ''' 常勤役員等・職員数
        ''' </summary>
        Dim StaffSu As Integer
        ''' <summary>
        ''' 青年技術者等数
        ''' </summary>
        Dim YouthStaffSu As Integer
        ''' <summary>
        ''' 新規青年技術者等数
        ''' </summary>
        Dim NewYouthStaffSu As Integer
        ''' <summary>
        ''' CPDS(累積ポイント)
        ''' </summary>
        Dim CpdPoints As Integer

        ''' <summary>
        ''' 技術者数
        ''' </summary>
        Dim GijutsuSu As Integer
        ''' <summary>
        ''' レベルアップ講習修了者数
        ''' </summary>
        Dim LevelUpSu As Integer
        ''' <summary>
        ''' 技能者数
        ''' </summary>
        Dim GinouSu As Integer
        ''' <summary>
        ''' 控除対象労働者数
        ''' </summary>
        Dim KoujoSu As Integer

        ''' <summary>
        ''' 女性活躍推進認定　0:無　1:有
        ''' </summary>
        Dim JoseiNintei As Integer
        ''' <summary>
        ''' 次世代育成支援認定　0:無　1:有
        ''' </summary>
        Dim JisedaiNintei As Integer
        ''' <summary>
        ''' 若者雇用促進認定　0:無　1:有
        ''' </summary>
        Dim WakamonoKoyou As Integer
        ''' <summary>
        ''' 就業履歴管理システム　0:無　1:有
        ''' </summary>
        Dim SyuugyouRireki As Integer
        ''' <summary>
        ''' エコアクション21　0:無　1:有
        ''' </summary>
        Dim EcoAction21 As Integer
        ''' <summary>
        ''' 就業履歴管理システム適用
        ''' </summary>
        Dim SyuugyouRirekiTekiyo As Integer
    End Structure

    ''' <summary>
    ''' Public field of a Structure type, so it is a value type: assigning it to a local variable
    ''' yields a copy, and changes to that copy do not reach this instance or the INSERT built from
    ''' it.
    ''' </summary>
    Public DataSonotaShinsaData As TableSonotaShinsaData

    ''' <summary>
    ''' Puts every field into the same state GetData falls back to for a missing column: numbers at
    ''' 0, Bikou at an empty string, and each Date at the fixed literal also used as the GetData
    ''' fallback.
    ''' </summary>
    Public Sub New()
        DataSonotaShinsaData.ShinsaCode = 0
        DataSonotaShinsaData.KoyouHoken = 0
        DataSonotaShinsaData.KenpoNenkin = 0
        DataSonotaShinsaData.KenpoNenkin2 = 0
        DataSonotaShinsaData.TaisyokuKyousai = 0
        DataSonotaShinsaData.ItijikinNenkin = 0
        DataSonotaShinsaData.RousaiHosyou = 0
        DataSonotaShinsaData.EigyouNensuu = 0
        ' The same date literal is repeated for KoushinDate and the three Saisei dates here, and
        ' again as the fallback in GetData; change all of them together.
        DataSonotaShinsaData.HatuKyokaDate = #1/1/1753#
        DataSonotaShinsaData.KyuugyouNen = 0
        DataSonotaShinsaData.KyuugyouTuki = 0
        DataSonotaShinsaData.Bikou = ""
        DataSonotaShinsaData.Bousai = 0
        DataSonotaShinsaData.EigyouTeishi = 0
        DataSonotaShinsaData.ShijiSyobun = 0
        DataSonotaShinsaData.KansaJuri = 0
        DataSonotaShinsaData.KaikeishiSu = 0
        DataSonotaShinsaData.KeiriGoukakuSu = 0
        DataSonotaShinsaData.KenkyuuKaihatu = 0
        DataSonotaShinsaData.TaisyouGaku = 0L
        DataSonotaShinsaData.ZenTaisyouGaku = 0L
        DataSonotaShinsaData.KoushinDate = #1/1/1753#
        DataSonotaShinsaData.WasSaisei = 0
        DataSonotaShinsaData.SaiseiStartDate = #1/1/1753#
        DataSonotaShinsaData.SaiseiNinkaDate = #1/1/1753#
        DataSonotaShinsaData.SaiseiEndDate = #1/1/1753#
        DataSonotaShinsaData.KensetsukikiSu = 0
        DataSonotaShinsaData.HasISO9001 = 0
        DataSonotaShinsaData.HasISO14001 = 0
        DataSonotaShinsaData.StaffSu = 0
        DataSonotaShinsaData.YouthStaffSu = 0
        DataSonotaShinsaData.NewYouthStaffSu = 0
        DataSonotaShinsaData.CpdPoints = 0
        DataSonotaShinsaData.GijutsuSu = 0
        DataSonotaShinsaData.LevelUpSu = 0
        DataSonotaShinsaData.GinouSu = 0
        DataSonotaShinsaData.KoujoSu = 0
        DataSonotaShinsaData.JoseiNintei = 0
        DataSonotaShinsaData.JisedaiNintei = 0
        DataSonotaShinsaData.SyuugyouRireki = 0
        DataSonotaShinsaData.EcoAction21 = 0
        DataSonotaShinsaData.SyuugyouRirekiTekiyo = 0
    End Sub

    ''' <summary>
    ''' その他審査項目データ取得
    ''' </summary>
    Public Overloads Function GetData(ByVal ShinsaCode As Integer) As Boolean
        ' Stays False unless a row was found and every field was copied, so the caller can tell a
        ' hit from both a miss and an exception.
        Dim Sts As Boolean = False

        Try
            ' The builder state on db is shared with GetSqlInsert, so it is cleared first;
            ' leftover select, from or where parts from an earlier call would otherwise leak into
            ' this query.
            db.Clear()

            db.AddSelect("*")
            db.AddFrom(TableName)

            ' Filters on the one code passed in; for GetData(123) only rows with ShinsaCode = 123
            ' are read.
            db.AddWhere("ShinsaCode", "=", ShinsaCode)

            ' Two conditions must both hold. A failed query and a query with zero rows both leave
            ' DataSonotaShinsaData exactly as it was, including values from an earlier load, and
            ' return False. AndAlso stops Rows.Count from being read when GetDataSet fails.
            If db.GetDataSet(db.SelectFromWhereOrder) = True AndAlso db.TableSet.Rows.Count > 0 Then
                ' Only Rows(0) is used; if more than one row shares the code, the rest are
                ' ignored. Each field's second argument to cc.bsVal matches that field's initial
                ' value in New.
                DataSonotaShinsaData.ShinsaCode = cc.bsVal(db.TableSet.Rows(0)("ShinsaCode"), 0)

                DataSonotaShinsaData.KoyouHoken = cc.bsVal(db.TableSet.Rows(0)("KoyouHoken"), 0)
                DataSonotaShinsaData.KenpoNenkin = cc.bsVal(db.TableSet.Rows(0)("KenpoNenkin"), 0)
                DataSonotaShinsaData.KenpoNenkin2 = cc.bsVal(db.TableSet.Rows(0)("KenpoNenkin2"), 0)
                DataSonotaShinsaData.TaisyokuKyousai = cc.bsVal(db.TableSet.Rows(0)("TaisyokuKyousai"), 0)
                DataSonotaShinsaData.ItijikinNenkin = cc.bsVal(db.TableSet.Rows(0)("ItijikinNenkin"), 0)
                DataSonotaShinsaData.RousaiHosyou = cc.bsVal(db.TableSet.Rows(0)("RousaiHosyou"), 0)

                DataSonotaShinsaData.EigyouNensuu = cc.bsVal(db.TableSet.Rows(0)("EigyouNensuu"), 0)
                ' Date columns use the same date literal as New for their second argument, while
                ' text uses "" and the two amounts use the Long literal 0L.
                DataSonotaShinsaData.HatuKyokaDate = cc.bsVal(db.TableSet.Rows(0)("HatuKyokaDate"), #1/1/1753#)
                DataSonotaShinsaData.KyuugyouNen = cc.bsVal(db.TableSet.Rows(0)("KyuugyouNen"), 0)
                DataSonotaShinsaData.KyuugyouTuki = cc.bsVal(db.TableSet.Rows(0)("KyuugyouTuki"), 0)
                DataSonotaShinsaData.Bikou = cc.bsVal(db.TableSet.Rows(0)("Bikou"), "")

                DataSonotaShinsaData.Bousai = cc.bsVal(db.TableSet.Rows(0)("Bousai"), 0)
                DataSonotaShinsaData.EigyouTeishi = cc.bsVal(db.TableSet.Rows(0)("EigyouTeishi"), 0)
                DataSonotaShinsaData.ShijiSyobun = cc.bsVal(db.TableSet.Rows(0)("ShijiSyobun"), 0)
                DataSonotaShinsaData.KansaJuri = cc.bsVal(db.TableSet.Rows(0)("KansaJuri"), 0)

                DataSonotaShinsaData.KaikeishiSu = cc.bsVal(db.TableSet.Rows(0)("KaikeishiSu"), 0)
                DataSonotaShinsaData.KeiriGoukakuSu = cc.bsVal(db.TableSet.Rows(0)("KeiriGoukakuSu"), 0)
                DataSonotaShinsaData.KenkyuuKaihatu = cc.bsVal(db.TableSet.Rows(0)("KenkyuuKaihatu"), 0)

                ' TaisyouGaku and ZenTaisyouGaku are Long, unlike the other numeric fields, so
                ' their second argument is 0L, not the Integer 0.
                DataSonotaShinsaData.TaisyouGaku = cc.bsVal(db.TableSet.Rows(0)("TaisyouGaku"), 0L)
                DataSonotaShinsaData.ZenTaisyouGaku = cc.bsVal(db.TableSet.Rows(0)("ZenTaisyouGaku"), 0L)
                DataSonotaShinsaData.KoushinDate = cc.bsVal(db.TableSet.Rows(0)("KoushinDate"), #1/1/1753#)

                DataSonotaShinsaData.WasSaisei = cc.bsVal(db.TableSet.Rows(0)("WasSaisei"), 0)
                DataSonotaShinsaData.SaiseiStartDate = cc.bsVal(db.TableSet.Rows(0)("SaiseiStartDate"), #1/1/1753#)
                DataSonotaShinsaData.SaiseiNinkaDate = cc.bsVal(db.TableSet.Rows(0)("SaiseiNinkaDate"), #1/1/1753#)
                DataSonotaShinsaData.SaiseiEndDate = cc.bsVal(db.TableSet.Rows(0)("SaiseiEndDate"), #1/1/1753#)

                DataSonotaShinsaData.KensetsukikiSu = cc.bsVal(db.TableSet.Rows(0)("KensetsukikiSu"), 0)
                DataSonotaShinsaData.HasISO9001 = cc.bsVal(db.TableSet.Rows(0)("HasISO9001"), 0)
                DataSonotaShinsaData.HasISO14001 = cc.bsVal(db.TableSet.Rows(0)("HasISO14001"), 0)
                DataSonotaShinsaData.StaffSu = cc.bsVal(db.TableSet.Rows(0)("StaffSu"), 0)
                DataSonotaShinsaData.YouthStaffSu = cc.bsVal(db.TableSet.Rows(0)("YouthStaffSu"), 0)
                DataSonotaShinsaData.NewYouthStaffSu = cc.bsVal(db.TableSet.Rows(0)("NewYouthStaffSu"), 0)
                ' From here to the end, several field names differ from their column names:
                ' CpdPoints/CPDPoints, GijutsuSu/GijutusyaSu, LevelUpSu/LevelupSu,
                ' GinouSu/GinousyaSu, KoujoSu/KojoTaisyoSu, WakamonoKoyou/WakamonoNintei,
                ' SyuugyouRireki/RirekiSochi, EcoAction21/EcoAction and
                ' SyuugyouRirekiTekiyo/RirekiSochiTekiyo. Renaming a column means editing both
                ' this method and GetSqlInsert.
                DataSonotaShinsaData.CpdPoints = cc.bsVal(db.TableSet.Rows(0)("CPDPoints"), 0)

                DataSonotaShinsaData.GijutsuSu = cc.bsVal(db.TableSet.Rows(0)("GijutusyaSu"), 0)
                DataSonotaShinsaData.LevelUpSu = cc.bsVal(db.TableSet.Rows(0)("LevelupSu"), 0)
                DataSonotaShinsaData.GinouSu = cc.bsVal(db.TableSet.Rows(0)("GinousyaSu"), 0)
                DataSonotaShinsaData.KoujoSu = cc.bsVal(db.TableSet.Rows(0)("KojoTaisyoSu"), 0)
                DataSonotaShinsaData.JoseiNintei = cc.bsVal(db.TableSet.Rows(0)("JoseiNintei"), 0)
                DataSonotaShinsaData.JisedaiNintei = cc.bsVal(db.TableSet.Rows(0)("JisedaiNintei"), 0)
                ' WakamonoKoyou is filled here from the WakamonoNintei column.
                DataSonotaShinsaData.WakamonoKoyou = cc.bsVal(db.TableSet.Rows(0)("WakamonoNintei"), 0)
                DataSonotaShinsaData.SyuugyouRireki = cc.bsVal(db.TableSet.Rows(0)("RirekiSochi"), 0) '"就業履歴管理システム 0:未導入  1導入"
                DataSonotaShinsaData.EcoAction21 = cc.bsVal(db.TableSet.Rows(0)("EcoAction"), 0)
                DataSonotaShinsaData.SyuugyouRirekiTekiyo = cc.bsVal(db.TableSet.Rows(0)("RirekiSochiTekiyo"), 0)

                ' Set only after all fields are assigned. If reading any column throws, control
                ' jumps to Catch with Sts still False, and the fields already copied keep their
                ' new values.
                Sts = True
            End If
        Catch ex As Exception
            ' The exception text is kept in the inherited ErrMsg, and the method returns False, so
            ' callers should check the return value before reading ErrMsg.
            ErrMsg = ex.Message
        End Try

        ' True only on the path where a row was found and copied.
        Return Sts
    End Function

    ''' <summary>
    ''' INSERT文作成
    ''' </summary>
    ''' <returns>INSERT文(エラー時は空文字)</returns>
    Public Shadows Function GetSqlInsert() As String
        ' Assigned first so that an exception anywhere below returns the empty string that the
        ' returns doc describes. Unlike GetData, the Catch block here does not set ErrMsg.
        GetSqlInsert = ""
        Try
            db.Clear()

            ' The target table is given through AddFrom, the same call GetData uses, and
            ' GetSqlInsert calls no AddSelect or AddWhere.
            db.AddFrom(TableName)

            ' Every column GetData reads is listed here in the same order. A column added to one
            ' method must be added to the other, or saved and loaded data will drift apart.
            db.AddInsert("ShinsaCode", DataSonotaShinsaData.ShinsaCode)

            db.AddInsert("KoyouHoken", DataSonotaShinsaData.KoyouHoken)
            db.AddInsert("KenpoNenkin", DataSonotaShinsaData.KenpoNenkin)
            db.AddInsert("KenpoNenkin2", DataSonotaShinsaData.KenpoNenkin2)
            db.AddInsert("TaisyokuKyousai", DataSonotaShinsaData.TaisyokuKyousai)
            db.AddInsert("ItijikinNenkin", DataSonotaShinsaData.ItijikinNenkin)
            db.AddInsert("RousaiHosyou", DataSonotaShinsaData.RousaiHosyou)

            db.AddInsert("EigyouNensuu", DataSonotaShinsaData.EigyouNensuu)
            db.AddInsert("HatuKyokaDate", DataSonotaShinsaData.HatuKyokaDate)
            db.AddInsert("KyuugyouNen", DataSonotaShinsaData.KyuugyouNen)
            db.AddInsert("KyuugyouTuki", DataSonotaShinsaData.KyuugyouTuki)
            db.AddInsert("Bikou", DataSonotaShinsaData.Bikou)

            db.AddInsert("Bousai", DataSonotaShinsaData.Bousai)
            db.AddInsert("EigyouTeishi", DataSonotaShinsaData.EigyouTeishi)
            db.AddInsert("ShijiSyobun", DataSonotaShinsaData.ShijiSyobun)
            db.AddInsert("KansaJuri", DataSonotaShinsaData.KansaJuri)

            db.AddInsert("KaikeishiSu", DataSonotaShinsaData.KaikeishiSu)
            db.AddInsert("KeiriGoukakuSu", DataSonotaShinsaData.KeiriGoukakuSu)
            db.AddInsert("KenkyuuKaihatu", DataSonotaShinsaData.KenkyuuKaihatu)

            db.AddInsert("TaisyouGaku", DataSonotaShinsaData.TaisyouGaku)
            db.AddInsert("ZenTaisyouGaku", DataSonotaShinsaData.ZenTaisyouGaku)
            ' The current time is written, not DataSonotaShinsaData.KoushinDate, so a value loaded
            ' by GetData or set by a caller is replaced on each insert.
            db.AddInsert("KoushinDate", Now)

            db.AddInsert("WasSaisei", DataSonotaShinsaData.WasSaisei)
            db.AddInsert("SaiseiStartDate", DataSonotaShinsaData.SaiseiStartDate)
            db.AddInsert("SaiseiNinkaDate", DataSonotaShinsaData.SaiseiNinkaDate)
            db.AddInsert("SaiseiEndDate", DataSonotaShinsaData.SaiseiEndDate)

            db.AddInsert("KensetsukikiSu", DataSonotaShinsaData.KensetsukikiSu)
            db.AddInsert("HasISO9001", DataSonotaShinsaData.HasISO9001)
            db.AddInsert("HasISO14001", DataSonotaShinsaData.HasISO14001)
            db.AddInsert("StaffSu", DataSonotaShinsaData.StaffSu)
            db.AddInsert("YouthStaffSu", DataSonotaShinsaData.YouthStaffSu)
            db.AddInsert("NewYouthStaffSu", DataSonotaShinsaData.NewYouthStaffSu)
            db.AddInsert("CPDPoints", DataSonotaShinsaData.CpdPoints)

            ' These use the column names that GetData reads (GijutusyaSu, LevelupSu, GinousyaSu,
            ' KojoTaisyoSu), not the field names.
            db.AddInsert("GijutusyaSu", DataSonotaShinsaData.GijutsuSu)
            db.AddInsert("LevelupSu", DataSonotaShinsaData.LevelUpSu)
            db.AddInsert("GinousyaSu", DataSonotaShinsaData.GinouSu)
            db.AddInsert("KojoTaisyoSu", DataSonotaShinsaData.KoujoSu)
            db.AddInsert("JoseiNintei", DataSonotaShinsaData.JoseiNintei)
            db.AddInsert("JisedaiNintei", DataSonotaShinsaData.JisedaiNintei)

            ' The field WakamonoKoyou goes into the column WakamonoNintei, the same pairing
            ' GetData uses.
            db.AddInsert("WakamonoNintei", DataSonotaShinsaData.WakamonoKoyou)
            db.AddInsert("RirekiSochi", DataSonotaShinsaData.SyuugyouRireki)
            db.AddInsert("EcoAction", DataSonotaShinsaData.EcoAction21)
            db.AddInsert("RirekiSochiTekiyo", DataSonotaShinsaData.SyuugyouRirekiTekiyo)

            ' Only the SQL text is returned. This method does not run it, so the caller must pass
            ' the text on to be executed. Because the method is declared Shadows, a call through a
            ' ShinsaDataCls-typed reference reaches the base GetSqlInsert, not this one.
            GetSqlInsert = db.InsertFromValue
        Catch ex As Exception
        End Try
    End Function

End Class
