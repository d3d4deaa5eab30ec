-- ZALVITIA database schema (MariaDB, utf8mb4, lower_case_table_names=1).
--
-- Two databases:
--   zalvitia_vendor : vendor master DB, reached through frm08MySQLServer (mysql.php)
--   zalvitia_regi   : the chain's register DB, reached through frm09OnRegiDB (onregidb.php)
--
-- Only the tables and columns that reachable code sends through one of the two relay forms are
-- created. Where the code reads a SELECT * answer by position (Split(MySQL_REC(i), "<>")(n)),
-- the column order below is the order the parser reads. Register answers carry a header line
-- and a status line; vendor answers a header line only; the positions below count columns of
-- a data row, from 0.
--
-- Rows that the vendor provisions (m_chain, M_SYSF, m_mstupd, ...) are data: no rows here.

CREATE DATABASE IF NOT EXISTS zalvitia_vendor CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS zalvitia_regi   CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;

-- =============================================================================================
--   Vendor master DB (frm08MySQLServer)
-- =============================================================================================
USE zalvitia_vendor;

-- One row per PC. mod92MYSQL.vb M_ONPHRUSR_GET (select *, positions 0-10; header field 0 must
-- read "userid"), M_ONPHRUSR_INS (macaddr, chain, pcname only: userid is made here),
-- M_ONPHRUSR_UPD, M_ONPHRUSR_KIDOU; frm02PSWDIN.vb (logindate, passwd, mailadr);
-- frm00MAIN.3.vb (outprt, outdir); frm93________.vb, frm00MAIN.2.vb (callers).
CREATE TABLE IF NOT EXISTS m_onphrusr (
    userid    INT          NOT NULL AUTO_INCREMENT,   -- 0
    macaddr   VARCHAR(255) NOT NULL DEFAULT '',       -- 1
    chain     INT          NOT NULL DEFAULT 0,        -- 2
    pcname    VARCHAR(255) NOT NULL DEFAULT '',       -- 3
    logindate VARCHAR(255) NOT NULL DEFAULT '',       -- 4  'yyyy/MM/dd[ HH:mm:ss]' text
    updkbn    VARCHAR(255) NOT NULL DEFAULT '',       -- 5
    outprt    VARCHAR(255) NOT NULL DEFAULT '',       -- 6
    outdir    VARCHAR(255) NOT NULL DEFAULT '',       -- 7
    passwd    VARCHAR(255) NOT NULL DEFAULT '',       -- 8
    kyoka     VARCHAR(255) NOT NULL DEFAULT '',       -- 9
    mailadr   VARCHAR(255) NOT NULL DEFAULT '',       -- 10
    PRIMARY KEY (userid)
);

-- Chains. mod92MYSQL.vb M_CHAIN_GET (select * where chacode, exactly one row, positions 0-15),
-- M_CHAIN_GETALL (positions 0-1, order by chacode); callers frm93________.vb,
-- frm00MAIN.2.vb, frm90______.vb. chasver is the base URL frm09OnRegiDB.vb puts in front of
-- /phpdev/onregidb.php.
CREATE TABLE IF NOT EXISTS m_chain (
    chacode INT          NOT NULL,                    -- 0
    chaname VARCHAR(255) NOT NULL DEFAULT '',         -- 1
    chatrok VARCHAR(255) NOT NULL DEFAULT '',         -- 2
    chapswd VARCHAR(255) NOT NULL DEFAULT '',         -- 3
    chasver VARCHAR(255) NOT NULL DEFAULT '',         -- 4
    chahnam VARCHAR(255) NOT NULL DEFAULT '',         -- 5
    chahadr VARCHAR(255) NOT NULL DEFAULT '',         -- 6
    chahdai VARCHAR(255) NOT NULL DEFAULT '',         -- 7
    chawkf1 VARCHAR(255) NOT NULL DEFAULT '',         -- 8
    chawkf2 VARCHAR(255) NOT NULL DEFAULT '',         -- 9
    chawkf3 VARCHAR(255) NOT NULL DEFAULT '',         -- 10
    chadten VARCHAR(255) NOT NULL DEFAULT '',         -- 11
    chaseik VARCHAR(255) NOT NULL DEFAULT '',         -- 12
    chatant VARCHAR(255) NOT NULL DEFAULT '',         -- 13
    chamupd VARCHAR(255) NOT NULL DEFAULT '',         -- 14
    chabkbn VARCHAR(255) NOT NULL DEFAULT '',         -- 15
    PRIMARY KEY (chacode)
);

