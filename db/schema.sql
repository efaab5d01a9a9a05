-- AKsxt exam database, PostgreSQL dialect. Names are unquoted, so they fold to lower case;
-- SqlClient and DataTable find the code's names (HisID, op_NO, ...) case-insensitively.

CREATE OR REPLACE FUNCTION getdate() RETURNS timestamp LANGUAGE sql AS 'SELECT localtimestamp(3)';

CREATE TABLE grade (grade_ID int PRIMARY KEY, gradeName varchar(20));
CREATE TABLE depart (depart_ID int PRIMARY KEY, departName varchar(40), grade_ID int REFERENCES grade);
CREATE TABLE class (class_ID int PRIMARY KEY, className varchar(40), depart_ID int REFERENCES depart);
CREATE TABLE student (xh varchar(20) PRIMARY KEY, xm varchar(20) NOT NULL, class_ID int REFERENCES class);
CREATE VIEW V_student AS
  SELECT s.xh, s.xm, s.class_ID, c.className, d.departName, g.gradeName
  FROM student s LEFT JOIN class c ON c.class_ID = s.class_ID
  LEFT JOIN depart d ON d.depart_ID = c.depart_ID LEFT JOIN grade g ON g.grade_ID = d.grade_ID;

-- Courses; couflg 'AKS' marks "Access 数据库应用".
CREATE TABLE course (couid varchar(10) PRIMARY KEY, couName varchar(40), couflg varchar(10));

-- A paper: how many questions of each type 1..6 it holds, and the marks of one question of
-- types 1..3 (an operation question carries its own op_fen).
CREATE TABLE exampaper (paperID varchar(10) PRIMARY KEY, paperName varchar(40),
  n1 int DEFAULT 0, n2 int DEFAULT 0, n3 int DEFAULT 0, n4 int DEFAULT 0, n5 int DEFAULT 0, n6 int DEFAULT 0,
  f1 int DEFAULT 0, f2 int DEFAULT 0, f3 int DEFAULT 0);

-- Exam plans. CS "0" formal, "1" practice; OTime minutes before hand-in is allowed.
CREATE TABLE exampc (pcID int PRIMARY KEY, pcName varchar(60), couid varchar(10) REFERENCES course,
  Allow varchar(1) DEFAULT '1', SDate timestamp, EDate timestamp, CS varchar(1) DEFAULT '0',
  login boolean DEFAULT true, OTime int DEFAULT 0, Register varchar(20), express varchar(20),
  paperID varchar(10) REFERENCES exampaper, mf int DEFAULT 100, KSTime int DEFAULT 90);
CREATE TABLE examroom (roomID serial PRIMARY KEY, pcID int REFERENCES exampc, IPS varchar(15), IPE varchar(15));
CREATE VIEW V_examroom AS SELECT pcID, IPS, IPE FROM examroom;
-- The students on a plan's list.
CREATE TABLE examstu (pcID int REFERENCES exampc, xh varchar(20) REFERENCES student, PRIMARY KEY (pcID, xh));
CREATE VIEW V_examstu AS
  SELECT e.pcID, v.xh, v.xm, v.departName, v.className FROM examstu e JOIN V_student v ON v.xh = e.xh;

-- Question bank, one table a type; *_tmz and *_pxz are gzip'd RTF, op_ofile a gzip'd Access
-- file, op_answ one SQL query a line that passes when it returns a row.
CREATE TABLE bankC (chk_no varchar(10) PRIMARY KEY, chk_tmz bytea, chk_answ varchar(1), chk_pxz bytea);
CREATE TABLE bankF (fill_no varchar(10) PRIMARY KEY, fill_tmz bytea, fill_num int,
  fill_ans1 varchar(100), fill_ans2 varchar(100), fill_ans3 varchar(100), fill_pxz bytea);
