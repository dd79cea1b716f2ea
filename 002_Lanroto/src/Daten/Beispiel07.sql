-- Example data of user "Beispiel" for Lanroto07 (after Lanroto07.sql): lesson texts, and a note on
-- a free period.
INSERT INTO Stunden7 (Datum, Stunde, Vorhaben1, Durchgefuehrt1, Plan1, Bemerkung1) VALUES
    ('2003-09-01', 1, 'Märchen: Merkmale sammeln', 'Rumpelstilzchen gelesen, Merkmale an der Tafel gesammelt', 'Klassenarbeit am 26.9. ankündigen', 'Lesebücher mitbringen lassen'),
    ('2003-09-02', 1, 'Brüche erweitern und kürzen', 'Erweitern an Beispielen geübt', 'Kürzen, Übungsblatt 2', NULL),
    ('2003-09-03', 5, 'Unit 1: Vocabulary', NULL, 'Vokabeltest am 19.9.', NULL),
    ('2003-09-05', 6, NULL, NULL, NULL, 'Elternabend 5a um 19 Uhr');
