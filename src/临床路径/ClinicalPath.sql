-- The clinical pathway database of the C# program: schema and seed data. The program runs it on the
-- first start, when the database file named by the setting PathDb is missing. Dates are relative to
-- that day: patient 1001 came in yesterday and is on the operation day, patient 1002 came in today.
BEGIN;

-- Lookups (Data.GetDataView)
CREATE TABLE CPPathRunType (iPathRunType int PRIMARY KEY, cName nvarchar(20));
CREATE TABLE CPPathTypeDict (iPathType int PRIMARY KEY, cName nvarchar(20));
CREATE TABLE pubAdviceType (iAdviceTypeId int PRIMARY KEY, cName nvarchar(20));
CREATE TABLE DictDept (No_Dept int PRIMARY KEY, DeptName nvarchar(30));
CREATE TABLE pubDictStaff (No_Staff int PRIMARY KEY, cCode nvarchar(10), cName nvarchar(20), No_Dept int, iPathRunType int);
CREATE TABLE DictStaff (No_Staff int PRIMARY KEY, StaffName nvarchar(20));
CREATE TABLE CPDictPathVariation (iVariation int PRIMARY KEY, cName nvarchar(30));
CREATE TABLE DictDrugTyper (iDgTyper int PRIMARY KEY, cName nvarchar(20));
CREATE TABLE DictEfficacy (cEfcCode nvarchar(10) PRIMARY KEY, cEfcName nvarchar(30));
CREATE TABLE DictDoseRoute (cDrCode nvarchar(10) PRIMARY KEY, cDrName nvarchar(20));
CREATE TABLE DictPosionClass (cPosionCode nvarchar(10) PRIMARY KEY, cPosionName nvarchar(20));
CREATE TABLE SampleInfo (Num int PRIMARY KEY, SampleName nvarchar(20));
CREATE TABLE WorkGroupInfo (Num int PRIMARY KEY, WorkGroup nvarchar(20));
CREATE TABLE pubDrug (HisCode nvarchar(20) PRIMARY KEY, cName nvarchar(50));
CREATE TABLE DictClinicItemType (No_ClinicItemType int PRIMARY KEY, ClinicItemTypeName nvarchar(20));
CREATE TABLE DictMedicineWay (No_MedicineWay int PRIMARY KEY, MedicineWayName nvarchar(20));
CREATE TABLE DictFrequency (No_Frequency int PRIMARY KEY, FrequencyCode nvarchar(10), FrequencyName nvarchar(20));
CREATE TABLE pubSystemSet (cSystemCode nvarchar(30) PRIMARY KEY, cName nvarchar(50), cValue nvarchar(50));
-- The last id handed out for each table (IdCenter.GetIdWithTableName).
CREATE TABLE IdCenter (cTableName nvarchar(50) PRIMARY KEY, iMaxId int);

-- Catalogues of orders, lab tests, documents and drugs
CREATE TABLE pubAdviceItem (iAdviceItemId int PRIMARY KEY, iAdviceTypeID int, cItemCode nvarchar(20), cName nvarchar(50),
  cInputCode nvarchar(20), cSpellCode nvarchar(20), iDrugDetailId int);
CREATE TABLE pubDictLabItem (Num int PRIMARY KEY, ClassPrice decimal(18,2), Flag int, LabNum nvarchar(20), GroupNum int,
  TestClassName nvarchar(50), Broworder int, Spell nvarchar(20), Code nvarchar(20), ReportFormat nvarchar(20), Sample int,
  OfficeNum int, SampleNum int, iLabItemId int, bValidFlag bit, EndDate datetime, EndOpId int, cPrintName nvarchar(50), bDetailFlag bit);
