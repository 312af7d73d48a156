' Validation and availability rules for the three GENERATION business pension products. Each rule
' takes a GNB_Input or GNB_Output and returns either a ValidationResult carrying coded messages or
' a Boolean or range that decides what the quote screens offer. IsValidQuoteInput is the main
' entry point. It runs the date chain first, then merges the amount, term, single-premium,
' shortened-term and waiver checks. The BU/occupation and maturity-date checks run only while
' everything so far is valid. Message texts come from JaltaZo.GetText by numeric id or from
' GNB_Messages. The only outside state is the "applicationMode" app setting, which widens the
' allowed start dates in internal mode.
Option Strict On
Option Explicit On
Option Infer Off

Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.ExtensionMethods
Imports SyraNor.Quotes.QuariNia.Products.GNB

Imports SyraNor.Quotes.TalriLia.Utility

Namespace GNB
    Public NotInheritable Class GNB_Rules


#Region " Functional General GNB Rules "

        ''' <summary>
        ''' Compared with the "applicationMode" entry of the application's appSettings. On a match,
        ''' IsSinglePremiumAvailable and IsValid_PolicyStartDate allow earlier policy start dates.
        ''' </summary>
        Private Const MODE_INTERNAL As String = "IRE01"
        Private Const GNB_MAX_RETIRE_AGE As Integer = 80
        Private Const GNB_MIN_RETIRE_AGE As Integer = 62
        Private Const GNB_MIN_TERM_SP As Integer = 10
        Private Const GNB_MAX_TERM_SP As Integer = 70
        Private Const GNB_MIN_TERM_RP As Integer = 12
        Private Const GNB_MAX_TERM_RP As Integer = 68
        ''' <summary>
        ''' Per-payment maximums for regular premiums, keyed by payment frequency. Each equals
        ''' 50,000 times the months per payment (1, 3, 6, 12). They are applied only in
        ''' IsValid_CalculationBasisAmount.
        ''' </summary>
        Private Const GNB_MAX_MONTHLY_REGULAR_PREMIUM As Integer = 50000
        Private Const GNB_MAX_QUARTERLY_REGULAR_PREMIUM As Integer = 150000
        Private Const GNB_MAX_HALFYEARLY_REGULAR_PREMIUM As Integer = 300000
        Private Const GNB_MAX_YEARLY_REGULAR_PREMIUM As Integer = 600000
        ''' <summary>
        ''' Minimum single premium on the single-premium calculation basis: 2,500 for Pensionszusage
        ''' and 1,000 for the other products. GNB_MIN_SINGLE_PREMIUM (7,000) only decides whether a
        ''' pure single premium gets a warning.
        ''' </summary>
        Private Const GNB_DV_MIN_SINGLE_TOPUP_PREMIUM As Integer = 1000
        Private Const GNB_PZ_MIN_SINGLE_TOPUP_PREMIUM As Integer = 2500
        Private Const GNB_MIN_SINGLE_PREMIUM As Integer = 7000
        Private Const GNB_MAX_SINGLE_PREMIUM As Integer = 1000000
        Private Const GNB_MIN_WOP_PREMIUM As Double = 75
        Private Const GNB_MIN_PREM_WITH_OPTIONS As Double = 100
        Private Const GNB_MIN_PREM_WITHOUT_OPTIONS As Double = 50
        Private Const GNB_MAX_AGE_GTD_PERIOD As Integer = 85
        Private Const GNB_MAX_TERM_GTD_PERIOD As Integer = 23
        Private Const GNB_MIN_TERM_GTD_PERIOD As Integer = 0
        Public Const GNB_DEFAULT_GTD_PERIOD As Integer = 5
        Private Const GNB_MIN_WOP_AGE As Integer = 15
        Private Const GNB_MAX_WOP_AGE As Integer = 50
        ''' <summary>
        ''' Yearly premium below which the shortened term is unavailable. The limit is 2,400 when
        ''' the policy term is under GNB_UPPERRANGE_TERM_START (20) years and 1,200 from 20 years
        ''' on, so short policies need the higher premium.
        ''' </summary>
        Private Const GNB_MIN_SHORT_TERM_YEARLY_PREMIUM_LOWERRANGE As Integer = 2400
        Private Const GNB_MIN_SHORT_TERM_YEARLY_PREMIUM_UPPERRANGE As Integer = 1200
        Private Const GNB_UPPERRANGE_TERM_START As Integer = 20
        Private Const GNB_MAX_COMMENCEMENT_AGE_REG_PREM As Integer = 68
        Private Const GNB_MIN_COMMENCEMENT_AGE As Integer = 15
        Private Const GNB_MAX_COMMENCEMENT_AGE As Integer = 70
        Private Const GNB_MIN_MONTHLY_REGULAR_PREMIUM As Integer = 50
        Private Const GNB_MAX_SHORT_TERM_AGE As Integer = 75
        Private Const GNB_MIN_SHORTENED_PAYMENT_TERM As Integer = 10
        Private Const GNB_MIN_WOP_PERCENT As Integer = 25
        Private Const GNB_MAX_WOP_PERCENT As Integer = 400
        ''' <summary>
        ''' In the age-at-commencement messages, ages of 110 and above get the generic text 518
        ''' instead of text 524 with the age limit filled in.
        ''' </summary>
        Private Const GNB_MAX_ENTRY_AGE_MSG_LIMIT As Integer = 110
        Private Const GNB_MAX_AGE_BACK_DATE_COMM As Integer = 63
        Private Const GNB_AGE_RP_STOPS As Integer = 75
        ''' <summary>
        ''' BU limits are a sum assured of 100 to 10,000, an entry age of 15 to 50 and a retirement
        ''' age of 62 to 67. BU_MIN_TERM (6) sets the earliest retirement age that
        ''' GetRetirementAgeRange offers.
        ''' </summary>
        Public Const BU_MIN_SUMASSURED As Double = 100
        Public Const BU_MAX_SUMASSURED As Double = 10000
        Public Const BU_MIN_COMMENCEMENT_AGE As Integer = 15
        Public Const BU_MAX_COMMENCEMENT_AGE As Integer = 50
        Public Const BU_MIN_RETIRE_AGE As Integer = 62
        Public Const BU_MAX_RETIRE_AGE As Integer = 67
        Private Const BU_MIN_AGEATLASTPAYMENT As Integer = 45
        Public Const BU_MIN_TERM As Integer = 6
        Public Const BU_MAX_TERM As Integer = 52
        Public Const BU_MIN_ENTRY_AGE As Integer = 15
        Private Const BU_MIN_PREMIUM As Integer = 100
        Private Const BU_MIN_SP As Integer = 10000
        Private Const BU_MAX_SP As Integer = 1000000
        ''' <summary>
        ''' Waiver-of-premium bounds used by IsAllowed_WaiverOfPremium. The entry age must be at
        ''' least 15, and both the retirement age and the age at the end of premium payment must be
        ''' at least 45.
        ''' </summary>
        Private Const WOP_MinAge As Integer = 15
        Private Const WOP_MinRetirementAge As Integer = 45
        Public Const GNB_NET_GROWTH_RATE_1_1 As Double = 1
        Public Const GNB_NET_GROWTH_RATE_1_2 As Double = 4
        Public Const GNB_NET_GROWTH_RATE_1_3 As Double = 6
        Public Const GNB_NET_GROWTH_RATE_1_4 As Double = 8
        Public Const GNB_DEFAULT_NET_RATE_1 As Integer = 6
        Public Const GNB_GROSS_GROWTH_RATE_1_1 As Double = 2.54
        Public Const GNB_GROSS_GROWTH_RATE_1_2 As Double = 3
        Public Const GNB_GROSS_GROWTH_RATE_1_3 As Double = 6
        Public Const GNB_GROSS_GROWTH_RATE_1_4 As Double = 9
        Public Const GNB_DEFAULT_GROSS_RATE_1 As Integer = 6
        Public Const GNB_GROSS_GROWTH_RATE_2_1 As Double = 1
        Public Const GNB_GROSS_GROWTH_RATE_2_2 As Integer = 2
        Public Const GNB_GROSS_GROWTH_RATE_2_3 As Integer = 3
        Public Const GNB_GROSS_GROWTH_RATE_2_4 As Integer = 4
        Public Const GNB_DEFAULT_GROSS_RATE_2 As Integer = 4
        Public Const GNB_GROSS_GROWTH_RATE_3_1 As Double = 0.5
        Public Const GNB_GROSS_GROWTH_RATE_3_2 As Integer = 1
        Public Const GNB_GROSS_GROWTH_RATE_3_3 As Double = 1.5
        Public Const GNB_GROSS_GROWTH_RATE_3_4 As Integer = 2
        Public Const GNB_DEFAULT_GROSS_RATE_3 As Double = 1.5
        Public Const GNB_DEFAULT_NET_GROWTH_GROUP As Integer = 0
        Public Const GNB_DEFAULT_GROSS_GROWTH_GROUP As Integer = 0
        Public Const GNB_FENTATIA_DEFAULT_GROWTH_RATE_1 As Integer = 1
        Public Const GNB_FENTATIA_DEFAULT_GROWTH_RATE_2 As Integer = 4
        Public Const GNB_FENTATIA_DEFAULT_GROWTH_RATE_3 As Integer = 6
        Public Const GNB_FENTATIA_DEFAULT_GROWTH_RATE_4 As Integer = 8

        ''' <summary>
        ''' Every member is Shared, so the private constructor keeps the class from being
        ''' instantiated.
        ''' </summary>
        Private Sub New() 'Private constructor for static class
        End Sub

        'Gettings Products Names
        Public Shared Function GetProductDisplayName(ByVal productId As SyraNor.Quotes.QuariNia.Enums.Calculator_Types) As String
            ' Product values not listed fall through the Select, so the method returns
            ' String.Empty.
            Dim displayName As String = String.Empty
            Select Case productId
                Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GNB_Direktversicherung
                    displayName = "GENERATION business Direktversicherung"
                Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GNB_Pensionszusage
                    displayName = "GENERATION business Pensionszusage"
                Case SyraNor.Quotes.QuariNia.Enums.Calculator_Types.GNB_Unterstützungskasse
                    displayName = "GENERATION business Unterstützungskasse"
            End Select
            Return displayName
        End Function

        ''' <summary>
        ''' The date chain comes first because the later checks read the start date and date of
        ''' birth. The options and maturity checks call .Value on those dates, so they run only if
        ''' every earlier merged check left the result valid. That relies on Merge carrying the
        ''' failures over.
        ''' </summary>
        Public Shared Function IsValidQuoteInput(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validation.IsValid = True
            ' The date-chain result replaces the freshly created object, so from here on the
            ' validity flag comes from IsValid_QuoteDates and whatever is merged into it.
            validation = IsValid_QuoteDates(quoteInput)
            validation.Merge(IsValid_CalculationBasisAmount(quoteInput))
            validation.Merge(IsValid_Age_Or_Term(quoteInput))
            validation.Merge(IsValid_SinglePremium(quoteInput))
            validation.Merge(IsValid_ShortenedPremiumPaymentTerm(quoteInput))
            validation.Merge(IsValid_WavierOfPremium(quoteInput))
            If validation.IsValid Then
                validation.Merge(IsValid_Zusatzoptionen(quoteInput))
            End If
            If validation.IsValid Then
                validation.Merge(IsValid_PolicyMaturityDate(quoteInput))
            End If
            Return validation
        End Function

        ''' <summary>
        ''' Rejects a waiver-of-premium benefit combined with a single premium, filing code 1339
        ''' under the CalculationBasisAmount field.
        ''' </summary>
        Private Shared Function CheckBenefits(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validation.IsValid = True
            If quoteInput.WOPBenefit.HasBenefit AndAlso quoteInput.PremiumType = PremiumType.SinglePremium Then
                validation.IsValid = False
                Dim message As String = GNB_Messages.SinglePremiumBenefitFailure
                validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("CalculationBasisAmount", 1339, message))
            End If
            Return validation
        End Function

        Public Shared Function IsValid_Zusatzoptionen(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validation.IsValid = True
            ' Always true at this point, so the BU check always runs. The occupation checks run
            ' only if the BU check passed.
            If validation.IsValid Then
                validation.Merge(IsValid_BUBenefit(quoteInput))
            End If
            If validation.IsValid Then
                ' Occupation data matters only when BU or waiver of premium is selected. Or
                ' evaluates both sides, but both are plain property reads.
                If quoteInput.BUBenefit.HasBenefit Or quoteInput.WOPBenefit.HasBenefit Then
                    validation.Merge(IsValid_Occupation(quoteInput))
                End If
                If (quoteInput.BUBenefit.HasBenefit Or quoteInput.WOPBenefit.HasBenefit) AndAlso validation.IsValid Then
                    validation.Merge(IsValid_OccupationRetirementAge(quoteInput))
                End If
            End If
            Return validation
        End Function

        ''' <summary>
        ''' Returns months per payment interval: monthly 1, quarterly 3, half-yearly 6, yearly 12.
        ''' Any other code leaves the Double at 0, which makes every per-month minimum multiplied by
        ''' it 0. For example, quarterly times GNB_MIN_WOP_PREMIUM gives 75 × 3 = 225.
        ''' </summary>
        Private Shared Function GetFrequencyMultiplier(ByVal PremiumFrequency As Integer) As Double
            Dim multiplier As Double
            Select Case PremiumFrequency
                Case 0 'monthly
                    multiplier = 1
                Case 1 'quarterly
                    multiplier = 3
                Case 2 'half-yearly
                    multiplier = 6
                Case 3 'yearly
                    multiplier = 12
            End Select
            Return multiplier
        End Function

        ''' <summary>
        ''' A lighter set of checks for the personal-details step, covering dates, term, amount,
        ''' single premium and, when flagged, the shortened term. Unlike IsValidQuoteInput, it
        ''' merges the date result into a fresh object and skips the waiver, options and maturity
        ''' checks.
        ''' </summary>
        Public Shared Function IsValid_Personal_Details(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validation.IsValid = True
            validation.Merge(IsValid_QuoteDates(quoteInput))
            validation.Merge(IsValid_Age_Or_Term(quoteInput))
            validation.Merge(IsValid_CalculationBasisAmount(quoteInput))
            validation.Merge(IsValid_SinglePremium(quoteInput))
            If quoteInput.ShortenedPremiumPaymentCheck Then
                validation.Merge(IsValid_ShortenedPremiumPaymentTerm(quoteInput))
            End If
            Return validation
        End Function

#Region " Input Validations "

        ''' <summary>
        ''' The chain stops at the first failure. The date-of-birth check compares against the start
        ''' date, so it needs the start date present. The age check needs both dates valid. The
        ''' result is that of the last step that ran.
        ''' </summary>
        Public Shared Function IsValid_QuoteDates(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validationResult As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validationResult.IsValid = True
            validationResult = IsValid_PolicyStartDate(quoteInput)
            If validationResult.IsValid Then validationResult = IsValid_DateOfBirth(quoteInput)
            If validationResult.IsValid Then validationResult = IsValid_AgeAtCommencement(quoteInput)
            Return validationResult
        End Function

        ''' <summary>
        ''' The output overload checks only the BU sum assured (100 to 10,000) when the output
        ''' carries BU. Unlike the input overload, it does not consult IsAllowed_BU. Both messages
        ''' use code 0.
        ''' </summary>
        Public Shared Function IsValid_BUBenefit(ByVal quoteOutput As GNB_Output) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validation.IsValid = True
            If quoteOutput.BUBenefit.HasBenefit Then
                If validation.IsValid Then
                    If quoteOutput.BUBenefit.SumAssured < BU_MIN_SUMASSURED Then
                        Dim message As String = GNB_Messages.BUTooLow
                        validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("IsValid_BUBenefit", 0, message))
                        validation.IsValid = False
                    ElseIf quoteOutput.BUBenefit.SumAssured > BU_MAX_SUMASSURED Then
                        Dim message As String = GNB_Messages.BUTooHigh
                        validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("IsValid_BUBenefit", 0, message))
                        validation.IsValid = False
                    End If
                End If
            End If
            Return validation
        End Function

        ''' <summary>
        ''' Two cases. When CalculationBasis is anything other than CalculationBasisOnSinglePremium,
        ''' the amount only needs to be at least 1 (code 1201). When it is that basis and the
        ''' premium type is regular or waiver, the amount is held to the frequency maximum (1202)
        ''' and minimum (1203). Single premiums on that basis are left to IsValid_SinglePremium.
        ''' </summary>
        Public Shared Function IsValid_CalculationBasisAmount(ByVal quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validation.IsValid = True

            If quoteInput.CalculationBasis <> CalculationBasis.CalculationBasisOnSinglePremium Then
                If quoteInput.CalculationBasisAmount < 1 Then
                    Dim message As String = "Ungültiger Wert"
                    validation.IsValid = False
                    validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("CalculationBasisAmount", 1201, message))
                End If
            ElseIf quoteInput.PremiumType = PremiumType.RegularPremium Or quoteInput.PremiumType = PremiumType.WavierOfPremium Then
                ' The limits are the GNB_MAX_*_REGULAR_PREMIUM constants. For a frequency code
                ' outside 0..3 no maximum applies, and the minimum
                ' below becomes 0.
                Select Case quoteInput.PremiumFrequency
                    ' All four frequencies follow the same pattern and report code 1202. For
                    ' example, a quarterly amount of 160,000 exceeds 150,000 and is rejected.
                    Case 0 'monthly
                        If quoteInput.CalculationBasisAmount > GNB_MAX_MONTHLY_REGULAR_PREMIUM Then
                            Dim message As String = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(542) & " " & SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(543) & " " & SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToEuroStringFormat(GNB_MAX_YEARLY_REGULAR_PREMIUM)
                            validation.IsValid = False
                            validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("CalculationBasisAmount", 1202, message))
                        End If
                    Case 1 'quarterly
                        If quoteInput.CalculationBasisAmount > GNB_MAX_QUARTERLY_REGULAR_PREMIUM Then
                            Dim message As String = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(542) & " " & SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(543) & " " & SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToEuroStringFormat(GNB_MAX_YEARLY_REGULAR_PREMIUM)
                            validation.IsValid = False
                            validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("CalculationBasisAmount", 1202, message))
                        End If
                    Case 2 'half-yearly
                        If quoteInput.CalculationBasisAmount > GNB_MAX_HALFYEARLY_REGULAR_PREMIUM Then
                            Dim message As String = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(542) & " " & SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(543) & " " & SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToEuroStringFormat(GNB_MAX_YEARLY_REGULAR_PREMIUM)
                            validation.IsValid = False
                            validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("CalculationBasisAmount", 1202, message))
                        End If
                    Case 3 'yearly
                        If quoteInput.CalculationBasisAmount > GNB_MAX_YEARLY_REGULAR_PREMIUM Then
                            Dim message As String = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(542) & " " & SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(543) & " " & SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods.ToEuroStringFormat(GNB_MAX_YEARLY_REGULAR_PREMIUM)
                            validation.IsValid = False
                            validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("CalculationBasisAmount", 1202, message))
                        End If
                End Select
                ' Check Minimum 
                Dim iMinimumPremium As Integer = GetMinimumPremiumBasedOn(CInt(quoteInput.PremiumFrequency))
                ' The minimum is 50 times the months per payment, from GetMinimumPremiumBasedOn.
                ' For example, a yearly amount of 500 is under 600 and fails with 1203. For an
                ' unknown frequency code the minimum is 0, so this check never fails.
                If quoteInput.CalculationBasisAmount < iMinimumPremium Then
                    Dim message As String = "Die Höhe des Beitrags ist bei der gewählten Zahlungsweise nicht zulässig."
                    validation.IsValid = False
                    validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("CalculationBasisAmount", 1203, message))
                End If
            End If
            Return validation
        End Function

        Public Shared Function IsValid_Age_Or_Term(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim result As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            result.IsValid = True
            Dim message As String

            Dim Max_Retire_Age As Integer = GNB_MAX_RETIRE_AGE
            Dim Min_Term_RP As Integer = GNB_MIN_TERM_RP
            ' The term must lie between the minimum term (12 regular, 10 single) and
            ' GNB_MAX_RETIRE_AGE (80), else text 15634 with code 1204. For example, a term of 11
            ' passes for a single premium and fails for a regular one.
            If quoteInput.PremiumType = PremiumType.SinglePremium Then Min_Term_RP = GNB_MIN_TERM_SP

            'Check Term/Retire age
            If quoteInput.PolicyTerm < Min_Term_RP OrElse quoteInput.PolicyTerm > Max_Retire_Age Then
                message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(15634)
                result.IsValid = False
                result.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("RetirementAgeOrTerm", 1204, message))
            End If

            ' A retirement age under 62 fails with code 1205, reported against the DateOfBirth
            ' field.
            If quoteInput.RetirementAge < GNB_MIN_RETIRE_AGE Then
                message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(15634)
                result.IsValid = False
                result.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("DateOfBirth", 1205, message))
            End If
            ' Applies to premium types whose enum value is greater than SinglePremium. A
            ' retirement age above 75 adds notice 1206 with severity 3, stating that premiums are
            ' paid at most up to age 75.
            If quoteInput.RetirementAge > GNB_AGE_RP_STOPS And quoteInput.PremiumType > PremiumType.SinglePremium Then
                message = "Bitte beachten Sie, dass eine Beitragszahlung maximal bis zum Alter von " & GNB_AGE_RP_STOPS.ToString & " Jahren möglich ist."
                result.IsValid = True
                result.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("DateOfBirth", 1206, message, CType(3, SyraNor.Quotes.QuariNia.Validation.ErrorSeverity)))
            End If
            Return result
        End Function

        Public Shared Function IsValid_SinglePremium(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            'SinglePremium
            Dim result As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            result.IsValid = True
            ' Only single-premium or waiver types on the single-premium calculation basis are
            ' checked here. Everything else returns valid with no message.
            If quoteInput.PremiumType = PremiumType.SinglePremium OrElse quoteInput.PremiumType = PremiumType.WavierOfPremium Then
                If quoteInput.CalculationBasis = CalculationBasis.CalculationBasisOnSinglePremium Then

                    Dim selectedSinglePremiumMin As Integer
                    If quoteInput.ProductId = Quotes.QuariNia.Enums.Calculator_Types.GNB_Pensionszusage Then
                        selectedSinglePremiumMin = GNB_PZ_MIN_SINGLE_TOPUP_PREMIUM
                    Else
                        selectedSinglePremiumMin = GNB_DV_MIN_SINGLE_TOPUP_PREMIUM
                    End If
                    Dim selectedSinglePremiumMax As Integer = GNB_MAX_SINGLE_PREMIUM
                    ' For example, Direktversicherung with 500 fails with 1207 and
                    ' SP_OutsideLimits, and Pensionszusage with 2,000 fails with 1207 and its own
                    ' text.
                    If quoteInput.SinglePremium < selectedSinglePremiumMin OrElse quoteInput.SinglePremium > selectedSinglePremiumMax Then
                        Dim message As String
                        If quoteInput.ProductId = Quotes.QuariNia.Enums.Calculator_Types.GNB_Pensionszusage Then
                            message = GNB_Messages.SP_OutsideLimits_PZ
                        Else
                            message = GNB_Messages.SP_OutsideLimits
                        End If
                        result.IsValid = False
                        result.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("SinglePremium", 1207, message))
                    ElseIf quoteInput.SinglePremium < GNB_MIN_SINGLE_PREMIUM AndAlso quoteInput.PremiumType = PremiumType.SinglePremium Then
                        Dim message As String = GNB_Messages.SinglePremiumTopUpWarning
                        result.IsValid = True
                        result.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("SinglePremium", 1208, message, CType(2, SyraNor.Quotes.QuariNia.Validation.ErrorSeverity)))
                    End If
                End If
            End If
            Return result
        End Function

        Public Shared Function IsValid_WavierOfPremium(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim result As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            result.IsValid = True
            If quoteInput.WOPBenefit.HasBenefit Then
                If quoteInput.WOPBenefit.HasRating Then
                    ' VB's And binds tighter than Or, so the test reads (PercentAdd < 25 And
                    ' PercentAdd >= 0) Or PercentAdd > 400. So 10 and 0 fail, -5 and 400 pass, and
                    ' 401 fails. The check applies only when the benefit carries a rating.
                    If quoteInput.WOPBenefit.PercentAdd < GNB_MIN_WOP_PERCENT And quoteInput.WOPBenefit.PercentAdd >= 0 Or quoteInput.WOPBenefit.PercentAdd > GNB_MAX_WOP_PERCENT Then
                        result.IsValid = False
                        Dim message As String = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(15657, "Bei BU - Percent Addition")
                        result.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("WavierOfPremium", 1209, message))
                    End If
                End If
            End If
            Return result
        End Function

        Public Shared Function IsValid_ShortenedPremiumPaymentTerm(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim result As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim message As String
            result.IsValid = True
            If quoteInput.ShortenedPremiumPaymentCheck = True Then
                ' Commencement age plus shortened term gives the age at which the shortened
                ' payments end.
                Dim totalTerm As Double = CDbl(quoteInput.AgeAtCommencement + quoteInput.ShortenedPremiumPaymentTerm)
                ' Fails with 1210 when the retirement age is over 75 and payments would end after
                ' age 75. For example, age 50 plus 30 years gives 80 with a retirement age of 78.
                ' Otherwise the shortened term must lie between 10 and the policy term (1211), so
                ' a term of 8 on a 25-year policy fails.
                If quoteInput.RetirementAge > GNB_AGE_RP_STOPS AndAlso totalTerm > GNB_MIN_WOP_PREMIUM Then
                    result.IsValid = False
                    message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(15701)
                    result.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("ShortenedPremiumPaymentTerm", 1210, message))
                ElseIf quoteInput.ShortenedPremiumPaymentTerm < GNB_MIN_SHORTENED_PAYMENT_TERM OrElse quoteInput.ShortenedPremiumPaymentTerm > quoteInput.PolicyTerm Then
                    result.IsValid = False
                    message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(6721)
                    result.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("ShortenedPremiumPaymentTerm", 1211, message))
                End If
            End If
            Return result
        End Function
