-- Example data of user "Beispiel" for Lanroto02 (after Lanroto02.sql), school year 2003/2004 in
-- Berlin (18.8.2003 to 23.6.2004, first half-year to 30.1.2004), written as the program writes it.

-- The settings row, taken over as NeuerBenutzer.Speichern2 takes it over for a new user.
UPDATE Rozpoznawcza SET Benutzer = 'Beispiel', Passwort = 'beispiel', Dateiname = 'Beispiel', Besitzername = 'Beispiel'
    WHERE Benutzer = 'leer';

INSERT INTO Fach (fach, jahr) VALUES ('Deutsch', '2003'), ('Mathematik', '2003'), ('Englisch', '2003');
INSERT INTO Klasse (klasse, roberstufe, jahr) VALUES ('5a', '1-6', '2003'), ('6b', '1-6', '2003'), ('7c', '1-6', '2003');
INSERT INTO Raum (raum, jahr) VALUES ('101', '2003'), ('102', '2003'), ('203', '2003');
INSERT INTO AufsichtRaum (aufsichtraum, jahr) VALUES ('Schulhof', '2003'), ('Flur 1. OG', '2003');
INSERT INTO Halbjahr (datum, jahr) VALUES ('2004-01-30', '2004');

-- The teacher's free days.
INSERT INTO FreieTage (Datum, Klassenfahrt, Krankheit, Weiterbildung) VALUES
    ('2003-11-03', 0, 1, 0), ('2003-11-20', 0, 0, 1),
    ('2004-05-10', 1, 0, 0), ('2004-05-11', 1, 0, 0), ('2004-05-12', 1, 0, 0);

-- The weekly timetable on every school day of the year (holidays and public holidays left free):
-- lessons 1-10, supervisions 11-20 (subject, class and room all name the area).
WITH RECURSIVE tag(d) AS (SELECT '2003-08-18' UNION ALL SELECT date(d, '+1 day') FROM tag WHERE d < '2004-06-23'),
plan(wt, stunde, fach, klasse, raum, farbe) AS (VALUES
    (1, 1, 'Deutsch', '5a', '101', 12648447), (1, 2, 'Deutsch', '5a', '101', 12648447), (1, 4, 'Mathematik', '6b', '102', 12648384),
    (2, 1, 'Mathematik', '6b', '102', 12648384), (2, 3, 'Englisch', '7c', '203', 16769216), (2, 12, 'Schulhof', 'Schulhof', 'Schulhof', 14737632),
    (3, 2, 'Deutsch', '5a', '101', 12648447), (3, 3, 'Mathematik', '6b', '102', 12648384), (3, 5, 'Englisch', '7c', '203', 16769216),
    (4, 1, 'Englisch', '7c', '203', 16769216), (4, 2, 'Deutsch', '5a', '101', 12648447), (4, 4, 'Mathematik', '6b', '102', 12648384),
    (5, 3, 'Deutsch', '5a', '101', 12648447), (5, 4, 'Englisch', '7c', '203', 16769216), (5, 11, 'Flur 1. OG', 'Flur 1. OG', 'Flur 1. OG', 14737632)),
frei(von, bis) AS (VALUES ('2003-10-03', '2003-10-03'), ('2003-12-22', '2004-01-02'), ('2004-02-02', '2004-02-07'),
    ('2004-04-05', '2004-04-16'), ('2004-05-20', '2004-05-21'), ('2004-05-31', '2004-05-31'))
INSERT INTO Stunden (Datum, Stunde, Fach, Klasse, Raum, Farbe, Notiz)
    SELECT d, stunde, fach, klasse, raum, farbe, 0 FROM tag JOIN plan ON wt = CAST(strftime('%w', d) AS INTEGER)
    WHERE NOT EXISTS (SELECT 1 FROM frei WHERE d BETWEEN von AND bis);

-- The average columns of this school year, as Beurteilung.DurchschnittBeurteilung copies them.
INSERT INTO Beurteilungen (Fach, Klasse, NotenNr, Datum, Gewichtung, Kommentar, Kuerzel, Notenart)
    SELECT Fach, Klasse, NotenNr + 11, '2003-08-18', Gewichtung, Kommentar, Kuerzel, Notenart FROM Beurteilungen
    WHERE Klasse = 'Notendurchschnitt' AND Datum = '2002-01-01';
-- Assessments; the first column of a class and subject follows the last average column (22).
INSERT INTO Beurteilungen (Fach, Klasse, NotenNr, Datum, Gewichtung, Kommentar, Kuerzel, Notenart) VALUES
    ('Deutsch', '5a', 23, '2003-09-26', 100, 'Märchen', 'KA1', 'schriftlich'),
    ('Deutsch', '5a', 24, '2003-11-14', 100, 'Gedichtvortrag', 'mdl1', 'muendlich'),
    ('Deutsch', '5a', 25, '2004-03-12', 100, 'Bildergeschichte', 'KA2', 'schriftlich'),
    ('Mathematik', '6b', 23, '2003-09-30', 100, 'Brüche', 'KA1', 'schriftlich'),
    ('Mathematik', '6b', 24, '2003-11-25', 50, 'Dezimalzahlen', 'Test', 'schriftlich'),
    ('Englisch', '7c', 23, '2003-09-19', 50, 'Vocabulary Unit 1', 'Voc1', 'schriftlich'),
    ('Englisch', '7c', 24, '2003-12-05', 100, 'Mitarbeit', 'mdl1', 'muendlich');