CREATE TABLE HRDictBook (iBookId int PRIMARY KEY, cName nvarchar(50), cSpellCode nvarchar(20), cInputCode nvarchar(20));
CREATE TABLE DictDrug (no_dictdrug int PRIMARY KEY, cDgName nvarchar(50), cDgGeneralName nvarchar(50), cDgEngName nvarchar(50),
  cDgCheName nvarchar(50), cDgLatinName nvarchar(50), cDgNameCode nvarchar(20), cDgGeneralCode nvarchar(20), cDgOtherCode1 nvarchar(20),
  cDgOtherCode2 nvarchar(20), HisCode nvarchar(20), iDgTyper int, cEfcCode nvarchar(10), cDrCode nvarchar(10), cPosionCode nvarchar(10));
-- zm name, gg specification, jlxs dose per unit, dw dose unit, idgtype drug type, the id_ columns and bm codes to search by.
CREATE TABLE DrugDict (idrugdetailid int PRIMARY KEY, zm nvarchar(50), gg nvarchar(30), jlxs decimal(18,4), dw nvarchar(10), idgtype int,
  id_zm nvarchar(20), id_bm nvarchar(20), id_hxm nvarchar(20), id_ywm nvarchar(50), id_ldm nvarchar(20), bm nvarchar(20), id_wb nvarchar(20), idcode nvarchar(20));

-- Pathway items and the orders, lab tests and documents they stand for
CREATE TABLE CPPathItemDict (iPathItem int PRIMARY KEY, cItemCode nvarchar(20), cItemName nvarchar(50), cSpellCode nvarchar(10),
  cInputCode nvarchar(20), iAdviceTypeID int, iAdviceItemId int, iDrugDetailId int, iPathRunType int, iPathType int, No_Dept int,
  bKeyFlag bit, bValidFlag bit, dCreateDate datetime, iCreateOpId int);
-- Each link sets one of iAdviceItemId, iLabItem (pubDictLabItem.Num) and iBookId.
CREATE TABLE CPPathItemVSAdviceItem (iPathAdviceId int PRIMARY KEY, iPathItem int, iAdviceItemId int, iLabItem int, iBookId int);

-- Pathways, their stages (iTime) and each stage's orders (DrAdviceType 1 long-term, 2 temporary)
CREATE TABLE CPDictClinicPath (iClinicPath int PRIMARY KEY, cPathName nvarchar(50), cICDName nvarchar(50), No_Dept int);
CREATE TABLE CPDictPathTime (iTime int PRIMARY KEY, iClinicPath int, cTimeName nvarchar(30),
  iInDaysStart int, iInDaysEnd int, iOPDaysStart int, iOPDaysEnd int);
CREATE TABLE CPDictPathItem (iPathAdvice int PRIMARY KEY, iClinicPath int, iTime int, iPathAdviceItem int, cItemName nvarchar(50),
  cSpellCode nvarchar(10), iAdviceTypeID int, iPathRunType int, iPathType int, DrAdviceType int, bKeyFlag bit, bTipFlag bit,
  iAddType int, cRemark nvarchar(100));
-- The drugs of an order; Parent is the iItemDetailId of the group's first drug.
CREATE TABLE CPPathItemDetails (iItemDetailId int PRIMARY KEY, iPathAdvice int, Parent int, DrAdviceType int, No_ClinicItemType int,
  No_ClinicItem int, CorNo_Item int, DrAdviceName nvarchar(50), cDgspecification nvarchar(30), jlxs decimal(18,4), Dosage decimal(18,4),
  DosageUnit nvarchar(10), No_MedicineWay int, No_Frequency int, iDrugTyper int);

-- Patients in a pathway: iEditTime is the current stage (0 not started, -88 done, -99 stopped, -100 left),
-- iStatus 40 running, 60 left, 70 done, 80 stopped. The run forms write dRunOverDate as text in the
-- local date format, so it is kept as text.
CREATE TABLE CPPatient (iDiagnoseId int PRIMARY KEY, cPatientCode nvarchar(20), cPatientName nvarchar(20), iSex int, iYearsOld int,
  iYearsUnit int, dInDate datetime, dOutDate datetime, dOperationDate datetime, cDiagResult nvarchar(50), iClinicPath int,
  iEditTime int, iStatus int, bQuitFlag bit, dQuitDate datetime, iQuitOp int, dRunOverDate nvarchar(30));
