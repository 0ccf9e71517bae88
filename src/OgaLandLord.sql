-- OgaLandLord.sql: the Oga LandLord database, its schema and seed rows, as the
-- original setup program installed it (an Access file, OgaLandLord.accdb).
-- Load it into a fresh SQLite file at <ApplicationData>/OgaLandLord.accdb with
--     sqlite3 <ApplicationData>/OgaLandLord.accdb < src/OgaLandLord.sql
-- The program then opens that file through the OleDb replacement in stubs/OleDb.
--
-- Declared types stand for the Access field types, and the OleDb replacement
-- converts values by them:
--   INTEGER PRIMARY KEY AUTOINCREMENT  AutoNumber
--   INTEGER                            Number (Long Integer)
--   TEXT(n)                            Short Text, n characters
--   LONGTEXT                           Long Text (memo; the program keeps RTF there)
--   DATETIME                           Date/Time (stored as sortable ISO text)
--   CURRENCY                           Currency
--   YESNO                              Yes/No
-- Text compares without regard to case, as in Access, hence COLLATE NOCASE.
-- Text, memo and Yes/No fields are NOT NULL with a default ('' or False),
-- because the forms leave text empty as '' and read these fields straight
-- into controls. Parameters.Parameter_Value alone may be NULL.

CREATE TABLE Parameters (
    Parameter_ID     INTEGER PRIMARY KEY AUTOINCREMENT,
    Parameter_Name   TEXT(50) COLLATE NOCASE NOT NULL DEFAULT '',
    Parameter_Value  TEXT(255) COLLATE NOCASE
);

CREATE TABLE Property (
    Property_ID           INTEGER PRIMARY KEY AUTOINCREMENT,
    Property_Name         TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Property_Address      LONGTEXT COLLATE NOCASE NOT NULL DEFAULT '',
    Property_Description  LONGTEXT COLLATE NOCASE NOT NULL DEFAULT '',
    Acquisition_Date      DATETIME,
    Acquisition_Cost      CURRENCY,
    Last_Updated          DATETIME
);

CREATE TABLE Agent (
    Agent_ID                     INTEGER PRIMARY KEY AUTOINCREMENT,
    Agent_CompanyName            TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Agent_CompanyAddress         LONGTEXT COLLATE NOCASE NOT NULL DEFAULT '',
    Agent_EMail                  TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Agent_ContactPerson          TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Agent_ContactPersonPosition  TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Agent_OfficePhone            TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Agent_MobilePhone            TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Last_Updated                 DATETIME
);

CREATE TABLE Apartment (
    Apartment_ID           INTEGER PRIMARY KEY AUTOINCREMENT,
    Property_ID            INTEGER,
    Apartment_Name         TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Apartment_Description  LONGTEXT COLLATE NOCASE NOT NULL DEFAULT '',
    Apartment_Notes        LONGTEXT COLLATE NOCASE NOT NULL DEFAULT '',
    Current_Rent           CURRENCY,
    Rent_Duration          TEXT(50) COLLATE NOCASE NOT NULL DEFAULT '',
    Agent_ID               INTEGER,
    Last_Updated           DATETIME,
    Apartment_Status       TEXT(50) COLLATE NOCASE NOT NULL DEFAULT '',
    Rentable               DATETIME
);

CREATE TABLE Tenant (
    Tenant_ID               INTEGER PRIMARY KEY AUTOINCREMENT,
    Tenant_LastName         TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Tenant_OtherNames       TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Tenant_Sex              TEXT(50) COLLATE NOCASE NOT NULL DEFAULT '',
    Tenant_Age              INTEGER,
    Tenant_Phone            TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Tenant_EMail            TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Tenant_Profession       TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Tenant_CompanyName      TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Tenant_OfficeAddress    LONGTEXT COLLATE NOCASE NOT NULL DEFAULT '',
    Tenant_MaritalStatus    TEXT(50) COLLATE NOCASE NOT NULL DEFAULT '',
    Spouse_LastName         TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Spouse_OtherNames       TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Spouse_Phone            TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Spouse_EMail            TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Spouse_Address          LONGTEXT COLLATE NOCASE NOT NULL DEFAULT '',
    NextofKin_LastName      TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    NextofKin_OtherNames    TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    NextofKin_Phone         TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    NextofKin_EMail         TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    NextofKin_Address       LONGTEXT COLLATE NOCASE NOT NULL DEFAULT '',
    NextofKin_Relationship  TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Guarantor_LastName      TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Guarantor_OtherNames    TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Guarantor_Phone         TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Guarantor_EMail         TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Guarantor_Address       LONGTEXT COLLATE NOCASE NOT NULL DEFAULT '',
    Guarantor_Profession    TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Apartment_ID            INTEGER,
    Last_Updated            DATETIME,
    Former_Tenant           YESNO NOT NULL DEFAULT 0
);

