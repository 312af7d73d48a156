-- Rates database (RDD_MASTER): tables read by the FKP engine (Rates.vb).
-- The figures are placeholders from simple formulas, not a real tariff: rates rise with age and are loaded
-- for smokers, longer cover, shorter deferred periods, escalation and full commission.
-- FKP product properties, tariff codes by commission option and fund charges (a fraction a year).
CREATE TABLE FKP_Properties (BidOfferSpread DOUBLE, RenewalExpenseAnnuity DOUBLE, InitialExpenseAnnuity DOUBLE);
INSERT INTO FKP_Properties VALUES (0, 0.015, 0.02);
CREATE TABLE FKP_Cobes (CommissionOptionEnum VARCHAR(10), Cobe VARCHAR(10));
INSERT INTO FKP_Cobes VALUES ('VP', 'B6AO'), ('DP', 'B6BO'), ('HP', 'B6CO'), ('KP', 'B6DO');
CREATE TABLE FKP_FundCharges (Name VARCHAR(50), Code VARCHAR(10), [Value] DOUBLE, [Order] LONG, assetClass VARCHAR(50));
INSERT INTO FKP_FundCharges VALUES ('XSEDD', 'XSEDD', 0.015, 1, ''), ('XSEDB', 'XSEDB', 0.015, 2, ''), ('XAERA', 'XAERA', 0.015, 3, ''), ('XJPRD', 'XJPRD', 0.015, 4, ''), ('XSECM', 'XSECM', 0.015, 5, ''), ('XSEBM', 'XSEBM', 0.015, 6, ''), ('XSEAM', 'XSEAM', 0.015, 7, ''), ('XFTPI', 'XFTPI', 0.015, 8, ''), ('XUPPB', 'XUPPB', 0.015, 9, ''), ('XSKN5', 'XSKN5', 0.015, 10, ''), ('XSEIP', 'XSEIP', 0.015, 11, ''), ('XSEIT', 'XSEIT', 0.015, 12, ''), ('XSDIT', 'XSDIT', 0.015, 13, ''), ('XSSIT', 'XSSIT', 0.015, 14, ''), ('XSEDE', 'XSEDE', 0.015, 15, ''), ('XFDEE', 'XFDEE', 0.015, 16, ''), ('XTNUS', 'XTNUS', 0.015, 17, ''), ('XINAE', 'XINAE', 0.015, 18, ''), ('XSEIE', 'XSEIE', 0.015, 19, ''), ('XMLEM', 'XMLEM', 0.015, 20, ''), ('XSDIV', 'XSDIV', 0.015, 21, ''), ('XSKN4', 'XSKN4', 0.015, 22, ''), ('XSETH', 'XSETH', 0.015, 23, ''), ('XSGRN', 'XSGRN', 0.015, 24, ''), ('XSKN1', 'XSKN1', 0.015, 25, ''), ('XSKN3', 'XSKN3', 0.015, 26, '');
