-- Demo master data standing in for the product's master modules (clinics, outlets, stores, items,
-- stock, sales, users), with past requisitions in each state. Loaded by host/start.sh; rows that are
-- already there are kept.
INSERT IGNORE INTO CLINIC VALUES ('MH01','Central Clinic','Y','Y','Y',2), ('MH02','North Clinic','N','N','N',2);
INSERT IGNORE INTO OUTLET VALUES ('OU01','Ward One','MH01','L','Y',7), ('OU02','Ward Two','MH01','N','N',30), ('PH01','Main Pharmacy','MH01','H','Y',7);
INSERT IGNORE INTO STORE VALUES ('ST01','General Store','MH01','Y','Y'), ('ST02','Surgical Store','MH01','N','N'), ('ST03','North Store','MH02','Y','N');
INSERT IGNORE INTO PHARMACY VALUES ('PH01','Main Pharmacy','MH01'), ('PH02','Night Pharmacy','MH01'), ('PH03','North Pharmacy','MH02');
INSERT IGNORE INTO MEDTYPE VALUES ('T1','Tablet'), ('T2','Injection');
INSERT IGNORE INTO MEDCATEGORY VALUES ('C1','Drugs'), ('C2','Consumables');
INSERT IGNORE INTO UNIT VALUES ('U1','NOS'), ('U2','AMP');
-- ITN_PACK: strips (packs) in a box; ITN_STRIPS: units in a strip.
INSERT IGNORE INTO ITEM VALUES
 ('IT001','Paracetamol 500mg','PCM500','C1','T1','U1',10,10,100,'N'),
 ('IT002','Amoxicillin 250mg','AMX250','C1','T1','U1',5,6,30,'N'),
 ('IT003','Ceftriaxone 1g','CFT1G','C1','T2','U2',1,10,10,'N'),
 ('IT004','Gauze Roll','GZR','C2','T1','U1',4,5,20,'N'),
 ('IT005','Infusion Pump','PUMP','C2','T1','U1',1,1,1,'Y');
INSERT IGNORE INTO STOCK VALUES
 ('S','ST01','IT001',5000),('S','ST01','IT002',800),('S','ST01','IT003',300),('S','ST01','IT004',1000),('S','ST01','IT005',4),
 ('S','ST02','IT004',600),('S','ST02','IT005',2),
 ('P','PH01','IT001',1200),('P','PH01','IT002',240),('P','PH01','IT003',90),
 ('P','PH02','IT001',400),
 ('O','OU01','IT001',20),('O','OU01','IT002',40),('O','OU01','IT003',5),('O','OU01','IT004',100),
 ('O','PH01','IT001',1200),('O','PH01','IT002',240),('O','PH01','IT003',90);
INSERT IGNORE INTO OUTLET_ITEM VALUES
 ('OU01','IT001',500,50,200,0,0,0), ('OU01','IT002',100,30,60,0,0,0), ('OU01','IT003',50,10,20,0,0,0), ('OU01','IT004',300,20,100,0,0,0),
 ('PH01','IT001',2000,500,1000,0,0,0);
