-- isodb.mdb, the isotope library that radion_composer reads, in Access (Jet) SQL: the tables and
-- columns its queries use, and a few isotopes. iZA = Z * 10000 + A * 10 + El; El is 0 for a
-- ground state and 1 for a metastable one. Energies in keV, intensities in %.
CREATE TABLE parents (Symb TEXT(3), Z INTEGER, A INTEGER, El INTEGER, TStr TEXT(32), AbundStr TEXT(16), iZA INTEGER);
CREATE TABLE gammas (iZA INTEGER, Eg DOUBLE, IgStr TEXT(32), Ig DOUBLE);
CREATE TABLE Xintensities (iZA INTEGER, XCode TEXT(16), IntStr TEXT(32), [Int] DOUBLE);
CREATE TABLE XRays (XCode TEXT(16), Energy DOUBLE);
INSERT INTO parents VALUES ('K', 19, 40, 0, '1.248E+9 y', '0.0117', 190400);
INSERT INTO parents VALUES ('Co', 27, 60, 0, '5.2714 y', '', 270600);
INSERT INTO parents VALUES ('Cs', 55, 137, 0, '30.08 y', '', 551370);
INSERT INTO parents VALUES ('Ba', 56, 137, 1, '2.552 m', '', 561371);
INSERT INTO parents VALUES ('Am', 95, 241, 0, '432.6 y', '', 952410);
INSERT INTO gammas VALUES (190400, 1460.82, '10.66', 10.66);
INSERT INTO gammas VALUES (270600, 1173.228, '99.85', 99.85);
INSERT INTO gammas VALUES (270600, 1332.492, '99.9826', 99.9826);
INSERT INTO gammas VALUES (551370, 661.657, '85.10', 85.1);
INSERT INTO gammas VALUES (561371, 661.657, '89.90', 89.9);
INSERT INTO gammas VALUES (952410, 26.3446, '2.27', 2.27);
INSERT INTO gammas VALUES (952410, 59.5409, '<b>35.9</b>', 35.9);
INSERT INTO Xintensities VALUES (551370, 'BaKa2', '1.99', 1.99);
INSERT INTO Xintensities VALUES (551370, 'BaKa1', '3.64', 3.64);
INSERT INTO Xintensities VALUES (551370, 'BaKb', '1.34', 1.34);
INSERT INTO Xintensities VALUES (952410, 'NpLa', '13.1', 13.1);
INSERT INTO Xintensities VALUES (952410, 'NpLb', '18.8', 18.8);
INSERT INTO Xintensities VALUES (952410, 'NpLg', '4.8', 4.8);
INSERT INTO XRays VALUES ('BaKa2', 31.817);
INSERT INTO XRays VALUES ('BaKa1', 32.194);
INSERT INTO XRays VALUES ('BaKb', 36.4);
INSERT INTO XRays VALUES ('NpLa', 13.9);
INSERT INTO XRays VALUES ('NpLb', 17.8);
INSERT INTO XRays VALUES ('NpLg', 20.8);
