-- VREC: the recipe database (receptdatabas). Dates are stored as the text the program writes (yyyy-MM-dd).
CREATE DATABASE IF NOT EXISTS Recept1;
USE Recept1;

CREATE TABLE IF NOT EXISTS recept (
  MyTimeStamp VARCHAR(30) NOT NULL PRIMARY KEY,
  Receptnr VARCHAR(30), Ordning INT, Version VARCHAR(20), Receptnamn VARCHAR(100),
  Prodnr VARCHAR(30), Prodnamn VARCHAR(100), Vikt DOUBLE, Extratext VARCHAR(200), StVikt1 DOUBLE,
  LagerTyp VARCHAR(30), Fargkod VARCHAR(50), Recepttyp VARCHAR(20), Status VARCHAR(20), SiKod VARCHAR(30));

CREATE TABLE IF NOT EXISTS anmarkning (
  receptnr VARCHAR(30) NOT NULL PRIMARY KEY, AnmText TEXT);

CREATE TABLE IF NOT EXISTS Satsark (
  MyTimeStamp VARCHAR(30) NOT NULL PRIMARY KEY,
  Satsnr VARCHAR(20), Datum VARCHAR(10), Receptnr VARCHAR(30), Receptnamn VARCHAR(100),
  Prodnr VARCHAR(30), Prodnamn VARCHAR(100), Extratext VARCHAR(200), Vikt DOUBLE, Satsvikt DOUBLE,
  LagerTyp VARCHAR(30));

CREATE TABLE IF NOT EXISTS Synonymreg (
  Receptnr VARCHAR(30) NOT NULL PRIMARY KEY, Synprodnr VARCHAR(30));

CREATE TABLE IF NOT EXISTS XtrakodReg (
  XtrakodID VARCHAR(30) NOT NULL PRIMARY KEY, Xtrakodnamn VARCHAR(100));

CREATE TABLE IF NOT EXISTS produktemb (
  mytimestamp VARCHAR(30) NOT NULL PRIMARY KEY,
  Receptnr VARCHAR(30), Emballage VARCHAR(100), Extratext VARCHAR(200), Vikt DOUBLE, Tolerans DOUBLE,
  Ovrigt VARCHAR(100), Label VARCHAR(50));

CREATE TABLE IF NOT EXISTS OmtappningsOrder (
  OmtappningsID VARCHAR(20) NOT NULL PRIMARY KEY,
  Regdatum VARCHAR(10), Klardatum VARCHAR(10), Status VARCHAR(20), Produktkod VARCHAR(30),
  Produktnamn VARCHAR(100), Omtappasfran VARCHAR(100), Omtappasfranantal DOUBLE, Omtappasfranvikt DOUBLE,
  Specialvikt INT, Tillemballage VARCHAR(100), Ovrigt VARCHAR(200), Ejstandardetikett INT,
  Hardare VARCHAR(100), Hardarevikt DOUBLE);

-- The number series of getnummer: the number that the next "Next" takes.
CREATE TABLE IF NOT EXISTS Nummerserie (
  Serie VARCHAR(50) NOT NULL PRIMARY KEY, Nummer INT NOT NULL);
