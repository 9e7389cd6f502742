-- Test data for PMplus.DataQuery.exe: a parcel table, as an Access file or an SQL Server catalog (SQLite, see README).
CREATE TABLE Flurstuecke (Nummer VARCHAR(20), Gemarkung VARCHAR(40), Eigentuemer VARCHAR(60), Flaeche DOUBLE, Erfasst DATETIME, Anzahl INTEGER);
INSERT INTO Flurstuecke VALUES ('12/3', 'Lindenau', 'Müller, Anna', 1523.456, '2021-04-07', 2);
INSERT INTO Flurstuecke VALUES ('12/4', 'Lindenau', 'O''Hara, Sean', 880.5, '2019-11-20', 1);
INSERT INTO Flurstuecke VALUES ('7', 'Rotbach', 'Stadtwerke Rotbach', 12000, '2023-01-15', 5);
CREATE TABLE Gemarkungen (Gemarkung VARCHAR(40), Schluessel INTEGER);
INSERT INTO Gemarkungen VALUES ('Lindenau', 4711);
INSERT INTO Gemarkungen VALUES ('Rotbach', 4712);
CREATE TABLE Abgaenge (Nummer VARCHAR(20), Datum DATETIME);
