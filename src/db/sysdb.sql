-- System database sysdb.dll: the registered unit and its code, and the last account set used.
-- The registration code stays NULL: the program is unregistered until the user enters one.
CREATE TABLE T_SYSINFO(fname TEXT COLLATE NOCASE NOT NULL DEFAULT '', fcode TEXT);
INSERT INTO T_SYSINFO(fname, fcode) VALUES('', NULL);
CREATE TABLE sysdb(sid INTEGER PRIMARY KEY, sname TEXT COLLATE NOCASE NOT NULL DEFAULT '', sdbname TEXT, sdefault INTEGER);
INSERT INTO sysdb(sid, sname, sdbname, sdefault) VALUES(1, '', '', 0);
