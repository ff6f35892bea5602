-- VREC: the protection-info register (SkyddsinfoReg).
CREATE DATABASE IF NOT EXISTS Recept;
USE Recept;

CREATE TABLE IF NOT EXISTS Skyddsinfo (
  Receptnr VARCHAR(30) NOT NULL PRIMARY KEY, Skyddsblad VARCHAR(100), Parm VARCHAR(50));
