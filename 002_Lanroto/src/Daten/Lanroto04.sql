-- Lanroto04 (per user; template Lanroto04.llnk): the students (Schueler, OleDbConnection4).
-- schuelernummer is numbered by the database, as Jet's AutoNumber: the INSERT leaves it out.
CREATE TABLE Schueler (
    schuelernummer INTEGER PRIMARY KEY AUTOINCREMENT,
    Name VARCHAR(30) NOT NULL,
    Vorname VARCHAR(30),
    Gebdat DATETIME,
    NameErzBerech VARCHAR(30),
    NameErzBerech2 VARCHAR(30));
