-- Test definition database for PMplusDbToXML.exe (stands in for an Access "PM+ Definitions-Datenbank"; SQLite, see README).
CREATE TABLE Typen (TypenId INTEGER, Typ VARCHAR(50), Verzeichnis VARCHAR(50), Info VARCHAR(255));
INSERT INTO Typen VALUES (1, 'Rahmen', 'Rahmen', NULL), (2, 'Stempel', 'Stempel', NULL), (3, 'Symbol', 'Symbol', NULL),
  (4, 'Nordpfeil', 'Nordpfeil', NULL), (5, 'Koordinaten', 'Koordinaten', NULL), (6, 'Sonstig', 'Sonstig', NULL),
  (7, 'Legende', 'Legende', NULL), (8, 'Vorlage', 'Vorlage', NULL);
CREATE TABLE Bloecke (BlockId INTEGER, TypenId INTEGER, Bezeichnung VARCHAR(50), Block VARCHAR(255), Drehung DOUBLE,
  EinfPunktX DOUBLE, EinfPunktY DOUBLE, EinfPunktZ DOUBLE, FaktorX DOUBLE, FaktorY DOUBLE, FaktorZ DOUBLE);
INSERT INTO Bloecke VALUES (1, 2, 'Stempel Bauamt', 'STEMPEL_BA', 0, 0, 0, 0, 1, 1, 1), (2, 4, 'Nordpfeil klein', 'NORD_K', 0, 0, 0, 0, 0.5, 0.5, 1);
CREATE TABLE Optionen (OptionsId INTEGER, Option VARCHAR(50), Datum DATETIME, Ausrichtung INTEGER, Plotter VARCHAR(100),
  Papierformat VARCHAR(100), MStab DOUBLE, Breite DOUBLE, Hoehe INTEGER, Stempel INTEGER, Nordpfeil INTEGER,
  PlanBezAnzeige BOOLEAN, Beschreibung VARCHAR(255));
INSERT INTO Optionen VALUES (1, 'Lageplan A3', '2012-05-10', 1, 'DWG To PDF.pc3', 'ISO A3 (420.00 x 297.00 mm)', 500, 420, 297, 1, 2, 1, 'Lageplan im Querformat'),
  (2, 'Übersicht A1', '2013-02-01', 1, 'DWG To PDF.pc3', 'ISO A1 (841.00 x 594.00 mm)', 5000, 841, 594, 1, 2, 0, NULL);
CREATE TABLE Attribute (AttributId INTEGER, OptionsId INTEGER, Bezeichnung VARCHAR(50), Vorgabe VARCHAR(255));
INSERT INTO Attribute VALUES (1, 1, 'Bearbeiter', 'Bauamt'), (2, 1, 'Massstab', '1:500');
CREATE TABLE Plotter (PlotterId INTEGER, Bezeichnung VARCHAR(100), Aktiv INTEGER, OffsetX DOUBLE, OffsetY DOUBLE);
INSERT INTO Plotter VALUES (1, 'DWG To PDF.pc3', 1, 0, 0);
CREATE TABLE Auswahl (AuswahlId INTEGER, Typ VARCHAR(50), Bezeichnung VARCHAR(100));
INSERT INTO Auswahl VALUES (1, 'Massstab', '1:500'), (2, 'Massstab', '1:1000');
CREATE TABLE MSysObjects (Id INTEGER, Name VARCHAR(255));
