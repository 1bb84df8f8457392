-- 002 local report work database (Module1.kaikeiMdbLocal = Data\KaikeiLocal.mdb, mdl_connLocal).
-- Every order below is forced by positional inserts without a column list.

-- frmKinsenSuitoBo.vb:163-185, frmPrnKinsenSito.vb:138-163 (21 values).
CREATE TABLE wk金銭出納簿 (
  年度 INTEGER,
  年月日 DATETIME,
  会計名コード TEXT,
  項 TEXT,
  目 TEXT,
  節 TEXT,
  摘要 TEXT,
  収入額 INTEGER,
  支出額 INTEGER,
  通帳残額 INTEGER,
  SEQ INTEGER,
  PAGE INTEGER,
  GYO INTEGER,
  LINE INTEGER,
  収入額S TEXT,
  支出額S TEXT,
  通帳残額S TEXT,
  摘要S TEXT,
  年 TEXT,
  月 TEXT,
  日 TEXT
);

-- frmYosanSeiriBo.vb:110-136, frmPrnYosanSeiri.vb:143-178 (22 values).
CREATE TABLE wk予算整理簿 (
  年度 INTEGER,
  年月日 DATETIME,
  会計名コード TEXT,
  項 TEXT,
  目 TEXT,
  節 TEXT,
  摘要 TEXT,
  収入予定額 INTEGER,
  収入額 INTEGER,
  収入未済額 INTEGER,
  SEQ INTEGER,
  PAGE INTEGER,
  GYO INTEGER,
  LINE INTEGER,
  収入予定額S TEXT,
  収入額S TEXT,
  収入未済額S TEXT,
  摘要S TEXT,
  年 TEXT,
  月 TEXT,
  日 TEXT,
  SEQS TEXT
);

-- frmPrnNikkei.vb:282-326 (19 values).
CREATE TABLE wk日計表 (
  年度 INTEGER,
  年月日 DATETIME,
  会計名コード TEXT,
  項 TEXT,
  目 TEXT,
  節 TEXT,
  摘要 TEXT,
  支払先 TEXT,
  支出額 INTEGER,
  SEQ INTEGER,
  PAGE INTEGER,
  GYO INTEGER,
  LINE INTEGER,
  支出額S TEXT,
  摘要S TEXT,
  支払先S TEXT,
  通帳残額 INTEGER,
  通帳残額S TEXT,
  SEQK INTEGER
);

-- frmPrnKessansho.vb:119-132 (25 values).
CREATE TABLE wk決算書 (
  年度 INTEGER,
  年月日 DATETIME,
  会計名コード TEXT,
  項 TEXT,
  目 TEXT,
  節 TEXT,
  摘要 TEXT,
  当初予算 INTEGER,
  増減予算 INTEGER,
  現予算額 INTEGER,
  収支額 INTEGER,
  過不足 INTEGER,
  SEQ INTEGER,
  PAGE INTEGER,
  GYO INTEGER,
  LINE INTEGER,
  当初予算S TEXT,
  増減予算S TEXT,
  現予算額S TEXT,
  収支額S TEXT,
  過不足S TEXT,
  摘要S TEXT,
  年 TEXT,
  月 TEXT,
  日 TEXT
);

-- frmPrnYosansho.vb:114-141 (21 values).
CREATE TABLE wk予算書 (
  年度 INTEGER,
  年月日 DATETIME,
  会計名コード TEXT,
  項 TEXT,
  目 TEXT,
  節 TEXT,
  摘要 TEXT,
  予算額 INTEGER,
  前年度予算額 INTEGER,
  比較増減 INTEGER,
  SEQ INTEGER,
  PAGE INTEGER,
  GYO INTEGER,
  LINE INTEGER,
  予算額S TEXT,
  前年度予算額S TEXT,
  比較増減S TEXT,
  摘要S TEXT,
  年 TEXT,
  月 TEXT,
  日 TEXT
);

-- frmPrnTukibetuSishutu.vb:286-328 (43 values). Detail rows are inserted with only
-- (会計名コード,項,目,節,SEQ,LINE) (:114), then 予算額/支出額N are added to (:156-170) and 年度 is
-- concatenated into the subtotal insert (:286), so those need defaults.
CREATE TABLE wk月別支出 (
  年度 INTEGER DEFAULT 0,
  年月日 DATETIME,
  会計名コード TEXT,
  項 TEXT,
  目 TEXT,
  節 TEXT,
  予算額 INTEGER DEFAULT 0,
  支出額1 INTEGER DEFAULT 0, 支出額2 INTEGER DEFAULT 0, 支出額3 INTEGER DEFAULT 0,
  支出額4 INTEGER DEFAULT 0, 支出額5 INTEGER DEFAULT 0, 支出額6 INTEGER DEFAULT 0,
  支出額7 INTEGER DEFAULT 0, 支出額8 INTEGER DEFAULT 0, 支出額9 INTEGER DEFAULT 0,
  支出額10 INTEGER DEFAULT 0, 支出額11 INTEGER DEFAULT 0, 支出額12 INTEGER DEFAULT 0,
  支出額0 INTEGER DEFAULT 0,
  支出額合計 INTEGER,
  予算残額 INTEGER,
  SEQ INTEGER,
  PAGE INTEGER,
  GYO INTEGER,
  LINE INTEGER,
  予算額S TEXT,
  支出額1S TEXT, 支出額2S TEXT, 支出額3S TEXT, 支出額4S TEXT, 支出額5S TEXT, 支出額6S TEXT,
  支出額7S TEXT, 支出額8S TEXT, 支出額9S TEXT, 支出額10S TEXT, 支出額11S TEXT, 支出額12S TEXT,
  支出額0S TEXT,
  支出額合計S TEXT,
  予算残額S TEXT,
  摘要S TEXT
);
