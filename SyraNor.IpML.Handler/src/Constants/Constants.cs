// The IpML code lists: the names the mappers write into and read from an IpML document.
namespace SyraNor.IpML.Constants
{
    public enum ST_ApplicationSectionBinary
    {
        /// <summary>
        /// fileName is the only member, so it has the value 0, which is also what an unset field of
        /// this type holds.
        /// </summary>
        fileName
    }

    public enum ST_ApplicationSectionId
    {
        /// <summary>
        /// QuoteReport is the only member and has the value 0, the default of the type.
        /// </summary>
        QuoteReport
    }

    public enum ST_BenefitDataId
    {
        /// <summary>
        /// None of these members has an explicit value, so each is numbered by position from 0.
        /// Inserting a member above WOPIndexation changes WOPIndexation's number but not its name.
        /// </summary>
        ClaimEndAge,
        Ratio,
        WOPIndexation
    }

    public enum ST_Currency
    {
        /// <summary>
        /// CAD is the only member and has the value 0, so an unset field of this type also reads as
        /// CAD.
        /// </summary>
        CAD
    }

    /// <summary>The FKP mapper reads the members with a fixed value by that number.</summary>
    public enum ST_Date
    {
        /// <summary>
        /// All four values are explicit and run from 0 to 3 with no gaps. A new member needs a
        /// number not already taken: C# accepts a repeated value without error, and two names would
        /// then share one number.
        /// </summary>
        InitialAnnuityStartDate = 0,
        MaturityDate = 1,
        IncomeStartDate = 2,
        IncomeEndDate = 3
    }

    /// <summary>The FKP mapper reads the members with a fixed value by that number.</summary>
    public enum ST_Frequency
    {
        Single = 0,
        Monthly = 1,
        Quarterly = 2,
        Annual = 3,
        /// <summary>
        /// A follows Annual = 3 and so takes the value 4, and each later name counts up from there.
        /// A member added without a value between Quarterly and Annual would become 3, sharing that
        /// number with Annual.
        /// </summary>
        A,
        /// <summary>
        /// Spellings that differ only in case or form, such as ANNUALLY, Annually and annual, are
        /// separate members with separate numbers. Enum.Parse without ignoreCase matches names
        /// exactly, so each spelling parses to its own value.
        /// </summary>
        ANNUALLY,
        Annually,
        HALFYEARLY,
        M,
        MONTHLY,
        Periodic,
        Q,
        QUARTERLY,
        S,
        SemiAnnual,
        SemiAnnually,
        Semiannually,
        annual,
        halfYearly,
        monthly,
        quarterly
    }

    public enum ST_Gender
    {
        Female,
        Male
    }

    public enum ST_HeaderMessageType
    {
        /// <summary>
        /// The names are lower-case, and Enum.ToString returns them with that exact casing.
        /// </summary>
        error,
        warning,
        serverWarning,
        request
    }

    /// <summary>Success is the default: no check failed and no message is an error or warning.</summary>
    public enum ST_HeaderStatus
    {
        /// <summary>
        /// The values rise with severity: Success is 0, Warning 1 and Error 2. Compared as numbers,
        /// the larger of two statuses is the more severe.
        /// </summary>
        Success,
        Warning,
        Error
    }

    public enum ST_LifeAssuredType
    {
        /// <summary>
        /// LifeAssured1 is 0, LifeAssured2 is 1 and neither is 2. The aliases below add no numbers
        /// of their own.
        /// </summary>
        LifeAssured1,
        LifeAssured2,
        neither,
        // Other names the product mappers use for the two lives.
        First = LifeAssured1,
        FirstLife = LifeAssured1,
        LIFE1 = LifeAssured1,
        Main = LifeAssured1,
        Primary = LifeAssured1,
        Joint = LifeAssured2,
        LIFE2 = LifeAssured2
    }

