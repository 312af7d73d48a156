-- Rates database (RDD_MASTER): tables read by the GIR engine (Rates.vb).
-- The figures are placeholders from simple formulas, not a real tariff: rates rise with age and are loaded
-- for smokers, longer cover, shorter deferred periods, escalation and full commission.
-- product properties (fee a year, its yearly inflation, simple deferral bonus a year, share of the premium invested).
CREATE TABLE GIR_Properties (PolicyFeeInflation DOUBLE, AnnualPolicyFee DOUBLE, DeferralBonusRate DOUBLE, BidOfferSpread DOUBLE);
INSERT INTO GIR_Properties VALUES (0.02, 60, 0.05, 1);
-- surrender penalty (a share of the premium) by policy year.
CREATE TABLE GIR_SurrenderFactors ([Year] LONG, Factor DOUBLE);
INSERT INTO GIR_SurrenderFactors VALUES (1, 0.05), (2, 0.04), (3, 0.03), (4, 0.02), (5, 0.01);
-- share of the premium invested, one column per initial-commission level: 0.97 less the commission in percent / 100.
CREATE TABLE GIR_DeallocationRate ([COMM_LOC_1_5_IC] DOUBLE, [COMM_LOC_1_0_IC] DOUBLE, [COMM_LOC_0_5_IC] DOUBLE, [COMM_LOC_0_35_IC] DOUBLE, [COMM_LOC_0_15_IC] DOUBLE, [ZERO_COMMISSION] DOUBLE);
INSERT INTO GIR_DeallocationRate VALUES (0.955, 0.96, 0.965, 0.9665, 0.9685, 0.97);
-- tariff codes by commission option, guarantee and trailer, per product version (V, cover type, commission letter, 6).
CREATE TABLE GIR_Cobes (CommissionOption VARCHAR(10), IsGuaranteed YESNO, HasTrailer YESNO, VersionNo DOUBLE, Cobe VARCHAR(10));
INSERT INTO GIR_Cobes VALUES ('KP', 1, 0, 1, 'VAK6'), ('KP', 0, 0, 1, 'VCK6');
-- yearly income as a share of the benefit base by age at income start: 0.005 + 0.0005 * Age.
CREATE TABLE GIR_WithdrawalRates (Age LONG, Rate DOUBLE);
INSERT INTO GIR_WithdrawalRates WITH RECURSIVE r(Age) AS (SELECT 0 UNION ALL SELECT Age + 1 FROM r WHERE Age < 120) SELECT Age, round(0.005 + 0.0005 * Age, 6) FROM r;
-- funds of product version 1 (charges a year, as fractions), in the order the GIR screen lists them: a quote's fund
-- is its position in this list.
CREATE TABLE GIR_Funds (Id LONG, Name VARCHAR(50), [index] LONG, ManagementFee DOUBLE, TrailerManagementFee DOUBLE, UnitCharge DOUBLE, TrailerUnitCharge DOUBLE, Code VARCHAR(10), VersionNo DOUBLE);
INSERT INTO GIR_Funds VALUES (1, 'GIR Chance', 0, 0.01, 0.006, 0.01, 0.01, 'GIRC', 1), (2, 'GIR ausgewogen', 1, 0.015, 0.006, 0.012, 0.012, 'GIRB', 1), (3, 'GIR defensiv', 2, 0.008, 0.006, 0.008, 0.008, 'GIRD', 1);
