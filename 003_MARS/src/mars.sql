-- The MARS database, in the form the program reads and writes it (DatabaseVersion 204). The build
-- turns this file into the template mars.md_ beside MARS.exe, which Startup copies to a new
-- database on first run. Text compares without regard to case, as in Jet; dates are stored as
-- 'yyyy-MM-dd HH:mm:ss' text.

CREATE TABLE [Name] (
    NameID INTEGER PRIMARY KEY AUTOINCREMENT,
    NameStatus TEXT COLLATE NOCASE,
    NameType TEXT COLLATE NOCASE,
    Honorific TEXT COLLATE NOCASE,
    FirstName TEXT COLLATE NOCASE,
    LastName TEXT COLLATE NOCASE,
    Title TEXT COLLATE NOCASE,
    Company TEXT COLLATE NOCASE,
    StreetAddress TEXT COLLATE NOCASE,
    City TEXT COLLATE NOCASE,
    State TEXT COLLATE NOCASE,
    ZIP TEXT COLLATE NOCASE,
    Country TEXT COLLATE NOCASE,
    MainPhone TEXT COLLATE NOCASE,
    AltPhone TEXT COLLATE NOCASE,
    MainEmail TEXT COLLATE NOCASE,
    AltEmail TEXT COLLATE NOCASE,
    FormalGreeting TEXT COLLATE NOCASE,
    InformalGreeting TEXT COLLATE NOCASE,
    MasterNameID INTEGER,
    MasterRelationship TEXT COLLATE NOCASE,
    MembershipStatus TEXT COLLATE NOCASE,
    MembershipCategory TEXT COLLATE NOCASE,
    JoinDate DATETIME,
    MembershipDate DATETIME,
    ExpirationDate DATETIME,
    TextField1 TEXT COLLATE NOCASE,
    TextField2 TEXT COLLATE NOCASE,
    DateField1 DATETIME,
    DateField2 DATETIME,
    NameBatch TEXT COLLATE NOCASE,
    DateCreated DATETIME,
    DateModified DATETIME
);

CREATE TABLE Activity (
    ActivityID INTEGER PRIMARY KEY AUTOINCREMENT,
    NameKey INTEGER,
    ActivityDate DATETIME,
    ActivityCategory TEXT COLLATE NOCASE,
    Participation TEXT COLLATE NOCASE,
    [Count] INTEGER,
    Hours DOUBLE,
    Amount DOUBLE,
    ActivityInformation TEXT COLLATE NOCASE,
    AccountNumber TEXT COLLATE NOCASE,
    ActivityBatch TEXT COLLATE NOCASE,
    Comments TEXT COLLATE NOCASE,
    LookupFlag TEXT COLLATE NOCASE
);

CREATE TABLE Category (
    Category TEXT COLLATE NOCASE PRIMARY KEY,
    Description TEXT COLLATE NOCASE,
    Comments TEXT COLLATE NOCASE,
    CategoryType TEXT COLLATE NOCASE,
    AccountNumber TEXT COLLATE NOCASE,
    MaximumCapacity INTEGER,
    StartDate DATETIME,
    Status TEXT COLLATE NOCASE
);

CREATE TABLE CategoryType (
    CategoryType TEXT COLLATE NOCASE PRIMARY KEY,
    Description TEXT COLLATE NOCASE
);

CREATE TABLE Participation (
    Participation TEXT COLLATE NOCASE PRIMARY KEY,
    Description TEXT COLLATE NOCASE,
    ProcessFlag TEXT COLLATE NOCASE,
    Status TEXT COLLATE NOCASE
);

CREATE TABLE AccountNumber (
    AccountNumber TEXT COLLATE NOCASE PRIMARY KEY,
    Description TEXT COLLATE NOCASE
);

CREATE TABLE Relationship (
    Relationship TEXT COLLATE NOCASE PRIMARY KEY,
    Description TEXT COLLATE NOCASE
);

CREATE TABLE Users (
    UserID TEXT COLLATE NOCASE PRIMARY KEY,
    HashPassword TEXT,
    Permissions INTEGER,
    UserOptions INTEGER
);

CREATE TABLE Notes (
    NotesID INTEGER PRIMARY KEY AUTOINCREMENT,
    NameID INTEGER,
    PostedDate DATETIME,
    Notes TEXT COLLATE NOCASE
);

CREATE TABLE LocalSetting (
    TextField1 TEXT,
    TextField2 TEXT,
    DateField1 TEXT,
    DateField2 TEXT,
    ExpireMembersDayDelay INTEGER,
    MembershipStartsType INTEGER,
    MembershipStartsOnDay INTEGER,
    MembershipPeriodType TEXT,
    MembershipPeriodNumber INTEGER,
    MembershipEndsType TEXT,
    MembershipEndsOnDay INTEGER,
    RenewalStartsOnDay INTEGER,
    DatabaseVersion INTEGER,
    LocalOptions INTEGER,
    OrgName TEXT
);

CREATE TABLE ErrorLog (
    ErrorSeq INTEGER PRIMARY KEY AUTOINCREMENT,
    ProgramVersion TEXT,
    ErrorDate DATETIME,
    ErrorNum TEXT,
    ErrorMessage TEXT,
    ProgramModule TEXT,
    ProgramRoutine TEXT
);

-- The date of each name's latest activity, which the lookup's "no activity since" box reads.
CREATE VIEW LastActivity AS
    SELECT NameKey, MAX(ActivityDate) AS LastActivityDate FROM Activity GROUP BY NameKey;

-- The administrator Startup tells a new user about: blank password, every permission (bits 1 to 7).
INSERT INTO Users (UserID, HashPassword, Permissions, UserOptions) VALUES ('admin', '', 254, 0);

INSERT INTO LocalSetting VALUES ('', '', '', '', 0, 1, 1, 'Months', 12, '2', 31, 2, 204, 0, '');
