-- data/ipnetinfo.vdb: the IP & Network Glossary, each term filed under its first letter ("1" for a number).
CREATE TABLE ipInfo (recid INTEGER PRIMARY KEY, "index" TEXT, item TEXT, description TEXT);
INSERT INTO ipInfo ("index", item, description) VALUES
    ('1', '802.11', 'The IEEE family of standards for wireless local area networks (Wi-Fi).'),
    ('A', 'ARP', 'Address Resolution Protocol: finds the hardware (MAC) address that belongs to an IP address on the local network.'),
    ('D', 'DHCP', 'Dynamic Host Configuration Protocol: hands out IP addresses and network settings to the computers of a network.'),
    ('D', 'DNS', 'Domain Name System: turns host names such as www.example.com into IP addresses.'),
    ('T', 'TCP', 'Transmission Control Protocol: delivers a stream of bytes between two hosts reliably and in order.');
