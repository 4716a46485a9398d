-- data/tweakInfo.vdb: the text of each tweak the tweak pages show (tweakID as the page reads it; title and
-- text the tweak's own name), with the sections and pages the tweak editor lists.
CREATE TABLE tweakInfo (tweakID INTEGER PRIMARY KEY, tweakSection TEXT, tweakPage TEXT, title TEXT, tweak TEXT);
CREATE TABLE tweakSection (sid INTEGER PRIMARY KEY, section TEXT);
CREATE TABLE pages (pid INTEGER, pageName TEXT);
INSERT INTO tweakSection VALUES (1, 'Hardware Tweaks');
INSERT INTO pages VALUES (1, 'Disk Drive Tweaks'), (1, 'Keyboard Tweaks'), (1, 'Mouse Tweaks');
INSERT INTO tweakInfo VALUES
    (94, 'Hardware Tweaks', 'Disk Drive Tweaks', 'Disable CD burning', 'Disable CD burning'),
    (95, 'Hardware Tweaks', 'Disk Drive Tweaks', 'Hard Disk space warning', 'Hard Disk space warning'),
    (96, 'Hardware Tweaks', 'Disk Drive Tweaks', 'CD-ROM auto run', 'CD-ROM auto run'),
    (97, 'Hardware Tweaks', 'Disk Drive Tweaks', 'Convert firewire drive to dynamic drive', 'Convert firewire drive to dynamic drive'),
    (98, 'Hardware Tweaks', 'Disk Drive Tweaks', '48Bit LBA support for large hard drives', '48Bit LBA support for large hard drives'),
    (99, 'Hardware Tweaks', 'Disk Drive Tweaks', 'UDMA66 Mode on Intel chipsets', 'UDMA66 Mode on Intel chipsets'),
    (100, 'Hardware Tweaks', 'Mouse Tweaks', 'Detect accidental double clicks', 'Detect accidental double clicks'),
    (101, 'Hardware Tweaks', 'Mouse Tweaks', 'Change mouse buffer size', 'Change mouse buffer size'),
    (102, 'Hardware Tweaks', 'Mouse Tweaks', 'Display mouse pointer trails', 'Display mouse pointer trails'),
    (103, 'Hardware Tweaks', 'Mouse Tweaks', 'Reverse mouse buttons', 'Reverse mouse buttons'),
    (104, 'Hardware Tweaks', 'Mouse Tweaks', 'Mouse "Snap To"', 'Mouse "Snap To"'),
    (105, 'Hardware Tweaks', 'Keyboard Tweaks', 'Keyboard delay', 'Keyboard delay'),
    (106, 'Hardware Tweaks', 'Keyboard Tweaks', 'Keyboard repeat rate', 'Keyboard repeat rate'),
    (108, 'Hardware Tweaks', 'Keyboard Tweaks', 'Change keyboard buffer size', 'Change keyboard buffer size');
