-- Rates database (RDD_MASTER): tables read by the GNB engine (Rates.vb); its mortality, BU and WOP rider tables are in ObtaTec.sql and GNRCalcEngine.sql.
-- The figures are placeholders from simple formulas, not a real tariff: rates rise with age and are loaded
-- for smokers, longer cover, shorter deferred periods, escalation and full commission.
-- SyraNor.Quotes.MivoTec.GenCalcEngine: product properties: unit charge a year (fraction), fund management fee (percent), invested share of the premium,
-- annuity expenses (fractions).
CREATE TABLE GNB_Properties (Unit_Charge DOUBLE, FundMgmtFeePercent DOUBLE, BidOfferSpread DOUBLE, InitialExpenseCharge DOUBLE, RenewalExpenseAnnuity DOUBLE, InitialExpenseAnnuity DOUBLE);
INSERT INTO GNB_Properties VALUES (0.006, 1.5, 0.95, 0.03, 0.015, 0.02);
-- SyraNor.Quotes.MivoTec.GenCalcEngine: surrender penalty by whole years remaining (Id 0 to 40): 0.002 a year, at most 0.05.
CREATE TABLE GNB_SurrenderFactors (Id LONG, Rate DOUBLE);
INSERT INTO GNB_SurrenderFactors WITH RECURSIVE r(Id) AS (SELECT 0 UNION ALL SELECT Id + 1 FROM r WHERE Id < 40) SELECT Id, round(min(0.05, 0.002 * Id), 6) FROM r;
-- SyraNor.Quotes.MivoTec.GenCalcEngine: tariff codes per product (GNB_DV, GNB_DZ, GNB_UK): B, the product number, S (single) or L (regular), a letter per
-- commission option, the indexation (percent or BBG).
CREATE TABLE GNB_Cobes (Product VARCHAR(10), CommissionOptionEnum VARCHAR(10), IndexationRate VARCHAR(5), PremiumType VARCHAR(1), Cobe VARCHAR(10));
INSERT INTO GNB_Cobes WITH RECURSIVE x(N) AS (SELECT 0 UNION ALL SELECT N + 1 FROM x WHERE N < 10), y(IndexationRate) AS (SELECT CAST(N AS TEXT) FROM x UNION ALL SELECT 'BBG'), c(Comm, Letter) AS (VALUES ('VP', 'A'), ('VP78', 'B'), ('NP', 'C'), ('DP', 'D'), ('DPLAP', 'E'), ('HP', 'F'), ('LAP', 'G'), ('LAP5', 'H'), ('KP', 'I'), ('SAB', 'J')), g(Product, Number) AS (VALUES ('GNB_DV', 3), ('GNB_DZ', 2), ('GNB_UK', 4)), p(PremiumType) AS (VALUES ('S'), ('L')) SELECT Product, Comm, IndexationRate, PremiumType, 'B' || Number || PremiumType || Letter || IndexationRate FROM y, c, g, p;
-- SyraNor.Quotes.MivoTec.GenCalcEngine: rider tariff codes by premium and benefit indexation (text: percent or BBG): BU riders under CI, WOP riders under WOP.
CREATE TABLE GNB_BenefitCobes (BenefitCode VARCHAR(5), PremiumIndexation VARCHAR(5), BenefitIndexation VARCHAR(5), Cobe VARCHAR(10));
INSERT INTO GNB_BenefitCobes WITH RECURSIVE x(N) AS (SELECT 0 UNION ALL SELECT N + 1 FROM x WHERE N < 10), y(P) AS (SELECT CAST(N AS TEXT) FROM x UNION ALL SELECT 'BBG'), r(BenefitCode, Prefix, B) AS (VALUES ('CI', 'BU', '0'), ('CI', 'BU', '1'), ('CI', 'BU', '3'), ('WOP', 'BW', '0'), ('WOP', 'BW', '1'), ('WOP', 'BW', '3'), ('WOP', 'BW', '5'), ('WOP', 'BW', '7'), ('WOP', 'BW', '10'), ('WOP', 'BW', 'BBG')) SELECT BenefitCode, P, B, Prefix || P || '-' || B FROM y, r;
-- SyraNor.Quotes.MivoTec.GenCalcEngine: share of a premium not allocated, as GNR_DeallocationRates.
CREATE TABLE GNB_DeallocationRates (PremiumType VARCHAR(2), CommissionType VARCHAR(10), Term LONG, MinAmount DOUBLE, MaxAmount DOUBLE, MinRollup LONG, MaxRollup LONG, Rate DOUBLE);
INSERT INTO GNB_DeallocationRates WITH RECURSIVE t(Term) AS (SELECT 0 UNION ALL SELECT Term + 1 FROM t WHERE Term < 35), c(Comm, Share) AS (VALUES ('VP', 1), ('VP78', 0.78), ('NP', 0.5), ('DP', 0.75), ('DPLAP', 0.6), ('HP', 0.5), ('LAP', 0.4), ('LAP5', 0.45), ('KP', 0), ('SAB', 0.25)) SELECT 'SP', Comm, Term, 0, 1000000000, 0, 35, round(0.01 + 0.04 * Share, 6) FROM t, c UNION ALL SELECT 'RP', Comm, Term, 0, 1000000000, 0, 5, round(Share * min(0.5, 0.015 * Term), 6) FROM t, c UNION ALL SELECT 'RP', Comm, Term, 0, 1000000000, 6, 35, round(0.01 + 0.01 * Share, 6) FROM t, c;
