' Validates quote inputs and calculated quote outputs for one insurance product, and decides which
' optional riders a quote may carry. IsValidQuoteInput runs every input check in a fixed order and
' merges their results. IsValidQuoteOutput checks the calculated sums assured, the premium and the
' calculation flags, and each of its checks runs only if the ones before it passed. The IsAllowed_
' functions decide rider eligibility from cover option, occupation class and age at commencement,
' and the chronic disability amount checks consult them first. Maximum sums assured are kept in
' two shared fields that SetSKVVariables rewrites from the applicationMode app setting, so every
' method reading them calls it first.
Imports System.Configuration
Imports SyraNor.Quotes.QuariNia
Imports SyraNor.Quotes.QuariNia.Products.SKV
Imports SyraNor.Quotes.QuariNia.Validation
Imports SyraNor.Quotes.TalriLia.Utility
Imports SyraNor.Quotes.TalriLia.Utility.JaltaZo
Imports SyraNor.Quotes.QuariNia.ExtensionMethods.modExtensionMethods

Namespace SKV
    ''' <summary>
    ''' Has only shared members and constants and keeps no per-instance state. The only values that
    ''' change at run time are the two shared maximum sums assured.
    ''' </summary>
    Public Class SKV_Rules

#Region "Public constants"

        Public Const SKV_MAX_LOAD_LIFE As Integer = 450 'Max rated value for Life Cover 
        Public Const SKV_MAX_LOAD_CDB_PERCENT As Integer = 450 'Max rated value for Chronic disability benefit in percent 
        Public Const SKV_MAX_LOAD_PERMILLE As Integer = 25 'Max permille rated value 
        Public Const SKV_MAX_LOAD_MILLEYEARS As Integer = 10 'Max permille rated value 
        Public Const SKV_MAX_LOAD_SERILL As Integer = 200 'Max rated value for Permanent Disability Serious Illness Benefit rate 
        ''' <summary>
        ''' Besides serving as a load limit, this value is the factor SetSKVVariables uses to
        ''' multiply both maximum sums assured in high-volume mode.
        ''' </summary>
        Public Const SKV_MAX_LOAD_WOP As Integer = 100 'Max rated value for Waiver of Premium benefit rate
        ''' <summary>
        ''' Compared with the applicationMode app setting. When they are equal,
        ''' IsValid_PolicyStartDate lets the start date lie up to SKV_MIN_INVESTMENT_TERM months
        ''' ahead instead of three.
        ''' </summary>
        Private Const MODE_INTERNAL As String = "IRE01"
        Public Const SKV_OCCUPATION_MIN_AGE As Integer = 18
        ''' <summary>
        ''' Ages at commencement from SKV_MIN_AGE up to one below this value get a notice from
        ''' IsValid_LifeAssuredDates instead of an error.
        ''' </summary>
        Public Const SKV_MIN_AGE_RIDERS As Integer = 15 'Minimum age for SKV riders
        Public Const SKV_MIN_TERM_LTC As Integer = 65
        Public Const SKV_CONTRACT_TERM As Integer = 20 'Contract term
        Public Const SKV_MIN_SUM_ASSURED_LIFE As Integer = 2000
#End Region

#Region "Private constants"

        Private Const SKV_MIN_AGE As Integer = 1
        ''' <summary>
        ''' Entry ages above this fail IsValid_LifeAssuredDates, and the value is passed into the
        ''' too-old message text.
        ''' </summary>
        Private Const SKV_MAX_AGE As Integer = 69
        ''' <summary>
        ''' Life-long disability benefit is allowed only for entry ages in the inclusive range 15 to
        ''' 69 set by this constant and the next.
        ''' </summary>
        Private Const SKV_MIN_AGE_LLDB As Integer = 15
        Private Const SKV_MAX_AGE_LLDB As Integer = 69
        ''' <summary>
        ''' Waiver of premium needs life 1's entry age to lie in the inclusive range 15 to 59.
        ''' </summary>
        Private Const SKV_MIN_AGE_WOP As Integer = 15
        Private Const SKV_MAX_AGE_WOP As Integer = 59
        ''' <summary>
        ''' The chronic disability rider needs an entry age in the inclusive range 15 to 50.
        ''' </summary>
        Private Const SKV_MIN_AGE_CDB As Integer = 15
        Private Const SKV_MAX_AGE_CDB As Integer = 50
        ''' <summary>
        ''' Minimum annual premium. Every comparison annualises the amount first, so a monthly
        ''' premium must be at least 30 to reach it.
        ''' </summary>
        Private Const SKV_MIN_ANN_PREM As Integer = 360
        ''' <summary>
        ''' Used in three roles: the minimum policy term in years, the forward window in months for
        ''' internal start dates, and the minimum calculated plan term for whole-of-life cover.
        ''' </summary>
        Private Const SKV_MIN_INVESTMENT_TERM As Integer = 12
        ''' <summary>
        ''' Upper bound on age plus term. IsValid_ContractTerm rejects any term greater than this
        ''' value minus the older life's age at commencement.
        ''' </summary>
        Private Const SKV_MAX_INVESTMENT_TERM As Integer = 99
        ''' <summary>
        ''' Minimum for every entered and every calculated sum assured, for both life cover and
        ''' serious illness cover.
        ''' </summary>
        Private Const SKV_MIN_SUM_ASSURED As Integer = 10000
        ''' <summary>
        ''' Entry ages at or above this are treated as missing data rather than as too old. The
        ''' message then asks for data instead of quoting SKV_MAX_AGE.
        ''' </summary>
        Private Const SKV_MAX_ENTRY_AGE_MSG_LIMIT As Integer = 110
        ''' <summary>
        ''' Monthly chronic disability amounts above zero but below this value fail. Zero itself
        ''' passes the minimum check.
        ''' </summary>
        Private Const SKV_MIN_SUM_ASSURED_CDB As Integer = 500
        Private Const SKV_MAX_SUM_ASSURED_CDB As Integer = 2000
        ''' <summary>
        ''' Starting value only. SetSKVVariables overwrites this shared field with the default or
        ''' the high-volume value before any method here reads it.
        ''' </summary>
        Private Shared SKV_MAX_SUM_ASSURED_LIFE As Integer = 5000000
        ''' <summary>
        ''' Serious illness counterpart of the life maximum, rewritten by SetSKVVariables in the
        ''' same way.
        ''' </summary>
        Private Shared SKV_MAX_SUM_ASSURED_SI As Integer = 1000000
#End Region


#Region "Public functions"

        ''' <summary>
        ''' Validates the life cover, serious illness cover and accelerated cover inputs.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_LifeCover(ByVal quoteInput As SKV_Input) As ValidationResult

            ' Cover option selects the checks: every option except 2 checks the life cover input,
            ' options above 1 check the serious illness input, and only option 3 adds the rule
            ' that serious illness may not exceed life cover. So option 4 checks both sums without
            ' that rule, and option 0 still checks life cover.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            ' Calculation basis 1 derives the sums from the premium, so no entered sum is checked
            ' for it. Bases 0 and 2 both validate the entered sums.
            If quoteInput.CalculationBasis <> 1 Then

                '1st life
                If quoteInput.Life1CoverOption <> 2 Then
                    ' Each sub-check is merged in rather than returned, so a life 1 failure does
                    ' not stop the later checks or the life 2 checks from running.
                    validationResult.Merge(IsValid_FirstLifeCover(quoteInput))
                End If

                If quoteInput.Life1CoverOption > 1 Then
                    validationResult.Merge(IsValid_FirstSICover(quoteInput))
                End If

                If quoteInput.Life1CoverOption = 3 Then
                    validationResult.Merge(IsValid_FirstAcceleratedCover(quoteInput))
                End If

                '2nd life
                If quoteInput.IsDualLife Then
                    ' The same option mapping is applied to life 2, using life 2's own cover
                    ' option and sums.
                    If quoteInput.Life2CoverOption <> 2 Then
                        validationResult.Merge(IsValid_SecondLifeCover(quoteInput))
                    End If

                    If quoteInput.Life2CoverOption > 1 Then
                        validationResult.Merge(IsValid_SecondSICover(quoteInput))
                    End If

                    If quoteInput.Life2CoverOption = 3 Then
                        validationResult.Merge(IsValid_SecondAcceleratedCover(quoteInput))
                    End If
                End If

            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' Returns "Schwere Krankheiten Vorsorge"
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetProductDisplayName() As String
            ' Fixed display text. It is returned as written and does not go through GetText.
            Return "Schwere Krankheiten Vorsorge"
        End Function

        ''' <summary>
        ''' This function validates the quoteInput.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks>Validation for other input data: dates, client state, state code, premium, etc.</remarks>
        Public Shared Function IsValidQuoteInput(ByVal quoteInput As SKV_Input) As ValidationResult

            ' Runs the input checks in a fixed order and merges each result into the first. Every
            ' check runs even after an earlier one has failed, apart from those gated on dual life
            ' or calculation basis.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            ' Replaces the fresh result above with the life 1 date result, which becomes the base
            ' that all later checks merge into.
            validationResult = IsValid_DatesLife1(quoteInput)
            If quoteInput.IsDualLife Then
                validationResult.Merge(IsValid_DatesLife2(quoteInput))
            End If

            validationResult.Merge(IsValid_PolicyStartDate(quoteInput))

            validationResult.Merge(IsValid_InsuranceParams(quoteInput))

            ' Contract term is checked for bases 0 and 1 only. Basis 2, where both premium and
            ' benefits are supplied, skips it.
            If quoteInput.CalculationBasis < 2 Then
                validationResult.Merge(IsValid_ContractTerm(quoteInput))
            End If

            ' Called for every basis, but IsValid_Premium itself only checks bases above 0.
            validationResult.Merge(IsValid_Premium(quoteInput))

            validationResult.Merge(IsValid_LifeCover(quoteInput))

            validationResult.Merge(IsValid_Occupations(quoteInput))

            ' Chronic disability amounts are checked last. Each life is checked only when its
            ' rider is allowed by occupation class, entry age and a selected life-long disability
            ' benefit.
            validationResult.Merge(IsValid_SumAssuredCDB(quoteInput))

            Return validationResult

        End Function


        ''' <summary>
        ''' This function validates the quoteInput.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks>Validation for policy dates</remarks>
        Public Shared Function IsValid_DatesLife2(ByVal quoteInput As SKV_Input) As ValidationResult
            ' Life 2's birth date is checked against the shared policy start date and against the
            ' age at commencement held for life 2.
            Return IsValid_LifeAssuredDates(quoteInput.LifeAssured2.DateOfBirth, quoteInput.PolicyStartDate, quoteInput.AgeAtCommencementLife2)
        End Function

        ''' <summary>
        ''' This function validates the quoteInput.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks>Validation for policy dates</remarks>
        Public Shared Function IsValid_DatesLife1(ByVal quoteInput As SKV_Input) As ValidationResult
            ' Thin wrapper. All the rules, including the entry age bands, live in
            ' IsValid_LifeAssuredDates.
            Return IsValid_LifeAssuredDates(quoteInput.LifeAssured1.DateOfBirth, quoteInput.PolicyStartDate, quoteInput.AgeAtCommencementLife1)
        End Function

        ''' <summary>
        ''' This function validates the quoteInput.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_PolicyStartDate(ByVal quoteInput As SKV_Input) As ValidationResult

            ' Accepts a start date from three months before today up to a horizon set by
            ' configuration. A missing date gets its own PolicyStartDateMissing code, so callers
            ' can tell the two failures apart.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            'The max value should be 3months after implementaion for all modes except internal and for internal user 
            'it should be 1 year
            Dim applicationMode As String = ConfigurationManager.AppSettings("applicationMode")
            Dim maxStartDate As DateTime
            ' Internal mode reuses SKV_MIN_INVESTMENT_TERM as a month count, so internal users get
            ' twelve months ahead. Every other mode, including an absent setting, gets three
            ' months.
            If applicationMode = MODE_INTERNAL Then
                maxStartDate = DateTime.Today.AddMonths(SKV_MIN_INVESTMENT_TERM)
            Else
                maxStartDate = DateTime.Today.AddMonths(3)
            End If

            Dim minStartDate As DateTime
            Dim message As String

            With quoteInput
                If quoteInput.PolicyStartDate IsNot Nothing Then
                    ' Both bounds are measured from today with AddMonths. Only dates strictly
                    ' before the lower bound or strictly after the upper bound fail, so a date
                    ' equal to either bound passes.
                    minStartDate = DateTime.Today.AddMonths(-3)

                    If .PolicyStartDate.Value > maxStartDate OrElse quoteInput.PolicyStartDate.Value < minStartDate Then
                        message = GetText(Translations.EnterValidPolicyStartDate)
                        validationResult.IsValid = False
                        validationResult.Messages.Add(New ValidationMessage("PolicyStartDate",
                                                                            ValidationMessageCodes.PolicyStartDate,
                                                                            message,
                                                                            ErrorSeverity.Error))
                    End If
                Else
                    message = GetText(Translations.MandatoryDataMissing)
                    validationResult.IsValid = False
                    validationResult.Messages.Add(New ValidationMessage("PolicyStartDate",
                                                                        ValidationMessageCodes.PolicyStartDateMissing,
                                                                        message,
                                                                        ErrorSeverity.Error))
                End If

            End With
            Return validationResult
        End Function

        ''' <summary>
        ''' Validates the premium, life cover and sum assured for serious illness.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_InsuranceParams(ByVal quoteInput As SKV_Input) As ValidationResult

            ' Gives one combined verdict with a single message of empty text instead of per-field
            ' messages. Field-level detail comes from the other checks that IsValidQuoteInput
            ' runs.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            ' The entered amount is treated as a per-period premium and annualised once. Both
            ' lives are compared against this same annual figure.
            Dim annualPremium As Double = GetYearlyPremium(quoteInput.PremiumFrequency, CType(quoteInput.CalculationBasisAmount, Double))

            ' A missing birth date fails this check outright, without looking at the sums or the
            ' premium.
            If quoteInput.LifeAssured1.DateOfBirth IsNot Nothing Then
                validationResult.IsValid = IsValid_LifeInsuranceParams(quoteInput.CalculationBasis, quoteInput.Life1CoverOption, CType(quoteInput.Life1SumAssuredLifeCover, Double), CType(quoteInput.Life1SumAssuredSeriousIllness, Double), annualPremium)
            Else
                validationResult.IsValid = False
            End If


            ' Life 2 is evaluated only if life 1 passed, and its verdict overwrites the flag. The
            ' flag is therefore true only when every evaluated life passes.
            If validationResult.IsValid AndAlso quoteInput.IsDualLife Then
                If quoteInput.LifeAssured2.DateOfBirth IsNot Nothing Then
                    validationResult.IsValid = IsValid_LifeInsuranceParams(quoteInput.CalculationBasis, quoteInput.Life2CoverOption, CType(quoteInput.Life2SumAssuredLifeCover, Double), CType(quoteInput.Life2SumAssuredSeriousIllness, Double), annualPremium)
                Else
                    validationResult.IsValid = False
                End If
            End If

            ' At most one InsuranceParamsInvalid message is added, whichever life failed.
            If Not validationResult.IsValid Then
                validationResult.Messages.Add(New ValidationMessage("InsuranceParams",
                                                                    ValidationMessageCodes.InsuranceParamsInvalid,
                                                                    String.Empty,
                                                                    ErrorSeverity.Error))
            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' This function validates the quoteInput.
        ''' </summary>
        ''' <param name="quoteInput">The quoteInput.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_ContractTerm(ByVal quoteInput As SKV_Input) As ValidationResult

            ' A positive term must be at least SKV_MIN_INVESTMENT_TERM and at most
            ' SKV_MAX_INVESTMENT_TERM minus the higher entry age. A term of zero or less is
            ' accepted only when the quote has whole-of-life cover.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            If quoteInput.PolicyTerm > 0 Then
                If quoteInput.PolicyTerm < SKV_MIN_INVESTMENT_TERM Then
                    Dim message As String = GetText(Translations.InvestmentTermSelectedExceedsMinInvestmentTerm)
                    validationResult.IsValid = False
                    validationResult.Messages.Add(New ValidationMessage("PolicyTerm",
                                                                        ValidationMessageCodes.PolicyTermLessThanMinimum,
                                                                        message,
                                                                        ErrorSeverity.Error))
                Else
                    ' Takes the larger of the two ages at commencement, so the older life sets the
                    ' upper bound. Example: ages 40 and 55 give 55, so the maximum term is 99 − 55
                    ' = 44, and a term of 45 fails while 44 passes.
                    Dim ageAtCommencement As Integer = quoteInput.AgeAtCommencementLife1
                    If quoteInput.AgeAtCommencementLife2 > quoteInput.AgeAtCommencementLife1 Then
                        ageAtCommencement = quoteInput.AgeAtCommencementLife2
                    End If

                    If quoteInput.PolicyTerm > SKV_MAX_INVESTMENT_TERM - ageAtCommencement Then
                        Dim message As String = GetText(Translations.InvestmentTermSelectedExceedsMaxInvestmentTerm)
                        validationResult.IsValid = False
                        validationResult.Messages.Add(New ValidationMessage("PolicyTerm",
                                                                            ValidationMessageCodes.PolicyTermGreaterThanMaximum,
                                                                            message,
                                                                            ErrorSeverity.Error))
                    End If
                End If
            ElseIf Not quoteInput.HasWholeOfLifeCover Then
                ' With no term and no whole-of-life cover there is nothing to quote against. This
                ' fails with an empty message text and the PolicyTermNotInputted code.
                validationResult.IsValid = False
                Dim message As String = String.Empty
                validationResult.Messages.Add(New ValidationMessage("PolicyTerm",
                                                                    ValidationMessageCodes.PolicyTermNotInputted,
                                                                    message,
                                                                    ErrorSeverity.Error))
            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' Validates the sum assured for chronic disablility benefit.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_Life1SumAssuredCDB(ByVal quoteInput As SKV_Input) As ValidationResult

            ' Runs only when the chronic disability rider is allowed for life 1. Otherwise the
            ' result stays valid with no messages, whatever amount was entered.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True
            Dim message As String = String.Empty

            If IsAllowed_ChronicDisabilityBenefitLife1(quoteInput) Then
                ' The monthly amount may be at most 1 % of the serious illness sum; multiplying by
                ' 100 avoids a division. Example: a serious illness sum of 150,000 allows at most
                ' 1,500, so 1,600 fails here even though it is below the 2,000 maximum.
                If (quoteInput.Life1SumAssuredCDB * 100) > quoteInput.Life1SumAssuredSeriousIllness Then
                    message = "Die gewünschte Monatsrente im Fall der Berufsunfähigkeit bei chronischen Erkrankungen der Wirbelsäule oder des Geistes für die 1. versicherte Person beträgt mehr als 1 % der versicherten Leistung für schwere Krankheiten."
                    validationResult.IsValid = False

                ElseIf quoteInput.Life1SumAssuredCDB < SKV_MIN_SUM_ASSURED_CDB And quoteInput.Life1SumAssuredCDB > 0 Then
                    ' The preceding condition excludes zero from the minimum rule. An amount of 0
                    ' passes, and only amounts above 0 and below 500 fail.
                    message = "Die gewünschte Monatsrente im Fall der Berufsunfähigkeit bei chronischen Erkrankungen der Wirbelsäule oder des Geistes für die 1. versicherte Person beträgt weniger als das Minimum von " + SKV_MIN_SUM_ASSURED_CDB.ToEuroStringFormat & "."
                    validationResult.IsValid = False

                ElseIf quoteInput.Life1SumAssuredCDB > SKV_MAX_SUM_ASSURED_CDB Then
                    message = "Die gewünschte Monatsrente im Fall der Berufsunfähigkeit bei chronischen Erkrankungen der Wirbelsäule oder des Geistes für die 1. versicherte Person beträgt mehr als das Maximum von " + SKV_MAX_SUM_ASSURED_CDB.ToEuroStringFormat & "."
                    validationResult.IsValid = False
                End If

                ' The rules form one ElseIf chain, so at most one message is recorded. The ratio
                ' rule takes precedence over the minimum and maximum rules.
                If Not validationResult.IsValid Then
                    validationResult.Messages.Add(New ValidationMessage("Life1SumAssuredCDB",
                                                                        ValidationMessageCodes.Life1SumAssuredCDBInvalid,
                                                                        message,
                                                                        ErrorSeverity.Error))
                End If

            End If
            
            Return validationResult
        End Function

        ''' <summary>
        ''' Validates the sum assured for chronic disablility benefit.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_Life2SumAssuredCDB(ByVal quoteInput As SKV_Input) As ValidationResult

            Dim validationResult As New ValidationResult
            validationResult.IsValid = True
            Dim message As String = String.Empty

            ' Mirror of the life 1 check, using life 2's amounts, rider eligibility and message
            ' code. The order of the rules and the 1 % ratio are the same.
            If IsAllowed_ChronicDisabilityBenefitLife2(quoteInput) Then
                ' Example: a serious illness sum of 100,000 allows a monthly amount of up to
                ' 1,000, and 1,001 gives 100,100, which exceeds it.
                If (quoteInput.Life2SumAssuredCDB * 100) > quoteInput.Life2SumAssuredSeriousIllness Then
                    message = "Die gewünschte Monatsrente im Fall der Berufsunfähigkeit bei chronischen Erkrankungen der Wirbelsäule oder des Geistes für die 2. versicherte Person beträgt mehr als 1 % der versicherten Leistung für schwere Krankheiten."
                    validationResult.IsValid = False

                ElseIf quoteInput.Life2SumAssuredCDB < SKV_MIN_SUM_ASSURED_CDB And quoteInput.Life2SumAssuredCDB > 0 Then
                    message = "Die gewünschte Monatsrente im Fall der Berufsunfähigkeit bei chronischen Erkrankungen der Wirbelsäule oder des Geistes für die 2. versicherte Person beträgt weniger als das Minimum von  " + SKV_MIN_SUM_ASSURED_CDB.ToEuroStringFormat & "."
                    validationResult.IsValid = False

                ElseIf quoteInput.Life2SumAssuredCDB > SKV_MAX_SUM_ASSURED_CDB Then
                    message = "Die gewünschte Monatsrente im Fall der Berufsunfähigkeit bei chronischen Erkrankungen der Wirbelsäule oder des Geistes für die 2. versicherte Person beträgt mehr als das Maximum von " + SKV_MAX_SUM_ASSURED_CDB.ToEuroStringFormat & "."
                    validationResult.IsValid = False
                End If

                If Not validationResult.IsValid Then
                    validationResult.Messages.Add(New ValidationMessage("Life2SumAssuredCDB",
                                                                        ValidationMessageCodes.Life2SumAssuredCDBInvalid,
                                                                        message,
                                                                        ErrorSeverity.Error))
                End If

            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' Check the output for cdb flag and if its set add the warning message
        ''' </summary>
        ''' <param name="quoteInput">The Quote Input</param>
        ''' <param name="quoteOutput">The Quote Output</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_CalculatedCDB(ByVal quoteInput As SKV_Input, ByVal quoteOutput As SKV_Output) As ValidationResult

            ' Compares the request with the calculation. If a chronic disability rider was
            ' requested for either life but came back as zero, one informational message is added.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True
            Dim message As String = String.Empty

            If (quoteInput.HasLife1CDB AndAlso quoteOutput.Life1SumAssuredCDB = 0) OrElse (quoteInput.HasLife2CDB AndAlso quoteOutput.Life2SumAssuredCDB = 0) Then
                message = "Bei der gewählten Kombination aus Beitrag, Laufzeit und/oder Zusatzbausteinen ist eine Berechnung mit BU-Rente nicht möglich. Bitte erhöhen Sie den Beitrag, um eine Berechnung mit BU-Rente zu ermöglichen."
                ' Severity is Info and IsValid is never cleared, so this result does not block the
                ' quote. Only one message is added even if both lives are affected.
                validationResult.Messages.Add(New ValidationMessage("CalculatedCDB",
                                                                    ValidationMessageCodes.CalculatedCDB,
                                                                    message,
                                                                    ErrorSeverity.Info))
            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' This function validates the quoteOutput acc. to the max limits.
        ''' </summary>
        ''' <param name="quoteInput">The quoteInput.</param>
        ''' <param name="quoteOutput">The quoteOutput.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValidQuoteOutput(ByVal quoteInput As SKV_Input, ByVal quoteOutput As SKV_Output) As ValidationResult

            ' Checks run in sequence, each gated on the result still being valid, so at most one
            ' error message is returned. Informational notices are added only after the sums,
            ' premium and minimum-term flag have all passed.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            ' Called before the Select Case because the shared maximums are read as arguments
            ' below and must reflect the current mode.
            SetSKVVariables() 'sets the global sum assured values, incase of high volume these values are adjusted and set accordingly.

            '1st life
            Select Case quoteInput.Life1CoverOption
                ' Cover option 0 returns at once and skips life 2, the calculated premium and
                ' every flag check. Options outside 0 to 4 match no case and leave the result
                ' valid.
                Case 0
                    Return validationResult
                Case 1
                    'Life Cover
                    validationResult = IsValid_CalculatedSumAssured(CType(quoteOutput.Life1SumAssuredLifeCover, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_LIFE)
                Case 2
                    'Serious IIInes Cover
                    validationResult = IsValid_CalculatedSumAssured(CType(quoteOutput.Life1SumAssuredSeriousIllness, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_SI)
                ' Options 3 and 4 need both calculated sums in range. The serious illness sum is
                ' checked only if the life sum passed, because the second call replaces the
                ' result.
                Case 3, 4
                    'Life Cover AND Serious Illness Cover
                    validationResult = IsValid_CalculatedSumAssured(CType(quoteOutput.Life1SumAssuredLifeCover, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_LIFE)
                    If validationResult.IsValid Then
                        validationResult = IsValid_CalculatedSumAssured(CType(quoteOutput.Life1SumAssuredSeriousIllness, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_SI)
                    End If
            End Select


            '2nd life
            If validationResult.IsValid AndAlso quoteInput.IsDualLife Then
                Select Case quoteInput.Life2CoverOption
                    ' For life 2, option 0 also returns early, skipping the premium and flag
                    ' checks even when life 1 was checked.
                    Case 0
                        Return validationResult
                    Case 1
                        'Life Cover
                        validationResult = IsValid_CalculatedSumAssured(CType(quoteOutput.Life2SumAssuredLifeCover, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_LIFE)
                    Case 2
                        'Serious IIInes Cover
                        validationResult = IsValid_CalculatedSumAssured(CType(quoteOutput.Life2SumAssuredSeriousIllness, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_SI)
                    Case 3, 4
                        'Life Cover AND Serious Illness Cover
                        validationResult = IsValid_CalculatedSumAssured(CType(quoteOutput.Life2SumAssuredLifeCover, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_LIFE)
                        If validationResult.IsValid Then
                            validationResult = IsValid_CalculatedSumAssured(CType(quoteOutput.Life2SumAssuredSeriousIllness, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_SI)
                        End If
                End Select
            End If

            'calculated premium
            If validationResult.IsValid Then

                ' The calculated premium is annualised with the input's frequency. Example:
                ' monthly 29 gives 348, below 360, and fails; monthly 30 gives exactly 360 and
                ' passes.
                Dim calculatedPremium As Double = GetYearlyPremium(quoteInput.PremiumFrequency, CType(quoteOutput.CalculatedPremium, Double))
                If calculatedPremium < SKV_MIN_ANN_PREM Then
                    Dim message As String = GetText(Translations.InvalidInsuranceCombination)
                    validationResult.IsValid = False

                    validationResult.Messages.Add(New ValidationMessage("QuoteOutput",
                                                                        ValidationMessageCodes.QuoteOutputCalcPremiumLessThanMinPremium,
                                                                        message,
                                                                        ErrorSeverity.Error))
                End If

            End If


            ' The MinTermCheck flag set by the calculation is treated as an error, asking for a
            ' higher premium to reach the minimum term.
            If validationResult.IsValid AndAlso quoteOutput.MinTermCheck Then

                Dim message As String = GetText(Translations.IncreasePremiumToMeetMinimuTerm)
                validationResult.IsValid = False

                validationResult.Messages.Add(New ValidationMessage("QuoteOutput",
                                                                    ValidationMessageCodes.QuoteOutputMinTermFlagSet,
                                                                    message,
                                                                    ErrorSeverity.Error))
            End If

            If validationResult.IsValid Then

                ' Either flag adds only an informational notice. Setting IsValid to True again
                ' keeps the quote acceptable.
                If quoteOutput.MinPremiumWholeOfLifeCheck OrElse quoteOutput.IncTermCheck Then
                    Dim message As String = GetText(Translations.PolicyTermHasBeenCalculatedToIncludeWholeOfLifeCover)
                    validationResult.IsValid = True

                    validationResult.Messages.Add(New ValidationMessage("QuoteOutput",
                                                                    ValidationMessageCodes.QuoteOutputWOLCheckFlagSet,
                                                                    message,
                                                                    ErrorSeverity.Info))
                End If

            End If

            ' Also informational. It can appear together with the previous notice, because both
            ' are gated only on validity and neither clears it.
            If validationResult.IsValid AndAlso quoteOutput.WOLBothCheck Then

                Dim message As String = GetText(Translations.IncludingWholeOfLifeCoverCombinationExceedsMaxPolicyTerm)
                validationResult.IsValid = True

                validationResult.Messages.Add(New ValidationMessage("QuoteOutput",
                                                                    ValidationMessageCodes.QuoteOutputWOLBothCheckFlagSet,
                                                                    message,
                                                                    ErrorSeverity.Info))
            End If

            ' Final error check: whole-of-life cover whose calculated plan term is below
            ' SKV_MIN_INVESTMENT_TERM years, that is under 12.
            If validationResult.IsValid AndAlso quoteInput.HasWholeOfLifeCover AndAlso quoteOutput.PlanTermInYears < (SKV_MIN_INVESTMENT_TERM) Then

                Dim message As String = GetText(Translations.InvalidInsuranceCombination)
                validationResult.IsValid = False

                validationResult.Messages.Add(New ValidationMessage("QuoteOutput",
                                                                    ValidationMessageCodes.QuoteOutputPlanTermLessThanMinTerm,
                                                                    message,
                                                                    ErrorSeverity.Error))
            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' This function validates the quoteInput.
        ''' </summary>
        ''' <param name="quoteInput">The quoteInput.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_Premium(ByVal quoteInput As SKV_Input) As ValidationResult

            ' Only bases above 0 carry a premium amount to check. Basis 0, which works from
            ' benefits alone, always returns valid here.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            'check min premium
            If quoteInput.CalculationBasis > 0 Then

                ' The amount is annualised first, so an unrecognised frequency code gives 0 and
                ' always fails. Example: quarterly 90 gives 360 and passes; quarterly 89 gives 356
                ' and fails.
                Dim calculationBasisPremium As Double = GetYearlyPremium(quoteInput.PremiumFrequency, CType(quoteInput.CalculationBasisAmount, Double))
                If calculationBasisPremium < SKV_MIN_ANN_PREM Then
                    Dim message As String = GetText(Translations.PremiumBelowMinimum)
                    validationResult.IsValid = False

                    validationResult.Messages.Add(New ValidationMessage("CalculationBasisAmount",
                                                                        ValidationMessageCodes.CalculationBasisAmountLessThanMinPremium,
                                                                        message,
                                                                        ErrorSeverity.Error))
                End If

            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' Validates the life cover input for 1st life assured.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_FirstLifeCover(ByVal quoteInput As SKV_Input) As ValidationResult

            ' Refreshes the shared maximums first, because the shared field is read as an argument
            ' on the next call. Life limits are 10,000 up to 5,000,000, or up to 500,000,000 in
            ' high-volume mode.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            SetSKVVariables() 'sets the global sum assured values, incase of high volume these values are adjusted and set accordingly.

            'Life Cover
            validationResult = IsValid_InputSumAssured(CType(quoteInput.Life1SumAssuredLifeCover, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_LIFE)

            Return validationResult
        End Function

        ''' <summary>
        ''' Validates the life cover input for 2nd life assured.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_SecondLifeCover(ByVal quoteInput As SKV_Input) As ValidationResult

            ' Life 2 counterpart, with the same life cover limits and the same refresh of the
            ' shared maximums beforehand.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            SetSKVVariables() 'sets the global sum assured values, incase of high volume these values are adjusted and set accordingly.

            'Life Cover
            validationResult = IsValid_InputSumAssured(CType(quoteInput.Life2SumAssuredLifeCover, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_LIFE)

            Return validationResult
        End Function

        ''' <summary>
        ''' Validates the input Sum Insured insured for 1st life assured.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_FirstSICover(ByVal quoteInput As SKV_Input) As ValidationResult

            ' Serious illness limits are 10,000 up to 1,000,000, or up to 100,000,000 in
            ' high-volume mode, read from the refreshed shared field.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            SetSKVVariables() 'sets the global sum assured values, incase of high volume these values are adjusted and set accordingly.

            'Serious IIInes Cover
            validationResult = IsValid_InputSumAssured(CType(quoteInput.Life1SumAssuredSeriousIllness, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_SI)

            Return validationResult
        End Function

        ''' <summary>
        ''' Validates the input Sum Insured for 2nd life assured.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_SecondSICover(ByVal quoteInput As SKV_Input) As ValidationResult

            ' Life 2 counterpart, with the same serious illness limits.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            SetSKVVariables() 'sets the global sum assured values, incase of high volume these values are adjusted and set accordingly.

            'Serious IIInes Cover
            validationResult = IsValid_InputSumAssured(CType(quoteInput.Life2SumAssuredSeriousIllness, Double), SKV_MIN_SUM_ASSURED, SKV_MAX_SUM_ASSURED_SI)

            Return validationResult
        End Function


        ''' <summary>
        ''' Validates the Accelerated Sum Insured for 1st life assured.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_FirstAcceleratedCover(ByVal quoteInput As SKV_Input) As ValidationResult

            ' The option test repeats the caller's condition, so a direct call with any other
            ' option returns valid without comparing the sums.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            If quoteInput.Life1CoverOption = 3 Then

                ' Fails only when the serious illness sum is strictly larger than the life sum, so
                ' equal sums pass. Example: life 80,000 with serious illness 100,000 fails.
                If quoteInput.Life1SumAssuredSeriousIllness > quoteInput.Life1SumAssuredLifeCover Then
                    Dim message As String = GetText(Translations.SumInsuredForDeathCannotBeGreaterThenSumInsuredForIllness)
                    validationResult.IsValid = False

                    validationResult.Messages.Add(New ValidationMessage("FirstAcceleratedCover",
                                                                        ValidationMessageCodes.FirstAcceleratedCoverInvalid,
                                                                        message,
                                                                        ErrorSeverity.Error))
                End If

            End If

            Return validationResult
        End Function


        ''' <summary>
        ''' Validates the Accelerated Sum Insured for 2nd life assured.
        ''' </summary>
        ''' <param name="quoteInput">The quote input.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_SecondAcceleratedCover(ByVal quoteInput As SKV_Input) As ValidationResult

            Dim validationResult As New ValidationResult
            validationResult.IsValid = True

            If quoteInput.Life2CoverOption = 3 Then

                ' Same strict comparison for life 2: equal sums pass, and a larger serious illness
                ' sum fails.
                If quoteInput.Life2SumAssuredSeriousIllness > quoteInput.Life2SumAssuredLifeCover Then
                    Dim message As String = GetText(Translations.SumInsuredForIllnessCannotBeGreaterThenSumInsuredForDeath)
                    validationResult.IsValid = False

                    validationResult.Messages.Add(New ValidationMessage("SecondAcceleratedCover",
                                                                        ValidationMessageCodes.SecondAcceleratedCoverInvalid,
                                                                        message,
                                                                        ErrorSeverity.Error))
                End If

            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' Max amount which can be covered if age below 15
        ''' </summary>
        ''' <param name="quoteInput">The quote input</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_AgeBelow15(ByVal quoteInput As SKV_Input) As ValidationResult

            ' The result starts invalid and becomes valid only when a life under 15 is present; it
            ' then carries one informational message. With no life under 15 it is returned invalid
            ' with no messages.
            Dim validationResult As New ValidationResult
            Dim message As String = String.Empty
            validationResult.IsValid = False

            ' Life 2's age counts only on dual-life quotes. One message covers both lives even
            ' when both are under 15.
            If quoteInput.AgeAtCommencementLife1 < 15 OrElse (quoteInput.IsDualLife AndAlso quoteInput.AgeAtCommencementLife2 < 15) Then

                message = "Bis zum vollendeten 7. Lebensjahr der versicherten Person ist die Todesfallleistung auf €8.000 und zwischen dem 7. und " & _
                       "15. Lebensjahr auf maximal €100.000 begrenzt. Die Rückzahlung eingezahlter Beiträge ist hiervon unberührt." & vbCrLf & vbCrLf & _
                       "Unsere Leistung 'Schwere Krankheiten Schutz' (Schw.K.Leistung) ist bei versicherten Personen bis zum 15. Lebensjahr auf maximal " & _
                       "€150.000 begrenzt. Es kann aber schon vorher eine höhere Versicherungssumme beantragt werden. " & _
                       "Die Risikoprüfung vor Vertragsabschluss erfolgt für die gewählte, höhere Versicherungssumme und die entsprechenden Risikokosten " & _
                       "werden von Vertragsbeginn an erhoben. Im Leistungsfall vor dem 15. Lebensjahrs der versicherten Person gilt aber der maximale " & _
                       "Auszahlungsbetrag in Höhe von €150.000, ab dem 15. Lebensjahr dann die höhere Versicherungssumme. Eine Erhöhung " & _
                       "der Versicherungssumme auf über €150.000 nach Vertragsabschluss hängt von unserer erneuten Risikoprüfung ab."

                validationResult.Messages.Add(New ValidationMessage("DateOfBirth",
                                                                        ValidationMessageCodes.AgeBelow15Error,
                                                                        message,
                                                                        ErrorSeverity.Info))
                validationResult.IsValid = True
            End If

            Return validationResult

        End Function


        ''' <summary>
        ''' Validates the occupation class.
        ''' </summary>
        ''' <param name="occupationClass">The occupation class.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_OccupationLife1(ByVal occupationClass As Integer) As ValidationResult

            ' A negative class means no valid selection and 0 means declined; any positive class
            ' passes. Life 1 reports a missing selection with the general
            ' MissingApplicationFormData code.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True
            Dim message As String = String.Empty

            'Occupation class can be set to missing and this is valid. We do not allow -1 which implies error.
            If occupationClass < 0 Then
                message = GetText(Translations.NoOccupationSelected)
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage("OccupationLife1",
                                                                    ValidationMessageCodes.MissingApplicationFormData,
                                                                    message,
                                                                    ErrorSeverity.Error))
            ElseIf occupationClass = 0 Then
                ' The declined text comes from SKV_Messages rather than from GetText.
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage("OccupationLife1",
                                                                    ValidationMessageCodes.OccupationDeclined,
                                                                    SKV_Messages.OccupationClassDeclined,
                                                                    ErrorSeverity.Error))
            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' Validates the occupation class.
        ''' </summary>
        ''' <param name="occupationClass">The occupation class.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsValid_OccupationLife2(ByVal occupationClass As Integer) As ValidationResult

            ' Same rules as life 1, but life 2 uses its own codes for both the missing and the
            ' declined case.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True
            Dim message As String = String.Empty

            'Occupation class can be set to missing and this is valid. We do not allow -1 which implies error.
            If occupationClass < 0 Then
                message = GetText(Translations.NoOccupationSelected)
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage("OccupationLife2",
                                                                    ValidationMessageCodes.OccupationLife2Missing,
                                                                    message,
                                                                    ErrorSeverity.Error))

            ElseIf occupationClass = 0 Then
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage("OccupationLife2",
                                                                    ValidationMessageCodes.OccupationLife2Declined,
                                                                    SKV_Messages.OccupationClassDeclined,
                                                                    ErrorSeverity.Error))

            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' Verifies if at least one rider is available
        ''' </summary>
        ''' <param name="quoteInput">The quote input</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsAllowed_RiderBenefits(ByVal quoteInput As SKV_Input) As Boolean
            ' OrElse stops at the first rider that is allowed, so the later eligibility checks do
            ' not run once one is found.
            If IsAllowed_LifeLongDisabilityBenefitLife1(quoteInput) OrElse
               IsAllowed_LifeLongDisabilityBenefitLife2(quoteInput) OrElse
               IsAllowed_WaiverOfPremium(quoteInput) OrElse
               IsAllowed_ChronicDisabilityBenefitLife2(quoteInput) OrElse
               IsAllowed_ChronicDisabilityBenefitLife1(quoteInput) Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Verifies if life long disability benefit allowed
        ''' </summary>
        ''' <param name="quoteInput">The quote input</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsAllowed_LifeLongDisabilityBenefitLife2(ByVal quoteInput As SKV_Input) As Boolean
            ' Life 2 eligibility uses life 2's cover option, occupation class and entry age.
            Return IsAllowed_LifeLongDisabilityBenefit(quoteInput.Life2CoverOption, quoteInput.LifeAssured2.OccupationDetails.OccupationClass, quoteInput.AgeAtCommencementLife2)
        End Function

        ''' <summary>
        ''' Verifies if life long disability benefit allowed
        ''' </summary>
        ''' <param name="quoteInput">The quote input</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsAllowed_LifeLongDisabilityBenefitLife1(ByVal quoteInput As SKV_Input) As Boolean
            Return IsAllowed_LifeLongDisabilityBenefit(quoteInput.Life1CoverOption, quoteInput.LifeAssured1.OccupationDetails.OccupationClass, quoteInput.AgeAtCommencementLife1)
        End Function

        ''' <summary>
        ''' Verifies if chronic disease benefit allowed
        ''' </summary>
        ''' <param name="quoteInput">The quote input</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsAllowed_ChronicDisabilityBenefitLife1(ByVal quoteInput As SKV_Input) As Boolean
            ' Requires the life-long disability benefit to be selected for life 1, which is
            ' stronger than it merely being allowed.
            Return IsAllowed_ChronicDisabilityBenefit(quoteInput.HasLLDBLife1, quoteInput.LifeAssured1.OccupationDetails.OccupationClass, quoteInput.AgeAtCommencementLife1)
        End Function

        ''' <summary>
        ''' Verifies if chronic disease benefit allowed
        ''' </summary>
        ''' <param name="quoteInput">The quote input</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsAllowed_ChronicDisabilityBenefitLife2(ByVal quoteInput As SKV_Input) As Boolean
            Return IsAllowed_ChronicDisabilityBenefit(quoteInput.HasLLDBLife2, quoteInput.LifeAssured2.OccupationDetails.OccupationClass, quoteInput.AgeAtCommencementLife2)
        End Function

        ''' <summary>
        ''' Verifies if chronic disease benefit allowed
        ''' </summary>
        ''' <param name="hasLLDB">has life long disability benefit flag</param>
        ''' <param name="occupationClass">The occupation class</param>
        ''' <param name="ageAtCommencement">Age at commencement</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function IsAllowed_ChronicDisabilityBenefit(ByVal hasLLDB As Boolean, ByVal occupationClass As Integer, ByVal ageAtCommencement As Integer) As Boolean
            ' Select Case True takes the first case whose expression is true, and a
            ' comma-separated case matches if any of its expressions is true, so any one
            ' disqualifier gives 0. The rider needs life-long disability selected, an occupation
            ' class below 5 and an entry age from 15 to 50. Example: class 4 at age 50 with the
            ' benefit selected is allowed; age 51 is not.
            Dim allowed As Boolean = True

            Dim disabilityBenefit As Integer
            Select Case True
                Case Not hasLLDB, occupationClass >= 5, ageAtCommencement < SKV_MIN_AGE_CDB, ageAtCommencement > SKV_MAX_AGE_CDB
                    disabilityBenefit = 0
                Case Else
                    disabilityBenefit = 1

            End Select

            ' Converting 0 to Boolean gives False and 1 gives True, which turns the case result
            ' into the answer.
            allowed = CType(disabilityBenefit, Boolean)
            Return allowed
        End Function

        ''' <summary>
        ''' Verifies if waiver of premium allowed
        ''' </summary>
        ''' <param name="quoteInput">The quote input</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsAllowed_WaiverOfPremium(ByVal quoteInput As SKV_Input) As Boolean

            ' Only life 1 decides waiver of premium: it needs an occupation class below 5 and an
            ' entry age from 15 to 59 inclusive. The OrElse inside the second expression joins the
            ' two age bounds into a single condition.
            Dim allowed As Boolean = True

            Dim disabilityBenefit As Integer
            Select Case True
                Case quoteInput.LifeAssured1.OccupationDetails.OccupationClass >= 5, _
                        quoteInput.AgeAtCommencementLife1 < SKV_MIN_AGE_WOP OrElse quoteInput.AgeAtCommencementLife1 > SKV_MAX_AGE_WOP
                    disabilityBenefit = 0
                Case Else
                    disabilityBenefit = 1

            End Select

            allowed = CType(disabilityBenefit, Boolean)
            Return allowed
        End Function

        ''' <summary>
        ''' Verifies birthdate and policy start date
        ''' </summary>
        ''' <param name="dateOfBirth">Date of birth</param>
        ''' <param name="policyStartDate">Policy start date</param>
        ''' <param name="ageAtCommencement">Age at commencement</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function IsValid_LifeAssuredDates(ByVal dateOfBirth As Nullable(Of DateTime), ByVal policyStartDate As Nullable(Of DateTime), ByVal ageAtCommencement As Integer) As ValidationResult

            'Validate DOB
            Dim validationResult As New ValidationResult
            ' Three stages, each run only if the previous stage left the result valid: the birth
            ' date is present, then its order against the policy start date, then the entry age
            ' band.
            validationResult.IsValid = True
            Dim message As String = String.Empty

            If dateOfBirth Is Nothing Then
                message = GetText(Translations.MandatoryDataMissing)
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage("DateOfBirth",
                                                                    ValidationMessageCodes.DateOfBirthMissing,
                                                                    message,
                                                                    ErrorSeverity.Error))
            ElseIf dateOfBirth.Value > DateTime.Today AndAlso policyStartDate.HasValue AndAlso dateOfBirth.Value <= policyStartDate.Value Then
                ' Reached only when the birth date is in the future yet on or before the start
                ' date. A future birth date after the start date falls through to the next check
                ' and gets the DateOfBirthAfterPolicyStartDate code instead. With no start date, a
                ' future birth date passes both date checks.
                message = GetText(Translations.SpecifyDateOfBirth)
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage("DateOfBirth",
                                                                    ValidationMessageCodes.DateOfBirth,
                                                                    message,
                                                                    ErrorSeverity.Error))
            End If

            'Validate Policy Start date against DOB

            If validationResult.IsValid AndAlso
                policyStartDate IsNot Nothing AndAlso dateOfBirth.Value > policyStartDate.Value Then
                ' A birth date after the policy start date fails whatever today's date is.
                message = GetText(Translations.SpecifyPolicyStartDate)
                validationResult.IsValid = False
                validationResult.Messages.Add(New ValidationMessage("DateOfBirth",
                                                                    ValidationMessageCodes.DateOfBirthAfterPolicyStartDate,
                                                                    message,
                                                                    ErrorSeverity.Error))
            End If

            'Must be validated at the very end
            If validationResult.IsValid Then
                ' Age 15 itself does not fall in this branch, so ages 1 to 14 get a Notice but stay
                ' valid. Only ages below 1 are an error.
                If ageAtCommencement < SKV_MIN_AGE_RIDERS Then
                    If ageAtCommencement >= SKV_MIN_AGE Then
                        message = GetText(Translations.SumAssuredLimitReducedToXMessage)
                        validationResult.Messages.Add(New ValidationMessage("DateOfBirth",
                                                                           ValidationMessageCodes.DateOfBirthBelowMinAgeRiders,
                                                                           message,
                                                                           ErrorSeverity.Notice))
                    Else
                        message = GetText(Translations.TooYoung)
                        validationResult.IsValid = False
                        validationResult.Messages.Add(New ValidationMessage("DateOfBirth",
                                                                            ValidationMessageCodes.DateOfBirthTooYoung,
                                                                            message,
                                                                            ErrorSeverity.Error))
                    End If
                ElseIf ageAtCommencement > SKV_MAX_AGE Then

                    ' Ages from 70 to 109 get the too-old message quoting SKV_MAX_AGE, and ages of
                    ' 110 and above are treated as missing data. Example: 72 gives TooOldAtEntry
                    ' and 130 gives MandatoryDataMissing. Both keep the DateOfBirthTooOld code.
                    If ageAtCommencement < SKV_MAX_ENTRY_AGE_MSG_LIMIT Then
                        message = GetText(Translations.TooOldAtEntry, SKV_MAX_AGE)
                    Else
                        message = GetText(Translations.MandatoryDataMissing)
                    End If
                    validationResult.IsValid = False
                    validationResult.Messages.Add(New ValidationMessage("DateOfBirth",
                                                                        ValidationMessageCodes.DateOfBirthTooOld,
                                                                        message,
                                                                        ErrorSeverity.Error))
                End If
            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' Verify sum insured and premium
        ''' </summary>
        ''' <param name="calcBasedOnCode">Calculation based on code</param>
        ''' <param name="coverTypeCode">Code of cover requested: life cover/sill/both</param>
        ''' <param name="lifeCover">Value of life cover requested</param>
        ''' <param name="seriousIllnesCover">Value of serious illnes cover requested</param>
        ''' <param name="premium">Value of premium as per the request</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function IsValid_LifeInsuranceParams(ByVal calcBasedOnCode As Integer, ByVal coverTypeCode As Integer, ByVal lifeCover As Double, ByVal seriousIllnesCover As Double, ByVal premium As Double) As Boolean

            ' Starts false, so any calculation basis outside 0 to 2 fails. Cover code 0 always
            ' fails. Codes 3 and 4 fall into Case Else and need both sums to reach 10,000.
            Dim valid As Boolean = False

            Select Case calcBasedOnCode

                Case 0 'based on benefits

                    Select Case coverTypeCode
                        Case 0 'lifeCover and SI cover missing
                            valid = False
                        Case 1 'life cover requested, SI cover missing
                            If lifeCover >= SKV_MIN_SUM_ASSURED Then
                                valid = True
                            End If
                        Case 2 'life cover missing, SI cover requested
                            If seriousIllnesCover >= SKV_MIN_SUM_ASSURED Then
                                valid = True
                            End If
                        Case Else
                            If lifeCover >= SKV_MIN_SUM_ASSURED _
                                     AndAlso seriousIllnesCover >= SKV_MIN_SUM_ASSURED Then
                                valid = True
                            End If
                    End Select

                ' The premium basis ignores the sums and needs only the annual premium to reach
                ' 360.
                Case 1 'based on premium
                    Select Case coverTypeCode
                        Case 0 'lifeCover and SI cover missing
                            valid = False
                        Case Else
                            If premium >= SKV_MIN_ANN_PREM Then
                                valid = True
                            End If
                    End Select
                ' The combined basis needs the relevant sums and the premium together. Example:
                ' cover 3 with life 50,000, serious illness 8,000 and premium 600 fails, because
                ' 8,000 is below 10,000.
                Case 2 'premium and benefits
                    Select Case coverTypeCode
                        Case 0 'lifeCover and SI cover missing
                            valid = False
                        Case 1 'life cover requested, SI cover missing
                            If lifeCover >= SKV_MIN_SUM_ASSURED _
                                AndAlso premium >= SKV_MIN_ANN_PREM Then
                                valid = True
                            End If
                        Case 2 'life cover missing, SI cover requested
                            If seriousIllnesCover >= SKV_MIN_SUM_ASSURED _
                                  AndAlso premium >= SKV_MIN_ANN_PREM Then
                                valid = True
                            End If
                        Case Else
                            If lifeCover >= SKV_MIN_SUM_ASSURED _
                                     AndAlso seriousIllnesCover >= SKV_MIN_SUM_ASSURED _
                                     AndAlso premium >= SKV_MIN_ANN_PREM Then
                                valid = True
                            End If
                    End Select
            End Select

            Return valid
        End Function

        ''' <summary>
        ''' Verifies calculated sum assured
        ''' </summary>
        ''' <param name="sumAssured">Sum assured value</param>
        ''' <param name="minLimit">Min limit value</param>
        ''' <param name="maxLimit">Max limit value</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function IsValid_CalculatedSumAssured(ByVal sumAssured As Double, ByVal minLimit As Double, ByVal maxLimit As Double) As ValidationResult

            ' Select Case True tests the minimum first, so a sum below it never reaches the
            ' maximum test. Sums equal to either limit fall in neither case and pass with no
            ' messages.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True
            Select Case True
                Case sumAssured < minLimit
                    Dim message As String = GetText(Translations.InvalidInsuranceCombination)
                    validationResult.IsValid = False
                    validationResult.Messages.Add(New ValidationMessage("CalculatedSumAssured",
                                                                        ValidationMessageCodes.CalculatedSumAssuredLessThanMinimum,
                                                                        message,
                                                                        ErrorSeverity.Error))
                Case sumAssured > maxLimit
                    ' Differs from IsValid_InputSumAssured only in its message texts, field name
                    ' and codes, which mark the value as calculated rather than entered.
                    Dim message As String = GetText(Translations.LifeSumAssuredOutput)
                    validationResult.IsValid = False
                    validationResult.Messages.Add(New ValidationMessage("CalculatedSumAssured",
                                                                        ValidationMessageCodes.CalculatedSumAssuredGreaterThanMaximum,
                                                                        message,
                                                                        ErrorSeverity.Error))
            End Select
            Return validationResult
        End Function

        ''' <summary>
        ''' Returns the yearly premium
        ''' </summary>
        ''' <param name="frequencyCode">Premium frequency code</param>
        ''' <param name="premium">Premium</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function GetYearlyPremium(ByVal frequencyCode As Integer, ByVal premium As Double) As Double
            ' Codes 0 to 3 map to 12, 4, 2 and 1 payments a year. Any other code leaves 0, which
            ' then fails every minimum premium comparison. Example: half-yearly 200 gives 400.
            Dim annualPremium As Double = 0

            Select Case frequencyCode
                Case 0 'monthly
                    annualPremium = 12 * premium
                Case 1 'quarterly
                    annualPremium = 4 * premium
                Case 2 'half-yearly
                    annualPremium = 2 * premium
                Case 3 'annually
                    annualPremium = 1 * premium
            End Select

            Return annualPremium
        End Function

        ''' <summary>
        ''' Verifies input sum assured
        ''' </summary>
        ''' <param name="sumAssured">Sum assured value</param>
        ''' <param name="minLimit">Min limit value</param>
        ''' <param name="maxLimit">Max limit value</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function IsValid_InputSumAssured(ByVal sumAssured As Double, ByVal minLimit As Double, ByVal maxLimit As Double) As ValidationResult

            ' Inclusive range check, so sums equal to either limit pass. Example with life limits
            ' outside high-volume mode: 9,999 fails the minimum, 10,000 and 5,000,000 pass, and
            ' 5,000,001 fails the maximum.
            Dim validationResult As New ValidationResult
            validationResult.IsValid = True
            Select Case True
                Case sumAssured < minLimit
                    Dim message As String = GetText(Translations.LifeSumAssuredMinimum)
                    validationResult.IsValid = False
                    validationResult.Messages.Add(New ValidationMessage("InputSumAssured",
                                                                        ValidationMessageCodes.InputSumAssuredLessThanMinimum,
                                                                        message,
                                                                        ErrorSeverity.Error))

                Case sumAssured > maxLimit
                    Dim message As String = GetText(Translations.LifeSumAssuredMaximum)
                    validationResult.IsValid = False
                    validationResult.Messages.Add(New ValidationMessage("InputSumAssured",
                                                                        ValidationMessageCodes.InputSumAssuredGreaterThanMaximum,
                                                                        message,
                                                                        ErrorSeverity.Error))
            End Select
            Return validationResult
        End Function

        ''' <summary>
        ''' Verifies if life long disability benefit allowed
        ''' </summary>
        ''' <param name="coverType">The cover type selected</param>
        ''' <param name="occupationClass">The occupation class</param>
        ''' <param name="ageAtCommencement">Age at commencement</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function IsAllowed_LifeLongDisabilityBenefit(ByVal coverType As Integer, ByVal occupationClass As Integer, ByVal ageAtCommencement As Integer) As Boolean
            ' Requires a cover option above 1, an occupation class below 6 and an entry age from
            ' 15 to 69 inclusive. Example: option 2, class 5, age 40 is allowed. Option 0 or 1 is
            ' never allowed, whatever the age or class.
            Dim allowed As Boolean = True

            Dim disabilityBenefit As Integer
            Select Case True
                Case coverType <= 1, occupationClass >= 6, _
                     ageAtCommencement < SKV_MIN_AGE_LLDB OrElse ageAtCommencement > SKV_MAX_AGE_LLDB
                    disabilityBenefit = 0
                Case Else
                    disabilityBenefit = 1

            End Select

            allowed = CType(disabilityBenefit, Boolean)
            Return allowed
        End Function

        ''' <summary>
        ''' Validates sum insured for Chronic Disablility Benefit
        ''' </summary>
        ''' <param name="quoteInput">Quote Input containing data</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function IsValid_SumAssuredCDB(ByVal quoteInput As SKV_Input) As ValidationResult

            Dim validationResult As New ValidationResult
            validationResult.IsValid = True
            Dim message As String = String.Empty

            'Sum Assured
            validationResult = IsValid_Life1SumAssuredCDB(quoteInput)
            ' Life 2 is checked only on dual-life quotes whose life 1 amount passed, so a life 1
            ' failure leaves any life 2 problem unreported.
            If validationResult.IsValid And quoteInput.IsDualLife Then
                validationResult.Merge(IsValid_Life2SumAssuredCDB(quoteInput))
            End If

            Return validationResult
        End Function

        ''' <summary>
        ''' Validates occupation
        ''' </summary>
        ''' <param name="quoteInput">Quote Input containing data</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function IsValid_Occupations(ByVal quoteInput As SKV_Input) As ValidationResult

            Dim validationResult As New ValidationResult
            validationResult.IsValid = True
            Dim message As String = String.Empty

            'Occupation
            validationResult = IsValid_OccupationLife1(quoteInput.LifeAssured1.OccupationDetails.OccupationClass)
            ' Life 2's occupation is checked only on dual-life quotes where life 1's occupation
            ' passed, so only the first failing life is reported.
            If validationResult.IsValid And quoteInput.IsDualLife Then
                validationResult.Merge(IsValid_OccupationLife2(quoteInput.LifeAssured2.OccupationDetails.OccupationClass))
            End If


            Return validationResult
        End Function

        Private Shared Function IsHighVolumeSKV() As Boolean

            Dim isHighVolume As Boolean = False

            ' Only the exact setting value SKV_HV turns on high volume. An absent or empty setting
            ' means the normal limits apply.
            Dim applicationMode As String = ConfigurationManager.AppSettings("applicationMode")
            If Not String.IsNullOrEmpty(applicationMode) Then

                If applicationMode = "SKV_HV" Then
                    isHighVolume = True
                End If
            End If

            Return isHighVolume
        End Function

        ''' <summary>
        ''' Loading the package-wide global variables
        ''' </summary>
        Private Shared Sub SetSKVVariables()

            'by default all products - These limits will be overridden
            Dim maxSumAssuredSI As Integer = 1000000
            ' These defaults equal the starting values of the shared fields, so outside
            ' high-volume mode each call rewrites the same limits.
            Dim maxSumAssuredLife As Integer = 5000000

            ' Both limits start from their defaults in locals just above, before the high-volume
            ' check, so each call starts from the same base. Without the reset, every call in high-volume
            ' mode would multiply the limits again. The second call would already reach 1,000,000
            ' × 100 × 100 = 10,000,000,000 and overflow Integer.
            Dim isHighVolume As Boolean = IsHighVolumeSKV()

            ' High volume raises both limits a hundredfold, using SKV_MAX_LOAD_WOP as the factor.
            ' Serious illness becomes 100,000,000 and life becomes 500,000,000, both within the
            ' Integer range.
            If isHighVolume Then
                maxSumAssuredSI = maxSumAssuredSI * SKV_MAX_LOAD_WOP
                maxSumAssuredLife = maxSumAssuredLife * SKV_MAX_LOAD_WOP
            End If

            ' Writes the shared fields, so the limits every method reads afterwards follow the
            ' setting as it stood at the most recent call.
            SKV_MAX_SUM_ASSURED_SI = maxSumAssuredSI
            SKV_MAX_SUM_ASSURED_LIFE = maxSumAssuredLife

        End Sub

#End Region

    End Class
End Namespace
