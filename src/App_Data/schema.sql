-- The site's database, App_Data/aspnetdb.sqlite. Users is the table that Mono's membership provider reads.
CREATE TABLE Users (
    pId CHAR(36) PRIMARY KEY, Username TEXT NOT NULL, ApplicationName TEXT NOT NULL, Email TEXT, Comment TEXT,
    Password TEXT, PasswordQuestion TEXT, PasswordAnswer TEXT, IsApproved BOOLEAN, LastActivityDate DATETIME,
    LastLoginDate DATETIME, LastPasswordChangedDate DATETIME, CreationDate DATETIME, IsOnLine BOOLEAN,
    IsLockedOut BOOLEAN, LastLockedOutDate DATETIME, FailedPasswordAttemptCount INTEGER,
    FailedPasswordAttemptWindowStart DATETIME, FailedPasswordAnswerAttemptCount INTEGER,
    FailedPasswordAnswerAttemptWindowStart DATETIME);
-- One row for each profile value of each user, stored as text.
CREATE TABLE Profiles (
    UserName TEXT NOT NULL, PropertyName TEXT NOT NULL, PropertyValue TEXT NOT NULL,
    PRIMARY KEY (UserName, PropertyName));
-- UserID is the membership user's pId.
CREATE TABLE Submissions (
    SubmissionID INTEGER PRIMARY KEY, CartID INTEGER NOT NULL, UserID CHAR(36) NOT NULL,
    FirstName TEXT, LastName TEXT, Address TEXT, City TEXT, StProv TEXT, PostalCode TEXT, Phone TEXT, POBox TEXT,
    VehicleYear TEXT, VehicleMake TEXT, VehicleModel TEXT, TireModel TEXT, TireSize TEXT, ObsaliaPromotionNumber TEXT);
