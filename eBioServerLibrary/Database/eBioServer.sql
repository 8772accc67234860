-- Schema and seed data of the eBioServer database (MariaDB / MySQL).
-- Every statement can run again: the start script and CompanyManagement.UpgradeSoftwareVersion
-- both apply this file to bring a database up to date.

CREATE TABLE IF NOT EXISTS mastersettings (
    Id INT NOT NULL PRIMARY KEY,
    ActivationCode VARCHAR(64) NOT NULL DEFAULT '',
    LicenseKey VARCHAR(1024) NOT NULL DEFAULT '',
    IsValidLicense TINYINT(1) NOT NULL DEFAULT 0,
    LEmployees INT NOT NULL DEFAULT 0,
    LDevices INT NOT NULL DEFAULT 0,
    SoftwareVersion VARCHAR(32) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS company (
    CompanyId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    CompanyName VARCHAR(250) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS users (
    UserId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    LoginName VARCHAR(100) NOT NULL UNIQUE,
    Password VARCHAR(128) NOT NULL,
    RoleName VARCHAR(100) NOT NULL DEFAULT '',
    Permissions TEXT NOT NULL,
    Locations TEXT NOT NULL,
    LocationIds TEXT NOT NULL,
    StrongPassword VARCHAR(1) NOT NULL DEFAULT '0',
    BlockInvalidLogin VARCHAR(1) NOT NULL DEFAULT '0',
    PasswordExpiryDays INT NOT NULL DEFAULT 0,
    PasswordSetOn DATE NULL,
    AuthToken VARCHAR(64) NULL
);

CREATE TABLE IF NOT EXISTS settings (
    Name VARCHAR(100) NOT NULL PRIMARY KEY,
    Value TEXT NOT NULL
);

CREATE TABLE IF NOT EXISTS locations (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Code VARCHAR(250) NOT NULL UNIQUE,
    Description VARCHAR(250) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS devices (
    DeviceId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    DeviceName VARCHAR(250) NOT NULL DEFAULT '',
    SerialNumber VARCHAR(100) NOT NULL UNIQUE,
    DeviceDirection VARCHAR(10) NOT NULL DEFAULT 'DEVICE',
    DeviceType VARCHAR(10) NOT NULL DEFAULT '',
    TimeZone VARCHAR(10) NOT NULL DEFAULT '0',
    DeviceActivationCode VARCHAR(250) NOT NULL DEFAULT '',
    LocationId INT NOT NULL DEFAULT 0,
    IsAttendanceDevice VARCHAR(1) NOT NULL DEFAULT '1',
    TransactionStamp VARCHAR(50) NOT NULL DEFAULT '0',
    OpStamp VARCHAR(50) NOT NULL DEFAULT '0',
    LastPing DATETIME NULL
);

CREATE TABLE IF NOT EXISTS verificationtypes (
    Id INT NOT NULL PRIMARY KEY,
    Name VARCHAR(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS devicelogs (
    DeviceLogId BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    DeviceId INT NOT NULL,
    EmployeeCode VARCHAR(250) NOT NULL,
    LogDate DATETIME NOT NULL,
    DownloadDate DATETIME NOT NULL,
    Direction VARCHAR(10) NOT NULL DEFAULT '',
    WorkCode VARCHAR(50) NOT NULL DEFAULT '',
    VerificationType INT NOT NULL DEFAULT 0,
    GPS VARCHAR(250) NOT NULL DEFAULT '',
    ParalellSynced TINYINT(1) NOT NULL DEFAULT 0,
    WebhookSynced TINYINT(1) NOT NULL DEFAULT 0,
    UNIQUE KEY UK_devicelogs (DeviceId, EmployeeCode, LogDate)
);

-- Location holds the Codes of the locations the employee may punch at, comma-separated;
-- AttendanceLocationId is the employee's base location.
CREATE TABLE IF NOT EXISTS employees (
    EmployeeId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    EmployeeCode VARCHAR(250) NOT NULL UNIQUE,
    EmployeeName VARCHAR(250) NOT NULL DEFAULT '',
    Location VARCHAR(2000) NOT NULL DEFAULT '',
    AttendanceLocationId INT NOT NULL DEFAULT 0,
    Role VARCHAR(50) NOT NULL DEFAULT 'Normal User',
    EmployeeRFIDNumber VARCHAR(100) NOT NULL DEFAULT '',
    VerificationType INT NOT NULL DEFAULT 0,
    ExpiryFrom DATE NOT NULL DEFAULT '2000-01-01',
    ExpiryTo DATE NOT NULL DEFAULT '3000-01-01',
    GroupId VARCHAR(25) NOT NULL DEFAULT '1'
);

-- Seed: the licence row holds no valid licence; the licence authority must validate a key first.
INSERT IGNORE INTO mastersettings (Id, ActivationCode, LicenseKey, IsValidLicense, LEmployees, LDevices)
    VALUES (1, UPPER(LEFT(REPLACE(UUID(), '-', ''), 16)), '', 0, 0, 0);

INSERT IGNORE INTO company (CompanyId, CompanyName) VALUES (1, 'My Company');

-- The administrator: login admin, password admin (stored as EncryptPassword.getEncryptedPassword), every permission.
INSERT IGNORE INTO users (UserId, LoginName, Password, RoleName, Permissions, Locations, LocationIds, PasswordExpiryDays, PasswordSetOn)
    VALUES (1, 'admin', '8c6976e5b5410415bde908bd4dee15dfb167a9c873fc4bb8a81f6f2ab448a918', 'Administrator',
    'ViewUsers,AddUsers,EditUsers,DeleteUsers,ViewLocations,AddLocations,EditLocations,DeleteLocations,ViewEmployeesAC,AddEmployeesAC,EditEmployeesAC,DeleteEmployeesAC,EmployeeBiometrics,ViewDevices,AddDevices,EditDevices,DeleteDevices,DeviceEmployees,DeviceVisitors,DeviceGroups,DeviceTimePeriods,DeviceCommands,DeviceLogs,DeviceOPLogs,CompanySettings,ViewEmployeesAT,AddEmployeesAT,EditEmployeesAT,DeleteEmployeesAT,LeaveLimits,EditLeaveLimits,ViewHolidays,AddHolidays,EditHolidays,DeleteHolidays,ViewLeaveTypes,AddLeaveTypes,EditLeaveTypes,DeleteLeaveTypes,ViewShiftTypes,AddShiftTypes,EditShiftTypes,DeleteShiftTypes,ViewShiftSchedule,EditShiftSchedule,PeriodSettings,ViewLeaveRocords,AddLeaveRocords,EditLeaveRocords,DeleteLeaveRocords,ViewOutDutyRocords,AddOutDutyRocords,EditOutDutyRocords,DeleteOutDutyRocords,ViewCompOffRocords,AddCompOffRocords,EditCompOffRocords,DeleteCompOffRocords,ViewAttendanceRegister,EditAttendanceRegister,ViewPayComponents,AddPayComponents,EditPayComponents,DeletePayComponents,ViewSalaryStructures,AddSalaryStructures,EditSalaryStructures,DeleteSalaryStructures,ViewPayCycles,AddPayCycles,EditPayCycles,DeletePayCycles,ViewPayslips,EditPayslips,ExportSalaryStructures,ExportPaySlips,PayslipReport,Reports,VisitorLogs,ViewVisitorCards,AddVisitorCards,EditVisitorCards,DeleteVisitorCards,ViewVisitorDesks,AddVisitorDesks,EditVisitorDesks,DeleteVisitorDesks,ImportEmployees,ExportEmployees,ImportEmployeesA,ExportEmployeesA,ImportEmployeesShiftSchedule,ExportEmployeesShiftSchedule,ImportLeaveLimits,ExportLeaveLimits,ImportDevices,ExportDevices,ExportLogs,ParalellLogsExport,Webhook,FileUpload,DatabaseSettings,APISettings,License',
    '', '', 0, CURDATE());

-- Verification types a device offers; 0 leaves the choice to the device.
INSERT IGNORE INTO verificationtypes (Id, Name) VALUES (-1, 'Group Verification'), (0, 'Any (Device Default)'),
    (1, 'Fingerprint'), (2, 'User ID'), (3, 'Password'), (4, 'Card'), (15, 'Face');
