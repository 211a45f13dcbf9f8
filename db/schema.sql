-- The DralaRio database on MariaDB (started with lower_case_table_names=1 and utf8mb4).
-- Text columns are NOT NULL DEFAULT '' because the screens put them straight into text boxes.

CREATE TABLE Company (
  Companyname VARCHAR(100) NOT NULL DEFAULT '',
  Companyaddr1 VARCHAR(100) NOT NULL DEFAULT '',
  Companyaddr2 VARCHAR(100) NOT NULL DEFAULT '',
  Companytel VARCHAR(50) NOT NULL DEFAULT '',
  Companyfax VARCHAR(50) NOT NULL DEFAULT '',
  Companymail VARCHAR(50) NOT NULL DEFAULT '',
  Companyweb VARCHAR(50) NOT NULL DEFAULT '',
  Companytax VARCHAR(20) NOT NULL DEFAULT '',
  Companyreg VARCHAR(20) NOT NULL DEFAULT '',
  Beginaccday DATE NULL,
  Runningdoc VARCHAR(1) NOT NULL DEFAULT 'Y',
  Runningdigit INT NOT NULL DEFAULT 5,
  ClearText VARCHAR(1) NOT NULL DEFAULT 'Y',
  Formcolor VARCHAR(1) NOT NULL DEFAULT '1',
  Seekauto VARCHAR(1) NOT NULL DEFAULT 'Y',
  Logclear INT NOT NULL DEFAULT 30
);

CREATE TABLE Docno (
  Maindocref VARCHAR(20) NOT NULL DEFAULT '',
  Maindocrun INT NOT NULL DEFAULT 0,
  Summarydocref VARCHAR(20) NOT NULL DEFAULT '',
  Summarydocrun INT NOT NULL DEFAULT 0,
  Transferdocref VARCHAR(20) NOT NULL DEFAULT '',
  Transferdocrun INT NOT NULL DEFAULT 0,
  Personcoderef VARCHAR(20) NOT NULL DEFAULT '',
  Personcoderun INT NOT NULL DEFAULT 0
);

CREATE TABLE Permission (
  Personcode VARCHAR(50) NOT NULL,
  Formname VARCHAR(50) NOT NULL,
  Canopen TINYINT(1) NOT NULL DEFAULT 1,
  Canadd TINYINT(1) NOT NULL DEFAULT 1,
  Canedit TINYINT(1) NOT NULL DEFAULT 1,
  Candelete TINYINT(1) NOT NULL DEFAULT 1,
  Canprint TINYINT(1) NOT NULL DEFAULT 1,
  Candesign TINYINT(1) NOT NULL DEFAULT 1,
  PRIMARY KEY (Personcode, Formname)
);

CREATE TABLE Accmaincode (
  Accmaincode VARCHAR(15) NOT NULL PRIMARY KEY,
  Accmaindes VARCHAR(150) NOT NULL DEFAULT ''
);