#End Region

        ''' <summary> Get Minimum of Premium Based On </summary>
        Public Shared Function GetMinimumPremiumBasedOn(ByVal premiumFrequency As Integer) As Integer
            ' Unknown frequency codes return 0. For example, quarterly gives 50 × 3 = 150.
            Dim iMinimumPremium As Integer = 0
            Select Case premiumFrequency
                Case 0 'monthly
                    iMinimumPremium = GNB_MIN_MONTHLY_REGULAR_PREMIUM '50EUR
                Case 1 'quarterly
                    iMinimumPremium = GNB_MIN_MONTHLY_REGULAR_PREMIUM * 3
                Case 2 'half-yearly
                    iMinimumPremium = GNB_MIN_MONTHLY_REGULAR_PREMIUM * 6
                Case 3 'yearly
                    iMinimumPremium = GNB_MIN_MONTHLY_REGULAR_PREMIUM * 12
            End Select
            Return iMinimumPremium
        End Function

        ''' <summary>
        ''' Single Premium is not available for the Unterstützungskasse or if the start date lies before the earliest allowed start date.
        ''' </summary>
        ''' <returns>whether the single premium selection is available.</returns>
        Public Shared Function IsSinglePremiumAvailable(ByVal quoteInput As GNB_Input) As Boolean
            Dim mode As String
            Dim minimumStartDate As Date
            Dim isAvailable As Boolean = True

            ' The setting is read on every call. A missing key yields Nothing, which does not
            ' equal MODE_INTERNAL, so the external rule applies.
            mode = System.Configuration.ConfigurationManager.AppSettings("applicationMode")
            If mode = MODE_INTERNAL Then
                ' Internal mode accepts starts up to three months back. Otherwise the start may
                ' not lie before today.
                minimumStartDate = Today.AddMonths(-3)
            Else
                minimumStartDate = System.DateTime.Today
            End If

            If quoteInput.ProductId = Enums.Calculator_Types.GNB_Unterstützungskasse Then
                isAvailable = False
            Else
                ' Without a start date, only the product rule decides availability.
                If quoteInput.PolicyStartDate.HasValue Then
                    If quoteInput.PolicyStartDate.Value < minimumStartDate Then isAvailable = False
                End If
            End If
            Return isAvailable
        End Function


        ''' <summary> Regular Premium: "Regular Premium for all products and all policy starts: The age of the LA must be up to 68 years at the Start of the Premium Payment term."</summary>
        ''' 10/08/2015
        ''' returns Regular Premium Availability.
        Public Shared Function IsRegularPremiumAvailable(quoteInput As GNB_Input) As Boolean
            ' Never available for Unterstützungskasse. Other products allow regular premiums only
            ' up to a commencement age of 68.
            Dim availability As Boolean = True
            If quoteInput.ProductId = Enums.Calculator_Types.GNB_Unterstützungskasse Then
                availability = False
            ElseIf quoteInput.AgeAtCommencement > GNB_MAX_COMMENCEMENT_AGE_REG_PREM Then
                availability = False
            End If
            Return availability
        End Function

        ''' <summary>
        ''' Fills the limits the quote screens use. The default retirement age of 67 comes from
        ''' BU_MAX_RETIRE_AGE, and the default term equals the minimum term (10 single, 12 regular).
        ''' The maximum term is 70 for single and 68 for regular. Guaranteed periods run from 0 to
        ''' 23 years up to age 85, defaulting to 5.
        ''' </summary>
        Public Shared Function GetProductRules(quoteInput As GNB_Input) As TalriLia.Products.ProductRules
            Dim productRule As New TalriLia.Products.ProductRules
            productRule.Max_Retire_Age = GNB_MAX_RETIRE_AGE
            productRule.Min_Retire_Age = GNB_MIN_RETIRE_AGE
            productRule.Default_Retirement_Age = BU_MAX_RETIRE_AGE
            If quoteInput.PremiumType = PremiumType.SinglePremium Then
                productRule.Max_Term = GNB_MAX_TERM_SP
                productRule.Default_Retirement_Term = GNB_MIN_TERM_SP
                productRule.Min_Term = GNB_MIN_TERM_SP
            Else
                productRule.Max_Term = GNB_MAX_TERM_RP
                productRule.Default_Retirement_Term = GNB_MIN_TERM_RP
                productRule.Min_Term = GNB_MIN_TERM_RP
            End If
            productRule.Max_Age_GuaranteedPeriod = GNB_MAX_AGE_GTD_PERIOD
            productRule.Max_Term_GuaranteedPeriod = GNB_MAX_TERM_GTD_PERIOD
            productRule.Min_Term_GuaranteedPeriod = GNB_MIN_TERM_GTD_PERIOD
            productRule.Min_Age_GuaranteedPeriod = 0
            productRule.DefaultGuaranteedPeriod = GNB_DEFAULT_GTD_PERIOD
            Return productRule
        End Function

        ''' <summary>
        ''' With DurationCode 0 the range is of retirement ages. Any other code gives a range of
        ''' terms in years. Commencement ages outside 15 to 70 return 0 and 0 through the ByRef
        ''' parameters.
        ''' </summary>
        Public Shared Sub GetRetireAgeOrTermRange(ByVal quoteInput As GNB_Input, ByRef rangeStart As Integer, ByRef rangeEnd As Integer)
            Dim tmpRangeStart As Integer = 0    'term end age
            Dim tmpRangeEnd As Integer = 0  'maximum retire age
            Dim lowerTerm As Integer = 0
            Dim isInRangeCalcBasis As Boolean = True
            Dim age As Integer

            age = quoteInput.AgeAtCommencement

            If age < GNB_MIN_COMMENCEMENT_AGE OrElse age > GNB_MAX_COMMENCEMENT_AGE Then
                isInRangeCalcBasis = False
            End If
            If isInRangeCalcBasis Then
                ' Despite its name, this holds the maximum term (68 regular, 70 single), which is
                ' added to the age below.
                Dim maxRetireAge As Integer = GNB_MAX_TERM_RP
                lowerTerm = GNB_MIN_TERM_RP
                If quoteInput.PremiumType = PremiumType.SinglePremium Then
                    lowerTerm = GNB_MIN_TERM_SP
                    maxRetireAge = GNB_MAX_TERM_SP
                End If
                If quoteInput.DurationCode = 0 Then
                    tmpRangeStart = age + lowerTerm
                    ' Requires values in PolicyStartDate and the date of birth. Nullable .Value
                    ' throws InvalidOperationException otherwise.
                    Dim calcTermEnd As Date = quoteInput.PolicyStartDate.Value.AddYears(lowerTerm)
                    Dim isTermReached As Integer = 0
                    Dim RetiredDate As Date = GetRetirementDateForAge(quoteInput.LifeAssured.DateOfBirth.Value, quoteInput.PolicyStartDate.Value, tmpRangeStart)
                    ' For example, take a birth date of 20 June 1985, a start of 1 March 2025, age
                    ' 39 and a regular premium: 39 + 12 = 51. GetRetirementDateForAge returns 1
                    ' July 2036, which is before the term end of 1 March 2037, so both range ends
                    ' move up one year. The start becomes 52, then is lifted to 62.
                    If RetiredDate < calcTermEnd Then isTermReached = 1
                    'validate the calculated retireage is at least higher than age difference to minimum term
                    tmpRangeStart += isTermReached
                    If tmpRangeStart < GNB_MIN_RETIRE_AGE Then tmpRangeStart = GNB_MIN_RETIRE_AGE

                    ' The end is age plus the maximum term, plus the same one-year shift, capped
                    ' at 80. For example, age 40 with a regular premium gives 108, capped to 80,
                    ' so the range is 62 to 80.
                    tmpRangeEnd = age + maxRetireAge
                    tmpRangeEnd += isTermReached
                    If tmpRangeEnd > GNB_MAX_RETIRE_AGE Then
                        tmpRangeEnd = GNB_MAX_RETIRE_AGE
                    End If
                Else
                    ' In term mode, the shortest term reaches age 62 but is not below the minimum
                    ' term, and the longest reaches 80 but is capped at 70 years. For example, age
                    ' 40 gives 22 to 40, and age 60 gives 2 raised to 12, to 20.
                    tmpRangeStart = GNB_MIN_RETIRE_AGE - age
                    If tmpRangeStart < lowerTerm Then
                        tmpRangeStart = lowerTerm
                    End If
                    tmpRangeEnd = GNB_MAX_RETIRE_AGE - age
                    If tmpRangeEnd > 70 Then
                        Dim maxCommenceRetireTerm As Integer = 70
                        tmpRangeEnd = maxCommenceRetireTerm
                    End If
                End If
            End If
            ' For example, age 70 with a regular premium in age mode gives a start of 82 and an
            ' end of 80, so both become 0.
            If tmpRangeStart > tmpRangeEnd Then
                'If TermStart is bigger than TermEnd Nothing will show up in Combobox. Also if only One possible Age is accessable 
                tmpRangeStart = 0
                tmpRangeEnd = 0
            End If
            rangeStart = tmpRangeStart
            rangeEnd = tmpRangeEnd
        End Sub

        ''' <summary> Gets Guaranteed Period Range </summary>
        Public Shared Function GetGuaranteedPeriodRange(quoteInput As GNB_Input) As List(Of Integer)
            Const lowerRange As Integer = 0
            Dim upperRange As Integer = 0
            Dim i As Integer
            Dim guranteedPeriodRange As New List(Of Integer)
            ' Only retirement ages from 1 to 85 produce entries. Any other age returns an empty
            ' list.
            If quoteInput.RetirementAge > 0 AndAlso quoteInput.RetirementAge <= GNB_MAX_AGE_GTD_PERIOD Then
                ' For example, retirement at 67 gives 18 and the list 0 to 18 (19 entries).
                ' Retirement at 60 gives 25, capped at 23. Retirement at 85 gives just 0.
                upperRange = GNB_MAX_AGE_GTD_PERIOD - quoteInput.RetirementAge
                If upperRange > GNB_MAX_TERM_GTD_PERIOD Then
                    upperRange = GNB_MAX_TERM_GTD_PERIOD
                End If
                For i = lowerRange To upperRange
                    guranteedPeriodRange.Add(i)
                Next
            End If
            Return guranteedPeriodRange
        End Function

        ''' <summary> Is ShortTerm Available: </summary>
        Public Shared Function IsShortTermAvailable(quoteInput As GNB_Input) As Boolean
            Dim shortTermAvailable As Boolean = True
            ' Never available for single premiums or for Unterstützungskasse.
            If quoteInput.PremiumType = PremiumType.SinglePremium OrElse quoteInput.ProductId = Enums.Calculator_Types.GNB_Unterstützungskasse Then
                shortTermAvailable = False
            Else
                Dim premiumInYear As Double = 0
                ' For example, 150 monthly is 1,800 a year. With a 15-year term it is unavailable,
                ' since that needs 2,400. With a 25-year term it is available, since that needs
                ' 1,200. An unknown frequency yields 0, so it is unavailable.
                premiumInYear = GetYearlyPremium(quoteInput.PremiumFrequency, CDbl(quoteInput.CalculationBasisAmount))
                If quoteInput.PolicyTerm < GNB_UPPERRANGE_TERM_START AndAlso premiumInYear < GNB_MIN_SHORT_TERM_YEARLY_PREMIUM_LOWERRANGE Then
                    shortTermAvailable = False
                ElseIf quoteInput.PolicyTerm >= GNB_UPPERRANGE_TERM_START AndAlso premiumInYear < GNB_MIN_SHORT_TERM_YEARLY_PREMIUM_UPPERRANGE Then
                    shortTermAvailable = False
                End If
            End If
            Return shortTermAvailable
        End Function

        ''' <summary>
        ''' Is Wop Available:
        '''- premium is regular premium or waiver of premium
        '''- age of LA: including 15 years and up to 50 years
        '''- Term: minimum 12 years 
        '''- yearly premium: minimum 900
        ''' </summary>
        Public Shared Function IslWopAvailable(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validationResult As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validationResult.IsValid = True
            ' Outside the regular or waiver premium type, ages 15 to 50, or a term of at least 12,
            ' it returns invalid without any message. Only a yearly premium under 900 adds message
            ' 1212 with severity 3. For example, 70 monthly is 840.
            If quoteInput.PremiumType = PremiumType.RegularPremium Or quoteInput.PremiumType = PremiumType.WavierOfPremium Then
                'age between 15 and 50 and
                'Term >= 12 
                If quoteInput.AgeAtCommencement >= GNB_MIN_WOP_AGE AndAlso quoteInput.AgeAtCommencement <= GNB_MAX_WOP_AGE AndAlso quoteInput.PolicyTerm >= GNB_MIN_TERM_RP Then   '15-50
                    'check yearly premiun
                    Dim premiumInYear As Double = 0
                    premiumInYear = GetYearlyPremium(quoteInput.PremiumFrequency, System.Convert.ToDouble(quoteInput.CalculationBasisAmount))
                    If premiumInYear < 900 Then
                        Dim message As String = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(15730)
                        validationResult.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("IsWopAvailable", 1212, message, CType(3, SyraNor.Quotes.QuariNia.Validation.ErrorSeverity)))
                        validationResult.IsValid = False
                    End If
                Else
                    validationResult.IsValid = False
                End If
            Else
                validationResult.IsValid = False
            End If
            Return validationResult
        End Function

        Public Shared Function IsSelectable_WaiverOfPremium(quoteInput As GNB_Input) As Boolean
            Dim isSelectable As Boolean = True
            'If BU benefit selected, set WOP benefit to false
            If quoteInput.BUBenefit.HasBenefit OrElse Not IsAllowed_WaiverOfPremium(quoteInput) Then isSelectable = False
            Return isSelectable
        End Function

        Public Shared Function IsValidQuoteOutput(ByVal quoteOutput As GNB_Output) As QuariNia.Validation.ValidationResult
            Dim validationResult As New QuariNia.Validation.ValidationResult
            Dim message As String
            ' The result starts invalid, and only a fund that is not negative makes it valid.
            validationResult.IsValid = False
            If quoteOutput.IsNegativeFund = False Then
                validationResult.IsValid = True
                ' The minimum flag is checked first, so if both are set only 14030 is reported.
                ' Both notices carry severity 2 and keep the result valid.
                If quoteOutput.MinInvoked Then
                    message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(14030)
                    validationResult.Messages.Add(New QuariNia.Validation.ValidationMessage("QuoteOutput", 1213, message, CType(2, SyraNor.Quotes.QuariNia.Validation.ErrorSeverity)))
                ElseIf quoteOutput.MaxInvoked Then
                    message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(14029)
                    validationResult.Messages.Add(New QuariNia.Validation.ValidationMessage("QuoteOutput", 1214, message, CType(2, SyraNor.Quotes.QuariNia.Validation.ErrorSeverity)))
                End If
            Else
                ' A negative fund reports 1215 and leaves the result invalid.
                message = "Die gewählte Kombination von Beitrag und Laufzeit ist für einen ausreichenden" & vbCr &
                              "Versicherungsschutz nicht geeignet." & vbCr & vbCr
                validationResult.Messages.Add(New QuariNia.Validation.ValidationMessage("QuoteOutput", 1215, message))
            End If
            ' The BU sum-assured check on the output is added whatever the fund outcome.
            validationResult.Merge(IsValid_BUBenefit(quoteOutput))
            Return validationResult
        End Function