-- Each patient's orders of each stage and how they ran: iVariationResult 1 postponed, 2 ignored, 3 stopped,
-- 4 carried over from a postponement; iDays the days the plan was put off.
CREATE TABLE CPClinicPathRun (iPathRun int PRIMARY KEY, iDiagnoseId int, iClinicPath int, iTime int, iPathAdvice int,
  iPathAdviceItem int, cItemName nvarchar(50), cSpellCode nvarchar(10), iAdviceTypeID int, iAddType int, iPathRunType int,
  iPathType int, bKeyFlag bit, bTipFlag bit, cRemark nvarchar(100), dPlanDate datetime, iDays int DEFAULT 0, bRunFlag bit DEFAULT 0,
  iRunOpId int, dRunDate datetime, iVariation int, cVariation nvarchar(100), iVariationResult int, cCause nvarchar(100),
  cPatientCode nvarchar(20), cPatientName nvarchar(20), dInDate datetime, dOperatiionDate datetime, dOutDate datetime,
  iInDays int, iOPDays int);

INSERT INTO CPPathRunType VALUES (1, '医生执行'), (2, '护士执行');
INSERT INTO CPPathTypeDict VALUES (1, '主要诊疗工作'), (2, '重点医嘱'), (3, '主要护理工作');
INSERT INTO pubAdviceType VALUES (1, '西药'), (2, '检验'), (3, '检查'), (4, '治疗'), (5, '护理'), (6, '文书');
INSERT INTO DictDept VALUES (101, '普外科'), (102, '骨科'), (201, '护理部');
INSERT INTO pubDictStaff VALUES (1, 'D001', '王明', 101, 1), (2, 'D002', '李华', 101, 1), (3, 'N001', '赵敏', 101, 2), (4, 'N002', '陈静', 101, 2);
-- Run type 4: who may sign, by code, before an unrun row is taken back (fmCheckStaff(4, iRunOpId)).
INSERT INTO pubDictStaff VALUES (5, 'K001', '周强', 101, 4);
INSERT INTO DictStaff VALUES (1, '王明'), (2, '李华'), (3, '赵敏'), (4, '陈静');
INSERT INTO CPDictPathVariation VALUES (1, '病情变化'), (2, '患者要求'), (3, '医疗原因'), (4, '系统原因');
INSERT INTO DictDrugTyper VALUES (1, '西药'), (2, '中成药'), (3, '中草药');
INSERT INTO DictEfficacy VALUES ('01', '抗感染药'), ('02', '麻醉镇痛药'), ('03', '水电解质平衡药');
INSERT INTO DictDoseRoute VALUES ('01', '静脉滴注'), ('02', '口服'), ('03', '肌肉注射');
INSERT INTO DictPosionClass VALUES ('0', '普通'), ('1', '麻醉药品'), ('2', '精神药品');
INSERT INTO SampleInfo VALUES (1, '静脉血'), (2, '尿液');
INSERT INTO WorkGroupInfo VALUES (1, '临检组'), (2, '生化组');
INSERT INTO pubDrug VALUES ('X0001', '注射用头孢呋辛钠'), ('X0002', '甲硝唑氯化钠注射液'), ('X0003', '0.9%氯化钠注射液'), ('X0004', '盐酸哌替啶注射液');
INSERT INTO DictClinicItemType VALUES (1, '药品'), (2, '检验'), (3, '检查'), (4, '治疗');
INSERT INTO DictMedicineWay VALUES (1, '静脉滴注'), (2, '口服'), (3, '肌肉注射');
INSERT INTO DictFrequency VALUES (1, 'QD', '每日一次'), (2, 'BID', '每日两次'), (3, 'Q12H', '每12小时一次'), (4, 'ST', '立即');
INSERT INTO pubSystemSet VALUES ('cp_ShowTip', '临床路径是否弹框提示', '1');

