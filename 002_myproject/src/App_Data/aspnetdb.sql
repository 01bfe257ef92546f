-- The tables that Mono's SqliteMembershipProvider and SqliteRoleProvider use.
CREATE TABLE Users (
  pId CHAR(36) PRIMARY KEY, Username NVARCHAR(255) NOT NULL, ApplicationName NVARCHAR(255) NOT NULL,
  Email NVARCHAR(128), Comment NVARCHAR(128), Password NVARCHAR(255) NOT NULL,
  PasswordQuestion NVARCHAR(255), PasswordAnswer NVARCHAR(255), IsApproved BOOLEAN,
  LastActivityDate DATETIME, LastLoginDate DATETIME, LastPasswordChangedDate DATETIME, CreationDate DATETIME,
  IsLockedOut BOOLEAN, LastLockedOutDate DATETIME,
  FailedPasswordAttemptCount INTEGER, FailedPasswordAttemptWindowStart DATETIME,
  FailedPasswordAnswerAttemptCount INTEGER, FailedPasswordAnswerAttemptWindowStart DATETIME,
  UNIQUE (Username, ApplicationName));
CREATE TABLE Roles (Rolename NVARCHAR(255) NOT NULL, ApplicationName NVARCHAR(255) NOT NULL, PRIMARY KEY (Rolename, ApplicationName));
CREATE TABLE UsersInRoles (Username NVARCHAR(255) NOT NULL, Rolename NVARCHAR(255) NOT NULL, ApplicationName NVARCHAR(255) NOT NULL, PRIMARY KEY (Username, Rolename, ApplicationName));
INSERT INTO Roles (Rolename, ApplicationName) VALUES ('ActiveUsers', '/');
