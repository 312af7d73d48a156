-- Quotes database (QDD_MASTER) at schema version 16.0.0, the version modDataAccess.UpgradeDatabase starts from:
-- its steps add BUS, RLS, OccupationDetails (17), SKS (18), BUBenefit (20), Funds (21), DBConfigValues (22.0.1)
-- and the later columns, up to 23.0.1. Tables hold no rows but the version row; the program adds brokers,
-- clients and quotes. Column names are those modDataAccess reads and writes.

CREATE TABLE DBVersion (Major LONG, Minor LONG, Revision LONG, Modified_Date DATETIME);
INSERT INTO DBVersion (Major, Minor, Revision, Modified_Date) VALUES (16, 0, 0, '2010-01-01 00:00:00');

-- BrokersGet / BrokerSave / BrokerDelete
CREATE TABLE Broker (
  BrokerId LONG CONSTRAINT PrimaryKey PRIMARY KEY,
  [Company Line 1] VARCHAR(100), [Company Line 2] VARCHAR(100),
  [Contact Person Addresse] LONG, [Contact Person Title] VARCHAR(50),
  [Contact Person Firstname] VARCHAR(50), [Contact Person Surname] VARCHAR(50),
  Street VARCHAR(100), PostCode VARCHAR(10), Town VARCHAR(50),
  [Telephone No] VARCHAR(30), Mobile VARCHAR(30), Telefax VARCHAR(30), [E-mail] VARCHAR(100),
  [Broker Agency No] VARCHAR(30), [Display Broker Agency No] YESNO, [Display Other Quotes] YESNO);

-- ClientsGet / ClientsSave / ClientsDelete / ClientsGetForSearch: policy owner, life assured 1 and 2 in one row.
-- Occupation and Occupation2 are numbers here; Upgrade_16_17 turns them into VARCHAR(100) and adds Motorcyclist(2).
CREATE TABLE Client (
  ClientId LONG CONSTRAINT PrimaryKey PRIMARY KEY,
  Addresse VARCHAR(50), Title VARCHAR(50), ClientFirstName VARCHAR(50), ClientLastName VARCHAR(50), FirmName VARCHAR(100),
  Street VARCHAR(100), PostCode VARCHAR(10), Town VARCHAR(50),
  InsuredAddresse VARCHAR(50), InsuredTitle VARCHAR(50), InsuredFirstName VARCHAR(50), InsuredLastName VARCHAR(50),
  ProposalNo VARCHAR(30), DateofBirth DATETIME, Gender VARCHAR(10), Occupation LONG, NonSmoker YESNO, Age LONG,
  Street2 VARCHAR(100), PostCode2 VARCHAR(10), Town2 VARCHAR(50),
  InsuredAddresse2 VARCHAR(50), InsuredTitle2 VARCHAR(50), InsuredFirstName2 VARCHAR(50), InsuredLastName2 VARCHAR(50),
  ProposalNo2 VARCHAR(30), DateofBirth2 DATETIME, Gender2 VARCHAR(10), Occupation2 LONG, NonSmoker2 YESNO);

-- QuoteRefSave / QuoteRefGet / QuoteNamesGet / QuotesGetByName / QuoteExists: one row per saved quote.
CREATE TABLE QuoteRef (
  QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY,
  BrokerId LONG, ClientId LONG, QuoteName VARCHAR(100), QuoteDescript VARCHAR(255),
  CommencementDate DATETIME, ProductId LONG);

-- SKV_QuoteSave / SKV_QuoteGet
CREATE TABLE SKV (
  QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY,
  CalcBasedOn LONG, PremiumFrequency LONG, LengthOfTerm LONG, WholeOfLife LONG, Premium DOUBLE,
  DynamicRate VARCHAR(50), DualLife YESNO, RatioFirstLife LONG, RatioSecondLife LONG,
  LifeCoverFirstLife DOUBLE, LifeCoverSecondLife DOUBLE, SeriousIllnessFirstLife DOUBLE, SeriousIllnessSecondLife DOUBLE,
  LifePercentFirstLife LONG, LifePercentSecondLife LONG, SeriousIllPercentFirstLife LONG, SeriousIllPercentSecondLife LONG,
  WOPFirstLife LONG, LoadFirstLifePercent LONG, LoadFirstLifePercentPerMille LONG, LoadFirstLifePerMilleYears LONG,
  LoadFirstSIPercent LONG, LoadSecondLifePercent LONG, LoadSecondLifePercentPerMille LONG, LoadSecondLifePerMilleYears LONG,
  LoadSecondSIPercent LONG, WOPLoad LONG, CoverTypeLife1 LONG, CoverTypeText2 LONG,
  CDBAmountFirstLife DOUBLE, CDBAmountSecondLife DOUBLE, CDBFirstLife LONG, CDBSecondLife LONG,
  LLDBFirstLife LONG, LLDBSecondLife LONG, OccupationLife1 LONG, OccupationLife2 LONG,
  LoadFirstCDBPercent LONG, LoadSecondCDBPercent LONG);

