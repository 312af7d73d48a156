' Supplies the limits and the validation and eligibility rules for a quote product with investment
' funds and optional benefits, as shared functions over a GNP_Input and, once a quote is
' calculated, a GNP_Output. IsValidQuoteInput runs the input checks in a fixed order and merges
' their ValidationResult objects, so fund, benefit and maturity-date checks run only while the
' merged result is still valid. IsValidQuoteOutput checks the calculated figures. IsAllowed_ and
' IsSelectable_ functions return plain Booleans for which benefits may be offered, and the Get
' functions derive bounds such as life cover limits from the premium-led sum of premiums. There is
' no instance state, and the application mode is read from configuration on each call that needs
' it.
Imports SyraNor.Quotes.QuariNia.Products.GNP
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Enums
Imports modDomainEnums = SyraNor.Quotes.QuariNia.Products.GNB

Namespace GNP
    Public Class GNP_Rules

        ''' <summary>
        ''' Compared with the applicationMode app setting. When they match, start-date windows reach
        ''' back into the past (three or twelve months) instead of opening tomorrow, and the
        ''' full-year start-date check in IsValid_DOB_Age_Comm_Date is skipped.
        ''' </summary>
        Private Const MODE_INTERNAL As String = "IRE01"

        ' Quote Calculation Fields
        Public Const MAX_NO_OF_FUNDS As Integer = 10

        ''' <summary>
        ''' Band for a FENTATIA fund percentage in IsValid_FENTATIA_Percent. Exactly 100 is accepted
        ''' separately, so the accepted values are 5 to 95 inclusive, or 100.
        ''' </summary>
        Private Const MIN_FENTATIA_PERCENT As Integer = 5
        Private Const MAX_FENTATIA_PERCENT As Integer = 95

        ''' <summary>
        ''' Sum assured bounds for the BU benefit, applied the same way by both IsValid_BUBenefit
        ''' overloads: below 100 gives BUTooLow and above 10,000 gives BUTooHigh, both with message
        ''' code 0.
        ''' </summary>
        Public Const BU_MIN_SUMASSURED As Double = 100
        Public Const BU_MAX_SUMASSURED As Double = 10000
        ''' <summary>
        ''' Commencement-age band checked inclusively by IsValid_BU_AgeAtCommencement, together with
        ''' a retirement age of at least BU_MIN_RETIRE_AGE. An age of 62 fails, which also makes
        ''' GetRetirementAgeRange return 0 to 0.
        ''' </summary>
        Public Const BU_MIN_COMMENCEMENT_AGE As Integer = 15
        Public Const BU_MAX_COMMENCEMENT_AGE As Integer = 61
        ''' <summary>
        ''' In IsValid_Age, a commencement age of 110 or more gets text 518 instead of the 524 text
        ''' that quotes the maximum age of 70.
        ''' </summary>
        Public Const BU_MAX_VALID_AGE As Integer = 110
        ''' <summary>
        ''' BU_MIN_ENTRY_AGE also serves as the lower age bound for life cover, disability and
        ''' waiver in CheckAge and IsAllowed_LifeCoverBenefit. In IsAllowed_BU, BU_MAX_ENTRY_AGE is
        ''' exclusive, so age 50 passes and age 51 fails.
        ''' </summary>
        Public Const BU_MIN_ENTRY_AGE As Integer = 15
        Public Const BU_MAX_ENTRY_AGE As Integer = 51

        ''' <summary>
        ''' In IsAllowed_BU, the first constant is compared with AgeAtRetirement in the single
        ''' premium branch, and the second with AgeAtPremiumPaymentEndDate for every premium type.
        ''' </summary>
        Private Const BU_MIN_AGEATLASTPAYMENT As Integer = 45
        Public Const BU_MIN_FINAL_PREMIUMPAYMENT_AGE As Integer = 45
        ''' <summary>
        ''' Range that GetRetirementAgeRange clamps into. GetProductRules also reports 67 as the
        ''' default retirement age.
        ''' </summary>
        Public Const BU_MIN_RETIRE_AGE As Integer = 55
        Public Const BU_MAX_RETIRE_AGE As Integer = 67
        ''' <summary>
        ''' Single premium band for BU when the premium type is single and the calculation basis is
        ''' the premium amount: 10,000 to 1,000,000 inclusive.
        ''' </summary>
        Private Const BU_MIN_SP As Integer = 10000
        Private Const BU_MAX_SP As Integer = 1000000
        ''' <summary>
        ''' GetRetirementAgeRange adds BU_MAX_TERM to the commencement age to form its upper end
        ''' before clamping.
        ''' </summary>
        Public Const BU_MIN_TERM As Integer = 6
        Public Const BU_MAX_TERM As Integer = 52
        ''' <summary>
        ''' Monthly minimum premium for BU, multiplied by GetFrequencyMultiplier. Both values are
        ''' 100, so the PolicyTerm &lt; 20 split in IsAllowed_BU gives the same limit either way; a
        ''' quarterly premium must reach 300.
        ''' </summary>
        Private Const BU_MIN_PREMIUM_LONG As Double = 100
        Private Const BU_MIN_PREMIUM_SHORT As Double = 100

        ' Waiver of Premium:
        Private Const WOP_MIN_ENTRY_AGE As Integer = 15
        ''' <summary>
        ''' Inclusive waiver entry ages. WOP_MIN_RETRIEMENT_AGE is applied to both retirement age
        ''' and premium end age in IsAllowed_WaiverOfPremium, and to premium end age in
        ''' IsAllowed_BU.
        ''' </summary>
        Private Const WOP_MAX_ENTRY_AGE As Integer = 50
        Private Const WOP_MIN_RETRIEMENT_AGE As Integer = 45
        Private Const WOP_MIN_FINAL_PREMIUMPAYMENT_AGE As Integer = 45
        Private Const WOP_MIN_SP As Integer = 10000
        Private Const WOP_MAX_SP As Integer = 1000000
        ''' <summary>
        ''' Monthly waiver minimum, scaled by months per payment: monthly 75 passes, while a
        ''' quarterly 200 is below 225 and fails.
        ''' </summary>
        Private Const WOP_MIN_PREMIUM As Double = 75

        ' Critical Illness: 
        Private Const CI_MIN_ENTRY_AGE As Integer = 1
        ''' <summary>
        ''' Inclusive critical illness entry ages used by IsAllowed_CriticalIllness.
        ''' </summary>
        Private Const CI_MAX_ENTRY_AGE As Integer = 55
        Private Const CI_MIN_PREMIUM_LONG As Double = 100
        Private Const CI_MIN_PREMIUM_SHORT As Double = 100
        ''' <summary>
        ''' Limits for a critical illness overwrite value in IsValid_CIOverWriteValues; 255,000
        ''' passes and 255,001 fails.
        ''' </summary>
        Private Const CI_MAX_SA As Double = 255000
        Private Const CI_MIN_SA As Double = 10000

        ' Life Cover
        Private Const LC_MIN_ENTRY_AGE As Integer = 15
        ''' <summary>
        ''' Upper age for life cover in CheckAge and IsAllowed_LifeCoverBenefit. The lower bound
        ''' used in both places is BU_MIN_ENTRY_AGE.
        ''' </summary>
        Private Const LC_MAX_ENTRY_AGE As Integer = 57
        Private Const LC_MIN_PREMIUM_LONG As Double = 100
        Private Const LC_MIN_PREMIUM_SHORT As Double = 100
        ''' <summary>
        ''' Fixed life cover sum limits when the calculation basis is not the premium amount. When
        ''' it is, they act as floor and cap against the percent-of-premium limits.
        ''' </summary>
        Public Const LC_MIN_SA_FOR_RP As Integer = 3000
        Public Const LC_MAX_SA_FOR_RP As Integer = 5000000
        ''' <summary>
        ''' Percent-of-sum-of-premiums limits for the death benefit: at most 300 percent, at least
        ''' 60 percent for regular premiums and 101 percent for a single premium.
        ''' </summary>
        Public Const LC_MAX_PERCENT_OF_SOP As Integer = 300
        Public Const LC_MIN_PERCENT_OF_SOP As Integer = 60
        Public Const LC_MIN_PERCENT_OF_SP As Integer = 101

        ' Disability Benefit
        Private Const DB_MIN_ENTRY_AGE As Integer = 15
        ''' <summary>
        ''' Disability entry ages, inclusive, checked by IsAllowed_DisabilityBenefit.
        ''' </summary>
        Private Const DB_MAX_ENTRY_AGE As Integer = 50
        Private Const DB_MIN_PREMIUM_LONG As Double = 100
        Private Const DB_MIN_PREMIUM_SHORT As Double = 100
        ''' <summary>
        ''' A disability term must be at least 5 years and may not run past age 62.
        ''' IsValid_DisabilityTerm also caps it at the policy term.
        ''' </summary>
        Private Const DB_MIN_TERM As Integer = 5
        Private Const DB_MAX_TERM As Integer = 62
        ''' <summary>
        ''' Disability sum assured runs from 3,000 up to the lower of 1,000,000 and the life cover
        ''' sum passed to IsValid_DisabilityBenefit.
        ''' </summary>
        Private Const DB_MIN_SA_FOR_RP As Integer = 3000
        Private Const DB_MAX_SA_FOR_RP As Integer = 1000000

        ' Common Rules
        Public Const SP_MAX_COMMENCEMENT_AGE As Integer = 70
        ''' <summary>
        ''' Maximum commencement ages: 70 for single premium (IsValid_Age, CheckAge) and 68
        ''' otherwise. The 68 limit also drives IsAllowed_SinglePremium and the late-start check in
        ''' IsValid_DOB_Age_Comm_Date.
        ''' </summary>
        Public Const RP_MAX_COMMENCEMENT_AGE As Integer = 68

        Public Const MIN_COMMENCEMENT_AGE As Integer = 10
        ''' <summary>
        ''' GetProductRules returns these as the retirement age range and maximum term.
        ''' IsValid_Age_Or_Term treats RP_MAX_TERM as an end age, so a term may be at most 80 minus
        ''' the commencement age.
        ''' </summary>
        Private Const RP_MAX_RETIREMENT_AGE As Integer = 80
        Private Const RP_MIN_RETIREMENT_AGE As Integer = 0
        Private Const RP_MAX_TERM As Integer = 80
        Public Const GNP_MAX_ENTRY_AGE_MSG_LIMIT As Integer = 110

        ''' <summary>
        ''' Smallest shortened premium payment term accepted by IsValid_PayTerm.
        ''' </summary>
        Private Const ShortenedPaymentTerm_MIN_TERM As Integer = 5
        Private Const MIN_RETIRE_AGE As Integer = 62
        ''' <summary>
        ''' SP_MIN_TERM is the minimum single premium term. A single premium of at least 5,000
        ''' allows full benefits in AllowableBenefitsForAmount.
        ''' </summary>
        Private Const SP_MIN_TERM As Integer = 10
        Private Const SP_MIN_Amount_FOR_BENEFITS As Integer = 5000

        ''' <summary>
        ''' Single premium bands in IsValid_SinglePremium: 2,500 up to but excluding 7,000 gives
        ''' only a warning, and amounts below 2,500 or above 1,000,000 are errors.
        ''' </summary>
        Private Const SinglePremium_MIN As Integer = 7000
        Private Const SinglePremium_MIN_TOPUP As Integer = 2500
        Private Const SinglePremuim_MAX_Amount As Integer = 1000000

        ''' <summary>
        ''' Minimum regular premium term. NoOfPayments also multiplies years by RP_MIN_TERM, using
        ''' its value 12 as months per year.
        ''' </summary>
        Private Const RP_MIN_TERM As Integer = 12
        ''' <summary>
        ''' Annual premium cap. It is divided by payments per year for each frequency, so a monthly
        ''' premium may be at most 50,000.
        ''' </summary>
        Private Const RP_MAX_ANNUAL_Amount As Integer = 600000

        ''' <summary>
        ''' RP_MIN_Amount_WITH_BENEFITS also serves as the 100 percent target in IsValid_Funds and
        ''' IsValid_FENTATIA_Percent, so its value must stay 100 unless those checks get their own
        ''' constant.
        ''' </summary>
        Private Const RP_MIN_Amount_WITH_BENEFITS As Integer = 100
        Private Const RP_MIN_Amount As Integer = 50

        ''' <summary>
        ''' For increasing regular premium, a SinglePremium of at least 2,500 allows full benefits
        ''' in AllowableBenefitsForAmount.
        ''' </summary>
        Private Const Both_MIN_SP_Amount_For_Benefits As Integer = 2500

        ''' <summary>
        ''' Guaranteed-period limits and default, passed through unchanged by GetProductRules.
        ''' </summary>
        Private Const GNP_MAX_AGE_GTD_PERIOD As Integer = 85
        Private Const GNP_MAX_TERM_GTD_PERIOD As Integer = 23

        Private Const GNP_MIN_TERM_GTD_PERIOD As Integer = 0
        Private Const GNP_MIN_AGE_GTD_PERIOD As Integer = 0
        Private Const GNP_DEFAULT_GTD_PERIOD As Integer = 5
        ''' <summary>
        ''' Age by which regular payments stop. It triggers the warning in IsValid_Age_Or_Term and
        ''' caps the payment term in IsValid_PayTerm and NoOfPayments.
        ''' </summary>
        Private Const GNP_AGE_RP_STOPS As Integer = 75
        ''' <summary>
        ''' Premium terms up to and including 15 years are one condition of the 1303 warning in
        ''' IsValidQuoteOutput.
        ''' </summary>
        Private Const GNP_MIN_PREMIUM_TERM As Integer = 15

        ' Growth rates
        Public Const NGG_GROWTH_RATE_1 As Integer = 1
        Public Const NGG_GROWTH_RATE_2 As Integer = 4
        Public Const NGG_GROWTH_RATE_3 As Integer = 6
        Public Const NGG_GROWTH_RATE_4 As Integer = 8
        Public Const NGG_DEFAULT_GROWTH_RATE_1 As Integer = 6


        ''' <summary>
        ''' Each growth-rate group lists four rates, and in every group the default equals that
        ''' group's third rate. Some values are Double because they are fractional.
        ''' </summary>
        Public Const GGG1_GROWTH_RATE_1 As Double = 2.54
        Public Const GGG1_GROWTH_RATE_2 As Integer = 3
        Public Const GGG1_GROWTH_RATE_3 As Integer = 6
        Public Const GGG1_GROWTH_RATE_4 As Integer = 9
        Public Const GGG_DEFAULT_GROWTH_RATE_1 As Integer = 6

        Public Const GGG2_GROWTH_RATE_1 As Integer = 1
        Public Const GGG2_GROWTH_RATE_2 As Integer = 2
        Public Const GGG2_GROWTH_RATE_3 As Integer = 3
        Public Const GGG2_GROWTH_RATE_4 As Integer = 4
        Public Const GGG_DEFAULT_GROWTH_RATE_2 As Integer = 3

        Public Const GGG3_GROWTH_RATE_1 As Integer = 0
        Public Const GGG3_GROWTH_RATE_2 As Integer = 2
        Public Const GGG3_GROWTH_RATE_3 As Integer = 4
        Public Const GGG3_GROWTH_RATE_4 As Integer = 5
        Public Const GGG_DEFAULT_GROWTH_RATE_3 As Integer = 4

        Public Const GGG4_GROWTH_RATE_1 As Integer = 0
        Public Const GGG4_GROWTH_RATE_2 As Integer = 2
        Public Const GGG4_GROWTH_RATE_3 As Integer = 5
        Public Const GGG4_GROWTH_RATE_4 As Integer = 6
        Public Const GGG_DEFAULT_GROWTH_RATE_4 As Integer = 5

        Public Const GGG5_GROWTH_RATE_1 As Double = 0.5
        Public Const GGG5_GROWTH_RATE_2 As Integer = 1
        Public Const GGG5_GROWTH_RATE_3 As Double = 1.5
        Public Const GGG5_GROWTH_RATE_4 As Integer = 2
        Public Const GGG_DEFAULT_GROWTH_RATE_5 As Double = 1.5
        ' FENTATIA
        Public Const GNP_FENTATIA_OPTIONAL_GROWTH_RATE_1 As Double = 1.0
        Public Const GNP_FENTATIA_OPTIONAL_GROWTH_RATE_2 As Integer = 4
        Public Const GNP_FENTATIA_OPTIONAL_GROWTH_RATE_3 As Integer = 6
        Public Const GNP_FENTATIA_OPTIONAL_GROWTH_RATE_4 As Integer = 8

        Public Shared Function GetProductDisplayName() As String
            Return "GENERATION private plus"
        End Function


        ''' <summary>
        ''' Builds a ProductRules object from constants only. The premium type picks the minimum and
        ''' default term (10 for single premium, 12 for any other type), while retirement age range
        ''' 0 to 80 (default 67), maximum term 80 and the guaranteed-period limits are the same for
        ''' every quote.
        ''' </summary>
        Public Shared Function GetProductRules(ByVal quoteInput As GNP_Input) As ProductRules
            Dim rules As New ProductRules
            rules.Max_Retire_Age = RP_MAX_RETIREMENT_AGE
            rules.Min_Retire_Age = RP_MIN_RETIREMENT_AGE
            rules.Default_Retirement_Age = BU_MAX_RETIRE_AGE
            rules.Max_Term = RP_MAX_TERM
            If quoteInput.PremiumType = PremiumType.SinglePremium Then
                rules.Default_Retirement_Term = SP_MIN_TERM
                rules.Min_Term = SP_MIN_TERM
            Else
                rules.Default_Retirement_Term = RP_MIN_TERM
                rules.Min_Term = RP_MIN_TERM
            End If
            rules.Max_Age_GuaranteedPeriod = GNP_MAX_AGE_GTD_PERIOD
            rules.Max_Term_GuaranteedPeriod = GNP_MAX_TERM_GTD_PERIOD
            rules.Min_Term_GuaranteedPeriod = GNP_MIN_TERM_GTD_PERIOD
            rules.Min_Age_GuaranteedPeriod = GNP_MIN_AGE_GTD_PERIOD
            rules.DefaultGuaranteedPeriod = GNP_DEFAULT_GTD_PERIOD
            Return rules
        End Function

        ''' <summary>
        ''' True only when the quote is calculated from a FENTATIA percentage.
        ''' </summary>
        Public Shared Function IsAllowed_UWPfundsOnly(ByVal quoteInput As GNP_Input) As Boolean
            Return quoteInput.CalculationBasis = CalculationBasis.FENTATIAPercantage
        End Function

        ''' <summary>
        ''' Returns valid without messages when there are no FENTATIA funds. The percentage rules
        ''' apply only when such funds are present.
        ''' </summary>
        Public Shared Function IsValid_FENTATIA_Percent(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True

            If quoteInput.HasFENTATIAFunds Then
                ' With FENTATIA funds, a percentage of 0 or less fails with 1406. 100 is accepted.
                ' Anything else must be from 5 to 95.
                If quoteInput.FENTATIAFundPercentage > 0 Then
                    ' The empty Then branch accepts exactly 100 with no message. For example, 3
                    ' falls through to the range test and adds 1405, while 50 passes.
                    If quoteInput.FENTATIAFundPercentage = RP_MIN_Amount_WITH_BENEFITS Or quoteInput.FENTATIAFundPercentage = 0 Then
                    Else
                        If quoteInput.FENTATIAFundPercentage < MIN_FENTATIA_PERCENT Or quoteInput.FENTATIAFundPercentage > MAX_FENTATIA_PERCENT Then
                            vr.IsValid = False
                            vr.Messages.Add(New ValidationMessage("FENTATIAFundPercentage", 1405, GNP_Messages.FENTATIAWarning))
                        End If
                    End If
                Else
                    vr.IsValid = False
                    vr.Messages.Add(New ValidationMessage("FENTATIAFundPercentage", 1406, GNP_Messages.FENTATIAWarning))
                End If
            End If
            Return vr
        End Function


        ''' <summary>
        ''' Messages from every check that runs accumulate in one result. The first seven checks
        ''' always run, so several independent input errors can be reported together. The later
        ''' checks depend on vr.IsValid after merging, so a failure early on suppresses fund,
        ''' benefit and maturity-date messages.
        ''' </summary>
        Public Shared Function IsValidQuoteInput(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True

            vr.Merge(IsValid_DOB_Age_Comm_Date(quoteInput))
            vr.Merge(CheckAge(quoteInput))
            vr.Merge(IsValid_Age_Or_Term(quoteInput))
            vr.Merge(IsValid_Regular_Or_Target_Premium(quoteInput))
            vr.Merge(CheckPremiumZ(quoteInput))
            vr.Merge(IsValid_SinglePremium(quoteInput))
            vr.Merge(IsValid_DecreasedBenefitCalculation(quoteInput))

            ' The shortened payment term is checked only when the input asks for a shortened term.
            ' Otherwise ShortenedPremiumPaymentTerm is ignored here.
            If quoteInput.ShortPaymentTermCheck Then
                vr.Merge(IsValid_PayTerm(quoteInput))
            End If

            ' Fund checks run only if the earlier checks passed. The FENTATIA percent check below runs
            ' whenever FENTATIA funds are present.
            If vr.IsValid Then vr.Merge(IsValid_Funds(quoteInput))
            If quoteInput.HasFENTATIAFunds Then vr.Merge(IsValid_FENTATIA_Percent(quoteInput))
            If vr.IsValid Then
                vr.Merge(IsValid_Zusatzoptionen(quoteInput))
                vr.Merge(CheckBenefits(quoteInput))
            End If
            ' This runs only when everything before has passed. The result is merged, so earlier
            ' warnings are kept.
            If vr.IsValid Then vr.Merge(IsValid_PolicyMaturityDate(quoteInput))

            Return vr
        End Function

        ''' <summary>
        ''' Three nested outcomes, all with message code 1909: no fund selection, more than 10
        ''' assigned funds, or assigned percentages not summing to exactly 100. Example: 3 funds
        ''' totalling 90 percent fails on the percentage; 11 funds fails on the count before
        ''' percentages are looked at.
        ''' </summary>
        Private Shared Function IsValid_Funds(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True

            If quoteInput.FundSelection IsNot Nothing Then
                If quoteInput.totalNumberOfAssignedFunds <= MAX_NO_OF_FUNDS Then
                    If quoteInput.TotalPrecentOfAssignedFunds <> RP_MIN_Amount_WITH_BENEFITS Then
                        vr.IsValid = False
                        vr.Messages.Add(New ValidationMessage("Funds", 1909, GNP_Messages.FundsPercentageNotValid))
                    End If
                Else
                    vr.Messages.Add(New ValidationMessage("Funds", 1909, GNP_Messages.FundCountNotValid))
                    vr.IsValid = False
                End If
            Else
                vr.Messages.Add(New ValidationMessage("Funds", 1909, GNP_Messages.NoFundSelection))
                vr.IsValid = False
            End If

            Return vr
        End Function

        ''' <summary>
        ''' Checks a calculated quote. Informational and warning messages leave the result valid;
        ''' only the merged sub-checks can make it invalid.
        ''' </summary>
        Public Shared Function IsValidQuoteOutput(ByVal quoteOutput As GNP_Output, ByVal quoteInput As GNP_Input) As ValidationResult
            Dim resultValidationResult As New ValidationResult
            resultValidationResult.IsValid = True
            Dim displayMessage As String

            Dim regularPremium As Double = 0
            ' BenefitIncreaseMin and BenefitDecreaseMax are exclusive here: when both are set,
            ' only the 558 text with the 60 percent limit is added.
            If quoteOutput.BenefitIncreaseMin Then
                displayMessage = Utility.JaltaZo.GetText(558, CStr(LC_MIN_PERCENT_OF_SOP))
                resultValidationResult.Messages.Add(New ValidationMessage("QuoteOutput", 1301, displayMessage, ErrorSeverity.Information))
            ElseIf quoteOutput.BenefitDecreaseMax Then
                displayMessage = Utility.JaltaZo.GetText(559, CStr(LC_MAX_PERCENT_OF_SOP))
                resultValidationResult.Messages.Add(New ValidationMessage("QuoteOutput", 1302, displayMessage, ErrorSeverity.Information))
            End If

            ' Converts the premium to a monthly amount, e.g. quarterly 600 becomes 150. A
            ' frequency outside these four cases leaves regularPremium at 0.
            Select Case quoteInput.PremiumFrequency
                Case modDomainEnums.PremiumFrequency.Monthly
                    regularPremium = quoteOutput.RegularPremium
                Case modDomainEnums.PremiumFrequency.Quarterly
                    regularPremium = quoteOutput.RegularPremium / 4
                Case modDomainEnums.PremiumFrequency.SemiAnnual
                    regularPremium = quoteOutput.RegularPremium / 2
                Case modDomainEnums.PremiumFrequency.Annual
                    regularPremium = quoteOutput.RegularPremium / 12
            End Select

            ' And binds tighter than Or in VB, so the warning fires either when all six conditions
            ' hold (not single premium, term of 15 years or less, under 200 a month, Alpha
            ' commission, no life cover sum, no waiver) or when OSOPFailInd is set on its own. The
            ' operators do not short-circuit.
            If Not quoteInput.PremiumType = PremiumType.SinglePremium And _
                 quoteInput.PremiumTerm <= GNP_MIN_PREMIUM_TERM And regularPremium < 200 And quoteInput.BrokerCommissionCode = CommissionOptions.Alpha And _
                 quoteInput.LifeCoverBenefit.SumAssured = 0 And Not quoteInput.WOPBenefit.HasBenefit Or _
                 quoteOutput.OSOPFailInd Then
                displayMessage = "Der zu Rentenbeginn garantierte Ablaufwert liegt bei der von Ihnen gewählten Kombination aus Beitragshöhe und Laufzeit unter der Summe der eingezahlten Beiträge."
                resultValidationResult.Messages.Add(New ValidationMessage("QuoteOutput", 1303, displayMessage, ErrorSeverity.Warning))
            End If


            ' All six sub-checks run regardless of earlier outcomes, so messages from each are
            ' collected.
            resultValidationResult.Merge(IsValid_FENTATIAMessage(quoteOutput))
            resultValidationResult.Merge(IsValid_BenefitCombination(quoteOutput))
            resultValidationResult.Merge(IsValid_QuoteOffer(quoteOutput, quoteInput))
            resultValidationResult.Merge(IsValid_LifeCover(quoteOutput, quoteInput))
            resultValidationResult.Merge(IsValid_CICover(quoteOutput, quoteInput))

            resultValidationResult.Merge(IsValid_BUBenefit(quoteOutput))

            Return resultValidationResult
        End Function

        ''' <summary>
        ''' An occupation class of exactly 0 is declined with 1907. Negative classes are left to
        ''' IsValid_OccupationSelected.
        ''' </summary>
        Public Shared Function IsValid_OccupationClass(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True

            If quoteInput.LifeAssured.OccupationDetails.OccupationClass = 0 Then
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("OccupationClass", 1907, GNP_Messages.OccupationDeclined))
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Any positive MaxRetirementAge on the occupation marks coverage as age-restricted. A
        ''' value of 0 or less means unrestricted.
        ''' </summary>
        Public Shared Function IsRestrictedCoverageAge(ByVal quoteInput As GNP_Input) As Boolean
            Dim IsrestrictedCoverage As Boolean = False
            If quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge > 0 Then
                IsrestrictedCoverage = True
            End If
            Return IsrestrictedCoverage
        End Function

        ''' <summary>
        ''' A negative occupation class means no occupation has been chosen and gives 1908.
        ''' </summary>
        Public Shared Function IsValid_OccupationSelected(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True

            If quoteInput.LifeAssured.OccupationDetails.OccupationClass < 0 Then
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("Occupation", 1908, GNP_Messages.SelectAnOccupation))
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Runs in order: selection, then class, then retirement-age limit. Each later step runs
        ''' only if everything so far is valid, so at most one occupation message comes back.
        ''' </summary>
        Public Shared Function IsValid_Occupation(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vrOccSelect As ValidationResult = IsValid_OccupationSelected(quoteInput)
            If vrOccSelect.IsValid Then
                vrOccSelect.Merge(IsValid_OccupationClass(quoteInput))
            End If

            If vrOccSelect.IsValid Then
                vrOccSelect.Merge(IsValid_OccupationRetirementAge(quoteInput))
            End If

            Return vrOccSelect
        End Function

        ''' <summary>
        ''' Fails only for occupations with a positive MaxRetirementAge when commencement age plus 6
        ''' exceeds it. Example: age 40 with a limit of 45 gives 46 &gt; 45 and fails; age 39
        ''' passes. The same +6 offset is used by GetRetirementAgeRange.
        ''' </summary>
        Public Shared Function IsValid_OccupationRetirementAge(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True

            If quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge > 0 AndAlso quoteInput.AgeAtCommencement + 6 > quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge Then
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("RetirementAge", 1909, GNP_Messages.AgeLessThanOccupationMaxAge))
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Passes when the death benefit is at least 60 percent of premium × term × frequency.
        ''' Example: 100, 10, 12 gives 12,000 total, so the benefit must be at least 7,200.
        ''' </summary>
        Public Shared Function Pass60PercentSOPRule(ByVal deathBenefit As Double, ByVal regularPremium As Double, ByVal premiumTerm As Integer, ByVal frequency As Integer) As Boolean
            Pass60PercentSOPRule = deathBenefit >= 0.6 * (regularPremium * premiumTerm * frequency)
        End Function

        ''' <summary>
        ''' Input-side life cover check. It runs only when life cover is selected and compares the
        ''' sum with bounds derived from the input by GetMinimumLC_SumAssured and
        ''' GetMaximumLC_SumAssured. The message shows both bounds in euro format.
        ''' </summary>
        Public Shared Function IsValid_LifeCover(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim errorMessage As String
            Dim lowerBoundary As Integer
            Dim upperBoundary As Integer
            Dim vr As New ValidationResult
            vr.IsValid = True

            lowerBoundary = GetMinimumLC_SumAssured(quoteInput)
            upperBoundary = GetMaximumLC_SumAssured(quoteInput)
            If quoteInput.LifeCoverBenefit.HasBenefit AndAlso (quoteInput.LifeCoverBenefit.SumAssured < lowerBoundary Or quoteInput.LifeCoverBenefit.SumAssured > upperBoundary) Then
                errorMessage = "Ungültiger Wert. Bitte wählen Sie einen Wert zwischen " & lowerBoundary.ToEuroStringFormat() & " und " & upperBoundary.ToEuroStringFormat() & "."
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("DeathBenefit", 1304, errorMessage))
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Output-side life cover check, skipped when the calculated sum is 0. The bounds come from
        ''' the calculated premiums via GetMinimumDeathBenefit and GetMaximumDeathBenefit.
        ''' </summary>
        Public Shared Function IsValid_LifeCover(ByVal quoteOutput As GNP_Output, ByVal quoteInput As GNP_Input) As ValidationResult
            Dim errorMessage As String
            Dim lowerBoundary As Integer
            Dim upperBoundary As Integer
            Dim vr As New ValidationResult
            vr.IsValid = True

            If quoteOutput.LifeCoverBenefit.SumAssured <> 0 Then
                lowerBoundary = GetMinimumDeathBenefit(quoteOutput, quoteInput)
                upperBoundary = GetMaximumDeathBenefit(quoteOutput, quoteInput)
                ' After a recalculation, one combined message covers both bounds. Otherwise the
                ' low and high cases get separate messages, all under code 1305.
                If quoteOutput.IsRecalculationInvoked Then
                    If quoteOutput.LifeCoverBenefit.SumAssured < lowerBoundary Or quoteOutput.LifeCoverBenefit.SumAssured > upperBoundary Then
                        errorMessage = GNP_Messages.RecalBenefitLimitFailure
                        vr.IsValid = False
                        vr.Messages.Add(New ValidationMessage("DeathBenefit", 1305, errorMessage))
                    End If
                Else
                    If quoteOutput.LifeCoverBenefit.SumAssured < lowerBoundary Then
                        errorMessage = GNP_Messages.DeathBenefitLessThanMin
                        vr.IsValid = False
                        vr.Messages.Add(New ValidationMessage("DeathBenefit", 1305, errorMessage))
                    ElseIf quoteOutput.LifeCoverBenefit.SumAssured > upperBoundary Then
                        errorMessage = GNP_Messages.DeathBenefitGreaterThanMax
                        vr.IsValid = False
                        vr.Messages.Add(New ValidationMessage("DeathBenefit", 1305, errorMessage))
                    End If

                End If
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Critical illness cover may not exceed the calculated maturity value at 6 percent. An
        ''' equal value passes.
        ''' </summary>
        Public Shared Function IsValid_CICover(ByVal quoteOutput As GNP_Output, ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True
            If quoteOutput.CriticalIllnessBenefit.HasBenefit AndAlso quoteOutput.CriticalIllnessBenefit.SumAssured > quoteOutput.MaturityValueAt6percent Then
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("CI", 1305, GNP_Messages.CIGreaterthanMaturityValue))
            End If
            Return vr
        End Function

        Public Shared Function IsValid_DisabilityBenefit(ByVal versicherung As Double, ByVal auszahlung2 As Double) As ValidationResult
            Dim errorMessage As String
            Dim lowerBoundary As Integer
            Dim upperBoundary As Double
            Dim vr As New ValidationResult
            vr.IsValid = True

            lowerBoundary = DB_MIN_SA_FOR_RP
            ' The upper bound follows the life cover sum when that is lower. Example: life cover
            ' 50,000 allows 3,000 to 50,000, while life cover 2,000,000 allows up to 1,000,000.
            upperBoundary = Math.Min(DB_MAX_SA_FOR_RP, auszahlung2)

            If Len(versicherung) = 0 Then
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("Versicherung", 1306, String.Empty))
                Return vr
            ElseIf Not IsNumeric(versicherung) Then
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("Versicherung", 1307, String.Empty))
                Return vr
            ElseIf versicherung < lowerBoundary Or versicherung > upperBoundary Then
                ' The message shows both bounds in euro format and stops with code 1308.
                errorMessage = "Ungültiger Wert. Bitte wählen Sie einen Wert zwischen " & lowerBoundary.ToEuroStringFormat() & " und " & upperBoundary.ToEuroStringFormat() & "."
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("Versicherung", 1308, errorMessage))
                Return vr
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Three outcomes: a negative age fails with 1309, an age up to 70 passes, and higher ages
        ''' fail with 1310 and an age-dependent text.
        ''' </summary>
        Public Shared Function IsValid_Age(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim message As String
            Dim AgeAtComm As Integer
            Dim vr As New ValidationResult
            vr.IsValid = True
            AgeAtComm = quoteInput.AgeAtCommencement
            If AgeAtComm < 0 Then
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("DateOfBirth", 1309, String.Empty))
            ElseIf AgeAtComm <= SP_MAX_COMMENCEMENT_AGE Then
                vr.IsValid = True
            Else
                vr.IsValid = False
                ' Ages 71 to 109 get text 524 filled with 70. Ages of 110 and above get text 518,
                ' the same text IsValid_Date uses for a missing date.
                If quoteInput.AgeAtCommencement < BU_MAX_VALID_AGE Then
                    message = Utility.JaltaZo.GetText(524, SP_MAX_COMMENCEMENT_AGE.ToString)
                Else
                    message = Utility.JaltaZo.GetText(518)
                End If
                vr.Messages.Add(New ValidationMessage("DateOfBirth", 1310, message))
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Applies to a single premium given as the amount, and to increasing regular premium;
        ''' other combinations return valid with no message.
        ''' </summary>
        Public Shared Function IsValid_SinglePremium(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            Dim message As String
            vr.IsValid = True
            If (quoteInput.PremiumType = PremiumType.SinglePremium And quoteInput.CalculationBasis = CalculationBasis.PremiumAmount) Or quoteInput.PremiumType = PremiumType.IncreasingRegularPremium Then
                ' CInt rounds to the nearest whole number, with halves going to the even
                ' neighbour, before comparing. Example: 6,999.6 becomes 7,000 and gets no message,
                ' while 5,000 gets only the top-up warning and stays valid.
                If CInt(quoteInput.SinglePremium) < SinglePremium_MIN And CInt(quoteInput.SinglePremium) >= SinglePremium_MIN_TOPUP Then
                    message = GNP_Messages.SinglePremiumTopUpWarning
                    vr.IsValid = True
                    vr.Messages.Add(New ValidationMessage("SinglePremium", 1312, message, ErrorSeverity.Warning))
                ElseIf CInt(quoteInput.SinglePremium) < SinglePremium_MIN Or CInt(quoteInput.SinglePremium) > SinglePremuim_MAX_Amount Then
                    ' Reached for amounts below 2,500 or above 1,000,000 after rounding.
                    message = GNP_Messages.SP_OutsideLimits
                    vr.IsValid = False
                    vr.Messages.Add(New ValidationMessage("SinglePremium", 1311, message))
                End If
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Checks the regular or target amount in up to three stages, returning at the first
        ''' failure: basis-specific checks, then a zero check, then the 50-per-month minimum scaled
        ''' by frequency.
        ''' </summary>
        Public Shared Function IsValid_Regular_Or_Target_Premium(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim val = New ValidationResult
            Dim errorMessage As String
            val.IsValid = True
            Dim tempGreater As Boolean = False
            Dim limit As Integer
            ' Skipped only for a single premium entered as a premium amount. Every other
            ' combination is checked.
            If quoteInput.CalculationBasis <> CalculationBasis.PremiumAmount Or quoteInput.PremiumType <> PremiumType.SinglePremium Then
                Dim minAmountLeftPart As Double = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, True)
                Dim amount As Decimal = quoteInput.CalculationBasisAmount
                ' When the amount is not a premium (a target value), 0 is rejected with 1313.
                ' Anything below the with-benefits minimum is lifted to it, so the later minimum
                ' check always passes on this path.
                If quoteInput.CalculationBasis <> CalculationBasis.PremiumAmount Then
                    If amount = 0 Then
                        errorMessage = "Ungültiger Wert"
                        val.IsValid = False
                        val.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1313, errorMessage))
                        Return val
                    ElseIf CDbl(amount) < minAmountLeftPart Then
                        ' Example: a monthly target of 40 becomes 100 and passes the 50 minimum
                        ' below.
                        amount = minAmountLeftPart
                    End If
                Else
                    ' Premium-led amounts are capped at the annual maximum divided by payments per
                    ' year. Example: monthly 50,001 exceeds 600,000/12 = 50,000 and fails with
                    ' 1314. Single premium types skip the Select, so tempGreater stays False.
                    limit = RP_MAX_ANNUAL_Amount
                    If quoteInput.PremiumType = PremiumType.RegularPremium Or quoteInput.PremiumType = PremiumType.IncreasingRegularPremium Then
                        Select Case quoteInput.PremiumFrequency
                            Case modDomainEnums.PremiumFrequency.Monthly
                                If (CDbl(amount)) > (limit / 12) Then tempGreater = True
                            Case modDomainEnums.PremiumFrequency.Quarterly
                                If (CDbl(amount)) > (limit / 4) Then tempGreater = True
                            Case modDomainEnums.PremiumFrequency.SemiAnnual
                                If (CDbl(amount)) > (limit / 2) Then tempGreater = True
                            Case modDomainEnums.PremiumFrequency.Annual
                                If (CDbl(amount)) > (limit / 1) Then tempGreater = True
                        End Select
                    End If
                    If tempGreater Then
                        errorMessage = limit.ToEuroStringFormat
                        errorMessage = Utility.JaltaZo.GetText(542) & " " & Utility.JaltaZo.GetText(543) & " " & limit.ToEuroStringFormat
                        val.IsValid = False
                        val.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1314, errorMessage))
                        Return val
                    End If
                End If

                ' A premium-led amount of 0 fails with 1315. On the target path, 0 has already
                ' returned with 1313.
                If amount = 0 Then
                    If quoteInput.PremiumType = PremiumType.IncreasingRegularPremium Then
                        errorMessage = Utility.JaltaZo.GetText(15620)
                    Else
                        errorMessage = Utility.JaltaZo.GetText(15620) ' There is no MinPanelPremium Error Message available.
                    End If
                    val.IsValid = False
                    val.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1315, errorMessage))
                    Return val
                End If
                Dim minAmount As Double
                ' The minimum without benefits is 50 per month times months per payment. Example:
                ' quarterly 149 is below 150 and fails.
                minAmount = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, False)
                If (CDbl(amount) < minAmount) Then
                    val.IsValid = False
                    errorMessage = "Die Höhe des Beitrags ist bei der gewählten Zahlungsweise nicht zulässig."
                    ' The same text is reported as 1316 when a policy term is set, and as 1318
                    ' when it is 0 or less.
                    If quoteInput.PolicyTerm > 0 Then
                        val.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1316, errorMessage))
                    Else
                        val.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1318, errorMessage))
                    End If

                    Return val
                End If
            End If
            Return val
        End Function

        ''' <summary>
        ''' Months per payment: 1, 3, 6 or 12. An unknown frequency falls through and returns the
        ''' Double default 0, which makes every minimum derived from it 0.
        ''' </summary>
        Public Shared Function GetFrequencyMultiplier(ByVal PremiumFrequency As Integer) As Double
            Select Case PremiumFrequency
                Case modDomainEnums.PremiumFrequency.Monthly
                    GetFrequencyMultiplier = 1
                Case modDomainEnums.PremiumFrequency.Quarterly
                    GetFrequencyMultiplier = 3
                Case modDomainEnums.PremiumFrequency.SemiAnnual
                    GetFrequencyMultiplier = 6
                Case modDomainEnums.PremiumFrequency.Annual
                    GetFrequencyMultiplier = 12
            End Select
        End Function

        ''' <summary>
        ''' Payments per year, the inverse of GetFrequencyMultiplier. An unknown frequency returns
        ''' 0.
        ''' </summary>
        Private Shared Function GetPaymentsPerYear(ByVal PremiumFrequency As Integer) As Double
            Select Case PremiumFrequency
                Case modDomainEnums.PremiumFrequency.Monthly
                    GetPaymentsPerYear = 12
                Case modDomainEnums.PremiumFrequency.Quarterly
                    GetPaymentsPerYear = 4
                Case modDomainEnums.PremiumFrequency.SemiAnnual
                    GetPaymentsPerYear = 2
                Case modDomainEnums.PremiumFrequency.Annual
                    GetPaymentsPerYear = 1
            End Select
        End Function

        ''' <summary>
        ''' Minimum premium per payment: 100 a month when benefits are shown, 50 otherwise, times
        ''' months per payment. Example: semi-annual with benefits gives 600, annual without gives
        ''' 600 as well.
        ''' </summary>
        Public Shared Function GetMinimumPremiumBasedOn(ByVal freq As Integer, ByVal showZusatz As Boolean) As Double
            Dim retval As Double = 0
            If showZusatz Then
                retval = 100
            Else
                retval = 50
            End If
            retval = retval * GetFrequencyMultiplier(freq)
            Return retval
        End Function

        ''' <summary>
        ''' Term rules come first. If the term is out of range, the payment-age warning is not
        ''' added.
        ''' </summary>
        Public Shared Function IsValid_Age_Or_Term(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True
            Dim term As Integer = quoteInput.PolicyTerm
            Dim age As Integer = quoteInput.AgeAtRetirement
            Dim lowerBoundary As Integer
            ' An unrecognised premium type leaves the lower bound at 0.
            Select Case quoteInput.PremiumType
                Case PremiumType.SinglePremium
                    lowerBoundary = SP_MIN_TERM
                Case PremiumType.RegularPremium
                    lowerBoundary = RP_MIN_TERM
                Case PremiumType.IncreasingRegularPremium
                    lowerBoundary = RP_MIN_TERM
            End Select
            Dim upperBoundary As Integer
            ' Example: commencement age 45 allows terms up to 35, so a term of 40 fails with 1319.
            upperBoundary = RP_MAX_TERM - quoteInput.AgeAtCommencement

            If (term < lowerBoundary Or term > upperBoundary) Then
                Dim errorMessage = Utility.JaltaZo.GetText(15634)
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("RetirementAgeOrTerm", 1319, errorMessage))
            ElseIf age > GNP_AGE_RP_STOPS And Not quoteInput.PremiumType = PremiumType.SinglePremium Then
                ' Retirement ages above 75 for regular-type premiums only add a warning; the
                ' result stays valid.
                Dim errorMessage = "Bitte beachten Sie, dass eine Beitragszahlung maximal bis zum Alter von " & GNP_AGE_RP_STOPS.ToString & " Jahren möglich ist."
                vr.IsValid = True
                vr.Messages.Add(New ValidationMessage("RetirementAgeOrTerm", 1320, errorMessage, ErrorSeverity.Warning))
            Else
                Return vr
            End If

            Return vr
        End Function

        ''' <summary>
        ''' False when the commencement age exceeds 68. Otherwise the start date must fall in a
        ''' window ending one year from today and opening three months ago in internal mode, or
        ''' tomorrow in any other mode.
        ''' </summary>
        Public Shared Function IsAllowed_SinglePremium(ByVal quoteInput As GNP_Input) As Boolean
            Dim displayMessage As String

            Dim dtmFutureDate As Date = Today.AddYears(1)
            Dim dtmFromDate As Date

            displayMessage = System.Configuration.ConfigurationManager.AppSettings("applicationMode")

            Dim retVal As Boolean = True

            If quoteInput.AgeAtCommencement > RP_MAX_COMMENCEMENT_AGE Then
                retVal = False
            Else
                If displayMessage = MODE_INTERNAL Then
                    dtmFromDate = Today.AddMonths(-3)
                Else
                    dtmFromDate = Today.AddDays(1)
                End If
                retVal = Not (quoteInput.PolicyStartDate > dtmFutureDate OrElse quoteInput.PolicyStartDate < dtmFromDate)
            End If

            Return retVal
        End Function

        ''' <summary>
        ''' Runs last in IsValidQuoteInput. It can fail only through a day-of-month conflict, and
        ''' reports it with code 9999.
        ''' </summary>
        Private Shared Function IsValid_PolicyMaturityDate(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            Dim MaturityDate As Date
            Dim dayvalue As Integer
            vr.IsValid = True

            dayvalue = 31
            ' DurationCode 0 picks the age-based rule. The last day of the birth month is found,
            ' and February uses the leap-year status of birth year plus PolicyTerm.
            If quoteInput.DurationCode = 0 Then 'if durational 
                Select Case quoteInput.LifeAssured.DateOfBirth.Value.Month
                    Case 2
                        If Date.IsLeapYear(quoteInput.LifeAssured.DateOfBirth.Value.Year + quoteInput.PolicyTerm) Then
                            dayvalue = 29
                        Else
                            dayvalue = 28
                        End If
                    Case 4, 6, 9, 11
                        dayvalue = 30
                End Select
                ' Example: a birth month of April allows start days up to 30, so a start on the
                ' 31st is invalid.
                vr.IsValid = (quoteInput.PolicyStartDate.Value.Day <= dayvalue)
                MaturityDate = quoteInput.PolicyStartDate.Value.AddDays(dayvalue - quoteInput.PolicyStartDate.Value.Day)
            Else
                ' For the other duration code, the only failure is a start on 29 February of a
                ' leap year when start year plus RetirementAgeOrTerm is not a leap year. Example:
                ' a one-year term from such a start fails.
                vr.IsValid = Not (Date.IsLeapYear(quoteInput.PolicyStartDate.Value.Year) AndAlso (quoteInput.PolicyStartDate.Value.Month = 2 And quoteInput.PolicyStartDate.Value.Day = 29) AndAlso Not Date.IsLeapYear(quoteInput.PolicyStartDate.Value.Year + quoteInput.RetirementAgeOrTerm))
                MaturityDate = quoteInput.PolicyStartDate.Value.AddDays(-1)
            End If

            If Not vr.IsValid Then
                Dim displayMessage As String = GNP_Messages.InValidMaturityDate
                vr.Messages.Add(New ValidationMessage("IsValid_PolicyMaturityDate", 9999, displayMessage))
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Start-date window by mode and premium type, always closing one year from today. Internal
        ''' mode opens 12 months back for increasing premiums without benefits and 3 months back
        ''' otherwise. Other modes open 3 months back for increasing premiums and tomorrow
        ''' otherwise.
        ''' </summary>
        Public Shared Function IsValid_PolicyStartDate(ByVal quoteInput As GNP_Input) As Boolean
            Dim displayMessage As String = System.Configuration.ConfigurationManager.AppSettings("applicationMode")
            Dim dtmFutureDate As Date = Today.AddYears(1)

            Dim dtmFromDate As Date
            If displayMessage = MODE_INTERNAL Then
                If quoteInput.PremiumType = PremiumType.IncreasingRegularPremium Then
                    If quoteInput.HasBenefits Then
                        dtmFromDate = Today.AddMonths(-3)
                    Else 'IRE special
                        dtmFromDate = Today.AddMonths(-12)
                    End If
                Else
                    dtmFromDate = Today.AddMonths(-3)
                End If
            Else
                If quoteInput.PremiumType = PremiumType.IncreasingRegularPremium Then
                    dtmFromDate = Today.AddMonths(-3)
                Else
                    dtmFromDate = Today.AddDays(1)
                End If
            End If

            IsValid_PolicyStartDate = Not (quoteInput.PolicyStartDate > dtmFutureDate OrElse quoteInput.PolicyStartDate < dtmFromDate)
        End Function

        ''' <summary>
        ''' Stops at the first failure, in this order: start date present, start date in window,
        ''' birth date present, birth date not in the future, birth date not after start, the
        ''' non-internal full-year start check, the late-start age check, then IsValid_Age.
        ''' </summary>
        Public Shared Function IsValid_DOB_Age_Comm_Date(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True
            Dim displayMessage As String
            displayMessage = System.Configuration.ConfigurationManager.AppSettings("applicationMode")
            ' The initial vr is replaced here, so each returned result comes from the step that
            ' produced it.
            vr = IsValid_Date(quoteInput.PolicyStartDate)
            If Not vr.IsValid Then Return vr

            If Not IsValid_PolicyStartDate(quoteInput) Then
                displayMessage = Utility.JaltaZo.GetText(11614)
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("PolicyStartDate", 1321, displayMessage))
                Return vr
            End If

            vr = IsValid_Date(quoteInput.LifeAssured.DateOfBirth)
            If Not vr.IsValid Then Return vr

            ' Compares the birth date with today in whole years. A negative difference for a birth
            ' date on or before the start date is reported as 1322.
            If quoteInput.LifeAssured.DateOfBirth.DateDifference(Today, IntervalType.Year, PrecisionType.AlwaysFullPeriods) < 0 AndAlso quoteInput.LifeAssured.DateOfBirth <= quoteInput.PolicyStartDate Then
                displayMessage = Utility.JaltaZo.GetText(3959)
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("DateOfBirth", 1322, displayMessage))
                Return vr
            End If

            ' A negative whole-year difference from birth date to start date is reported as 1323.
            If quoteInput.LifeAssured.DateOfBirth.DateDifference(quoteInput.PolicyStartDate, IntervalType.Year, PrecisionType.AlwaysFullPeriods) < 0 Then
                displayMessage = Utility.JaltaZo.GetText(3960)
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("DateOfBirth", 1323, displayMessage))
                Return vr
            End If

            ' displayMessage still holds the configured mode here, because every earlier branch
            ' that overwrites it returns. Outside internal mode, and for other than increasing
            ' premiums, a whole-year difference from start date to today of zero or more fails
            ' with 1321.
            If displayMessage <> MODE_INTERNAL AndAlso quoteInput.PolicyStartDate.DateDifference(Today, IntervalType.Year, PrecisionType.AlwaysFullPeriods) >= 0 And Not quoteInput.PremiumType = PremiumType.IncreasingRegularPremium Then
                displayMessage = Utility.JaltaZo.GetText(11614)
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("PolicyStartDate", 1321, displayMessage))
                Return vr
            End If

            ' A start more than three whole months from today is allowed only up to commencement
            ' age 68. Beyond that it fails with 1324.
            If quoteInput.PolicyStartDate.DateDifference(Today, IntervalType.Month, PrecisionType.AlwaysFullPeriods) > 3 And quoteInput.AgeAtCommencement > RP_MAX_COMMENCEMENT_AGE Then
                displayMessage = Utility.JaltaZo.GetText(3960)
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("PolicyStartDate", 1324, displayMessage))
                Return vr
            End If

            ' The final result is whatever IsValid_Age returns.
            vr = IsValid_Age(quoteInput)
            If Not vr.IsValid Then Return vr
            Return vr
        End Function

        ''' <summary>
        ''' Only the absence of a value fails, with code 1325 and text 518. Any present date passes.
        ''' </summary>
        Public Shared Function IsValid_Date(ByVal inputDate As Nullable(Of Date)) As ValidationResult
            Dim displayMessage As String
            Dim vr As New ValidationResult
            vr.IsValid = True
            If Not inputDate.HasValue Then
                displayMessage = Utility.JaltaZo.GetText(518)
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("InvalidDate", 1325, displayMessage))
            End If
            Return vr
        End Function

        ''' <summary>
        ''' A lighter subset of IsValidQuoteInput. It leaves out CheckAge, CheckPremiumZ, the
        ''' decreased-benefit check and all fund, benefit and maturity checks, and merges everything
        ''' without gating.
        ''' </summary>
        Public Shared Function IsValid_Personal_Details(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True
            vr.Merge(IsValid_DOB_Age_Comm_Date(quoteInput))
            vr.Merge(IsValid_Age_Or_Term(quoteInput))
            vr.Merge(IsValid_Regular_Or_Target_Premium(quoteInput))
            vr.Merge(IsValid_SinglePremium(quoteInput))
            If quoteInput.ShortPaymentTermCheck Then
                vr.Merge(IsValid_PayTerm(quoteInput))
            End If
            Return vr
        End Function

        ''' <summary>
        ''' RetirementAgeOrTerm holds an age when DurationCode is 0 and a number of years otherwise.
        ''' Both branches cap the payment term so premiums stop by age 75, then apply the general
        ''' 5-to-limit rule.
        ''' </summary>
        Public Shared Function IsValid_PayTerm(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            Dim errorMessage As String
            vr.IsValid = True
            Dim RetirementAge As Integer = quoteInput.RetirementAgeOrTerm
            Dim maxTermLimit, Term As Integer
            ' Age-based case: a retirement age above 75 is kept in Term and replaced by 75, so the
            ' limit is 75 minus commencement age. Example: age 40 and retirement 80 give a limit
            ' of 35, and a shortened term of 36 fails with 1326.
            If quoteInput.DurationCode = 0 Then
                If RetirementAge > GNP_AGE_RP_STOPS Then
                    Term = RetirementAge
                    RetirementAge = GNP_AGE_RP_STOPS
                End If
                maxTermLimit = RetirementAge - quoteInput.AgeAtCommencement
                ' Term is still 0 when the retirement age was 75 or less, so this specific message
                ' applies only after capping. Otherwise an over-long term falls to the 1328 check
                ' below.
                If (quoteInput.ShortenedPremiumPaymentTerm > maxTermLimit) And Term > GNP_AGE_RP_STOPS Then
                    errorMessage = Utility.JaltaZo.GetText(15628)
                    vr.IsValid = False
                    vr.Messages.Add(New ValidationMessage("ShortenedPremiumPaymentTerm", 1326, errorMessage))
                    Return vr
                End If
            Else
                ' Term-based case: the limit is the term itself unless the policy runs past 75.
                ' Example: age 40 and term 30 end at 70, giving a limit of 30; age 50 and term 30
                ' end at 80, giving a limit of 25.
                If (RetirementAge + quoteInput.AgeAtCommencement) > GNP_AGE_RP_STOPS Then
                    maxTermLimit = GNP_AGE_RP_STOPS - quoteInput.AgeAtCommencement
                Else
                    maxTermLimit = RetirementAge
                End If
                If quoteInput.ShortenedPremiumPaymentTerm > maxTermLimit And (RetirementAge + quoteInput.AgeAtCommencement) > GNP_AGE_RP_STOPS Then
                    errorMessage = Utility.JaltaZo.GetText(15628)
                    vr.IsValid = False
                    vr.Messages.Add(New ValidationMessage("ShortenedPremiumPaymentTerm", 1327, errorMessage))
                    Return vr
                End If
            End If

            ' Example: age 40 and term 30 give a limit of 30, so a shortened term of 4 fails with
            ' 1328, as does 31.
            If (quoteInput.ShortenedPremiumPaymentTerm < ShortenedPaymentTerm_MIN_TERM Or quoteInput.ShortenedPremiumPaymentTerm > maxTermLimit) Then
                errorMessage = Utility.JaltaZo.GetText(6661)
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("ShortenedPremiumPaymentTerm", 1328, errorMessage))
                Return vr
            End If
            Return vr
        End Function

        ''' <summary>
        ''' The disability term must be at least 5 and no more than the lower of the policy term and
        ''' 62 minus commencement age. Example: age 30 and policy term 40 give a limit of 32, so a
        ''' disability term of 35 fails.
        ''' </summary>
        Public Shared Function IsValid_DisabilityTerm(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            Dim errorMessage As String
            vr.IsValid = True

            Dim inputTerm, maxTerm, maxTermLimit As Integer
            inputTerm = quoteInput.PolicyTerm
            maxTerm = DB_MAX_TERM - quoteInput.AgeAtCommencement
            If inputTerm >= maxTerm Then
                maxTermLimit = maxTerm
            Else
                maxTermLimit = inputTerm
            End If

            If quoteInput.DisabilityBenefit.Term < DB_MIN_TERM Or quoteInput.DisabilityBenefit.Term > maxTermLimit Then
                errorMessage = Utility.JaltaZo.GetText(502)
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("ctlVersicherungDat", 1329, errorMessage))
            End If
            Return vr
        End Function

        Public Shared Function IsValid_BenefitSelection(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim retVal As New ValidationResult
            retVal.IsValid = True
            If quoteInput.BUBenefit.HasBenefit And quoteInput.DisabilityBenefit.HasBenefit Then
            End If
            If quoteInput.BUBenefit.HasBenefit And Not quoteInput.WOPBenefit.HasBenefit Then
            End If
            Return retVal
        End Function

        ''' <summary>
        ''' Checks the optional benefits in a fixed order and returns at the first failure:
        ''' disability sum range, disability term presence and range, BU input, occupation (only
        ''' with BU or waiver), then the critical illness overwrite.
        ''' </summary>
        Public Shared Function IsValid_Zusatzoptionen(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim errorMessage As String
            Dim vr As New ValidationResult
            vr.IsValid = True
            ' The life cover sum is passed as the upper limit, so disability cover can never
            ' exceed it.
            If quoteInput.DisabilityBenefit.SumAssured > 0 Then
                vr = IsValid_DisabilityBenefit(quoteInput.DisabilityBenefit.SumAssured, quoteInput.LifeCoverBenefit.SumAssured)
                If Not vr.IsValid Then Return vr
            End If

            ' A disability sum without a term fails with 1330. The text id has the control name
            ' appended to it.
            If Not quoteInput.DisabilityBenefit.SumAssured = 0 And quoteInput.DisabilityBenefit.Term = 0 Then
                errorMessage = Utility.JaltaZo.GetText(502) & " " & "ctlVersicherungDat"
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("DisabilityBenefit", 1330, errorMessage))
                Return vr
            End If

            If quoteInput.DisabilityBenefit.Term > 0 Then
                vr = IsValid_DisabilityTerm(quoteInput)
                If Not vr.IsValid Then Return vr
            End If

            ' vr can be the result returned by IsValid_DisabilityTerm here; the remaining checks
            ' merge into it.
            If vr.IsValid Then vr.Merge(IsValid_BUBenefit(quoteInput))

            ' Occupation is checked only when BU or waiver is chosen, since those two benefits
            ' depend on it.
            If vr.IsValid AndAlso (quoteInput.BUBenefit.HasBenefit Or quoteInput.WOPBenefit.HasBenefit) Then
                vr.Merge(IsValid_Occupation(quoteInput))
            End If

            If vr.IsValid AndAlso quoteInput.CriticalIllnessBenefit.HasBenefit Then
                vr.Merge(IsValid_CIOverWriteValues(quoteInput))
            End If

            Return vr
        End Function

        ''' <summary>
        ''' The waiver percentage loading must lie between 25 and 400 when the waiver is rated;
        ''' unrated or unselected waivers pass.
        ''' </summary>
        Private Shared Function IsValid_WOPLoadings(ByVal quoteInput As GNP_Input) As Boolean
            Dim retVal As Boolean = True
            Dim lowerbound, upperbound As Integer

            lowerbound = 25 'Will not change
            upperbound = 400 'Will not change.

            If quoteInput.WOPBenefit.HasBenefit AndAlso quoteInput.WOPBenefit.HasRating Then
                retVal = IsValid_Loading(quoteInput.WOPBenefit.PercentAdd.ToString, lowerbound, upperbound)
            End If

            Return retVal
        End Function

        ''' <summary>
        ''' Three rated life cover loadings: per mille add 0 to 99, per mille duration 0 to 10,
        ''' percent add 0 to 400. All three must pass.
        ''' </summary>
        Private Shared Function IsValid_LifeCoverLoadings(ByVal quoteInput As GNP_Input) As Boolean
            Dim retVal As Boolean = True
            Dim lowerbound, upperbound As Integer

            If quoteInput.LifeCoverBenefit.HasBenefit AndAlso quoteInput.LifeCoverBenefit.HasRatings Then
                lowerbound = 0 'Will not change
                upperbound = 99 'Will not change
                retVal = IsValid_Loading(quoteInput.LifeCoverBenefit.PerMilleAdd.ToString, lowerbound, upperbound)

                lowerbound = 0 'Will not change
                upperbound = 10 'Will not change
                retVal = retVal And IsValid_Loading(quoteInput.LifeCoverBenefit.PerMilleDur.ToString, lowerbound, upperbound)

                lowerbound = 0
                upperbound = 400
                retVal = retVal And IsValid_Loading(quoteInput.LifeCoverBenefit.PercentAdd.ToString, lowerbound, upperbound)

            End If

            Return retVal
        End Function

        ''' <summary>
        ''' Same three ranges as for life cover, applied to a rated disability benefit.
        ''' </summary>
        Private Shared Function IsValid_DisabilityBenefitLoadings(ByVal quoteInput As GNP_Input) As Boolean
            Dim retVal As Boolean = True
            Dim lowerbound, upperbound As Integer

            If quoteInput.DisabilityBenefit.HasBenefit AndAlso quoteInput.DisabilityBenefit.HasRatings Then
                lowerbound = 0 'Will not change
                upperbound = 99 'Will not change
                retVal = IsValid_Loading(quoteInput.DisabilityBenefit.PerMilleAdd.ToString, lowerbound, upperbound)

                lowerbound = 0 'Will not change
                upperbound = 10 'Will not change
                retVal = retVal AndAlso IsValid_Loading(quoteInput.DisabilityBenefit.PerMilleDur.ToString, lowerbound, upperbound)

                lowerbound = 0
                upperbound = 400
                retVal = retVal AndAlso IsValid_Loading(quoteInput.DisabilityBenefit.PercentAdd.ToString, lowerbound, upperbound)

            End If

            Return retVal
        End Function

        ''' <summary>
        ''' BU has two loadings only, per mille add 0 to 99 and percent add 0 to 400. There is no
        ''' per mille duration check.
        ''' </summary>
        Private Shared Function IsValid_BULoadings(ByVal quoteInput As GNP_Input) As Boolean
            Dim retVal As Boolean = True
            Dim lowerbound, upperbound As Integer

            If quoteInput.BUBenefit.HasBenefit AndAlso quoteInput.BUBenefit.HasRatings Then
                lowerbound = 0 'Will not change
                upperbound = 99 'Will not change
                retVal = IsValid_Loading(quoteInput.BUBenefit.PerMilleAdd.ToString, lowerbound, upperbound)

                lowerbound = 0
                upperbound = 400
                retVal = retVal AndAlso IsValid_Loading(quoteInput.BUBenefit.PercentAdd.ToString, lowerbound, upperbound)

            End If

            Return retVal
        End Function

        ''' <summary>
        ''' Same three ranges as for life cover, applied to rated critical illness.
        ''' </summary>
        Private Shared Function IsValid_CILoadings(ByVal quoteInput As GNP_Input) As Boolean
            Dim retVal As Boolean = True
            Dim lowerbound, upperbound As Integer

            If quoteInput.CriticalIllnessBenefit.HasBenefit AndAlso quoteInput.CriticalIllnessBenefit.HasRatings Then
                lowerbound = 0 'Will not change
                upperbound = 99 'Will not change
                retVal = IsValid_Loading(quoteInput.CriticalIllnessBenefit.PerMilleAdd.ToString, lowerbound, upperbound)

                lowerbound = 0 'Will not change
                upperbound = 10 'Will not change
                retVal = retVal AndAlso IsValid_Loading(quoteInput.CriticalIllnessBenefit.PerMilleDur.ToString, lowerbound, upperbound)

                lowerbound = 0
                upperbound = 400
                retVal = retVal AndAlso IsValid_Loading(quoteInput.CriticalIllnessBenefit.PercentAdd.ToString, lowerbound, upperbound)

            End If

            Return retVal
        End Function

        ''' <summary>
        ''' Checks the waiver, disability, life cover, BU and critical illness loadings in that
        ''' order, and returns False at the first failing benefit.
        ''' </summary>
        Public Shared Function IsValid_Loadings(ByVal quoteInput As GNP_Input) As Boolean
            If Not IsValid_WOPLoadings(quoteInput) Then
                Return False
            ElseIf Not IsValid_DisabilityBenefitLoadings(quoteInput) Then
                Return False
            ElseIf Not IsValid_LifeCoverLoadings(quoteInput) Then
                Return False
            ElseIf Not IsValid_BULoadings(quoteInput) Then
                Return False
            ElseIf Not IsValid_CILoadings(quoteInput) Then
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Empty text counts as valid, meaning no loading given. Otherwise the text must convert to
        ''' an integer within the range and may not contain a period.
        ''' </summary>
        Public Shared Function IsValid_Loading(ByVal loadingText As String, ByVal lowerRange As Integer, ByVal upperRange As Integer) As Boolean
            Dim retVal As Boolean = False
            If Len(loadingText) = 0 Then
                retVal = True
            Else
                ' WithinRange receives the upper limit first and the lower second.
                retVal = loadingText.ToInt32.WithinRange(upperRange, lowerRange)

                ' Any period rejects the value even when the integer part is in range. Example:
                ' "12.5" with range 0 to 99 returns False.
                If InStr(1, loadingText, ".") > 0 Then
                    retVal = False
                End If
            End If
            Return retVal
        End Function

        ''' <summary>
        ''' BU may be offered only when every age, premium and exclusion rule holds. Each failed
        ''' rule returns False at once.
        ''' </summary>
        Public Shared Function IsAllowed_BU(ByVal quoteInput As GNP_Input) As Boolean

            ' Excludes BU alongside critical illness and requires: commencement age 15 to 61 with
            ' retirement at 55 or later, entry age 15 to 50, and premium payment ending at age 45
            ' or later.
            If quoteInput.CriticalIllnessBenefit.HasBenefit OrElse Not IsValid_BU_AgeAtCommencement(quoteInput).IsValid OrElse _
                quoteInput.AgeAtCommencement < BU_MIN_ENTRY_AGE OrElse quoteInput.AgeAtCommencement >= BU_MAX_ENTRY_AGE OrElse _
                quoteInput.AgeAtPremiumPaymentEndDate < BU_MIN_FINAL_PREMIUMPAYMENT_AGE Then
                Return False
            End If

            ' Single premium by amount needs 10,000 to 1,000,000 and retirement at 45 or later. A
            ' single premium on any other basis passes.
            If quoteInput.PremiumType = PremiumType.SinglePremium Then
                If quoteInput.CalculationBasis = CalculationBasis.PremiumAmount Then
                    If quoteInput.SinglePremium < BU_MIN_SP OrElse quoteInput.SinglePremium > BU_MAX_SP OrElse _
                        quoteInput.AgeAtRetirement < BU_MIN_AGEATLASTPAYMENT Then
                        Return False
                    End If
                End If
            Else

                ' The Don't Erect a BU at this age
                If quoteInput.AgeAtPremiumPaymentEndDate < WOP_MIN_RETRIEMENT_AGE Then Return False

                ' For regular types calculated from a target instead of a premium, no premium
                ' minimum applies.
                If Not quoteInput.CalculationBasis = CalculationBasis.PremiumAmount Then
                    Return True
                End If
                ' Both branches require 100 per month times months per payment.
                If quoteInput.PolicyTerm < 20 Then
                    If CDbl(quoteInput.CalculationBasisAmount) < BU_MIN_PREMIUM_LONG * GetFrequencyMultiplier(quoteInput.PremiumFrequency) Then Return False
                Else
                    If CDbl(quoteInput.CalculationBasisAmount) < BU_MIN_PREMIUM_SHORT * GetFrequencyMultiplier(quoteInput.PremiumFrequency) Then Return False
                End If
            End If

            Return True
        End Function

        ''' <summary>
        ''' Disability needs life cover, a premium type other than single, commencement age 15 to
        ''' 50, and a life cover sum within the input-derived bounds.
        ''' </summary>
        Public Shared Function IsAllowed_DisabilityBenefit(ByVal quoteInput As GNP_Input) As Boolean

            If Not quoteInput.LifeCoverBenefit.HasBenefit OrElse quoteInput.PremiumType = PremiumType.SinglePremium _
                OrElse quoteInput.AgeAtCommencement < DB_MIN_ENTRY_AGE OrElse quoteInput.AgeAtCommencement > DB_MAX_ENTRY_AGE _
                OrElse Not IsValid_LifeCover(quoteInput).IsValid Then
                Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Waiver needs a premium type other than single, entry age 15 to 50, and both retirement
        ''' age and premium end age of at least 45. A premium-led amount must also reach 75 per
        ''' month times months per payment.
        ''' </summary>
        Public Shared Function IsAllowed_WaiverOfPremium(ByVal quoteInput As GNP_Input) As Boolean

            If Not quoteInput.PremiumType = PremiumType.SinglePremium AndAlso _
                (quoteInput.AgeAtCommencement >= WOP_MIN_ENTRY_AGE AndAlso quoteInput.AgeAtCommencement <= WOP_MAX_ENTRY_AGE) AndAlso _
                (quoteInput.AgeAtRetirement >= WOP_MIN_RETRIEMENT_AGE AndAlso quoteInput.AgeAtPremiumPaymentEndDate >= WOP_MIN_RETRIEMENT_AGE) Then
                If quoteInput.CalculationBasis = CalculationBasis.PremiumAmount Then
                    If CDbl(quoteInput.CalculationBasisAmount) >= WOP_MIN_PREMIUM * GetFrequencyMultiplier(quoteInput.PremiumFrequency) Then
                        Return True
                    End If
                Else
                    Return True
                End If
            End If

            Return False
        End Function

        ''' <summary>
        ''' Like IsAllowed_WaiverOfPremium, but also unavailable once BU is chosen.
        ''' </summary>
        Public Shared Function IsSelectable_WaiverOfPremium(ByVal quoteInput As GNP_Input) As Boolean
            If quoteInput.PremiumType = PremiumType.SinglePremium OrElse quoteInput.BUBenefit.HasBenefit OrElse _
                Not IsAllowed_WaiverOfPremium(quoteInput) Then
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Returns full, reduced or no benefits from the premium level. Single premiums and
        ''' increasing premiums are judged by SinglePremium against 5,000 and 2,500. Other cases
        ''' compare the rounded regular or target amount with the 50 and 100 per-month minimums.
        ''' </summary>
        Public Shared Function AllowableBenefitsForAmount(ByVal quoteInput As GNP_Input) As BenefitOptions
            Dim minAmount As Double
            Dim selectedAmount As Double
            Dim allowedBenefits As BenefitOptions = BenefitOptions.No_Benefit_Allowed

            ' A single premium with a basis other than the premium amount goes to the last branch
            ' and is judged by CalculationBasisAmount.
            If quoteInput.PremiumType = PremiumType.SinglePremium And _
                quoteInput.CalculationBasis = CalculationBasis.PremiumAmount Then
                If quoteInput.SinglePremium >= SP_MIN_Amount_FOR_BENEFITS Then
                    allowedBenefits = BenefitOptions.BenOptionFull
                Else
                    allowedBenefits = BenefitOptions.No_Benefit_Allowed
                End If
            ElseIf quoteInput.PremiumType = PremiumType.IncreasingRegularPremium Then
                If quoteInput.SinglePremium >= Both_MIN_SP_Amount_For_Benefits Then
                    allowedBenefits = BenefitOptions.BenOptionFull
                Else
                    allowedBenefits = BenefitOptions.No_Benefit_Allowed
                End If
            Else
                ' The lower minimum, 50 per month times months per payment, is used as the floor
                ' for target-based amounts.
                selectedAmount = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, False)
                ' Rounded to whole units with halves away from zero, so 49.5 becomes 50 before
                ' comparison.
                Dim selectedAmountOnDeterminePremiumBasis As Double = CDbl(Math.Round(quoteInput.CalculationBasisAmount, 0, MidpointRounding.AwayFromZero))

                ' Target-based amounts are lifted to the 50-per-month floor, as in
                ' IsValid_Regular_Or_Target_Premium, so they never fall below it.
                If quoteInput.CalculationBasis <> CalculationBasis.PremiumAmount Then
                    If selectedAmountOnDeterminePremiumBasis < selectedAmount Then
                        selectedAmountOnDeterminePremiumBasis = selectedAmount
                    End If
                ElseIf (quoteInput.PremiumType = PremiumType.RegularPremium Or quoteInput.PremiumType = PremiumType.IncreasingRegularPremium) Then
                    ' A premium above the per-payment share of the 600,000 annual cap offers no
                    ' benefits at all.
                    Select Case quoteInput.PremiumFrequency
                        Case modDomainEnums.PremiumFrequency.Monthly
                            If selectedAmountOnDeterminePremiumBasis > CInt(RP_MAX_ANNUAL_Amount / 12) Then
                                Return BenefitOptions.No_Benefit_Allowed
                            End If
                        Case modDomainEnums.PremiumFrequency.Quarterly
                            If selectedAmountOnDeterminePremiumBasis > CInt(RP_MAX_ANNUAL_Amount / 4) Then
                                Return BenefitOptions.No_Benefit_Allowed
                            End If
                        Case modDomainEnums.PremiumFrequency.SemiAnnual
                            If selectedAmountOnDeterminePremiumBasis > CInt(RP_MAX_ANNUAL_Amount / 2) Then
                                Return BenefitOptions.No_Benefit_Allowed
                            End If
                        Case modDomainEnums.PremiumFrequency.Annual
                            If selectedAmountOnDeterminePremiumBasis > CInt(RP_MAX_ANNUAL_Amount / 1) Then
                                Return BenefitOptions.No_Benefit_Allowed
                            End If
                    End Select
                End If

                ' Example: a premium-led amount of 0 gives no benefits; a target of 0 was already
                ' lifted to the floor.
                If selectedAmountOnDeterminePremiumBasis = 0 Then
                    Return BenefitOptions.No_Benefit_Allowed
                End If

                ' Without a positive policy term no benefits are offered. Otherwise: under 50 per
                ' month none, at least 100 full, in between reduced. Example monthly: 40 none, 80
                ' reduced, 100 full.
                If quoteInput.PolicyTerm > 0 Then
                    minAmount = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, False)
                    If selectedAmountOnDeterminePremiumBasis < minAmount Then
                        allowedBenefits = BenefitOptions.No_Benefit_Allowed
                        Return allowedBenefits
                    End If

                    minAmount = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, True)
                    If selectedAmountOnDeterminePremiumBasis >= minAmount Then
                        allowedBenefits = BenefitOptions.BenOptionFull
                        Return allowedBenefits
                    End If

                    If selectedAmountOnDeterminePremiumBasis < minAmount Then
                        allowedBenefits = BenefitOptions.BenOptionReduced
                        Return allowedBenefits
                    End If
                Else
                    Return BenefitOptions.No_Benefit_Allowed
                End If

            End If
            Return allowedBenefits
        End Function

        ''' <summary>
        ''' Invalid when the fund is not negative and the minimum benefit increase was triggered.
        ''' The operators do not short-circuit.
        ''' </summary>
        Public Shared Function IsBenefitCombinationInvalid(ByVal quoteOutput As GNP_Output) As Boolean
            Return (Not quoteOutput.IsNegativeFund) And quoteOutput.BenefitIncreaseMin
        End Function

        ''' <summary>
        ''' Minimum life cover from the input. A target basis uses the flat 3,000. A premium basis
        ''' takes the larger of the base percentage (60, or 101 for single premium) and 3,000 as a
        ''' percentage of the premium-led sum, applied to that sum.
        ''' </summary>
        Public Shared Function GetMinimumLC_SumAssured(ByVal QuoteInput As GNP_Input) As Integer
            Dim minimumPercent As Double = 0
            Dim minimumDeathBenefit As Double = 0
            Dim RoundDown As Double = 0

            If QuoteInput.PremiumType = PremiumType.SinglePremium Then
                minimumPercent = LC_MIN_PERCENT_OF_SP
            Else
                minimumPercent = LC_MIN_PERCENT_OF_SOP
            End If

            If QuoteInput.CalculationBasis <> CalculationBasis.PremiumAmount Then
                minimumDeathBenefit = LC_MIN_SA_FOR_RP
            Else
                Dim premiumLedSOP As Integer = CInt(CalculatePremiumLedSumOfPremiums(QuoteInput))
                ' Adding 0.9999 before Floor rounds a fractional percentage up. Example: a sum of
                ' 7,000 gives 42.857, which becomes 43, below 60, so 60 stays and the minimum is
                ' 4,200. A sum of 4,000 gives 75, so the minimum is 3,000.
                RoundDown = Math.Floor(CDbl(0.9999 + LC_MIN_SA_FOR_RP / premiumLedSOP * 100))
                If RoundDown > minimumPercent Then
                    minimumPercent = RoundDown
                End If
                ' The result is converted with CInt, which rounds to the nearest whole number.
                minimumDeathBenefit = premiumLedSOP * (minimumPercent / 100)
            End If
            Return CInt(minimumDeathBenefit)
        End Function

        ''' <summary>
        ''' Output-side minimum, using the calculated premiums. The 3,000 percentage is not rounded,
        ''' so with a sum of 4,000 the result is exactly 3,000 (75 percent).
        ''' </summary>
        Public Shared Function GetMinimumDeathBenefit(ByVal quoteOutput As GNP_Output, ByVal quoteInput As GNP_Input) As Integer
            Dim minimumPercent As Double = 0
            Dim minimumDeathBenefit As Double = 0
            Dim premiumLedSOP As Double = 0
            Dim RoundDown As Double = 0

            If quoteInput.PremiumType = PremiumType.SinglePremium Then
                minimumPercent = LC_MIN_PERCENT_OF_SP
            Else
                minimumPercent = LC_MIN_PERCENT_OF_SOP
            End If

            ' Always uses the output's premium-led sum of premiums, whatever the calculation
            ' basis.
            premiumLedSOP = CalculatePremiumLedSumOfPremiums(quoteOutput, quoteInput)
            RoundDown = LC_MIN_SA_FOR_RP / premiumLedSOP * 100
            If RoundDown > minimumPercent Then
                minimumPercent = RoundDown
            End If
            minimumDeathBenefit = premiumLedSOP * (minimumPercent / 100)

            Return CInt(minimumDeathBenefit)
        End Function

        ''' <summary>
        ''' Maximum life cover from the input. A target basis uses the flat 5,000,000. A premium
        ''' basis takes the smaller of 300 percent and the floored percentage that would reach
        ''' 5,000,000.
        ''' </summary>
        Public Shared Function GetMaximumLC_SumAssured(ByVal QuoteInput As GNP_Input) As Integer
            Dim maximumPercent As Integer = LC_MAX_PERCENT_OF_SOP
            Dim premiumLedSOP As Integer = 0
            Dim RoundDown As Double = 0
            Dim maximumDeathBenefit As Double = 0

            If QuoteInput.CalculationBasis <> CalculationBasis.PremiumAmount Then
                maximumDeathBenefit = LC_MAX_SA_FOR_RP
            Else
                premiumLedSOP = CInt(CalculatePremiumLedSumOfPremiums(QuoteInput))
                ' Example: a sum of 100,000 gives 5,000 percent, so 300 stays and the maximum is
                ' 300,000. A sum of 2,000,000 gives 250 percent, so the maximum is 5,000,000.
                RoundDown = Math.Floor(CDbl((LC_MAX_SA_FOR_RP / premiumLedSOP) * 100))
                If RoundDown < LC_MAX_PERCENT_OF_SOP Then
                    maximumPercent = CInt(RoundDown)
                End If
                maximumDeathBenefit = premiumLedSOP * (maximumPercent / 100)
            End If
            Return CInt(maximumDeathBenefit)
        End Function

        ''' <summary>
        ''' Output-side maximum. The cap percentage is not floored, so a large premium sum gives
        ''' exactly 5,000,000.
        ''' </summary>
        Public Shared Function GetMaximumDeathBenefit(ByVal quoteOutput As GNP_Output, ByVal quoteInput As GNP_Input) As Integer
            Dim maximumPercent As Double = LC_MAX_PERCENT_OF_SOP
            Dim premiumLedSOP As Double = 0
            Dim RoundDown As Double = 0
            Dim maximumDeathBenefit As Double = 0

            premiumLedSOP = CalculatePremiumLedSumOfPremiums(quoteOutput, quoteInput)

            RoundDown = LC_MAX_SA_FOR_RP / premiumLedSOP * 100
            If RoundDown < maximumPercent Then
                maximumPercent = RoundDown
            End If
            maximumDeathBenefit = premiumLedSOP * (maximumPercent / 100)
            Return CInt(maximumDeathBenefit)
        End Function

        ''' <summary>
        ''' Single premium returns the single premium itself. Premium-led regular types return
        ''' number of payments times the amount. Target-based regular types return 0.
        ''' </summary>
        Private Shared Function CalculatePremiumLedSumOfPremiums(ByVal quoteInput As GNP_Input) As Double
            Dim premiumLedSOP As Double = 0


            If quoteInput.PremiumType = PremiumType.SinglePremium Then
                premiumLedSOP = quoteInput.SinglePremium
            ElseIf quoteInput.CalculationBasis = CalculationBasis.PremiumAmount Then
                premiumLedSOP = NoOfPayments(quoteInput) * quoteInput.CalculationBasisAmount
            End If

            Return premiumLedSOP
        End Function

        ''' <summary>
        ''' Uses the calculated single or regular premium. For regular types, the payment count
        ''' comes from the input's term and frequency. Example: monthly 100 over 240 payments gives
        ''' 24,000.
        ''' </summary>
        Private Shared Function CalculatePremiumLedSumOfPremiums(ByVal quoteOutput As GNP_Output, ByVal quoteInput As GNP_Input) As Double
            Dim premiumLedSOP As Double = 0

            If quoteInput.PremiumType = PremiumType.SinglePremium Then
                premiumLedSOP = quoteOutput.SinglePremium
            Else
                premiumLedSOP = NoOfPayments(quoteInput) * quoteOutput.RegularPremium
            End If

            Return premiumLedSOP
        End Function

        ''' <summary>
        ''' Age-based policies (DurationCode 0) mature in the birth-date month at the chosen age, on
        ''' the start date's day of month; term-based ones mature on the start date plus the term in
        ''' years.
        ''' </summary>
        Private Shared Function CalculateMaturityDate(ByVal quoteInput As GNP_Input) As Date
            Dim MaturityDate As Date
            If quoteInput.DurationCode = 0 Then 'if durational 
                MaturityDate = quoteInput.LifeAssured.DateOfBirth.Value.AddYears(quoteInput.RetirementAgeOrTerm)
                Dim year As Integer = MaturityDate.Year
                Dim month As Integer = MaturityDate.Month
                Dim day As Integer = quoteInput.PolicyStartDate.Value.Day

                ' When the birthday falls later in the month than the start day, maturity moves to
                ' the next month, wrapping December to January of the next year. Example: birth on
                ' the 20th and a start on the 5th give maturity on the 5th of the month after the
                ' birthday month.
                If quoteInput.LifeAssured.DateOfBirth.Value.Day > day Then
                    If MaturityDate.Month < 12 Then
                        month = month + 1
                    Else
                        month = 1
                        year = year + 1
                    End If
                End If
                ' The day is clamped to the month's length, so a start on the 31st maturing in
                ' April lands on the 30th.
                If day > Date.DaysInMonth(year, month) Then
                    day = Date.DaysInMonth(year, month)
                End If
                MaturityDate = New Date(year, month, day)
            Else
                ' Example: start plus a 25-year term lands on the same calendar day 25 years
                ' later, with AddYears moving 29 February to 28 February in a non-leap year.
                MaturityDate = quoteInput.PolicyStartDate.Value.AddYears(quoteInput.RetirementAgeOrTerm)
            End If
            Return MaturityDate
        End Function

        ''' <summary>
        ''' Counts premium payments, rounding any part period up. The number of months comes from
        ''' the shortened term, from the years left until age 75, or from the start-to-maturity
        ''' span, checked in that order.
        ''' </summary>
        Private Shared Function NoOfPayments(ByVal quoteInput As GNP_Input) As Integer
            Dim monthsDifference As Integer = 0
            Dim numberOfPayments As Integer = 0
            Dim MaturityDate As Date

            ' Bottom line is that we need to be fully paid up to 75 at latest
            MaturityDate = CalculateMaturityDate(quoteInput)

            ' Example: a shortened term of 10 years gives 120 months. Age 50 with a 30-year policy
            ' and no shortened term passes 75, so only 25 × 12 = 300 months count.
            If quoteInput.ShortPaymentTermCheck = True And quoteInput.ShortenedPremiumPaymentTerm > 0 Then
                monthsDifference = quoteInput.ShortenedPremiumPaymentTerm * RP_MIN_TERM
            ElseIf quoteInput.ShortenedPremiumPaymentTerm = 0 And quoteInput.AgeAtCommencement + quoteInput.PolicyTerm > GNP_AGE_RP_STOPS Then
                monthsDifference = (GNP_AGE_RP_STOPS - quoteInput.AgeAtCommencement) * RP_MIN_TERM
            Else
                ' Months between start and maturity come from the DateDifference extension with
                ' standard precision.
                monthsDifference = CInt(quoteInput.PolicyStartDate.Value.DateDifference(MaturityDate, IntervalType.Month, PrecisionType.Standared))
            End If

            ' Payments per year default to 12, which also covers monthly and any unrecognised
            ' frequency.
            Dim multiplier As Double = 12
            Select Case quoteInput.PremiumFrequency
                Case modDomainEnums.PremiumFrequency.SemiAnnual
                    multiplier = 2
                Case modDomainEnums.PremiumFrequency.Annual
                    multiplier = 1
                Case modDomainEnums.PremiumFrequency.Quarterly
                    multiplier = 4
            End Select
            ' Months per payment are 1, 3, 6 or 12, always whole, so the integer division is
            ' exact. Example: 121 months quarterly gives 40 full payments.
            numberOfPayments = CInt(monthsDifference \ (12 / multiplier))


            ' Continuing the example, the remainder of 1 month adds a 41st payment.
            If monthsDifference Mod (12 / multiplier) > 0 Then  'if there is a remainder 
                numberOfPayments = numberOfPayments + 1
            ElseIf Date.DaysInMonth(MaturityDate.Year, MaturityDate.Month) = MaturityDate.Day And MaturityDate.Day < quoteInput.PolicyStartDate.Value.Day Then
                ' When maturity fell on a month's last day because the start day did not fit that
                ' month, one extra payment is counted.
                numberOfPayments = numberOfPayments + 1
            End If

            Return numberOfPayments
        End Function

        ''' <summary>
        ''' Checks the calculation offer. A benefit-increase offer fails if the minimum increase was
        ''' hit; same-amount and same-term offers with life cover run the 60 percent rule for
        ''' regular premiums and then a combined limit check.
        ''' </summary>
        Private Shared Function IsValid_QuoteOffer(ByVal quoteOutput As GNP_Output, ByVal quoteInput As GNP_Input) As ValidationResult
            Dim errorMessage As String
            Dim iCount As Int16

            Dim vr As New ValidationResult
            vr.IsValid = True
            Select Case quoteInput.CalculationOffer
                Case OfferOptions.BenefitIncrease
                    If quoteOutput.BenefitIncreaseMin Then
                        errorMessage = GNP_Messages.BenefitIncreaseMinFailure
                        vr.IsValid = False
                        vr.Messages.Add(New ValidationMessage("IsValid_QuoteOffer", 1331, errorMessage))
                        Return vr
                    End If

                ' Other offer options, and same-amount or same-term offers without life cover,
                ' stay valid.
                Case OfferOptions.SameAmount, OfferOptions.SameTerm
                    If quoteInput.LifeCoverBenefit.HasBenefit Then
                        If quoteInput.PremiumType = PremiumType.RegularPremium Then
                            ' Counts premium years until the first year with a zero final premium.
                            ' iCount - 1 is then the number of paying years, or PremiumTerm when
                            ' the loop completes without exiting.
                            For iCount = 1 To quoteInput.PremiumTerm
                                If quoteOutput.FinalRegularPremium(iCount) = 0 Then
                                    Exit For
                                End If
                            Next
                            ' The frequency enum value is passed as the multiplier. A failure
                            ' reports 1332 with empty text.
                            Dim valueOf60PercentCheck As Boolean = Pass60PercentSOPRule(quoteOutput.LifeCoverBenefit.SumAssured, quoteOutput.RegularPremium, iCount - 1, quoteInput.PremiumFrequency)
                            If Not valueOf60PercentCheck Then
                                vr.IsValid = False
                                vr.Messages.Add(New ValidationMessage("SOPRule", 1332, String.Empty))
                                Return vr
                            End If
                        Else
                            vr.IsValid = True
                        End If

                        ' Fails with no message when the input life cover is out of bounds, the
                        ' disability sum is outside its range, disability exceeds life cover, or
                        ' the fund is negative.
                        If Not IsValid_LifeCover(quoteInput).IsValid OrElse (quoteOutput.DisabilityBenefit.SumAssured > 0 AndAlso Not IsValid_DisabilityBenefit(CDbl(quoteOutput.DisabilityBenefit.SumAssured), CDbl(quoteOutput.LifeCoverBenefit.SumAssured)).IsValid) OrElse quoteOutput.LifeCoverBenefit.SumAssured < quoteOutput.DisabilityBenefit.SumAssured OrElse quoteOutput.IsNegativeFund Then
                            vr.IsValid = False
                            Return vr
                        Else
                            vr.IsValid = True
                        End If
                    End If
            End Select


            Return vr
        End Function

        ''' <summary>
        ''' Adds only an informational message, so the result always stays valid.
        ''' </summary>
        Private Shared Function IsValid_BenefitCombination(ByVal quoteOutput As GNP_Output) As ValidationResult
            Dim errorMessage As String
            Dim vr As New ValidationResult
            vr.IsValid = True

            If IsBenefitCombinationInvalid(quoteOutput) Then
                errorMessage = GNP_Messages.BenefitCombinationWarning
                vr.Messages.Add(New ValidationMessage("IsValid_BenefitCombination", 1333, errorMessage, ErrorSeverity.Information))
            End If
            Return vr
        End Function

        ''' <summary>
        ''' A negative fund makes the result invalid with 1336. Otherwise it stays valid and gains
        ''' at most one informational message, MinInvoked taking priority over MaxInvoked.
        ''' </summary>
        Private Shared Function IsValid_FENTATIAMessage(ByVal quoteOutput As GNP_Output) As ValidationResult
            Dim errorMessage As String
            Dim vr As New ValidationResult
            vr.IsValid = False
            If Not quoteOutput.IsNegativeFund Then
                vr.IsValid = True

                If quoteOutput.MinInvoked Then
                    errorMessage = Utility.JaltaZo.GetText(14030)
                    vr.Messages.Add(New ValidationMessage("IsValid_FENTATIAMessage", 1334, errorMessage, ErrorSeverity.Information))
                ElseIf quoteOutput.MaxInvoked Then
                    errorMessage = Utility.JaltaZo.GetText(14029) + ". Dies wird im angepassten Ergebnis berücksichtigt."
                    vr.Messages.Add(New ValidationMessage("IsValid_FENTATIAMessage", 1335, errorMessage, ErrorSeverity.Information))
                End If
            Else
                errorMessage = GNP_Messages.BenefitCombinationWarning
                vr.IsValid = False
                vr.Messages.Add(New ValidationMessage("IsValid_FENTATIAMessage", 1336, errorMessage))
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Builds an age range from the premium type and chosen benefits, with later rules
        ''' overriding earlier ones: 0 to 70 for single premium, 0 to 68 otherwise, 15 to 57 with
        ''' life cover, and 15 to 50 with disability or waiver.
        ''' </summary>
        Private Shared Function CheckAge(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim lowerBoundery As Integer
            Dim upperBoundery As Integer
            Dim vr As New ValidationResult
            vr.IsValid = True

            lowerBoundery = 0
            upperBoundery = SP_MAX_COMMENCEMENT_AGE 'by default for a single premium plan
            If quoteInput.PremiumType = PremiumType.SinglePremium Then
                upperBoundery = SP_MAX_COMMENCEMENT_AGE
            Else
                upperBoundery = RP_MAX_COMMENCEMENT_AGE
            End If
            ' A life cover sum above 0 replaces the premium-type upper bound, even for single
            ' premium.
            If quoteInput.LifeCoverBenefit.SumAssured > 0 Then
                upperBoundery = LC_MAX_ENTRY_AGE
                lowerBoundery = BU_MIN_ENTRY_AGE
            End If

            ' Disability or waiver overrides life cover. Example: age 55 with life cover and
            ' waiver fails with 1337, but passes with life cover alone.
            If (quoteInput.DisabilityBenefit.SumAssured > 0 OrElse quoteInput.WOPBenefit.HasBenefit) Then
                upperBoundery = 50
                lowerBoundery = BU_MIN_ENTRY_AGE
            End If

            If quoteInput.AgeAtCommencement < lowerBoundery OrElse quoteInput.AgeAtCommencement > upperBoundery Then
                vr.IsValid = False
                Dim errorMessage As String = GNP_Messages.AgeAtCommencementFailure
                vr.Messages.Add(New ValidationMessage("AgeAtCommencement", 1337, errorMessage))
            End If
            Return vr
        End Function


        ''' <summary>
        ''' With disability or life cover, a premium-led regular amount must reach 100 per month
        ''' times months per payment. Example: monthly 90 fails with 1338.
        ''' </summary>
        Private Shared Function CheckPremiumZ(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True

            If quoteInput.DisabilityBenefit.SumAssured > 0 OrElse quoteInput.LifeCoverBenefit.SumAssured > 0 Then
                If quoteInput.PremiumType <> PremiumType.SinglePremium AndAlso quoteInput.CalculationBasis = CalculationBasis.PremiumAmount AndAlso CDbl(quoteInput.CalculationBasisAmount) < GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, True) Then
                    vr.IsValid = False
                    Dim errorMessage As String = GNP_Messages.RegPremiumBenefitFailure
                    vr.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1338, errorMessage))
                End If
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Disability and waiver need a premium type other than single; either one with a single
        ''' premium fails with 1339.
        ''' </summary>
        Private Shared Function CheckBenefits(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True

            If quoteInput.DisabilityBenefit.SumAssured > 0 OrElse quoteInput.WOPBenefit.HasBenefit Then
                If quoteInput.PremiumType = PremiumType.SinglePremium Then
                    vr.IsValid = False
                    Dim errorMessage As String = GNP_Messages.SinglePremiumBenefitFailure
                    vr.Messages.Add(New ValidationMessage("CalculationBasisAmount", 1339, errorMessage))
                End If
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Life cover is not offered with critical illness or outside ages 15 to 57. For
        ''' premium-led regular premiums the amount must reach 100 per month, and 60 percent of
        ''' total premiums must stay below 5,000,000.
        ''' </summary>
        Public Shared Function IsAllowed_LifeCoverBenefit(ByVal quoteInput As GNP_Input) As Boolean
            If quoteInput.CriticalIllnessBenefit.HasBenefit OrElse quoteInput.AgeAtCommencement < BU_MIN_ENTRY_AGE OrElse quoteInput.AgeAtCommencement > LC_MAX_ENTRY_AGE Then
                Return False
            End If

            If quoteInput.CalculationBasis = CalculationBasis.PremiumAmount Then
                Dim PremiumPayingTerm As Decimal

                ' The total uses the shortened payment term when one is requested, otherwise the
                ' policy term.
                If quoteInput.ShortPaymentTermCheck = False Then
                    PremiumPayingTerm = quoteInput.PolicyTerm
                Else
                    PremiumPayingTerm = quoteInput.ShortenedPremiumPaymentTerm
                End If

                If quoteInput.PremiumType = PremiumType.RegularPremium Then
                    ' Example: monthly 20,000 over 30 years gives 20,000 × 12 × 30 × 0.6 =
                    ' 4,320,000, which is allowed; 25,000 gives 5,400,000, which is refused.
                    If CDbl(quoteInput.CalculationBasisAmount) < GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, True) OrElse _
                        (CDbl(quoteInput.CalculationBasisAmount) * GetPaymentsPerYear(quoteInput.PremiumFrequency) * CDbl(PremiumPayingTerm) * 0.6 >= LC_MAX_SA_FOR_RP) Then
                        Return False
                    End If
                End If
            End If

            Return True
        End Function

        ''' <summary>
        ''' In decreased-benefit recalculation mode there must be no critical illness and exactly
        ''' one selected benefit. Otherwise it fails with 1306 and empty text.
        ''' </summary>
        Public Shared Function IsValid_DecreasedBenefitCalculation(ByVal QuoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True
            If QuoteInput.RecalculationMode = RecalculationMode.DecreasedBenefit Then
                vr.IsValid = (Not QuoteInput.CriticalIllnessBenefit.HasBenefit AndAlso QuoteInput.NoOfBenefitsSelect = 1)
                If Not vr.IsValid Then

                    vr.Messages.Add(New ValidationMessage("DecreasedBenefitCalculation", 1306, String.Empty))
                    Return vr
                End If
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Same benefit conditions as IsValid_DecreasedBenefitCalculation, but it also requires
        ''' that the calculated output invoked a recalculation.
        ''' </summary>
        Public Shared Function IsAllowed_DecreasedBenefitCalculation(ByVal Quote As GNP_Quote) As Boolean
            If (Not Quote.Input.CriticalIllnessBenefit.HasBenefit AndAlso Quote.Output.IsRecalculationInvoked AndAlso Quote.Input.NoOfBenefitsSelect = 1) Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Checked only when overwriting is allowed. The overwrite value must lie between 10,000
        ''' and 255,000, and failures use code 0.
        ''' </summary>
        Public Shared Function IsValid_CIOverWriteValues(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            vr.IsValid = True
            If quoteInput.CriticalIllnessBenefit.AllowToOverWrite Then
                If quoteInput.CriticalIllnessBenefit.OverWriteToValue > CI_MAX_SA Then
                    vr.IsValid = False
                    vr.Messages.Add(New ValidationMessage("IsValid_CIOverWriteValues", 0, GNP_Messages.CIGreaterThanMax))
                ElseIf quoteInput.CriticalIllnessBenefit.OverWriteToValue < CI_MIN_SA Then
                    vr.IsValid = False
                    vr.Messages.Add(New ValidationMessage("IsValid_CIOverWriteValues", 0, GNP_Messages.CILessThanMin))
                End If
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Critical illness needs no BU, a regular or increasing premium, and entry age 1 to 55. A
        ''' premium-led amount must reach 100 per month times months per payment.
        ''' </summary>
        Public Shared Function IsAllowed_CriticalIllness(ByVal quoteInput As GNP_Input) As Boolean
            If quoteInput.BUBenefit.HasBenefit OrElse Not (quoteInput.PremiumType = PremiumType.RegularPremium Or quoteInput.PremiumType = PremiumType.IncreasingRegularPremium) _
                OrElse quoteInput.AgeAtCommencement < CI_MIN_ENTRY_AGE OrElse quoteInput.AgeAtCommencement > CI_MAX_ENTRY_AGE Then
                Return False
            End If

            If quoteInput.PremiumType = PremiumType.SinglePremium Then
                Return False
            ElseIf quoteInput.CalculationBasis = CalculationBasis.PremiumAmount Then
                ' Example: quarterly 250 is below 300 and refuses critical illness.
                If CDbl(quoteInput.CalculationBasisAmount) < GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, True) Then
                    Return False
                End If
            End If

            Return True
        End Function

        ''' <summary>
        ''' Returns through ByRef the retirement ages allowed for BU, or 0 to 0 when BU commencement
        ''' rules fail or the range is empty.
        ''' </summary>
        Public Shared Sub GetRetirementAgeRange(ByVal quoteInput As GNP_Input, ByRef rangeStart As Integer, ByRef rangeEnd As Integer)
            Dim lowerbounds As Integer = 0
            Dim upperbounds As Integer = 0

            If IsValid_BU_AgeAtCommencement(quoteInput).IsValid Then
                ' The lower end is commencement age plus 6, raised to at least 55. Example: age 30
                ' gives 36, raised to 55.
                lowerbounds = quoteInput.AgeAtCommencement + 6
                If lowerbounds < BU_MIN_RETIRE_AGE Then
                    lowerbounds = BU_MIN_RETIRE_AGE
                End If

                ' The upper end is commencement age plus 52, capped at 67 or at the chosen
                ' retirement age, whichever applies. Example: age 30 with retirement 65 gives 82,
                ' capped to 65, so the range is 55 to 65.
                If quoteInput.AgeAtRetirement > BU_MAX_RETIRE_AGE Then
                    upperbounds = quoteInput.AgeAtCommencement + BU_MAX_TERM
                    If upperbounds > BU_MAX_RETIRE_AGE Then
                        upperbounds = BU_MAX_RETIRE_AGE
                    End If
                Else
                    upperbounds = quoteInput.AgeAtCommencement + BU_MAX_TERM
                    If upperbounds > quoteInput.AgeAtRetirement Then
                        upperbounds = quoteInput.AgeAtRetirement
                    End If
                End If
            End If
            ' Covers the failed commencement case (both still 0) and any case where the cap ends
            ' up below the lower end.
            If lowerbounds > upperbounds Then
                lowerbounds = 0
                upperbounds = 0
            End If
            rangeStart = lowerbounds
            rangeEnd = upperbounds
        End Sub

        ''' <summary>
        ''' Returns only a validity flag with no messages: commencement age 15 to 61 inclusive and
        ''' retirement age at least 55.
        ''' </summary>
        Public Shared Function IsValid_BU_AgeAtCommencement(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            Dim iAgeAtComm As Integer = quoteInput.AgeAtCommencement
            Dim iAgeAtRet As Integer = quoteInput.AgeAtRetirement

            vr.IsValid = (iAgeAtComm >= BU_MIN_COMMENCEMENT_AGE AndAlso iAgeAtComm <= BU_MAX_COMMENCEMENT_AGE AndAlso iAgeAtRet >= BU_MIN_RETIRE_AGE)

            Return vr
        End Function

        ''' <summary>
        ''' Output-side BU sum check between 100 and 10,000, run by IsValidQuoteOutput even when the
        ''' input was not checked.
        ''' </summary>
        Public Shared Function IsValid_BUBenefit(ByVal quoteOutput As GNP_Output) As ValidationResult
            Dim vr As New ValidationResult
            Dim ErrorMessage As String
            vr.IsValid = True
            If quoteOutput.BUBenefit.HasBenefit AndAlso vr.IsValid Then
                If quoteOutput.BUBenefit.SumAssured < BU_MIN_SUMASSURED Then
                    ErrorMessage = GNP_Messages.BUTooLow
                    vr.Messages.Add(New ValidationMessage("IsValid_BUBenefit", 0, ErrorMessage))
                    vr.IsValid = False
                ElseIf quoteOutput.BUBenefit.SumAssured > BU_MAX_SUMASSURED Then
                    ErrorMessage = GNP_Messages.BUTooHigh
                    vr.Messages.Add(New ValidationMessage("IsValid_BUBenefit", 0, ErrorMessage))
                    vr.IsValid = False
                End If
            End If
            Return vr
        End Function

        ''' <summary>
        ''' Input-side BU check, run from IsValid_Zusatzoptionen. BU must first be allowed; if not,
        ''' the result is invalid with no message.
        ''' </summary>
        Public Shared Function IsValid_BUBenefit(ByVal quoteInput As GNP_Input) As ValidationResult
            Dim vr As New ValidationResult
            Dim ErrorMessage As String
            vr.IsValid = True
            If quoteInput.BUBenefit.HasBenefit Then
                ' Only an allowed BU has its sum checked against 100 to 10,000.
                vr.IsValid = IsAllowed_BU(quoteInput)
                If vr.IsValid Then
                    If quoteInput.BUBenefit.SumAssured < BU_MIN_SUMASSURED Then
                        ErrorMessage = GNP_Messages.BUTooLow
                        vr.Messages.Add(New ValidationMessage("IsValid_BUBenefit", 0, ErrorMessage))
                        vr.IsValid = False
                    ElseIf quoteInput.BUBenefit.SumAssured > BU_MAX_SUMASSURED Then
                        ErrorMessage = GNP_Messages.BUTooHigh
                        vr.Messages.Add(New ValidationMessage("IsValid_BUBenefit", 0, ErrorMessage))
                        vr.IsValid = False
                    End If
                End If
            End If
            Return vr
        End Function

    End Class
End Namespace
