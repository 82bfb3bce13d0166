-- ShinsaFormUserdata.sdf: tables of the SQL Server Compact file, as SQLite SQL; the build makes data/ShinsaFormUserdata.sdf from it.
-- Text columns are COLLATE NOCASE: SQL Server Compact compares text without regard to case.
-- ---- section 1: per-review tables (key ShinsaCode), class ShinsaDataCls -> DbUser, or ShinsaDbLib ----

-- ShinsaTouroku
--   used by: DbTableShinsaTouroku (DbTableShinsaTouroku.vb:8)
--   also raw SQL: ShinsaTourokuLib.vb:67 (ShinsaDbLib, raw SELECT *)
--   審査登録: one row per review (ShinsaCode) - company identity, permit, fiscal date, tax handling. Also holds Kessanki/KessankiTo (read by GetData only).
--   ShinsaCode values are supplied by the caller (no identity column is relied on).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [ShinsaTouroku] (
    [ShinsaCode] INT,
    [ShinsaName] NVARCHAR COLLATE NOCASE,
    [KigyouCode] NVARCHAR COLLATE NOCASE,
    [KessanDate] DATETIME,
    [ZeiKubun] INT,
    [Syougou_kana] NVARCHAR COLLATE NOCASE,
    [Syougou] NVARCHAR COLLATE NOCASE,
    [DaihyouSei_kana] NVARCHAR COLLATE NOCASE,
    [DaihyouMei_kana] NVARCHAR COLLATE NOCASE,
    [DaihyouSei] NVARCHAR COLLATE NOCASE,
    [DaihyouMei] NVARCHAR COLLATE NOCASE,
    [TodofukenCode] NVARCHAR COLLATE NOCASE,
    [CityCode] NVARCHAR COLLATE NOCASE,
    [PostCode] NVARCHAR COLLATE NOCASE,
    [Address] NVARCHAR COLLATE NOCASE,
    [Tel] NVARCHAR COLLATE NOCASE,
    [HoujinKojin] INT,
    [DaijinChijiCode] INT,
    [IppanTokusyu] INT,
    [KousyuCode] INT,
    [KyokaBangou] NVARCHAR COLLATE NOCASE,
    [KyokaDate] DATETIME,
    [Choku2] INT,
    [Choku3] INT,
    [Keisankijun] INT,
    [KeiyakugoVE] INT,
    [KoushinDate] DATETIME,
    [Kessanki] INT,
    [KessankiTo] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_ShinsaTouroku_key] ON [ShinsaTouroku] ([ShinsaCode]);

-- FormPrintInfo
--   used by: DbTableFormPrintInfo (DbTableFormPrintInfo.vb:1)
--   also raw SQL: FormPrintInfoLib.vb:28,92,123 (ShinsaDbLib, raw SELECT/INSERT/UPDATE)
--   帳票印字情報: applicant / contact / accountant names printed on forms; GenkaFlag/GenkaGaku.
--   DbTableFormPrintInfo.GetDataList orders by DaijinChijiCode, which no other code puts in this table (left out here; see data.md).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [FormPrintInfo] (
    [ShinsaCode] INT,
    [Shinseisya] NVARCHAR COLLATE NOCASE,
    [RenrakuSyozoku] NVARCHAR COLLATE NOCASE,
    [RenrakuShimei] NVARCHAR COLLATE NOCASE,
    [RenrakuTel] NVARCHAR COLLATE NOCASE,
    [RenrakuFax] NVARCHAR COLLATE NOCASE,
    [Syoshi] NVARCHAR COLLATE NOCASE,
    [GenkaFlag] INT,
    [GenkaGaku] INT,
    [KoushinDate] DATETIME,
    [KeiriSyozoku] NVARCHAR COLLATE NOCASE,
    [KeiriShimei] NVARCHAR COLLATE NOCASE
);
CREATE INDEX IF NOT EXISTS [IX_FormPrintInfo_key] ON [FormPrintInfo] ([ShinsaCode]);

-- ShinseiSettei
--   used by: DbTableShinseiSettei (DbTableShinseiSettei.vb:3)
--   申請設定 (申請日, 前2/前3審査, 換算財務フラグ).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [ShinseiSettei] (
    [ShinsaCode] INT,
    [ShinseiDate] DATETIME,
    [Mae2Shinsa] NVARCHAR COLLATE NOCASE,
    [Mae3Shinsa] NVARCHAR COLLATE NOCASE,
    [KansanZaimuFlag] INT,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_ShinseiSettei_key] ON [ShinseiSettei] ([ShinsaCode]);

-- Tekisei
--   used by: DbTableTekisei (DbTableTekiseiTyukihyo.vb:5)
--   適正審査 header (customer, period, firm, person). Read only.
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [Tekisei] (
    [ShinsaCode] INT,
    [Kokyaku] NVARCHAR COLLATE NOCASE,
    [KaishiDate] DATETIME,
    [SyuuryouDate] DATETIME,
    [Ki] INT,
    [Syougou] NVARCHAR COLLATE NOCASE,
    [Syozoku] NVARCHAR COLLATE NOCASE,
    [Shimei] NVARCHAR COLLATE NOCASE,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_Tekisei_key] ON [Tekisei] ([ShinsaCode]);

-- KeieiKiboJoukyou
--   used by: DbTableKeieiKiboJoukyou (DbTableKeieiKiboJoukyou.vb:5)
--   also raw SQL: KeieiJikouLib.vb:77 (ShinsaDbLib, raw SELECT *)
--   経営規模等評価 application header (申請日, 許可, periods, 自己資本, 利益, 償却, flags). Also read by KeieiJikouLib with raw SQL.
--   Text lengths come from the type notes in DbTableKeieiKiboJoukyou.vb:20-150 (KeieiJikouLib.vb comments disagree for KyokaBangou 15, Address 100, Bikou 255, KyokaKensetu* 50); SQLite ignores lengths.
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [KeieiKiboJoukyou] (
    [ShinsaCode] INT,
    [ShinseiDate] DATETIME,
    [DaijinChijiCode] INT,
    [IppanTokusyu] INT,
    [KousyuCode] INT,
    [KyokaBangou] NVARCHAR(5) COLLATE NOCASE,
    [KyokaDate] DATETIME,
    [ZenDaijinChijiCode] INT,
    [ZenIppanTokusyu] INT,
    [ZenKousyuCode] INT,
    [ZenKyokaBangou] NVARCHAR(5) COLLATE NOCASE,
    [ZenKyokaDate] DATETIME,
    [ShinseiKijunDate] DATETIME,
    [ShinseiKubun] INT,
    [KaishiDate] DATETIME,
    [SyuuryouDate] DATETIME,
    [SyoriKubun1] INT,
    [SyoriKubun2] INT,
    [ZenKaishiDate] DATETIME,
    [ZenSyuuryouDate] DATETIME,
    [ZenSyoriKubun1] INT,
    [ZenSyoriKubun2] INT,
    [ZenShinsaCode] INT,
    [ZenzenKaishiDate] DATETIME,
    [ZenzenSyuuryouDate] DATETIME,
    [ZenzenSyoriKubun1] INT,
    [ZenzenSyoriKubun2] INT,
    [ZenzenShinsaCode] INT,
    [KansanZaimuFlag] INT,
    [KijunKessan] INT,
    [ZenKijunKessan] INT,
    [ShihonSyusshi] BIGINT,
    [HoujinKojin] INT,
    [ZenShinseiUmu] INT,
    [TandokuRenketu] INT,
    [Syougou_kana] NVARCHAR(50) COLLATE NOCASE,
    [Syougou] NVARCHAR(50) COLLATE NOCASE,
    [DaihyouSei_kana] NVARCHAR(50) COLLATE NOCASE,
    [DaihyouMei_kana] NVARCHAR(50) COLLATE NOCASE,
    [DaihyouSei] NVARCHAR(50) COLLATE NOCASE,
    [DaihyouMei] NVARCHAR(50) COLLATE NOCASE,
    [CityCode] NVARCHAR(5) COLLATE NOCASE,
    [Address] NVARCHAR(50) COLLATE NOCASE,
    [PostCode] NVARCHAR(8) COLLATE NOCASE,
    [Tel] NVARCHAR(15) COLLATE NOCASE,
    [KyokaKensetuIppan] NVARCHAR(70) COLLATE NOCASE,
    [KyokaKensetuTokutei] NVARCHAR(70) COLLATE NOCASE,
    [TaisyouKensetu] NVARCHAR(70) COLLATE NOCASE,
    [JikoShihon] BIGINT,
    [ShinsaTaisyou] INT,
    [KijunJikoShihon] BIGINT,
    [ZenKijunJikoShihon] BIGINT,
    [Rieki] BIGINT,
    [KijunRieki] BIGINT,
    [ZenKijunRieki] BIGINT,
    [KijunGenkasyoukyaku] BIGINT,
    [ZenKijunGenkasyoukyaku] BIGINT,
    [GijutuSyokuin] INT,
    [BunsekiKikan] INT,
    [Bikou] NVARCHAR(50) COLLATE NOCASE,
    [KoushinDate] DATETIME,
    [YFlag] INT,
    [PFlag] INT,
    [HoujinBangou] NVARCHAR(13) COLLATE NOCASE
);
CREATE INDEX IF NOT EXISTS [IX_KeieiKiboJoukyou_key] ON [KeieiKiboJoukyou] ([ShinsaCode]);

