-- Thread database of Goblen Designer (mouline.mdb, a SQLite file): the palettes and their
-- colours, and the four makers' thread tables that Cautare mouline searches.
CREATE TABLE tblPaleta (IDPaleta INTEGER PRIMARY KEY AUTOINCREMENT, NumePaleta TEXT);
CREATE TABLE tblCulori (IDCuloare INTEGER PRIMARY KEY AUTOINCREMENT, IDPaleta INTEGER, CodFurnizor TEXT, Nume TEXT, Red INTEGER, Green INTEGER, Blue INTEGER);
CREATE TABLE tblAnchor (Cod TEXT, Nume TEXT, Red INTEGER, Green INTEGER, Blue INTEGER);
CREATE TABLE tblCoates (Cod TEXT, Nume TEXT, Red INTEGER, Green INTEGER, Blue INTEGER);
CREATE TABLE tblDMC (Cod TEXT, Nume TEXT, Red INTEGER, Green INTEGER, Blue INTEGER);
CREATE TABLE tblMadeira (Cod TEXT, Nume TEXT, Red INTEGER, Green INTEGER, Blue INTEGER);

INSERT INTO tblPaleta (NumePaleta) VALUES ('DMC de baza');
INSERT INTO tblCulori (IDPaleta, CodFurnizor, Nume, Red, Green, Blue) VALUES
 (1, '310', 'Negru', 0, 0, 0),
 (1, 'B5200', 'Alb', 255, 255, 255),
 (1, '321', 'Rosu', 199, 43, 59),
 (1, '797', 'Albastru', 19, 71, 125),
 (1, '699', 'Verde', 5, 101, 23),
 (1, '444', 'Galben', 255, 214, 0);

INSERT INTO tblAnchor VALUES ('403', 'Black', 0, 0, 0), ('1', 'White', 255, 255, 255),
 ('46', 'Red', 200, 30, 45), ('133', 'Blue', 20, 60, 140), ('923', 'Green', 10, 100, 40),
 ('291', 'Yellow', 250, 210, 20), ('358', 'Brown', 120, 70, 40);
INSERT INTO tblCoates VALUES ('8403', 'Black', 5, 5, 5), ('8001', 'White', 250, 250, 250),
 ('8046', 'Red', 190, 35, 50), ('8133', 'Blue', 25, 65, 135), ('8923', 'Green', 15, 95, 45),
 ('8291', 'Yellow', 245, 205, 30);
INSERT INTO tblDMC VALUES ('310', 'Black', 0, 0, 0), ('B5200', 'Snow White', 255, 255, 255),
 ('321', 'Red', 199, 43, 59), ('797', 'Royal Blue', 19, 71, 125), ('699', 'Green', 5, 101, 23),
 ('444', 'Lemon Dark', 255, 214, 0), ('433', 'Brown Medium', 122, 69, 31);
INSERT INTO tblMadeira VALUES ('2400', 'Black', 10, 10, 10), ('2401', 'White', 245, 245, 245),
 ('0210', 'Red', 205, 40, 50), ('0912', 'Blue', 30, 70, 130), ('1303', 'Green', 20, 110, 40),
 ('0108', 'Yellow', 250, 200, 10);
