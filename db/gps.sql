-- The tables and columns that HH_GPS reads. Columns are named by number, as the program names them.
CREATE DATABASE IF NOT EXISTS gps CHARACTER SET utf8mb4 COLLATE utf8mb4_unicode_ci;
USE gps;

-- Form1 reads the supplier id at index 1 and the password at index 8.
CREATE TABLE IF NOT EXISTS supply (
  識別碼 INT AUTO_INCREMENT PRIMARY KEY,
  `1` VARCHAR(50),
  `2` VARCHAR(100),
  `3` VARCHAR(100),
  `4` VARCHAR(100),
  `5` VARCHAR(100),
  `6` VARCHAR(100),
  `7` VARCHAR(100),
  `8` VARCHAR(100)
);

CREATE TABLE IF NOT EXISTS gpsrequestform (
  識別碼 INT AUTO_INCREMENT PRIMARY KEY,
  `1` VARCHAR(50),
  `102` VARCHAR(50),
  `2` VARCHAR(100),
  `12` VARCHAR(100),
  `101` VARCHAR(100),
  `18` VARCHAR(100),
  `10` VARCHAR(100),
  `15` VARCHAR(100),
  `103` VARCHAR(100),
  `5` DATE,
  `8` DATE,
  `22` DATE,
  `26` DATE,
  `30` DATE,
  `34` DATE,
  `38` DATE,
  `16` DATE,
  `7` DATE,
  `14` TEXT
);
