-- Schema of StudyBuddyUser.mdb, the user file; its tables start empty (the setup wizard makes
-- the first teacher, Id 1). The data access stand-in (stubs/OleDb) makes the file from this
-- script when it is missing.

CREATE TABLE tblExamModule (
  TestId GUID NOT NULL,
  TestVer INT NOT NULL,
  StudentId INT NOT NULL,
  ModuleId GUID NOT NULL,
  ModuleVer INT NOT NULL,
  IsQuestionsRotate YESNO,
  PRIMARY KEY (TestId, TestVer, StudentId, ModuleId, ModuleVer)
);

CREATE TABLE tblExamQuestion (
  TestId GUID NOT NULL,
  TestVer INT NOT NULL,
  StudentId INT NOT NULL,
  ModuleId GUID NOT NULL,
  ModuleVer INT NOT NULL,
  QuestionNum INT NOT NULL,
  QuestionPos SMALLINT,
  IsAnswered YESNO,
  IsCorrectAnswer YESNO,
  Points CURRENCY,
  PRIMARY KEY (TestId, TestVer, StudentId, ModuleId, ModuleVer, QuestionNum)
);

CREATE TABLE tblExamTest (
  TestId GUID NOT NULL,
  TestVer INT NOT NULL,
  StudentId INT NOT NULL,
  TeacherId INT,
  TestLevel SMALLINT,
  IsModulesCombined YESNO,
  PRIMARY KEY (TestId, TestVer, StudentId)
);

CREATE TABLE tblModule (
  ModuleId GUID NOT NULL,
  CurrentModuleVer INT,
  PRIMARY KEY (ModuleId)
);

CREATE TABLE tblModuleVer (
  ModuleId GUID NOT NULL,
  ModuleVer INT NOT NULL,
  ModuleName TEXT,
  ModuleDesc TEXT,
  Creator TEXT,
  CreationDate DATETIME,
  Email TEXT,
  IsDownload YESNO,
  IsAllowRandom YESNO,
  DefaultPicture TEXT,
  OrganizationId INT,
  IsGeneralPublic YESNO,
  IsFree YESNO,
  PRIMARY KEY (ModuleId, ModuleVer)
);

CREATE TABLE tblTest (
  TestId GUID NOT NULL,
  CurrentTestVer INT,
  Token TEXT,
  PRIMARY KEY (TestId)
);

CREATE TABLE tblTestAssign (
  UserId INT NOT NULL,
  TestId GUID,
  TestVer INT,
  PresentStatus SMALLINT,
  TeacherId INT,
  TestLevel SMALLINT,
  TestDate DATETIME,
  NbrToAsk SMALLINT,
  TimeDelay INT,
  OpenBookGoal REAL,
  MidTermGoal REAL,
  FinalsGoal REAL,
  EmailModule YESNO,
  EmailTest YESNO,
  CombineModules YESNO,
  PRIMARY KEY (UserId)
);

CREATE TABLE tblTestCategory (
  TestId GUID NOT NULL,
  TestVer INT NOT NULL,
  CategoryId INT NOT NULL,
  PRIMARY KEY (TestId, TestVer, CategoryId)
);

CREATE TABLE tblTestLanguage (
  TestId GUID NOT NULL,
  TestVer INT NOT NULL,
  LanguaugeId INT,
  PRIMARY KEY (TestId, TestVer)
);

CREATE TABLE tblTestLevel (
  TestId GUID NOT NULL,
  TestVer INT NOT NULL,
  LevelId INT NOT NULL,
  PRIMARY KEY (TestId, TestVer, LevelId)
);

CREATE TABLE tblTestModule (
  TestId GUID NOT NULL,
  TestVer INT NOT NULL,
  ModuleId GUID NOT NULL,
  ModuleVer INT NOT NULL,
  PRIMARY KEY (TestId, TestVer, ModuleId, ModuleVer)
);

CREATE TABLE tblTestRegion (
  TestId GUID NOT NULL,
  TestVer INT NOT NULL,
  RegionId INT NOT NULL,
  PRIMARY KEY (TestId, TestVer, RegionId)
);

CREATE TABLE tblTestType (
  TestId GUID NOT NULL,
  TestVer INT NOT NULL,
  TypeId INT NOT NULL,
  PRIMARY KEY (TestId, TestVer, TypeId)
);

CREATE TABLE tblTestVer (
  TestId GUID NOT NULL,
  TestVer INT NOT NULL,
  TestName TEXT,
  CreatedBy TEXT,
  Email TEXT,
  Description TEXT,
  DateOfCreation DATETIME,
  IsDownloaded YESNO,
  TotalTime INT,
  OrganizationId INT,
  IsGeneralPublic YESNO,
  IsFree YESNO,
  LastDownloadDate DATETIME,
  IsCombineAllModules YESNO,
  Price DOUBLE,
  PRIMARY KEY (TestId, TestVer)
);

CREATE TABLE tblUsers (
  UserId INTEGER PRIMARY KEY AUTOINCREMENT,
  UserName TEXT,
  UserPassword TEXT,
  SecurityCode INT,
  HintQuestion TEXT,
  HintAnswer TEXT,
  FirstName TEXT,
  MiddleName TEXT,
  LastName TEXT,
  Address1 TEXT,
  Address2 TEXT,
  City TEXT,
  StateId INT,
  Zip TEXT,
  EMail TEXT
);
