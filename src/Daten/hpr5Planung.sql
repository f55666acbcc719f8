-- Scenario database template of the Planungsbaustein (Daten/hpr5Planung.mdb, made at build time by
-- Daten.targets with the sqlite3 CLI; a .mdb of the Jet stand-in is a SQLite file). Current schema; codes
-- compare without case, as in Jet.
CREATE TABLE syspar (id INTEGER PRIMARY KEY, Code VARCHAR(50) COLLATE NOCASE, Wert VARCHAR(255), SQLBestand INTEGER);
INSERT INTO syspar (Code, Wert) VALUES ('Release', '650');
CREATE TABLE zugang (id INTEGER PRIMARY KEY, sz VARCHAR(10), anzahl INTEGER, jahr INTEGER, geschl VARCHAR(10),
  alterX INTEGER, besoldungsGruppe VARCHAR(10), laufBahn VARCHAR(50), famZuschlag VARCHAR(50), zulage VARCHAR(50),
  Recht CHAR(3), AR REAL, IR REAL, HR REAL, STG REAL, personengruppe CHAR(20), betrag REAL,
  mandant CHAR(100) DEFAULT 'PlanungsMandant');
CREATE TABLE prognose (id INTEGER PRIMARY KEY, sz VARCHAR(10), stichtag DATETIME, gueltig DATETIME, abStichtag BIT,
  aktive BIT, la BIT, Wert DOUBLE, SQLBestand INTEGER);
CREATE TABLE vektor (id INTEGER PRIMARY KEY, ArAnwDynArt VARCHAR(30), ArAnwDynBetrag REAL, ArBegrArt VARCHAR(30),
  ArBegrWert REAL, ArWartezeit INTEGER, ArDynWartezeit INTEGER, ArStartDatum DATETIME);
CREATE TABLE Benutzer (id INTEGER PRIMARY KEY, BenutzerName VARCHAR(50), RechnerName VARCHAR(50), Datum DATETIME,
  Lizenz VARCHAR(255));
CREATE TABLE Sperren (id INTEGER PRIMARY KEY, Datum DATETIME);