-- KeieiKiboJoukyou_Lite
--   used by: DbTableKeieiKiboJoukyouLite (DbTableKeieiKiboJoukyouLite.vb:5)
--   経営状況 account table: one row per 勘定科目 (Kanjokamoku) with three periods. Matches the KANJOKAMOKU/ATAITOUKI/ATAICHOKU2/ATAICHOKU3 columns that 001 KeisanHoujin caches.
--   logical key: (ShinsaCode, Kanjokamoku)
CREATE TABLE IF NOT EXISTS [KeieiKiboJoukyou_Lite] (
    [ShinsaCode] INT,
    [Kanjokamoku] INT,
    [Houjinkojin] INT,
    [AtaiChoku3] BIGINT,
    [AtaiChoku2] BIGINT,
    [AtaiTouki] BIGINT,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_KeieiKiboJoukyou_Lite_key] ON [KeieiKiboJoukyou_Lite] ([ShinsaCode], [Kanjokamoku]);

-- KeieiKiboIchiran
--   used by: DbTableKeieiKiboIchiran (DbTableKeieiKiboIchiran.vb:5)
--   経営規模総括表 list entries (KeieikiboCode, name).
--   logical key: (ShinsaCode, KeieikiboCode)
CREATE TABLE IF NOT EXISTS [KeieiKiboIchiran] (
    [KeieikiboCode] INT,
    [ShinsaCode] INT,
    [KeieikiboName] NVARCHAR COLLATE NOCASE,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_KeieiKiboIchiran_key] ON [KeieiKiboIchiran] ([ShinsaCode], [KeieikiboCode]);

-- KanseiKoujidaka
--   used by: DbTableKanseiKoujidaka (DbTableKanseiKoujidaka.vb:5)
--   also raw SQL: DbTableKanseiKoujidaka.GetDataWithKoshuMaster (JOIN with KoshuMaster)
--   完成工事高 per work type; MotoukeFlag 0 = all, 1 = 元請. KousyuCode = 3-digit trade code as number (10..290, 990?) joined to KoshuMaster.GyoshuCode.
--   logical key: (ShinsaCode, MotoukeFlag, KousyuCode)
CREATE TABLE IF NOT EXISTS [KanseiKoujidaka] (
    [ShinsaCode] INT,
    [MotoukeFlag] INT,
    [KousyuCode] INT,
    [ShinseiFlg] INT,
    [Tyokuzen4] BIGINT,
    [Tyokuzen3] BIGINT,
    [KijunMae] BIGINT,
    [Kijun] BIGINT,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_KanseiKoujidaka_key] ON [KanseiKoujidaka] ([ShinsaCode], [MotoukeFlag], [KousyuCode]);

-- KanseiKoujiGenka
--   used by: DbTableKanseiKoujiGenka (DbTableKanseiKoujiGenka.vb:5)
--   完成工事原価報告書.
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [KanseiKoujiGenka] (
    [ShinsaCode] INT,
    [Zairyouhi] INT,
    [Roumuhi] INT,
    [RoumuGaityuuhi] INT,
    [Gaityuuhi] INT,
    [Keihi] INT,
    [Jinkenhi] INT,
    [KoushinDate] DATETIME,
    [KanseiKoujiGenka] INT -- column named like the table; read/written via .Item(TableName) / AddInsert(TableName, ...)
);
CREATE INDEX IF NOT EXISTS [IX_KanseiKoujiGenka_key] ON [KanseiKoujiGenka] ([ShinsaCode]);

-- KanseiKoujiGenkaUtiwake
--   used by: DbTableHkdKanseiKoujiGenkaUtiwake (DbTableHkdKanseiKoujiGenkaUtiwake.vb:1)
--   完成工事原価 経費内訳 (Hkd = Hokkaido variant class).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [KanseiKoujiGenkaUtiwake] (
    [ShinsaCode] INT,
    [DouryokuYousuiKounetuhi] INT,
    [KikaiTouKeihi] INT,
    [GenkaSyoukyakuhi] INT,
    [Sekkeihi] INT,
    [RoumuKanrihi] INT,
    [Sozeikouka] INT,
    [TidaiYatin] INT,
    [Hokenryou] INT,
    [JuugyouinKyuuryouTeate] INT,
    [Taisyokukin] INT,
    [HouteiHukurihi] INT,
    [HukuriKouseihi] INT,
    [JimuYouhinhi] INT,
    [TushinKoutuhi] INT,
    [Kousaihi] INT,
    [Hosyouhi] INT,
    [Kamoku1] NVARCHAR COLLATE NOCASE,
    [Kamoku2] NVARCHAR COLLATE NOCASE,
    [Kamoku3] NVARCHAR COLLATE NOCASE,
    [Kamoku4] NVARCHAR COLLATE NOCASE,
    [Kamoku5] NVARCHAR COLLATE NOCASE,
    [Gaku1] INT,
    [Gaku2] INT,
    [Gaku3] INT,
    [Gaku4] INT,
    [Gaku5] INT,
    [Zappi] INT,
    [KeihiGoukei] INT,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_KanseiKoujiGenkaUtiwake_key] ON [KanseiKoujiGenkaUtiwake] ([ShinsaCode]);

-- KengyouUriageGenka
--   used by: DbTableKengyouUriageGenka (DbTableKengyouUriageGenka.vb:5)
--   兼業売上原価報告書.
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [KengyouUriageGenka] (
    [ShinsaCode] INT,
    [KisyuTanaorosi] INT,
    [ToukiShiire] INT,
    [ToukiSeizouGenka1] INT,
    [Goukei] INT,
    [KimatuTanaorosi] INT,
    [Zairyouhi] INT,
    [Roumuhi] INT,
    [Keihi] INT,
    [GaityuuKakouhi] INT,
    [ToukiSouHiyou] INT,
    [KisyuShikakari] INT,
    [Kei] INT,
    [KimatuShikakari] INT,
    [ToukiSeizouGenka2] INT,
    [KoushinDate] DATETIME,
    [KengyouUriageGenka] INT -- column named like the table; read/written via .Item(TableName) / AddInsert(TableName, ...)
);
CREATE INDEX IF NOT EXISTS [IX_KengyouUriageGenka_key] ON [KengyouUriageGenka] ([ShinsaCode]);

