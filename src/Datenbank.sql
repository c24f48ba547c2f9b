-- Schema der Kommissionierung für MySQL/MariaDB (lower_case_table_names=1).
-- Die Schlüssel, die fmEinstellungen über SelectedValue wählt, sind Text.

CREATE TABLE Mandant (
  Mandant VARCHAR(20) NOT NULL PRIMARY KEY,
  Firma1 VARCHAR(100)
);

CREATE TABLE Auftrag_Art (
  Art VARCHAR(20) NOT NULL PRIMARY KEY,
  Bezeichnung VARCHAR(100)
);

CREATE TABLE Lagerort (
  Ort VARCHAR(20) NOT NULL PRIMARY KEY,
  Lager VARCHAR(100),
  Art INT NULL
);

CREATE TABLE Mitarbeiter (
  Mitarbeiter INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Mandant VARCHAR(20),
  Anmeldename VARCHAR(50),
  Passwort VARCHAR(50),
  Art INT
);

CREATE TABLE Artikel (
  Artikel INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Artikelnummer VARCHAR(50),
  EANNummer VARCHAR(50),
  Lagernummer VARCHAR(50),
  Lagerort1 VARCHAR(50),
  Bestand DECIMAL(12,2),
  SNPflicht VARCHAR(5)
);

CREATE TABLE Auftrag (
  Auftrag INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Vorgangsnummer VARCHAR(50),
  Mandant VARCHAR(20),
  Art VARCHAR(20),
  Status INT,
  Vorgangsdatum DATETIME
);

CREATE TABLE Positionen (
  Zaehler INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Auftrag INT,
  Pos INT,
  Artikel INT,
  Anzahl DECIMAL(12,2),
  Lieferanzahl DECIMAL(12,2)
);

CREATE TABLE Zeitmessung (
  Zeitmessung INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mitarbeiter INT,
  art INT,
  auftrag INT,
  lager VARCHAR(20),
  datum DATE,
  login DATETIME,
  logoff DATETIME,
  dauer DATETIME,
  bemerkung VARCHAR(255),
  `update` DATETIME
);

CREATE TABLE Seriennummer (
  Seriennummer_ID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Posten INT,
  Menge DECIMAL(12,2),
  Seriennummer VARCHAR(100),
  Ausgeliefert INT
);

CREATE TABLE Artikel_Ser (
  Artikel INT NOT NULL,
  Seriennummer VARCHAR(100) NOT NULL,
  Menge DECIMAL(12,2),
  PRIMARY KEY (Artikel, Seriennummer)
);
