-- The site's database: SQLite through Mono.Data.Sqlite. The start creates Spirit.db from it.

-- Members, as Mono's SqliteMembershipProvider reads and writes them.
CREATE TABLE Users (
    pId UNIQUEIDENTIFIER NOT NULL PRIMARY KEY,
    Username TEXT NOT NULL,
    ApplicationName TEXT NOT NULL,
    Email TEXT NOT NULL,
    Comment TEXT,
    Password TEXT NOT NULL,
    PasswordQuestion TEXT,
    PasswordAnswer TEXT,
    IsApproved BOOLEAN,
    LastActivityDate DATETIME,
    LastLoginDate DATETIME,
    LastPasswordChangedDate DATETIME,
    CreationDate DATETIME,
    IsOnLine BOOLEAN,
    IsLockedOut BOOLEAN,
    LastLockedOutDate DATETIME,
    FailedPasswordAttemptCount INTEGER,
    FailedPasswordAttemptWindowStart DATETIME,
    FailedPasswordAnswerAttemptCount INTEGER,
    FailedPasswordAnswerAttemptWindowStart DATETIME
);

CREATE TABLE SpiritList (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    spiritName TEXT,
    spiritPrice REAL,
    percentageAlochol REAL,
    producedIn TEXT,
    manufacturer TEXT,
    manuWebsite TEXT,
    picture TEXT,
    detail TEXT,
    uploadDate DATETIME,
    diner_fkid TEXT,
    star INTEGER DEFAULT 0
);

CREATE TABLE UserProfile (
    dinerID TEXT PRIMARY KEY,
    firstName TEXT,
    lastName TEXT,
    gender TEXT,
    nationality TEXT,
    protrait TEXT,
    dateOfBirth DATETIME,
    myDescription TEXT
);

-- RoleId "1" is a Super User, "2" a Basic User (MyProfile).
CREATE TABLE aspnet_UsersInRoles (
    UserId UNIQUEIDENTIFIER NOT NULL,
    RoleId TEXT NOT NULL
);

-- EditProfile reads the member's row, so registering leaves one.
CREATE TRIGGER Users_profile AFTER INSERT ON Users
BEGIN
    INSERT INTO UserProfile (dinerID) VALUES (NEW.Username);
END;