-- Register users (store PCs). mod92MYSQL.vb M_ONREGIUSR_GET (select * where userid, exactly
-- one row, positions 0-25; header field 0 must read "userid"), M_ONREGIUSR_UPD (chain, tenpo,
-- netline as quoted text); caller frm84MNT___.vb.
CREATE TABLE IF NOT EXISTS m_onregiusr1 (
    userid      INT          NOT NULL,                -- 0
    macaddr     VARCHAR(255) NOT NULL DEFAULT '',     -- 1
    chain       VARCHAR(255) NOT NULL DEFAULT '',     -- 2
    tenpo       VARCHAR(255) NOT NULL DEFAULT '',     -- 3
    username    VARCHAR(255) NOT NULL DEFAULT '',     -- 4
    netline     VARCHAR(255) NOT NULL DEFAULT '',     -- 5
    support     INT          NOT NULL DEFAULT 0,      -- 6
    kigen       VARCHAR(255) NOT NULL DEFAULT '',     -- 7
    adddate     VARCHAR(255) NOT NULL DEFAULT '',     -- 8
    upddate     VARCHAR(255) NOT NULL DEFAULT '',     -- 9
    teamviewer  VARCHAR(255) NOT NULL DEFAULT '',     -- 10
    userkana    VARCHAR(255) NOT NULL DEFAULT '',     -- 11
    password    VARCHAR(255) NOT NULL DEFAULT '',     -- 12
    sinjoho1    VARCHAR(255) NOT NULL DEFAULT '',     -- 13
    sinjoho2    VARCHAR(255) NOT NULL DEFAULT '',     -- 14
    serverurl   VARCHAR(255) NOT NULL DEFAULT '',     -- 15
    pcsettei    VARCHAR(255) NOT NULL DEFAULT '',     -- 16
    dbback      VARCHAR(255) NOT NULL DEFAULT '',     -- 17
    recover1    VARCHAR(255) NOT NULL DEFAULT '',     -- 18
    recover2    VARCHAR(255) NOT NULL DEFAULT '',     -- 19
    updkbn      VARCHAR(255) NOT NULL DEFAULT '',     -- 20
    teamviewer2 VARCHAR(255) NOT NULL DEFAULT '',     -- 21
    info2       VARCHAR(255) NOT NULL DEFAULT '',     -- 22
    nyukin      VARCHAR(255) NOT NULL DEFAULT '',     -- 23
    camera      VARCHAR(255) NOT NULL DEFAULT '',     -- 24
    sqlkbn      VARCHAR(255) NOT NULL DEFAULT '',     -- 25
    PRIMARY KEY (userid)
);

-- =============================================================================================
--   Register DB (frm09OnRegiDB)
-- =============================================================================================
USE zalvitia_regi;

-- ---------------------------------------------------------------- masters (mod70MPOSMST*.vb)

-- Function settings, one row per chain and function number (D0010). mod70MPOSMST.vb
-- M_SYSF_GETALL (positions 1-7), M_SYSF_UPD (D0040-D0070); mod70MPOSMST.8.vb
-- SVR_SYSTEM_GETALL (positions 1, 4-7); callers frm00MAIN.3.vb, frm70MNT_KIHON.vb,
-- frm47_____.vb, frm72MNT___.vb, frm80MNT_____.4/5.vb, frm88MNT______.2/4.vb, 81MNT_____.vb.
CREATE TABLE IF NOT EXISTS m_sysf (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1  function number
    D0020 VARCHAR(255) NOT NULL DEFAULT '',           -- 2  name
    D0030 VARCHAR(255) NOT NULL DEFAULT '',           -- 3  comment
    D0040 TEXT         NOT NULL DEFAULT '',           -- 4  PARA1
    D0050 TEXT         NOT NULL DEFAULT '',           -- 5  PARA2
    D0060 TEXT         NOT NULL DEFAULT '',           -- 6  PARA3
    D0070 TEXT         NOT NULL DEFAULT ''            -- 7  PARA4
);

-- Master update stamps, one row per chain; the column is named by the caller.
-- mod70MPOSMST.vb M_MSTUPD_UPD; callers 78MNT___.vb (updtori), frm70MNT_KIHON.vb (updsysf),
-- frm71MNT_tanto.vb (updtant), frm72MNT___.2.vb (updbumn), frm72MNT___.vb (updbrui),
-- frm74MNT___.4.vb (upditem), frm75MNT___.vb (updriyu), frm77MNT___.vb (updnebi),
-- frm79MNT___.vb (updsire), frm80MNT_____.4.vb (updswak), frm84MNT___.vb (updtenp).
CREATE TABLE IF NOT EXISTS m_mstupd (
    updchcd INT         NOT NULL DEFAULT 0,
    updsysf VARCHAR(14) NOT NULL DEFAULT '',
    updtant VARCHAR(14) NOT NULL DEFAULT '',
    updbumn VARCHAR(14) NOT NULL DEFAULT '',
    updbrui VARCHAR(14) NOT NULL DEFAULT '',
    upditem VARCHAR(14) NOT NULL DEFAULT '',
    updriyu VARCHAR(14) NOT NULL DEFAULT '',
    updnebi VARCHAR(14) NOT NULL DEFAULT '',
    updtori VARCHAR(14) NOT NULL DEFAULT '',
    updsire VARCHAR(14) NOT NULL DEFAULT '',
    updswak VARCHAR(14) NOT NULL DEFAULT '',
    updtenp VARCHAR(14) NOT NULL DEFAULT ''
);

