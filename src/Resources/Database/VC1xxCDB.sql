-- VC1xxCDB database schema, in SQLite's dialect with SQL-CE-like declared types. The build makes the
-- empty database Resources/Database/VC1xxCDB.sdf under the output folder from it (sqlite3).
-- Declared-type -> .NET type (Mono.Data.Sqlite, checked): INTEGER->Int64, INT->Int32, BIT->Boolean,
-- DATETIME->DateTime, FLOAT->Double, REAL->Single(!), NUMERIC->Decimal, NVARCHAR->String, IMAGE->Byte[].
-- FK relations are documented in comments only (code deletes parents first / leaves dangling ids).
PRAGMA foreign_keys = OFF;

-- ---------- lookup tables: identity must start at 0 (IDENTITY(0,1) in SQL CE) ----------
CREATE TABLE Classes (
    No          INTEGER PRIMARY KEY AUTOINCREMENT,
    Class       NVARCHAR(10)  COLLATE NOCASE,
    Description NVARCHAR(100) COLLATE NOCASE
);
CREATE TABLE MeasuringModes (
    No   INTEGER PRIMARY KEY AUTOINCREMENT,
    Mode NVARCHAR(50) COLLATE NOCASE
);
CREATE TABLE MeasuringTypes (
    No   INTEGER PRIMARY KEY AUTOINCREMENT,
    Type NVARCHAR(50) COLLATE NOCASE
);
CREATE TABLE Axis (
    No   INTEGER PRIMARY KEY AUTOINCREMENT,
    Axis NVARCHAR(10) COLLATE NOCASE
);
CREATE TABLE Users (
    No       INTEGER PRIMARY KEY AUTOINCREMENT,
    Name     NVARCHAR(100) COLLATE NOCASE,
    Password NVARCHAR(20),
    Admin    BIT DEFAULT 0,
    Activ    BIT DEFAULT 0,
    Demo     BIT DEFAULT 0,
    Sign     IMAGE
);

-- IDENTITY(0,1) emulation: AUTOINCREMENT hands out seq+1; the trigger moves it to seq (= NEW.No-1), so
-- values run 0,1,2,... and are never reused. Not applied when slot NEW.No-1 is taken (explicit/seeded Nos).
CREATE TRIGGER Classes_Identity0 AFTER INSERT ON Classes
  WHEN NOT EXISTS (SELECT 1 FROM Classes WHERE No = NEW.No - 1)
  BEGIN UPDATE Classes SET No = NEW.No - 1 WHERE No = NEW.No; END;
CREATE TRIGGER MeasuringModes_Identity0 AFTER INSERT ON MeasuringModes
  WHEN NOT EXISTS (SELECT 1 FROM MeasuringModes WHERE No = NEW.No - 1)
  BEGIN UPDATE MeasuringModes SET No = NEW.No - 1 WHERE No = NEW.No; END;
CREATE TRIGGER MeasuringTypes_Identity0 AFTER INSERT ON MeasuringTypes
  WHEN NOT EXISTS (SELECT 1 FROM MeasuringTypes WHERE No = NEW.No - 1)
  BEGIN UPDATE MeasuringTypes SET No = NEW.No - 1 WHERE No = NEW.No; END;
CREATE TRIGGER Axis_Identity0 AFTER INSERT ON Axis
  WHEN NOT EXISTS (SELECT 1 FROM Axis WHERE No = NEW.No - 1)
  BEGIN UPDATE Axis SET No = NEW.No - 1 WHERE No = NEW.No; END;
CREATE TRIGGER Users_Identity0 AFTER INSERT ON Users
  WHEN NOT EXISTS (SELECT 1 FROM Users WHERE No = NEW.No - 1)
  BEGIN UPDATE Users SET No = NEW.No - 1 WHERE No = NEW.No; END;

