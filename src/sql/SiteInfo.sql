-- VREC: the suite's program versions (Startmeny.hamptaversion).
CREATE DATABASE IF NOT EXISTS SiteInfo;
USE SiteInfo;

CREATE TABLE IF NOT EXISTS ProgramVersionReg (
  Programnamn VARCHAR(50) NOT NULL PRIMARY KEY, AktuellVersion VARCHAR(20));
