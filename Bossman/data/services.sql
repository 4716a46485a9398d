-- data/services.vdb: the Windows services and what each does.
CREATE TABLE services (recID INTEGER PRIMARY KEY, name TEXT, info TEXT);
INSERT INTO services (name, info) VALUES
    ('DHCP Client', 'Gets and renews this computer''s IP address and DNS settings from a DHCP server.'),
    ('DNS Client', 'Resolves and caches Domain Name System names for this computer.'),
    ('Event Log', 'Keeps the event logs that programs and Windows write to.');