    public enum ST_ProductBenefitType
    {
        /// <summary>
        /// Names that read alike, such as CI and CriticalIllness or WOP and WaiverOfPremium, are
        /// distinct members with distinct numbers here, not aliases as in ST_LifeAssuredType.
        /// </summary>
        BU,
        BenefitUnit,
        BreadwinnerUnemployedQuotationSelect,
        BusinessOverhead,
        CALCULATED_CDB,
        CALCULATED_CI,
        CALCULATED_DD,
        CALCULATED_LLDB,
        CALCULATED_WOP,
        CDB,
        CI,
        CI_SALES,
        CriticalIllness,
        DD,
        DisabilityAnnuity,
        Final,
        GLTC,
        GLTC_SALES,
        GNB_WOP,
        LLDB,
        Life,
        LifeCover,
        Maximum,
        MonthlyBenefit,
        PI,
        PI_SALES,
        SumAssuredLifeCoverBenefit,
        WOP,
        WaiverOfPremium,
        WorkersProtection
    }

    public enum ST_ProductCalculationBasisType
    {
        BENEFITCVG,
        Benefit,
        CoverInput,
        DesiredPremium,
        EquityIndex,
        FundGrowthPercentage,
        GNB_Custom,
        GNB_IncomeStartStepUp,
        GNB_IncomeTarget,
        GNB_MaturityValueMaintainCurrentPremiumOriginalLifestyle,
        GNB_MaturityValueMax,
        GNB_MaturityValueRequired,
        INVESTMENTAMT,
        MONTHLYPREMIUMS,
        MaturityValue,
        MaximumBenefit,
        MonthlyBenefit,
        NominalInterestRate,
        PanelHasCalculatedMinPremium,
        Premium,
        PremiumInput,
        RateofReturn,
        RegularPremium,
        RequiredInitialIncome,
        RequiredInitialMV,
        RequiredMV
    }

    public enum ST_ProductIncomeType
    {
        AnnuityIndexPremiumIndexation,
        AnnuityIndexPremiumLevel,
        EquityIndexedAnnuity,
        Final,
        FundBasedAnnuity,
        FundReturnFENTATIACompanySum,
        GNB_Income,
        GNB_IncomeGuaranteedPremium,
        GNB_IncomeIndex,
        GNB_IncomeIndexProj,
        GNB_IncomeNoIndexProj,
        GNB_IncomeProj,
        GNB_IncomeStart,
        GNB_IncomeStartStepUp,
        GNB_IncomeTarget,
        GuaranteedAnnuity,
        GuaranteedAnnuityPremiumLevel,
        GuaranteedMaturingIncome,
        Initial,
        Projected,
        ProjectedAnnuity1,
        ProjectedAnnuity2,
        ProjectedAnnuity3,
        ProjectedAnnuity4,
        ProjectedAnnuityMaxIndexation,
        ProjectedAnnuityPremiumIndex,
        ProjectedAnnuityPremiumLevel,
        RegularPayment,
        RequiredInitialIncome,
        RetirementBenefit,
        RetirementBenefitExtras,
        RetirementIncome,
        RetirementIncomeExtras
    }

    public enum ST_ProductMaturityValueType
    {
        FundBasedMV,
        GNB_MaturityValueMax,
        GNB_MaturityValueNoIndex,
        GNB_MaturityValueProj,
        GNB_MaturityValueRequired,
        Guaranteed,
        GuaranteedMVPremiumIndex,
        GuaranteedMVPremiumLevel,
        GuaranteedPremiumIndexed,
        GuaranteedPremiumLevel,
        MaturityOnAggregatedPerformance,
        MaturityOnGuaranteeIndexedOnly,
        Projected,
        ProjectedMVPremiumIndex,
        ProjectedMVPremiumLevel,
        ProjectedPremiumLevel,
        RequiredInitialMV,
        RequiredMV,
        Total,
        TotalExtras
    }

