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

-- Device push and web service.
-- Commands queued for a device. getrequest.aspx serves the pending ones (SentDate NULL) with the
-- placeholder UniqueId replaced by DeviceCommandId; devicecmd.aspx stores the device's Return code.
CREATE TABLE IF NOT EXISTS devicecommands (
    DeviceCommandId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    DeviceId INT NOT NULL,
    Title VARCHAR(250) NOT NULL DEFAULT '',
    DeviceCommand TEXT NOT NULL,
    Type VARCHAR(100) NOT NULL DEFAULT '',
    CreatedDate DATETIME NOT NULL,
    ExecutionDate DATETIME NOT NULL DEFAULT '2000-01-01 00:00:00',
    SentDate DATETIME NULL,
    ReturnValue VARCHAR(50) NULL,
    ResultData TEXT NULL,
    KEY IX_devicecommands_device (DeviceId, SentDate)
);

-- Users as a device reports them (USER lines of the OpStamp upload).
CREATE TABLE IF NOT EXISTS deviceusers (
    DeviceId INT NOT NULL,
    EmployeeCode VARCHAR(250) NOT NULL,
    Name VARCHAR(250) NOT NULL DEFAULT '',
    Privilege VARCHAR(10) NOT NULL DEFAULT '0',
    Password VARCHAR(100) NOT NULL DEFAULT '',
    Card VARCHAR(100) NOT NULL DEFAULT '',
    GroupId VARCHAR(25) NOT NULL DEFAULT '',
    TimeZones VARCHAR(100) NOT NULL DEFAULT '',
    VerificationType VARCHAR(10) NOT NULL DEFAULT '',
    UpdatedDate DATETIME NOT NULL,
    PRIMARY KEY (DeviceId, EmployeeCode)
);

-- Operation logs of a device (OPLOG lines): OPCode, the operator, the time and four operands.
CREATE TABLE IF NOT EXISTS deviceoplogs (
    OPLogId BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    DeviceId INT NOT NULL,
    OPCode INT NOT NULL,
    Operator VARCHAR(50) NOT NULL DEFAULT '',
    OPLogDate DATETIME NOT NULL,
    Obj1 VARCHAR(100) NOT NULL DEFAULT '',
    Obj2 VARCHAR(100) NOT NULL DEFAULT '',
    Obj3 VARCHAR(100) NOT NULL DEFAULT '',
    Obj4 VARCHAR(100) NOT NULL DEFAULT '',
    UNIQUE KEY UK_deviceoplogs (DeviceId, OPCode, Operator, OPLogDate, Obj1)
);

-- Biometric templates a device uploaded (FP, FACE, BIODATA lines): Type FP/FACE/PALM/AI and index.
CREATE TABLE IF NOT EXISTS employeebiometrics (
    EmployeeCode VARCHAR(250) NOT NULL,
    BiometricType VARCHAR(10) NOT NULL,
    BiometricIndex INT NOT NULL DEFAULT 0,
    Template MEDIUMTEXT NOT NULL,
    DeviceId INT NOT NULL,
    UpdatedDate DATETIME NOT NULL,
    PRIMARY KEY (EmployeeCode, BiometricType, BiometricIndex)
);

-- Punch photos (fdata.aspx): the header text and the image bytes, stored against the punch.
CREATE TABLE IF NOT EXISTS devicelogphotos (
    DeviceId INT NOT NULL,
    EmployeeCode VARCHAR(250) NOT NULL,
    LogDate DATETIME NOT NULL,
    FileName VARCHAR(250) NOT NULL DEFAULT '',
    Header TEXT NOT NULL,
    Photo MEDIUMBLOB NOT NULL,
    UploadDate DATETIME NOT NULL,
    PRIMARY KEY (DeviceId, EmployeeCode, LogDate)
);