INSERT INTO pubAdviceItem VALUES
  (1, 1, 'Y001', '注射用头孢呋辛钠', 'TBFXN', 'ZSYTBFXN', 1), (2, 1, 'Y002', '甲硝唑氯化钠注射液', 'JXZ', 'JXZLHNZSY', 2),
  (3, 2, 'J001', '血常规', 'XCG', 'XCG', NULL), (4, 2, 'J002', '凝血功能', 'NXGN', 'NXGN', NULL),
  (5, 3, 'C001', '腹部B超', 'FBBC', 'FBBC', NULL), (6, 4, 'Z001', '阑尾切除术', 'LWQCS', 'LWQCS', NULL),
  (7, 5, 'H001', '一级护理', 'YJHL', 'YJHL', NULL), (8, 5, 'H002', '二级护理', 'EJHL', 'EJHL', NULL);
INSERT INTO pubDictLabItem VALUES
  (1, 20, 0, 'L001', 1, '血常规', 1, 'XCG', 'L001', 'R01', 1, 101, 1, 1, 1, NULL, NULL, '血常规', 1),
  (2, 10, 0, 'L002', 1, '尿常规', 2, 'NCG', 'L002', 'R01', 2, 101, 2, 2, 1, NULL, NULL, '尿常规', 1),
  (3, 60, 0, 'L003', 2, '凝血功能', 3, 'NXGN', 'L003', 'R02', 1, 101, 1, 3, 1, NULL, NULL, '凝血四项', 1),
  (4, 80, 0, 'L004', 2, '肝肾功能', 4, 'GSGN', 'L004', 'R02', 1, 101, 1, 4, 1, NULL, NULL, '肝肾功能', 1);
INSERT INTO HRDictBook VALUES (1, '入院记录', 'RYJL', 'RYJL'), (2, '首次病程记录', 'SCBCJL', 'SCBC'), (3, '手术记录', 'SSJL', 'SSJL'), (4, '出院小结', 'CYXJ', 'CYXJ');
INSERT INTO DictDrug VALUES
  (1, '注射用头孢呋辛钠', '头孢呋辛钠', 'Cefuroxime Sodium', '头孢呋辛钠', 'Cefuroximum', 'ZSYTBFXN', 'TBFXN', 'Y001', '', 'X0001', 1, '01', '01', '0'),
  (2, '甲硝唑氯化钠注射液', '甲硝唑', 'Metronidazole', '甲硝唑', 'Metronidazolum', 'JXZLHNZSY', 'JXZ', 'Y002', '', 'X0002', 1, '01', '01', '0'),
  (3, '0.9%氯化钠注射液', '氯化钠', 'Sodium Chloride', '氯化钠', 'Natrii Chloridum', 'LHNZSY', 'LHN', 'Y003', '', 'X0003', 1, '03', '01', '0'),
  (4, '盐酸哌替啶注射液', '哌替啶', 'Pethidine', '盐酸哌替啶', 'Pethidinum', 'YSPTDZSY', 'PTD', 'Y004', '', 'X0004', 1, '02', '03', '1');
INSERT INTO DrugDict VALUES
  (1, '注射用头孢呋辛钠', '1.5g', 1.5, 'g', 1, 'ZSYTBFXN', 'TBFXN', 'TBFXN', 'Cefuroxime', 'TBFX', 'X0001', 'RGFS', 'Y001'),
  (2, '甲硝唑氯化钠注射液', '100ml:0.5g', 0.5, 'g', 1, 'JXZLHNZSY', 'JXZ', 'JXZ', 'Metronidazole', 'JXZ', 'X0002', 'FDX', 'Y002'),
  (3, '0.9%氯化钠注射液', '100ml', 100, 'ml', 1, 'LHNZSY', 'LHN', 'LHN', 'Sodium Chloride', 'SY', 'X0003', 'RWT', 'Y003'),
  (4, '盐酸哌替啶注射液', '1ml:50mg', 50, 'mg', 1, 'YSPTDZSY', 'PTD', 'PTD', 'Pethidine', 'DLD', 'X0004', 'FSR', 'Y004');