CREATE TABLE bankJ (jud_no varchar(10) PRIMARY KEY, jud_tmz bytea, jud_answ varchar(1), jud_pxz bytea);
CREATE TABLE bankP (op_NO varchar(10) PRIMARY KEY, op_type int, op_tmz bytea, op_fname varchar(60),
  op_ofile bytea, op_fen int, op_pxz bytea, op_answ text);

-- One exam record. STATE: 0 drawn, 1 in exam, 6 handed in / paused, 7 stopped, 8 graded.
CREATE TABLE examHisM (HisID serial PRIMARY KEY, xh varchar(20), pcID int, jsjname varchar(60),
  IP varchar(15), CS varchar(1), STATE varchar(1) DEFAULT '0', RSJ int DEFAULT 0, DeTime int DEFAULT 0,
  ZSCORE int DEFAULT 0, TOPIC_M varchar(6), TOPIC_NO1 varchar(10), TOPIC_NO2 varchar(10),
  TOPIC_NO3 varchar(10), TOPIC_NO4 varchar(10), TOPIC_NO5 varchar(10), TOPIC_NO6 varchar(10),
  CTCS int DEFAULT 0, DLCS int DEFAULT 0, PFTime timestamp, LastTime timestamp,
  CJ1 real DEFAULT 0, CJ2 real DEFAULT 0, CJ3 real DEFAULT 0, CJ4 real DEFAULT 0,
  CJ5 real DEFAULT 0, CJ6 real DEFAULT 0, ZCJ real DEFAULT 0, ZZCJ real DEFAULT 0,
  ANS1 text DEFAULT '', ANS2 text DEFAULT '', ANS3 text DEFAULT '', ANS4 text DEFAULT '',
  ANS5 text DEFAULT '', ANS6 text DEFAULT '');
CREATE VIEW V_examHisM AS
  SELECT m.*, v.xm, v.departName, v.className, c.couflg
  FROM examHisM m LEFT JOIN V_student v ON v.xh = m.xh
  LEFT JOIN exampc p ON p.pcID = m.pcID LEFT JOIN course c ON c.couid = p.couid;

-- The questions drawn for one exam record, one row each.
CREATE TABLE examHisC (ID serial PRIMARY KEY, HisID int, rand int, chk_no varchar(10), chk_tmz bytea,
  chk_answ varchar(1), chk_au varchar(1), chk_fen int, chk_pxz bytea);
CREATE TABLE examHisF (ID serial PRIMARY KEY, HisID int, rand int, fill_no varchar(10), fill_tmz bytea,
  fill_num int, fill_ans1 varchar(100), fill_ans2 varchar(100), fill_ans3 varchar(100),
  fill_au1 varchar(100), fill_au2 varchar(100), fill_au3 varchar(100), fill_fen int, fill_pxz bytea);
CREATE TABLE examHisJ (ID serial PRIMARY KEY, HisID int, rand int, jud_no varchar(10), jud_tmz bytea,
  jud_answ varchar(1), jud_au varchar(1), jud_fen int, jud_pxz bytea);
CREATE TABLE examHisP (ID serial PRIMARY KEY, HisID int, op_NO varchar(10), op_tmz bytea,
  op_fname varchar(60), op_ofile bytea, op_ufile bytea, op_fen int, op_pxz bytea, op_answ text);

-- Draws the questions of paper paperid into examHisC/F/J/P for exam record hisid, sets
-- TOPIC_M, TOPIC_NO1..6, ZSCORE and STATE 1, and answers pmsg 'YES' or why it failed.
CREATE PROCEDURE sp_takepaper_ae(hisid int, paperid varchar, INOUT pmsg varchar DEFAULT NULL)
LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE
  h int := sp_takepaper_ae.hisid;
  p exampaper%ROWTYPE;
  tno varchar[] := ARRAY['T1', 'T2', 'T3', NULL, NULL, NULL];
  tm varchar := '';
  o varchar;
  z int;
