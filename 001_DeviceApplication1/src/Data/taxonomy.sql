-- Taxonomy database "Pocket eReleve.sdf" (SQLite stand-in for the SQL CE file).
-- Build: sqlite3 "Pocket eReleve.sdf" < taxonomy.sql
-- Letter_Id = unicode of the upper-cased first letter of the label/name (65 = 'A').
-- Names start with a plain A-Z letter: SQLite's UPPER() only folds ASCII, and the taxon
-- lookup compares Letter_Id with UNICODE(UPPER(SUBSTRING(Display_name,1,1))).
BEGIN;
DROP TABLE IF EXISTS Taxons;
DROP TABLE IF EXISTS Level1;
CREATE TABLE Level1 (Level1_id INTEGER PRIMARY KEY, Level1_label TEXT NOT NULL, Letter_Id INTEGER);
CREATE TABLE Taxons (Display_name TEXT, Letter_Id INTEGER, Level1_id INTEGER, Initial_Id INTEGER NOT NULL, Storage_name TEXT NOT NULL);
INSERT INTO Level1 VALUES (1, 'Oiseaux', 79);
INSERT INTO Level1 VALUES (2, 'Mammifères', 77);
INSERT INTO Level1 VALUES (3, 'Amphibiens', 65);
INSERT INTO Level1 VALUES (4, 'Reptiles', 82);
INSERT INTO Taxons VALUES ('Aigle royal', 65, 1, 101, 'Aquila chrysaetos');
INSERT INTO Taxons VALUES ('Alouette des champs', 65, 1, 102, 'Alauda arvensis');
INSERT INTO Taxons VALUES ('Buse variable', 66, 1, 103, 'Buteo buteo');
INSERT INTO Taxons VALUES ('Merle noir', 77, 1, 104, 'Turdus merula');
INSERT INTO Taxons VALUES ('Mésange charbonnière', 77, 1, 105, 'Parus major');
INSERT INTO Taxons VALUES ('Rougegorge familier', 82, 1, 106, 'Erithacus rubecula');
INSERT INTO Taxons VALUES ('Blaireau européen', 66, 2, 201, 'Meles meles');
INSERT INTO Taxons VALUES ('Chevreuil européen', 67, 2, 202, 'Capreolus capreolus');
INSERT INTO Taxons VALUES ('Hérisson d''Europe', 72, 2, 203, 'Erinaceus europaeus');
INSERT INTO Taxons VALUES ('Renard roux', 82, 2, 204, 'Vulpes vulpes');
INSERT INTO Taxons VALUES ('Alyte accoucheur', 65, 3, 301, 'Alytes obstetricans');
INSERT INTO Taxons VALUES ('Crapaud commun', 67, 3, 302, 'Bufo bufo');
INSERT INTO Taxons VALUES ('Grenouille rousse', 71, 3, 303, 'Rana temporaria');
INSERT INTO Taxons VALUES ('Salamandre tachetée', 83, 3, 304, 'Salamandra salamandra');
INSERT INTO Taxons VALUES ('Couleuvre à collier', 67, 4, 401, 'Natrix natrix');
INSERT INTO Taxons VALUES ('Lézard des murailles', 76, 4, 402, 'Podarcis muralis');
COMMIT;