-- Stores. mod70MPOSMST.7.vb M_TENP_GET / M_TENP_GETALL (positions 1-5), M_TENP_INS/UPD/DEL;
-- callers frm84MNT___.vb (checks the code before insert), frm00MAIN.3.vb, frm10_______.vb,
-- frm20______.vb, frm45__.vb, frm47_____.vb, mod10_____.vb. D0040 is the register user id
-- (d_tenpo/d_bumon/D_NIPO userid).
CREATE TABLE IF NOT EXISTS m_tenp (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1  store code
    D0020 VARCHAR(255) NOT NULL DEFAULT '',           -- 2
    D0030 VARCHAR(255) NOT NULL DEFAULT '',           -- 3
    D0040 INT          NOT NULL DEFAULT 0,            -- 4  user id
    D0050 VARCHAR(255) NOT NULL DEFAULT '',           -- 5
    PRIMARY KEY (chain, D0010)
);

-- Staff. mod70MPOSMST.6.vb M_TANT_GETALL (positions 1-10), M_TANT_GET (1-8),
-- M_TANT_INS/UPD/DEL; callers frm71MNT_tanto.vb (checks the code before insert),
-- frm02PSWDIN.vb (login: D0020 is the password).
CREATE TABLE IF NOT EXISTS m_tant (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1  staff code
    D0020 VARCHAR(255) NOT NULL DEFAULT '',           -- 2
    D0025 VARCHAR(255) NOT NULL DEFAULT '',           -- 3
    D0030 VARCHAR(255) NOT NULL DEFAULT '',           -- 4
    D0040 VARCHAR(255) NOT NULL DEFAULT '',           -- 5
    D0050 VARCHAR(255) NOT NULL DEFAULT '',           -- 6
    D0060 VARCHAR(255) NOT NULL DEFAULT '',           -- 7
    D0070 VARCHAR(255) NOT NULL DEFAULT '',           -- 8
    D0080 VARCHAR(255) NOT NULL DEFAULT '',           -- 9
    D0090 VARCHAR(255) NOT NULL DEFAULT '',           -- 10
    PRIMARY KEY (chain, D0010)
);

-- Departments. mod70MPOSMST.2.vb M_BUMN_GET / M_BUMN_GETALL (positions 1-17), M_BUMN_INS;
-- mod70MPOSMST.3.vb M_BUMN_UPD/UPD2/DEL; callers frm72MNT___.2.vb (checks the code before
-- insert), frm74MNT___.*.vb, frm80MNT_____.*.vb, 81MNT_____.vb, mod47_____.vb.
CREATE TABLE IF NOT EXISTS m_bumn (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1  department code
    D0020 INT          NOT NULL DEFAULT 0,            -- 2  group (2 = OTC)
    D0030 VARCHAR(255) NOT NULL DEFAULT '',           -- 3
    D0035 VARCHAR(255) NOT NULL DEFAULT '',           -- 4
    D0040 VARCHAR(255) NOT NULL DEFAULT '',           -- 5
    D0050 VARCHAR(255) NOT NULL DEFAULT '',           -- 6
    D0060 VARCHAR(255) NOT NULL DEFAULT '',           -- 7  flag string
    D0070 INT          NOT NULL DEFAULT 0,            -- 8
    D0080 INT          NOT NULL DEFAULT 0,            -- 9
    D0090 INT          NOT NULL DEFAULT 0,            -- 10
    D0100 INT          NOT NULL DEFAULT 0,            -- 11
    D0110 VARCHAR(255) NOT NULL DEFAULT '',           -- 12
    D0120 VARCHAR(255) NOT NULL DEFAULT '',           -- 13
    D0130 VARCHAR(255) NOT NULL DEFAULT '',           -- 14
    D0140 VARCHAR(255) NOT NULL DEFAULT '',           -- 15
    D0150 INT          NOT NULL DEFAULT 0,            -- 16
    D0160 INT          NOT NULL DEFAULT 0,            -- 17
    PRIMARY KEY (chain, D0010)
);

