CREATE TABLE tests (
    SeriesName TEXT PRIMARY KEY,
    IDnumber INTEGER,
    Notes TEXT,
    NumTests INTEGER,
    TestDate DATETIME
);