-- A month of sales: Ward One sells 10 Paracetamol a day, 2 Ceftriaxone a day, and 3 Gauze Rolls every other day.
INSERT IGNORE INTO SALES SELECT seq, 'OU01', 'IT001', CURDATE() - INTERVAL seq DAY, 10 FROM seq_1_to_30;
INSERT IGNORE INTO SALES SELECT 100 + seq, 'OU01', 'IT003', CURDATE() - INTERVAL seq DAY, 2 FROM seq_1_to_30;
INSERT IGNORE INTO SALES SELECT 200 + seq, 'OU01', 'IT004', CURDATE() - INTERVAL seq DAY, 3 FROM seq_1_to_30 WHERE seq % 2 = 0;
INSERT IGNORE INTO USERS VALUES ('U01','Asha Nair','MH01','OU01','PH01'), ('U02','Ravi Kumar','MH01','OU01','PH01'), ('U03','Mary Joseph','MH01','OU02',NULL);
INSERT IGNORE INTO USER_MENU VALUES ('U01','REQ_ABOVE_MAXQTY'), ('U01','ALLOW_MULTICLINIC_REQUISITION');
-- Past requisitions of Ward One (to General Store unless said): open, issued, authorised, rejected at
-- department approval, rejected at general approval, cancelled; Ward Two's issued and not yet marked;
-- Ward One's open one to Main Pharmacy.
-- A line's SRN_QTY is its quantity as entered, in its unit SRC_UOMTYPE (N units, S packs, B boxes); SRN_UOMQTY is that in units.
INSERT IGNORE INTO STORE_REQ (SRN_SLNO, SRC_CODE, SRD_DATE, OU_CODE, SRC_REQTO, ST_CODE, PH_CODE, SRC_TYPE, SRC_PRIORITY, SRC_USER, US_CODE, SRC_DESTMHCODE, SRC_CANCEL, SRC_ISSUED, SRC_AUTH, SRC_APPROVE, SRC_DEPSTATUS, SRC_GENSTATUS, SRC_REJECTREASON, SRC_MARKED) VALUES
 (1,'000001',NOW() - INTERVAL 1 DAY,'OU01','S','ST01',NULL,'P','L','Asha Nair','U01','MH01','N','N','N','N',NULL,NULL,NULL,'N'),
 (2,'000002',NOW() - INTERVAL 1 DAY,'OU01','S','ST01',NULL,'P','H','Asha Nair','U01','MH01','N','Y','N','N',NULL,NULL,NULL,'Y'),
 (3,'000003',NOW() - INTERVAL 1 DAY,'OU01','S','ST01',NULL,'P','L','Asha Nair','U01','MH01','N','N','Y','N',NULL,NULL,NULL,'N'),
 (4,'000004',NOW() - INTERVAL 1 DAY,'OU01','S','ST01',NULL,'P','L','Ravi Kumar','U02','MH01','N','N','N','D','R',NULL,'Not needed','N'),
 (5,'000005',NOW() - INTERVAL 1 DAY,'OU01','S','ST01',NULL,'P','L','Ravi Kumar','U02','MH01','N','N','N','B','A','R','Over budget','N'),
 (6,'000006',NOW() - INTERVAL 1 DAY,'OU01','S','ST01',NULL,'P','L','Asha Nair','U01','MH01','Y','N','N','N',NULL,NULL,NULL,'N'),
 (7,'000007',NOW() - INTERVAL 2 DAY,'OU02','S','ST01',NULL,'P','L','Mary Joseph','U03','MH01','N','Y','N','N',NULL,NULL,NULL,'N'),
 (8,'000008',NOW() - INTERVAL 1 DAY,'OU01','P',NULL,'PH01','P','L','Asha Nair','U01','MH01','N','N','N','N',NULL,NULL,NULL,'N');
INSERT IGNORE INTO STORE_REQ_ITEM (SRC_SLNO, SRN_SLNO, SRN_ORDER, IT_CODE, SRN_REOLEVEL, SRN_REOQTY, SRN_QTY, SRN_QOH, SRN_REMARK, SRC_UOMTYPE, SRN_UOMQTY, SRC_CANCEL, SRN_ISSQTY) VALUES
 (1,1,1,'IT002',0,0,60,40,'Weekly','N',60,'N',0), (2,1,2,'IT004',0,0,2,100,NULL,'S',10,'N',0),
 (3,2,1,'IT001',0,0,100,20,NULL,'N',100,'N',100),
 (4,3,1,'IT003',0,0,20,5,NULL,'N',20,'N',0),
 (5,4,1,'IT004',0,0,50,100,NULL,'N',50,'N',0),
 (6,5,1,'IT004',0,0,30,100,NULL,'N',30,'N',0),
 (7,6,1,'IT001',0,0,10,20,NULL,'N',10,'N',0),
 (8,7,1,'IT001',0,0,50,0,NULL,'N',50,'N',50),
 (9,8,1,'IT001',0,0,30,20,NULL,'N',30,'N',0);
