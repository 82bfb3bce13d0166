-- ShinsaFormMasterdata.sdf: tables of the SQL Server Compact file, as SQLite SQL; the build makes data/ShinsaFormMasterdata.sdf from it.
-- Text columns are COLLATE NOCASE: SQL Server Compact compares text without regard to case.
-- ---- section 3: tables read through DbMaster (ShinsaDataMstCls) and MasterDbLib ----

-- ---- master tables and rows that stand in both files ----
.read Masters.sql
