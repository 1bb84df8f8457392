-- 001 main database (AccdbPath\納入金管理DATA2.mdb).
-- Not here, made by the program itself: table ユーザー (clsTblChg.CreateTable), 基本情報 columns
-- 口座集計, 集金PTA, 調整月, 生徒表示 (clsTblChg.TblChg), メッセージ columns Txt納入方法, Txt未納内容
-- (Module1.臨時_メッセージTBLに項目追加SUB).

-- Ordinals 20-39 must be 免除01..免除20, numeric (frmCsvInput.vb:476-478 writes 0 there by index).
-- They default to 0 as Access number fields do: frmSeitoAdd writes none of them and clsKeikaku.vb:211 compares them with 1.
CREATE TABLE 生徒台帳 (
  SSEQ INTEGER PRIMARY KEY,
  年度 INTEGER,
  学年 INTEGER,
  クラス INTEGER,
  番号 INTEGER,
  児童名 TEXT,
  保護者名 TEXT,
  郵便番号 TEXT,
  住所 TEXT,
  電話番号 TEXT,
  銀行NO TEXT,
  支店NO TEXT,
  種目 TEXT,
  口座番号 TEXT,
  口座名義カナ TEXT,
  納入パターン INTEGER,
  長子区分 INTEGER,
  クラス番号 INTEGER,
  地区CD INTEGER,
  徴収区分 INTEGER,
  免除01 INTEGER DEFAULT 0, 免除02 INTEGER DEFAULT 0, 免除03 INTEGER DEFAULT 0, 免除04 INTEGER DEFAULT 0, 免除05 INTEGER DEFAULT 0,
  免除06 INTEGER DEFAULT 0, 免除07 INTEGER DEFAULT 0, 免除08 INTEGER DEFAULT 0, 免除09 INTEGER DEFAULT 0, 免除10 INTEGER DEFAULT 0,
  免除11 INTEGER DEFAULT 0, 免除12 INTEGER DEFAULT 0, 免除13 INTEGER DEFAULT 0, 免除14 INTEGER DEFAULT 0, 免除15 INTEGER DEFAULT 0,
  免除16 INTEGER DEFAULT 0, 免除17 INTEGER DEFAULT 0, 免除18 INTEGER DEFAULT 0, 免除19 INTEGER DEFAULT 0, 免除20 INTEGER DEFAULT 0,
  長子児童 TEXT,
  長子SSEQ INTEGER,
  よび1 TEXT,
  よび2 TEXT
);

CREATE TABLE 入金 (
  NKSEQ INTEGER PRIMARY KEY,
  年度 INTEGER,
  DSEQ INTEGER,
  入金日 DATETIME,
  SSEQ INTEGER,
  長子SSEQ INTEGER,
  費目CD INTEGER,
  月分 INTEGER,
  金額 INTEGER,
  備考 TEXT,
  徴収区分 INTEGER
);

-- 納入計画 and 納入計画パ share one layout: ordinal 5 is text (frmKeikaku.vb:612), 8-19 are
-- 金額04..金額03 and 20 is 金額計 (clsKeikaku.vb:417-565), 21 is text (frmKeikaku.vb:585).
CREATE TABLE 納入計画 (
  年度 INTEGER,
  区分 INTEGER,
  学年 INTEGER,
  クラス INTEGER,
  番号 INTEGER,
  児童名 TEXT,
  費目CD INTEGER,
  費目名 TEXT,
  金額04 INTEGER, 金額05 INTEGER, 金額06 INTEGER, 金額07 INTEGER, 金額08 INTEGER, 金額09 INTEGER,
  金額10 INTEGER, 金額11 INTEGER, 金額12 INTEGER, 金額01 INTEGER, 金額02 INTEGER, 金額03 INTEGER,
  金額計 INTEGER,
  備考 TEXT,
  NSEQ INTEGER PRIMARY KEY,
  SSEQ INTEGER,
  長子SSEQ INTEGER
);

CREATE TABLE 納入計画パ (
  年度 INTEGER,
  区分 INTEGER,
  学年 INTEGER,
  クラス INTEGER,
  番号 INTEGER,
  児童名 TEXT,
  費目CD INTEGER,
  費目名 TEXT,
  金額04 INTEGER, 金額05 INTEGER, 金額06 INTEGER, 金額07 INTEGER, 金額08 INTEGER, 金額09 INTEGER,
  金額10 INTEGER, 金額11 INTEGER, 金額12 INTEGER, 金額01 INTEGER, 金額02 INTEGER, 金額03 INTEGER,
  金額計 INTEGER,
  備考 TEXT,
  NSEQ INTEGER PRIMARY KEY,
  SSEQ INTEGER,
  長子SSEQ INTEGER
);

