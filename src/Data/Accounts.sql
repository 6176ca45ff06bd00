-- The account database (Data/Accounts.mdb): accounts, reminders and the help topics.
CREATE TABLE DDAcc (DDuser TEXT COLLATE NOCASE PRIMARY KEY, DDpass TEXT COLLATE NOCASE, DDphoto BLOB);
CREATE TABLE DDRem (RemUser TEXT COLLATE NOCASE, RemSubject TEXT COLLATE NOCASE, RemSecure TEXT COLLATE NOCASE, RemInfo TEXT COLLATE NOCASE, RemY TEXT COLLATE NOCASE, RemM TEXT COLLATE NOCASE, RemD TEXT COLLATE NOCASE);
CREATE TABLE DDHlp (HlpTitle TEXT COLLATE NOCASE, HlpPage TEXT COLLATE NOCASE);
INSERT INTO DDHlp VALUES ('HlpIntroduction', 'Digital Diary keeps a diary for each user: contents, each with its pages of rich text, and beside them contacts, reminders, a picture gallery, RSS feeds and the HyperClipboard.');
INSERT INTO DDHlp VALUES ('HlpRequirements', 'Digital Diary needs a display, and a network connection for RSS feeds and updates.');
INSERT INTO DDHlp VALUES ('HlpMain buttons', 'The buttons on the left open Reminder, Gallery, Contacts, HyperClipboard, RSS Feeder and Options, check for updates, switch user, start the Upgrader, show Help and About, register, and exit.');
INSERT INTO DDHlp VALUES ('HlpManaging contents', 'A content is a named group of pages. Use New, Edit, Duplicate and Delete above the contents list; select a content to open its first page, and use the page buttons to add, delete, save and move between pages.');
INSERT INTO DDHlp VALUES ('HlpBackup / Restore your account', 'In Options, the Account tab backs up your diary to a .DDB file and restores it from one made by the same version with the same password.');
INSERT INTO DDHlp VALUES ('HlpUpgrader', 'The Upgrader is a separate program that brings the diaries of an older version to this one.');
INSERT INTO DDHlp VALUES ('HlpReminder', 'Reminder keeps notes with a subject and a date for the logged-in user: add, edit and delete them.');
INSERT INTO DDHlp VALUES ('HlpHyperClipboard', 'HyperClipboard keeps the texts you copy while the program runs. Insert adds the clipboard text, Paste puts an item into the page; with Auto insert every new copied text is kept.');
INSERT INTO DDHlp VALUES ('HlpAbout Digital Diary', 'Digital Diary 2.0.4, a desktop diary with accounts, contents and pages, contacts, reminders, gallery, RSS and HyperClipboard.');
