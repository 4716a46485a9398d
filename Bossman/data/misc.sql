-- data/misc.vdb: the Password Lockbox's sections (ownerID 0 is a global section, else the user's own) and
-- its users (the password as typed), with the default administrator admin/admin.
CREATE TABLE boxSections (secID INTEGER PRIMARY KEY, ownerID INTEGER, name TEXT);
CREATE TABLE users (userID INTEGER PRIMARY KEY, name TEXT, password TEXT, isAdmin INTEGER);
INSERT INTO users (name, password, isAdmin) VALUES ('admin', 'admin', 1);