    public enum ST_ProductName
    {
        /// <summary>
        /// BUS through SKV take the values 0 to 13 by position.
        /// </summary>
        BUS,
        FKP,
        GFP,
        GFV,
        GIR,
        GNB,
        GND,
        GNL,
        GNP,
        GNR,
        RLD,
        RLS,
        SKD,
        SKV,
        // Other names the product mappers write for the products above.
        BusinessOverheadExpense = BUS,
        ANP_SKV = SKV,
        RevisingLifeCoverWithPremiumInput = RLS,
        RevisingLifeCoverWithCoverInput = RLD
    }

    public enum ST_ProductPremiumType
    {
        Basic,
        CALCULATIONBASIS,
        FinalPremium,
        GNB_PremiumRegular,
        GNB_PremiumSingle,
        MaximumPremium,
        MonthlyPolicyPremium,
        PLANPREMIUM,
        PeriodicPremium,
        QUOTE,
        Quoted,
        Regular,
        SALES,
        Single,
        SinglePremiumPaidIntoTheContract,
        SurrenderBasis,
        SurrenderGuarantee
    }

    public enum ST_QuotationDataBenefitBasis
    {
        ACB,
        MortgageAmount
    }

    public enum ST_QuotationDataCalculationType
    {
        AssuredCompanyRecalc,
        AssuredCompanyWithdrawal,
        CRK,
        FSV,
        Guaranteed,
        Recalculate
    }

    public enum ST_QuotationDataCoverType
    {
        BE,
        LO,
        NO,
        SIO
    }

    public enum ST_QuotationDataDeskWorkAllocation
    {
        Desk35,
        Desk50,
        Desk65,
        LessThanFifteen,
        None,
        Sixteen,
        ThirtyOneOrMore,
        ThirtyTwoOrMore
    }

    public enum ST_QuotationDataEducation
    {
        College,
        HighSchoolOrLess,
        MastersDegree,
        MedicalDegree,
        Phd,
        PostSecondaryGraduate,
        SomePostSecondaryEducation,
        University,
        UniversityPostgraduate,
        UniversityUndergraduate
    }

    /// <summary>The FKP mapper reads the members with a fixed value by that number.</summary>
    public enum ST_QuotationDataFundGrowthGroup
    {
        /// <summary>
        /// LowTier 0 and HighTier 1 are fixed, and AnnualInterest and BBG fall into 2 and 3 by
        /// position, so Low = 4 follows them with no gap. A member added after HighTier would push
        /// BBG up to 4, where it would share a value with Low.
        /// </summary>
        LowTier = 0,
        HighTier = 1,
        AnnualInterest,
        BBG,
        Low = 4,
        High = 5,
        /// <summary>
        /// GICFixedTerm continues from High = 5, so it is 6, and the members after it count up from
        /// there.
        /// </summary>
        GICFixedTerm,
        Group_A,
        Group_B,
        Group_C,
        Group_D,
        Group_E,
        IGM,
        Moderate,
        MonthlyAppreciation,
        MonthlyFixedRate,
        MonthlyInterest,
        SFBG,
        SixtyFourDay,
        VeryHigh,
        defaultGroup
    }

