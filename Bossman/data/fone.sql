-- data/fone.vdb: Folder Guard's (019) watched folders, settings and log, each row for a Windows user
-- (username). misc.testint is the demo row; the colours are ARGB integers.
CREATE TABLE misc (testint INTEGER);
INSERT INTO misc VALUES (0);
CREATE TABLE folders (id INTEGER PRIMARY KEY, username TEXT, path TEXT, includeSubfolders INTEGER);
CREATE TABLE settings (username TEXT, top INTEGER, "left" INTEGER, doLogging INTEGER, onTop INTEGER,
    listColor INTEGER, timeColor INTEGER, pathColor INTEGER, actionColor INTEGER,
    timeBold INTEGER, pathBold INTEGER, actionBold INTEGER);
CREATE TABLE log (username TEXT, path TEXT, action TEXT, actionDate DATETIME);
