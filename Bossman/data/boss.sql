-- data/boss.vdb: the main program's settings (row 1 is the demo row; programTop 0 means "not placed yet").
CREATE TABLE settings (username TEXT, programTop INTEGER, programLeft INTEGER, programWidth INTEGER, programHeight INTEGER,
    minToTray INTEGER, enableErrorLogging INTEGER, clearLogOnStart INTEGER);
INSERT INTO settings VALUES ('', 0, 0, 0, 0, 0, 0, 0);
CREATE TABLE misc (testint INTEGER);
INSERT INTO misc VALUES (0);
-- Maintenance: the cookies each user keeps from cleaning, the file extensions cleaning deletes, and each
-- user's folder filters.
CREATE TABLE cookieExclude (recid INTEGER PRIMARY KEY, username TEXT, cookie TEXT);
CREATE TABLE deleteExtensions (extID INTEGER PRIMARY KEY, extension TEXT);
CREATE TABLE drives (fID INTEGER PRIMARY KEY, owner TEXT, drive TEXT);
-- The System Monitor's one row: its place (a 0 means "not placed yet"), whether it stays on top, and per bar
-- (memOne physical memory, memTwo virtual memory, page, cpu) its colours as ARGB numbers: gradient start
-- (light sky blue) and end (royal blue), percent text (black), background (white), label text (black).
CREATE TABLE sysMon (monLeft INTEGER, monTop INTEGER, onTop INTEGER,
    memOneStart INTEGER, memOneEnd INTEGER, memOneForeground INTEGER, memOneBackground INTEGER, memOneText INTEGER,
    memTwoStart INTEGER, memTwoEnd INTEGER, memTwoForeground INTEGER, memTwoBackground INTEGER, memTwoText INTEGER,
    pageStart INTEGER, pageEnd INTEGER, pageForeground INTEGER, pageBackground INTEGER, pageText INTEGER,
    cpuStart INTEGER, cpuEnd INTEGER, cpuForeground INTEGER, cpuBackground INTEGER, cpuText INTEGER);
INSERT INTO sysMon VALUES (0, 0, 0, -7876870, -12490271, -16777216, -1, -16777216, -7876870, -12490271, -16777216, -1, -16777216,
    -7876870, -12490271, -16777216, -1, -16777216, -7876870, -12490271, -16777216, -1, -16777216);
-- Document Index Filters: the document extensions indexed for content (lowercase, with the dot).
CREATE TABLE filterExtensions (extension TEXT);
INSERT INTO filterExtensions VALUES ('.doc'), ('.htm'), ('.html'), ('.rtf'), ('.txt');
-- Drive filters: each user's folders left out of searches.
CREATE TABLE tSearchDriveFilter (id INTEGER PRIMARY KEY, user TEXT, folder TEXT);
