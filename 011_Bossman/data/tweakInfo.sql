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
-- Windows Shell (005_TweaksShell): the Taskbar page's last tweak reads row 41, the Desktop page's first.
INSERT INTO tweakSection (section) VALUES ('Windows Shell');
INSERT INTO pages SELECT sid, column1 FROM tweakSection, (VALUES ('Windows Desktop'), ('Start Menu Tweaks'), ('Windows Taskbar'), ('Windows Shutdown'), ('Windows Startup')) WHERE section = 'Windows Shell';
INSERT INTO tweakInfo VALUES
    (1, 'Windows Shell', 'Windows Shutdown', 'Enable system shutdown logging', 'Enable system shutdown logging'),
    (2, 'Windows Shell', 'Windows Shutdown', 'Enable save settings on Windows shutdown', 'Enable save settings on Windows shutdown'),
    (3, 'Windows Shell', 'Windows Shutdown', 'Enable clear page file on system shutdown', 'Enable clear page file on system shutdown'),
    (4, 'Windows Shell', 'Windows Shutdown', 'Enable auto end hung applications on shutdown', 'Enable auto end hung applications on shutdown'),
    (5, 'Windows Shell', 'Windows Shutdown', 'Enable auto reboot on BSOD', 'Enable auto reboot on BSOD'),
    (6, 'Windows Shell', 'Windows Shutdown', 'Enable quick reboot', 'Enable quick reboot'),
    (7, 'Windows Shell', 'Windows Shutdown', 'Enable power off on system shutdown', 'Enable power off on system shutdown'),
    (8, 'Windows Shell', 'Windows Startup', 'Enable Welcome screen font smoothing', 'Enable Welcome screen font smoothing'),
    (9, 'Windows Shell', 'Windows Startup', 'Enable ability to skip startup programs on boot', 'Enable ability to skip startup programs on boot'),
    (10, 'Windows Shell', 'Windows Startup', 'Window Prefetch settings', 'Window Prefetch settings'),
    (11, 'Windows Shell', 'Windows Startup', 'Parse Windows autoexec.bat file', 'Parse Windows autoexec.bat file'),
    (12, 'Windows Shell', 'Windows Startup', 'Enable create Last Known Good on system boot', 'Enable create Last Known Good on system boot'),
    (13, 'Windows Shell', 'Windows Startup', 'Use XP Welcome screen as log on screen', 'Use XP Welcome screen as log on screen'),
    (14, 'Windows Shell', 'Windows Startup', 'Enable Fast User Switching', 'Enable Fast User Switching'),
    (15, 'Windows Shell', 'Windows Startup', 'Force display of Administrator on Welcome screen', 'Force display of Administrator on Welcome screen'),
    (16, 'Windows Shell', 'Windows Startup', 'Select logon screen background color', 'Select logon screen background color'),
    (17, 'Windows Shell', 'Windows Startup', 'Enable email count on Welcome screen', 'Enable email count on Welcome screen'),
    (18, 'Windows Shell', 'Start Menu Tweaks', 'Speed up the Start Menu', 'Speed up the Start Menu'),
    (19, 'Windows Shell', 'Start Menu Tweaks', 'Remove pinned items from the Start Menu', 'Remove pinned items from the Start Menu'),
    (20, 'Windows Shell', 'Start Menu Tweaks', 'Remove recent documents from the Start Menu', 'Remove recent documents from the Start Menu'),
    (21, 'Windows Shell', 'Start Menu Tweaks', 'Remove My Computer from Desktop and Start Menu', 'Remove My Computer from Desktop and Start Menu'),
    (22, 'Windows Shell', 'Start Menu Tweaks', 'Enable Start Menu scrolling', 'Enable Start Menu scrolling'),
    (23, 'Windows Shell', 'Start Menu Tweaks', 'Remove Set Program Access and Defaiults from Start Menu', 'Remove Set Program Access and Defaiults from Start Menu'),
    (24, 'Windows Shell', 'Start Menu Tweaks', 'Prevent program display in Start Menu', 'Prevent program display in Start Menu'),
    (25, 'Windows Shell', 'Start Menu Tweaks', 'Show your Favorites on the Start Menu', 'Show your Favorites on the Start Menu'),
    (26, 'Windows Shell', 'Start Menu Tweaks', 'Remove your username from the Start Menu', 'Remove your username from the Start Menu'),
    (27, 'Windows Shell', 'Start Menu Tweaks', 'Remove All Programs button from Start Menu', 'Remove All Programs button from Start Menu'),
    (28, 'Windows Shell', 'Start Menu Tweaks', 'Set number of recent documents to display', 'Set number of recent documents to display'),
    (29, 'Windows Shell', 'Start Menu Tweaks', 'Show Control Panel as cascading menu items', 'Show Control Panel as cascading menu items'),
    (30, 'Windows Shell', 'Start Menu Tweaks', 'Show Network Connections as cascading menu items', 'Show Network Connections as cascading menu items'),
    (31, 'Windows Shell', 'Start Menu Tweaks', 'Show My Documents as cascading menu items', 'Show My Documents as cascading menu items'),
    (32, 'Windows Shell', 'Start Menu Tweaks', 'Show Printers as cascading menu items', 'Show Printers as cascading menu items'),
    (33, 'Windows Shell', 'Start Menu Tweaks', 'Show My Pictures as cascading menu items', 'Show My Pictures as cascading menu items'),
    (35, 'Windows Shell', 'Windows Taskbar', 'Group similar taskbar buttons', 'Group similar taskbar buttons'),
    (36, 'Windows Shell', 'Windows Taskbar', 'Set taskbar button group size', 'Set taskbar button group size'),
    (37, 'Windows Shell', 'Windows Taskbar', 'Clear past icons from notification tray', 'Clear past icons from notification tray'),
    (38, 'Windows Shell', 'Windows Taskbar', 'Autohide inactive tray icons', 'Autohide inactive tray icons'),
    (39, 'Windows Shell', 'Windows Taskbar', 'Disable those pesky balloon tips', 'Disable those pesky balloon tips'),
    (40, 'Windows Shell', 'Windows Taskbar', 'Disable taskbar context menu', 'Disable taskbar context menu'),
    (41, 'Windows Shell', 'Windows Desktop', 'Disable web content in Explorer and Desktop', 'Disable web content in Explorer and Desktop'),
    (42, 'Windows Shell', 'Windows Desktop', 'Disable Desktop right click context menu', 'Disable Desktop right click context menu'),
    (43, 'Windows Shell', 'Windows Desktop', 'Enable Active Window Tracking', 'Enable Active Window Tracking'),
    (44, 'Windows Shell', 'Windows Desktop', 'Change screen saver password grace period', 'Change screen saver password grace period'),
    (45, 'Windows Shell', 'Windows Desktop', 'Change application focus settings', 'Change application focus settings'),
    (46, 'Windows Shell', 'Windows Desktop', 'Show username and computer name on the desktop', 'Show username and computer name on the desktop'),
    (47, 'Windows Shell', 'Windows Desktop', 'Launch desktop in seperate process', 'Launch desktop in seperate process'),
    (48, 'Windows Shell', 'Windows Desktop', 'Show pop-up descriptions for Explorer and desktop', 'Show pop-up descriptions for Explorer and desktop'),
    (49, 'Windows Shell', 'Windows Desktop', 'Disable desktop clean-up wizard', 'Disable desktop clean-up wizard');
