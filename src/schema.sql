-- Floor Master's database, table and site user; safe to apply on every start.
CREATE DATABASE IF NOT EXISTS CAS;
CREATE TABLE IF NOT EXISTS CAS.FLOORMSTR (
    FLOOR_CODE INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    FLOOR_DESC VARCHAR(48) NOT NULL
);
CREATE USER IF NOT EXISTS 'floormaster'@'localhost' IDENTIFIED BY 'floormaster';
GRANT SELECT, INSERT, UPDATE ON CAS.FLOORMSTR TO 'floormaster'@'localhost';
