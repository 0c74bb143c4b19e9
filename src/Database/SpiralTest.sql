-- SpiralTest database: every table the program's SQL uses, in the column order its positional
-- INSERTs and index reads need, and the seed rows the program reads.
CREATE DATABASE IF NOT EXISTS spiraltest CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE spiraltest;

CREATE TABLE IF NOT EXISTS projects (ID INT AUTO_INCREMENT PRIMARY KEY, ProjectName VARCHAR(255) NOT NULL,
  AutomationTool VARCHAR(50) NULL, ALMProjectName VARCHAR(255) NULL, ALMTestPlanPath VARCHAR(1024) NULL);
CREATE TABLE IF NOT EXISTS users (LanID VARCHAR(255) PRIMARY KEY, RoleName VARCHAR(50) NOT NULL);
CREATE TABLE IF NOT EXISTS userprojects (LanID VARCHAR(255) NOT NULL, ProjectID INT NOT NULL);
CREATE TABLE IF NOT EXISTS audit (ID INT AUTO_INCREMENT PRIMARY KEY, LanID VARCHAR(255), LoginTime VARCHAR(32), ProjectName VARCHAR(255));
CREATE TABLE IF NOT EXISTS masterkey (KeyName VARCHAR(64) PRIMARY KEY, KeyValue VARCHAR(1024));

CREATE TABLE IF NOT EXISTS objectmappath (ID INT AUTO_INCREMENT PRIMARY KEY, Path VARCHAR(255), ProjectID INT);
CREATE TABLE IF NOT EXISTS testdatapath (ID INT AUTO_INCREMENT PRIMARY KEY, Path VARCHAR(255), ProjectID INT);
CREATE TABLE IF NOT EXISTS testscriptcomponentpath (ID INT AUTO_INCREMENT PRIMARY KEY, Path VARCHAR(255), ProjectID INT);
CREATE TABLE IF NOT EXISTS testscriptpath (ID INT AUTO_INCREMENT PRIMARY KEY, Path VARCHAR(255), ProjectID INT);
CREATE TABLE IF NOT EXISTS batchscriptspath (ID INT AUTO_INCREMENT PRIMARY KEY, Path VARCHAR(255), ProjectID INT);

