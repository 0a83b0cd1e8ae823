-- The tables that frmMain logs each start to (ShelachToSql) and reads its recommended page from (Mumlatz).
CREATE TABLE IF NOT EXISTS tblCommaTagsEng (
    Mdate DATE,
    Mtime VARCHAR(5),
    Girsa VARCHAR(50)
);

CREATE TABLE IF NOT EXISTS tblMumlatzEng (
    Id INT AUTO_INCREMENT PRIMARY KEY,
    Atar VARCHAR(255)
);
