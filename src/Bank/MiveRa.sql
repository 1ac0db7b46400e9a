-- MiveRa database (SQL Server): the tables, views and stored procedures the program calls,
-- written from their callers in src/*.vb, and the seed rows a first start needs.
-- Dates are Persian-calendar text "yyyy/MM/dd" as ClsDif_min.Create_Date makes them; times "HH:mm".
-- Batches are separated by GO lines.

-- ======================================================================================
-- Tables
-- ======================================================================================

CREATE TABLE Mantaghe_Tbl (
    Mantaghe_ID bigint NOT NULL PRIMARY KEY,
    Mantaghe_Title nvarchar(50) NULL
)
GO

CREATE TABLE Nahiye_Tbl (
    Nahiye_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Nahiye_Title nvarchar(50) NULL,
    Mantaghe_ID bigint NULL
)
GO

CREATE TABLE Sherkat_Tbl (
    Sherkat_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Sherkat_Title nvarchar(100) NULL,
    Nahiye_ID bigint NULL,
    Noe_Sherkat nvarchar(50) NULL,
    Adres nvarchar(255) NULL,
    Tel nvarchar(50) NULL,
    Mobile nvarchar(50) NULL,
    Shomare_Gharardad nvarchar(50) NULL,
    Tarikhe_Shoroe_Gharardad nvarchar(10) NULL,
    Tarikhe_Payane_Gharardad nvarchar(10) NULL,
    Tarikhe_Etmam_Gharardad nvarchar(10) NULL
)
GO

CREATE TABLE Personal_Tbl (
    Personal_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Fname nvarchar(50) NULL,
    Lname nvarchar(50) NULL,
    Username nvarchar(256) NULL,
    Password nvarchar(128) NULL,
    Vaziyat bit NOT NULL DEFAULT 0,
    Image_darad bit NOT NULL DEFAULT 0,
    Rahnamaye_ramze_obur nvarchar(100) NULL,
    CreateDate datetime NULL,
    IsLockedOut bit NOT NULL DEFAULT 0,
    LastLoginDate nvarchar(10) NULL,
    LastLockoutDate nvarchar(10) NULL,
    LastPasswordChangedDate nvarchar(10) NULL,
    FailedPasswordAttemptCount int NOT NULL DEFAULT 0
)
GO

CREATE TABLE Profile_Tbl (
    Profile_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Personal_ID bigint NULL,
    Nahiye_ID bigint NULL,
    Sherkat_ID bigint NULL
)
GO

CREATE TABLE Role_Tbl (
    Role_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Title nvarchar(50) NULL,
    Role_grade int NULL
)
GO

CREATE TABLE Personal_Role_Tbl (
    Personal_Role_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Personal_ID bigint NULL,
    Role_ID bigint NULL
)
GO

-- The forms the access rights name (ACL.Enum_FormsName).
CREATE TABLE Forms_Tbl (
    Froms_id bigint NOT NULL PRIMARY KEY,
    Title nvarchar(100) NULL
)
GO

-- A row holds the rights of a user's profile (Profile_ID) or of a role template (Role_ID, set in
-- the roles window and read by Default_AL_For_role).
CREATE TABLE AL_Tbl (
    AL_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    View_data bit NOT NULL DEFAULT 0,
    Insert_data bit NOT NULL DEFAULT 0,
    Update_data bit NOT NULL DEFAULT 0,
    Delete_data bit NOT NULL DEFAULT 0,
    Profile_ID bigint NULL,
    Froms_id bigint NULL,
    Role_ID bigint NULL
)
GO

CREATE TABLE Personal_AL_Tbl (
    Personal_AL_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Personal_ID bigint NULL,
    AL_ID bigint NULL
)
GO

CREATE TABLE Faaliyat_Tbl (
    Faaliyat_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Faaliyate_Title nvarchar(50) NULL,
    Code_Hamahangsazi nvarchar(50) NULL,
    Tedade_Akse_Morede_niyaz bigint NOT NULL DEFAULT 0
)
GO

CREATE TABLE Bakhsh_Tbl (
    Bakhsh_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Bakhsh_Title nvarchar(50) NULL,
    Faaliyat_ID bigint NULL
)
GO

-- Field types of the dynamic forms: 1 check box, 2 radio button, 3 text box.
CREATE TABLE Field_Type_Tbl (
    Field_Type int NOT NULL PRIMARY KEY,
    Field_Type_Title nvarchar(50) NULL
)
GO

CREATE TABLE Faaliyat_Fields_Tbl (
    Faaliyat_Fields_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Bakhsh bigint NULL,
    Field nvarchar(50) NULL,
    Field_Type int NULL,
    Vazn bigint NULL,
    Nomre bigint NULL,
    Has_default_Value int NOT NULL DEFAULT 0
)
GO

CREATE TABLE Code_Mane_Tbl (
    Code_Mane_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Mane_Title nvarchar(50) NULL,
    Code_Hamahangsazi nvarchar(50) NULL,
    Bazdar int NOT NULL DEFAULT 0,
    Vazn int NULL,
    Nomre int NULL
)
GO

CREATE TABLE AmaliyatLoole_Tbl (
    AmaliyatLoole_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AmaliyatLoole_Title nvarchar(50) NULL,
    Code_Hamahangsazi nvarchar(50) NULL
)
GO

CREATE TABLE Boodje_Tbl (
    Boodje_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Faaliyat_ID bigint NULL,
    TarikhS nvarchar(50) NULL,
    TarikhE nvarchar(50) NULL,
    Tedad float NULL,
    Mantaghe_ID bigint NULL,
    Nahiye_ID bigint NULL
)
GO

CREATE TABLE FlowMeter_Tbl (
    FlowMeter_ID bigint NOT NULL PRIMARY KEY,
    FlowMeter_Name nvarchar(50) NULL,
    FlowMeter_PM nvarchar(50) NULL,
    FlowMeter_Web nvarchar(50) NULL
)
GO

CREATE TABLE Gajet_Tbl (
    Gajet_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Gajet_Title nvarchar(50) NULL
)
GO

CREATE TABLE Vista_Tag_Tbl (
    Vista_Tag_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Vista_Tag nvarchar(50) NULL,
    PM_Code nvarchar(50) NULL,
    Manategh_ID bigint NULL,
    Navahi_ID bigint NULL,
    Vista_Tag_UHF nvarchar(50) NULL
)
GO

-- Work orders. Dastour_ID comes from the program (Guid.NewGuid); ID_Sort numbers them.
CREATE TABLE Dastour_Tbl (
    ID_Sort bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Dastour_ID uniqueidentifier NOT NULL,
    Faaliyat_ID bigint NULL,
    Sader_Konande_Personal_ID bigint NULL,
    Profile_ID bigint NULL,
    Tarikhe_Sodour nvarchar(10) NULL,
    Saate_Sodour nvarchar(5) NULL,
    Gajet_ID bigint NULL,
    Noe_Dastour int NULL,
    PM_Code nvarchar(50) NULL,
    Vista_Tag nvarchar(50) NULL,
    Code_PM_SaderShode_Estandard_Mibashad bit NULL,
    Shomare_Record_File_Excel bigint NULL,
    Vaziyat int NULL,
    Mane_Darad bit NULL,
    Code_Mane_ID bigint NULL,
    Tavasote_mojriha_bargiri_shod bit NULL,
    Mojri_Personal_ID bigint NULL -- read by ClsPersonal_Tbl before a person is deleted; nothing writes it
)
GO

-- Execution records of an order. Vaziyat holds 1 and 2; Type is 0 for the executor, 1 for the supervisor.
CREATE TABLE Archive_Tbl (
    Archive_ID uniqueidentifier NOT NULL PRIMARY KEY,
    Dastour_ID uniqueidentifier NULL,
    Tarikhe_Ejra_Start nvarchar(10) NULL,
    Tarikhe_Ejra_End nvarchar(10) NULL,
    Saate_Ejra_Start nvarchar(5) NULL,
    Saate_Ejra_End nvarchar(5) NULL,
    Zamane_sarf_Shode_be_Daghighe bigint NULL,
    Zamane_sarf_Shode_Koli nvarchar(5) NULL,
    Vaziyat int NULL,
    Mane_Darad bit NULL,
    Code_Mane_ID bigint NULL,
    Type bit NULL,
    Nazer nvarchar(50) NULL,
    TozihNazer nvarchar(255) NULL,
    PersonalIDNazer bigint NULL
)
GO

CREATE TABLE Field_Value_Tbl (
    Faaliyat_Fields_ID bigint NULL,
    Archive_ID uniqueidentifier NULL,
    Value nvarchar(100) NULL
)
GO

CREATE TABLE File_Sampashi_Shostesho_TBL (
    File_Sampashi_Shostesho_ID uniqueidentifier NOT NULL PRIMARY KEY,
    Archive_ID uniqueidentifier NULL,
    Exten nvarchar(10) NULL,
    ID bigint NULL
)
GO

CREATE TABLE Molahezat_Tbl (
    Tarikhe_Sodour nvarchar(10) NULL,
    Gajet_ID bigint NULL,
    Profile_ID bigint NULL,
    Bayad_Poshte_Sareham_Ejrashavad bit NOT NULL DEFAULT 0,
    Ejaze_Ejafekardan_darad bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE Tbl_Join_Dastour (
    Archive_ID uniqueidentifier NULL,
    Dastour_ID uniqueidentifier NULL
)
GO

CREATE TABLE Payesh_Tbl (
    Payesh_ID uniqueidentifier NOT NULL PRIMARY KEY,
    Archive_ID uniqueidentifier NULL
)
GO

CREATE TABLE File_Payesh_Tbl (
    File_Payesh_ID uniqueidentifier NOT NULL PRIMARY KEY,
    Payesh_ID uniqueidentifier NULL
)
GO

CREATE TABLE AmaliyatLooleSabt_Tbl (
    SAbtLoole_ID uniqueidentifier NOT NULL PRIMARY KEY,
    Loole_ID float NULL,
    PM_Ebteda nvarchar(50) NULL,
    PM_Enteha nvarchar(50) NULL,
    Tarikh nvarchar(10) NULL,
    AmaliyatLoole_ID bigint NULL,
    Tozihat nvarchar(255) NULL,
    Sader_Konande_Personal_ID bigint NULL,
    L_ID nvarchar(255) NULL,
    InventoryRate int NULL,
    OperatingRate int NULL,
    VideoMetryLength float NULL,
    PipeDiameter float NULL,
    PipeMaterial nvarchar(50) NULL
)
GO

CREATE TABLE AmaliyatLooleMostanad_Tbl (
    Mostanadat uniqueidentifier NOT NULL PRIMARY KEY,
    SAbtLoole_ID uniqueidentifier NULL,
    Namefile nvarchar(255) NULL,
    Tarikh nvarchar(10) NULL,
    Extention nvarchar(10) NULL
)
GO

CREATE TABLE WRCDetails_Tbl (
    WRCDetailsID uniqueidentifier NOT NULL PRIMARY KEY,
    SAbtLoole_ID uniqueidentifier NULL,
    PM_Ebteda nvarchar(50) NULL,
    PM_Enteha nvarchar(50) NULL,
    VideoRef nvarchar(10) NULL,
    ImageURL uniqueidentifier NULL,
    Distance float NULL,
    Contdefect nvarchar(50) NULL,
    Code nvarchar(50) NULL,
    Code_Fa nvarchar(255) NULL,
    EmtiyazBahrebardari float NULL,
    EmtiyazSazeyi float NULL,
    Joint nvarchar(50) NULL,
    Material nvarchar(50) NULL,
    Band nvarchar(50) NULL,
    Dimension1 nvarchar(50) NULL,
    Dimension2 nvarchar(50) NULL,
    Severitydefect nvarchar(50) NULL,
    ClockFrom nvarchar(50) NULL,
    ClockTo nvarchar(50) NULL,
    Remarks nvarchar(50) NULL
)
GO

-- Pipe <-> manhole join: OBJECTID is the pipe's L_ID on the map (PMUpdate.vb renames its PM codes).
CREATE TABLE JoinPipe_Manhool (
    OBJECTID bigint NOT NULL PRIMARY KEY,
    PMcode_Ebteda nvarchar(50) NULL,
    PMCode_Enteha nvarchar(50) NULL
)
GO

CREATE TABLE TagNasb (
    TagNasb_ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code_PM nvarchar(50) NULL
)
GO

-- ======================================================================================
-- Views
-- ======================================================================================

CREATE VIEW View_Boodje AS
SELECT Boodje_Tbl.Boodje_ID, Boodje_Tbl.Faaliyat_ID, Faaliyat_Tbl.Faaliyate_Title, Boodje_Tbl.TarikhS, Boodje_Tbl.TarikhE,
       Boodje_Tbl.Tedad, Boodje_Tbl.Mantaghe_ID, Mantaghe_Tbl.Mantaghe_Title, Boodje_Tbl.Nahiye_ID, Nahiye_Tbl.Nahiye_Title
FROM Boodje_Tbl
LEFT OUTER JOIN Faaliyat_Tbl ON Boodje_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
LEFT OUTER JOIN Mantaghe_Tbl ON Boodje_Tbl.Mantaghe_ID = Mantaghe_Tbl.Mantaghe_ID
LEFT OUTER JOIN Nahiye_Tbl ON Boodje_Tbl.Nahiye_ID = Nahiye_Tbl.Nahiye_ID
GO

CREATE VIEW View_Dastour_Tbl AS
SELECT Dastour_Tbl.Dastour_ID, Vista_Tag_Tbl.Navahi_ID, Vista_Tag_Tbl.Manategh_ID, Dastour_Tbl.Faaliyat_ID, Dastour_Tbl.Tarikhe_Sodour
FROM Dastour_Tbl
INNER JOIN Vista_Tag_Tbl ON Dastour_Tbl.PM_Code = Vista_Tag_Tbl.PM_Code
GO

CREATE VIEW View_Tedad AS
SELECT Archive_Tbl.Archive_ID, Vista_Tag_Tbl.Navahi_ID, Vista_Tag_Tbl.Manategh_ID, Archive_Tbl.Mane_Darad, Dastour_Tbl.Faaliyat_ID,
       Archive_Tbl.Tarikhe_Ejra_Start
FROM Archive_Tbl
INNER JOIN Dastour_Tbl ON Archive_Tbl.Dastour_ID = Dastour_Tbl.Dastour_ID
INNER JOIN Vista_Tag_Tbl ON Dastour_Tbl.PM_Code = Vista_Tag_Tbl.PM_Code
WHERE Archive_Tbl.Type = 0
GO

-- Supervisor's answers (Type 1), one row per field; the reports PIVOT on Field.
CREATE VIEW View_Nazer AS
SELECT Dastour_Tbl.Dastour_ID, Archive_Tbl.Archive_ID, Faaliyat_Tbl.Faaliyate_Title, Dastour_Tbl.PM_Code, Dastour_Tbl.Tarikhe_Sodour,
       Dastour_Tbl.Faaliyat_ID, Faaliyat_Fields_Tbl.Field, Field_Value_Tbl.Value
FROM Field_Value_Tbl
INNER JOIN Faaliyat_Fields_Tbl ON Field_Value_Tbl.Faaliyat_Fields_ID = Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
INNER JOIN Archive_Tbl ON Field_Value_Tbl.Archive_ID = Archive_Tbl.Archive_ID
INNER JOIN Dastour_Tbl ON Archive_Tbl.Dastour_ID = Dastour_Tbl.Dastour_ID
INNER JOIN Faaliyat_Tbl ON Dastour_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
WHERE Archive_Tbl.Type = 1
GO

-- Executor's answers (Type 0), same shape as View_Nazer.
CREATE VIEW View_Karmand_2 AS
SELECT Dastour_Tbl.Dastour_ID, Archive_Tbl.Archive_ID, Faaliyat_Tbl.Faaliyate_Title, Dastour_Tbl.PM_Code, Dastour_Tbl.Tarikhe_Sodour,
       Dastour_Tbl.Faaliyat_ID, Faaliyat_Fields_Tbl.Field, Field_Value_Tbl.Value
FROM Field_Value_Tbl
INNER JOIN Faaliyat_Fields_Tbl ON Field_Value_Tbl.Faaliyat_Fields_ID = Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
INNER JOIN Archive_Tbl ON Field_Value_Tbl.Archive_ID = Archive_Tbl.Archive_ID
INNER JOIN Dastour_Tbl ON Archive_Tbl.Dastour_ID = Dastour_Tbl.Dastour_ID
INNER JOIN Faaliyat_Tbl ON Dastour_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
WHERE Archive_Tbl.Type = 0
GO

-- Distribution reports: one row per executed field. Mantaghe_ID/Nahiye_ID repeat
-- Manategh_ID/Navahi_ID because callers use both names.
CREATE VIEW View_ValueGrid AS
SELECT Field_Value_Tbl.Value, Archive_Tbl.Archive_ID, Faaliyat_Fields_Tbl.Field, Faaliyat_Tbl.Faaliyate_Title, Dastour_Tbl.PM_Code,
       Dastour_Tbl.Tarikhe_Sodour, Dastour_Tbl.Faaliyat_ID, Archive_Tbl.Saate_Ejra_Start, Archive_Tbl.Tarikhe_Ejra_Start, Dastour_Tbl.ID_Sort,
       Vista_Tag_Tbl.Manategh_ID, Vista_Tag_Tbl.Navahi_ID, Vista_Tag_Tbl.Manategh_ID AS Mantaghe_ID, Vista_Tag_Tbl.Navahi_ID AS Nahiye_ID,
       Mantaghe_Tbl.Mantaghe_Title, Nahiye_Tbl.Nahiye_Title, Nazer_Tbl.Fname + ' ' + Nazer_Tbl.Lname AS NameNazer
FROM Field_Value_Tbl
INNER JOIN Faaliyat_Fields_Tbl ON Field_Value_Tbl.Faaliyat_Fields_ID = Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
INNER JOIN Archive_Tbl ON Field_Value_Tbl.Archive_ID = Archive_Tbl.Archive_ID
INNER JOIN Dastour_Tbl ON Archive_Tbl.Dastour_ID = Dastour_Tbl.Dastour_ID
INNER JOIN Faaliyat_Tbl ON Dastour_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
LEFT OUTER JOIN Vista_Tag_Tbl ON Dastour_Tbl.PM_Code = Vista_Tag_Tbl.PM_Code
LEFT OUTER JOIN Mantaghe_Tbl ON Vista_Tag_Tbl.Manategh_ID = Mantaghe_Tbl.Mantaghe_ID
LEFT OUTER JOIN Nahiye_Tbl ON Vista_Tag_Tbl.Navahi_ID = Nahiye_Tbl.Nahiye_ID
LEFT OUTER JOIN Personal_Tbl AS Nazer_Tbl ON Archive_Tbl.PersonalIDNazer = Nazer_Tbl.Personal_ID
WHERE Archive_Tbl.Type = 0
GO

CREATE VIEW View_valueGridZaman AS
SELECT Field_Value_Tbl.Value, Archive_Tbl.Archive_ID, Faaliyat_Fields_Tbl.Field, Faaliyat_Tbl.Faaliyate_Title, Dastour_Tbl.PM_Code,
       Dastour_Tbl.Tarikhe_Sodour, Dastour_Tbl.Faaliyat_ID, Archive_Tbl.Saate_Ejra_Start, Archive_Tbl.Tarikhe_Ejra_Start, Dastour_Tbl.ID_Sort,
       Vista_Tag_Tbl.Manategh_ID, Vista_Tag_Tbl.Navahi_ID, Vista_Tag_Tbl.Manategh_ID AS Mantaghe_ID, Vista_Tag_Tbl.Navahi_ID AS Nahiye_ID,
       Mantaghe_Tbl.Mantaghe_Title, Nahiye_Tbl.Nahiye_Title, Archive_Tbl.Tarikhe_Ejra_End, Archive_Tbl.Saate_Ejra_End,
       Archive_Tbl.Zamane_sarf_Shode_be_Daghighe, Nazer_Tbl.Fname + ' ' + Nazer_Tbl.Lname AS NameNazer
FROM Field_Value_Tbl
INNER JOIN Faaliyat_Fields_Tbl ON Field_Value_Tbl.Faaliyat_Fields_ID = Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
INNER JOIN Archive_Tbl ON Field_Value_Tbl.Archive_ID = Archive_Tbl.Archive_ID
INNER JOIN Dastour_Tbl ON Archive_Tbl.Dastour_ID = Dastour_Tbl.Dastour_ID
INNER JOIN Faaliyat_Tbl ON Dastour_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
LEFT OUTER JOIN Vista_Tag_Tbl ON Dastour_Tbl.PM_Code = Vista_Tag_Tbl.PM_Code
LEFT OUTER JOIN Mantaghe_Tbl ON Vista_Tag_Tbl.Manategh_ID = Mantaghe_Tbl.Mantaghe_ID
LEFT OUTER JOIN Nahiye_Tbl ON Vista_Tag_Tbl.Navahi_ID = Nahiye_Tbl.Nahiye_ID
LEFT OUTER JOIN Personal_Tbl AS Nazer_Tbl ON Archive_Tbl.PersonalIDNazer = Nazer_Tbl.Personal_ID
WHERE Archive_Tbl.Type = 0
GO

CREATE VIEW View_ValueGridCodeMane AS
SELECT Field_Value_Tbl.Value, Archive_Tbl.Archive_ID, Faaliyat_Fields_Tbl.Field, Faaliyat_Tbl.Faaliyate_Title, Dastour_Tbl.PM_Code,
       Dastour_Tbl.Tarikhe_Sodour, Dastour_Tbl.Faaliyat_ID, Archive_Tbl.Saate_Ejra_Start, Archive_Tbl.Tarikhe_Ejra_Start, Dastour_Tbl.ID_Sort,
       Vista_Tag_Tbl.Manategh_ID, Vista_Tag_Tbl.Navahi_ID, Vista_Tag_Tbl.Manategh_ID AS Mantaghe_ID, Vista_Tag_Tbl.Navahi_ID AS Nahiye_ID,
       Mantaghe_Tbl.Mantaghe_Title, Nahiye_Tbl.Nahiye_Title, Nazer_Tbl.Fname + ' ' + Nazer_Tbl.Lname AS NameNazer, Code_Mane_Tbl.Mane_Title
FROM Field_Value_Tbl
INNER JOIN Faaliyat_Fields_Tbl ON Field_Value_Tbl.Faaliyat_Fields_ID = Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
INNER JOIN Archive_Tbl ON Field_Value_Tbl.Archive_ID = Archive_Tbl.Archive_ID
INNER JOIN Dastour_Tbl ON Archive_Tbl.Dastour_ID = Dastour_Tbl.Dastour_ID
INNER JOIN Faaliyat_Tbl ON Dastour_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
LEFT OUTER JOIN Code_Mane_Tbl ON Archive_Tbl.Code_Mane_ID = Code_Mane_Tbl.Code_Mane_ID
LEFT OUTER JOIN Vista_Tag_Tbl ON Dastour_Tbl.PM_Code = Vista_Tag_Tbl.PM_Code
LEFT OUTER JOIN Mantaghe_Tbl ON Vista_Tag_Tbl.Manategh_ID = Mantaghe_Tbl.Mantaghe_ID
LEFT OUTER JOIN Nahiye_Tbl ON Vista_Tag_Tbl.Navahi_ID = Nahiye_Tbl.Nahiye_ID
LEFT OUTER JOIN Personal_Tbl AS Nazer_Tbl ON Archive_Tbl.PersonalIDNazer = Nazer_Tbl.Personal_ID
WHERE Archive_Tbl.Type = 0
GO

-- Manhole history (FrmGozaresh_1 pivots SELECT * of it, so it holds only these columns).
CREATE VIEW View_ValueGridShenasname AS
SELECT Dastour_Tbl.Dastour_ID, Dastour_Tbl.Faaliyat_ID, Archive_Tbl.Archive_ID, Faaliyat_Tbl.Faaliyate_Title, Dastour_Tbl.PM_Code,
       Dastour_Tbl.Tarikhe_Sodour, Archive_Tbl.Saate_Ejra_Start, Dastour_Tbl.ID_Sort, Faaliyat_Fields_Tbl.Field, Field_Value_Tbl.Value
FROM Field_Value_Tbl
INNER JOIN Faaliyat_Fields_Tbl ON Field_Value_Tbl.Faaliyat_Fields_ID = Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
INNER JOIN Archive_Tbl ON Field_Value_Tbl.Archive_ID = Archive_Tbl.Archive_ID
INNER JOIN Dastour_Tbl ON Archive_Tbl.Dastour_ID = Dastour_Tbl.Dastour_ID
INNER JOIN Faaliyat_Tbl ON Dastour_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
WHERE Archive_Tbl.Type = 0
GO

-- State of the monitored manholes: the latest executed record of each manhole in the monitoring
-- activity (38, which its reports pivot on), one row per field with its score (Nomre).
CREATE VIEW View_AkharinVaziyatPeymayesh AS
SELECT Field_Value_Tbl.Value, Archive_Tbl.Archive_ID, Faaliyat_Fields_Tbl.Field, Code_Mane_Tbl.Mane_Title, Dastour_Tbl.PM_Code,
       Dastour_Tbl.Tarikhe_Sodour, Dastour_Tbl.Faaliyat_ID, Archive_Tbl.Saate_Ejra_Start, Archive_Tbl.Tarikhe_Ejra_Start, Dastour_Tbl.ID_Sort,
       Vista_Tag_Tbl.Manategh_ID, Vista_Tag_Tbl.Navahi_ID, Vista_Tag_Tbl.Manategh_ID AS Mantaghe_ID, Vista_Tag_Tbl.Navahi_ID AS Nahiye_ID,
       Mantaghe_Tbl.Mantaghe_Title, Nahiye_Tbl.Nahiye_Title, Archive_Tbl.Tarikhe_Ejra_End, Archive_Tbl.Saate_Ejra_End,
       Archive_Tbl.Zamane_sarf_Shode_be_Daghighe, Mojri_Tbl.Fname + ' ' + Mojri_Tbl.Lname AS Mojri, Archive_Tbl.Nazer, Archive_Tbl.TozihNazer,
       Nazer_Tbl.Fname + ' ' + Nazer_Tbl.Lname AS NameNazer, Faaliyat_Fields_Tbl.Nomre AS Emtiyaz
FROM Field_Value_Tbl
INNER JOIN Faaliyat_Fields_Tbl ON Field_Value_Tbl.Faaliyat_Fields_ID = Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
INNER JOIN Archive_Tbl ON Field_Value_Tbl.Archive_ID = Archive_Tbl.Archive_ID
INNER JOIN Dastour_Tbl ON Archive_Tbl.Dastour_ID = Dastour_Tbl.Dastour_ID
LEFT OUTER JOIN Code_Mane_Tbl ON Archive_Tbl.Code_Mane_ID = Code_Mane_Tbl.Code_Mane_ID
LEFT OUTER JOIN Vista_Tag_Tbl ON Dastour_Tbl.PM_Code = Vista_Tag_Tbl.PM_Code
LEFT OUTER JOIN Mantaghe_Tbl ON Vista_Tag_Tbl.Manategh_ID = Mantaghe_Tbl.Mantaghe_ID
LEFT OUTER JOIN Nahiye_Tbl ON Vista_Tag_Tbl.Navahi_ID = Nahiye_Tbl.Nahiye_ID
LEFT OUTER JOIN Profile_Tbl ON Dastour_Tbl.Profile_ID = Profile_Tbl.Profile_ID
LEFT OUTER JOIN Personal_Tbl AS Mojri_Tbl ON Profile_Tbl.Personal_ID = Mojri_Tbl.Personal_ID
LEFT OUTER JOIN Personal_Tbl AS Nazer_Tbl ON Archive_Tbl.PersonalIDNazer = Nazer_Tbl.Personal_ID
WHERE Archive_Tbl.Type = 0 AND Dastour_Tbl.Faaliyat_ID = 38
  AND Dastour_Tbl.ID_Sort = (SELECT MAX(Last_Tbl.ID_Sort) FROM Dastour_Tbl AS Last_Tbl
                             INNER JOIN Archive_Tbl AS Last_Archive ON Last_Archive.Dastour_ID = Last_Tbl.Dastour_ID
                             WHERE Last_Archive.Type = 0 AND Last_Tbl.Faaliyat_ID = 38 AND Last_Tbl.PM_Code = Dastour_Tbl.PM_Code)
GO

-- Manhole scores: one row per executed record, Emtiyaz = sum of the scores of the fields answered '1'.
CREATE VIEW View_Arzyabi AS
SELECT Archive_Tbl.Archive_ID, Dastour_Tbl.PM_Code, SUM(Faaliyat_Fields_Tbl.Nomre) AS Emtiyaz, Mantaghe_Tbl.Mantaghe_Title,
       Nahiye_Tbl.Nahiye_Title, Code_Mane_Tbl.Mane_Title, Mojri_Tbl.Fname + ' ' + Mojri_Tbl.Lname AS Mojri,
       Nazer_Tbl.Fname + ' ' + Nazer_Tbl.Lname AS NameNazer, Sherkat_Tbl.Sherkat_Title, Code_Mane_Tbl.Nomre AS ManeEmtiyaz,
       Archive_Tbl.PersonalIDNazer, Vista_Tag_Tbl.Manategh_ID, Vista_Tag_Tbl.Navahi_ID
FROM Archive_Tbl
INNER JOIN Dastour_Tbl ON Archive_Tbl.Dastour_ID = Dastour_Tbl.Dastour_ID
LEFT OUTER JOIN Field_Value_Tbl ON Archive_Tbl.Archive_ID = Field_Value_Tbl.Archive_ID AND Field_Value_Tbl.Value = '1'
LEFT OUTER JOIN Faaliyat_Fields_Tbl ON Field_Value_Tbl.Faaliyat_Fields_ID = Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
LEFT OUTER JOIN Code_Mane_Tbl ON Archive_Tbl.Code_Mane_ID = Code_Mane_Tbl.Code_Mane_ID
LEFT OUTER JOIN Vista_Tag_Tbl ON Dastour_Tbl.PM_Code = Vista_Tag_Tbl.PM_Code
LEFT OUTER JOIN Mantaghe_Tbl ON Vista_Tag_Tbl.Manategh_ID = Mantaghe_Tbl.Mantaghe_ID
LEFT OUTER JOIN Nahiye_Tbl ON Vista_Tag_Tbl.Navahi_ID = Nahiye_Tbl.Nahiye_ID
LEFT OUTER JOIN Profile_Tbl ON Dastour_Tbl.Profile_ID = Profile_Tbl.Profile_ID
LEFT OUTER JOIN Sherkat_Tbl ON Profile_Tbl.Sherkat_ID = Sherkat_Tbl.Sherkat_ID
LEFT OUTER JOIN Personal_Tbl AS Mojri_Tbl ON Profile_Tbl.Personal_ID = Mojri_Tbl.Personal_ID
LEFT OUTER JOIN Personal_Tbl AS Nazer_Tbl ON Archive_Tbl.PersonalIDNazer = Nazer_Tbl.Personal_ID
WHERE Archive_Tbl.Type = 0
GROUP BY Archive_Tbl.Archive_ID, Dastour_Tbl.PM_Code, Mantaghe_Tbl.Mantaghe_Title, Nahiye_Tbl.Nahiye_Title, Code_Mane_Tbl.Mane_Title,
       Mojri_Tbl.Fname, Mojri_Tbl.Lname, Nazer_Tbl.Fname, Nazer_Tbl.Lname, Sherkat_Tbl.Sherkat_Title, Code_Mane_Tbl.Nomre,
       Archive_Tbl.PersonalIDNazer, Vista_Tag_Tbl.Manategh_ID, Vista_Tag_Tbl.Navahi_ID
GO

CREATE VIEW gozareshLoole AS
SELECT AmaliyatLooleSabt_Tbl.SAbtLoole_ID, AmaliyatLooleSabt_Tbl.L_ID, AmaliyatLooleSabt_Tbl.Loole_ID, AmaliyatLooleSabt_Tbl.PM_Ebteda,
       AmaliyatLooleSabt_Tbl.PM_Enteha, AmaliyatLooleSabt_Tbl.Tarikh, AmaliyatLoole_Tbl.AmaliyatLoole_Title AS AmaliyatLoole,
       AmaliyatLooleSabt_Tbl.Tozihat, Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS Sader_Konande_Personal
FROM AmaliyatLooleSabt_Tbl
LEFT OUTER JOIN AmaliyatLoole_Tbl ON AmaliyatLooleSabt_Tbl.AmaliyatLoole_ID = AmaliyatLoole_Tbl.AmaliyatLoole_ID
LEFT OUTER JOIN Personal_Tbl ON AmaliyatLooleSabt_Tbl.Sader_Konande_Personal_ID = Personal_Tbl.Personal_ID
GO

-- Pipe work by date; the region is the start manhole's (Vista_Tag_Tbl). LenMap is not stored.
CREATE VIEW gozareshvaziyateloole AS
SELECT AmaliyatLooleSabt_Tbl.SAbtLoole_ID, AmaliyatLooleSabt_Tbl.L_ID, AmaliyatLooleSabt_Tbl.Loole_ID, AmaliyatLooleSabt_Tbl.PM_Ebteda,
       AmaliyatLooleSabt_Tbl.PM_Enteha, AmaliyatLoole_Tbl.AmaliyatLoole_Title, AmaliyatLooleSabt_Tbl.Tarikh, AmaliyatLooleSabt_Tbl.Tozihat,
       Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS Expr1, NULL AS LenMap, Mantaghe_Tbl.Mantaghe_Title, Nahiye_Tbl.Nahiye_Title,
       Vista_Tag_Tbl.Manategh_ID AS Mantaghe_ID, Vista_Tag_Tbl.Navahi_ID AS Nahiye_ID
FROM AmaliyatLooleSabt_Tbl
LEFT OUTER JOIN AmaliyatLoole_Tbl ON AmaliyatLooleSabt_Tbl.AmaliyatLoole_ID = AmaliyatLoole_Tbl.AmaliyatLoole_ID
LEFT OUTER JOIN Personal_Tbl ON AmaliyatLooleSabt_Tbl.Sader_Konande_Personal_ID = Personal_Tbl.Personal_ID
LEFT OUTER JOIN Vista_Tag_Tbl ON AmaliyatLooleSabt_Tbl.PM_Ebteda = Vista_Tag_Tbl.PM_Code
LEFT OUTER JOIN Mantaghe_Tbl ON Vista_Tag_Tbl.Manategh_ID = Mantaghe_Tbl.Mantaghe_ID
LEFT OUTER JOIN Nahiye_Tbl ON Vista_Tag_Tbl.Navahi_ID = Nahiye_Tbl.Nahiye_ID
GO

-- ======================================================================================
-- Stored procedures: security, login, profile
-- ======================================================================================

CREATE PROCEDURE Allow_mo_to_do
    @Profile_ID bigint,
    @Froms_id bigint,
    @View_data bit = NULL,
    @Insert_data bit = NULL,
    @Update_data bit = NULL,
    @Delete_data bit = NULL
AS
BEGIN
    SELECT AL_ID FROM AL_Tbl
    WHERE Profile_ID = @Profile_ID AND Froms_id = @Froms_id
      AND (@View_data IS NULL OR View_data = @View_data)
      AND (@Insert_data IS NULL OR Insert_data = @Insert_data)
      AND (@Update_data IS NULL OR Update_data = @Update_data)
      AND (@Delete_data IS NULL OR Delete_data = @Delete_data)
END
GO

-- Every form with its rights cleared: the grid FrmAdminAccessLevel fills in.
CREATE PROCEDURE AL_TBL_Select_all
AS
BEGIN
    SELECT Froms_id, Title, CAST(0 AS bit) AS View_data, CAST(0 AS bit) AS Insert_data, CAST(0 AS bit) AS Update_data,
           CAST(0 AS bit) AS Delete_data, CAST(NULL AS bigint) AS AL_ID
    FROM Forms_Tbl
    ORDER BY Froms_id
END
GO

CREATE PROCEDURE AL_For_role
    @Profile_ID bigint
AS
BEGIN
    SELECT AL_Tbl.Froms_id, Forms_Tbl.Title, AL_Tbl.View_data, AL_Tbl.Insert_data, AL_Tbl.Update_data, AL_Tbl.Delete_data, AL_Tbl.AL_ID
    FROM AL_Tbl
    INNER JOIN Forms_Tbl ON AL_Tbl.Froms_id = Forms_Tbl.Froms_id
    WHERE AL_Tbl.Profile_ID = @Profile_ID
    ORDER BY AL_Tbl.Froms_id
END
GO

-- A role template is the rights stored for that role.
CREATE PROCEDURE Default_AL_For_role
    @Role_id bigint
AS
BEGIN
    SELECT AL_Tbl.Froms_id, Forms_Tbl.Title, AL_Tbl.View_data, AL_Tbl.Insert_data, AL_Tbl.Update_data, AL_Tbl.Delete_data, AL_Tbl.AL_ID
    FROM AL_Tbl
    INNER JOIN Forms_Tbl ON AL_Tbl.Froms_id = Forms_Tbl.Froms_id
    WHERE AL_Tbl.Role_ID = @Role_id
    ORDER BY AL_Tbl.Froms_id
END
GO

CREATE PROCEDURE get_Currrent_Manategh
    @Personal_ID bigint
AS
BEGIN
    SELECT DISTINCT Mantaghe_Tbl.Mantaghe_ID, Mantaghe_Tbl.Mantaghe_Title
    FROM Profile_Tbl
    INNER JOIN Nahiye_Tbl ON Profile_Tbl.Nahiye_ID = Nahiye_Tbl.Nahiye_ID
    INNER JOIN Mantaghe_Tbl ON Nahiye_Tbl.Mantaghe_ID = Mantaghe_Tbl.Mantaghe_ID
    WHERE Profile_Tbl.Personal_ID = @Personal_ID
END
GO

CREATE PROCEDURE get_Currrent_Manategh_without_personal_filter
AS
BEGIN
    SELECT Mantaghe_ID, Mantaghe_Title FROM Mantaghe_Tbl ORDER BY Mantaghe_ID
END
GO

CREATE PROCEDURE Get_Personal_list
    @Mantaghe_ID bigint,
    @Nahiye_ID bigint,
    @Sherkat_ID bigint
AS
BEGIN
    SELECT Profile_Tbl.Profile_ID, Personal_Tbl.Personal_ID, Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS FnameLname
    FROM Profile_Tbl
    INNER JOIN Personal_Tbl ON Profile_Tbl.Personal_ID = Personal_Tbl.Personal_ID
    INNER JOIN Nahiye_Tbl ON Profile_Tbl.Nahiye_ID = Nahiye_Tbl.Nahiye_ID
    WHERE Nahiye_Tbl.Mantaghe_ID = @Mantaghe_ID AND Profile_Tbl.Nahiye_ID = @Nahiye_ID AND Profile_Tbl.Sherkat_ID = @Sherkat_ID
END
GO

CREATE PROCEDURE Get_Profile_id_by_filter
    @Personal_ID bigint,
    @Mantaghe_ID bigint,
    @Nahiye_ID bigint,
    @Sherkat_ID bigint
AS
BEGIN
    SELECT Mantaghe_Tbl.Mantaghe_ID, Mantaghe_Tbl.Mantaghe_Title, Nahiye_Tbl.Nahiye_ID, Nahiye_Tbl.Nahiye_Title,
           Sherkat_Tbl.Sherkat_ID, Sherkat_Tbl.Sherkat_Title, Profile_Tbl.Profile_ID
    FROM Profile_Tbl
    INNER JOIN Nahiye_Tbl ON Profile_Tbl.Nahiye_ID = Nahiye_Tbl.Nahiye_ID
    INNER JOIN Mantaghe_Tbl ON Nahiye_Tbl.Mantaghe_ID = Mantaghe_Tbl.Mantaghe_ID
    INNER JOIN Sherkat_Tbl ON Profile_Tbl.Sherkat_ID = Sherkat_Tbl.Sherkat_ID
    WHERE Profile_Tbl.Personal_ID = @Personal_ID AND Mantaghe_Tbl.Mantaghe_ID = @Mantaghe_ID
      AND Profile_Tbl.Nahiye_ID = @Nahiye_ID AND Profile_Tbl.Sherkat_ID = @Sherkat_ID
END
GO

CREATE PROCEDURE Select_from_Profile
    @Personal_ID bigint = NULL
AS
BEGIN
    SELECT Profile_Tbl.Profile_ID, Profile_Tbl.Personal_ID, Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS Name_Family,
           Mantaghe_Tbl.Mantaghe_ID, Mantaghe_Tbl.Mantaghe_Title, Profile_Tbl.Nahiye_ID, Nahiye_Tbl.Nahiye_Title,
           Profile_Tbl.Sherkat_ID, Sherkat_Tbl.Sherkat_Title
    FROM Profile_Tbl
    INNER JOIN Personal_Tbl ON Profile_Tbl.Personal_ID = Personal_Tbl.Personal_ID
    LEFT OUTER JOIN Nahiye_Tbl ON Profile_Tbl.Nahiye_ID = Nahiye_Tbl.Nahiye_ID
    LEFT OUTER JOIN Mantaghe_Tbl ON Nahiye_Tbl.Mantaghe_ID = Mantaghe_Tbl.Mantaghe_ID
    LEFT OUTER JOIN Sherkat_Tbl ON Profile_Tbl.Sherkat_ID = Sherkat_Tbl.Sherkat_ID
    WHERE @Personal_ID IS NULL OR Profile_Tbl.Personal_ID = @Personal_ID
END
GO

CREATE PROCEDURE Select_Role_where_grade_
    @Role_ID bigint
AS
BEGIN
    SELECT Role_ID, Title, Role_grade FROM Role_Tbl ORDER BY Role_grade
END
GO

CREATE PROCEDURE Select_special_personal_role_title
    @Personal_ID bigint
AS
BEGIN
    SELECT Personal_Role_Tbl.Personal_Role_ID, Personal_Role_Tbl.Personal_ID, Personal_Role_Tbl.Role_ID, Role_Tbl.Title
    FROM Personal_Role_Tbl
    INNER JOIN Role_Tbl ON Personal_Role_Tbl.Role_ID = Role_Tbl.Role_ID
    WHERE Personal_Role_Tbl.Personal_ID = @Personal_ID
END
GO

CREATE PROCEDURE Personal_Tbl_Select_All
    @Sherkat_ID bigint = NULL
AS
BEGIN
    IF @Sherkat_ID IS NULL
        SELECT Personal_ID, Fname, Lname, Username, Vaziyat, Image_darad, IsLockedOut, CreateDate, LastLoginDate,
               Fname + ' ' + Lname AS FnameLname
        FROM Personal_Tbl
    ELSE
        SELECT DISTINCT Personal_Tbl.Personal_ID, Personal_Tbl.Fname, Personal_Tbl.Lname, Personal_Tbl.Username, Personal_Tbl.Vaziyat,
               Personal_Tbl.Image_darad, Personal_Tbl.IsLockedOut, Personal_Tbl.CreateDate, Personal_Tbl.LastLoginDate,
               Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS FnameLname
        FROM Personal_Tbl
        INNER JOIN Profile_Tbl ON Personal_Tbl.Personal_ID = Profile_Tbl.Personal_ID
        WHERE Profile_Tbl.Sherkat_ID = @Sherkat_ID
END
GO

CREATE PROCEDURE Mantaghehayei_ke_in_admin_tahte_control_darad
    @Personal_ID bigint
AS
BEGIN
    SELECT DISTINCT Mantaghe_Tbl.Mantaghe_ID, Mantaghe_Tbl.Mantaghe_Title
    FROM Profile_Tbl
    INNER JOIN Nahiye_Tbl ON Profile_Tbl.Nahiye_ID = Nahiye_Tbl.Nahiye_ID
    INNER JOIN Mantaghe_Tbl ON Nahiye_Tbl.Mantaghe_ID = Mantaghe_Tbl.Mantaghe_ID
    WHERE Profile_Tbl.Personal_ID = @Personal_ID
END
GO

-- ======================================================================================
-- Stored procedures: base data
-- ======================================================================================

CREATE PROCEDURE AmaliyatLoole_Tbl_Insert
    @AmaliyatLoole_Title nvarchar(50),
    @Code_Hamahangsazi nvarchar(50)
AS
BEGIN
    INSERT INTO AmaliyatLoole_Tbl (AmaliyatLoole_Title, Code_Hamahangsazi) VALUES (@AmaliyatLoole_Title, @Code_Hamahangsazi)
END
GO

CREATE PROCEDURE boodje_Tbl_Insert
    @Faaliyat_ID bigint,
    @TarikhS nvarchar(50),
    @TarikhE nvarchar(50),
    @Tedad float,
    @Mantaghe_ID bigint,
    @Nahiye_ID bigint
AS
BEGIN
    INSERT INTO Boodje_Tbl (Faaliyat_ID, TarikhS, TarikhE, Tedad, Mantaghe_ID, Nahiye_ID)
    VALUES (@Faaliyat_ID, @TarikhS, @TarikhE, @Tedad, @Mantaghe_ID, @Nahiye_ID)
END
GO

CREATE PROCEDURE Faaliyat_Tbl_Insert
    @Faaliyate_Title nvarchar(50),
    @Code_Hamahangsazi nvarchar(50),
    @Tedade_Akse_Morede_niyaz bigint
AS
BEGIN
    INSERT INTO Faaliyat_Tbl (Faaliyate_Title, Code_Hamahangsazi, Tedade_Akse_Morede_niyaz)
    VALUES (@Faaliyate_Title, @Code_Hamahangsazi, @Tedade_Akse_Morede_niyaz)
END
GO

CREATE PROCEDURE FlowMeter_Tbl_Insert
    @FlowMeter_Name nvarchar(50),
    @FlowMeter_ID bigint,
    @FlowMeter_PM nvarchar(50),
    @FlowMeter_Web nvarchar(50)
AS
BEGIN
    INSERT INTO FlowMeter_Tbl (FlowMeter_ID, FlowMeter_Name, FlowMeter_PM, FlowMeter_Web)
    VALUES (@FlowMeter_ID, @FlowMeter_Name, @FlowMeter_PM, @FlowMeter_Web)
END
GO

CREATE PROCEDURE Mantaghe_Tbl_Insert
    @Mantaghe_Title nvarchar(50),
    @Mantaghe_ID bigint
AS
BEGIN
    INSERT INTO Mantaghe_Tbl (Mantaghe_ID, Mantaghe_Title) VALUES (@Mantaghe_ID, @Mantaghe_Title)
END
GO

CREATE PROCEDURE Nahiye_Tbl_Insert
    @Nahiye_Title nvarchar(50),
    @Mantaghe_ID bigint
AS
BEGIN
    INSERT INTO Nahiye_Tbl (Nahiye_Title, Mantaghe_ID) VALUES (@Nahiye_Title, @Mantaghe_ID)
END
GO

CREATE PROCEDURE Sherkat_Tbl_Insert
    @Sherkat_Title nvarchar(100),
    @Nahiye_ID bigint
AS
BEGIN
    INSERT INTO Sherkat_Tbl (Sherkat_Title, Nahiye_ID) VALUES (@Sherkat_Title, @Nahiye_ID)
END
GO

CREATE PROCEDURE Vista_Tag_tbl_Insert
    @Vista_Tag nvarchar(50),
    @PM_Code nvarchar(50),
    @Manategh_ID bigint,
    @Navahi_ID bigint,
    @Vista_Tag_UHF nvarchar(50)
AS
BEGIN
    INSERT INTO Vista_Tag_Tbl (Vista_Tag, PM_Code, Manategh_ID, Navahi_ID, Vista_Tag_UHF)
    VALUES (@Vista_Tag, @PM_Code, @Manategh_ID, @Navahi_ID, @Vista_Tag_UHF)
END
GO

-- The fields of an activity (any row: the activity still has fields).
CREATE PROCEDURE Faaliyat_Tbl_Select_Feilds
    @Faaliyat_ID bigint
AS
BEGIN
    SELECT Faaliyat_Fields_Tbl.Faaliyat_Fields_ID, Faaliyat_Fields_Tbl.Field, Bakhsh_Tbl.Bakhsh_ID
    FROM Faaliyat_Fields_Tbl
    INNER JOIN Bakhsh_Tbl ON Faaliyat_Fields_Tbl.Bakhsh = Bakhsh_Tbl.Bakhsh_ID
    WHERE Bakhsh_Tbl.Faaliyat_ID = @Faaliyat_ID
END
GO

-- The answers stored for a field (any row: the field is in use).
CREATE PROCEDURE select_all_Faaliyat_Fields_ID_from_Faaliyat_Fields_ID
    @Faaliyat_Fields_ID bigint
AS
BEGIN
    SELECT Faaliyat_Fields_ID, Archive_ID, Value FROM Field_Value_Tbl WHERE Faaliyat_Fields_ID = @Faaliyat_Fields_ID
END
GO

CREATE PROCEDURE Nahiye_Tbl_Select_With_MantagheID
    @Mantaghe_ID bigint
AS
BEGIN
    SELECT Nahiye_ID, Nahiye_Title, Mantaghe_ID FROM Nahiye_Tbl WHERE Mantaghe_ID = @Mantaghe_ID
END
GO

CREATE PROCEDURE Select_all_sherkat_filter_by_Nahiye
    @Nahiye_ID bigint
AS
BEGIN
    SELECT Sherkat_ID, Sherkat_Title, Nahiye_ID FROM Sherkat_Tbl WHERE Nahiye_ID = @Nahiye_ID
END
GO

CREATE PROCEDURE Select_Fields_of_Special_Bakhsh
    @Bakhsh_ID bigint
AS
BEGIN
    SELECT Faaliyat_Fields_ID, Bakhsh, Field, Field_Type FROM Faaliyat_Fields_Tbl WHERE Bakhsh = @Bakhsh_ID
END
GO

-- All form fields with their activity, section and type (FrmAdminAddFeild grid).
CREATE PROCEDURE StoredProcedure10
AS
BEGIN
    SELECT Faaliyat_Tbl.Faaliyate_Title, Bakhsh_Tbl.Bakhsh_Title, Faaliyat_Fields_Tbl.Field, Field_Type_Tbl.Field_Type_Title,
           Faaliyat_Fields_Tbl.Has_default_Value, Faaliyat_Fields_Tbl.Faaliyat_Fields_ID, Faaliyat_Tbl.Faaliyat_ID,
           Faaliyat_Fields_Tbl.Field_Type, Faaliyat_Fields_Tbl.Vazn, Faaliyat_Fields_Tbl.Nomre, Faaliyat_Fields_Tbl.Bakhsh
    FROM Faaliyat_Fields_Tbl
    INNER JOIN Bakhsh_Tbl ON Faaliyat_Fields_Tbl.Bakhsh = Bakhsh_Tbl.Bakhsh_ID
    INNER JOIN Faaliyat_Tbl ON Bakhsh_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
    LEFT OUTER JOIN Field_Type_Tbl ON Faaliyat_Fields_Tbl.Field_Type = Field_Type_Tbl.Field_Type
    ORDER BY Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
END
GO

-- ======================================================================================
-- Stored procedures: work orders and field forms
-- ======================================================================================

CREATE PROCEDURE StoredProcedure2
    @Dastour_ID uniqueidentifier,
    @Faaliyat_ID bigint,
    @Sader_Konande_Personal_ID bigint,
    @Profile_ID bigint,
    @Tarikhe_Sodour nvarchar(10),
    @Saate_Sodour nvarchar(5),
    @Gajet_ID bigint,
    @Noe_Dastour int,
    @PM_Code nvarchar(50),
    @Vista_Tag nvarchar(50),
    @Code_PM_SaderShode_Estandard_Mibashad bit,
    @Shomare_Record_File_Excel bigint,
    @Vaziyat int,
    @Mane_Darad bit,
    @Code_Mane_ID int,
    @Tavasote_mojriha_bargiri_shod bit
AS
BEGIN
    INSERT INTO Dastour_Tbl (Dastour_ID, Faaliyat_ID, Sader_Konande_Personal_ID, Profile_ID, Tarikhe_Sodour, Saate_Sodour, Gajet_ID,
        Noe_Dastour, PM_Code, Vista_Tag, Code_PM_SaderShode_Estandard_Mibashad, Shomare_Record_File_Excel, Vaziyat, Mane_Darad,
        Code_Mane_ID, Tavasote_mojriha_bargiri_shod)
    VALUES (@Dastour_ID, @Faaliyat_ID, @Sader_Konande_Personal_ID, @Profile_ID, @Tarikhe_Sodour, @Saate_Sodour, @Gajet_ID,
        @Noe_Dastour, @PM_Code, @Vista_Tag, @Code_PM_SaderShode_Estandard_Mibashad, @Shomare_Record_File_Excel, @Vaziyat, @Mane_Darad,
        @Code_Mane_ID, @Tavasote_mojriha_bargiri_shod)
END
GO

-- The orders of one executor profile for one day.
CREATE PROCEDURE Dastour_Tbl_Select_all_filterby_Profile_ID_and_Tarikhe_Sodour
    @Profile_ID bigint,
    @Tarikhe_Sodour nvarchar(10)
AS
BEGIN
    SELECT Dastour_Tbl.Dastour_ID, Faaliyat_Tbl.Faaliyate_Title, Sherkat_Tbl.Sherkat_Title,
           Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS NameFamily, Gajet_Tbl.Gajet_Title, Dastour_Tbl.PM_Code, Dastour_Tbl.Vista_Tag,
           Dastour_Tbl.Vaziyat, Dastour_Tbl.Tarikhe_Sodour, Dastour_Tbl.Faaliyat_ID, Dastour_Tbl.Profile_ID, Dastour_Tbl.Gajet_ID,
           Dastour_Tbl.ID_Sort
    FROM Dastour_Tbl
    LEFT OUTER JOIN Faaliyat_Tbl ON Dastour_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
    LEFT OUTER JOIN Profile_Tbl ON Dastour_Tbl.Profile_ID = Profile_Tbl.Profile_ID
    LEFT OUTER JOIN Personal_Tbl ON Profile_Tbl.Personal_ID = Personal_Tbl.Personal_ID
    LEFT OUTER JOIN Sherkat_Tbl ON Profile_Tbl.Sherkat_ID = Sherkat_Tbl.Sherkat_ID
    LEFT OUTER JOIN Gajet_Tbl ON Dastour_Tbl.Gajet_ID = Gajet_Tbl.Gajet_ID
    WHERE Dastour_Tbl.Profile_ID = @Profile_ID AND Dastour_Tbl.Tarikhe_Sodour = @Tarikhe_Sodour
    ORDER BY Dastour_Tbl.ID_Sort
END
GO

-- The executor's orders for the day (FrmMojri).
CREATE PROCEDURE StoredProcedure4
    @Profile_ID bigint,
    @Tarikhe_Sodour nvarchar(10)
AS
BEGIN
    SELECT Dastour_Tbl.PM_Code, Dastour_Tbl.Vista_Tag, Dastour_Tbl.Faaliyat_ID, Faaliyat_Tbl.Tedade_Akse_Morede_niyaz,
           Dastour_Tbl.Dastour_ID, Faaliyat_Tbl.Faaliyate_Title, Dastour_Tbl.Vaziyat, Dastour_Tbl.ID_Sort
    FROM Dastour_Tbl
    LEFT OUTER JOIN Faaliyat_Tbl ON Dastour_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
    WHERE Dastour_Tbl.Profile_ID = @Profile_ID AND Dastour_Tbl.Tarikhe_Sodour = @Tarikhe_Sodour
    ORDER BY Dastour_Tbl.ID_Sort
END
GO

CREATE PROCEDURE select_all_dasturkar_SelectProfileID
    @Tarikhe_Sodour nvarchar(10),
    @Profile_ID bigint
AS
BEGIN
    SELECT Dastour_Tbl.Dastour_ID, Faaliyat_Tbl.Faaliyate_Title, Sherkat_Tbl.Sherkat_Title,
           Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS NameFamily, Gajet_Tbl.Gajet_Title, Dastour_Tbl.PM_Code, Dastour_Tbl.Vista_Tag,
           Dastour_Tbl.Tarikhe_Sodour, Dastour_Tbl.Vaziyat, Dastour_Tbl.Faaliyat_ID, Dastour_Tbl.ID_Sort
    FROM Dastour_Tbl
    LEFT OUTER JOIN Faaliyat_Tbl ON Dastour_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
    LEFT OUTER JOIN Profile_Tbl ON Dastour_Tbl.Profile_ID = Profile_Tbl.Profile_ID
    LEFT OUTER JOIN Personal_Tbl ON Profile_Tbl.Personal_ID = Personal_Tbl.Personal_ID
    LEFT OUTER JOIN Sherkat_Tbl ON Profile_Tbl.Sherkat_ID = Sherkat_Tbl.Sherkat_ID
    LEFT OUTER JOIN Gajet_Tbl ON Dastour_Tbl.Gajet_ID = Gajet_Tbl.Gajet_ID
    WHERE Dastour_Tbl.Profile_ID = @Profile_ID AND Dastour_Tbl.Tarikhe_Sodour = @Tarikhe_Sodour
    ORDER BY Dastour_Tbl.ID_Sort
END
GO

CREATE PROCEDURE select_all_dasturkar_koli
AS
BEGIN
    SELECT Dastour_ID, PM_Code, Vista_Tag, Faaliyat_ID, Tarikhe_Sodour, Vaziyat, ID_Sort FROM Dastour_Tbl ORDER BY ID_Sort
END
GO

CREATE PROCEDURE select_all_dasturkar_koli_with_CodePM
    @PM_Code nvarchar(50)
AS
BEGIN
    SELECT Dastour_Tbl.Dastour_ID, Faaliyat_Tbl.Faaliyate_Title, Sherkat_Tbl.Sherkat_Title,
           Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS NameFamily, Gajet_Tbl.Gajet_Title, Dastour_Tbl.PM_Code, Dastour_Tbl.Vista_Tag,
           Dastour_Tbl.Tarikhe_Sodour, Dastour_Tbl.Vaziyat, Code_Mane_Tbl.Mane_Title, Dastour_Tbl.Faaliyat_ID, Dastour_Tbl.ID_Sort
    FROM Dastour_Tbl
    LEFT OUTER JOIN Faaliyat_Tbl ON Dastour_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
    LEFT OUTER JOIN Profile_Tbl ON Dastour_Tbl.Profile_ID = Profile_Tbl.Profile_ID
    LEFT OUTER JOIN Personal_Tbl ON Profile_Tbl.Personal_ID = Personal_Tbl.Personal_ID
    LEFT OUTER JOIN Sherkat_Tbl ON Profile_Tbl.Sherkat_ID = Sherkat_Tbl.Sherkat_ID
    LEFT OUTER JOIN Gajet_Tbl ON Dastour_Tbl.Gajet_ID = Gajet_Tbl.Gajet_ID
    LEFT OUTER JOIN Code_Mane_Tbl ON Dastour_Tbl.Code_Mane_ID = Code_Mane_Tbl.Code_Mane_ID
    WHERE Dastour_Tbl.PM_Code = @PM_Code
    ORDER BY Dastour_Tbl.ID_Sort
END
GO

CREATE PROCEDURE get_list_of_dastuart_for_Special_PMCODE
    @PM_Code nvarchar(50)
AS
BEGIN
    SELECT Dastour_ID, Tarikhe_Sodour, Faaliyat_ID, PM_Code, Vaziyat, ID_Sort FROM Dastour_Tbl WHERE PM_Code = @PM_Code ORDER BY ID_Sort
END
GO

-- Executed records of the orders issued between two dates (FrmAdmin_Dastur).
CREATE PROCEDURE StoredProcedure15
    @Tarikhe_SodourEB nvarchar(50),
    @Tarikhe_SodourEN nvarchar(50)
AS
BEGIN
    SELECT Archive_Tbl.Archive_ID, Archive_Tbl.Tarikhe_Ejra_End, Dastour_Tbl.PM_Code, Faaliyat_Tbl.Faaliyate_Title,
           Personal_Tbl.Fname + ' ' + Personal_Tbl.Lname AS nameFamily, Dastour_Tbl.Faaliyat_ID, Dastour_Tbl.Dastour_ID,
           Archive_Tbl.Zamane_sarf_Shode_Koli, Archive_Tbl.Zamane_sarf_Shode_be_Daghighe, Dastour_Tbl.Tarikhe_Sodour,
           Faaliyat_Tbl.Tedade_Akse_Morede_niyaz
    FROM Archive_Tbl
    INNER JOIN Dastour_Tbl ON Archive_Tbl.Dastour_ID = Dastour_Tbl.Dastour_ID
    LEFT OUTER JOIN Faaliyat_Tbl ON Dastour_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
    LEFT OUTER JOIN Profile_Tbl ON Dastour_Tbl.Profile_ID = Profile_Tbl.Profile_ID
    LEFT OUTER JOIN Personal_Tbl ON Profile_Tbl.Personal_ID = Personal_Tbl.Personal_ID
    WHERE Archive_Tbl.Type = 0 AND Dastour_Tbl.Tarikhe_Sodour >= @Tarikhe_SodourEB AND Dastour_Tbl.Tarikhe_Sodour <= @Tarikhe_SodourEN
    ORDER BY Dastour_Tbl.ID_Sort
END
GO

CREATE PROCEDURE InsertJoinDastour_Tbl
    @Archive_ID uniqueidentifier,
    @Dastour_ID uniqueidentifier
AS
BEGIN
    INSERT INTO Tbl_Join_Dastour (Archive_ID, Dastour_ID) VALUES (@Archive_ID, @Dastour_ID)
END
GO

-- The fields of one section of an activity, the activity given by id or by title.
CREATE PROCEDURE StoredProcedure6
    @Faaliyat_ID bigint = NULL,
    @Faaliyate_Title nvarchar(50) = NULL,
    @Bakhsh int
AS
BEGIN
    IF @Faaliyat_ID IS NULL
        SELECT Faaliyat_Fields_Tbl.Faaliyat_Fields_ID, Faaliyat_Fields_Tbl.Field, Faaliyat_Fields_Tbl.Field_Type,
               Faaliyat_Fields_Tbl.Has_default_Value, Faaliyat_Fields_Tbl.Bakhsh, Faaliyat_Fields_Tbl.Vazn, Faaliyat_Fields_Tbl.Nomre,
               Faaliyat_Tbl.Faaliyat_ID, Faaliyat_Tbl.Faaliyate_Title
        FROM Faaliyat_Fields_Tbl
        INNER JOIN Bakhsh_Tbl ON Faaliyat_Fields_Tbl.Bakhsh = Bakhsh_Tbl.Bakhsh_ID
        INNER JOIN Faaliyat_Tbl ON Bakhsh_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
        WHERE Faaliyat_Tbl.Faaliyate_Title = @Faaliyate_Title AND Faaliyat_Fields_Tbl.Bakhsh = @Bakhsh
        ORDER BY Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
    ELSE
        SELECT Faaliyat_Fields_Tbl.Faaliyat_Fields_ID, Faaliyat_Fields_Tbl.Field, Faaliyat_Fields_Tbl.Field_Type,
               Faaliyat_Fields_Tbl.Has_default_Value, Faaliyat_Fields_Tbl.Bakhsh, Faaliyat_Fields_Tbl.Vazn, Faaliyat_Fields_Tbl.Nomre,
               Faaliyat_Tbl.Faaliyat_ID, Faaliyat_Tbl.Faaliyate_Title
        FROM Faaliyat_Fields_Tbl
        INNER JOIN Bakhsh_Tbl ON Faaliyat_Fields_Tbl.Bakhsh = Bakhsh_Tbl.Bakhsh_ID
        INNER JOIN Faaliyat_Tbl ON Bakhsh_Tbl.Faaliyat_ID = Faaliyat_Tbl.Faaliyat_ID
        WHERE Faaliyat_Tbl.Faaliyat_ID = @Faaliyat_ID AND Faaliyat_Fields_Tbl.Bakhsh = @Bakhsh
        ORDER BY Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
END
GO

-- The answers of one record.
CREATE PROCEDURE StoredProcedure8
    @Archive_ID uniqueidentifier
AS
BEGIN
    SELECT Field_Value_Tbl.Faaliyat_Fields_ID, Faaliyat_Fields_Tbl.Field, Field_Value_Tbl.Value
    FROM Field_Value_Tbl
    INNER JOIN Faaliyat_Fields_Tbl ON Field_Value_Tbl.Faaliyat_Fields_ID = Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
    WHERE Field_Value_Tbl.Archive_ID = @Archive_ID
    ORDER BY Field_Value_Tbl.Faaliyat_Fields_ID
END
GO

-- The fields of an activity (the report pivots use Field as column names).
CREATE PROCEDURE StoredProcedure13
    @Faaliyat_ID bigint
AS
BEGIN
    SELECT Faaliyat_Fields_Tbl.Faaliyat_Fields_ID, Faaliyat_Fields_Tbl.Field, Faaliyat_Fields_Tbl.Field_Type, Faaliyat_Fields_Tbl.Bakhsh
    FROM Faaliyat_Fields_Tbl
    INNER JOIN Bakhsh_Tbl ON Faaliyat_Fields_Tbl.Bakhsh = Bakhsh_Tbl.Bakhsh_ID
    WHERE Bakhsh_Tbl.Faaliyat_ID = @Faaliyat_ID
    ORDER BY Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
END
GO

-- The fields of one section with the values stored for one record.
CREATE PROCEDURE StoredProcedure16
    @Archive_ID uniqueidentifier,
    @Bakhsh int
AS
BEGIN
    SELECT Faaliyat_Fields_Tbl.Faaliyat_Fields_ID, Faaliyat_Fields_Tbl.Field, Faaliyat_Fields_Tbl.Field_Type, Field_Value_Tbl.Value
    FROM Field_Value_Tbl
    INNER JOIN Faaliyat_Fields_Tbl ON Field_Value_Tbl.Faaliyat_Fields_ID = Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
    WHERE Field_Value_Tbl.Archive_ID = @Archive_ID AND Faaliyat_Fields_Tbl.Bakhsh = @Bakhsh
    ORDER BY Faaliyat_Fields_Tbl.Faaliyat_Fields_ID
END
GO

-- The other choices of the section a radio-button field belongs to, for one record.
CREATE PROCEDURE Fields_list
    @Archive_ID uniqueidentifier,
    @Faaliyat_Fields_ID bigint
AS
BEGIN
    SELECT Field_Value_Tbl.Faaliyat_Fields_ID, Faaliyat_Fields_Tbl.Field, Field_Value_Tbl.Value
    FROM Faaliyat_Fields_Tbl AS Clicked_Tbl
    INNER JOIN Faaliyat_Fields_Tbl ON Clicked_Tbl.Bakhsh = Faaliyat_Fields_Tbl.Bakhsh
    INNER JOIN Field_Value_Tbl ON Faaliyat_Fields_Tbl.Faaliyat_Fields_ID = Field_Value_Tbl.Faaliyat_Fields_ID
    WHERE Clicked_Tbl.Faaliyat_Fields_ID = @Faaliyat_Fields_ID AND Field_Value_Tbl.Archive_ID = @Archive_ID
      AND Faaliyat_Fields_Tbl.Field_Type <> 1
END
GO

CREATE PROCEDURE list_file_for_each_Sampashi_Shostesho__filter_by_ArchiveID
    @Archive_ID uniqueidentifier
AS
BEGIN
    SELECT File_Sampashi_Shostesho_ID, Archive_ID, Exten, ID FROM File_Sampashi_Shostesho_TBL WHERE Archive_ID = @Archive_ID ORDER BY ID
END
GO

-- ======================================================================================
-- Stored procedures: pipe operations
-- ======================================================================================

CREATE PROCEDURE InsertAmaliyatLooleSabt_Tbl
    @SAbtLoole_ID uniqueidentifier,
    @Loole_ID float,
    @PM_Ebteda nvarchar(50),
    @PM_Enteha nvarchar(50),
    @Tarikh nvarchar(10),
    @AmaliyatLoole_ID bigint,
    @Tozihat nvarchar(255),
    @Sader_Konande_Personal_ID bigint,
    @L_ID nvarchar(255),
    @InventoryRate int,
    @OperatingRate int,
    @VideoMetryLength float,
    @PipeDiameter float,
    @PipeMaterial nvarchar(50)
AS
BEGIN
    INSERT INTO AmaliyatLooleSabt_Tbl (SAbtLoole_ID, Loole_ID, PM_Ebteda, PM_Enteha, Tarikh, AmaliyatLoole_ID, Tozihat,
        Sader_Konande_Personal_ID, L_ID, InventoryRate, OperatingRate, VideoMetryLength, PipeDiameter, PipeMaterial)
    VALUES (@SAbtLoole_ID, @Loole_ID, @PM_Ebteda, @PM_Enteha, @Tarikh, @AmaliyatLoole_ID, @Tozihat,
        @Sader_Konande_Personal_ID, @L_ID, @InventoryRate, @OperatingRate, @VideoMetryLength, @PipeDiameter, @PipeMaterial)
END
GO

CREATE PROCEDURE InsertAmaliyatLooleMostanad_Tbl
    @Mostanadat uniqueidentifier,
    @SAbtLoole_ID uniqueidentifier,
    @Namefile nvarchar(255),
    @Tarikh nvarchar(10),
    @Extention nvarchar(10)
AS
BEGIN
    INSERT INTO AmaliyatLooleMostanad_Tbl (Mostanadat, SAbtLoole_ID, Namefile, Tarikh, Extention)
    VALUES (@Mostanadat, @SAbtLoole_ID, @Namefile, @Tarikh, @Extention)
END
GO

CREATE PROCEDURE InsertWRCDetails_Tbl
    @WRCDetailsID uniqueidentifier,
    @SAbtLoole_ID uniqueidentifier,
    @PM_Ebteda nvarchar(50),
    @PM_Enteha nvarchar(50),
    @VideoRef nvarchar(10),
    @ImageURL uniqueidentifier,
    @Distance float,
    @Contdefect nvarchar(50),
    @Code nvarchar(50),
    @Code_Fa nvarchar(255),
    @EmtiyazBahrebardari float,
    @EmtiyazSazeyi float,
    @Joint nvarchar(50),
    @Material nvarchar(50),
    @Band nvarchar(50),
    @Dimension1 nvarchar(50),
    @Dimension2 nvarchar(50),
    @Severitydefect nvarchar(50),
    @ClockFrom nvarchar(50),
    @ClockTo nvarchar(50),
    @Remarks nvarchar(50)
AS
BEGIN
    INSERT INTO WRCDetails_Tbl (WRCDetailsID, SAbtLoole_ID, PM_Ebteda, PM_Enteha, VideoRef, ImageURL, Distance, Contdefect, Code, Code_Fa,
        EmtiyazBahrebardari, EmtiyazSazeyi, Joint, Material, Band, Dimension1, Dimension2, Severitydefect, ClockFrom, ClockTo, Remarks)
    VALUES (@WRCDetailsID, @SAbtLoole_ID, @PM_Ebteda, @PM_Enteha, @VideoRef, @ImageURL, @Distance, @Contdefect, @Code, @Code_Fa,
        @EmtiyazBahrebardari, @EmtiyazSazeyi, @Joint, @Material, @Band, @Dimension1, @Dimension2, @Severitydefect, @ClockFrom, @ClockTo, @Remarks)
END
GO

-- ======================================================================================
-- Seed rows for a first start
-- ======================================================================================

-- Field types (FrmAdminAddFeild stores the dropdown position plus one).
INSERT INTO Field_Type_Tbl (Field_Type, Field_Type_Title) VALUES (1, N'چک باکس')
INSERT INTO Field_Type_Tbl (Field_Type, Field_Type_Title) VALUES (2, N'رادیو باتون')
INSERT INTO Field_Type_Tbl (Field_Type, Field_Type_Title) VALUES (3, N'جعبه متن')
GO

-- Obstacle code 1 is what the program writes when there is no obstacle.
INSERT INTO Code_Mane_Tbl (Mane_Title, Code_Hamahangsazi, Bazdar, Vazn, Nomre) VALUES (N'بدون مانع', N'1', 0, 0, 0)
GO

-- The program has no window that adds tablets; orders need one.
INSERT INTO Gajet_Tbl (Gajet_Title) VALUES (N'تبلت 1')
GO

-- The forms the access rights name (ACL.Enum_FormsName).
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (1, N'تعریف فعالیت')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (2, N'ساخت فرم')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (3, N'تعریف کد مانع')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (4, N'مشاهده دستورات')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (5, N'مناطق')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (6, N'نواحی')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (8, N'تعریف پیمانکاران')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (9, N'تعریف کارمندان')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (10, N'نقش و دسترسی')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (11, N'تبلت ها')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (12, N'بارگزاری فایل اکسل')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (13, N'تنظیمات جی پی اس')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (14, N'تنظیمات اراف ای دی')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (15, N'تنظیمات دوربین')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (16, N'یکسان سازی')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (17, N'کار امروز')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (18, N'دستور کار')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (19, N'دستور ویژه')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (20, N'بررسی صورت وضعیت')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (21, N'کنترل میدانی صورت وضعیت')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (22, N'تاریخچه منهول')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (23, N'گزارش عملیات')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (24, N'نقشه پراکندگی')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (25, N'مجری')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (26, N'به روز رسانی شناسنامه')
INSERT INTO Forms_Tbl (Froms_id, Title) VALUES (27, N'ارزیابی منهول ها')
GO

-- One administrator (user name admin, password admin, compared as plain text by ACL.Login)
-- with one profile: region 120 (every region), zone "ALL Area", one company, full rights on every form.
INSERT INTO Mantaghe_Tbl (Mantaghe_ID, Mantaghe_Title) VALUES (120, N'همه مناطق')
INSERT INTO Nahiye_Tbl (Nahiye_Title, Mantaghe_ID) VALUES (N'ALL Area', 120)
INSERT INTO Sherkat_Tbl (Sherkat_Title, Nahiye_ID) VALUES (N'مدیریت', 1)
INSERT INTO Personal_Tbl (Fname, Lname, Username, Password, Vaziyat, Image_darad, Rahnamaye_ramze_obur, IsLockedOut, FailedPasswordAttemptCount)
VALUES (N'مدیر', N'سیستم', N'admin', N'admin', 1, 0, N'', 0, 0)
INSERT INTO Profile_Tbl (Personal_ID, Nahiye_ID, Sherkat_ID) VALUES (1, 1, 1)

-- The role templates the access-level window lists, in its order (list index i is Role_ID i).
INSERT INTO Role_Tbl (Title, Role_grade) VALUES (N'مدیر ارشد (پیشفرض)', 1)
INSERT INTO Role_Tbl (Title, Role_grade) VALUES (N'بازرس ارشد (پیشفرض)', 2)
INSERT INTO Role_Tbl (Title, Role_grade) VALUES (N'بازرس (پیشفرض)', 3)
INSERT INTO Role_Tbl (Title, Role_grade) VALUES (N'کارمند (پیشفرض)', 4)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 1)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 2)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 3)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 4)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 5)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 6)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 8)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 9)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 10)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 11)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 12)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 13)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 14)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 15)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 16)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 17)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 18)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 19)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 20)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 21)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 22)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 23)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 24)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 25)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 26)
INSERT INTO AL_Tbl (View_data, Insert_data, Update_data, Delete_data, Profile_ID, Froms_id) VALUES (1, 1, 1, 1, 1, 27)
GO
