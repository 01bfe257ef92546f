-- The research-sharing site's database.
CREATE TABLE Questions (ID INTEGER PRIMARY KEY AUTOINCREMENT, QuestionTitle TEXT, QuestionDetails TEXT);
CREATE TABLE Researches (ID INTEGER PRIMARY KEY AUTOINCREMENT, Title TEXT, AddedBy TEXT, FieldOfStudy TEXT, University TEXT,
  FirstPagePicture TEXT, Contact TEXT, Description TEXT, DateTimeAdded DATETIME DEFAULT CURRENT_TIMESTAMP);
CREATE TABLE UserProfiles (UserName TEXT PRIMARY KEY, FirstName TEXT, LastName TEXT, Description TEXT, Picture TEXT);
CREATE TABLE Comments (ID INTEGER PRIMARY KEY AUTOINCREMENT, Author TEXT, Comment TEXT, Title TEXT, Research_fkID INTEGER);
CREATE TABLE ResearchesAlsoViewed (ID INTEGER PRIMARY KEY AUTOINCREMENT, Addedby TEXT, Research_fkID INTEGER);
CREATE TABLE Tags (ID INTEGER PRIMARY KEY AUTOINCREMENT, Tag TEXT);
CREATE TABLE ResearchTagjunction (Research_fkID INTEGER, Tag_fkID INTEGER);
-- The RSS feed's articles are the researches that members add.
CREATE VIEW Articles AS SELECT ID, Title, DateTimeAdded, FieldOfStudy AS Category, Description AS Article FROM Researches;