INSERT INTO CPPathItemDict VALUES
  (1, 'P001', '询问病史及体格检查', 'XWBSJTGJC', 'XWBS', NULL, NULL, NULL, 1, 1, 101, 0, 1, date('now', '-30 days'), 1),
  (2, 'P002', '完成入院记录', 'WCRYJL', 'RYJL', 6, NULL, NULL, 1, 1, 101, 0, 1, date('now', '-30 days'), 1),
  (3, 'P003', '血常规、凝血功能', 'XCGNXGN', 'XCG', 2, NULL, NULL, 1, 2, 101, 0, 1, date('now', '-30 days'), 1),
  (4, 'P004', '阑尾切除术', 'LWQCS', 'LWQC', 4, 6, NULL, 1, 1, 101, 1, 1, date('now', '-30 days'), 1),
  (5, 'P005', '抗菌药物', 'KJYW', 'KJYW', 1, 1, 1, 1, 2, 101, 0, 1, date('now', '-30 days'), 1),
  (6, 'P006', '一级护理', 'YJHL', 'YJHL', 5, 7, NULL, 2, 3, 101, 0, 1, date('now', '-30 days'), 1),
  (7, 'P007', '术后观察切口', 'SHGCQK', 'GCQK', 5, NULL, NULL, 2, 3, 101, 0, 1, date('now', '-30 days'), 1),
  (8, 'P008', '出院宣教', 'CYXJ', 'CYXJ', 5, NULL, NULL, 2, 3, 101, 0, 1, date('now', '-30 days'), 1),
  (9, 'P009', '完成出院小结', 'WCCYXJ', 'CYXJ', 6, NULL, NULL, 1, 1, 101, 1, 1, date('now', '-30 days'), 1);
INSERT INTO CPPathItemVSAdviceItem VALUES
  (1, 2, NULL, NULL, 1), (2, 3, 3, NULL, NULL), (3, 3, 4, NULL, NULL), (4, 3, NULL, 1, NULL), (5, 3, NULL, 3, NULL),
  (6, 4, 6, NULL, NULL), (7, 5, 1, NULL, NULL), (8, 6, 7, NULL, NULL), (9, 9, NULL, NULL, 4);

INSERT INTO CPDictClinicPath VALUES (1, '急性单纯性阑尾炎临床路径', '急性单纯性阑尾炎（K35.902）', 101);
INSERT INTO CPDictPathTime VALUES
  (11, 1, '住院第1天', 1, 1, -1, -1), (12, 1, '住院第2天（手术日）', 2, 2, 0, 0),
  (13, 1, '住院第3天（术后第1天）', 3, 3, 1, 1), (14, 1, '住院第4-5天（出院日）', 4, 5, 2, 3);
INSERT INTO CPDictPathItem VALUES
  (1, 1, 11, 1, '询问病史及体格检查', 'XWBSJTGJC', NULL, 1, 1, NULL, 0, 0, 1, NULL),
  (2, 1, 11, 2, '完成入院记录', 'WCRYJL', 6, 1, 1, NULL, 0, 0, 1, '24小时内完成'),
  (3, 1, 11, 3, '血常规、凝血功能', 'XCGNXGN', 2, 1, 2, 2, 0, 0, 1, NULL),
  (4, 1, 11, 6, '一级护理', 'YJHL', 5, 2, 3, 1, 0, 0, 1, NULL),
  (5, 1, 12, 5, '术前抗菌药物', 'SQKJYW', 1, 1, 2, 2, 0, 1, 1, '术前0.5-1小时'),
  (6, 1, 12, 4, '阑尾切除术', 'LWQCS', 4, 1, 1, 2, 1, 1, 1, NULL),
  (7, 1, 12, 6, '一级护理', 'YJHL', 5, 2, 3, 1, 0, 0, 1, NULL),
  (8, 1, 12, 7, '术后观察切口', 'SHGCQK', 5, 2, 3, NULL, 0, 0, 1, NULL),
  (9, 1, 13, 5, '术后抗菌药物', 'SHKJYW', 1, 1, 2, 1, 0, 0, 1, NULL),
  (10, 1, 13, 7, '术后观察切口', 'SHGCQK', 5, 2, 3, NULL, 0, 0, 1, NULL),
  (11, 1, 14, 9, '完成出院小结', 'WCCYXJ', 6, 1, 1, NULL, 1, 0, 1, NULL),
  (12, 1, 14, 8, '出院宣教', 'CYXJ', 5, 2, 3, NULL, 0, 0, 1, NULL);
