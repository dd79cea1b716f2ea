-- Lanroto01 (per user, Daten\<Benutzer>\Lanroto01.mdb; template Lanroto01.llnk): the link of a
-- lesson (Stunden1, frmAdoConnection OleDbConnection1). Read and written through stubs/OleDb.vb.
CREATE TABLE Stunden1 (
    Datum DATETIME NOT NULL,
    Stunde TINYINT NOT NULL,
    HyperLink4 VARCHAR(255),
    PRIMARY KEY (Datum, Stunde));
