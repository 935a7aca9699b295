-- The schema of the patients database (SQLite), applied when the database file is new.
CREATE TABLE Patients (
    PatientID INTEGER PRIMARY KEY AUTOINCREMENT,
    PatientNumber VARCHAR(20),
    FirstName VARCHAR(50),
    LastName VARCHAR(50),
    BirthDate DATETIME,
    Street VARCHAR(255),
    City VARCHAR(255),
    Zip VARCHAR(255),
    Notes TEXT,
    PatientCode VARCHAR(255)
);
