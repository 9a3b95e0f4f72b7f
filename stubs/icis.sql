-- Stands in for the ICIS/NPDES MySQL database that clsIcis reads (database icis, user icis):
-- stations, their discharge monitoring results and the parameter codes. Loaded by stubs/start
-- into the local MariaDB; re-running it gives the same tables and rows.
CREATE DATABASE IF NOT EXISTS icis;
CREATE USER IF NOT EXISTS 'icis'@'localhost' IDENTIFIED BY 'water';
CREATE USER IF NOT EXISTS 'icis'@'%' IDENTIFIED BY 'water';
GRANT SELECT ON icis.* TO 'icis'@'localhost';
GRANT SELECT ON icis.* TO 'icis'@'%';
USE icis;

DROP TABLE IF EXISTS Stations, Master, PCodes;
CREATE TABLE Stations (Station_ID VARCHAR(20) PRIMARY KEY, Station_Name VARCHAR(80), Station_Type VARCHAR(20),
    Latitude DOUBLE, Longitude DOUBLE, FIPS_Code VARCHAR(5), HUC VARCHAR(12));
CREATE TABLE PCodes (PCode VARCHAR(10) PRIMARY KEY, Anal_Name VARCHAR(80), Units VARCHAR(20));
CREATE TABLE Master (Station_ID VARCHAR(20), Date_Time DATETIME, PCode VARCHAR(10), Result DOUBLE, CCode VARCHAR(10),
    RCode VARCHAR(2), LEW_Pct DOUBLE, Depth_M DOUBLE, Agency VARCHAR(10), Validated TINYINT, Track_ID VARCHAR(20),
    LCode VARCHAR(10), SCode VARCHAR(10), QCode VARCHAR(10));

-- GA0024104 stores its longitude without the minus sign; GA0000000 sits at 0,0; GA0026514 is
-- east of the -85..-84 box.
INSERT INTO Stations VALUES
    ('GA0021601', 'Atlanta R M Clayton WPCP', 'Outfall', 33.8096, -84.4490, '13121', '031300020401'),
    ('GA0024091', 'Griffin Potato Creek WPCP', 'Outfall', 33.2210, -84.2990, '13255', '031300050101'),
    ('GA''O1NEAL', 'O''Neal Creek Plant', 'Outfall', 33.5120, -84.7050, '13077', '031300020702'),
    ('GA0024104', 'Etowah Canton WPCP', 'Outfall', 33.2380, 84.4920, '13057', '031501040201'),
    ('GA0000000', 'Unlocated outfall', 'Outfall', 0, 0, '', ''),
    ('GA0026514', 'Augusta Butler Creek WPCP', 'Outfall', 33.4110, -81.9650, '13245', '030601060501');

INSERT INTO PCodes VALUES
    ('00300', 'Oxygen, dissolved', 'mg/L'),
    ('00665', 'Phosphorus, total', 'mg/L'),
    ('50050', 'Flow, in conduit or thru treatment plant', 'MGD');

-- 2018 and 2021 rows lie outside 2019-01-01..2020-12-31; RCode '<' marks a censored value.
INSERT INTO Master VALUES
    ('GA0021601', '2018-11-15 09:00:00', '00300', 6.8, 'C1', NULL, NULL, NULL, 'EPD', 1, 'T1', NULL, NULL, NULL),
    ('GA0021601', '2019-03-15 09:00:00', '00300', 7.2, 'C1', NULL, NULL, NULL, 'EPD', 1, 'T2', NULL, NULL, NULL),
    ('GA0021601', '2020-07-15 09:00:00', '00300', 5.9, 'C1', NULL, NULL, NULL, 'EPD', 1, 'T3', NULL, NULL, NULL),
    ('GA0021601', '2019-03-15 09:00:00', '00665', 0.05, 'C1', '<', NULL, NULL, 'EPD', 1, 'T4', NULL, NULL, 'U'),
    ('GA0021601', '2020-07-15 09:00:00', '00665', 0.42, 'C1', NULL, NULL, NULL, 'EPD', 1, 'T5', NULL, NULL, NULL),
    ('GA0021601', '2021-02-15 09:00:00', '00665', 0.38, 'C1', NULL, NULL, NULL, 'EPD', 1, 'T6', NULL, NULL, NULL),
    ('GA0024091', '2019-06-01 00:00:00', '50050', 3.1, 'C2', NULL, NULL, NULL, 'EPD', 0, 'T7', NULL, NULL, NULL),
    ('GA0024091', '2020-06-01 00:00:00', '50050', 3.4, 'C2', NULL, NULL, NULL, 'EPD', 0, 'T8', NULL, NULL, NULL),
    ('GA''O1NEAL', '2019-09-10 08:30:00', '00300', 8.1, 'C1', NULL, NULL, NULL, 'EPD', 1, 'T9', NULL, NULL, NULL),
    ('GA''O1NEAL', '2018-09-10 08:30:00', '50050', 0.7, 'C2', NULL, NULL, NULL, 'EPD', 1, 'T10', NULL, NULL, NULL),
    ('GA0024104', '2019-05-05 10:00:00', '00665', 0.9, 'C1', NULL, NULL, NULL, 'EPD', 1, 'T11', NULL, NULL, NULL),
    ('GA0026514', '2019-05-05 10:00:00', '00300', 6.1, 'C1', NULL, NULL, NULL, 'EPD', 1, 'T12', NULL, NULL, NULL);