-- SonekiKeisanSyo
--   used by: DbTableSonekiKeisanSyo (DbTableSonekiKeisanSyo.vb:3)
--   法人 損益計算書.
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [SonekiKeisanSyo] (
    [ShinsaCode] INT,
    [KanseiKouji] INT,
    [KengyouUriage] INT,
    [Uriagedaka] INT,
    [KanseiKoujiGenka] INT,
    [KengyouUriageGenka] INT,
    [UriageGenka] INT,
    [KanseiSouRiekiSon] INT,
    [KengyouSouRiekiSon] INT,
    [UriageSouRiekiSon] INT,
    [YakuinHousyuu] INT,
    [Kyuuryou] INT,
    [Taisyokukin] INT,
    [HouteiHukuri] INT,
    [HukuriKousei] INT,
    [Syuuzeniji] INT,
    [Jimuyouhin] INT,
    [TuushinKoutuu] INT,
    [Kounetuhi] INT,
    [TyousaKenkyuu] INT,
    [KoukokuSenden] INT,
    [HikiateKuriire] INT,
    [KashidaoreSonshitu] INT,
    [Kousaihi] INT,
    [Kihukin] INT,
    [TidaiYatin] INT,
    [GenkaSyoukyaku] INT,
    [KaihatuhiSyoukyaku] INT,
    [Sozeikouka] INT,
    [Hokenryou] INT,
    [HanbaiKanri_Kamoku1] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Gaku1] INT,
    [HanbaiKanri_Kamoku2] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Gaku2] INT,
    [HanbaiKanri_Kamoku3] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Gaku3] INT,
    [HanbaiKanri_Kamoku4] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Gaku4] INT,
    [HanbaiKanri_Kamoku5] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Gaku5] INT,
    [HanbaiKanri_Kamoku6] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Gaku6] INT,
    [HanbaiKanri_Kamoku7] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Gaku7] INT,
    [Zappi] INT,
    [HanbaiKanri] INT,
    [EigyouRiekiSon] INT,
    [UketoriRisokuHaitou] INT,
    [Syuueki_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Syuueki_Gaku1] INT,
    [Syuueki_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Syuueki_Gaku2] INT,
    [Syuueki_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Syuueki_Gaku3] INT,
    [Syuueki_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Syuueki_Gaku4] INT,
    [Syuueki_Sonota] INT,
    [EigyougaiSyuueki] INT,
    [ShiharaiRisoku] INT,
    [HikiateKuriire2] INT,
    [KashidaoreSonshitu2] INT,
    [Hiyou_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Hiyou_Gaku1] INT,
    [Hiyou_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Hiyou_Gaku2] INT,
    [Hiyou_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Hiyou_Gaku3] INT,
    [Hiyou_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Hiyou_Gaku4] INT,
    [Hiyou_Sonota] INT,
    [EigyougaiHiyou] INT,
    [KeijouRiekiSon] INT,
    [ZenkiSyuuseiEki] INT,
    [Rieki_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Rieki_Gaku1] INT,
    [Rieki_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Rieki_Gaku2] INT,
    [Rieki_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Rieki_Gaku3] INT,
    [Rieki_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Rieki_Gaku4] INT,
    [Rieki_Sonota] INT,
    [TokubetuRieki] INT,
    [ZenkiSyuuseiSon] INT,
    [Sonshitu_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Sonshitu_Gaku1] INT,
    [Sonshitu_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Sonshitu_Gaku2] INT,
    [Sonshitu_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Sonshitu_Gaku3] INT,
    [Sonshitu_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Sonshitu_Gaku4] INT,
    [Sonshitu_Sonota] INT,
    [TokubetuSonshitu] INT,
    [ZeimaeJunRiekiSon] INT,
    [Houjinzei] INT,
    [Tyouseigaku] INT,
    [HoujinzeiKei] INT,
    [ToukiJunRiekiSon] INT,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_SonekiKeisanSyo_key] ON [SonekiKeisanSyo] ([ShinsaCode]);

-- TaisyakuShisan
--   used by: DbTableTaisyakuShisan (DbTableTaisyakuShisan.vb:8)
--   法人 貸借対照表 (資産).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [TaisyakuShisan] (
    [ShinsaCode] INT,
    [GenkinYokin] INT,
    [UketoriTegata] INT,
    [Misyuukin] INT,
    [Yuukasyouken] INT,
    [Shisyutukin] INT,
    [Zairyou] INT,
    [Kasituke] INT,
    [Maebarai] INT,
    [Kurinobe] INT,
    [Ryuudou_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku1] INT,
    [Ryuudou_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku2] INT,
    [Ryuudou_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku3] INT,
    [Ryuudou_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku4] INT,
    [Ryuudou_Kamoku5] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku5] INT,
    [Ryuudou_Kamoku6] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku6] INT,
    [Ryuudou_Kamoku7] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku7] INT,
    [Ryuudou_Kamoku8] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku8] INT,
    [Ryuudou_Kamoku9] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku9] INT,
    [Ryuudou_Kamoku10] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku10] INT,
    [UrikakeKin] INT,
    [Ryuudou_Kamoku11] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku11] INT,
    [Ryuudou_Kamoku12] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku12] INT,
    [Ryuudou_Kamoku13] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku13] INT,
    [Ryuudou_Kamoku14] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku14] INT,
    [Ryuudou_Sonota] INT,
    [Ryuudou_Kashidaore] INT,
    [RyuudouShisan] INT,
    [Tatemono] INT,
    [TatemonoSyoukyaku] INT,
    [TatemonoKei] INT,
    [Kikai] INT,
    [KikaiSyoukyaku] INT,
    [KikaiKei] INT,
    [Kougu] INT,
    [KouguSyoukyaku] INT,
    [KouguKei] INT,
    [Toti] INT,
    [KensetuKari] INT,
    [SonotaYuukei] INT,
    [SonotaSyoukyaku] INT,
    [SonotaYuukeiKei] INT,
    [YuukeiKoteiShisan] INT,
    [Tokkyo] INT,
    [Syakuti] INT,
    [Noren] INT,
    [Mukei_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Mukei_Gaku1] INT,
    [Mukei_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Mukei_Gaku2] INT,
    [Mukei_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Mukei_Gaku3] INT,
    [Mukei_Sonota] INT,
    [MukeiKoteiShisan] INT,
    [ToushiYuukasyouken] INT,
    [KankeiKaisya] INT,
    [Kashitukekin] INT,
    [Saiken] INT,
    [TyoukiMaebarai] INT,
    [Sonota_Kurinobe] INT,
    [Sonota_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Sonota_Gaku1] INT,
    [Sonota_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Sonota_Gaku2] INT,
    [Sonota_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Sonota_Gaku3] INT,
    [Sonota_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Sonota_Gaku4] INT,
    [Sonota_Kamoku5] NVARCHAR COLLATE NOCASE,
    [Sonota_Gaku5] INT,
    [Sonota_Kamoku6] NVARCHAR COLLATE NOCASE,
    [Sonota_Gaku6] INT,
    [Sonota_Kamoku7] NVARCHAR COLLATE NOCASE,
    [Sonota_Gaku7] INT,
    [Sonota_Sonota] INT,
    [Sonota_Kashidaore] INT,
    [SonotaShisan] INT,
    [KoteiShisan] INT,
    [Sourituhi] INT,
    [Kaigyouhi] INT,
    [KabushikiKouhu] INT,
    [SyasaiHakkou] INT,
    [Kaihatuhi] INT,
    [KurinobeShisan] INT,
    [Shisan] INT,
    [KoushinDate] DATETIME,
    [GenkaShokyakuRuikeigaku] INT,
    [LeaseShisanKei] INT,
    [Kokei_LeaseShisan] INT,
    [Mukei_LeaseShisan] INT
);
CREATE INDEX IF NOT EXISTS [IX_TaisyakuShisan_key] ON [TaisyakuShisan] ([ShinsaCode]);