#End Region

#Region "Private Methods"

        ''' <summary>
        ''' Multiplies the premium by payments per year: 12, 4, 2 or 1. An unknown code returns 0.
        ''' For example, 300 quarterly gives 1,200.
        ''' </summary>
        Private Shared Function GetYearlyPremium(ByVal frequencyCode As Integer, ByVal premium As Double) As Double
            Dim retVal As Double = 0
            Select Case frequencyCode
                Case 0 'monthly
                    retVal = 12 * premium
                Case 1 'quarterly
                    retVal = 4 * premium
                Case 2 'half-yearly
                    retVal = 2 * premium
                Case 3 'yearly
                    retVal = 1 * premium
            End Select
            Return retVal
        End Function

        ''' <summary>
        ''' Finds the date the person reaches retirementAge, moved onto the commencement day of
        ''' month. It is that day in the birthday's month if not before the birthday, else the same
        ''' day a month later. For example, with birth on 20 June 1985 and age 51, a start day of 1
        ''' gives 1 July 2036, and a start day of 25 gives 25 June 2036.
        ''' </summary>
        Private Shared Function GetRetirementDateForAge(dateOfBirth As Date, commencementDate As Date, retirementAge As Integer) As Date
            Dim retirementDate As Date = dateOfBirth.AddYears(retirementAge)
            ' January has 31 days, so any start day is valid here. AddMonths then clamps to the
            ' end of shorter months, so day 31 in June becomes 30 June.
            Dim BirthMonthDate As Date = New Date(retirementDate.Year, 1, commencementDate.Day)
            BirthMonthDate = BirthMonthDate.AddMonths(retirementDate.Month - 1)
            If BirthMonthDate < retirementDate Then
                BirthMonthDate = BirthMonthDate.AddMonths(1)
            End If
            Return BirthMonthDate
        End Function

