-- Stand-in for an SCCM site database, for the SQL Server stand-in (stubs/SqlServer) on MariaDB:
-- the two views that SCCM поиск reads, as tables with sample rows, and the two T-SQL
-- functions that its query calls.
DROP DATABASE IF EXISTS SMS_LAB;
CREATE DATABASE SMS_LAB CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE OR REPLACE USER 'sccm_reader'@'localhost' IDENTIFIED BY 'sccm-pass';
GRANT SELECT, EXECUTE ON SMS_LAB.* TO 'sccm_reader'@'localhost';
USE SMS_LAB;

CREATE TABLE v_R_System (
    Name0 VARCHAR(64),
    Active0 INT,
    User_Name0 VARCHAR(64),
    User_Domain0 VARCHAR(64),
    last_logon_timestamp0 DATETIME
);

CREATE TABLE v_R_User (
    Windows_NT_Domain0 VARCHAR(64),
    User_Name0 VARCHAR(64),
    Full_User_Name0 VARCHAR(128),
    Distinguished_Name0 VARCHAR(256)
);

INSERT INTO v_R_System VALUES
    ('PC-ACC-01', 1, 'ivanov', 'CORP', '2026-12-01 09:15:00'),
    ('PC-ACC-02', 1, 'petrova', 'CORP', '2026-12-02 10:30:00'),
    ('PC-IT-01', 1, 'jsmith', 'CORP', '2026-11-28 08:05:00'),
    ('LAB-SRV-01', 0, 'admin', 'CORP', NULL),
    ('PC-HR-07', 1, NULL, NULL, '2026-10-15 17:45:00');

INSERT INTO v_R_User VALUES
    ('CORP', 'ivanov', 'Иванов Иван Иванович', 'CN=Иванов Иван Иванович,OU=Бухгалтерия,DC=corp,DC=local'),
    ('CORP', 'petrova', 'Петрова Анна Сергеевна', 'CN=Петрова Анна Сергеевна,OU=Accounting,OU=Staff,DC=corp,DC=local'),
    ('CORP', 'jsmith', 'John Smith', 'CN=John Smith,OU=IT,DC=corp,DC=local'),
    ('CORP', 'admin', 'Administrator', 'CN=Administrator,CN=Users,DC=corp,DC=local');

DELIMITER //
-- T-SQL PATINDEX: the 1-based position of the first match of a LIKE pattern, 0 for none.
CREATE FUNCTION PATINDEX(pattern VARCHAR(256), expression VARCHAR(4000)) RETURNS INT DETERMINISTIC
BEGIN
    DECLARE i INT DEFAULT 1;
    IF expression IS NULL THEN RETURN NULL; END IF;
    IF LEFT(pattern, 1) <> '%' THEN RETURN IF(expression LIKE pattern, 1, 0); END IF;
    WHILE i <= CHAR_LENGTH(expression) DO
        IF SUBSTRING(expression, i) LIKE SUBSTRING(pattern, 2) THEN RETURN i; END IF;
        SET i = i + 1;
    END WHILE;
    RETURN 0;
END //
-- T-SQL CHARINDEX: the 1-based position of needle in expression from start, 0 for none.
CREATE FUNCTION CHARINDEX(needle VARCHAR(256), expression VARCHAR(4000), start INT) RETURNS INT DETERMINISTIC
BEGIN
    RETURN LOCATE(needle, expression, GREATEST(start, 1));
END //
DELIMITER ;
