CREATE TABLE Mano (man_ID INTEGER PRIMARY KEY, man_P TEXT, man_C TEXT, man_D TEXT, man_T TEXT);
CREATE TABLE Remate (rem_ID INTEGER PRIMARY KEY, man_ID INTEGER NOT NULL, rem_Texto TEXT NOT NULL, rem_PC TEXT NOT NULL);
CREATE TABLE ProblemaRemateOpcion (pro_ID INTEGER PRIMARY KEY, man_ID INTEGER NOT NULL, pro_Texto TEXT NOT NULL, pro_Puntos INTEGER NOT NULL);

INSERT INTO Mano VALUES (1, 'AQ962', 'K5', 'AJ74', '83'), (2, 'KJ4', 'Q10876', '95', 'A72');
INSERT INTO Remate VALUES (1, 1, '1D', 'S'), (2, 1, 'PASS', 'W'), (3, 1, '1C', 'N'), (4, 1, 'PASS', 'E'),
    (5, 2, '1NT', 'W'), (6, 2, 'X', 'N'), (7, 2, 'XX', 'E');
INSERT INTO ProblemaRemateOpcion (man_ID, pro_Texto, pro_Puntos) VALUES (1, '1P', 10), (1, '2D', 6), (1, '1NT', 4),
    (2, 'PASS', 10), (2, '2T', 5);
