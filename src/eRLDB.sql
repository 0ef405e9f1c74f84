-- The schema of eRLDB.mdb, the database beside the program, which the Jet stand-in (stubs/JetOleDb.vb)
-- keeps as a SQLite file. The build makes the database from this file when it finds none. A new
-- database holds one user, Admin, whose password is empty: UserPW is what ModuleRC4.SetP("") gives.
-- Group ID 999999 marks a group row, 888888 a lock in no group, any other value is the SN of the
-- lock's group. Used On: 0 rental, 1 facility, 2 group.
-- Text compares without regard to case, as in Jet.
CREATE TABLE LoginInf ([UserName] TEXT COLLATE NOCASE, [UserPW] TEXT COLLATE NOCASE);
CREATE TABLE LockInf ([SN] INTEGER PRIMARY KEY AUTOINCREMENT, [Site Address] TEXT COLLATE NOCASE, [Lock Name] TEXT COLLATE NOCASE, [Contact] TEXT COLLATE NOCASE,
    [Battery Start Date] DATETIME, [Master Code] TEXT COLLATE NOCASE, [Guest ID] TEXT COLLATE NOCASE DEFAULT '0', [Code ID] TEXT COLLATE NOCASE DEFAULT '0',
    [Lock Model] TEXT COLLATE NOCASE, [Time Zone] TEXT COLLATE NOCASE, [Used On] TEXT COLLATE NOCASE, [Group ID] INTEGER);
CREATE TABLE CodeInf ([SN] INTEGER PRIMARY KEY AUTOINCREMENT, [Site Address] TEXT COLLATE NOCASE, [Lock Name] TEXT COLLATE NOCASE, [Master Code] TEXT COLLATE NOCASE,
    [Used For] TEXT COLLATE NOCASE, [User Name] TEXT COLLATE NOCASE, [Code] TEXT COLLATE NOCASE, [Valid Time] TEXT COLLATE NOCASE, [Generated time] DATETIME, [Start Date] DATETIME,
    [End Date] DATETIME, [ValidTimeFrom] TEXT COLLATE NOCASE, [ValidTimeTo] TEXT COLLATE NOCASE, [Code Type] TEXT COLLATE NOCASE, [DST] TEXT COLLATE NOCASE, [Lock Model] TEXT COLLATE NOCASE,
    [Time Zone] TEXT COLLATE NOCASE);
INSERT INTO LoginInf ([UserName], [UserPW]) VALUES ('Admin', '239017155218096186079092253141191161143033141193147214098062203072148159138137163190212160028112');
