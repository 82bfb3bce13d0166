-- Master tables and rows that both ShinsaFormUserdata.sdf and ShinsaFormMasterdata.sdf hold: each of their SQL files reads this one.
-- Text columns are COLLATE NOCASE: SQL Server Compact compares text without regard to case.

-- DaijinChijiMaster
--   used by: DbTableDaijinChijiMaster, DaijinChijiMasterLib (user file); MasterDbLib via CodeDataLib.GetKenmei (CodeDataLib.vb:108), GetAtenaName (CodeDataLib.vb:155)
--   MasterDbLib: CodeDataLib.GetKenmei ('01' padded), GetAtenaName (unpadded code.ToString). Same layout as the user-file copy.
--   DaijinChijiCode is declared INT on purpose: callers compare it with '01', '1', 13 and SUBSTRING(ChiikiCode,1,2); an INTEGER-affinity column makes all of them match in SQLite the way SqlServerCe's implicit conversion did.
--   logical key: (DaijinChijiCode)
CREATE TABLE IF NOT EXISTS [DaijinChijiMaster] (
    [DaijinChijiCode] INT,
    [DaijinChijiName] NVARCHAR COLLATE NOCASE,
    [TodofukenName] NVARCHAR COLLATE NOCASE
);
CREATE INDEX IF NOT EXISTS [IX_DaijinChijiMaster_key] ON [DaijinChijiMaster] ([DaijinChijiCode]);

-- ChiikiMaster
--   used by: DbTableChiikiMaster and the address look-ups that join it with DAIJINCHIJIMASTER (user file); DbTableChiikiMasterMst (DbTableChiikiMasterMst.vb:5, ShinsaDataMstCls -> DbMaster); MasterDbLib via CodeDataLib.GetKyokuName (CodeDataLib.vb:199)
--   DbTableChiikiMasterMst (GetData, GetDataTable, DeleteData = delete all, InsertData) and CodeDataLib.GetKyokuName.
--   KyokuName is added only because CodeDataLib.GetKyokuName selects it from ChiikiMaster; that method has no caller in the repository and may be a slip for ChihoseibikyokuMaster.
--   logical key: (ChiikiCode)
CREATE TABLE IF NOT EXISTS [ChiikiMaster] (
    [ChiikiCode] NVARCHAR COLLATE NOCASE,
    [ChiikiCDCode] NVARCHAR COLLATE NOCASE,
    [ChiikiName] NVARCHAR COLLATE NOCASE,
    [ChiikiNameKana] NVARCHAR COLLATE NOCASE,
    [KyokuName] NVARCHAR COLLATE NOCASE -- only for CodeDataLib.GetKyokuName (MasterDbLib)
);
CREATE INDEX IF NOT EXISTS [IX_ChiikiMaster_key] ON [ChiikiMaster] ([ChiikiCode]);

-- YubinBangoMaster
--   used by: DbTableYubinBangoMasterMst (DbTableYubinBangoMasterMst.vb:1, ShinsaDataMstCls -> DbMaster)
--   DbTableYubinBangoMasterMst (GetData by YubinNo, GetDataTable ordered by YubinNo).
--   logical key: (YubinNo)
CREATE TABLE IF NOT EXISTS [YubinBangoMaster] (
    [YubinNo] NVARCHAR COLLATE NOCASE,
    [Jusho1] NVARCHAR COLLATE NOCASE,
    [Jusho2] NVARCHAR COLLATE NOCASE,
    [Jusho3] NVARCHAR COLLATE NOCASE
);
CREATE INDEX IF NOT EXISTS [IX_YubinBangoMaster_key] ON [YubinBangoMaster] ([YubinNo]);

-- KoshuMaster
--   used by: DbTableKoshuMaster (DbUser); 001 KeisanY queries KOSHUMASTER through DbControl.SelectSQLRows.
--   logical key: (KoshuCode)
CREATE TABLE IF NOT EXISTS [KoshuMaster] (
    [KoshuCode] NVARCHAR COLLATE NOCASE,
    [KoshuName] NVARCHAR COLLATE NOCASE,
    [GyoshuCode] NVARCHAR COLLATE NOCASE,
    [GyoshuName] NVARCHAR COLLATE NOCASE,
    [SortNo] INT
);
CREATE INDEX IF NOT EXISTS [IX_KoshuMaster_key] ON [KoshuMaster] ([KoshuCode]);


-- 大臣/知事: 0 = 国土交通大臣, 1..47 = the prefectures in JIS code order.
INSERT INTO [DaijinChijiMaster] ([DaijinChijiCode], [DaijinChijiName], [TodofukenName]) VALUES (0, '国土交通大臣', '国土交通大臣');
INSERT INTO [DaijinChijiMaster] ([DaijinChijiCode], [DaijinChijiName], [TodofukenName])
SELECT [key] + 1, [value] || '知事', [value] FROM json_each('["北海道","青森県","岩手県","宮城県","秋田県","山形県","福島県","茨城県","栃木県","群馬県","埼玉県","千葉県","東京都","神奈川県","新潟県","富山県","石川県","福井県","山梨県","長野県","岐阜県","静岡県","愛知県","三重県","滋賀県","京都府","大阪府","兵庫県","奈良県","和歌山県","鳥取県","島根県","岡山県","広島県","山口県","徳島県","香川県","愛媛県","高知県","福岡県","佐賀県","長崎県","熊本県","大分県","宮崎県","鹿児島県","沖縄県"]');