BEGIN
  SELECT * INTO p FROM exampaper e WHERE e.paperID = sp_takepaper_ae.paperid;
  IF NOT FOUND THEN pmsg := '试卷类型 ' || sp_takepaper_ae.paperid || ' 不存在！'; RETURN; END IF;
  IF NOT EXISTS (SELECT 1 FROM examHisM m WHERE m.HisID = h) THEN pmsg := '考试记录不存在！'; RETURN; END IF;
  IF (SELECT count(*) FROM bankC) < p.n1 OR (SELECT count(*) FROM bankF) < p.n2
     OR (SELECT count(*) FROM bankJ) < p.n3 OR (SELECT count(*) FROM bankP b WHERE b.op_type = 4) < p.n4
     OR (SELECT count(*) FROM bankP b WHERE b.op_type = 5) < p.n5 OR (SELECT count(*) FROM bankP b WHERE b.op_type = 6) < p.n6 THEN
    pmsg := '题库中的试题不足，不能抽取试卷！'; RETURN;
  END IF;
  DELETE FROM examHisC c WHERE c.HisID = h; DELETE FROM examHisF f WHERE f.HisID = h;
  DELETE FROM examHisJ j WHERE j.HisID = h; DELETE FROM examHisP o WHERE o.HisID = h;
  INSERT INTO examHisC (HisID, rand, chk_no, chk_tmz, chk_answ, chk_fen, chk_pxz)
    SELECT h, row_number() OVER (), b.chk_no, b.chk_tmz, b.chk_answ, p.f1, b.chk_pxz
    FROM (SELECT * FROM bankC ORDER BY random() LIMIT p.n1) b;
  INSERT INTO examHisF (HisID, rand, fill_no, fill_tmz, fill_num, fill_ans1, fill_ans2, fill_ans3, fill_fen, fill_pxz)
    SELECT h, row_number() OVER (), b.fill_no, b.fill_tmz, b.fill_num, b.fill_ans1, b.fill_ans2, b.fill_ans3, p.f2, b.fill_pxz
    FROM (SELECT * FROM bankF ORDER BY random() LIMIT p.n2) b;
  INSERT INTO examHisJ (HisID, rand, jud_no, jud_tmz, jud_answ, jud_fen, jud_pxz)
    SELECT h, row_number() OVER (), b.jud_no, b.jud_tmz, b.jud_answ, p.f3, b.jud_pxz
    FROM (SELECT * FROM bankJ ORDER BY random() LIMIT p.n3) b;
  FOR t IN 4..6 LOOP
    IF (ARRAY[p.n4, p.n5, p.n6])[t - 3] > 0 THEN
      INSERT INTO examHisP (HisID, op_NO, op_tmz, op_fname, op_ofile, op_ufile, op_fen, op_pxz, op_answ)
        SELECT h, b.op_NO, b.op_tmz, b.op_fname, b.op_ofile, b.op_ofile, b.op_fen, b.op_pxz, b.op_answ
        FROM bankP b WHERE b.op_type = t ORDER BY random() LIMIT 1
        RETURNING op_NO INTO o;
      tno[t] := o;
    END IF;
  END LOOP;
  FOR t IN 1..6 LOOP
    tm := tm || CASE WHEN (ARRAY[p.n1, p.n2, p.n3, p.n4, p.n5, p.n6])[t] > 0 THEN '1' ELSE '0' END;
  END LOOP;
  z := p.n1 * p.f1 + p.n2 * p.f2 + p.n3 * p.f3
       + coalesce((SELECT sum(o.op_fen) FROM examHisP o WHERE o.HisID = h), 0);
  UPDATE examHisM m SET TOPIC_M = tm, TOPIC_NO1 = tno[1], TOPIC_NO2 = tno[2], TOPIC_NO3 = tno[3],
    TOPIC_NO4 = tno[4], TOPIC_NO5 = tno[5], TOPIC_NO6 = tno[6], ZSCORE = z, STATE = '1'
  WHERE m.HisID = h;
  pmsg := 'YES';
END $$;
