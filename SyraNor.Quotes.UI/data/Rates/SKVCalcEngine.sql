-- Rates database (RDD_MASTER): tables read by the SKV engine (through ObtaTec SKVRates).
-- The figures are placeholders from simple formulas, not a real tariff: rates rise with age and are loaded
-- for smokers, longer cover, shorter deferred periods, escalation and full commission.
-- monthly claim rates per unit of cover by age 0 to 120, from b = 0.00001 * 1.08^Age (capped at 0.5): life b, serious illness
-- 2b, LLDB 2.2b, accelerated 3b and 3.2b (LLDB), CDB b; smokers 1.5 times. Waiver of premium: a share of the premium, 0.02 + 0.0002 * Age
-- (0.025 + 0.0002 * Age with inflation).
CREATE TABLE SKV_Rates (Age LONG, Life_Non_Smoker DOUBLE, Life_Smoker DOUBLE, CI_Non_Smoker DOUBLE, CI_Smoker DOUBLE, LLDB_Non_Smoker DOUBLE, LLDB_Smoker DOUBLE, Accelerated_Non_Smoker DOUBLE, Accelerated_Smoker DOUBLE, Accelerated_LLDB_Non_Smoker DOUBLE, Accelerated_LLDB_Smoker DOUBLE, CDB DOUBLE, WOP_Without_Inflation DOUBLE, WOP_With_Inflation DOUBLE);
INSERT INTO SKV_Rates WITH RECURSIVE r(Age, b0) AS (SELECT 0, 0.00001 UNION ALL SELECT Age + 1, b0 * 1.08 FROM r WHERE Age < 120), s AS (SELECT Age, min(0.5, b0) AS b FROM r) SELECT Age, round(b, 8), round(1.5 * b, 8), round(2 * b, 8), round(3 * b, 8), round(2.2 * b, 8), round(3.3 * b, 8), round(3 * b, 8), round(4.5 * b, 8), round(3.2 * b, 8), round(4.8 * b, 8), round(b, 8), round(0.02 + 0.0002 * Age, 8), round(0.025 + 0.0002 * Age, 8) FROM s;
