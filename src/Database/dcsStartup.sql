-- dcsStartup: the company list and the registration rows. Run inside an empty database named
-- dcsStartup. Text columns default to '' because the start-up code compares them as strings.
CREATE TABLE tblCompany (CompanyID numeric(18,0) NOT NULL PRIMARY KEY, CompanyCode varchar(100), CompanyName varchar(200),
 Lock varchar(500) DEFAULT '', Application varchar(50), ApplicationID numeric(18,0), Active numeric(18,0) DEFAULT 1, ClientID varchar(100) DEFAULT '',
 CDKEY varchar(100) DEFAULT '', RegNo varchar(100) DEFAULT '', AuthCode varchar(50) DEFAULT '', EXPIRY varchar(50) DEFAULT '',
 ActiveAMCKey varchar(100) DEFAULT '', AMCExpirydate datetime, AMCregCode varchar(100) DEFAULT '', AMCAuthCode varchar(100) DEFAULT '',
 WarningstartDate datetime, BlockStartDate datetime, WarningMessage varchar(500) DEFAULT '', BlockMessage varchar(500) DEFAULT '', SoftwareType varchar(50))
GO
CREATE TABLE tblClientRegn (ClientID varchar(100), SystemName varchar(100), CdKey varchar(100), AUTHCODE varchar(500))
GO
-- The demo company, the row MakeSureDefaultCompanyExists (mdlMain.LicenseRegistration.vb) looks for.
INSERT INTO tblCompany (CompanyID, CompanyCode, CompanyName, Lock, Application, ApplicationID) VALUES (101, 'IBizNexeraDemo', 'IBizNexeraDemo', '0', 'Nexra', 101)
GO