    /// <summary>The FKP mapper reads the members with a fixed value by that number.</summary>
    public enum ST_QuotationDataId
    {
        /// <summary>
        /// AU_DeskWorkAllowed is 0 and AU_Occupation is 1, so FundGrowthGroup = 2 follows them with
        /// no gap.
        /// </summary>
        AU_DeskWorkAllowed,
        AU_Occupation,
        FundGrowthGroup = 2,
        /// <summary>
        /// The eleven unnumbered members from BUPostClaimEscalation to
        /// BenefitUnitsPreclaimEscalation take 3 to 13, ending just below FundGrowthRate = 14.
        /// Adding or removing one of them shifts that run against the fixed number, so two members
        /// share a value or a number is left unused.
        /// </summary>
        BUPostClaimEscalation,
        BUPreClaimIndexation,
        BU_DeferredPeriod,
        BU_Education,
        BU_PostCrossOverIndexation,
        BU_PreClaimIndexation,
        Bbg,
        BenefitBasis,
        BenefitUnitsDeferPeriod,
        BenefitUnitsPostClaimEscalation,
        BenefitUnitsPreclaimEscalation,
        FundGrowthRate = 14,
        SinglePremiumTopUp1 = 15,
        SinglePremiumTopUp2 = 16,
        TopUpDate1 = 17,
        TopUpDate2 = 18,
        PartialSurrender1 = 19,
        PartialSurrender2 = 20,
        PartialSurrenderDate1 = 21,
        PartialSurrenderDate2 = 22,
        /// <summary>
        /// BuDeferredPeriod through Coverage take 23 to 28 and so meet GuaranteedPeriod = 29
        /// exactly. DP through IndexationRate then take 30 to 43, just below FundGrowthRateType =
        /// 44.
        /// </summary>
        BuDeferredPeriod,
        BuDeskWorkAllocation,
        BuEducationLevel,
        BuOccupationClass,
        CRKCategory,
        Coverage,
        GuaranteedPeriod = 29,
        DP,
        DeferredPeriod,
        DeskWorkAllocation,
        Education,
        FENTATIAFundPercentage,
        FundGrowth,
        FundPercent,
        FundSelection,
        GI,
        GIRAnnuityRequired,
        GNPFundGrowthGroup,
        GNPFundGrowthRate,
        IndexWithdrawalAmount,
        IndexationRate,
        FundGrowthRateType = 44,
        /// <summary>
        /// IndexationType and every member after it count up from 45.
        /// </summary>
        IndexationType,
        InflationRate,
        IsLifeAssured1Motorcyclist,
        IsLifeAssured2Motorcyclist,
        IsMoneyLaunderingFormRequired,
        IsRecalculationInvoked,
        IsValidGIRAnnuity,
        MinimumGuaranteedPeriod,
        OCCUPATION,
        OccupationClass,
        OccupationDeskWork,
        OccupationEducation,
        PHI,
        /// <summary>
        /// PostClaimEscalation and PostclaimEscalation, like PreClaimIndexation and
        /// PreclaimIndexation below, differ only in case and are separate members with separate
        /// numbers.
        /// </summary>
        PostClaimEscalation,
        PostclaimEscalation,
        PreClaimIndexation,
        PreclaimIndexation,
        PremiumPaymentTerm,
        PremiumType,
        PrintBroker,
        PrintFlag,
        PrintOut,
        RecalculationMode,
        SKV_INDEXATION_RATE,
        SKV_LIFE_1_COVER_OPTION,
        SKV_LIFE_1_OCCUPATION_CLASS,
        SKV_LIFE_1_TOTAL_BENEFIT_RATIO,
        SKV_LIFE_2_COVER_OPTION,
        SKV_LIFE_2_OCCUPATION_CLASS,
        SKV_LIFE_2_TOTAL_BENEFIT_RATIO,
        ShortenedPaymentPeriodFlag,
        ShortenedPremiumPaymentTerm,
        SpPaymentMode,
        Trailer,
        isRecalculationmode
    }

    public enum ST_QuotationDataIncomeFrequency
    {
        Annual,
        /// <summary>
        /// Monthly and monthly are separate members, so a case-sensitive parse keeps them apart.
        /// </summary>
        Monthly,
        monthly,
        quarterly
    }

    public enum ST_QuotationDataOccupationalGroup
    {
        OPT1,
        OPT2,
        OPT3,
        OccGrp1,
        OccGrp2,
        OccGrp3
    }

    public enum ST_QuotationDataPremiumType
    {
        /// <summary>
        /// Both and both, Regular and REGULAR, and Single and SINGLE are separate members with
        /// separate numbers.
        /// </summary>
        Both,
        REGULAR,
        REGULAR_AND_SINGLE,
        Regular,
        SINGLE,
        Single,
        both,
        regularPremium,
        singlePremium
    }

    public enum ST_QuotationDataSelectionFund
    {
        MGTE,
        SMD,
        VEF
    }

}
