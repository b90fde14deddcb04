-- Stand-in for the radius database of the wifi hotspot: the tables and columns that the client's
-- SQL reads (Prepagata_Wifi), the internav user, and a few cards (see README).
CREATE DATABASE IF NOT EXISTS radius;
CREATE DATABASE IF NOT EXISTS gestionale;
USE radius;
DROP TABLE IF EXISTS prepagate, radreply, radcheck, radacct;
CREATE TABLE prepagate (id VARCHAR(32) PRIMARY KEY, codice_sms VARCHAR(32), roaming VARCHAR(3));
CREATE TABLE radreply (id INT AUTO_INCREMENT PRIMARY KEY, UserName VARCHAR(64), Attribute VARCHAR(64), op CHAR(2) DEFAULT ':=', Value VARCHAR(253));
CREATE TABLE radcheck (id INT AUTO_INCREMENT PRIMARY KEY, UserName VARCHAR(64), Attribute VARCHAR(64), op CHAR(2) DEFAULT ':=', Value VARCHAR(253));
CREATE TABLE radacct (RadAcctId BIGINT AUTO_INCREMENT PRIMARY KEY, UserName VARCHAR(64), AcctSessionTime INT);
DROP TABLE IF EXISTS gestionale.internav;
CREATE TABLE gestionale.internav (id INT AUTO_INCREMENT PRIMARY KEY, tessera VARCHAR(32), durata INT);

-- Cards of the hotspot NAS "HOT": no limit; 10 minutes of 15 left; time used up; expired.
INSERT INTO prepagate VALUES ('WIFI00000001', '1001', 'HOT'), ('WIFI00000002', '1002', 'HOT'),
  ('WIFI00000003', '1003', 'HOT'), ('WIFI00000004', '1004', 'HOT');
INSERT INTO radcheck (UserName, Attribute, Value) VALUES ('WIFI00000002', 'Max-All-Session', '900'),
  ('WIFI00000003', 'Max-All-Session', '600'), ('WIFI00000004', 'Max-All-Session', '900');
INSERT INTO radacct (UserName, AcctSessionTime) VALUES ('WIFI00000002', 240), ('WIFI00000003', 400);
INSERT INTO gestionale.internav (tessera, durata) VALUES ('WIFI00000002', 60), ('WIFI00000003', 200);
INSERT INTO radreply (UserName, Attribute, Value) VALUES ('WIFI00000004', 'WISPr-Session-Terminate-Time', '2020-01-31T23:59:59'),
  ('WIFI00000002', 'WISPr-Session-Terminate-Time', '2099-12-31T23:59:59');

CREATE USER IF NOT EXISTS 'internav'@'localhost' IDENTIFIED BY 'internav';
CREATE USER IF NOT EXISTS 'internav'@'127.0.0.1' IDENTIFIED BY 'internav';
GRANT SELECT ON radius.* TO 'internav'@'localhost', 'internav'@'127.0.0.1';
GRANT SELECT ON gestionale.* TO 'internav'@'localhost', 'internav'@'127.0.0.1';
