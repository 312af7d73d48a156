' Holds the product's limits as constants and the shared checks that validate a GNR_Input before
' calculation and a GNR_Output after it. IsValidQuoteInput runs a staged chain: dates, premium and
' payment mode, an optional shortened payment term, BU and occupation options, funds, and the
' maturity day. Each later stage runs only while the result is still valid. IsValidQuoteOutput
' merges the output checks, several of which only add warnings or information. Other members
' answer questions about allowable benefits, retirement age ranges and product rules. Frequency
' codes 0 to 3 map through GetFrequencyMultiplier to 1, 3, 6 or 12 months per payment, which
' scales every per-payment minimum.
Imports System.Configuration

Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.GNR
Imports DomainGNR = SyraNor.Quotes.QuariNia.Products.GNR
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Enums
Imports SyraNor.Quotes.TalriLia.Utility
Imports SyraNor.Quotes.TalriLia.Utility.JaltaZo

Namespace GNR

    ''' <summary>
    ''' All members are Shared and the class has no fields. Results depend only on the GNR_Input or
    ''' GNR_Output passed in, on Today and on the applicationMode app setting. Validators fill
    ''' IsValid and Messages on a ValidationResult. Callers combine results either with Merge or by
    ''' replacing the result, and that choice decides whether earlier messages survive.
    ''' </summary>
    Public Class GNR_Rules

        'Limits
        Private Const MODE_INTERNAL As String = "IRE01"

        'QUOTES THAT MAY BE OPTIMIZED AND MADE INVALID UNDER THE FOLLOWING CRITERIA.

        'EXCEPTED QUOTES APPROACH APPLIES TO TERM BELOW
        'MIN COMMENCEMENT AGE CRITERIA
        Public Const MAX_NO_OF_FUNDS As Integer = 10

        ''' <summary>
        ''' IsRestrictedToSinglePremium compares the commencement age with this value: age 17 is
        ''' restricted and age 18 is not.
        ''' </summary>
        Public Const MIN_REGPREMIUM_AGE As Integer = 18

        'PRODUCT LIMIT RULES PER:
        ' BUSINESS USER GNR Quick Quote Document V1.6  Section BU-7.14 OMO, dated 14 th March 2011
        ' zzzCLECWXGenerationBusinessUserDetails in Live

        Public Const BU_MIN_COMMENCEMENT_AGE As Integer = 15
        ''' <summary>
        ''' Inclusive BU commencement age window: IsValid_BU_AgeAtCommencement accepts 15 to 50, and
        ''' GetRetirementAgeRange returns 0 and 0 for any age outside it.
        ''' </summary>
        Public Const BU_MAX_COMMENCEMENT_AGE As Integer = 50
        ''' <summary>
        ''' Compared with AgeAtPremiumPaymentEndDate in IsValid_BU_AgeAtRetirement; the age at the
        ''' last payment must be at least 45 for BU to be allowed.
        ''' </summary>
        Private Const BU_MIN_AGEATLASTPAYMENT As Integer = 45

        ''' <summary>
        ''' Floor of the BU retirement age range, the lowest payment end age under a shortened term
        ''' in IsAllowed_BU, and the Min_Retire_Age reported by GetProductRules.
        ''' </summary>
        Public Const BU_MIN_RETIRE_AGE As Integer = 62

        ''' <summary>
        ''' Ceiling for the end of the BU retirement age range, and the Default_Retirement_Age that
        ''' GetProductRules reports.
        ''' </summary>
        Public Const BU_MAX_RETIRE_AGE As Integer = 67

        ''' <summary>
        ''' GetRetirementAgeRange starts the range BU_MIN_TERM years after the commencement age and
        ''' ends it at most BU_MAX_TERM years after it, before the 62 and 67 bounds are applied.
        ''' </summary>
        Public Const BU_MIN_TERM As Integer = 5
        Public Const BU_MAX_TERM As Integer = 52

        ''' <summary>
        ''' Inclusive single premium band that IsAllowed_BU applies when the premium type is
        ''' SinglePremium.
        ''' </summary>
        Private Const BU_MIN_SP As Integer = 10000
        Private Const BU_MAX_SP As Integer = 1000000

        ''' <summary>
        ''' Per-month BU minimum when the calculation basis is the premium. IsAllowed_BU multiplies
        ''' it by GetFrequencyMultiplier, so a frequency 1 premium must be at least 300.
        ''' </summary>
        Private Const BU_MIN_PREMIUM_LONG As Double = 100.0
        Private Const BU_MIN_PREMIUM_SHORT As Double = 100.0

        ''' <summary>
        ''' Bounds on the BU monthly sum assured, checked by both IsValid_BUBenefit overloads. The
        ''' German messages there spell out 100 € and 10.000 € as text, so changing these values
        ''' also needs the same change in those texts.
        ''' </summary>
        Public Const BU_MIN_SUMASSURED As Double = 100.0 ' NO LOADINGS ON BU
        Public Const BU_MAX_SUMASSURED As Double = 10000.0

        ''' <summary>
        ''' Highest commencement ages that IsValid_FENTATIA_AgeAtCommencement accepts with a
        ''' FENTATIA percentage: the SP value for single premium, the RP value for every other
        ''' premium type.
        ''' </summary>
        Private Const FENTATIA_RP_MAX_COMMENCEMENT_AGE As Integer = 68
        Private Const FENTATIA_SP_MAX_COMMENCEMENT_AGE As Integer = 70

        'PRODUCT LIMIT RULES PER:
        ' GTD IIR V1.3 Section 4.8 Waiver of Premium, dated 29 th March 2011
        ' zzzCLECWXGenerationDirectCommissionsDetails and zzzCLECWXGenerationBusinessUserDetails in Live

        Private Const WOP_MIN_ENTRY_AGE As Integer = 15

        ''' <summary>
        ''' IsAllowed_WaiverOfPremium requires AgeAtPremiumPaymentEndDate to be at least this value.
        ''' </summary>
        Private Const WOP_MIN_RETRIEMENT_AGE As Integer = 45

        Private Const WOP_MIN_FINAL_PREMIUMPAYMENT_AGE As Integer = 45
        Private Const WOP_MIN_SP As Integer = 10000
        Private Const WOP_MAX_SP As Integer = 1000000

        ''' <summary>
        ''' Per-month WOP minimum when the basis is the premium. It is scaled by
        ''' GetFrequencyMultiplier, so a frequency 3 premium needs 75 × 12 = 900.
        ''' </summary>
        Private Const WOP_MIN_PREMIUM_LONG As Double = 75.0
        Private Const WOP_MIN_PREMIUM_SHORT As Double = 75.0


        'PRODUCT LIMIT RULES PER:
        ' Individual Input Request V1.0.docx Section 4.2 Occupation Class Mapping, dated 4 th September 2009
        Private Const LC_MIN_ENTRY_AGE As Integer = 15
        Private Const LC_MAX_ENTRY_AGE As Integer = 57

        Private Const LC_MIN_PREMIUM_LONG As Double = 100.0
        Private Const LC_MIN_PREMIUM_SHORT As Double = 100.0


        Public Const GNR_MAX_AGE_RP_INPUT As Integer = 68
        ''' <summary>
        ''' Minimum policy terms used by IsValid_Age_Or_Term once FENTATIAFundPercentage is above
        ''' zero. GNR_MIN_TERM_RP_FENTATIA also sets the 12-year gap to maturity in
        ''' IsAllowed_UWPfunds.
        ''' </summary>
        Public Const GNR_MIN_TERM_SP_FENTATIA As Integer = 10
        Public Const GNR_MIN_TERM_RP_FENTATIA As Integer = 12
        Public Const GNR_AGELIMIT1_RP As Integer = 15
        Public Const GNR_MIN_RP_ZUSATZOPTIONEN As Integer = 3000
        ''' <summary>
        ''' Numerator of the percent cap in GetMaximumDeathBenefit; it keeps the death benefit at or
        ''' under this amount once 200 % of the premium sum would pass it.
        ''' </summary>
        Public Const GNR_MAX_RP_ZUSATZOPTIONEN As Integer = 5000000
        ''' <summary>
        ''' Highest death benefit as a percent of the premium sum, applied in
        ''' GetMaximumDeathBenefit.
        ''' </summary>
        Public Const GNR_MAX_ZUSATZOPTIONEN_PERCENT_ZUSATZMINPREM As Integer = 200
        ''' <summary>
        ''' Lowest death benefit as a percent of the premium sum, applied in GetMinimumDeathBenefit.
        ''' </summary>
        Public Const GNR_MIN_ZUSATZOPTIONEN_PERCENT As Integer = 60

        '*******************ZEB ENHANCEMENTS MAY 2013**************
        Private Const GNR_MAX_RETIRE_AGE As Integer = 80
        ''' <summary>
        ''' Lowest end age IsValid_Age_Or_Term accepts, whether it is entered as a retirement age or
        ''' worked out as term plus commencement age.
        ''' </summary>
        Private Const GNR_MIN_RETIRE_AGE As Integer = 62
        Private Const GNR_MIN_TERM_SP As Integer = 1
        ''' <summary>
        ''' Minimum term without a FENTATIA percentage. GNR_MIN_TERM_RP is also the lower bound on a
        ''' shortened payment term in IsValid_PayTerm.
        ''' </summary>
        Private Const GNR_MIN_TERM_RP As Integer = 5
        Private Const GNR_MAX_TERM As Integer = 80

        ''' <summary>
        ''' IsValid_SinglePremium reads these as follows: below 1,000 or above 1,000,000 is an
        ''' error, 1,000 to 6,999 passes with a warning, and 7,000 and up passes silently.
        ''' </summary>
        Private Const GNR_MIN_SNG_PREM_TOPUP As Integer = 1000
        Private Const GNR_MIN_SNG_PREM_OPT As Integer = 7000
        Private Const GNR_MAX_SNG_PREM_OPT As Integer = 1000000
        ''' <summary>
        ''' Yearly cap on regular premiums. Callers divide it by the payments per year: frequency 0
        ''' allows 50,000 per payment, 1 allows 150,000, 2 allows 300,000 and 3 allows 600,000.
        ''' </summary>
        Private Const GNR_MAX_ANN_PREM As Integer = 600000
        '*******************ZEB ENhacements MAY 2013***************

        Private Const GNR_MIN_FENTATIA_PERCENT As Integer = 5
        ''' <summary>
        ''' IsValid_FENTATIA_Percent accepts 5 to 95 inclusive, or exactly 100.
        ''' </summary>
        Private Const GNR_MAX_FENTATIA_PERCENT As Integer = 95

        '******* Option drop-down limits
        Private Const GNR_AGELIMIT1 As Integer = 15
        ''' <summary>
        ''' Age bands used by AllowableBenefitsForAge: under 15 allows nothing, 15 to 50 allows
        ''' every benefit, 51 to 57 allows only CombinedPremiumWaiver, and 58 and over allows
        ''' nothing.
        ''' </summary>
        Private Const GNR_AGELIMIT2 As Integer = 51
        Private Const GNR_AGELIMIT3 As Integer = 58

        ''' <summary>
        ''' Numerator in GetMinimumDeathBenefit: the death benefit must reach at least this amount
        ''' even when 60 % of the premium sum is lower.
        ''' </summary>
        Private Const GNR_MIN_RP_VERSICHERUNG As Integer = 3000
        Private Const GNR_MAX_RP_VERSICHERUNG As Integer = 1000000

        '******* End of option drop-down limits

        Private Const GNR_MAX_AGE_GTD_PERIOD As Integer = 85
        ''' <summary>
        ''' GetProductRules passes these guaranteed period limits to the caller unchanged; no check
        ''' in this class reads them.
        ''' </summary>
        Private Const GNR_MAX_TERM_GTD_PERIOD As Integer = 23
        Private Const GNR_MIN_TERM_GTD_PERIOD As Integer = 0
        Private Const GNR_MIN_AGE_GTD_PERIOD As Integer = 62

        ''' <summary>
        ''' IsValid_AgeAtCommencement chooses its message by this limit. An over-age entrant younger
        ''' than 110 gets the text naming the maximum age; older entries get the general greater-age
        ''' text.
        ''' </summary>
        Private Const GNR_MAX_ENTRY_AGE_MSG_LIMIT As Integer = 110
        ''' <summary>
        ''' Age at which premium payment stops. IsValid_PayTerm caps the payment term at this age,
        ''' and IsValid_Age_Or_Term warns when the plan runs past it.
        ''' </summary>
        Private Const GNR_AGE_RP_STOPS As Integer = 75
        Private Const GNR_MIN_PREMIUM_TERM As Integer = 15

        ''' <summary>
        ''' Also read as the 100 % allocation value in IsValid_FENTATIA_Percent.
        ''' </summary>
        Public Const GNR_MIN_PREM_WITH_OPTIONS As Integer = 100
        ''' <summary>
        ''' Per-month premium minimum without options. GetMinimumPremiumBasedOn scales this value,
        ''' or GNR_MIN_PREM_WITH_OPTIONS, by GetFrequencyMultiplier.
        ''' </summary>
        Private Const GNR_MIN_PREM_WITHOUT_OPTIONS As Integer = 50


        Public Const GNR_MIN_ZUSATZ_PERCENT_SP As Integer = 101
        Public Const GNR_MIN_ZUSATZ_PERCENT_RP As Integer = 60


        ''' <summary>
        ''' IsRegularPremiumAllowed, IsSinglePremiumAllowed and IsValid_AgeAtCommencement accept
        ''' ages up to these values inclusive. GNR_MIN_AGE_AT_COMMENCEMENT rejects only negative
        ''' ages.
        ''' </summary>
        Private Const GNR_MAX_AGE_RP_AT_COMMENCEMENT As Integer = 70
        Private Const GNR_MAX_AGE_SP_AT_COMMENCEMENT As Integer = 70
        Private Const GNR_MIN_AGE_AT_COMMENCEMENT As Integer = 0


        'New limits for SRH
        Public Const BUS_MIN_TERM As Integer = 6
        ''' <summary>
        ''' IsValid_OccupationRetirementAge requires the commencement age plus this term to stay
        ''' within the occupation's maximum retirement age.
        ''' </summary>
        Public Const BUS_MAX_TERM As Integer = 52

        'New output rGNRates
        Public Const NET_GROWTH_RATE_1 As Double = 1.5
        Public Const NET_GROWTH_RATE_2 As Integer = 4
        Public Const NET_GROWTH_RATE_3 As Integer = 6
        Public Const NET_GROWTH_RATE_4 As Integer = 8

        Public Const CRK1_GROWTH_RATE_1 As Double = 0.5
        Public Const CRK1_GROWTH_RATE_2 As Integer = 1
        Public Const CRK1_GROWTH_RATE_3 As Double = 1.5
        Public Const CRK1_GROWTH_RATE_4 As Integer = 2

        Public Const CRK2_GROWTH_RATE_1 As Double = 1.0
        Public Const CRK2_GROWTH_RATE_2 As Integer = 2
        Public Const CRK2_GROWTH_RATE_3 As Integer = 3
        Public Const CRK2_GROWTH_RATE_4 As Integer = 4

        Public Const CRK3_GROWTH_RATE_1 As Double = 0.0
        Public Const CRK3_GROWTH_RATE_2 As Integer = 2
        Public Const CRK3_GROWTH_RATE_3 As Integer = 4
        Public Const CRK3_GROWTH_RATE_4 As Integer = 5

        Public Const CRK4_GROWTH_RATE_1 As Double = 0.0
        Public Const CRK4_GROWTH_RATE_2 As Integer = 2
        Public Const CRK4_GROWTH_RATE_3 As Integer = 5
        Public Const CRK4_GROWTH_RATE_4 As Integer = 6

        Public Const CRK5_GROWTH_RATE_1 As Double = -1.0
        Public Const CRK5_GROWTH_RATE_2 As Integer = 2
        Public Const CRK5_GROWTH_RATE_3 As Integer = 5
        Public Const CRK5_GROWTH_RATE_4 As Integer = 7

        'New output rates for GNR_BP
        Public Const NET1_GROWTH_RATE_1 As Double = 1.0
        Public Const NET1_GROWTH_RATE_2 As Integer = 4
        Public Const NET1_GROWTH_RATE_3 As Integer = 6
        Public Const NET1_GROWTH_RATE_4 As Integer = 8


        Public Shared Function GetProductDisplayName() As String
            Return "GENERATION basic plus"
        End Function

        ''' <summary>
        ''' Every limit comes from a constant; only Min_Term depends on the input, at 1 year for
        ''' single premium and 5 for every other premium type.
        ''' </summary>
        Public Shared Function GetProductRules(ByVal quoteInput As GNR_Input) As ProductRules
            Dim result As New ProductRules()

            result.Min_Retire_Age = BU_MIN_RETIRE_AGE
            '******ZEB ENhancement changes*********
            result.Max_Retire_Age = GNR_MAX_RETIRE_AGE

            result.Max_Term = GNR_MAX_TERM
            result.Default_Retirement_Age = GNR_Rules.BU_MAX_RETIRE_AGE

            If (quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremium) Then
                ' Adding new limit checks : 20139
                result.Min_Term = GNR_Rules.GNR_MIN_TERM_SP
            Else
                ' Adding new limit checks : 20139
                result.Min_Term = GNR_Rules.GNR_MIN_TERM_RP
            End If


            result.Min_Age_GuaranteedPeriod = GNR_MIN_AGE_GTD_PERIOD
            result.Min_Term_GuaranteedPeriod = GNR_MIN_TERM_GTD_PERIOD
            ' Adding new limit checks : 20139
            result.Max_Age_GuaranteedPeriod = GNR_MAX_AGE_GTD_PERIOD
            result.Max_Term_GuaranteedPeriod = GNR_MAX_TERM_GTD_PERIOD

            Return result
        End Function

        'Description: IsRestrictedToSinglePremium checks whether the age at commencement is below 18 years.
        'Responsibility: Returns true if should be restricted, else false
        Public Shared Function IsRestrictedToSinglePremium(ByVal quoteInput As GNR_Input) As Boolean
            Return (quoteInput.AgeAtCommencement < MIN_REGPREMIUM_AGE)
        End Function

        'Description: Validates the input for the GNR product.
        'Responsibility: Returns True if Valid, False If Invalid
        Public Shared Function IsValidQuoteInput(ByVal quoteInput As GNR_Input) As ValidationResult

            ' The stages run in a fixed order, and each later stage is guarded by result.IsValid,
            ' so after a failure the rest are skipped. The maturity day check reads
            ' DateOfBirth.Value and PolicyStartDate.Value, so it must stay after the personal
            ' details stage that tests both dates for a value.
            Dim result As New ValidationResult()
            result.IsValid = True

            result.Merge(IsValid_Personal_Details(quoteInput))

            ' The pay-term stage runs only for a shortened payment term. It has no IsValid guard,
            ' so its messages are added even after the personal details stage has failed.
            If quoteInput.ShortPaymentTermCheck Then

                'IsValiditiy riders: If quote is of short payment term, reduce the premium payment term length until it is valid (i.e. last unit charge prem = first est)
                result.Merge(IsValid_PayTerm(quoteInput))

            End If

            If result.IsValid Then
                result.Merge(IsValid_Zusatzoptionen(quoteInput))
            End If


            'Minimum No of Funds to be Increased from 5 to 6 and For
            'Extra Funds minimum Allocated Percentage count should be 100
            If result.IsValid Then
                result.Merge(IsValid_Funds(quoteInput))
            End If


            If result.IsValid Then result.Merge(IsValid_PolicyMaturityDate(quoteInput))


            Return result

        End Function

        ''' <summary>
        ''' A missing fund selection fails at once. Otherwise, more than MAX_NO_OF_FUNDS assigned
        ''' funds fails with a count message, and 10 or fewer funds must total exactly 100 percent.
        ''' For example, 11 funds fail on count even when they total 100.
        ''' </summary>
        Private Shared Function IsValid_Funds(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            ' The FENTATIA checks are merged in, but the fund count and split are still checked after
            ' them.
            If quoteInput.FundSelection.HasValue Then
                If (quoteInput.FENTATIACheck) Then
                    ' IsValid_FENTATIA_AgeAtCommencement adds no message of its own when it fails;
                    ' only the percent check supplies FENTATIA text.
                    result.Merge(GNR_Rules.IsValid_FENTATIA_Percent(quoteInput.FENTATIAFundPercentage.ToString()))
                    result.Merge(GNR_Rules.IsValid_FENTATIA_AgeAtCommencement(quoteInput))
                End If
                'Minimum No of Funds to be Increased from 5 to 6 and For
                'Extra Funds minimum Allocated Percentage count should be 100
                If (quoteInput.totalNumberOfAssignedFunds <= MAX_NO_OF_FUNDS) Then
                    If quoteInput.TotalPrecentOfAssignedFunds <> 100 Then
                        result.IsValid = False
                        result.Messages.Add(New ValidationMessage("Funds", GNR_ErrorMessages.FmtOther1909, GNR_Messages.FundsPercentageNotValid))
                    End If
                Else
                    result.Messages.Add(New ValidationMessage("Funds", GNR_ErrorMessages.FmtOther1909, GNR_Messages.FundCountNotValid))
                    result.IsValid = False
                End If

            Else
                result.Messages.Add(New ValidationMessage("Funds", GNR_ErrorMessages.FmtOther1909, GNR_Messages.NoFundSelection))
                result.IsValid = False
            End If

            Return result
        End Function

        'Description: Validates the output for the GNR product.
        'Responsibility: Returns True if Valid, False If Invalid
        Public Shared Function IsValidQuoteOutput(ByVal quoteOutput As GNR_Output, ByVal quoteInput As GNR_Input) As ValidationResult

            ' No output check is guarded, so every one runs whatever the earlier ones returned.
            ' IsValid_PremiumCombination and IsValid_Offer1 only add a warning or information and
            ' never clear IsValid; IsValid_BUBenefit and IsValid_PremiumIsWithinRange can clear
            ' it.
            Dim result As ValidationResult = IsValid_PremiumCombination(quoteOutput, quoteInput)

            ' This resolves to the Public overload taking GNR_Output, which checks the calculated
            ' BU sum assured rather than the entered one.
            result.Merge(IsValid_BUBenefit(quoteOutput))

            result.Merge(IsValid_PremiumIsWithinRange(quoteOutput, quoteInput))

            ' zzCLECWXGenerationPremiumAdjustDef in Live has always zzzCLECWXGenerationDirectCommissionsDetails as the Premium Type even though SLIPs sometimes equals Regular.
            ' so we are not keen about implementing it here.


            result.Merge(IsValid_Offer1(quoteOutput, quoteInput))
            result.Merge(IsValid_Offer2(quoteOutput, quoteInput))

            Return result

        End Function

        'Description: Validates the input for the Age at commencement.
        'Responsibility: Returns True if Valid, False If Invalid
        Public Shared Function IsValid_AgeAtCommencement(ByVal quoteInput As GNR_Input) As ValidationResult

            ' A negative age fails first. After that, ages above 70 fail for both regular premium
            ' and the other premium types, each with its own error code and text; age 70 itself
            ' passes.
            Dim result As New ValidationResult()
            result.IsValid = True
            Dim ErrorMessage As String

            If quoteInput.AgeAtCommencement < GNR_MIN_AGE_AT_COMMENCEMENT Then

                result.Messages.Add(New ValidationMessage("DateOfBirth", GNRErrors.ErrAgeCommencement01, String.Empty))
                result.IsValid = False
            ElseIf (quoteInput.PremiumType = DomainGNR.PremiumType.RegularPremium) AndAlso _
                quoteInput.AgeAtCommencement > GNR_MAX_AGE_SP_AT_COMMENCEMENT Then

                result.IsValid = False
                If (quoteInput.AgeAtCommencement < GNR_MAX_ENTRY_AGE_MSG_LIMIT) Then
                    ErrorMessage = GetText(ErrorNumbers.GNRYoungestLifeMustBeWithinSpecAge, CStr(GNR_MAX_AGE_SP_AT_COMMENCEMENT))
                Else
                    ErrorMessage = GetText(ErrorNumbers.GNRYoungestLifeMustBeWithinSpecAgeGreater)
                End If
                result.Messages.Add(New ValidationMessage("DateOfBirth", GNRErrors.ErrAgeCommencement02, ErrorMessage))

            ElseIf (quoteInput.PremiumType <> DomainGNR.PremiumType.RegularPremium) AndAlso _
                quoteInput.AgeAtCommencement > GNR_MAX_AGE_RP_AT_COMMENCEMENT Then

                result.IsValid = False
                result.Messages.Add(New ValidationMessage("DateOfBirth", GNRErrors.ErrAgeCommencement03, GetText(ErrorNumbers.GNRYoungestLifeMustBeWithinSpecAgeGreaterThanSP)))
            End If

            Return result

        End Function

        ''' <summary>
        ''' And binds tighter than Or in Visual Basic, so the test reads: below 5, or above 95 and
        ''' not 100. So 3 fails, 50 passes, 97 fails, 100 passes and 120 fails. An empty or null
        ''' string gets its own prompt message instead.
        ''' </summary>
        Public Shared Function IsValid_FENTATIA_Percent(ByVal FENTATIAPercent As String) As ValidationResult

            Dim result As New ValidationResult()
            Dim ErrorMessage As String

            result.IsValid = True

            If String.IsNullOrEmpty(FENTATIAPercent) Then
                ErrorMessage = GetText(ErrorNumbers.GNRPleaseEnterProportion)

                result.IsValid = False
                result.Messages.Add(New ValidationMessage("FENTATIAFundPercentage", GNRErrors.ErrFENTATIAPercent01, ErrorMessage))
                '20139 CHECKING FENTATIA from 5 to 95 
            ElseIf (FENTATIAPercent.ToInt32() < GNR_MIN_FENTATIA_PERCENT Or (FENTATIAPercent.ToInt32() > GNR_MAX_FENTATIA_PERCENT) And FENTATIAPercent.ToInt32() <> GNR_MIN_PREM_WITH_OPTIONS) Then

                ErrorMessage = "Bitte geben Sie einen vollen Prozentsatz an, der entweder zwischen " + GNR_MIN_FENTATIA_PERCENT.ToString() + "% und " + GNR_MAX_FENTATIA_PERCENT.ToString() + "% liegt, oder 100% beträgt. "

                result.IsValid = False
                result.Messages.Add(New ValidationMessage("FENTATIAFundPercentage", GNRErrors.ErrFENTATIAPercent02, ErrorMessage))
            End If

            Return result
        End Function


        ''' <summary>
        ''' Only the two single premium types need spPaymentMode; every other premium type passes,
        ''' whatever the mode holds.
        ''' </summary>
        Public Shared Function IsValid_SinglePaymentMode(ByVal quoteInput As GNR_Input) As ValidationResult

            Dim result As New ValidationResult()
            result.IsValid = True

            If (quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremium) Or (quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremiumWithRP) Then
                If Not (quoteInput.spPaymentMode.HasValue) Then
                    result.IsValid = False
                    result.Messages.Add(New ValidationMessage("SinglePaymentMode", GNRErrors.GNRAddBenefit02, GNR_Messages.SinglePaymentModeMissing))
                End If
            End If

            Return result
        End Function
        ''' <summary>
        ''' Applies only when a single premium type is paired with the SinglePremium calculation
        ''' basis; any other combination returns valid with no messages.
        ''' </summary>
        Public Shared Function IsValid_SinglePremium(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True
            Dim Errormessage As String
            Dim THR_MIN_SNG_PREM_TOPUP As Integer = GNR_MIN_SNG_PREM_TOPUP
            Dim THR_MAX_SNG_PREM_OPT As Integer = GNR_MAX_SNG_PREM_OPT

            If (quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremium) Or (quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremiumWithRP) Then

                If (quoteInput.CalculationBasis = DomainGNR.CalculationBasis.SinglePremium) Then


                    ' Convert.ToInt32 rounds a fractional amount to the nearest whole number, with
                    ' halves going to the even value, before the bounds are compared, so 999.6
                    ' counts as 1,000.
                    If (Convert.ToInt32(quoteInput.SinglePremium) < (THR_MIN_SNG_PREM_TOPUP) Or (Convert.ToInt32(quoteInput.SinglePremium) > THR_MAX_SNG_PREM_OPT)) Then

                        Errormessage = GetText(ErrorNumbers.GNRPleaseEnterPremium)
                        result.IsValid = False
                        result.Messages.Add(New ValidationMessage("SinglePremium", GNRErrors.GNRAddBenefit04, Errormessage))

                    ElseIf Convert.ToInt32(quoteInput.SinglePremium) < GNR_MIN_SNG_PREM_OPT Then
                        ' Reached only when the amount lies between 1,000 and 1,000,000. The
                        ' warning keeps IsValid True, so 5,000 returns a valid result that carries
                        ' a warning.
                        Errormessage = GNR_Messages.SinglePremiumTopUpWarning
                        result.IsValid = True
                        result.Messages.Add(New ValidationMessage("SinglePremium", GNRErrors.GNRAddBenefit06, Errormessage, ErrorSeverity.Warning))

                    End If
                End If
            End If

            Return result
        End Function


        ''' <summary>
        ''' Returns at the first failure, with one message. A Target basis is checked only for BU
        ''' eligibility. Other bases go through the amount checks below, which use per-month
        ''' minimums of 100 with options and 50 without, scaled by GetFrequencyMultiplier.
        ''' </summary>
        Public Shared Function IsValid_Premium_Or_Target(ByVal quoteInput As GNR_Input) As ValidationResult

            Dim result As New ValidationResult()
            result.IsValid = True
            Dim ErrorMessage As String
            Dim IsValid As Boolean = True


            Dim targetsp As Double
            Dim thresholdMax As Double
            Dim premTarget As Double

            If quoteInput.CalculationBasis = DomainGNR.CalculationBasis.Target Then
                ' A Target basis is accepted only where IsAllowed_BUCalculationBasis holds:
                ' regular premium or single premium with RP, a commencement age from 15 to 50, and
                ' a last-payment age of at least 45.
                If (Not IsAllowed_BUCalculationBasis(quoteInput)) Then
                    result.IsValid = False
                    ErrorMessage = "Die Höhe des Beitrags ist bei der gewählten Zahlungsweise nicht zulässig."

                    result.IsValid = False
                    result.Messages.Add(New ValidationMessage("CalculationBasisAmount", GNRErrors.ErrPremiumSTarget01, ErrorMessage))
                    Return result
                End If
            Else
                ' We will throw error messages for Premium values only when premium is not the minimum required ,not for Zusatzoption ,and not for Target based calculation
                If (quoteInput.CalculationBasis > 0 Or quoteInput.PremiumType <> DomainGNR.PremiumType.SinglePremium) Then
                    Dim minPremiumValue As Double
                    minPremiumValue = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, True)
                    premTarget = Convert.ToDouble(quoteInput.CalculationBasisAmount)

                    ' For bases other than the premium itself, a zero amount is rejected and a
                    ' small amount is lifted to the with-options minimum. For example, 40 at
                    ' frequency 0 becomes 100, so the later without-options check cannot fail for
                    ' it.
                    If quoteInput.CalculationBasis <> DomainGNR.CalculationBasis.SinglePremium Then
                        If (premTarget = 0) Then
                            ErrorMessage = "Ungültiger Wert"
                            result.IsValid = False
                            result.Messages.Add(New ValidationMessage("CalculationBasisAmount", GNRErrors.ErrPremiumSTarget02, ErrorMessage))
                            Return result
                        End If
                        If (premTarget < minPremiumValue) Then
                            premTarget = minPremiumValue
                        End If
                    Else
                        ' When the amount is the premium, regular premiums are capped per payment
                        ' by the yearly 600,000 divided by the payments per year. At frequency 1
                        ' the cap is 150,000, so 150,001 fails. Frequencies outside 0 to 3 set no
                        ' cap.
                        thresholdMax = GNR_MAX_ANN_PREM
                        If ((quoteInput.PremiumType = DomainGNR.PremiumType.RegularPremium) Or (quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremiumWithRP)) Then
                            Select Case quoteInput.PremiumFrequency
                                Case 0
                                    If (premTarget > Convert.ToInt32(thresholdMax / 12)) Then
                                        IsValid = False
                                        Exit Select
                                    End If
                                Case 1
                                    If (premTarget > Convert.ToInt32(thresholdMax / 4)) Then
                                        IsValid = False
                                        Exit Select
                                    End If
                                Case 2
                                    If (premTarget > Convert.ToInt32(thresholdMax / 2)) Then
                                        IsValid = False
                                        Exit Select
                                    End If
                                Case 3
                                    If (premTarget > Convert.ToInt32(thresholdMax / 1)) Then
                                        IsValid = False
                                        Exit Select
                                    End If
                            End Select

                        End If

                        ' The message quotes the yearly cap in euro format, even when it was a
                        ' per-payment cap that was exceeded.
                        If Not IsValid Then
                            ErrorMessage = Math.Round(thresholdMax, 0, MidpointRounding.AwayFromZero).ToEuroStringFormat()
                            ErrorMessage = JaltaZo.GetText(ErrorNumbers.GNRZusatzOPT3) + " " + JaltaZo.GetText(ErrorNumbers.GNRZusatzOPT4) + " " + thresholdMax.ToEuroStringFormat


                            result.IsValid = False
                            result.Messages.Add(New ValidationMessage("CalculationBasisAmount", GNRErrors.ErrPremiumSTarget03, ErrorMessage))
                            Return result
                        End If
                    End If
                    ' Catches a zero premium on the premium basis; the other bases have already
                    ' returned on zero above.
                    If (premTarget = 0) Then
                        ErrorMessage = GetText(ErrorNumbers.GNRPleaseEnterProportion02)
                        result.IsValid = False
                        result.Messages.Add(New ValidationMessage("CalculationBasisAmount", GNRErrors.ErrPremiumSTarget04, ErrorMessage))
                        Return result
                    End If
                    ' Both branches reject amounts below the without-options minimum; for example,
                    ' 250 at frequency 2 fails against 50 × 6 = 300. They differ only in the error
                    ' code, which records whether a policy term was set.
                    If quoteInput.PolicyTerm > 0 Then

                        targetsp = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, False)
                        If premTarget < targetsp Then
                            ErrorMessage = "Die Höhe des Beitrags ist bei der gewählten Zahlungsweise nicht zulässig."
                            result.IsValid = False
                            result.Messages.Add(New ValidationMessage("CalculationBasisAmount", GNRErrors.ErrPremiumSTarget05, ErrorMessage))
                            Return result
                        End If
                        targetsp = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, True)
                    Else
                        targetsp = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, False)
                        If premTarget < targetsp Then
                            ErrorMessage = "Die Höhe des Beitrags ist bei der gewählten Zahlungsweise nicht zulässig."
                            result.IsValid = False
                            result.Messages.Add(New ValidationMessage("CalculationBasisAmount", GNRErrors.ErrPremiumSTarget06, ErrorMessage))
                            Return result
                        End If
                    End If
                End If

            End If
            Return result
        End Function

        ''' <summary>
        ''' Per-month base of 100 with options or 50 without, multiplied by the months per payment:
        ''' frequency 1 gives 300 or 150, and frequency 3 gives 1,200 or 600. An unknown frequency
        ''' gives a multiplier of 0, so the minimum becomes 0.
        ''' </summary>
        Public Shared Function GetMinimumPremiumBasedOn(ByVal freq As Integer, ByVal showZusatz As Boolean) As Double
            Dim minPremium As Double = 0.0
            If (showZusatz) Then
                minPremium = GNR_MIN_PREM_WITH_OPTIONS
            Else
                minPremium = GNR_MIN_PREM_WITHOUT_OPTIONS
            End If

            minPremium *= GetFrequencyMultiplier(freq)
            Return minPremium
        End Function


        ''' <summary>
        ''' Checks, in order, the end age, the policy term, and whether payment runs past 75,
        ''' returning at the first message. The end age is RetirementAgeOrTerm itself for
        ''' Age_Retirement, or that value plus the commencement age for Term. Any other duration
        ''' code leaves it at 0, which fails the 62 minimum.
        ''' </summary>
        Public Shared Function IsValid_Age_Or_Term(ByVal quoteInput As GNR_Input) As ValidationResult

            Dim ErrorMessage As String
            Dim termLimit As Integer
            Dim UpperMostValue As Integer
            Dim ValueTolook As Integer
            Dim result As New ValidationResult()
            result.IsValid = True

            ValueTolook = quoteInput.PolicyTerm

            '**********CIF*****GNR_MIN_TERM******************
            Dim limit As Integer
            If (quoteInput.DurationCode = DomainGNR.IndicatorCode.Age_Retirement) Then
                limit = Convert.ToInt32(quoteInput.RetirementAgeOrTerm)
            ElseIf (quoteInput.DurationCode = DomainGNR.IndicatorCode.Term) Then
                limit = Convert.ToInt32(quoteInput.RetirementAgeOrTerm) + quoteInput.AgeAtCommencement
            End If

            ' Minimum policy term: single premium 10 years with a FENTATIA share and 1 year without;
            ' every other premium type 12 years with a FENTATIA share and 5 years without.
            Select Case quoteInput.PremiumType
                Case DomainGNR.PremiumType.SinglePremium
                    If (quoteInput.FENTATIAFundPercentage > 0) Then
                        termLimit = GNR_MIN_TERM_SP_FENTATIA
                    Else
                        termLimit = GNR_MIN_TERM_SP
                    End If
                Case Else
                    If (quoteInput.FENTATIAFundPercentage > 0) Then
                        termLimit = GNR_MIN_TERM_RP_FENTATIA
                    Else
                        termLimit = GNR_MIN_TERM_RP
                    End If
            End Select
            ' The term may not run past age 80. At commencement age 45 the term must be at most
            ' 35, and at least 1, 5, 10 or 12, depending on the premium type and the FENTATIA
            ' percentage.
            UpperMostValue = GNR_MAX_RETIRE_AGE - quoteInput.AgeAtCommencement

            If limit < GNR_MIN_RETIRE_AGE Then
                ErrorMessage = JaltaZo.GetText(ErrorNumbers.GNRCalcBasisTermAge)
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("DateOfBirth", GNRErrors.ErrMinRetirementAge_MinTermSPUWP, ErrorMessage))
                Return result
            End If

            If ValueTolook < termLimit Or ValueTolook > UpperMostValue Then

                ErrorMessage = JaltaZo.GetText(ErrorNumbers.GNRCalcBasisTermAge)
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("RetirementAgeOrTerm", GNRErrors.ErrMinMaxTermValues, ErrorMessage))
                Return result
            End If

            ' This is only a warning, and IsValid stays True. With age 40 and retirement age 78,
            ' the end age 78 exceeds 75, so a premium type whose enum value is above zero gets the
            ' payment-stops message.
            If limit > GNR_AGE_RP_STOPS And quoteInput.PremiumType > 0 Then

                ErrorMessage = "Bitte beachten Sie, dass eine Beitragszahlung maximal bis zum Alter von " + GNR_AGE_RP_STOPS.ToString() + " Jahren möglich ist."

                result.IsValid = True
                result.Messages.Add(New ValidationMessage("DateOfBirth", GNRErrors.ErrAgeRPStops, ErrorMessage, ErrorSeverity.Warning))
                Return result

            End If

            Return result

        End Function


        ''' <summary>
        ''' The start date must fall between a lower bound and one year from today. The lower bound
        ''' is three months back in most cases. Internal mode allows twelve months back for regular
        ''' premium without WOP or BU. Outside internal mode, a non-regular premium must start
        ''' tomorrow or later. No message is added here; IsValid_PolicyStartDate adds one.
        ''' </summary>
        Public Shared Function IsValid_PolicyStartDateWithinRange(ByVal quoteInput As GNR_Input) As ValidationResult

            Dim result As New ValidationResult()

            Dim fromDate As Date
            Dim ToDate As Date
            Dim applicationMode As String
            ' A missing setting leaves applicationMode as Nothing, which Visual Basic compares as
            ' an empty string, so it never equals MODE_INTERNAL and the non-internal rules apply.
            applicationMode = ConfigurationManager.AppSettings("applicationMode")
            ToDate = Today.AddYears(1)

            If (applicationMode = MODE_INTERNAL) Then
                If (quoteInput.PremiumType = DomainGNR.PremiumType.RegularPremium) Then
                    If (HasRisk(quoteInput)) Then
                        fromDate = Today.AddMonths(-3)
                    Else
                        fromDate = Today.AddMonths(-12)
                    End If
                Else
                    fromDate = Today.AddMonths(-3)
                End If
            Else
                If (quoteInput.PremiumType = DomainGNR.PremiumType.RegularPremium) Then
                    fromDate = Today.AddMonths(-3)
                Else
                    'This should change to tomorrows date. The period can not be other than future than tomorrows date
                    fromDate = Today.AddDays(1)
                End If
            End If

            result.IsValid = quoteInput.PolicyStartDate.Value.IsBetween(fromDate, ToDate)

            Return result

        End Function

        Public Shared Function IsValid_PolicyStartDate(ByVal quoteInput As GNR_Input) As ValidationResult

            Dim result As New ValidationResult()

            ' IsValid_Date runs first so the range check never reads Value from an empty date. A
            ' failure at either step gets the same start-date message added on top of that step's
            ' own messages.
            result = IsValid_Date(quoteInput.PolicyStartDate)

            If result.IsValid Then
                result = IsValid_PolicyStartDateWithinRange(quoteInput)
            End If

            If Not (result.IsValid) Then
                result.Messages.Add(New ValidationMessage("PolicyStartDate", GNRErrors.ErrPolicyStartDate, GetText(ErrorNumbers.PolicyStartDate)))
            End If

            Return result
        End Function

        'These need to be neutral formats. No hard coded France/UK/Generic formats.
        Private Shared Function IsValid_PolicyMaturityDate(ByVal quoteInput As GNR_Input) As ValidationResult
            ' Rejects start days that cannot recur at maturity. For a retirement age, the birth
            ' month sets the day limit, and February is judged in the year of birth plus the
            ' policy term; a birth in April allows start days up to 30, so a start on the 31st
            ' fails. For a term, only a 29 February start can fail, and only when the start year
            ' plus the term is not a leap year, as with a term of 10.
            Dim valueTocheck As Date
            Dim validationMessage As String
            Dim dayofZero As Integer = 31
            Dim result As New ValidationResult()
            result.IsValid = True
            ' if the input Retipremiremnet age is of out of range . Then we are not doing calculations 
            If (quoteInput.DurationCode = DomainGNR.IndicatorCode.Age_Retirement) Then
                Select Case quoteInput.LifeAssured.DateOfBirth.Value.Month
                    Case 2
                        If Date.IsLeapYear(quoteInput.LifeAssured.DateOfBirth.Value.Year + quoteInput.PolicyTerm) Then
                            dayofZero = 29
                        Else
                            dayofZero = 28
                        End If
                    Case 4, 6, 9, 11
                        dayofZero = 30
                End Select
                result.IsValid = quoteInput.PolicyStartDate.Value.Day <= dayofZero
                valueTocheck = quoteInput.PolicyStartDate.Value.AddDays(dayofZero - quoteInput.PolicyStartDate.Value.Day)
            Else
                result.IsValid = Not (Date.IsLeapYear(quoteInput.PolicyStartDate.Value.Year) _
                                      AndAlso (quoteInput.PolicyStartDate.Value.Month = 2 _
                                      And quoteInput.PolicyStartDate.Value.Day = 29) _
                                      AndAlso Not (Date.IsLeapYear(quoteInput.PolicyStartDate.Value.Year + quoteInput.RetirementAgeOrTerm)))
                valueTocheck = quoteInput.PolicyStartDate.Value.AddDays(-1)

            End If

            If (result.IsValid = False) Then
                validationMessage = GNR_Messages.InValidMaturityDate
                result.Messages.Add(New ValidationMessage("IsValid_PolicyMaturityDate", GNR_ErrorMessages.FmtOther9999, validationMessage))
            End If

            Return result
        End Function

        ''' <summary>
        ''' Runs after the start date is known to have a value. Each failure returns at once with
        ''' its own text. The first is a negative month difference from the birth date to today
        ''' while the birth date is on or before the start date. The second is a negative month
        ''' difference from the birth date to the start date.
        ''' </summary>
        Public Shared Function IsValid_DateOfBirth(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()

            result = IsValid_Date(quoteInput.LifeAssured.DateOfBirth)

            If result.IsValid AndAlso (DateDifference(quoteInput.LifeAssured.DateOfBirth, Today, IntervalType.Months, PrecisionType.Epsilon) < 0) Then
                ' Comparing two Date? values gives Nothing when either is empty, and If treats
                ' Nothing as False.
                If quoteInput.LifeAssured.DateOfBirth <= quoteInput.PolicyStartDate Then
                    result.IsValid = False
                    result.Messages.Add(New ValidationMessage("DateOfBirth", GNRErrors.ErrDateOfBirth, GetText(ErrorNumbers.GNRInvalidDateOfBirth02)))
                    Return result
                End If
            End If

            If result.IsValid AndAlso (DateDifference(quoteInput.LifeAssured.DateOfBirth, quoteInput.PolicyStartDate, IntervalType.Months, PrecisionType.Epsilon) < 0) Then
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("DateOfBirth", GNRErrors.ErrDateOfBirth, GetText(ErrorNumbers.GNRInvalidDateOfBirth03)))
                Return result
            End If

            Return result
        End Function
        ''' <summary>
        ''' Each stage replaces result rather than merging into it. The caller therefore receives
        ''' only the messages of the stage that stopped the chain, or of the age stage when all
        ''' three pass.
        ''' </summary>
        Public Shared Function IsValid_QuoteDates(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            result = IsValid_PolicyStartDate(quoteInput)

            If result.IsValid Then
                result = IsValid_DateOfBirth(quoteInput)
            End If

            If result.IsValid Then
                result = IsValid_AgeAtCommencement(quoteInput)
            End If

            Return result
        End Function

        'Description: IsRegularPremiumAllowed checks whether regular premium is allowed or not for an age at commencement.
        '             Regular Premium is not allowed greater than 70 years.
        'Responsibility: Returns true if allowed, else false
        Public Shared Function IsRegularPremiumAllowed(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()

            result.IsValid = (quoteInput.AgeAtCommencement <= GNR_MAX_AGE_RP_AT_COMMENCEMENT)

            Return result
        End Function

        'Description: IsSinglePremiumAllowed checks whether single premium is allowed or not for an age at commencement.
        'Responsibility: Returns true if allowed, else false
        Public Shared Function IsSinglePremiumAllowed(ByVal quoteInput As GNR_Input) As ValidationResult
            ' Besides the age limit of 70, the start date must not lie before a lower bound: three
            ' months back in internal mode, today otherwise. An external quote starting yesterday
            ' is therefore refused. No message is added, and PolicyStartDate must have a value.
            Dim result As New ValidationResult()
            Dim applicationMode As String
            Dim fromDate As Date

            result.IsValid = True

            applicationMode = ConfigurationManager.AppSettings("applicationMode")

            'Three months limit for internal users
            If (applicationMode = MODE_INTERNAL) Then
                fromDate = Today.AddMonths(-3)
            Else
                fromDate = Date.Today
            End If


            'Check policy start date is not more than 3 months old for Single Premium Quote
            result.IsValid = Not (quoteInput.AgeAtCommencement > GNR_MAX_AGE_SP_AT_COMMENCEMENT) AndAlso (quoteInput.PolicyStartDate.Value >= fromDate)

            Return result
        End Function

        ''' <summary>
        ''' Only tests for a value. The message text is the date-of-birth one whichever date is
        ''' passed in, the policy start date included.
        ''' </summary>
        Public Shared Function IsValid_Date(ByVal inputDate As Date?) As ValidationResult

            Dim result As New ValidationResult()
            Dim ErrorMessage As String

            result.IsValid = True

            If Not (inputDate.HasValue) Then
                ErrorMessage = GetText(ErrorNumbers.GNRInvalidDateOfBirth02)

                result.IsValid = False
                result.Messages.Add(New ValidationMessage("InvalidDate", GNRErrors.ErrInvalidDate, ErrorMessage))
            End If

            Return result
        End Function

        ''' <summary>
        ''' The single premium check runs only after IsValid_Premium_Or_Target passes, and its
        ''' result replaces the earlier one. A single premium warning is therefore what the caller
        ''' sees in that case.
        ''' </summary>
        Public Shared Function IsValid_Premium(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            result = IsValid_Premium_Or_Target(quoteInput)

            If result.IsValid Then
                result = IsValid_SinglePremium(quoteInput)
            End If

            Return result
        End Function

        ''' <summary>
        ''' Stops at the first failing stage.
        ''' </summary>
        Public Shared Function IsValid_Personal_Details(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            result = IsValid_QuoteDates(quoteInput)

            If result.IsValid Then
                result = IsValid_Premium(quoteInput)
            End If

            If result.IsValid Then
                ' Merged rather than assigned, so the payment-mode message sits beside any single
                ' premium warning kept from IsValid_Premium.
                result.Merge(IsValid_SinglePaymentMode(quoteInput))
            End If

            Return result
        End Function

        ''' <summary>
        ''' Works out Limit, the longest shortened payment term allowed: the years from commencement
        ''' to the earlier of the plan end and age 75. The shortened term must then lie between 5
        ''' and Limit. The first two checks give the age-75 message when the plan runs past 75; the
        ''' last gives the general payment-term message.
        ''' </summary>
        Public Shared Function IsValid_PayTerm(ByVal quoteInput As GNR_Input) As ValidationResult

            Dim Limit As Integer
            Dim ErrorMessage As String

            Dim ageRestricted As Integer
            Dim term As Integer = Convert.ToInt32(quoteInput.RetirementAgeOrTerm)

            ' MAX point where customer can pay
            Dim result As New ValidationResult()
            result.IsValid = True

            If (quoteInput.DurationCode = DomainGNR.IndicatorCode.Age_Retirement) Then

                ' ageRestricted keeps the original retirement age only when it is above 75;
                ' otherwise it stays 0 and the next check cannot fire. Age 40 with retirement age
                ' 80: term becomes 75 and Limit 35. A shortened term of 36 gets the age-75
                ' message, 30 passes, and 3 fails the final check.
                If term > GNR_AGE_RP_STOPS Then
                    ageRestricted = term
                    term = GNR_AGE_RP_STOPS
                End If

                Limit = term - quoteInput.AgeAtCommencement

                If ((Convert.ToInt32(quoteInput.ShortenedPremiumPaymentTerm) > Limit) And (ageRestricted > GNR_AGE_RP_STOPS)) Then

                    ErrorMessage = JaltaZo.GetText(ErrorNumbers.GNRAgeRPStops)

                    result.IsValid = False
                    result.Messages.Add(New ValidationMessage("ShortenedPremiumPaymentTerm", GNRErrors.ErrPayTerm01, ErrorMessage))
                    Return result
                End If

            Else  ' DurationCode-Term

                ' Age 50 with a 30-year term ends at 80, so Limit is 25 and a shortened term of 28
                ' fails here. Age 30 with a 20-year term keeps Limit at 20, so 25 fails only in
                ' the final check.
                If term + quoteInput.AgeAtCommencement > GNR_AGE_RP_STOPS Then
                    Limit = GNR_AGE_RP_STOPS - quoteInput.AgeAtCommencement
                Else
                    Limit = term
                End If

                If ((Convert.ToInt32(quoteInput.ShortenedPremiumPaymentTerm) > Limit) And (term + quoteInput.AgeAtCommencement > GNR_AGE_RP_STOPS)) Then
                    ErrorMessage = JaltaZo.GetText(ErrorNumbers.GNRAgeRPStops)
                    result.IsValid = False
                    result.Messages.Add(New ValidationMessage("ShortenedPremiumPaymentTerm", GNRErrors.ErrPayTerm02, ErrorMessage))
                    Return result
                End If

            End If

            ' Convert.ToInt32 rounds a fractional shortened term to the nearest whole year, halves
            ' to even, before it is compared.
            If ((Convert.ToInt32(quoteInput.ShortenedPremiumPaymentTerm) < GNR_MIN_TERM_RP) Or (Convert.ToInt32(quoteInput.ShortenedPremiumPaymentTerm) > Limit)) Then

                ErrorMessage = JaltaZo.GetText(ErrorNumbers.GNRPaymentTerm)

                result.IsValid = False
                result.Messages.Add(New ValidationMessage("ShortenedPremiumPaymentTerm", GNRErrors.ErrPayTerm03, ErrorMessage))
                Return result

            End If
            Return result

        End Function

        ''' <summary>
        ''' Only a WOP benefit with a non-zero PercentAdd is checked, passing 25 and 400 to
        ''' IsValid_Loading; any other input returns True.
        ''' </summary>
        Public Shared Function IsValid_Loadings(ByVal quoteInput As GNR_Input) As Boolean
            Dim isValid As Boolean = True

            If (quoteInput.WOPBenefit.HasBenefit AndAlso quoteInput.WOPBenefit.PercentAdd <> 0) Then
                isValid = IsValid_Loading(quoteInput.WOPBenefit.PercentAdd.ToString(), 25, 400)
            End If
            Return isValid
        End Function

        ''' <summary>
        ''' Empty text passes. Other text is judged by the ToInt32 and WithinRange extensions, and
        ''' any text containing a period fails whatever its number.
        ''' </summary>
        Public Shared Function IsValid_Loading(ByVal loadingText As String, ByVal lowerRange As Integer, ByVal upperRange As Integer) As Boolean
            Dim isValid As Boolean = False

            If Len(loadingText) = 0 Then
                isValid = True
            Else
                isValid = loadingText.ToInt32().WithinRange(upperRange, lowerRange)
                If InStr(1, loadingText, ".") > 0 Then isValid = False
            End If

            Return isValid
        End Function


        ''' <summary>
        ''' The BU call resolves to the Private GNR_Input overload, which checks eligibility and the
        ''' entered sum assured. Occupation is checked only when BU or WOP is chosen and the result
        ''' is still valid.
        ''' </summary>
        Public Shared Function IsValid_Zusatzoptionen(ByVal quoteInput As GNR_Input) As ValidationResult

            Dim result As New ValidationResult()
            result.IsValid = True

            'Code merge from V7.1_Integration
            If result.IsValid Then
                result.Merge(IsValid_BUBenefit(quoteInput))
            End If
            'Code merge from V7.1_Integration ends

            If (result.IsValid) AndAlso (quoteInput.BUBenefit.HasBenefit Or quoteInput.WOPBenefit.HasBenefit) Then
                result.Merge(IsValid_Occupation(quoteInput))
            End If

            Return result
        End Function
        ''' <summary>
        ''' Select Case takes the first band that matches, so each Is &lt; test applies only to ages
        ''' that failed the bands above it; age 55 lands in the third band. BT matters only in that
        ''' band.
        ''' </summary>
        Public Shared Function AllowableBenefitsForAge(ByVal quoteInput As GNR_Input, ByVal BT As DomainGNR.BenefitType) As Boolean
            Dim IsAllowable As Boolean = True
            Dim AgeAtCommencement As Integer = quoteInput.AgeAtCommencement

            '******* Option drop-down by age at commencement
            Select Case AgeAtCommencement

                Case Is < GNR_AGELIMIT1
                    IsAllowable = False
                Case Is < GNR_AGELIMIT2
                    IsAllowable = True
                Case Is < GNR_AGELIMIT3

                    If BT = DomainGNR.BenefitType.CombinedPremiumWaiver Then
                        IsAllowable = True
                    Else
                        IsAllowable = False
                    End If
                Case Else
                    IsAllowable = False

            End Select

            Return IsAllowable

        End Function

        ''' <summary>
        ''' Grades the amount against per-month minimums scaled by frequency. Below 50 × multiplier
        ''' is NotAllowable, from there to just under 100 × multiplier needs an override, and 100 ×
        ''' multiplier or more is allowed outright. At frequency 1, 140 is not allowable, 200 needs
        ''' an override, and 300 is allowed.
        ''' </summary>
        Public Shared Function AllowableBenefitsForAmount(ByVal quoteInput As GNR_Input) As DomainGNR.BenefitOptions

            Dim Minpremium As Double
            Dim Premium As Double

            Minpremium = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, False)
            ' Rounded to whole units with halves away from zero before any comparison, so 99.5
            ' counts as 100.
            Premium = Convert.ToDouble(Math.Round(quoteInput.CalculationBasisAmount, 0, MidpointRounding.AwayFromZero))

            ' For bases other than the premium, a low amount is raised to the without-options
            ' minimum. With a positive policy term and a known frequency, such an amount comes out
            ' at least Allowable_With_OVERRIDE.
            If (quoteInput.CalculationBasis <> DomainGNR.CalculationBasis.SinglePremium) Then
                If (Premium < Minpremium) Then Premium = Minpremium
            Else
                ' These per-payment caps are GNR_MAX_ANN_PREM (600,000 a year), the limit also
                ' used in IsValid_Premium_Or_Target.
                If ((quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremiumWithRP) Or (quoteInput.PremiumType = DomainGNR.PremiumType.RegularPremium)) Then
                    ' SONG

                    '*******ZEB ENHANCEMENTS****
                    Select Case quoteInput.PremiumFrequency
                        Case 0
                            If (Premium > Convert.ToInt32(GNR_MAX_ANN_PREM / 12)) Then
                                Return DomainGNR.BenefitOptions.NotAllowable
                            End If
                        Case 1
                            If (Premium > Convert.ToInt32(GNR_MAX_ANN_PREM / 4)) Then
                                Return DomainGNR.BenefitOptions.NotAllowable
                            End If
                        Case 2
                            If (Premium > Convert.ToInt32(GNR_MAX_ANN_PREM / 2)) Then
                                Return DomainGNR.BenefitOptions.NotAllowable
                            End If
                        Case 3
                            If (Premium > Convert.ToInt32(GNR_MAX_ANN_PREM / 1)) Then
                                Return DomainGNR.BenefitOptions.NotAllowable
                            End If
                    End Select

                End If

            End If

            ' A zero amount is never allowable. That includes an amount raised to a minimum that
            ' is itself 0 because the frequency is unknown.
            If (Premium = 0) Then Return DomainGNR.BenefitOptions.NotAllowable

            Dim AllowableValue As DomainGNR.BenefitOptions = DomainGNR.BenefitOptions.NotAllowable

            ' Without a positive policy term, nothing is allowable, whatever the amount.
            If (quoteInput.PolicyTerm > 0) Then

                Minpremium = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, False)
                If (Premium < Minpremium) Then
                    AllowableValue = DomainGNR.BenefitOptions.NotAllowable
                Else
                    Minpremium = GetMinimumPremiumBasedOn(quoteInput.PremiumFrequency, True)
                    If Premium >= Minpremium Then
                        AllowableValue = DomainGNR.BenefitOptions.Allowable_WithOUT_OVERRIDE
                    Else
                        AllowableValue = DomainGNR.BenefitOptions.Allowable_With_OVERRIDE
                    End If
                End If
            Else
                AllowableValue = DomainGNR.BenefitOptions.NotAllowable
            End If
            Return AllowableValue
        End Function

        ''' <summary>
        ''' A negative occupation class means none was picked; class 0 is left to
        ''' IsValid_OccupationClass, which declines it.
        ''' </summary>
        Public Shared Function IsValid_OccupationSelected(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            If quoteInput.LifeAssured.OccupationDetails.OccupationClass < 0 Then
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("Occupation", GNR_ErrorMessages.FmtOther1908, GNR_Messages.SelectAnOccupation))
            End If

            Return result
        End Function


        ''' <summary>
        ''' Three stages, each skipped after a failure: an occupation is picked, its class is not 0,
        ''' and the commencement age leaves at least BUS_MIN_TERM years before the occupation's
        ''' maximum retirement age.
        ''' </summary>
        Public Shared Function IsValid_Occupation(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As ValidationResult = GNR_Rules.IsValid_OccupationSelected(quoteInput)

            If result.IsValid Then
                result.Merge(GNR_Rules.IsValid_OccupationClass(quoteInput))
            End If

            If result.IsValid Then
                result.Merge(IsValid_OccupationRetirementAge(quoteInput))
            End If

            Return result
        End Function

        ''' <summary>
        ''' In Visual Basic, = treats Nothing and the empty string alike, so both fail here.
        ''' </summary>
        Public Shared Function IsValid_LifeAssuredSurname(ByVal quoteinput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            If (quoteinput.LifeAssured.Surname = String.Empty) Then
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("LifeAssuredSurname", GNR_ErrorMessages.FmtOther1908, GNR_Messages.LifeAssuredName))
            End If
            Return result

        End Function

        ''' <summary>
        ''' Same Nothing-as-empty rule as the surname check; the message code passed is 0.
        ''' </summary>
        Public Shared Function IsValid_LifeAssuredFirstName(ByVal quoteinput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            If (quoteinput.LifeAssured.FirstName = String.Empty) Then
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("LifeAssuredFirstname", 0, GNR_Messages.LifeAssuredName))
            End If

            Return result

        End Function

        ''' <summary>
        ''' A MaxRetirementAge of 0 or less means the occupation sets no limit. Age 58 with a
        ''' maximum of 63 fails, since 58 + 6 = 64.
        ''' </summary>
        Public Shared Function IsValid_OccupationRetirementAge(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            If quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge > 0 Then
                If quoteInput.AgeAtCommencement + BUS_MIN_TERM > quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge Then
                    result.IsValid = False
                    result.Messages.Add(New ValidationMessage("RetirementAge", 0, GNR_Messages.AgeLessThanOccupationMaxAge))


                End If
            End If

            Return result
        End Function

        ''' <summary>
        ''' Uses the same test as IsValid_OccupationRetirementAge for whether an occupation limit
        ''' exists: any MaxRetirementAge above 0.
        ''' </summary>
        Public Shared Function IsRestrictedCoverageAge(ByVal quoteInput As GNR_Input) As Boolean
            Dim isRestricted As Boolean = False

            If quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge > 0 Then
                isRestricted = True
            End If

            Return isRestricted

        End Function


        ''' <summary>
        ''' Only class 0 fails here; through IsValid_Occupation, negative classes have already been
        ''' caught by IsValid_OccupationSelected.
        ''' </summary>
        Public Shared Function IsValid_OccupationClass(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            If quoteInput.LifeAssured.OccupationDetails.OccupationClass = 0 Then
                result.IsValid = False
                result.Messages.Add(New ValidationMessage("OccupationClass", 1907, GNR_Messages.OccupationDeclined))
            End If

            Return result
        End Function

        ''' <summary>
        ''' Maturity must be at least 12 years after the start, or 10 years for single premium; the
        ''' 10 is the literal value of GNR_MIN_TERM_SP_FENTATIA.
        ''' </summary>
        Public Shared Function IsAllowed_UWPfunds(ByVal quoteInput As GNR_Input) As Boolean
            Dim isTermAllowed As Boolean

            Select Case quoteInput.PremiumType
                Case DomainGNR.PremiumType.RegularPremium
                    ' AddYears moves a 29 February start to 28 February when the target year is
                    ' not a leap year.
                    isTermAllowed = (quoteInput.PolicyStartDate.Value.AddYears(GNR_MIN_TERM_RP_FENTATIA) <= quoteInput.MaturityDate)
                Case DomainGNR.PremiumType.SinglePremium
                    isTermAllowed = (quoteInput.PolicyStartDate.Value.AddYears(10) <= quoteInput.MaturityDate)
                Case Else
                    isTermAllowed = (quoteInput.PolicyStartDate.Value.AddYears(GNR_MIN_TERM_RP_FENTATIA) <= quoteInput.MaturityDate)
            End Select

            Return isTermAllowed
        End Function

        Public Shared Function IsAllowed_UWPfundsOnly(ByVal quoteInput As GNR_Input) As Boolean
            Return (quoteInput.CalculationBasis = DomainGNR.CalculationBasis.FundsOnly)
        End Function

        ''' <summary>
        ''' Same as IsAllowed_BU, except that a Target basis is never selectable.
        ''' </summary>
        Public Shared Function IsSelectable_BU(ByVal quoteInput As GNR_Input) As Boolean
            Dim isSelectable As Boolean

            isSelectable = IsAllowed_BU(quoteInput)

            If (quoteInput.CalculationBasis = DomainGNR.CalculationBasis.Target) Then
                'haven't been able to provide Target based calculation for SliideCalculations
                isSelectable = False
            End If

            Return isSelectable

        End Function
        ''' <summary>
        ''' Starts from the premium type and age rules in IsAllowed_BUCalculationBasis. For
        ''' non-Target bases it then applies amount rules. With a shortened term, commencement age
        ''' plus that term must reach 62: age 40 with a 20-year term ends at 60 and is refused,
        ''' while 22 years passes.
        ''' </summary>
        Public Shared Function IsAllowed_BU(ByVal quoteInput As GNR_Input) As Boolean
            Dim Is_BU_allowed As Boolean
            Is_BU_allowed = IsAllowed_BUCalculationBasis(quoteInput)
            If (Is_BU_allowed) Then
                If (quoteInput.CalculationBasis <> DomainGNR.CalculationBasis.Target) Then
                    If (quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremium) Then
                        Is_BU_allowed = ((quoteInput.SinglePremium >= BU_MIN_SP) And (quoteInput.SinglePremium <= BU_MAX_SP))
                    Else
                        ' A regular premium on any basis other than the premium keeps the earlier
                        ' result without an amount check.
                        If quoteInput.CalculationBasis = DomainGNR.CalculationBasis.SinglePremium Then
                            Is_BU_allowed = Convert.ToDouble(quoteInput.CalculationBasisAmount) >= BU_MIN_PREMIUM_LONG * GetFrequencyMultiplier(quoteInput.PremiumFrequency)
                        End If
                    End If
                    If (Convert.ToInt32(quoteInput.ShortenedPremiumPaymentTerm) > 0) Then
                        ' For Shortened Payment Term Make Sure that the Payment End Age should be greater than 62
                        If (quoteInput.AgeAtCommencement + Convert.ToInt32(quoteInput.ShortenedPremiumPaymentTerm)) < BU_MIN_RETIRE_AGE Then
                            Is_BU_allowed = False
                        End If
                    End If
                End If
            End If
            Return Is_BU_allowed
        End Function

        ''' <summary>
        ''' Single premium without RP never allows BU. Both age checks must pass: a commencement age
        ''' of 15 to 50, and an age at premium payment end of at least 45.
        ''' </summary>
        Public Shared Function IsAllowed_BUCalculationBasis(ByVal quoteInput As GNR_Input) As Boolean
            Dim Is_BU_allowed As Boolean

            If ((quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremiumWithRP) Or (quoteInput.PremiumType = DomainGNR.PremiumType.RegularPremium)) Then
                Is_BU_allowed = (IsValid_BU_AgeAtCommencement(quoteInput).IsValid) AndAlso (IsValid_BU_AgeAtRetirement(quoteInput).IsValid)
            Else
                Is_BU_allowed = False
            End If

            Return Is_BU_allowed
        End Function

        ''' <summary>
        ''' Each test runs only if the one before passed. Passing WaiverOfPremium to
        ''' AllowableBenefitsForAge limits WOP to commencement ages 15 to 50, since only
        ''' CombinedPremiumWaiver is allowed from 51 to 57. At frequency 1 on the premium basis, the
        ''' amount must be at least 75 × 3 = 225.
        ''' </summary>
        Public Shared Function IsAllowed_WaiverOfPremium(ByVal quoteInput As GNR_Input) As Boolean
            Dim isAllowed As Boolean = False

            isAllowed = ((quoteInput.PremiumType = DomainGNR.PremiumType.RegularPremium) Or (quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremiumWithRP))

            If isAllowed Then
                isAllowed = (quoteInput.CalculationBasis <> DomainGNR.CalculationBasis.Target)
            End If
            If isAllowed Then
                'AllowableBenefitsForAmount to give priority for WOP Minimum Premiums
                isAllowed = AllowableBenefitsForAge(quoteInput, DomainGNR.BenefitType.WaiverOfPremium)
            End If

            If isAllowed Then
                isAllowed = (quoteInput.AgeAtPremiumPaymentEndDate >= WOP_MIN_RETRIEMENT_AGE)
            End If

            If isAllowed Then
                If (quoteInput.CalculationBasis = DomainGNR.CalculationBasis.SinglePremium) Then
                    isAllowed = (Convert.ToDouble(quoteInput.CalculationBasisAmount) >= WOP_MIN_PREMIUM_LONG * GetFrequencyMultiplier(quoteInput.PremiumFrequency))
                End If
            End If

            Return isAllowed
        End Function

        ''' <summary>
        ''' A quote with BU selected can never select WOP, whatever IsAllowed_WaiverOfPremium would
        ''' return.
        ''' </summary>
        Public Shared Function IsSelectable_WaiverOfPremium(ByVal quoteInput As GNR_Input) As Boolean
            If (quoteInput.BUBenefit.HasBenefit) Then Return False
            If IsAllowed_WaiverOfPremium(quoteInput) = False Then Return False

            Return True
        End Function

        ''' <summary>
        ''' Writes the allowed BU retirement age range to the ByRef arguments, or 0 and 0 when there
        ''' is none. Age 30 with retirement age 65 and no shortened term gives 62 to 65: the start
        ''' of 35 rises to 62 and the end of 82 falls to 65. Age 40 with a 20-year shortened term
        ''' gives start 62 but end 60, so both become 0.
        ''' </summary>
        Public Shared Sub GetRetirementAgeRange(ByVal quoteInput As GNR_Input, ByRef rangeStart As Integer, ByRef rangeEnd As Integer)
            Dim StartRange As Integer = 0
            Dim EndRange As Integer = 0

            ' First check if their quote satisfies the agerestrictions for Retirement benefit:
            If IsValid_BU_AgeAtCommencement(quoteInput).IsValid() Then
                StartRange = quoteInput.AgeAtCommencement + BU_MIN_TERM

                If StartRange < BU_MIN_RETIRE_AGE Then StartRange = BU_MIN_RETIRE_AGE

                If quoteInput.ShortenedPremiumPaymentTerm > 0 Then
                    EndRange = quoteInput.AgeAtCommencement + Convert.ToInt32(quoteInput.ShortenedPremiumPaymentTerm)

                    If EndRange > GNR_Rules.BU_MAX_RETIRE_AGE Then
                        EndRange = GNR_Rules.BU_MAX_RETIRE_AGE
                    End If

                ElseIf quoteInput.AgeAtRetirement > GNR_Rules.BU_MAX_RETIRE_AGE Then

                    ' The range ends BU_MAX_TERM years after commencement, capped at BU_MAX_RETIRE_AGE.
                    EndRange = quoteInput.AgeAtCommencement + BU_MAX_TERM
                    If EndRange > GNR_Rules.BU_MAX_RETIRE_AGE Then EndRange = GNR_Rules.BU_MAX_RETIRE_AGE

                Else

                    EndRange = quoteInput.AgeAtCommencement + BU_MAX_TERM
                    If EndRange > quoteInput.AgeAtRetirement Then EndRange = quoteInput.AgeAtRetirement
                End If
            End If

            If StartRange > EndRange Then
                StartRange = 0
                EndRange = 0
            End If

            rangeStart = StartRange
            rangeEnd = EndRange
        End Sub



        Private Shared Function IsValid_FENTATIA_AgeAtCommencement(ByVal quoteInput As GNR_Input) As ValidationResult
            ' Single premium allows FENTATIA funds up to commencement age 70, other types up to 68. No
            ' message is added on failure.
            Dim isValid As New ValidationResult()
            Dim ageAtCommencement As Integer = quoteInput.AgeAtCommencement

            If (quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremium) Then
                isValid.IsValid = (ageAtCommencement <= FENTATIA_SP_MAX_COMMENCEMENT_AGE)
            Else
                isValid.IsValid = (ageAtCommencement <= FENTATIA_RP_MAX_COMMENCEMENT_AGE)
            End If

            Return isValid
        End Function
        ''' <summary>
        ''' The window is inclusive: 15 and 50 pass, 14 and 51 fail. No messages are added.
        ''' </summary>
        Private Shared Function IsValid_BU_AgeAtCommencement(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim isValid As New ValidationResult()
            Dim ageAtCommencement As Integer = quoteInput.AgeAtCommencement
            Dim ageAtRetirement As Integer = quoteInput.AgeAtRetirement

            isValid.IsValid = ((ageAtCommencement >= BU_MIN_COMMENCEMENT_AGE) AndAlso _
                (ageAtCommencement <= BU_MAX_COMMENCEMENT_AGE))

            Return isValid
        End Function
        ''' <summary>
        ''' Tests AgeAtPremiumPaymentEndDate rather than the retirement age: the last payment must
        ''' fall at age 45 or later. No messages are added.
        ''' </summary>
        Private Shared Function IsValid_BU_AgeAtRetirement(ByVal quoteInput As GNR_Input) As ValidationResult
            Dim isValid As New ValidationResult()
            Dim ageAtPremiumPaymentEndDate As Double = quoteInput.AgeAtPremiumPaymentEndDate

            isValid.IsValid = ((ageAtPremiumPaymentEndDate >= BU_MIN_AGEATLASTPAYMENT))
            Return isValid
        End Function

        ''' <summary>
        ''' Checks the calculated BU monthly sum assured against 100 to 10,000, returning early
        ''' after a lower-bound failure. The upper-bound failure carries a different error code from
        ''' the one used by the input overload.
        ''' </summary>
        Public Shared Function IsValid_BUBenefit(ByVal quoteOutput As GNR_Output) As ValidationResult
            Dim isValid As New ValidationResult()
            Dim ErrorMessage As String
            isValid.IsValid = True


            If quoteOutput.BUBenefit.HasBenefit AndAlso isValid.IsValid Then

                If (quoteOutput.BUBenefit.SumAssured < BU_MIN_SUMASSURED) Then

                    ErrorMessage = "Die angegebene Monatsrente ist geringer als die erlaubte Mindestrente. Bitte wiederholen Sie die Berechnung mit der Mindestrente von 100 €."

                    isValid.IsValid = False
                    isValid.Messages.Add(New ValidationMessage("IsValid_BUBenefit", GNRErrors.ErrBUBenefit_Output01, ErrorMessage))
                    Return isValid
                End If

                If (quoteOutput.BUBenefit.SumAssured > BU_MAX_SUMASSURED) Then

                    ErrorMessage = "Die monatliche Höchstrente liegt bei 10.000 €. Bitte wiederholen Sie die Berechnung mit der Höchstrente von 10.000 €."

                    isValid.Messages.Add(New ValidationMessage("IsValid_BUBenefit", GNR_ErrorMessages.FmtOther0, ErrorMessage))
                    isValid.IsValid = False
                End If

            End If
            Return isValid
        End Function

        '*** JAN 2011 Dev workaround
        Private Shared Function IsValid_BUBenefit(ByVal quoteInput As GNR_Input) As ValidationResult
            ' When IsAllowed_BU refuses a selected BU benefit, IsValid becomes False and no
            ' message is added, so a caller can receive an invalid result with an empty message
            ' list.
            Dim isValid As New ValidationResult()
            Dim ErrorMessage As String
            isValid.IsValid = True

            If (quoteInput.BUBenefit.HasBenefit) Then

                ' Assumption - at process stage the BU premium is only calculated or
                'available when BU Benefit has been selected


                isValid.IsValid = IsAllowed_BU(quoteInput)


                If isValid.IsValid Then

                    If (quoteInput.BUBenefit.SumAssured < BU_MIN_SUMASSURED) Then

                        ErrorMessage = "Die angegebene Monatsrente ist geringer als die erlaubte Mindestrente. Bitte wiederholen Sie die Berechnung mit der Mindestrente von 100 €."

                        isValid.IsValid = False
                        isValid.Messages.Add(New ValidationMessage("IsValid_BUBenefit", GNRErrors.ErrBUBenefit, ErrorMessage))
                        Return isValid
                    End If
                    If (quoteInput.BUBenefit.SumAssured > BU_MAX_SUMASSURED) Then

                        ErrorMessage = "Die monatliche Höchstrente liegt bei 10.000 €. Bitte wiederholen Sie die Berechnung mit der Höchstrente von 10.000 €."

                        isValid.IsValid = False
                        isValid.Messages.Add(New ValidationMessage("IsValid_BUBenefit", GNRErrors.ErrBUBenefit, ErrorMessage))
                        Return isValid
                    End If
                End If
            End If


            Return isValid
        End Function

        ''' <summary>
        ''' The cap is the smaller of 200 % of the premium sum and 5,000,000, reached through a
        ''' whole-number percent. Sum 10,000 gives 50,000 %, which is over 200, so the cap is
        ''' 20,000. Sum 3,000,000 gives 166 % after flooring, so the cap is 4,980,000. A sum of 0
        ''' divides to positive infinity in Double, keeping 200 % and returning 0.
        ''' </summary>
        Private Shared Function GetMaximumDeathBenefit(ByVal quoteOutput As GNR_Output, ByVal quoteInput As GNR_Input) As Integer

            Dim maxZusatzOptPercent As Integer = GNR_MAX_ZUSATZOPTIONEN_PERCENT_ZUSATZMINPREM
            Dim premimumLedSum As Double = 0.0
            Dim maxDeathBenefit As Double = 0.0

            premimumLedSum = CalculatePremiumLedSumOfPremiums(quoteOutput, quoteInput)

            Dim zusatzOptPercent As Double = Math.Floor((GNR_MAX_RP_ZUSATZOPTIONEN / premimumLedSum) * 100)

            'SET MAXIMUM ZUSATZOPTIONEN PERCENT TO 200 (IF APPLICAPLE) AGE 15 - 51
            If zusatzOptPercent < GNR_MAX_ZUSATZOPTIONEN_PERCENT_ZUSATZMINPREM Then
                maxZusatzOptPercent = Convert.ToInt32(zusatzOptPercent)
            End If
            'SET MAXIMUM DEATH BENEFIT FROM MAXIMUM ZUSATZOPTIONEN PERCENT
            maxDeathBenefit = premimumLedSum * (maxZusatzOptPercent / 100)
            Return Convert.ToInt32(maxDeathBenefit)

        End Function
        ''' <summary>
        ''' The floor is the larger of 60 % of the premium sum and 3,000, again through a whole
        ''' percent; adding 0.9999 before Math.Floor rounds a fractional percent up. Sum 10,000
        ''' gives 30 %, below 60, so the floor is 6,000. Sum 3,500 gives 85.7 %, which becomes 86 %,
        ''' so the floor is 3,010. Sum 4,000 gives exactly 75 %, so the floor is 3,000.
        ''' </summary>
        Private Shared Function GetMinimumDeathBenefit(ByVal quoteOutput As GNR_Output, ByVal quoteInput As GNR_Input) As Integer

            Dim minZusatzOptPercent As Integer = GNR_MIN_ZUSATZOPTIONEN_PERCENT
            Dim premimumLedSum As Double = 0.0
            Dim minDeathBenefit As Double = 0.0

            premimumLedSum = CalculatePremiumLedSumOfPremiums(quoteOutput, quoteInput)

            Dim zusatzOptPercent As Double = Math.Floor(0.9999 + (GNR_MIN_RP_VERSICHERUNG / premimumLedSum) * 100)

            'SET MINIMUM ZUSATZOPTIONEN PERCENT TO 60 IF APPLICABLE AGE 61 - 91
            If zusatzOptPercent > minZusatzOptPercent Then
                minZusatzOptPercent = Convert.ToInt32(zusatzOptPercent)
            End If
            'SET MINIMUM DEATH BENEFIT FROM MINIMUM ZUSATZOPTIONEN PERCENT
            minDeathBenefit = premimumLedSum * (minZusatzOptPercent / 100)
            Return Convert.ToInt32(minDeathBenefit)

        End Function

        'NOT USED ANYWHERE AS OF 10.02.2011
        Private Shared Function CalculatePremiumLedSumOfPremiums(ByVal quoteInput As GNR_Input) As Double
            ' Single premium uses the entered single premium. Other premium types are summed over
            ' NoOfPayments only when the basis is the premium; any other basis gives 0.
            Dim premimumLedSum As Double = 0.0

            If (quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremium) Then
                premimumLedSum = Convert.ToDouble(quoteInput.SinglePremium)
            Else
                If (quoteInput.CalculationBasis = DomainGNR.CalculationBasis.SinglePremium) Then
                    premimumLedSum = Convert.ToDouble(NoOfPayments(quoteInput) * quoteInput.CalculationBasisAmount)
                End If
            End If

            Return premimumLedSum
        End Function

        ''' <summary>
        ''' Uses calculated output amounts: the single premium for single premium, or NoOfPayments
        ''' times the regular premium for every other type.
        ''' </summary>
        Private Shared Function CalculatePremiumLedSumOfPremiums(ByVal quoteOutput As GNR_Output, ByVal quoteInput As GNR_Input) As Double
            Dim premimumLedSum As Double = 0.0

            If (quoteInput.PremiumType = DomainGNR.PremiumType.SinglePremium) Then
                premimumLedSum = Convert.ToDouble(quoteOutput.SinglePremium)
            Else
                premimumLedSum = Convert.ToDouble(NoOfPayments(quoteInput) * quoteOutput.RegularPremium)
            End If

            Return premimumLedSum
        End Function

        ''' <summary>
        ''' For a retirement age, maturity falls in the birthday month at that age, on the policy
        ''' start day. When the birth day is later in the month than the start day, maturity moves
        ''' to the next month, with December wrapping to January of the next year. A start day the
        ''' month lacks becomes its last day; for example, a start on the 31st in an April result
        ''' becomes day 30. For a term, maturity is the start date plus the term in years.
        ''' </summary>
        Private Shared Function CalculateMaturityDate(ByVal quoteInput As GNR_Input) As DateTime
            Dim maturityDate As DateTime

            If (quoteInput.DurationCode = DomainGNR.IndicatorCode.Age_Retirement) Then
                maturityDate = quoteInput.LifeAssured.DateOfBirth.Value.AddYears(Convert.ToInt32(quoteInput.RetirementAgeOrTerm))

                '' Adding one year  to change start of 100% agegurantee to next year
                Dim yearAtMaturity As Integer = maturityDate.Year
                Dim monthAtMaturity As Integer = maturityDate.Month
                Dim dayAtMaturity As Integer = quoteInput.PolicyStartDate.Value.Day

                If quoteInput.LifeAssured.DateOfBirth.Value.Day > dayAtMaturity Then
                    ' amnesty Period ends on the same day of next anniversary as policy start but may vary month to month so checking if it's last month
                    ' if the policy hasn't started yet and covers last month of 100% coverage
                    If (maturityDate.Month < 12) Then
                        monthAtMaturity = monthAtMaturity + 1
                    Else
                        monthAtMaturity = 1
                        yearAtMaturity = yearAtMaturity + 1
                    End If
                End If

                ' when Retirement Age, next year is leap year and 
                If dayAtMaturity > Date.DaysInMonth(yearAtMaturity, monthAtMaturity) Then
                    dayAtMaturity = Date.DaysInMonth(yearAtMaturity, monthAtMaturity)
                End If

                maturityDate = New Date(yearAtMaturity, monthAtMaturity, dayAtMaturity)

            Else
                ' AddYears puts a 29 February start on 28 February when the target year is not a
                ' leap year.
                maturityDate = quoteInput.PolicyStartDate.Value.AddYears(Convert.ToInt32(quoteInput.RetirementAgeOrTerm))
            End If

            Return maturityDate
        End Function
        ''' <summary>
        ''' Counts payments from start to maturity, or over the shortened payment term when that is
        ''' in use, rounding a part period up. Frequency 1 takes one payment every 3 months, so 118
        ''' months give 39 full periods and a remainder of 1, which makes 40 payments. Frequencies
        ''' other than 1, 2 and 3 are counted monthly.
        ''' </summary>
        Private Shared Function NoOfPayments(ByVal quoteInput As GNR_Input) As Integer

            Dim noOfMonths As Integer = 0
            Dim paymentCount As Integer = 0

            Dim maturityDate As DateTime = CalculateMaturityDate(quoteInput)

            If (quoteInput.ShortPaymentTermCheck = True) And quoteInput.ShortenedPremiumPaymentTerm > 0 Then
                noOfMonths = Convert.ToInt32(quoteInput.ShortenedPremiumPaymentTerm * 12)
            Else
                noOfMonths = Convert.ToInt32((quoteInput.PolicyStartDate.Value).DateDifference(maturityDate, IntervalType.Month, PrecisionType.Floor))
            End If
            Dim multiplier As Double = 12.0

            Select Case quoteInput.PremiumFrequency
                Case 2
                    multiplier = 2.0
                Case 3
                    multiplier = 1.0
                Case 1
                    multiplier = 4.0
            End Select

            ' 12 / multiplier is the number of months per payment: 1, 3, 6 or 12.
            paymentCount = Convert.ToInt32(noOfMonths \ (12 / multiplier))
            If noOfMonths Mod (12 / multiplier) > 0 Then
                paymentCount = paymentCount + 1
            ElseIf (DateTime.DaysInMonth(maturityDate.Year, maturityDate.Month) = maturityDate.Day) And (maturityDate.Day < quoteInput.PolicyStartDate.Value.Day) Then
                paymentCount = paymentCount + 1
            End If

            Return paymentCount
        End Function

        ''' <summary>
        ''' The result feeds the 200 threshold in IsValid_PremiumCombination; a frequency outside 0
        ''' to 3 gives 0, which is below that threshold.
        ''' </summary>
        Private Shared Function GetMonthlyPremium(ByVal quoteOutput As GNR_Output, ByVal quoteInput As GNR_Input) As Double
            Dim monthlyPremium As Double = 0.0

            Select Case quoteInput.PremiumFrequency
                Case 0
                    monthlyPremium = Convert.ToDouble(quoteOutput.RegularPremium)
                Case 1
                    monthlyPremium = Convert.ToDouble(quoteOutput.RegularPremium / 4)
                Case 2
                    monthlyPremium = Convert.ToDouble(quoteOutput.RegularPremium / 2)
                Case 3
                    monthlyPremium = Convert.ToDouble(quoteOutput.RegularPremium / 12)
            End Select

            Return monthlyPremium

        End Function

        ''' <summary>
        ''' Adds a warning only, never clearing IsValid, when every condition holds: not single
        ''' premium, a premium term of 15 years or less, a premium from GetMonthlyPremium under 200,
        ''' no broker commission, and no WOP benefit. A frequency 0 premium of 150 over 12 years,
        ''' with no commission and no WOP, triggers it.
        ''' </summary>
        Private Shared Function IsValid_PremiumCombination(ByVal quoteOutput As GNR_Output, ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            Dim ErrorMessage As String
            Dim monthlyPremium As Double = GetMonthlyPremium(quoteOutput, quoteInput)

            ' 5056 : O/Ps only restrict through Pop-up Waring information box when  > 15 to <= 30 years as below and end date >= age 60, maybe abandoned. 
            ' continue so above: multiply each Premium by the number of payments (12/15/30) as each will be < 200. Website checks min of Stop or Override are applied only.            Code change 5246

            'changes for val 20140 LC changes
            If (quoteInput.PremiumType <> DomainGNR.PremiumType.SinglePremium And quoteInput.PremiumTerm <= 15 And monthlyPremium < 200.0 And quoteInput.BrokerCommissionCode = CommissionOptions.None And Not quoteInput.WOPBenefit.HasBenefit) Then

                ErrorMessage = "Der zu Rentenbeginn garantierte Ablaufwert liegt bei der von Ihnen gewählten Kombination aus Beitragshöhe und Laufzeit unter der Summe der eingezahlten Beiträge."


                result.Messages.Add(New ValidationMessage("QuoteOutput", GNR_ErrorMessages.FmtOther1131, ErrorMessage, ErrorSeverity.Warning))
            End If

            Return result
        End Function

        ''' <summary>
        ''' MinInvoked wins when both flags are set: it adds an information message and leaves the
        ''' result valid. MaxInvoked alone makes the result invalid, and its text says the adjusted
        ''' result takes the limit into account.
        ''' </summary>
        Private Shared Function IsValid_PremiumIsWithinRange(ByVal quoteOutput As GNR_Output, ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            Dim warning As String

            If (quoteOutput.MinInvoked) Then

                'OVERIDE REQUIRED
                warning = GetText(ErrorNumbers.GNRPremiumMinWarning)
                result.Messages.Add(New ValidationMessage("QuoteOutput", GNR_ErrorMessages.FmtOther1132, warning, ErrorSeverity.Information))

            ElseIf (quoteOutput.MaxInvoked) Then

                'STOP INVOKED BUT SHOULD RECALCULATE ANYWAY
                result.IsValid = False
                warning = GetText(ErrorNumbers.GNRPremiumMaxWarning) + ". Dies wird im angepassten Ergebnis berücksichtigt."
                result.Messages.Add(New ValidationMessage("QuoteOutput", GNR_ErrorMessages.FmtOther1133, warning))

            End If

            Return result
        End Function

        ''' <summary>
        ''' Adds information only and never affects IsValid. The text tells the user the premium was
        ''' raised so that the sum assured reaches 60 % of premiums paid, the same figure as
        ''' GNR_MIN_ZUSATZOPTIONEN_PERCENT.
        ''' </summary>
        Private Shared Function IsValid_Offer1(ByVal quoteOutput As GNR_Output, ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            Dim warning As String

            If (quoteInput.CalculationOffer = DomainGNR.OfferOptions.OfferOne) Then
                If (quoteOutput.BenefitIncreaseMin) Then
                    'OFFER 1A INVOKED
                    warning = "Der Beitrag wurde erhoeht." & vbCr & _
                        "Bitte beachten Sie, " & _
                        " dass die versicherte Hinterbliebenenabsicherung erhoeht werden musste," & vbCr & _
                        "damit die Versicherungssumme mindestens 60 % der eingezahlten Beitraege entspricht."
                    result.Messages.Add(New ValidationMessage("QuoteOutput", GNR_ErrorMessages.FmtOther1135, warning, ErrorSeverity.Information))
                End If
            End If

            Return result
        End Function
        Private Shared Function IsValid_Offer2(ByVal quoteOutput As GNR_Output, ByVal quoteInput As GNR_Input) As ValidationResult
            Dim result As New ValidationResult()
            result.IsValid = True

            Dim i As Short
            If (quoteInput.CalculationOffer = DomainGNR.OfferOptions.OfferTwo) Then

                For i = 1 To GNR_MIN_PREM_WITH_OPTIONS
                    '*********** US-22524_22558 *************
                    If ((quoteOutput.FinalRegularPremium(i) = 0)) Then
                        'TERM INVALID
                        Exit For
                    End If
                Next

            End If

            Return result
        End Function

        ''' <summary>
        ''' In IsValid_PolicyStartDateWithinRange, a WOP or BU benefit on a regular premium in
        ''' internal mode shortens the backdating window from 12 months to 3.
        ''' </summary>
        Private Shared Function HasRisk(ByVal quoteInput As GNR_Input) As Boolean
            Dim risk As Boolean = False

            If (quoteInput.WOPBenefit.HasBenefit) Or (quoteInput.HasBuBenefit) Then
                risk = True
            End If

            Return risk

        End Function
        ''' <summary>
        ''' Months per payment for frequency codes 0 to 3. Any other code returns 0, which makes
        ''' every minimum scaled by it 0.
        ''' </summary>
        Private Shared Function GetFrequencyMultiplier(ByVal PremiumFrequency As Integer) As Double
            Dim multiplier As Double
            Select Case PremiumFrequency
                Case 0
                    multiplier = 1
                Case 1
                    multiplier = 3
                Case 2
                    multiplier = 6
                Case 3
                    multiplier = 12
            End Select
            Return multiplier
        End Function
        ''' <summary>
        ''' The counterpart of GetFrequencyMultiplier: for each code from 0 to 3 the two values
        ''' multiply to 12, and other codes give 0.
        ''' </summary>
        Private Shared Function GetPaymentsPerYear(ByVal PremiumFrequency As Integer) As Double
            Dim multiplier As Double

            Select Case PremiumFrequency
                Case 0
                    multiplier = 12
                Case 1
                    multiplier = 4
                Case 2
                    multiplier = 2
                Case 3
                    multiplier = 1
            End Select
            Return multiplier
        End Function

        ''' <summary>
        ''' True only when the output reports a recalculation and exactly one benefit is selected.
        ''' </summary>
        Public Shared Function IsAllowed_DecreasedBenefitCalculation(ByVal Quote As GNR_Quote) As Boolean
            Dim canPerformCalc As Boolean
            canPerformCalc = Quote.Output.IsRecalculationInvoked AndAlso Quote.Input.NoOfBenefitsSelect = 1
            Return canPerformCalc
        End Function
    End Class
End Namespace