#Region "Smoker/Non-Smoker Rules"
        ''' <summary>
        ''' A missing start date fails with 1216 before any window check. The window always ends one
        ''' year after today.
        ''' </summary>
        Private Shared Function IsValid_PolicyStartDate(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validation.IsValid = True
            Dim mode As String
            mode = System.Configuration.ConfigurationManager.AppSettings("applicationMode")
            If Not quoteInput.PolicyStartDate.HasValue Then
                validation.IsValid = False
                validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("PolicyStartDate", 1216, SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(518)))
            End If
            If validation.IsValid Then
                Dim maximumStartDate As Date = Date.Today.AddYears(1)
                Dim minimumStartDate As Date
                ' Three windows apply. A single premium outside internal mode may start tomorrow
                ' at the earliest. A regular premium in internal mode without benefits may reach
                ' 12 months back. Everything else reaches 3 months back. For example, in internal
                ' mode a regular premium starting 8 months ago passes without benefits but fails
                ' with 1217 once a benefit is added.
                If quoteInput.PremiumType = PremiumType.SinglePremium And mode <> MODE_INTERNAL Then
                    minimumStartDate = Date.Today.AddDays(1)
                ElseIf quoteInput.HasBenefits Or mode <> MODE_INTERNAL Or quoteInput.PremiumType <> PremiumType.RegularPremium Then
                    minimumStartDate = Date.Today.AddMonths(-3)
                Else
                    minimumStartDate = Date.Today.AddMonths(-12) 'one year for INTERNAL
                End If
                ' IsBetween is an imported extension method. Failing it gives code 1217 with text
                ' 503.
                If Not quoteInput.PolicyStartDate.Value.IsBetween(minimumStartDate, maximumStartDate) Then
                    validation.IsValid = False
                    validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("PolicyStartDate", 1217, SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(503)))
                End If
            End If
            Return validation
        End Function

        Private Shared Function IsValid_AgeAtCommencement(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            'EntryAge of the Life Assured can be at max 70 years for SP and TERM. Msg Failure GNB_KassenL-402
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validation.IsValid = True
            Dim message As String
            Dim Max_Commencement_Age As Integer = GNB_MAX_COMMENCEMENT_AGE

            Dim Age As Integer = quoteInput.AgeAtCommencement
            'CheckMinimum EntryAge
            If Age < GNB_MIN_COMMENCEMENT_AGE Then
                'EntryAge_LessThanMinimumEntryAge
                message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(6673)
                ' Under 15 fails with text 6673 and code 1219 for every product.
                validation.IsValid = False
                validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("DateOfBirth", 1219, message))
            ElseIf Age <= GNB_MAX_COMMENCEMENT_AGE_REG_PREM Then
                validation.IsValid = True
            ElseIf Age <= Max_Commencement_Age Then
                If quoteInput.ProductId = Enums.Calculator_Types.GNB_Unterstützungskasse Then
                    If quoteInput.AgeAtCommencement < GNB_MAX_ENTRY_AGE_MSG_LIMIT Then
                        message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(524, GNB_MAX_COMMENCEMENT_AGE_REG_PREM.ToString)
                    Else
                        message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(518)
                    End If

                    validation.IsValid = False
                    validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("DateOfBirth", 1220, message))
                End If
            Else
                ' Above 70, Unterstützungskasse fails with 1221 citing 68, and other products fail
                ' with 1222 citing 70. For example, age 72 on Direktversicherung gives 1222 with
                ' 70.
                If quoteInput.ProductId = Enums.Calculator_Types.GNB_Unterstützungskasse Then
                    If quoteInput.AgeAtCommencement < GNB_MAX_ENTRY_AGE_MSG_LIMIT Then
                        message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(524, GNB_MAX_COMMENCEMENT_AGE_REG_PREM.ToString)
                    Else
                        message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(518)
                    End If
                    validation.IsValid = False
                    validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("DateOfBirth", 1221, message))
                Else

                    If quoteInput.AgeAtCommencement < GNB_MAX_ENTRY_AGE_MSG_LIMIT Then
                        message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(524, GNB_MAX_COMMENCEMENT_AGE.ToString)
                    Else
                        message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(518)
                    End If
                    validation.IsValid = False
                    validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("DateOfBirth", 1222, message))
                End If
            End If
            Return validation
        End Function

        Private Shared Function IsValid_PolicyMaturityDate(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validation.IsValid = True
            ' Holds the day count of the month in which the policy matures, defaulting to 31.
            Dim Term As Integer = 31
            Dim message As String

            If quoteInput.DurationCode = 0 Then
                ' In age mode, the start day must exist in the birth month in the year of birth
                ' plus PolicyTerm. For example, with a February 1960 birth and a PolicyTerm of 67,
                ' 2027 is not a leap year, so February has 28 days and a start on the 30th fails.
                Select Case quoteInput.LifeAssured.DateOfBirth.Value.Month
                    Case 2
                        If Date.IsLeapYear(quoteInput.LifeAssured.DateOfBirth.Value.Year + quoteInput.PolicyTerm) Then
                            Term = 29
                        Else
                            Term = 28
                        End If
                    Case 4, 6, 9, 11
                        Term = 30
                End Select
                validation.IsValid = (quoteInput.PolicyStartDate.Value.Day <= Term)
            Else
                ' In term mode, only a 29 February start can fail, and only when the start year
                ' plus RetirementAgeOrTerm is not a leap year. For example, 29 February 2028 plus
                ' 5 gives 2033 and fails, while plus 4 gives 2032 and passes.
                validation.IsValid = Not (Date.IsLeapYear(quoteInput.PolicyStartDate.Value.Year) AndAlso (quoteInput.PolicyStartDate.Value.Month = 2 And quoteInput.PolicyStartDate.Value.Day = 29) AndAlso Not Date.IsLeapYear(quoteInput.PolicyStartDate.Value.Year + quoteInput.RetirementAgeOrTerm))
            End If

            If Not validation.IsValid Then
                ' Both branches share one message with code 9999.
                message = GNB_Messages.InValidMaturityDate
                validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("IsValid_PolicyMaturityDate", 9999, message))
            End If

            Return validation
        End Function

        Private Shared Function IsValid_DateOfBirth(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validation.IsValid = True
            Dim message As String
            ' A missing date of birth fails with text 518 and code 1223. The later checks are
            ' skipped.
            If Not quoteInput.LifeAssured.DateOfBirth.HasValue Then
                message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(518)
                validation.IsValid = False
                validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("DateOfBirth", 1223, message))
            End If
            If validation.IsValid Then
                Dim maximumDateOfBirth As Date = Date.Today
                ' Nullable dates compare lifted. A birth date after today but not after the start
                ' date fails with 14037 and code 1224.
                If quoteInput.LifeAssured.DateOfBirth > maximumDateOfBirth Then
                    If quoteInput.LifeAssured.DateOfBirth <= quoteInput.PolicyStartDate Then
                        message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(14037)
                        validation.IsValid = False
                        validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("DateOfBirth", 1224, message))
                    End If
                End If
            End If
            If validation.IsValid Then
                ' A birth date after the start date fails with 14038 and code 1225. A missing
                ' start date would make the comparison Nothing, which If treats as False.
                ' IsValid_QuoteDates already stops before that case.
                If quoteInput.LifeAssured.DateOfBirth > quoteInput.PolicyStartDate Then
                    message = SyraNor.Quotes.TalriLia.Utility.JaltaZo.GetText(14038)
                    validation.IsValid = False
                    validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("DateOfBirth", 1225, message))
                End If
            End If
            Return validation
        End Function
