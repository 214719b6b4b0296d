-- Tables the dialog and InitSetup read. MariaDB runs with lower_case_table_names=1.
CREATE TABLE adusers (
  userid VARCHAR(50) NOT NULL PRIMARY KEY,
  username VARCHAR(100),
  userpwd VARCHAR(100),
  iscancel INT
);
CREATE TABLE adsetup (
  componentpath VARCHAR(255)
);
