-- ShinsaFormMasterdata.sdf: tables of the SQL Server Compact file, as SQLite SQL; the build makes data/ShinsaFormMasterdata.sdf from it.
-- Text columns are COLLATE NOCASE: SQL Server Compact compares text without regard to case.
-- ---- section 3: tables read through DbMaster (ShinsaDataMstCls) and MasterDbLib ----

-- DaijinChijiMaster
--   used by: MasterDbLib via CodeDataLib.GetKenmei (CodeDataLib.vb:108), GetAtenaName (CodeDataLib.vb:155)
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
--   used by: DbTableChiikiMasterMst (DbTableChiikiMasterMst.vb:5, ShinsaDataMstCls -> DbMaster); MasterDbLib via CodeDataLib.GetKyokuName (CodeDataLib.vb:199)
--   DbTableChiikiMasterMst (GetData, GetDataTable, DeleteData = delete all, InsertData) and CodeDataLib.GetKyokuName.
--   KyokuName is added only because CodeDataLib.GetKyokuName selects it from ChiikiMaster; that method has no caller in the repository and may be a slip for ChihoseibikyokuMaster.
--   logical key: (ChiikiCode)
CREATE TABLE IF NOT EXISTS [ChiikiMaster] (
    [ChiikiCode] NVARCHAR COLLATE NOCASE,
    [ChiikiCDCode] NVARCHAR COLLATE NOCASE,
    [ChiikiName] NVARCHAR COLLATE NOCASE,
    [ChiikiNameKana] NVARCHAR COLLATE NOCASE,
    [KyokuName] NVARCHAR COLLATE NOCASE -- only for CodeDataLib.GetKyokuName (MasterDbLib); see data.md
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


-- KoshuMaster: 001 KeisanY queries KOSHUMASTER through DbControl.SelectSQLRows; the table and its rows stand in both
-- files, with the same layout as the user-file copy.
CREATE TABLE IF NOT EXISTS [KoshuMaster] (
    [KoshuCode] NVARCHAR COLLATE NOCASE,
    [KoshuName] NVARCHAR COLLATE NOCASE,
    [GyoshuCode] NVARCHAR COLLATE NOCASE,
    [GyoshuName] NVARCHAR COLLATE NOCASE,
    [SortNo] INT
);



-- ---- master rows: the same rows stand in both files ----
.read MasterRows.sql
