-- Template practice file cab.vsc (an SQLite file read through the Jet stand-in, stubs/Jet/).
-- Built from this text at build time: sqlite3 cab.vsc < cab.sql
-- Column names and sizes are those BddVerif.InitDico checks: TEXT(n) = Jet Text(n), LONGTEXT = Memo.
-- COLLATE NOCASE gives Jet's case-insensitive = and ORDER BY on text.
BEGIN;
CREATE TABLE PatientNew (
  PatientID INTEGER PRIMARY KEY AUTOINCREMENT,
  Nom TEXT(50) COLLATE NOCASE, Prenom TEXT(50) COLLATE NOCASE, Sexe TEXT(1) COLLATE NOCASE, DateNaiss DATETIME,
  TelFixe TEXT(15), TelPort TEXT(15), eMail TEXT(50) COLLATE NOCASE, Adresse1 TEXT(50) COLLATE NOCASE,
  Adresse2 TEXT(50) COLLATE NOCASE, CodePost TEXT(12) COLLATE NOCASE, Ville TEXT(50) COLLATE NOCASE,
  MotifConsult LONGTEXT, CodeOrigine TEXT(2) COLLATE NOCASE, NomOrigine TEXT(50) COLLATE NOCASE,
  Anamnese LONGTEXT, DatePremConsult DATETIME, EtudeCas LONGTEXT, Actif BIT NOT NULL DEFAULT 0,
  Dossier TEXT(255), MainDiag TEXT(20) COLLATE NOCASE, SubDiag TEXT(20) COLLATE NOCASE,
  personnalite TEXT(50) COLLATE NOCASE, V3_dadname TEXT(100), V3_momname TEXT(100),
  V3_dadage INTEGER, V3_momage INTEGER, V3_parentadress TEXT(200), V3_tuteurname TEXT(100),
  V3_tuteurage INTEGER, V3_tuteurphone TEXT(15), V3_notes TEXT(200) COLLATE NOCASE,
  V3_dadphone TEXT(15), V3_momphone TEXT(15), V3_traitement LONGTEXT, V3_antecedent LONGTEXT,
  V3_medical LONGTEXT, V3_antepsy LONGTEXT, V3_bilan LONGTEXT, therapie INTEGER, mydiag INTEGER,
  V5_trigger LONGTEXT, V5_maintien LONGTEXT, V5_structure LONGTEXT);
CREATE TABLE ConsultationNew (
  PatientID INTEGER NOT NULL, DateConsult DATETIME NOT NULL, Observations LONGTEXT, ProchSceance LONGTEXT,
  TypePaie TEXT(2) COLLATE NOCASE, TarifConsult CURRENCY, RemTarif TEXT(200), NumCheque INTEGER,
  CodeBanque TEXT(50) COLLATE NOCASE, NumCompte TEXT(12), honoraires CURRENCY, typeconsultation INTEGER);
CREATE INDEX ix_consult ON ConsultationNew (PatientID, DateConsult);
CREATE TABLE TypePaiement (TypePaie TEXT(2) COLLATE NOCASE PRIMARY KEY, LibelleTypePaie TEXT(50) COLLATE NOCASE);
CREATE TABLE Origines (CodeOrigine TEXT(2) COLLATE NOCASE PRIMARY KEY, LibelleOrigine TEXT(50) COLLATE NOCASE);
CREATE TABLE therapie (idx INTEGER PRIMARY KEY AUTOINCREMENT, label_therapie TEXT(200) NOT NULL COLLATE NOCASE, honoraires INTEGER);
CREATE TABLE diagnostic (idx INTEGER PRIMARY KEY AUTOINCREMENT, label_mydiag TEXT(200) NOT NULL COLLATE NOCASE);
CREATE TABLE settings (nom_variable TEXT(30) NOT NULL COLLATE NOCASE PRIMARY KEY, valeur TEXT(200) NOT NULL, commentaire LONGTEXT);

-- Seed rows (Origines: a few inferred entries). therapie, diagnostic and settings need one row each (an empty table counts as missing).
INSERT INTO therapie (idx, label_therapie, honoraires) VALUES (1, 'Non spécifié', 0), (2, 'TCC', 0);
INSERT INTO diagnostic (idx, label_mydiag) VALUES (1, 'Non spécifié');
INSERT INTO settings VALUES ('referentielDiagnostic', 'DSM5', '');
INSERT INTO TypePaiement VALUES ('CH', 'Chèque'), ('ES', 'Espèces'), ('CB', 'CB'), ('VB', 'Virement'),
  ('PP', 'Internet'), ('AU', 'Autre'), ('CP', 'CPAM'), ('FO', 'Prépayée'), ('NP', 'Impayé'), ('NO', 'Aucun');
INSERT INTO Origines VALUES ('NS', 'Non spécifié'), ('MT', 'Médecin traitant'), ('PS', 'Psychiatre'),
  ('PA', 'Patient'), ('IN', 'Internet');

-- Jet database password, read by the stand-in on open (enigma.defaultPass).
CREATE TABLE MSysPassword (pwd TEXT);
INSERT INTO MSysPassword VALUES ('velrinix');
COMMIT;