-- Access time periods of a device (1..50), each day "HH:mm-HH:mm".
CREATE TABLE IF NOT EXISTS devicetimeperiods (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    DeviceId INT NOT NULL,
    TimePeriodId INT NOT NULL,
    Name VARCHAR(50) NOT NULL DEFAULT '',
    Sunday VARCHAR(11) NOT NULL DEFAULT '00:00-00:00',
    Monday VARCHAR(11) NOT NULL DEFAULT '00:00-00:00',
    Tuesday VARCHAR(11) NOT NULL DEFAULT '00:00-00:00',
    Wednesday VARCHAR(11) NOT NULL DEFAULT '00:00-00:00',
    Thursday VARCHAR(11) NOT NULL DEFAULT '00:00-00:00',
    Friday VARCHAR(11) NOT NULL DEFAULT '00:00-00:00',
    Saturday VARCHAR(11) NOT NULL DEFAULT '00:00-00:00',
    UNIQUE KEY UK_devicetimeperiods (DeviceId, TimePeriodId)
);

-- An employee's device time periods per location ("tp1|tp2|tp3", "" = none).
CREATE TABLE IF NOT EXISTS employeelocationsettings (
    EmployeeId INT NOT NULL,
    LocationCode VARCHAR(250) NOT NULL,
    Settings VARCHAR(50) NOT NULL DEFAULT '',
    PRIMARY KEY (EmployeeId, LocationCode)
);

-- The photo and AI face (base64, encrypted) of an employee, and the device password.
ALTER TABLE employees ADD COLUMN IF NOT EXISTS Photo MEDIUMTEXT NULL;
ALTER TABLE employees ADD COLUMN IF NOT EXISTS AIFace MEDIUMTEXT NULL;
ALTER TABLE employees ADD COLUMN IF NOT EXISTS EmployeeDevicePassword VARCHAR(100) NOT NULL DEFAULT '';

-- Attendance: company settings, attendance details of employees, holidays, leave types, leaves,
-- out-duties, comp-offs, shift types, the monthly shift schedule and period settings.
-- Logo holds the page's image text whole (a data URL of a resized BMP runs to ~90 KB).
ALTER TABLE company ADD COLUMN IF NOT EXISTS Logo MEDIUMTEXT NULL;
ALTER TABLE company ADD COLUMN IF NOT EXISTS AttendanceDay VARCHAR(2) NOT NULL DEFAULT '1';
ALTER TABLE company ADD COLUMN IF NOT EXISTS AttendanceMonth VARCHAR(2) NOT NULL DEFAULT '1';
ALTER TABLE company ADD COLUMN IF NOT EXISTS WorkBeginTime VARCHAR(10) NOT NULL DEFAULT '09:00';
ALTER TABLE company ADD COLUMN IF NOT EXISTS WorkEndTime VARCHAR(10) NOT NULL DEFAULT '18:00';
ALTER TABLE company ADD COLUMN IF NOT EXISTS DuplicatePunchSeconds VARCHAR(10) NOT NULL DEFAULT '60';
ALTER TABLE company ADD COLUMN IF NOT EXISTS PunchBeginBefore VARCHAR(10) NOT NULL DEFAULT '02:00';
ALTER TABLE company ADD COLUMN IF NOT EXISTS PunchEndAfter VARCHAR(10) NOT NULL DEFAULT '04:00';
ALTER TABLE company ADD COLUMN IF NOT EXISTS FullDayDuration VARCHAR(10) NOT NULL DEFAULT '08:00';