-- GFV_QuoteSave / GFV_QuoteGet (GFV and GFP); OccupationId, CommissionSacrifice and the CI/LTC columns come with 17 and 20.2.
CREATE TABLE [Essential Ability] (
  QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY,
  [Calculation Based On] LONG, AbCalcBasedOnValue DOUBLE, PremiumPayFreq LONG, [Terminal Age] LONG,
  [Deferred Period] LONG, PreClaimEscalation YESNO, PostClaimEscalation VARCHAR(50), LifelongCover YESNO, Loading LONG);

-- GNP_QuoteSave / GNP_QuoteGet; BUBenefitId, CI, WOPIndexation, FENTATIAFundPercentage, FundSelection and
-- FundGrowthRateType come with 20 to 22.0.3.
CREATE TABLE GENPrivate (
  QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY,
  GuaranteePeriod LONG, WOPPerc LONG, QuoteOption LONG, CalcBasedOnOption LONG, CalcBasedOnValueRet DOUBLE,
  PremiumPayFreq LONG, CommissionSacrifice LONG, SinglePremiumValue DOUBLE, SelectedOption LONG,
  InsurancePeriodValue LONG, TopUpCheck LONG, ShortPremiumPayCheck LONG, ShortPremPeriod DOUBLE,
  IllustrationOption VARCHAR(50), IllustrationValue VARCHAR(50), DynamicRate VARCHAR(50), InflationValue VARCHAR(50),
  PaymentOnDeath DOUBLE, ContributionRelease YESNO, EUSecurity DOUBLE, DurationEUSecurity LONG,
  PerMilleYearsLF LONG, CoverPercentageLF LONG, PerMilleLF LONG,
  PerMilleYearsDis LONG, CoverPercentageDis LONG, PerMilleDis LONG);

-- GNB_QuoteSave / GNB_QuoteGet; BUBenefitId, WOPIndexation, FundGrowthGroup and FundGrowthRateType come with 20 to 23.
CREATE TABLE GENBusiness (
  QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY,
  QuoteOption LONG, CalcBasedOnOption LONG, CalcBasedOnValueRet DOUBLE, PremiumPayFreq LONG, SinglePremiumValue DOUBLE,
  SelectedOption LONG, InsurancePeriodValue VARCHAR(10), ShortPremiumPayCheck YESNO, ShortPremPeriod DOUBLE,
  IllustrationOption VARCHAR(50), IllustrationValue VARCHAR(50), DynamicRate VARCHAR(50), InflationValue VARCHAR(50),
  CommissionSacrifice LONG, WOP YESNO, WOPPerc LONG, GuaranteePeriod LONG);

-- GNR_QuoteSave / GNR_QuoteGet; BUBenefitId, WOPIndexation, FundSelection, spPaymentMode, APMpercent,
-- FundGrowthRateType and AnnuityType come with 20 to 22.0.2.
CREATE TABLE GenerationBasicPlus (
  QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY,
  FENTATIAPercent LONG, GuaranteePeriod LONG, WOPPerc LONG, QuoteOption LONG, CalcBasedOnOption LONG,
  CalcBasedOnValueRet DOUBLE, PremiumPayFreq LONG, CommissionSacrifice LONG, SinglePremiumValue DOUBLE,
  SelectedOption LONG, InsurancePeriodValue LONG, ShortPremiumPayCheck LONG, ShortPremPeriod DOUBLE,
  IllustrationOption VARCHAR(50), IllustrationValue VARCHAR(50), DynamicRate VARCHAR(50), InflationValue VARCHAR(50),
  ContributionRelease YESNO);

-- FKP_QuoteSave / FKP_QuoteGet; FundSelection and FundGrowthRateType come with 22.0.0 and 23.0.0.
CREATE TABLE FlexiblerKapitalplan (
  QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY,
  RetCalcBasedOnValue DOUBLE, SelectedOption LONG, IllustrationOption VARCHAR(50), IllustrationValue VARCHAR(50),
  CommissionSacrifice LONG, GuaranteePeriod LONG, InsurancePeriodValue LONG,
  TopUpMonth1 LONG, TopUpYear1 LONG, TopUpAmount1 DOUBLE, TopUpMonth2 LONG, TopUpYear2 LONG, TopUpAmount2 DOUBLE,
  PartialSurrMonth1 LONG, PartialSurrYear1 LONG, PartialSurrAmount1 DOUBLE,
  PartialSurrMonth2 LONG, PartialSurrYear2 LONG, PartialSurrAmount2 DOUBLE,
  RegIncomeFreq LONG, RegIncomeBeginMonth LONG, RegIncomeBeginYear LONG, RegIncomeEndMonth LONG, RegIncomeEndYear LONG,
  RegIncomeAmount DOUBLE);

-- GIR_QuoteSave / GIR_QuoteGet; FundGrowthRateType comes with 23.0.1.
CREATE TABLE GarantieInvestmentRente (
  QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY,
  FundId LONG, DeferralPeriod DATETIME, PaymentFreqIndex LONG, illustrationValue LONG, CalcONIndex LONG,
  Premium DOUBLE, CommissionSacrifice LONG, IsTrailer YESNO, Sofort LONG);

-- Products of earlier versions: Upgrade_19_20 drops FlexiblerRentenplan and maps GRP's commission codes.
CREATE TABLE FlexiblerRentenplan (QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY, CommissionSacrifice LONG);
CREATE TABLE GRP (QuoteRef LONG CONSTRAINT PrimaryKey PRIMARY KEY, CommissionSacrifice LONG);
