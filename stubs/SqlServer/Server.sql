-- The central database of the SQL Server stand-in (SQLite). LastEditDate and CreationDate default to
-- the current UTC time; an update stamps LastEditDate and a delete writes a tombstone.
CREATE TABLE Employee (EmployeeID INTEGER PRIMARY KEY AUTOINCREMENT, NationalIDNumber NVARCHAR(15) NOT NULL, ContactID INT NOT NULL,
    LoginID NVARCHAR(256) NOT NULL, ManagerID INT, Title NVARCHAR(50) NOT NULL, BirthDate DATETIME NOT NULL,
    MaritalStatus NCHAR(1) NOT NULL, Gender NCHAR(1) NOT NULL, HireDate DATETIME NOT NULL, SalariedFlag BIT NOT NULL,
    VacationHours SMALLINT NOT NULL, SickLeaveHours SMALLINT NOT NULL, CurrentFlag BIT NOT NULL,
    rowguid UNIQUEIDENTIFIER NOT NULL DEFAULT (randomblob(16)),
    ModifiedDate DATETIME NOT NULL DEFAULT (strftime('%Y-%m-%d %H:%M:%f','now')),
    LastEditDate DATETIME DEFAULT (strftime('%Y-%m-%d %H:%M:%f','now')),
    CreationDate DATETIME DEFAULT (strftime('%Y-%m-%d %H:%M:%f','now')));
CREATE TABLE Employee_Tombstone (EmployeeID INT NOT NULL, DeletionDate DATETIME);
CREATE TRIGGER Employee_Update AFTER UPDATE ON Employee BEGIN
    UPDATE Employee SET LastEditDate = strftime('%Y-%m-%d %H:%M:%f','now') WHERE EmployeeID = NEW.EmployeeID; END;
CREATE TRIGGER Employee_Delete AFTER DELETE ON Employee BEGIN
    INSERT INTO Employee_Tombstone (EmployeeID, DeletionDate) VALUES (OLD.EmployeeID, strftime('%Y-%m-%d %H:%M:%f','now')); END;

CREATE TABLE EmployeeAddress (EmployeeID INT NOT NULL, AddressID INT NOT NULL,
    rowguid UNIQUEIDENTIFIER NOT NULL DEFAULT (randomblob(16)),
    ModifiedDate DATETIME NOT NULL DEFAULT (strftime('%Y-%m-%d %H:%M:%f','now')),
    LastEditDate DATETIME DEFAULT (strftime('%Y-%m-%d %H:%M:%f','now')),
    CreationDate DATETIME DEFAULT (strftime('%Y-%m-%d %H:%M:%f','now')), PRIMARY KEY (EmployeeID, AddressID));
CREATE TABLE EmployeeAddress_Tombstone (EmployeeID INT NOT NULL, AddressID INT NOT NULL, DeletionDate DATETIME);
CREATE TRIGGER EmployeeAddress_Update AFTER UPDATE ON EmployeeAddress BEGIN
    UPDATE EmployeeAddress SET LastEditDate = strftime('%Y-%m-%d %H:%M:%f','now')
    WHERE EmployeeID = NEW.EmployeeID AND AddressID = NEW.AddressID; END;
CREATE TRIGGER EmployeeAddress_Delete AFTER DELETE ON EmployeeAddress BEGIN
    INSERT INTO EmployeeAddress_Tombstone (EmployeeID, AddressID, DeletionDate)
    VALUES (OLD.EmployeeID, OLD.AddressID, strftime('%Y-%m-%d %H:%M:%f','now')); END;

CREATE TABLE EmployeePayHistory (EmployeeID INT NOT NULL, RateChangeDate DATETIME NOT NULL, Rate MONEY NOT NULL,
    PayFrequency TINYINT NOT NULL, ModifiedDate DATETIME NOT NULL DEFAULT (strftime('%Y-%m-%d %H:%M:%f','now')),
    LastEditDate DATETIME DEFAULT (strftime('%Y-%m-%d %H:%M:%f','now')),
    CreationDate DATETIME DEFAULT (strftime('%Y-%m-%d %H:%M:%f','now')), PRIMARY KEY (EmployeeID, RateChangeDate));
CREATE TABLE EmployeePayHistory_Tombstone (EmployeeID INT NOT NULL, RateChangeDate DATETIME NOT NULL, DeletionDate DATETIME);
CREATE TRIGGER EmployeePayHistory_Update AFTER UPDATE ON EmployeePayHistory BEGIN
    UPDATE EmployeePayHistory SET LastEditDate = strftime('%Y-%m-%d %H:%M:%f','now')
    WHERE EmployeeID = NEW.EmployeeID AND RateChangeDate = NEW.RateChangeDate; END;
CREATE TRIGGER EmployeePayHistory_Delete AFTER DELETE ON EmployeePayHistory BEGIN
    INSERT INTO EmployeePayHistory_Tombstone (EmployeeID, RateChangeDate, DeletionDate)
    VALUES (OLD.EmployeeID, OLD.RateChangeDate, strftime('%Y-%m-%d %H:%M:%f','now')); END;

INSERT INTO Employee (EmployeeID, NationalIDNumber, ContactID, LoginID, ManagerID, Title, BirthDate, MaritalStatus, Gender,
    HireDate, SalariedFlag, VacationHours, SickLeaveHours, CurrentFlag) VALUES
    (1, '14417807', 1209, 'adventure-works\guy1', 16, 'Production Technician - WC60', '1972-05-15 00:00:00.000', 'M', 'M', '1996-07-31 00:00:00.000', 0, 21, 30, 1),
    (2, '253022876', 1030, 'adventure-works\kevin0', 6, 'Marketing Assistant', '1977-06-03 00:00:00.000', 'S', 'M', '1997-02-26 00:00:00.000', 0, 42, 41, 1),
    (3, '509647174', 1002, 'adventure-works\roberto0', NULL, 'Engineering Manager', '1964-12-13 00:00:00.000', 'M', 'M', '1997-12-12 00:00:00.000', 1, 2, 21, 1);
INSERT INTO EmployeeAddress (EmployeeID, AddressID) VALUES (1, 61), (2, 110), (3, 144);
INSERT INTO EmployeePayHistory (EmployeeID, RateChangeDate, Rate, PayFrequency) VALUES
    (1, '1996-07-31 00:00:00.000', 12.45, 1), (2, '1997-02-26 00:00:00.000', 13.46, 2), (3, '1997-12-12 00:00:00.000', 43.27, 2);