-- Class membership (NotenNr 0 for each subject of the year, as Schueler.SchuelerFach writes it),
-- then the marks of the assessments of the class's own subject; Paul Klein must resit KA1.
WITH schueler(nr, klasse, fach) AS (VALUES
    (1, '5a', 'Deutsch'), (2, '5a', 'Deutsch'), (3, '5a', 'Deutsch'), (4, '5a', 'Deutsch'), (5, '5a', 'Deutsch'), (6, '5a', 'Deutsch'),
    (7, '6b', 'Mathematik'), (8, '6b', 'Mathematik'), (9, '6b', 'Mathematik'), (10, '6b', 'Mathematik'), (11, '6b', 'Mathematik'),
    (12, '7c', 'Englisch'), (13, '7c', 'Englisch'), (14, '7c', 'Englisch'), (15, '7c', 'Englisch'), (16, '7c', 'Englisch'))
INSERT INTO NotenDaten (schuelernummer, NotenNr, Klasse, Fach, Datum, Nachschreiber)
    SELECT nr, 0, klasse, Fach.fach, '2003-08-18', 0 FROM schueler JOIN Fach ON Fach.jahr = '2003';
WITH noten(i, n) AS (VALUES (0, '1'), (1, '2+'), (2, '2'), (3, '2-'), (4, '3+'), (5, '3'), (6, '3-'), (7, '4'), (8, '2'), (9, '1-'))
INSERT INTO NotenDaten (schuelernummer, NotenNr, "Note", Nachschreiber, Klasse, Fach, Datum)
    SELECT m.schuelernummer, b.NotenNr,
        CASE WHEN m.schuelernummer = 4 AND b.NotenNr = 23 THEN NULL ELSE n END,
        CASE WHEN m.schuelernummer = 4 AND b.NotenNr = 23 THEN 1 ELSE 0 END, b.Klasse, b.Fach, b.Datum
    FROM NotenDaten m
    JOIN Beurteilungen b ON b.Klasse = m.Klasse AND b.Fach = m.Fach
    JOIN noten ON i = (m.schuelernummer * 7 + b.NotenNr * 3) % 10
    WHERE m.NotenNr = 0 AND ((m.Klasse = '5a' AND m.Fach = 'Deutsch') OR (m.Klasse = '6b' AND m.Fach = 'Mathematik') OR (m.Klasse = '7c' AND m.Fach = 'Englisch'));

INSERT INTO SchuelerDaten (schuelernummer, m_w, Strasse, PLZ, Wohnort, Telefon, VornameErzBerech, AnredeErzBerech, Bemerkung) VALUES
    (1, 'w', 'Lindenstraße 3', '10969', 'Berlin', '030 5550101', 'Petra', 'Frau', 'Sitzt vorn (Brille)'),
    (2, 'm', 'Ahornweg 12', '10965', 'Berlin', '030 5550102', 'Stefan', 'Herr', NULL),
    (3, 'w', 'Kastanienallee 7', '10435', 'Berlin', '030 5550103', 'Claudia', 'Frau', NULL),
    (4, 'm', 'Birkenstraße 21', '10559', 'Berlin', '030 5550104', 'Thomas', 'Herr', NULL),
    (5, 'w', 'Eichendorffstraße 5', '10115', 'Berlin', '030 5550105', 'Sabine', 'Frau', NULL),
    (6, 'm', 'Fliederweg 9', '12043', 'Berlin', '030 5550106', 'Andrea', 'Frau', NULL),
    (7, 'm', NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    (8, 'w', NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    (9, 'm', NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    (10, 'w', NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    (11, 'm', NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    (12, 'w', NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    (13, 'm', NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    (14, 'w', NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    (15, 'm', NULL, NULL, NULL, NULL, NULL, NULL, NULL),
    (16, 'w', NULL, NULL, NULL, NULL, NULL, NULL, NULL);

INSERT INTO AnwesenheitsDaten (Datum, Stunde, schuelernummer, Klasse, Fach, Fehlt, Entschuldigt, FehltVon, FehltBis, Bemerkung) VALUES
    ('2003-09-22', 1, 2, '5a', 'Deutsch', 1, 1, NULL, NULL, 'krank, Attest liegt vor'),
    ('2003-10-07', 1, 8, '6b', 'Mathematik', 1, 0, NULL, NULL, NULL),
    ('2003-11-06', 1, 13, '7c', 'Englisch', 1, 1, '06.11.2003', '07.11.2003', 'Arzttermin');
