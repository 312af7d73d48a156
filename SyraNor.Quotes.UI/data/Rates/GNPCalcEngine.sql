-- Rates database (RDD_MASTER): tables read by the GNP engine (Rates.vb); its growth rates (code GNP) are in
-- ObtaTec.sql, its death, disability, critical-illness, annuity mortality, BU_Rider and WOP_Rider tables in
-- ObtaTec.sql and GNRCalcEngine.sql.
-- The figures are placeholders from simple formulas, not a real tariff: charges fall with the commission share.
-- product properties: FENTATIA guarantee charge a year, share of a unit allocation that buys units, policy fee a
-- month, loyalty bonus at each anniversary from the sixth (share of the fund), annuity expenses (fractions), interest of
-- the illustrated and of the guaranteed annuity (percent).
CREATE TABLE GNP_Properties (Unit_Charge DOUBLE, BidOfferSpread DOUBLE, PolicyFee DOUBLE, LoyaltyBonus DOUBLE, InitialExpenseAnnuity DOUBLE, RenewalExpenseAnnuity DOUBLE, AnnuityIntRate DOUBLE, AnnuityIntRateGtee DOUBLE);
INSERT INTO GNP_Properties VALUES (0.006, 0.98, 3.5, 0.004, 0.02, 0.015, 1.6, 0.9);
-- fund management charges (a fraction a year): FENTATIA, APM and the funds of a blended selection (code = fund type
-- name), 0.01 + 0.0005 * (number mod 10).
CREATE TABLE GNP_FundCharges (Name VARCHAR(50), Code VARCHAR(40), [Value] DOUBLE, [Order] LONG);
INSERT INTO GNP_FundCharges VALUES ('FENTATIA', 'FENTATIA', 0.0151, 0), ('APM', 'APM', 0.016, 0);
INSERT INTO GNP_FundCharges WITH f(N, Code) AS (VALUES (1, 'XSEDD'), (2, 'XSEDB'), (3, 'XAERA'), (4, 'XJPRD'), (5, 'XSECM'), (6, 'XSEBM'), (7, 'XSEAM'), (8, 'XFTPI'), (9, 'XUPPB'), (10, 'XSKN5'), (11, 'XSEIP'), (12, 'XSEIT'), (13, 'XSDIT'), (14, 'XSSIT'), (15, 'XSEDE'), (16, 'XFDEE'), (17, 'XTNUS'), (18, 'XINAE'), (19, 'XSEIE'), (20, 'XMLEM'), (21, 'XSDIV'), (22, 'XSKN4'), (23, 'XSETH'), (24, 'XSGRN'), (25, 'XSKN1'), (26, 'XSKN3'), (27, 'XSKN7'), (28, 'XSKN8'), (29, 'XSK10'), (30, 'XRUWP5'), (31, 'XRUWP6'), (32, 'XUEAA'), (33, 'XUEAS'), (34, 'VSAB4'), (35, 'VSAC4'), (36, 'VSAD4'), (37, 'BUWP5'), (38, 'BUWP6'), (39, 'MINIMUM_RENTEN_GARANTIE_FOND_EB'), (40, 'MINIMUM_RENTEN_GARANTIE_FOND_LB'), (41, 'ANLAGEPOLITIK_MANAGEMENT'), (42, 'ANLAGESTRATEGIE_GARANT'), (43, 'AktienAsien'), (44, 'AktienChance_Umwelt'), (45, 'AktienChance_Verantwortung'), (46, 'AktienEuropa'), (47, 'AktienInternational'), (48, 'AktienUSA'), (49, 'CarmignacInvestissement'), (50, 'CarmignacPatrimoine'), (51, 'DeutscheAktien'), (52, 'DividendePlus'), (53, 'EthnaAKTIV'), (54, 'EuroAusgewogen'), (55, 'EuroDynamisch'), (56, 'EuroSicherheit'), (57, 'FvSMultipleOpportunities'), (58, 'GIRBalance'), (59, 'GIRChance'), (60, 'GIRDefensiv'), (61, 'Geldwerte'), (62, 'IncomePlus'), (63, 'IndexEuro'), (64, 'IndexUK'), (65, 'IndexUS'), (66, 'MG_GlobalThemes'), (67, 'MG_OptimalIncome'), (68, 'MWPrivat'), (69, 'PerspektiveBalance'), (70, 'PerspektiveInternational'), (71, 'RentenAusgewogen'), (72, 'RentenDynamisch'), (73, 'RentenEuroDE'), (74, 'SHORT_TERM_ESTER_AUFSCHUB'), (75, 'SHORT_TERM_EURO_AUFSCHUB'), (76, 'SHORT_TERM_VARIABEL_AUFSCHUB'), (77, 'Zukunftsmaerkte')) SELECT Code, Code, round(0.01 + 0.0005 * (N % 10), 6), N FROM f;
-- share of a premium kept back as allocation charge, by premium type (SP single, RP regular), commission option, term
-- and policy year of the premium (MinRollup to MaxRollup): single 0.01 + 0.04 * commission share; regular
-- min(0.5, 0.015 * term) * share in years 1 to 5, then 0.01 + 0.01 * share. Commission share: VP 1, VP78 0.78, DP 0.75,
-- DPLAP 0.6, NP and HP 0.5, LAP5 0.45, LAP 0.4, SAB 0.25, KP 0.
CREATE TABLE GNP_DeallocationRates (PremiumType VARCHAR(2), CommissionType VARCHAR(10), Term LONG, MinRollup LONG, MaxRollup LONG, Rate DOUBLE);
INSERT INTO GNP_DeallocationRates WITH RECURSIVE t(Term) AS (SELECT 0 UNION ALL SELECT Term + 1 FROM t WHERE Term < 40), c(Comm, Share) AS (VALUES ('VP', 1), ('VP78', 0.78), ('NP', 0.5), ('DP', 0.75), ('DPLAP', 0.6), ('HP', 0.5), ('LAP', 0.4), ('LAP5', 0.45), ('KP', 0), ('SAB', 0.25)) SELECT 'SP', Comm, Term, 0, 99, round(0.01 + 0.04 * Share, 6) FROM t, c UNION ALL SELECT 'RP', Comm, Term, 0, 5, round(Share * min(0.5, 0.015 * Term), 6) FROM t, c UNION ALL SELECT 'RP', Comm, Term, 6, 99, round(0.01 + 0.01 * Share, 6) FROM t, c;
-- surrender penalty by whole years remaining (Id 0 to 40): 0.002 a year, at most 0.05.
CREATE TABLE GNP_SurrenderFactors (Id LONG, Rate DOUBLE);
INSERT INTO GNP_SurrenderFactors WITH RECURSIVE r(Id) AS (SELECT 0 UNION ALL SELECT Id + 1 FROM r WHERE Id < 40) SELECT Id, round(min(0.05, 0.002 * Id), 6) FROM r;
-- tariff codes: P, R (regular) or S (single), a letter per commission option, the indexation in percent.
CREATE TABLE GNP_Cobes (CommissionOptionEnum VARCHAR(10), IndexationRate LONG, PremiumType VARCHAR(1), Cobe VARCHAR(10));
INSERT INTO GNP_Cobes WITH RECURSIVE x(IndexationRate) AS (SELECT 0 UNION ALL SELECT IndexationRate + 1 FROM x WHERE IndexationRate < 10), c(Comm, Letter) AS (VALUES ('VP', 'A'), ('VP78', 'B'), ('NP', 'C'), ('DP', 'D'), ('DPLAP', 'E'), ('HP', 'F'), ('LAP', 'G'), ('LAP5', 'H'), ('KP', 'I'), ('SAB', 'J')), p(PremiumType) AS (VALUES ('R'), ('S')) SELECT Comm, IndexationRate, PremiumType, 'P' || PremiumType || Letter || IndexationRate FROM x, c, p;
-- rider tariff codes by premium and benefit indexation (percent): PU (BU), PW (WOP), PL (life cover), PD (disability),
-- PC (critical illness).
CREATE TABLE GNP_BenefitCobes (BenefitCode VARCHAR(5), PremiumIndexation LONG, BenefitIndexation LONG, Cobe VARCHAR(10));
INSERT INTO GNP_BenefitCobes WITH RECURSIVE x(P) AS (SELECT 0 UNION ALL SELECT P + 1 FROM x WHERE P < 10), b(BenefitCode, Prefix, B) AS (VALUES ('BU', 'PU', 0), ('BU', 'PU', 1), ('BU', 'PU', 3), ('WOP', 'PW', 0), ('WOP', 'PW', 1), ('WOP', 'PW', 3), ('WOP', 'PW', 5), ('WOP', 'PW', 7), ('WOP', 'PW', 10), ('LC', 'PL', 0), ('DB', 'PD', 0), ('CI', 'PC', 0)) SELECT BenefitCode, P, B, Prefix || P || '-' || B FROM x, b;
