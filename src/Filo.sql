-- Filo.dat: every table and column the program uses, and the rows a fresh, unregistered database
-- starts with. The build runs this through sqlite3 when Filo.dat is not beside Filo.exe yet.
-- Autonumber keys are INTEGER PRIMARY KEY AUTOINCREMENT (a deleted row's id is never given again,
-- as with Jet), Yes/No columns BOOLEAN NOT NULL DEFAULT 0, text is compared and sorted without
-- regard to case as Jet does, dates are DATETIME holding ISO text.

CREATE TABLE IntSetting (
    Name TEXT COLLATE NOCASE,
    Value TEXT COLLATE NOCASE,
    Extra TEXT COLLATE NOCASE,
    Extra1 TEXT COLLATE NOCASE
);

CREATE TABLE IntGroup (
    MeID INTEGER PRIMARY KEY AUTOINCREMENT,
    GroupName TEXT COLLATE NOCASE,
    IsNotesGroup BOOLEAN NOT NULL DEFAULT 0,
    PositionGroup INT
);

CREATE TABLE IntGroupItem (
    MeID INTEGER PRIMARY KEY AUTOINCREMENT,
    GroupID INT,
    ItemName TEXT COLLATE NOCASE,
    Position INT,
    MainField1Name TEXT COLLATE NOCASE,
    MainField2Name TEXT COLLATE NOCASE,
    MainField3Name TEXT COLLATE NOCASE,
    MainField4Name TEXT COLLATE NOCASE,
    MainField5Name TEXT COLLATE NOCASE,
    MainField6Name TEXT COLLATE NOCASE,
    MainField7Name TEXT COLLATE NOCASE,
    MainField8Name TEXT COLLATE NOCASE,
    MainField9Name TEXT COLLATE NOCASE,
    Protected BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE Addresses (
    MeID INTEGER PRIMARY KEY AUTOINCREMENT,
    Name TEXT COLLATE NOCASE,
    Address TEXT COLLATE NOCASE,
    City TEXT COLLATE NOCASE,
    Country TEXT COLLATE NOCASE,
    [Post Code] TEXT COLLATE NOCASE,
    [Phone Home] TEXT COLLATE NOCASE,
    Phone_Home_1 TEXT COLLATE NOCASE,
    [Phone 1] TEXT COLLATE NOCASE,
    [Phone 2] TEXT COLLATE NOCASE,
    Mobile TEXT COLLATE NOCASE,
    Fax TEXT COLLATE NOCASE,
    Email TEXT COLLATE NOCASE,
    Web TEXT COLLATE NOCASE,
    MoreNotes TEXT COLLATE NOCASE,
    IntGroupID INT
);

CREATE TABLE [References] (
    MeID INTEGER PRIMARY KEY AUTOINCREMENT,
    Title TEXT COLLATE NOCASE,
    Date DATETIME,
    [Field 1] TEXT COLLATE NOCASE,
    [Field 2] TEXT COLLATE NOCASE,
    [Field 3] TEXT COLLATE NOCASE,
    [Field 4] TEXT COLLATE NOCASE,
    Phone_1 TEXT COLLATE NOCASE,
    Phone_2 TEXT COLLATE NOCASE,
    Email TEXT COLLATE NOCASE,
    Web TEXT COLLATE NOCASE,
    MoreNotes TEXT COLLATE NOCASE,
    IntGroupID INT
);

CREATE TABLE ExtraFieldMetaData (
    IntGroupItemID INT,
    NameField1 TEXT COLLATE NOCASE,
    NameField2 TEXT COLLATE NOCASE,
    NameField3 TEXT COLLATE NOCASE,
    NameField4 TEXT COLLATE NOCASE,
    NameField5 TEXT COLLATE NOCASE,
    NameField6 TEXT COLLATE NOCASE,
    NameField7 TEXT COLLATE NOCASE,
    NameField8 TEXT COLLATE NOCASE,
    NameField9 TEXT COLLATE NOCASE,
    NameField10 TEXT COLLATE NOCASE,
    AlignField1 TEXT COLLATE NOCASE,
    AlignField2 TEXT COLLATE NOCASE,
    AlignField3 TEXT COLLATE NOCASE,
    AlignField4 TEXT COLLATE NOCASE,
    AlignField5 TEXT COLLATE NOCASE,
    AlignField6 TEXT COLLATE NOCASE,
    AlignField7 TEXT COLLATE NOCASE,
    AlignField8 TEXT COLLATE NOCASE,
    AlignField9 TEXT COLLATE NOCASE,
    AlignField10 TEXT COLLATE NOCASE,
    TypeField1 TEXT COLLATE NOCASE,
    TypeField2 TEXT COLLATE NOCASE,
    TypeField3 TEXT COLLATE NOCASE,
    TypeField4 TEXT COLLATE NOCASE,
    TypeField5 TEXT COLLATE NOCASE,
    TypeField6 TEXT COLLATE NOCASE,
    TypeField7 TEXT COLLATE NOCASE,
    TypeField8 TEXT COLLATE NOCASE,
    TypeField9 TEXT COLLATE NOCASE,
    TypeField10 TEXT COLLATE NOCASE
);

CREATE TABLE ExtraFieldsAddresses (
    AddressesID INT,
    Field1 TEXT COLLATE NOCASE,
    Field2 TEXT COLLATE NOCASE,
    Field3 TEXT COLLATE NOCASE,
    Field4 TEXT COLLATE NOCASE,
    Field5 TEXT COLLATE NOCASE,
    Field6 TEXT COLLATE NOCASE,
    Field7 TEXT COLLATE NOCASE,
    Field8 TEXT COLLATE NOCASE,
    Field9 TEXT COLLATE NOCASE,
    Field10 TEXT COLLATE NOCASE
);

CREATE TABLE ExtraFieldsReferences (
    ReferencesID INT,
    Field1 TEXT COLLATE NOCASE,
    Field2 TEXT COLLATE NOCASE,
    Field3 TEXT COLLATE NOCASE,
    Field4 TEXT COLLATE NOCASE,
    Field5 TEXT COLLATE NOCASE,
    Field6 TEXT COLLATE NOCASE,
    Field7 TEXT COLLATE NOCASE,
    Field8 TEXT COLLATE NOCASE,
    Field9 TEXT COLLATE NOCASE,
    Field10 TEXT COLLATE NOCASE
);

CREATE TABLE ActivityLog_Addresses (
    MeID INTEGER PRIMARY KEY AUTOINCREMENT,
    ParentID INT,
    Type TEXT COLLATE NOCASE,
    DateTime DATETIME,
    Description TEXT COLLATE NOCASE,
    Note TEXT COLLATE NOCASE,
    Status INT
);

CREATE TABLE ActivityLog_References (
    MeID INTEGER PRIMARY KEY AUTOINCREMENT,
    ParentID INT,
    Type TEXT COLLATE NOCASE,
    DateTime DATETIME,
    Description TEXT COLLATE NOCASE,
    Note TEXT COLLATE NOCASE,
    Status INT
);

CREATE TABLE ActivityLog_Types (
    [Desc] TEXT COLLATE NOCASE
);

CREATE TABLE Status (
    NumericID INT,
    Status TEXT COLLATE NOCASE
);

CREATE TABLE IntCat_Notes (
    MeID INTEGER PRIMARY KEY AUTOINCREMENT,
    ForeignKey INT,
    Name TEXT COLLATE NOCASE,
    Folder BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE IntCat_Contacts (
    MeID INTEGER PRIMARY KEY AUTOINCREMENT,
    ForeignKey INT,
    Name TEXT COLLATE NOCASE,
    Folder BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE IntCatLink_Notes (
    ParentID INT,
    Link TEXT COLLATE NOCASE
);

CREATE TABLE IntCatLink_Contacts (
    ParentID INT,
    Link TEXT COLLATE NOCASE
);

CREATE TABLE GroupEmail_Contacts (
    IntGroupItemID INT,
    ContactsID INT
);

CREATE TABLE MoreAddresses (
    MeID INTEGER PRIMARY KEY AUTOINCREMENT,
    ContactsID INT,
    Name TEXT COLLATE NOCASE,
    Address TEXT COLLATE NOCASE,
    PhoneHome1 TEXT COLLATE NOCASE,
    PhoneHome2 TEXT COLLATE NOCASE,
    PhoneWork1 TEXT COLLATE NOCASE,
    PhoneWork2 TEXT COLLATE NOCASE,
    Mobile TEXT COLLATE NOCASE,
    Fax TEXT COLLATE NOCASE,
    Email TEXT COLLATE NOCASE,
    Web TEXT COLLATE NOCASE
);

CREATE TABLE Organizer (
    MeID INTEGER PRIMARY KEY AUTOINCREMENT,
    OwnerID INT,
    CreatedBy INT,
    StartDate DATETIME,
    EndDate DATETIME,
    Subject TEXT COLLATE NOCASE,
    ReminderDate DATETIME,
    HighPriority BOOLEAN NOT NULL DEFAULT 0,
    Status INT DEFAULT 0,
    Notes TEXT COLLATE NOCASE
);

-- Not registered yet and no trial dates: the first start stamps them (EvaluationCheck).
INSERT INTO IntSetting (Name, Value) VALUES ('RegisteredVersion', 'NO');

-- The user's name and company, blank until Tools > Options saves them here (Settings.SaveSettings).
INSERT INTO IntSetting (Name, Value, Extra, Extra1) VALUES ('UserName', '', '', '');
INSERT INTO IntSetting (Name, Value, Extra, Extra1) VALUES ('UserCompanyName', '', '', '');

-- The log types a new log item defaults to and that cannot be deleted (frmLogTypes, frmLog).
INSERT INTO ActivityLog_Types ([Desc]) VALUES ('Log');
INSERT INTO ActivityLog_Types ([Desc]) VALUES ('Phone Call');
INSERT INTO ActivityLog_Types ([Desc]) VALUES ('Email');

-- A log item's Status is the index of its status list (frmLog cboStatus).
INSERT INTO Status (NumericID, Status) VALUES (0, 'Not Started');
INSERT INTO Status (NumericID, Status) VALUES (1, 'In Progress');
INSERT INTO Status (NumericID, Status) VALUES (2, 'Completed');
INSERT INTO Status (NumericID, Status) VALUES (3, 'Waiting on someone else');
INSERT INTO Status (NumericID, Status) VALUES (4, 'Deferred');

-- One contacts group with an address book and one notes group with a notebook, so that a new
-- user has a first book to open; the field names are the ones frmCreateBookNew gives new books.
INSERT INTO IntGroup (MeID, GroupName, IsNotesGroup, PositionGroup) VALUES (1, 'Contacts', 0, 1);
INSERT INTO IntGroup (MeID, GroupName, IsNotesGroup, PositionGroup) VALUES (2, 'Notes', 1, 2);
INSERT INTO IntGroupItem (MeID, GroupID, ItemName, Position, MainField1Name, MainField2Name, MainField3Name,
    MainField4Name, MainField5Name, MainField6Name, MainField7Name, MainField8Name, MainField9Name)
    VALUES (1, 1, 'Address Book', 1, 'City, State', 'Country', 'Post Code/Zip',
    'Tel Home 1', 'Tel Home 2', 'Tel Work 1', 'Tel Work 2', 'Mobile', 'Fax');
INSERT INTO IntGroupItem (MeID, GroupID, ItemName, Position, MainField1Name, MainField2Name, MainField3Name,
    MainField4Name, MainField5Name, MainField6Name, MainField7Name, MainField8Name, MainField9Name)
    VALUES (2, 2, 'Notebook', 1, 'Field 1', 'Field 2', 'Field 3', 'Field 4', 'Tel 1', 'Tel 2', '', '', '');