-- TaisyakuHusaiJunshisan
--   used by: DbTableTaisyakuHusaiJunshisan (DbTableTaisyakuHusaiJunshisan.vb:6)
--   法人 貸借対照表 (負債・純資産).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [TaisyakuHusaiJunshisan] (
    [ShinsaCode] INT,
    [ShiharaiTegata] INT,
    [KoujiMibarai] INT,
    [Kariire] INT,
    [Mibaraikin] INT,
    [MibaraiHiyou] INT,
    [MibaraiHoujinzei] INT,
    [KurinobeHusai] INT,
    [MiseiUkeire] INT,
    [Azukari] INT,
    [MaeukeSyuueki] INT,
    [HikiatekinMei] NVARCHAR COLLATE NOCASE,
    [Hikiatekin] INT,
    [Ryuudou_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku1] INT,
    [Ryuudou_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku2] INT,
    [Ryuudou_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku3] INT,
    [Ryuudou_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku4] INT,
    [Ryuudou_Kamoku5] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku5] INT,
    [Ryuudou_Kamoku6] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku6] INT,
    [Ryuudou_Kamoku7] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku7] INT,
    [Ryuudou_Kamoku8] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku8] INT,
    [Ryuudou_Kamoku9] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku9] INT,
    [Ryuudou_Kamoku10] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku10] INT,
    [Ryuudou_Sonota] INT,
    [RyuudouHusai] INT,
    [Syasai] INT,
    [TyoukiKariire] INT,
    [Kotei_KurinobeHusai] INT,
    [Kotei_HikiatekinMei] NVARCHAR COLLATE NOCASE,
    [Kotei_Hikiatekin] INT,
    [HunoNoren] INT,
    [Kotei_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku1] INT,
    [Kotei_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku2] INT,
    [Kotei_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku3] INT,
    [Kotei_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku4] INT,
    [Kotei_Kamoku5] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku5] INT,
    [Kotei_Sonota] INT,
    [KoteiHusai] INT,
    [Husai] INT,
    [Shihonkin] INT,
    [ShinkabuSyouko] INT,
    [ShihonJunbi] INT,
    [SonotaJouyo] INT,
    [ShihonJouyo] INT,
    [RiekiJunbi] INT,
    [JunbikinMei] NVARCHAR COLLATE NOCASE,
    [Junbikin] INT,
    [TumitatekinMei] NVARCHAR COLLATE NOCASE,
    [Tumitatekin] INT,
    [KurikoshiJouyo] INT,
    [RiekiJouyo] INT,
    [JikoKabushiki] INT,
    [JikoKabuSyouko] INT,
    [KabunushiShihon] INT,
    [SonotaSagaku] INT,
    [Hedge] INT,
    [TotiSagaku] INT,
    [HyoukaKansanSagaku] INT,
    [ShinkabuYoyaku] INT,
    [JunShisan] INT,
    [HusaiJunshisan] INT,
    [KoushinDate] DATETIME,
    [Kotei_LeaseSaimu] INT,
    [Ryudo_LeaseSaimu] INT,
    [KaikakeKin] INT,
    [MibaraiShouhizei] INT,
    [Ryuudou_Kamoku11] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku11] INT
);
CREATE INDEX IF NOT EXISTS [IX_TaisyakuHusaiJunshisan_key] ON [TaisyakuHusaiJunshisan] ([ShinsaCode]);

-- KojinSonekiKeisanSyo
--   used by: DbTableKojinSonekiKeisanSyo (DbTableKojinSonekiKeisanSyo.vb:4)
--   個人 損益計算書.
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [KojinSonekiKeisanSyo] (
    [ShinsaCode] INT,
    [KanseiKouji] INT,
    [KengyouUriage] INT,
    [Uriagedaka] INT,
    [Zairyouhi] INT,
    [Roumuhi] INT,
    [RoumuGaityuuhi] INT,
    [Gaityuuhi] INT,
    [Keihi] INT,
    [KanseiKoujiGenka] INT,
    [KengyouUriageGenka] INT,
    [UriageGenka] INT,
    [KanseiSouRiekiSon] INT,
    [KengyouSouRiekiSon] INT,
    [UriageSouRiekiSon] INT,
    [Kyuuryou] INT,
    [Taisyokukin] INT,
    [HouteiHukuri] INT,
    [HukuriKousei] INT,
    [Syuuzeniji] INT,
    [Jimuyouhin] INT,
    [TuushinKoutuu] INT,
    [Kounetuhi] INT,
    [KoukokuSenden] INT,
    [Kousaihi] INT,
    [Kihukin] INT,
    [TidaiYatin] INT,
    [GenkaSyoukyaku] INT,
    [Sozeikouka] INT,
    [Hokenryou] INT,
    [HanbaiKanri_Kamoku1] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Kamoku2] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Kamoku3] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Kamoku4] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Kamoku5] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Gaku1] INT,
    [HanbaiKanri_Gaku2] INT,
    [HanbaiKanri_Gaku3] INT,
    [HanbaiKanri_Gaku4] INT,
    [HanbaiKanri_Gaku5] INT,
    [HanbaiKanri_Kamoku6] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Gaku6] INT,
    [HanbaiKanri_Kamoku7] NVARCHAR COLLATE NOCASE,
    [HanbaiKanri_Gaku7] INT,
    [Zappi] INT,
    [HanbaiKanri] INT,
    [EigyouRiekiSon] INT,
    [UketoriRisokuHaitou] INT,
    [Syuueki_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Syuueki_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Syuueki_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Syuueki_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Syuueki_Gaku1] INT,
    [Syuueki_Gaku2] INT,
    [Syuueki_Gaku3] INT,
    [Syuueki_Gaku4] INT,
    [Syuueki_Sonota] INT,
    [EigyougaiSyuueki] INT,
    [ShiharaiRisoku] INT,
    [Hiyou_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Hiyou_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Hiyou_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Hiyou_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Hiyou_Gaku1] INT,
    [Hiyou_Gaku2] INT,
    [Hiyou_Gaku3] INT,
    [Hiyou_Gaku4] INT,
    [Hiyou_Sonota] INT,
    [EigyougaiHiyou] INT,
    [JigyounushiRiekiSon] INT,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_KojinSonekiKeisanSyo_key] ON [KojinSonekiKeisanSyo] ([ShinsaCode]);

-- KojinTaisyakuShisan
--   used by: DbTableKojinTaisyakuShisan (DbTable.vb:4)
--   個人 貸借対照表 (資産).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [KojinTaisyakuShisan] (
    [ShinsaCode] INT,
    [GenkinYokin] INT,
    [UketoriTegata] INT,
    [Misyuukin] INT,
    [Yuukasyouken] INT,
    [Shisyutukin] INT,
    [Zairyou] INT,
    [Ryuudou_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku1] INT,
    [Ryuudou_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku2] INT,
    [Ryuudou_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku3] INT,
    [Ryuudou_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku4] INT,
    [Ryuudou_Kamoku5] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku5] INT,
    [Ryuudou_Kamoku6] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku6] INT,
    [Ryuudou_Kamoku7] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku7] INT,
    [Ryuudou_Kamoku8] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku8] INT,
    [Ryuudou_Kamoku9] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku9] INT,
    [Ryuudou_Kamoku10] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku10] INT,
    [UrikakeKin] INT,
    [Ryuudou_Kamoku11] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku11] INT,
    [Ryuudou_Kamoku12] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku12] INT,
    [Ryuudou_Kamoku13] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku13] INT,
    [Ryuudou_Kamoku14] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku14] INT,
    [Ryuudou_Sonota] INT,
    [Ryuudou_Kashidaore] INT,
    [RyuudouShisan] INT,
    [Tatemono] INT,
    [Kikai] INT,
    [Kougu] INT,
    [Toti] INT,
    [KensetuKari] INT,
    [Saiken] INT,
    [Kotei_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku1] INT,
    [Kotei_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku2] INT,
    [Kotei_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku3] INT,
    [Kotei_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku4] INT,
    [Kotei_Kamoku5] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku5] INT,
    [Kotei_Sonota] INT,
    [KoteiShisan] INT,
    [Shisan] INT,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_KojinTaisyakuShisan_key] ON [KojinTaisyakuShisan] ([ShinsaCode]);