-- Department summary kinds. mod70MPOSMST.3.vb M_BSKB_GET / M_BSKB_GETALL (positions 1-2),
-- M_BSKB_INS/UPD/DEL; callers frm72MNT_______.vb (checks the code before insert),
-- frm72MNT___.2.vb.
CREATE TABLE IF NOT EXISTS m_bskb (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1
    D0020 VARCHAR(255) NOT NULL DEFAULT '',           -- 2
    PRIMARY KEY (chain, D0010)
);

-- Item classes, level 1. mod70MPOSMST.3.vb M_BRUI_GET / M_BRUI_GETALL (positions 1-2),
-- M_BRUI_INS/UPD/DEL; callers frm72MNT___.vb (checks the code before insert), frm74MNT___.*.vb.
CREATE TABLE IF NOT EXISTS m_brui (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1
    D0020 VARCHAR(255) NOT NULL DEFAULT '',           -- 2
    PRIMARY KEY (chain, D0010)
);

-- Item classes, level 2. mod70MPOSMST.3.vb M_BRU2_GET / M_BRU2_GETALL (positions 1-3);
-- mod70MPOSMST.4.vb M_BRU2_INS/UPD/DEL; callers frm72MNT___.vb, frm74MNT___.*.vb.
CREATE TABLE IF NOT EXISTS m_bru2 (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1
    D0020 INT          NOT NULL DEFAULT 0,            -- 2
    D0030 VARCHAR(255) NOT NULL DEFAULT '',           -- 3
    PRIMARY KEY (chain, D0010, D0020)
);

-- Item classes, level 3. mod70MPOSMST.4.vb M_BRU3_GET / M_BRU3_GETALL (positions 1-4),
-- M_BRU3_INS/UPD/DEL; callers frm72MNT___.vb, frm74MNT___.3.vb.
CREATE TABLE IF NOT EXISTS m_bru3 (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1
    D0020 INT          NOT NULL DEFAULT 0,            -- 2
    D0030 INT          NOT NULL DEFAULT 0,            -- 3
    D0040 VARCHAR(255) NOT NULL DEFAULT '',           -- 4
    PRIMARY KEY (chain, D0010, D0020, D0030)
);

-- OTC items. mod70MPOSMST.4.vb M_ITEM_GETALL (positions 1-29; used by M_ITEM_GET, _GET2,
-- _GET_KANA, _GET_JYOKEN), mod70MPOSMST.5.vb M_ITEM_INS/UPD/DEL; mod92MYSQL.vb D_TANPIN_GETALL
-- (LEFT JOIN on chain, D0010; reads D0020); callers frm74MNT___.*.vb (checks the code before
-- insert), 81MNT_____.vb, mod70MPOSMST.8.vb SVR_PRESET_GETALL.
CREATE TABLE IF NOT EXISTS m_item (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 VARCHAR(255) NOT NULL DEFAULT '',           -- 1  JAN code
    D0020 VARCHAR(255) NOT NULL DEFAULT '',           -- 2
    D0030 VARCHAR(255) NOT NULL DEFAULT '',           -- 3
    D0040 VARCHAR(255) NOT NULL DEFAULT '',           -- 4  kana (LIKE search)
    D0050 INT          NOT NULL DEFAULT 0,            -- 5  price
    D0060 DOUBLE       NOT NULL DEFAULT 0,            -- 6  cost
    D0070 INT          NOT NULL DEFAULT 0,            -- 7  department
    D0075 INT          NOT NULL DEFAULT 0,            -- 8
    D0076 INT          NOT NULL DEFAULT 0,            -- 9
    D0078 INT          NOT NULL DEFAULT 0,            -- 10
    D0080 VARCHAR(255) NOT NULL DEFAULT '',           -- 11
    D0090 VARCHAR(255) NOT NULL DEFAULT '',           -- 12
    D0100 VARCHAR(255) NOT NULL DEFAULT '',           -- 13
    D0110 VARCHAR(255) NOT NULL DEFAULT '',           -- 14  compared with a yyyyMMdd text
    D0120 VARCHAR(255) NOT NULL DEFAULT '',           -- 15
    D0130 VARCHAR(255) NOT NULL DEFAULT '',           -- 16
    D0140 VARCHAR(255) NOT NULL DEFAULT '',           -- 17
    D0150 VARCHAR(255) NOT NULL DEFAULT '',           -- 18
    D0160 VARCHAR(255) NOT NULL DEFAULT '',           -- 19
    D0170 VARCHAR(255) NOT NULL DEFAULT '',           -- 20
    D0180 VARCHAR(255) NOT NULL DEFAULT '',           -- 21
    D0190 VARCHAR(255) NOT NULL DEFAULT '',           -- 22
    D0200 VARCHAR(255) NOT NULL DEFAULT '',           -- 23
    D0210 VARCHAR(255) NOT NULL DEFAULT '',           -- 24
    D0220 VARCHAR(255) NOT NULL DEFAULT '',           -- 25
    D0230 VARCHAR(255) NOT NULL DEFAULT '',           -- 26
    D0240 BIGINT       NOT NULL DEFAULT 0,            -- 27
    D0250 INT          NOT NULL DEFAULT 0,            -- 28
    D0260 INT          NOT NULL DEFAULT 0,            -- 29
    PRIMARY KEY (chain, D0010)
);

