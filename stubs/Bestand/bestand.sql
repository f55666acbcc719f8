-- Stand-in for a Bestand (valuation database) as HPR Pensionsrückstellung writes it: the tables and
-- columns the Planungsbaustein reads or writes, two Mandanten (one archived), persons of two groups
-- (actives and benefit recipients) and perstw, the result of a prior valuation for 16 years from the
-- Stichtag 31.12.2024. Made into Bestand/bestand.mdb (a SQLite file, the Jet stand-in's .mdb) at build
-- time by Bestand.targets with the sqlite3 CLI.
CREATE TABLE syspar (id INTEGER PRIMARY KEY, Code VARCHAR(50) COLLATE NOCASE, Wert VARCHAR(255), SQLBestand INTEGER);
INSERT INTO syspar (Code, Wert) VALUES ('Release', '160'), ('aktVorlage60', 'HGB Teilwertverfahren'), ('RenteAb', 'G');
CREATE TABLE vektoren (id INTEGER PRIMARY KEY, Bezeichnung VARCHAR(50));
CREATE TABLE Rechengrundlagen (id INTEGER PRIMARY KEY, SQLBestand INTEGER, Bewertungsverfahren VARCHAR(100) COLLATE NOCASE,
  RechnungsZinsVers DOUBLE, Gehaltstrend DOUBLE, Rententrend DOUBLE, FluktuationVariante VARCHAR(50), flWert DOUBLE,
  flEndAlter INTEGER);
INSERT INTO Rechengrundlagen (Bewertungsverfahren, RechnungsZinsVers, Gehaltstrend, Rententrend, FluktuationVariante, flWert, flEndAlter) VALUES
  ('EStG Teilwertverfahren', 6, 0, 0, 'Keine', NULL, NULL),
  ('HGB Teilwertverfahren', 1.9, 2.5, 2, 'Keine', NULL, NULL),
  ('HGB Anwartschaftsbarwertverfahren (PUC)', 1.9, 2.5, 2, 'Keine', NULL, NULL),
  ('IFRS (IAS 19) Anwartschaftsbarwertverfahren', 3.4, 2.5, 2, 'Keine', NULL, NULL);
CREATE TABLE RechengrundlagenAllgemein (id INTEGER PRIMARY KEY, SQLBestand INTEGER, Stichtag DATETIME,
  Richttafel VARCHAR(50), RenteAb VARCHAR(10), Bundesland VARCHAR(50), besTab VARCHAR(50));
INSERT INTO RechengrundlagenAllgemein (Stichtag, Richttafel, RenteAb, Bundesland, besTab) VALUES
  ('2024-12-31', 'Heubeck2018G', 'G', 'Bayern', 'zum Stichtag gültige');
CREATE TABLE RGVorlagen (id INTEGER PRIMARY KEY, vorlage VARCHAR(100) COLLATE NOCASE, Code VARCHAR(50) COLLATE NOCASE, Wert VARCHAR(100));
INSERT INTO RGVorlagen (vorlage, Code, Wert) VALUES
  ('HGB Teilwertverfahren', 'RechnungsZinsVers', '1.9'), ('HGB Teilwertverfahren', 'Gehaltstrent', '2.5'),
  ('HGB Teilwertverfahren', 'Rententrent', '2'), ('BilMoG', 'RechnungsZinsVers', '1.9'),
  ('BilMoG', 'Gehaltstrent', '2.5'), ('BilMoG', 'Rententrent', '2');
CREATE TABLE mandant (id INTEGER PRIMARY KEY, MandantName VARCHAR(100), mitglied VARCHAR(20), isPlanungsMandant BIT,
  archiviert INTEGER);
INSERT INTO mandant (id, MandantName, mitglied, isPlanungsMandant, archiviert) VALUES
  (1, 'Stadt Musterstadt', '1', 0, 0), (2, 'Zweckverband Altstadt', '2', 0, 1);
CREATE TABLE person (id INTEGER PRIMARY KEY, persnr VARCHAR(20), mid INTEGER, name VARCHAR(50),
  DatumErstZugang DATETIME, DatumZusage DATETIME, DatumAnrBeg DATETIME, Geschlecht VARCHAR(10), GebDat DATETIME,
  Versorgungsart VARCHAR(50), Personengruppe VARCHAR(50), RenteAb REAL, AnzZahlungen INTEGER,
  RgfGehaltErrechnen BIT, Familienzuschlag VARCHAR(50), Laufbahn VARCHAR(50), Besoldungsgruppe VARCHAR(10),
  Zulage VARCHAR(50));
INSERT INTO person VALUES
  (1, '1001', 1, 'Becker', '2005-01-01', '2005-01-01', '2005-01-01', 'männlich', '1975-07-01', 'Beamtenversorgung', 'Aktive(r)', NULL, 12, -1, 'verheiratet', 'gehobener Dienst ab A09', 'A11', 'keine'),
  (2, '1002', 1, 'Schulz', '2012-01-01', '2012-01-01', '2012-01-01', 'weiblich', '1985-03-01', 'Beamtenversorgung', 'Aktive(r)', NULL, 12, -1, 'ledig', 'mittlerer Dienst bis A09', 'A08', 'keine'),
  (3, '1003', 1, 'Wagner', '1980-01-01', '1980-01-01', '1980-01-01', 'männlich', '1955-05-01', 'Beamtenversorgung', 'Versorgungsempfänger', NULL, 12, -1, 'verheiratet', 'höherer Dienst', 'A14', 'keine'),
  (4, '2001', 2, 'Hoffmann', '2008-01-01', '2008-01-01', '2008-01-01', 'weiblich', '1978-09-01', 'Beamtenversorgung', 'Aktive(r)', NULL, 12, -1, 'verheiratet', 'gehobener Dienst ab A09', 'A10', 'keine'),
  (5, '2002', 2, 'Koch', '1978-01-01', '1978-01-01', '1978-01-01', 'männlich', '1952-11-01', 'Beamtenversorgung', 'Versorgungsempfänger', NULL, 12, -1, 'ledig', 'mittlerer Dienst bis A09', 'A09', 'keine');
CREATE TABLE persdyn (id INTEGER PRIMARY KEY, persid INTEGER,
  ArJN BIT, ArWert REAL, ArNurAktiver BIT, ArAnwDynArt VARCHAR(30), ArAnwDynBetrag REAL, ArBegrArt VARCHAR(30), ArBegrWert REAL, ArWartezeit INTEGER, ArDynWartezeit INTEGER, ArRenDynProz REAL,
  ArhJN BIT, ArhWert REAL, ArhWertArt VARCHAR(10), ArhAnwDynArt VARCHAR(30), ArhAnwDynBetrag REAL, ArhBegrArt VARCHAR(30), ArhBegrWert REAL, ArhWartezeit INTEGER, ArhDynWartezeit INTEGER, ArhRenDynProz REAL,
  IrJN BIT, IrWert REAL, IrWertArt VARCHAR(10), IrAbgekuerzt BIT, IrAnwDynArt VARCHAR(30), IrAnwDynBetrag REAL, IrBegrArt VARCHAR(30), IrBegrWert REAL, IrWartezeit INTEGER, IrDynWartezeit INTEGER, IrRenDynProz REAL,
  IrhJN BIT, IrhWert REAL, IrhWertArt VARCHAR(10), IrhAnwDynArt VARCHAR(30), IrhAnwDynBetrag REAL, IrhBegrArt VARCHAR(30), IrhBegrWert REAL, IrhWartezeit INTEGER, IrhDynWartezeit INTEGER, IrhRenDynProz REAL,
  HrJN BIT, HrWert REAL, HrWertArt VARCHAR(10), HrAnwDynArt VARCHAR(30), HrAnwDynBetrag REAL, HrBegrArt VARCHAR(30), HrBegrWert REAL, HrWartezeit INTEGER, HrDynWartezeit INTEGER, HrRenDynProz REAL,
  StgJN BIT, StgWert REAL, StgWertArt VARCHAR(10), StgAnwDynArt VARCHAR(30), StgAnwDynBetrag REAL, StgBegrArt VARCHAR(30), StgBegrWert REAL, StgWartezeit INTEGER, StgDynWartezeit INTEGER, StgRenDynProz REAL);
INSERT INTO persdyn (persid, ArJN, ArWert, IrJN, IrWert, IrWertArt, HrJN, HrWert, HrWertArt, StgJN)
  SELECT id, -1, NULL, -1, 100, '%', -1, 55, '%', 0 FROM person;
CREATE TABLE persVek (id INTEGER PRIMARY KEY, persid INTEGER, vektorart VARCHAR(10), jahr INTEGER, wert REAL, datum DATETIME);
CREATE TABLE prognose (id INTEGER PRIMARY KEY, stichtag DATETIME, gueltig DATETIME, abStichtag BIT, aktive BIT, la BIT,
  Wert DOUBLE, SQLBestand INTEGER);
INSERT INTO prognose (stichtag, gueltig, abStichtag, aktive, la, Wert) VALUES ('2025-04-01', '2025-04-01', 0, -1, -1, 3);
-- Prior valuation: per person and year k = 0..15 after the Stichtag year, Teilwert (twg) and Barwert (bwg)
-- with their increase over the year before (zufTw, zufBw); actives rise (Teilwert faster each year),
-- benefit recipients fall and have no increase in the Stichtag year (NULL).
CREATE TABLE perstw (id INTEGER PRIMARY KEY, persid INTEGER, stichtag DATETIME, AlterAmST INTEGER, isanw BIT,
  twg DOUBLE, bwg DOUBLE, zufTw DOUBLE, zufBw DOUBLE);
INSERT INTO perstw (persid, stichtag, AlterAmST, isanw, twg, bwg, zufTw, zufBw)
  WITH RECURSIVE k(n) AS (SELECT 0 UNION ALL SELECT n + 1 FROM k WHERE n < 15),
  p(id, geb, anw, basis) AS (VALUES (1, 1975, -1, 180000), (2, 1985, -1, 60000), (3, 1955, 0, 420000),
    (4, 1978, -1, 150000), (5, 1952, 0, 310000))
  SELECT p.id, (2024 + k.n) || '-12-31', 2024 + k.n - p.geb, p.anw,
    CASE p.anw WHEN -1 THEN p.basis * (1 + 0.06 * k.n + 0.002 * k.n * (k.n + 1)) ELSE p.basis * (1 - 0.05 * k.n) END,
    CASE p.anw WHEN -1 THEN p.basis * (1.2 + 0.08 * k.n) ELSE p.basis * (1 - 0.05 * k.n) END,
    CASE WHEN p.anw = -1 THEN p.basis * (0.06 + 0.004 * k.n) WHEN k.n > 0 THEN p.basis * -0.05 END,
    CASE WHEN p.anw = -1 THEN p.basis * 0.08 WHEN k.n > 0 THEN p.basis * -0.05 END
  FROM p, k ORDER BY p.id, k.n;
