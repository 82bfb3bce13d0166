-- ShinsaFormMasterdata.sdf: tables of the SQL Server Compact file, as SQLite SQL; the build makes data/ShinsaFormMasterdata.sdf from it.
-- ---- section 3: tables read through DbMaster (ShinsaDataMstCls) and MasterDbLib ----

-- DaijinChijiMaster
--   used by: MasterDbLib via CodeDataLib.GetKenmei (CodeDataLib.vb:108), GetAtenaName (CodeDataLib.vb:155)
--   MasterDbLib: CodeDataLib.GetKenmei ('01' padded), GetAtenaName (unpadded code.ToString). Same layout as the user-file copy.
--   DaijinChijiCode is declared INT on purpose: callers compare it with '01', '1', 13 and SUBSTRING(ChiikiCode,1,2); an INTEGER-affinity column makes all of them match in SQLite the way SqlServerCe's implicit conversion did.
--   logical key: (DaijinChijiCode)
CREATE TABLE IF NOT EXISTS [DaijinChijiMaster] (
    [DaijinChijiCode] INT,
    [DaijinChijiName] NVARCHAR,
    [TodofukenName] NVARCHAR
);
CREATE INDEX IF NOT EXISTS [IX_DaijinChijiMaster_key] ON [DaijinChijiMaster] ([DaijinChijiCode]);

-- ChiikiMaster
--   used by: DbTableChiikiMasterMst (DbTableChiikiMasterMst.vb:5, ShinsaDataMstCls -> DbMaster); MasterDbLib via CodeDataLib.GetKyokuName (CodeDataLib.vb:199)
--   DbTableChiikiMasterMst (GetData, GetDataTable, DeleteData = delete all, InsertData) and CodeDataLib.GetKyokuName.
--   KyokuName is added only because CodeDataLib.GetKyokuName selects it from ChiikiMaster; that method has no caller in the repository and may be a slip for ChihoseibikyokuMaster.
--   logical key: (ChiikiCode)
CREATE TABLE IF NOT EXISTS [ChiikiMaster] (
    [ChiikiCode] NVARCHAR,
    [ChiikiCDCode] NVARCHAR,
    [ChiikiName] NVARCHAR,
    [ChiikiNameKana] NVARCHAR,
    [KyokuName] NVARCHAR -- only for CodeDataLib.GetKyokuName (MasterDbLib); see data.md
);
CREATE INDEX IF NOT EXISTS [IX_ChiikiMaster_key] ON [ChiikiMaster] ([ChiikiCode]);

-- YubinBangoMaster
--   used by: DbTableYubinBangoMasterMst (DbTableYubinBangoMasterMst.vb:1, ShinsaDataMstCls -> DbMaster)
--   DbTableYubinBangoMasterMst (GetData by YubinNo, GetDataTable ordered by YubinNo).
--   logical key: (YubinNo)
CREATE TABLE IF NOT EXISTS [YubinBangoMaster] (
    [YubinNo] NVARCHAR,
    [Jusho1] NVARCHAR,
    [Jusho2] NVARCHAR,
    [Jusho3] NVARCHAR
);
CREATE INDEX IF NOT EXISTS [IX_YubinBangoMaster_key] ON [YubinBangoMaster] ([YubinNo]);


-- KoshuMaster (optional here): 001 KeisanY queries KOSHUMASTER through DbControl.SelectSQLRows, a class that is not in the tree.
-- If DbControl reads the master file, the table must exist here too, with the same layout as the user-file copy above.
CREATE TABLE IF NOT EXISTS [KoshuMaster] (
    [KoshuCode] NVARCHAR,
    [KoshuName] NVARCHAR,
    [GyoshuCode] NVARCHAR,
    [GyoshuName] NVARCHAR,
    [SortNo] INT
);


