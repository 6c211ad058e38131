-- Systemdatenbank MikroSystem.mdb: Texte der Oberfläche in acht Sprachen (T0 = Deutsch)
CREATE TABLE Multiling (
    Text_ID INTEGER PRIMARY KEY,
    HashCode INTEGER,
    T0 TEXT, T1 TEXT, T2 TEXT, T3 TEXT, T4 TEXT, T5 TEXT, T6 TEXT, T7 TEXT
);
CREATE INDEX HashCode_IX ON Multiling (HashCode);

CREATE TABLE MultilingElemente (
    FormName VARCHAR(50),
    ControlName VARCHAR(255),
    TextID INTEGER
);
CREATE INDEX FormName_IX ON MultilingElemente (FormName);
