-- Stands in for the maker's cloud SQL Server database: the tables the program reaches through
-- System.Data.SqlClient (stubs/Program/SqlClient.vb hands its T-SQL to a SQLite file made from
-- this text), with the rows the jobs read: Config, EmailAccounts (the SMTP server on this
-- machine) and Videos. Dates are stored as ISO text; EstimateID is the identity column that
-- SQL Server fills (INTEGER PRIMARY KEY here; positional INSERTs skip it).

-- Estimates shared with a group (zip of the estimate database).
CREATE TABLE iScopeShares (
  GroupName TEXT COLLATE NOCASE,
  EstimateName TEXT COLLATE NOCASE,
  SerialNo INTEGER,
  LastUploadDate DATETIME,
  LastUploadedBy INT,
  LastDownloadDate DATETIME,
  LastDownloadedBy INT,
  DownloadUsers TEXT COLLATE NOCASE,
  ZipFile BLOB
);
-- Members of share groups; Status 0 = invited, 1 = member, NULL = group placeholder.
CREATE TABLE iScopeShareGroups (
  GroupName TEXT COLLATE NOCASE,
  UserID INT,
  ManagedBy INT,
  Status INT
);
-- Registered customers; ID is the customer number.
CREATE TABLE iScopeCustomers (
  ID INTEGER PRIMARY KEY AUTOINCREMENT,
  FirstName TEXT COLLATE NOCASE,
  LastName TEXT COLLATE NOCASE,
  CompanyName TEXT COLLATE NOCASE
);
-- Published estimates (ID = estimate serial number).
CREATE TABLE iScopePublished (
  ID INTEGER,
  PublishDate DATETIME,
  ExpiryDate DATETIME,
  Password TEXT,
  PDFFile BLOB,
  Imagesfile BLOB
);
-- Cloud backups of the main database (zip).
CREATE TABLE iScopeBackups (
  UserID INT,
  BackupTime DATETIME,
  ZipFile BLOB
);
-- Mail account the program sends through when the user picks the service's account.
CREATE TABLE EmailAccounts (
  Product TEXT COLLATE NOCASE,
  SMTPHost TEXT,
  SMTPPort INT,
  RequireSSL BIT DEFAULT 0,
  SMTPUser TEXT,
  SMTPPassword TEXT
);
CREATE TABLE Config (
  SMSAddress TEXT,
  SupportEmail TEXT,
  PaypalAnnual TEXT,
  PaypalQuarterly TEXT,
  PaypalMonthly TEXT,
  PaypalDiscounted TEXT
);
-- Instructional videos; the FTP folder holds "<ID> - <Title>.mp4".
CREATE TABLE Videos (
  ID INT,
  Title TEXT COLLATE NOCASE,
  OnlineLink TEXT
);
-- Shared price statistics.
CREATE TABLE Shared_Estimates (
  EstimateID INTEGER PRIMARY KEY AUTOINCREMENT,
  OwnerID INT,
  LossCity TEXT COLLATE NOCASE,
  LossState TEXT COLLATE NOCASE,
  LossZIP TEXT COLLATE NOCASE,
  ProjectName TEXT COLLATE NOCASE,
  StreetAddress TEXT COLLATE NOCASE
);
CREATE TABLE Shared_Tasks (
  EstimateID INT,
  ProjectName TEXT COLLATE NOCASE,
  Building TEXT COLLATE NOCASE,
  RoomName TEXT COLLATE NOCASE,
  TaskID INT,
  Section TEXT COLLATE NOCASE,
  Code TEXT COLLATE NOCASE,
  Process TEXT COLLATE NOCASE,
  Definition TEXT COLLATE NOCASE,
  Quantifier TEXT COLLATE NOCASE,
  Qty REAL,
  Measure TEXT COLLATE NOCASE,
  MaterialCostPer REAL,
  LaborCostPer REAL,
  UserMaterialCostPer REAL,
  UserLaborCostPer REAL,
  DepPercentage INT,
  ApplyTax INT,
  ApplyOP INT
);
CREATE TABLE Shared_With (
  OwnerID INT,
  UserID INT,
  InviteStatus INT
);

INSERT INTO Config (SMSAddress, SupportEmail, PaypalAnnual, PaypalQuarterly, PaypalMonthly, PaypalDiscounted) VALUES
  ('sms@localhost', 'support@localhost', 'http://127.0.0.1/pay/annual', 'http://127.0.0.1/pay/quarterly', 'http://127.0.0.1/pay/monthly', 'http://127.0.0.1/pay/discounted');
INSERT INTO EmailAccounts (Product, SMTPHost, SMTPPort, RequireSSL, SMTPUser, SMTPPassword) VALUES
  ('iScope', '127.0.0.1', 587, 0, 'estimates@localhost', '');
INSERT INTO Videos (ID, Title, OnlineLink) VALUES
  (1, 'Getting Started', 'http://127.0.0.1/videos/1'),
  (2, 'Adding Rooms', 'http://127.0.0.1/videos/2'),
  (3, 'Using the Price List', 'http://127.0.0.1/videos/3');
