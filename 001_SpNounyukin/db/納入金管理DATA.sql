-- frmSeitoMenjo's database (C:\納入金管理\DATA\納入金管理DATA.mdb). 年度 is a date here (year(年度), #yyyy/04/01#).

-- Sort choices (frmSeitoMenjo.vb:189-197) also name 保護者番号, 生年月日 and 電話番号.
CREATE TABLE T_生徒テーブル (
  年度 DATETIME,
  生徒番号 INTEGER,
  姓 TEXT,
  名 TEXT,
  学 INTEGER,
  組 INTEGER,
  出席番号 INTEGER,
  保護者1 TEXT,
  児童コード TEXT,
  保護者番号 INTEGER,
  生年月日 DATETIME,
  電話番号 TEXT,
  地区CD INTEGER,
  援助免除フラグ INTEGER
);

-- Written through clsDB.update (frmSeitoMenjo.vb:499-516); a row is one exemption of one pupil.
CREATE TABLE T_徴収生徒免除テーブル (
  年度 DATETIME,
  生徒番号 INTEGER,
  免除ID INTEGER,
  費目CD INTEGER,
  保護者番号 INTEGER,
  設定額 INTEGER,
  上限額 INTEGER,
  "04_徴収額" INTEGER, "05_徴収額" INTEGER, "06_徴収額" INTEGER, "07_徴収額" INTEGER,
  "08_徴収額" INTEGER, "09_徴収額" INTEGER, "10_徴収額" INTEGER, "11_徴収額" INTEGER,
  "12_徴収額" INTEGER, "01_徴収額" INTEGER, "02_徴収額" INTEGER, "03_徴収額" INTEGER,
  合計_徴収額 INTEGER,
  "04_援助額" INTEGER, "05_援助額" INTEGER, "06_援助額" INTEGER, "07_援助額" INTEGER,
  "08_援助額" INTEGER, "09_援助額" INTEGER, "10_援助額" INTEGER, "11_援助額" INTEGER,
  "12_援助額" INTEGER, "01_援助額" INTEGER, "02_援助額" INTEGER, "03_援助額" INTEGER,
  合計_援助額 INTEGER,
  備考 TEXT,
  PRIMARY KEY (年度, 生徒番号, 免除ID, 費目CD)
);

CREATE TABLE T_会費マスタ (
  費目CD INTEGER,
  費目名 TEXT,
  学年 INTEGER
);

CREATE TABLE T_地区マスタ (
  地区CD INTEGER,
  地区名 TEXT
);
