-- Adds to src/Data/Build2Conv.mdb (a SQLite file, see stubs/Data) the column pairs that frmMdbConv's
-- cmdSelectImport_Click copies from each table of T_Build2TableList into Apply10.
-- Run once: sqlite3 src/Data/Build2Conv.mdb < tools/Build2Conv.sql
CREATE TABLE IF NOT EXISTS [T_Build2ConvField] ([ID] int PRIMARY KEY, [OriginalTable] nvarchar COLLATE RTRIM,
    [OriginalField] nvarchar COLLATE RTRIM, [ConvTable] nvarchar COLLATE RTRIM, [ConvField] nvarchar COLLATE RTRIM);
DELETE FROM [T_Build2ConvField];
INSERT INTO [T_Build2ConvField] VALUES (1, 'T_会社基本情報', '商号又は名称ID', 'TB_CompanyInfo', 'CompanyCD');
INSERT INTO [T_Build2ConvField] VALUES (2, 'T_会社基本情報', '法人個人の別', 'TB_CompanyInfo', 'CorporatePrivate');
INSERT INTO [T_Build2ConvField] VALUES (3, 'T_職員マスタ', '職員ID', 'TB_StaffMst', 'StaffCD');
INSERT INTO [T_Build2ConvField] VALUES (4, 'T_職員マスタ', '商号又は名称ID', 'TB_StaffMst', 'BelongCompanyCD');
INSERT INTO [T_Build2ConvField] VALUES (5, 'T_職員マスタ', '名簿順位', 'TB_StaffMst', 'RosterRanking');
