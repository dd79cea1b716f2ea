-- Example data of user "Beispiel" for Lanroto04 (after Lanroto04.sql): the students of the
-- classes 5a (1-6), 6b (7-11) and 7c (12-16).
INSERT INTO Schueler (schuelernummer, Name, Vorname, Gebdat, NameErzBerech) VALUES
    (1, 'Bauer', 'Anna', '1992-03-14', 'Bauer'), (2, 'Fischer', 'Jonas', '1992-07-02', 'Fischer'),
    (3, 'Hoffmann', 'Lea', '1992-11-23', 'Hoffmann'), (4, 'Klein', 'Paul', '1992-05-09', 'Klein'),
    (5, 'Neumann', 'Marie', '1993-01-17', 'Neumann'), (6, 'Schulz', 'Tim', '1992-09-30', 'Schulz'),
    (7, 'Becker', 'Lukas', '1991-04-12', NULL), (8, 'Koch', 'Sophie', '1991-08-25', NULL),
    (9, 'Lange', 'Felix', '1991-02-03', NULL), (10, 'Richter', 'Emma', '1991-12-11', NULL),
    (11, 'Wolf', 'Leon', '1991-06-19', NULL), (12, 'Braun', 'Hannah', '1990-10-05', NULL),
    (13, 'Krüger', 'Noah', '1990-03-28', NULL), (14, 'Meyer', 'Mia', '1990-07-15', NULL),
    (15, 'Schmidt', 'Ben', '1990-01-22', NULL), (16, 'Zimmermann', 'Lena', '1990-09-08', NULL);
