-- rsvPRO.nbs: reserved mail texts (MailData) and the send schedule (TimeTable).
-- SQLite text that the build runs through the sqlite3 CLI to make the .nbs file.
-- The declared column types are Access (Jet) type names: TEXT(n) = Text, LONGTEXT = Memo,
-- BIT = Yes/No, LONG = Long Integer, TINYINT = Byte, DATETIME = Date/Time,
-- "ID INTEGER PRIMARY KEY AUTOINCREMENT" = AutoNumber. The OLE DB stand-in (stubs/OleDb) reads
-- these declared names to report the Jet types. Yes/No columns are NOT NULL DEFAULT 0.
-- COLLATE NOCASE marks the name columns that the code compares in WHERE.

CREATE TABLE MailData (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    NicName TEXT(255) COLLATE NOCASE,
    Subject TEXT(255),
    BodyMessage LONGTEXT,
    Attach1 TEXT(255),
    Attach2 TEXT(255),
    Attach3 TEXT(255)
);

CREATE TABLE TimeTable (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    rsvTime DATETIME,
    rsvSetupName TEXT(255) COLLATE NOCASE,
    rsvMailName TEXT(255) COLLATE NOCASE,
    rsvState TEXT(50),
    rsvMode TEXT(50),
    rsvInterval LONG,
    rsvRepeatPoint TEXT(10),
    rsvImportance TEXT(50),
    rsvDNT BIT NOT NULL DEFAULT 0,
    rsvMailClass TINYINT,
    unused BIT NOT NULL DEFAULT 0
);
