-- The database of ZENMEVAN: schema and a plain seed, one client ("1") and one fiscal year (2026).
-- The grids address columns by position, so the column order matters. Safe to run again.
CREATE TABLE IF NOT EXISTS kontoplan (
  clientid VARCHAR(20) NOT NULL, rakenskapid VARCHAR(20) NOT NULL, mytimestamp VARCHAR(30),
  kontonummer VARCHAR(10) NOT NULL, kontonamn VARCHAR(100), kontogrupp VARCHAR(100), undergrupp VARCHAR(100),
  momstyp DECIMAL(15,2), kalkyl DECIMAL(15,2), ingaendebalans DECIMAL(15,2),
  janbudget DECIMAL(15,2), febbudget DECIMAL(15,2), marsbudget DECIMAL(15,2), aprilbudget DECIMAL(15,2),
  majbudget DECIMAL(15,2), junibudget DECIMAL(15,2), julibudget DECIMAL(15,2), augbudget DECIMAL(15,2),
  septbudget DECIMAL(15,2), oktbudget DECIMAL(15,2), novbudget DECIMAL(15,2), decbudget DECIMAL(15,2),
  motkonto1 VARCHAR(10), motkonto1f VARCHAR(10), motkonto2 VARCHAR(10), motkonto2f VARCHAR(10),
  motkonto3 VARCHAR(10), motkonto3f VARCHAR(10), snabbkod VARCHAR(20), refkonto VARCHAR(10),
  PRIMARY KEY (clientid, rakenskapid, kontonummer));
CREATE TABLE IF NOT EXISTS levreg (
  id INT AUTO_INCREMENT PRIMARY KEY, levnr VARCHAR(20), levnamn VARCHAR(100), adress VARCHAR(100),
  postnr VARCHAR(10), ort VARCHAR(50), telefon VARCHAR(30), epost VARCHAR(100), kontaktperson VARCHAR(100),
  orgnr VARCHAR(20), bankgiro VARCHAR(20), kontonummer VARCHAR(10), levgrupp VARCHAR(20), levtyp VARCHAR(20));
CREATE TABLE IF NOT EXISTS nummerserier (
  clientid VARCHAR(20) NOT NULL, serienamn VARCHAR(50) NOT NULL, next1 INT, senast2 VARCHAR(50),
  PRIMARY KEY (clientid, serienamn));
CREATE TABLE IF NOT EXISTS dagbok (
  id INT AUTO_INCREMENT PRIMARY KEY, clientid VARCHAR(20), rakenskapid VARCHAR(20), verifnummer INT,
  datum VARCHAR(10), text VARCHAR(100), kontonummer VARCHAR(10), belopp DECIMAL(15,2), mytimestamp VARCHAR(30));
CREATE TABLE IF NOT EXISTS levdagbok (
  id INT AUTO_INCREMENT PRIMARY KEY, clientid VARCHAR(20), verifnummer INT, datum VARCHAR(10),
  text VARCHAR(100), kontonummer VARCHAR(10), belopp DECIMAL(15,2), mytimestamp VARCHAR(30),
  bokfort VARCHAR(20) NOT NULL DEFAULT '');

INSERT IGNORE INTO kontoplan (clientid, rakenskapid, mytimestamp, kontonummer, kontonamn, kontogrupp, ingaendebalans) VALUES
  ('1', '2026', '20260101000000000001', '1910', 'Kassa', 'Kassa och bank', 1000),
  ('1', '2026', '20260101000000000002', '1930', 'Företagskonto', 'Kassa och bank', 49000),
  ('1', '2026', '20260101000000000003', '2081', 'Aktiekapital', 'Eget kapital', -50000),
  ('1', '2026', '20260101000000000004', '2440', 'Leverantörsskulder', 'Kortfristiga skulder', 0),
  ('1', '2026', '20260101000000000005', '2610', 'Utgående moms 25 %', 'Moms och särskilda punktskatter', 0),
  ('1', '2026', '20260101000000000006', '2640', 'Ingående moms', 'Moms och särskilda punktskatter', 0),
  ('1', '2026', '20260101000000000007', '3010', 'Försäljning', 'Rörelsens inkomster/intäkter', 0),
  ('1', '2026', '20260101000000000008', '4010', 'Inköp varor', 'Utgifter/kostnader varor och material', 0);
INSERT IGNORE INTO nummerserier (clientid, serienamn, next1, senast2) VALUES
  ('1', 'Nästa verifnummer 2026', 1, '2026-01-01 2026-12-31'),
  ('1', 'Nästa levdagboknr 2026', 1, '2026-01-01 2026-12-31');
INSERT INTO levreg (levnr, levnamn, ort, bankgiro, levgrupp, levtyp)
  SELECT * FROM (SELECT '1001', 'Kontorsvaror AB', 'Stockholm', '123-4567', 'KONTOR', 'VAROR') AS ny
  WHERE NOT EXISTS (SELECT 1 FROM levreg);