CREATE TABLE Rent (
    Rent_ID             INTEGER PRIMARY KEY AUTOINCREMENT,
    Tenant_ID           INTEGER,
    Rent_Paid           CURRENCY,
    Rent_PaidOn         DATETIME,
    Tenancy_Start       DATETIME,
    Tenancy_End         DATETIME,
    Apartment_Property  TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Last_Updated        DATETIME,
    Agent_Commission    CURRENCY,
    Legal_Fee           CURRENCY,
    Apartment_ID        INTEGER
);

-- Documents of any module: Module is 'PROPERTY', 'APARTMENT', 'TENANT' or
-- 'AGENT', and Module_ID the id of the row in that table.
CREATE TABLE Document (
    Document_ID           INTEGER PRIMARY KEY AUTOINCREMENT,
    Document_Description  TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Document_Location     TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Module                TEXT(50) COLLATE NOCASE NOT NULL DEFAULT '',
    Module_ID             INTEGER,
    Last_Updated          DATETIME
);

CREATE TABLE Inventory (
    Inventory_ID           INTEGER PRIMARY KEY AUTOINCREMENT,
    Inventory_Category     TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Inventory_Description  TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Apartment_ID           INTEGER,
    Last_Updated           DATETIME,
    Condition              TEXT(255) COLLATE NOCASE NOT NULL DEFAULT ''
);

-- Maintenance jobs of a property or an apartment: Module is 'PROPERTY' or
-- 'APARTMENT', and Module_ID the id of the row in that table.
CREATE TABLE Maintenance (
    Maintenance_ID     INTEGER PRIMARY KEY AUTOINCREMENT,
    Maintenance_Type   TEXT(50) COLLATE NOCASE NOT NULL DEFAULT '',
    Job_Summary        TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Job_Details        LONGTEXT COLLATE NOCASE NOT NULL DEFAULT '',
    Job_Cost           CURRENCY,
    Job_Start          DATETIME,
    Job_End            DATETIME,
    Job_Executor       TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Job_ExecutorPhone  TEXT(255) COLLATE NOCASE NOT NULL DEFAULT '',
    Job_Status         TEXT(50) COLLATE NOCASE NOT NULL DEFAULT '',
    Module             TEXT(50) COLLATE NOCASE NOT NULL DEFAULT '',
    Module_ID          INTEGER,
    Last_Updated       DATETIME
);

-- The history of each apartment's status ('Vacant', 'Occupied', ...).
CREATE TABLE StatusTracker (
    StatusTracker_Apartment_Status  TEXT(50) COLLATE NOCASE NOT NULL DEFAULT '',
    Apartment_ID                    INTEGER,
    StatusTracker_Date_Changed      DATETIME
);

-- Seed rows.
--   dip   product ID: empty; the program makes it on its first start, and the
--         30-day trial runs from then.
--   kta   activation key: empty until the product is activated.
--   atd   date activated: empty until the product is activated.
--   dwp   login password, in the program's encoding
--         XOREncryption("renlatix", password); '040A01081A' is "admin".
--   dva doa det drt dop dcp dom dcm   issues dashboard flags: show vacant and
--         occupied apartments, expired and running tenancies, outstanding and
--         completed property maintenance, outstanding and completed apartment
--         maintenance.
--   det2  days ahead in which a tenancy counts as expiring.
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('dip', NULL);
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('kta', NULL);
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('atd', NULL);
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('dwp', '040A01081A');
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('dva', 'TRUE');
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('doa', 'TRUE');
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('det', 'TRUE');
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('drt', 'TRUE');
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('dop', 'TRUE');
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('dcp', 'TRUE');
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('dom', 'TRUE');
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('dcm', 'TRUE');
INSERT INTO Parameters (Parameter_Name, Parameter_Value) VALUES ('det2', '30');