-- Reasons. mod70MPOSMST.5.vb M_RIYU_GETALL / M_RIYU_GET (positions 1-13); mod70MPOSMST.6.vb
-- M_RIYU_INS/UPD/UP2/DEL; callers frm75MNT___.vb (checks the key before insert),
-- frm80MNT_____.*.vb, mod10_____.vb.
CREATE TABLE IF NOT EXISTS m_riyu (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 VARCHAR(255) NOT NULL DEFAULT '',           -- 1  kind (quoted)
    D0020 INT          NOT NULL DEFAULT 0,            -- 2  code
    D0030 VARCHAR(255) NOT NULL DEFAULT '',           -- 3
    D0040 VARCHAR(255) NOT NULL DEFAULT '',           -- 4  '0' = shown
    D0050 VARCHAR(255) NOT NULL DEFAULT '',           -- 5
    D0060 VARCHAR(255) NOT NULL DEFAULT '',           -- 6
    D0070 VARCHAR(255) NOT NULL DEFAULT '',           -- 7
    D0080 VARCHAR(255) NOT NULL DEFAULT '',           -- 8
    D0090 VARCHAR(255) NOT NULL DEFAULT '',           -- 9
    D0100 VARCHAR(255) NOT NULL DEFAULT '',           -- 10
    D0110 VARCHAR(255) NOT NULL DEFAULT '',           -- 11
    D0120 INT          NOT NULL DEFAULT 0,            -- 12
    D0130 VARCHAR(255) NOT NULL DEFAULT '',           -- 13
    PRIMARY KEY (chain, D0010, D0020)
);

-- Discounts (D0010 = 1 item discount, 2 subtotal discount). mod70MPOSMST.vb M_NEBI_GETALL
-- (positions 1-6), mod70MPOSMST.2.vb M_NEBI_INS/UPD/DEL and M_NEBI_GET (see note: its reads do
-- not fit); callers frm77MNT___.vb, frm88MNT______.2.vb, 81MNT_____.vb.
CREATE TABLE IF NOT EXISTS m_nebi (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1  kind
    D0020 INT          NOT NULL DEFAULT 0,            -- 2  code
    D0030 VARCHAR(255) NOT NULL DEFAULT '',           -- 3
    D0040 VARCHAR(255) NOT NULL DEFAULT '',           -- 4
    D0050 VARCHAR(255) NOT NULL DEFAULT '',           -- 5
    D0060 INT          NOT NULL DEFAULT 0,            -- 6
    PRIMARY KEY (chain, D0010, D0020)
);

-- Payment methods. mod70MPOSMST.vb M_TORI_GETALL / M_TORI_GET (positions 1-15),
-- M_TORI_INS/UPD/UP2/DEL; callers 78MNT___.vb, 81MNT_____.vb, frm80MNT_____.*.vb,
-- mod47_____.vb.
CREATE TABLE IF NOT EXISTS m_tori (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1
    D0020 VARCHAR(255) NOT NULL DEFAULT '',           -- 2
    D0030 VARCHAR(255) NOT NULL DEFAULT '',           -- 3
    D0035 INT          NOT NULL DEFAULT 0,            -- 4
    D0040 VARCHAR(255) NOT NULL DEFAULT '',           -- 5
    D0050 VARCHAR(255) NOT NULL DEFAULT '',           -- 6
    D0060 VARCHAR(255) NOT NULL DEFAULT '',           -- 7
    D0070 VARCHAR(255) NOT NULL DEFAULT '',           -- 8
    D0080 VARCHAR(255) NOT NULL DEFAULT '',           -- 9
    D0090 INT          NOT NULL DEFAULT 0,            -- 10
    D0100 VARCHAR(255) NOT NULL DEFAULT '',           -- 11
    D0110 VARCHAR(255) NOT NULL DEFAULT '',           -- 12
    D0120 VARCHAR(255) NOT NULL DEFAULT '',           -- 13
    D0130 VARCHAR(255) NOT NULL DEFAULT '',           -- 14
    D0140 VARCHAR(255) NOT NULL DEFAULT '',           -- 15
    PRIMARY KEY (chain, D0010)
);

