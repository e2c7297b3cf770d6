-- Test.mdb (opened by LocalData.ConstrTest / WorkLogicTest): made from this file by the Jet/OleDb
-- stand-in (stubs/OleDb) when the .mdb is missing or older than this file.
-- The history and live tables of each product (<ModName>, <ModName>Real…) are made at run time by
-- LocalData.CreateTestSaveTable / CreateTestRealTable.

-- 存储设置: how often the test forms store history; 19 forms read Rows(0) and write every row back.
CREATE TABLE 存储设置 (
  ID INTEGER NOT NULL PRIMARY KEY,
  存储类型 VARCHAR(10),
  存储间隔 VARCHAR(10)
);
INSERT INTO 存储设置 (ID, 存储类型, 存储间隔) VALUES (1, '分钟', '5');

-- MSysObjects: Jet's list of the database's objects, as LocalData asks it whether a table exists
-- ("select name from MSysObjects where type=1 and flags=0 and name='…'": type 1 and flags 0 are
-- the user tables).
CREATE VIEW MSysObjects AS
  SELECT name, 1 AS type, 0 AS flags FROM sqlite_master WHERE type = 'table';
