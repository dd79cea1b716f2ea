-- Lanroto07 (per user; template Lanroto07.llnk): the texts of a lesson or day note, each in up to
-- four pieces of 255 characters (Stunden7, OleDbConnection7; see Stunden.StundenInhalte.speichern).
CREATE TABLE Stunden7 (
    Datum DATETIME NOT NULL,
    Stunde TINYINT NOT NULL,
    Vorhaben1 VARCHAR(255), Vorhaben2 VARCHAR(255), Vorhaben3 VARCHAR(255), Vorhaben4 VARCHAR(255),
    Durchgefuehrt1 VARCHAR(255), Durchgefuehrt2 VARCHAR(255), Durchgefuehrt3 VARCHAR(255), Durchgefuehrt4 VARCHAR(255),
    Plan1 VARCHAR(255), Plan2 VARCHAR(255), Plan3 VARCHAR(255), Plan4 VARCHAR(255),
    Bemerkung1 VARCHAR(255), Bemerkung2 VARCHAR(255), Bemerkung3 VARCHAR(255), Bemerkung4 VARCHAR(255),
    PRIMARY KEY (Datum, Stunde));
