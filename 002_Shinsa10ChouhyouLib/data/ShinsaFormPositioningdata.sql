-- ShinsaFormPositioningdata.sdf: tables of the SQL Server Compact file, as SQLite SQL; the build makes data/ShinsaFormPositioningdata.sdf from it.
-- ---- section 4: positioning / statistics tables ----

-- SogoRanku
--   used by: DbTableSogoRankuCls (DbTableSogoRankuCls.vb:4)
--   POSITIONING rank table per region (CkuCod: 0 = 全国, 1..47 = prefecture) and rank (Juni).
--   Column names are built at run time: FldType(p|x|z) & Format(ConvKoshuCode(KoshuCode/10), "0#") & "Htn" for the per-trade
--   scores, where ConvKoshuCode maps 1,2,5,8,9,11,13,17,23 to themselves, 14,20,22 to 8 and every other trade to 5;
--   and "yHtn", "wHtn", "x2Htn" for the trade-independent ones. Queries: Juni for the first row with <col> <= value ordered
--   <col> DESC; Min(<col>), Max(<col>); <col> for JUNI IN (99,97,90,60) ordered by JUNI (scale marks).
--   logical key: (CkuCod, Juni)
CREATE TABLE IF NOT EXISTS [SogoRanku] (
    [CkuCod] INT, -- compared with a Double formatted by CStr (e.g. 13)
    [Juni] INT,
    [p01Htn] INT,
    [p02Htn] INT,
    [p05Htn] INT,
    [p08Htn] INT,
    [p09Htn] INT,
    [p11Htn] INT,
    [p13Htn] INT,
    [p17Htn] INT,
    [p23Htn] INT,
    [x01Htn] INT,
    [x02Htn] INT,
    [x05Htn] INT,
    [x08Htn] INT,
    [x09Htn] INT,
    [x11Htn] INT,
    [x13Htn] INT,
    [x17Htn] INT,
    [x23Htn] INT,
    [z01Htn] INT,
    [z02Htn] INT,
    [z05Htn] INT,
    [z08Htn] INT,
    [z09Htn] INT,
    [z11Htn] INT,
    [z13Htn] INT,
    [z17Htn] INT,
    [z23Htn] INT,
    [yHtn] INT,
    [wHtn] INT,
    [x2Htn] INT
);
CREATE INDEX IF NOT EXISTS [IX_SogoRanku_key] ON [SogoRanku] ([CkuCod], [Juni]);

-- tblDbHen
--   used by: DbTabletblDbHenCls (DbTabletblDbHenCls.vb:4)
--   POSITIONING 偏差値 averages per region (CkuCod) and work type (KosCod); read ordered by SgoHtn DESC with SgoHtn <= P.
--   logical key: (CkuCod, KosCod)
CREATE TABLE IF NOT EXISTS [tblDbHen] (
    [CkuCod] FLOAT,
    [SgoHtn] FLOAT,
    [KosCod] INT,
    [KkdHtn] FLOAT,
    [JssHtn] FLOAT,
    [GjsHtn] FLOAT,
    [KjkHtn] FLOAT,
    [SskHtn] FLOAT
);
CREATE INDEX IF NOT EXISTS [IX_tblDbHen_key] ON [tblDbHen] ([CkuCod], [KosCod]);

-- tblKjkHeikin
--   used by: 001 KeisanY.CacheHeikin (KeisanY.vb:939) via DbControl.SelectSQLtoPositioning (class missing)
--   経営状況 indicator averages per region (CKUCOD 0 = 全国, 1..47) and sales band (KBNCOD 1..5 from GetKibobetsuCode).
--   SELECT * ... WHERE CKUCOD = n AND KBNCOD = k; Rows(0)("Kjk0801".."Kjk0808") read as Double. Other columns unknown.
--   logical key: (CKUCOD, KBNCOD)
CREATE TABLE IF NOT EXISTS [tblKjkHeikin] (
    [CKUCOD] INT,
    [KBNCOD] INT,
    [Kjk0801] FLOAT,
    [Kjk0802] FLOAT,
    [Kjk0803] FLOAT,
    [Kjk0804] FLOAT,
    [Kjk0805] FLOAT,
    [Kjk0806] FLOAT,
    [Kjk0807] FLOAT,
    [Kjk0808] FLOAT
);
CREATE INDEX IF NOT EXISTS [IX_tblKjkHeikin_key] ON [tblKjkHeikin] ([CKUCOD], [KBNCOD]);

