-- The tables that frmUninstall's restriction lookups read.
CREATE TABLE UsrProgramAccessMaster (UsrAccountID_FK VARCHAR(64) NOT NULL);
CREATE TABLE UsrComp_InternetUsageSpecMaster (UsrAccountID_FK VARCHAR(64) NOT NULL);
CREATE TABLE UsrLockOut (UsrAccountID_FK VARCHAR(64) NOT NULL);
CREATE TABLE UsrWindowsConfigRestriction (UsrAccountID_FK VARCHAR(64) NOT NULL, IsRestricted TINYINT NOT NULL);
