-- Data\Data.mdb of the DL/T645 meter reader (opened by WorkLogic): made from this file by the
-- Jet/OleDb stand-in (stubs/OleDb) when the .mdb is missing or older than this file.
-- Yes/No columns are never Null, as Jet's: a Null written to one is stored as No (0).

-- ModInfo: the meters on the line (FrmConnect). 编号 (FrmConnect's grid) and ID (the address
-- combos' ValueMember) both number the row: the trigger fills 编号 from ID on insert.
CREATE TABLE ModInfo (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  编号 INTEGER,
  模块地址 VARCHAR(12),
  协议 VARCHAR(20),
  FE个数 VARCHAR(2),
  是否通讯 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  通讯是否成功 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  通讯标志 VARCHAR(10)
);
CREATE TRIGGER ModInfo编号 AFTER INSERT ON ModInfo WHEN NEW.编号 IS NULL
BEGIN
  UPDATE ModInfo SET 编号 = NEW.ID WHERE ID = NEW.ID;
END;
INSERT INTO ModInfo (模块地址, 协议, FE个数, 是否通讯, 通讯是否成功) VALUES ('000000000001', 'DLT 645-2007', '4', 1, 0);

-- BasicOrder: the DL/T645-2007 data items of the read tree (FrmGatherS: 命令序号 not starting
-- with 4) and of the parameter tree (FrmGather: starting with 4). DI3..DI0 are unpadded upper-case
-- hex ('4', '0', 'FF'); 深度 is the tree position ("6.1.2"), sorted as text, NULL for the fields of
-- an item with 是否下挂 (same DI, in 命令序号 order); an FF in DI2..DI0 is a block of the rows that
-- fill the FF. Rows without a DI are the tree's headings.
CREATE TABLE BasicOrder (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  命令序号 VARCHAR(10),
  数据项名称 VARCHAR(60),
  DI3 VARCHAR(2),
  DI2 VARCHAR(2),
  DI1 VARCHAR(2),
  DI0 VARCHAR(2),
  数据格式 VARCHAR(30),
  数据长度 INTEGER,
  小数位数 INTEGER,
  单位 VARCHAR(10),
  读 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  写 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  深度 VARCHAR(20),
  符号位 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  是否下挂 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0
);
INSERT INTO BasicOrder VALUES (1, '00001', '电能量', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '1', 0, 0);
INSERT INTO BasicOrder VALUES (2, '00002', '组合有功', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '1.1', 0, 0);
INSERT INTO BasicOrder VALUES (3, '00003', '(当前)组合有功总电能', '0', '0', '0', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.1.1', 1, 0);
INSERT INTO BasicOrder VALUES (4, '00004', '(当前)组合有功费率1电能', '0', '0', '1', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.1.2', 1, 0);
INSERT INTO BasicOrder VALUES (5, '00005', '(当前)组合有功费率2电能', '0', '0', '2', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.1.3', 1, 0);
INSERT INTO BasicOrder VALUES (6, '00006', '(当前)组合有功费率3电能', '0', '0', '3', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.1.4', 1, 0);
INSERT INTO BasicOrder VALUES (7, '00007', '(当前)组合有功费率4电能', '0', '0', '4', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.1.5', 1, 0);
INSERT INTO BasicOrder VALUES (8, '00008', '(当前)组合有功电能数据块', '0', '0', 'FF', '0', 'XXXXXX.XX', 20, 2, 'kWh', 1, 0, '1.1.6', 1, 0);
INSERT INTO BasicOrder VALUES (9, '00009', '正向有功', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '1.2', 0, 0);
INSERT INTO BasicOrder VALUES (10, '00010', '(当前)正向有功总电能', '0', '1', '0', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.2.1', 0, 0);
INSERT INTO BasicOrder VALUES (11, '00011', '(当前)正向有功费率1电能', '0', '1', '1', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.2.2', 0, 0);
INSERT INTO BasicOrder VALUES (12, '00012', '(当前)正向有功费率2电能', '0', '1', '2', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.2.3', 0, 0);
INSERT INTO BasicOrder VALUES (13, '00013', '(当前)正向有功费率3电能', '0', '1', '3', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.2.4', 0, 0);
INSERT INTO BasicOrder VALUES (14, '00014', '(当前)正向有功费率4电能', '0', '1', '4', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.2.5', 0, 0);
INSERT INTO BasicOrder VALUES (15, '00015', '(当前)正向有功电能数据块', '0', '1', 'FF', '0', 'XXXXXX.XX', 20, 2, 'kWh', 1, 0, '1.2.6', 0, 0);
INSERT INTO BasicOrder VALUES (16, '00016', '反向有功', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '1.3', 0, 0);
INSERT INTO BasicOrder VALUES (17, '00017', '(当前)反向有功总电能', '0', '2', '0', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.3.1', 0, 0);
INSERT INTO BasicOrder VALUES (18, '00018', '(当前)反向有功费率1电能', '0', '2', '1', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.3.2', 0, 0);
INSERT INTO BasicOrder VALUES (19, '00019', '(当前)反向有功费率2电能', '0', '2', '2', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.3.3', 0, 0);
INSERT INTO BasicOrder VALUES (20, '00020', '(当前)反向有功费率3电能', '0', '2', '3', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.3.4', 0, 0);
INSERT INTO BasicOrder VALUES (21, '00021', '(当前)反向有功费率4电能', '0', '2', '4', '0', 'XXXXXX.XX', 4, 2, 'kWh', 1, 0, '1.3.5', 0, 0);
INSERT INTO BasicOrder VALUES (22, '00022', '(当前)反向有功电能数据块', '0', '2', 'FF', '0', 'XXXXXX.XX', 20, 2, 'kWh', 1, 0, '1.3.6', 0, 0);
INSERT INTO BasicOrder VALUES (23, '00023', '组合无功1', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '1.4', 0, 0);
INSERT INTO BasicOrder VALUES (24, '00024', '(当前)组合无功1总电能', '0', '3', '0', '0', 'XXXXXX.XX', 4, 2, 'kvarh', 1, 0, '1.4.1', 1, 0);
INSERT INTO BasicOrder VALUES (25, '00025', '(当前)组合无功1费率1电能', '0', '3', '1', '0', 'XXXXXX.XX', 4, 2, 'kvarh', 1, 0, '1.4.2', 1, 0);
INSERT INTO BasicOrder VALUES (26, '00026', '(当前)组合无功1费率2电能', '0', '3', '2', '0', 'XXXXXX.XX', 4, 2, 'kvarh', 1, 0, '1.4.3', 1, 0);
INSERT INTO BasicOrder VALUES (27, '00027', '(当前)组合无功1费率3电能', '0', '3', '3', '0', 'XXXXXX.XX', 4, 2, 'kvarh', 1, 0, '1.4.4', 1, 0);
INSERT INTO BasicOrder VALUES (28, '00028', '(当前)组合无功1费率4电能', '0', '3', '4', '0', 'XXXXXX.XX', 4, 2, 'kvarh', 1, 0, '1.4.5', 1, 0);
INSERT INTO BasicOrder VALUES (29, '00029', '(当前)组合无功1电能数据块', '0', '3', 'FF', '0', 'XXXXXX.XX', 20, 2, 'kvarh', 1, 0, '1.4.6', 1, 0);
INSERT INTO BasicOrder VALUES (30, '00030', '组合无功2', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '1.5', 0, 0);
INSERT INTO BasicOrder VALUES (31, '00031', '(当前)组合无功2总电能', '0', '4', '0', '0', 'XXXXXX.XX', 4, 2, 'kvarh', 1, 0, '1.5.1', 1, 0);
INSERT INTO BasicOrder VALUES (32, '00032', '(当前)组合无功2费率1电能', '0', '4', '1', '0', 'XXXXXX.XX', 4, 2, 'kvarh', 1, 0, '1.5.2', 1, 0);
INSERT INTO BasicOrder VALUES (33, '00033', '(当前)组合无功2费率2电能', '0', '4', '2', '0', 'XXXXXX.XX', 4, 2, 'kvarh', 1, 0, '1.5.3', 1, 0);
INSERT INTO BasicOrder VALUES (34, '00034', '(当前)组合无功2费率3电能', '0', '4', '3', '0', 'XXXXXX.XX', 4, 2, 'kvarh', 1, 0, '1.5.4', 1, 0);
INSERT INTO BasicOrder VALUES (35, '00035', '(当前)组合无功2费率4电能', '0', '4', '4', '0', 'XXXXXX.XX', 4, 2, 'kvarh', 1, 0, '1.5.5', 1, 0);
INSERT INTO BasicOrder VALUES (36, '00036', '(当前)组合无功2电能数据块', '0', '4', 'FF', '0', 'XXXXXX.XX', 20, 2, 'kvarh', 1, 0, '1.5.6', 1, 0);
INSERT INTO BasicOrder VALUES (37, '10001', '最大需量及发生时间', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '2', 0, 0);
INSERT INTO BasicOrder VALUES (38, '10002', '正向有功总最大需量及发生时间', '1', '1', '0', '0', 'XX.XXXX,YYMMDDhhmm', 8, 0, 'kW', 1, 0, '2.1', 0, 1);
INSERT INTO BasicOrder VALUES (39, '10003', '正向有功总最大需量', '1', '1', '0', '0', 'XX.XXXX', 3, 4, 'kW', 1, 0, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (40, '10004', '发生时间', '1', '1', '0', '0', 'YYMMDDhhmm', 5, 0, '', 1, 0, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (41, '10005', '反向有功总最大需量及发生时间', '1', '2', '0', '0', 'XX.XXXX,YYMMDDhhmm', 8, 0, 'kW', 1, 0, '2.2', 0, 1);
INSERT INTO BasicOrder VALUES (42, '10006', '反向有功总最大需量', '1', '2', '0', '0', 'XX.XXXX', 3, 4, 'kW', 1, 0, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (43, '10007', '发生时间', '1', '2', '0', '0', 'YYMMDDhhmm', 5, 0, '', 1, 0, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (44, '10008', '组合无功1总最大需量及发生时间', '1', '3', '0', '0', 'XX.XXXX,YYMMDDhhmm', 8, 0, 'kvar', 1, 0, '2.3', 0, 1);
INSERT INTO BasicOrder VALUES (45, '10009', '组合无功1总最大需量', '1', '3', '0', '0', 'XX.XXXX', 3, 4, 'kvar', 1, 0, NULL, 1, 0);
INSERT INTO BasicOrder VALUES (46, '10010', '发生时间', '1', '3', '0', '0', 'YYMMDDhhmm', 5, 0, '', 1, 0, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (47, '10011', '组合无功2总最大需量及发生时间', '1', '4', '0', '0', 'XX.XXXX,YYMMDDhhmm', 8, 0, 'kvar', 1, 0, '2.4', 0, 1);
INSERT INTO BasicOrder VALUES (48, '10012', '组合无功2总最大需量', '1', '4', '0', '0', 'XX.XXXX', 3, 4, 'kvar', 1, 0, NULL, 1, 0);
INSERT INTO BasicOrder VALUES (49, '10013', '发生时间', '1', '4', '0', '0', 'YYMMDDhhmm', 5, 0, '', 1, 0, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (50, '20001', '变量', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '3', 0, 0);
INSERT INTO BasicOrder VALUES (51, '20002', '电压', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '3.1', 0, 0);
INSERT INTO BasicOrder VALUES (52, '20003', 'A相电压', '2', '1', '1', '0', 'XXX.X', 2, 1, 'V', 1, 0, '3.1.1', 0, 0);
INSERT INTO BasicOrder VALUES (53, '20004', 'B相电压', '2', '1', '2', '0', 'XXX.X', 2, 1, 'V', 1, 0, '3.1.2', 0, 0);
INSERT INTO BasicOrder VALUES (54, '20005', 'C相电压', '2', '1', '3', '0', 'XXX.X', 2, 1, 'V', 1, 0, '3.1.3', 0, 0);
INSERT INTO BasicOrder VALUES (55, '20006', '电压数据块', '2', '1', 'FF', '0', 'XXX.X', 6, 1, 'V', 1, 0, '3.1.4', 0, 0);
INSERT INTO BasicOrder VALUES (56, '20007', '电流', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '3.2', 0, 0);
INSERT INTO BasicOrder VALUES (57, '20008', 'A相电流', '2', '2', '1', '0', 'XXX.XXX', 3, 3, 'A', 1, 0, '3.2.1', 1, 0);
INSERT INTO BasicOrder VALUES (58, '20009', 'B相电流', '2', '2', '2', '0', 'XXX.XXX', 3, 3, 'A', 1, 0, '3.2.2', 1, 0);
INSERT INTO BasicOrder VALUES (59, '20010', 'C相电流', '2', '2', '3', '0', 'XXX.XXX', 3, 3, 'A', 1, 0, '3.2.3', 1, 0);
INSERT INTO BasicOrder VALUES (60, '20011', '电流数据块', '2', '2', 'FF', '0', 'XXX.XXX', 9, 3, 'A', 1, 0, '3.2.4', 1, 0);
INSERT INTO BasicOrder VALUES (61, '20012', '瞬时有功功率', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '3.3', 0, 0);
INSERT INTO BasicOrder VALUES (62, '20013', '瞬时总有功功率', '2', '3', '0', '0', 'XX.XXXX', 3, 4, 'kW', 1, 0, '3.3.1', 1, 0);
INSERT INTO BasicOrder VALUES (63, '20014', '瞬时A相有功功率', '2', '3', '1', '0', 'XX.XXXX', 3, 4, 'kW', 1, 0, '3.3.2', 1, 0);
INSERT INTO BasicOrder VALUES (64, '20015', '瞬时B相有功功率', '2', '3', '2', '0', 'XX.XXXX', 3, 4, 'kW', 1, 0, '3.3.3', 1, 0);
INSERT INTO BasicOrder VALUES (65, '20016', '瞬时C相有功功率', '2', '3', '3', '0', 'XX.XXXX', 3, 4, 'kW', 1, 0, '3.3.4', 1, 0);
INSERT INTO BasicOrder VALUES (66, '20017', '瞬时有功功率数据块', '2', '3', 'FF', '0', 'XX.XXXX', 12, 4, 'kW', 1, 0, '3.3.5', 1, 0);
INSERT INTO BasicOrder VALUES (67, '20018', '瞬时无功功率', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '3.4', 0, 0);
INSERT INTO BasicOrder VALUES (68, '20019', '瞬时总无功功率', '2', '4', '0', '0', 'XX.XXXX', 3, 4, 'kvar', 1, 0, '3.4.1', 1, 0);
INSERT INTO BasicOrder VALUES (69, '20020', '瞬时A相无功功率', '2', '4', '1', '0', 'XX.XXXX', 3, 4, 'kvar', 1, 0, '3.4.2', 1, 0);
INSERT INTO BasicOrder VALUES (70, '20021', '瞬时B相无功功率', '2', '4', '2', '0', 'XX.XXXX', 3, 4, 'kvar', 1, 0, '3.4.3', 1, 0);
INSERT INTO BasicOrder VALUES (71, '20022', '瞬时C相无功功率', '2', '4', '3', '0', 'XX.XXXX', 3, 4, 'kvar', 1, 0, '3.4.4', 1, 0);
INSERT INTO BasicOrder VALUES (72, '20023', '瞬时无功功率数据块', '2', '4', 'FF', '0', 'XX.XXXX', 12, 4, 'kvar', 1, 0, '3.4.5', 1, 0);
INSERT INTO BasicOrder VALUES (73, '20024', '瞬时视在功率', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '3.5', 0, 0);
INSERT INTO BasicOrder VALUES (74, '20025', '瞬时总视在功率', '2', '5', '0', '0', 'XX.XXXX', 3, 4, 'kVA', 1, 0, '3.5.1', 1, 0);
INSERT INTO BasicOrder VALUES (75, '20026', '瞬时A相视在功率', '2', '5', '1', '0', 'XX.XXXX', 3, 4, 'kVA', 1, 0, '3.5.2', 1, 0);
INSERT INTO BasicOrder VALUES (76, '20027', '瞬时B相视在功率', '2', '5', '2', '0', 'XX.XXXX', 3, 4, 'kVA', 1, 0, '3.5.3', 1, 0);
INSERT INTO BasicOrder VALUES (77, '20028', '瞬时C相视在功率', '2', '5', '3', '0', 'XX.XXXX', 3, 4, 'kVA', 1, 0, '3.5.4', 1, 0);
INSERT INTO BasicOrder VALUES (78, '20029', '瞬时视在功率数据块', '2', '5', 'FF', '0', 'XX.XXXX', 12, 4, 'kVA', 1, 0, '3.5.5', 1, 0);
INSERT INTO BasicOrder VALUES (79, '20030', '功率因数', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '3.6', 0, 0);
INSERT INTO BasicOrder VALUES (80, '20031', '总功率因数', '2', '6', '0', '0', 'X.XXX', 2, 3, '', 1, 0, '3.6.1', 1, 0);
INSERT INTO BasicOrder VALUES (81, '20032', 'A相功率因数', '2', '6', '1', '0', 'X.XXX', 2, 3, '', 1, 0, '3.6.2', 1, 0);
INSERT INTO BasicOrder VALUES (82, '20033', 'B相功率因数', '2', '6', '2', '0', 'X.XXX', 2, 3, '', 1, 0, '3.6.3', 1, 0);
INSERT INTO BasicOrder VALUES (83, '20034', 'C相功率因数', '2', '6', '3', '0', 'X.XXX', 2, 3, '', 1, 0, '3.6.4', 1, 0);
INSERT INTO BasicOrder VALUES (84, '20035', '功率因数数据块', '2', '6', 'FF', '0', 'X.XXX', 8, 3, '', 1, 0, '3.6.5', 1, 0);
INSERT INTO BasicOrder VALUES (85, '20036', '相角', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '3.7', 0, 0);
INSERT INTO BasicOrder VALUES (86, '20037', 'A相相角', '2', '7', '1', '0', 'XXX.X', 2, 1, '°', 1, 0, '3.7.1', 0, 0);
INSERT INTO BasicOrder VALUES (87, '20038', 'B相相角', '2', '7', '2', '0', 'XXX.X', 2, 1, '°', 1, 0, '3.7.2', 0, 0);
INSERT INTO BasicOrder VALUES (88, '20039', 'C相相角', '2', '7', '3', '0', 'XXX.X', 2, 1, '°', 1, 0, '3.7.3', 0, 0);
INSERT INTO BasicOrder VALUES (89, '20040', '其他变量', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '3.8', 0, 0);
INSERT INTO BasicOrder VALUES (90, '20041', '零线电流', '2', '80', '0', '1', 'XXX.XXX', 3, 3, 'A', 1, 0, '3.8.1', 1, 0);
INSERT INTO BasicOrder VALUES (91, '20042', '电网频率', '2', '80', '0', '2', 'XX.XX', 2, 2, 'Hz', 1, 0, '3.8.2', 0, 0);
INSERT INTO BasicOrder VALUES (92, '20043', '一分钟有功总平均功率', '2', '80', '0', '3', 'XX.XXXX', 3, 4, 'kW', 1, 0, '3.8.3', 1, 0);
INSERT INTO BasicOrder VALUES (93, '20044', '表内温度', '2', '80', '0', '7', 'XXX.X', 2, 1, '℃', 1, 0, '3.8.4', 1, 0);
INSERT INTO BasicOrder VALUES (94, '20045', '时钟电池电压(内部)', '2', '80', '0', '8', 'XX.XX', 2, 2, 'V', 1, 0, '3.8.5', 0, 0);
INSERT INTO BasicOrder VALUES (95, '20046', '内部电池工作时间', '2', '80', '0', 'A', 'XXXXXXXX', 4, 0, '分', 1, 0, '3.8.6', 0, 0);
INSERT INTO BasicOrder VALUES (96, '30001', '事件记录', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '4', 0, 0);
INSERT INTO BasicOrder VALUES (97, '30002', '编程总次数', '3', '30', '0', '0', 'XXXXXX', 3, 0, '次', 1, 0, '4.1', 0, 0);
INSERT INTO BasicOrder VALUES (98, '30003', '电表清零总次数', '3', '30', '1', '0', 'XXXXXX', 3, 0, '次', 1, 0, '4.2', 0, 0);
INSERT INTO BasicOrder VALUES (99, '30004', '需量清零总次数', '3', '30', '2', '0', 'XXXXXX', 3, 0, '次', 1, 0, '4.3', 0, 0);
INSERT INTO BasicOrder VALUES (100, '30005', '事件清零总次数', '3', '30', '3', '0', 'XXXXXX', 3, 0, '次', 1, 0, '4.4', 0, 0);
INSERT INTO BasicOrder VALUES (101, '30006', '校时总次数', '3', '30', '4', '0', 'XXXXXX', 3, 0, '次', 1, 0, '4.5', 0, 0);
INSERT INTO BasicOrder VALUES (102, '30007', '时段表编程总次数', '3', '30', '5', '0', 'XXXXXX', 3, 0, '次', 1, 0, '4.6', 0, 0);
INSERT INTO BasicOrder VALUES (103, '50001', '冻结数据', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '5', 0, 0);
INSERT INTO BasicOrder VALUES (104, '50002', '(上1次)定时冻结时间', '5', '0', '0', '1', 'YYMMDDhhmm', 5, 0, '', 1, 0, '5.1', 0, 0);
INSERT INTO BasicOrder VALUES (105, '50003', '(上1次)定时冻结正向有功最大需量及发生时间', '5', '0', '9', '1', 'XX.XXXX,YYMMDDhhmm', 40, 0, 'kW', 1, 0, '5.2', 0, 0);
INSERT INTO BasicOrder VALUES (106, '50004', '(上1次)定时冻结反向有功最大需量及发生时间', '5', '0', 'A', '1', 'XX.XXXX,YYMMDDhhmm', 40, 0, 'kW', 1, 0, '5.3', 0, 0);
INSERT INTO BasicOrder VALUES (107, '50005', '(上1次)定时冻结变量数据', '5', '0', '10', '1', 'XX.XXXX', 24, 4, '', 1, 0, '5.4', 0, 1);
INSERT INTO BasicOrder VALUES (108, '50006', '冻结总有功功率', '5', '0', '10', '1', 'XX.XXXX', 3, 4, 'kW', 1, 0, NULL, 1, 0);
INSERT INTO BasicOrder VALUES (109, '50007', '冻结A相有功功率', '5', '0', '10', '1', 'XX.XXXX', 3, 4, 'kW', 1, 0, NULL, 1, 0);
INSERT INTO BasicOrder VALUES (110, '50008', '冻结B相有功功率', '5', '0', '10', '1', 'XX.XXXX', 3, 4, 'kW', 1, 0, NULL, 1, 0);
INSERT INTO BasicOrder VALUES (111, '50009', '冻结C相有功功率', '5', '0', '10', '1', 'XX.XXXX', 3, 4, 'kW', 1, 0, NULL, 1, 0);
INSERT INTO BasicOrder VALUES (112, '50010', '冻结总无功功率', '5', '0', '10', '1', 'XX.XXXX', 3, 4, 'kvar', 1, 0, NULL, 1, 0);
INSERT INTO BasicOrder VALUES (113, '50011', '冻结A相无功功率', '5', '0', '10', '1', 'XX.XXXX', 3, 4, 'kvar', 1, 0, NULL, 1, 0);
INSERT INTO BasicOrder VALUES (114, '50012', '冻结B相无功功率', '5', '0', '10', '1', 'XX.XXXX', 3, 4, 'kvar', 1, 0, NULL, 1, 0);
INSERT INTO BasicOrder VALUES (115, '50013', '冻结C相无功功率', '5', '0', '10', '1', 'XX.XXXX', 3, 4, 'kvar', 1, 0, NULL, 1, 0);
INSERT INTO BasicOrder VALUES (116, '40001', '参变量', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '6', 0, 0);
INSERT INTO BasicOrder VALUES (117, '40002', '日期时间及需量参数', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '6.1', 0, 0);
INSERT INTO BasicOrder VALUES (118, '40003', '日期及星期(其中0代表星期天)', '4', '0', '1', '1', 'YYMMDDWW', 4, 0, '', 1, 1, '6.1.1', 0, 0);
INSERT INTO BasicOrder VALUES (119, '40004', '时间', '4', '0', '1', '2', 'hhmmss', 3, 0, '', 1, 1, '6.1.2', 0, 0);
INSERT INTO BasicOrder VALUES (120, '40005', '最大需量周期', '4', '0', '1', '3', 'NN', 1, 0, '分', 1, 1, '6.1.3', 0, 0);
INSERT INTO BasicOrder VALUES (121, '40006', '滑差时间', '4', '0', '1', '4', 'NN', 1, 0, '分', 1, 1, '6.1.4', 0, 0);
INSERT INTO BasicOrder VALUES (122, '40007', '校表脉冲宽度', '4', '0', '1', '5', 'XXXX', 2, 0, '毫秒', 1, 1, '6.1.5', 0, 0);
INSERT INTO BasicOrder VALUES (123, '40008', '两套时区表切换时间', '4', '0', '1', '6', 'YYMMDDhhmm', 5, 0, '', 1, 1, '6.1.6', 0, 0);
INSERT INTO BasicOrder VALUES (124, '40009', '两套日时段表切换时间', '4', '0', '1', '7', 'YYMMDDhhmm', 5, 0, '', 1, 1, '6.1.7', 0, 0);
INSERT INTO BasicOrder VALUES (125, '40010', '时区时段数', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '6.2', 0, 0);
INSERT INTO BasicOrder VALUES (126, '40011', '年时区数', '4', '0', '2', '1', 'NN', 1, 0, '', 1, 1, '6.2.1', 0, 0);
INSERT INTO BasicOrder VALUES (127, '40012', '日时段表数', '4', '0', '2', '2', 'NN', 1, 0, '', 1, 1, '6.2.2', 0, 0);
INSERT INTO BasicOrder VALUES (128, '40013', '日时段数(每日切换数)', '4', '0', '2', '3', 'NN', 1, 0, '', 1, 1, '6.2.3', 0, 0);
INSERT INTO BasicOrder VALUES (129, '40014', '费率数', '4', '0', '2', '4', 'NN', 1, 0, '', 1, 1, '6.2.4', 0, 0);
INSERT INTO BasicOrder VALUES (130, '40015', '公共假日数', '4', '0', '2', '5', 'NNNN', 2, 0, '', 1, 1, '6.2.5', 0, 0);
INSERT INTO BasicOrder VALUES (131, '40016', '显示参数', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '6.3', 0, 0);
INSERT INTO BasicOrder VALUES (132, '40017', '自动循环显示屏数', '4', '0', '3', '1', 'NN', 1, 0, '', 1, 1, '6.3.1', 0, 0);
INSERT INTO BasicOrder VALUES (133, '40018', '每屏显示时间', '4', '0', '3', '2', 'NN', 1, 0, '秒', 1, 1, '6.3.2', 0, 0);
INSERT INTO BasicOrder VALUES (134, '40019', '显示电能小数位数', '4', '0', '3', '3', 'NN', 1, 0, '位', 1, 1, '6.3.3', 0, 0);
INSERT INTO BasicOrder VALUES (135, '40020', '显示功率(最大需量)小数位数', '4', '0', '3', '4', 'NN', 1, 0, '位', 1, 1, '6.3.4', 0, 0);
INSERT INTO BasicOrder VALUES (136, '40021', '按键循环显示屏数', '4', '0', '3', '5', 'NN', 1, 0, '', 1, 1, '6.3.5', 0, 0);
INSERT INTO BasicOrder VALUES (137, '40022', '表计信息', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '6.4', 0, 0);
INSERT INTO BasicOrder VALUES (138, '40023', '通信地址', '4', '0', '4', '1', 'NNNNNNNNNNNN', 6, 0, '', 1, 0, '6.4.1', 0, 0);
INSERT INTO BasicOrder VALUES (139, '40024', '表号', '4', '0', '4', '2', 'NNNNNNNNNNNN', 6, 0, '', 1, 1, '6.4.2', 0, 0);
INSERT INTO BasicOrder VALUES (140, '40025', '资产管理编码(ASCII码)', '4', '0', '4', '3', 'XX…XX', 32, 0, '', 1, 1, '6.4.3', 0, 0);
INSERT INTO BasicOrder VALUES (141, '40026', '额定电压(ASCII码)', '4', '0', '4', '4', 'XXXXXX', 6, 0, '', 1, 0, '6.4.4', 0, 0);
INSERT INTO BasicOrder VALUES (142, '40027', '额定电流/基本电流(ASCII码)', '4', '0', '4', '5', 'XXXXXX', 6, 0, '', 1, 0, '6.4.5', 0, 0);
INSERT INTO BasicOrder VALUES (143, '40028', '最大电流(ASCII码)', '4', '0', '4', '6', 'XXXXXX', 6, 0, '', 1, 0, '6.4.6', 0, 0);
INSERT INTO BasicOrder VALUES (144, '40029', '有功准确度等级(ASCII码)', '4', '0', '4', '7', 'XXXX', 4, 0, '', 1, 0, '6.4.7', 0, 0);
INSERT INTO BasicOrder VALUES (145, '40030', '电表有功常数', '4', '0', '4', '9', 'XXXXXX', 3, 0, 'imp/kWh', 1, 0, '6.4.8', 0, 0);
INSERT INTO BasicOrder VALUES (146, '40031', '电表型号(ASCII码)', '4', '0', '4', 'B', 'XX…XX', 10, 0, '', 1, 0, '6.4.9', 0, 0);
INSERT INTO BasicOrder VALUES (147, '40032', '状态字及特征字', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '6.5', 0, 0);
INSERT INTO BasicOrder VALUES (148, '40033', '电表运行状态字1', '4', '0', '5', '1', 'XXXX', 2, 0, '', 1, 0, '6.5.1', 0, 0);
INSERT INTO BasicOrder VALUES (149, '40034', '有功组合方式特征字', '4', '0', '6', '1', 'NN', 1, 0, '', 1, 1, '6.5.2', 0, 0);
INSERT INTO BasicOrder VALUES (150, '40035', '无功组合方式1特征字', '4', '0', '6', '2', 'NN', 1, 0, '', 1, 1, '6.5.3', 0, 0);
INSERT INTO BasicOrder VALUES (151, '40036', '无功组合方式2特征字', '4', '0', '6', '3', 'NN', 1, 0, '', 1, 1, '6.5.4', 0, 0);
INSERT INTO BasicOrder VALUES (152, '40037', '调制型红外光口通信速率特征字', '4', '0', '7', '1', 'NN', 1, 0, '', 1, 1, '6.5.5', 0, 0);
INSERT INTO BasicOrder VALUES (153, '40038', '通信口1通信速率特征字', '4', '0', '7', '3', 'NN', 1, 0, '', 1, 1, '6.5.6', 0, 0);
INSERT INTO BasicOrder VALUES (154, '40039', '周休日特征字', '4', '0', '8', '1', 'NN', 1, 0, '', 1, 1, '6.5.7', 0, 0);
INSERT INTO BasicOrder VALUES (155, '40040', '周休日采用的日时段表号', '4', '0', '8', '2', 'NN', 1, 0, '', 1, 1, '6.5.8', 0, 0);
INSERT INTO BasicOrder VALUES (156, '40041', '负荷记录模式字', '4', '0', '9', '1', 'NN', 1, 0, '', 1, 1, '6.5.9', 0, 0);
INSERT INTO BasicOrder VALUES (157, '40042', '负荷记录及结算日', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '6.6', 0, 0);
INSERT INTO BasicOrder VALUES (158, '40043', '冻结数据模式字', '4', '0', '9', '2', 'NN', 1, 0, '', 1, 1, '6.6.1', 0, 0);
INSERT INTO BasicOrder VALUES (159, '40044', '负荷记录起始时间', '4', '0', 'A', '1', 'MMDDhhmm', 4, 0, '', 1, 1, '6.6.2', 0, 0);
INSERT INTO BasicOrder VALUES (160, '40045', '第1类负荷记录间隔时间', '4', '0', 'A', '2', 'NNNN', 2, 0, '分', 1, 1, '6.6.3', 0, 0);
INSERT INTO BasicOrder VALUES (161, '40046', '每月第1结算日', '4', '0', 'B', '1', 'DDhh', 2, 0, '', 1, 1, '6.6.4', 0, 0);
INSERT INTO BasicOrder VALUES (162, '40047', '每月第2结算日', '4', '0', 'B', '2', 'DDhh', 2, 0, '', 1, 1, '6.6.5', 0, 0);
INSERT INTO BasicOrder VALUES (163, '40048', '每月第3结算日', '4', '0', 'B', '3', 'DDhh', 2, 0, '', 1, 1, '6.6.6', 0, 0);
INSERT INTO BasicOrder VALUES (164, '40049', '限值参数', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '6.7', 0, 0);
INSERT INTO BasicOrder VALUES (165, '40050', '正向有功功率上限值', '4', '0', 'E', '1', 'XX.XXXX', 3, 4, 'kW', 1, 1, '6.7.1', 0, 0);
INSERT INTO BasicOrder VALUES (166, '40051', '反向有功功率上限值', '4', '0', 'E', '2', 'XX.XXXX', 3, 4, 'kW', 1, 1, '6.7.2', 0, 0);
INSERT INTO BasicOrder VALUES (167, '40052', '电压上限值', '4', '0', 'E', '3', 'XXX.X', 2, 1, 'V', 1, 1, '6.7.3', 0, 0);
INSERT INTO BasicOrder VALUES (168, '40053', '电压下限值', '4', '0', 'E', '4', 'XXX.X', 2, 1, 'V', 1, 1, '6.7.4', 0, 0);
INSERT INTO BasicOrder VALUES (169, '40054', '第一套时区表及日时段表', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '6.8', 0, 0);
INSERT INTO BasicOrder VALUES (170, '40055', '第一套时区表数据', '4', '1', '0', '0', 'MMDDNN', 42, 0, '', 1, 1, '6.8.1', 0, 1);
INSERT INTO BasicOrder VALUES (171, '40056', '第1时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (172, '40057', '第2时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (173, '40058', '第3时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (174, '40059', '第4时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (175, '40060', '第5时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (176, '40061', '第6时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (177, '40062', '第7时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (178, '40063', '第8时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (179, '40064', '第9时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (180, '40065', '第10时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (181, '40066', '第11时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (182, '40067', '第12时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (183, '40068', '第13时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (184, '40069', '第14时区起始日期及日时段表号', '4', '1', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (185, '40070', '第一套第1日时段表数据', '4', '1', '0', '1', 'hhmmNN', 42, 0, '', 1, 1, '6.8.2', 0, 1);
INSERT INTO BasicOrder VALUES (186, '40071', '第1时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (187, '40072', '第2时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (188, '40073', '第3时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (189, '40074', '第4时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (190, '40075', '第5时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (191, '40076', '第6时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (192, '40077', '第7时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (193, '40078', '第8时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (194, '40079', '第9时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (195, '40080', '第10时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (196, '40081', '第11时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (197, '40082', '第12时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (198, '40083', '第13时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (199, '40084', '第14时段起始时间及费率号', '4', '1', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (200, '40085', '第一套第2日时段表数据', '4', '1', '0', '2', 'hhmmNN', 42, 0, '', 1, 1, '6.8.3', 0, 1);
INSERT INTO BasicOrder VALUES (201, '40086', '第1时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (202, '40087', '第2时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (203, '40088', '第3时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (204, '40089', '第4时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (205, '40090', '第5时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (206, '40091', '第6时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (207, '40092', '第7时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (208, '40093', '第8时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (209, '40094', '第9时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (210, '40095', '第10时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (211, '40096', '第11时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (212, '40097', '第12时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (213, '40098', '第13时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (214, '40099', '第14时段起始时间及费率号', '4', '1', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (215, '40100', '第一套第3日时段表数据', '4', '1', '0', '3', 'hhmmNN', 42, 0, '', 1, 1, '6.8.4', 0, 1);
INSERT INTO BasicOrder VALUES (216, '40101', '第1时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (217, '40102', '第2时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (218, '40103', '第3时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (219, '40104', '第4时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (220, '40105', '第5时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (221, '40106', '第6时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (222, '40107', '第7时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (223, '40108', '第8时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (224, '40109', '第9时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (225, '40110', '第10时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (226, '40111', '第11时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (227, '40112', '第12时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (228, '40113', '第13时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (229, '40114', '第14时段起始时间及费率号', '4', '1', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (230, '40115', '第一套第4日时段表数据', '4', '1', '0', '4', 'hhmmNN', 42, 0, '', 1, 1, '6.8.5', 0, 1);
INSERT INTO BasicOrder VALUES (231, '40116', '第1时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (232, '40117', '第2时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (233, '40118', '第3时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (234, '40119', '第4时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (235, '40120', '第5时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (236, '40121', '第6时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (237, '40122', '第7时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (238, '40123', '第8时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (239, '40124', '第9时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (240, '40125', '第10时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (241, '40126', '第11时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (242, '40127', '第12时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (243, '40128', '第13时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (244, '40129', '第14时段起始时间及费率号', '4', '1', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (245, '40130', '第一套第5日时段表数据', '4', '1', '0', '5', 'hhmmNN', 42, 0, '', 1, 1, '6.8.6', 0, 1);
INSERT INTO BasicOrder VALUES (246, '40131', '第1时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (247, '40132', '第2时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (248, '40133', '第3时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (249, '40134', '第4时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (250, '40135', '第5时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (251, '40136', '第6时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (252, '40137', '第7时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (253, '40138', '第8时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (254, '40139', '第9时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (255, '40140', '第10时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (256, '40141', '第11时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (257, '40142', '第12时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (258, '40143', '第13时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (259, '40144', '第14时段起始时间及费率号', '4', '1', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (260, '40145', '第一套第6日时段表数据', '4', '1', '0', '6', 'hhmmNN', 42, 0, '', 1, 1, '6.8.7', 0, 1);
INSERT INTO BasicOrder VALUES (261, '40146', '第1时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (262, '40147', '第2时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (263, '40148', '第3时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (264, '40149', '第4时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (265, '40150', '第5时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (266, '40151', '第6时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (267, '40152', '第7时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (268, '40153', '第8时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (269, '40154', '第9时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (270, '40155', '第10时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (271, '40156', '第11时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (272, '40157', '第12时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (273, '40158', '第13时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (274, '40159', '第14时段起始时间及费率号', '4', '1', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (275, '40160', '第一套第7日时段表数据', '4', '1', '0', '7', 'hhmmNN', 42, 0, '', 1, 1, '6.8.8', 0, 1);
INSERT INTO BasicOrder VALUES (276, '40161', '第1时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (277, '40162', '第2时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (278, '40163', '第3时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (279, '40164', '第4时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (280, '40165', '第5时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (281, '40166', '第6时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (282, '40167', '第7时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (283, '40168', '第8时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (284, '40169', '第9时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (285, '40170', '第10时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (286, '40171', '第11时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (287, '40172', '第12时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (288, '40173', '第13时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (289, '40174', '第14时段起始时间及费率号', '4', '1', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (290, '40175', '第一套第8日时段表数据', '4', '1', '0', '8', 'hhmmNN', 42, 0, '', 1, 1, '6.8.9', 0, 1);
INSERT INTO BasicOrder VALUES (291, '40176', '第1时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (292, '40177', '第2时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (293, '40178', '第3时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (294, '40179', '第4时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (295, '40180', '第5时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (296, '40181', '第6时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (297, '40182', '第7时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (298, '40183', '第8时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (299, '40184', '第9时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (300, '40185', '第10时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (301, '40186', '第11时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (302, '40187', '第12时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (303, '40188', '第13时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (304, '40189', '第14时段起始时间及费率号', '4', '1', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (305, '40190', '第二套时区表及日时段表', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '6.9', 0, 0);
INSERT INTO BasicOrder VALUES (306, '40191', '第二套时区表数据', '4', '2', '0', '0', 'MMDDNN', 42, 0, '', 1, 1, '6.9.1', 0, 1);
INSERT INTO BasicOrder VALUES (307, '40192', '第1时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (308, '40193', '第2时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (309, '40194', '第3时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (310, '40195', '第4时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (311, '40196', '第5时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (312, '40197', '第6时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (313, '40198', '第7时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (314, '40199', '第8时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (315, '40200', '第9时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (316, '40201', '第10时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (317, '40202', '第11时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (318, '40203', '第12时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (319, '40204', '第13时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (320, '40205', '第14时区起始日期及日时段表号', '4', '2', '0', '0', 'MMDDNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (321, '40206', '第二套第1日时段表数据', '4', '2', '0', '1', 'hhmmNN', 42, 0, '', 1, 1, '6.9.2', 0, 1);
INSERT INTO BasicOrder VALUES (322, '40207', '第1时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (323, '40208', '第2时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (324, '40209', '第3时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (325, '40210', '第4时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (326, '40211', '第5时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (327, '40212', '第6时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (328, '40213', '第7时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (329, '40214', '第8时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (330, '40215', '第9时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (331, '40216', '第10时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (332, '40217', '第11时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (333, '40218', '第12时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (334, '40219', '第13时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (335, '40220', '第14时段起始时间及费率号', '4', '2', '0', '1', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (336, '40221', '第二套第2日时段表数据', '4', '2', '0', '2', 'hhmmNN', 42, 0, '', 1, 1, '6.9.3', 0, 1);
INSERT INTO BasicOrder VALUES (337, '40222', '第1时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (338, '40223', '第2时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (339, '40224', '第3时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (340, '40225', '第4时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (341, '40226', '第5时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (342, '40227', '第6时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (343, '40228', '第7时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (344, '40229', '第8时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (345, '40230', '第9时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (346, '40231', '第10时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (347, '40232', '第11时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (348, '40233', '第12时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (349, '40234', '第13时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (350, '40235', '第14时段起始时间及费率号', '4', '2', '0', '2', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (351, '40236', '第二套第3日时段表数据', '4', '2', '0', '3', 'hhmmNN', 42, 0, '', 1, 1, '6.9.4', 0, 1);
INSERT INTO BasicOrder VALUES (352, '40237', '第1时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (353, '40238', '第2时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (354, '40239', '第3时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (355, '40240', '第4时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (356, '40241', '第5时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (357, '40242', '第6时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (358, '40243', '第7时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (359, '40244', '第8时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (360, '40245', '第9时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (361, '40246', '第10时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (362, '40247', '第11时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (363, '40248', '第12时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (364, '40249', '第13时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (365, '40250', '第14时段起始时间及费率号', '4', '2', '0', '3', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (366, '40251', '第二套第4日时段表数据', '4', '2', '0', '4', 'hhmmNN', 42, 0, '', 1, 1, '6.9.5', 0, 1);
INSERT INTO BasicOrder VALUES (367, '40252', '第1时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (368, '40253', '第2时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (369, '40254', '第3时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (370, '40255', '第4时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (371, '40256', '第5时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (372, '40257', '第6时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (373, '40258', '第7时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (374, '40259', '第8时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (375, '40260', '第9时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (376, '40261', '第10时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (377, '40262', '第11时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (378, '40263', '第12时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (379, '40264', '第13时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (380, '40265', '第14时段起始时间及费率号', '4', '2', '0', '4', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (381, '40266', '第二套第5日时段表数据', '4', '2', '0', '5', 'hhmmNN', 42, 0, '', 1, 1, '6.9.6', 0, 1);
INSERT INTO BasicOrder VALUES (382, '40267', '第1时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (383, '40268', '第2时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (384, '40269', '第3时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (385, '40270', '第4时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (386, '40271', '第5时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (387, '40272', '第6时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (388, '40273', '第7时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (389, '40274', '第8时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (390, '40275', '第9时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (391, '40276', '第10时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (392, '40277', '第11时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (393, '40278', '第12时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (394, '40279', '第13时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (395, '40280', '第14时段起始时间及费率号', '4', '2', '0', '5', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (396, '40281', '第二套第6日时段表数据', '4', '2', '0', '6', 'hhmmNN', 42, 0, '', 1, 1, '6.9.7', 0, 1);
INSERT INTO BasicOrder VALUES (397, '40282', '第1时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (398, '40283', '第2时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (399, '40284', '第3时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (400, '40285', '第4时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (401, '40286', '第5时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (402, '40287', '第6时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (403, '40288', '第7时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (404, '40289', '第8时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (405, '40290', '第9时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (406, '40291', '第10时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (407, '40292', '第11时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (408, '40293', '第12时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (409, '40294', '第13时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (410, '40295', '第14时段起始时间及费率号', '4', '2', '0', '6', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (411, '40296', '第二套第7日时段表数据', '4', '2', '0', '7', 'hhmmNN', 42, 0, '', 1, 1, '6.9.8', 0, 1);
INSERT INTO BasicOrder VALUES (412, '40297', '第1时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (413, '40298', '第2时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (414, '40299', '第3时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (415, '40300', '第4时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (416, '40301', '第5时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (417, '40302', '第6时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (418, '40303', '第7时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (419, '40304', '第8时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (420, '40305', '第9时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (421, '40306', '第10时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (422, '40307', '第11时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (423, '40308', '第12时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (424, '40309', '第13时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (425, '40310', '第14时段起始时间及费率号', '4', '2', '0', '7', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (426, '40311', '第二套第8日时段表数据', '4', '2', '0', '8', 'hhmmNN', 42, 0, '', 1, 1, '6.9.9', 0, 1);
INSERT INTO BasicOrder VALUES (427, '40312', '第1时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (428, '40313', '第2时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (429, '40314', '第3时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (430, '40315', '第4时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (431, '40316', '第5时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (432, '40317', '第6时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (433, '40318', '第7时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (434, '40319', '第8时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (435, '40320', '第9时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (436, '40321', '第10时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (437, '40322', '第11时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (438, '40323', '第12时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (439, '40324', '第13时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (440, '40325', '第14时段起始时间及费率号', '4', '2', '0', '8', 'hhmmNN', 3, 0, '', 1, 1, NULL, 0, 0);
INSERT INTO BasicOrder VALUES (441, '40326', '公共假日', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL, 1, 0, '7', 0, 0);
INSERT INTO BasicOrder VALUES (442, '40327', '第1公共假日日期及日时段表号', '4', '3', '0', '1', 'YYMMDDNN', 4, 0, '', 1, 1, '7.1', 0, 0);
INSERT INTO BasicOrder VALUES (443, '40328', '第2公共假日日期及日时段表号', '4', '3', '0', '2', 'YYMMDDNN', 4, 0, '', 1, 1, '7.2', 0, 0);
INSERT INTO BasicOrder VALUES (444, '40329', '第3公共假日日期及日时段表号', '4', '3', '0', '3', 'YYMMDDNN', 4, 0, '', 1, 1, '7.3', 0, 0);
INSERT INTO BasicOrder VALUES (445, '40330', '第4公共假日日期及日时段表号', '4', '3', '0', '4', 'YYMMDDNN', 4, 0, '', 1, 1, '7.4', 0, 0);

-- RealOrder: the reading/setting plan (FrmGather, FrmGatherS). Ordinals 4–7 are DI3..DI0, read by
-- position.
CREATE TABLE RealOrder (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  时间 VARCHAR(20),
  命令序号 VARCHAR(10),
  数据项名称 VARCHAR(60),
  DI3 VARCHAR(2),
  DI2 VARCHAR(2),
  DI1 VARCHAR(2),
  DI0 VARCHAR(2),
  数据格式 VARCHAR(30),
  数据长度 INTEGER,
  小数位数 INTEGER,
  单位 VARCHAR(10),
  读 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  写 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  深度 VARCHAR(20),
  符号位 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  是否下挂 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  当前命令 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  后续帧 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  数据块 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  当前块 INTEGER,
  是否完成 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  地址 VARCHAR(12),
  检测次数 INTEGER,
  重复测试 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0
);

-- RealData: one result row per item of the plan (and per field or block member). 导出数据 of
-- 数据读取 leaves out columns 0 and 6 (编号, 设置数据), which its grid hides.
CREATE TABLE RealData (
  编号 INTEGER PRIMARY KEY AUTOINCREMENT,
  时间 VARCHAR(20),
  数据项名称 VARCHAR(60),
  标识编码 VARCHAR(8),
  数据值 VARCHAR(100),
  单位 VARCHAR(10),
  设置数据 VARCHAR(100),
  操作结果 VARCHAR(50),
  地址 VARCHAR(12),
  命令序号 VARCHAR(10),
  深度 VARCHAR(20),
  数据块标识编码 VARCHAR(8),
  备注 VARCHAR(100),
  重复测试 BOOLEAN NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  表号 VARCHAR(20),
  序号 VARCHAR(10),
  参数名 VARCHAR(50),
  参数值 VARCHAR(100),
  RealID VARCHAR(20)
);

-- Basic_protocal: manufacturers and their codes (FrmCode).
CREATE TABLE Basic_protocal (
  厂家编号 INTEGER PRIMARY KEY AUTOINCREMENT,
  厂家名称 VARCHAR(50),
  厂家代码 VARCHAR(4)
);
INSERT INTO Basic_protocal (厂家名称, 厂家代码) VALUES ('示例电表厂', '0001');

-- 用户表: users (FrmUserM; "admin" is the built-in account the lists leave out).
CREATE TABLE 用户表 (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  用户名 VARCHAR(20),
  密码 VARCHAR(20),
  真实姓名 VARCHAR(20)
);
INSERT INTO 用户表 (用户名, 密码, 真实姓名) VALUES ('admin', 'admin', '系统管理员');

-- Function / UserFunction: the rights FrmUserFunction hands out and LocalData.PowerChk checks by
-- name. UserFunction's columns are read by position (key, UserID, FunctionID) and get names written
-- into them for display, so both are text.
CREATE TABLE Function (
  FunctionID INTEGER PRIMARY KEY,
  FunctionName VARCHAR(30)
);
INSERT INTO Function VALUES (1, '用户管理');
INSERT INTO Function VALUES (2, '密码修改');
INSERT INTO Function VALUES (3, '厂家代码维护');
INSERT INTO Function VALUES (4, '用户权限设置');
CREATE TABLE UserFunction (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  UserID VARCHAR(10),
  FunctionID VARCHAR(10)
);

-- OperateLog: what LocalData.WriteLog records (ID is the millisecond it was written).
CREATE TABLE OperateLog (
  ID VARCHAR(17),
  表号 VARCHAR(20),
  操作内容 VARCHAR(200),
  操作人员 VARCHAR(20),
  操作时间 DATETIME,
  报文数据备份 VARCHAR(500)
);

-- Tables only older code reads (WorkLogic.writeLog/errMsg, LocalData's heat-meter helpers,
-- FrmGatherS/FrmSetAddr leftovers): kept so those queries find them.
CREATE TABLE 异常表 (序号 INTEGER PRIMARY KEY AUTOINCREMENT, 表 VARCHAR(50), 异常信息 VARCHAR(200), 当前时间 VARCHAR(30));
CREATE TABLE sysLog (ID INTEGER PRIMARY KEY AUTOINCREMENT, userId INTEGER, userName VARCHAR(20), RealName VARCHAR(20), departName VARCHAR(20), page VARCHAR(50), event VARCHAR(100), dtime DATETIME);
CREATE TABLE Basic_HeatType (表类型 VARCHAR(20), 表类型代码 VARCHAR(4));
CREATE TABLE Basic_ParaMeter (参数名称 VARCHAR(50), 参数ID VARCHAR(10));
CREATE TABLE Basic_Heat (表地址 VARCHAR(14));
