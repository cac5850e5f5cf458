-- The site's database: the start command and the tests make App_Data/Mercedes.db from this file.
CREATE TABLE Users (
    pId BLOB PRIMARY KEY,
    Username TEXT NOT NULL,
    ApplicationName TEXT NOT NULL,
    Email TEXT,
    Comment TEXT,
    Password TEXT NOT NULL,
    PasswordQuestion TEXT,
    PasswordAnswer TEXT,
    IsApproved BOOLEAN,
    LastActivityDate DATETIME,
    LastLoginDate DATETIME,
    LastPasswordChangedDate DATETIME,
    CreationDate DATETIME,
    IsLockedOut BOOLEAN,
    LastLockedOutDate DATETIME,
    FailedPasswordAttemptCount INTEGER,
    FailedPasswordAttemptWindowStart DATETIME,
    FailedPasswordAnswerAttemptCount INTEGER,
    FailedPasswordAnswerAttemptWindowStart DATETIME
);

CREATE TABLE Car (
    CarID INTEGER PRIMARY KEY AUTOINCREMENT,
    CarModelName TEXT,
    CarModelYear INTEGER,
    CC INTEGER,
    CarColour TEXT,
    CarPicture TEXT,
    CarInfoURL TEXT,
    UserIDFK BLOB
);

CREATE TABLE UserProfile (
    Username TEXT PRIMARY KEY,
    Email TEXT,
    Title TEXT,
    FirstName TEXT,
    LastName TEXT,
    DOB TEXT,
    AboutMe TEXT,
    RegistrationDate TEXT,
    FavouriteColour TEXT,
    Gender TEXT,
    UserImage TEXT
);

-- Seeded members: alice (password Alice#2026) and bob (password Bob#2026). The hashes are keyed by
-- the machineKey in Web.config.
INSERT INTO Users VALUES (X'0C76B0BBC63792469A228CE56CA741AE', 'alice', '/', 'alice@example.com', NULL, 'mMeB74zb7sRU90JQIZJr10cg9/Q=', NULL, NULL, 1,
    '2026-08-01 00:00:00', NULL, '2026-08-01 00:00:00', '2026-08-01 00:00:00', 0, '2026-08-01 00:00:00', 0, '2026-08-01 00:00:00', 0, '2026-08-01 00:00:00');
INSERT INTO Users VALUES (X'5CBD51A3C6522C409D21AFBECCF5E28D', 'bob', '/', 'bob@example.com', NULL, 'KGXMwY5H/LbFvi1mi+F9zOjIuJA=', NULL, NULL, 1,
    '2026-08-01 00:00:00', NULL, '2026-08-01 00:00:00', '2026-08-01 00:00:00', 0, '2026-08-01 00:00:00', 0, '2026-08-01 00:00:00', 0, '2026-08-01 00:00:00');

INSERT INTO UserProfile VALUES ('alice', 'alice@example.com', 'Ms', 'Alice', 'Archer', '1990-04-12', 'Drives an old SL.', '01/08/2026', 'Red', 'Female', NULL);
INSERT INTO UserProfile VALUES ('bob', 'bob@example.com', 'Mr', 'Bob', 'Baker', '1985-11-30', 'Collects brochures.', '01/08/2026', 'Blue', 'Male', NULL);
