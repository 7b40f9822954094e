-- Chart database: schema and seed. Run once, when the database file is first used;
-- the seed's dates are relative to that day.
CREATE TABLE outlet (ou_code TEXT PRIMARY KEY, ouc_desc TEXT NOT NULL, ouc_type TEXT NOT NULL); -- M MRD, O general, B billing, H help desk
CREATE TABLE doctor (do_code TEXT PRIMARY KEY, doc_name TEXT NOT NULL, doc_status TEXT NOT NULL, ou_code TEXT NOT NULL);
CREATE TABLE outletmap (om_oucode TEXT NOT NULL, om_docode TEXT NOT NULL, om_mrdoucode TEXT NOT NULL); -- doctor at help desk, served by records outlet
CREATE TABLE pharmacy (ph_code TEXT PRIMARY KEY, phc_name TEXT NOT NULL);
CREATE TABLE patient (ptno TEXT PRIMARY KEY, ptc_name TEXT NOT NULL, ptc_type TEXT NOT NULL DEFAULT '', ptc_scanned TEXT NOT NULL DEFAULT 'N'); -- type VI VIP, VV VVIP
CREATE TABLE visit (vsc_slno TEXT PRIMARY KEY, ptno TEXT NOT NULL, vsd_date DATETIME NOT NULL, do_code TEXT NOT NULL, vsc_session TEXT NOT NULL, bk_slno TEXT NOT NULL DEFAULT '', chc_type TEXT NOT NULL, emergency TEXT NOT NULL DEFAULT 'N'); -- chc_type N new, R revisit
CREATE TABLE chartrequest (slno INTEGER PRIMARY KEY, ptno TEXT NOT NULL, vsc_slno TEXT NOT NULL, do_code TEXT NOT NULL, reqdate DATETIME NOT NULL);
CREATE TABLE chartmovement (cmc_slno INTEGER PRIMARY KEY, ptno TEXT NOT NULL, vsc_slno TEXT NOT NULL, cmc_type TEXT NOT NULL, do_code TEXT, ou_code TEXT,
  inorout TEXT NOT NULL, cmc_checkinslno INTEGER NOT NULL, cmd_date DATETIME NOT NULL, cmc_remark TEXT, us_code TEXT, mh_code TEXT, req_oucode TEXT, current_oucode TEXT);

INSERT INTO outlet VALUES ('M01', 'Main MRD', 'M'), ('M02', 'OP MRD', 'M'), ('H01', 'Help Desk East', 'H'), ('H02', 'Help Desk West', 'H'),
  ('O01', 'Ward 1', 'O'), ('O02', 'Laboratory', 'O'), ('B01', 'OP Billing', 'B'), ('B02', 'IP Billing', 'B');
INSERT INTO doctor VALUES ('D001', 'Dr. Anand Rao', 'Y', 'H01'), ('D002', 'Dr. Bina Shah', 'Y', 'H02'), ('D003', 'Dr. Carl Mendes', 'Y', 'M01'), ('D004', 'Dr. Dev Iyer', 'N', 'H01');
INSERT INTO outletmap VALUES ('H01', 'D001', 'M01'), ('H02', 'D002', 'M02'), ('H01', 'D003', 'M01');
INSERT INTO pharmacy VALUES ('P01', 'Main Pharmacy'), ('P02', 'OP Pharmacy');
INSERT INTO patient VALUES ('OP00000101', 'Asha Menon', 'VI', 'Y'), ('OP00000102', 'Ravi Kumar <Jr>', '', 'N'), ('OP00000103', 'Meera Das', 'VV', 'N'),
  ('OP00000104', 'John Paul', '', 'Y'), ('OP00000105', 'Fatima Noor', '', 'N');
INSERT INTO visit VALUES
  ('0000000001', 'OP00000101', datetime('now', 'localtime', 'start of day', '+8 hours'), 'D001', 'Morning', 'BK00000001', 'R', 'N'),
  ('0000000002', 'OP00000102', datetime('now', 'localtime', 'start of day', '+9 hours'), 'D002', 'Morning', '', 'N', 'Y'),
  ('0000000003', 'OP00000103', datetime('now', 'localtime', 'start of day', '+15 hours'), 'D003', 'Evening', 'BK00000002', 'N', 'N'),
  ('0000000004', 'OP00000104', datetime('now', 'localtime', 'start of day', '+16 hours'), 'D001', 'Evening', '', 'R', 'N'),
  ('0000000005', 'OP00000105', datetime('now', 'localtime', 'start of day', '-1 day', '+15 hours'), 'D002', 'Evening', '', 'R', 'N'),
  ('0000000006', 'OP00000101', datetime('now', 'localtime', 'start of day', '+8 hours'), 'D003', 'Morning', '', 'R', 'N');
INSERT INTO chartrequest (ptno, vsc_slno, do_code, reqdate) VALUES
  ('OP00000101', '0000000001', 'D001', datetime('now', 'localtime', 'start of day', '+7 hours', '+30 minutes')),
  ('OP00000101', '0000000006', 'D003', datetime('now', 'localtime', 'start of day', '+7 hours', '+40 minutes')),
  ('OP00000102', '0000000002', 'D002', datetime('now', 'localtime', 'start of day', '+8 hours', '+30 minutes')),
  ('OP00000103', '0000000003', 'D003', datetime('now', 'localtime', 'start of day', '+14 hours', '+30 minutes')),
  ('OP00000104', '0000000004', 'D001', datetime('now', 'localtime', 'start of day', '+15 hours', '+30 minutes')),
  ('OP00000105', '0000000005', 'D002', datetime('now', 'localtime', 'start of day', '-1 day', '+14 hours', '+30 minutes'));
INSERT INTO chartmovement (ptno, vsc_slno, cmc_type, do_code, ou_code, inorout, cmc_checkinslno, cmd_date, cmc_remark, us_code, mh_code, req_oucode, current_oucode) VALUES
  ('OP00000105', '0000000005', 'D', 'D002', NULL, 'IN', 1, datetime('now', 'localtime', 'start of day', '-1 day', '+16 hours'), '', 'U1', 'HOSP1', 'M01', NULL),
  ('OP00000105', '0000000005', 'B', NULL, NULL, 'OUT', 1, datetime('now', 'localtime', 'start of day', '-1 day', '+17 hours'), 'for bill', 'U1', 'HOSP1', 'B01', 'M01'),
  ('OP00000104', '0000000004', 'H', 'D001', 'H01', 'IN', 3, datetime('now', 'localtime', 'start of day', '+16 hours'), '', 'U1', 'HOSP1', 'M01', NULL);
