-- data/tports.vdb: the trojans known to listen on each port number (a row with only portNum registers a
-- port).
CREATE TABLE trojTable (recID INTEGER PRIMARY KEY, portNum TEXT, trojName TEXT, info TEXT);
INSERT INTO trojTable (portNum, trojName, info) VALUES
    ('12345', 'NetBus', 'A remote administration trojan that lets another computer control this one.'),
    ('27374', 'SubSeven', 'A remote access trojan.'),
    ('31337', 'Back Orifice', 'A remote administration trojan.');
