-- Tables of the program's database (SQLite). Create a new database with:
--   sqlite3 kaigo.db < schema.sql

-- Unit adjustment notices (731): one header per received file, its detail lines.
CREATE TABLE T4ZGN01 (
    DB_JGSFLD_BAN TEXT NOT NULL, DB_TSYFLD_YMM TEXT NOT NULL, DB_FILNAM_KNA TEXT NOT NULL,
    DB_KKNJHOSKB_BAN TEXT, DB_TYHRECSYB_COD TEXT, DB_JGS_BAN TEXT, DB_JGSNAM_KNJ TEXT,
    DB_EXA_YMM TEXT, DB_MAK_YMD TEXT, DB_PAG_SUU TEXT, DB_NUMNAM_KNJ TEXT, DB_RNRJIK_KNJ TEXT,
    PRIMARY KEY (DB_JGSFLD_BAN, DB_TSYFLD_YMM, DB_FILNAM_KNA));

CREATE TABLE T4ZGN02 (
    DB_JGSFLD_BAN TEXT NOT NULL, DB_TSYFLD_YMM TEXT NOT NULL, DB_FILNAM_KNA TEXT NOT NULL,
    DB_KKNJHOSKB_BAN TEXT, DB_TYHRECSYB_COD TEXT, DB_HKS_BAN TEXT, DB_HHS_BAN TEXT,
    DB_HHSNAM_KNA TEXT, DB_SVSTKY_YMM TEXT, DB_SVSSYU_COD TEXT, DB_SVSKMK_COD TEXT,
    DB_ZGNTEN_SUU TEXT, DB_JYU_KNJ TEXT, DB_NIY1XX_KNJ TEXT, DB_NIY2XX_KNJ TEXT,
    DB_KKT_TNI TEXT, DB_SKY_TNI TEXT);

-- Reexamination requests made against a notice detail; one number per request and office.
CREATE TABLE T4ZSSN01 (
    DB_JGSFLD_BAN TEXT NOT NULL, DB_SKYSEQ_NO INTEGER NOT NULL, DB_TSYFLD_YMM TEXT,
    DB_KKNJHOSKB_BAN TEXT, DB_HKS_BAN TEXT, DB_HHS_BAN TEXT, DB_HHSNAM_KNA TEXT,
    DB_SVSTKY_YMM TEXT, DB_SVSSYU_COD TEXT, DB_SVSKMK_COD TEXT, DB_KKT_TNI TEXT, DB_SKY_TNI TEXT,
    DB_SSNTNI_SUU INTEGER, DB_SSNKMK_KNJ TEXT, DB_SSNJYU_KNJ TEXT, DB_SSN_YMD TEXT,
    PRIMARY KEY (DB_JGSFLD_BAN, DB_SKYSEQ_NO));

-- Care-plan targets (832): one header per received file, its target lines.
CREATE TABLE T4ZCPL01 (
    DB_JGSFLD_BAN TEXT NOT NULL, DB_TSYFLD_YMM TEXT NOT NULL, DB_FILNAM_KNA TEXT NOT NULL,
    DB_PFX_BAN TEXT, DB_JGS_BAN TEXT, DB_JGSNAM_KNJ TEXT, DB_MAK_YMD TEXT, DB_PAG_SUU INTEGER,
    DB_NUMNAM_KNJ TEXT,
    PRIMARY KEY (DB_JGSFLD_BAN, DB_TSYFLD_YMM, DB_FILNAM_KNA));

CREATE TABLE T4ZCPL02 (
    DB_JGSFLD_BAN TEXT NOT NULL, DB_TSYFLD_YMM TEXT NOT NULL, DB_FILNAM_KNA TEXT NOT NULL,
    DB_HKS_BAN TEXT, DB_HKSNAM_KNJ TEXT, DB_HHS_BAN TEXT, DB_HHSNAM_KNA TEXT, DB_SVSSYU_COD TEXT,
    DB_SVSJGS_BAN TEXT, DB_SVSSTA_YMM TEXT, DB_SVSEND_YMM TEXT);

-- Control master: codes and names by code kind.
CREATE TABLE M4ZCTL (
    DB_CODSYB TEXT NOT NULL, DB_COD TEXT NOT NULL, DB_CODNAM_KNJ TEXT,
    PRIMARY KEY (DB_CODSYB, DB_COD));

-- Identification numbers by style number, each valid from one service month to another.
CREATE TABLE M4ZSKB (
    DB_YSK_BAN TEXT NOT NULL, DB_STA_YMM TEXT NOT NULL, DB_END_YMM TEXT NOT NULL,
    DB_SKB_BAN TEXT NOT NULL,
    PRIMARY KEY (DB_YSK_BAN, DB_STA_YMM));

-- A090: the received report codes and the names the folder tree shows.
INSERT INTO M4ZCTL VALUES
    ('A090', '721', '審査決定通知書'),
    ('A090', '731', '単位数通知書'),
    ('A090', '741', '返戻一覧表'),
    ('A090', '751', '支払決定通知書'),
    ('A090', '752', '支払決定内訳書'),
    ('A090', '761', '過誤決定通知書'),
    ('A090', '762', '再審査決定通知書'),
    ('A090', '832', '介護予防ケアマネジメント対象者一覧'),
    ('A090', '833', 'サービス提供終了確認者台帳情報'),
    ('A090', '723', '審査決定通知書（総合事業）'),
    ('A090', '732', '単位数通知書（総合事業）'),
    ('A090', '743', '返戻一覧表（総合事業）'),
    ('A090', '755', '支払決定内訳書（総合事業）'),
    ('A090', '764', '過誤決定通知書（総合事業）'),
    ('A090', '765', '再審査決定通知書（総合事業）'),
    ('A090', '841', '原案作成委託料明細（介護予防支援）'),
    ('A090', '842', '原案作成委託料明細（ケアマネジメント）'),
    ('A090', '843', '原案作成委託料支払明細'),
    ('A090', '844', '原案作成委託料未支払一覧');