CREATE TABLE IF NOT EXISTS objectpages (ID INT AUTO_INCREMENT PRIMARY KEY, PageName VARCHAR(255), ProjectID INT,
  ToolID INT, FolderPath INT, PageType INT NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS objectsinfo (SrNo INT, PageID INT, ProjectID INT, ObjectName VARCHAR(255),
  ObjectProperty VARCHAR(50), ObjectPropertyValue LONGTEXT, ObjectPropertyXML LONGTEXT, ToolID INT INVISIBLE DEFAULT 3);

CREATE TABLE IF NOT EXISTS testdata (TestDataTableName VARCHAR(255), ProjectID INT, ID INT AUTO_INCREMENT PRIMARY KEY, FolderPath INT);
CREATE TABLE IF NOT EXISTS testdatacolumns (ColID INT, ColumnName VARCHAR(255), TableID INT, ProjectID INT);
CREATE TABLE IF NOT EXISTS testdatavalues (RowID INT, ColID INT, TableID INT, ProjectID INT, Value TEXT);

CREATE TABLE IF NOT EXISTS testscriptcomponents (ID INT AUTO_INCREMENT PRIMARY KEY, ComponentName VARCHAR(255), ComponentID INT, ProjectID INT);
CREATE TABLE IF NOT EXISTS componentsteps (SrNo INT, TestScriptComponentID INT, ProjectID INT, BrowserPage VARCHAR(255),
  ObjectName VARCHAR(255), Action VARCHAR(255), TestData TEXT, ReUsableOutputData TEXT, Steps TEXT, IsCommented VARCHAR(10));

CREATE TABLE IF NOT EXISTS testscripts (ID INT AUTO_INCREMENT PRIMARY KEY, TestScriptName VARCHAR(255), ProjectID INT,
  FolderPath INT, Description TEXT NULL, ALMPath VARCHAR(1024) NULL, TestStatus VARCHAR(50) NULL, TestType VARCHAR(50) NULL,
  TestSource VARCHAR(255) NULL, Sync INT NOT NULL DEFAULT 0);
CREATE TABLE IF NOT EXISTS scriptsteps (ID INT, ScriptID INT, ProjectID INT, ComponentGroupName VARCHAR(255), StepName VARCHAR(255),
  Aruguments VARCHAR(255), Descritpion TEXT, UserParameters TEXT, IsCommented VARCHAR(10));

CREATE TABLE IF NOT EXISTS batchscripts (ID INT AUTO_INCREMENT PRIMARY KEY, BatchScriptName VARCHAR(255), ProjectID INT, FolderPath INT);
CREATE TABLE IF NOT EXISTS batchscriptsteps (ScriptID INT, ProjectID INT, SuiteTableName VARCHAR(255), RunStatus VARCHAR(10),
  Description TEXT, IsCommented VARCHAR(10));

CREATE TABLE IF NOT EXISTS environment (ID INT AUTO_INCREMENT PRIMARY KEY, EnvironmentName VARCHAR(255), ProjectID INT);
CREATE TABLE IF NOT EXISTS environmentdetails (ID INT AUTO_INCREMENT PRIMARY KEY, ENVID INT, PropName VARCHAR(255), PropValue TEXT);
CREATE TABLE IF NOT EXISTS credentials (ID INT AUTO_INCREMENT PRIMARY KEY, ENVID INT, PropName VARCHAR(255));

CREATE TABLE IF NOT EXISTS objects (ID INT AUTO_INCREMENT PRIMARY KEY, ObjectName VARCHAR(255));
CREATE TABLE IF NOT EXISTS operations (ID INT AUTO_INCREMENT PRIMARY KEY, ObjectID INT, Operation VARCHAR(255),
  TestData VARCHAR(255), RuntimeVariable VARCHAR(255));
CREATE TABLE IF NOT EXISTS utilfunctions (ID INT AUTO_INCREMENT PRIMARY KEY, FunctionName VARCHAR(255));
CREATE TABLE IF NOT EXISTS utiloperations (ID INT AUTO_INCREMENT PRIMARY KEY, UtilFunctionID INT, utilOperation VARCHAR(255),
  TestData VARCHAR(255), RuntimeVariable VARCHAR(255));

-- Run results, written by the runner and read by the Logs tree (RunDate is text dd/MMMM/yyyy).
CREATE TABLE IF NOT EXISTS testresults (ID INT AUTO_INCREMENT PRIMARY KEY, TestSetName VARCHAR(255), RunDate VARCHAR(32), ProjectID INT);
CREATE TABLE IF NOT EXISTS batchresults (ID INT AUTO_INCREMENT PRIMARY KEY, TestSetID INT, BatchName VARCHAR(255),
  Description TEXT, Result VARCHAR(10), Duration VARCHAR(32), ProjectID INT);
CREATE TABLE IF NOT EXISTS testscriptresults (ID INT AUTO_INCREMENT PRIMARY KEY, TestSetID INT, BatchID INT, TestScriptName VARCHAR(255),
  Description TEXT, Result VARCHAR(10), ExecutionTime VARCHAR(32), ProjectID INT);
CREATE TABLE IF NOT EXISTS testscriptcomponentresults (ID INT AUTO_INCREMENT PRIMARY KEY, TestScriptID INT, ComponentName VARCHAR(255),
  ProjectID INT, Step TEXT, ActualResult TEXT, Result VARCHAR(10), ExecutionDateTime VARCHAR(32), StepExecutionTime VARCHAR(32));

-- Seeds. The version equals the program's FileVersion, so the start-up version check stays quiet.
INSERT IGNORE INTO masterkey (KeyName, KeyValue) VALUES ('AppMajorVersion','1'),('AppMinorVersion','0'),
  ('AppBuildVersion','0'),('AppRevisionVersion','0');

DELETE FROM objects; DELETE FROM operations; DELETE FROM utilfunctions; DELETE FROM utiloperations;
INSERT INTO objects (ID, ObjectName) VALUES (1,'Browser'),(2,'WebEdit'),(3,'WebPassword'),(4,'WebButton'),(5,'WebLink'),
  (6,'Link'),(7,'WebSelect'),(8,'WebList'),(9,'WebTable'),(10,'WebCheckBox'),(11,'WebRadio'),(12,'WebRadioGroup'),
  (13,'WebInput'),(14,'WebImage'),(15,'WebElement'),(16,'XMLElement'),(17,'WinImage');
INSERT INTO operations (ObjectID, Operation, TestData, RuntimeVariable) VALUES
  (1,'SyncAndVerify','',''),
  (2,'SetText','',''),(2,'Click','',''),(2,'SyncAndVerify','',''),
  (3,'SetPassword','',''),(3,'SyncAndVerify','',''),
  (4,'Click','',''),(4,'SyncAndVerify','',''),
  (5,'Click','',''),(5,'SyncAndVerify','',''),(6,'Click','',''),(6,'SyncAndVerify','',''),
  (7,'SelectItemFromList','',''),(7,'Select','',''),(7,'SyncAndVerify','',''),
  (8,'SelectItemFromList','',''),(8,'Select','',''),(8,'SyncAndVerify','',''),
  (9,'GetTableCellData','',''),(9,'GetCellData','',''),(9,'SyncAndVerify','',''),
  (10,'Click','',''),(10,'SyncAndVerify','',''),(11,'Click','',''),(11,'SyncAndVerify','',''),
  (12,'Click','',''),(12,'SyncAndVerify','',''),
  (13,'SetText','',''),(13,'Click','',''),(13,'SyncAndVerify','',''),
  (14,'Click','',''),(14,'SyncAndVerify','',''),(15,'Click','',''),(15,'SyncAndVerify','',''),
  (16,'VerifyXMLValueByXPath','',''),(17,'Click','','');
INSERT INTO utilfunctions (ID, FunctionName) VALUES (1,'Browser');
INSERT INTO utiloperations (UtilFunctionID, utilOperation, TestData, RuntimeVariable) VALUES (1,'StartWebApplication','','');

-- utaf.projects is the same table under the name NewObjectRepository uses.
CREATE DATABASE IF NOT EXISTS utaf;
CREATE OR REPLACE VIEW utaf.projects AS SELECT * FROM spiraltest.projects;
