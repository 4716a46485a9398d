-- data/shrinfo.vdb: the Share Connection Monitor's (014) settings and log. misc.testint is the demo row;
-- top and left 0 mean "not placed yet"; refresh is in seconds (1 to 60).
CREATE TABLE misc (testint INTEGER);
INSERT INTO misc VALUES (0);
CREATE TABLE settings (top INTEGER, "left" INTEGER, onTop INTEGER, doLogging INTEGER, refresh INTEGER);
INSERT INTO settings VALUES (0, 0, 0, 0, 5);
CREATE TABLE logging (recDate DATETIME, ComputerName TEXT, ShareName TEXT, UserName TEXT);