#End Region

        ''' <summary>
        ''' Gives the BU retirement-age range through ByRef. When the BU age check fails, both ends
        ''' are 0.
        ''' </summary>
        Public Shared Sub GetRetirementAgeRange(quoteInput As GNB_Input, ByRef rangeStart As Integer, ByRef rangeEnd As Integer)
            Dim tmpRangeStart As Integer = 0
            Dim tmpRangeEnd As Integer = 0
            If IsValid_BU_AgeAtCommencement(quoteInput).IsValid Then

                ' The start is age plus 6, at least 62, then raised to the chosen RetirementAge.
                ' The end is age plus 52, capped at RetirementAge. For example, age 30 retiring at
                ' 65 gives 36, raised to 62 then to 65, and an end of 82 capped to 65, so the
                ' range is 65 to 65.
                tmpRangeStart = quoteInput.AgeAtCommencement + BU_MIN_TERM
                If tmpRangeStart < GNB_MIN_RETIRE_AGE Then
                    tmpRangeStart = GNB_MIN_RETIRE_AGE
                End If
                If tmpRangeStart < quoteInput.RetirementAge Then
                    tmpRangeStart = quoteInput.RetirementAge
                End If

                If quoteInput.RetirementAge > BU_MAX_RETIRE_AGE Then
                    tmpRangeEnd = quoteInput.AgeAtCommencement + BU_MAX_TERM
                    If tmpRangeEnd > BU_MAX_RETIRE_AGE Then
                        tmpRangeEnd = BU_MAX_RETIRE_AGE
                    End If
                Else
                    tmpRangeEnd = quoteInput.AgeAtCommencement + BU_MAX_TERM
                    If tmpRangeEnd > quoteInput.RetirementAge Then
                        tmpRangeEnd = quoteInput.RetirementAge
                    End If
                End If
            End If
            If tmpRangeStart > tmpRangeEnd Then
                tmpRangeStart = 0
                tmpRangeEnd = 0
            End If
            rangeStart = tmpRangeStart
            rangeEnd = tmpRangeEnd
        End Sub