-- Password: the self-service password as EncryptPassword.getEncryptedPassword stores it.
ALTER TABLE employees ADD COLUMN IF NOT EXISTS Department VARCHAR(250) NOT NULL DEFAULT '';
ALTER TABLE employees ADD COLUMN IF NOT EXISTS Designation VARCHAR(250) NOT NULL DEFAULT '';
ALTER TABLE employees ADD COLUMN IF NOT EXISTS DefaultShiftCode VARCHAR(50) NOT NULL DEFAULT '';
ALTER TABLE employees ADD COLUMN IF NOT EXISTS ReportingTo VARCHAR(250) NOT NULL DEFAULT '';
ALTER TABLE employees ADD COLUMN IF NOT EXISTS WeeklyOff1 VARCHAR(20) NOT NULL DEFAULT 'Sunday';
ALTER TABLE employees ADD COLUMN IF NOT EXISTS WeeklyOff2 VARCHAR(20) NOT NULL DEFAULT 'None';
ALTER TABLE employees ADD COLUMN IF NOT EXISTS WeeklyOffDays VARCHAR(20) NOT NULL DEFAULT '';
ALTER TABLE employees ADD COLUMN IF NOT EXISTS AllPunchConsideration VARCHAR(10) NOT NULL DEFAULT 'No';
ALTER TABLE employees ADD COLUMN IF NOT EXISTS WorkStatus VARCHAR(20) NOT NULL DEFAULT 'Working';
ALTER TABLE employees ADD COLUMN IF NOT EXISTS OverTimeApplicable VARCHAR(10) NOT NULL DEFAULT 'No';
ALTER TABLE employees ADD COLUMN IF NOT EXISTS Password VARCHAR(128) NOT NULL DEFAULT '';

-- LocationId 0 = every location.
CREATE TABLE IF NOT EXISTS holidays (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Name VARCHAR(250) NOT NULL,
    LocationId INT NOT NULL DEFAULT 0,
    `Date` DATE NOT NULL
);

CREATE TABLE IF NOT EXISTS leavetypes (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Code VARCHAR(50) NOT NULL UNIQUE,
    Description VARCHAR(250) NOT NULL DEFAULT ''
);

CREATE TABLE IF NOT EXISTS leaves (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    EmployeeCode VARCHAR(250) NOT NULL,
    LeaveTypeId INT NOT NULL,
    FromDate DATE NOT NULL,
    ToDate DATE NOT NULL,
    Duration VARCHAR(20) NOT NULL DEFAULT 'Full Day',
    Status VARCHAR(20) NOT NULL DEFAULT 'Pending',
    AppliedDate DATE NOT NULL,
    ApprovedByCode VARCHAR(250) NOT NULL DEFAULT '',
    ApprovedDate DATE NULL,
    Remarks VARCHAR(1000) NOT NULL DEFAULT '',
    KEY IX_leaves_employee (EmployeeCode)
);

CREATE TABLE IF NOT EXISTS outduties (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    EmployeeCode VARCHAR(250) NOT NULL,
    `Date` DATE NOT NULL,
    Duration VARCHAR(50) NOT NULL DEFAULT '',
    Status VARCHAR(20) NOT NULL DEFAULT 'Pending',
    AppliedDate DATE NOT NULL,
    ApprovedByCode VARCHAR(250) NOT NULL DEFAULT '',
    ApprovedDate DATE NULL,
    Remarks VARCHAR(1000) NOT NULL DEFAULT '',
    KEY IX_outduties_employee (EmployeeCode)
);

CREATE TABLE IF NOT EXISTS compoffs (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    EmployeeCode VARCHAR(250) NOT NULL,
    `Date` DATE NOT NULL,
    Duration VARCHAR(20) NOT NULL DEFAULT 'Full Day',
    Status VARCHAR(20) NOT NULL DEFAULT 'Pending',
    AppliedDate DATE NOT NULL,
    ApprovedByCode VARCHAR(250) NOT NULL DEFAULT '',
    ApprovedDate DATE NULL,
    Remarks VARCHAR(1000) NOT NULL DEFAULT '',
    KEY IX_compoffs_employee (EmployeeCode)
);

-- Times and durations "HH:mm"; PartialDay is a weekday with shorter hours, or 'None'.
CREATE TABLE IF NOT EXISTS shifttypes (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Code VARCHAR(50) NOT NULL UNIQUE,
    Name VARCHAR(250) NOT NULL DEFAULT '',
    LocationId INT NOT NULL DEFAULT 0,
    BeginTime VARCHAR(5) NOT NULL,
    EndTime VARCHAR(5) NOT NULL,
    PartialDayBeginTime VARCHAR(5) NOT NULL DEFAULT '',
    PartialDayEndTime VARCHAR(5) NOT NULL DEFAULT '',
    PartialDay VARCHAR(20) NOT NULL DEFAULT 'None',
    FullDayDuration VARCHAR(5) NOT NULL DEFAULT '',
    PartialDayDuration VARCHAR(5) NOT NULL DEFAULT '',
    PunchBeginBefore VARCHAR(5) NOT NULL DEFAULT '',
    PunchEndAfter VARCHAR(5) NOT NULL DEFAULT ''
);

