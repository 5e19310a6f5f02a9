-- TorsaNo database: the tables that the program reads and writes, and the rows that it needs to
-- start (transaction, absent and company types, days, configuration keys, the main menu, one
-- privilege with its menu links, one user to log on with, and one employer with one contact who
-- can clock in at the kiosk).
--
-- The text runs on SQL Server and on SQLite. On this machine the database is a SQLite file that
-- the SQL Server stand-in (stubs/SqlServer) opens: the connection string
-- "Data Source=<folder>;Initial Catalog=TorsaNo" opens <folder>/TorsaNo.db, made with
--     sqlite3 <folder>/TorsaNo.db < src/Database/TorsaNo.sql
-- Guids are written in lower case, as the stand-in stores them; bits are 0 and 1.

CREATE TABLE [appMainMenu] (
    [MainMenuID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [MainMenuKey] NVARCHAR(50) NULL,
    [MainMenuDescription] NVARCHAR(100) NULL,
    [MainMenuGroup] INT NULL,
    [MainMenuLevel] INT NULL,
    [MainMenuOrder] INT NULL,
    [MainMenuPicture] IMAGE NULL,
    [MainMenuIsActive] BIT NULL,
    [MainMenuIsAssetInventory] BIT NULL,
    [MainMenuIsTime] BIT NULL,
    [MainMenuIsPOS] BIT NULL
);

CREATE TABLE [lnkPrivilegeMenu] (
    [lnkPrivilegeMenu] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [PrivilegeID] UNIQUEIDENTIFIER NULL,
    [MainMenuID] UNIQUEIDENTIFIER NULL,
    [lnkPrivilegeMenuIsActive] BIT NULL,
    [lnkPrivilegeMenuCreateDate] DATETIME NULL,
    [lnkPrivilegeMenuModifiedDate] DATETIME NULL
);

CREATE TABLE [tAbsentType] (
    [AbsentTypeID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [AbsentTypeDescription] NVARCHAR(50) NULL
);

CREATE TABLE [tConfiguration] (
    [ConfigurationID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [ConfigurationKey] NVARCHAR(50) NULL,
    [ConfigurationValue] NVARCHAR(255) NULL,
    [ConfigurationDescription] NVARCHAR(255) NULL
);

CREATE TABLE [tContactAddon] (
    [ContactAddonID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [ContactID] UNIQUEIDENTIFIER NULL,
    [PaymentTypeID] UNIQUEIDENTIFIER NULL,
    [ContactAddonEmployeeNumber] NVARCHAR(50) NULL,
    [ContactAddonEmployeeCode] NVARCHAR(50) NULL,
    [ContactAddonIsActive] BIT NULL
);

CREATE TABLE [tDay] (
    [DayID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [DayDescription] NVARCHAR(20) NULL,
    [DayIsActive] BIT NULL
);

CREATE TABLE [tErrorLog] (
    [ErrorLogID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [ErrorLogDateTime] DATETIME NULL,
    [TransactionID] UNIQUEIDENTIFIER NULL,
    [ErrorLogDescription] NVARCHAR(255) NULL,
    [ErrorLogIsActive] BIT NULL
);

CREATE TABLE [tMessage] (
    [MessageID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [MessageDescription] NVARCHAR(255) NULL,
    [ContactID] UNIQUEIDENTIFIER NULL,
    [MessageDateStart] DATETIME NULL,
    [MessageDateEnd] DATETIME NULL,
    [MessageIsActive] BIT NULL
);

CREATE TABLE [tPaymentType] (
    [PaymentTypeID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [PaymentTypeDescription] NVARCHAR(50) NULL,
    [PaymentTypeRDOIsActive] BIT NULL,
    [PaymentTypeSatExceptionIsActive] BIT NULL
);

CREATE TABLE [tPublicHoliday] (
    [PublicHolidayID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [PublicHolidayDate] DATETIME NULL,
    [PublicHolidayDescription] NVARCHAR(100) NULL,
    [PublicHolidayIsActive] BIT NULL
);

CREATE TABLE [tTimeSheet] (
    [TimeSheetID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [ContactID] UNIQUEIDENTIFIER NULL,
    [TimeSheetStartTime] DATETIME NULL,
    [TimeSheetEndTime] DATETIME NULL,
    [TimeSheetShiftTotal] NVARCHAR(20) NULL,
    [TimeSheetBreakTotal] NVARCHAR(20) NULL,
    [TimeSheetNormalTime] NVARCHAR(20) NULL,
    [TimeSheetOneHalfTimes] NVARCHAR(20) NULL,
    [TimeSheetTwoTimes] NVARCHAR(20) NULL,
    [TimeSheetTwoHalfTimes] NVARCHAR(20) NULL,
    [TimeSheetSickTime] NVARCHAR(20) NULL,
    [TimeSheetAnnualTime] NVARCHAR(20) NULL,
    [TimeSheetOtherTime] NVARCHAR(20) NULL,
    [TimeSheetRDO] NVARCHAR(20) NULL,
    [TimeSheetIsSentToMYOB] BIT NULL,
    [TimeSheetSentToMYOBDate] DATETIME NULL,
    [TimeSheetComment] NVARCHAR(255) NULL
);

CREATE TABLE [tTransactionType] (
    [TransactionTypeID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [TransactionTypeDescription] NVARCHAR(50) NULL,
    [TransactionTypeIsActive] BIT NULL,
    [TransactionTypeOrder] INT NULL
);

CREATE TABLE [tTransactions] (
    [TransactionID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [TransactionDateTime] DATETIME NULL,
    [TransactionTypeID] UNIQUEIDENTIFIER NULL,
    [TransactionIsActive] BIT NULL,
    [TransactionCreatedDate] DATETIME NULL,
    [TransactionComment] NVARCHAR(255) NULL,
    [TransactionIsImported] BIT NULL,
    [ContactID] UNIQUEIDENTIFIER NULL,
    [AbsentTypeID] UNIQUEIDENTIFIER NULL,
    [TransactionsIsSent] BIT NULL
);

CREATE TABLE [tlnkPaymentDay] (
    [lnkPaymentDayID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [PaymentTypeID] UNIQUEIDENTIFIER NULL,
    [DayID] UNIQUEIDENTIFIER NULL,
    [lnkPaymentDayMYOB] NVARCHAR(50) NULL,
    [lnkPaymentDayOthers] DECIMAL(18, 2) NULL,
    [lnkPaymentDayNormal] DECIMAL(18, 2) NULL,
    [lnkPaymentDayOneHalf] DECIMAL(18, 2) NULL,
    [lnkPaymentDayTwo] DECIMAL(18, 2) NULL,
    [lnkPaymentDayTwoHalf] DECIMAL(18, 2) NULL,
    [lnkPaymentDayBreakDefault] DECIMAL(18, 2) NULL,
    [lnkPaymentDayIsActive] BIT NULL,
    [lnkPaymentDayCreateDate] DATETIME NULL,
    [lnkPaymentDayModifiedDate] DATETIME NULL
);

CREATE TABLE [xAddress] (
    [AddressID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [CompanyID] UNIQUEIDENTIFIER NULL,
    [AddressTypeID] UNIQUEIDENTIFIER NULL,
    [AddressLine1] NVARCHAR(100) NULL,
    [AddressLine2] NVARCHAR(100) NULL,
    [SuburbID] UNIQUEIDENTIFIER NULL,
    [StateID] UNIQUEIDENTIFIER NULL,
    [PostcodeID] UNIQUEIDENTIFIER NULL,
    [CountryID] UNIQUEIDENTIFIER NULL,
    [AddressCreatedDate] DATETIME NULL,
    [AddressModifiedDatetime] DATETIME NULL
);

CREATE TABLE [xAddressType] (
    [AddressTypeID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [AddressTypeName] NVARCHAR(50) NULL,
    [AddressTypeIsActive] BIT NULL
);

CREATE TABLE [xCompany] (
    [CompanyID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [CompanyTypeID] UNIQUEIDENTIFIER NULL,
    [CompanyCode] NVARCHAR(20) NULL,
    [CompanyName] NVARCHAR(100) NULL,
    [CompanyABN] NVARCHAR(20) NULL,
    [CompanyPhone] NVARCHAR(30) NULL,
    [CompanyFax] NVARCHAR(30) NULL,
    [CompanyEmail] NVARCHAR(100) NULL,
    [CompanyWebsite] NVARCHAR(100) NULL,
    [CompanyNote] NVARCHAR(1000) NULL,
    [CompanyIsActive] BIT NULL,
    [CompanyCreatedDate] DATETIME NULL,
    [CompanyModifiedDate] DATETIME NULL
);

CREATE TABLE [xCompanyType] (
    [CompanyTypeID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [CompanyTypeName] NVARCHAR(50) NULL
);

CREATE TABLE [xContact] (
    [ContactID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [CompanyID] UNIQUEIDENTIFIER NULL,
    [DepartmentID] UNIQUEIDENTIFIER NULL,
    [PositionID] UNIQUEIDENTIFIER NULL,
    [ContactCode] NVARCHAR(20) NULL,
    [SalutationID] UNIQUEIDENTIFIER NULL,
    [ContactFirstName] NVARCHAR(50) NULL,
    [ContactInitials] NVARCHAR(10) NULL,
    [ContactLastName] NVARCHAR(50) NULL,
    [ContactPhone] NVARCHAR(30) NULL,
    [ContactMobile] NVARCHAR(30) NULL,
    [ContactFax] NVARCHAR(30) NULL,
    [ContactEmail] NVARCHAR(100) NULL,
    [ContactNote] NVARCHAR(1000) NULL,
    [ContactPicture] IMAGE NULL,
    [AddressID] UNIQUEIDENTIFIER NULL,
    [ContactIsActive] BIT NULL
);

CREATE TABLE [xCountry] (
    [CountryID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [CountryName] NVARCHAR(50) NULL
);

CREATE TABLE [xDepartment] (
    [DepartmentID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [DepartmentName] NVARCHAR(50) NULL
);

CREATE TABLE [xPosition] (
    [PositionID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [PositionDescription] NVARCHAR(50) NULL
);

CREATE TABLE [xPostcode] (
    [PostcodeID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [PostcodeNumber] NVARCHAR(10) NULL
);

CREATE TABLE [xPrivilege] (
    [PrivilegeID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [PrivilegeLevel] INT NULL,
    [PrivilegeDescription] NVARCHAR(50) NULL
);

CREATE TABLE [xSalutation] (
    [SalutationID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [SalutationName] NVARCHAR(20) NULL
);

CREATE TABLE [xState] (
    [StateID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [StateName] NVARCHAR(50) NULL
);

CREATE TABLE [xSuburb] (
    [SuburbID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [SuburbName] NVARCHAR(50) NULL
);

CREATE TABLE [xUsers] (
    [UserID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [UserName] NVARCHAR(50) NULL,
    [UserPassword] NVARCHAR(50) NULL,
    [PrivilegeID] UNIQUEIDENTIFIER NULL,
    [UserIsActive] BIT NULL
);

-- Clock transaction types, in the order the kiosk offers them.
INSERT INTO [tTransactionType] ([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) VALUES ('10000000-0000-0000-0000-000000000001', 'Start Shift', 1, 1);
INSERT INTO [tTransactionType] ([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) VALUES ('10000000-0000-0000-0000-000000000002', 'End Shift', 1, 2);
INSERT INTO [tTransactionType] ([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) VALUES ('10000000-0000-0000-0000-000000000003', 'Start Break', 1, 3);
INSERT INTO [tTransactionType] ([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) VALUES ('10000000-0000-0000-0000-000000000004', 'End Break', 1, 4);
INSERT INTO [tTransactionType] ([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) VALUES ('10000000-0000-0000-0000-000000000005', 'Start Job', 1, 5);
INSERT INTO [tTransactionType] ([TransactionTypeID], [TransactionTypeDescription], [TransactionTypeIsActive], [TransactionTypeOrder]) VALUES ('10000000-0000-0000-0000-000000000006', 'End Job', 1, 6);

-- Reasons for a short day.
INSERT INTO [tAbsentType] ([AbsentTypeID], [AbsentTypeDescription]) VALUES ('20000000-0000-0000-0000-000000000001', 'Sick Leave');
INSERT INTO [tAbsentType] ([AbsentTypeID], [AbsentTypeDescription]) VALUES ('20000000-0000-0000-0000-000000000002', 'Annual Leave');
INSERT INTO [tAbsentType] ([AbsentTypeID], [AbsentTypeDescription]) VALUES ('20000000-0000-0000-0000-000000000003', 'Others');

INSERT INTO [xCompanyType] ([CompanyTypeID], [CompanyTypeName]) VALUES ('30000000-0000-0000-0000-000000000001', 'Employer');
INSERT INTO [xCompanyType] ([CompanyTypeID], [CompanyTypeName]) VALUES ('30000000-0000-0000-0000-000000000002', 'Customer');
INSERT INTO [xCompanyType] ([CompanyTypeID], [CompanyTypeName]) VALUES ('30000000-0000-0000-0000-000000000003', 'Manufacturer');

INSERT INTO [tDay] ([DayID], [DayDescription], [DayIsActive]) VALUES ('40000000-0000-0000-0000-000000000001', 'Monday', 1);
INSERT INTO [tDay] ([DayID], [DayDescription], [DayIsActive]) VALUES ('40000000-0000-0000-0000-000000000002', 'Tuesday', 1);
INSERT INTO [tDay] ([DayID], [DayDescription], [DayIsActive]) VALUES ('40000000-0000-0000-0000-000000000003', 'Wednesday', 1);
INSERT INTO [tDay] ([DayID], [DayDescription], [DayIsActive]) VALUES ('40000000-0000-0000-0000-000000000004', 'Thursday', 1);
INSERT INTO [tDay] ([DayID], [DayDescription], [DayIsActive]) VALUES ('40000000-0000-0000-0000-000000000005', 'Friday', 1);
INSERT INTO [tDay] ([DayID], [DayDescription], [DayIsActive]) VALUES ('40000000-0000-0000-0000-000000000006', 'Saturday', 1);
INSERT INTO [tDay] ([DayID], [DayDescription], [DayIsActive]) VALUES ('40000000-0000-0000-0000-000000000007', 'Sunday', 1);

-- Settings read by key. Exit Application and Change Mode are codes typed on the kiosk keypad; the
-- rounding values are minutes.
INSERT INTO [tConfiguration] ([ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription]) VALUES ('50000000-0000-0000-0000-000000000001', 'Start Of Week Day', 'Monday', 'First day of the week in the weekly view');
INSERT INTO [tConfiguration] ([ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription]) VALUES ('50000000-0000-0000-0000-000000000002', 'Exit Application', '9999', 'Code typed at the kiosk to close the program');
INSERT INTO [tConfiguration] ([ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription]) VALUES ('50000000-0000-0000-0000-000000000003', 'Change Mode', '8888', 'Code typed at the kiosk to restart in admin mode');
INSERT INTO [tConfiguration] ([ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription]) VALUES ('50000000-0000-0000-0000-000000000004', 'Rounding Shift', '15', 'Minutes to which shift times are rounded');
INSERT INTO [tConfiguration] ([ConfigurationID], [ConfigurationKey], [ConfigurationValue], [ConfigurationDescription]) VALUES ('50000000-0000-0000-0000-000000000005', 'Rounding Break', '5', 'Minutes to which break times are rounded');

-- Main menu of the time module: level 1 rows are the groups, level 2 rows are the items of the
-- group with the same MainMenuGroup; an item's MainMenuKey names the screen it opens.
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000001', 'TimeAndAttendance', 'Time and Attendance', 1, 1, 1, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000002', 'Companies', 'Companies', 2, 1, 2, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000003', 'Setup', 'Setup', 3, 1, 3, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000011', 'Summary', 'Summary', 1, 2, 1, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000012', 'Daily', 'Daily Time Sheet', 1, 2, 2, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000013', 'Weekly', 'Weekly Time Sheet', 1, 2, 3, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000021', 'Company', 'Companies', 2, 2, 1, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000031', 'Payment', 'Payment Types', 3, 2, 1, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000032', 'Users', 'Users', 3, 2, 2, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000033', 'Holiday', 'Public Holidays', 3, 2, 3, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000034', 'Message', 'Messages', 3, 2, 4, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000035', 'MainMenuSetup', 'Main Menu Setup', 3, 2, 5, NULL, 1, 0, 1, 0);
INSERT INTO [appMainMenu] ([MainMenuID], [MainMenuKey], [MainMenuDescription], [MainMenuGroup], [MainMenuLevel], [MainMenuOrder], [MainMenuPicture], [MainMenuIsActive], [MainMenuIsAssetInventory], [MainMenuIsTime], [MainMenuIsPOS]) VALUES ('60000000-0000-0000-0000-000000000036', 'PermissionSetup', 'Permission Setup', 3, 2, 6, NULL, 1, 0, 1, 0);

-- One privilege that may use every menu row, and one user with it (log on as admin / admin).
INSERT INTO [xPrivilege] ([PrivilegeID], [PrivilegeLevel], [PrivilegeDescription]) VALUES ('70000000-0000-0000-0000-000000000001', 1, 'Administrator');

INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000001', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000001', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000002', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000002', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000003', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000003', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000011', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000011', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000012', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000012', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000013', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000013', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000021', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000021', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000031', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000031', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000032', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000032', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000033', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000033', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000034', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000034', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000035', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000035', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');
INSERT INTO [lnkPrivilegeMenu] ([lnkPrivilegeMenu], [PrivilegeID], [MainMenuID], [lnkPrivilegeMenuIsActive], [lnkPrivilegeMenuCreateDate], [lnkPrivilegeMenuModifiedDate]) VALUES ('71000000-0000-0000-0000-000000000036', '70000000-0000-0000-0000-000000000001', '60000000-0000-0000-0000-000000000036', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');

INSERT INTO [xUsers] ([UserID], [UserName], [UserPassword], [PrivilegeID], [UserIsActive]) VALUES ('80000000-0000-0000-0000-000000000001', 'admin', 'admin', '70000000-0000-0000-0000-000000000001', 1);

-- Address types for the company addresses.
INSERT INTO [xAddressType] ([AddressTypeID], [AddressTypeName], [AddressTypeIsActive]) VALUES ('a0000000-0000-0000-0000-000000000001', 'Street', 1);
INSERT INTO [xAddressType] ([AddressTypeID], [AddressTypeName], [AddressTypeIsActive]) VALUES ('a0000000-0000-0000-0000-000000000002', 'Postal', 1);

-- One employer with one contact, who clocks in at the kiosk with the code 1234.
INSERT INTO [xCompany] ([CompanyID], [CompanyTypeID], [CompanyCode], [CompanyName], [CompanyABN], [CompanyPhone], [CompanyFax], [CompanyEmail], [CompanyWebsite], [CompanyNote], [CompanyIsActive], [CompanyCreatedDate], [CompanyModifiedDate]) VALUES ('90000000-0000-0000-0000-000000000001', '30000000-0000-0000-0000-000000000001', 'EMP', 'Example Employer', '', '', '', '', '', '', 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00');

INSERT INTO [xContact] ([ContactID], [CompanyID], [DepartmentID], [PositionID], [ContactCode], [SalutationID], [ContactFirstName], [ContactInitials], [ContactLastName], [ContactPhone], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactPicture], [AddressID], [ContactIsActive]) VALUES ('91000000-0000-0000-0000-000000000001', '90000000-0000-0000-0000-000000000001', NULL, NULL, '1234', NULL, 'Jane', 'J', 'Citizen', '', '', '', '', '', NULL, NULL, 1);