-- Suppliers. mod70MPOSMST.7.vb M_SIRE_GET / M_SIRE_GETALL (positions 1-8),
-- M_SIRE_INS/UPD/DEL; callers frm79MNT___.vb (checks the code before insert),
-- frm74MNT___.2.vb.
CREATE TABLE IF NOT EXISTS m_sire (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1
    D0020 VARCHAR(255) NOT NULL DEFAULT '',           -- 2
    D0030 INT          NOT NULL DEFAULT 0,            -- 3
    D0031 INT          NOT NULL DEFAULT 0,            -- 4
    D0032 INT          NOT NULL DEFAULT 0,            -- 5
    D0040 INT          NOT NULL DEFAULT 0,            -- 6
    D0041 INT          NOT NULL DEFAULT 0,            -- 7
    D0042 INT          NOT NULL DEFAULT 0,            -- 8
    PRIMARY KEY (chain, D0010)
);

-- Preset keys. mod70MPOSMST.8.vb SVR_PRESET_GETALL (positions 1-8); 81MNT_____.vb (select,
-- then insert when absent / update); frm88MNT______.4.vb (delete).
CREATE TABLE IF NOT EXISTS m_pset (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1
    D0020 INT          NOT NULL DEFAULT 0,            -- 2  tab (1-12, 90, 91, 92)
    D0030 INT          NOT NULL DEFAULT 0,            -- 3  key (1-based)
    D0040 VARCHAR(255) NOT NULL DEFAULT '',           -- 4
    D0050 VARCHAR(255) NOT NULL DEFAULT '',           -- 5
    D0060 VARCHAR(255) NOT NULL DEFAULT '',           -- 6  key top, line breaks as "vbCrLf"
    D0070 VARCHAR(255) NOT NULL DEFAULT '',           -- 7
    D0080 VARCHAR(255) NOT NULL DEFAULT '',           -- 8
    PRIMARY KEY (chain, D0010, D0020, D0030)
);

-- Per-insurance journal settings of a department. mod70MPOSMST.9.vb M_BUMP_GETALL (positions
-- 1, 2, 4-7), M_BUMP_UPD; callers frm80MNT_____.3/4.vb. No code inserts rows.
CREATE TABLE IF NOT EXISTS m_bump (
    chain INT          NOT NULL DEFAULT 0,            -- 0
    D0010 INT          NOT NULL DEFAULT 0,            -- 1  department
    D0020 VARCHAR(255) NOT NULL DEFAULT '',           -- 2  insurance kind
    D0030 VARCHAR(255) NOT NULL DEFAULT '',           -- 3  (M_BUMP_REC.D0030; not read)
    D0110 VARCHAR(255) NOT NULL DEFAULT '',           -- 4
    D0120 VARCHAR(255) NOT NULL DEFAULT '',           -- 5
    D0130 VARCHAR(255) NOT NULL DEFAULT '',           -- 6
    D0140 VARCHAR(255) NOT NULL DEFAULT ''            -- 7
);

-- ---------------------------------------------------------------- masters read by the reports

-- Payment methods as the register keeps them. mod94REGIDB.vb M_TORIHIKI_GETALL (select *
-- where trichcd order by tricode; positions 1-8, 1 and 8 numeric); caller mod10_____.vb
-- 店舗会計項目設定. Only trichcd and tricode are named by the code; columns 2-8 are named after
-- the M_TORI field each fills.
CREATE TABLE IF NOT EXISTS m_torihiki (
    trichcd INT          NOT NULL DEFAULT 0,          -- 0
    tricode INT          NOT NULL DEFAULT 0,          -- 1  -> M_TORI.D0010
    tri0020 VARCHAR(255) NOT NULL DEFAULT '',         -- 2  -> D0020
    tri0040 VARCHAR(255) NOT NULL DEFAULT '',         -- 3  -> D0040
    tri0050 VARCHAR(255) NOT NULL DEFAULT '',         -- 4  -> D0050
    tri0060 VARCHAR(255) NOT NULL DEFAULT '',         -- 5  -> D0060
    tri0070 VARCHAR(255) NOT NULL DEFAULT '',         -- 6  -> D0070
    tri0080 VARCHAR(255) NOT NULL DEFAULT '',         -- 7  -> D0080
    tri0090 INT          NOT NULL DEFAULT 0           -- 8  -> D0090
);

