-- logPRO.nbs: the send log (Log) and the connection log (ConnLog).
-- SQLite text that the build runs through the sqlite3 CLI to make the .nbs file.
-- The declared column types are Access (Jet) type names: TEXT(n) = Text, LONGTEXT = Memo,
-- LONG = Long Integer, DATETIME = Date/Time, "ID INTEGER PRIMARY KEY AUTOINCREMENT" = AutoNumber.
-- The OLE DB stand-in (stubs/OleDb) reads these declared names to report the Jet types.

CREATE TABLE Log (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    SendNo LONG,
    SendTime DATETIME,
    DatabaseID LONG,
    MailAddress TEXT(255),
    AddressName TEXT(255),
    AddressCompany TEXT(255),
    MailSubject TEXT(255),
    ErrorCode LONG,
    ErrorNote LONGTEXT,
    CcMailAddress TEXT(255),
    CcAddressName TEXT(255)
);

CREATE TABLE ConnLog (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    RecordTime DATETIME,
    SettingName TEXT(255),
    MailSubject TEXT(255),
    ConnectionProcess TEXT(255),
    ResultCode LONG,
    ResultNote LONGTEXT
);
