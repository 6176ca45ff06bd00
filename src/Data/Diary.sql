-- A user's diary (Data/<USER>.DAT), laid down blank as Data/Diary.tpl; a new account copies it.
CREATE TABLE DDPro (lastupd TEXT COLLATE NOCASE, profpage TEXT COLLATE NOCASE, proflist TEXT COLLATE NOCASE, pageno TEXT COLLATE NOCASE);
CREATE TABLE DDContents (CName TEXT COLLATE NOCASE, CDescription TEXT COLLATE NOCASE, CIcon TEXT COLLATE NOCASE);
CREATE TABLE DDContact (ConName TEXT COLLATE NOCASE PRIMARY KEY, ConBirth TEXT COLLATE NOCASE, ConRelation TEXT COLLATE NOCASE, ConTele TEXT COLLATE NOCASE, ConCell TEXT COLLATE NOCASE, ConEmail TEXT COLLATE NOCASE, ConOther TEXT COLLATE NOCASE, ConPhoto BLOB);
CREATE TABLE DDGallery (GalTit TEXT COLLATE NOCASE PRIMARY KEY, GalImg BLOB);
CREATE TABLE DDRSS (RSSTitle TEXT COLLATE NOCASE, RSSLink TEXT COLLATE NOCASE);
CREATE TABLE DDOption (OStyles TEXT, OFntClr TEXT, OBakClr TEXT, OBorClr TEXT, OSelFntClr TEXT, OSelBakClr TEXT, OSelBorClr TEXT, OConFnt TEXT, OConSize TEXT, OConBld TEXT, OConIta TEXT, ODescFnt TEXT, ODescSize TEXT, ODescBld TEXT, ODescIta TEXT, OHyperAutoInsert TEXT, OAutoSave TEXT, OFormSizeH TEXT, OFormSizeW TEXT, OFormLocX TEXT, OFormLocY TEXT, OProgVer TEXT);
INSERT INTO DDOption VALUES ('1', 'Black', 'White', 'LightGray', 'Black', 'LightSteelBlue', 'SteelBlue', 'Arial', '9', '0', '0', 'Arial', '8', '0', '1', '0', 'False', '600', '800', 'Center Screen', '0', '2.0.4');