-- One row per employee and day that has a shift code other than the employee's default.
CREATE TABLE IF NOT EXISTS shiftschedule (
    EmployeeId INT NOT NULL,
    ShiftDate DATE NOT NULL,
    ShiftCode VARCHAR(50) NOT NULL,
    PRIMARY KEY (EmployeeId, ShiftDate)
);

-- Three rows, PeriodNo 1..3.
CREATE TABLE IF NOT EXISTS periodsettings (
    PeriodNo INT NOT NULL PRIMARY KEY,
    Name VARCHAR(100) NOT NULL DEFAULT '',
    BeginTime VARCHAR(10) NOT NULL DEFAULT '',
    EndTime VARCHAR(10) NOT NULL DEFAULT '',
    Duration VARCHAR(10) NOT NULL DEFAULT '',
    Status VARCHAR(1) NOT NULL DEFAULT '0'
);
INSERT IGNORE INTO periodsettings (PeriodNo) VALUES (1), (2), (3);

-- No page of the program adds leave types, and a leave needs one.
INSERT IGNORE INTO leavetypes (Id, Code, Description) VALUES (1, 'CL', 'Casual Leave'), (2, 'SL', 'Sick Leave'), (3, 'EL', 'Earned Leave');

-- Members (Manage/Members.aspx): people enrolled on the devices who are not employees; Location
-- is a location Code.
CREATE TABLE IF NOT EXISTS members (
    MemberId INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    MemberCode VARCHAR(250) NOT NULL UNIQUE,
    MemberName VARCHAR(250) NOT NULL DEFAULT '',
    Location VARCHAR(250) NOT NULL DEFAULT '',
    Role VARCHAR(50) NOT NULL DEFAULT 'Normal User',
    MemberRFIDNumber VARCHAR(100) NOT NULL DEFAULT '',
    VerificationType INT NOT NULL DEFAULT 0,
    ExpiryFrom DATE NOT NULL DEFAULT '2000-01-01',
    ExpiryTo DATE NOT NULL DEFAULT '3000-01-01',
    GroupId VARCHAR(25) NOT NULL DEFAULT '1',
    MemberDevicePassword VARCHAR(100) NOT NULL DEFAULT ''
);
-- The AI face a device uploads for a member (base64, encrypted), as for employees.
ALTER TABLE members ADD COLUMN IF NOT EXISTS AIFace MEDIUMTEXT NULL;

-- Visitor management. A desk signs in with its login and the token the web service
-- makes from its UUID (a number); LocationId 0 = every location.
CREATE TABLE IF NOT EXISTS visitordesks (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    UUID VARCHAR(20) NOT NULL UNIQUE,
    Name VARCHAR(250) NOT NULL DEFAULT '',
    LocationId INT NOT NULL DEFAULT 0,
    LoginName VARCHAR(100) NOT NULL UNIQUE,
    Password VARCHAR(128) NOT NULL
);

-- Cards handed to visitors: LocationId is the base location, Location the Codes of the locations
-- the card gives access to, comma-separated.
CREATE TABLE IF NOT EXISTS visitorcards (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Name VARCHAR(250) NOT NULL,
    CardNumber VARCHAR(100) NOT NULL DEFAULT '',
    LocationId INT NOT NULL DEFAULT 0,
    Location VARCHAR(2000) NOT NULL DEFAULT '',
    ExpiryFrom DATE NOT NULL,
    ExpiryTo DATE NOT NULL
);