INSERT INTO CPPathItemDetails VALUES
  (1, 5, 1, 2, 1, -1, 1, '注射用头孢呋辛钠', '1.5g', 1.5, 1.5, 'g', 1, 4, 1),
  (2, 5, 1, 2, 1, -1, 3, '0.9%氯化钠注射液', '100ml', 100, 100, 'ml', 1, 4, 1),
  (3, 9, 3, 1, 1, -1, 2, '甲硝唑氯化钠注射液', '100ml:0.5g', 0.5, 0.5, 'g', 1, 3, 1);

INSERT INTO CPPatient VALUES
  (1001, 'ZY0001', '张伟', 1, 35, 1, date('now', 'localtime', '-1 day'), NULL, date('now', 'localtime'), '急性单纯性阑尾炎', 1, 12, 40, 0, NULL, NULL, NULL),
  (1002, 'ZY0002', '刘芳', 2, 28, 1, date('now', 'localtime'), NULL, NULL, '急性单纯性阑尾炎', 1, 0, 40, 0, NULL, NULL, NULL);
-- Run rows: every stage for 1001, the first two for 1002, planned on the stage's first day.
INSERT INTO CPClinicPathRun (iPathRun, iDiagnoseId, iClinicPath, iTime, iPathAdvice, iPathAdviceItem, cItemName, cSpellCode,
  iAdviceTypeID, iAddType, iPathRunType, iPathType, bKeyFlag, bTipFlag, cRemark, dPlanDate, cPatientCode, cPatientName, dInDate,
  dOperatiionDate, dOutDate, iInDays, iOPDays)
SELECT p.iDiagnoseId * 100 + a.iPathAdvice, p.iDiagnoseId, a.iClinicPath, a.iTime, a.iPathAdvice, a.iPathAdviceItem, a.cItemName,
  a.cSpellCode, a.iAdviceTypeID, a.iAddType, a.iPathRunType, a.iPathType, a.bKeyFlag, a.bTipFlag, a.cRemark,
  date(p.dInDate, (t.iInDaysStart - 1) || ' days'), p.cPatientCode, p.cPatientName, p.dInDate, p.dOperationDate, p.dOutDate,
  t.iInDaysStart, t.iOPDaysStart
  FROM CPPatient p JOIN CPDictPathItem a ON a.iClinicPath = p.iClinicPath JOIN CPDictPathTime t ON t.iTime = a.iTime
 WHERE p.iDiagnoseId = 1001 OR a.iTime <= 12;
-- 1001's first stage is done: run by a doctor or a nurse, the blood test ignored as a variation.
UPDATE CPClinicPathRun SET bRunFlag = 1, iRunOpId = CASE iPathRunType WHEN 2 THEN 3 ELSE 1 END, dRunDate = datetime(dPlanDate, '+10 hours')
 WHERE iDiagnoseId = 1001 AND iTime = 11;
UPDATE CPClinicPathRun SET iVariation = 2, cVariation = '患者要求术后复查', iVariationResult = 2 WHERE iPathRun = 100103;

INSERT INTO IdCenter VALUES ('CPPathItemDict', 100), ('CPPathItemVSAdviceItem', 100), ('CPDictPathItem', 100),
  ('CPPathItemDetails', 100), ('CPClinicPathRun', 200000);

COMMIT;
