-- 002 main database (DataSP2015\Kaikei.mdb).

CREATE TABLE ユーザー (
  user TEXT,
  pass TEXT,
  権限 TEXT
);

-- Order forced by Module1.vb:270-292 (values(4, 9 values, 年度, 4 values)); key: frmKaikeiM saves by clsDB.update.
CREATE TABLE 会計科目マスタ (
  開始月 INTEGER,
  会計名コード TEXT,
  会計名 TEXT,
  項 TEXT,
  目 TEXT,
  節 TEXT,
  収支 TEXT,
  同一通帳管理 TEXT,
  備考 TEXT,
  項1 TEXT,
  年度 INTEGER,
  KCD INTEGER,
  CODE TEXT,
  納費目CD INTEGER,
  納学年 INTEGER,
  PRIMARY KEY (会計名コード, 年度)
);

-- Order forced by frmShusiInput3.vb:453-464 (28 values); SEQ is the key for clsDB.update (frmCSVIO, frmKamokuShukei).
CREATE TABLE 会計管理 (
  年度 INTEGER,
  年月日 DATETIME,
  会計名コード TEXT,
  支出調書 INTEGER,
  摘要 TEXT,
  支払先 TEXT,
  予算額 INTEGER,
  収入額 INTEGER,
  支出額 INTEGER,
  予算残額 INTEGER,
  通帳残額 INTEGER,
  当初予算 INTEGER,
  増減予算 INTEGER,
  同一通帳管理 TEXT,
  前年度予算額 INTEGER,
  比較増減 INTEGER,
  SEQ INTEGER PRIMARY KEY,
  予算取込フラグ INTEGER,
  収支 TEXT,
  項 TEXT,
  目 TEXT,
  節 TEXT,
  年 TEXT,
  月 TEXT,
  日 TEXT,
  元号 TEXT,
  伝番 INTEGER,
  西暦年度 INTEGER
);

-- Order forced by Module1.vb:303-311; key: frmKaikeiMeiM.vb:135 saves by clsDB.update.
CREATE TABLE 同一通帳管理 (
  項1 TEXT,
  項 TEXT,
  同一通帳管理 TEXT,
  年度 INTEGER,
  PRIMARY KEY (項1, 年度)
);

CREATE TABLE 摘要マスタ (
  摘要コード INTEGER PRIMARY KEY,
  摘要 TEXT
);

CREATE TABLE 摘要マスタ予算 (
  摘要コード INTEGER,
  摘要 TEXT
);

CREATE TABLE 支払先マスタ (
  支払先コード INTEGER PRIMARY KEY,
  支払先 TEXT
);

-- Order forced by frmChoshoSeetei.vb:211-240.
CREATE TABLE 出力調書マスタ (
  項1 TEXT,
  項 TEXT,
  支出調書 INTEGER,
  戻入調書 INTEGER,
  収入調書 INTEGER,
  戻出調書 INTEGER
);

-- Order forced by frmKessaisha.vb:217; frmPrnNikkei.vb:715 reads ordinals 1-3.
CREATE TABLE 書式決裁者マスタ (
  区分 INTEGER,
  決裁者1 TEXT,
  決裁者2 TEXT,
  決裁者3 TEXT,
  決裁者4 TEXT,
  決裁者5 TEXT,
  決裁者6 TEXT,
  決裁者7 TEXT
);

-- frmNendoChange.vb:20 reads ordinal 1 (元号). 開始西暦年 is the era's year 0.
CREATE TABLE 元号マスタ (
  NO INTEGER,
  元号 TEXT,
  開始西暦年 INTEGER
);
INSERT INTO 元号マスタ VALUES (1, '昭和', 1925);
INSERT INTO 元号マスタ VALUES (2, '平成', 1988);
INSERT INTO 元号マスタ VALUES (3, '令和', 2018);

-- Order forced by Module1.vb:357-368 (only SEQ and 年度 are named there).
CREATE TABLE 処理履歴 (
  SEQ INTEGER,
  処理 TEXT,
  内容 TEXT,
  日付 DATETIME,
  時刻 TEXT,
  年度 INTEGER,
  ユーザー TEXT
);

-- Four columns forced by frmStartMonth.vb:29 (values(2,0,0,0)); only SEQ and PRNDLG are named.
CREATE TABLE 管理 (
  SEQ INTEGER,
  PRNDLG INTEGER,
  予備1 INTEGER,
  予備2 INTEGER
);

-- Order forced by frmPrnKessansho.vb:539-547 (会計名 holds 節).
CREATE TABLE wk決算書備考 (
  西暦年 INTEGER,
  会計名コード TEXT,
  備考 TEXT,
  収支 INTEGER,
  会計名 TEXT,
  項 TEXT,
  目 TEXT
);
