-- data/rports.vdb: the known users of each port number (one row per protocol; a row with only portNum
-- registers a port).
CREATE TABLE general (recID INTEGER PRIMARY KEY, portNum TEXT, protocol TEXT, keyword TEXT, description TEXT);
INSERT INTO general (portNum, protocol, keyword, description) VALUES
    ('21', 'tcp', 'ftp', 'File Transfer [Control]'),
    ('22', 'tcp', 'ssh', 'SSH Remote Login Protocol'),
    ('25', 'tcp', 'smtp', 'Simple Mail Transfer'),
    ('53', 'tcp', 'domain', 'Domain Name Server'),
    ('53', 'udp', 'domain', 'Domain Name Server'),
    ('80', 'tcp', 'http', 'World Wide Web HTTP');
