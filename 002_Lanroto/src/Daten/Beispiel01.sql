-- Example data of user "Beispiel" for Lanroto01 (applied after Lanroto01.sql; gives Lanroto01.blnk
-- and Daten\Beispiel\Lanroto01.mdb/.wlnk): the link of the first German lesson.
INSERT INTO Stunden1 (Datum, Stunde, HyperLink4) VALUES ('2003-09-01', 1, 'http://www.example.org/maerchen');
