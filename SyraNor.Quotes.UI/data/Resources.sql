-- Resources database (RESDD_MASTER): the lookup lists modDataAccess reads through ResourceConn, with plain entries.

CREATE TABLE DBVersion (Major LONG, Minor LONG, Revision LONG, Modified_Date DATETIME);
INSERT INTO DBVersion VALUES (1, 0, 0, '2010-01-01 00:00:00');

-- OccupationsGet (BUS, GNB, GNP, GNR occupations): class indicator per product column 1-6 and the highest
-- retirement age allowed.
CREATE TABLE Occupation (
  OccupationId LONG CONSTRAINT PrimaryKey PRIMARY KEY, Description VARCHAR(100),
  OccupationClassIndicator1 LONG, OccupationClassIndicator2 LONG, OccupationClassIndicator3 LONG,
  OccupationClassIndicator4 LONG, OccupationClassIndicator5 LONG, OccupationClassIndicator6 LONG,
  MaxRetirmentAge LONG);
INSERT INTO Occupation VALUES (1, 'Angestellte(r) im Büro', 1, 1, 1, 1, 1, 1, 67);
INSERT INTO Occupation VALUES (2, 'Verkäufer(in)', 2, 2, 2, 2, 2, 2, 67);
INSERT INTO Occupation VALUES (3, 'Handwerker(in)', 3, 3, 3, 3, 3, 3, 65);
INSERT INTO Occupation VALUES (4, 'Dachdecker(in)', 4, 4, 4, 4, 4, 4, 60);

-- GetLevelOfEducationList, in OrderId order; ids as QuariNia's Contact_Enums.EducationLevels.
CREATE TABLE LevelOfEducation (EducationId LONG CONSTRAINT PrimaryKey PRIMARY KEY, Description VARCHAR(100), IsDefault YESNO, OrderId LONG);
INSERT INTO LevelOfEducation VALUES (1, 'Keine Berufsausbildung', 0, 1);
INSERT INTO LevelOfEducation VALUES (2, 'Berufsausbildung', 1, 2);
INSERT INTO LevelOfEducation VALUES (3, 'Hochschulabschluss', 0, 3);

-- GetDeskWorkAllocationPercents, in OrderId order; ids as Contact_Enums.DeskworkAllocation.
CREATE TABLE DeskWorkAllocation (DeskWorkAllocationId LONG CONSTRAINT PrimaryKey PRIMARY KEY, Description VARCHAR(100), IsDefault YESNO, OrderId LONG);
INSERT INTO DeskWorkAllocation VALUES (1, '0 - 24 %', 1, 1);
INSERT INTO DeskWorkAllocation VALUES (2, '25 - 49 %', 0, 2);
INSERT INTO DeskWorkAllocation VALUES (3, '50 - 74 %', 0, 3);
INSERT INTO DeskWorkAllocation VALUES (4, '75 - 100 %', 0, 4);

-- SKV_OccupationsGet (SKV_Class) and GFV_OccupationsGet (GFV_Group: A, Aplus, B or NA), in ListOrder order.
-- 409 is the occupation Upgrade_16_17 gives existing SKV quotes.
CREATE TABLE GFV_SKV_OccupationList (OccupationId LONG CONSTRAINT PrimaryKey PRIMARY KEY, Occupation VARCHAR(100), SKV_Class LONG, GFV_Group VARCHAR(10), ListOrder LONG);
INSERT INTO GFV_SKV_OccupationList VALUES (101, 'Angestellte(r) im Büro', 1, 'Aplus', 1);
INSERT INTO GFV_SKV_OccupationList VALUES (102, 'Verkäufer(in)', 1, 'A', 2);
INSERT INTO GFV_SKV_OccupationList VALUES (103, 'Handwerker(in)', 2, 'B', 3);
INSERT INTO GFV_SKV_OccupationList VALUES (409, 'Sonstige', 2, 'NA', 4);
-- The SKV and GFV screens put persons under 18 on this entry (SKV_Labels/GFV_Labels.Student).
INSERT INTO GFV_SKV_OccupationList VALUES (104, 'Schüler(in)/Student(in)', 1, 'A', 5);