-- ---------- master data ----------
CREATE TABLE Mountings (
    No          INTEGER PRIMARY KEY AUTOINCREMENT,
    Description NVARCHAR(100) COLLATE NOCASE,
    Demo        BIT DEFAULT 0
);
CREATE TABLE Customers (
    No        INTEGER PRIMARY KEY AUTOINCREMENT,
    Name      NVARCHAR(100) COLLATE NOCASE,
    CustID    NVARCHAR(50)  COLLATE NOCASE,   -- DemoRecord inserts an unquoted number; TEXT affinity keeps '213448'
    Contact   NVARCHAR(100) COLLATE NOCASE,
    Address   NVARCHAR(255) COLLATE NOCASE,
    Zip       NVARCHAR(20)  COLLATE NOCASE,
    Town      NVARCHAR(100) COLLATE NOCASE,
    Country   NVARCHAR(100) COLLATE NOCASE,
    Telephone NVARCHAR(50)  COLLATE NOCASE,
    Fax       NVARCHAR(50)  COLLATE NOCASE,
    Email     NVARCHAR(100) COLLATE NOCASE,
    Comment   NVARCHAR(500) COLLATE NOCASE,
    Demo      BIT DEFAULT 0
);
CREATE TABLE Devices (
    No              INTEGER PRIMARY KEY AUTOINCREMENT,
    Device          NVARCHAR(50)  COLLATE NOCASE,
    SerialNumber    NVARCHAR(50)  COLLATE NOCASE,
    Version         NVARCHAR(50)  COLLATE NOCASE,
    ComPort         NVARCHAR(20)  COLLATE NOCASE,
    Licence         NVARCHAR(19)  COLLATE NOCASE,  -- key mask ">&&&&-&&&&-&&&&-&&&&" (frmMain.9.vb:205)
    CalibrationDate DATETIME,
    Comment         NVARCHAR(500) COLLATE NOCASE
);
CREATE TABLE Templates (
    No              INTEGER PRIMARY KEY AUTOINCREMENT,
    Description     NVARCHAR(100) COLLATE NOCASE,
    MeasuringModeID INT,            -- -> MeasuringModes.No
    OperationPoint  BIT DEFAULT 0,
    ReferencePoints BIT DEFAULT 0,
    Sweep           BIT DEFAULT 0,
    StartFrequency  INT,
    FlipFrequency   INT,
    StopFrequency   INT,
    Increase        BIT DEFAULT 0,  -- True = geometric
    Points          INT,            -- 10/25/50/100
    Fixed           BIT DEFAULT 0,
    F1 INT, F2 INT, F3 INT, F4 INT, F5 INT, F6 INT, F7 INT, F8 INT, F9 INT, F10 INT,
    F11 INT, F12 INT, F13 INT, F14 INT, F15 INT, F16 INT, F17 INT, F18 INT, F19 INT, F20 INT,
    F21 INT, F22 INT, F23 INT, F24 INT, F25 INT,
    Gain            INT,
    Accuracy        BIT DEFAULT 0,  -- bound to rbLow.Checked
    N               INT,            -- 1-based
    Demo            BIT DEFAULT 0
);
CREATE TABLE Sensortypes (
    No                    INTEGER PRIMARY KEY AUTOINCREMENT,
    Name                  NVARCHAR(100) COLLATE NOCASE,
    Description           NVARCHAR(255) COLLATE NOCASE,
    Manufacturer          NVARCHAR(100) COLLATE NOCASE,
    ClassID               INT,          -- -> Classes.No (0..4)
    MountingID            INT,          -- -> Mountings.No
    Unit                  BIT DEFAULT 0,-- True = metric
    Triaxial              BIT DEFAULT 0,
    TEDS                  BIT DEFAULT 0,
    Weight                FLOAT,
    OperationPoint        FLOAT,
    OPTolerance           INT,
    ReferenceFrequencyA   INT,
    ReferenceSensitivityA FLOAT,
    RSATolerance          INT,
    ReferenceFrequencyB   INT,
    ReferenceSensitivityB FLOAT,
    RSBTolerance          INT,
    FivePBorder           INT,
    TenPBorder            INT,
    ThreeDBBorder         INT,
    RefernceFRID          INT,          -- (sic) -> FrequencyResponses.No
    Picture               IMAGE,
    Demo                  BIT DEFAULT 0
);

-- ---------- transactional data ----------
CREATE TABLE Sensors (
    No                   INTEGER PRIMARY KEY AUTOINCREMENT,
    SensortypeID         INT,           -- -> Sensortypes.No (NULL = unassigned)
    Serialnumber         NVARCHAR(50)  COLLATE NOCASE,
    AxisID               INT,           -- -> Axis.No (0=X,1=Y,2=Z; single-axis sensors use 2)
    CustomerID           INT,           -- -> Customers.No
    TemplateID           INT,           -- -> Templates.No
    Comment              NVARCHAR(500) COLLATE NOCASE,
    LastCalibrationSetID INT,           -- -> CalibrationSet.No
    Demo                 BIT DEFAULT 0
);
CREATE TABLE FrequencyResponses (
    No           INTEGER PRIMARY KEY AUTOINCREMENT,
    Date         DATETIME,
    SensorID     INT,                   -- -> Sensors.No
    SensortypeID INT,                   -- -> Sensortypes.No
    Comment      NVARCHAR(255) COLLATE NOCASE,
    Demo         BIT DEFAULT 0
);
CREATE TABLE CalibrationSet (
    No          INTEGER PRIMARY KEY AUTOINCREMENT,
    Date        DATETIME,
    SensorID    INT,                    -- -> Sensors.No
    Temperature FLOAT,
    UserID      INT,                    -- -> Users.No
    DeviceID    INT                     -- -> Devices.No
);
CREATE TABLE Measurements (
    No                  INTEGER PRIMARY KEY AUTOINCREMENT,
    SensorID            INT,            -- -> Sensors.No
    Date                DATETIME,
    MeasuringTypeID     INT,            -- -> MeasuringTypes.No (0 bias,1 single,2 sweep,3 fixed)
    MeasuringModeID     INT,            -- -> MeasuringModes.No
    FrequencyResponseID INT,            -- -> FrequencyResponses.No
    CalibrationSetID    INT,            -- -> CalibrationSet.No
    Frequency           INT,
    Measurement         FLOAT,
    Deviation           FLOAT,
    Unit                NVARCHAR(20)  COLLATE NOCASE,
    Temperature         FLOAT,
    DeviceID            INT,            -- -> Devices.No
    UserID              INT,            -- -> Users.No
    Comment             NVARCHAR(50)  COLLATE NOCASE,   -- grid MaxInputLength 50
    Demo                BIT DEFAULT 0
);
