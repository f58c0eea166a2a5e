-- The database of the dictionary grids, with its seed rows (made into App_Data/travel.db when missing)
CREATE TABLE Languages (LanguageID INTEGER PRIMARY KEY, Name TEXT NOT NULL);
CREATE TABLE Company_About (AboutID INTEGER PRIMARY KEY, Title TEXT NOT NULL);
CREATE TABLE CompanyBranch (BranchID INTEGER PRIMARY KEY, Name TEXT NOT NULL);
CREATE TABLE CompanyBranchContact (ContactID INTEGER PRIMARY KEY, BranchID INTEGER NOT NULL, Title TEXT NOT NULL);
CREATE TABLE CompanyFAQ (FAQID INTEGER PRIMARY KEY, Question TEXT NOT NULL);
CREATE TABLE Company_AboutDictionary (DictionaryID INTEGER PRIMARY KEY AUTOINCREMENT, AboutID INTEGER NOT NULL,
  LanguageID INTEGER NOT NULL, Title TEXT NOT NULL, Description TEXT);
CREATE TABLE CompanyBranchDictionary (DictionaryID INTEGER PRIMARY KEY AUTOINCREMENT, BranchID INTEGER NOT NULL,
  LanguageID INTEGER NOT NULL, Name TEXT NOT NULL, Address TEXT NOT NULL,
  UserID_Add INTEGER, Date_Add DATETIME, UserID_Edit INTEGER, Date_Edit DATETIME);
CREATE TABLE CompanyBranchContactDictionary (DictionaryID INTEGER PRIMARY KEY AUTOINCREMENT, ContactID INTEGER NOT NULL,
  LanguageID INTEGER NOT NULL, Title TEXT NOT NULL, Details TEXT, Sort INTEGER NOT NULL, Show INTEGER NOT NULL,
  UserID_Add INTEGER, Date_Add DATETIME, UserID_Edit INTEGER, Date_Edit DATETIME);
CREATE TABLE CompanyFAQDictionary (DictionaryID INTEGER PRIMARY KEY AUTOINCREMENT, FAQID INTEGER NOT NULL,
  LanguageID INTEGER NOT NULL, Question TEXT NOT NULL, Answer TEXT);

INSERT INTO Languages (LanguageID, Name) VALUES (1, 'English'), (2, 'Arabic');
INSERT INTO Company_About (AboutID, Title) VALUES (1, 'About the company');
INSERT INTO CompanyBranch (BranchID, Name) VALUES (1, 'Head office');
INSERT INTO CompanyBranchContact (ContactID, BranchID, Title) VALUES (1, 1, 'Reservations');
INSERT INTO CompanyFAQ (FAQID, Question) VALUES (1, 'How do I book a trip?');
