-- Lanroto02 (per user, Daten\<Benutzer>\Lanroto02.mdb; template Lanroto02.llnk): the user's
-- school data, all on frmAdoConnection's OleDbConnection2. Columns, types and keys follow the
-- adapters' commands and parameter types: VarWChar = VARCHAR, DBDate = DATETIME (kept as text
-- 'yyyy-mm-dd', the form stubs/OleDb.vb binds), SmallInt = SMALLINT, Integer = INT,
-- UnsignedTinyInt = TINYINT, Double = DOUBLE, Single = REAL, Boolean = BIT. As in Jet, a Yes/No
-- column holds no NULL: a NULL written becomes 0.

CREATE TABLE Fach (fach VARCHAR(15) NOT NULL, jahr VARCHAR(4) NOT NULL, PRIMARY KEY (fach, jahr));
CREATE TABLE Klasse (klasse VARCHAR(15) NOT NULL, roberstufe VARCHAR(4), jahr VARCHAR(4) NOT NULL, PRIMARY KEY (jahr, klasse));
CREATE TABLE Raum (raum VARCHAR(15) NOT NULL, jahr VARCHAR(4) NOT NULL, PRIMARY KEY (jahr, raum));
CREATE TABLE AufsichtRaum (aufsichtraum VARCHAR(20) NOT NULL, jahr VARCHAR(4) NOT NULL, PRIMARY KEY (aufsichtraum, jahr));
-- datum: end of the first half-year of the school year ending in jahr (Schuljahr.HalbjahrDatum).
CREATE TABLE Halbjahr (datum DATETIME NOT NULL, jahr VARCHAR(4) NOT NULL, PRIMARY KEY (datum, jahr));

-- Lessons (Stunde 1-10) and supervisions (Stunde 11-20) per date.
CREATE TABLE Stunden (
    Datum DATETIME NOT NULL,
    Stunde TINYINT NOT NULL,
    Fach VARCHAR(15), Klasse VARCHAR(15), Raum VARCHAR(15), Aufsichtsbereich VARCHAR(15),
    Farbe INT, Woche VARCHAR(3),
    Notiz BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
    Vorhaben VARCHAR(255), Durchgefuehrt VARCHAR(255), Plan VARCHAR(255), Bemerkung VARCHAR(255),
    PRIMARY KEY (Datum, Stunde));

-- The teacher's free days: 1 in the column of the reason.
CREATE TABLE FreieTage (Datum DATETIME NOT NULL PRIMARY KEY, Klassenfahrt SMALLINT, Krankheit SMALLINT, Weiterbildung SMALLINT);

-- Assessments per class and subject; Klasse = Fach = 'Notendurchschnitt' are the average columns.
CREATE TABLE Beurteilungen (
    Fach VARCHAR(20) NOT NULL, Klasse VARCHAR(20) NOT NULL, NotenNr SMALLINT NOT NULL,
    Datum DATETIME, Gewichtung DOUBLE, Kommentar VARCHAR(200), Kuerzel VARCHAR(5), Notenart VARCHAR(30),
    Korrekturmethode VARCHAR(6), MaxPunkteFehler SMALLINT, Notenschluessel VARCHAR(50),
    PRIMARY KEY (Fach, Klasse, NotenNr));

-- Marks; NotenNr 0 makes a student a member of a class and subject for the school year of Datum,
-- NotenNr -1 holds a student without subject (Import, Pool).
CREATE TABLE NotenDaten (
    schuelernummer SMALLINT NOT NULL, NotenNr INT NOT NULL, "Note" VARCHAR(5),
    Nachschreiber BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
    letztesZeugnis VARCHAR(3), Klasse VARCHAR(10) NOT NULL, Fach VARCHAR(15) NOT NULL, Datum DATETIME NOT NULL,
    Bemerkung VARCHAR(255), Bezeichnung VARCHAR(30), Punkte VARCHAR(5),
    PRIMARY KEY (Datum, Fach, Klasse, NotenNr, schuelernummer));

CREATE TABLE SchuelerDaten (
    schuelernummer INT NOT NULL PRIMARY KEY,
    m_w VARCHAR(1), Strasse VARCHAR(30), PLZ VARCHAR(5), Wohnort VARCHAR(30), Telefon VARCHAR(20), Handy VARCHAR(20),
    Fax VARCHAR(30), "e-mail" VARCHAR(30), geborenin VARCHAR(50),
    VornameErzBerech VARCHAR(50), AnredeErzBerech VARCHAR(30), StrasseErzBerech VARCHAR(30), PLZErzBerech VARCHAR(6),
    WohnortErzBerech VARCHAR(30), TelefonErzBerech VARCHAR(20),
    VornameErzBerech2 VARCHAR(50), AnredeErzBerech2 VARCHAR(30), StrasseErzBerech2 VARCHAR(30), PLZErzBerech2 VARCHAR(6),
    WohnortErzBerech2 VARCHAR(30), TelefonErzBerech2 VARCHAR(20),
    Bemerkung VARCHAR(255));

