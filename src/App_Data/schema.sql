CREATE TABLE CompanyAwardsDictionary (AwardsID INTEGER NOT NULL, LanguageID INTEGER NOT NULL, Title TEXT, PRIMARY KEY (AwardsID, LanguageID));
CREATE TABLE Company_AboutDictionary (AboutID INTEGER NOT NULL, LanguageID INTEGER NOT NULL, Title TEXT, Description TEXT, UserID_Add INTEGER, Date_Add DATETIME, UserID_Edit INTEGER, Date_Edit DATETIME, PRIMARY KEY (AboutID, LanguageID));
INSERT INTO CompanyAwardsDictionary VALUES (1, 1, 'Best Employer'), (1, 2, 'Meilleur employeur'), (2, 1, 'Green Office'), (3, 1, 'Quality Award');
INSERT INTO Company_AboutDictionary VALUES (1, 1, 'About us', 'We build bridges.', 5, '2024-03-05 10:20:00', 7, '2025-01-31 08:00:00'), (1, 2, 'A propos', 'Nous construisons des ponts.', 5, '2024-03-06 09:00:00', NULL, NULL);
