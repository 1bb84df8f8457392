-- 002 Data\Kihon.mdb (__frm会計名, frm会計名.vb:17).
CREATE TABLE 会計名 (
  CD TEXT,
  会計名 TEXT
);