-- Visits: ToMeetCode is the employee met; VisitorCardId 0 = no card; Photo a data URL.
CREATE TABLE IF NOT EXISTS visitorlogs (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    LocationId INT NOT NULL DEFAULT 0,
    VisitorDeskId INT NOT NULL DEFAULT 0,
    VisitorCardId INT NOT NULL DEFAULT 0,
    Name VARCHAR(250) NOT NULL,
    Company VARCHAR(250) NOT NULL DEFAULT '',
    Designation VARCHAR(250) NOT NULL DEFAULT '',
    ContactNumber VARCHAR(100) NOT NULL DEFAULT '',
    Email VARCHAR(250) NOT NULL DEFAULT '',
    Purpose VARCHAR(1000) NOT NULL DEFAULT '',
    ToMeetCode VARCHAR(250) NOT NULL DEFAULT '',
    Remarks VARCHAR(1000) NOT NULL DEFAULT '',
    Status VARCHAR(10) NOT NULL DEFAULT 'IN',
    InDate DATETIME NOT NULL,
    OutDate DATETIME NOT NULL,
    Photo MEDIUMTEXT NULL,
    KEY IX_visitorlogs_indate (InDate)
);

-- Payroll. Component values are text, as the CSV exports join them. An open pay cycle
-- has a payslip per employee with a salary structure in effect on its ToDate; payslipcomponents
-- holds the final values edited on a payslip (and all of them once the cycle is 'Freezed').
CREATE TABLE IF NOT EXISTS paycomponents (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Name VARCHAR(250) NOT NULL UNIQUE,
    Type VARCHAR(20) NOT NULL DEFAULT 'Addition',
    SortOrder INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS paycycles (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Name VARCHAR(250) NOT NULL,
    FromDate DATE NOT NULL,
    ToDate DATE NOT NULL,
    PayDate DATE NOT NULL,
    Status VARCHAR(20) NOT NULL DEFAULT 'Open'
);

CREATE TABLE IF NOT EXISTS salarystructures (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    EmployeeId INT NOT NULL,
    EffectiveDate DATE NOT NULL,
    Remarks VARCHAR(1000) NOT NULL DEFAULT '',
    UNIQUE KEY UK_salarystructures (EmployeeId, EffectiveDate)
);

CREATE TABLE IF NOT EXISTS salarystructurecomponents (
    SalaryStructureId INT NOT NULL,
    PayComponentId INT NOT NULL,
    Value VARCHAR(50) NOT NULL,
    PRIMARY KEY (SalaryStructureId, PayComponentId)
);

CREATE TABLE IF NOT EXISTS payslips (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    PayCycleId INT NOT NULL,
    EmployeeId INT NOT NULL,
    Remarks VARCHAR(1000) NOT NULL DEFAULT '',
    UNIQUE KEY UK_payslips (PayCycleId, EmployeeId)
);

CREATE TABLE IF NOT EXISTS payslipcomponents (
    PayslipId INT NOT NULL,
    PayComponentId INT NOT NULL,
    FinalValue VARCHAR(50) NOT NULL,
    Remarks VARCHAR(1000) NOT NULL DEFAULT '',
    PRIMARY KEY (PayslipId, PayComponentId)
);

-- Device pages: access groups of a device (GroupId 1..99), each with a verification
-- type, whether holidays apply, and up to three of the device's time periods (0 = none).
CREATE TABLE IF NOT EXISTS devicegroups (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    DeviceId INT NOT NULL,
    GroupId INT NOT NULL,
    Name VARCHAR(50) NOT NULL DEFAULT '',
    VerificationCode VARCHAR(10) NOT NULL DEFAULT '0',
    IsHolidayApplicable VARCHAR(1) NOT NULL DEFAULT '0',
    TimePeriod1 INT NOT NULL DEFAULT 0,
    TimePeriod2 INT NOT NULL DEFAULT 0,
    TimePeriod3 INT NOT NULL DEFAULT 0,
    UNIQUE KEY UK_devicegroups (DeviceId, GroupId)
);

-- Utilities: the days of each leave type an employee is allowed per year
-- (Utilities/ImportLeaveLimits.aspx and ExportLeaveLimits.aspx).
CREATE TABLE IF NOT EXISTS employeeleavelimits (
    EmployeeId INT NOT NULL,
    LeaveTypeId INT NOT NULL,
    `Year` INT NOT NULL,
    AllowedLimit DECIMAL(6,1) NOT NULL DEFAULT 0,
    PRIMARY KEY (EmployeeId, LeaveTypeId, `Year`)
);

-- Seed: the licence row holds no valid licence; the licence authority must validate a key first.
INSERT IGNORE INTO mastersettings (Id, ActivationCode, LicenseKey, IsValidLicense, LEmployees, LDevices)
    VALUES (1, UPPER(LEFT(REPLACE(UUID(), '-', ''), 16)), '', 0, 0, 0);

INSERT IGNORE INTO company (CompanyId, CompanyName) VALUES (1, 'My Company');

-- The administrator: login admin, password admin (stored as EncryptPassword.getEncryptedPassword), every permission.
INSERT IGNORE INTO users (UserId, LoginName, Password, RoleName, Permissions, Locations, LocationIds, PasswordExpiryDays, PasswordSetOn)
    VALUES (1, 'admin', '8c6976e5b5410415bde908bd4dee15dfb167a9c873fc4bb8a81f6f2ab448a918', 'Administrator',
    'ViewUsers,AddUsers,EditUsers,DeleteUsers,ViewLocations,AddLocations,EditLocations,DeleteLocations,ViewEmployeesAC,AddEmployeesAC,EditEmployeesAC,DeleteEmployeesAC,EmployeeBiometrics,ViewMembersAC,EditMembersAC,DeleteMembersAC,EmployeeTimePeriods,ViewDevices,AddDevices,EditDevices,DeleteDevices,DeviceEmployees,DeviceVisitors,DeviceGroups,DeviceTimePeriods,DeviceCommands,DeviceLogs,DeviceOPLogs,CompanySettings,ViewEmployeesAT,AddEmployeesAT,EditEmployeesAT,DeleteEmployeesAT,LeaveLimits,EditLeaveLimits,ViewHolidays,AddHolidays,EditHolidays,DeleteHolidays,ViewLeaveTypes,AddLeaveTypes,EditLeaveTypes,DeleteLeaveTypes,ViewShiftTypes,AddShiftTypes,EditShiftTypes,DeleteShiftTypes,ViewShiftSchedule,EditShiftSchedule,PeriodSettings,ViewLeaveRocords,AddLeaveRocords,EditLeaveRocords,DeleteLeaveRocords,ViewOutDutyRocords,AddOutDutyRocords,EditOutDutyRocords,DeleteOutDutyRocords,ViewCompOffRocords,AddCompOffRocords,EditCompOffRocords,DeleteCompOffRocords,ViewAttendanceRegister,EditAttendanceRegister,ViewPayComponents,AddPayComponents,EditPayComponents,DeletePayComponents,ViewSalaryStructures,AddSalaryStructures,EditSalaryStructures,DeleteSalaryStructures,ViewPayCycles,AddPayCycles,EditPayCycles,DeletePayCycles,ViewPayslips,EditPayslips,ExportSalaryStructures,ExportPaySlips,PayslipReport,Reports,VisitorLogs,ViewVisitorCards,AddVisitorCards,EditVisitorCards,DeleteVisitorCards,ViewVisitorDesks,AddVisitorDesks,EditVisitorDesks,DeleteVisitorDesks,ImportEmployees,ExportEmployees,ImportEmployeesA,ExportEmployeesA,ImportEmployeesShiftSchedule,ExportEmployeesShiftSchedule,ImportLeaveLimits,ExportLeaveLimits,ImportDevices,ExportDevices,ExportLogs,ParalellLogsExport,Webhook,FileUpload,DatabaseSettings,APISettings,License',
    '', '', 0, CURDATE());

-- Verification types a device offers; 0 leaves the choice to the device.
INSERT IGNORE INTO verificationtypes (Id, Name) VALUES (-1, 'Group Verification'), (0, 'Any (Device Default)'),
    (1, 'Fingerprint'), (2, 'User ID'), (3, 'Password'), (4, 'Card'), (15, 'Face');
