// The integer codes that the product inputs hold for the engines, as the product mappers name them.
namespace SyraNor.IpML.Handler.Products
{
    /// <summary>GFV: the engine's quote type less one; GIR: 0 single premium known, 1 target amount.</summary>
    internal enum eCalulationMethod
    {
        MBR_M = 0,
        MBR_A = 1,
        OPTIONAL_SPR = 2,
        SPR = 0,
        MBR = 1
    }

    internal enum PaymentFrequencyOption
    {
        Lump_Sum = 0,
        Monthly = 1,
        Quaterly = 2,
        Annual = 3
    }

    /// <summary>GFV pre-claim indexation: the engine indexes when the code is 1.</summary>
    internal enum eIndexation
    {
        Yes = 0,
        Premium = 1
    }

    /// <summary>GFV deferred period code: none, six months, twelve months.</summary>
    internal enum PolicyOptions
    {
        None = 0,
        OneYear = 1,
        TwoYears = 2
    }

    /// <summary>GFV occupation group code (the engine's groups A, B, A+).</summary>
    internal enum Calculator_Constants
    {
        None = 0,
        DisabilityWage32 = 1,
        DisabilityWage68 = 2,
        DisabilityWage90 = 3
    }

    internal enum SKVCalculationBasisOptions
    {
        BenefitsAmounts = 0,
        RegularPremiumAmounts = 1,
        InvestmentAmount = 2
    }

    internal enum SKVPremiumFrequencyOptions
    {
        Monthly = 0,
        Quarterly = 1,
        Half_Yearly = 2,
        Yearly = 3
    }

    /// <summary>SKV indexation: the engine adds 3% a year when the code is 1.</summary>
    internal enum SKVIndexationRateOptions
    {
        Zero = 0,
        Three = 1
    }

    /// <summary>FKP codes as FKP_Input holds them.</summary>
    internal static class EnumMapper
    {
        /// <summary>0: RetirementAgeOrTerm is an age; otherwise a term in years.</summary>
        internal enum PolicyDurationType
        {
            AgeBased = 0,
            YearsToMaturity = 1
        }

        /// <summary>The growth group: the combo index for net rates, plus 3 for gross rates.</summary>
        internal enum FundGrowthGroupTypeFKP
        {
            LowTier = 0,
            HighTier = 1,
            Low = 3,
            High = 4
        }

        /// <summary>The rate is the index within its group's list: 2, 4, 6, 8%.</summary>
        internal enum FundGrowthRateLowFKP
        {
            GrowthRateTwo,
            GrowthRateFour,
            GrowthRateSix,
            GrowthRateEight
        }

        /// <summary>0, 3, 5, 7%.</summary>
        internal enum FundGrowthRateHighFKP
        {
            GrowthRateZero,
            GrowthRateThree,
            GrowthRateFive,
            GrowthRateSeven
        }

        /// <summary>0, 3, 6, 9%.</summary>
        internal enum FundGrowthRateLowTierFKP
        {
            GrowthRateZero,
            GrowthRateThree,
            GrowthRateSix,
            GrowthRateEight
        }

        /// <summary>2, 4, 6, 8%.</summary>
        internal enum FundGrowthRateHighTierFKP
        {
            GrowthRateTwo,
            GrowthRateFour,
            GrowthRateSix,
            GrowthRateEight
        }

        /// <summary>The regular income frequency, stored one-based.</summary>
        internal enum IncomeFrequency
        {
            Monthly = 1,
            Quarterly = 2,
            Yearly = 3
        }
    }
}