-- Departments as the register keeps them. mod92MYSQL.vb M_BUMON_GETALL (select * where
-- bmnchcd, bmnbgrp <> 0, order by bmnbgrp, bmncode; positions 1-8, same order as the
-- M_BUMON_INS column list); caller mod10_____.vb 部門売上レポート.
CREATE TABLE IF NOT EXISTS m_bumon (
    bmnchcd INT          NOT NULL DEFAULT 0,          -- 0
    bmncode INT          NOT NULL DEFAULT 0,          -- 1
    bmnbgrp INT          NOT NULL DEFAULT 0,          -- 2
    bmnname VARCHAR(255) NOT NULL DEFAULT '',         -- 3
    bmnnam2 VARCHAR(255) NOT NULL DEFAULT '',         -- 4
    bmntxkb VARCHAR(255) NOT NULL DEFAULT '',         -- 5
    bmnkino VARCHAR(255) NOT NULL DEFAULT '',         -- 6
    bmntxrt INT          NOT NULL DEFAULT 0,          -- 7
    bmntxr2 INT          NOT NULL DEFAULT 0           -- 8
);

-- Items as the register keeps them. mod92MYSQL.vb D_TANPIN_GOUKEI (LEFT JOIN d_tanpin.plucd =
-- itmcode; reads itmname, itmbumon); caller mod10_____.vb ＯＴＣ商品売上レポート.
CREATE TABLE IF NOT EXISTS m_syohin (
    itmcode  VARCHAR(255) NOT NULL DEFAULT '',
    itmname  VARCHAR(255) NOT NULL DEFAULT '',
    itmbumon INT          NOT NULL DEFAULT 0
);

-- ---------------------------------------------------------------- register results (data)

-- Store settlement totals. mod92MYSQL.vb D_TENPO_MINDATE (MIN/MAX edate), D_TENPO_GETALL
-- (SUM by userid, tenkban, tensban); callers frm10_______.vb, mod10_____.vb 店舗会計レポート.
CREATE TABLE IF NOT EXISTS d_tenpo (
    chain   INT        NOT NULL DEFAULT 0,
    userid  INT        NOT NULL DEFAULT 0,
    edate   VARCHAR(8) NOT NULL DEFAULT '',           -- yyyyMMdd text
    tenkban INT        NOT NULL DEFAULT 0,
    tensban INT        NOT NULL DEFAULT 0,
    tenkens INT        NOT NULL DEFAULT 0,
    tenking INT        NOT NULL DEFAULT 0
);

-- Department sales. mod92MYSQL.vb D_BUMON_GETALL (SUM by userid, bumon, d0010); caller
-- mod10_____.vb 部門売上レポート. d0010 is the insurance kind ('', '1'-'7', 'A', 'X').
CREATE TABLE IF NOT EXISTS d_bumon (
    chain  INT          NOT NULL DEFAULT 0,
    userid INT          NOT NULL DEFAULT 0,
    edate  VARCHAR(8)   NOT NULL DEFAULT '',
    bumon  INT          NOT NULL DEFAULT 0,
    d0010  VARCHAR(255) NOT NULL DEFAULT '',
    d0020  INT          NOT NULL DEFAULT 0,
    d0030  INT          NOT NULL DEFAULT 0,
    d0040  INT          NOT NULL DEFAULT 0,
    d0050  INT          NOT NULL DEFAULT 0
);

-- Item sales. mod92MYSQL.vb D_TANPIN_GOUKEI, D_TANPIN_GETALL (SUM by plucd, userid),
-- JISSEKI_10001_DEL (delete userid 1, at start-up from frm00MAIN.3.vb); caller
-- mod10_____.vb ＯＴＣ商品売上レポート.
CREATE TABLE IF NOT EXISTS d_tanpin (
    chain  INT          NOT NULL DEFAULT 0,
    userid INT          NOT NULL DEFAULT 0,
    edate  VARCHAR(8)   NOT NULL DEFAULT '',
    plucd  VARCHAR(255) NOT NULL DEFAULT '',
    d0010  INT          NOT NULL DEFAULT 0,
    d0020  INT          NOT NULL DEFAULT 0,
    d0030  INT          NOT NULL DEFAULT 0,
    d0040  INT          NOT NULL DEFAULT 0
);

-- Hourly sales. mod92MYSQL.vb D_JIKANTAI_GOUKEI, D_JIKANTAI_GETALL (SUM by userid, jikan);
-- caller mod10_____.vb 時間帯売上レポート.
CREATE TABLE IF NOT EXISTS d_jikan (
    chain  INT        NOT NULL DEFAULT 0,
    userid INT        NOT NULL DEFAULT 0,
    edate  VARCHAR(8) NOT NULL DEFAULT '',
    jikan  INT        NOT NULL DEFAULT 0,
    d0010  INT        NOT NULL DEFAULT 0,
    d0020  INT        NOT NULL DEFAULT 0,
    d0030  INT        NOT NULL DEFAULT 0,
    d0040  INT        NOT NULL DEFAULT 0,
    d0050  INT        NOT NULL DEFAULT 0
);

