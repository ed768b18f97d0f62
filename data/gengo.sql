-- Sample era table MTB021_元号, eras from 慶応 to 令和, with dates as 'yyyy/MM/dd' text.
-- It has no 略号 column: the program adds and fills it when it opens the file.
-- Make a database from it with: sqlite3 gengo.mdb < data/gengo.sql
CREATE TABLE MTB021_元号 (
    元号ID INTEGER PRIMARY KEY,
    元号 TEXT,
    西暦開始日 TEXT,
    西暦終了日 TEXT,
    西暦開始年 INTEGER,
    最終年度 INTEGER
);
INSERT INTO MTB021_元号 VALUES (259, '慶応', '1865/05/01', '1868/10/22', 1865, 4);
INSERT INTO MTB021_元号 VALUES (260, '明治', '1868/10/23', '1912/07/29', 1868, 45);
INSERT INTO MTB021_元号 VALUES (261, '大正', '1912/07/30', '1926/12/24', 1912, 15);
INSERT INTO MTB021_元号 VALUES (262, '昭和', '1926/12/25', '1989/01/07', 1926, 64);
INSERT INTO MTB021_元号 VALUES (263, '平成', '1989/01/08', '2019/04/30', 1989, 31);
INSERT INTO MTB021_元号 VALUES (264, '令和', '2019/05/01', '9999/12/31', 2019, 9999);
