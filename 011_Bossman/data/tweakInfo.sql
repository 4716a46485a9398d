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
-- Network Tweaks and Internet Tweaks pages
INSERT INTO tweakInfo VALUES
    (115, 'Network Tweaks', 'Network - Server Tweaks', 'Optimize Windows Server Service', 'Optimize Windows Server Service'),
    (116, 'Network Tweaks', 'Network - Server Tweaks', 'Disable automatic DNS Server cache', 'Disable automatic DNS Server cache'),
    (117, 'Network Tweaks', 'Network - Server Tweaks', 'Change LAN auto-disconnect timeout', 'Change LAN auto-disconnect timeout'),
    (118, 'Network Tweaks', 'Network - Server Tweaks', 'Specify idle timeouts for server connection', 'Specify idle timeouts for server connection'),
    (119, 'Network Tweaks', 'Network - Server Tweaks', 'Search for network folders and printers', 'Search for network folders and printers'),
    (120, 'Network Tweaks', 'Network - Server Tweaks', 'Disable printer server browse thread', 'Disable printer server browse thread'),
    (121, 'Network Tweaks', 'Network - Protocol Tweaks', 'Disable SSDP discovery in Windows Messenger', 'Disable SSDP discovery in Windows Messenger'),
    (122, 'Network Tweaks', 'Network - Protocol Tweaks', 'Change number of simultaneous HHTP sessions', 'Change number of simultaneous HHTP sessions'),
    (123, 'Network Tweaks', 'Network - Protocol Tweaks', 'Harded TCP/IP stack for DoS attack', 'Harded TCP/IP stack for DoS attack'),
    (124, 'Network Tweaks', 'Network - Protocol Tweaks', 'Disable DHCP router discovery', 'Disable DHCP router discovery'),
    (125, 'Network Tweaks', 'Network - Protocol Tweaks', 'Protect against SYN flood attacks', 'Protect against SYN flood attacks'),
    (72, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Change Windows Update Text', 'Change Windows Update Text'),
    (73, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Show Shortcut To on IE links', 'Show Shortcut To on IE links'),
    (74, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Lock IE toolbars', 'Lock IE toolbars'),
    (77, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Disable IE splash screen', 'Disable IE splash screen'),
    (78, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Use personalized Favorites menu', 'Use personalized Favorites menu'),
    (79, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Disable Go button', 'Disable Go button'),
    (80, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Change IE window title', 'Change IE window title'),
    (81, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Show friendly HTTP error message', 'Show friendly HTTP error message'),
    (82, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Disable expanding IE new menu', 'Disable expanding IE new menu'),
    (83, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Auto resize images in IE', 'Auto resize images in IE'),
    (84, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Use smooth scrolling in IE', 'Use smooth scrolling in IE'),
    (85, 'Internet Tweaks', 'Internet Explorer - Appearance', 'Show expanded Add To Favorites dialog', 'Show expanded Add To Favorites dialog'),
    (86, 'Internet Tweaks', 'Internet Explorer - Security', 'Disable local stylesheets', 'Disable local stylesheets'),
    (87, 'Internet Tweaks', 'Internet Explorer - Security', 'Restrict import and export of settings', 'Restrict import and export of settings'),
    (88, 'Internet Tweaks', 'Internet Explorer - Security', 'Disable password caching', 'Disable password caching'),
    (89, 'Internet Tweaks', 'Internet Explorer - Security', 'Empty temporary internet files on exit', 'Empty temporary internet files on exit'),
    (90, 'Internet Tweaks', 'Internet Explorer - Security', 'Disable caching of secure web pages', 'Disable caching of secure web pages'),
    (91, 'Internet Tweaks', 'Internet Explorer - Security', 'Disable Save As Web Page', 'Disable Save As Web Page'),
    (92, 'Internet Tweaks', 'Internet Explorer - Security', 'Disable toolbar customizing', 'Disable toolbar customizing');
-- Windows OS Apps pages
INSERT INTO tweakInfo VALUES
    (50, 'Windows OS Apps', 'Explorer - Files', 'Change sort order', 'Change sort order'),
    (51, 'Windows OS Apps', 'Explorer - Files', 'Remove Go To menu item', 'Remove Go To menu item'),
    (52, 'Windows OS Apps', 'Explorer - Files', 'Restore folder windows on startup', 'Restore folder windows on startup'),
    (53, 'Windows OS Apps', 'Explorer - Files', 'Remove Shared Documents from My Computer', 'Remove Shared Documents from My Computer'),
    (54, 'Windows OS Apps', 'Explorer - Files', 'Speed up access to AVI media files', 'Speed up access to AVI media files'),
    (55, 'Windows OS Apps', 'Explorer - Files', 'Add menu option to Move or Copy To as folder', 'Add menu option to Move or Copy To as folder'),
    (56, 'Windows OS Apps', 'Explorer - Files', 'Change auto complete mode', 'Change auto complete mode'),
    (57, 'Windows OS Apps', 'Explorer - Files', 'Show hidden operating system files', 'Show hidden operating system files'),
    (58, 'Windows OS Apps', 'Explorer - Files', 'Show encryption commands on shortcut menu', 'Show encryption commands on shortcut menu'),
    (59, 'Windows OS Apps', 'Explorer - Files', 'Launch folder windows as seperate process', 'Launch folder windows as seperate process'),
    (60, 'Windows OS Apps', 'Explorer - Files', 'Show ''Open With'' program checkbox', 'Show ''Open With'' program checkbox'),
    (61, 'Windows OS Apps', 'Explorer - Files', 'Auto expand folders in Explorer', 'Auto expand folders in Explorer'),
    (62, 'Windows OS Apps', 'Explorer - Files', 'Show Send To context menu', 'Show Send To context menu'),
    (63, 'Windows OS Apps', 'Explorer - Files', 'Disable thumbnail cache', 'Disable thumbnail cache'),
    (64, 'Windows OS Apps', 'Explorer - Files', 'Show attribute column', 'Show attribute column'),
    (65, 'Windows OS Apps', 'Explorer - Files', 'Add Explore From Here to every folder', 'Add Explore From Here to every folder'),
    (66, 'Windows OS Apps', 'Explorer - Files', 'Show hidden files and folders', 'Show hidden files and folders'),
    (67, 'Windows OS Apps', 'Explorer - Search', 'Search all file types', 'Search all file types'),
    (68, 'Windows OS Apps', 'Explorer - Search', 'Use classic search', 'Use classic search'),
    (69, 'Windows OS Apps', 'Explorer - Search', 'Show filter in Active Directory search', 'Show filter in Active Directory search'),
    (70, 'Windows OS Apps', 'Explorer - Search', 'Hide search button in Explorer toolbar', 'Hide search button in Explorer toolbar'),
    (71, 'Windows OS Apps', 'Explorer - Search', 'Change default search options', 'Change default search options');
