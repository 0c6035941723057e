-- Tables of the program's database vaha.mdb: the weighings and the settings.
CREATE TABLE vazeni (id INTEGER PRIMARY KEY AUTOINCREMENT, dt DATETIME, naprav INTEGER, vdata TEXT, vsum DOUBLE, stitek MEMO);
CREATE TABLE konfigurace (name TEXT PRIMARY KEY, value TEXT);
INSERT INTO konfigurace VALUES ('firma', '');
INSERT INTO konfigurace VALUES ('adresa', '');
INSERT INTO konfigurace VALUES ('ComPort', '1');