CREATE TABLE Accsubcode (
  Accsubcode VARCHAR(15) NOT NULL PRIMARY KEY,
  Accsubdes VARCHAR(150) NOT NULL DEFAULT '',
  Accmaincode VARCHAR(15) NOT NULL DEFAULT '',
  Accmaindes VARCHAR(150) NOT NULL DEFAULT '',
  Acctype VARCHAR(1) NOT NULL DEFAULT '1',
  Accsort VARCHAR(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE Bookcode (
  Bookcode VARCHAR(15) NOT NULL PRIMARY KEY,
  Bookdes1 VARCHAR(150) NOT NULL DEFAULT '',
  Bookdes2 VARCHAR(150) NOT NULL DEFAULT '',
  Bookdes3 VARCHAR(150) NOT NULL DEFAULT ''
);

CREATE TABLE Projectcode (
  Projectcode VARCHAR(15) NOT NULL PRIMARY KEY,
  Projectdes VARCHAR(150) NOT NULL DEFAULT ''
);

CREATE TABLE Maindata (
  Docno VARCHAR(30) NOT NULL PRIMARY KEY,
  Days DATE NOT NULL,
  Accsubcode VARCHAR(15) NOT NULL DEFAULT '',
  Accsubdes VARCHAR(150) NOT NULL DEFAULT '',
  Accmaincode VARCHAR(15) NOT NULL DEFAULT '',
  Part1 VARCHAR(200) NOT NULL DEFAULT '',
  Part2 VARCHAR(200) NOT NULL DEFAULT '',
  Bookcode VARCHAR(15) NOT NULL DEFAULT '',
  Projectcode VARCHAR(15) NOT NULL DEFAULT '',
  Recvmoney DECIMAL(18,2) NOT NULL DEFAULT 0,
  Paymoney DECIMAL(18,2) NOT NULL DEFAULT 0,
  Refdoc VARCHAR(30) NOT NULL DEFAULT '',
  Comments VARCHAR(150) NOT NULL DEFAULT '',
  KEY (Days),
  KEY (Refdoc)
);

CREATE TABLE Summarydata (
  Docno VARCHAR(30) NOT NULL PRIMARY KEY,
  Years INT NOT NULL,
  Days DATE NOT NULL,
  Accsubcode VARCHAR(15) NOT NULL DEFAULT '',
  Accsubdes VARCHAR(150) NOT NULL DEFAULT '',
  Accmaincode VARCHAR(15) NOT NULL DEFAULT '',
  Part1 VARCHAR(200) NOT NULL DEFAULT '',
  Part2 VARCHAR(200) NOT NULL DEFAULT '',
  Bookcode VARCHAR(15) NOT NULL DEFAULT '',
  Projectcode VARCHAR(15) NOT NULL DEFAULT '',
  Recvmoney DECIMAL(18,2) NOT NULL DEFAULT 0,
  Paymoney DECIMAL(18,2) NOT NULL DEFAULT 0,
  Comments VARCHAR(150) NOT NULL DEFAULT '',
  KEY (Years)
);

CREATE TABLE Transfermoney (
  Docno VARCHAR(30) NOT NULL PRIMARY KEY,
  Days DATE NOT NULL,
  Accsubcode VARCHAR(15) NOT NULL DEFAULT '',
  Accsubdes VARCHAR(150) NOT NULL DEFAULT '',
  Accmaincode VARCHAR(15) NOT NULL DEFAULT '',
  Part1 VARCHAR(200) NOT NULL DEFAULT '',
  Part2 VARCHAR(200) NOT NULL DEFAULT '',
  Bookcodesrc VARCHAR(15) NOT NULL DEFAULT '',
  Bookdessrc VARCHAR(460) NOT NULL DEFAULT '',
  Bookcodedes VARCHAR(15) NOT NULL DEFAULT '',
  Bookdesdes VARCHAR(460) NOT NULL DEFAULT '',
  Projectcode VARCHAR(15) NOT NULL DEFAULT '',
  Transmoney DECIMAL(18,2) NOT NULL DEFAULT 0,
  Comments VARCHAR(150) NOT NULL DEFAULT '',
  KEY (Days)
);

CREATE TABLE DashboardSetup (
  Accmaincodeincome VARCHAR(15) NOT NULL DEFAULT '',
  Accmaindesincome VARCHAR(150) NOT NULL DEFAULT '',
  Accmaincodepayment VARCHAR(15) NOT NULL DEFAULT '',
  Accmaindespayment VARCHAR(150) NOT NULL DEFAULT ''
);

-- One row for every add, edit, delete, print and design (SaveLog).
CREATE TABLE Programlog (
  Logid INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Logtime DATETIME NOT NULL,
  Personcode VARCHAR(50) NOT NULL DEFAULT '',
  Formtext VARCHAR(200) NOT NULL DEFAULT '',
  Formname VARCHAR(50) NOT NULL DEFAULT '',
  Docno VARCHAR(30) NOT NULL DEFAULT '',
  Logmode VARCHAR(1) NOT NULL DEFAULT ''
);

CREATE VIEW View_Maindata AS
  SELECT m.*, a.Accmaindes, b.Bookdes1, b.Bookdes2, b.Bookdes3, p.Projectdes
  FROM Maindata m
  LEFT JOIN Accmaincode a ON a.Accmaincode = m.Accmaincode
  LEFT JOIN Bookcode b ON b.Bookcode = m.Bookcode
  LEFT JOIN Projectcode p ON p.Projectcode = m.Projectcode;

CREATE VIEW View_summarydata AS
  SELECT s.*, a.Accmaindes, b.Bookdes1, b.Bookdes2, b.Bookdes3, p.Projectdes
  FROM Summarydata s
  LEFT JOIN Accmaincode a ON a.Accmaincode = s.Accmaincode
  LEFT JOIN Bookcode b ON b.Bookcode = s.Bookcode
  LEFT JOIN Projectcode p ON p.Projectcode = s.Projectcode;

-- The rows the program finds: the one Company and Docno row, and the main accounts, which no
-- screen of this part of the program keeps.
INSERT INTO Company (Companyname, Beginaccday, Runningdoc, Runningdigit, ClearText, Formcolor, Seekauto, Logclear)
  VALUES ('บริษัทตัวอย่าง', '2026-01-01', 'Y', 5, 'Y', '3', 'Y', 30);
INSERT INTO Docno (Maindocref, Summarydocref, Transferdocref, Personcoderef)
  VALUES ('MD', 'SD', 'TF', 'PS');
INSERT INTO Accmaincode (Accmaincode, Accmaindes) VALUES
  ('100', 'รายได้'),
  ('200', 'ค่าใช้จ่าย'),
  ('300', 'ยอดยกมา'),
  ('400', 'เงินโอนระหว่างสมุด');