CREATE TABLE AnwesenheitsDaten (
    Datum DATETIME NOT NULL, Stunde TINYINT NOT NULL, schuelernummer SMALLINT NOT NULL,
    Klasse VARCHAR(10), Fach VARCHAR(15),
    Fehlt BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
    Entschuldigt BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
    FehltVon VARCHAR(10), FehltBis VARCHAR(10), Bemerkung VARCHAR(255),
    PRIMARY KEY (Datum, Stunde, schuelernummer));

-- The owner's settings and registration. KundenNummerIntern is not in the adapter's commands, but
-- Verwaltung.BenutzerRegUebernehmen writes it, and DBAccess reads with SELECT *.
CREATE TABLE Rozpoznawcza (
    Benutzer VARCHAR(30) NOT NULL, Bundesland VARCHAR(30) NOT NULL,
    Passwort VARCHAR(10), Dateiname VARCHAR(255), Anrede VARCHAR(10),
    Besitzername VARCHAR(60), Besitzervorname VARCHAR(30), Besitzeremailadresse VARCHAR(30), Besitzergeburtstag DATETIME,
    Gebdatanzeigen BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
    mitSamstag BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
    Nachschreibenanzeigen BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
    noteunter4 REAL, letztesreorg DATETIME,
    KundenNummer VARCHAR(34), PHN VARCHAR(34), RegistrierNummer VARCHAR(34), KundenNummerIntern VARCHAR(34),
    PRIMARY KEY (Benutzer, Bundesland));

-- Rows the program needs before anyone types:
-- the settings row of a new user, which NeuerBenutzer.Speichern2 takes over ("leer") and
-- Verwaltung.BenutzerRegUebernehmen finds after "Gesamte Daten löschen" (Besitzername 'Leer').
-- Schulwoche.WocheMitSamstag reads mitSamstag of the first row. No registration data: a new user
-- starts in the trial.
INSERT INTO Rozpoznawcza (Benutzer, Bundesland, Besitzername, Besitzervorname, Gebdatanzeigen, mitSamstag, Nachschreibenanzeigen, noteunter4)
    VALUES ('leer', 'Berlin', 'Leer', ' ', 1, 0, 1, 4);
-- The eleven average columns of the mark list (Noten.BeurteilungsLeiste, columns 4 to 14 in
-- NotenNr order), in the school year that holds 1.1.2002: Beurteilung.DurchschnittBeurteilung
-- copies them into each new school year. The weights combine written/oral marks (60/40) and the
-- two half-years (50/50).
INSERT INTO Beurteilungen (Fach, Klasse, NotenNr, Datum, Gewichtung, Kommentar, Kuerzel, Notenart) VALUES
    ('Notendurchschnitt', 'Notendurchschnitt', 1, '2002-01-01', 100, 'Notendurchschnitt', 'JZ', 'Jahreszeugnis'),
    ('Notendurchschnitt', 'Notendurchschnitt', 2, '2002-01-01', 100, 'Notendurchschnitt', 'J', 'Jahresnote'),
    ('Notendurchschnitt', 'Notendurchschnitt', 3, '2002-01-01', 60, 'Notendurchschnitt', 'S', 'Ø schriftlich'),
    ('Notendurchschnitt', 'Notendurchschnitt', 4, '2002-01-01', 40, 'Notendurchschnitt', 'M', 'Ø mündlich'),
    ('Notendurchschnitt', 'Notendurchschnitt', 5, '2002-01-01', 50, 'Notendurchschnitt', '2.HJ', '2. Halbjahr'),
    ('Notendurchschnitt', 'Notendurchschnitt', 6, '2002-01-01', 60, 'Notendurchschnitt', '2.S', '2. Halbjahr schriftlich'),
    ('Notendurchschnitt', 'Notendurchschnitt', 7, '2002-01-01', 40, 'Notendurchschnitt', '2.M', '2. Halbjahr mündlich'),
    ('Notendurchschnitt', 'Notendurchschnitt', 8, '2002-01-01', 100, 'Notendurchschnitt', 'ZZ', 'Zwischenzeugnis'),
    ('Notendurchschnitt', 'Notendurchschnitt', 9, '2002-01-01', 50, 'Notendurchschnitt', '1.HJ', '1. Halbjahr'),
    ('Notendurchschnitt', 'Notendurchschnitt', 10, '2002-01-01', 60, 'Notendurchschnitt', '1.S', '1. Halbjahr schriftlich'),
    ('Notendurchschnitt', 'Notendurchschnitt', 11, '2002-01-01', 40, 'Notendurchschnitt', '1.M', '1. Halbjahr mündlich');
