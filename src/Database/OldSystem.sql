-- The old system's contacts, which frmImportFromOldSystem copies (the active ones) to the
-- employer of the TorsaNo database. The import reads them through the "ConnectionStringOld"
-- setting: "Data Source=<folder>;Initial Catalog=OldSystem" opens <folder>/OldSystem.db, made with
--     sqlite3 <folder>/OldSystem.db < src/Database/OldSystem.sql
-- The text runs on SQL Server and on SQLite.

CREATE TABLE [xContacts] (
    [ContactID] UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    [ContactCode] NVARCHAR(20) NULL,
    [ContactPosition] NVARCHAR(50) NULL,
    [ContactFirstName] NVARCHAR(50) NULL,
    [ContactLastName] NVARCHAR(50) NULL,
    [ContactInitials] NVARCHAR(10) NULL,
    [ContactPhone1] NVARCHAR(30) NULL,
    [ContactPhone2] NVARCHAR(30) NULL,
    [ContactMobile] NVARCHAR(30) NULL,
    [ContactFax] NVARCHAR(30) NULL,
    [ContactEmail] NVARCHAR(100) NULL,
    [ContactNote] NVARCHAR(1000) NULL,
    [ContactIsActive] BIT NULL,
    [SalutationID] UNIQUEIDENTIFIER NULL,
    [CompanyID] UNIQUEIDENTIFIER NULL,
    [DepartmentID] UNIQUEIDENTIFIER NULL,
    [ContactPicture] IMAGE NULL,
    [PaymentTypeID] UNIQUEIDENTIFIER NULL,
    [ContactEmployeeNumber] NVARCHAR(50) NULL,
    [ContactEmployeeCode] NVARCHAR(50) NULL
);

INSERT INTO [xContacts] ([ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [PaymentTypeID], [ContactEmployeeNumber], [ContactEmployeeCode]) VALUES ('c0000000-0000-0000-0000-000000000001', '2001', 'Storeman', 'Peter', 'Brown', 'P', '', '', '', '', '', '', 1, NULL, NULL, NULL, NULL, NULL, '101', 'PB');
INSERT INTO [xContacts] ([ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [PaymentTypeID], [ContactEmployeeNumber], [ContactEmployeeCode]) VALUES ('c0000000-0000-0000-0000-000000000002', '2002', 'Driver', 'Mary', 'Smith', 'M', '', '', '', '', '', '', 1, NULL, NULL, NULL, NULL, NULL, '102', 'MS');
INSERT INTO [xContacts] ([ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [PaymentTypeID], [ContactEmployeeNumber], [ContactEmployeeCode]) VALUES ('c0000000-0000-0000-0000-000000000003', '2003', 'Clerk', 'Tom', 'Green', 'T', '', '', '', '', '', 'Left the company', 0, NULL, NULL, NULL, NULL, NULL, '103', 'TG');