-- Dispensing receipts. frm20______.vb (months: LEFT(d0060, 6) where chain),
-- mod10_____.vb 日別調剤報酬実績_集計 / 保険種別別実績_集計, frm20______.2.vb 時間帯別実績_集計
-- (d1010), 43_____.vb 年齢別性別受付状況_集計 (d1020, d1030, d1035) / 調剤実績一覧_集計
-- (d0065, d0010, ...). All explicit column lists; d0060 is a yyyyMMdd text.
CREATE TABLE IF NOT EXISTS d_rezept (
    chain  INT          NOT NULL DEFAULT 0,
    userid INT          NOT NULL DEFAULT 0,
    d0010  INT          NOT NULL DEFAULT 0,
    d0030  VARCHAR(255) NOT NULL DEFAULT '',          -- insurance kind ('1'-'7', 'A')
    d0060  VARCHAR(8)   NOT NULL DEFAULT '',          -- yyyyMMdd
    d0065  VARCHAR(255) NOT NULL DEFAULT '',
    d0080  INT          NOT NULL DEFAULT 0,
    d0090  INT          NOT NULL DEFAULT 0,
    d0100  INT          NOT NULL DEFAULT 0,
    d0110  INT          NOT NULL DEFAULT 0,
    d0120  INT          NOT NULL DEFAULT 0,
    d0121  INT          NOT NULL DEFAULT 0,
    d0122  INT          NOT NULL DEFAULT 0,
    d0130  INT          NOT NULL DEFAULT 0,
    d0140  INT          NOT NULL DEFAULT 0,
    d0180  INT          NOT NULL DEFAULT 0,
    d0185  INT          NOT NULL DEFAULT 0,
    d1010  INT          NOT NULL DEFAULT 0,           -- hour
    d1020  VARCHAR(255) NOT NULL DEFAULT '',          -- counted
    d1030  INT          NOT NULL DEFAULT 0,           -- age
    d1035  INT          NOT NULL DEFAULT 0            -- sex (2 = female)
);

-- Daily reports. frm45__.vb (MAX(D0010), months, NIPPOU_DATA_SAKUSEI), frm48_______.vb
-- (days with data), mod70MPOSMST.8.vb D_NIPO_SIWAKE_GETALL (caller frm47_____.vb). All
-- explicit column lists; D0010 is a yyyyMMdd text.
CREATE TABLE IF NOT EXISTS d_nipo (
    chain  INT          NOT NULL DEFAULT 0,
    userid INT          NOT NULL DEFAULT 0,
    D0010  VARCHAR(8)   NOT NULL DEFAULT '',
    D0015  INT          NOT NULL DEFAULT 0,
    D0020  INT          NOT NULL DEFAULT 0,
    D0025  INT          NOT NULL DEFAULT 0,
    D0030  INT          NOT NULL DEFAULT 0,
    D0035  INT          NOT NULL DEFAULT 0,
    D0038  INT          NOT NULL DEFAULT 0,
    D0040  INT          NOT NULL DEFAULT 0,
    D0050  INT          NOT NULL DEFAULT 0,
    D0060  INT          NOT NULL DEFAULT 0,
    D0070  VARCHAR(255) NOT NULL DEFAULT '',
    D0080  VARCHAR(255) NOT NULL DEFAULT '',
    D0085  VARCHAR(255) NOT NULL DEFAULT '',
    D0090  INT          NOT NULL DEFAULT 0,
    D0095  INT          NOT NULL DEFAULT 0,
    D0100  VARCHAR(255) NOT NULL DEFAULT '',
    D0105  VARCHAR(255) NOT NULL DEFAULT '',
    D0110  VARCHAR(255) NOT NULL DEFAULT '',
    D0115  VARCHAR(255) NOT NULL DEFAULT '',
    D0120  VARCHAR(255) NOT NULL DEFAULT '',
    D0125  VARCHAR(255) NOT NULL DEFAULT '',
    D0130  VARCHAR(255) NOT NULL DEFAULT '',
    D0135  VARCHAR(255) NOT NULL DEFAULT '',
    D0140  VARCHAR(255) NOT NULL DEFAULT '',
    D0150  VARCHAR(255) NOT NULL DEFAULT '',
    D0160  VARCHAR(255) NOT NULL DEFAULT '',
    D0170  VARCHAR(255) NOT NULL DEFAULT '',
    D0180  VARCHAR(255) NOT NULL DEFAULT '',
    D0185  INT          NOT NULL DEFAULT 0,
    D0190  VARCHAR(255) NOT NULL DEFAULT '',
    D0195  INT          NOT NULL DEFAULT 0,
    D0220  VARCHAR(255) NOT NULL DEFAULT ''
);