-- KojinTaisyakuHusaiJunshisan
--   used by: DbTableKojinTaisyakuHusaiJunshisan (DbTableKojinTaisyakuHusaiJunshisan.vb:5)
--   個人 貸借対照表 (負債・純資産).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [KojinTaisyakuHusaiJunshisan] (
    [ShinsaCode] INT,
    [ShiharaiTegata] INT,
    [KoujiMibarai] INT,
    [Kariire] INT,
    [Mibaraikin] INT,
    [MiseiUkeire] INT,
    [Azukari] INT,
    [HikiatekinMei] NVARCHAR COLLATE NOCASE,
    [Hikiatekin] INT,
    [Ryuudou_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku1] INT,
    [Ryuudou_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku2] INT,
    [Ryuudou_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku3] INT,
    [Ryuudou_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku4] INT,
    [Ryuudou_Kamoku5] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku5] INT,
    [Ryuudou_Kamoku6] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku6] INT,
    [Ryuudou_Kamoku7] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku7] INT,
    [Ryuudou_Kamoku8] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku8] INT,
    [Ryuudou_Kamoku9] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku9] INT,
    [Ryuudou_Kamoku10] NVARCHAR COLLATE NOCASE,
    [Ryuudou_Gaku10] INT,
    [Ryuudou_Sonota] INT,
    [RyuudouHusai] INT,
    [TyoukiKariire] INT,
    [Kotei_Kamoku1] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku1] INT,
    [Kotei_Kamoku2] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku2] INT,
    [Kotei_Kamoku3] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku3] INT,
    [Kotei_Kamoku4] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku4] INT,
    [Kotei_Kamoku5] NVARCHAR COLLATE NOCASE,
    [Kotei_Gaku5] INT,
    [Kotei_Sonota] INT,
    [KoteiHusai] INT,
    [Husai] INT,
    [KisyuShihon] INT,
    [KariKanjou] INT,
    [KashiKanjou] INT,
    [Rieki] INT,
    [JunShisan] INT,
    [HusaiJunshisan] INT,
    [KoushinDate] DATETIME,
    [KaikakeKin] INT,
    [MibaraiShouhizei] INT,
    [MibaraiHiyou] INT
);
CREATE INDEX IF NOT EXISTS [IX_KojinTaisyakuHusaiJunshisan_key] ON [KojinTaisyakuHusaiJunshisan] ([ShinsaCode]);

-- Kojiseko
--   used by: DbTableKojiseko (DbTable.vb:286)
--   工事施工の状況 (個人決算期) header: up to four fiscal periods.
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [Kojiseko] (
    [ShinsaCode] INT,
    [Choku4Hissu] INT,
    [Choku4Kessanki] INT,
    [Choku4FromYMD] DATETIME,
    [Choku4ToYMD] DATETIME,
    [Choku3Kessanki] INT,
    [Choku3FromYMD] DATETIME,
    [Choku3ToYMD] DATETIME,
    [Choku2Kessanki] INT,
    [Choku2FromYMD] DATETIME,
    [Choku2ToYMD] DATETIME,
    [ToukiKessanki] INT,
    [ToukiFromYMD] DATETIME,
    [ToukiToYMD] DATETIME,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_Kojiseko_key] ON [Kojiseko] ([ShinsaCode]);

-- KojisekoMeisai
--   used by: DbTableKojisekoMeisai (DbTableKojisekoMeisai.vb:5)
--   工事施工の状況 details per period (Kessanki) and work type.
--   logical key: (ShinsaCode, Kessanki, KousyuCode)
CREATE TABLE IF NOT EXISTS [KojisekoMeisai] (
    [ShinsaCode] INT,
    [Kessanki] INT,
    [KousyuCode] INT,
    [Koukyo] BIGINT,
    [Minkan] BIGINT,
    [Shitauke] BIGINT,
    [Gokei] BIGINT,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_KojisekoMeisai_key] ON [KojisekoMeisai] ([ShinsaCode], [Kessanki], [KousyuCode]);

-- KoujiKeireki
--   used by: DbTableKoujiKeireki (DbTableKoujiKeireki.vb:5)
--   工事経歴書 rows. KousyuCode <> '99' filter; ordered by KousyuCode, KeirekiNo (or KanseiMisei, UkeoiGaku DESC).
--   logical key: (ShinsaCode, KousyuCode, KeirekiNo)
CREATE TABLE IF NOT EXISTS [KoujiKeireki] (
    [ShinsaCode] INT,
    [KousyuCode] INT,
    [KanseiMisei] INT,
    [KeirekiNo] INT,
    [Tyuumonsya] NVARCHAR COLLATE NOCASE,
    [MotoShita] INT,
    [JVKubun] INT,
    [KoujiName] NVARCHAR COLLATE NOCASE,
    [KoujiGenba] NVARCHAR COLLATE NOCASE,
    [GijutusyaName] NVARCHAR COLLATE NOCASE,
    [Syunin] INT,
    [kanri] INT,
    [UkeoiGaku] BIGINT,
    [Utiwake] BIGINT,
    [TyakkouDate] DATETIME,
    [KanseiDate] DATETIME,
    [KeirekiNo_WK] INT,
    [IsInsatuTaisho] INT,
    [GijutusyaName2] NVARCHAR COLLATE NOCASE,
    [Syunin2] INT,
    [kanri2] INT,
    [KoushinDate] DATETIME,
    [KoujiShinkouKijun] INT,
    [KoujiUkeoiGaku] BIGINT
);
CREATE INDEX IF NOT EXISTS [IX_KoujiKeireki_key] ON [KoujiKeireki] ([ShinsaCode], [KousyuCode], [KeirekiNo]);

-- KoujiKeirekiGoukei
--   used by: DbTableKoujiKeirekiGoukei (DbTableKoujiKeirekiGoukei.vb:5)
--   工事経歴書 totals per work type (KousyuCode <> '990' and <> '99').
--   logical key: (ShinsaCode, KousyuCode)
CREATE TABLE IF NOT EXISTS [KoujiKeirekiGoukei] (
    [ShinsaCode] INT,
    [KousyuCode] INT,
    [GoukeiUkeoi] BIGINT,
    [GoukeiUtiwake] BIGINT,
    [GoukeiMotouke] BIGINT,
    [GoukeiMotoUtiwake] BIGINT
);
CREATE INDEX IF NOT EXISTS [IX_KoujiKeirekiGoukei_key] ON [KoujiKeirekiGoukei] ([ShinsaCode], [KousyuCode]);

-- KoujiKeirekiSonota
--   used by: DbTableKoujiKeirekiSonota (DbTableKoujiKeirekiSonota.vb:5)
--   工事経歴書 その他の工事 totals per work type.
--   logical key: (ShinsaCode, KousyuCode)
CREATE TABLE IF NOT EXISTS [KoujiKeirekiSonota] (
    [ShinsaCode] INT,
    [KousyuCode] INT,
    [Kensu] INT,
    [SonotaKensu] INT,
    [SonotaUkeoi] BIGINT,
    [SonotaUtiwake] BIGINT,
    [SonotaMotouke] BIGINT,
    [SonotaMotoUtiwake] BIGINT
);
CREATE INDEX IF NOT EXISTS [IX_KoujiKeirekiSonota_key] ON [KoujiKeirekiSonota] ([ShinsaCode], [KousyuCode]);

