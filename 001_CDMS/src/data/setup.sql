-- CDMS setup store ("interpara.dll" in the startup folder). A SQLite file stands in for the
-- password-protected Access file; the build makes it from this text with the sqlite3 tool, only
-- when the file is missing. db_setup is shipped EMPTY: the licence check stays in force.
CREATE TABLE db_setup (
  prj_activate TEXT, prj_instdate TEXT, prj_type TEXT, db_host TEXT, db_name TEXT, db_username TEXT,
  db_password TEXT, db_flag TEXT, db_licence_no TEXT, db_licno_check TEXT, db_licno_date TEXT,
  comp_name TEXT, comp_add TEXT, db_setup_m TEXT, db_setup_h TEXT, db_setup_p TEXT);
