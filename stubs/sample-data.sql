-- Stand-in sample rows for trying VREC: products, packaging types (EMB), labels, opening stock,
-- and the menu program's version row. Loaded by stubs/start.sh; rows already there are kept.
INSERT IGNORE INTO NMny.produktreg (prodnummer, prodnamn, produkttyp, prisfaktor, emballage, bestpunkt, antiforpack) VALUES
 ('1001', 'Bas vit', 'RAV', 1, '', 50, 1),
 ('1002', 'Pigment röd', 'RAV', 1, '', 10, 1),
 ('1003', 'Härdare H1', 'RAV', 1, '', 20, 1),
 ('1004', 'Lösningsmedel', 'RAV', 1, '', 30, 1),
 ('2001', 'Lack röd 1 l', 'PROD', 1, '1 l plåtburk', 5, 12),
 ('2002', 'Lack röd 5 l', 'PROD', 5, '5 l plåtburk', 2, 4),
 ('E-01', '1 l plåtburk', 'EMB', 0.1, '', 100, 1),
 ('E-05', '5 l plåtburk', 'EMB', 0.4, '', 50, 1),
 ('E-75', '75 ml plast fl', 'EMB', 0.01, '', 500, 1),
 ('LX-R1', 'Etikett röd', 'ETI', 0, '', 100, 1);
INSERT IGNORE INTO NMny.LagerLogg (MyTimeStamp, clientid, Datum, Id, Prodnr, Antal) VALUES
 ('IB-1001', '1', '2026-01-01', 'IB', '1001', 500),
 ('IB-1002', '1', '2026-01-01', 'IB', '1002', 40),
 ('IB-1003', '1', '2026-01-01', 'IB', '1003', 100),
 ('IB-1004', '1', '2026-01-01', 'IB', '1004', 200),
 ('IB-E-01', '1', '2026-01-01', 'IB', 'E-01', 300),
 ('IB-E-05', '1', '2026-01-01', 'IB', 'E-05', 100),
 ('IB-LX-R1', '1', '2026-01-01', 'IB', 'LX-R1', 1000);
INSERT IGNORE INTO SiteInfo.ProgramVersionReg (Programnamn, AktuellVersion) VALUES ('DradariaMeny', '2.3.1');