-- 工種: the 29 kinds of construction work, KoshuCode '01'..'29' and GyoshuCode '010'..'290' (the public work-type codes);
-- then the breakdown rows of the application (011 PC, 051 法面処理, 111 鋼橋上部; KoshuCode 31/41/51, hidden from the
-- combo list), 300 (とび・土工・コンクリート・解体, the transitional sum) and 980 (その他工事). KoshuName is the
-- name the forms follow with 工事; GyoshuName the short form for narrow cells.
INSERT INTO [KoshuMaster] ([KoshuCode], [KoshuName], [GyoshuCode], [GyoshuName], [SortNo])
SELECT printf('%02d', [key] + 1), [value], printf('%03d', ([key] + 1) * 10), [value], ([key] + 1) * 10 FROM json_each('["土木一式","建築一式","大工","左官","とび・土工・コンクリート","石","屋根","電気","管","タイル・れんが・ブロック","鋼構造物","鉄筋","舗装","しゅんせつ","板金","ガラス","塗装","防水","内装仕上","機械器具設置","熱絶縁","電気通信","造園","さく井","建具","水道施設","消防施設","清掃施設","解体"]');
UPDATE [KoshuMaster] SET [GyoshuName] = 'とび・土工・ｺﾝｸﾘｰﾄ' WHERE [KoshuCode] = '05';
UPDATE [KoshuMaster] SET [GyoshuName] = 'タイル・れんが・ﾌﾞﾛｯｸ' WHERE [KoshuCode] = '10';
INSERT INTO [KoshuMaster] ([KoshuCode], [KoshuName], [GyoshuCode], [GyoshuName], [SortNo]) VALUES
    ('31', 'プレストレストコンクリート構造物', '011', 'ﾌﾟﾚｽﾄﾚｽﾄｺﾝｸﾘｰﾄ構造物', 11),
    ('41', '法面処理', '051', '法面処理', 51),
    ('51', '鋼橋上部', '111', '鋼橋上部', 111),
    ('30', 'とび・土工・コンクリート・解体', '300', 'とび・土工・ｺﾝｸﾘｰﾄ・解体', 300),
    ('98', 'その他', '980', 'その他', 980);

-- 地域 (municipality): a plain working set, the seat of each prefecture's government and four wards of Tokyo;
-- ChiikiCode is the 5-digit local government code, ChiikiCDCode the 6-digit form with its check digit.
INSERT INTO [ChiikiMaster] ([ChiikiCode], [ChiikiCDCode], [ChiikiName], [ChiikiNameKana])
SELECT c, c || ((11 - (substr(c,1,1)*6 + substr(c,2,1)*5 + substr(c,3,1)*4 + substr(c,4,1)*3 + substr(c,5,1)*2) % 11) % 10), n, k
FROM (SELECT json_extract([value], '$[0]') AS c, json_extract([value], '$[1]') AS n, json_extract([value], '$[2]') AS k FROM json_each('[
    ["01100","札幌市","サッポロシ"],["02201","青森市","アオモリシ"],["03201","盛岡市","モリオカシ"],["04100","仙台市","センダイシ"],
    ["05201","秋田市","アキタシ"],["06201","山形市","ヤマガタシ"],["07201","福島市","フクシマシ"],["08201","水戸市","ミトシ"],
    ["09201","宇都宮市","ウツノミヤシ"],["10201","前橋市","マエバシシ"],["11100","さいたま市","サイタマシ"],["12100","千葉市","チバシ"],
    ["13101","千代田区","チヨダク"],["13102","中央区","チュウオウク"],["13103","港区","ミナトク"],["13104","新宿区","シンジュクク"],
    ["14100","横浜市","ヨコハマシ"],["15100","新潟市","ニイガタシ"],["16201","富山市","トヤマシ"],["17201","金沢市","カナザワシ"],
    ["18201","福井市","フクイシ"],["19201","甲府市","コウフシ"],["20201","長野市","ナガノシ"],["21201","岐阜市","ギフシ"],
    ["22100","静岡市","シズオカシ"],["23100","名古屋市","ナゴヤシ"],["24201","津市","ツシ"],["25201","大津市","オオツシ"],
    ["26100","京都市","キョウトシ"],["27100","大阪市","オオサカシ"],["28100","神戸市","コウベシ"],["29201","奈良市","ナラシ"],
    ["30201","和歌山市","ワカヤマシ"],["31201","鳥取市","トットリシ"],["32201","松江市","マツエシ"],["33100","岡山市","オカヤマシ"],
    ["34100","広島市","ヒロシマシ"],["35203","山口市","ヤマグチシ"],["36201","徳島市","トクシマシ"],["37201","高松市","タカマツシ"],
    ["38201","松山市","マツヤマシ"],["39201","高知市","コウチシ"],["40130","福岡市","フクオカシ"],["41201","佐賀市","サガシ"],
    ["42201","長崎市","ナガサキシ"],["43100","熊本市","クマモトシ"],["44201","大分市","オオイタシ"],["45201","宮崎市","ミヤザキシ"],
    ["46201","鹿児島市","カゴシマシ"],["47201","那覇市","ナハシ"]]'));
