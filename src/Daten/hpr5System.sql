-- System database of HPR (Daten/hpr5System.mdb, made at build time by Daten.targets with the sqlite3 CLI):
-- the known salary tables (Besoldungsanpassungen) of the Bund and the Länder, each valid from ab, the
-- adjustment zum (as of) that date.
CREATE TABLE anpassungenBund (id INTEGER PRIMARY KEY, ab DATETIME, zum DATETIME, vorhanden BIT);
INSERT INTO anpassungenBund (ab, zum, vorhanden) VALUES
  ('2020-03-01', '2020-03-01', -1), ('2021-04-01', '2021-04-01', -1), ('2022-04-01', '2022-04-01', -1),
  ('2024-03-01', '2024-03-01', -1), ('2025-04-01', '2025-04-01', -1);
CREATE TABLE anpassungenland (id INTEGER PRIMARY KEY, Bundesland VARCHAR(50), ab DATETIME, zum DATETIME, vorhanden BIT);
INSERT INTO anpassungenland (Bundesland, ab, zum, vorhanden) VALUES
  ('Bayern', '2021-01-01', '2021-01-01', -1), ('Bayern', '2022-12-01', '2022-12-01', -1),
  ('Bayern', '2024-03-01', '2024-03-01', -1), ('Nordrhein-Westfalen', '2021-01-01', '2021-01-01', -1),
  ('Nordrhein-Westfalen', '2022-12-01', '2022-12-01', -1), ('Nordrhein-Westfalen', '2024-11-01', '2024-11-01', -1);
