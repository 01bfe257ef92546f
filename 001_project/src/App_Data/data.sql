-- The wine club's database.
CREATE TABLE Profiles (Name TEXT PRIMARY KEY, Email TEXT, Description TEXT, Picture TEXT);
CREATE TABLE forum (ID INTEGER PRIMARY KEY AUTOINCREMENT, username TEXT, brand TEXT, discuss TEXT, wine_image TEXT);
CREATE TABLE wines (ID INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT, Winery TEXT, Country TEXT, Vintage INTEGER, Description TEXT);
CREATE TABLE WinePageViews (ID INTEGER PRIMARY KEY AUTOINCREMENT, Wineid INTEGER, Viewer TEXT);
CREATE VIEW CountWinePageViews AS SELECT Wineid, COUNT(*) AS CountViews FROM WinePageViews GROUP BY Wineid;
CREATE TABLE Comments (ID INTEGER PRIMARY KEY AUTOINCREMENT, Author TEXT, Subject TEXT, Message TEXT, wined INTEGER);
CREATE TABLE rate (ID INTEGER PRIMARY KEY AUTOINCREMENT, Rating INTEGER, PhotoFkid INTEGER, Rater TEXT);
CREATE TABLE tags (ID INTEGER PRIMARY KEY AUTOINCREMENT, Tag TEXT);
CREATE TABLE Winetagjunction (TagFkid INTEGER, WineFkid INTEGER);
-- Made-up wines: no page adds wines.
INSERT INTO wines (Name, Winery, Country, Vintage, Description) VALUES
  ('Hill Red', 'Stone Hill', 'Israel', 2019, 'A dry red with dark fruit.'),
  ('Valley White', 'River Bend', 'France', 2021, 'A crisp white with citrus notes.'),
  ('Coast Rose', 'Sea Breeze', 'Spain', 2022, 'A light rose for warm evenings.');
