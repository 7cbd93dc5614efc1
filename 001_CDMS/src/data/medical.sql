-- CDMS main database ("data\melvilor_medical.mdb" under the startup folder), schema version 1.
-- A SQLite file stands in for the Access database; the build makes it from this text with the
-- sqlite3 tool, only when the file is missing.
-- Dates are 'yyyyMMdd' TEXT COLLATE NOCASE, times 'hhmm' TEXT COLLATE NOCASE. Text compares without case, as in Jet.
-- Tables and columns are those the code uses (see the schema notes, Appendix A).

CREATE TABLE setup (
  company_name TEXT COLLATE NOCASE, doctor_name TEXT COLLATE NOCASE, add1 TEXT COLLATE NOCASE, add2 TEXT COLLATE NOCASE,
  add3 TEXT COLLATE NOCASE, dr_regno TEXT COLLATE NOCASE, phno TEXT COLLATE NOCASE, mobno TEXT COLLATE NOCASE,
  mobno1 TEXT COLLATE NOCASE, fees REAL, days REAL, qualification TEXT COLLATE NOCASE,
  font_name TEXT COLLATE NOCASE, font_size REAL,
  shift1_from TEXT COLLATE NOCASE, shift1_to TEXT COLLATE NOCASE, shift2_from TEXT COLLATE NOCASE, shift2_to TEXT COLLATE NOCASE, shift3_from TEXT COLLATE NOCASE, shift3_to TEXT COLLATE NOCASE, shift4_from TEXT COLLATE NOCASE, shift4_to TEXT COLLATE NOCASE,
  ptype TEXT COLLATE NOCASE, pactivate TEXT COLLATE NOCASE, version_no INTEGER, install_date TEXT COLLATE NOCASE,
  bday_sms TEXT COLLATE NOCASE, appmt_sms TEXT COLLATE NOCASE, follow_sms TEXT COLLATE NOCASE,
  bd_auto TEXT COLLATE NOCASE, appmt_auto TEXT COLLATE NOCASE, follow_auto TEXT COLLATE NOCASE,
  bd_bfdays REAL, appmt_bfdays REAL, follow_bfdays REAL, follow_up REAL,
  bd_mssg TEXT COLLATE NOCASE, appmt_mssg TEXT COLLATE NOCASE, follow_mssg TEXT COLLATE NOCASE,
  sms_uname TEXT COLLATE NOCASE, sms_upwd TEXT COLLATE NOCASE, sms_id TEXT COLLATE NOCASE);
INSERT INTO setup (version_no, install_date) VALUES (1, strftime('%Y%m%d', 'now', 'localtime'));

CREATE TABLE Login (
  login_srno INTEGER PRIMARY KEY AUTOINCREMENT,
  user_name TEXT COLLATE NOCASE, pass_word TEXT COLLATE NOCASE, work_as TEXT COLLATE NOCASE,
  doctor_name TEXT COLLATE NOCASE, login_mode TEXT COLLATE NOCASE, dr_regno TEXT COLLATE NOCASE,
  mobno TEXT COLLATE NOCASE, days REAL, fees REAL, qualification TEXT COLLATE NOCASE,
  shift1_from TEXT COLLATE NOCASE, shift1_to TEXT COLLATE NOCASE, shift2_from TEXT COLLATE NOCASE, shift2_to TEXT COLLATE NOCASE, shift3_from TEXT COLLATE NOCASE, shift3_to TEXT COLLATE NOCASE, shift4_from TEXT COLLATE NOCASE, shift4_to TEXT COLLATE NOCASE,
  phno TEXT COLLATE NOCASE);
-- The first user, so that the login's Help panel (New User, Set Up) can be reached on a new
-- installation; change its password with Change Password.
INSERT INTO Login (user_name, pass_word, work_as, doctor_name, login_mode) VALUES ('ADMIN', 'admin', 'Doctor', 'ADMIN', 'Y');


CREATE TABLE Appointment (
  appmt_srno INTEGER PRIMARY KEY AUTOINCREMENT, appmt_id INTEGER,
  appmt_time TEXT COLLATE NOCASE, appmt_with TEXT COLLATE NOCASE, appmt_contact TEXT COLLATE NOCASE, appmt_email TEXT COLLATE NOCASE,
  appmt_date TEXT COLLATE NOCASE, appmt_type TEXT COLLATE NOCASE, appmt_shift TEXT COLLATE NOCASE, appmt_regno INTEGER,
  appmt_status TEXT COLLATE NOCASE, appmt_join TEXT COLLATE NOCASE, appmt_chkup TEXT COLLATE NOCASE,
  appmt_final_chkup TEXT COLLATE NOCASE, appmt_drname INTEGER, appmt_gender TEXT COLLATE NOCASE, prof_pic TEXT COLLATE NOCASE);

CREATE TABLE BLockday (block_srno INTEGER PRIMARY KEY AUTOINCREMENT, block_day TEXT COLLATE NOCASE, drname INTEGER);

