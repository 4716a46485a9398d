-- data/boss.vdb: the main program's settings (row 1 is the demo row; programTop 0 means "not placed yet").
CREATE TABLE settings (username TEXT, programTop INTEGER, programLeft INTEGER, programWidth INTEGER, programHeight INTEGER,
    minToTray INTEGER, enableErrorLogging INTEGER, clearLogOnStart INTEGER);
INSERT INTO settings VALUES ('', 0, 0, 0, 0, 0, 0, 0);
CREATE TABLE misc (testint INTEGER);
INSERT INTO misc VALUES (0);
