-- Lanroto05 (shared, Daten\Lanroto05.mdb): the colour scheme that SchemaDarstellung.lesen reads
-- from the first row, as OLE colours (red + 256 * green + 65536 * blue). Notizfarbe is not in the
-- adapter's SELECT, but DBAccess reads with SELECT * and Schultag/Jahresplan ask for it by name.
CREATE TABLE Darstellungschema (
    Aufsichtfarbe INT, Feiertagfarbe INT, Ferienfarbe INT, FixedRightBackFarbe INT, FixedRightFarbe INT,
    FreieTageBackfarbe INT, JahresplanBackfarbe INT, KalenderBlattFarbe INT, Klassenfahrtfarbe INT,
    Krankheitfarbe INT NOT NULL PRIMARY KEY, SonntagFarbe INT, SonntagFerienFarbe INT, SonntagFixedFarbe INT,
    SpaltenhintergrundFarbe INT, Weiterbildungfarbe INT, ZweiteZeileHintergrundFarbe INT, Notizfarbe INT);
INSERT INTO Darstellungschema VALUES (
    14737632,  -- Aufsicht: light grey
    255,       -- Feiertag: red
    32768,     -- Ferien: green
    14480885,  -- FixedRightBack: the beige the code uses as its default background
    0,         -- FixedRight: black
    14745599,  -- FreieTageBack: light yellow
    16777215,  -- JahresplanBack: white
    0,         -- KalenderBlatt: black
    16711680,  -- Klassenfahrt: blue
    192,       -- Krankheit: dark red
    255,       -- Sonntag: red
    128,       -- SonntagFerien: maroon
    255,       -- SonntagFixed: red
    15461355,  -- Spaltenhintergrund: light grey
    8388736,   -- Weiterbildung: purple
    16777184,  -- ZweiteZeileHintergrund: light cyan
    11920639); -- Notiz: moccasin
