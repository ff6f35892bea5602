-- VREC: the product database (databasnamn): products and the stock log.
CREATE DATABASE IF NOT EXISTS NMny;
USE NMny;

CREATE TABLE IF NOT EXISTS produktreg (
  prodnummer VARCHAR(30) NOT NULL PRIMARY KEY, prodnamn VARCHAR(100), produkttyp VARCHAR(10),
  prisfaktor DOUBLE, emballage VARCHAR(100), bestpunkt DOUBLE, antiforpack INT);

CREATE TABLE IF NOT EXISTS LagerLogg (
  MyTimeStamp VARCHAR(30) NOT NULL PRIMARY KEY,
  clientid VARCHAR(20), Datum VARCHAR(10), Id VARCHAR(50), Prodnr VARCHAR(30), Antal DECIMAL(18,3));
