-- Seed for the stand-in's SQL Server master database (see README.md): the scope's four tables
-- with a few rows each. Run again, it sets them back to these rows.
DROP TABLE IF EXISTS Neighbor;
DROP TABLE IF EXISTS Question;
DROP TABLE IF EXISTS Response;
DROP TABLE IF EXISTS Street;

CREATE TABLE Street (StreetID INTEGER PRIMARY KEY, StreetName TEXT);
CREATE TABLE Neighbor (NeighborID INTEGER PRIMARY KEY, FirstName TEXT, LastName TEXT, StreetID INTEGER, HouseNumber TEXT);
CREATE TABLE Question (QuestionID INTEGER PRIMARY KEY, QuestionText TEXT);
CREATE TABLE Response (ResponseID INTEGER PRIMARY KEY, NeighborID INTEGER, QuestionID INTEGER, Answer TEXT);

INSERT INTO Street VALUES (1, 'Maple Avenue'), (2, 'Oak Street'), (3, 'Elm Road');
INSERT INTO Neighbor VALUES (1, 'Ann', 'Baker', 1, '12'), (2, 'Carl', 'Dunn', 2, '7'), (3, 'Eva', 'Fox', 3, '30');
INSERT INTO Question VALUES (1, 'Do you want a street party?'), (2, 'Should we plant more trees?');
INSERT INTO Response VALUES (1, 1, 1, 'Yes'), (2, 2, 1, 'No'), (3, 3, 2, 'Yes');
