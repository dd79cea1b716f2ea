-- Lanroto06 (shared, Daten\Lanroto06.mdb, made from Lanroto06.wlnk by NeuerBenutzer.Neu): the
-- users, their passwords and data folders (Grundeinstellungen, OleDbConnection6). Passwords are
-- kept as typed, as Passwort.Lesen/Proba/Speichern read and write them.
CREATE TABLE Grundeinstellungen (
    Benutzer VARCHAR(30) NOT NULL PRIMARY KEY,
    Passwort VARCHAR(10),
    Dateiname VARCHAR(255));
-- The placeholder that NeuerBenutzer.LeerDatei looks for: while it is there, the sign-in form opens
-- the new-user form, which renames it to the first user (NeueBenutzerPfad, Passwort.Speichern).
-- Without a password nobody can sign in under it.
INSERT INTO Grundeinstellungen (Benutzer, Passwort, Dateiname) VALUES ('neuerbenutzer', NULL, NULL);
-- The example user the new-user form names; its files are Daten\Beispiel\Lanroto0*.mdb.
INSERT INTO Grundeinstellungen (Benutzer, Passwort, Dateiname) VALUES ('Beispiel', 'beispiel', 'Beispiel');
