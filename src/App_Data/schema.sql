-- The insurance desk's database (SQLite), made by the data layer when its file does not exist yet.
-- Dates are yyyy-MM-dd text, so that they compare in order.
CREATE TABLE hospital (mhcode TEXT PRIMARY KEY, hospitalname TEXT NOT NULL, address1 TEXT NOT NULL DEFAULT '', address2 TEXT NOT NULL DEFAULT '',
  address3 TEXT NOT NULL DEFAULT '', address4 TEXT NOT NULL DEFAULT '', decimals INTEGER NOT NULL DEFAULT 2,
  mailserverip TEXT NOT NULL DEFAULT '', smtpport INTEGER NOT NULL DEFAULT 25, flashmail TEXT NOT NULL DEFAULT '',
  mailidpwd TEXT NOT NULL DEFAULT '', sslenable TEXT NOT NULL DEFAULT '0');
CREATE TABLE patient (pt_no TEXT PRIMARY KEY, sac_alias TEXT, ptc_ptname TEXT, add1 TEXT, add2 TEXT, ptc_prphone TEXT, email TEXT);
CREATE TABLE doctor (doc_code TEXT PRIMARY KEY, doc_name TEXT);
CREATE TABLE customer (cuc_code TEXT PRIMARY KEY, cuc_name TEXT);
CREATE TABLE admission (ipd_no TEXT PRIMARY KEY, pt_no TEXT REFERENCES patient, ipd_date DATE);
CREATE TABLE bill (billslno TEXT, bltype TEXT, billno TEXT, billdate DATE, pt_no TEXT REFERENCES patient, doc_code TEXT REFERENCES doctor,
  cuc_code TEXT REFERENCES customer, ipd_no TEXT REFERENCES admission, credit REAL NOT NULL DEFAULT 0, PRIMARY KEY (billslno, bltype));
CREATE TABLE checklist (inscl_itemcode TEXT PRIMARY KEY, inscl_itemname TEXT, inscl_type TEXT, inscl_cancel TEXT NOT NULL DEFAULT 'N');
CREATE TABLE reimbursment (rei_no TEXT PRIMARY KEY, rei_moduleslno TEXT, rei_billtype TEXT, rei_ptno TEXT, mhcode TEXT,
  rei_date DATE, rei_recvdate DATE, rei_recvuscode TEXT, rei_duedate DATE, rei_chkdate DATE, rei_chkuscode TEXT,
  rei_ackdate DATE, rei_ackuscode TEXT, rei_returdate DATE, rei_returuscode TEXT, rei_status TEXT,
  ric_remarks TEXT, ric_checkremarks TEXT, ric_ackremarks TEXT, ric_returnremarks TEXT, rei_payment TEXT, rei_payedamt REAL);
CREATE TABLE reimbursmentdetl (rei_no TEXT REFERENCES reimbursment, itemcode TEXT REFERENCES checklist, recv TEXT NOT NULL DEFAULT 'N',
  chk TEXT NOT NULL DEFAULT 'N', ack TEXT NOT NULL DEFAULT 'N', ret TEXT NOT NULL DEFAULT 'N', PRIMARY KEY (rei_no, itemcode));

INSERT INTO hospital (mhcode, hospitalname, address1, address2, address3, address4, decimals, mailserverip, smtpport, flashmail, mailidpwd, sslenable)
  VALUES ('H001', 'City General Hospital', 'Park Road', 'Ernakulam', ' - 682016', 'Kerala, India', 2, '127.0.0.1', 2525, 'insurance@citygeneral.example', '', '0');
INSERT INTO checklist (inscl_itemcode, inscl_itemname, inscl_type) VALUES
  ('D001', 'DISCHARGE SUMMARY', 'DOC'), ('D002', 'FINAL BILL', 'DOC'), ('D003', 'CLAIM FORM', 'DOC'), ('D004', 'INVESTIGATION REPORTS', 'DOC');
-- Sample rows to try the page with.
INSERT INTO patient VALUES ('PT26000001', 'Mr.', 'John Mathew', 'Rose Villa, MG Road', 'Kochi', '9847000001', 'john.mathew@patients.example'),
  ('PT26000002', 'Mrs', 'Anita Varghese', 'Lake View, Marine Drive', 'Kochi', '9847000002', '');
INSERT INTO doctor VALUES ('DR01', 'Dr. Suresh Kumar');
INSERT INTO customer VALUES ('CU01', 'Star Health Insurance');
INSERT INTO admission VALUES ('IP26000001', 'PT26000001', '2026-12-01');
INSERT INTO bill VALUES ('1001', 'IPC', 'IPB/26/0001', '2026-12-05', 'PT26000001', 'DR01', 'CU01', 'IP26000001', 45000),
  ('2001', 'OPC', 'OPB/26/0001', '2026-12-10', 'PT26000002', 'DR01', 'CU01', NULL, 1500);