#End Region


        ''' <summary>
        ''' BU AgeRange is not covered for Commencement ages &lt; 15 and &gt; 50 as well as for RetirementAges &lt; 62 and &gt; 67 
        ''' </summary>
        Public Shared Function IsValid_BU_AgeAtCommencement(ByVal quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim Age As Integer = quoteInput.AgeAtCommencement
            Dim Retire As Integer = quoteInput.RetirementAge
            ' Gives only a flag and adds no messages. For example, age 45 retiring at 67 is valid,
            ' while age 51 or retirement at 68 is not.
            validation.IsValid = (Age >= BU_MIN_COMMENCEMENT_AGE AndAlso Age <= BU_MAX_COMMENCEMENT_AGE AndAlso Retire >= BU_MIN_RETIRE_AGE AndAlso Retire <= BU_MAX_RETIRE_AGE)
            Return validation
        End Function

        ''' <summary>
        ''' "AGE of LA &gt;= 15 and AgeAtPremiumEndTime &gt;= 45 and SP between 10'000 and 1'000'000."
        ''' </summary>
        Public Shared Function IsAllowed_BU(quoteInput As GNB_Input) As Boolean
            ' Besides the BU age window, the age at the end of premium payment must be at least
            ' 45.
            Dim isValidForBU As Boolean = (IsValid_BU_AgeAtCommencement(quoteInput).IsValid AndAlso quoteInput.AgeAtCommencement >= BU_MIN_COMMENCEMENT_AGE AndAlso quoteInput.AgeAtPremiumPaymentEndDate >= BU_MIN_AGEATLASTPAYMENT)
            If isValidForBU Then
                If quoteInput.PremiumType = PremiumType.SinglePremium Then
                    If quoteInput.CalculationBasis = CalculationBasis.CalculationBasisOnSinglePremium Then
                        ' A single premium on the single-premium basis must be 10,000 to
                        ' 1,000,000, so 9,000 is not allowed. On any other basis no premium limit
                        ' applies.
                        isValidForBU = (quoteInput.SinglePremium >= BU_MIN_SP And quoteInput.SinglePremium <= BU_MAX_SP)
                    End If
                Else
                    If quoteInput.CalculationBasis = CalculationBasis.CalculationBasisOnSinglePremium Then
                        ' A regular premium on that basis needs at least 100 per month of the
                        ' interval. For example, 250 quarterly is under 300, so it is not allowed.
                        isValidForBU = (CDbl(quoteInput.CalculationBasisAmount) >= BU_MIN_PREMIUM * GetFrequencyMultiplier(quoteInput.PremiumFrequency))
                    End If
                End If
            End If
            Return isValidForBU
        End Function

        ''' <summary>
        ''' This overload returns a Double: 100 per month with options, 50 without, times the months
        ''' per payment. For example, yearly with options gives 1,200, and quarterly without gives
        ''' 150.
        ''' </summary>
        Public Shared Function GetMinimumPremiumBasedOn(ByVal freq As Integer, ByVal showZusatz As Boolean) As Double
            Dim premium As Double = 0
            If showZusatz Then
                premium = 100
            Else
                premium = GNB_MIN_PREM_WITHOUT_OPTIONS
            End If
            premium *= GetFrequencyMultiplier(freq)
            Return premium
        End Function

        Public Shared Function IsAllowed_WaiverOfPremium(quoteInput As GNB_Input) As Boolean
            ' All must hold: not a single premium, entry age 15 to 50, term of at least 12, and
            ' both the retirement age and the age at premium end of at least 45.
            Dim mayWaiverOfPremiumBeAvailable As Boolean = (quoteInput.PremiumType <> PremiumType.SinglePremium AndAlso quoteInput.AgeAtCommencement <= GNB_MAX_WOP_AGE AndAlso quoteInput.PolicyTerm >= GNB_MIN_TERM_RP AndAlso quoteInput.AgeAtCommencement >= WOP_MinAge AndAlso
                                 quoteInput.RetirementAge >= WOP_MinRetirementAge AndAlso quoteInput.AgeAtPremiumPaymentEndDate >= WOP_MinRetirementAge)
            If mayWaiverOfPremiumBeAvailable AndAlso quoteInput.CalculationBasis = CalculationBasis.CalculationBasisOnSinglePremium Then
                ' On the single-premium basis the amount must reach 75 per month of the interval.
                ' For example, 200 quarterly is under 225, so it is not allowed.
                mayWaiverOfPremiumBeAvailable = CDbl(quoteInput.CalculationBasisAmount) >= GNB_MIN_WOP_PREMIUM * GetFrequencyMultiplier(quoteInput.PremiumFrequency)
            End If
            Return mayWaiverOfPremiumBeAvailable
        End Function

        Public Shared Function IsValid_OccupationSelected(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validationResult As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validationResult.IsValid = True
            'Invalid when no occupation selected
            If quoteInput.LifeAssured.OccupationDetails.OccupationClass < 0 Then
                validationResult.IsValid = False
                validationResult.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("Occupation", 1908, GNB_Messages.SelectAnOccupation))
            End If
            Return validationResult
        End Function

        ''' <summary>
        ''' Checks Validation of Occupation return true/false
        ''' </summary>
        Public Shared Function IsValid_Occupation(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            ' Each step runs only if the previous one passed: occupation selected, class not
            ' declined, then the retirement-age limit.
            Dim valResult As SyraNor.Quotes.QuariNia.Validation.ValidationResult = IsValid_OccupationSelected(quoteInput)
            If valResult.IsValid Then
                valResult.Merge(IsValid_OccupationClass(quoteInput))
            End If

            If valResult.IsValid Then
                valResult.Merge(IsValid_OccupationRetirementAge(quoteInput))
            End If
            Return valResult
        End Function

        Public Shared Function IsValid_OccupationRetirementAge(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validationResult As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validationResult.IsValid = True

            'Invalid if the occupation's max retirement age exists and is less than the age at commencement plus 6 years
            If quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge > 0 AndAlso quoteInput.AgeAtCommencement + 6 > quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge Then
                validationResult.IsValid = False
                validationResult.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("RetirementAge", 1909, GNB_Messages.AgeLessThanOccupationMaxAge))
            End If

            Return validationResult
        End Function
        Public Shared Function IsValid_OccupationClass(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validationResult As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validationResult.IsValid = True

            'not valid if occupation class is declined
            If quoteInput.LifeAssured.OccupationDetails.OccupationClass = 0 Then 'declined
                validationResult.IsValid = False
                validationResult.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("OccupationClass", 1907, GNB_Messages.OccupationDeclined))
            End If

            Return validationResult
        End Function

        Public Shared Function IsRestrictedCoverageAge(quoteInput As GNB_Input) As Boolean
            Dim isValid As Boolean = False
            ' A positive occupation maximum retirement age marks the coverage age as restricted.
            If quoteInput.LifeAssured.OccupationDetails.MaxRetirementAge > 0 Then
                isValid = True
            End If
            Return isValid
        End Function

        Public Shared Function IsValid_BUBenefit(quoteInput As GNB_Input) As SyraNor.Quotes.QuariNia.Validation.ValidationResult
            Dim validation As New SyraNor.Quotes.QuariNia.Validation.ValidationResult
            validation.IsValid = True
            If quoteInput.BUBenefit.HasBenefit Then
                ' When IsAllowed_BU fails, the result is invalid with no message of its own. The
                ' sum-assured bounds are checked only if it passed.
                validation.IsValid = IsAllowed_BU(quoteInput)
                If validation.IsValid Then
                    If quoteInput.BUBenefit.SumAssured < BU_MIN_SUMASSURED Then
                        Dim message As String = GNB_Messages.BUTooLow
                        validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("IsValid_BUBenefit", 0, message))
                        validation.IsValid = False
                    ElseIf quoteInput.BUBenefit.SumAssured > BU_MAX_SUMASSURED Then
                        Dim message As String = GNB_Messages.BUTooHigh
                        validation.Messages.Add(New SyraNor.Quotes.QuariNia.Validation.ValidationMessage("IsValid_BUBenefit", 0, message))
                        validation.IsValid = False
                    End If
                End If
            End If
            Return validation
        End Function

        ''' <summary>
        ''' Validate Loading 
        ''' </summary>
        ''' <param name="loadingText">The value of Loading.</param>
        ''' <param name="lowerRange">The Lower range.</param>
        ''' <param name="upperRange">The upper range</param>
        ''' <returns>Returns boolean (True/False)</returns>
        Public Shared Function IsValid_Loading(loadingText As String, lowerRange As Integer, upperRange As Integer) As Boolean
            Dim retValue As Boolean = False
            'BZ 8971 Can be 0 %
            If Len(loadingText) = 0 Then
                ' Len returns 0 for both an empty string and Nothing, so no entry counts as a
                ' valid 0% loading.
                retValue = True
            Else
                ' ToInt32 and WithinRange come from the imported helpers, here called with the
                ' upper bound first. Any "." rejects the text whatever the range, so "12.5" fails.
                retValue = ToInt32(loadingText).WithinRange(upperRange, lowerRange)
                If InStr(1, loadingText, ".") > 0 Then
                    retValue = False
                End If
            End If
            Return retValue
        End Function

        Public Shared Function IsAllowed_DecreasedBenefitCalculation(Quote As GNB_Quote) As Boolean
            'Allowed if the Recalculation is invoked (this is true, only if input validations were ok and all values could calculated)
            'and exactly one benefit is selected
            Return (Quote.Output.IsRecalculationInvoked AndAlso Quote.Input.NoOfBenefitsSelect = 1)
        End Function

    End Class
End Namespace