-- TBLKJKJUNI
--   used by: 001 KeisanY.CacheLank (KeisanY.vb:954); the rows are then filtered with DataTable.Compute
--   ("MAX(JUNI)", "KjkYHen >= y"), ("MAX(Kjk0801)", "JUNI = 1") ... so these columns must come back NUMERIC (not text).
--   logical key: (CKUCOD, JUNI)
CREATE TABLE IF NOT EXISTS [TBLKJKJUNI] (
    [CKUCOD] INT,
    [JUNI] INT,
    [KjkYHen] FLOAT,
    [Kjk0801] FLOAT,
    [Kjk0802] FLOAT,
    [Kjk0803] FLOAT,
    [Kjk0804] FLOAT,
    [Kjk0805] FLOAT,
    [Kjk0806] FLOAT,
    [Kjk0807] FLOAT,
    [Kjk0808] FLOAT
);
CREATE INDEX IF NOT EXISTS [IX_TBLKJKJUNI_key] ON [TBLKJKJUNI] ([CKUCOD], [JUNI]);

-- tblPosData
--   used by: 001 KeisanY.CachePosition (KeisanY.vb:963-974):
--   SELECT (KsbKkd / 10000) AS KsbKkd, SgoHtn, KkdHtn, JssHtn, KjkHtn, GjsHtn, SskHtn FROM tblPosData
--   WHERE KosCod = KoushuCode*10 AND KsbKkd <= X1KankoudakaHeikin*5 [AND CkuCod = n]
--   KsbKkd / 10000 is integer division when KsbKkd is an integer column, in SqlServerCe and SQLite alike.
--   logical key: (CkuCod, KosCod)
CREATE TABLE IF NOT EXISTS [tblPosData] (
    [CkuCod] INT,
    [KosCod] INT,
    [KsbKkd] BIGINT,
    [SgoHtn] FLOAT,
    [KkdHtn] FLOAT,
    [JssHtn] FLOAT,
    [KjkHtn] FLOAT,
    [GjsHtn] FLOAT,
    [SskHtn] FLOAT
);
CREATE INDEX IF NOT EXISTS [IX_tblPosData_key] ON [tblPosData] ([CkuCod], [KosCod]);


-- ---- statistics rows: a PLAIN MADE-UP SET, not real survey data ----
-- It only gives every region (0 = 全国, 1..47), size band (KBNCOD 1..5), rank (1..100) and work type (KosCod 10..290)
-- that the code looks up a row, so that the analyses compute. Values run linearly between plain bounds
-- (the Y indicators between the review standard's upper and lower limits).
WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM n WHERE i < 99)
INSERT INTO [SogoRanku]
SELECT c.i, r.i + 1,
       400 + r.i * 10, 400 + r.i * 10, 400 + r.i * 10, 400 + r.i * 10, 400 + r.i * 10, 400 + r.i * 10, 400 + r.i * 10, 400 + r.i * 10, 400 + r.i * 10,
       400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12,
       400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12, 400 + r.i * 12,
       400 + r.i * 8, 300 + r.i * 10, 450 + r.i * 8
FROM n c, n r WHERE c.i <= 47;   -- Juni 100 is the top (the reports read rank 100 as 上位1%)

WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM n WHERE i < 99)
INSERT INTO [TBLKJKJUNI]
SELECT c.i, r.i + 1, round(1200 - r.i * 800.0 / 99, 1),
       round(-0.3 + r.i * 5.4 / 99, 2), round(0.9 + r.i * 17.1 / 99, 2), round(63.6 - r.i * 57.1 / 99, 2), round(5.1 - r.i * 13.6 / 99, 2),
       round(350.0 - r.i * 426.5 / 99, 2), round(68.5 - r.i * 137.1 / 99, 2), round(15.0 - r.i * 25.0 / 99, 2), round(100.0 - r.i * 103.0 / 99, 2)
FROM n c, n r WHERE c.i <= 47;   -- JUNI 1 is the top; Y1 and Y2 rank better when lower

WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM n WHERE i < 47)
INSERT INTO [tblKjkHeikin]
SELECT c.i, b.i, 1.0, 5.0, 25.0, 2.0, 120.0, 30.0, 0.2 * b.i, 0.5 * b.i
FROM n c, n b WHERE b.i BETWEEN 1 AND 5;

WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM n WHERE i < 47)
INSERT INTO [tblDbHen]
SELECT c.i, s.i * 100, k.i * 10, s.i * 100, s.i * 100, s.i * 100, s.i * 100, s.i * 100
FROM n c, n k, n s WHERE k.i BETWEEN 1 AND 29 AND s.i <= 20;

WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM n WHERE i < 47)
INSERT INTO [tblPosData]
SELECT c.i, k.i * 10, p.i * p.i * 20000, 500 + p.i * 100, 500 + p.i * 120, 600 + p.i * 60, 600 + p.i * 80, 500 + p.i * 100, 600 + p.i * 50
FROM n c, n k, n p WHERE c.i >= 1 AND k.i BETWEEN 1 AND 29 AND p.i BETWEEN 1 AND 5;