-- Gijutusya
--   used by: DbTableGijutusya (DbTableGijutusya.vb:10)
--   also raw SQL: GijutusyaLib.vb:72,229,288,348,407,465 (ShinsaDbLib, raw SELECT * / count(*))
--   技術職員名簿: one row per technician (NameCode) of a review. GijutusyaKbn "", "0", "1", "2" is compared both as text and as number.
--   DbTableGijutusya.GetSqlInsert writes only up to KouhuNo + KoushinDate (KeizokuKoyou..LevelupDate are not copied).
--   logical key: (ShinsaCode, NameCode)
CREATE TABLE IF NOT EXISTS [Gijutusya] (
    [ShinsaCode] INT,
    [NameCode] NVARCHAR COLLATE NOCASE,
    [GijutusyaName] NVARCHAR COLLATE NOCASE,
    [Birthday] DATETIME,
    [KousyuCode1] INT,
    [ShikakuCode1] NVARCHAR COLLATE NOCASE,
    [Kousyuu1] INT,
    [KousyuCode2] INT,
    [ShikakuCode2] NVARCHAR COLLATE NOCASE,
    [Kousyuu2] INT,
    [KouhuNo] NVARCHAR COLLATE NOCASE,
    [KoushinDate] DATETIME,
    [KeizokuKoyou] INT,
    [ZenShinseikijunbi] INT,
    [GijutusyaKbn] NVARCHAR COLLATE NOCASE,
    [CPDPoints] INT,
    [GinouLevel] INT,
    [LevelupDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_Gijutusya_key] ON [Gijutusya] ([ShinsaCode], [NameCode]);

-- Gijutusya_Lite
--   used by: DbTableGijutusyaLite (DbTableGijutusyaLite.vb:10)
--   技術職員数 per work type (一級/講習受講/監理補佐/基幹/二級/その他).
--   logical key: (ShinsaCode, KousyuCode)
CREATE TABLE IF NOT EXISTS [Gijutusya_Lite] (
    [ShinsaCode] INT,
    [KousyuCode] INT,
    [Ikkyu] INT,
    [KoushuUke] INT,
    [KanriHosa] INT,
    [Kikan] INT,
    [Nikyu] INT,
    [Sonota] INT,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_Gijutusya_Lite_key] ON [Gijutusya_Lite] ([ShinsaCode], [KousyuCode]);

-- Henkotodoke
--   used by: DbTableHenkotodoke (DbTableHenkoTodoke.vb:10)
--   also raw SQL: HenkouLib.vb:50
--   変更・異動届: per prefecture (TodofukenCode) and document (ShoruiCode).
--   logical key: (ShinsaCode, TodofukenCode, ShoruiCode)
CREATE TABLE IF NOT EXISTS [Henkotodoke] (
    [ShinsaCode] INT,
    [TodofukenCode] NVARCHAR COLLATE NOCASE,
    [ShoruiCode] INT,
    [ShiyoFlag] INT,
    [KoushinDate] DATETIME,
    [Ki] INT
);
CREATE INDEX IF NOT EXISTS [IX_Henkotodoke_key] ON [Henkotodoke] ([ShinsaCode], [TodofukenCode], [ShoruiCode]);

-- Ininjou
--   used by: DbTableIninjou (DbTableIninjou.vb:10)
--   委任状 (power of attorney). No GetSqlInsert: DbTableCopyCls copies nothing for it.
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [Ininjou] (
    [ShinsaCode] INT,
    [Jimusyo] NVARCHAR COLLATE NOCASE,
    [Jyusyo] NVARCHAR COLLATE NOCASE,
    [Shimei] NVARCHAR COLLATE NOCASE,
    [TourokuNo] NVARCHAR COLLATE NOCASE,
    [Tel] NVARCHAR COLLATE NOCASE,
    [Fax] NVARCHAR COLLATE NOCASE,
    [KoushinDate] DATETIME,
    [OutSelect1] INT,
    [OutSelect2] INT
);
CREATE INDEX IF NOT EXISTS [IX_Ininjou_key] ON [Ininjou] ([ShinsaCode]);

-- ShihonHendou
--   used by: DbTableShihonHendou (DbTableShihonHendou.vb:7)
--   also raw SQL: HendouLib.vb:138
--   株主資本等変動計算書 rows by [Type] (bracketed name in SQL).
--   logical key: (ShinsaCode, Type)
CREATE TABLE IF NOT EXISTS [ShihonHendou] (
    [ShinsaCode] INT,
    [Type] INT,
    [Shihonkin] BIGINT,
    [ShinkabuSyouko] BIGINT,
    [ShihonJunbikin] BIGINT,
    [SonotaJouyokin] BIGINT,
    [JouyokinGoukei] BIGINT,
    [RiekiJunbikin] BIGINT,
    [Junbikin] BIGINT,
    [Tumitatekin] BIGINT,
    [KurikoshiRiekiJouyo] BIGINT,
    [RiekiJouyoGouokei] BIGINT,
    [JikoKabushiki] BIGINT,
    [JikoKabuSyouko] BIGINT,
    [KabunushiGoukei] BIGINT,
    [YuukasyoukenSagaku] BIGINT,
    [Hedge] BIGINT,
    [TotiSagaku] BIGINT,
    [HyoukaKansanSagaku] BIGINT,
    [ShinkabuYoyaku] BIGINT,
    [JunShisanGoukei] BIGINT,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_ShihonHendou_key] ON [ShihonHendou] ([ShinsaCode], [Type]);

-- ShihonHendouKanjou
--   used by: DbTableShihonHendouKanjou (DbTableShihonHendouKanjou.vb:4)
--   also raw SQL: HendouLib.vb:79
--   株主資本等変動計算書 account labels (準備金/積立金 names).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [ShihonHendouKanjou] (
    [ShinsaCode] INT,
    [JunbikinName] NVARCHAR COLLATE NOCASE,
    [TumitatekinName] NVARCHAR COLLATE NOCASE,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_ShihonHendouKanjou_key] ON [ShihonHendouKanjou] ([ShinsaCode]);

-- ShihonHendouTate
--   used by: DbTableShihonHendouTate (DbTableShihonHendouTate.vb:7)
--   also raw SQL: HendouLib.vb:305
--   株主資本等変動計算書 row captions by Type (Type In (10,11) used).
--   logical key: (ShinsaCode, Type)
CREATE TABLE IF NOT EXISTS [ShihonHendouTate] (
    [ShinsaCode] INT,
    [Type] INT,
    [NewName] NVARCHAR COLLATE NOCASE,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_ShihonHendouTate_key] ON [ShihonHendouTate] ([ShinsaCode], [Type]);

-- SonotaShinsa
--   used by: DbTableSonotaShinsa (DbTableSonotaShinsa.vb:4)
--   その他の審査項目 (社会性等). Several struct fields differ from the column names (GijutsuSu -> GijutusyaSu etc.).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [SonotaShinsa] (
    [ShinsaCode] INT,
    [KoyouHoken] INT,
    [KenpoNenkin] INT,
    [KenpoNenkin2] INT,
    [TaisyokuKyousai] INT,
    [ItijikinNenkin] INT,
    [RousaiHosyou] INT,
    [EigyouNensuu] INT,
    [HatuKyokaDate] DATETIME,
    [KyuugyouNen] INT,
    [KyuugyouTuki] INT,
    [Bikou] NVARCHAR COLLATE NOCASE,
    [Bousai] INT,
    [EigyouTeishi] INT,
    [ShijiSyobun] INT,
    [KansaJuri] INT,
    [KaikeishiSu] INT,
    [KeiriGoukakuSu] INT,
    [KenkyuuKaihatu] INT,
    [TaisyouGaku] BIGINT,
    [ZenTaisyouGaku] BIGINT,
    [KoushinDate] DATETIME,
    [WasSaisei] INT,
    [SaiseiStartDate] DATETIME,
    [SaiseiNinkaDate] DATETIME,
    [SaiseiEndDate] DATETIME,
    [KensetsukikiSu] INT,
    [HasISO9001] INT,
    [HasISO14001] INT,
    [StaffSu] INT,
    [YouthStaffSu] INT,
    [NewYouthStaffSu] INT,
    [CPDPoints] INT,
    [GijutusyaSu] INT,
    [LevelupSu] INT,
    [GinousyaSu] INT,
    [KojoTaisyoSu] INT,
    [JoseiNintei] INT,
    [JisedaiNintei] INT,
    [WakamonoNintei] INT,
    [RirekiSochi] INT,
    [EcoAction] INT,
    [RirekiSochiTekiyo] INT
);
CREATE INDEX IF NOT EXISTS [IX_SonotaShinsa_key] ON [SonotaShinsa] ([ShinsaCode]);

-- Tyukihyo1
--   used by: DbTableTyukihyo1 (DbTableTekiseiTyukihyo.vb:91)
--   注記表 1 (free text notes + 手形割引/譲渡 amounts).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [Tyukihyo1] (
    [ShinsaCode] INT,
    [Tyu1] NVARCHAR COLLATE NOCASE,
    [Tyu2_1] NVARCHAR COLLATE NOCASE,
    [Tyu2_2] NVARCHAR COLLATE NOCASE,
    [Tyu2_3] NVARCHAR COLLATE NOCASE,
    [Tyu2_4] NVARCHAR COLLATE NOCASE,
    [Tyu2_5] NVARCHAR COLLATE NOCASE,
    [Tyu2_6] NVARCHAR COLLATE NOCASE,
    [Tyu3_1_1] NVARCHAR COLLATE NOCASE,
    [Tyu3_1_2] NVARCHAR COLLATE NOCASE,
    [TegataWaribiki] BIGINT,
    [TegataJouto] BIGINT,
    [Tyu3_2] NVARCHAR COLLATE NOCASE,
    [Tyu3_3] NVARCHAR COLLATE NOCASE,
    [Tyu3_4] NVARCHAR COLLATE NOCASE,
    [Tyu3_5] NVARCHAR COLLATE NOCASE,
    [KoushinDate] DATETIME,
    [Tyu2_5_2] NVARCHAR COLLATE NOCASE,
    [Taishaku_Miseikouji] NVARCHAR COLLATE NOCASE,
    [Tyu20301] NVARCHAR COLLATE NOCASE,
    [Tyu20401] NVARCHAR COLLATE NOCASE,
    [Tyu20501] NVARCHAR COLLATE NOCASE,
    [Tyu20601] NVARCHAR COLLATE NOCASE
);
CREATE INDEX IF NOT EXISTS [IX_Tyukihyo1_key] ON [Tyukihyo1] ([ShinsaCode]);

-- Tyukihyo2
--   used by: DbTableTyukihyo2 (DbTableTekiseiTyukihyo.vb:298)
--   注記表 2 (free text notes).
--   logical key: (ShinsaCode)
CREATE TABLE IF NOT EXISTS [Tyukihyo2] (
    [ShinsaCode] INT,
    [Tyu4_1] NVARCHAR COLLATE NOCASE,
    [Tyu4_2] NVARCHAR COLLATE NOCASE,
    [Tyu4_3] NVARCHAR COLLATE NOCASE,
    [Tyu4_4] NVARCHAR COLLATE NOCASE,
    [Tyu4_5] NVARCHAR COLLATE NOCASE,
    [Tyu5_1] NVARCHAR COLLATE NOCASE,
    [Tyu5_2] NVARCHAR COLLATE NOCASE,
    [Tyu5_3] NVARCHAR COLLATE NOCASE,
    [Tyu5_4] NVARCHAR COLLATE NOCASE,
    [Tyu6] NVARCHAR COLLATE NOCASE,
    [Tyu7] NVARCHAR COLLATE NOCASE,
    [Kaikeikansanin] INT,
    [Tyu8_2] NVARCHAR COLLATE NOCASE,
    [Tyu8_3] NVARCHAR COLLATE NOCASE,
    [Tyu9_1] NVARCHAR COLLATE NOCASE,
    [Tyu9_2] NVARCHAR COLLATE NOCASE,
    [Tyu10] NVARCHAR COLLATE NOCASE,
    [Tyu11] NVARCHAR COLLATE NOCASE,
    [Tyu12] NVARCHAR COLLATE NOCASE,
    [KoushinDate] DATETIME,
    [Soneki_Kuriagegaku] NVARCHAR COLLATE NOCASE,
    [Kinyu_Jokyo] NVARCHAR COLLATE NOCASE,
    [Kinyu_Jika] NVARCHAR COLLATE NOCASE,
    [Taishaku_Jokyo] NVARCHAR COLLATE NOCASE,
    [Taishaku_Jika] NVARCHAR COLLATE NOCASE
);
CREATE INDEX IF NOT EXISTS [IX_Tyukihyo2_key] ON [Tyukihyo2] ([ShinsaCode]);

-- TyukiTorihiki
--   used by: DbTableTyukiTorihiki (DbTableTyukiTorihiki.vb:1)
--   注記表 関連当事者との取引 list; rows with empty Zokusei are skipped; ordered by [No].
--   logical key: (ShinsaCode, No)
CREATE TABLE IF NOT EXISTS [TyukiTorihiki] (
    [ShinsaCode] INT,
    [No] INT,
    [Zokusei] NVARCHAR COLLATE NOCASE,
    [Meisyou] NVARCHAR COLLATE NOCASE,
    [Giketuken] NVARCHAR COLLATE NOCASE,
    [KankeiNaiyou] NVARCHAR COLLATE NOCASE,
    [TorihikiNaiyou] NVARCHAR COLLATE NOCASE,
    [TorihikiKingaku] BIGINT,
    [Kamoku] NVARCHAR COLLATE NOCASE,
    [KimatuZandaka] BIGINT,
    [KoushinDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_TyukiTorihiki_key] ON [TyukiTorihiki] ([ShinsaCode], [No]);

-- Kigyou
--   used by: DbTableKigyou (DbTableKigyou.vb:6)
--   企業 (company) records keyed by KigyouCode (INT here, while ShinsaTouroku.KigyouCode is read as text).
--   logical key: (KigyouCode)
CREATE TABLE IF NOT EXISTS [Kigyou] (
    [KigyouCode] INT,
    [Syougou_kana] NVARCHAR COLLATE NOCASE,
    [Syougou] NVARCHAR COLLATE NOCASE,
    [DaihyouSei_kana] NVARCHAR COLLATE NOCASE,
    [DaihyouMei_kana] NVARCHAR COLLATE NOCASE,
    [DaihyouSei] NVARCHAR COLLATE NOCASE,
    [DaihyouMei] NVARCHAR COLLATE NOCASE,
    [TodofukenCode] NVARCHAR COLLATE NOCASE,
    [CityCode] NVARCHAR COLLATE NOCASE,
    [PostCode] NVARCHAR COLLATE NOCASE,
    [Address] NVARCHAR COLLATE NOCASE,
    [Tel] NVARCHAR COLLATE NOCASE,
    [HoujinKojin] INT,
    [DaijinChijiCode] INT,
    [IppanTokusyu] INT,
    [KousyuCode] INT,
    [KyokaBangou] NVARCHAR COLLATE NOCASE,
    [KyokaDate] DATETIME,
    [KoushinDate] DATETIME,
    [TourokuDate] DATETIME
);
CREATE INDEX IF NOT EXISTS [IX_Kigyou_key] ON [Kigyou] ([KigyouCode]);


-- ---- section 2: look-up (master-like) tables that the code reads from the USER file (DbUser / ShinsaDbLib) ----

-- BunsekikikanMaster
--   used by: DbTableBunsekiKikanMaster (DbTableBunsekiKikanMaster.vb:1)
--   also raw SQL: BunsekiKikanMasterLib.vb:45,99
--   MASTER 登録経営状況分析機関: code -> name, representative.
--   logical key: (BunsekikikanCode)
CREATE TABLE IF NOT EXISTS [BunsekikikanMaster] (
    [BunsekikikanCode] NVARCHAR COLLATE NOCASE,
    [BunsekikikanName] NVARCHAR COLLATE NOCASE,
    [DaihyoName] NVARCHAR COLLATE NOCASE
);
CREATE INDEX IF NOT EXISTS [IX_BunsekikikanMaster_key] ON [BunsekikikanMaster] ([BunsekikikanCode]);

-- ChihoseibikyokuMaster
--   used by: DbTableChihouSeibikyokuMaster (DbTableChihouSeibikyokuMaster.vb:1)
--   also raw SQL: ChihoseibikyokuMasterLib.vb:37
--   MASTER 地方整備局: 2-digit prefecture code (ChiikiCode) -> bureau (KyokuName, e.g. "...整備局長").
--   logical key: (ChiikiCode)
CREATE TABLE IF NOT EXISTS [ChihoseibikyokuMaster] (
    [ChiikiCode] NVARCHAR COLLATE NOCASE,
    [KyokuCode] INT,
    [KyokuName] NVARCHAR COLLATE NOCASE
);
CREATE INDEX IF NOT EXISTS [IX_ChihoseibikyokuMaster_key] ON [ChihoseibikyokuMaster] ([ChiikiCode]);


-- CodeKanri
--   used by: DbTableCodeKanri (DbTableCodeKanri.vb:4)
--   MASTER generic code list headers (CKID, CodeName).
--   logical key: (CKID)
CREATE TABLE IF NOT EXISTS [CodeKanri] (
    [CKID] INT,
    [CodeName] NVARCHAR COLLATE NOCASE
);
CREATE INDEX IF NOT EXISTS [IX_CodeKanri_key] ON [CodeKanri] ([CKID]);

-- CodeItem
--   used by: DbTableCodeItem (DbTableCodeItem.vb:4)
--   also raw SQL: CodeDataLib.vb:58,247 (ShinsaDbLib)
--   MASTER generic code list items (CKID = list id, ItemNo, ItemName). Not called by the report code in this tree.
--   logical key: (CKID, ItemNo)
CREATE TABLE IF NOT EXISTS [CodeItem] (
    [CKID] INT,
    [ItemNo] INT,
    [CIID] INT,
    [ItemName] NVARCHAR COLLATE NOCASE
);
CREATE INDEX IF NOT EXISTS [IX_CodeItem_key] ON [CodeItem] ([CKID], [ItemNo]);



-- ShikakuMaster
--   used by: DbTableShikakuMaster (DbTableShikakuMaster.vb:7)
--   MASTER 資格: ShikakuCode (3 chars, may contain letters like 11A), name, SortCode, KoshuKbn01..29,99 flags per trade.
--   logical key: (ShikakuCode)
CREATE TABLE IF NOT EXISTS [ShikakuMaster] (
    [SortCode] INT,
    [ShikakuCode] NVARCHAR COLLATE NOCASE,
    [ShikakuName] NVARCHAR COLLATE NOCASE,
    [KoshuKbn01] INT,
    [KoshuKbn02] INT,
    [KoshuKbn03] INT,
    [KoshuKbn04] INT,
    [KoshuKbn05] INT,
    [KoshuKbn06] INT,
    [KoshuKbn07] INT,
    [KoshuKbn08] INT,
    [KoshuKbn09] INT,
    [KoshuKbn10] INT,
    [KoshuKbn11] INT,
    [KoshuKbn12] INT,
    [KoshuKbn13] INT,
    [KoshuKbn14] INT,
    [KoshuKbn15] INT,
    [KoshuKbn16] INT,
    [KoshuKbn17] INT,
    [KoshuKbn18] INT,
    [KoshuKbn19] INT,
    [KoshuKbn20] INT,
    [KoshuKbn21] INT,
    [KoshuKbn22] INT,
    [KoshuKbn23] INT,
    [KoshuKbn24] INT,
    [KoshuKbn25] INT,
    [KoshuKbn26] INT,
    [KoshuKbn27] INT,
    [KoshuKbn28] INT,
    [KoshuKbn29] INT,
    [KoshuKbn99] INT
);
CREATE INDEX IF NOT EXISTS [IX_ShikakuMaster_key] ON [ShikakuMaster] ([ShikakuCode]);




-- ---- master tables and rows that stand in both files ----
.read Masters.sql

-- 地方整備局: the bureau of each prefecture (2-digit code) for minister permits. The forms expand "整備局長" to
-- "地方整備局長"; Hokkaido (01) is printed by the code as 北海道開発局, Okinawa has the 総合事務局.
INSERT INTO [ChihoseibikyokuMaster] ([ChiikiCode], [KyokuCode], [KyokuName])
SELECT printf('%02d', p.[key] + 1), p.[value], json_extract('["北海道開発局長","東北整備局長","関東整備局長","北陸整備局長","中部整備局長","近畿整備局長","中国整備局長","四国整備局長","九州整備局長","沖縄総合事務局長"]', '$[' || (p.[value] - 1) || ']')
FROM json_each('[1,2,2,2,2,2,2,3,3,3,3,3,3,3,4,4,4,6,3,3,5,5,5,5,6,6,6,6,6,6,7,7,7,7,7,8,8,8,8,9,9,9,9,9,9,9,10]') p;

-- 登録経営状況分析機関 (registration number as a 3-digit code). The representative's name is left for the user to fill.
INSERT INTO [BunsekikikanMaster] ([BunsekikikanCode], [BunsekikikanName]) VALUES
    ('001', '一般財団法人建設業情報管理センター'), ('002', '株式会社マネージメント・データ・リサーチ'),
    ('004', 'ワイズ公共データシステム株式会社'), ('005', '株式会社九州経営情報分析センター'),
    ('007', '株式会社北海道経営情報センター'), ('008', '株式会社ネットコア'), ('009', '株式会社経営状況分析センター'),
    ('010', '経営状況分析センター西日本株式会社'), ('011', '株式会社日本建設業経営分析センター'),
    ('021', '株式会社建設システム'), ('022', '株式会社建設業経営情報分析センター');

-- 資格: the public qualification codes of the review's engineer list (技術職員名簿 有資格区分コード), a working set.
INSERT INTO [ShikakuMaster] ([SortCode], [ShikakuCode], [ShikakuName])
SELECT [key] + 1, json_extract([value], '$[0]'), json_extract([value], '$[1]') FROM json_each('[
    ["001","法第7条第2号イ該当"],["002","法第7条第2号ロ該当"],["003","法第15条第2号ハ該当(イと同等以上)"],["004","法第15条第2号ハ該当(ロと同等以上)"],
    ["111","1級建設機械施工技士"],["11A","1級建設機械施工技士(附則第4条該当)"],["212","2級建設機械施工技士"],["21B","2級建設機械施工技士(附則第4条該当)"],
    ["113","1級土木施工管理技士"],["11C","1級土木施工管理技士(附則第4条該当)"],["214","2級土木施工管理技士(土木)"],["21D","2級土木施工管理技士(土木)(附則第4条該当)"],
    ["215","2級土木施工管理技士(鋼構造物塗装)"],["216","2級土木施工管理技士(薬液注入)"],
    ["120","1級建築施工管理技士"],["12A","1級建築施工管理技士(附則第4条該当)"],["221","2級建築施工管理技士(建築)"],["222","2級建築施工管理技士(躯体)"],["223","2級建築施工管理技士(仕上げ)"],
    ["127","1級電気工事施工管理技士"],["228","2級電気工事施工管理技士"],["129","1級管工事施工管理技士"],["230","2級管工事施工管理技士"],
    ["133","1級造園施工管理技士"],["234","2級造園施工管理技士"],["137","1級建築士"],["238","2級建築士"],["239","木造建築士"],
    ["141","技術士(建設・総合技術監理(建設))"],["142","技術士(建設「鋼構造及びコンクリート」)"],["143","技術士(農業「農業土木」)"],
    ["144","技術士(電気電子)"],["145","技術士(機械)"],["146","技術士(機械「流体工学」又は「熱工学」)"],["147","技術士(上下水道)"],
    ["148","技術士(上下水道「上下水道及び工業用水道」)"],["149","技術士(水産「水産土木」)"],["150","技術士(森林「林業」)"],["151","技術士(森林「森林土木」)"],
    ["152","技術士(衛生工学)"],["153","技術士(衛生工学「水質管理」)"],["154","技術士(衛生工学「廃棄物管理」)"],
    ["155","第一種電気工事士"],["256","第二種電気工事士"],["258","電気主任技術者"],["061","地すべり防止工事士"],["062","建築設備士"],
    ["063","1級計装士"],["064","登録基幹技能者"],["265","給水装置工事主任技術者"],["168","甲種消防設備士"],["169","乙種消防設備士"]]');
