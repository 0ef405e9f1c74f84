-- The schema of eRLDB.mdb, the database beside the program, which the Jet stand-in (stubs/JetOleDb.vb)
-- keeps as a SQLite file. The build makes the database from this file when it finds none. A new
-- database holds one user, Admin, whose password is empty: UserPW is what ModuleRC4.SetP("") gives.
-- Group ID 999999 marks a group row, 888888 a lock in no group, any other value is the SN of the
-- lock's group. Used On: 0 rental, 1 facility, 2 group.
CREATE TABLE LoginInf ([UserName] TEXT, [UserPW] TEXT);
CREATE TABLE LockInf ([SN] INTEGER PRIMARY KEY AUTOINCREMENT, [Site Address] TEXT, [Lock Name] TEXT, [Contact] TEXT,
    [Battery Start Date] DATETIME, [Master Code] TEXT, [Guest ID] TEXT DEFAULT '0', [Code ID] TEXT DEFAULT '0',
    [Lock Model] TEXT, [Time Zone] TEXT, [Used On] TEXT, [Group ID] INTEGER);
CREATE TABLE CodeInf ([SN] INTEGER PRIMARY KEY AUTOINCREMENT, [Site Address] TEXT, [Lock Name] TEXT, [Master Code] TEXT,
    [Used For] TEXT, [User Name] TEXT, [Code] TEXT, [Valid Time] TEXT, [Generated time] DATETIME, [Start Date] DATETIME,
    [End Date] DATETIME, [ValidTimeFrom] TEXT, [ValidTimeTo] TEXT, [Code Type] TEXT, [DST] TEXT, [Lock Model] TEXT,
    [Time Zone] TEXT);
INSERT INTO LoginInf ([UserName], [UserPW]) VALUES ('Admin', '239017155218096186079092253141191161143033141193147214098062203072148159138137163190212160028112');