CREATE TABLE Registration (
  reg_no INTEGER PRIMARY KEY,
  reg_srno INTEGER,
  reg_name TEXT COLLATE NOCASE, reg_address TEXT COLLATE NOCASE, reg_city TEXT COLLATE NOCASE,
  reg_contactno TEXT COLLATE NOCASE, reg_dob TEXT COLLATE NOCASE, reg_age REAL, reg_date TEXT COLLATE NOCASE,
  reg_family_history TEXT COLLATE NOCASE, reg_past_history TEXT COLLATE NOCASE, reg_examdate TEXT COLLATE NOCASE, reg_emailid TEXT COLLATE NOCASE,
  reg_initial TEXT COLLATE NOCASE, reg_sex TEXT COLLATE NOCASE, reg_package REAL, reg_receipt REAL, prof_pic TEXT COLLATE NOCASE);

CREATE TABLE Registration_d (
  dsrno INTEGER PRIMARY KEY AUTOINCREMENT, reg_no INTEGER, examination_date TEXT COLLATE NOCASE, fees REAL,
  check_by INTEGER, shift TEXT COLLATE NOCASE, pack_amt REAL, rec_amt REAL, bal_amt REAL, rec_pending REAL,
  follow_up TEXT COLLATE NOCASE, reason TEXT COLLATE NOCASE, recommended TEXT COLLATE NOCASE,
  symptoms TEXT COLLATE NOCASE, remark TEXT COLLATE NOCASE, diagnose TEXT COLLATE NOCASE);

CREATE TABLE regd1 (srno INTEGER PRIMARY KEY AUTOINCREMENT, regd_srno INTEGER, remark TEXT COLLATE NOCASE, symptoms TEXT COLLATE NOCASE, diagnose TEXT COLLATE NOCASE);

CREATE TABLE Registration_gt (
  srno INTEGER PRIMARY KEY AUTOINCREMENT, reg_no INTEGER, pg_code INTEGER, pg_value TEXT COLLATE NOCASE, pg_id TEXT COLLATE NOCASE,
  pg_examdate TEXT COLLATE NOCASE, pg_regdc TEXT COLLATE NOCASE, pg_shift TEXT COLLATE NOCASE, pg_checkby INTEGER, regd_srno INTEGER);

CREATE TABLE Registration_medicine (
  pm_srno INTEGER PRIMARY KEY AUTOINCREMENT, pm_regno INTEGER, pm_medicine INTEGER, pm_type INTEGER, pm_does INTEGER,
  pm_doseqty INTEGER, pm_precaution INTEGER, pm_examdate TEXT COLLATE NOCASE, pm_days REAL, pm_remark TEXT COLLATE NOCASE,
  pm_checkby INTEGER, pm_shift TEXT COLLATE NOCASE, regd_srno INTEGER);

CREATE TABLE Attachment (
  regno INTEGER, examinedate TEXT COLLATE NOCASE, path TEXT COLLATE NOCASE, title TEXT COLLATE NOCASE, at_flag TEXT COLLATE NOCASE,
  checkby INTEGER, shift TEXT COLLATE NOCASE, regd_srno INTEGER);

CREATE TABLE Code_m (
  code_srno INTEGER PRIMARY KEY AUTOINCREMENT, code_name TEXT COLLATE NOCASE, code_id TEXT COLLATE NOCASE,
  code_dc TEXT COLLATE NOCASE, code_arrangeno REAL, code_hindiname TEXT COLLATE NOCASE);

CREATE TABLE Medicine_m (
  medicine_srno INTEGER PRIMARY KEY AUTOINCREMENT, medicine_name TEXT COLLATE NOCASE, medicine_type INTEGER,
  medicine_dosetype INTEGER, medicine_doseqty INTEGER, medicine_precaution INTEGER, medicine_arrangeno REAL,
  medicine_days REAL, medicine_company TEXT COLLATE NOCASE, medicine_discontinue TEXT COLLATE NOCASE);

CREATE TABLE contact (
  id1 INTEGER,
  cname TEXT COLLATE NOCASE, email TEXT COLLATE NOCASE, tel TEXT COLLATE NOCASE, address TEXT COLLATE NOCASE, city TEXT COLLATE NOCASE,
  state TEXT COLLATE NOCASE, country TEXT COLLATE NOCASE, mobile TEXT COLLATE NOCASE, fax TEXT COLLATE NOCASE, pin TEXT COLLATE NOCASE, category TEXT COLLATE NOCASE,
  business TEXT COLLATE NOCASE, bgroup TEXT COLLATE NOCASE, dob TEXT COLLATE NOCASE, hcname TEXT COLLATE NOCASE, haddress TEXT COLLATE NOCASE, hcity TEXT COLLATE NOCASE,
  hstate TEXT COLLATE NOCASE, hcontry TEXT COLLATE NOCASE, hbusiness TEXT COLLATE NOCASE);

CREATE TABLE diary (id INTEGER, diary_date TEXT COLLATE NOCASE, sub TEXT COLLATE NOCASE, detail TEXT COLLATE NOCASE, related TEXT COLLATE NOCASE);

CREATE TABLE Sms (srno INTEGER PRIMARY KEY AUTOINCREMENT, sms_id TEXT COLLATE NOCASE, sms_date TEXT COLLATE NOCASE);