-- Ordinal 0 is 年度 (frmHimoku.vb:549-555).
CREATE TABLE 費目 (
  年度 INTEGER,
  学年 INTEGER,
  費目CD INTEGER,
  費目名 TEXT,
  金額04 INTEGER, 金額05 INTEGER, 金額06 INTEGER, 金額07 INTEGER, 金額08 INTEGER, 金額09 INTEGER,
  金額10 INTEGER, 金額11 INTEGER, 金額12 INTEGER, 金額01 INTEGER, 金額02 INTEGER, 金額03 INTEGER,
  金額計 INTEGER,
  PRIMARY KEY (年度, 学年, 費目CD)
);

-- Ordinals 3-8 are 納入月1..納入月6 (clsKeikaku.vb:342-366); 納入回数 is read only by clsKeikaku_Hoz.vb:334.
CREATE TABLE 納入パターン (
  パターンCD INTEGER PRIMARY KEY,
  パターン名 TEXT,
  納入回数 INTEGER,
  納入月1 INTEGER, 納入月2 INTEGER, 納入月3 INTEGER, 納入月4 INTEGER, 納入月5 INTEGER, 納入月6 INTEGER
);
-- Pattern 0 must exist (clsKeikaku.vb:383-392) and no screen makes patterns: months 0 = plan copied as is.
INSERT INTO 納入パターン VALUES (0, '毎月', 12, 0, 0, 0, 0, 0, 0);

-- Order used by index in frmMstKinyuu.vb:132-135 (col 7 = col 2 + " " + col 5).
CREATE TABLE 金融機関 (
  GSEQ INTEGER PRIMARY KEY,
  銀行NO TEXT,
  銀行名 TEXT,
  銀行名カナ TEXT,
  支店NO TEXT,
  支店名 TEXT,
  支店名カナ TEXT,
  名称 TEXT
);

CREATE TABLE 地区 (
  地区CD INTEGER PRIMARY KEY,
  地区名 TEXT
);

-- One row, KSEQ=1 (frmMstKihon.vb:156-218).
CREATE TABLE 基本情報 (
  KSEQ INTEGER PRIMARY KEY,
  学校名称 TEXT,
  代表者名 TEXT,
  PTA TEXT,
  郵便番号 TEXT,
  住所 TEXT,
  電話番号 TEXT,
  ファックス TEXT,
  金融機関CD_01 TEXT,
  支店CD_01 TEXT,
  企業CD_01 TEXT,
  口座番号_01 TEXT,
  口座名義名_01 TEXT,
  預金種目_01 TEXT,
  引落手数料_01 INTEGER,
  出力先フォルダ_01 TEXT,
  最高学年 INTEGER
);

CREATE TABLE メッセージ (
  MCD INTEGER PRIMARY KEY,
  Txt表題 TEXT,
  TableMsg TEXT,
  TableBiko TEXT,
  Txt連絡先 TEXT
);

-- Code reads only the layout; grid widths and money column 4 go by ordinal (frmFurikaeKekka.vb:198-214).
-- Keys here and on 資金照合表 serve frmDataMainte, which saves any listed table by clsDB.update.
CREATE TABLE 振替結果 (
  学年 INTEGER,
  クラス INTEGER,
  番号 INTEGER,
  保護者名 TEXT,
  振替金額 INTEGER,
  備考 TEXT,
  長子SSEQ INTEGER,
  銀行NO TEXT,
  銀行名 TEXT,
  支店NO TEXT,
  支店名 TEXT,
  種目 TEXT,
  口座番号 TEXT,
  口座名義カナ TEXT,
  FSEQ INTEGER PRIMARY KEY
);

-- Code reads only the layout. 金額NN is the NNth 費目; frmPrnShogohyo.vb:262-264 can reach 金額11.
CREATE TABLE 資金照合表 (
  学年 INTEGER,
  クラス INTEGER,
  回収金額 INTEGER,
  回収人数 INTEGER,
  金額01 INTEGER, 金額02 INTEGER, 金額03 INTEGER, 金額04 INTEGER, 金額05 INTEGER, 金額06 INTEGER,
  金額07 INTEGER, 金額08 INTEGER, 金額09 INTEGER, 金額10 INTEGER, 金額11 INTEGER,
  PRIMARY KEY (学年, クラス)
);

CREATE TABLE W生徒抽出 (
  SSEQ INTEGER PRIMARY KEY,
  学年 INTEGER,
  クラス INTEGER,
  番号 INTEGER,
  児童名 TEXT,
  保護者名 TEXT
);
