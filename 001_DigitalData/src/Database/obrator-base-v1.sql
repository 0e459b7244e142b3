-- Base schema of the Obrator database, version 1 (MariaDB / MySQL).
-- Load it into an empty database; the program's Migration (001 Migration.vb) then brings it
-- from version 1 to the current version (DTORG.DatabaseVersion). Columns that Migration adds
-- in later versions are not here. Yes/no columns (..YN) are plain tinyint holding 0 or 1.
-- The server must run with lower_case_table_names=1 (the code writes DTXOF and dtxof alike).

CREATE TABLE DTORG (
  Id int NOT NULL PRIMARY KEY,
  Name nvarchar(50),
  DatabaseVersion int
);

CREATE TABLE DTUSU (
  Id int NOT NULL PRIMARY KEY,
  LoginName nvarchar(30),
  Name nvarchar(50),
  Type tinyint unsigned,
  CountryCode tinyint unsigned,
  IdORG int,
  ActiveYN tinyint,
  CreateDriverAutomaticYN tinyint,
  EquipmentType tinyint unsigned,
  CardNumber14 nvarchar(14)
);

CREATE TABLE DTFLOTA (
  Id int NOT NULL PRIMARY KEY,
  IdORG int,
  Code nvarchar(15),
  Name nvarchar(50)
);

CREATE TABLE DTXOF (
  Id int NOT NULL PRIMARY KEY,
  IdORG int,
  IdFlota int,
  CountryCode tinyint unsigned,
  EquipmentType tinyint unsigned,
  CardNumber14 nvarchar(14),
  Surname nvarchar(36),
  FirstNames nvarchar(36),
  BirthDate datetime,
  ExpireDate datetime,
  ExternalCode nvarchar(10),
  CompanyInDate datetime,
  CompanyOutDate datetime,
  CreateByCompanyYN tinyint,
  CreateDate datetime,
  CreateIdUSU int,
  LastTransferDate datetime
);

CREATE TABLE DTVEH (
  Id int NOT NULL PRIMARY KEY,
  IdORG int,
  IdFlota int,
  CountryCode tinyint unsigned,
  Matricula nvarchar(14),
  Bastidor nvarchar(17),
  ExternalCode nvarchar(10),
  CompanyInDate datetime,
  CompanyOutDate datetime,
  CreateByCompanyYN tinyint,
  CreateDate datetime,
  CreateIdUSU int,
  LastTransferDate datetime,
  ManufacturerName nvarchar(36),
  ManufacturingDate datetime,
  PartNumber nvarchar(16),
  SoftwareVersion nvarchar(16)
);

CREATE TABLE DTFILE (
  Id int NOT NULL PRIMARY KEY,
  IdORG int,
  TypeDV tinyint unsigned,
  IdXofVeh int,
  FileName nvarchar(255),
  TransferFileDate datetime,
  UploadDate datetime,
  UpLoadUserId int,
  InfoFromDate datetime,
  InfoToDate datetime
);

CREATE TABLE DTDSK (
  Id int NOT NULL PRIMARY KEY,
  IdORG int,
  IdXOF int,
  IdVEH int,
  IdFileC int,
  IdFileV int,
  DateDisk datetime,
  CardSlotNumber tinyint unsigned,
  BeginSeconds int,
  EndSeconds int,
  BeginKms int,
  EndKms int,
  BeginNation tinyint unsigned,
  BeginRegion tinyint unsigned,
  EndNation tinyint unsigned,
  EndRegion tinyint unsigned,
  TotalMinutesPause int,
  TotalMinutesAvailable int,
  TotalMinutesDrive int,
  TotalMinutesWork int
);

CREATE TABLE DTACT (
  IdDSK int NOT NULL,
  BeginSeconds int,
  Activity tinyint unsigned
);

CREATE TABLE DTFAULT (
  Id int NOT NULL PRIMARY KEY,
  IdORG int,
  IdXOF int,
  IdVEH int,
  Category tinyint unsigned,
  Type tinyint unsigned,
  BeginDate datetime,
  EndDate datetime,
  AverageSpeed int,
  MaxSpeed int,
  CardSlotNumber tinyint unsigned,
  IdFileC int,
  IdFileV int
);

INSERT INTO DTORG (Id, Name, DatabaseVersion) VALUES (1, 'Obrator', 1);

INSERT INTO DTUSU (Id, LoginName, Name, Type, CountryCode, IdORG, ActiveYN, CreateDriverAutomaticYN, EquipmentType, CardNumber14)
  VALUES (1, 'obrator', 'Obrator', 3, 0, 1, 1, 1, 255, '');
